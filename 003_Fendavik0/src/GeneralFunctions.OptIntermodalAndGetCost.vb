' Picks, for one optimisation position, the best site from the SiteLocation table and prices each
' candidate leg through a shared cost routine. OptIntermodal filters every site row by category,
' boundary, region, product stock and category compatibility (through testCategory), asks GetCost
' to price each row that passes, and keeps the cheapest or nearest one. GetCost fetches rates when
' needed, then prices the leg by rate mode: flat/TL, LTL, round trip or plain outbound. The two
' methods share module-level state: GetCost writes CurrentCost, CurrentDistance, CurrentWhsCost,
' CurrentTransCost and sometimes CurrentRndTripCost, and OptIntermodal reads them right after each
' call.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Module GeneralFunctions

    ''' <summary>
    ''' Scans every SiteLocation row and writes the best match back through the ByRef Opt*
    ''' parameters. On entry those parameters describe the destination being served; on exit they
    ''' describe the chosen site. If no row qualifies, only OptSiteName, OptCost and OptDistance are
    ''' cleared and the other ByRef values keep what they came in with.
    ''' </summary>
    Private Sub OptIntermodal(ByVal UserID As Integer, ByVal testPrdts As Integer, ByVal OptPosition As Integer, ByRef OptSiteName As String, _
                       ByRef OptCity As String, ByRef OptState As String, ByRef OptZip As String, _
                       ByVal OptRegion As String, ByRef OptLatitude As String, ByRef OptLongitude As String, _
                       ByRef OptTransVar As String, ByRef OptTransFixed As String, ByRef OptTransFactor As String, _
                       ByVal RowQuantityperStop As String, ByVal RowQuantity As String, ByVal RowPrdt As String, _
                       ByRef OptCost As Double, ByRef OptDistance As Decimal, _
                       ByVal OptBoundaryRadius As String, ByVal OptBoundaryLat As String, ByVal OptBoundaryLong As String, _
                       ByVal OptBoundaryRadiusOn As Boolean, ByVal OptBoundaryNoneOn As Boolean, _
                       ByVal mRegionID As String, ByVal OptPrdtCategory As Integer)
        ' These sentinels stand for "nothing chosen yet". Any real candidate beats them, and the
        ' test after the loop relies on mDistance still holding its sentinel when no row won.
        Dim mDistance As Decimal = 999999999D
        Dim mCost As Double = 999999999999.0
        Dim mSiteFound As Boolean = False

        Dim mOptSiteName As String
        Dim mOptLatitude As String
        Dim mOptLongitude As String
        Dim mOptCity As String
        Dim mOptState As String
        Dim mOptRegion As String
        Dim mOptZip As String
        Dim mOptTransVar As String
        Dim mOptTransFixed As String
        Dim mOptTransFactor As String

        Dim mToSiteCategory As Integer
        Dim tablea As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim table As New Database1DataSet.SiteLocationDataTable

        ' The whole table is loaded on every call, so the cost grows with the number of site rows.
        tablea.Fill(table)

        mOptSiteName = ""
        mOptCity = ""
        mOptState = ""
        mOptRegion = ""
        mOptZip = "00000"
        mOptLatitude = "000000"
        mOptLongitude = "0000000"
        mOptTransVar = "0"
        mOptTransFixed = "0"
        mOptTransFactor = "0"

        Dim toLoopCounter As Integer = 0
        OptDistance = 0
        OptCost = 0.0
        ' OptTransFactor becomes GetCost's ship quantity, where CDec would throw on an empty
        ' string. "0" is the smallest value that converts.
        If OptTransFactor = "" Then OptTransFactor = "0"

        For Each row1 As Database1DataSet.SiteLocationRow In table.Rows
            toLoopCounter += 1
            ' The same SiteCategories value is decoded twice: once as the site category checked
            ' below, and once as the product category passed to testCategory.
            mToSiteCategory = ReadSiteCategory(row1.SiteCategories, "SiteCategories")
            Dim mToProductCategory As Integer = ReadSiteCategory(row1.SiteCategories, "ProductCategory")
            ' VB gives And precedence over Or, so this reads as (category 10 and
            ' mSelectedIntermodalOnly False) or category 11.
            If (mToSiteCategory = 10 And mSelectedIntermodalOnly = False Or mToSiteCategory = 11) Then  'Good Customer
                Dim mGCPassed As Integer = 0
                ' mGCPassed stays 0 unless the radius test runs, so with radius filtering on, a
                ' row passes only if testBoundaryArea returns 1.
                If OptBoundaryRadiusOn = True Then mGCPassed = testBoundaryArea(1, row1.Latitude, row1.Longitude, OptBoundaryLat, OptBoundaryLong, OptBoundaryRadius)
                ' A row passes when every group holds. First, the region ID matches: "NE*" matches
                ' any region starting with "NE"; "*East" matches any region containing "East";
                ' blank or "*" matches all. Second, the boundary is either off or passed. Third,
                ' the row's region is blank, "*", "all" or equal to OptRegion. Fourth, the row
                ' stocks product testPrdts, meaning QuantityN is above 0. Fifth, the categories
                ' are compatible. And/Or do not short-circuit, so all five QuantityN columns are
                ' converted for every row that reaches that clause and must hold numeric text.
                If (row1._Region.Trim.StartsWith(mRegionID.Trim.TrimEnd("*"c)) Or
                    (mRegionID.Trim.StartsWith("*") And row1._Region.Trim.Contains(mRegionID.Trim.TrimStart("*"c))) Or
                    (mRegionID.Trim.StartsWith("*") And row1._Region.Trim.Contains(mRegionID.Trim.TrimStart("*"c))) Or
                    String.IsNullOrWhiteSpace(mRegionID) Or mRegionID.Trim = "*") And
                    (OptBoundaryNoneOn = True Or
                    (OptBoundaryRadiusOn = True And mGCPassed = 1)) AndAlso (OptRegion.Trim = "" Or row1._Region.Trim = "" Or row1._Region.Trim = "*" Or row1._Region.Trim.ToLower = "all" Or (row1._Region.Trim <> "" And row1._Region.Trim <> "*" And row1._Region.Trim = OptRegion.Trim)) AndAlso (((testPrdts = 1) And CDec(row1.Quantity1.Trim) > 0) _
                        Or ((testPrdts = 2) And CDec(row1.Quantity2.Trim) > 0) _
                        Or ((testPrdts = 3) And CDec(row1.Quantity3.Trim) > 0) _
                        Or ((testPrdts = 4) And CDec(row1.Quantity4.Trim) > 0) _
                        Or ((testPrdts = 5) And CDec(row1.Quantity5.Trim) > 0)) AndAlso testCategory(mToProductCategory, OptPrdtCategory) >= 1 Then

                    OptDistance = Distance(0, 0, OptLatitude, OptLongitude, row1.Latitude, row1.Longitude, OptSiteName, OptCity, _
                                             OptState, OptZip, row1.City, row1.State, row1.ZipCode, row1.SiteName)

                    ' The candidate row is the "from" end and the Opt site is the "to" end.
                    ' OptTransVar and OptTransFixed are wrapped in parentheses, which passes them
                    ' as values, so rate changes GetCost makes to its ByRef parameters never reach
                    ' this method's outputs. OptTransFactor is passed as the ship quantity, and
                    ' sLSZipLocID fills both the location-ID and rate-indicator slots.
                    GetCost(UserID, testPrdts, toLoopCounter, sRndTrip, "Nothing", "Nothing", row1.SiteName, row1.City, _
                                row1.State, row1._Region, row1.ZipCode, row1.Latitude, row1.Longitude, OptSiteName, OptCity, _
                                OptState, OptRegion, OptZip, OptLatitude, OptLongitude, (OptTransVar), (OptTransFixed), "0", OptTransFactor, _
                                ReadSiteCategory(row1.SiteCategories, "SiteCategories"), 0, RowQuantityperStop, RowQuantity, RowPrdt, 1, "0", _
                                sLSZipLocID(OptPosition), sLSZipLocID(OptPosition), 0, 0)

                    ' GetCost's shared results replace the distance computed just above, so the
                    ' comparison below uses GetCost's distance.
                    OptCost = CurrentCost
                    OptDistance = CurrentDistance

                    ' An exact region match takes precedence over blank or wildcard regions. The
                    ' first exact match discards whatever was best so far. For example, with
                    ' OptRegion "East": row A (region "", cost 50) wins first; row B ("East", cost
                    ' 80) resets the best and wins; row C ("", cost 30) then loses.
                    If row1._Region.Trim = OptRegion.Trim Then 'New Region
                        If mSiteFound = False Then
                            mDistance = 999999999D
                            mCost = 999999999999.0
                            mOptSiteName = ""
                            mOptLongitude = "0000000"
                            mOptLatitude = "000000"
                            mOptCity = ""
                            mOptState = ""
                            mOptRegion = ""
                            mOptZip = "00000"
                            mSiteFound = True
                        End If
                    Else
                        ' Once an exact-region site has been found, non-matching rows get sentinel
                        ' values, so they can no longer beat it.
                        If mSiteFound = True Then
                            OptDistance = 999999999D
                            OptCost = 999999999999.0
                        End If
                    End If
                    ' When mCurrentSolutionID is 3, a shorter distance replaces the current best,
                    ' and the cost is then taken along with it. Otherwise a lower cost replaces it.
                    If (mCurrentSolutionID = 3 And OptDistance < mDistance) Or (mCurrentSolutionID <> 3 And OptCost < mCost) Then
                        mDistance = OptDistance
                        mCost = OptCost
                        mOptSiteName = row1.SiteName
                        mOptLatitude = row1.Latitude
                        mOptLongitude = row1.Longitude
                        mOptCity = row1.City
                        mOptState = row1.State
                        mOptRegion = row1._Region
                        mOptZip = row1.ZipCode
                        ' The winner's columns for product N (N = testPrdts) become the outputs:
                        ' TransN as the variable rate, NewSiteNameN as the fixed rate and
                        ' QuantityN as the factor. No row passes the filter when testPrdts is
                        ' outside 1–5, so these are never left unset for a winner.
                        If testPrdts = 1 Then mOptTransVar = row1.Trans1 : mOptTransFixed = row1.NewSiteName1 : mOptTransFactor = row1.Quantity1
                        If testPrdts = 2 Then mOptTransVar = row1.Trans2 : mOptTransFixed = row1.NewSiteName2 : mOptTransFactor = row1.Quantity2
                        If testPrdts = 3 Then mOptTransVar = row1.Trans3 : mOptTransFixed = row1.NewSiteName3 : mOptTransFactor = row1.Quantity3
                        If testPrdts = 4 Then mOptTransVar = row1.Trans4 : mOptTransFixed = row1.NewSiteName4 : mOptTransFactor = row1.Quantity4
                        If testPrdts = 5 Then mOptTransVar = row1.Trans5 : mOptTransFixed = row1.NewSiteName5 : mOptTransFactor = row1.Quantity5
                    End If
                End If
            End If
        Next

        ' mDistance leaves its sentinel only when some row was chosen, and that holds under both
        ' the distance and the cost criterion, since both copy the distance.
        If mDistance < 999999999 Then
            OptSiteName = mOptSiteName
            OptCity = mOptCity
            OptState = mOptState
            OptRegion = mOptRegion
            OptZip = mOptZip
            OptTransVar = mOptTransVar
            OptTransFixed = mOptTransFixed
            OptTransFactor = mOptTransFactor
            OptLongitude = mOptLongitude
            OptLatitude = mOptLatitude
            OptDistance = mDistance
            OptCost = mCost
        Else
            OptSiteName = ""
            OptCost = 0
            OptDistance = 0
        End If
        ' The adapter is disposed and its connection closed after each call, because a new adapter
        ' is built on every call.
        If Not (tablea Is Nothing) Then
            tablea.Dispose()
            tablea.Connection.Close()
            tablea = Nothing
            table = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when either category is 0 or 8, which act as wildcards. It returns 2 for an exact
    ''' match, for 1 or 2 paired with 6, and for 3, 4 or 5 paired with 7, in either direction.
    ''' Otherwise it returns 0. For example, (4, 7) gives 2, (1, 7) gives 0, and (8, 5) gives 1.
    ''' Callers treat any result of at least 1 as compatible.
    ''' </summary>
    Private Function testCategory(ByVal fromCategory As Integer, ByVal toCategory As Integer) As Integer
        If toCategory = 0 Or toCategory = 8 Or (fromCategory = 0 Or fromCategory = 8) Then
            testCategory = 1
        ElseIf toCategory = fromCategory Then
            testCategory = 2
        ElseIf (toCategory = 1 Or toCategory = 2) And fromCategory = 6 Then
            testCategory = 2
        ElseIf (fromCategory = 1 Or fromCategory = 2) And toCategory = 6 Then
            testCategory = 2
        ElseIf (toCategory = 3 Or toCategory = 4 Or toCategory = 5) And fromCategory = 7 Then
            testCategory = 2
        ElseIf (fromCategory = 3 Or fromCategory = 4 Or fromCategory = 5) And toCategory = 7 Then
            testCategory = 2
        Else
            testCategory = 0
        End If
    End Function
    ''' <summary>
    ''' Returns the text after the last "@", skipping the one character after it, and trimmed; with
    ''' no "@", it returns the whole string trimmed. For example, "Plant @ Dallas" has its "@" at
    ''' index 6, so the text is taken from index 8, giving "Dallas". Null or empty input returns "".
    ''' </summary>
    Friend Function checkSitename(ByVal strCheck As String) As String
        Dim index As Integer

        If Not String.IsNullOrEmpty(strCheck) Then
            index = strCheck.LastIndexOf("@"c)

            If index = -1 Then
                strCheck = strCheck.Trim
            Else
                ' Math.Min keeps the start index within range when "@" is the last or
                ' second-to-last character, so "abc@" yields "" instead of throwing.
                strCheck = strCheck.Substring(Math.Min(index + 2, strCheck.Length)).Trim
            End If
            checkSitename = strCheck
        Else
            checkSitename = ""
        End If
    End Function

    ''' <summary>
    ''' Prices one leg and publishes the result through module-level Current* variables instead of a
    ''' return value. sTransVar and sTransFixed may be overwritten with looked-up rates. sMode is
    ''' reset and then set by the rate lookup, and that mode chooses the pricing branch below.
    ''' </summary>
    Private Sub GetCost(ByVal UserID As Integer, ByVal sPrdts As Integer, ByVal sCurrentOptPosition As Integer, ByVal sRndTrip As Boolean, _
                        ByRef sMode As String, ByRef sCurrentMode As String, _
                        ByVal sFromSitename As String, ByVal sFromCity As String, ByVal sFromState As String, ByVal sFromRegion As String, ByVal sFromZip As String, ByVal sFromLat As String, ByVal sFromLong As String, _
                        ByVal sToSiteName As String, ByVal sToCity As String, ByVal sToState As String, ByVal sToRegion As String, ByVal sToZip As String, ByVal sToLat As String, ByVal sToLong As String, _
                        ByRef sTransVar As String, ByRef sTransFixed As String, ByVal sPrdtRate As String, ByVal sCurrentRateShipQuantity As String, _
                        ByVal sSiteCategories As Integer, ByVal sStopDistance As Integer, ByVal sQuantityperStop As Integer, ByVal sRowQuantity As String, ByVal sRowPrdt As String, _
                        ByVal sintWeeklyFreq As Integer, ByVal sWhsFixed As String, _
                        ByVal sLSZipLocID As Integer, ByVal sOptRateIndicator As Integer, ByVal slngXOpt As Long, ByVal slngYOpt As Long)
        Dim TransVar As String
        Dim TransFixed As String
        Dim sMinCost As String

        ' A category of 32 or above (which includes 33) with greenfield rates on forces the
        ' rate-indicator path.
        If (sSiteCategories >= 32 And gGreenfieldRates) Or (sSiteCategories = 33 And gGreenfieldRates) Then
            sOptRateIndicator = 1
        End If

        sMode = "Nothing"
        ActualDistance = 0
        sMinCost = "0"
        ' Rates are looked up only on this path. Otherwise sMode stays "Nothing" and
        ' ActualDistance stays 0, so the final branch prices the leg with the caller's rates.
        If sOptRateIndicator > 0 Or (sSiteCategories >= 32 And gGreenfieldRates) Then
            TransFixed = "0"
            TransVar = "0"
            sMinCost = "0"

            ' slngXOpt and slngYOpt are divided by 60 before being passed as Distance's first two
            ' arguments. OptIntermodal passes 0 for both.
            ActualDistance = Distance(slngXOpt / 60, slngYOpt / 60, sFromLat, sFromLong, sToLat, sToLong, sFromSitename, sFromCity, _
                                    sFromState, sFromZip, sToCity, sToState, sToZip, sToSiteName)

            GetRates(UserID, sPrdts, sRowQuantity, sFromSitename, sFromRegion, sToSiteName, sToRegion, sFromCity & " " & sFromState.Trim, _
                     sToCity.Trim & " " & sToState.Trim, sFromState.Trim, sToState.Trim, sFromZip, sToZip, TransVar, TransFixed, sCurrentRateShipQuantity, SvcStd, _
                            sMinCost, sMode, ActualDistance, sOptRateIndicator, gRatesMatch, gMatchCaseOn)

            ' The rate strings are converted implicitly, so a value from the lookup that is not
            ' numeric would throw here.
            Dim dblTransVar As Decimal = TransVar.Trim
            Dim dblTransFixed As Decimal = TransFixed.Trim

            ' Only positive looked-up rates replace the caller's rates, and the one that is not
            ' positive is written as "0". If neither is positive, the mode falls back to "Nothing"
            ' so the final branch handles the leg.
            If dblTransVar > 0 Or dblTransFixed > 0 Then
                sTransVar = "0"
                sTransFixed = "0"
                If dblTransVar > 0 Then sTransVar = TransVar
                If dblTransFixed > 0 Then sTransFixed = TransFixed
            Else
                sMode = "Nothing"
            End If
        End If

        ' A zero or non-numeric minimum from the lookup is replaced by the product's default
        ' minimum in mMinCost, but only when that default is positive.
        If IsNumeric(sMinCost) Then
            If CDec(sMinCost) = 0 AndAlso mMinCost(sPrdts) > 0 Then sMinCost = CStr(mMinCost(sPrdts))
        Else
            If mMinCost(sPrdts) > 0 Then sMinCost = CStr(mMinCost(sPrdts))
        End If

        ' This test uses exact equality, so modes such as "LTL" fall through to the next block
        ' even though they contain "TL".
        If sMode.Trim.Substring(0) = "Flat" Or sMode.Trim = "TL" Then
            If ActualDistance > 0 Then
                CurrentDistance = ActualDistance
            Else
                CurrentDistance = Distance(slngXOpt / 60, slngYOpt / 60, sFromLat, sFromLong, sToLat, sToLong, sFromSitename, sFromCity, _
                                           sFromState, sFromZip, sToCity, sToState, sToZip, sToSiteName)
            End If

            ' A ship quantity of zero or less is raised to 1 so the division below cannot be by
            ' zero.
            If CDec(sCurrentRateShipQuantity) <= 0 Then sCurrentRateShipQuantity = "1"

            CurrentWhsCost = WhsCost(sPrdts, sRowQuantity, sRowPrdt, sPrdtRate, mWhsCbSF(sPrdts), sSiteCategories, sWhsFixed)

            ' The quantity is rounded up to whole shipments before pricing. For example, 250 units
            ' with a ship quantity of 100 gives 2.5 + 0.49999, which rounds to 3, so 300 units are
            ' priced. 200 units gives 2.49999, which rounds to 2, so 200 are priced.
            CurrentCost = OutboundTransCost(sPrdts, CStr(Math.Round(CDec(sRowQuantity) / CDec(sCurrentRateShipQuantity.Trim) + 0.49999) * CDec(sCurrentRateShipQuantity.Trim)), sRowPrdt, _
                                        CDec(sCurrentRateShipQuantity), CurrentDistance, sTransVar, sTransFixed, _
                                        sSiteCategories, sOptRateIndicator, sStopDistance, sQuantityperStop, 0, sintWeeklyFreq, sMinCost) + CurrentWhsCost
            CurrentTransCost = CurrentCost - CurrentWhsCost
            ' In the flat/TL branch, any round-trip leg records its cost as the round-trip cost.
            If sRndTrip Then CurrentRndTripCost = CurrentCost
            Exit Sub
        End If

        ' In the LTL branch, the round-trip cost is recorded only when mCurrentSolutionID is 8.
        If sMode.Trim.Contains("LTL") Then
            If ActualDistance > 0 Then
                CurrentDistance = ActualDistance
            Else
                CurrentDistance = Distance(slngXOpt / 60, slngYOpt / 60, sFromLat, sFromLong, sToLat, sToLong, sFromSitename, sFromCity, _
                                           sFromState, sFromZip, sToCity, sToState, sToZip, sToSiteName)
            End If

            CurrentWhsCost = WhsCost(sPrdts, sRowQuantity, sRowPrdt, sPrdtRate, mWhsCbSF(sPrdts), sSiteCategories, sWhsFixed)
            CurrentCost = LTLCost(sRowQuantity, CurrentDistance, sTransVar, sTransFixed, sMinCost, sCurrentRateShipQuantity) + CurrentWhsCost
            CurrentTransCost = CurrentCost - CurrentWhsCost
            If sRndTrip = True And mCurrentSolutionID = 8 Then CurrentRndTripCost = CurrentCost
            Exit Sub
        End If

        ' Any mode other than "Nothing" reaches this block, so the "Matched" test adds no extra
        ' case.
        If sMode.Trim = "Matched" Or sMode.Trim <> "Nothing" Then
            If ActualDistance > 0 Then
                CurrentDistance = ActualDistance
            Else
                CurrentDistance = Distance(slngXOpt / 60, slngYOpt / 60, sFromLat, sFromLong, sToLat, sToLong, sFromSitename, sFromCity, _
                                           sFromState, sFromZip, sToCity, sToState, sToZip, sToSiteName)
            End If
            CurrentWhsCost = WhsCost(sPrdts, sRowQuantity, sRowPrdt, sPrdtRate, mWhsCbSF(sPrdts), sSiteCategories, sWhsFixed)

            ' The leg is priced as a round trip when either the mode says "Rnd Trip" or the caller
            ' asked for one. CurrentRndTripCost is set only in the latter case.
            If sMode.Trim.Contains("Rnd Trip") Or sRndTrip Then
                CurrentCost = OutboundRndTrip(sPrdts, sCurrentOptPosition, sRowQuantity, sRowPrdt, CDec(sCurrentRateShipQuantity), CurrentDistance, sTransVar, sTransFixed, _
                       sSiteCategories, sStopDistance, sQuantityperStop, 0, sintWeeklyFreq, sMinCost) + CurrentWhsCost
                If sRndTrip = True Then CurrentRndTripCost = CurrentCost
            Else
                CurrentCost = OutboundTransCost(sPrdts, sRowQuantity, sRowPrdt, CDec(sCurrentRateShipQuantity), CurrentDistance, sTransVar, sTransFixed, _
                                        sSiteCategories, sOptRateIndicator, sStopDistance, sQuantityperStop, 0, sintWeeklyFreq, sMinCost) + _
                                        CurrentWhsCost
            End If
            CurrentTransCost = CurrentCost - CurrentWhsCost
        Else
            ' This block is reached when no usable rate was found. It decides the round trip from
            ' sCurrentMode instead of sMode, and passes zero stop distance and quantity per stop.
            If ActualDistance > 0 Then
                CurrentDistance = ActualDistance
            Else
                CurrentDistance = Distance(slngXOpt / 60, slngYOpt / 60, sFromLat, sFromLong, sToLat, sToLong, sFromSitename, sFromCity, _
                                           sFromState, sFromZip, sToCity, sToState, sToZip, sToSiteName)
            End If
            CurrentWhsCost = WhsCost(sPrdts, sRowQuantity, sRowPrdt, sPrdtRate, mWhsCbSF(sPrdts), sSiteCategories, sWhsFixed)

            If sCurrentMode.Trim.Contains("Rnd Trip") Or sRndTrip Then
                CurrentCost = OutboundRndTrip(sPrdts, sCurrentOptPosition, sRowQuantity, sRowPrdt, CDec(sCurrentRateShipQuantity), CurrentDistance, sTransVar, sTransFixed, _
                    sSiteCategories, 0, 0, 0, sintWeeklyFreq, sMinCost) + CurrentWhsCost
                CurrentRndTripCost = CurrentCost
            Else
                ' Here sLSZipLocID is passed in the argument slot that the other OutboundTransCost
                ' calls fill with sOptRateIndicator.
                CurrentCost = OutboundTransCost(sPrdts, sRowQuantity, sRowPrdt, CDec(sCurrentRateShipQuantity), CurrentDistance, sTransVar, sTransFixed, _
                        sSiteCategories, sLSZipLocID, 0, 0, 0, sintWeeklyFreq, sMinCost) + CurrentWhsCost
            End If
            CurrentTransCost = CurrentCost - CurrentWhsCost
        End If
    End Sub
End Module
