' Loads costing parameters for one run from the SiteLocation table into the caller's ByRef arrays
' and into module-level variables. GetParameters fills the table, picks out the first row whose
' site category, as decoded by ReadSiteCategory, is 1 and whose NewSiteName contains "DEFAULTS",
' and parses many of its text columns as numbers. ReverseInventory turns single characters of the
' ZipCode column into percentage rates. A second pass over all rows sets mSelectedWhsesOnly. If no
' defaults row is found, outbound rates fall back to 1 and most other values keep whatever the
' caller or earlier runs left in them.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Module GeneralFunctions

    ''' <summary>
    ''' Callers must pass arrays indexed at least 0 to 5, since index 0 and indexes 1 to 5 are
    ''' written. mUserID is not read here. Most values are written only when the source column holds
    ''' non-blank, non-zero numeric text, so the values set at the start of the method or held by
    ''' the caller survive blank or zero columns.
    ''' </summary>
    Private Sub GetParameters(ByVal mUserID As Integer, ByRef InbRate() As Decimal, _
                             ByRef OutRate() As Decimal, ByRef TransFactor() As Decimal,
                             ByRef WhsRate() As Decimal, ByRef WhsCostBreak As Decimal, _
                             ByRef WhsCost1 As Decimal, ByRef WhsCost2 As Decimal, ByRef WhsFactor() As Decimal)
        'Parameter Link Table Adapter
        Dim TASiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' The whole table is loaded into memory once and then scanned twice, first for the
        ' defaults row and then for category 15.
        Dim PSiteLocation As New Database1DataSet.SiteLocationDataTable
        TASiteLocation.Fill(PSiteLocation)
        'Receive Factors from Column 1 i.e Column(0)

        Dim txCosts(5) As String
        ' Warehouse factors start at 0 and transport factors at 1; the defaults row may overwrite
        ' entries 1 to 5 of both, and TransFactor(0) is later forced to 0 when that row is found.
        WhsFactor(0) = 0
        WhsFactor(1) = 0
        WhsFactor(2) = 0
        WhsFactor(3) = 0
        WhsFactor(4) = 0
        WhsFactor(5) = 0
        TransFactor(0) = 1
        TransFactor(1) = 1
        TransFactor(2) = 1
        TransFactor(3) = 1
        TransFactor(4) = 1
        TransFactor(5) = 1

        Dim irate As Integer
        Dim mDefaultRates As Integer
        ' mDefaultRates records whether a defaults row was found; at the end, outbound rates are
        ' filled with 1 when it is still 0. mSelectedWhsesOnly is reset here so the second pass
        ' alone decides it.
        mDefaultRates = 0
        mSelectedWhsesOnly = False
        Dim Cv As Integer

        'Read warehouse details from the site location table for costing purposes

        Cv = 0
        ' Only the first matching row is used, because the loop exits as soon as that row has been
        ' processed.
        For Each dRow As Database1DataSet.SiteLocationRow In PSiteLocation.Rows
            Cv = Cv + 1
            ' ReadSiteCategory keeps the category modulo 100, so stored values 1, 101, 201 and so
            ' on up to 801 all qualify, e.g. 301 gives 1.
            If ReadSiteCategory(dRow.SiteCategories, "SiteCategories") = 1 And dRow.NewSiteName.Contains("DEFAULTS") Then
                txCosts(1) = dRow.Trans1
                txCosts(2) = dRow.Trans2
                txCosts(3) = dRow.Trans3
                txCosts(4) = dRow.Trans4
                txCosts(5) = dRow.Trans5
                mDefaultRates = 1
                'Outbound charges
                For irate = 1 To 5
                    ' The same pattern repeats through the method: blank text or a parsed value of
                    ' 0 leaves the existing entry alone. Non-blank text must be numeric, because
                    ' CDec raises an exception otherwise and no handler surrounds this block.
                    ' Outbound and inbound rates both come from Trans1 to Trans5.
                    If Not String.IsNullOrWhiteSpace(txCosts(irate)) Then
                        If CDec(txCosts(irate).Trim) <> 0 Then
                            OutRate(irate) = txCosts(irate).Trim
                        End If
                    End If
                Next

                'Inbound charges not used currently but will definitely be used in future
                For irate = 1 To 5
                    If Not String.IsNullOrWhiteSpace(txCosts(irate)) Then
                        If CDec(txCosts(irate).Trim) <> 0 Then
                            InbRate(irate) = txCosts(irate).Trim
                        End If
                    End If
                Next

                'Productivity Rates
                'Receive Factors from Column 2 i.e Column(1)

                txCosts(0) = dRow.Address.Trim
                ' Only Address feeds the productivity rate; slots 1 to 5 are set to "0", so the
                ' loop below can change only mPrdtRate(0).
                txCosts(1) = "0"
                txCosts(2) = "0"
                txCosts(3) = "0"
                txCosts(4) = "0"
                txCosts(5) = "0"
                'Productivity Rates
                For irate = 0 To 5
                    If Not String.IsNullOrWhiteSpace(txCosts(irate)) Then
                        If CDec(txCosts(irate).Trim) <> 0 Then
                            mPrdtRate(irate) = txCosts(irate).Trim
                        End If
                    End If
                Next

                'Boundary
                txCosts(0) = dRow.Notes
                ' WhsCost1 comes from Notes and is set only when the value is above 0; a zero or
                ' negative value leaves the caller's value unchanged.
                If Not String.IsNullOrWhiteSpace(txCosts(0)) Then
                    If CDec(txCosts(0).Trim) > 0 Then
                        WhsCost1 = txCosts(0).Trim
                    End If
                End If
                ' WhsCost2 comes from Latitude: a positive value is stored, and zero or a negative
                ' value resets it to 0, since Nothing is 0 for a Decimal. Blank text leaves it
                ' unchanged.
                txCosts(0) = dRow.Latitude
                If txCosts(0).Trim.Substring(0).Length > 0 Then
                    If CDec(txCosts(0).Trim.Substring(0)) > 0 Then
                        WhsCost2 = txCosts(0).Trim.Substring(0)
                    Else
                        WhsCost2 = Nothing
                    End If
                End If

                'Boundary Break
                txCosts(0) = dRow._Region
                ' _Region is read twice: here as the cost break, using the same positive-or-zero
                ' rule as WhsCost2, and again further down as the storage capacity.
                If Not String.IsNullOrWhiteSpace(txCosts(0)) Then
                    If CDec(txCosts(0).Trim.Substring(0)) > 0 Then
                        WhsCostBreak = txCosts(0).Trim.Substring(0)
                    Else
                        WhsCostBreak = Nothing
                    End If
                End If
                'MileageFactor is Stored in the state Field
                txCosts(0) = dRow.State.Trim
                'Mileage factor
                If txCosts(0).Length >= 20 Then
                    ' State is read by position: characters 18 and 19 must both be digits and give
                    ' the fraction of the mileage factor, and character 0 picks miles ("1" or "3")
                    ' or kilometres (any other), with "3" or "4" also setting varDistance.
                    ' varDistance is cleared only in the short-State branch.
                    If IsNumeric(dRow.State(18)) And IsNumeric(dRow.State(19)) Then
                        ' For example, characters "2" and "5" give the factor "1.25".
                        MileageFactor = "1." & dRow.State(18) & dRow.State(19)
                        If CStr(dRow.State(0)) = "1" Or CStr(dRow.State(0)) = "3" Then
                            dotMiKm = "mi."
                            hdrMiKm = "Miles"
                            If CStr(dRow.State(0)) = "3" Then varDistance = True
                        Else
                            dotMiKm = "km."
                            hdrMiKm = "Km   "
                            ' The kilometre factor is the mile factor times 8/5, rounded to two
                            ' decimals: 1.25 gives 200/100 = 2, and 1.23 gives 1.968, which is
                            ' 196.8 after the multiplication and CInt rounds to 197, so 1.97.
                            MileageFactor = (CInt(CDec(MileageFactor) * 8 / 5 * 100)) / 100
                            If CStr(dRow.State(0)) = "4" Then varDistance = True
                        End If
                    End If
                Else
                    ' A trimmed State shorter than 20 characters falls back to miles with a factor
                    ' of 1.23 and turns varDistance off.
                    dotMiKm = "mi."
                    hdrMiKm = "Miles"
                    MileageFactor = "1.23"
                    varDistance = False
                End If

                'LGA
                TransFactor(0) = 0
                'LGA COM TRANSPORTER RATE
                If dRow.LSZipLocID > 0 Then mTransWtUnit(0) = dRow.LSZipLocID
                'warehouse Factors
                'Receive Factors from Column 5 i.e Column(4)
                txCosts(1) = dRow.Prdt1
                txCosts(2) = dRow.Prdt2
                txCosts(3) = dRow.Prdt3
                txCosts(4) = dRow.Prdt4
                txCosts(5) = dRow.Prdt5

                ' Warehouse factors come from Prdt1 to Prdt5 and replace the zeros set at the
                ' start only when non-zero.
                For irate = 1 To 5
                    If Not String.IsNullOrWhiteSpace(txCosts(irate)) Then
                        If CDec(txCosts(irate).Trim) <> 0 Then
                            WhsFactor(irate) = txCosts(irate).Trim
                        End If
                    End If
                Next

                'warehouse Count Factor
                'Receive Factors from Column 5 i.e Column(4)
                txCosts(1) = dRow.AddSiteName1
                txCosts(2) = dRow.AddSiteName2
                txCosts(3) = dRow.AddSiteName3
                txCosts(4) = dRow.AddSiteName4
                txCosts(5) = dRow.AddSiteName5

                For irate = 1 To 5
                    Try
                        ' Count factors are guarded by IsNumeric. Any remaining conversion error
                        ' shows a message for that slot and the loop goes on to the next slot.
                        If Not String.IsNullOrWhiteSpace(txCosts(irate)) And IsNumeric(txCosts(irate)) Then
                            If CDec(txCosts(irate).Trim) <> 0 Then mDefaultCountFactor(irate) = txCosts(irate).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Count Factor must be a numeric value or 0")
                    End Try
                Next

                'QUANTITY
                txCosts(1) = dRow.Quantity1
                txCosts(2) = dRow.Quantity2
                txCosts(3) = dRow.Quantity3
                txCosts(4) = dRow.Quantity4
                txCosts(5) = dRow.Quantity5

                ' Transport factors 1 to 5 come from Quantity1 to Quantity5 and otherwise stay at
                ' the initial 1.
                For irate = 1 To 5
                    If Not String.IsNullOrWhiteSpace(txCosts(irate)) Then
                        If CDec(txCosts(irate).Trim) <> 0 Then TransFactor(irate) = txCosts(irate).Trim
                    End If
                Next

                'FIXED
                txCosts(1) = dRow.NewSiteName1
                txCosts(2) = dRow.NewSiteName2
                txCosts(3) = dRow.NewSiteName3
                txCosts(4) = dRow.NewSiteName4
                txCosts(5) = dRow.NewSiteName5

                ' Fixed transport rates come from NewSiteName1 to NewSiteName5, and minimum costs
                ' come from SiteName1 to SiteName5 below, which also have an IsNumeric guard.
                For irate = 1 To 5
                    If Not String.IsNullOrWhiteSpace(txCosts(irate)) Then
                        If CDec(txCosts(irate).Trim.Substring(0)) <> 0 Then mTransFixedRate(irate) = txCosts(irate).Trim
                    End If
                Next

                'minimum Cost
                txCosts(1) = dRow.SiteName1
                txCosts(2) = dRow.SiteName2
                txCosts(3) = dRow.SiteName3
                txCosts(4) = dRow.SiteName4
                txCosts(5) = dRow.SiteName5

                For irate = 1 To 5
                    If Not String.IsNullOrWhiteSpace(txCosts(irate)) And IsNumeric(txCosts(irate)) Then
                        If CDec(txCosts(irate).Trim) <> 0 Then mMinCost(irate) = txCosts(irate).Trim
                    End If
                Next

                'INVENTORY VARIABLE RATE   This is in tariff
                'Note in tariff they are similar but there is a slight difference
                If String.IsNullOrEmpty(dRow.ZipCode) Then
                    ' A blank ZipCode, or one shorter than 4 characters after trimming, is
                    ' replaced with "3222" in the in-memory row, so the character indexing below
                    ' always has at least 4 characters.
                    dRow.ZipCode = "3222"
                Else
                    If dRow.ZipCode.Trim.Length < 4 Then dRow.ZipCode = "3222"
                End If

                ' The full trimmed code is also kept in gInvRate for use outside this method.
                gInvRate = dRow.ZipCode.Trim()

                'Default INVENTORY VARIABLE RATE
                If dRow.ZipCode.Trim.Substring(0)(3) = "1" Then
                    ' Character 3 selects a uniform inventory rate for slots 1 to 5: "1" gives
                    ' 0.2, "3" gives 0.25, "2" gives 0.3, and any other character leaves
                    ' mInvCCRate unchanged.
                    mInvCCRate(1) = 0.2
                    mInvCCRate(2) = 0.2
                    mInvCCRate(3) = 0.2
                    mInvCCRate(4) = 0.2
                    mInvCCRate(5) = 0.2
                End If
                If dRow.ZipCode.Trim.Substring(0)(3) = "3" Then
                    mInvCCRate(1) = 0.25
                    mInvCCRate(2) = 0.25
                    mInvCCRate(3) = 0.25
                    mInvCCRate(4) = 0.25
                    mInvCCRate(5) = 0.25
                End If
                If dRow.ZipCode.Trim.Substring(0)(3) = "2" Then
                    mInvCCRate(1) = 0.3
                    mInvCCRate(2) = 0.3
                    mInvCCRate(3) = 0.3
                    mInvCCRate(4) = 0.3
                    mInvCCRate(5) = 0.3
                End If

                ' A leading "3" overrides the choice above and zeroes all five rates. With the
                ' default "3222", character 3 first gives 0.3, and then this check sets every rate
                ' to 0.
                If dRow.ZipCode.Trim.Substring(0)(0) = "3" Then
                    mInvCCRate(1) = 0
                    mInvCCRate(2) = 0
                    mInvCCRate(3) = 0
                    mInvCCRate(4) = 0
                    mInvCCRate(5) = 0
                End If

                ' When character 4 is "1", characters 5 to 9 can each override one slot, as far as
                ' the code is long. A "0" keeps the current rate; any other character is looked up
                ' by ReverseInventory and divided by 100.
                If dRow.ZipCode.Trim.Length > 4 Then
                    If dRow.ZipCode.Trim.Substring(0)(4) = "1" Then
                        If dRow.ZipCode.Trim.Length >= 6 Then
                            ' For example, a character 5 of "C" looks up index 3, so mInvCCRate(1)
                            ' becomes 0.03. A character not in the table looks up 0, which also
                            ' sets the rate to 0.
                            If Not dRow.ZipCode.Trim.Substring(0)(5) = "0" Then _
                                mInvCCRate(1) = CDec(ReverseInventory(dRow.ZipCode.Trim.Substring(0)(5))) / 100
                        End If
                        If dRow.ZipCode.Trim.Length >= 7 Then
                            If Not dRow.ZipCode.Trim.Substring(0)(6) = "0" Then _
                                mInvCCRate(2) = CDec(ReverseInventory(dRow.ZipCode.Trim.Substring(0)(6))) / 100
                        End If
                        If dRow.ZipCode.Trim.Length >= 8 Then
                            If Not dRow.ZipCode.Trim.Substring(0)(7) = "0" Then _
                                mInvCCRate(3) = CDec(ReverseInventory(dRow.ZipCode.Trim.Substring(0)(7))) / 100
                        End If
                        If dRow.ZipCode.Trim.Length >= 9 Then
                            If Not dRow.ZipCode.Trim.Substring(0)(8) = "0" Then _
                                mInvCCRate(4) = CDec(ReverseInventory(dRow.ZipCode.Trim.Substring(0)(8))) / 100
                        End If
                        If dRow.ZipCode.Trim.Length >= 10 Then
                            If Not dRow.ZipCode.Trim.Substring(0)(9) = "0" Then _
                                mInvCCRate(5) = CDec(ReverseInventory(dRow.ZipCode.Trim.Substring(0)(9))) / 100
                        End If
                    End If
                End If
                'storage capacity
                Try
                    ' Capacity is _Region read as a whole number. Blank, zero, negative or
                    ' unparseable text falls back to 9999999999999, and the Try catches the
                    ' conversion error in the last case.
                    If String.IsNullOrEmpty(dRow._Region) Then
                        gDefCapacity = 9999999999999
                    Else
                        If CLng(dRow._Region) > 0 Then
                            gDefCapacity = CLng(dRow._Region)
                        Else
                            gDefCapacity = 9999999999999
                        End If
                    End If
                Catch ex As Exception
                    gDefCapacity = 9999999999999
                End Try
                'Inventory replenishment rate 
                'Source of supply Country
                'aa1234567890bb1234567890cc1234567890dd1234567890ee1234567890
                dRow.SiteName = dRow.SiteName.PadRight(60)
                ' SiteName is padded to 60 characters in the row, so the five 10-character slices
                ' at offsets 0, 10, 20, 30 and 40 never index past the end. An all-blank name
                ' skips every slice and leaves strA to strE unchanged.
                Dim ixloc As Integer
                If Not String.IsNullOrWhiteSpace(dRow.SiteName) Then
                    ixloc = 0
                    ' Each slice copies 10 characters one at a time, padding spaces included, into
                    ' a module-level string.
                    strA = dRow.SiteName.Substring(0)(ixloc + 0) & _
                        dRow.SiteName.Substring(0)(ixloc + 1) & _
                        dRow.SiteName.Substring(0)(ixloc + 2) & _
                        dRow.SiteName.Substring(0)(ixloc + 3) & _
                        dRow.SiteName.Substring(0)(ixloc + 4) & _
                        dRow.SiteName.Substring(0)(ixloc + 5) & _
                        dRow.SiteName.Substring(0)(ixloc + 6) & _
                        dRow.SiteName.Substring(0)(ixloc + 7) & _
                        dRow.SiteName.Substring(0)(ixloc + 8) & _
                        dRow.SiteName.Substring(0)(ixloc + 9)
                End If
                'Source of supply Supplier CCTY
                If Not String.IsNullOrWhiteSpace(dRow.SiteName) Then
                    ixloc = 10
                    strB = dRow.SiteName.Substring(0)(ixloc + 0) & _
                        dRow.SiteName.Substring(0)(ixloc + 1) & _
                        dRow.SiteName.Substring(0)(ixloc + 2) & _
                        dRow.SiteName.Substring(0)(ixloc + 3) & _
                        dRow.SiteName.Substring(0)(ixloc + 4) & _
                        dRow.SiteName.Substring(0)(ixloc + 5) & _
                        dRow.SiteName.Substring(0)(ixloc + 6) & _
                        dRow.SiteName.Substring(0)(ixloc + 7) & _
                        dRow.SiteName.Substring(0)(ixloc + 8) & _
                        dRow.SiteName.Substring(0)(ixloc + 9)
                End If
                'Source of supply Supplier City
                If Not String.IsNullOrWhiteSpace(dRow.SiteName) Then
                    ixloc = 20
                    strC = dRow.SiteName.Substring(0)(ixloc + 0) & _
                        dRow.SiteName.Substring(0)(ixloc + 1) & _
                        dRow.SiteName.Substring(0)(ixloc + 2) & _
                        dRow.SiteName.Substring(0)(ixloc + 3) & _
                        dRow.SiteName.Substring(0)(ixloc + 4) & _
                        dRow.SiteName.Substring(0)(ixloc + 5) & _
                        dRow.SiteName.Substring(0)(ixloc + 6) & _
                        dRow.SiteName.Substring(0)(ixloc + 7) & _
                        dRow.SiteName.Substring(0)(ixloc + 8) & _
                        dRow.SiteName.Substring(0)(ixloc + 9)
                End If
                'Factor applied to every item bought from a supplier
                If Not String.IsNullOrWhiteSpace(dRow.SiteName) Then
                    ixloc = 30
                    strD = dRow.SiteName.Substring(0)(ixloc + 0) & _
                        dRow.SiteName.Substring(0)(ixloc + 1) & _
                        dRow.SiteName.Substring(0)(ixloc + 2) & _
                        dRow.SiteName.Substring(0)(ixloc + 3) & _
                        dRow.SiteName.Substring(0)(ixloc + 4) & _
                        dRow.SiteName.Substring(0)(ixloc + 5) & _
                        dRow.SiteName.Substring(0)(ixloc + 6) & _
                        dRow.SiteName.Substring(0)(ixloc + 7) & _
                        dRow.SiteName.Substring(0)(ixloc + 8) & _
                        dRow.SiteName.Substring(0)(ixloc + 9)
                End If
                'Factor applied to every item bought from a supplier that is also from the same country
                If Not String.IsNullOrWhiteSpace(dRow.SiteName) Then
                    ixloc = 40
                    strE = dRow.SiteName.Substring(0)(ixloc + 0) & _
                        dRow.SiteName.Substring(0)(ixloc + 1) & _
                        dRow.SiteName.Substring(0)(ixloc + 2) & _
                        dRow.SiteName.Substring(0)(ixloc + 3) & _
                        dRow.SiteName.Substring(0)(ixloc + 4) & _
                        dRow.SiteName.Substring(0)(ixloc + 5) & _
                        dRow.SiteName.Substring(0)(ixloc + 6) & _
                        dRow.SiteName.Substring(0)(ixloc + 7) & _
                        dRow.SiteName.Substring(0)(ixloc + 8) & _
                        dRow.SiteName.Substring(0)(ixloc + 9)
                End If
                If Not (ReadSiteCategory(dRow.SiteCategories, "SiteCategories") = 1 And dRow.NewSiteName.Contains("DEFAULTS")) Then Exit For
                ' Longitude codes 1 to 7 map to a demand cycle of 260, 130, 65, 20, 5, 1 and 1.
                ' Any other code leaves gdemandCycle unchanged.
                If dRow.Longitude.Trim = "1" Then gdemandCycle = 260
                If dRow.Longitude.Trim = "2" Then gdemandCycle = 130
                If dRow.Longitude.Trim = "3" Then gdemandCycle = 65
                If dRow.Longitude.Trim = "4" Then gdemandCycle = 20
                If dRow.Longitude.Trim = "5" Then gdemandCycle = 5
                If dRow.Longitude.Trim = "6" Then gdemandCycle = 1
                If dRow.Longitude.Trim = "7" Then gdemandCycle = 1
                Exit For
            End If
        Next

        ' This pass looks at every row, so any row whose category modulo 100 is 15 turns
        ' mSelectedWhsesOnly on.
        For Each dRow As Database1DataSet.SiteLocationRow In PSiteLocation.Rows
            Cv = Cv + 1
            If ReadSiteCategory(dRow.SiteCategories, "SiteCategories") = 15 Then
                mSelectedWhsesOnly = True
            End If
        Next

        ' Without a defaults row, OutRate(1) to OutRate(5) become 1. InbRate and the other outputs
        ' are not defaulted here.
        If mDefaultRates = 0 Then
            For irate = 1 To 5
                OutRate(irate) = 1
            Next
        End If

        ' Releases the adapter and its connection and drops the references to the adapter and the
        ' loaded table.
        If TASiteLocation Is Nothing = False Then
            TASiteLocation.Dispose()
            TASiteLocation.Connection.Close()
            TASiteLocation = Nothing
            PSiteLocation = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Maps a single character to its position in a fixed 91-entry table by linear search over
    ''' indexes 0 to 90. A string that matches no entry, including one longer than one character
    ''' after trimming, returns 0, which is also the index of "?".
    ''' </summary>
    Private Function ReverseInventory(ByVal indexInvCC As String) As Integer
        Dim invPrtCode(0 To 90) As String
        With invPrtCode
            .SetValue("?", 0)
            .SetValue("A", 1)
            .SetValue("B", 2)
            .SetValue("C", 3)
            .SetValue("D", 4)
            .SetValue("E", 5)
            .SetValue("F", 6)
            .SetValue("G", 7)
            .SetValue("H", 8)
            .SetValue("I", 9)
            .SetValue("J", 10)
            .SetValue("K", 11)
            .SetValue("L", 12)
            .SetValue("M", 13)
            .SetValue("N", 14)
            .SetValue("O", 15)
            .SetValue("P", 16)
            .SetValue("Q", 17)
            .SetValue("R", 18)
            .SetValue("S", 19)
            .SetValue("T", 20)
            .SetValue("U", 21)
            .SetValue("V", 22)
            .SetValue("W", 23)
            .SetValue("X", 24)
            .SetValue("Y", 25)
            .SetValue("Z", 26)
            .SetValue("a", 27)
            .SetValue("b", 28)
            .SetValue("c", 29)
            .SetValue("d", 30)
            .SetValue("e", 31)
            .SetValue("f", 32)
            .SetValue("g", 33)
            .SetValue("h", 34)
            .SetValue("i", 35)
            .SetValue("j", 36)
            .SetValue("k", 37)
            .SetValue("l", 38)
            .SetValue("m", 39)
            .SetValue("n", 40)
            .SetValue("o", 41)
            .SetValue("p", 42)
            .SetValue("q", 43)
            .SetValue("r", 44)
            .SetValue("s", 45)
            .SetValue("t", 46)
            .SetValue("u", 47)
            .SetValue("v", 48)
            .SetValue("w", 49)
            .SetValue("x", 50)
            .SetValue("y", 51)
            .SetValue("z", 52)
            .SetValue("1", 53)
            .SetValue("2", 54)
            .SetValue("3", 55)
            .SetValue("4", 56)
            .SetValue("5", 57)
            .SetValue("6", 58)
            .SetValue("7", 59)
            .SetValue("8", 60)
            .SetValue("9", 61)
            .SetValue("@", 62)
            .SetValue("#", 63)
            .SetValue("$", 64)
            .SetValue("%", 65)
            .SetValue("^", 66)
            .SetValue("&", 67)
            .SetValue("*", 68)
            .SetValue("(", 69)
            .SetValue(")", 70)
            .SetValue("_", 71)
            .SetValue("+", 72)
            .SetValue("-", 73)
            .SetValue("=", 74)
            .SetValue("{", 75)
            .SetValue("}", 76)
            .SetValue("[", 77)
            .SetValue("]", 78)
            .SetValue("\", 79)
            .SetValue("|", 80)
            .SetValue(",", 81)
            .SetValue(".", 82)
            .SetValue("/", 83)
            .SetValue(":", 84)
            .SetValue("~", 85)
            .SetValue("`", 86)
            .SetValue("!", 87)
            .SetValue("<", 88)
            .SetValue(">", 89)
            .SetValue(";", 90)
        End With
        Dim ix, ic As Integer
        ix = 0
        ' The first match wins and ends the loop; ix starts at 0 so a miss returns 0.
        For ic = 0 To 90
            If indexInvCC.Trim = invPrtCode(ic) Then
                ix = ic
                Exit For
            End If
        Next
        Return ix
    End Function

    ''' <summary>
    ''' Splits a stored category code by hundreds. "SiteCategories" returns the part below 100 and
    ''' "ProductCategory" returns the hundreds digit, so 215 gives 15 or 2. Codes of 900 and above,
    ''' or any other Category string, return 0.
    ''' </summary>
    Friend Function ReadSiteCategory(ByVal SiteCategory As Integer, ByVal Category As String) As Integer
        Dim iSiteCategory As Integer
        ' Values below 100, negatives included, are returned unchanged.
        If Category = "SiteCategories" Then
            If SiteCategory < 100 Then
                iSiteCategory = SiteCategory
            ElseIf SiteCategory >= 100 And SiteCategory < 200 Then
                iSiteCategory = SiteCategory - 100
            ElseIf SiteCategory >= 200 And SiteCategory < 300 Then
                iSiteCategory = SiteCategory - 200
            ElseIf SiteCategory >= 300 And SiteCategory < 400 Then
                iSiteCategory = SiteCategory - 300
            ElseIf SiteCategory >= 400 And SiteCategory < 500 Then
                iSiteCategory = SiteCategory - 400
            ElseIf SiteCategory >= 500 And SiteCategory < 600 Then
                iSiteCategory = SiteCategory - 500
            ElseIf SiteCategory >= 600 And SiteCategory < 700 Then
                iSiteCategory = SiteCategory - 600
            ElseIf SiteCategory >= 700 And SiteCategory < 800 Then
                iSiteCategory = SiteCategory - 700
            ElseIf SiteCategory >= 800 And SiteCategory < 900 Then
                iSiteCategory = SiteCategory - 800
            End If
        ElseIf Category = "ProductCategory" Then
            ' Values below 100, negatives included, give 0, so a code from 0 to 99 reads as
            ' product category 0.
            If SiteCategory < 100 Then
                iSiteCategory = 0
            ElseIf SiteCategory >= 100 And SiteCategory < 200 Then
                iSiteCategory = 1
            ElseIf SiteCategory >= 200 And SiteCategory < 300 Then
                iSiteCategory = 2
            ElseIf SiteCategory >= 300 And SiteCategory < 400 Then
                iSiteCategory = 3
            ElseIf SiteCategory >= 400 And SiteCategory < 500 Then
                iSiteCategory = 4
            ElseIf SiteCategory >= 500 And SiteCategory < 600 Then
                iSiteCategory = 5
            ElseIf SiteCategory >= 600 And SiteCategory < 700 Then
                iSiteCategory = 6
            ElseIf SiteCategory >= 700 And SiteCategory < 800 Then
                iSiteCategory = 7
            ElseIf SiteCategory >= 800 And SiteCategory < 900 Then
                iSiteCategory = 8
            End If
        End If
        ' iSiteCategory is never assigned on the paths that fall outside both ranges, so it keeps
        ' the Integer default of 0.
        Return iSiteCategory
    End Function
End Module
