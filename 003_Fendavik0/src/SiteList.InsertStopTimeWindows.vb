Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Checks the time windows for stop pairs on route intRoute and returns -1 as soon as any
    ''' TimeWindows call returns -1, or 1 otherwise. CWRoutes(1, intRoute) picks between two modes:
    ''' a single check of the Stopi/Stopx pair, or a walk along the route's CWDepot chain that
    ''' checks up to one pair per stop. Each check first works out three legs, dclosureTime,
    ''' dThroughTime and dStopTime, then passes them to TimeWindows with service times and load
    ''' figures. After a check succeeds, the times TimeWindows leaves in CWTime column 0 are copied
    ''' into the rows of both stops. The cross-dock test may also zero two CWRoutes row-0 totals, so
    ''' later checks in the same call see the updated tables.
    ''' </summary>
    Public Function InsertStopTimeWindows(iPrdts As Integer, RowSitenamei As String, RowSitenamej As String, depotname As String, CurrentOptPosition As Integer, Stopi As Integer, Stopj As Integer, Stopx As Integer, intRoute As Integer, cwspeed As Decimal, FxStopTm As Integer, VrStopTm As Decimal, HrsDay As Decimal, DrvTm As Decimal, Layover As Boolean, StartTime As String, boolOpenTime As Boolean) As Integer

        ' h counts the passes of the backhaul scan, and also the outer passes of the hot-shot
        ' walk.
        Dim h As Integer
        ' i is the scan position in the hot-shot walk. It is compared with n, Stopi, Stopx and the
        ' route's first and last stops to choose which section handles it.
        Dim i As Integer
        Dim k As Integer
        ' n is the walk pointer. It holds the stop the hot-shot walk handles next, or 0 once the
        ' handled stop has no stop after it.
        Dim n As Integer
        ' Holds a stop index, not a distance. It is the second stop of the pair being checked, and
        ' it is used as a column into CWSavings, CWPathway, CWDistance, CWNotes and CWTime.
        Dim dThroughDist As Integer
        ' The leg driven after the pair's second stop, either on to a following stop or back to
        ' the depot. It is never cleared between passes of the walk, so a section that leaves it
        ' unassigned passes the previous pass's value.
        Dim dThroughTime As Decimal
        ' Index of the first stop of the pair. After a successful check, this stop's CWTime rows 3
        ' and 4 receive CWTime(1, 0) and CWTime(2, 0).
        Dim dclosureDist As Integer
        ' The leg arriving at the first stop of the pair. It comes from the depot, or, in the
        ' middle of the walk, from the previous pass's stop-to-stop leg.
        Dim dclosureTime As Decimal
        ' The leg between the two stops of the pair. It survives from one pass of the walk to the
        ' next, where the middle-stop section takes it as the next arrival leg.
        Dim dStopTime As Decimal
        ' Fixed part of the service time, added to each stop's variable part. It is 0 or FxStopTm,
        ' depending on whether the two site names match.
        Dim dFxStopTm As Integer
        ' Captured once on entry, so every cross-dock check below compares against Stopi even
        ' while dclosureDist moves along the route during the hot-shot walk.
        Dim NxtStopDeptID As Integer = Stopi
        ' Counts from CWNotes row 2 for the first and second stop of the pair. They are used when
        ' SplitLoadON_Qu_OR_Size is "Qu".
        Dim TPCIStpTmi As Double
        Dim TPCIStpTmj As Double
        ' Counts from CWNotes row 4 for the same two stops. They are used in any mode other than
        ' "Qu".
        Dim NCIStpTmi As Double
        Dim NCIStpTmj As Double
        ' The hot-shot calls copy whichever pair of counts the mode selects into these two
        ' variables. The backhaul calls pass the row 2 or row 4 values directly instead.
        Dim StpTmi As Double
        Dim StpTmj As Double
        ' Load figures handed to TimeWindows. They are 0 in the backhaul and first-stop calls, and
        ' filled from CWRoutes row 0 in the last-stop and middle-stop calls.
        Dim rank As Integer
        Dim carton As Integer
        Dim weight As Integer
        Dim cube As Integer
        ' The SCF figures go into argument slots separate from the plain load figures. In the
        ' later hot-shot calls, SCFcube carries CWRoutes(7, 0), the same value the cross-dock test
        ' compares against.
        Dim SCFrank As Integer
        Dim SCFcarton As Integer
        Dim SCFweight As Integer
        Dim SCFcube As Integer

        ' 9999 in the zeroed calls. Route totals from CWRoutes row 0 in the last-stop and
        ' middle-stop calls.
        Dim TWCarton As Integer
        Dim TWWeight As Integer

        ' Seeds the counts from Stopi. Every path that reaches a TimeWindows call assigns all four
        ' count variables again first, so these seeds are overwritten before they are used.
        TPCIStpTmi = CWNotes(2, Stopi)

        NCIStpTmi = CWNotes(4, Stopi)


        ' Each division below is preceded by a fresh assignment of cwspeed from VariableSpeed,
        ' based on that leg's distance and iPrdts. The divisor for each leg is therefore that
        ' call's result, not the value passed in.
        If cwspeed = 0 Then
            cwspeed = 1
        End If

        '----------------------------- Depart to Stop Time-------------------------------

        dclosureDist = Stopi
        ' The pair starts as Stopi then Stopx before the branch. The hot-shot walk may replace
        ' both with the scanned stop i and the stop CWDepot lists after it.
        dThroughDist = Stopx

        ' CWRoutes(1, intRoute) decides the branch. When it is 0, the backhaul scan below runs.
        ' Any other value is taken as the first stop of the hot-shot walk.
        n = CWRoutes(1, intRoute)

        '------------------------------------backhaul--------------------------
        If n = 0 Then

            ' h is bumped once per pass, so it equals k. Stops are visited in ascending order, and
            ' the lower-numbered of Stopi and Stopx that qualifies is the one matched.
            h = 0

            '-------------------------------------------------------------------------------
            'Find the first previous stop on the route
            '-------------------------------------------------------------------------------
            For k = 1 To intMaxOrders

                h = (h + 1)
                ' A stop qualifies only if it is Stopi or Stopx and its sRouteSeq entry for
                ' product iPrdts is not 9999999. Only iPrdts 1 to 5 are tested. Any other value
                ' never matches, so no window check runs and the function returns 1.
                If (h = Stopi And ((iPrdts = 1 And sRouteSeq1(Stopi) <> 9999999) Or (iPrdts = 2 And sRouteSeq2(Stopi) <> 9999999) Or (iPrdts = 3 And sRouteSeq3(Stopi) <> 9999999) Or (iPrdts = 4 And sRouteSeq4(Stopi) <> 9999999) Or (iPrdts = 5 And sRouteSeq5(Stopi) <> 9999999))) Or (h = Stopx And ((iPrdts = 1 And sRouteSeq1(Stopx) <> 9999999) Or (iPrdts = 2 And sRouteSeq2(Stopx) <> 9999999) Or (iPrdts = 3 And sRouteSeq3(Stopx) <> 9999999) Or (iPrdts = 4 And sRouteSeq4(Stopx) <> 9999999) Or (iPrdts = 5 And sRouteSeq5(Stopx) <> 9999999))) Then
                    '---------------------------------------------------------------------------
                    '                   depot to stop i
                    '---------------------------------------------------------------------------
                    cwspeed = VariableSpeed(CWDistance(iPrdts, Stopi), iPrdts)
                    ' The leg from the depot to Stopi is CWDistance row iPrdts at column Stopi,
                    ' divided by the speed VariableSpeed returns for that distance. For example,
                    ' 30 at a speed of 60 gives 0.5. CDbl makes the quotient a Double. If
                    ' VariableSpeed returns 0, the infinite or undefined result cannot be stored
                    ' in the Decimal dclosureTime, and OverflowException is raised.
                    dclosureTime = CWDistance(iPrdts, Stopi) / CDbl(cwspeed)

                    ' Both this branch and the Stopx branch set the same pair, Stopi then Stopx,
                    ' and time the same legs. Which stop matched only decides that the single
                    ' check below runs.
                    If Stopi = h Then

                        ' n is already 0 whenever this branch runs, so this assignment leaves it
                        ' unchanged.
                        n = 0
                        ' Both count rows are read for both stops, so the mode test further down
                        ' can use either row without another lookup.
                        TPCIStpTmi = CWNotes(2, Stopi)
                        TPCIStpTmj = CWNotes(2, Stopx)

                        NCIStpTmi = CWNotes(4, Stopi)
                        NCIStpTmj = CWNotes(4, Stopx)

                        ' These repeat the pair and arrival-leg assignments made before the branch
                        ' test, with the same inputs. dclosureDist, dThroughDist and dclosureTime
                        ' therefore hold the same values however this point is reached.
                        dclosureDist = Stopi
                        dThroughDist = Stopx
                        cwspeed = VariableSpeed(CWDistance(iPrdts, Stopi), iPrdts)
                        dclosureTime = CWDistance(iPrdts, Stopi) / CDbl(cwspeed)

                        ' A 0 in CWDepot(0, h) means h points to no further stop. The through leg
                        ' is then timed from the depot through CWDistance, or by the CWTime(0, ·)
                        ' code rules, instead of from the stop after h.
                        If CInt(CWDepot(0, h)) = 0 Then

                            ' With sRndTrip set, the through leg is always CWDistance row iPrdts
                            ' at column Stopx over its speed. No CWTime(0, ·) code test is made.
                            If sRndTrip = True Then

                                cwspeed = VariableSpeed(CWDistance(iPrdts, dThroughDist), iPrdts)
                                dThroughTime = CWDistance(iPrdts, dThroughDist) / CDbl(cwspeed)

                            Else

                                ' Without a round trip, codes 4 and 1 in CWTime(0, ·) zero the
                                ' through leg, and codes 10, 2 and 3 time it from CWDistance. Any
                                ' other code leaves dThroughTime unchanged, which on the first
                                ' pass is the Decimal default of 0.
                                If CWTime(0, dThroughDist) = 4 Or CWTime(0, dThroughDist) = 1 Then
                                    dThroughTime = 0
                                End If

                                If CWTime(0, dThroughDist) = 10 Or CWTime(0, dThroughDist) = 2 Or CWTime(0, dThroughDist) = 3 Then

                                    cwspeed = VariableSpeed(CWDistance(iPrdts, dThroughDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts, dThroughDist) / CDbl(cwspeed)

                                End If

                            End If

                        Else

                            ' With nDepot = 0, CWPathway is never read in this method, and every
                            ' stop-to-stop leg comes from CWSavings alone.
                            If nDepot = 0 Then

                                ' Chooses the CWSavings order so the larger index comes first.
                                ' With through stop 7 and next stop 3, the read is CWSavings(7,
                                ' 3). With 3 and 7, the Else reads CWSavings(7, 3) as well. Equal
                                ' indices take the Else. This through leg gets no minimum gap.
                                If dThroughDist > CInt(CWDepot(0, h)) Then

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, h)), iPrdts)
                                    dThroughTime = CWSavings(dThroughDist, CWDepot(0, h)) / cwspeed

                                Else

                                    cwspeed = VariableSpeed(CWSavings(CWDepot(0, h), dThroughDist), iPrdts)
                                    dThroughTime = CWSavings(CWDepot(0, h), dThroughDist) / cwspeed

                                End If

                            Else

                                ' With depots in use, the leg from the through stop to the stop
                                ' after h is taken from CWPathway (through stop first) when that
                                ' entry is 0 or more. Otherwise it falls back to the
                                ' larger-index-first CWSavings read.
                                If CWPathway(dThroughDist, CWDepot(0, h)) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dThroughDist, CWDepot(0, h)), iPrdts)
                                    dThroughTime = CWPathway(dThroughDist, CWDepot(0, h)) / cwspeed

                                Else

                                    If dThroughDist > CInt(CWDepot(0, h)) Then

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, h)), iPrdts)
                                        dThroughTime = CWSavings(dThroughDist, CWDepot(0, h)) / cwspeed

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(CWDepot(0, h), dThroughDist), iPrdts)
                                        dThroughTime = CWSavings(CWDepot(0, h), dThroughDist) / cwspeed

                                    End If

                                End If

                            End If

                        End If

                        '---------------------------------------------------------------------------
                        '           stop i to stop j or i to i+1 if stop j not inserted
                        '---------------------------------------------------------------------------

                        If nDepot = 0 Then

                            ' Here dStopTime is the leg between Stopi and Stopx. Both indices are
                            ' fixed by the pair, so this leg does not depend on which of the two
                            ' stops matched the scan.
                            If dclosureDist > dThroughDist Then

                                ' CWSavings is always read with the larger stop index first (or
                                ' two equal indices), here and everywhere else in this method, so
                                ' only that half of the table is ever consulted.
                                cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                ' A nonzero leg that rounds to zero whole minutes is raised to the
                                ' configured minimum gap, minTimebtwnStops, which is read as
                                ' minutes. For example, 0.4 at a speed of 50 gives 0.008 h, which
                                ' is 0.48 min; CInt gives 0, so with "5" the leg becomes 5/60 ≈
                                ' 0.0833 h. CInt rounds halves to even, so exactly 0.5 min also
                                ' takes the minimum, while 0.6 min keeps its own time. A
                                ' zero-length leg stays 0. An empty setting disables the rule, and
                                ' a non-numeric one makes CType throw InvalidCastException.
                                If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                    dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                End If

                            Else

                                ' Also taken when Stopi equals Stopx. The diagonal entry is read,
                                ' and a zero there leaves dStopTime at 0, because the minimum gap
                                ' needs a positive distance.
                                cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                    dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                End If

                            End If

                        Else

                            ' With depots in use (nDepot not 0), the pathway entry is preferred. A
                            ' negative value is treated as having no path, and the CWSavings
                            ' figure is used instead.
                            If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                ' A pathway entry of exactly 0 gives a zero leg that stays 0. The
                                ' minimum-gap test checks this CWPathway entry, not CWSavings, for
                                ' a positive distance.
                                cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                    dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                End If
                            Else

                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If
                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            End If

                        End If

                    ElseIf Stopx = h Then

                        n = 0


                        TPCIStpTmi = CWNotes(2, Stopi)
                        TPCIStpTmj = CWNotes(2, Stopx)

                        NCIStpTmi = CWNotes(4, Stopi)
                        NCIStpTmj = CWNotes(4, Stopx)


                        dclosureDist = Stopi
                        dThroughDist = Stopx
                        cwspeed = VariableSpeed(CWDistance(iPrdts, Stopi), iPrdts)
                        dclosureTime = CWDistance(iPrdts, Stopi) / CDbl(cwspeed)

                        ' h is Stopx on this branch, so CWDepot(0, h) names the stop after Stopx.
                        ' The through leg therefore runs from Stopx to the stop after Stopx, or to
                        ' the depot. On the Stopi branch, it runs from Stopx to the stop after
                        ' Stopi instead.
                        If CInt(CWDepot(0, h)) = 0 Then

                            If sRndTrip = True Then

                                cwspeed = VariableSpeed(CWDistance(iPrdts, dThroughDist), iPrdts)
                                dThroughTime = CWDistance(iPrdts, dThroughDist) / CDbl(cwspeed)


                            Else

                                ' The code tested is the through stop's CWTime(0, ·) entry, as on
                                ' the Stopi branch.
                                If CWTime(0, dThroughDist) = 4 Or CWTime(0, dThroughDist) = 1 Then
                                    dThroughTime = 0
                                End If

                                If CWTime(0, dThroughDist) = 10 Or CWTime(0, dThroughDist) = 2 Or CWTime(0, dThroughDist) = 3 Then

                                    cwspeed = VariableSpeed(CWDistance(iPrdts, dThroughDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts, dThroughDist) / CDbl(cwspeed)

                                End If
                            End If

                        Else

                            If nDepot = 0 Then

                                If dThroughDist > CInt(CWDepot(0, h)) Then

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, h)), iPrdts)
                                    dThroughTime = CWSavings(dThroughDist, CWDepot(0, h)) / cwspeed

                                Else

                                    cwspeed = VariableSpeed(CWSavings(CWDepot(0, h), dThroughDist), iPrdts)
                                    dThroughTime = CWSavings(CWDepot(0, h), dThroughDist) / cwspeed

                                End If
                            Else
                                ' The pathway read puts the through stop first, as on the Stopi
                                ' branch. Only the stop after h differs between the two branches.
                                If CWPathway(dThroughDist, CWDepot(0, h)) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dThroughDist, CWDepot(0, h)), iPrdts)
                                    dThroughTime = CWPathway(dThroughDist, CWDepot(0, h)) / cwspeed

                                Else

                                    If dThroughDist > CInt(CWDepot(0, h)) Then

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, h)), iPrdts)
                                        dThroughTime = CWSavings(dThroughDist, CWDepot(0, h)) / cwspeed

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(CWDepot(0, h), dThroughDist), iPrdts)
                                        dThroughTime = CWSavings(CWDepot(0, h), dThroughDist) / cwspeed

                                    End If

                                End If

                            End If

                        End If

                        '---------------------------------------------------------------------------
                        '           stop x to stop i or x to x+1 if stop i not inserted
                        '---------------------------------------------------------------------------

                        If nDepot = 0 Then

                            ' This stop-to-stop leg is computed exactly as on the Stopi branch,
                            ' because the pair is Stopi then Stopx on both.
                            If dclosureDist > dThroughDist Then

                                cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                    dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                End If

                            Else

                                cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                    dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                End If

                            End If

                        Else

                            If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                    dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                End If

                            Else

                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If


                                End If

                            End If

                        End If

                    End If
                    'full truck


                    If Logix_ExtendedTemp >= 1 Then


                        ' When both rows name the same site, the fixed stop time FxStopTm is
                        ' dropped, so a second drop at one site adds only the variable part.
                        If RowSitenamei = RowSitenamej Then
                            dFxStopTm = 0
                        Else
                            dFxStopTm = FxStopTm
                        End If

                        ' The backhaul and first hot-shot calls pass zeroed load figures and 9999
                        ' for TWCarton and TWWeight. The last-stop and middle-stop calls take
                        ' these from CWRoutes instead.
                        rank = 0
                        carton = 0
                        weight = 0
                        cube = 0

                        SCFrank = 0
                        SCFcarton = 0
                        SCFweight = 0
                        SCFcube = 0

                        TWCarton = 9999
                        TWWeight = 9999

                        '1111 Through stop

                        If SplitLoadON_Qu_OR_Size = "Qu" Then

                            ' Each stop's service time is the fixed part plus CInt(count ×
                            ' VrStopTm), in the units of FxStopTm. The count comes from CWNotes
                            ' row 2 in "Qu" mode and row 4 otherwise. For example, FxStopTm 15, a
                            ' count of 40 and VrStopTm 0.25 give 15 + 10 = 25, or 10 when the site
                            ' names match. CInt rounds halves to even, so 10.5 adds 10.
                            If TimeWindows(iPrdts, CurrentOptPosition, depotname, intRoute, CurrentOptPosition, dclosureDist, dThroughDist, _
                            0, "", "", "", "", "", "", "", "", 0, _
                            dclosureTime, dThroughTime, dStopTime, 0, _
                            dFxStopTm + CInt(CDec(TPCIStpTmi) * VrStopTm), _
                            dFxStopTm + CInt(CDec(TPCIStpTmj) * VrStopTm), _
                             StartTime, HrsDay, DrvTm, Layover, rank, carton, weight, cube, SCFcube, _
                             SCFweight, 0, SCFrank, SCFcarton, "", TWWeight, TWCarton, 1111, boolOpenTime, "", "", 0) = -1 Then

                                ' Diagnostics run only when mDiagnostics is set and are passed the
                                ' two stop indices as strings.
                                If mDiagnostics = True Then
                                    tmwindowdiagnostics(CStr(dclosureDist), CStr(dThroughDist))
                                End If
                                ' Returning here skips the copies into the per-stop CWTime rows
                                ' below, so a rejected pair writes no times for its stops in this
                                ' method.
                                InsertStopTimeWindows = -1
                                Exit Function

                            End If

                        Else

                            ' Same check as the "Qu" call above, except the service times are
                            ' built from the CWNotes row 4 counts. Both backhaul calls pass 1111
                            ' in the slot where every hot-shot call passes 2222.
                            If TimeWindows(iPrdts, CurrentOptPosition, depotname, intRoute, CurrentOptPosition, dclosureDist, dThroughDist, _
                                   0, "", "", "", "", "", "", "", "", 0, dclosureTime, dThroughTime, dStopTime, 0, _
                                   dFxStopTm + CInt(CDec(NCIStpTmi) * VrStopTm), _
                                   dFxStopTm + CInt(CDec(NCIStpTmj) * VrStopTm), _
                                    StartTime, HrsDay, DrvTm, Layover, rank, carton, weight, cube, SCFcube, SCFweight, 0, _
                                     SCFrank, SCFcarton, "", TWWeight, TWCarton, 1111, boolOpenTime, "", "", 0) = -1 Then

                                If mDiagnostics = True Then
                                    tmwindowdiagnostics(CStr(dclosureDist), CStr(dThroughDist))
                                End If
                                InsertStopTimeWindows = -1
                                Exit Function

                            End If

                        End If

                        'If processing is successful then continue
                        'If no Time window is insserted the else condition  converts the boolean to zero
                        If CWTime(1, 0) > 0 Then
                            ' Column 0 of CWTime holds the times for the pair just checked. Rows 1
                            ' and 2 go to rows 3 and 4 of the closure stop, and rows 3 and 4 go to
                            ' rows 3 and 4 of the through stop. Only positive entries are copied,
                            ' so a zero keeps the stop's earlier time.
                            CWTime(3, dclosureDist) = CWTime(1, 0)
                        End If

                        If CWTime(2, 0) > 0 Then
                            CWTime(4, dclosureDist) = CWTime(2, 0)
                        End If

                        If CWTime(3, 0) > 0 Then
                            CWTime(3, dThroughDist) = CWTime(3, 0)
                        End If

                        If CWTime(4, 0) > 0 Then
                            CWTime(4, dThroughDist) = CWTime(4, 0)
                        End If

                        ' The cross-dock test applies only when the pair starts at Stopi, the stop
                        ' this call was made for.
                        If dclosureDist = NxtStopDeptID And CrossDockON = True Then

                            ' Per the conversions used here, CWTime values are fractions of a day
                            ' and CWRoutes(7, 0) is in minutes: the gap is multiplied by 24 and
                            ' the threshold divided by 60 to compare in hours. For example, a gap
                            ' of 0.125 is 3 h and a threshold of 120 is 2 h, so 3 >= 2 clears both
                            ' entries.
                            If (CWTime(4, dThroughDist) - CWTime(3, dclosureDist)) * 24 >= (CWRoutes(7, 0) / 60) Then
                                ' Once cleared, the threshold is 0 for any later check. The later
                                ' hot-shot sections then read 0 from CWRoutes(7, 0) and
                                ' CWRoutes(4, 0) for SCFcube, weight and TWCarton.
                                CWRoutes(7, 0) = 0
                                CWRoutes(4, 0) = 0
                            End If

                        End If

                    End If

                    ' Only the first qualifying stop is handled, so the backhaul branch makes at
                    ' most one TimeWindows call per invocation.
                    Exit For

                End If

            Next

            '--------------------------------------------------------------------------------------------------------
            '--------------------------------------------------------------------------------------------------------
            '           HOT SHOT incremental cost adjustment
            '--------------------------------------------------------------------------------------------------------
            '--------------------------------------------------------------------------------------------------------

        Else

            ' The hot-shot branch walks the route as a chain. n starts at CWRoutes(1, intRoute),
            ' and each stop i handled below sets n to CWDepot(0, i). Each pass of this loop
            ' handles one stop and then rescans from 1 to find the next, so the walk is capped at
            ' intMaxOrders passes. It ends early once n becomes 0.
            For h = 1 To intMaxOrders

                ' i restarts at 0 on every outer pass and advances with k, so each pass rescans
                ' stops 1 to intMaxOrders from the start, looking for the stop n names.
                i = 0
                ' Cleared on each pass, so a section that assigns no arrival leg passes 0 to
                ' TimeWindows. dStopTime and dThroughTime are not cleared; the middle-stop section
                ' reads the dStopTime left by the previous pass.
                dclosureTime = 0
                '-----------------------
                'truck route
                '-----------------------
                For k = 1 To intMaxOrders

                    i = (i + 1)


                    ' Handles the first stop of the route: n still equals CWRoutes(1, intRoute)
                    ' and the scan has reached it.
                    If n = CWRoutes(1, intRoute) And n = i Then
                        '-----------------------------------------------------
                        'Find first previous stop on the route
                        '-----------------------------------------------------
                        If Stopi = i Then

                            ' n is moved to the following stop before the legs are timed. The
                            ' timing below uses dclosureDist and dThroughDist, so the new n only
                            ' steers the walk.
                            n = CWDepot(0, i)

                            ' Stopi is the route's first stop here. The pair is Stopi then Stopx,
                            ' and the arrival leg below is the depot leg into the first stop.
                            TPCIStpTmi = CWNotes(2, Stopi)
                            TPCIStpTmj = CWNotes(2, Stopx)

                            NCIStpTmi = CWNotes(4, Stopi)
                            NCIStpTmj = CWNotes(4, Stopx)

                            dclosureDist = Stopi
                            dThroughDist = Stopx
                            '-----------------------------------------------------------------------------
                            '               insert stops i to depot with time windows (HOTSHOT)
                            '-----------------------------------------------------------------------------
                            cwspeed = VariableSpeed(CWDistance(iPrdts, CWRoutes(1, intRoute)), iPrdts)
                            ' The leg into the first stop is always timed from the depot through
                            ' CWDistance row iPrdts, with no CWTime(0, ·) code check.
                            dclosureTime = CWDistance(iPrdts, CWRoutes(1, intRoute)) / CDbl(cwspeed)

                            ' A 0 successor means the route's first stop is also its last. The
                            ' through leg is then timed from CWDistance row iPrdts at Stopx.
                            If CInt(CWDepot(0, i)) = 0 Then

                                If sRndTrip = True Then
                                    cwspeed = VariableSpeed(CWDistance(iPrdts, dThroughDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts, dThroughDist) / CDbl(cwspeed)


                                Else

                                    ' The code tested here is the closure stop's CWTime(0, ·)
                                    ' entry. The backhaul branch and the Stopx-first case below
                                    ' test the through stop's entry instead.
                                    If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then
                                        dThroughTime = 0
                                    End If

                                    If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts, dThroughDist), iPrdts)
                                        dThroughTime = CWDistance(iPrdts, dThroughDist) / CDbl(cwspeed)

                                    End If

                                End If

                            ElseIf nDepot = 0 Then

                                ' The same larger-index-first CWSavings order as the backhaul
                                ' branch, here using the stop after the route's first stop. No
                                ' minimum gap is applied.
                                If dThroughDist > CInt(CWDepot(0, i)) Then

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, i)), iPrdts)
                                    dThroughTime = CWSavings(dThroughDist, CWDepot(0, i)) / cwspeed

                                Else

                                    cwspeed = VariableSpeed(CWSavings(CWDepot(0, i), dThroughDist), iPrdts)
                                    dThroughTime = CWSavings(CWDepot(0, i), dThroughDist) / cwspeed

                                End If

                            Else

                                ' Depots in use: the pathway entry from the through stop to the
                                ' first stop's successor is preferred when it is 0 or more.
                                If CWPathway(dThroughDist, CWDepot(0, i)) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dThroughDist, CWDepot(0, i)), iPrdts)
                                    dThroughTime = CWPathway(dThroughDist, CWDepot(0, i)) / cwspeed

                                Else

                                    If dThroughDist > CInt(CWDepot(0, i)) Then

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, i)), iPrdts)
                                        dThroughTime = CWSavings(dThroughDist, CWDepot(0, i)) / cwspeed

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(CWDepot(0, i), dThroughDist), iPrdts)
                                        dThroughTime = CWSavings(CWDepot(0, i), dThroughDist) / cwspeed

                                    End If

                                End If

                            End If

                            '-----------------------------------------------------------------------
                            '           stop i to stop j or i to i+1 if stop j not inserted
                            '-----------------------------------------------------------------------
                            If nDepot = 0 Then

                                ' Leg between Stopi and Stopx, with the minimum gap. It is the
                                ' same computation the backhaul branch makes for this pair.
                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If


                                Else

                                    If dclosureDist > dThroughDist Then

                                        cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                        dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                        dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                        ElseIf Stopx = i Then

                            ' Stopx is the route's first stop here. n still moves to the stop
                            ' after it, but the pair stays Stopi then Stopx.
                            n = CWDepot(0, i)

                            TPCIStpTmi = CWNotes(2, Stopi)
                            TPCIStpTmj = CWNotes(2, Stopx)

                            NCIStpTmi = CWNotes(4, Stopi)
                            NCIStpTmj = CWNotes(4, Stopx)

                            dclosureDist = Stopi
                            dThroughDist = Stopx
                            '-------------------------------------------------------------------
                            '           insert stops i to depot with time windows and priority
                            '           stops (HOTSHOT)
                            '-------------------------------------------------------------------
                            cwspeed = VariableSpeed(CWDistance(iPrdts, Stopi), iPrdts)
                            ' The arrival leg is timed from the depot to Stopi, not to the route's
                            ' first stop, which in this case is Stopx.
                            dclosureTime = CWDistance(iPrdts, Stopi) / CDbl(cwspeed)

                            If CInt(CWDepot(0, i)) = 0 Then

                                If sRndTrip = True Then
                                    cwspeed = VariableSpeed(CWDistance(iPrdts, dThroughDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts, dThroughDist) / CDbl(cwspeed)


                                Else

                                    ' The code is read from the through stop, Stopx, which is the
                                    ' route's first stop in this case.
                                    If CWTime(0, dThroughDist) = 4 Or CWTime(0, dThroughDist) = 1 Then
                                        dThroughTime = 0
                                    End If

                                    If CWTime(0, dThroughDist) = 10 Or CWTime(0, dThroughDist) = 2 Or CWTime(0, dThroughDist) = 3 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts, dThroughDist), iPrdts)
                                        dThroughTime = CWDistance(iPrdts, dThroughDist) / CDbl(cwspeed)

                                    End If

                                End If

                            ElseIf nDepot = 0 Then

                                ' The through leg runs from Stopx to the stop after it, in
                                ' larger-index-first CWSavings order, with no minimum gap.
                                If dThroughDist > CInt(CWDepot(0, i)) Then

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, i)), iPrdts)
                                    dThroughTime = CWSavings(dThroughDist, CWDepot(0, i)) / cwspeed

                                Else

                                    cwspeed = VariableSpeed(CWSavings(CWDepot(0, i), dThroughDist), iPrdts)
                                    dThroughTime = CWSavings(CWDepot(0, i), dThroughDist) / cwspeed

                                End If

                            Else

                                If CWPathway(dThroughDist, CWDepot(0, i)) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dThroughDist, CWDepot(0, i)), iPrdts)
                                    dThroughTime = CWPathway(dThroughDist, CWDepot(0, i)) / cwspeed

                                Else

                                    If dThroughDist > CInt(CWDepot(0, i)) Then

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, i)), iPrdts)
                                        dThroughTime = CWSavings(dThroughDist, CWDepot(0, i)) / cwspeed

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(CWDepot(0, i), dThroughDist), iPrdts)
                                        dThroughTime = CWSavings(CWDepot(0, i), dThroughDist) / cwspeed

                                    End If

                                End If

                            End If

                            '-----------------------------------------------------------------------
                            '            stop x to stop i or x to x+1 if stop i not inserted
                            '-----------------------------------------------------------------------

                            If nDepot = 0 Then

                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed


                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    If dclosureDist > dThroughDist Then

                                        cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                        dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                        dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                        Else

                            '--------------------------------------------------------------------------
                            '           insert stops i to depot with time windows (HOTSHOT)
                            '--------------------------------------------------------------------------

                            n = CWDepot(0, i)

                            ' When neither Stopi nor Stopx is this stop, the pair checked is i and
                            ' the stop after it, so every leg of the route is rechecked, not just
                            ' the inserted one.
                            TPCIStpTmi = CWNotes(2, i)
                            ' When i has no stop after it, n is 0, so these reads use CWNotes
                            ' column 0.
                            TPCIStpTmj = CWNotes(2, n)

                            NCIStpTmi = CWNotes(4, i)
                            NCIStpTmj = CWNotes(4, n)

                            ' The pair becomes i and its successor, so the copies after the check
                            ' write CWTime rows for these two stops, not for Stopi and Stopx.
                            dclosureDist = i
                            dThroughDist = n
                            'both i and j are last stops (Last Stop pickup of Route)

                            If (sRndTrip = True) Then

                                ' With sRndTrip set, the arrival leg into i is its depot distance
                                ' from CWDistance row iPrdts. No code test is made.
                                cwspeed = VariableSpeed(CWDistance(iPrdts, dclosureDist), iPrdts)
                                dclosureTime = CWDistance(iPrdts, dclosureDist) / CDbl(cwspeed)

                            Else

                                ' For the leg into the stop the code rule is reversed: codes 10, 2
                                ' and 3 zero dclosureTime, and codes 4 and 1 time it from
                                ' CWDistance. Any other code keeps the value left by an earlier
                                ' pass.
                                If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then
                                    dclosureTime = 0
                                End If

                                If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then

                                    cwspeed = VariableSpeed(CWDistance(iPrdts, dclosureDist), iPrdts)
                                    dclosureTime = CWDistance(iPrdts, dclosureDist) / CDbl(cwspeed)

                                End If

                            End If

                            ' If i points to no further stop, n and dThroughDist are 0 at this
                            ' point, so the pair is i with index 0 and the through leg is timed
                            ' back to the depot.
                            If CInt(CWDepot(0, i)) = 0 Then

                                ' The route's first stop has no successor, so the through leg is
                                ' i's own depot distance in row iPrdts. Without sRndTrip, the code
                                ' is read from i.
                                If sRndTrip = True Then

                                    cwspeed = VariableSpeed(CWDistance(iPrdts, dclosureDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts, dclosureDist) / CDbl(cwspeed)

                                Else

                                    If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then
                                        dThroughTime = 0
                                    End If

                                    If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts, dclosureDist), iPrdts)
                                        dThroughTime = CWDistance(iPrdts, dclosureDist) / CDbl(cwspeed)

                                    End If

                                End If

                            ElseIf CInt(CWDepot(0, n)) = 0 Then

                                ' n is the last stop, so its through leg is the return to the
                                ' depot, read from CWDistance row iPrdts + nDepot.
                                If sRndTrip = True Then

                                    ' Return legs here read CWDistance row iPrdts + nDepot, while
                                    ' outbound depot legs read row iPrdts. With nDepot 0, both
                                    ' read the same row.
                                    cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dThroughDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts + nDepot, dThroughDist) / CDbl(cwspeed)

                                Else

                                    If CWTime(0, dThroughDist) = 4 Or CWTime(0, dThroughDist) = 1 Then
                                        dThroughTime = 0
                                    End If

                                    If CWTime(0, dThroughDist) = 10 Or CWTime(0, dThroughDist) = 2 Or CWTime(0, dThroughDist) = 3 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dThroughDist), iPrdts)
                                        dThroughTime = CWDistance(iPrdts + nDepot, dThroughDist) / CDbl(cwspeed)

                                    End If

                                End If

                            ElseIf nDepot = 0 Then

                                ' Here both n and the stop after it exist, so the through leg runs
                                ' from n onward and also gets the minimum gap.
                                If n > CInt(CWDepot(0, n)) Then

                                    ' The through leg here runs from n to the stop after n, not
                                    ' from i, and gets the minimum gap. For example, n 4 and its
                                    ' successor 9 read CWSavings(9, 4).
                                    cwspeed = VariableSpeed(CWSavings(n, CWDepot(0, n)), iPrdts)
                                    dThroughTime = CWSavings(n, CWDepot(0, n)) / cwspeed

                                    If CInt(dThroughTime * 60) = 0 And CWSavings(n, CWDepot(0, n)) > 0 And minTimebtwnStops <> "" Then
                                        dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(CWDepot(0, n), n), iPrdts)
                                    dThroughTime = CWSavings(CWDepot(0, n), n) / cwspeed

                                    If CInt(dThroughTime * 60) = 0 And CWSavings(CWDepot(0, n), n) > 0 And minTimebtwnStops <> "" Then
                                        dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                ' With depots in use, the pathway entry from n to its successor is
                                ' preferred when it is 0 or more, and the minimum-gap test then
                                ' checks that pathway distance.
                                If CWPathway(n, CWDepot(0, n)) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(n, CWDepot(0, n)), iPrdts)
                                    dThroughTime = CWPathway(n, CWDepot(0, n)) / cwspeed

                                    If CInt(dThroughTime * 60) = 0 And CWPathway(n, CWDepot(0, n)) > 0 And minTimebtwnStops <> "" Then
                                        dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    If n > CInt(CWDepot(0, n)) Then

                                        cwspeed = VariableSpeed(CWSavings(n, CWDepot(0, n)), iPrdts)
                                        dThroughTime = CWSavings(n, CWDepot(0, n)) / cwspeed

                                        If CInt(dThroughTime * 60) = 0 And CWSavings(n, CWDepot(0, n)) > 0 And minTimebtwnStops <> "" Then
                                            dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(CWDepot(0, n), n), iPrdts)
                                        dThroughTime = CWSavings(CWDepot(0, n), n) / cwspeed

                                        If CInt(dThroughTime * 60) = 0 And CWSavings(CWDepot(0, n), n) > 0 And minTimebtwnStops <> "" Then
                                            dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                            '--------------------------------------------------------------------------
                            '           Time windows stop i to stop j or i to i+1 if stop j not inserted

                            'closure time = distance between stops i and j + dwell time of kr/tt miles at stop i

                            If nDepot = 0 Then

                                ' Leg between i and n under the pathway-first, larger-index-first
                                ' rules, with the minimum gap. It is passed as dStopTime.
                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If


                                Else

                                    If dclosureDist > dThroughDist Then

                                        cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                        dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                        dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                        End If

                        ' In the hot-shot walk, only this first-stop check depends on
                        ' Logix_ExtendedTemp. The last-stop and middle-stop checks below always
                        ' call TimeWindows.
                        If Logix_ExtendedTemp >= 1 Then

                            rank = 0
                            carton = 0
                            weight = 0
                            cube = 0

                            SCFrank = 0
                            SCFcarton = 0
                            SCFweight = 0
                            SCFcube = 0

                            TWCarton = 9999
                            TWWeight = 9999

                            ' "Qu" mode takes the counts from CWNotes row 2 and any other mode
                            ' from row 4, matching the backhaul branch.
                            If SplitLoadON_Qu_OR_Size = "Qu" Then
                                StpTmi = TPCIStpTmi
                                StpTmj = TPCIStpTmj
                            Else
                                StpTmi = NCIStpTmi
                                StpTmj = NCIStpTmj
                            End If

                            If RowSitenamei = RowSitenamej Then
                                dFxStopTm = 0
                            Else
                                dFxStopTm = FxStopTm
                            End If

                            '2222 through stop

                            If TimeWindows(iPrdts, CurrentOptPosition, depotname, intRoute, CurrentOptPosition, dclosureDist, dThroughDist, 0, "", "", "", "", "", "", "", "", 0, dclosureTime, dThroughTime, dStopTime, 0, _
                               dFxStopTm + CInt(StpTmi * VrStopTm), dFxStopTm + CInt(StpTmj * VrStopTm), StartTime, HrsDay, DrvTm, Layover, _
                               rank, carton, weight, cube, SCFcube, SCFweight, 0, SCFrank, SCFcarton, "", TWWeight, TWCarton, 2222, boolOpenTime, "", "", 0) = -1 Then

                                If mDiagnostics = True Then
                                    tmwindowdiagnostics(CStr(dclosureDist), CStr(dThroughDist))
                                End If

                                InsertStopTimeWindows = -1
                                Exit Function

                            End If


                            ' Among the hot-shot sections, only this one copies times and runs the
                            ' cross-dock test inside the Logix_ExtendedTemp block. With the flag
                            ' below 1, the first stop writes no CWTime rows.
                            If CWTime(1, 0) > 0 Then
                                CWTime(3, dclosureDist) = CWTime(1, 0)
                            End If

                            If CWTime(2, 0) > 0 Then
                                CWTime(4, dclosureDist) = CWTime(2, 0)
                            End If

                            If CWTime(3, 0) > 0 Then
                                CWTime(3, dThroughDist) = CWTime(3, 0)
                            End If

                            If CWTime(4, 0) > 0 Then
                                CWTime(4, dThroughDist) = CWTime(4, 0)
                            End If

                            ' NxtStopDeptID is Stopi, so this test can fire only when the pair
                            ' starts at Stopi. That happens in the Stopi-first and Stopx-first
                            ' cases, never in the i-and-successor case.
                            If dclosureDist = NxtStopDeptID And CrossDockON = True Then

                                If (CWTime(4, dThroughDist) - CWTime(3, dclosureDist)) * 24 >= (CWRoutes(7, 0) / 60) Then
                                    CWRoutes(7, 0) = 0
                                    CWRoutes(4, 0) = 0
                                End If

                            End If

                        End If

                        ' Leaves the scan once the first stop is handled, whether or not a check
                        ' ran. n already names the next stop, so the outer pass either finds it or
                        ' ends on 0. A single-stop route is handled here only, because the
                        ' last-stop test is never reached for it.
                        Exit For

                    End If

                    ' Handles the last stop of the route: the walk has reached i and it equals
                    ' CWRoutes(2, intRoute).
                    If n = i And CWRoutes(2, intRoute) = i Then

                        '-------------------------------------------------------------------
                        '           last stop of the route back to the depot (HOTSHOT)
                        '-------------------------------------------------------------------
                        If sRndTrip = True Then

                            ' This runs before dclosureDist is reassigned further down. The return
                            ' leg is therefore timed from the stop that an earlier pass of the
                            ' walk left in dclosureDist (Stopi if no pass has set it), not from i.
                            ' Moving this block below the reassignment would change which leg is
                            ' timed.
                            cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dclosureDist), iPrdts)
                            dclosureTime = CWDistance(iPrdts + nDepot, dclosureDist) / CDbl(cwspeed)

                        Else

                            If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then
                                dclosureTime = 0
                            End If

                            If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then

                                cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dclosureDist), iPrdts)
                                dclosureTime = CWDistance(iPrdts + nDepot, dclosureDist) / CDbl(cwspeed)

                            End If

                        End If

                        ' If Stopi is the last stop, the pair is Stopi and Stopx. Otherwise it is
                        ' i and the stop after it.
                        If Stopi = i Then

                            ' Stopi is the route's last stop here. n becomes whatever CWDepot
                            ' lists after Stopi, and the pair is Stopi then Stopx.
                            n = CWDepot(0, i)

                            TPCIStpTmi = CWNotes(2, Stopi)
                            TPCIStpTmj = CWNotes(2, Stopx)

                            NCIStpTmi = CWNotes(4, Stopi)
                            NCIStpTmj = CWNotes(4, Stopx)

                            dclosureDist = Stopi
                            dThroughDist = Stopx

                            ' With no stop after Stopi, the through leg is the return from Stopx
                            ' via CWDistance row iPrdts + nDepot. Without sRndTrip, the code test
                            ' reads Stopi's CWTime(0, ·) entry.
                            If CInt(CWDepot(0, i)) = 0 Then

                                If sRndTrip = True Then

                                    cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dThroughDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts + nDepot, dThroughDist) / CDbl(cwspeed)

                                Else

                                    If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then
                                        dThroughTime = 0
                                    End If

                                    If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dThroughDist), iPrdts)
                                        dThroughTime = CWDistance(iPrdts + nDepot, dThroughDist) / CDbl(cwspeed)

                                    End If

                                End If

                            ElseIf nDepot = 0 Then

                                ' If CWDepot does list a stop after Stopi, the through leg runs
                                ' from Stopx to it in larger-index-first order, with no minimum
                                ' gap.
                                If dThroughDist > CInt(CWDepot(0, i)) Then

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, i)), iPrdts)
                                    dThroughTime = CWSavings(dThroughDist, CWDepot(0, i)) / cwspeed

                                Else

                                    cwspeed = VariableSpeed(CWSavings(CWDepot(0, i), dThroughDist), iPrdts)
                                    dThroughTime = CWSavings(CWDepot(0, i), dThroughDist) / cwspeed

                                End If

                            Else

                                If CWPathway(dThroughDist, CWDepot(0, i)) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dThroughDist, CWDepot(0, i)), iPrdts)
                                    dThroughTime = CWPathway(dThroughDist, CWDepot(0, i)) / cwspeed

                                Else

                                    If dThroughDist > CInt(CWDepot(0, i)) Then

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, i)), iPrdts)
                                        dThroughTime = CWSavings(dThroughDist, CWDepot(0, i)) / cwspeed

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(CWDepot(0, i), dThroughDist), iPrdts)
                                        dThroughTime = CWSavings(CWDepot(0, i), dThroughDist) / cwspeed

                                    End If

                                End If

                            End If

                            '-----------------------------------------------------------------------
                            '           stop i to stop j
                            '-----------------------------------------------------------------------
                            If nDepot = 0 Then

                                ' Leg between Stopi and Stopx, with the minimum gap. It is the
                                ' same computation the other Stopi-first sections make.
                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    If dclosureDist > dThroughDist Then

                                        cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                        dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                        dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                        Else

                            ' When n is 0, dThroughDist becomes 0 and the pair is i with index 0.
                            n = CWDepot(0, i)

                            TPCIStpTmi = CWNotes(2, i)
                            TPCIStpTmj = CWNotes(2, n)

                            NCIStpTmi = CWNotes(4, i)
                            NCIStpTmj = CWNotes(4, n)

                            dclosureDist = i
                            dThroughDist = n

                            ' With no stop after i, dThroughDist is 0. The return leg is read at
                            ' i's column of row iPrdts + nDepot, and the code comes from i.
                            If CInt(CWDepot(0, i)) = 0 Then

                                If sRndTrip = True Then

                                    cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dclosureDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts + nDepot, dclosureDist) / CDbl(cwspeed)

                                Else

                                    If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then
                                        dThroughTime = 0
                                    End If

                                    If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dclosureDist), iPrdts)
                                        dThroughTime = CWDistance(iPrdts + nDepot, dclosureDist) / CDbl(cwspeed)

                                    End If

                                End If

                            ElseIf nDepot = 0 Then

                                ' Unlike the first-stop and middle-stop sections, dThroughTime
                                ' here is the leg from i to n. That is the same leg dStopTime gets
                                ' below, and here it gets no minimum gap.
                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dThroughTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dThroughTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                End If

                            ElseIf CWPathway(dclosureDist, dThroughDist) < 0 Then

                                ' A negative pathway entry falls back to CWSavings, read with the
                                ' larger index first.
                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dThroughTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dThroughTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                End If

                            Else

                                ' A pathway entry of 0 or more is used with no minimum gap. The
                                ' stop-to-stop leg computed next applies the gap to the same
                                ' distance.
                                cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                dThroughTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                            End If

                            ' dStopTime for i and n follows the pathway-first, larger-index-first
                            ' rules, with the minimum gap.
                            If nDepot = 0 Then

                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    If dclosureDist > dThroughDist Then

                                        cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                        dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                        dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                        End If

                        ' The last-stop and middle-stop calls pick only the i count by mode;
                        ' StpTmj is set only in the first-stop section.
                        If SplitLoadON_Qu_OR_Size = "Qu" Then
                            StpTmi = TPCIStpTmi
                        Else
                            StpTmi = NCIStpTmi
                        End If

                        If RowSitenamei = RowSitenamej Then
                            dFxStopTm = 0
                        Else
                            dFxStopTm = FxStopTm
                        End If

                        ' Load figures here come from the route totals in CWRoutes row 0, not the
                        ' zeroed values the earlier calls use.
                        rank = CWRoutes(8, 0)
                        ' In this call, carton, cube, SCFcarton and SCFweight are 0. rank comes
                        ' from CWRoutes(8, 0), weight from CWRoutes(4, 0), SCFrank from
                        ' CWRoutes(3, 0), SCFcube from CWRoutes(7, 0) and TWWeight from
                        ' CWRoutes(5, 0).
                        carton = 0
                        weight = CWRoutes(4, 0)

                        ' At a confidence level of 99.9 or more, the fixed stop time is taken off
                        ' the route total and the variable time added. For example, 100 - 15 + 10
                        ' = 95. Below that level, CWRoutes(4, 0) passes through unchanged.
                        If initialConfidenceLevel >= 99.9 Then
                            weight = weight - dFxStopTm + CInt(StpTmi * VrStopTm)
                        End If

                        cube = 0

                        SCFrank = CWRoutes(3, 0)
                        SCFcarton = 0
                        TWWeight = CWRoutes(5, 0)
                        ' TWCarton is the sum of two route totals and uses CWRoutes(4, 0) before
                        ' the weight adjustment above. For example, 30 + 20 = 50.
                        TWCarton = CWRoutes(5, 0) + CWRoutes(4, 0)

                        SCFcube = CWRoutes(7, 0)
                        SCFweight = 0

                        ' Cleared before the call, so if TimeWindows leaves these unset, the
                        ' copies below skip them instead of reusing an earlier pair's times.
                        CWTime(1, 0) = 0
                        CWTime(2, 0) = 0
                        CWTime(3, 0) = 0
                        CWTime(4, 0) = 0

                        '2222 through stop

                        If TimeWindows(iPrdts, CurrentOptPosition, depotname, intRoute, CurrentOptPosition, dclosureDist, dThroughDist, 0, "", "", "", "", "", "", "", "", 0, dclosureTime, dThroughTime, dStopTime, 0, _
                           dFxStopTm + CInt(StpTmi * VrStopTm), dFxStopTm + CInt(StpTmj * VrStopTm), StartTime, HrsDay, DrvTm, Layover, _
                           rank, carton, weight, cube, SCFcube, SCFweight, 0, SCFrank, SCFcarton, "", TWWeight, TWCarton, 2222, boolOpenTime, "", "", 0) = -1 Then

                            ' This rejection returns without calling tmwindowdiagnostics, unlike
                            ' the other failure paths.
                            InsertStopTimeWindows = -1
                            Exit Function

                        End If


                        If CWTime(1, 0) > 0 Then
                            CWTime(3, dclosureDist) = CWTime(1, 0)
                        End If

                        If CWTime(2, 0) > 0 Then
                            CWTime(4, dclosureDist) = CWTime(2, 0)
                        End If

                        If CWTime(3, 0) > 0 Then
                            CWTime(3, dThroughDist) = CWTime(3, 0)
                        End If

                        If CWTime(4, 0) > 0 Then
                            CWTime(4, dThroughDist) = CWTime(4, 0)
                        End If

                        If dclosureDist = NxtStopDeptID And CrossDockON = True Then

                            If (CWTime(4, dThroughDist) - CWTime(3, dclosureDist)) * 24 >= (CWRoutes(7, 0) / 60) Then
                                CWRoutes(7, 0) = 0
                                CWRoutes(4, 0) = 0
                            End If


                        End If


                        ' Move the walk to the stop after i before leaving the inner loop.
                        n = CWDepot(0, i)

                        ' Leaves the scan with n already moved to the stop after i. The outer loop
                        ' then rescans from stop 1 for that stop, or stops if n is 0.
                        Exit For

                    End If

                    ' Handles a middle stop: the walk has reached i, which is neither the first
                    ' nor the last stop of the route.
                    If n = i Then

                        If Stopi = i Then

                            ' A middle stop that is Stopi: the pair is again Stopi then Stopx, and
                            ' n moves to the stop after Stopi.
                            n = CWDepot(0, i)

                            TPCIStpTmi = CWNotes(2, Stopi)
                            TPCIStpTmj = CWNotes(2, Stopx)

                            NCIStpTmi = CWNotes(4, Stopi)
                            NCIStpTmj = CWNotes(4, Stopx)

                            dclosureDist = Stopi
                            dThroughDist = Stopx
                            '-------------------------------------------------------------------
                            '           insert stops i to depot with time windows and priority
                            '           stops (HOTSHOT)
                            '-------------------------------------------------------------------
                            If i = CInt(CWDepot(0, i)) Then

                                ' This arm runs only when CWDepot lists i as its own successor.
                                ' The arrival leg then comes from CWDistance row iPrdts + nDepot
                                ' at Stopi, with codes 10, 2 and 3 zeroing it and codes 4 and 1
                                ' timing it.
                                If sRndTrip = True Then

                                    cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dclosureDist), iPrdts)
                                    dclosureTime = CWDistance(iPrdts + nDepot, dclosureDist) / CDbl(cwspeed)

                                    '-----------------------------------------------------------------
                                Else

                                    If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then

                                        dclosureTime = 0

                                    End If

                                    If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dclosureDist), iPrdts)
                                        dclosureTime = CWDistance(iPrdts + nDepot, dclosureDist) / CDbl(cwspeed)

                                    End If
                                End If
                            Else

                                ' dStopTime has not yet been recomputed for this stop, so the
                                ' arrival leg reuses the stop-to-stop time from the earlier pass
                                ' of the walk. It is 0 if no earlier pass set it. Moving the
                                ' dStopTime blocks above this line would change the result.
                                dclosureTime = dStopTime

                            End If

                            '-------------------------------------------------------------------
                            If CInt(CWDepot(0, i)) = 0 Then
                                ' The speed is taken before the round-trip test, so both branches
                                ' divide by the same value.
                                cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dThroughDist), iPrdts)
                                If sRndTrip = True Then

                                    dThroughTime = CWDistance(iPrdts + nDepot, dThroughDist) / CDbl(cwspeed)
                                    '-----------------------------------------------------------------
                                Else

                                    ' The code tested here is Stopi's entry, the closure stop, not
                                    ' the through stop's.
                                    If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then

                                        dThroughTime = 0

                                    End If

                                    If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then

                                        dThroughTime = CWDistance(iPrdts + nDepot, dThroughDist) / CDbl(cwspeed)

                                    End If
                                End If

                            ElseIf nDepot = 0 Then

                                ' When Stopi has a successor, the through leg runs from Stopx to
                                ' that stop. It prefers the pathway entry when depots are in use,
                                ' and gets no minimum gap.
                                If dThroughDist > CInt(CWDepot(0, i)) Then

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, i)), iPrdts)
                                    dThroughTime = CWSavings(dThroughDist, CWDepot(0, i)) / cwspeed

                                Else

                                    cwspeed = VariableSpeed(CWSavings(CWDepot(0, i), dThroughDist), iPrdts)
                                    dThroughTime = CWSavings(CWDepot(0, i), dThroughDist) / cwspeed

                                End If

                            Else

                                If CWPathway(dThroughDist, CWDepot(0, i)) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dThroughDist, CWDepot(0, i)), iPrdts)
                                    dThroughTime = CWPathway(dThroughDist, CWDepot(0, i)) / cwspeed

                                Else

                                    If dThroughDist > CInt(CWDepot(0, i)) Then

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, CWDepot(0, i)), iPrdts)
                                        dThroughTime = CWSavings(dThroughDist, CWDepot(0, i)) / cwspeed

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(CWDepot(0, i), dThroughDist), iPrdts)
                                        dThroughTime = CWSavings(CWDepot(0, i), dThroughDist) / cwspeed

                                    End If

                                End If

                            End If

                            '-----------------------------------------------------------------------
                            '            stop x to stop i or x to x+1 if stop i not inserted
                            '-----------------------------------------------------------------------

                            If nDepot = 0 Then

                                ' The Stopi-to-Stopx leg computed here stays in dStopTime, and the
                                ' next middle-stop pass takes it as its arrival leg.
                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    If dclosureDist > dThroughDist Then

                                        cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                        dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                        dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                            If nDepot = 0 Then

                                If dclosureDist > dThroughDist Then

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    If dclosureDist > dThroughDist Then

                                        cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                        dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                        dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                        Else

                            '--------------------------------------------------------------------------
                            '           insert stops i to depot with time windows (HOTSHOT)
                            '--------------------------------------------------------------------------

                            n = CWDepot(0, i)

                            ' The pair is i and its successor. With no successor, n is 0 and
                            ' CWNotes column 0 is read.
                            TPCIStpTmi = CWNotes(2, i)
                            TPCIStpTmj = CWNotes(2, n)

                            NCIStpTmi = CWNotes(4, i)
                            NCIStpTmj = CWNotes(4, n)

                            dclosureDist = i
                            dThroughDist = n

                            If i = CInt(CWDepot(0, i)) Then

                                If sRndTrip = True Then

                                    ' This arm reads CWDistance row iPrdts, while the
                                    ' self-successor arm of the Stopi case reads row iPrdts +
                                    ' nDepot. The two agree when nDepot is 0.
                                    cwspeed = VariableSpeed(CWDistance(iPrdts, dclosureDist), iPrdts)
                                    dclosureTime = CWDistance(iPrdts, dclosureDist) / CDbl(cwspeed)

                                    '-----------------------------------------------------------------
                                Else
                                    If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then
                                        dclosureTime = 0
                                    End If

                                    If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts, dclosureDist), iPrdts)
                                        dclosureTime = CWDistance(iPrdts, dclosureDist) / CDbl(cwspeed)

                                    End If
                                End If
                            Else

                                ' As in the branch above, dStopTime still holds the leg worked out
                                ' on the earlier pass of the walk, so the arrival leg to i takes
                                ' that value.
                                dclosureTime = dStopTime

                            End If

                            ' With no stop after i, the through leg is i's own distance in row
                            ' iPrdts. The last-stop section uses row iPrdts + nDepot in the same
                            ' situation.
                            If CInt(CWDepot(0, i)) = 0 Then

                                If sRndTrip = True Then

                                    cwspeed = VariableSpeed(CWDistance(iPrdts, dclosureDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts, dclosureDist) / CDbl(cwspeed)
                                    '-----------------------------------------------------------------
                                Else

                                    If CWTime(0, dclosureDist) = 4 Or CWTime(0, dclosureDist) = 1 Then

                                        dThroughTime = 0

                                    End If

                                    If CWTime(0, dclosureDist) = 10 Or CWTime(0, dclosureDist) = 2 Or CWTime(0, dclosureDist) = 3 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts, dclosureDist), iPrdts)
                                        dThroughTime = CWDistance(iPrdts, dclosureDist) / CDbl(cwspeed)

                                    End If
                                End If

                            ElseIf CInt(CWDepot(0, n)) = 0 Then

                                ' n is the end of the chain, so its return leg uses row iPrdts +
                                ' nDepot, with the code read from n.
                                If sRndTrip = True Then

                                    '-----------------------------------------------------------------
                                    cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dThroughDist), iPrdts)
                                    dThroughTime = CWDistance(iPrdts + nDepot, dThroughDist) / CDbl(cwspeed)

                                Else

                                    If CWTime(0, dThroughDist) = 4 Or CWTime(0, dThroughDist) = 1 Then
                                        dThroughTime = 0
                                    End If

                                    If CWTime(0, dThroughDist) = 10 Or CWTime(0, dThroughDist) = 2 Or CWTime(0, dThroughDist) = 3 Then

                                        cwspeed = VariableSpeed(CWDistance(iPrdts + nDepot, dThroughDist), iPrdts)
                                        dThroughTime = CWDistance(iPrdts + nDepot, dThroughDist) / CDbl(cwspeed)

                                    End If


                                End If

                            ElseIf nDepot = 0 Then

                                ' The through leg runs from n to its successor and gets the
                                ' minimum gap. For example, n 6 and successor 2 read CWSavings(6,
                                ' 2).
                                If n > CInt(CWDepot(0, n)) Then

                                    cwspeed = VariableSpeed(CWSavings(n, CWDepot(0, n)), iPrdts)
                                    dThroughTime = CWSavings(n, CWDepot(0, n)) / cwspeed

                                    If CInt(dThroughTime * 60) = 0 And CWSavings(n, CWDepot(0, n)) > 0 And minTimebtwnStops <> "" Then
                                        dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(CWDepot(0, n), n), iPrdts)
                                    dThroughTime = CWSavings(CWDepot(0, n), n) / cwspeed

                                    If CInt(dThroughTime * 60) = 0 And CWSavings(CWDepot(0, n), n) > 0 And minTimebtwnStops <> "" Then
                                        dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If

                            Else

                                If CWPathway(n, CWDepot(0, n)) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(n, CWDepot(0, n)), iPrdts)
                                    dThroughTime = CWPathway(n, CWDepot(0, n)) / cwspeed

                                    If CInt(dThroughTime * 60) = 0 And CWPathway(n, CWDepot(0, n)) > 0 And minTimebtwnStops <> "" Then
                                        dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    If n > CInt(CWDepot(0, n)) Then

                                        cwspeed = VariableSpeed(CWSavings(n, CWDepot(0, n)), iPrdts)
                                        dThroughTime = CWSavings(n, CWDepot(0, n)) / cwspeed

                                        If CInt(dThroughTime * 60) = 0 And CWSavings(n, CWDepot(0, n)) > 0 And minTimebtwnStops <> "" Then
                                            dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else

                                        cwspeed = VariableSpeed(CWSavings(CWDepot(0, n), n), iPrdts)
                                        dThroughTime = CWSavings(CWDepot(0, n), n) / cwspeed

                                        If CInt(dThroughTime * 60) = 0 And CWSavings(CWDepot(0, n), n) > 0 And minTimebtwnStops <> "" Then
                                            dThroughTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If


                            '--------------------------------------------------------------------------
                            ''           Time windows stop i to stop j or i to i+1 if stop j not inserted

                            'closure time = distance between stops i and j + dwell time of kr/tt miles at stop i

                            If nDepot = 0 Then


                                ' The test is written the other way round here, but CWSavings is
                                ' still read with the larger index first. For example, i 5 and n 8
                                ' read CWSavings(8, 5). Equal indices take the Else and read the
                                ' diagonal.
                                If dThroughDist > dclosureDist Then

                                    cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                    dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                Else

                                    cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If

                                End If


                            Else

                                If CWPathway(dclosureDist, dThroughDist) >= 0 Then

                                    cwspeed = VariableSpeed(CWPathway(dclosureDist, dThroughDist), iPrdts)
                                    dStopTime = CWPathway(dclosureDist, dThroughDist) / cwspeed

                                    If CInt(dStopTime * 60) = 0 And CWPathway(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                        dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                    End If


                                Else

                                    If dThroughDist > dclosureDist Then

                                        cwspeed = VariableSpeed(CWSavings(dThroughDist, dclosureDist), iPrdts)
                                        dStopTime = CWSavings(dThroughDist, dclosureDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dThroughDist, dclosureDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    Else
                                        cwspeed = VariableSpeed(CWSavings(dclosureDist, dThroughDist), iPrdts)
                                        dStopTime = CWSavings(dclosureDist, dThroughDist) / cwspeed

                                        If CInt(dStopTime * 60) = 0 And CWSavings(dclosureDist, dThroughDist) > 0 And minTimebtwnStops <> "" Then
                                            dStopTime = CType(minTimebtwnStops, Decimal) / 60
                                        End If

                                    End If

                                End If

                            End If

                        End If

                        If SplitLoadON_Qu_OR_Size = "Qu" Then
                            StpTmi = TPCIStpTmi
                        Else
                            StpTmi = NCIStpTmi
                        End If

                        If RowSitenamei = RowSitenamej Then
                            dFxStopTm = 0
                        Else
                            dFxStopTm = FxStopTm
                        End If

                        ' The same route totals as in the last-stop call fill these argument
                        ' slots. Only the weight adjustment below differs.
                        rank = CWRoutes(8, 0)
                        carton = 0
                        weight = CWRoutes(4, 0)

                        ' Unlike the last-stop case, the middle-stop case always applies this
                        ' adjustment, with no confidence-level check.
                        weight = weight - dFxStopTm + CInt(StpTmi * VrStopTm)

                        cube = 0

                        SCFrank = CWRoutes(3, 0)
                        SCFcarton = 0
                        TWWeight = CWRoutes(5, 0)
                        ' The sum uses CWRoutes(4, 0) as it stands now, not the adjusted weight.
                        ' After a cross-dock clear, it reduces to CWRoutes(5, 0).
                        TWCarton = CWRoutes(5, 0) + CWRoutes(4, 0)

                        SCFcube = CWRoutes(7, 0)
                        SCFweight = 0


                        '2222 Through stop insertion 

                        If TimeWindows(iPrdts, CurrentOptPosition, depotname, intRoute, CurrentOptPosition, dclosureDist, dThroughDist, 0, "", "", "", "", "", "", "", "", 0, dclosureTime, dThroughTime, dStopTime, 0, _
                           dFxStopTm + CInt(StpTmi * VrStopTm), dFxStopTm + CInt(StpTmj * VrStopTm), StartTime, HrsDay, DrvTm, Layover, _
                           rank, carton, weight, cube, SCFcube, SCFweight, 0, SCFrank, SCFcarton, "", TWWeight, TWCarton, 2222, boolOpenTime, "", "", 0) = -1 Then

                            If mDiagnostics = True Then
                                tmwindowdiagnostics(CStr(dclosureDist), CStr(dThroughDist))
                            End If

                            InsertStopTimeWindows = -1
                            Exit Function

                        End If


                        '-------------------------------------------------------
                        'If processing is successful then continue
                        'If no Time window is insserted the else condition  converts the boolean to zero
                        If CWTime(1, 0) > 0 Then
                            CWTime(3, dclosureDist) = CWTime(1, 0)
                        End If

                        If CWTime(2, 0) > 0 Then
                            CWTime(4, dclosureDist) = CWTime(2, 0)
                        End If

                        If CWTime(3, 0) > 0 Then
                            CWTime(3, dThroughDist) = CWTime(3, 0)
                        End If

                        If CWTime(4, 0) > 0 Then
                            CWTime(4, dThroughDist) = CWTime(4, 0)
                        End If

                        ' For a middle stop, this test can fire only on the Stopi arm, where
                        ' dclosureDist is Stopi. On the i-and-successor arm, dclosureDist is i,
                        ' which differs from Stopi there.
                        If dclosureDist = NxtStopDeptID And CrossDockON = True Then

                            If (CWTime(4, dThroughDist) - CWTime(3, dclosureDist)) * 24 >= (CWRoutes(7, 0) / 60) Then
                                CWRoutes(7, 0) = 0
                                CWRoutes(4, 0) = 0
                            End If

                        End If

                        ' Move the walk to the stop after i. The Exit For below hands control back
                        ' to the outer loop, which rescans from stop 1 for the new n. A 0 here
                        ' ends the walk.
                        n = CWDepot(0, i)

                        Exit For

                    End If


                    If n = 0 Then
                        Exit For
                    End If
                Next

                ' n is 0 once the last handled stop points to no further stop; that ends the walk.
                If n = 0 Then
                    Exit For
                End If

            Next

            '---------------------------------------------------------------------------------------------------------


        End If

        ' Also reached when no pair matched, when Logix_ExtendedTemp is below 1 in the backhaul
        ' branch, or when the walk ran out of passes.
        InsertStopTimeWindows = 1

    End Function


End Class
