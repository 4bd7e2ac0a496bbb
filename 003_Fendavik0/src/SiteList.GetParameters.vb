' Loads the planning defaults for the SiteList control from the SiteLocation table and spreads
' them into the caller's ByRef arrays and into shared module fields. GetParameters fills the table
' once and walks every row. The row whose category reads as 1 and whose NewSiteName contains
' "DEFAULTS" supplies rates, warehouse costs and capacity, distance units, inventory carrying
' rates and turns, and the five label captions. Rows of a few other categories only set flags or
' the company name, or add to the running sums behind the count factors. After the loop, fallbacks
' are applied for anything that was never found, and the count factors are finished from those
' sums.
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region "Get Parameters... Read From File..."

    Private Sub GetParameters(ByRef InbRate() As Decimal, ByRef OutRate() As Decimal, _
                                    ByRef TransFactor() As Decimal, ByRef PrdtRate() As Decimal, _
                                    ByRef WhsCostBreak As Decimal, ByRef WhsCost1 As Decimal, _
                                    ByRef WhsCost2 As Decimal, ByRef WhsFactor() As Decimal)

        ' The whole SiteLocation table is loaded into memory, and every later step reads from this
        ' copy. The ZipCode default written further down changes only this in-memory row, because
        ' nothing in this method writes the table back.
        Dim site As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim siteData As New Database1DataSet.SiteLocationDataTable
        site.Fill(siteData)

        ' A six-slot scratch buffer that each field group reuses. Slots 1-5 hold the per-product
        ' fields, and slot 0 holds single-value fields such as Notes, Latitude and Region.
        Dim sTrans() As String = New String(5) {}
        Dim indx, obsVal, row, n1 As Integer
        ' These are explicit count factors read from the AddSiteName fields of the defaults row.
        ' After the loop they take priority over the averaged values.
        Dim decCountFactor(0 To 5) As Decimal

        ' Every read loop below writes a slot only when the field holds a nonzero number. Blank,
        ' zero or non-numeric fields therefore keep these reset values: 0 for WhsFactor and 1 for
        ' TransFactor.
        WhsFactor(0) = CDec(0)
        WhsFactor(1) = CDec(0)
        WhsFactor(2) = CDec(0)
        WhsFactor(3) = CDec(0)
        WhsFactor(4) = CDec(0)
        WhsFactor(5) = CDec(0)
        TransFactor(0) = CDec(1)
        TransFactor(1) = CDec(1)
        TransFactor(2) = CDec(1)
        TransFactor(3) = CDec(1)
        TransFactor(4) = CDec(1)
        TransFactor(5) = CDec(1)
        ' Slot 0 of mDefaultCountFactor and of CurrentTotalLoads is never reset, because only
        ' slots 1-5 are used as product buckets.
        mDefaultCountFactor(1) = CDec(0)
        mDefaultCountFactor(2) = CDec(0)
        mDefaultCountFactor(3) = CDec(0)
        mDefaultCountFactor(4) = CDec(0)
        mDefaultCountFactor(5) = CDec(0)
        CurrentTotalLoads(1) = 0.0
        CurrentTotalLoads(2) = 0.0
        CurrentTotalLoads(3) = 0.0
        CurrentTotalLoads(4) = 0.0
        CurrentTotalLoads(5) = 0.0
        ' mSelectedWhsesOnly is cleared here, so it becomes True only if a category-15 row is
        ' present in this pass. mSelectedIntermodalOnly is not reset in this method.
        mSelectedWhsesOnly = False

        ' obsVal stays 0 unless a defaults row is met. The block after the loop checks it to apply
        ' its fallbacks.
        obsVal = 0
        row = 0
        For Each mainRow As Database1DataSet.SiteLocationRow In siteData.Rows
            row = row + 1

            ' The defaults row is tested first, so a row that qualifies here never reaches the
            ' other category branches. Contains is case-sensitive. If several rows qualify, each
            ' one overwrites the values set by the one before.
            If ReadSiteCategory(mainRow.SiteCategories, "SiteCategories") = 1 And mainRow.NewSiteName.Contains("DEFAULTS") Then
                ' OutRate and InbRate are both read from the same Trans1-Trans5 fields, so they
                ' end up with identical nonzero entries.
                sTrans(1) = mainRow.Trans1
                sTrans(2) = mainRow.Trans2
                sTrans(3) = mainRow.Trans3
                sTrans(4) = mainRow.Trans4
                sTrans(5) = mainRow.Trans5
                obsVal = 1

                For indx = 1 To 5
                    Try
                        ' VB's And evaluates both sides, and IsNumeric is False for Nothing or
                        ' text, so such fields are skipped. A conversion error shows one message
                        ' box per field and the loop carries on with the next slot.
                        If Not String.IsNullOrWhiteSpace(sTrans(indx)) And IsNumeric(sTrans(indx)) Then
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then OutRate(indx) = sTrans(indx).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Rate must be a numeric value Or 0")
                    End Try
                Next

                For indx = 1 To 5
                    Try
                        If Not String.IsNullOrWhiteSpace(sTrans(indx)) And IsNumeric(sTrans(indx)) Then
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then InbRate(indx) = sTrans(indx).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Rate must be a numeric value Or 0")
                    End Try
                Next

                ' Only PrdtRate(0) can change here, and it comes from Address. Slots 1-5 are
                ' loaded with "0", so the nonzero test skips them and the caller's values stay.
                sTrans(0) = mainRow.Address.Trim
                sTrans(1) = "0"
                sTrans(2) = "0"
                sTrans(3) = "0"
                sTrans(4) = "0"
                sTrans(5) = "0"
                For indx = 0 To 5
                    Try
                        If Not String.IsNullOrWhiteSpace(sTrans(indx)) And IsNumeric(sTrans(indx)) Then
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then PrdtRate(indx) = sTrans(indx).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Rate must be a numeric value Or 0")
                    End Try
                Next

                Try
                    sTrans(0) = mainRow.Notes
                    If Not String.IsNullOrWhiteSpace(sTrans(0)) And IsNumeric(sTrans(0)) Then
                        ' WhsCost1 changes only for a positive number. Zero, negative or blank
                        ' Notes leave the caller's value unchanged.
                        If CDec(sTrans(0).Trim) > CDec(0) Then WhsCost1 = CDec(sTrans(0).Trim)
                    End If

                Catch ex As Exception
                    MessageBox.Show("Rate must be a numeric value Or 0")
                End Try

                Try
                    ' Unlike WhsCost1, a numeric Latitude that is zero or negative forces WhsCost2
                    ' to 0. A blank or non-numeric Latitude leaves WhsCost2 as it was.
                    sTrans(0) = mainRow.Latitude
                    If Not String.IsNullOrWhiteSpace(sTrans(0)) And IsNumeric(sTrans(0)) Then
                        If CDec(sTrans(0).Trim) > CDec(0) Then
                            WhsCost2 = CDec(sTrans(0).Trim)
                        Else : WhsCost2 = 0
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show("Rate must be a numeric value Or 0")
                End Try

                Try
                    ' Region is read either as one break point or as "min-max". For example, "500"
                    ' gives WhsCostBreak 500 and WhsMinValue 0. "100-500" gives WhsCostBreak 500
                    ' from the text after the dash and WhsMinValue 100 from the text before it. A
                    ' leading-dash value such as "-500" counts as numeric, so it takes the first
                    ' branch and yields 0.
                    sTrans(0) = mainRow._Region
                    If Not String.IsNullOrWhiteSpace(sTrans(0)) And IsNumeric(sTrans(0)) Then
                        If CDec(sTrans(0).Trim) > CDec(0) Then
                            WhsCostBreak = CDec(sTrans(0).Trim)
                        Else : WhsCostBreak = 0
                        End If
                        WhsMinValue = 0
                    ElseIf Not String.IsNullOrWhiteSpace(sTrans(0)) And Not IsNumeric(sTrans(0)) Then

                        ' Non-numeric text with no dash clears both values. If only one side of
                        ' the dash is numeric, only that side is kept and the other side becomes
                        ' 0.
                        If sTrans(0).Contains("-") Then
                            If IsNumeric(sTrans(0).Substring(sTrans(0).IndexOf("-") + 1)) Then
                                WhsCostBreak = CDec(sTrans(0).Substring(sTrans(0).IndexOf("-") + 1))
                            Else
                                WhsCostBreak = 0
                            End If

                            If IsNumeric(sTrans(0).Remove(sTrans(0).IndexOf("-"))) Then ' is numeric and has a value between the break point and value then
                                WhsMinValue = CLng(sTrans(0).Remove(sTrans(0).IndexOf("-")))
                            Else
                                WhsMinValue = 0
                            End If

                        Else
                            WhsCostBreak = 0
                            WhsMinValue = 0
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show("Default Facility Size Break Point Or Capacity must be a numeric value or Min-Max Capacity value.")
                End Try

                ' Character 0 of State picks the unit, and characters 18-19 give the decimals of
                ' the mileage factor. For "25", MileageFactor is "1.25". In km it becomes
                ' CInt(1.25*8/5*100)/100 = 2. States shorter than 20 characters fall back to miles
                ' and 1.23.
                sTrans(0) = mainRow.State.Trim
                If sTrans(0).Length >= (20) Then
                    MileageFactor = "1." & mainRow.State.Chars(18) & mainRow.State.Chars(19)
                    If mainRow.State.Chars(0) = "1" Then 'Miles
                        dotMiKm = "mi."
                        hdrMiKm = "Miles"
                    Else
                        dotMiKm = "km."
                        hdrMiKm = "Km   "
                        MileageFactor = CInt((CDec(MileageFactor) * 8 / 5) * 100) / 100
                    End If
                Else
                    dotMiKm = "mi."
                    hdrMiKm = "Miles"
                    MileageFactor = "1.23"
                End If

                ' Slot 0 of TransFactor is zeroed so that only product slots 1-5 carry factors.
                TransFactor(0) = 0
                ' mDefaultShipUnit(0) is taken from LSZipLocID only when that value is positive.
                ' Otherwise the existing value stays.
                If mainRow.LSZipLocID > 0 Then mDefaultShipUnit(0) = mainRow.LSZipLocID

                sTrans(1) = mainRow.Prdt1
                sTrans(2) = mainRow.Prdt2
                sTrans(3) = mainRow.Prdt3
                sTrans(4) = mainRow.Prdt4
                sTrans(5) = mainRow.Prdt5
                For indx = 1 To 5
                    Try
                        If Not String.IsNullOrWhiteSpace(sTrans(indx)) And IsNumeric(sTrans(indx)) Then
                            ' WhsFactor slots come from Prdt1-Prdt5. Any slot left at zero keeps
                            ' the 0 set at the top.
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then WhsFactor(indx) = sTrans(indx).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Rate must be a numeric value Or 0")
                    End Try
                Next


                'Now we must read in the decCountFactor or Store Move Ratio
                sTrans(1) = mainRow.AddSiteName1
                ' The AddSiteName fields fill the local decCountFactor, not the shared array. The
                ' loop after the row scan copies only the positive entries.
                sTrans(2) = mainRow.AddSiteName2
                sTrans(3) = mainRow.AddSiteName3
                sTrans(4) = mainRow.AddSiteName4
                sTrans(5) = mainRow.AddSiteName5

                For indx = 1 To 5
                    Try
                        If Not String.IsNullOrWhiteSpace(sTrans(indx)) And IsNumeric(sTrans(indx)) Then
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then decCountFactor(indx) = sTrans(indx).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Count Factor must be a numeric value Or 0")
                    End Try
                Next

                'now we can read in the decTransFactor which is now called Transaction per Unit or movement ratio or velocity
                sTrans(1) = mainRow.Quantity1
                sTrans(2) = mainRow.Quantity2
                sTrans(3) = mainRow.Quantity3
                sTrans(4) = mainRow.Quantity4
                sTrans(5) = mainRow.Quantity5

                For indx = 1 To 5
                    Try
                        If Not String.IsNullOrWhiteSpace(sTrans(indx)) And IsNumeric(sTrans(indx)) Then
                            ' This is the first read of TransFactor from Quantity1-Quantity5. The
                            ' same fields are read again below with a slightly different test.
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then TransFactor(indx) = sTrans(indx).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Rate must be a numeric value Or 0")
                    End Try
                Next

                sTrans(1) = mainRow.NewSiteName1
                sTrans(2) = mainRow.NewSiteName2
                sTrans(3) = mainRow.NewSiteName3
                sTrans(4) = mainRow.NewSiteName4
                sTrans(5) = mainRow.NewSiteName5
                For indx = 1 To 5
                    Try
                        If Not String.IsNullOrWhiteSpace(sTrans(indx)) And IsNumeric(sTrans(indx)) Then
                            ' mTransFixedRate slots come from NewSiteName1-NewSiteName5 and are
                            ' written only for nonzero numbers. They are not reset at the top, so
                            ' a zero or blank field leaves the previous value.
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then mTransFixedRate(indx) = sTrans(indx).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Rate must be a numeric value Or 0")
                    End Try
                Next

                'still going to use the min cost field to establish the site rates
                sTrans(1) = mainRow.SiteName1
                sTrans(2) = mainRow.SiteName2
                sTrans(3) = mainRow.SiteName3
                sTrans(4) = mainRow.SiteName4
                sTrans(5) = mainRow.SiteName5
                For indx = 1 To 5
                    Try
                        If Not String.IsNullOrWhiteSpace(sTrans(indx)) And IsNumeric(sTrans(indx)) Then
                            ' mDefaultMinCost slots come from SiteName1-SiteName5, with the same
                            ' nonzero-only rule and no prior reset.
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then mDefaultMinCost(indx) = sTrans(indx).Trim
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Cost must be a numeric value Or 0")
                    End Try
                Next

                ' This second pass over State overrides the first one, but only when characters 18
                ' and 19 are both digits. Otherwise the values from the first pass remain. It also
                ' accepts code "3" as miles and "4" as km, and both of these set varDistance to
                ' True. varDistance is never cleared here.
                sTrans(0) = mainRow.State.Trim
                If sTrans(0).Length >= (20) Then

                    If IsNumeric(mainRow.State.Chars(18)) And IsNumeric(mainRow.State.Chars(19)) Then
                        MileageFactor = "1." & mainRow.State.Chars(18) & mainRow.State.Chars(19)

                        If mainRow.State.Chars(0) = "1" Or mainRow.State.Chars(0) = "3" Then
                            dotMiKm = "mi."
                            hdrMiKm = "Miles"
                            If mainRow.State.Chars(0) = "3" Then varDistance = True
                        Else
                            dotMiKm = "km."
                            hdrMiKm = "Km   "
                            MileageFactor = CInt((CDec(MileageFactor) * 8 / 5) * 100) / 100
                            If mainRow.State.Chars(0) = "4" Then varDistance = True
                        End If
                    End If
                Else
                    dotMiKm = "mi."
                    hdrMiKm = "Miles"
                    MileageFactor = "1.23"
                End If

                ' Quantity1-Quantity5 are re-read into TransFactor. This time only IsNumeric is
                ' tested, and a conversion error shows the shipping-unit message instead.
                sTrans(1) = mainRow.Quantity1
                sTrans(2) = mainRow.Quantity2
                sTrans(3) = mainRow.Quantity3
                sTrans(4) = mainRow.Quantity4
                sTrans(5) = mainRow.Quantity5

                TransFactor(0) = 0
                For indx = 1 To 5
                    If IsNumeric(sTrans(indx)) Then
                        Try
                            If CDec(sTrans(indx).Trim) <> CDec(0) Then TransFactor(indx) = sTrans(indx).Trim
                        Catch ex As Exception
                            MessageBox.Show("Shipping Unit must be a numeric value")
                        End Try
                    End If
                Next

                ' A missing ZipCode, or one shorter than four trimmed characters, is replaced with
                ' "3222". This guarantees that Chars(3) and Chars(0) below exist. With "3222",
                ' character 3 sets the rate to 0.3, and then character 0, "3", zeroes every rate.
                If String.IsNullOrEmpty(mainRow.ZipCode) Then
                    mainRow.ZipCode = "3222"
                Else
                    If mainRow.ZipCode.Trim.Length < 4 Then mainRow.ZipCode = "3222"
                End If

                ' Character 3 selects one flat carrying rate for all five products: "1" gives 0.2,
                ' "3" gives 0.25 and "2" gives 0.3. Any other character leaves mInvCCRate as it
                ' was.
                If mainRow.ZipCode.Trim.Substring(0).Chars(3) = "1" Then
                    mInvCCRate(1) = 0.2
                    mInvCCRate(2) = 0.2
                    mInvCCRate(3) = 0.2
                    mInvCCRate(4) = 0.2
                    mInvCCRate(5) = 0.2
                End If

                If mainRow.ZipCode.Trim.Substring(0).Chars(3) = "3" Then
                    mInvCCRate(1) = 0.25
                    mInvCCRate(2) = 0.25
                    mInvCCRate(3) = 0.25
                    mInvCCRate(4) = 0.25
                    mInvCCRate(5) = 0.25
                End If

                If mainRow.ZipCode.Trim.Substring(0).Chars(3) = "2" Then
                    mInvCCRate(1) = 0.3
                    mInvCCRate(2) = 0.3
                    mInvCCRate(3) = 0.3
                    mInvCCRate(4) = 0.3
                    mInvCCRate(5) = 0.3
                End If

                ' This check runs after the flat-rate checks, so a leading "3" always wins over
                ' them. It also picks the inventoryON caption.
                If mainRow.ZipCode.Trim.Substring(0).Chars(0) = "3" Then        'Always set inventorycarrying cost to 0 if site is DC or Plant
                    mInvCCRate(1) = CDec(0)
                    mInvCCRate(2) = CDec(0)
                    mInvCCRate(3) = CDec(0)
                    mInvCCRate(4) = CDec(0)
                    mInvCCRate(5) = CDec(0)
                    inventoryON = "Whse/Prdt$"
                Else
                    inventoryON = "Whs/Prd/Inv$"
                End If

                ' These per-product overrides come after the zeroing above. So characters 5-9,
                ' when present and not "0", set rates 1-5 even when the first character is "3".
                ' Each rate is ReverseInventory's value for that character divided by 100.
                If mainRow.ZipCode.Trim.Length > 4 Then
                    If mainRow.ZipCode.Trim.Length >= 6 Then
                        If mainRow.ZipCode.Trim.Substring(0).Chars(5) <> "0" Then mInvCCRate(1) = CDec(ReverseInventory(mainRow.ZipCode.Trim.Substring(0).Chars(5))) / 100
                    End If
                    If mainRow.ZipCode.Trim.Length >= 7 Then
                        If mainRow.ZipCode.Trim.Substring(0).Chars(6) <> "0" Then mInvCCRate(2) = CDec(ReverseInventory(mainRow.ZipCode.Trim.Substring(0).Chars(6))) / 100
                    End If
                    If mainRow.ZipCode.Trim.Length >= 8 Then
                        If mainRow.ZipCode.Trim.Substring(0).Chars(7) <> "0" Then mInvCCRate(3) = CDec(ReverseInventory(mainRow.ZipCode.Trim.Substring(0).Chars(7))) / 100
                    End If
                    If mainRow.ZipCode.Trim.Length >= 9 Then
                        If mainRow.ZipCode.Trim.Substring(0).Chars(8) <> "0" Then mInvCCRate(4) = CDec(ReverseInventory(mainRow.ZipCode.Trim.Substring(0).Chars(8))) / 100
                    End If
                    If mainRow.ZipCode.Trim.Length >= 10 Then
                        If mainRow.ZipCode.Trim.Substring(0).Chars(9) <> "0" Then mInvCCRate(5) = CDec(ReverseInventory(mainRow.ZipCode.Trim.Substring(0).Chars(9))) / 100
                    End If
                End If

                ' Character 4 of ZipCode sets the base turns. Short codes or a digit there give 1.
                ' Any other character is passed to ReverseInventory, and a result of 999 is
                ' replaced by 1.
                If mainRow.ZipCode.Trim.Length <= 4 Then
                    mInvTurns(0) = 1
                Else
                    If mainRow.ZipCode.Substring(0).Chars(4) >= "0" And mainRow.ZipCode.Substring(0).Chars(4) <= "9" Then
                        mInvTurns(0) = 1
                    Else
                        mInvTurns(0) = ReverseInventory(mainRow.ZipCode.Substring(0).Chars(4))
                        If mInvTurns(0) = CDec(999) Then mInvTurns(0) = 1
                    End If
                End If

                ' A Longitude of six or more characters gives per-product turns from characters
                ' 1-5. Character 0 is not used.
                If mainRow.Longitude.Length >= 6 Then
                    mInvTurns(1) = ReverseInventory(mainRow.Longitude.Substring(0).Chars(1))
                    mInvTurns(2) = ReverseInventory(mainRow.Longitude.Substring(0).Chars(2))
                    mInvTurns(3) = ReverseInventory(mainRow.Longitude.Substring(0).Chars(3))
                    mInvTurns(4) = ReverseInventory(mainRow.Longitude.Substring(0).Chars(4))
                    mInvTurns(5) = ReverseInventory(mainRow.Longitude.Substring(0).Chars(5))
                Else
                    ' Each rate divided by itself is 1, and the Else branch copies the value
                    ' directly. Either way, every product slot ends up equal to mInvTurns(0).
                    If mInvCCRate(1) > 0 Then mInvTurns(1) = mInvTurns(0) * (mInvCCRate(1) / mInvCCRate(1)) Else mInvTurns(1) = mInvTurns(0)
                    If mInvCCRate(2) > 0 Then mInvTurns(2) = mInvTurns(0) * (mInvCCRate(2) / mInvCCRate(2)) Else mInvTurns(2) = mInvTurns(0)
                    If mInvCCRate(3) > 0 Then mInvTurns(3) = mInvTurns(0) * (mInvCCRate(3) / mInvCCRate(3)) Else mInvTurns(3) = mInvTurns(0)
                    If mInvCCRate(4) > 0 Then mInvTurns(4) = mInvTurns(0) * (mInvCCRate(4) / mInvCCRate(4)) Else mInvTurns(4) = mInvTurns(0)
                    If mInvCCRate(5) > 0 Then mInvTurns(5) = mInvTurns(0) * (mInvCCRate(5) / mInvCCRate(5)) Else mInvTurns(5) = mInvTurns(0)
                End If

                Try
                    ' Decides the default capacity from the break point, the second cost and the
                    ' minimum. With "100-500" and a positive WhsCost2, DefCapacity becomes 500 and
                    ' WhsCostBreak becomes (500-100)/2 = 200. A lone break point of 500 with
                    ' WhsCost2 at 0 caps capacity at 500. Every other combination leaves capacity
                    ' at 9999999999999.
                    If WhsCostBreak = CDec(0) Then
                        DefCapacity = 9999999999999
                    ElseIf WhsCostBreak > CDec(0) And WhsCost2 = CDec(0) Then
                        DefCapacity = WhsCostBreak
                    ElseIf WhsCostBreak > CDec(0) And WhsCost2 > CDec(0) And WhsMinValue = 0 Then
                        DefCapacity = 9999999999999
                    ElseIf WhsCostBreak > CDec(0) And WhsCost2 > CDec(0) And WhsMinValue > 0 And WhsMinValue < WhsCostBreak Then
                        DefCapacity = WhsCostBreak
                        WhsCostBreak = (WhsCostBreak - WhsMinValue) / 2
                    Else
                        DefCapacity = 9999999999999
                        WhsCostBreak = 0
                    End If
                Catch ex As Exception
                    DefCapacity = 9999999999999
                    MessageBox.Show("Default Facility Size Break Point Or Capacity must be a numeric value or Min-Max Capacity value.")
                End Try


                ' Padding to 60 characters guarantees that indexes 0-49 exist for the five
                ' ten-character slices below. A name that is all blanks leaves the five labels
                ' with their previous text.
                mainRow.SiteName = mainRow.SiteName.PadRight(60)

                If Not String.IsNullOrWhiteSpace(mainRow.SiteName) Then
                    n1 = 0
                    ' Characters 0-9 form lblA, 10-19 form lblB, and so on through 40-49 for lblE.
                    ' Anything past position 49 is ignored.
                    lblA.Text = mainRow.SiteName.Substring(0).Chars(n1 + 0) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 1) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 2) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 3) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 4) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 5) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 6) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 7) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 8) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 9)
                End If

                If Not String.IsNullOrWhiteSpace(mainRow.SiteName) Then
                    n1 = 10
                    lblB.Text = mainRow.SiteName.Substring(0).Chars(n1 + 0) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 1) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 2) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 3) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 4) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 5) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 6) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 7) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 8) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 9)
                End If
                If Not String.IsNullOrWhiteSpace(mainRow.SiteName) Then
                    n1 = 20
                    lblC.Text = mainRow.SiteName.Substring(0).Chars(n1 + 0) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 1) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 2) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 3) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 4) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 5) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 6) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 7) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 8) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 9)
                End If
                If Not String.IsNullOrWhiteSpace(mainRow.SiteName) Then
                    n1 = 30
                    lblD.Text = mainRow.SiteName.Substring(0).Chars(n1 + 0) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 1) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 2) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 3) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 4) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 5) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 6) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 7) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 8) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 9)
                End If
                If Not String.IsNullOrWhiteSpace(mainRow.SiteName) Then
                    n1 = 40
                    lblE.Text = mainRow.SiteName.Substring(0).Chars(n1 + 0) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 1) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 2) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 3) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 4) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 5) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 6) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 7) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 8) & _
                                 mainRow.SiteName.Substring(0).Chars(n1 + 9)
                End If

                ' The slices keep the padding spaces, so each label is trimmed once all five have
                ' been filled.
                If Not String.IsNullOrEmpty(lblA.Text) Then
                    lblA.Text = lblA.Text.Trim
                End If
                If Not String.IsNullOrEmpty(lblB.Text) Then
                    lblB.Text = lblB.Text.Trim
                End If
                If Not String.IsNullOrEmpty(lblC.Text) Then
                    lblC.Text = lblC.Text.Trim
                End If
                If Not String.IsNullOrEmpty(lblD.Text) Then
                    lblD.Text = lblD.Text.Trim
                End If
                If Not String.IsNullOrEmpty(lblE.Text) Then
                    lblE.Text = lblE.Text.Trim
                End If

            ElseIf ReadSiteCategory(mainRow.SiteCategories, "SiteCategories") = 11 Then 'Intermodal
                ' Any category-11 row sets this flag. Nothing in this method sets it back to
                ' False.
                mSelectedIntermodalOnly = True
            ElseIf ReadSiteCategory(mainRow.SiteCategories, "SiteCategories") = 15 Then 'Existing whses
                mSelectedWhsesOnly = True
            ElseIf ReadSiteCategory(mainRow.SiteCategories, "SiteCategories") = 27 Then 'company name
                ' An empty or "0" SiteName yields the placeholder "Company Name". The check after
                ' the loop may then replace that placeholder.
                If mainRow.SiteName <> "" And mainRow.SiteName <> "0" Then strCompanyName = mainRow.SiteName Else strCompanyName = "Company Name"

            ElseIf (ReadSiteCategory(mainRow.SiteCategories, "SiteCategories") = 32 _
            Or ReadSiteCategory(mainRow.SiteCategories, "SiteCategories") >= 33) AndAlso (sUnit3Label.ToLower = "calculate" Or sUnit3Label.ToLower = "estimate") Then

                ' In calculate or estimate mode, every row of category 32 or above adds its Trans
                ' values to mDefaultCountFactor and its Quantity values to CurrentTotalLoads, slot
                ' by slot. A slot is skipped when either of its two fields is empty. For example,
                ' Trans1 10 and 30 with Quantity1 2 and 6 give sums of 40 and 8.
                If Not String.IsNullOrEmpty(mainRow.Trans1) And Not String.IsNullOrEmpty(mainRow.Quantity1) Then
                    mDefaultCountFactor(1) = mDefaultCountFactor(1) + CDec(mainRow.Trans1)
                    CurrentTotalLoads(1) = CurrentTotalLoads(1) + CDbl(mainRow.Quantity1)
                End If

                If Not String.IsNullOrEmpty(mainRow.Trans2) And Not String.IsNullOrEmpty(mainRow.Quantity2) Then
                    mDefaultCountFactor(2) = mDefaultCountFactor(2) + CDec(mainRow.Trans2)
                    CurrentTotalLoads(2) = CurrentTotalLoads(2) + CDbl(mainRow.Quantity2)
                End If

                If Not String.IsNullOrEmpty(mainRow.Trans3) And Not String.IsNullOrEmpty(mainRow.Quantity3) Then
                    mDefaultCountFactor(3) = mDefaultCountFactor(3) + CDec(mainRow.Trans3)
                    CurrentTotalLoads(3) = CurrentTotalLoads(3) + CDbl(mainRow.Quantity3)
                End If

                If Not String.IsNullOrEmpty(mainRow.Trans4) And Not String.IsNullOrEmpty(mainRow.Quantity4) Then
                    mDefaultCountFactor(4) = mDefaultCountFactor(4) + CDec(mainRow.Trans4)
                    CurrentTotalLoads(4) = CurrentTotalLoads(4) + CDbl(mainRow.Quantity4)
                End If

                If Not String.IsNullOrEmpty(mainRow.Trans5) And Not String.IsNullOrEmpty(mainRow.Quantity5) Then
                    mDefaultCountFactor(5) = mDefaultCountFactor(5) + CDec(mainRow.Trans5)
                    CurrentTotalLoads(5) = CurrentTotalLoads(5) + CDbl(mainRow.Quantity5)
                End If

            End If
        Next

        ' The login form's company text replaces the placeholder only when no category-27 row
        ' supplied a real name.
        If strCompanyName = "Company Name" And Login.txtCompanyName.Text <> "" Then strCompanyName = Login.txtCompanyName.Text

        ' GreenfieldDistance is used only when minGreenfield is above 0 and at most 500. Otherwise
        ' the minimum distance is 0.
        If minGreenfield > 0 And minGreenfield <= 500 Then minGreenfieldDistance = GreenfieldDistance Else minGreenfieldDistance = 0

        If obsVal = 0 Then  'set TransFactor = 100 and set OutRate = 1
            For indx = 1 To 5
                ' Without a defaults row, InbRate, PrdtRate, the warehouse costs and the other
                ' shared arrays keep whatever they held before the call.
                OutRate(indx) = 1
                TransFactor(indx) = 100
            Next
            DefCapacity = 9999999999999
        End If


        ' A positive explicit factor from the defaults row wins. Otherwise, in calculate or
        ' estimate mode, the sum becomes a load-weighted average; the example above gives 40/8 =
        ' 5. Zero total loads give 0 instead of dividing. In any other mode the slot keeps the 0
        ' from the reset.
        For indx = 1 To 5
            If decCountFactor(indx) > 0 Then
                mDefaultCountFactor(indx) = decCountFactor(indx)
            ElseIf sUnit3Label.ToLower = "calculate" Or sUnit3Label.ToLower = "estimate" Then
                If CurrentTotalLoads(indx) > 0.0 Then mDefaultCountFactor(indx) = mDefaultCountFactor(indx) / CurrentTotalLoads(indx) Else mDefaultCountFactor(indx) = 0
            End If
        Next

        ' The adapter is disposed and its connection closed. The table reference is then dropped,
        ' since the loop has finished reading it.
        If Not site Is Nothing Then
            site.Dispose()
            site.Connection.Close()
            site = Nothing
            siteData = Nothing
        End If
    End Sub

#End Region

End Class
