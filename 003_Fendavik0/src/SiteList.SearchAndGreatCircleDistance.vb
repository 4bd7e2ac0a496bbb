' Prices a trip between two sites by searching an in-memory rate table, and converts a coordinate
' pair into a road-style distance using the great-circle formula and a mileage factor.
' SearchDistance scans rows of the shared DistanceArray for a row whose origin key matches the
' origin and whose destination columns match the destination. It returns that row's value from
' DistanceRates and sets SvcStd as it does so. It also caches per-origin row bounds in CWPathway,
' so later calls for the same origin scan a narrower range and skip origins already known to have
' no rows. GreatCircleDistance relies on the shared MileageFactor, varDistance,
' minGreenfieldDistance and the unit label on the main form.
Imports Fendavik._0.SharedItemsA.SharedModule
Imports Fendavik._0.MakingDataSetSites
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports Fendavik._0.SharedItemsA

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Returns DistanceRates(0, row) for the first matching row, or 0 when the search is skipped or
    ''' nothing matches. intFrPosition indexes the CWPathway cache for this origin.
    ''' </summary>
    Private Function SearchDistance(ByVal stepx As Decimal, ByVal stepY As Decimal, ByVal strOptLatitude As String, ByVal strOptLongitude As String, ByVal strRowLatitude As String, ByVal strRowLongitude As String, ByVal strFrSiteName As String, ByVal strFrCity As String, ByVal strFrState As String, ByVal strFrZipCode As String, ByVal strToCity As String, ByVal strToState As String, ByVal strToZipCode As String, ByVal strToSiteName As String, ByVal intFrPosition As Integer, ByVal intToPosition As Integer) As Single

        ' Stays 0 unless a row matches, which is how callers see "no rate".
        Dim data_value As Single
        Dim intPosition As Integer = 0

        ' Clears column 1 of row 0 before any search; row 0 is never scanned, since the loop
        ' starts at 1 or above.
        DistanceRates(1, 0) = 0

        ' False only when CWPathway(intFrPosition, 0) holds -9999, which this method writes after
        ' a failed search, so the same origin is not rescanned.
        Dim boolzero As Boolean
        ' These are the scan bounds, taken from the cache when it holds positive values and
        ' otherwise defaulting to the full table from 1 to GetDistanceArraySize.
        Dim intFrMinArray, intFrMaxArray As Single
        If intFrPosition <= intmaxArraySize Then
            If CWPathway(intFrPosition, 0) = -9999 Then
                boolzero = False
            Else
                boolzero = True
            End If
            ' CWPathway(pos, 0) holds the lowest row at which this origin has matched before.
            If CWPathway(intFrPosition, 0) > 0 Then
                intFrMinArray = CWPathway(intFrPosition, 0)
            Else
                intFrMinArray = 1
            End If
            ' CWPathway(0, pos) holds the highest such row, transposed into row 0 of the same
            ' array.
            If CWPathway(0, intFrPosition) > 0 Then
                intFrMaxArray = CWPathway(0, intFrPosition)
            Else
                intFrMaxArray = GetDistanceArraySize
            End If
        Else
            ' Origins beyond intmaxArraySize have no cache slot, so they always scan the full
            ' table and never update CWPathway.
            boolzero = True
            intFrMinArray = 1
            intFrMaxArray = GetDistanceArraySize
        End If

        Dim dblMaxArrayLevel As Single
        ' The lookup runs only when external rates are on, the origin is not cached as empty, and
        ' the step pair is (0, 0), (-999999, 0) or (0, -999999). Any other input returns 0.
        If sGetExternalRatesOn And ((stepx = 0 And stepY = 0) Or (stepx = -999999 And stepY = 0) Or (stepx = 0 And stepY = -999999)) And boolzero Then
            Dim xvar As Integer

            Dim strCityStatex, strCityStateFr, strCityStateFrComma, strCityStateToComma As String

            ' The city-state keys are built both with a space and with a comma, because the origin
            ' key column may hold either form.
            strCityStatex = (strToCity.Trim).ToLower & " " & (strToState.Trim).ToLower
            strCityStateFr = (strFrCity.Trim).ToLower & " " & (strFrState.Trim).ToLower
            strCityStateFrComma = (strFrCity.Trim).ToLower & ", " & (strFrState.Trim).ToLower
            strCityStateToComma = (strToCity.Trim).ToLower & ", " & (strToState.Trim).ToLower

            ' Inputs are trimmed and lowercased here because every table cell is trimmed and
            ' lowercased before comparison, so matching ignores case and padding.
            strFrZipCode = (strFrZipCode.Trim).ToLower
            strToZipCode = (strToZipCode.Trim).ToLower
            strFrSiteName = (strFrSiteName.Trim).ToLower
            strToSiteName = (strToSiteName.Trim).ToLower


            ' The first row to satisfy an origin rule and one of its destination rules wins
            ' through Exit For, so row order in DistanceArray sets priority.
            For xvar = intFrMinArray To intFrMaxArray
                ' Column 0 is the origin key, which can be a ZIP, a site name, a wildcard prefix
                ' or a city-state. Columns 1 to 4 hold the other end's city, state, ZIP and site
                ' description.
                Dim strBigArray As String = DistanceArray(0, xvar).Trim.ToLower
                'logic for direct match of zipcodes in from data
                If strBigArray = strFrZipCode Then
                    ' Lowers the cached first row whenever an origin match appears earlier than
                    ' the stored one, or when none is stored yet.
                    If intFrPosition <= intmaxArraySize AndAlso (xvar < CWPathway(intFrPosition, 0) Or CWPathway(intFrPosition, 0) = 0) Then CWPathway(intFrPosition, 0) = xvar
                    ' Rows rise through the loop, so this ends up holding the last origin-matching
                    ' row seen. It is written to the cache only if the whole search fails.
                    If intFrPosition <= intmaxArraySize AndAlso (xvar > CWPathway(0, intFrPosition) Or CWPathway(0, intFrPosition) = 0) Then dblMaxArrayLevel = xvar
                    ' The guards stop a blank, "0" or "00000" destination ZIP from matching an
                    ' empty table cell.
                    If DistanceArray(3, xvar).Trim.ToLower = strToZipCode And strToZipCode <> "" And strToZipCode <> "0" And strToZipCode <> "00000" Then                 '2 := Destination ZIP Code match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    ElseIf DistanceArray(1, xvar).Trim.ToLower & " " & DistanceArray(2, xvar).Trim.ToLower = strCityStatex And strCityStatex.Trim <> "" And strCityStatex <> "0" Then    '3 := Destination City, State match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    ElseIf DistanceArray(4, xvar).Trim.ToLower = strToSiteName And strToSiteName <> "" And strToSiteName <> "0" Then                                                '4 := Destination Site Description text match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    End If
                ElseIf strBigArray = strFrSiteName Then
                    ' Same cache bookkeeping as the ZIP branch, because the row matched on origin
                    ' site name.
                    If intFrPosition <= intmaxArraySize AndAlso (xvar < CWPathway(intFrPosition, 0) Or CWPathway(intFrPosition, 0) = 0) Then CWPathway(intFrPosition, 0) = xvar
                    If intFrPosition <= intmaxArraySize AndAlso (xvar > CWPathway(0, intFrPosition) Or CWPathway(0, intFrPosition) = 0) Then dblMaxArrayLevel = xvar

                    If DistanceArray(3, xvar).Trim.ToLower = strToZipCode And strToZipCode <> "" And strToZipCode <> "0" And strToZipCode <> "00000" Then                                                      '2 := Destination ZIP Code match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    ElseIf DistanceArray(1, xvar).Trim.ToLower & " " & DistanceArray(2, xvar).Trim.ToLower = strCityStatex And strCityStatex.Trim <> "" And strCityStatex <> "0" Then       '3 := Destination City, State match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    ElseIf DistanceArray(4, xvar).Trim.ToLower = strToSiteName And strToSiteName <> "" And strToSiteName <> "0" Then                                                                       '4 := Destination Site Description text match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    ElseIf DistanceArray(4, xvar).Contains("*") Then                                                                                                                               '4 := Destination Site Description * match
                        ' Wildcard description: the text before "*" is a prefix. For example,
                        ' "depot*" becomes "depot", which matches a destination named "depot
                        ' north".
                        If strToSiteName.StartsWith(DistanceArray(4, xvar).Remove(DistanceArray(4, xvar).IndexOf("*")).ToLower) And strToSiteName <> "" And strToSiteName <> "0" Then
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        End If
                    End If
                ElseIf DistanceArray(0, xvar).Contains("*") Then

                    ' The cache is updated for every starred origin key before the prefix is
                    ' tested, so these rows stay inside the cached range even when the prefix does
                    ' not fit this origin.
                    If intFrPosition <= intmaxArraySize AndAlso (xvar < CWPathway(intFrPosition, 0) Or CWPathway(intFrPosition, 0) = 0) Then CWPathway(intFrPosition, 0) = xvar
                    If intFrPosition <= intmaxArraySize AndAlso (xvar > CWPathway(0, intFrPosition) Or CWPathway(0, intFrPosition) = 0) Then dblMaxArrayLevel = xvar

                    ' For example, the key "941*" becomes "941", which matches the origin ZIP
                    ' "94107". The site-name prefix is tried only when the ZIP prefix fails.
                    If strFrZipCode.StartsWith(strBigArray.Remove(strBigArray.IndexOf("*"))) Then
                        If DistanceArray(3, xvar).Trim.ToLower = strToZipCode And strToZipCode <> "" And strToZipCode <> "0" And strToZipCode <> "00000" Then                                                    '2 := Destination ZIP Code match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        ElseIf DistanceArray(3, xvar).Contains("*") Then                                                                             '2 := Destination ZIP Code * match
                            ' Destination ZIP may also be a prefix pattern. It is trimmed before
                            ' IndexOf so the cut falls at the star.
                            If strToZipCode.StartsWith(DistanceArray(3, xvar).Trim.Remove(DistanceArray(3, xvar).Trim.IndexOf("*")).ToLower) And strToZipCode <> "" And strToZipCode <> "0" And strToZipCode <> "00000" Then
                                SvcStd = DistanceRates(1, xvar)
                                intPosition = xvar
                                Exit For
                            End If
                        ElseIf DistanceArray(4, xvar).Trim.ToLower = strToSiteName And strToSiteName <> "" And strToSiteName <> "0" Then                                           '4 := Destination Site Description text match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        End If
                    ElseIf strFrSiteName.StartsWith(strBigArray.Remove(strBigArray.IndexOf("*"))) Then
                        ' Under a site-name prefix, the destination is checked by exact ZIP,
                        ' city-state and description, but not by a ZIP pattern.
                        If DistanceArray(3, xvar).Trim.ToLower = strToZipCode And strToZipCode <> "" And strToZipCode <> "0" And strToZipCode <> "00000" Then                                                     '2 := Destination ZIP Code match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        ElseIf DistanceArray(1, xvar).Trim.ToLower & " " & DistanceArray(2, xvar).Trim.ToLower = strCityStatex And strCityStatex.Trim <> "" And strCityStatex <> "0" Then       '3 := Destination City, State match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        ElseIf DistanceArray(4, xvar).Trim.ToLower = strToSiteName And strToSiteName <> "" And strToSiteName <> "0" Then               '4 := Destination Site Description text match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        End If
                    End If
                ElseIf strBigArray = strCityStateFr Or strBigArray = strCityStateFrComma Then

                    ' The origin city-state matched in either the space or the comma form.
                    If intFrPosition <= intmaxArraySize AndAlso (xvar < CWPathway(intFrPosition, 0) Or CWPathway(intFrPosition, 0) = 0) Then CWPathway(intFrPosition, 0) = xvar
                    If intFrPosition <= intmaxArraySize AndAlso (xvar > CWPathway(0, intFrPosition) Or CWPathway(0, intFrPosition) = 0) Then dblMaxArrayLevel = xvar

                    If DistanceArray(3, xvar).Trim.ToLower = strToZipCode And strToZipCode <> "" And strToZipCode <> "0" And strToZipCode <> "00000" Then                                                  '2 := Destination ZIP Code match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    ElseIf DistanceArray(1, xvar).Trim.ToLower & " " & DistanceArray(2, xvar).Trim.ToLower = strCityStatex And strCityStatex.Trim <> "" And strCityStatex <> "0" Then       '3 := Destination City, State match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    ElseIf DistanceArray(4, xvar).Trim.ToLower = strToSiteName And strToSiteName <> "" And strToSiteName <> "0" Then                                                                                              '4 := Destination Site Description text match
                        SvcStd = DistanceRates(1, xvar)
                        intPosition = xvar
                        Exit For
                    ElseIf DistanceArray(4, xvar).Contains("*") Then                                                                                                                                              '4 := Destination Site Description * match
                        If strToSiteName.StartsWith(DistanceArray(4, xvar).Remove(DistanceArray(4, xvar).IndexOf("*")).ToLower) And strToSiteName <> "" And strToSiteName <> "0" Then
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        End If
                    End If
                ElseIf (mCurrentSolutionID = 7 Or mCurrentSolutionID = 8) And mRouting Then
                    If intFrPosition <= intmaxArraySize AndAlso (xvar < CWPathway(intFrPosition, 0) Or CWPathway(intFrPosition, 0) = 0) Then CWPathway(intFrPosition, 0) = xvar
                    If intFrPosition <= intmaxArraySize AndAlso (xvar > CWPathway(0, intFrPosition) Or CWPathway(0, intFrPosition) = 0) Then dblMaxArrayLevel = xvar

                    ' Column 0 is compared here with the destination city-state in both spellings.
                    If strBigArray = strCityStatex Or strBigArray = strCityStateToComma Then
                        If DistanceArray(3, xvar).Trim.ToLower = strFrZipCode And strFrZipCode <> "" And strFrZipCode <> "0" And strFrZipCode <> "00000" Then                                                  '5 := Originating Zip Code match 
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        ElseIf DistanceArray(1, xvar).Trim.ToLower & " " & DistanceArray(2, xvar).Trim.ToLower = strCityStateFr And strCityStateFr <> "" And strCityStateFr <> "0" Then       '6 := Originating City, State match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        ElseIf DistanceArray(4, xvar).Trim.ToLower = strFrSiteName And strFrSiteName <> "" And strFrSiteName <> "0" Then                                                                       '7:Origin Site Description text match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        End If
                    ElseIf strBigArray = strToSiteName And strToSiteName <> "" And strToSiteName <> "0" Then          '4 := Destination Site Description text match
                        ' Reached when column 0 equals the destination site name. The origin is
                        ' then matched by ZIP, city-state or description.
                        If DistanceArray(3, xvar).Trim.ToLower = strFrZipCode And strFrZipCode <> "" And strFrZipCode <> "0" And strFrZipCode <> "00000" Then                                                  '5 := Originating Zip Code match 
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        ElseIf DistanceArray(1, xvar).Trim.ToLower & " " & DistanceArray(2, xvar).Trim.ToLower = strCityStateFr And strCityStateFr <> "" And strCityStateFr <> "0" Then       '6 := Originating City, State match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        ElseIf DistanceArray(4, xvar).Trim.ToLower = strFrSiteName And strFrSiteName <> "" And strFrSiteName <> "0" Then                                                                              '7:Origin Site Description text match
                            SvcStd = DistanceRates(1, xvar)
                            intPosition = xvar
                            Exit For
                        End If
                    End If
                End If
            Next

            ' intPosition is nonzero only after an Exit For from a match, because the scan starts
            ' at row 1 or higher.
            If intPosition <> 0 Then
                data_value = DistanceRates(0, intPosition)
            Else
                ' A failed search records the highest origin row as the upper bound. If no origin
                ' row was found at all, it stores -9999 so that boolzero blocks future scans for
                ' this origin.
                If intFrPosition <= intmaxArraySize Then
                    If dblMaxArrayLevel > 0 Then CWPathway(0, intFrPosition) = dblMaxArrayLevel
                    If CWPathway(intFrPosition, 0) = 0 Then CWPathway(intFrPosition, 0) = -9999
                End If
            End If
        End If


        ' Single result; SvcStd has already been set as a side effect when a row matched.
        Return data_value

    End Function

    ''' <summary>
    ''' Treats the Y arguments as latitudes and the X arguments as longitudes in degrees, and
    ''' returns a scaled distance in the unit shown on the main form.
    ''' </summary>
    Private Function GreatCircleDistance(ByVal dOptX As Decimal, ByVal dOptY As Decimal, ByVal dROWX As Decimal, ByVal dROWY As Decimal) As Single

        'Sin and Cos of an angle are taken as Math.Sin(x * PI / 180) and Math.Cos(x * PI / 180)

        Dim returnValue As Decimal
        ' Any label text other than "Km" is handled as miles.
        Dim strMiKmCurr As String = frmMainForm.lblMiKm.Text
        Dim dblKmconv As Double = 1

        ' A missing or non-positive MileageFactor is replaced in the shared setting itself, so the
        ' default persists for later calls.
        If CDec(MileageFactor) <= 0 Then
            If strMiKmCurr = "Km" Then
                MileageFactor = "1.97"
            Else
                MileageFactor = "1.23"
            End If
        End If

        ' dblKmconv scales the tier deductions below; without varDistance it stays 1 and goes
        ' unused.
        If varDistance Then
            If strMiKmCurr = "Km" Then
                ' Example: with a factor of 1.97, dblKmconv is 1.6 × 1.97 = 3.152.
                dblKmconv = 1.6 * CDec(MileageFactor) 'should be 2.0 but 1.6 code works better but without - variable - mileages!
            Else
                dblKmconv = 1 * CDec(MileageFactor)
            End If
        End If

        'first convert degree to rad
        'rad = angle * pi / 180
        returnValue = (Math.Sin(dOptY * Math.PI / 180) * Math.Sin(dROWY * Math.PI / 180)) + (Math.Cos(dOptY * Math.PI / 180) * Math.Cos(dROWY * Math.PI / 180) * Math.Cos(Math.Abs((dOptX * Math.PI / 180) - (dROWX * Math.PI / 180))))
        ' Spherical law of cosines: the arc-cosine gives the central angle in radians.
        returnValue = Math.Acos(returnValue)
        ' The angle is converted back to degrees here.
        returnValue = returnValue / Math.PI * 180
        ' Degrees of arc times 60 gives nautical miles.
        returnValue = returnValue * 60
        ' Multiplying by 1.1515 gives statute miles, so the value is in miles even in Km mode
        ' until a factor is applied.
        returnValue = returnValue * 1.1515
        'If greatcircledistance is <= minimum greenfield distance for that (currency) then use that instead 
        If varDistance Then
            If strMiKmCurr = "Km" Then
                ' Short trips skip the tiered factor. If the flat-scaled distance is within
                ' minGreenfieldDistance, it is returned at once.
                If returnValue * 1.97D <= minGreenfieldDistance Then
                    returnValue = returnValue * 1.97D
                    Return returnValue
                End If
            Else
                ' In miles mode the flat factor is 1.23 rather than 1.97.
                If returnValue * 1.23D <= minGreenfieldDistance Then
                    returnValue = returnValue * 1.23D
                    Return returnValue
                End If
            End If
        End If

        ' Tiers are chosen from the raw miles value, and each longer band deducts more from the
        ' factor. Example in miles with factor 1.23 and 30 raw miles: 30 falls in the 50 band, so
        ' 30 × (1.23 − 0.03 × 1.23) = 30 × 1.1931 = 35.793.
        If CDec(MileageFactor) >= 1.07 And varDistance Then
            ' Up to 5 raw miles, the deduction is zero, so the full factor applies.
            If returnValue <= 5 Then
                returnValue = returnValue * (CDec(MileageFactor) - (0 * dblKmconv))
            ElseIf returnValue <= 10 Then
                returnValue = returnValue * (CDec(MileageFactor) - (0.01 * dblKmconv))
            ElseIf returnValue <= 25 Then
                returnValue = returnValue * (CDec(MileageFactor) - (0.02 * dblKmconv))
            ElseIf returnValue <= 50 Then
                returnValue = returnValue * (CDec(MileageFactor) - (0.03 * dblKmconv))
            ElseIf returnValue <= 100 Then
                returnValue = returnValue * (CDec(MileageFactor) - (0.04 * dblKmconv))
            ElseIf returnValue <= 250 Then
                returnValue = returnValue * (CDec(MileageFactor) - (0.05 * dblKmconv))
            ElseIf returnValue <= 500 Then
                returnValue = returnValue * (CDec(MileageFactor) - (0.06 * dblKmconv))
            Else
                returnValue = returnValue * (CDec(MileageFactor) - (0.07 * dblKmconv))
            End If
        Else
            ' Without varDistance, or with a factor below 1.07, the whole distance uses one flat
            ' multiplier.
            returnValue = returnValue * CDec(MileageFactor)
        End If

        ' The Decimal result is narrowed to Single on return.
        GreatCircleDistance = returnValue

    End Function

End Class
