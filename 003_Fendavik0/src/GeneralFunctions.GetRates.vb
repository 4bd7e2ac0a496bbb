' Picks the best-matching lane rate for one shipment by scanning the module-level RateArray text
' table and the parallel numeric Rates table, and returns the prices through ByRef arguments. Each
' row is tested against the origin and destination site, zip code, zip range, city/state, state
' and region, and earns a specificity level held in n. A row is taken only when it beats the best
' level found so far. Rows whose column 3 contains "LTL" are priced from up to ten quantity
' breaks, with a discount and a surcharge applied. Other rows copy flat and per-weight values
' chosen by GetIndex. The routine reads module-level values (strA to strE, TLFleet, VehCap,
' mLoadFactor, gdemandCycle, mTransWtUnit) and writes strGet through ZoneRates, so those values
' must be filled before it is called.
Option Explicit On
Imports System.Data.SqlClient

Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.VisualBasic.ControlChars


Partial Module GeneralFunctions

    ''' <summary>
    ''' RatebyLane, FixedbyLane, ShipWtbyLane, SvcbyLane, MinimumCharge, ModeType and TrueDistance
    ''' are results. TrueDistance is also read by the distance-band tests, so the caller should pass
    ''' the known distance in it. Results come from the last accepted row, because each accepted row
    ''' overwrites them. SvcbyLane, MinimumCharge and ShipWtbyLane are not cleared at the start, so
    ''' when no row is accepted they keep what the caller passed. Quantity must be empty or numeric,
    ''' because CDec raises on other text.
    ''' </summary>
    Private Sub GetRates(ByVal mUserID As Integer, ByVal GetIndex As Integer, ByVal Quantity As String, ByVal FromSiteName As String, ByVal FromRegion As String, ByVal ToSiteName As String, ByVal ToRegion As String, ByVal FromCityState As String, ByVal ToCityState As String, ByVal FromState As String, ByVal ToState As String, ByVal FromZipCode As String, ByVal ToZipCode As String, ByRef RatebyLane As String, ByRef FixedbyLane As String, ByRef ShipWtbyLane As String, ByRef SvcbyLane As String, ByRef MinimumCharge As String, ByRef ModeType As String, ByRef TrueDistance As Long, ByVal intIndicator As Integer, ByVal mRatesMatch As Integer, ByVal sMatchCaseON As Boolean)
        Dim i As Int32
        Dim j As Int32
        Dim k As Int32
        Dim l As Int32
        Dim m As Int32
        Dim n As Int32
        Dim mTransWt_Unit As String
        Dim PrevRateFlat As String
        Dim PrevRateLB As String
        Dim StartZone As String
        Dim EndZone As String
        Dim StartZip As String
        Dim EndZip As String
        Dim mQuantity As Decimal
        Dim PrevSvcChg As Decimal
        Dim mCapacity As Int32
        Dim FirstRow As Int32
        Dim mRatesValue As Decimal
        Dim mModeType As String
        ' These defaults hold until a matching row supplies values. The two Prev rates stay "0"
        ' until a non-LTL row with a nonzero price is accepted, and both the mileage tier and the
        ' revert step at the end of the loop test them.
        mTransWt_Unit = "1"
        PrevRateFlat = "0"
        PrevRateLB = "0"
        ' The scan starts at row intIndicator, so rows before it are never examined.
        If intIndicator >= 1 Then
            FirstRow = intIndicator
        Else
            FirstRow = 1
        End If
        ' Nothing is computed when intIndicator is below 1 or mRatesMatch is 999. The ByRef
        ' results then come back exactly as they were passed.
        If intIndicator >= 1 And mRatesMatch <> 999 Then
            ' Quantity is spread over the demand cycle when gdemandCycle is positive: a Quantity
            ' of "1200" with gdemandCycle 12 gives mQuantity 100. An empty Quantity counts as 1.
            If String.IsNullOrEmpty(Quantity) Then
                mQuantity = 1
            Else
                If gdemandCycle > 0 Then
                    mQuantity = CDec(Quantity) / gdemandCycle
                Else
                    mQuantity = CDec(Quantity)
                End If
            End If
            ' n is the specificity level of the best row accepted so far (0 for none, up to 8 for
            ' an exact destination site) and carries over from row to row. l keeps n as it stood
            ' before the current row, so that a row without prices can be undone at the end of the
            ' loop.
            n = 0
            l = 0
            ' Only ModeType and the two rate outputs are reset here. The text "Nothing" in
            ' ModeType marks that no row has supplied a mode.
            ModeType = "Nothing"
            RatebyLane = "0"
            FixedbyLane = "0"
            Dim mSize As Int32
            ' The bound is inclusive, so RateArray and Rates need at least GetRateArraySize + 1
            ' entries in their second dimension.
            mSize = GetRateArraySize
            For i = FirstRow To mSize
                ' k records whether this row was accepted. It is cleared for each row, while n
                ' carries over.
                k = 0
                l = n
                ' LTL rows are priced from quantity breaks. Every other row goes to the Else
                ' branch further down, which copies prices by GetIndex.
                If RateArray(3, i).Trim.Contains("LTL") Then
                    StartZone = ""
                    EndZone = ""
                    StartZip = ""
                    EndZip = ""
                    ' Column 0 or column 1 is treated as a zip range when its trimmed text
                    ' contains a dash and its first character is a digit. Empty cells never reach
                    ' the indexing, because Contains is false and AndAlso stops there.
                    If (RateArray(0, i).Trim.Contains("-") AndAlso ((RateArray(0, i).Substring(0)(0) >= "0" And RateArray(0, i).Substring(0)(0) <= "9")) Or (RateArray(1, i).Trim.Contains("-") AndAlso ((RateArray(1, i).Substring(0)(0) >= "0" And RateArray(1, i).Substring(0)(0) <= "9")))) Then
                        ' ZoneRates fills strGet: elements 1 and 2 become the origin range bounds,
                        ' and elements 3 and 4 the destination range bounds. Rows without a range
                        ' leave all four empty. Every range test below needs an upper bound that
                        ' is neither empty nor "0", so those tests fail for such rows.
                        strGet = ZoneRates(RateArray(0, i), RateArray(1, i), StartZone, EndZone, StartZip, EndZip)
                        StartZone = strGet(1)
                        EndZone = strGet(2)
                        StartZip = strGet(3)
                        EndZip = strGet(4)
                    End If
                    ' Column 2 filters rows by the value that GetIndex selects from strA to strE.
                    ' With a star, the text before the last "*" is used as a prefix, so "AB*"
                    ' accepts "ABC". A GetIndex outside 1 to 5 leaves k at 0, and then no LTL row
                    ' is accepted.
                    If RateArray(2, i).Contains("*") Then
                        If GetIndex = 1 Then
                            If strA.Trim.StartsWith(RateArray(2, i).Remove(RateArray(2, i).LastIndexOf("*"))) Then
                                k = 1
                            End If
                        ElseIf GetIndex = 2 Then
                            If strB.Trim.StartsWith(RateArray(2, i).Remove(RateArray(2, i).LastIndexOf("*"))) Then
                                k = 1
                            End If
                        ElseIf GetIndex = 3 Then
                            If strC.Trim.StartsWith(RateArray(2, i).Remove(RateArray(2, i).LastIndexOf("*"))) Then
                                k = 1
                            End If
                        ElseIf GetIndex = 4 Then
                            If strD.Trim.StartsWith(RateArray(2, i).Remove(RateArray(2, i).LastIndexOf("*"))) Then
                                k = 1
                            End If
                        ElseIf GetIndex = 5 Then
                            If strE.Trim.StartsWith(RateArray(2, i).Remove(RateArray(2, i).LastIndexOf("*"))) Then
                                k = 1
                            End If
                        End If
                    Else
                        If GetIndex = 1 Then
                            ' Without a star the match is exact after trimming. A blank or "0" in
                            ' column 2 accepts any value.
                            If strA.Trim = RateArray(2, i).Trim Or RateArray(2, i).Trim = "" Or RateArray(2, i).Trim = "0" Then
                                k = 1
                            End If
                        ElseIf GetIndex = 2 Then
                            If strB.Trim = RateArray(2, i).Trim Or RateArray(2, i).Trim = "" Or RateArray(2, i).Trim = "0" Then
                                k = 1
                            End If
                        ElseIf GetIndex = 3 Then
                            If strC.Trim = RateArray(2, i).Trim Or RateArray(2, i).Trim = "" Or RateArray(2, i).Trim = "0" Then
                                k = 1
                            End If
                        ElseIf GetIndex = 4 Then
                            If strD.Trim = RateArray(2, i).Trim Or RateArray(2, i).Trim = "" Or RateArray(2, i).Trim = "0" Then
                                k = 1
                            End If
                        ElseIf GetIndex = 5 Then
                            If strE.Trim = RateArray(2, i).Trim Or RateArray(2, i).Trim = "" Or RateArray(2, i).Trim = "0" Then
                                k = 1
                            End If
                        End If
                    End If
                    ' k is reused here: it is cleared again and now records whether the location
                    ' tests raise n for this row.
                    If k > 0 Then
                        k = 0
                        If sMatchCaseON = True Then
                            ' This is the origin gate for the higher tiers. The row's origin may
                            ' be the site name, the region, the zip, a zip range that holds
                            ' FromZipCode, a site prefix ending in "*", or "all"/"*". Range tests
                            ' compare text, so they order zip codes correctly only when both have
                            ' the same length: "30512" falls between "30000" and "30999".
                            If RateArray(0, i).Trim = FromSiteName.Trim Or RateArray(0, i).Trim = FromRegion.Trim Or RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "") Or (FromSiteName.Trim.StartsWith(RateArray(0, i).Trim.TrimEnd("*")) And RateArray(0, i).Contains("*")) Or (RateArray(0, i).ToLower.Trim = "all" Or RateArray(0, i).Trim = "*") Then
                                ' Destination tiers apply only while n is still below their level:
                                ' exact or starred site gives 8, "all" or "*" gives 7, zip or
                                ' city/state gives 6, and state gives 5. Because the test is a
                                ' strict <, an earlier row keeps a tie, so among rows of equal
                                ' specificity the first one wins.
                                If n < 8 And RateArray(1, i).Trim = ToSiteName.Trim Then
                                    n = 8
                                    k = 1
                                End If
                                If n < 8 And ToSiteName.Trim.StartsWith(RateArray(1, i).Trim.TrimEnd("*")) And RateArray(1, i).Contains("*") Then
                                    n = 8
                                    k = 1
                                End If
                                If n < 7 And (RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*") Then
                                    n = 7
                                    k = 1
                                End If
                                If n < 6 And RateArray(1, i).Trim = ToZipCode.Trim Then
                                    n = 6
                                    k = 1
                                End If
                                If n < 6 And RateArray(1, i).Trim = ToCityState.Trim Then
                                    n = 6
                                    k = 1
                                End If
                                If n < 5 And RateArray(1, i).Trim = ToState.Trim Then
                                    n = 5
                                    k = 1
                                End If
                            End If
                            ' The zip or origin range to zip or destination range tier is checked
                            ' even when the origin gate failed. It applies only while n is below
                            ' 3, and it lifts n straight to 6.
                            If n < 3 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And (RateArray(1, i).Trim = ToZipCode.Trim Or (ToZipCode.Trim >= StartZip And ToZipCode.Trim <= EndZip And EndZip <> "0" And EndZip <> ""))) Then
                                n = 6
                                k = 1
                            End If
                            ' Level 2 covers a zip origin to a city/state or state, and a
                            ' city/state origin to a city/state, "all", "*" or a zip.
                            If n < 2 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And RateArray(1, i).Trim = ToCityState.Trim) Then
                                n = 2
                                k = 1
                            End If
                            If n < 2 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And RateArray(1, i).Trim = ToState.Trim) Then
                                n = 2
                                k = 1
                            End If
                            If n < 2 And (RateArray(0, i).Trim = FromCityState.Trim And (RateArray(1, i).Trim = ToCityState.Trim Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                                n = 2
                                k = 1
                            End If
                            If n < 2 And (RateArray(0, i).Trim = FromCityState.Trim And RateArray(1, i).Trim = ToZipCode.Trim) Then
                                n = 2
                                k = 1
                            End If
                            ' Level 1 is the broadest tier: a city/state or state origin to a
                            ' state or wildcard, or a region to a region or wildcard.
                            If n < 1 And (RateArray(0, i).Trim = FromCityState.Trim And (RateArray(1, i).Trim = ToState.Trim Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                                n = 1
                                k = 1
                            End If
                            If n < 1 And (RateArray(0, i).Trim = FromState.Trim And (RateArray(1, i).Trim = ToState.Trim Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                                n = 1
                                k = 1
                            End If
                            If n < 1 And (RateArray(0, i).Trim = FromRegion.Trim And (RateArray(1, i).Trim = ToRegion.Trim Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                                n = 1
                                k = 1
                            End If
                        End If
                        ' These are the same tiers compared without case, while zip codes are
                        ' still compared exactly. k is always 0 on entry, because it was cleared
                        ' above and the case-sensitive block did not run.
                        If sMatchCaseON = False And k = 0 Then
                            If RateArray(0, i).Trim.ToLower = FromSiteName.Trim.ToLower Or RateArray(0, i).Trim.ToLower = FromRegion.Trim.ToLower Or RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "") Or (FromSiteName.Trim.ToLower.StartsWith(RateArray(0, i).Trim.ToLower.TrimEnd("*")) And RateArray(0, i).Contains("*")) Or (RateArray(0, i).ToLower.Trim = "all" Or RateArray(0, i).Trim = "*") Then
                                If n < 8 And RateArray(1, i).Trim.ToLower = ToSiteName.Trim.ToLower Then
                                    n = 8
                                    k = 1
                                End If
                                If n < 8 And ToSiteName.Trim.ToLower.StartsWith(RateArray(1, i).ToLower.Trim.TrimEnd("*")) And RateArray(1, i).Contains("*") Then
                                    n = 8
                                    k = 1
                                End If
                                If n < 7 And (RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*") Then
                                    n = 7
                                    k = 1
                                End If
                                If n < 6 And RateArray(1, i).Trim = ToZipCode.Trim Then
                                    n = 6
                                    k = 1
                                End If
                                If n < 6 And RateArray(1, i).ToLower.Trim = ToCityState.ToLower.Trim Then
                                    n = 6
                                    k = 1
                                End If
                                If n < 5 And RateArray(1, i).ToLower.Trim = ToState.ToLower.Trim Then
                                    n = 5
                                    k = 1
                                End If
                            End If
                            If n < 3 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And (RateArray(1, i).Trim = ToZipCode.Trim Or (ToZipCode.Trim >= StartZip And ToZipCode.Trim <= EndZip And EndZip <> "0" And EndZip <> ""))) Then
                                n = 6
                                k = 1
                            End If
                            If n < 2 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And RateArray(1, i).ToLower.Trim = ToCityState.ToLower.Trim) Then
                                n = 2
                                k = 1
                            End If
                            If n < 2 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And RateArray(1, i).ToLower.Trim = ToState.ToLower.Trim) Then
                                n = 2
                                k = 1
                            End If
                            If n < 2 And (RateArray(0, i).Trim.ToLower = FromCityState.Trim.ToLower And (RateArray(1, i).Trim.ToLower = ToCityState.Trim.ToLower Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                                n = 2
                                k = 1
                            End If
                            If n < 2 And (RateArray(0, i).Trim.ToLower = FromCityState.Trim.ToLower And RateArray(1, i).Trim.ToLower = ToZipCode.Trim.ToLower) Then
                                n = 2
                                k = 1
                            End If
                            If n < 1 And (RateArray(0, i).Trim.ToLower = FromCityState.Trim.ToLower And (RateArray(1, i).Trim.ToLower = ToState.Trim.ToLower Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                                n = 1
                                k = 1
                            End If
                            If n < 1 And (RateArray(0, i).Trim.ToLower = FromState.Trim.ToLower And (RateArray(1, i).Trim.ToLower = ToState.Trim.ToLower Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                                n = 1
                                k = 1
                            End If
                            If n < 1 And (RateArray(0, i).Trim.ToLower = FromRegion.Trim.ToLower And (RateArray(1, i).Trim.ToLower = ToRegion.Trim.ToLower Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                                n = 1
                                k = 1
                            End If
                        End If
                    End If
                    ' A row that raised n is priced now. A later, more specific row will overwrite
                    ' everything set here.
                    If k <> 0 Then
                        ' When TLFleet is 3 and mLoadFactor is not "0", mQuantity is raised to at
                        ' least mLoadFactor percent of a capacity chosen by VehCap. With
                        ' mLoadFactor "50" and VehCap 21 the floor is 0.5 × 42000 = 21000, so a
                        ' quantity of 8000 is priced as 21000. mQuantity is not restored
                        ' afterwards, so later rows see the raised value.
                        If TLFleet = 3 Then                                                               '-----------------------------Aug09
                            mCapacity = 0
                            If mLoadFactor <> "0" Then
                                If VehCap = 21 Or VehCap = 11 Then                                        'added 11 and Aug 21
                                    mCapacity = 42000
                                ElseIf VehCap = 22 Or VehCap = 12 Then
                                    mCapacity = 38500
                                ElseIf VehCap = 23 Or VehCap = 13 Then
                                    mCapacity = 28000
                                ElseIf VehCap = 24 Or VehCap = 14 Then
                                    mCapacity = 20000
                                Else
                                    mCapacity = 40000
                                End If
                                If mQuantity < (CDec(mLoadFactor) / 100) * mCapacity Then
                                    mQuantity = ((CDec(mLoadFactor) / 100) * mCapacity)
                                End If
                            End If
                        End If
                        ' The ten breaks are read from two blocks of columns. For j 1 to 5, m
                        ' equals j and the breaks sit in columns 7 to 11. For j 6 to 10, m runs
                        ' from -4 to 0 and the breaks sit in columns 2 to 6. The matching charges
                        ' are in columns 12 to 21, and for j 6 to 10 columns 23 to 27 hold a flag
                        ' where 1 marks a TL tier.
                        For j = 1 To 10
                            If j >= 6 Then
                                m = j - 10
                            Else
                                m = j
                            End If
                            ' A break of zero or less ends the list. If that is the first break,
                            ' no price is set for this row.
                            If Rates(m + 6, i) <= 0 Then
                                Exit For
                            Else
                                mRatesValue = Rates(j + 11, i)
                                If (j >= 6 And Rates(j + 17, i) = 1) Then
                                    ' A TL tier uses the break itself as the unit. Other tiers use
                                    ' the unit that mTransWtUnit holds for GetIndex.
                                    mTransWt_Unit = Rates(m + 6, i)
                                Else
                                    mModeType = RateArray(3, i)
                                    mTransWt_Unit = mTransWtUnit(GetIndex)
                                End If


                                '-----------------04/07/2020-----------------------------------------------
                                If (mQuantity <= Rates(m + 6, i) Or (mQuantity > Rates(m + 6, i) And j = 10) Or (mQuantity > Rates(m + 6, i) And Rates(If(j = 5, 2, m + 6 + 1), i) = 0 And Not j = 10)) Then
                                    ' A break is reached when it is the first one at or above the
                                    ' quantity, when it is the tenth, or when the next break
                                    ' holds zero. Breaks are upper limits: with breaks 500, 1000
                                    ' and 5000, a quantity of 750 takes the 1000 tier.
                                    If (j >= 6 And Rates(j + 17, i) = 1) Then
                                        ' A TL tier gives a fixed charge only: FixedbyLane takes
                                        ' the tier's charge and RatebyLane is "0". Column 28 holds
                                        ' the percentage surcharge that is applied below.
                                        ModeType = "TL"
                                        mTransWt_Unit = Rates(m + 6, i)
                                        PrevSvcChg = Rates(28, i)
                                        RatebyLane = "0"
                                        FixedbyLane = Rates(j + 11, i)
                                    Else
                                        ' Other tiers take their mode from column 3, and the
                                        ' charge is placed according to that mode.
                                        ModeType = RateArray(3, i)
                                        mTransWt_Unit = mTransWtUnit(GetIndex)
                                        ' A unit that is not numeric falls back to "1", so the
                                        ' CDec calls below do not raise.
                                        If Not IsNumeric(mTransWt_Unit) Then mTransWt_Unit = "1"
                                        PrevSvcChg = Rates(28, i)
                                        If ModeType = "LTL/TL" Or ModeType = "LTL/MI" Then
                                            '--------------------added the condition to avoid division by zero (Feb11)--------------
                                            FixedbyLane = "0"
                                            If CDec(mTransWt_Unit) > 0 Then
                                                ' LTL/TL and LTL/MI give a variable rate per unit: a
                                                ' charge of 300 with unit "100" gives RatebyLane 3.
                                                ' A unit of zero or less keeps the charge undivided.
                                                RatebyLane = CDec(Rates(j + 11, i)) / CDec(mTransWt_Unit)
                                            Else
                                                RatebyLane = CDec(Rates(j + 11, i))
                                            End If
                                            '--------------------------------------End of condition--------------------------------------------
                                        ElseIf ModeType = "LTL/LB" Then
                                            '-------------------added the condition to avoid division by zero (Feb11)---------------
                                            RatebyLane = "0"
                                            If CDec(mTransWt_Unit) > 0 Then
                                                ' LTL/LB places the charge per unit in FixedbyLane
                                                ' instead.
                                                FixedbyLane = CDec(Rates(j + 11, i)) / CDec(mTransWt_Unit)
                                            Else
                                                FixedbyLane = CDec(Rates(j + 11, i))
                                            End If
                                            '------------------------------------End of condition-----------------------------------------------
                                        ElseIf ModeType = "LTL/LD" Then
                                            '-------------------added the condition to avoid division by zero (Feb11)---------------
                                            RatebyLane = "0"
                                            If CDec(mTransWt_Unit) > 0 AndAlso mQuantity > 0 Then
                                                ' LTL/LD spreads the charge over the whole quantity:
                                                ' 500 over an mQuantity of 250 gives 2. Any other
                                                ' mode text containing LTL leaves RatebyLane and
                                                ' FixedbyLane at their earlier values.
                                                FixedbyLane = CDec(Rates(j + 11, i)) / mQuantity
                                            Else
                                                FixedbyLane = CDec(Rates(j + 11, i))
                                            End If
                                            '------------------------------------End of condition-----------------------------------------------
                                        End If
                                    End If
                                    ' Column 0 is a percent reduction and column 28 a percent
                                    ' surcharge, and both are applied to each result. For example,
                                    ' 200 with column 0 at 10 and column 28 at 20 becomes 200 ×
                                    ' 0.9 × 1.2 = 216.
                                    FixedbyLane = CDec(FixedbyLane) * (1 - (CDec(Rates(0, i)) / 100)) * (1 + (PrevSvcChg / 100))     'added 100 in PercentFSC July11
                                    RatebyLane = CDec(RatebyLane) * (1 - (CDec(Rates(0, i)) / 100)) * (1 + (PrevSvcChg / 100))       'added 100 in PercentFSC July11
                                    ' On this path SvcbyLane is only defaulted and is not
                                    ' otherwise set. The minimum charge comes from column 1.
                                    If String.IsNullOrWhiteSpace(SvcbyLane) Then SvcbyLane = "0"
                                    MinimumCharge = Rates(1, i)
                                    Exit For
                                End If
                            End If
                        Next
                        ' Column 22 replaces the distance when it is positive. CInt rounds it to a
                        ' whole number.
                        If Rates(22, i) > 0 Then TrueDistance = CInt(Rates(22, i))
                        ' ShipWtbyLane is written for every accepted LTL row, even one whose first
                        ' break ended the tier loop.
                        ShipWtbyLane = mTransWt_Unit
                    End If
                Else
                    ' For non-LTL rows the zone parse is repeated, then the row is matched on
                    ' location and, for region tiers, on a distance band, and finally it is priced
                    ' by GetIndex.
                    StartZone = ""
                    EndZone = ""
                    StartZip = ""
                    EndZip = ""
                    If (RateArray(0, i).Trim.Contains("-") AndAlso ((RateArray(0, i).Substring(0)(0) >= "0" And RateArray(0, i).Substring(0)(0) <= "9")) Or (RateArray(1, i).Trim.Contains("-") AndAlso ((RateArray(1, i).Substring(0)(0) >= "0" And RateArray(1, i).Substring(0)(0) <= "9")))) Then
                        strGet = ZoneRates(RateArray(0, i), RateArray(1, i), StartZone, EndZone, StartZip, EndZip)
                        StartZone = strGet(1)
                        EndZone = strGet(2)
                        StartZip = strGet(3)
                        EndZip = strGet(4)
                    End If
                    If sMatchCaseON = True Then
                        ' Unlike the LTL gate, FromRegion does not open this origin gate; the
                        ' region is considered at level 4 instead.
                        If RateArray(0, i).Trim = FromSiteName.Trim Or RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "") Or (FromSiteName.Trim.StartsWith(RateArray(0, i).Trim.TrimEnd("*")) And RateArray(0, i).Contains("*")) Or (RateArray(0, i).ToLower.Trim = "all" Or RateArray(0, i).Trim = "*") Then
                            If n < 8 And RateArray(1, i).Trim = ToSiteName.Trim Then
                                n = 8
                                k = 1
                            End If
                            If n < 8 And ToSiteName.Trim.StartsWith(RateArray(1, i).Trim.TrimEnd("*")) And RateArray(1, i).Contains("*") Then
                                n = 8
                                k = 1
                            End If
                            ' This case-sensitive test accepts "ALL", "All" and "*", but not
                            ' "all".
                            If n < 7 And (RateArray(1, i).Trim = "ALL" Or RateArray(1, i).Trim = "All" Or RateArray(1, i).Trim = "*") Then
                                n = 7
                                k = 1
                            End If
                            ' Here a destination zip range also reaches level 6.
                            If n < 6 And (RateArray(1, i).Trim = ToZipCode.Trim Or (ToZipCode.Trim >= StartZip And ToZipCode.Trim <= EndZip And EndZip <> "0" And EndZip <> "")) Then
                                n = 6
                                k = 1
                            End If
                            If n < 6 And RateArray(1, i).Trim = ToCityState.Trim Then
                                n = 6
                                k = 1
                            End If
                            If n < 5 And RateArray(1, i).Trim = ToState.Trim Then
                                n = 5
                                k = 1
                            End If
                            ' Level 4 is a destination region, matched exactly or by a starred
                            ' prefix. Column 2 then acts as an upper distance. If it is blank, or
                            ' zero or less, the row gets level 4 outright. If it is positive, the
                            ' row rises to level 5 only when the origin also matches and
                            ' TrueDistance lies between column 22 and column 2.
                            If n < 4 And (RateArray(1, i).Trim = ToRegion.Trim Or (ToRegion.Trim.StartsWith(RateArray(1, i).Trim.TrimEnd("*")) And RateArray(1, i).Contains("*"))) Then
                                If String.IsNullOrEmpty(RateArray(2, i)) Or String.IsNullOrWhiteSpace(RateArray(2, i)) Then
                                    n = 4
                                    k = 1
                                ElseIf CDec(RateArray(2, i)) > 0 Then
                                    ' For example, column 22 at 0 and column 2 at "500" accept a
                                    ' TrueDistance of 320 but not 650. A column 2 that is not
                                    ' numeric makes CDec raise.
                                    If ((RateArray(0, i).Trim = FromSiteName.Trim Or FromSiteName.Trim.StartsWith(RateArray(0, i).Trim.TrimEnd("*")) And RateArray(0, i).Contains("*") Or (RateArray(0, i).Trim = "ALL" Or RateArray(0, i).Trim = "All"))) And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                        n = 5
                                        k = 1
                                    End If
                                    If RateArray(0, i).Trim = FromCityState.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                        n = 5
                                        k = 1
                                    End If
                                    If RateArray(0, i).Trim = FromZipCode.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                        n = 5
                                        k = 1
                                    End If
                                    If RateArray(0, i).Trim = FromRegion.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                        n = 5
                                        k = 1
                                    End If
                                Else
                                    n = 4
                                    k = 1
                                End If
                            End If
                        End If
                    ElseIf sMatchCaseON = False And k = 0 Then
                        ' This is the same matching without case. Zip comparisons stay exact, and
                        ' "all" is accepted in any case here.
                        If RateArray(0, i).Trim.ToLower = FromSiteName.ToLower.Trim Or RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "") Or (FromSiteName.ToLower.Trim.StartsWith(RateArray(0, i).ToLower.Trim.TrimEnd("*")) And RateArray(0, i).Contains("*")) Or (RateArray(0, i).ToLower.Trim = "all" Or RateArray(0, i).Trim = "*") Then
                            If n < 8 And RateArray(1, i).ToLower.Trim = ToSiteName.ToLower.Trim Then
                                n = 8
                                k = 1
                            End If
                            If n < 8 And ToSiteName.ToLower.Trim.StartsWith(RateArray(1, i).ToLower.Trim.TrimEnd("*")) And RateArray(1, i).Contains("*") Then
                                n = 8
                                k = 1
                            End If
                            If n < 7 And (RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*") Then
                                n = 7
                                k = 1
                            End If
                            If n < 6 And (RateArray(1, i).Trim = ToZipCode.Trim Or (ToZipCode.Trim >= StartZip And ToZipCode.Trim <= EndZip And EndZip <> "0" And EndZip <> "")) Then
                                n = 6
                                k = 1
                            End If
                            If n < 6 And RateArray(1, i).ToLower.Trim = ToCityState.ToLower.Trim Then
                                n = 6
                                k = 1
                            End If
                            If n < 5 And RateArray(1, i).ToLower.Trim = ToState.ToLower.Trim Then
                                n = 5
                                k = 1
                            End If
                            If n < 4 And (RateArray(1, i).ToLower.Trim = ToRegion.ToLower.Trim Or (ToRegion.ToLower.Trim.StartsWith(RateArray(1, i).ToLower.Trim.TrimEnd("*")) And RateArray(1, i).Contains("*"))) Then
                                If String.IsNullOrEmpty(RateArray(2, i)) Or String.IsNullOrWhiteSpace(RateArray(2, i)) Then
                                    n = 4
                                    k = 1
                                ElseIf CDec(RateArray(2, i)) > 0 Then
                                    If ((RateArray(0, i).ToLower.Trim = FromSiteName.ToLower.Trim Or FromSiteName.ToLower.Trim.StartsWith(RateArray(0, i).ToLower.Trim.TrimEnd("*")) And RateArray(0, i).Contains("*") Or (RateArray(0, i).ToLower.Trim = "all" Or RateArray(0, i).Trim = "*"))) And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                        n = 5
                                        k = 1
                                    End If
                                    If RateArray(0, i).ToLower.Trim = FromCityState.ToLower.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                        n = 5
                                        k = 1
                                    End If
                                    If RateArray(0, i).Trim = FromZipCode.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                        n = 5
                                        k = 1
                                    End If
                                    If RateArray(0, i).ToLower.Trim = FromRegion.ToLower.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                        n = 5
                                        k = 1
                                    End If
                                Else
                                    n = 4
                                    k = 1
                                End If
                            End If
                        End If
                    End If
                    ' These fallback tiers handle rows that the gate left unmatched and mirror the
                    ' LTL ones: zip or range pairs lift n to 6 while it is below 3, followed by
                    ' levels 2 and 1.
                    If sMatchCaseON Then
                        If n < 3 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And (RateArray(1, i).Trim = ToZipCode.Trim Or (ToZipCode.Trim >= StartZip And ToZipCode.Trim <= EndZip And EndZip <> "0" And EndZip <> ""))) Then
                            n = 6
                            k = 1
                        End If
                        If n < 2 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And RateArray(1, i).Trim = ToCityState.Trim) Then
                            n = 2
                            k = 1
                        End If
                        If n < 2 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And RateArray(1, i).Trim = ToState.Trim) Then
                            n = 2
                            k = 1
                        End If
                        If n < 2 And (RateArray(0, i).Trim = FromCityState.Trim And (RateArray(1, i).Trim = ToCityState.Trim Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                            n = 2
                            k = 1
                        End If
                        If n < 2 And (RateArray(0, i).Trim = FromCityState.Trim And RateArray(1, i).Trim = ToZipCode.Trim) Then
                            n = 2
                            k = 1
                        End If
                        If n < 1 And (RateArray(0, i).Trim = FromCityState.Trim And (RateArray(1, i).Trim = ToState.Trim Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                            n = 1
                            k = 1
                        End If
                        If n < 1 And (RateArray(0, i).Trim = FromState.Trim And (RateArray(1, i).Trim = ToState.Trim Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                            n = 1
                            k = 1
                        End If
                        If n < 1 And (RateArray(0, i).Trim = FromRegion.Trim And (RateArray(1, i).Trim = ToRegion.Trim Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                            n = 1
                            k = 1
                        End If
                        If Not String.IsNullOrEmpty(RateArray(2, i)) Then
                            ' In the mileage tier, column 1 must read exactly "Mileage" and column
                            ' 2 must be a positive maximum. An origin match with TrueDistance
                            ' inside the band then sets n to 1. This tier has no n < guard. It
                            ' applies while n is 0 or while no priced row has been accepted, so it
                            ' can pull n back down to 1. CDec runs whenever column 2 is not empty,
                            ' because And does not short-circuit.
                            If (n = 0 Or (PrevRateFlat = "0" And PrevRateLB = "0")) And (CDec(RateArray(2, i).Trim) > 0) And (RateArray(1, i).Trim = "Mileage") Then
                                If ((RateArray(0, i).Trim = FromSiteName.Trim Or FromSiteName.Trim.StartsWith(RateArray(0, i).Trim.TrimEnd("*")) And RateArray(0, i).Contains("*") Or (RateArray(0, i).Trim = "ALL" Or RateArray(0, i).Trim = "All"))) And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                                If RateArray(0, i).Trim = FromCityState.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                                If RateArray(0, i).Trim = FromState.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                                If RateArray(0, i).Trim = FromZipCode.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                                If RateArray(0, i).Trim = FromRegion.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                            End If
                        End If
                    End If


                    ' This is the case-insensitive fallback. It is skipped when the earlier block
                    ' accepted the row, since n then already stands at 4 or more and none of these
                    ' tiers could apply.
                    If sMatchCaseON = False And k = 0 Then
                        If n < 3 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And (RateArray(1, i).Trim = ToZipCode.Trim Or (ToZipCode.Trim >= StartZip And ToZipCode.Trim <= EndZip And EndZip <> "0" And EndZip <> ""))) Then
                            n = 6
                            k = 1
                        End If
                        If n < 2 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And RateArray(1, i).ToLower.Trim = ToCityState.ToLower.Trim) Then
                            n = 2
                            k = 1
                        End If
                        If n < 2 And ((RateArray(0, i).Trim = FromZipCode.Trim Or (FromZipCode.Trim >= StartZone And FromZipCode.Trim <= EndZone And EndZone <> "0" And EndZone <> "")) And RateArray(1, i).ToLower.Trim = ToState.ToLower.Trim) Then
                            n = 2
                            k = 1
                        End If
                        If n < 2 And (RateArray(0, i).Trim.ToLower = FromCityState.Trim.ToLower And (RateArray(1, i).Trim.ToLower = ToCityState.Trim.ToLower Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                            n = 2
                            k = 1
                        End If
                        If n < 2 And (RateArray(0, i).Trim.ToLower = FromCityState.Trim.ToLower And RateArray(1, i).Trim.ToLower = ToZipCode.Trim.ToLower) Then
                            n = 2
                            k = 1
                        End If
                        If n < 1 And (RateArray(0, i).Trim.ToLower = FromCityState.Trim.ToLower And (RateArray(1, i).Trim.ToLower = ToState.Trim.ToLower Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                            n = 1
                            k = 1
                        End If
                        If n < 1 And (RateArray(0, i).Trim.ToLower = FromState.Trim.ToLower And (RateArray(1, i).Trim.ToLower = ToState.Trim.ToLower Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                            n = 1
                            k = 1
                        End If
                        If n < 1 And (RateArray(0, i).Trim.ToLower = FromRegion.Trim.ToLower And (RateArray(1, i).Trim.ToLower = ToRegion.Trim.ToLower Or RateArray(1, i).ToLower.Trim = "all" Or RateArray(1, i).Trim = "*")) Then
                            n = 1
                            k = 1
                        End If
                        If Not String.IsNullOrEmpty(RateArray(2, i)) Then
                            ' The literal "Mileage" is still matched with case here.
                            If (n = 0 Or (PrevRateFlat = "0" And PrevRateLB = "0")) And (CDec(RateArray(2, i).Trim) > 0) And (RateArray(1, i).Trim = "Mileage") Then
                                If ((RateArray(0, i).ToLower.Trim = FromSiteName.ToLower.Trim Or FromSiteName.ToLower.Trim.StartsWith(RateArray(0, i).ToLower.Trim.TrimEnd("*")) And RateArray(0, i).Contains("*") Or (RateArray(0, i).Trim = "ALL" Or RateArray(0, i).Trim = "All"))) And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                                If RateArray(0, i).ToLower.Trim = FromCityState.ToLower.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                                If RateArray(0, i).ToLower.Trim = FromState.ToLower.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                                If RateArray(0, i).Trim = FromZipCode.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                                If RateArray(0, i).ToLower.Trim = FromRegion.ToLower.Trim And (Rates(22, i) <= TrueDistance And CDec(RateArray(2, i)) >= TrueDistance) Then
                                    n = 1
                                    k = 1
                                End If
                            End If
                        End If
                    End If
                    If k <> 0 Then
                        ' A row with no flat price (column GetIndex + 1) and no weight price
                        ' (column GetIndex + 16) can still supply the service value in column
                        ' GetIndex + 11. It does so only while SvcbyLane is still blank or "0".
                        If (String.IsNullOrEmpty(SvcbyLane) Or SvcbyLane = "0" Or SvcbyLane = "") And (Rates(GetIndex + 1, i) = 0 And Rates(GetIndex + 16, i) = 0) And (Rates(GetIndex + 11, i) > 0) Then SvcbyLane = Rates(GetIndex + 11, i)
                        ' An unpriced row may still set the distance from column 22. A String
                        ' compared with Nothing treats Nothing as empty, so when column 2 is not
                        ' empty this happens only if column 2 is "0".
                        If (Rates(GetIndex + 1, i) = 0 And Rates(GetIndex + 16, i) = 0) AndAlso Rates(22, i) > 0 Then
                            If RateArray(2, i).Trim <> Nothing And Not RateArray(3, i).Contains("LTL") Then
                                If RateArray(2, i).Trim = "0" Then
                                    TrueDistance = CInt(Rates(22, i))
                                End If
                            Else
                                TrueDistance = CInt(Rates(22, i))
                            End If
                        End If
                        ' The row counts as priced when either column is nonzero when shown as
                        ' text. ModeType becomes "Flat" when the flag in column GetIndex + 22 is
                        ' 1; otherwise it takes column 3's text, or "Matched" when that is blank.
                        If (CStr(Rates(GetIndex + 1, i)) <> "0" Or CStr(Rates(GetIndex + 16, i)) <> "0") Then
                            If Rates(GetIndex + 22, i) = 1 Then
                                ModeType = "Flat"
                            ElseIf RateArray(3, i).Trim <> "" Then
                                ModeType = RateArray(3, i).Trim
                            Else
                                ModeType = "Matched"
                            End If
                            If Rates(22, i) > 0 Then
                                If RateArray(2, i).Trim <> Nothing And Not RateArray(3, i).Contains("LTL") Then
                                    If RateArray(2, i).Trim = "0" Then
                                        TrueDistance = CInt(Rates(22, i))
                                    End If
                                Else
                                    TrueDistance = CInt(Rates(22, i))
                                End If
                            End If
                            ' The flat value becomes RatebyLane and the weight value becomes
                            ' FixedbyLane, with no discount or surcharge applied. Keeping them in
                            ' PrevRateFlat and PrevRateLB records that a priced row has been
                            ' accepted.
                            PrevRateFlat = Rates(GetIndex + 1, i)
                            PrevRateLB = Rates(GetIndex + 16, i)
                            mTransWt_Unit = Rates(GetIndex + 6, i)
                            SvcbyLane = Rates(GetIndex + 11, i)
                            If String.IsNullOrWhiteSpace(SvcbyLane) Then SvcbyLane = "0"
                            RatebyLane = PrevRateFlat
                            FixedbyLane = PrevRateLB
                            ' A minimum in column GetIndex + 28 is used when it is positive.
                            ' Otherwise "0" replaces any earlier minimum.
                            If Rates(GetIndex + 28, i) > 0 Then
                                MinimumCharge = Rates(GetIndex + 28, i)
                            Else
                                MinimumCharge = "0"
                            End If
                            ShipWtbyLane = mTransWt_Unit
                        Else
                            ' Both branches restore n to its value before this row, so an unpriced
                            ' row cannot block less specific priced rows. For example, with n at
                            ' 1, an unpriced row lifts it to 8 and is undone back to 1, so a
                            ' priced level-5 row further down is still accepted.
                            If (Rates(GetIndex + 1, i) = 0 And Rates(GetIndex + 16, i) = 0) And (PrevRateFlat <> "0" Or PrevRateLB <> "0") Then
                                n = l
                            ElseIf (Rates(GetIndex + 1, i) = 0 And Rates(GetIndex + 16, i) = 0) And (PrevRateFlat = "0" And PrevRateLB = "0") Then
                                n = l
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub
End Module
