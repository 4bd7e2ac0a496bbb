' Looks up a lane rate for one origin and destination by scanning a window of rows in the shared
' RateArray text table and Rates numeric table. Each row is scored by how closely its origin and
' destination columns match the given site, zip, city/state, state or region, and the method
' returns the chosen row's index and pricing as a sixteen-slot string array. Rows whose mode
' column contains LTL, when mDemo is 0, go through a weight-break pass that prices a break and
' compares its cost against the best so far. Other non-SKU rows go through a level pass that reads
' the Rates columns selected by GetIndex. Both passes share MatchCount across rows, so the level
' one row reaches limits which levels later rows may try. Flags such as sMatchCaseOn, maxMatch,
' sRatesMatch, mTLFleetOn and sRateOptimization settle ties and decide when the scan stops, and
' the call adds to search counters and a running tick total.
Partial Public Class SiteList
    Inherits UserControl

    ''' <summary>
    ''' GetIndex selects the label (lblA to lblE for 1 to 5) that filters LTL rows, and the block of
    ''' per-index Rates columns the level pass reads. intIndicator gives the scan window. RateLevel
    ''' is the match level at which the level pass stops, and -1 asks only for the first matching
    ''' LTL row's lane distance. RatebyLane, FixedbyLane, ShipWtbyLane, SvcbyLane, MinimumCharge,
    ''' ModeType and TrueDistance are ByVal and serve as working storage, so the caller sees results
    ''' only through the returned array.
    ''' </summary>
    Private Function GetRates(ByVal GetIndex As Integer, ByVal FromSiteCategory As Integer, ByVal Quantity As String, _
                      ByVal FromSiteName As String, ByVal FromRegion As String, ByVal ToSiteName As String, _
                      ByVal ToRegion As String, ByVal FromCityState As String, ByVal ToCityState As String, _
                      ByVal FromState As String, ByVal ToState As String, ByVal FromZipCode As String, _
                      ByVal ToZipCode As String, ByVal RatebyLane As String, ByVal FixedbyLane As String, _
                      ByVal ShipWtbyLane As String, ByVal SvcbyLane As String, ByVal MinimumCharge As String, _
                      ByVal ModeType As String, ByVal TrueDistance As Decimal, _
                      ByVal intIndicator As Integer, ByVal RateLevel As Integer) As String()

        ' decLaneDistance holds the lane distance taken from Rates column 22. The level pass tests
        ' it against zero to decide whether a row without rate values can still be recorded as the
        ' chosen row.
        Dim decLaneDistance As Decimal = 0
        ' There are sixteen slots, indexes 0 to 15, one for each returned field. Slots that are
        ' not filled before the RateLevel -1 early return stay Nothing.
        Dim strReturn(15) As String
        Dim strUnit As String = "1"
        ' The lane values start as the text "0". The level pass checks strLaneRatebyLane and
        ' strLaneFixedbyLane for exactly "0" to tell whether any row has supplied lane pricing
        ' yet.
        Dim strLaneRatebyLane As String = "0"
        Dim strLaneFixedbyLane As String = "0"
        Dim strChosenDatoCost As String = "0"
        Dim strChosenLoadDensity As String = "0"
        Dim strChosenDistance As String
        Dim strChosenEndingBreak As String
        ' strCalcRate holds the raw break cost for LTL/TL and LTL/MI rows before it is divided by
        ' the unit. It is copied into the lane-rate slot of the result.
        Dim strCalcRate As String = "0"
        ' strCCost keeps the undivided break cost for truckload, LTL/LB and LTL/LD rows and feeds
        ' the lane-fixed slot.
        Dim strCCost As String = "0"
        Dim strRatebyLane As String
        Dim strFixedbyLane As String
        Dim strMinimumCharge As String
        Dim UseUnit As String
        Dim strEndingBreak As String
        Dim strCost As String
        Dim strModeType As String
        Dim strDatoCost As String
        Dim strLoadDensity As String
        Dim strDistance As String
        Dim decCalcTrueDistance As Decimal
        Dim decLCost As Decimal
        Dim decPerUnit As Decimal
        ' decSortLCost is the lowest cost accepted so far in the weight-break pass. It starts at
        ' 99999999999, so the first priced candidate is at or below it. The acceptance rule also
        ' tests that constant, so a cost equal to it cannot win on a higher level alone.
        Dim decSortLCost As Decimal = 99999999999D
        Dim intSortLCostIndex As Integer
        Dim GoodMatchintModeMatch As Integer
        ' blnStateIndicator is an Integer used as a flag. It is 1 when the row matched through a
        ' destination of "all" or "*", and it is reset for each row.
        Dim blnStateIndicator As Integer = 0
        ' intChosenStateIndicator records that flag for the row held as best, for use in the
        ' acceptance rule.
        Dim intChosenStateIndicator As Integer = 0
        Dim intModeMatch As Integer
        ' intPerUnitCnt becomes 1 once a row's cost has been compared against the best in the
        ' weight-break pass, or once the level pass settles on a row. While it stays 0, the
        ' weight-break pass copies the row's values without a cost test.
        Dim intPerUnitCnt As Integer
        ' MatchCount is the match level reached so far, from 0 to 8. It is not reset for each row,
        ' so every level block gates on it, and a strong earlier row keeps weaker later rows from
        ' scoring.
        Dim MatchCount As Integer
        ' intPrevMatchCount snapshots MatchCount at the top of each row, so the level pass can
        ' undo a level raised by a row it then does not use.
        Dim intPrevMatchCount As Integer
        ' ChosenMatchCount is the level of the row held as best in the weight-break pass. A new
        ' candidate beats it with a higher level, or ties it and wins on cost.
        Dim ChosenMatchCount As Integer
        Dim intActualModeMatch As Integer
        Dim intStartLoop As Integer
        Dim intStartIndex As Integer
        Dim GoodMatch As Integer = 0
        ' decProcessQuantity is the quantity being priced. It is derived once before the scan,
        ' then adjusted by the fleet floor and the ShipWtbyLane cap, and those changes persist for
        ' later rows.
        Dim decProcessQuantity As Decimal
        ' decSortLCost2 holds the cost of the current weight break. It is set only when that break
        ' is positive, so a zero break leaves the previous mode's or row's cost in place.
        Dim decSortLCost2 As Decimal
        ' decTLRateDiv is the percentage surcharge applied to LTL values. In that branch it always
        ' ends up equal to the row's load density, and assigning Nothing to it gives 0.
        Dim decTLRateDiv As Decimal = 0
        Dim decLoadDensity As Decimal = 0
        Dim decDato As Decimal = 0
        Dim decTotalWeight As Decimal
        Dim decChosenLCost As Decimal = 0
        ' decLaneDiscount is Rates column 0 of the priced row, a percentage taken off the fixed
        ' and rate values.
        Dim decLaneDiscount As Decimal = 0
        ' intChosenLCostIndex is the row index returned in slot 0. Rows are scanned from 1 upward,
        ' so 0 means no row was chosen.
        Dim intChosenLCostIndex As Integer = 0
        Dim intChosenModeMatch As Integer = 0
        ' ZoneRates fills these four zip bounds from ranged entries in columns 0 and 1. An end
        ' bound that is empty or "0" disables the range test, so all four are cleared before each
        ' row is parsed.
        Dim FromZoneRateZipCodeBegin As String
        Dim FromZoneRateZipCodeEnd As String
        Dim ToZoneRateZipCodeBegin As String
        Dim ToZoneRateZipCodeEnd As String

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        checkTimeRateLookupStart = My.Computer.Clock.TickCount
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim strTempFromValue As String = ShipWtbyLane
        ' intIndicator can pack the scan window. Values from 100000 to 1999999 carry the first row
        ' above the low five digits and the last row in those five digits. Any other value is a
        ' plain first row, and the scan then runs to GetRateArraySize.
        If (intIndicator > 99999) And (intIndicator < 2000000) Then
            ' Subtracting the first-row part leaves the low five digits, so 300250 gives 250 as
            ' the last row scanned.
            intStartIndex = intIndicator - (intIndicator \ 100000) * 100000
            ' The last row is capped at GetRateArraySize so the loop stays within the loaded
            ' table.
            If intStartIndex > GetRateArraySize Then
                intStartIndex = GetRateArraySize
            End If
            ' Integer division discards the remainder, so 300250 \ 100000 leaves 3 as the first
            ' row.
            intIndicator = intIndicator \ 100000
        Else
            ' A plain indicator scans from that row to the end of the table, so an indicator of 40
            ' visits rows 40 through GetRateArraySize.
            intStartIndex = GetRateArraySize
        End If

        ' Inside the scan branch intIndicator is at least 1, so the loop begins at that row. The
        ' fallback of 1 applies only when the lookup is skipped.
        If intIndicator >= 1 Then intStartLoop = intIndicator Else intStartLoop = 1

        ' An indicator of 0 or less means no lookup: the Else branch counts a skip and returns "0"
        ' in all sixteen slots.
        If intIndicator >= 1 Then

            ' An empty Quantity is priced as one unit.
            If String.IsNullOrEmpty(Quantity) Then
                decProcessQuantity = 1
            ElseIf intdemandcycle(GetIndex) > 0 Then
                ' When a demand cycle is set for this index, the quantity is spread over it, so
                ' Quantity "1200" with a cycle of 4 gives 300.
                decProcessQuantity = CDec(Quantity) / intdemandcycle(GetIndex)
            Else
                ' Otherwise the text converts implicitly, so a non-empty Quantity must be numeric.
                decProcessQuantity = Quantity
            End If

            ' A zero or negative result, such as from a Quantity of "-5", is priced as one unit.
            If decProcessQuantity <= 0 Then
                decProcessQuantity = 1
            End If

            ' The scan state is reset on every call. ModeType starts as the text "Nothing", and
            ' slot 6 carries that text when no row sets a mode.
            MatchCount = 0
            intPrevMatchCount = 0

            ModeType = "Nothing"
            ChosenMatchCount = 0
            ' RatebyLane and FixedbyLane are reset here, but SvcbyLane, MinimumCharge and
            ' ShipWtbyLane are not. The caller's values for those three come back unchanged when
            ' no row sets them.
            RatebyLane = "0"
            FixedbyLane = "0"
            decSortLCost2 = 0
            strRatebyLane = "0"
            strFixedbyLane = "0"
            strDatoCost = "0"
            decLCost = 0
            intSortLCostIndex = 0
            strCost = "0"
            strMinimumCharge = "0"
            strModeType = ""
            strLoadDensity = "0"
            UseUnit = "1"
            strDistance = ""
            strChosenDistance = ""
            strChosenEndingBreak = "0"

            ' lngAvgRatesSearches counts calls that scan, and lngAvgRatesHits counts each row
            ' visited. Together they give the number of rows visited per scanning call.
            lngAvgRatesSearches += 1

            ' Rows are visited in table order. In the level pass each level needs MatchCount
            ' strictly below it, so an earlier row keeps a level a later row could only tie. The
            ' weight-break pass lets later rows tie and compares their cost instead.
            For intRateIndex As Integer = intStartLoop To intStartIndex

                lngAvgRatesHits += 1

                ' The per-row flags are cleared here. MatchCount is not cleared, so it carries the
                ' best level reached by earlier rows.
                intPerUnitCnt = 0
                GoodMatch = 0
                blnStateIndicator = 0

                intPrevMatchCount = MatchCount
                ' strEndingBreak starts at the 999999999 sentinel. The mode loop fills it at most
                ' once per row, because each assignment first checks that the sentinel is still
                ' there.
                strEndingBreak = "999999999"

                ' The weight-break pass takes rows whose mode column contains LTL while mDemo is
                ' 0. Every path through it ends the iteration or returns, so such rows never reach
                ' the level pass below.
                If RateArray(3, intRateIndex).Trim.Contains("LTL") And mDemo = 0 Then

                    FromZoneRateZipCodeBegin = ""
                    FromZoneRateZipCodeEnd = ""
                    ToZoneRateZipCodeBegin = ""
                    ToZoneRateZipCodeEnd = ""

                    ' A dash in column 0, or failing that in column 1, together with a leading
                    ' digit marks a zip range. ZoneRates returns the bounds in elements 1 to 4 of
                    ' strGet, a field the level pass also uses.
                    If RateArray(0, intRateIndex).Trim.Contains("-") Then
                        ' Substring(0)(0) is just the first character. Comparing it between "0"
                        ' and "9" accepts only entries that start with a digit, so a dashed name
                        ' such as "North-East" is not parsed as a range.
                        If RateArray(0, intRateIndex).Substring(0)(0) >= "0" And _
                            RateArray(0, intRateIndex).Substring(0)(0) <= "9" Then
                            'If theoritically, we have a begining zip in the from field
                            ' check for an end zip code
                            strGet = ZoneRates(RateArray(0, intRateIndex), RateArray(1, intRateIndex), _
                                                FromZoneRateZipCodeBegin, FromZoneRateZipCodeEnd, _
                                                ToZoneRateZipCodeBegin, ToZoneRateZipCodeEnd)
                            ' Elements 1 and 2 bound the origin zip and elements 3 and 4 bound the
                            ' destination zip in the tests below. Element 0 is not read here.
                            FromZoneRateZipCodeBegin = strGet(1)
                            FromZoneRateZipCodeEnd = strGet(2)
                            ToZoneRateZipCodeBegin = strGet(3)
                            ToZoneRateZipCodeEnd = strGet(4)
                        End If
                    ElseIf RateArray(1, intRateIndex).Trim.Contains("-") Then
                        If RateArray(1, intRateIndex).Substring(0)(0) >= "0" And _
                            RateArray(1, intRateIndex).Substring(0)(0) <= "9" Then
                            strGet = ZoneRates(RateArray(0, intRateIndex), RateArray(1, intRateIndex), _
                                                FromZoneRateZipCodeBegin, FromZoneRateZipCodeEnd, _
                                                ToZoneRateZipCodeBegin, ToZoneRateZipCodeEnd)
                            FromZoneRateZipCodeBegin = strGet(1)
                            FromZoneRateZipCodeEnd = strGet(2)
                            ToZoneRateZipCodeBegin = strGet(3)
                            ToZoneRateZipCodeEnd = strGet(4)
                        End If
                    End If


                    ' Column 2 limits a row to certain labels. When it contains a star, the text
                    ' before the last star must begin the label for GetIndex, so "Dry*" accepts a
                    ' label reading "Dry Van".
                    If RateArray(2, intRateIndex).Contains("*") Then

                        ' A GetIndex outside 1 to 5 selects no label, so GoodMatch stays 0 and
                        ' every LTL row is passed over.
                        If GetIndex = 1 Then
                            ' Remove at LastIndexOf("*") keeps everything before the last star.
                            ' "A*B*" becomes "A*B", and the star left inside is then matched
                            ' literally.
                            If lblA.Text.Trim.StartsWith(RateArray(2, intRateIndex).Remove(RateArray(2, intRateIndex).LastIndexOf("*"))) Then
                                GoodMatch = 1
                            End If
                        ElseIf GetIndex = 2 Then
                            If lblB.Text.Trim.StartsWith(RateArray(2, intRateIndex).Remove(RateArray(2, intRateIndex).LastIndexOf("*"))) Then
                                GoodMatch = 1
                            End If
                        ElseIf GetIndex = 3 Then
                            If lblC.Text.Trim.StartsWith(RateArray(2, intRateIndex).Remove(RateArray(2, intRateIndex).LastIndexOf("*"))) Then
                                GoodMatch = 1
                            End If
                        ElseIf GetIndex = 4 Then
                            If lblD.Text.Trim.StartsWith(RateArray(2, intRateIndex).Remove(RateArray(2, intRateIndex).LastIndexOf("*"))) Then
                                GoodMatch = 1
                            End If
                        ElseIf GetIndex = 5 Then
                            If lblE.Text.Trim.StartsWith(RateArray(2, intRateIndex).Remove(RateArray(2, intRateIndex).LastIndexOf("*"))) Then
                                GoodMatch = 1
                            End If
                        End If

                    Else
                        ' Without a star, the label must equal column 2 after trimming, or column
                        ' 2 must be blank or "0", which applies the row to every label.
                        If GetIndex = 1 Then
                            If lblA.Text.Trim = RateArray(2, intRateIndex).Trim _
                                Or RateArray(2, intRateIndex).Trim = "" _
                                Or RateArray(2, intRateIndex).Trim = "0" Then GoodMatch = 1

                        ElseIf GetIndex = 2 Then
                            If lblB.Text.Trim = RateArray(2, intRateIndex).Trim _
                                Or RateArray(2, intRateIndex).Trim = "" _
                                Or RateArray(2, intRateIndex).Trim = "0" Then GoodMatch = 1

                        ElseIf GetIndex = 3 Then
                            If lblC.Text.Trim = RateArray(2, intRateIndex).Trim _
                                Or RateArray(2, intRateIndex).Trim = "" _
                                Or RateArray(2, intRateIndex).Trim = "0" Then GoodMatch = 1

                        ElseIf GetIndex = 4 Then
                            If lblD.Text.Trim = RateArray(2, intRateIndex).Trim _
                                Or RateArray(2, intRateIndex).Trim = "" _
                                Or RateArray(2, intRateIndex).Trim = "0" Then GoodMatch = 1

                        ElseIf GetIndex = 5 Then
                            If lblE.Text.Trim = RateArray(2, intRateIndex).Trim _
                                Or RateArray(2, intRateIndex).Trim = "" _
                                Or RateArray(2, intRateIndex).Trim = "0" Then GoodMatch = 1

                        End If

                    End If


                    ' GoodMatch is cleared once the label test passes, so from here on it means
                    ' the row reached a match level.
                    If GoodMatch > 0 Then
                        GoodMatch = 0
                        ' The case-sensitive section runs when sMatchCaseOn is set. Otherwise the
                        ' case-insensitive section below runs instead; it lowercases names,
                        ' regions, city/state and state text but still compares zip codes exactly.
                        If sMatchCaseOn Then

                            '' Exact match section

                            If (RateArray(0, intRateIndex).Trim = FromSiteName.Trim _
                                        Or RateArray(0, intRateIndex).Trim = FromRegion.Trim _
                                        Or RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                        Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                                FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                                And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "") _
                                       Or ((FromSiteName.Trim.StartsWith(RateArray(0, intRateIndex).Trim.TrimEnd("*")) _
                                             And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*") _
                                                   Or (RateArray(0, intRateIndex).ToLower.Trim = "all" Or RateArray(0, intRateIndex).Trim = "*"))) Then

                                ' VB's And binds tighter than Or, so this gate reads (MatchCount
                                ' within sRatesMatch and maxMatch on) or (sRatesMatch at most 8
                                ' and maxMatch off). Unlike the level pass, a level here is tried
                                ' when sRatesMatch is at most that level. MatchCount may also
                                ' equal the level, so a later row can tie it and then compete on
                                ' cost.
                                If MatchCount <= 8 And (MatchCount <= sRatesMatch And maxMatch Or _
                                        (sRatesMatch <= 8 And maxMatch = False)) Then

                                    ' Level 8 needs the origin test above plus column 1 naming the
                                    ' destination site, either exactly or as a prefix with a
                                    ' trailing star, so "Plant*" covers "Plant 12".
                                    If RateArray(1, intRateIndex).Trim = ToSiteName.Trim Then
                                        MatchCount = 8
                                        GoodMatch = 1

                                    ElseIf ToSiteName.Trim.StartsWith(RateArray(1, intRateIndex).Trim.TrimEnd("*")) _
                                        And RateArray(1, intRateIndex).Contains("*") = True And RateArray(1, intRateIndex).Trim <> "*" Then
                                        MatchCount = 8
                                        GoodMatch = 1
                                    End If

                                End If

                                ' Level 6 is a destination zip or city/state match under the same
                                ' origin test. When MatchCount already holds 8, this block is
                                ' skipped.
                                If MatchCount <= 6 And (MatchCount <= sRatesMatch And maxMatch Or _
                                        (sRatesMatch <= 6 And maxMatch = False)) Then

                                    ' Column 1 is compared against the destination zip first; the
                                    ' city/state test runs only when the zip differs.
                                    If RateArray(1, intRateIndex).Trim = ToZipCode.Trim Then
                                        MatchCount = 6
                                        GoodMatch = 1
                                    ElseIf RateArray(1, intRateIndex).Trim = ToCityState.Trim Then
                                        MatchCount = 6
                                        GoodMatch = 1
                                    End If

                                End If

                                ' Level 5 accepts a destination state match when nothing higher
                                ' was reached in this row or an earlier one.
                                If MatchCount <= 5 And (MatchCount <= sRatesMatch And maxMatch Or _
                                        (sRatesMatch <= 5 And maxMatch = False)) Then

                                    If RateArray(1, intRateIndex).Trim = ToState.Trim Then
                                        MatchCount = 5
                                        GoodMatch = 1
                                    End If

                                End If

                            End If


                            ' This block is gated as level 3 but scores 6. Both ends must match a
                            ' zip exactly or fall inside the parsed ranges, for example origin
                            ' 15012 inside 15000-15999 and destination 44101 equal to column 1.
                            If MatchCount <= 3 And (MatchCount <= sRatesMatch And maxMatch Or _
                                                        (sRatesMatch <= 3 And maxMatch = False)) Then
                                ' Zips compare as text, which orders digit strings of equal length
                                ' the same way as numbers. An empty or "0" end bound turns the
                                ' range test off.
                                If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                            Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                                    FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                                    And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                     And (RateArray(1, intRateIndex).Trim = ToZipCode.Trim _
                                           Or (ToZipCode.Trim >= ToZoneRateZipCodeBegin And _
                                                   ToZipCode.Trim <= ToZoneRateZipCodeEnd _
                                                   And ToZoneRateZipCodeEnd <> "0" And ToZoneRateZipCodeEnd <> "")) Then

                                    MatchCount = 6
                                    GoodMatch = 1

                                End If
                            End If

                            ' Level 2 mixes zip and city/state keys. It pairs an origin zip or
                            ' range with a destination city/state or state, or an origin
                            ' city/state with a destination city/state or zip, and the first pair
                            ' that fits wins.
                            If MatchCount <= 2 And (MatchCount <= sRatesMatch And maxMatch Or _
                                                             (sRatesMatch <= 2 And maxMatch = False)) Then

                                If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                            Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                                    FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                                    And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                             And RateArray(1, intRateIndex).Trim = ToCityState.Trim Then

                                    MatchCount = 2
                                    GoodMatch = 1

                                ElseIf (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                            Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                                    FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                                    And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                             And RateArray(1, intRateIndex).Trim = ToState.Trim Then

                                    MatchCount = 2
                                    GoodMatch = 1

                                ElseIf RateArray(0, intRateIndex).Trim = FromCityState.Trim _
                                    And RateArray(1, intRateIndex).Trim = ToCityState.Trim Then

                                    MatchCount = 2
                                    GoodMatch = 1

                                ElseIf RateArray(0, intRateIndex).Trim = FromCityState.Trim _
                                    And RateArray(1, intRateIndex).Trim = ToZipCode.Trim Then

                                    MatchCount = 2
                                    GoodMatch = 1

                                End If
                            End If

                            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                            ' state section
                            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                            If MatchCount <= 1 And (MatchCount <= sRatesMatch And maxMatch Or _
                                                             (sRatesMatch <= 1 And maxMatch = False)) Then

                                ' The state section scores level 1 for city/state, state or region
                                ' pairs. A destination of "all" or "*" also sets
                                ' blnStateIndicator, which the cost comparison later uses to stop
                                ' such a row from displacing another at the same level.
                                If RateArray(0, intRateIndex).Trim = FromCityState.Trim _
                                    And (RateArray(1, intRateIndex).Trim = ToState.Trim _
                                         Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                         Or RateArray(1, intRateIndex).Trim = "*") Then
                                    MatchCount = 1
                                    GoodMatch = 1
                                    If RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                         Or RateArray(1, intRateIndex).Trim = "*" Then
                                        blnStateIndicator = 1
                                    End If

                                ElseIf RateArray(0, intRateIndex).Trim = FromState.Trim _
                                    And (RateArray(1, intRateIndex).Trim = ToState.Trim _
                                         Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                         Or RateArray(1, intRateIndex).Trim = "*") Then
                                    MatchCount = 1
                                    GoodMatch = 1
                                    If RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                            Or RateArray(1, intRateIndex).Trim = "*" Then
                                        blnStateIndicator = 1
                                    End If

                                ElseIf RateArray(0, intRateIndex).Trim = FromRegion.Trim _
                                    And (RateArray(1, intRateIndex).Trim = ToRegion.Trim _
                                        Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                        Or RateArray(1, intRateIndex).Trim = "*") Then
                                    MatchCount = 1
                                    GoodMatch = 1
                                    If RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                         Or RateArray(1, intRateIndex).Trim = "*" Then
                                        blnStateIndicator = 1
                                    End If

                                ElseIf FromRegion.Trim.StartsWith(RateArray(0, intRateIndex).Trim.TrimEnd("*")) _
                                    And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*" _
                                    And (RateArray(1, intRateIndex).Trim = ToRegion.Trim _
                                        Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                        Or RateArray(1, intRateIndex).Trim = "*") Then
                                    MatchCount = 1
                                    GoodMatch = 1
                                    If RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                         Or RateArray(1, intRateIndex).Trim = "*" Then
                                        blnStateIndicator = 1
                                    End If
                                End If

                            End If

                            ' This block handles wildcard origins and distance bands. Its gate
                            ' again allows MatchCount equal to 1, so a row already scored 1 above
                            ' can still pass through it.
                            If MatchCount <= 1 And (MatchCount <= sRatesMatch And maxMatch Or _
                                                             (sRatesMatch <= 1 And maxMatch = False)) Then

                                ' With both ends wildcarded, the row scores 1 and is flagged as a
                                ' state-level match. The band test that follows can also score it.
                                If (RateArray(0, intRateIndex).Trim.ToLower = "all" _
                                    Or RateArray(0, intRateIndex).Trim = "*") _
                                    And (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                         Or RateArray(1, intRateIndex).Trim = "*") Then
                                    If RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                         Or RateArray(1, intRateIndex).Trim = "*" Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If

                                    ' Column 4 holds a distance band written "low-high", and
                                    ' TrueDistance must be at least low and below high. So "0-250"
                                    ' accepts 120 but not 250. AndAlso ensures both sides are
                                    ' numeric before CDec converts them.
                                    If RateArray(4, intRateIndex).Contains("-") _
                                        AndAlso RateArray(4, intRateIndex).Length > RateArray(4, intRateIndex).IndexOf("-") _
                                        AndAlso (IsNumeric(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And IsNumeric(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) _
                                        AndAlso (TrueDistance >= CDec(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And TrueDistance < CDec(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) Then

                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf RateArray(0, intRateIndex).Trim.ToLower = "all" _
                                    Or (RateArray(0, intRateIndex).Trim = "*") Then

                                    ' A wildcard origin with a specific destination scores only
                                    ' through the distance band.
                                    If RateArray(4, intRateIndex).Contains("-") _
                                        AndAlso RateArray(4, intRateIndex).Length > RateArray(4, intRateIndex).IndexOf("-") _
                                        AndAlso (IsNumeric(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And IsNumeric(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) _
                                        AndAlso (TrueDistance >= CDec(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And TrueDistance < CDec(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) Then

                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf (FromSiteName.Trim.StartsWith(RateArray(0, intRateIndex).Trim.TrimEnd("*")) _
                                        And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*") Then

                                    ' A starred origin prefix such as "Plant*" scores through a
                                    ' destination of "all" or "*", which also sets the state flag,
                                    ' or through the distance band.
                                    If RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                        Or RateArray(1, intRateIndex).Trim = "*" Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If

                                    If RateArray(4, intRateIndex).Contains("-") _
                                        AndAlso RateArray(4, intRateIndex).Length > RateArray(4, intRateIndex).IndexOf("-") _
                                        AndAlso (IsNumeric(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And IsNumeric(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) _
                                        AndAlso (TrueDistance >= CDec(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And TrueDistance < CDec(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) Then

                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf (FromSiteName.Trim = RateArray(0, intRateIndex).Trim) Then
                                    ' An exact origin site name with any destination scores only
                                    ' through the distance band.
                                    If RateArray(4, intRateIndex).Contains("-") _
                                        AndAlso RateArray(4, intRateIndex).Length > RateArray(4, intRateIndex).IndexOf("-") _
                                        AndAlso (IsNumeric(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And IsNumeric(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) _
                                        AndAlso (TrueDistance >= CDec(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And TrueDistance < CDec(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) Then
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                End If
                            End If

                        End If  ' end of Case Test


                        ' The case-insensitive section mirrors the levels above on lowercased
                        ' text. Zip codes and the parsed zip ranges are still compared as given.
                        If sMatchCaseOn = False And GoodMatch = 0 Then

                            '' Exact match section

                            If (RateArray(0, intRateIndex).Trim.ToLower = FromSiteName.Trim.ToLower _
                                        Or RateArray(0, intRateIndex).Trim.ToLower = FromRegion.Trim.ToLower _
                                        Or RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                        Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                                FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                                And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "") _
                                       Or ((FromSiteName.Trim.ToLower.StartsWith(RateArray(0, intRateIndex).Trim.ToLower.TrimEnd("*")) _
                                             And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*") _
                                             Or (RateArray(0, intRateIndex).ToLower.Trim = "all" Or RateArray(0, intRateIndex).Trim = "*"))) Then

                                ' As in the case-sensitive section, MatchCount may equal the
                                ' level, and with maxMatch off the level is tried when sRatesMatch
                                ' is at most 8.
                                If MatchCount <= 8 And (MatchCount <= sRatesMatch And maxMatch Or _
                                        (sRatesMatch <= 8 And maxMatch = False)) Then

                                    If RateArray(1, intRateIndex).Trim.ToLower = ToSiteName.Trim.ToLower Then
                                        MatchCount = 8
                                        GoodMatch = 1
                                    ElseIf ToSiteName.Trim.ToLower.StartsWith(RateArray(1, intRateIndex).ToLower.Trim.TrimEnd("*")) _
                                        And RateArray(1, intRateIndex).Contains("*") = True _
                                         And RateArray(1, intRateIndex).Trim <> "*" Then
                                        MatchCount = 8
                                        GoodMatch = 1
                                    End If
                                End If

                                If MatchCount <= 6 And (MatchCount <= sRatesMatch And maxMatch Or _
                                    (sRatesMatch <= 6 And maxMatch = False)) Then

                                    If RateArray(1, intRateIndex).Trim = ToZipCode.Trim Then

                                        MatchCount = 6
                                        GoodMatch = 1

                                    ElseIf RateArray(1, intRateIndex).ToLower.Trim = ToCityState.ToLower.Trim Then
                                        MatchCount = 6
                                        GoodMatch = 1

                                    End If
                                End If

                                If MatchCount <= 5 And (MatchCount <= sRatesMatch And maxMatch Or _
                                                    (sRatesMatch <= 5 And maxMatch = False)) Then

                                    ' Only ToState and column 1 are lowercased for this
                                    ' comparison, so "oh" in the row matches a destination state
                                    ' of "OH".
                                    If RateArray(1, intRateIndex).ToLower.Trim = ToState.ToLower.Trim Then
                                        MatchCount = 5
                                        GoodMatch = 1
                                    End If

                                End If

                            End If

                            ' This block is gated as level 3 but scores 6 from an exact zip or
                            ' range match at both ends, the same as in the case-sensitive section.
                            If MatchCount <= 3 And (MatchCount <= sRatesMatch And maxMatch Or _
                                                (sRatesMatch <= 3 And maxMatch = False)) Then

                                If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                   Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                           FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                           And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                    And (RateArray(1, intRateIndex).Trim = ToZipCode.Trim _
                                      Or (ToZipCode.Trim >= ToZoneRateZipCodeBegin And _
                                              ToZipCode.Trim <= ToZoneRateZipCodeEnd _
                                              And ToZoneRateZipCodeEnd <> "0" And ToZoneRateZipCodeEnd <> "")) Then

                                    MatchCount = 6
                                    GoodMatch = 1
                                End If

                            End If

                            ' Level 2 uses the same four pairings as the case-sensitive section,
                            ' with lowercased city/state and state text.
                            If MatchCount <= 2 And (MatchCount <= sRatesMatch And maxMatch Or _
                                                (sRatesMatch <= 2 And maxMatch = False)) Then

                                If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                    Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                            FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                            And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                     And RateArray(1, intRateIndex).ToLower.Trim = ToCityState.ToLower.Trim Then

                                    MatchCount = 2
                                    GoodMatch = 1
                                ElseIf (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                    Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                            FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                            And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                     And RateArray(1, intRateIndex).ToLower.Trim = ToState.ToLower.Trim Then

                                    MatchCount = 2
                                    GoodMatch = 1
                                ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromCityState.Trim.ToLower _
                                    And RateArray(1, intRateIndex).Trim.ToLower = ToCityState.Trim.ToLower Then

                                    MatchCount = 2
                                    GoodMatch = 1

                                ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromCityState.Trim.ToLower _
                                    And RateArray(1, intRateIndex).Trim.ToLower = ToZipCode.Trim.ToLower Then

                                    MatchCount = 2
                                    GoodMatch = 1

                                End If

                            End If

                            If MatchCount <= 1 And (MatchCount <= sRatesMatch And maxMatch Or _
                                (sRatesMatch <= 1 And maxMatch = False)) Then

                                ' In this section, an exact origin site scores only with a
                                ' destination of "all" or "*". The city/state, state and region
                                ' branches also score only for those wildcards, so an equal
                                ' destination state or region does not score here on its own.
                                If RateArray(0, intRateIndex).Trim = FromSiteName.Trim Then
                                    If (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromCityState.Trim.ToLower _
                                             And (RateArray(1, intRateIndex).Trim.ToLower = ToState.Trim.ToLower _
                                             Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                    If (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromState.Trim.ToLower _
                                             And (RateArray(1, intRateIndex).Trim.ToLower = ToState.Trim.ToLower _
                                             Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                    If (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromRegion.Trim.ToLower _
                                     And (RateArray(1, intRateIndex).Trim.ToLower = ToRegion.Trim.ToLower _
                                             Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                    If (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf FromRegion.ToLower.Trim.StartsWith(RateArray(0, intRateIndex).Trim.ToLower.TrimEnd("*")) _
                                    And RateArray(0, intRateIndex).Contains("*") = True _
                                        And RateArray(0, intRateIndex).Trim <> "*" _
                                        And (RateArray(1, intRateIndex).Trim.ToLower = ToRegion.Trim _
                                        Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                        Or RateArray(1, intRateIndex).Trim = "*") Then
                                    If (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                End If

                            End If

                            ' This last wildcard block runs only when nothing has matched yet.
                            ' With maxMatch off, it also needs sRatesMatch to be at most 1.
                            If MatchCount = 0 And (MatchCount <= sRatesMatch And maxMatch Or _
                                                (sRatesMatch <= 1 And maxMatch = False)) Then

                                ' Both ends wildcarded score 1 with the state flag, and the
                                ' distance band can also score the row.
                                If (RateArray(0, intRateIndex).Trim.ToLower = "all" _
                                    Or RateArray(0, intRateIndex).Trim = "*") _
                                            And (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                                 Or RateArray(1, intRateIndex).Trim = "*") Then

                                    If RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*" Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If

                                    If RateArray(4, intRateIndex).Contains("-") _
                                        AndAlso RateArray(4, intRateIndex).Length > RateArray(4, intRateIndex).IndexOf("-") _
                                        AndAlso (IsNumeric(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And IsNumeric(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) _
                                        AndAlso (TrueDistance >= CDec(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And TrueDistance < CDec(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) Then
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If

                                ElseIf RateArray(0, intRateIndex).Trim.ToLower = "all" _
                                    Or (RateArray(0, intRateIndex).Trim = "*") Then
                                    If RateArray(4, intRateIndex).Contains("-") _
                                        AndAlso RateArray(4, intRateIndex).Length > RateArray(4, intRateIndex).IndexOf("-") _
                                        AndAlso (IsNumeric(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And IsNumeric(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) _
                                        AndAlso (TrueDistance >= CDec(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And TrueDistance < CDec(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) Then

                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf (FromSiteName.Trim.ToLower.StartsWith(RateArray(0, intRateIndex).Trim.ToLower.TrimEnd("*")) _
                                        And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*") Then
                                    If (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                             Or RateArray(1, intRateIndex).Trim = "*") Then
                                        blnStateIndicator = 1
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If

                                    If RateArray(4, intRateIndex).Contains("-") _
                                        AndAlso RateArray(4, intRateIndex).Length > RateArray(4, intRateIndex).IndexOf("-") _
                                        AndAlso (IsNumeric(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And IsNumeric(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) _
                                        AndAlso (TrueDistance >= CDec(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And TrueDistance < CDec(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) Then

                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                ElseIf (FromSiteName.Trim.ToLower = RateArray(0, intRateIndex).Trim.ToLower) Then
                                    If RateArray(4, intRateIndex).Contains("-") _
                                        AndAlso RateArray(4, intRateIndex).Length > RateArray(4, intRateIndex).IndexOf("-") _
                                        AndAlso (IsNumeric(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And IsNumeric(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) _
                                        AndAlso (TrueDistance >= CDec(RateArray(4, intRateIndex).Remove(RateArray(4, intRateIndex).IndexOf("-"))) _
                                            And TrueDistance < CDec(RateArray(4, intRateIndex).Substring(RateArray(4, intRateIndex).IndexOf("-") + 1))) Then
                                        MatchCount = 1
                                        GoodMatch = 1
                                    End If
                                End If
                            End If

                        End If 'End of else not matchcase on


                    End If ' Good Match value


                    ' Rows that failed the label test or reached no level are passed over.
                    If GoodMatch = 0 Then Continue For

                    ' A positive Rates column 22 is the row's lane distance, which later replaces
                    ' the caller's TrueDistance for pricing. A value of 0 or less leaves the
                    ' computed distance at 0.
                    If Rates(22, intRateIndex) > 0 Then
                        decCalcTrueDistance = Rates(22, intRateIndex)
                        decLaneDistance = Rates(22, intRateIndex)
                    Else
                        decCalcTrueDistance = 0.0
                    End If

                    ' RateLevel -1 asks only for the distance of the first LTL row that reaches a
                    ' level. Slot 7 is returned while the other slots are still Nothing, and the
                    ' lookup-time total is not updated for this call.
                    If RateLevel = -1 Then
                        strReturn(7) = decCalcTrueDistance

                        Return strReturn
                    End If

                    ' Check for FY Maint.
                    If (CurrentTestCategory >= 0 And CurrentTestCategory = Rates(35, intRateIndex)) Or _
                        (CurrentTestCategory = 1 Or CurrentTestCategory = 2) And Rates(35, intRateIndex) = 6 Or _
                        (CurrentTestCategory = 3 Or CurrentTestCategory = 4 Or CurrentTestCategory = 5) And _
                        Rates(35, intRateIndex) = 7 Or (Rates(35, intRateIndex) = 0 Or Rates(35, intRateIndex) = 8) Then
                        ' The condition above accepts a row when its category in column 35 equals
                        ' a non-negative CurrentTestCategory, when category 1 or 2 meets row value
                        ' 6, when category 3, 4 or 5 meets row value 7, or when the row value is 0
                        ' or 8. And binds tighter than Or, so category 4 accepts rows of 4, 7, 0
                        ' and 8 and rejects 6.
                        If mDiagnostics Then
                            ' Diagnostic lines are added only when the diagnostic site is "Group"
                            ' or "Group Test". Each line logs both categories, padded into
                            ' columns.
                            If dSiteName = "Group" Or dSiteName = "Group Test" Then
                                lbxDiagnostics.Items.Add("Group Test ... " & FromSiteName.Trim.PadRight(40) & " to " & ToSiteName.Trim.PadRight(20) & _
                                    " " & CurrentTestCategory.ToString.PadLeft(3) & " " & Rates(35, intRateIndex).ToString.PadLeft(3))
                            End If
                        End If
                    Else
                        ' block out records from processing. (set goodmatch to 0)
                        ' FY jobs only get FY rates
                        If mDiagnostics Then
                            If dSiteName = "Group" Or dSiteName = "Group Test" Then
                                lbxDiagnostics.Items.Add("Group Fail ... " & FromSiteName.Trim.PadRight(40) & " to " & ToSiteName.Trim.PadRight(20) & _
                                    " " & CurrentTestCategory.ToString.PadLeft(3) & " " & Rates(35, intRateIndex).ToString.PadLeft(3))
                            End If
                        End If
                        ' The rejected row is skipped, but the MatchCount it raised is kept and
                        ' still gates later rows.
                        GoodMatch = 0
                    End If
                    If GoodMatch = 0 Then
                        Continue For
                    End If

                    ' TL Scenario #3 Only
                    If mTLFleetOn = 3 Then

                        ' Fleet scenario 3 floors the quantity at mLoadFactor percent of a weight
                        ' chosen from VehCap. The codes 11/21, 12/22, 13/23 and 14/24 each map to
                        ' one weight, and any other code maps to 35000.
                        decTotalWeight = 0

                        ' A load factor of "0" or a vehicle capacity of 0 leaves the quantity as
                        ' it is.
                        If mLoadFactor <> "0" And VehCap <> 0 Then
                            If (VehCap = 21) Or (VehCap = 11) Then
                                decTotalWeight = 42000
                            ElseIf (VehCap = 22) Or (VehCap = 12) Then
                                decTotalWeight = 38500
                            ElseIf (VehCap = 23) Or (VehCap = 13) Then
                                decTotalWeight = 28000
                            ElseIf (VehCap = 24) Or (VehCap = 14) Then
                                decTotalWeight = 20000
                            Else
                                decTotalWeight = 35000
                            End If

                            ' For example, VehCap 22 gives 38500, and an mLoadFactor of "80"
                            ' raises a quantity of 12000 to 30800. The raised value stays in place
                            ' for later rows.
                            If decProcessQuantity < CDec(mLoadFactor) / 100 * decTotalWeight Then
                                decProcessQuantity = CDec(mLoadFactor) / 100 * decTotalWeight
                            End If
                        End If

                    End If

                    ' The caller's ShipWtbyLane, saved before the parameters were reused, caps the
                    ' quantity. A positive value below the quantity replaces it, so 30800 with
                    ' "20000" becomes 20000. A non-numeric value leaves the quantity alone.
                    If IsNumeric(strTempFromValue) Then
                        If (CDec(strTempFromValue) > 0) And (decProcessQuantity <= 0) Then
                            decProcessQuantity = CDec(strTempFromValue)

                        ElseIf (CDec(strTempFromValue) > 0) And (CDec(strTempFromValue) < decProcessQuantity) Then
                            decProcessQuantity = CDec(strTempFromValue)

                        End If
                    End If


                    ' 4/7/03 Handle 'by weight based rate values Start loop

                    intModeMatch = 1

                    ' Begin test on all different price levels after Flat Fee.
                    While intModeMatch < 6 + 5

                        ' The loop walks ten break modes. Modes 1 to 5 use break columns 7 to 11
                        ' and cost columns 12 to 16. Modes 6 to 10 map to -4 to 0, so their breaks
                        ' come from columns 2 to 6, their costs from 17 to 21, their flags from 23
                        ' to 27 and their dato costs from 29 to 33.
                        If intModeMatch >= 6 Then
                            intActualModeMatch = intModeMatch - 10
                        Else
                            intActualModeMatch = intModeMatch
                        End If


                        ' A break of 0 marks an unused mode. Only a positive break loads its cost
                        ' into decSortLCost2 and picks the unit.
                        If Rates(intActualModeMatch + 6, intRateIndex) > 0 Then 'Weight Breaks > 0
                            decSortLCost2 = Rates(intModeMatch + 11, intRateIndex)
                            ' For modes 6 to 10 with a flag of 1 or more, the break value itself
                            ' becomes the unit and the row's dato cost is taken. Otherwise the
                            ' index's default ship unit is used, and modes 6 to 10 still read
                            ' their dato cost.
                            If intModeMatch >= 6 And Rates(intModeMatch + 17, intRateIndex) >= 1 Then
                                strUnit = Rates(intActualModeMatch + 6, intRateIndex)
                                If intModeMatch >= 6 Then strDatoCost = Rates(intModeMatch + 23, intRateIndex)
                            Else
                                strUnit = mDefaultShipUnit(GetIndex)
                                If intModeMatch >= 6 Then
                                    strDatoCost = Rates(intModeMatch + 23, intRateIndex)
                                End If
                            End If
                        End If

                        ' GoodMatchintModeMatch becomes nonzero when this mode is the one to
                        ' price.
                        GoodMatchintModeMatch = 0

                        ' A mode prices the quantity when the quantity is at most its break and
                        ' the mode has a cost. With breaks of 500 and 1000, a quantity of 750
                        ' fails mode 1 and is priced by mode 2.
                        If (decProcessQuantity <= Rates(intActualModeMatch + 6, intRateIndex)) And decSortLCost2 > 0 Then
                            GoodMatchintModeMatch = 1
                        End If
                        ' Past its break, a mode is still taken when every later cost column is 0,
                        ' so the last priced break also covers larger quantities. Mode 1 checks
                        ' cost columns 13 to 21, and each later mode checks one column fewer.
                        If (intModeMatch = 1) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then
                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 12 + 1, intRateIndex) = 0 And Rates(intModeMatch + 13 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 14 + 1, intRateIndex) = 0 And Rates(intModeMatch + 15 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 16 + 1, intRateIndex) = 0 And Rates(intModeMatch + 17 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 18 + 1, intRateIndex) = 0 And Rates(intModeMatch + 19 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 1

                            End If

                        End If

                        ' Mode 2 checks cost columns 14 to 21. With breaks of 500 and 1000 and no
                        ' later costs, a quantity of 1500 is priced here.
                        If (intModeMatch = 2) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then
                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 12 + 1, intRateIndex) = 0 And Rates(intModeMatch + 13 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 14 + 1, intRateIndex) = 0 And Rates(intModeMatch + 15 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 16 + 1, intRateIndex) = 0 And Rates(intModeMatch + 17 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 18 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 2

                            End If

                        End If


                        If (intModeMatch = 3) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then

                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 12 + 1, intRateIndex) = 0 And Rates(intModeMatch + 13 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 14 + 1, intRateIndex) = 0 And Rates(intModeMatch + 15 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 16 + 1, intRateIndex) = 0 And Rates(intModeMatch + 17 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 3

                            End If
                        End If

                        If (intModeMatch = 4) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then

                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 12 + 1, intRateIndex) = 0 And Rates(intModeMatch + 13 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 14 + 1, intRateIndex) = 0 And Rates(intModeMatch + 15 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 16 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 4

                            End If

                        End If

                        If (intModeMatch = 5) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then

                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 12 + 1, intRateIndex) = 0 And Rates(intModeMatch + 13 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 14 + 1, intRateIndex) = 0 And Rates(intModeMatch + 15 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 5

                            End If

                        End If


                        ' From mode 6 on, the same fallback checks the cost columns after this
                        ' mode up to column 21.
                        If (intModeMatch = 6) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then

                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 And Rates(intModeMatch + 12 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 13 + 1, intRateIndex) = 0 And Rates(intModeMatch + 14 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 6

                            End If
                            ' When the flag is 1 and no earlier mode has set it in this row,
                            ' strEndingBreak takes the column one below this mode's break column,
                            ' for example column 2 for mode 7.
                            If Rates(intModeMatch + 17, intRateIndex) = 1 _
                                And strEndingBreak = "999999999" Then
                                strEndingBreak = Rates(intActualModeMatch + 6 - 1, intRateIndex)
                            End If

                        End If

                        If (intModeMatch = 7) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then

                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 And Rates(intModeMatch + 12 + 1, intRateIndex) = 0 And _
                                    Rates(intModeMatch + 13 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 7
                            End If
                            If Rates(intModeMatch + 17, intRateIndex) = 1 _
                                And strEndingBreak = "999999999" Then
                                strEndingBreak = Rates(intActualModeMatch + 6 - 1, intRateIndex)
                            End If

                        End If


                        If (intModeMatch = 8) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then

                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 And Rates(intModeMatch + 12 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 8

                            End If
                            If Rates(intModeMatch + 17, intRateIndex) = 1 _
                                And strEndingBreak = "999999999" Then
                                strEndingBreak = Rates(intActualModeMatch + 6 - 1, intRateIndex)
                            End If

                        End If

                        If (intModeMatch = 9) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then

                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                    Rates(intModeMatch + 11 + 1, intRateIndex) = 0 Then

                                GoodMatchintModeMatch = 9

                            End If
                            If Rates(intModeMatch + 17, intRateIndex) = 1 _
                                And strEndingBreak = "999999999" Then
                                strEndingBreak = Rates(intActualModeMatch + 6 - 1, intRateIndex)
                            End If

                        End If


                        ' Mode 10 accepts any larger quantity, since no cost column follows it.
                        If (intModeMatch = 10) And GoodMatchintModeMatch = 0 And decSortLCost2 > 0 Then

                            If (decProcessQuantity > Rates(intActualModeMatch + 6, intRateIndex)) And _
                                intModeMatch = 10 Then GoodMatchintModeMatch = 10
                            If Rates(intModeMatch + 17, intRateIndex) = 1 _
                                And strEndingBreak = "999999999" Then
                                strEndingBreak = Rates(intActualModeMatch + 6 - 1, intRateIndex)
                            End If

                        End If

                        ' The chosen mode's break becomes decLCost and its number becomes
                        ' intSortLCostIndex; both are returned for the winning row.
                        If GoodMatchintModeMatch > 0 Then

                            decLCost = Rates(intActualModeMatch + 6, intRateIndex)

                            intSortLCostIndex = intModeMatch

                            'Optimize flat Fee rate option versus weight based rate option (high end if necessary)
                            If intModeMatch >= 6 And Rates(intModeMatch + 17, intRateIndex) = 1 Then
                                ' A flagged mode from 6 to 10 is priced as truckload. It is
                                ' "TL/MI" if this row's mode, or the mode type carried from an
                                ' earlier priced row, is LTL/MI or LTL/LB, and "TL" otherwise. The
                                ' break is the unit, and the cost becomes the fixed charge with a
                                ' rate of 0.
                                If strModeType = "LTL/MI" Or RateArray(3, intRateIndex).Trim = "LTL/MI" Or strModeType = "LTL/LB" Or RateArray(3, intRateIndex).Trim = "LTL/LB" Then
                                    strModeType = "TL/MI"
                                    strUnit = Rates(intActualModeMatch + 6, intRateIndex)
                                    decLoadDensity = Rates(28, intRateIndex)
                                    decDato = Rates(34, intRateIndex)
                                    strRatebyLane = "0"
                                    strCCost = Rates(intModeMatch + 11, intRateIndex)
                                    If CDec(strUnit) > 0 Then
                                        strFixedbyLane = Rates(intModeMatch + 11, intRateIndex)
                                    Else
                                        strFixedbyLane = Rates(intModeMatch + 11, intRateIndex)
                                    End If
                                    strDistance = RateArray(4, intRateIndex)
                                Else
                                    strModeType = "TL"
                                    strUnit = Rates(intActualModeMatch + 6, intRateIndex)
                                    decLoadDensity = Rates(28, intRateIndex)
                                    decDato = Rates(34, intRateIndex)
                                    strRatebyLane = "0"
                                    strCCost = Rates(intModeMatch + 11, intRateIndex)
                                    strFixedbyLane = Rates(intModeMatch + 11, intRateIndex)
                                    strDistance = RateArray(4, intRateIndex)
                                End If
                            Else
                                ' Other modes keep the row's own mode type and the index's default
                                ' ship unit, using "1" when that default is not numeric.
                                strModeType = RateArray(3, intRateIndex).Trim
                                strDistance = RateArray(4, intRateIndex)
                                If strTempFromValue = "0" Or strTempFromValue = "" Or strModeType = "LTL/LB" Then
                                    strUnit = mDefaultShipUnit(GetIndex)

                                Else
                                    strUnit = mDefaultShipUnit(GetIndex)

                                End If
                                If IsNumeric(strUnit) = False Then
                                    strUnit = "1"
                                End If
                                decLoadDensity = Rates(28, intRateIndex)

                                decDato = Rates(34, intRateIndex)

                                ' LTL/TL and LTL/MI turn the cost into a rate per unit, so a cost
                                ' of 240 over a unit of 40 gives 6. A unit of 0 or less keeps the
                                ' full 240.
                                If (strModeType.Trim = "LTL/TL") Or (strModeType.Trim = "LTL/MI") Then

                                    strFixedbyLane = "0"

                                    strCalcRate = Rates(intModeMatch + 11, intRateIndex)

                                    If CDec(strUnit) > 0 Then

                                        strRatebyLane = Rates(intModeMatch + 11, intRateIndex) / CDec(strUnit)

                                    Else
                                        strRatebyLane = Rates(intModeMatch + 11, intRateIndex)
                                    End If

                                ElseIf (strModeType.Trim = "LTL/LB") Then

                                    ' LTL/LB turns the cost into a fixed charge per unit in the
                                    ' same way, with a rate of 0.
                                    strRatebyLane = "0"

                                    strCCost = Rates(intModeMatch + 11, intRateIndex)

                                    If CDec(strUnit) > 0 Then

                                        strFixedbyLane = Rates(intModeMatch + 11, intRateIndex) / CDec(strUnit)

                                    Else
                                        strFixedbyLane = Rates(intModeMatch + 11, intRateIndex)
                                    End If

                                ElseIf (strModeType.Trim = "LTL/LD") Then

                                    strRatebyLane = "0"

                                    strCCost = Rates(intModeMatch + 11, intRateIndex)

                                    ' LTL/LD divides the cost by its break, so 900 over 300 gives
                                    ' 3. The full cost is kept instead when sUnit3Label_test is
                                    ' set or the break is not positive. Any other mode type leaves
                                    ' the rate and fixed values of the previous priced mode or row
                                    ' in place.
                                    If Rates(intActualModeMatch + 6, intRateIndex) > 0 Then
                                        If sUnit3Label_test Then
                                            strFixedbyLane = Rates(intModeMatch + 11, intRateIndex)
                                        Else
                                            strFixedbyLane = (Rates(intModeMatch + 11, intRateIndex) / Rates(intActualModeMatch + 6, intRateIndex))
                                        End If
                                    Else
                                        strFixedbyLane = Rates(intModeMatch + 11, intRateIndex)
                                    End If

                                End If

                            End If

                            ' UseUnit is what the result reports as ShipWtbyLane when this row
                            ' wins its comparison.
                            UseUnit = strUnit
                            strLoadDensity = decLoadDensity

                            decLaneDiscount = Rates(0, intRateIndex)

                            ' Reading column 22 again keeps decLaneDistance on the row being
                            ' priced.
                            If Rates(22, intRateIndex) > 0 Then
                                decCalcTrueDistance = Rates(22, intRateIndex)
                                decLaneDistance = Rates(22, intRateIndex)
                            End If


                            ' For truckload types, the dato value is added after the discount, and
                            ' decLoadDensity is cleared when both values are set. Slot 11 then
                            ' receives 0 for these rows.
                            If (strModeType.Trim = "TL/MI") Or (strModeType.Trim = "TL") Then

                                If (decLoadDensity = 0) And (decDato <> 0) Then
                                    decTLRateDiv = decDato

                                End If

                                If (decLoadDensity <> 0) And (decDato <> 0) Then

                                    decTLRateDiv = decDato
                                    decLoadDensity = Nothing

                                End If
                                If (decLoadDensity = 0) And (decDato = 0) Then

                                    decTLRateDiv = Nothing

                                End If

                                If (decLoadDensity <> 0) And (decDato = 0) Then

                                    decTLRateDiv = Nothing

                                End If

                                strLoadDensity = 0

                                strLaneRatebyLane = strCalcRate
                                strLaneFixedbyLane = strCCost
                                ' For example, a fixed charge of 1200 with a 10 percent discount
                                ' and a dato value of 50 gives 1200 × 0.9 + 50 = 1130.
                                strFixedbyLane = CDec(strFixedbyLane) * (1 - Rates(0, intRateIndex) / 100)
                                strFixedbyLane = CDec(strFixedbyLane) + decDato

                            Else

                                ' For LTL types, the branches below leave decTLRateDiv equal to
                                ' the load density in every case, and clear the dato value when
                                ' both are set.
                                If (decLoadDensity = 0) And (decDato <> 0) Then
                                    decTLRateDiv = Nothing

                                End If

                                If (decLoadDensity <> 0) And (decDato <> 0) Then
                                    decTLRateDiv = decLoadDensity
                                    decDato = Nothing

                                End If
                                If (decLoadDensity = 0) And (decDato = 0) Then

                                    decTLRateDiv = Nothing

                                End If

                                If (decLoadDensity <> 0) And (decDato = 0) Then
                                    decTLRateDiv = decLoadDensity

                                End If

                                strLoadDensity = decLoadDensity

                                strLaneRatebyLane = strCalcRate
                                strLaneFixedbyLane = strCCost

                                ' Both the fixed charge and the rate take the discount and then
                                ' the density surcharge. A rate of 6 with 20 percent off and a
                                ' density of 5 becomes 6 × 0.8 × 1.05 = 5.04.
                                strFixedbyLane = (CDec(strFixedbyLane) * (1 - (decLaneDiscount / 100)) * _
                                    (1 + decTLRateDiv / 100))

                                strRatebyLane = (CDec(strRatebyLane) * (1 - (decLaneDiscount / 100)) * _
                                    (1 + decTLRateDiv / 100))

                            End If

                            ' An empty service cost is set to "0" so the result slot holds numeric
                            ' text.
                            If String.IsNullOrWhiteSpace(strCost) Then
                                If IsNumeric(strCost) Then
                                    strCost = strCost
                                Else
                                    strCost = "0"
                                End If
                                strCost = "0"

                            End If
                            ' divide characters by 100 (last two are after the decimal)
                            If Rates(1, intRateIndex) < 0 Then
                                ' The text of a negative column 1 is split at its first "888".
                                ' Truckload, LTL/LD, MLTL and SLTL types take the digits after it;
                                ' the others take the digits before it, dropping the leading minus
                                ' sign. With -1500888250, the first case gives 250 / 100 = 2.5 and
                                ' the second gives 1500 / 100 = 15, formatted by "###.##".
                                If (strModeType.Contains("MLTL") Or strModeType.Contains("SLTL")) _
                                        Or (strModeType.Trim = "TL/MI" Or strModeType.Trim = "TL") _
                                            Or (strModeType.Trim = "LTL/LD") Then

                                    strMinimumCharge = CStr(Rates(1, intRateIndex)).Substring(CStr(Rates(1, intRateIndex)).IndexOf("888") + 3)
                                    strMinimumCharge = (CDec(strMinimumCharge) / 100).ToString("###.##")
                                Else
                                    strMinimumCharge = CStr(Rates(1, intRateIndex)).Remove(CStr(Rates(1, intRateIndex)).IndexOf("888")).Substring(1)
                                    strMinimumCharge = (CDec(strMinimumCharge) / 100).ToString("###.##")
                                End If
                            Else
                                ' A zero or positive column 1 is used as the minimum charge as it
                                ' stands.
                                strMinimumCharge = Rates(1, intRateIndex)
                            End If

                            ' line item rate. convert to TL pricing
                            If (strModeType.Trim = "LTL/LD") Or (strModeType.Trim = "TL") Then

                                ' Truckload and LTL/LD rows charge the fixed value plus the dato
                                ' cost once, with no multiplication by quantity or miles, and the
                                ' result is raised to the minimum charge. A cost of 1130 against a
                                ' minimum of 1500 gives 1500.
                                decPerUnit = CDec(strFixedbyLane) + CDec(strDatoCost)
                                If decPerUnit < CDec(strMinimumCharge) Then
                                    decPerUnit = CDec(strMinimumCharge)
                                End If
                            Else

                                ' For other types, a positive lane distance replaces TrueDistance,
                                ' so the mileage in the formula below, and in slot 7, is the row's
                                ' own.
                                If decCalcTrueDistance <> 0 Then
                                    TrueDistance = decCalcTrueDistance
                                    decLaneDistance = TrueDistance
                                End If

                                ' The charge is rate x distance x quantity, plus fixed x
                                ' quantity, plus the dato cost. It uses the processed quantity,
                                ' after the demand-cycle split and the cap. Example: rate 1.65,
                                ' distance 400, quantity 3, fixed 20, dato 0 gives 1980 + 60
                                ' = 2040, which is then raised to the minimum if below it. An
                                ' empty Quantity counts as 1 here.
                                decPerUnit = ((CDec(strRatebyLane) * TrueDistance * decProcessQuantity) + (CDec(strFixedbyLane) * decProcessQuantity) + CDec(strDatoCost))

                                If decPerUnit < CDec(strMinimumCharge) Then
                                    decPerUnit = CDec(strMinimumCharge)
                                End If

                            End If

                            ' In fleet mode 1, a truckload candidate is compared once per row, at
                            ' the first mode priced.
                            If intPerUnitCnt = 0 And mTLFleetOn = 1 And (strModeType.Trim = "TL/MI" Or strModeType.Trim = "TL") Then

                                intPerUnitCnt = 1

                                ' A candidate wins in three cases. It costs no more than the best
                                ' at the same level while blnStateIndicator is not 1 and
                                ' sLeastCostMatch is off. It costs no more while sLeastCostMatch
                                ' is on. Or it reaches a higher level. With a best of 2040 at
                                ' level 6, a cost of 1980 at level 6 wins, 2100 at level 8 wins,
                                ' and 2100 at level 6 loses.
                                If Not (decPerUnit <= decSortLCost And MatchCount = ChosenMatchCount _
                                            And (blnStateIndicator = 0 And intChosenStateIndicator = 1 Or blnStateIndicator <> 1) _
                                            And Not sLeastCostMatch _
                                        Or decPerUnit <= decSortLCost And sLeastCostMatch _
                                        Or MatchCount > ChosenMatchCount And decPerUnit <> 99999999999D) Then
                                    ' A losing candidate ends this row's mode loop and leaves the
                                    ' held choice intact.
                                    Exit While
                                End If

                                ' The winner's values replace the held choice, including its cost,
                                ' level and state flag, for the next comparison.
                                decSortLCost = decPerUnit
                                intChosenLCostIndex = intRateIndex
                                RatebyLane = strRatebyLane
                                FixedbyLane = strFixedbyLane
                                MinimumCharge = strMinimumCharge
                                ShipWtbyLane = UseUnit
                                strChosenEndingBreak = strEndingBreak
                                SvcbyLane = strCost
                                ModeType = strModeType

                                ' The winner's lane distance also becomes TrueDistance, which is
                                ' reported in slot 7.
                                If decCalcTrueDistance <> 0 Then
                                    TrueDistance = decCalcTrueDistance
                                    decLaneDistance = TrueDistance
                                End If

                                decChosenLCost = decLCost
                                intChosenModeMatch = intSortLCostIndex
                                strChosenDatoCost = strDatoCost
                                strChosenLoadDensity = strLoadDensity
                                strChosenDistance = strDistance
                                strLaneRatebyLane = strCalcRate
                                strLaneFixedbyLane = strCCost
                                ChosenMatchCount = MatchCount
                                intChosenStateIndicator = blnStateIndicator
                                Exit While
                            End If

                            ' Fleet modes 2 and 3 compare the first priced mode of each row. Fleet
                            ' mode 1 compares only when the quantity fits within the break, so in
                            ' fleet mode 1 a top-break fallback is not compared and the loop moves
                            ' on to the next mode.
                            If intPerUnitCnt = 0 And (mTLFleetOn = 2 Or mTLFleetOn = 3 Or _
                                    mTLFleetOn = 1 And decProcessQuantity <= Rates(intActualModeMatch + 6, intRateIndex) _
                                    And decSortLCost2 > 0) Then

                                intPerUnitCnt = 1

                                ' This is the same acceptance rule as for truckload candidates
                                ' above.
                                If Not (decPerUnit <= decSortLCost And MatchCount = ChosenMatchCount _
                                            And (blnStateIndicator = 0 And intChosenStateIndicator = 1 Or blnStateIndicator <> 1) _
                                            And Not sLeastCostMatch _
                                        Or decPerUnit <= decSortLCost And sLeastCostMatch _
                                        Or MatchCount > ChosenMatchCount And decPerUnit <> 99999999999D) Then
                                    Exit While
                                End If

                                decSortLCost = decPerUnit
                                intChosenLCostIndex = intRateIndex
                                RatebyLane = strRatebyLane
                                FixedbyLane = strFixedbyLane
                                MinimumCharge = strMinimumCharge
                                ShipWtbyLane = UseUnit
                                strChosenEndingBreak = strEndingBreak
                                SvcbyLane = strCost
                                ModeType = strModeType

                                If decCalcTrueDistance <> 0 Then
                                    TrueDistance = decCalcTrueDistance
                                    decLaneDistance = TrueDistance
                                End If

                                decChosenLCost = decLCost
                                intChosenModeMatch = intSortLCostIndex
                                strChosenDatoCost = strDatoCost
                                strChosenLoadDensity = strLoadDensity
                                strChosenDistance = strDistance
                                strLaneRatebyLane = strCalcRate
                                strLaneFixedbyLane = strCCost
                                ChosenMatchCount = MatchCount
                                intChosenStateIndicator = blnStateIndicator
                                Exit While

                            End If

                        End If

                        ' The loop reaches this point only when this mode did not end it.
                        intModeMatch += 1

                    End While

                    ' When no comparison happened in this row, its last computed values are taken
                    ' outright. They replace any held choice without a cost test and without
                    ' updating decSortLCost or ChosenMatchCount.
                    If intPerUnitCnt = 0 Then

                        intChosenLCostIndex = intRateIndex
                        RatebyLane = strRatebyLane
                        FixedbyLane = strFixedbyLane
                        MinimumCharge = strMinimumCharge
                        ShipWtbyLane = UseUnit
                        strChosenEndingBreak = strEndingBreak
                        SvcbyLane = strCost
                        ModeType = strModeType

                        If decCalcTrueDistance <> 0 Then
                            TrueDistance = decCalcTrueDistance
                            decLaneDistance = TrueDistance
                        End If

                        decChosenLCost = decLCost
                        intChosenModeMatch = intSortLCostIndex
                        strChosenDatoCost = strDatoCost
                        strChosenLoadDensity = strLoadDensity
                        ' ShipWtbyLane ends as strUnit here, replacing the UseUnit copy assigned
                        ' above.
                        ShipWtbyLane = strUnit
                        strChosenDistance = strDistance
                        strLaneRatebyLane = strCalcRate
                        strLaneFixedbyLane = strCCost

                    Else
                        ' After a comparison, ShipWtbyLane takes this row's unit whether or not
                        ' the row won.
                        ShipWtbyLane = strUnit
                    End If 'end of reset routine

                    'If Weight Optimize Fee is on. restart the mode loop at this mode to compare all weight values less than previous price
                    'if mode not equal to previous mode.
                    If sRateOptimization = True And (mProLogixVersion = 9 Or mProLogixVersion = 1) Then
                        ' With rate optimization on and mProLogixVersion 9 or 1, MatchCount drops
                        ' back to the held row's level so later rows can compete again. Otherwise,
                        ' a row at level 1 or below lets the scan continue, and any higher level
                        ' ends it.
                        MatchCount = ChosenMatchCount
                        Continue For
                    ElseIf MatchCount <= 1 Then
                        Continue For
                    Else
                        Exit For
                    End If

                End If '  end of LTL Rate Array or Demo

                ' Rows that reach this point are non-LTL rows, or LTL rows when mDemo is not 0.
                ' Rows whose mode column contains SKU are passed over entirely.
                If Not RateArray(3, intRateIndex).Trim.Contains("SKU") Then
                    FromZoneRateZipCodeBegin = ""
                    FromZoneRateZipCodeEnd = ""
                    ToZoneRateZipCodeBegin = ""
                    ToZoneRateZipCodeEnd = ""

                    ' Zip ranges are parsed here the same way as in the weight-break pass.
                    If RateArray(0, intRateIndex).Trim.Contains("-") Then
                        If RateArray(0, intRateIndex).Substring(0)(0) >= "0" And _
                            RateArray(0, intRateIndex).Substring(0)(0) <= "9" Then
                            'If theoritically, we have a begining zip in the from field
                            ' check for an end zip code
                            strGet = ZoneRates(RateArray(0, intRateIndex), RateArray(1, intRateIndex), _
                                                FromZoneRateZipCodeBegin, FromZoneRateZipCodeEnd, _
                                                ToZoneRateZipCodeBegin, ToZoneRateZipCodeEnd)
                            FromZoneRateZipCodeBegin = strGet(1)
                            FromZoneRateZipCodeEnd = strGet(2)
                            ToZoneRateZipCodeBegin = strGet(3)
                            ToZoneRateZipCodeEnd = strGet(4)
                        End If
                    ElseIf RateArray(1, intRateIndex).Trim.Contains("-") Then
                        If RateArray(1, intRateIndex).Substring(0)(0) >= "0" And _
                            RateArray(1, intRateIndex).Substring(0)(0) <= "9" Then
                            strGet = ZoneRates(RateArray(0, intRateIndex), RateArray(1, intRateIndex), _
                                                FromZoneRateZipCodeBegin, FromZoneRateZipCodeEnd, _
                                                ToZoneRateZipCodeBegin, ToZoneRateZipCodeEnd)
                            FromZoneRateZipCodeBegin = strGet(1)
                            FromZoneRateZipCodeEnd = strGet(2)
                            ToZoneRateZipCodeBegin = strGet(3)
                            ToZoneRateZipCodeEnd = strGet(4)
                        End If
                    End If


                    'end of Parse From data


                    If sMatchCaseOn = True Then
                        '' Exact match section
                        If (RateArray(0, intRateIndex).Trim = FromSiteName.Trim _
                                Or RateArray(0, intRateIndex).Trim = FromState.Trim _
                                Or RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                    FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                          And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "") _
                                Or ((FromSiteName.Trim.StartsWith(RateArray(0, intRateIndex).Trim.TrimEnd("*")) _
                                      And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*") Or _
                                        (FromRegion.Trim.StartsWith(RateArray(0, intRateIndex).Trim.TrimEnd("*")) _
                                      And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*")) _
                                Or (RateArray(0, intRateIndex).Length > 0 AndAlso (RateArray(0, intRateIndex).Chars(0) = "*" And RateArray(0, intRateIndex) <> "*" _
                                    And FromSiteName.Trim.Contains(RateArray(0, intRateIndex).Substring(1))))) Then
                            ' The origin test above adds FromState and a "*abc" contains
                            ' pattern: "*East" matches any site name containing "East". Every
                            ' operand of that Or chain is evaluated, so the pattern test checks
                            ' for a non-empty column 0 first. In this section each level needs MatchCount
                            ' strictly below it, so a later row cannot tie a score already
                            ' reached. With maxMatch off, level N is tried only when N is at
                            ' most sRatesMatch.
                            If (MatchCount < 8 And (MatchCount <= sRatesMatch And maxMatch Or _
                                    (8 <= sRatesMatch And maxMatch = False))) Then
                                ' Level 8 is the destination site named exactly or through a
                                ' starred prefix.
                                If RateArray(1, intRateIndex).Trim = ToSiteName.Trim Then
                                    MatchCount = 8
                                    GoodMatch = 1
                                ElseIf ToSiteName.Trim.StartsWith(RateArray(1, intRateIndex).Trim.TrimEnd("*")) _
                                    And RateArray(1, intRateIndex).Contains("*") = True And RateArray(1, intRateIndex).Trim <> "*" Then
                                    MatchCount = 8
                                    GoodMatch = 1
                                End If
                            End If

                            ' Level 7 scores any row whose destination is "all" or "*", with
                            ' column 1 lowercased before the test.
                            If (MatchCount < 7 And (MatchCount <= sRatesMatch And maxMatch Or _
                                          (7 <= sRatesMatch And maxMatch = False))) Then
                                If RateArray(1, intRateIndex).Trim.ToLower = "all" _
                                        Or RateArray(1, intRateIndex).Trim = "*" Then
                                    MatchCount = 7
                                    GoodMatch = 1
                                End If
                            End If

                            If (MatchCount < 6 And (MatchCount <= sRatesMatch And maxMatch Or _
                              (6 <= sRatesMatch And maxMatch = False))) Then
                                ' Level 6 takes a destination zip, a zip inside the parsed
                                ' destination range, or an exact city/state.
                                If RateArray(1, intRateIndex).Trim = ToZipCode.Trim _
                                    Or (ToZipCode.Trim >= ToZoneRateZipCodeBegin And _
                                            ToZipCode.Trim <= ToZoneRateZipCodeEnd _
                                            And ToZoneRateZipCodeEnd <> "0" And ToZoneRateZipCodeEnd <> "") Then
                                    MatchCount = 6
                                    GoodMatch = 1
                                ElseIf RateArray(1, intRateIndex).Trim = ToCityState.Trim Then
                                    MatchCount = 6
                                    GoodMatch = 1
                                End If
                            End If

                            If (MatchCount < 5 And (MatchCount <= sRatesMatch And maxMatch Or _
                                        (5 <= sRatesMatch And maxMatch = False))) Then
                                If RateArray(1, intRateIndex).Trim = ToState.Trim Then
                                    MatchCount = 5
                                    GoodMatch = 1
                                End If
                            End If

                            If (MatchCount < 4 And (MatchCount <= sRatesMatch And maxMatch Or _
                                        (4 <= sRatesMatch And maxMatch = False))) Then
                                ' Level 4 is a destination region named exactly or by starred
                                ' prefix, and column 2 then refines it. A blank column 2 scores 4.
                                ' A non-empty column 1 other than "Mileage" scores only in its
                                ' "*suffix" form. A numeric column 2 opens a distance window, and
                                ' anything else scores 4.
                                If RateArray(1, intRateIndex).Trim = ToRegion.Trim _
                                    Or ToRegion.Trim.StartsWith(RateArray(1, intRateIndex).Trim.TrimEnd("*")) _
                                    And RateArray(1, intRateIndex).Contains("*") = True And RateArray(1, intRateIndex).Trim <> "*" Then
                                    If String.IsNullOrEmpty(RateArray(2, intRateIndex)) _
                                        Or String.IsNullOrWhiteSpace(RateArray(2, intRateIndex)) Then
                                        MatchCount = 4
                                        GoodMatch = 1
                                    ElseIf (Not String.IsNullOrEmpty(RateArray(1, intRateIndex))) And _
                                            RateArray(1, intRateIndex) <> "" And _
                                            RateArray(1, intRateIndex).Trim <> "Mileage" Then

                                        ' Only a column 1 that starts with a star, and is not a
                                        ' lone star, can score here, when ToRegion ends with the
                                        ' text after the star. Any other column 1 scores nothing
                                        ' in this branch.
                                        If RateArray(1, intRateIndex).Chars(0) = "*" And _
                                                (RateArray(1, intRateIndex) <> "*") Then
                                            If ToRegion.Trim.EndsWith(RateArray(1, intRateIndex).Trim.TrimStart("*")) Then
                                                MatchCount = 4
                                                GoodMatch = 1
                                            End If
                                        End If

                                    ElseIf IsNumeric(RateArray(2, intRateIndex)) = True Then
                                        ' A positive column 2 is the upper end of a distance
                                        ' window whose lower end is Rates column 22, so
                                        ' TrueDistance 250 fits 100 to "300". An origin match by
                                        ' site, starred prefix, "all", city/state, zip or region
                                        ' inside the window scores level 5 and sets intPerUnitCnt.
                                        If CDec(RateArray(2, intRateIndex)) > 0 Then

                                            If (RateArray(0, intRateIndex).Trim = FromSiteName.Trim _
                                                Or FromSiteName.Trim.StartsWith(RateArray(0, intRateIndex).Trim.TrimEnd("*")) _
                                                      And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*" _
                                                Or RateArray(0, intRateIndex).Trim.ToLower = "all") _
                                               And (Rates(22, intRateIndex) <= TrueDistance _
                                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                                MatchCount = 5
                                                intPerUnitCnt = 1
                                                GoodMatch = 1
                                            End If

                                            If (RateArray(0, intRateIndex).Trim = FromCityState.Trim) _
                                                And Rates(22, intRateIndex) <= TrueDistance _
                                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                                MatchCount = 5
                                                intPerUnitCnt = 1
                                                GoodMatch = 1
                                            End If

                                            If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim) _
                                               And Rates(22, intRateIndex) <= TrueDistance _
                                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                                MatchCount = 5
                                                intPerUnitCnt = 1
                                                GoodMatch = 1
                                            End If

                                            If (RateArray(0, intRateIndex).Trim = FromRegion.Trim) _
                                               And Rates(22, intRateIndex) <= TrueDistance _
                                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                                MatchCount = 5
                                                intPerUnitCnt = 1
                                                GoodMatch = 1
                                            End If
                                        Else
                                            ' A column 2 that is zero or negative, or not numeric,
                                            ' falls back to level 4.
                                            MatchCount = 4
                                            GoodMatch = 1
                                        End If
                                    Else
                                        MatchCount = 4
                                        GoodMatch = 1
                                    End If
                                ElseIf RateArray(1, intRateIndex).Trim = "" And _
                                        Not String.IsNullOrEmpty(RateArray(2, intRateIndex)) _
                                          And IsNumeric(RateArray(2, intRateIndex)) = True Then
                                    ' When column 1 is blank, a positive numeric column 2 with an
                                    ' origin match inside the window raises MatchCount to 3 and
                                    ' sets intPerUnitCnt, but not GoodMatch. Unless another level
                                    ' scored the row, it is not taken, and the raised MatchCount
                                    ' still gates later rows.
                                    If CDec(RateArray(2, intRateIndex)) > 0 Then
                                        If (RateArray(0, intRateIndex).Trim = FromSiteName.Trim _
                                            Or FromSiteName.Trim.StartsWith(RateArray(0, intRateIndex).Trim.TrimEnd("*")) _
                                                      And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*" _
                                            Or RateArray(0, intRateIndex).Trim.ToLower = "all") _
                                                And (Rates(22, intRateIndex) <= TrueDistance _
                                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                            MatchCount = 3
                                            intPerUnitCnt = 1
                                        End If
                                        If (RateArray(0, intRateIndex).Trim = FromCityState.Trim) _
                                            And Rates(22, intRateIndex) <= TrueDistance _
                                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                            MatchCount = 3
                                            intPerUnitCnt = 1
                                        End If
                                        If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim) _
                                           And Rates(22, intRateIndex) <= TrueDistance _
                                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                            MatchCount = 3
                                            intPerUnitCnt = 1
                                        End If
                                        If (RateArray(0, intRateIndex).Trim = FromRegion.Trim) _
                                           And Rates(22, intRateIndex) <= TrueDistance _
                                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                            MatchCount = 3
                                            intPerUnitCnt = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If

                    ''''''''''''''''''''''''''''''''''''

                    If sMatchCaseOn = False And GoodMatch = 0 Then
                        '' Exact match section
                        If (RateArray(0, intRateIndex).Trim.ToLower = FromSiteName.ToLower.Trim _
                                Or RateArray(0, intRateIndex).Trim.ToLower = FromState.Trim.ToLower _
                                Or RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                    FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                          And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "") _
                                Or ((FromSiteName.ToLower.Trim.StartsWith(RateArray(0, intRateIndex).ToLower.Trim.TrimEnd("*")) _
                                      And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*") Or _
                                    (FromRegion.ToLower.Trim.StartsWith(RateArray(0, intRateIndex).ToLower.Trim.TrimEnd("*")) _
                                      And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*")) _
                                Or (RateArray(0, intRateIndex).Length > 0 AndAlso (RateArray(0, intRateIndex).Chars(0) = "*" And RateArray(0, intRateIndex) <> "*" _
                                    And FromSiteName.Trim.ToLower.Contains(RateArray(0, intRateIndex).Substring(1).ToLower)))) Then
                            ' The case-insensitive section repeats these levels on lowercased
                            ' text, except for zip codes, and runs only when sMatchCaseOn is off.
                            If (MatchCount < 8 And (MatchCount <= sRatesMatch And maxMatch Or _
                                (8 <= sRatesMatch And maxMatch = False))) Then
                                If RateArray(1, intRateIndex).ToLower.Trim = ToSiteName.ToLower.Trim Then
                                    MatchCount = 8
                                    GoodMatch = 1
                                ElseIf ToSiteName.ToLower.Trim.StartsWith(RateArray(1, intRateIndex).ToLower.Trim.TrimEnd("*")) _
                                    And RateArray(1, intRateIndex).Contains("*") = True And RateArray(1, intRateIndex).Trim <> "*" Then
                                    MatchCount = 8
                                    GoodMatch = 1
                                End If
                            End If

                            If (MatchCount < 7 And (MatchCount <= sRatesMatch And maxMatch Or _
                                       (7 <= sRatesMatch And maxMatch = False))) Then
                                If RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                        Or RateArray(1, intRateIndex).Trim = "*" Then
                                    MatchCount = 7
                                    GoodMatch = 1
                                End If
                            End If

                            If (MatchCount < 6 And (MatchCount <= sRatesMatch And maxMatch Or _
                              (6 <= sRatesMatch And maxMatch = False))) Then
                                If RateArray(1, intRateIndex).Trim = ToZipCode.Trim _
                                    Or (ToZipCode.Trim >= ToZoneRateZipCodeBegin And _
                                            ToZipCode.Trim <= ToZoneRateZipCodeEnd _
                                            And ToZoneRateZipCodeEnd <> "0" And ToZoneRateZipCodeEnd <> "") Then
                                    MatchCount = 6
                                    GoodMatch = 1
                                ElseIf RateArray(1, intRateIndex).ToLower.Trim = ToCityState.ToLower.Trim Then
                                    MatchCount = 6
                                    GoodMatch = 1
                                End If
                            End If

                            If (MatchCount < 5 And (MatchCount <= sRatesMatch And maxMatch Or _
                                         (5 <= sRatesMatch And maxMatch = False))) Then
                                If RateArray(1, intRateIndex).ToLower.Trim = ToState.ToLower.Trim Then
                                    MatchCount = 5
                                    GoodMatch = 1
                                End If
                            End If

                            If (MatchCount < 4 And (MatchCount <= sRatesMatch And maxMatch Or _
                                  (4 <= sRatesMatch And maxMatch = False))) Then
                                ' The order here differs from the case-sensitive section. A region
                                ' match goes to the blank test, the numeric window or the
                                ' fallback, and the starred-suffix test applies only when the
                                ' region did not match.
                                If RateArray(1, intRateIndex).ToLower.Trim = ToRegion.ToLower.Trim _
                                    Or ToRegion.ToLower.Trim.StartsWith(RateArray(1, intRateIndex).ToLower.Trim.TrimEnd("*")) _
                                    And RateArray(1, intRateIndex).Contains("*") = True And RateArray(1, intRateIndex).Trim <> "*" Then
                                    If String.IsNullOrEmpty(RateArray(2, intRateIndex)) _
                                        Or String.IsNullOrWhiteSpace(RateArray(2, intRateIndex)) Then
                                        MatchCount = 4
                                        GoodMatch = 1
                                    ElseIf IsNumeric(RateArray(2, intRateIndex)) Then
                                        If CDec(RateArray(2, intRateIndex)) > 0 Then
                                            ' This window test also accepts a "*" origin, which
                                            ' the case-sensitive version does not.
                                            If (RateArray(0, intRateIndex).ToLower.Trim = FromSiteName.ToLower.Trim _
                                                Or FromSiteName.ToLower.Trim.StartsWith(RateArray(0, intRateIndex).ToLower.Trim.TrimEnd("*")) _
                                                      And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*" _
                                                Or RateArray(0, intRateIndex).ToLower.Trim = "all" _
                                                Or RateArray(0, intRateIndex).Trim = "*") _
                                                   And (Rates(22, intRateIndex) <= TrueDistance _
                                                    And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                                MatchCount = 5
                                                intPerUnitCnt = 1
                                                GoodMatch = 1
                                            End If

                                            If (RateArray(0, intRateIndex).ToLower.Trim = FromCityState.ToLower.Trim) _
                                                    And Rates(22, intRateIndex) <= TrueDistance _
                                                    And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                                MatchCount = 5
                                                intPerUnitCnt = 1
                                                GoodMatch = 1
                                            End If

                                            If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim) _
                                                    And Rates(22, intRateIndex) <= TrueDistance _
                                                    And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                                MatchCount = 5
                                                intPerUnitCnt = 1
                                                GoodMatch = 1
                                            End If

                                            If (RateArray(0, intRateIndex).ToLower.Trim = FromRegion.ToLower.Trim) _
                                                    And Rates(22, intRateIndex) <= TrueDistance _
                                                    And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                                MatchCount = 5
                                                intPerUnitCnt = 1
                                                GoodMatch = 1
                                            End If
                                        Else
                                            MatchCount = 4
                                            GoodMatch = 1
                                        End If

                                    Else
                                        MatchCount = 4
                                        GoodMatch = 1
                                    End If
                                ElseIf (Not String.IsNullOrEmpty(RateArray(1, intRateIndex))) And _
                                        RateArray(1, intRateIndex) <> "" And _
                                        RateArray(1, intRateIndex).Trim <> "Mileage" Then
                                    If RateArray(1, intRateIndex).Chars(0) = "*" And _
                                            (RateArray(1, intRateIndex) <> "*") Then
                                        If ToRegion.ToLower.Trim.EndsWith(RateArray(1, intRateIndex).ToLower.Trim.TrimStart("*")) Then
                                            MatchCount = 4
                                            GoodMatch = 1
                                        End If
                                    End If

                                ElseIf (RateArray(1, intRateIndex).Trim = "" Or RateArray(1, intRateIndex).Trim = "Mileage") _
                                            And Not String.IsNullOrEmpty(RateArray(2, intRateIndex)) _
                                            And IsNumeric(RateArray(2, intRateIndex)) = True Then
                                    ' A blank or "Mileage" column 1 with a positive column 2 gives
                                    ' the same level-3 window match as above, again without
                                    ' setting GoodMatch.
                                    If CDec(RateArray(2, intRateIndex)) > 0 Then
                                        'this is part of the code that finds records that have a from site = rate site and a defined mileage
                                        ' from city state = rate city state and a defined mileage
                                        ' from region = rate region and a defined mileage

                                        If (RateArray(0, intRateIndex).ToLower.Trim = FromSiteName.ToLower.Trim _
                                          Or FromSiteName.Trim.ToLower.StartsWith(RateArray(0, intRateIndex).ToLower.Trim.TrimEnd("*")) _
                                                      And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*" _
                                          Or RateArray(0, intRateIndex).Trim.ToLower = "all") _
                                              And (Rates(22, intRateIndex) <= TrueDistance _
                                                    And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                            MatchCount = 3
                                            intPerUnitCnt = 1
                                        End If
                                        If (RateArray(0, intRateIndex).ToLower.Trim = FromCityState.ToLower.Trim _
                                                    And Rates(22, intRateIndex) <= TrueDistance _
                                                        And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                            MatchCount = 3
                                            intPerUnitCnt = 1
                                        End If
                                        If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                                    And Rates(22, intRateIndex) <= TrueDistance _
                                                            And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                            MatchCount = 3
                                            intPerUnitCnt = 1
                                        End If
                                        If (RateArray(0, intRateIndex).ToLower.Trim = FromRegion.ToLower.Trim _
                                                    And Rates(22, intRateIndex) <= TrueDistance _
                                                            And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                            MatchCount = 3
                                            intPerUnitCnt = 1
                                        End If
                                    End If
                                End If

                            End If
                        End If
                    End If

                    ' The lower levels of the case-sensitive section run after the levels above,
                    ' whether or not those scored, and each needs MatchCount strictly below its
                    ' own level.
                    If sMatchCaseOn Then
                        ' This block is gated as level 3 but scores 6, and both zip ends must
                        ' match exactly or by range.
                        If MatchCount < 3 And (MatchCount <= sRatesMatch And maxMatch Or _
                                    (3 <= sRatesMatch And maxMatch = False)) Then
                            If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                    Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                            FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                            And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                And (RateArray(1, intRateIndex).Trim = ToZipCode.Trim _
                                    Or (ToZipCode.Trim >= ToZoneRateZipCodeBegin And _
                                            ToZipCode.Trim <= ToZoneRateZipCodeEnd _
                                            And ToZoneRateZipCodeEnd <> "0" And ToZoneRateZipCodeEnd <> "")) Then
                                MatchCount = 6
                                GoodMatch = 1
                            End If
                        End If

                        ' Level 2 tries the four zip and city/state pairings in turn, and the
                        ' first pairing that fits wins.
                        If MatchCount < 2 And (MatchCount <= sRatesMatch And maxMatch Or _
                                    (2 <= sRatesMatch And maxMatch = False)) Then
                            If (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                    Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                            FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                            And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                And RateArray(1, intRateIndex).Trim = ToCityState.Trim Then
                                MatchCount = 2
                                GoodMatch = 1
                            ElseIf (RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                    Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                            FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                            And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                And RateArray(1, intRateIndex).Trim = ToState.Trim Then
                                MatchCount = 2
                                GoodMatch = 1
                            ElseIf RateArray(0, intRateIndex).Trim = FromCityState.Trim _
                                And RateArray(1, intRateIndex).Trim = ToCityState.Trim Then
                                MatchCount = 2
                                GoodMatch = 1
                            ElseIf RateArray(0, intRateIndex).Trim = FromCityState.Trim _
                                And RateArray(1, intRateIndex).Trim = ToZipCode.Trim Then
                                MatchCount = 2
                                GoodMatch = 1
                            End If
                        End If

                        ' Level 1 covers the state, city/state and region pairs. Unlike the
                        ' weight-break pass, it sets no state flag.
                        If MatchCount < 1 And (MatchCount <= sRatesMatch And maxMatch Or _
                                    (1 <= sRatesMatch And maxMatch = False)) Then
                            If RateArray(0, intRateIndex).Trim = FromCityState.Trim _
                                And (RateArray(1, intRateIndex).Trim = ToState.Trim _
                                     Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                     Or RateArray(1, intRateIndex).Trim = "*") Then
                                MatchCount = 1
                                GoodMatch = 1
                            ElseIf RateArray(0, intRateIndex).Trim = FromState.Trim _
                                And (RateArray(1, intRateIndex).Trim = ToState.Trim _
                                     Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                     Or RateArray(1, intRateIndex).Trim = "*") Then
                                MatchCount = 1
                                GoodMatch = 1
                            ElseIf RateArray(0, intRateIndex).Trim = FromRegion.Trim _
                                And (RateArray(1, intRateIndex).Trim = ToRegion.Trim _
                                     Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                     Or RateArray(1, intRateIndex).Trim = "*") Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                        End If

                        ' A "Mileage" row with a positive column 2 is tried when nothing has
                        ' matched, or when no row has supplied lane values yet; inside the
                        ' brackets And binds before Or. An origin match inside the window from
                        ' column 22 to column 2 scores 1, even when MatchCount was higher.
                        If (Not String.IsNullOrEmpty(RateArray(2, intRateIndex)) And IsNumeric(RateArray(2, intRateIndex))) _
                            AndAlso ((MatchCount = 0 Or strLaneRatebyLane = "0" And strLaneFixedbyLane = "0") _
                                And CDec(RateArray(2, intRateIndex).Trim) > 0 _
                                And RateArray(1, intRateIndex).Trim = "Mileage") Then

                            If (RateArray(0, intRateIndex).Trim = FromSiteName.Trim _
                                Or FromSiteName.Trim.StartsWith(RateArray(0, intRateIndex).Trim.TrimEnd("*")) _
                                    And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*" _
                                Or RateArray(0, intRateIndex).Trim.ToLower = "all") _
                                    And (Rates(22, intRateIndex) <= TrueDistance _
                                        And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                            If RateArray(0, intRateIndex).Trim = FromCityState.Trim _
                                And Rates(22, intRateIndex) <= TrueDistance _
                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                            If RateArray(0, intRateIndex).Trim = FromState.Trim _
                                And Rates(22, intRateIndex) <= TrueDistance _
                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                            If RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                And Rates(22, intRateIndex) <= TrueDistance _
                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                            If RateArray(0, intRateIndex).Trim = FromRegion.Trim _
                                And Rates(22, intRateIndex) <= TrueDistance _
                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                        End If
                    End If

                    ' The case-insensitive lower levels mirror the case-sensitive ones, comparing
                    ' lowercased text.
                    If sMatchCaseOn = False And GoodMatch = 0 Then
                        If MatchCount < 3 And (MatchCount <= sRatesMatch And maxMatch Or _
                                    (3 <= sRatesMatch And maxMatch = False)) Then
                            If (RateArray(0, intRateIndex).Trim.ToLower = FromZipCode.Trim.ToLower _
                                    Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                            FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                            And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                And (RateArray(1, intRateIndex).Trim = ToZipCode.Trim _
                                    Or (ToZipCode.Trim >= ToZoneRateZipCodeBegin And _
                                            ToZipCode.Trim <= ToZoneRateZipCodeEnd _
                                            And ToZoneRateZipCodeEnd <> "0" And ToZoneRateZipCodeEnd <> "")) Then
                                MatchCount = 6
                                GoodMatch = 1
                            End If
                        End If

                        If MatchCount < 2 And (MatchCount <= sRatesMatch And maxMatch Or _
                                    (2 <= sRatesMatch And maxMatch = False)) Then
                            If (RateArray(0, intRateIndex).Trim.ToLower = FromZipCode.Trim.ToLower _
                                    Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                            FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                            And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                And RateArray(1, intRateIndex).ToLower.Trim = ToCityState.ToLower.Trim Then
                                MatchCount = 2
                                GoodMatch = 1
                            ElseIf (RateArray(0, intRateIndex).Trim.ToLower = FromZipCode.Trim.ToLower _
                                    Or (FromZipCode.Trim >= FromZoneRateZipCodeBegin And _
                                            FromZipCode.Trim <= FromZoneRateZipCodeEnd _
                                            And FromZoneRateZipCodeEnd <> "0" And FromZoneRateZipCodeEnd <> "")) _
                                And RateArray(1, intRateIndex).ToLower.Trim = ToState.ToLower.Trim Then
                                MatchCount = 2
                                GoodMatch = 1
                            ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromCityState.Trim.ToLower _
                                And RateArray(1, intRateIndex).Trim.ToLower = ToCityState.Trim.ToLower Then
                                MatchCount = 2
                                GoodMatch = 1
                            ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromCityState.Trim.ToLower _
                                And RateArray(1, intRateIndex).Trim.ToLower = ToZipCode.Trim.ToLower Then
                                MatchCount = 2
                                GoodMatch = 1
                            End If
                        End If

                        If MatchCount < 1 And (MatchCount <= sRatesMatch And maxMatch Or _
                                    (1 <= sRatesMatch And maxMatch = False)) Then
                            If RateArray(0, intRateIndex).Trim.ToLower = FromCityState.Trim.ToLower _
                                And (RateArray(1, intRateIndex).Trim.ToLower = ToState.Trim.ToLower _
                                     Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                     Or RateArray(1, intRateIndex).Trim = "*") Then
                                MatchCount = 1
                                GoodMatch = 1
                            ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromState.Trim.ToLower _
                                And (RateArray(1, intRateIndex).Trim.ToLower = ToState.Trim.ToLower _
                                     Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                     Or RateArray(1, intRateIndex).Trim = "*") Then
                                MatchCount = 1
                                GoodMatch = 1
                            ElseIf RateArray(0, intRateIndex).Trim.ToLower = FromRegion.Trim.ToLower _
                                And (RateArray(1, intRateIndex).Trim.ToLower = ToRegion.Trim.ToLower _
                                     Or RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                     Or RateArray(1, intRateIndex).Trim = "*") Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                        End If

                        ' This is the same Mileage window as above, with "mileage" matched in any
                        ' case.
                        If (Not String.IsNullOrEmpty(RateArray(2, intRateIndex)) And IsNumeric(RateArray(2, intRateIndex))) _
                            AndAlso ((MatchCount = 0 Or strLaneRatebyLane = "0" And strLaneFixedbyLane = "0") _
                                And CDec(RateArray(2, intRateIndex).Trim) > 0 _
                                And RateArray(1, intRateIndex).Trim.ToLower = "mileage") Then

                            If (RateArray(0, intRateIndex).ToLower.Trim = FromSiteName.ToLower.Trim _
                                Or FromSiteName.ToLower.Trim.StartsWith(RateArray(0, intRateIndex).ToLower.Trim.TrimEnd("*")) _
                                    And RateArray(0, intRateIndex).Contains("*") = True And RateArray(0, intRateIndex).Trim <> "*" _
                                Or RateArray(0, intRateIndex).Trim.ToLower = "all") _
                                    And (Rates(22, intRateIndex) <= TrueDistance _
                                        And CDec(RateArray(2, intRateIndex)) >= TrueDistance) Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                            If RateArray(0, intRateIndex).ToLower.Trim = FromCityState.ToLower.Trim _
                                And Rates(22, intRateIndex) <= TrueDistance _
                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                            If RateArray(0, intRateIndex).ToLower.Trim = FromState.ToLower.Trim _
                                And Rates(22, intRateIndex) <= TrueDistance _
                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                            If RateArray(0, intRateIndex).Trim = FromZipCode.Trim _
                                And Rates(22, intRateIndex) <= TrueDistance _
                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                            If RateArray(0, intRateIndex).ToLower.Trim = FromRegion.ToLower.Trim _
                                And Rates(22, intRateIndex) <= TrueDistance _
                                And CDec(RateArray(2, intRateIndex)) >= TrueDistance Then
                                MatchCount = 1
                                GoodMatch = 1
                            End If
                        End If

                        ' As a last resort, an "all" or "*" origin is taken at level 0 when its
                        ' destination is "all", "*", the destination site, or a starred prefix of
                        ' it.
                        If MatchCount = 0 And (RateArray(0, intRateIndex).Trim.ToLower = "all" _
                            Or RateArray(0, intRateIndex).Trim.ToLower = "*") Then

                            If (RateArray(1, intRateIndex).ToLower.Trim = "all" _
                                   Or RateArray(1, intRateIndex).Trim = "*") Then
                                MatchCount = 0
                                GoodMatch = 1
                            End If
                            If RateArray(1, intRateIndex).ToLower.Trim = ToSiteName.ToLower.Trim _
                                   Or RateArray(1, intRateIndex).Trim = "*" Then
                                MatchCount = 0
                                GoodMatch = 1
                            End If
                            If RateArray(1, intRateIndex).ToLower.Trim = ToSiteName.ToLower.Trim _
                                   Or RateArray(1, intRateIndex).Trim = "*" Then
                                MatchCount = 0
                                GoodMatch = 1
                            End If
                            If ToSiteName.Trim.StartsWith(RateArray(1, intRateIndex).Trim.TrimEnd("*")) _
                                    And RateArray(1, intRateIndex).Contains("*") = True And RateArray(1, intRateIndex).Trim <> "*" Then
                                MatchCount = 0
                                GoodMatch = 1
                            End If
                        End If
                    End If

                    ' A matched row now goes through the service, distance and category checks
                    ' before its values are used.
                    If GoodMatch <> 0 Then
                        ' A row with no rate and no fixed value for this index still supplies its
                        ' service column, GetIndex + 11, when no service value is set yet.
                        If (String.IsNullOrEmpty(SvcbyLane) Or SvcbyLane = "0" Or SvcbyLane = "") _
                            And (Rates(GetIndex + 1, intRateIndex) = 0 And Rates(GetIndex + 16, intRateIndex) = 0) _
                            And Rates(GetIndex + 11, intRateIndex) > 0 Then
                            SvcbyLane = Rates(GetIndex + 11, intRateIndex)
                        End If

                        ' For such a row, a positive column 22 becomes the distance. The exception
                        ' is a non-LTL row whose column 2 is non-blank and not "0". In VB,
                        ' comparing a trimmed string with Nothing treats Nothing as empty, so that
                        ' test means not blank.
                        If Rates(GetIndex + 1, intRateIndex) = 0 And Rates(GetIndex + 16, intRateIndex) = 0 _
                            AndAlso Rates(22, intRateIndex) > 0 Then
                            If RateArray(2, intRateIndex).Trim <> Nothing And Not RateArray(3, intRateIndex).Contains("LTL") Then
                                If RateArray(2, intRateIndex).Trim = "0" Then
                                    TrueDistance = Rates(22, intRateIndex)
                                    decLaneDistance = Rates(22, intRateIndex)
                                End If
                            Else
                                TrueDistance = Rates(22, intRateIndex)
                                decLaneDistance = Rates(22, intRateIndex)
                            End If
                        End If

                        ' Check for FY Maint.
                        If (CurrentTestCategory >= 0 And CurrentTestCategory = Rates(35, intRateIndex)) Or _
                            (CurrentTestCategory = 1 Or CurrentTestCategory = 2) And Rates(35, intRateIndex) = 6 Or _
                            (CurrentTestCategory = 3 Or CurrentTestCategory = 4 Or CurrentTestCategory = 5) And _
                            Rates(35, intRateIndex) = 7 Or (Rates(35, intRateIndex) = 0 Or Rates(35, intRateIndex) = 8) Then
                            ' This is the same category filter as in the weight-break pass, and a
                            ' rejected row has its level undone further down.
                            If mDiagnostics Then
                                If dSiteName = "Group" Or dSiteName = "Group Test" Then
                                    lbxDiagnostics.Items.Add("Group Test ... " & FromSiteName.Trim.PadRight(40) & " to " & ToSiteName.Trim.PadRight(20) & _
                                        " " & CurrentTestCategory.ToString.PadLeft(3) & " " & Rates(35, intRateIndex).ToString.PadLeft(3))
                                End If
                            End If
                        Else
                            ' block out records from processing. (set goodmatch to 0)
                            ' FY jobs only get FY rates
                            If mDiagnostics Then
                                If dSiteName = "Group" Or dSiteName = "Group Test" Then
                                    lbxDiagnostics.Items.Add("Group Fail ... " & FromSiteName.Trim.PadRight(40) & " to " & ToSiteName.Trim.PadRight(20) & _
                                        " " & CurrentTestCategory.ToString.PadLeft(3) & " " & Rates(35, intRateIndex).ToString.PadLeft(3))
                                End If
                            End If
                            GoodMatch = 0
                        End If

                        If GoodMatch <> 0 Then
                            ' A row with a rate or fixed value for this index is a priced match.
                            ' With GetIndex 2 it reads rate column 3, fixed column 18, unit column
                            ' 8, service column 13, flat flag column 24 and minimum column 30.
                            If CStr(Rates(GetIndex + 1, intRateIndex)) <> "0" Or CStr(Rates(GetIndex + 16, intRateIndex)) <> "0" Then
                                ' A flag of 1 reports "Flat". Otherwise the row's mode text is
                                ' reported, or "Matched" when that text is blank.
                                If Rates(GetIndex + 22, intRateIndex) = 1 Then
                                    ModeType = "Flat"
                                ElseIf RateArray(3, intRateIndex).Trim <> "" Then
                                    ModeType = RateArray(3, intRateIndex).Trim
                                Else
                                    ModeType = "Matched"
                                End If

                                ' The same distance rule as above applies here.
                                If Rates(22, intRateIndex) > 0 Then
                                    If RateArray(2, intRateIndex).Trim <> Nothing And Not RateArray(3, intRateIndex).Contains("LTL") Then
                                        If RateArray(2, intRateIndex).Trim = "0" Then
                                            TrueDistance = Rates(22, intRateIndex)
                                            decLaneDistance = Rates(22, intRateIndex)
                                        End If
                                    Else
                                        TrueDistance = Rates(22, intRateIndex)
                                        decLaneDistance = Rates(22, intRateIndex)
                                    End If
                                End If

                                ' These become the lane values, so the Mileage tests for later
                                ' rows see lane pricing as already set.
                                strLaneRatebyLane = Rates(GetIndex + 1, intRateIndex)
                                strLaneFixedbyLane = Rates(GetIndex + 16, intRateIndex)
                                strUnit = Rates(GetIndex + 6, intRateIndex)
                                SvcbyLane = Rates(GetIndex + 11, intRateIndex)
                                If String.IsNullOrWhiteSpace(SvcbyLane) Then
                                    SvcbyLane = "0"
                                End If
                                RatebyLane = strLaneRatebyLane
                                FixedbyLane = strLaneFixedbyLane
                                ' A minimum charge of 0 or less is reported as "0".
                                If Rates(GetIndex + 28, intRateIndex) > 0 Then
                                    MinimumCharge = Rates(GetIndex + 28, intRateIndex)
                                Else
                                    MinimumCharge = "0"
                                End If
                                ShipWtbyLane = strUnit
                                intChosenLCostIndex = intRateIndex

                                ' Diagnostics log only rows whose origin text and destination text
                                ' both appear in dSiteName.
                                If mDiagnostics Then
                                    If dSiteName.Contains(RateArray(0, intRateIndex)) Then
                                        If dSiteName.Contains(RateArray(1, intRateIndex)) Then
                                            lbxDiagnostics.Items.Add("Get ... " & FromSiteName.Trim.PadRight(25) & "   " & RateArray(1, intRateIndex).Trim.PadRight(25) & _
                                                "   " & MatchCount.ToString.PadLeft(8) & "   " & RateLevel.ToString.PadLeft(5) & _
                                                "   " & intStartLoop.ToString.PadLeft(5) & "   " & intStartIndex.ToString.PadLeft(5) & "  " & intRateIndex.ToString)
                                        End If
                                    End If
                                End If

                                ' A row below RateLevel is kept as the current choice while the
                                ' scan goes on looking for a stronger one. A row at or above
                                ' RateLevel stops the scan. With RateLevel 5, a level-2 row is
                                ' held until, say, a level-6 row replaces it and ends the search.
                                If MatchCount < RateLevel Then
                                    Continue For
                                End If
                                intPerUnitCnt = 1
                                Exit For
                            End If

                            ' A row without rate values is ignored once lane values exist, and its
                            ' level is undone.
                            If (Rates(GetIndex + 1, intRateIndex) = 0 And Rates(GetIndex + 16, intRateIndex) = 0) _
                                And (strLaneRatebyLane <> "0" Or strLaneFixedbyLane <> "0") Then
                                MatchCount = intPrevMatchCount
                            Else
                                ' With no lane values yet but a known lane distance, the row index
                                ' is recorded so that its distance is reported. A level-8 row ends
                                ' the scan; other levels let it continue.
                                If (Rates(GetIndex + 1, intRateIndex) = 0 And Rates(GetIndex + 16, intRateIndex) = 0) _
                                    And (strLaneRatebyLane = "0" And strLaneFixedbyLane = "0") _
                                    And decLaneDistance <> 0 Then
                                    intChosenLCostIndex = intRateIndex
                                    If MatchCount <> 8 Then
                                        Continue For
                                    End If
                                    Exit For
                                End If
                                ' Otherwise the level of the unpriced row is undone.
                                If (Rates(GetIndex + 1, intRateIndex) = 0 And Rates(GetIndex + 16, intRateIndex) = 0) _
                                    And (strLaneRatebyLane = "0" And strLaneFixedbyLane = "0") Then
                                    MatchCount = intPrevMatchCount
                                End If
                            End If
                        Else
                            ' Rows rejected by the category filter have their level undone.
                            MatchCount = intPrevMatchCount
                        End If
                    End If

                End If

            Next ' rate file search

            ' A chosen index of 0 means no row was recorded, since the scan starts at row 1.
            If intChosenLCostIndex > 0 Then
                totalFoundCount += 1
            Else
                totalNotFoundCount += 1
            End If
            totalSearchCount += 1

            ' Slots 0 to 6 hold the row index, rate, fixed charge, unit, service, minimum and mode
            ' type. Slot 7 holds the distance, slots 8 and 9 the chosen break and mode number, and
            ' slots 10 to 12 the dato cost, load density and distance band. Slots 13 and 14 hold
            ' the raw lane values and slot 15 the ending break. Every value is converted to text
            ' implicitly.
            strReturn(0) = intChosenLCostIndex
            strReturn(1) = RatebyLane
            strReturn(2) = FixedbyLane
            strReturn(3) = ShipWtbyLane
            strReturn(4) = SvcbyLane
            strReturn(5) = MinimumCharge
            strReturn(6) = ModeType
            strReturn(7) = TrueDistance
            strReturn(8) = decChosenLCost
            strReturn(9) = intChosenModeMatch
            strReturn(10) = strChosenDatoCost
            strReturn(11) = strChosenLoadDensity
            strReturn(12) = strChosenDistance
            strReturn(13) = strLaneRatebyLane
            strReturn(14) = strLaneFixedbyLane
            strReturn(15) = strChosenEndingBreak

        Else
            ' A skipped call returns "0" in every slot.
            totalSkippedCount += 1
            strReturn(0) = "0"
            strReturn(1) = "0"
            strReturn(2) = "0"
            strReturn(3) = "0"
            strReturn(4) = "0"
            strReturn(5) = "0"
            strReturn(6) = "0"
            strReturn(7) = "0"
            strReturn(8) = "0"
            strReturn(9) = "0"
            strReturn(10) = "0"
            strReturn(11) = "0"
            strReturn(12) = "0"
            strReturn(13) = "0"
            strReturn(14) = "0"
            strReturn(15) = "0"

        End If ' index >= 1

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        checkTimeRateLookupEnd = My.Computer.Clock.TickCount
        ' The milliseconds elapsed since this call started are added to a running total kept on
        ' the control.
        checkTimeRateLookup += (checkTimeRateLookupEnd - checkTimeRateLookupStart)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Return strReturn

    End Function

End Class
