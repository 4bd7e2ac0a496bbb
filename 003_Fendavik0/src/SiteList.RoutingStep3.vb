' Decides whether two stops, given as the indexes maxCW3i and maxCW3j, may be joined on one route,
' using routing arrays shared across the SiteList control. RoutingStep3Test reads pair and depot
' mileage from CWSavings, CWPathway and CWDistance, stop codes and times from CWTime, built routes
' from CWRoutes and CWQuantity, and route types from RteCommType and RteVehType. It checks, in
' this order: stop codes, interstop and out-of-route mileage, time order, first and last stop
' rules, pickup and delivery mixing, commodity and vehicle types, and then load, stop count, hours
' and time windows. It returns 1 to accept, -1 to refuse and -2 to refuse on out-of-route mileage.
' Most refusals return only when mCurrentSolutionID is 8 and mRouting is set; otherwise they set
' the local flag pNewStop and checking goes on, and a path that ends without assigning a result
' returns the Integer default 0.
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class SiteList
    Inherits UserControl

#Region "Methods"
    ''' <summary>
    ''' The result comes from a fixed sequence of checks, each of which can exit early, and the
    ''' order matters because later checks read w, k, j, oj, i, cwDay and the split thresholds set
    ''' by earlier steps. cw3Prdts is the first index of every CWDistance lookup and is also passed
    ''' to VariableSpeed and TimeWindows. cw3Speed, cw3HrsDay, cw3DrvTm and i3Cube are ByVal and are
    ''' overwritten locally without reaching the caller; opt3Quantity is ByRef but is only read.
    ''' cwCurrentOptPosition picks the CWTime(2, …) limit used by the round-trip minute checks.
    ''' </summary>
    Public Function RoutingStep3Test(ByVal cw3Prdts As Integer, ByVal RowSitenamei As String, ByVal RowSitenamej As String, ByVal maxCW3i As Integer, ByVal maxCW3j As Integer, ByVal Row3Quantityi As Double, ByVal Row3Quantityj As Double, ByVal Row3Prdti As Double, ByVal Row3Prdtj As Double, ByVal cw3StopCommTypei As String, ByVal cw3StopCommTypej As String, ByVal cw3StopVehTypei As String, ByVal cw3StopVehTypej As String, ByRef opt3Quantity As Double, ByVal cw3Speed As Decimal, ByVal cw3StpTm As Decimal, ByVal cw3HrsDay As Decimal, ByVal cw3FxStopTm As Integer, ByVal i3Cube As Double, ByVal Split3Min As Integer, ByVal Stop3Test As Integer, ByVal Split3Limit As Integer, ByVal cw3DrvTm As Decimal, ByVal cwLayover As Boolean, ByVal cwMaxStops As Boolean, ByVal cwStartTime As String, ByVal cwEndTime As String, ByVal cwCurrentOptDC As Integer, ByVal cwCurrentOptPosition As Integer, ByVal boolOpenTime As Boolean) As Integer
        ' i and oj are stop indexes read from row 0 and column 0 of CWSavings for maxCW3i and
        ' maxCW3j, and 0 in either means no such stop. k, w and j are route indexes found by the
        ' CWRoutes scan, and 0 means no route matched.
        Dim i As Integer
        Dim oj As Integer
        Dim k As Integer
        Dim j As Integer
        Dim w As Integer
        Dim m As Integer
        ' cwDay holds the per-route stop-count limit that is compared with CWRoutes row 6. It
        ' takes the incoming cw3HrsDay when cwMaxStops is on, and is 9999 otherwise, so the
        ' stop-count tests never bind.
        Dim cwDay As Decimal
        Dim intinjRoutei As Integer
        Dim intinjRoutej As Integer
        ' These travel times are in hours. CWStarti and CWStartj are the depot-side legs to the i
        ' and j ends, and CWStartij is the leg between the two stops. Checks against minute values
        ' multiply them by 60.
        Dim CWStarti As Decimal
        Dim CWStartj As Decimal
        Dim CWStartij As Decimal
        ' This holds the fixed stop minutes charged for the join. It is set to 0 when both rows
        ' name the same site and to cw3FxStopTm otherwise. Until one of those assignments runs it
        ' keeps the Integer default 0.
        Dim cw3FxStopTmi As Integer
        ' This is the number of stops the join adds to an existing route's CWRoutes row 6 count:
        ' 1, or 0 when both rows name the same site.
        Dim cw3AddedStops As Integer
        ' The next variables are the route-side figures handed to TimeWindows. They come from
        ' CWRoutes: start minutes from row 5, stored minutes from row 4, end windows from row 8
        ' and fixed stop minutes from row 7. For a route not yet built they are zeroed, and
        ' iEndWindowi and iEndWindowj are set to 9999.
        Dim iEndWindowi As Integer
        Dim iEndWindowj As Integer
        Dim cwEndWindowi As Integer
        Dim cwEndWindowj As Integer
        Dim tmWindowStorage1 As Integer
        Dim tmWindowStorage2 As Integer
        Dim RouteFxStopTmi As Integer
        Dim RouteFxStopTmj As Integer
        ' This flag is set only when j's depot entry is nonzero, i has a usable depot distance and
        ' mOutofRouteMileagePercentage is above 100. It switches the out-of-route test to the
        ' averaged ratio.
        Dim bToCWOutofRouteTest As Boolean = False
        ' These flags turn True when one type string carries a "*" and the other starts with the
        ' text before it. A True value lets two differing type strings pass. Each branch compares
        ' only one pair of types, so the flags never carry a match over from another comparison.
        Dim bSameCommType As Boolean = False
        Dim bSamevehType As Boolean = False
        ' This is the refusal flag. Any failed check that does not return sets it to -1. It is
        ' read only at the final decisions of the new-route and single-route paths, where -1
        ' returns -1 in solution 8 routing and otherwise lets the method end with 0.
        Dim pNewStop As Integer = 0
        ' The m variables take a stop's quantity and size when its CWTime(0) code is 1, and the c
        ' variables take them when the code is above 1 and not 5 to 9. Any other code leaves both
        ' at 0, so that stop adds nothing to the bucket capacity tests.
        Dim Row3Quantityim As Double = 0
        Dim Row3Quantityjm As Double = 0
        Dim Row3Quantityic As Double = 0
        Dim Row3Quantityjc As Double = 0
        Dim Row3Prdtim As Double = 0
        Dim Row3Prdtjc As Double = 0
        Dim Row3Prdtic As Double = 0
        Dim Row3Prdtjm As Double = 0
        ' This is the amount used for service time: the amount multiplied by cw3StpTm gives
        ' minutes at the stop. It is taken from the quantity or the size argument according to
        ' SplitLoadON_Qu_OR_Size.
        Dim dblRow3Quantityi As Double = 0
        Dim dblRow3Quantityj As Double = 0
        'Out of Route Mileage is in Mileage Units +100%

        If i3Cube > 0 Then
            i3Cube = i3Cube
        ElseIf i3Cube < 0 Then
            ' A negative i3Cube is read as a scaled value, so -250 becomes 2.5. A positive value
            ' is kept as it is. Zero stays 0, and the size limit later becomes unbounded.
            i3Cube = i3Cube / -100
        End If
        'Stop3Test  1 Min only if stop does not meet Min , ignore Max      2 Min ok, Max   
        If mDiagnostics Then
            ' When dSiteName contains "Test", "From " with i's site name and "To " with j's site
            ' name, a blank separator line is logged before this pair's messages.
            If dSiteName.Contains("Test") And dSiteName.Contains("From " & RowSitenamei) And dSiteName.Contains("To " & RowSitenamej) Then
                lbxDiagnostics.Items.Add("  ")
            End If
        End If

        Dim decOutOfRouteMiles As Decimal
        ' A percentage above 100 becomes its excess over 100, so 150 gives 50. A value of 100 or
        ' less is kept, so 40 stays 40. The mileage tests compare their ratios with this value
        ' divided by 100.
        If mOutofRouteMileagePercentage > 100 Then
            decOutOfRouteMiles = mOutofRouteMileagePercentage - 100
        Else
            decOutOfRouteMiles = mOutofRouteMileagePercentage
        End If
        ' Only the exact value "Qu" selects quantities. Any other setting, including an empty one,
        ' uses the size values Row3Prdti and Row3Prdtj for service time.
        If SplitLoadON_Qu_OR_Size = "Qu" Then
            dblRow3Quantityi = Row3Quantityi
            dblRow3Quantityj = Row3Quantityj
        Else
            dblRow3Quantityi = Row3Prdti
            dblRow3Quantityj = Row3Prdtj
        End If
        ' The condition is an exclusive or: the pair is refused when exactly one stop is coded 10.
        ' Two code-10 stops pass here, and so do two stops that are not coded 10.
        If (CWTime(0, maxCW3i) = 10 And Not CWTime(0, maxCW3j) = 10) Or (Not CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then
            pNewStop = -1
            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                RoutingStep3Test = -1
                Exit Function
            End If
        End If

        ' Code 1 puts the whole quantity and size in the m bucket and clears the c bucket. The
        ' blocks that follow do the same for j and for the c bucket.
        If CWTime(0, maxCW3i) = 1 Then
            Row3Quantityim = Row3Quantityi
            Row3Quantityic = 0
            Row3Prdtim = Row3Prdti
            Row3Prdtic = 0
        End If
        If CWTime(0, maxCW3j) = 1 Then
            Row3Quantityjm = Row3Quantityj
            Row3Quantityjc = 0
            Row3Prdtjm = Row3Prdtj
            Row3Prdtjc = 0
        End If
        ' Codes 2, 3, 4, 10 and any other code above 9 go to the c bucket. Codes 5 to 9 are
        ' excluded here, and they are also excluded from the later c-bucket capacity tests.
        If CWTime(0, maxCW3i) > 1 And Not CWTime(0, maxCW3i) = 5 And Not CWTime(0, maxCW3i) = 6 And Not CWTime(0, maxCW3i) = 7 And Not CWTime(0, maxCW3i) = 8 And Not CWTime(0, maxCW3i) = 9 Then
            Row3Quantityic = Row3Quantityi
            Row3Quantityim = 0
            Row3Prdtic = Row3Prdti
            Row3Prdtim = 0
        End If
        If CWTime(0, maxCW3j) > 1 And Not CWTime(0, maxCW3j) = 5 And Not CWTime(0, maxCW3j) = 6 And Not CWTime(0, maxCW3j) = 7 And Not CWTime(0, maxCW3j) = 8 And Not CWTime(0, maxCW3j) = 9 Then
            Row3Quantityjc = Row3Quantityj
            Row3Quantityjm = 0
            Row3Prdtjc = Row3Prdtj
            Row3Prdtjm = 0
        End If
        If mDiagnostics = True Then
            ' A header is logged when dSiteName contains both site names or both index strings, or
            ' when it equals either one. All three branches log the same text.
            If (dSiteName.Contains(RowSitenamei) And dSiteName <> "" And dSiteName.Contains(RowSitenamej)) Or (dSiteName.Contains(maxCW3i.ToString) And dSiteName <> "" And dSiteName.Contains(maxCW3j.ToString)) Then
                lbxDiagnostics.Items.Add("Test ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage  ")
            ElseIf (dSiteName = RowSitenamei And dSiteName <> "") Or (dSiteName = maxCW3i.ToString And dSiteName <> "") Then
                lbxDiagnostics.Items.Add("Test ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage  ")
            ElseIf (dSiteName = RowSitenamej And dSiteName <> "") Or (dSiteName = maxCW3j.ToString And dSiteName <> "") Then
                lbxDiagnostics.Items.Add("Test ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage  ")
            End If
        End If

        '+++Start Out of Route Mileage Test
        Dim decOutOfRouteDistI As Decimal = 99999
        ' decOutOfRouteDistI is marked with 99999 when i has no usable depot leg. i counts as
        ' usable when CWSavings(maxCW3i, 0) equals maxCW3i or CWSavings(0, maxCW3i) is nonzero,
        ' and then it takes i's CWDistance entry.
        Dim decOutOfRouteDistJ As Decimal
        '+++New Start Out of Route Mileage Test See Pathway not Savings Mileage
        If CWSavings(maxCW3i, 0) = maxCW3i Or CWSavings(0, maxCW3i) <> 0 Then
            decOutOfRouteDistI = CWDistance(cw3Prdts, maxCW3i)
        Else
            decOutOfRouteDistI = 99999
        End If
        ' When j's depot entry is 0, both legs come from CWDistance. If i's leg was marked
        ' unusable, the longer leg goes to I: depot legs of 30 to i and 20 to j give I = 30 and J
        ' = 20, while 10 and 20 give I = 20 and J = 10.
        If CInt(CWDepot(0, maxCW3j)) = 0 Then
            decOutOfRouteDistJ = CWDistance(cw3Prdts, maxCW3j)
            If decOutOfRouteDistI <> 99999 Then
                decOutOfRouteDistI = CWDistance(cw3Prdts, maxCW3i)
                decOutOfRouteDistJ = CWDistance(cw3Prdts, maxCW3j)
            ElseIf CWDistance(cw3Prdts, maxCW3i) > CWDistance(cw3Prdts, maxCW3j) Then
                decOutOfRouteDistI = CWDistance(cw3Prdts, maxCW3i)
                decOutOfRouteDistJ = CWDistance(cw3Prdts, maxCW3j)
            Else
                decOutOfRouteDistI = CWDistance(cw3Prdts, maxCW3j)
                decOutOfRouteDistJ = CWDistance(cw3Prdts, maxCW3i)
            End If
        ElseIf decOutOfRouteDistI = 99999 Then
            decOutOfRouteDistJ = CWDistance(cw3Prdts, maxCW3i)
            decOutOfRouteDistI = CWDistance(cw3Prdts, maxCW3j)
        ElseIf mOutofRouteMileagePercentage > 100 Then
            ' When j's depot is nonzero, i's leg is usable and the percentage is over 100, both
            ' legs are set to the larger depot distance. For example, 12 and 18 both become 18,
            ' and the averaged ratio test is chosen.
            bToCWOutofRouteTest = True
            decOutOfRouteDistJ = CWDistance(cw3Prdts, maxCW3i)
            decOutOfRouteDistI = CWDistance(cw3Prdts, maxCW3j)
            If decOutOfRouteDistJ > decOutOfRouteDistI Then
                decOutOfRouteDistI = decOutOfRouteDistJ
            Else
                decOutOfRouteDistJ = decOutOfRouteDistI
            End If
        Else
            If nDepot = 0 Then
                If maxCW3j > CInt(CWDepot(0, maxCW3j)) Then
                    decOutOfRouteDistJ = CWSavings(maxCW3j, CInt(CWDepot(0, maxCW3j)))
                Else
                    decOutOfRouteDistJ = CWSavings(CInt(CWDepot(0, maxCW3j)), maxCW3j)
                End If
            Else
                If maxCW3j > CInt(CWDepot(0, maxCW3j)) Then
                    decOutOfRouteDistJ = CWPathway(maxCW3j, CInt(CWDepot(0, maxCW3j)))
                Else
                    decOutOfRouteDistJ = CWPathway(CInt(CWDepot(0, maxCW3j)), maxCW3j)
                End If
            End If
            decOutOfRouteDistI = CWDistance(cw3Prdts, maxCW3i)
        End If
        ' When nDepot is 0, the pair distance is always read from CWSavings with the larger stop
        ' index first. The two branches differ only in index order and share the same checks and
        ' return codes.
        If nDepot = 0 Then
            If maxCW3i > maxCW3j Then
                ' This is the interstop limit. A pair distance above sMaxMilesStops refuses with
                ' -1 in solution 8 routing. Otherwise it only sets pNewStop, so the out-of-route
                ' test below still runs.
                If CWSavings(maxCW3i, maxCW3j) > sMaxMilesStops Then
                    pNewStop = -1
                    If mDiagnostics = True Then
                        ' This condition is true for every dSiteName except exactly "Pass",
                        ' because of the <> "Pass" term in the Or chain.
                        If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                            lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Interstop Mileage Violation  " & CWSavings(maxCW3i, maxCW3j).ToString & " > " & sMaxMilesStops.ToString)
                        End If
                    End If
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                If bToCWOutofRouteTest Then
                    ' The averaged ratio divides the pair distance by the sum of both legs and
                    ' then halves it. A pair of 20 with both legs at 18 gives 20 / 36 / 2 ≈ 0.28,
                    ' which passes a percentage of 150 (0.5). The sum > 0 guard avoids dividing by
                    ' zero. Failure returns -2 in solution 8 routing.
                    If decOutOfRouteDistI + decOutOfRouteDistJ > 0 AndAlso (CWSavings(maxCW3i, maxCW3j) / (decOutOfRouteDistJ + decOutOfRouteDistI) / 2) > (decOutOfRouteMiles / 100) Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                                lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage Violation  " & ((CWSavings(maxCW3i, maxCW3j) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI).ToString & " > " & (decOutOfRouteMiles / 100).ToString)
                            End If
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                            RoutingStep3Test = -2
                            Exit Function
                        End If
                    End If
                ElseIf decOutOfRouteDistI > 0 AndAlso ((CWSavings(maxCW3i, maxCW3j) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI) > (decOutOfRouteMiles / 100) Then
                    pNewStop = -1
                    If mDiagnostics = True Then
                        If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                            lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage Violation  " & ((CWSavings(maxCW3i, maxCW3j) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI).ToString & " > " & (decOutOfRouteMiles / 100).ToString)
                        End If
                    End If
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -2
                        Exit Function
                    End If
                End If
            Else
                ' This is the same pair of tests with the indexes ordered the other way, used when
                ' maxCW3i is not greater than maxCW3j.
                If CWSavings(maxCW3j, maxCW3i) > sMaxMilesStops Then
                    pNewStop = -1
                    If mDiagnostics = True Then
                        If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                            lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Interstop Mileage Violation  " & CWSavings(maxCW3j, maxCW3i).ToString & " > " & sMaxMilesStops.ToString)
                        End If
                    End If
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                If bToCWOutofRouteTest Then
                    If decOutOfRouteDistI + decOutOfRouteDistJ > 0 AndAlso (CWSavings(maxCW3j, maxCW3i) / (decOutOfRouteDistJ + decOutOfRouteDistI) / 2) > (decOutOfRouteMiles / 100) Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                                lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage Violation  " & ((CWSavings(maxCW3j, maxCW3i) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI).ToString & " > " & (decOutOfRouteMiles / 100).ToString)
                            End If
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                            RoutingStep3Test = -2
                            Exit Function
                        End If
                    End If
                ElseIf decOutOfRouteDistI > 0 AndAlso ((CWSavings(maxCW3j, maxCW3i) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI) > (decOutOfRouteMiles / 100) Then
                    pNewStop = -1
                    If mDiagnostics = True Then
                        If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                            lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage Violation  " & ((CWSavings(maxCW3j, maxCW3i) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI).ToString & " > " & (decOutOfRouteMiles / 100).ToString)
                        End If
                    End If
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -2
                        Exit Function
                    End If
                End If
            End If
        Else
            ' With depots (nDepot nonzero), the pair distance is CWPathway(maxCW3i, maxCW3j) in
            ' the given order. The interstop and out-of-route checks and their return codes match
            ' the nDepot = 0 branch.
            If CWPathway(maxCW3i, maxCW3j) > sMaxMilesStops Then
                pNewStop = -1
                If mDiagnostics = True Then
                    If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                        lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Interstop Mileage Violation  " & CWPathway(maxCW3i, maxCW3j).ToString & " > " & sMaxMilesStops.ToString)
                    End If
                End If
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
            ' The averaged and detour ratios here are computed as above, with CWPathway as the
            ' pair distance.
            If bToCWOutofRouteTest Then
                If decOutOfRouteDistI + decOutOfRouteDistJ > 0 AndAlso (CWPathway(maxCW3i, maxCW3j) / (decOutOfRouteDistI + decOutOfRouteDistJ) / 2) > (decOutOfRouteMiles / 100) Then
                    pNewStop = -1
                    If mDiagnostics = True Then
                        If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                            lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage Violation  " & ((CWPathway(maxCW3i, maxCW3j) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI).ToString & " > " & (decOutOfRouteMiles / 100).ToString)
                        End If
                    End If
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -2
                        Exit Function
                    End If
                End If
            Else
                If decOutOfRouteDistI > 0 AndAlso ((CWPathway(maxCW3i, maxCW3j) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI) > (decOutOfRouteMiles / 100) Then
                    pNewStop = -1
                    If mDiagnostics = True Then
                        If dSiteName = "" Or dSiteName = "Enter Site Name" Or dSiteName <> "Pass" Or dSiteName = "Fail" Then
                            lbxDiagnostics.Items.Add("Fail ...     Fr " & maxCW3i.ToString.PadLeft(2) & " To " & maxCW3j.ToString.PadLeft(2) & "  Out of Route Mileage Violation  " & ((CWPathway(maxCW3i, maxCW3j) + decOutOfRouteDistJ - decOutOfRouteDistI) / decOutOfRouteDistI).ToString & " > " & (decOutOfRouteMiles / 100).ToString)
                        End If
                    End If
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -2
                        Exit Function
                    End If
                End If
            End If
        End If

        ' With cwMaxStops on, cw3HrsDay arrives as a stop count. It is saved in cwDay, and the
        ' hour limits are replaced by sMaxWorkHours and sMaxDriveHours. When cw3DrvTm is 24, both
        ' limits are set to 24 instead.
        If cwMaxStops = True And cw3HrsDay > 0 Then
            cwDay = cw3HrsDay
            If cw3DrvTm = 24 Then
                cw3HrsDay = 24
                cw3DrvTm = 24
            Else
                cw3HrsDay = sMaxWorkHours
                cw3DrvTm = sMaxDriveHours
            End If
        Else
            ' A cwDay of 9999 keeps the CWRoutes row 6 stop counts below the limit in every
            ' stop-count test.
            cwDay = 9999
        End If
        'Routing End ****************************************************************************************************************
        oj = CInt(CWSavings(maxCW3j, 0))
        ' i comes from row 0 and oj from column 0 of CWSavings, converted with CInt. CWStarti,
        ' CWStartj, CWStartij, j, k and w are reset so that only the route scan and the leg
        ' calculations below set them.
        i = CInt(CWSavings(0, maxCW3i))
        CWStarti = 0
        CWStartj = 0
        CWStartij = 0
        j = 0
        k = 0
        w = 0
        'Current Stop communication type variable assignments
        If oj <> 0 And i <> 0 Then
            ' These are time-order checks on CWTime rows 3 and 4. With both i and oj present, the
            ' pair is refused when CWTime(3, i) is at or past CWTime(4, oj) and CWTime(3, oj) is
            ' earlier than CWTime(3, i). The other branches use maxCW3i or maxCW3j in place of
            ' whichever stop is missing.
            If CWTime(3, i) >= CWTime(4, oj) AndAlso CWTime(3, oj) < CWTime(3, i) Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
        ElseIf oj <> 0 Then
            If CWTime(3, maxCW3i) >= CWTime(4, oj) AndAlso CWTime(3, oj) < CWTime(3, maxCW3i) Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
            ' This direct comparison between maxCW3i and maxCW3j is made only when oj is present
            ' and i is not. It refuses when i's row 3 is at or past j's row 4 and i's row 4 is
            ' later than j's row 4.
            If CWTime(3, maxCW3i) >= CWTime(4, maxCW3j) AndAlso CWTime(4, maxCW3i) > CWTime(4, maxCW3j) Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
        ElseIf i <> 0 Then
            If CWTime(3, i) >= CWTime(4, maxCW3j) AndAlso CWTime(3, maxCW3j) < CWTime(3, i) Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
        End If

        If mDefaultSizeFactor(cw3Prdts) <> 0 Then
            Dim decDefaultCube As Double = mDefaultSizeFactor(cw3Prdts)
        End If
        ' The split thresholds are derived in both units. With a positive cube, if Split3Min
        ' exceeds the cube and opt3Quantity exceeds both, the inputs are quantities and are scaled
        ' to cube: opt3Quantity 1000, cube 500 and Split3Min 600 give cw3SplitMinCube 300. CInt
        ' rounds halves to even.
        Dim dblcw3TotalMaxCube As Double
        Dim cw3SplitMinQty As Integer
        Dim cw3SplitMinCube As Integer
        Dim cw3SplitLimitQty As Integer
        Dim cw3SplitLimitCube As Integer
        If i3Cube > 0 Then
            dblcw3TotalMaxCube = i3Cube
            If Split3Min > dblcw3TotalMaxCube And opt3Quantity > 0 And opt3Quantity > dblcw3TotalMaxCube Then
                cw3SplitMinQty = Split3Min
                cw3SplitMinCube = CInt(Split3Min / opt3Quantity * dblcw3TotalMaxCube)
                cw3SplitLimitQty = Split3Limit
                cw3SplitLimitCube = CInt(Split3Limit / opt3Quantity * dblcw3TotalMaxCube)
            Else
                ' Otherwise Split3Min and Split3Limit are cube values and are scaled to quantity:
                ' cube 2000, opt3Quantity 1000 and Split3Min 400 give cw3SplitMinQty 200. The cube
                ' is positive here, so the division is defined.
                cw3SplitMinCube = Split3Min
                cw3SplitMinQty = CInt(Split3Min / dblcw3TotalMaxCube * opt3Quantity)
                cw3SplitLimitCube = Split3Limit
                cw3SplitLimitQty = CInt(Split3Limit / dblcw3TotalMaxCube * opt3Quantity)
            End If
        Else
            ' With no positive cube, the size limit becomes 99999999 and the cube thresholds stay
            ' 0. Only the quantity thresholds take the split inputs.
            dblcw3TotalMaxCube = 99999999.0
            cw3SplitMinQty = Split3Min
            cw3SplitLimitQty = Split3Limit
        End If

        ' The scan runs from intmaxRoutes down to 1, and later matches overwrite earlier ones. So
        ' w, k and j end at the lowest-numbered route whose row 1 is maxCW3j, whose row 2 is
        ' maxCW3i, and whose rows 1 and 2 are both 0.
        For m = intmaxRoutes To 1 Step -1
            If CWRoutes(1, m) = maxCW3j Then
                w = m
            End If
            If CWRoutes(2, m) = maxCW3i Then
                k = m
            End If
            If CWRoutes(1, m) = 0 And CWRoutes(2, m) = 0 Then
                j = m
            End If
        Next

        ' A stop coded 3 at the i end may only be paired with a j coded 3 or 5 to 9. Any other j
        ' code refuses.
        If CWTime(0, maxCW3i) = 3 And (CWTime(0, maxCW3j) <> 3 And CWTime(0, maxCW3j) <> 5 And CWTime(0, maxCW3j) <> 6 And CWTime(0, maxCW3j) <> 7 And CWTime(0, maxCW3j) <> 8 And CWTime(0, maxCW3j) <> 9) Then
            pNewStop = -1
            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                RoutingStep3Test = -1
                Exit Function
            End If
        End If
        ' A j coded 3 after an i coded 1 is refused unless sRndTrip is set.
        If CWTime(0, maxCW3j) = 3 And CWTime(0, maxCW3i) = 1 And sRndTrip = False Then
            pNewStop = -1
            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                RoutingStep3Test = -1
                Exit Function
            End If
        End If

        ' A "Last Stop" vehicle type on i is accepted only when both rows name the same site and
        ' j's depot entry is "0". Every other case refuses.
        If cw3StopVehTypei = "Last Stop" Then
            If RowSitenamei = RowSitenamej And CWDepot(0, maxCW3j) = "0" Then
            ElseIf Not (RowSitenamei = RowSitenamej) Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            ElseIf RowSitenamei = RowSitenamej And CWDepot(0, maxCW3j) <> "0" Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
        ElseIf RteVehType(k) = "Last Stop" Then
            ' When i itself is not "Last Stop", a route k marked "Last Stop" refuses. With k at 0
            ' this reads RteVehType(0).
            pNewStop = -1
            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                RoutingStep3Test = -1
                Exit Function
            End If
        End If
        ' This mirrors the rule above for "First Stop": on j it needs the same site name and i's
        ' depot entry "0". Otherwise a route w marked "First Stop" refuses.
        If cw3StopVehTypej = "First Stop" Then
            If RowSitenamei = RowSitenamej And CWDepot(0, maxCW3i) = "0" Then
            ElseIf Not (RowSitenamei = RowSitenamej) Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            ElseIf RowSitenamei = RowSitenamej And CWDepot(0, maxCW3i) <> "0" Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
        ElseIf RteVehType(w) = "First Stop" Then
            pNewStop = -1
            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                RoutingStep3Test = -1
                Exit Function
            End If
        End If

        ' With mixing on, a stop coded 1 is refused next to a stop coded 10, 2 or 3, in either
        ' order, unless sRndTrip is set.
        If MixPickupsandDeliveriesOn Then
            'When Pickups and delivery is not on AND stops are 
            '(1 Pickup with 1 Delivery) or (1 Pickup with a Min/Max Pickup) or (1 Pickup with a Min/Max Delivery) or (all Pickup with no Min/Max Delivery or Pickup) in a Truck Load
            'then Don't assign both types of stops to a Truck Load, since they will have to be closed together
            If CWTime(0, maxCW3i) = 1 And (CWTime(0, maxCW3j) = 10 Or CWTime(0, maxCW3j) = 2 Or CWTime(0, maxCW3j) = 3) And sRndTrip = False Then
                ' These refusals return -1 only in solution 8 routing, like the other stop-code
                ' rules above.
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            ElseIf CWTime(0, maxCW3j) = 1 And (CWTime(0, maxCW3i) = 10 Or CWTime(0, maxCW3i) = 2 Or CWTime(0, maxCW3i) = 3) And sRndTrip = False Then
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
        Else
            ' With mixing off and neither stop coded 5 to 9, the pair is refused for code 1 with
            ' 2 or 10, code 2 or 10 with 1, and code 1 with 4 in either order.
            If CWTime(0, maxCW3i) <> 5 And CWTime(0, maxCW3j) <> 5 And (CWTime(0, maxCW3i) <> 6 And CWTime(0, maxCW3j) <> 6) _
                    And (CWTime(0, maxCW3i) <> 7 And CWTime(0, maxCW3j) <> 7) And (CWTime(0, maxCW3i) <> 8 And CWTime(0, maxCW3j) <> 8) And (CWTime(0, maxCW3i) <> 9 And CWTime(0, maxCW3j) <> 9) _
                    AndAlso (CWTime(0, maxCW3i) = 1 And (CWTime(0, maxCW3j) = 2 Or CWTime(0, maxCW3j) = 10) Or (CWTime(0, maxCW3i) = 2 Or CWTime(0, maxCW3i) = 10) And CWTime(0, maxCW3j) = 1 Or (CWTime(0, maxCW3i) = 1 And CWTime(0, maxCW3j) = 4 Or CWTime(0, maxCW3i) = 4 And CWTime(0, maxCW3j) = 1)) Then
                ' This refusal applies only with mixing off. In solution 8 routing it returns -1;
                ' in other modes it only sets pNewStop.
                pNewStop = -1
                If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
        End If

        If mDiagnostics = True Then
            If dSiteName.Contains(maxCW3i.ToString & "-" & maxCW3j.ToString) Then
                intdummy = intdummy
            End If
            If dSiteName.Contains(RowSitenamej) Then
                intdummy = intdummy
            End If
        End If

        ' Both stops are already on routes: route k has i at row 2 and route w has j at row 1. The
        ' commodity and vehicle type checks below exit with -1 in every mode, not only in solution
        ' 8 routing, whenever the matching restriction flag is on.
        If w <> 0 And k <> 0 Then
            If RteCommType(k) <> "" And RteCommType(w) <> "" Then
                ' For a wildcard match, the text before the first "*" must start the other type,
                ' so "Frozen*" matches "Frozen-A". A bare "*" leaves an empty prefix and matches
                ' any type.
                If RteCommType(k).Contains("*") And bSameCommType = False Then
                    If RteCommType(w).StartsWith(RteCommType(k).Remove(RteCommType(k).IndexOf("*"))) Then
                        bSameCommType = True
                    End If
                End If
                If RteCommType(w).Contains("*") And bSameCommType = False Then
                    If RteCommType(k).StartsWith(RteCommType(w).Remove(RteCommType(w).IndexOf("*"))) Then
                        bSameCommType = True
                    End If
                End If
                ' Without a wildcard match, two differing commodity strings refuse when
                ' mCommTypeRestrictionsON is set. Empty commodity types skip this test.
                If RteCommType(k) <> RteCommType(w) And bSameCommType = False And mCommTypeRestrictionsON = True Then
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
            ' When both routes have a vehicle type, the types must match exactly or by wildcard.
            ' When only one is set, a non-wildcard type other than "0" must equal the other, so a
            ' concrete type against an empty one refuses while restrictions are on.
            If RteVehType(k) <> "" And RteVehType(w) <> "" Then
                If RteVehType(k).Contains("*") And bSamevehType = False Then
                    If RteVehType(w).StartsWith(RteVehType(k).Remove(RteVehType(k).IndexOf("*"))) Then
                        bSamevehType = True
                    End If
                End If
                If RteVehType(w).Contains("*") And bSamevehType = False Then
                    If RteVehType(k).StartsWith(RteVehType(w).Remove(RteVehType(w).IndexOf("*"))) Then
                        bSamevehType = True
                    End If
                End If
                If RteVehType(k) <> RteVehType(w) And bSamevehType = False And mVehTypeRestrictionsON = True Then
                    RoutingStep3Test = -1
                    Exit Function
                End If
            ElseIf RteVehType(k) <> "0" And RteVehType(k) <> "" And Not RteVehType(k).Contains("*") Then
                If RteVehType(k) <> RteVehType(w) And bSamevehType = False And mVehTypeRestrictionsON = True Then
                    RoutingStep3Test = -1
                    Exit Function
                End If
            ElseIf RteVehType(w) <> "0" And RteVehType(w) <> "" And Not RteVehType(w).Contains("*") Then
                If RteVehType(k) <> RteVehType(w) And bSamevehType = False And mVehTypeRestrictionsON = True Then
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If


            If w > k Then 'There is a route for the first site.
                ' The depot-side legs go to i's row-0 neighbor when it exists and to maxCW3i
                ' otherwise; j's leg goes to oj or to maxCW3j in the same way. VariableSpeed picks
                ' the speed from each leg's distance before dividing.
                If i <> 0 Then
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, i), cw3Prdts)
                    CWStarti = CWDistance(cw3Prdts, i) / cw3Speed
                Else
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3i), cw3Prdts)
                    CWStarti = CWDistance(cw3Prdts, maxCW3i) / cw3Speed
                End If
                If oj <> 0 Then
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, oj), cw3Prdts)
                    CWStartj = CWDistance(cw3Prdts, oj) / cw3Speed
                Else
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3j), cw3Prdts)
                    CWStartj = CWDistance(cw3Prdts, maxCW3j) / cw3Speed
                End If

                ' CWStartij is the pair distance divided by its speed. If it rounds to 0 minutes
                ' for a positive distance and minTimebtwnStops is set, it becomes that many
                ' minutes. For example, 0.3 miles at 40 gives 0.0075 h, or 0.45 minutes, which
                ' CInt rounds to 0, so a setting of "2" yields 2/60 h.
                If nDepot = 0 Then
                    If maxCW3i > maxCW3j Then
                        cw3Speed = VariableSpeed(CWSavings(maxCW3i, maxCW3j), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    Else
                        cw3Speed = VariableSpeed(CWSavings(maxCW3j, maxCW3i), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3j, maxCW3i) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3j, maxCW3i)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    End If
                Else
                    cw3Speed = VariableSpeed(CWPathway(maxCW3i, maxCW3j), cw3Prdts)
                    CWStartij = CDec(CWPathway(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                    If CInt(CWStartij * 60) = 0 And CDec(CWPathway(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                        CWStartij = CDec(minTimebtwnStops) / 60
                    End If
                End If

                ' This round-trip check compares with CWTime(2, cwCurrentOptPosition) in minutes.
                ' The total is route k's start and minutes (rows 5 and 4), route w's minutes, the
                ' pair and j legs, fixed time and j's service time. cw3FxStopTmi has not been
                ' assigned yet on this path, so it adds 0. The check is skipped for 24-hour days
                ' and layovers.
                If RndTrip And cw3HrsDay <> 24 And cwLayover = False Then
                    If intBreaks = 1 Then
                        'Check to see if the new break has already been added this time period or not before making another break for the same time period
                        BreakAddedAlready = BreakAddedAlready
                    End If
                    If CDec(CWRoutes(5, k)) + CWRoutes(4, k) + CWRoutes(4, w) + (CWStartij * 60) + (CWStartj * 60) + cw3FxStopTmi + CDec(dblRow3Quantityj) * cw3StpTm > CWTime(2, cwCurrentOptPosition) Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                        End If
                        ' A time violation refuses in solution 8 routing only when
                        ' mIgnoreTmViolationsOn is off; otherwise only pNewStop is set.
                        If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                End If

                ' This checks capacity for merging routes k and w. Quantity rows 3 and 5, plus k's
                ' row 4, must fit opt3Quantity. Size rows 6 and 1, plus k's row 2, must fit the
                ' cube, and the row 6 stop counts must fit cwDay. Math.Max stops negative rows
                ' from lowering the total. And binds tighter than Or, so solution 7 routing or two
                ' code-10 stops accept regardless of capacity.
                If CWQuantity(3, k) + Math.Max(0, CWQuantity(5, k)) + CWQuantity(3, w) + Math.Max(0, CWQuantity(5, w) + Math.Max(0, CWQuantity(4, k))) <= opt3Quantity And CWQuantity(6, k) + Math.Max(0, CWQuantity(1, k)) + CWQuantity(6, w) + Math.Max(0, CWQuantity(1, w)) + Math.Max(0, CWQuantity(2, k)) <= dblcw3TotalMaxCube And New Decimal(CWRoutes(6, k) + CWRoutes(6, w)) <= cwDay Or (mCurrentSolutionID = 7 And mRouting Or CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then 'added So that vehicles currently assigned the same stop are not added 9.9
                    If Logix_ExtendedTemp >= 1 Then
                        ' Time windows are checked only when Logix_ExtendedTemp is at least 1. If
                        ' route k ends with i, route k supplies i's window values and route w
                        ' supplies j's.
                        If CWRoutes(2, k) = maxCW3i Then
                            If RowSitenamei = RowSitenamej Then
                                ' Two rows with the same site name share one stop, so no extra
                                ' fixed time is charged.
                                cw3FxStopTmi = 0
                            Else
                                cw3FxStopTmi = cw3FxStopTm
                            End If
                            intinjRoutei = CWRoutes(5, k)
                            intinjRoutej = CWRoutes(5, w)
                            iEndWindowi = CWRoutes(5, k)
                            iEndWindowj = CWRoutes(5, w) + CWRoutes(4, w)
                            'This intializes the Time Window Start time used on the diagnostics tab in the map
                            cwStartTime = cwStartTime ' 'The start time of the time segment selected in the current solution
                            cwEndWindowi = CWRoutes(8, k)
                            cwEndWindowj = CWRoutes(8, w)
                            tmWindowStorage1 = CWRoutes(4, k)
                            ' At a confidence of 99.9 or more, the stored route minutes swap the
                            ' fixed time for this stop's service minutes. For example, 120 stored
                            ' minutes with 15 fixed and 10 × 1.5 service give 120 − 15 + 15 = 120.
                            If initialConfidenceLevel >= 99.9 Then tmWindowStorage1 = tmWindowStorage1 - cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm)
                            tmWindowStorage2 = CWRoutes(4, w)
                            If initialConfidenceLevel >= 99.9 Then tmWindowStorage2 = tmWindowStorage2 - cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm)
                            RouteFxStopTmi = CWRoutes(7, k)
                            RouteFxStopTmj = CWRoutes(7, w)
                            ' TimeWindows is tried first with CWRoutes(2, k) and then with k as
                            ' the route argument. Either result other than -1 passes, so the Else
                            ' branch runs only when both calls return -1.
                            If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", cwCurrentOptPosition, CWRoutes(2, k), maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, w), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) <> -1 OrElse TimeWindows(cw3Prdts, cwCurrentOptPosition, "", cwCurrentOptPosition, k, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, w), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) <> -1 Then
                            Else
                                pNewStop = -1
                                If mDiagnostics = True Then
                                    tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                                End If
                                If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                                    RoutingStep3Test = -1
                                    Exit Function
                                End If
                            End If
                        ElseIf CWRoutes(2, w) = maxCW3i Then
                            ' If route w ends with i instead, the roles swap: route w supplies i's
                            ' values and route k supplies j's. CWRoutes(9, w) is still the value
                            ' passed.
                            If RowSitenamei = RowSitenamej Then
                                cw3FxStopTmi = 0
                            Else
                                cw3FxStopTmi = cw3FxStopTm
                            End If
                            intinjRoutei = CWRoutes(5, w)
                            intinjRoutej = CWRoutes(5, k)
                            iEndWindowi = CWRoutes(5, w)
                            iEndWindowj = CWRoutes(5, k) + CWRoutes(4, k)
                            cwEndWindowi = CWRoutes(8, w)
                            cwEndWindowj = CWRoutes(8, k)
                            tmWindowStorage1 = CWRoutes(4, w)
                            If initialConfidenceLevel >= 99.9 Then tmWindowStorage1 = tmWindowStorage1 - cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm)
                            tmWindowStorage2 = CWRoutes(4, k)
                            If initialConfidenceLevel >= 99.9 Then tmWindowStorage2 = tmWindowStorage2 - cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm)
                            RouteFxStopTmi = CWRoutes(7, w)
                            RouteFxStopTmj = CWRoutes(7, k)

                            If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", cwCurrentOptPosition, CWRoutes(2, w), maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, w), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) <> -1 OrElse TimeWindows(cw3Prdts, cwCurrentOptPosition, "", cwCurrentOptPosition, w, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, w), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) <> -1 Then
                            Else
                                pNewStop = -1
                                If mDiagnostics = True Then
                                    tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                                End If
                                If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                                    RoutingStep3Test = -1
                                    Exit Function
                                End If
                            End If
                        Else
                            ' When neither route ends with i, TimeWindows is called once with
                            ' route 0 and the window values still at their defaults, and only a -1
                            ' result refuses.
                            If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", cwCurrentOptPosition, 0, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, w), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                                pNewStop = -1
                                If mDiagnostics = True Then
                                    tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                                End If
                                If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                                    RoutingStep3Test = -1
                                    Exit Function
                                End If
                            End If
                        End If
                    End If
                    ' This line is reached whenever capacity passed and no solution 8 refusal
                    ' returned. So outside solution 8 routing, a time-window failure still yields
                    ' 1, with only pNewStop set.
                    RoutingStep3Test = 1
                    Exit Function
                Else
                    ' Capacity failed. Solution 8 routing returns -1; in any other mode control
                    ' leaves every enclosing block and the function returns 0.
                    pNewStop = -1
                    If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
            ElseIf w < k Then
                ' Route w has the lower index in this branch. The legs are computed as in the w >
                ' k branch. When w equals k, neither branch runs and the function returns 0.
                If i <> 0 Then
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, i), cw3Prdts)
                    CWStarti = CWDistance(cw3Prdts, i) / cw3Speed
                Else
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3i), cw3Prdts)
                    CWStarti = CWDistance(cw3Prdts, maxCW3i) / cw3Speed
                End If
                If oj <> 0 Then
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, oj), cw3Prdts)
                    CWStartj = CWDistance(cw3Prdts, oj) / cw3Speed
                Else
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3j), cw3Prdts)
                    CWStartj = CWDistance(cw3Prdts, maxCW3j) / cw3Speed
                End If
                If nDepot = 0 Then
                    If maxCW3i > maxCW3j Then
                        cw3Speed = VariableSpeed(CWSavings(maxCW3i, maxCW3j), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    Else
                        cw3Speed = VariableSpeed(CWSavings(maxCW3j, maxCW3i), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3j, maxCW3i) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3j, maxCW3i)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    End If
                Else
                    cw3Speed = VariableSpeed(CWPathway(maxCW3i, maxCW3j), cw3Prdts)
                    CWStartij = CDec(CWPathway(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                    If CInt(CWStartij * 60) = 0 And CDec(CWPathway(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                        CWStartij = CDec(minTimebtwnStops) / 60
                    End If
                End If

                'check cwStops since routes are not rnd trip inbetween stops
                If sRndTrip = False Then
                    ' Without sRndTrip only one depot leg counts. Any load on either route (row 3)
                    ' or a code-1 stop drops j's leg; otherwise i's leg is dropped.
                    If CWQuantity(3, w) > 0 Or CWQuantity(3, k) > 0 Or CWTime(0, maxCW3i) = 1 Or CWTime(0, maxCW3j) = 1 Then
                        CWStartj = 0
                    Else
                        CWStarti = 0
                    End If
                End If
                ' This is the same round-trip minute limit as in the w > k branch. It still uses
                ' route k's start, and cw3FxStopTmi still adds 0.
                If RndTrip And cw3HrsDay <> 24 And cwLayover = False Then
                    If intBreaks = 1 Then
                        'Check to see if the new break has already been added this time period or not before making another break for the same time period
                        BreakAddedAlready = BreakAddedAlready
                    End If
                    If CDec(CWRoutes(5, k)) + CWRoutes(4, k) + CWRoutes(4, w) + (CWStartij * 60) + (CWStartj * 60) + cw3FxStopTmi + CDec(dblRow3Quantityj) * cw3StpTm > CWTime(2, cwCurrentOptPosition) Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                End If
                ' CWStartij is worked out again here, from the same pair distance and the same
                ' minimum-time rule as above.
                If nDepot = 0 Then
                    If maxCW3i > maxCW3j Then
                        cw3Speed = VariableSpeed(CWSavings(maxCW3i, maxCW3j), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    Else
                        cw3Speed = VariableSpeed(CWSavings(maxCW3j, maxCW3i), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3j, maxCW3i) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3j, maxCW3i)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    End If
                Else
                    cw3Speed = VariableSpeed(CWPathway(maxCW3i, maxCW3j), cw3Prdts)
                    CWStartij = CDec(CWPathway(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                    If CInt(CWStartij * 60) = 0 And CDec(CWPathway(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                        CWStartij = CDec(minTimebtwnStops) / 60
                    End If
                End If
                ' This is the same capacity rule as in the w > k branch with the terms reordered.
                ' Solution 7 routing or two code-10 stops bypass it.
                If CWQuantity(3, w) + Math.Max(0, CWQuantity(5, k)) + Math.Max(0, CWQuantity(5, w) + Math.Max(0, CWQuantity(4, k))) + CWQuantity(3, k) <= opt3Quantity And CWQuantity(6, w) + Math.Max(0, CWQuantity(1, k)) + Math.Max(0, CWQuantity(1, w)) + Math.Max(0, CWQuantity(2, k)) + CWQuantity(6, k) <= dblcw3TotalMaxCube And New Decimal(CWRoutes(6, w) + CWRoutes(6, k)) <= cwDay Or (mCurrentSolutionID = 7 And mRouting Or CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then 'added So that vehicles currently assigned the same stop are not added 9.9
                    If Logix_ExtendedTemp >= 1 Then
                        ' When route k ends with i, TimeWindows gets k in the fourth argument and
                        ' cwCurrentOptPosition in the fifth. That is the reverse of the w > k
                        ' calls, and here it is called only once.
                        If CWRoutes(2, k) = maxCW3i Then
                            If RowSitenamei = RowSitenamej Then
                                cw3FxStopTmi = 0
                            Else
                                cw3FxStopTmi = cw3FxStopTm
                            End If
                            intinjRoutei = CWRoutes(5, k)
                            intinjRoutej = CWRoutes(5, w)
                            iEndWindowi = CWRoutes(5, k)
                            iEndWindowj = CWRoutes(5, w) + CWRoutes(4, w)
                            cwEndWindowi = CWRoutes(8, k)
                            cwEndWindowj = CWRoutes(8, w)
                            tmWindowStorage1 = CWRoutes(4, k)
                            If initialConfidenceLevel >= 99.9 Then tmWindowStorage1 = tmWindowStorage1 - cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm)
                            tmWindowStorage2 = CWRoutes(4, w)
                            If initialConfidenceLevel >= 99.9 Then tmWindowStorage2 = tmWindowStorage2 - cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm)
                            RouteFxStopTmi = CWRoutes(7, k)
                            RouteFxStopTmj = CWRoutes(7, w)
                            If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", k, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, w), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) <> -1 Then
                            Else
                                pNewStop = -1
                                If mDiagnostics = True Then
                                    tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                                End If
                                If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                                    RoutingStep3Test = -1
                                    Exit Function
                                End If
                            End If
                        ElseIf CWRoutes(2, w) = maxCW3i Then
                            If RowSitenamei = RowSitenamej Then
                                cw3FxStopTmi = 0
                            Else
                                cw3FxStopTmi = cw3FxStopTm
                            End If
                            intinjRoutei = CWRoutes(5, w)
                            intinjRoutej = CWRoutes(5, k)
                            iEndWindowi = CWRoutes(5, w)
                            iEndWindowj = CWRoutes(5, k) + CWRoutes(4, k)
                            cwEndWindowi = CWRoutes(8, w)
                            cwEndWindowj = CWRoutes(8, k)
                            tmWindowStorage1 = CWRoutes(4, w)
                            If initialConfidenceLevel >= 99.9 Then tmWindowStorage1 = tmWindowStorage1 - cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm)
                            tmWindowStorage2 = CWRoutes(4, k)
                            If initialConfidenceLevel >= 99.9 Then tmWindowStorage2 = tmWindowStorage2 - cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm)
                            RouteFxStopTmi = CWRoutes(7, w)
                            RouteFxStopTmj = CWRoutes(7, k)
                            ' When route w ends with i, w goes in the fourth argument and
                            ' CWRoutes(9, k) is passed. If neither route ends with i, no window
                            ' check runs before acceptance.
                            If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", w, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, k), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                                pNewStop = -1
                                If mDiagnostics = True Then
                                    tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                                End If
                                If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                                    RoutingStep3Test = -1
                                    Exit Function
                                End If
                            End If
                        End If
                    End If
                    ' The join is accepted once capacity passed. The only things that can stop it
                    ' are the solution 8 window refusals above.
                    RoutingStep3Test = 1
                    Exit Function
                Else
                    ' Capacity failed. Outside solution 8 routing, the function ends with 0.
                    pNewStop = -1
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
            End If
        ElseIf w = 0 And k = 0 Then ' Neither exisiting stop is currently assigned to a route
            ' Neither stop is on a route, so the commodity types come from the arguments. They use
            ' the same wildcard rule and exit with -1 in every mode while restrictions are on.
            If cw3StopCommTypei <> "" And cw3StopCommTypej <> "" Then
                If cw3StopCommTypei.Contains("*") And bSameCommType = False Then
                    If cw3StopCommTypej.StartsWith(cw3StopCommTypei.Remove(cw3StopCommTypei.IndexOf("*"))) Then
                        bSameCommType = True
                    End If
                End If
                If cw3StopCommTypej.Contains("*") And bSameCommType = False Then
                    If cw3StopCommTypei.StartsWith(cw3StopCommTypej.Remove(cw3StopCommTypej.IndexOf("*"))) Then
                        bSameCommType = True
                    End If
                End If
                If cw3StopCommTypei <> cw3StopCommTypej And bSameCommType = False And mCommTypeRestrictionsON = True Then
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
            ' A vehicle type counts as set only when it is neither empty nor "0". With both set,
            ' they must match exactly or by wildcard; with only one set and concrete, the other
            ' must equal it.
            If cw3StopVehTypei <> "" And cw3StopVehTypei <> "0" And (cw3StopVehTypej <> "" And cw3StopVehTypej <> "0") Then
                If cw3StopVehTypei.Contains("*") And bSamevehType = False Then
                    If cw3StopVehTypej.StartsWith(cw3StopVehTypei.Remove(cw3StopVehTypei.IndexOf("*"))) Then
                        bSamevehType = True
                    End If
                End If
                If cw3StopVehTypej.Contains("*") And bSamevehType = False Then
                    If cw3StopVehTypei.StartsWith(cw3StopVehTypej.Remove(cw3StopVehTypej.IndexOf("*"))) Then
                        bSamevehType = True
                    End If
                End If
                If cw3StopVehTypei <> cw3StopVehTypej And bSamevehType = False And mVehTypeRestrictionsON = True Then
                    RoutingStep3Test = -1
                    Exit Function
                End If
            ElseIf cw3StopVehTypei <> "0" And cw3StopVehTypei <> "" And Not cw3StopVehTypei.Contains("*") Then
                If cw3StopVehTypei <> cw3StopVehTypej And bSamevehType = False And mVehTypeRestrictionsON = True Then
                    RoutingStep3Test = -1
                    Exit Function
                End If
            ElseIf cw3StopVehTypej <> "0" And cw3StopVehTypej <> "" And Not cw3StopVehTypej.Contains("*") Then
                If cw3StopVehTypei <> cw3StopVehTypej And bSamevehType = False And mVehTypeRestrictionsON = True Then
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If

            ' A new route starts from the depot side, so both legs use CWDistance straight to
            ' maxCW3i and maxCW3j instead of to neighbor stops.
            cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3i), cw3Prdts)
            CWStarti = CWDistance(cw3Prdts, maxCW3i) / cw3Speed
            cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3j), cw3Prdts)
            CWStartj = CWDistance(cw3Prdts, maxCW3j) / cw3Speed
            If nDepot = 0 Then
                If maxCW3i > maxCW3j Then
                    cw3Speed = VariableSpeed(CWSavings(maxCW3i, maxCW3j), cw3Prdts)
                    CWStartij = CDec(CWSavings(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                    If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                        CWStartij = CDec(minTimebtwnStops) / 60
                    End If
                Else
                    cw3Speed = VariableSpeed(CWSavings(maxCW3j, maxCW3i), cw3Prdts)
                    CWStartij = CDec(CWSavings(maxCW3j, maxCW3i) / CDbl(cw3Speed))
                    If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3j, maxCW3i)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                        CWStartij = CDec(minTimebtwnStops) / 60
                    End If
                End If
            Else
                cw3Speed = VariableSpeed(CWPathway(maxCW3i, maxCW3j), cw3Prdts)
                CWStartij = CDec(CWPathway(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                If CInt(CWStartij * 60) = 0 And CDec(CWPathway(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                    CWStartij = CDec(minTimebtwnStops) / 60
                End If
            End If
            'Weight/Volume Check needed if both sites are currently not assigned to routes
            'check CWStops since routes are not rnd trip inbetween stops
            If sRndTrip = False Then
                ' With w and k both 0 in this branch, these tests read the CWQuantity entries at
                ' route index 0.
                If CWQuantity(3, w) > 0 Or CWQuantity(3, k) > 0 Or CWTime(0, maxCW3i) = 1 Or CWTime(0, maxCW3j) = 1 Then
                    CWStartj = 0
                Else
                    CWStarti = 0
                End If
            End If

            ' Both stops are served on the new route, so two fixed stop times count unless the
            ' rows name the same site.
            If RowSitenamei = RowSitenamej Then
                cw3FxStopTmi = 0
            Else
                cw3FxStopTmi = cw3FxStopTm
            End If
            ' This sums the hours for a new route. Legs of 1.0, 0.5 and 0.25, a fixed time of 15
            ' minutes doubled (0.5 h), and services of 10 and 8 units at 1.5 minutes each (0.25 h
            ' and 0.2 h) give 2.7 hours against cw3HrsDay. The check applies only when an empty
            ' route slot j exists.
            If j > 0 And CWStarti + CWStartj + CWStartij + (2 * cw3FxStopTmi) / 60 + dblRow3Quantityi * cw3StpTm / 60 + dblRow3Quantityj * cw3StpTm / 60 > cw3HrsDay And (cw3HrsDay <> 24 And cwLayover = False) Then 'If route time is greater than the work day and no Rnd Trip
                pNewStop = -1
                If mDiagnostics = True Then
                    tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                End If
                If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
            ' Drive hours count only the three legs, not stop or service time. A limit of 24 or a
            ' layover turns the check off.
            If j > 0 And CWStarti + CWStartj + CWStartij > cw3DrvTm And (cw3DrvTm <> 24 And cwLayover = False) Then 'If drive time is greater than the drive hours and no Rnd Trip
                pNewStop = -1
                If mDiagnostics = True Then
                    tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                End If
                If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                    RoutingStep3Test = -1
                    Exit Function
                End If
            End If
            If Not (CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then
                ' A stop limit of 1 means two stops cannot share a new route. Two code-10 stops
                ' are the only exception.
                If j > 0 And cwDay = 1 Then '9.9
                    pNewStop = -1
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
            End If
            If mDiagnostics = True Then
                If dSiteName.Contains(RowSitenamej) Then
                    intdummy = intdummy
                End If
            End If
            ' This checks capacity for a new route; every term needs an empty slot j and a cwDay
            ' other than 1. The m sums, the c sums, and i's c with j's m must each fit
            ' opt3Quantity and the cube, and i's m and j's c must each fit alone. CInt rounds each
            ' value first, so 499.5 counts as 500. Solution 7 routing or two code-10 stops accept
            ' regardless.
            If j > 0 And CInt(Row3Quantityim) + CInt(Row3Quantityjm) <= opt3Quantity And j > 0 And CInt(Row3Prdtim) + CInt(Row3Prdtjm) <= dblcw3TotalMaxCube And j > 0 And CInt(Row3Quantityic) + CInt(Row3Quantityjc) <= opt3Quantity And j > 0 And CInt(Row3Prdtic) + CInt(Row3Prdtjc) <= dblcw3TotalMaxCube And j > 0 And CInt(Row3Quantityic) + CInt(Row3Quantityjm) <= opt3Quantity And j > 0 And CInt(Row3Prdtic) + CInt(Row3Prdtjm) <= dblcw3TotalMaxCube And j > 0 And CInt(Row3Quantityim) <= opt3Quantity And CInt(Row3Quantityjc) <= opt3Quantity And j > 0 And CInt(Row3Prdtim) <= dblcw3TotalMaxCube And CInt(Row3Prdtjc) <= dblcw3TotalMaxCube And cwDay <> 1 Or (mCurrentSolutionID = 7 And mRouting Or CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then 'Added code so that stops of just delivery pickups can be created 9.9
                ' The new-route window check passes route slot j with zeroed route values. Only a
                ' -1 result refuses, and only in solution 8 routing with violations not ignored.
                If Logix_ExtendedTemp >= 1 Then
                    If RowSitenamei = RowSitenamej Then
                        cw3FxStopTmi = 0
                    Else
                        cw3FxStopTmi = cw3FxStopTm
                    End If
                    cwEndWindowi = 0
                    cwEndWindowj = 0
                    tmWindowStorage1 = 0
                    tmWindowStorage2 = 0
                    intinjRoutei = 0
                    intinjRoutej = 0
                    RouteFxStopTmi = 0
                    RouteFxStopTmj = 0
                    iEndWindowi = 9999
                    iEndWindowj = 9999
                    '9.9 Time Window IsIt ok no if it exists, then if it is closed, if so then create the stop. if not then terminate sub
                    '9.9 When Time windows are not initialized it will automatically give an error if record is open but route is set to 0. so if routes are given 9999 then only closed Tm Windows wil result in a false answer
                    If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", j, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, 0, intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                End If
                ' A new route is accepted whenever capacity passed, even when an earlier check
                ' that did not return has set pNewStop.
                RoutingStep3Test = 1
                Exit Function
            Else
                'insert if stop is  1 pickup with another stop so that it will have the ability to make a new route when min is assigned vs being assigned to a current route with split stop 9.90
                If RowSitenamei = RowSitenamej Then
                    cw3FxStopTmi = 0
                Else
                    cw3FxStopTmi = cw3FxStopTm
                End If
                cwEndWindowi = 0
                cwEndWindowj = 0
                tmWindowStorage1 = 0
                tmWindowStorage2 = 0
                intinjRoutei = 0
                intinjRoutej = 0
                RouteFxStopTmi = 0
                RouteFxStopTmj = 0
                iEndWindowi = 9999
                iEndWindowj = 9999

                ' This split works on both units. Both totals are over their limits and each
                ' stop's m amount is under them. One stop must reach cw3SplitMinQty with both the
                ' room left and the overflow above cw3SplitLimitQty, and the same pattern must
                ' hold on size. With a limit of 1000, amounts of 700 and 600, a minimum of 200 and
                ' a split limit of 50: 1300 > 1000, 700 ≥ 200, room 300 > 50 and overflow 300 >
                ' 50.
                If Row3Quantityim + Row3Quantityjm > opt3Quantity And Row3Prdtim + Row3Prdtjm > dblcw3TotalMaxCube AndAlso (Row3Quantityim < opt3Quantity And Row3Quantityjm < opt3Quantity And Split3Min > 0 And (Row3Quantityim >= cw3SplitMinQty And Row3Quantityim < opt3Quantity And opt3Quantity - Row3Quantityim > cw3SplitLimitQty And Row3Quantityim + Row3Quantityjm - opt3Quantity > cw3SplitLimitQty Or Row3Quantityjm >= cw3SplitMinQty And Row3Quantityjm < opt3Quantity And opt3Quantity - Row3Quantityjm > cw3SplitLimitQty And Row3Quantityim + Row3Quantityjm - opt3Quantity > cw3SplitLimitQty) And (Row3Prdtim < dblcw3TotalMaxCube And Row3Prdtjm < dblcw3TotalMaxCube And Split3Min > 0 And (Row3Prdtim >= cw3SplitMinCube And Row3Prdtim < dblcw3TotalMaxCube And dblcw3TotalMaxCube - Row3Prdtim > cw3SplitLimitCube And Row3Prdtim + Row3Prdtjm - dblcw3TotalMaxCube > cw3SplitLimitCube And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3i) = 0) Or Row3Prdtjm >= cw3SplitMinCube And Row3Prdtjm < dblcw3TotalMaxCube And dblcw3TotalMaxCube - Row3Prdtjm > cw3SplitLimitCube And Row3Prdtim + Row3Prdtjm - dblcw3TotalMaxCube > cw3SplitLimitCube And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3j) = 0)))) Then '9.9 added Stop3Test here
                    ' Stop3Test 2 always allows the split; Stop3Test 1 allows it only when
                    ' intStopTest for the stop being split is 0. After the window check, the split
                    ' returns 1 unless solution 8 routing refused.
                    If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", j, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, 0, intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                    RoutingStep3Test = 1
                    Exit Function
                ElseIf CInt(Row3Quantityim) + Row3Quantityjm > opt3Quantity And Row3Prdtim + Row3Prdtjm < dblcw3TotalMaxCube AndAlso (Row3Quantityim < opt3Quantity And Row3Quantityjm < opt3Quantity And Split3Min > 0 And (Row3Quantityim >= cw3SplitMinQty And Row3Quantityim < opt3Quantity And opt3Quantity - Row3Quantityim > cw3SplitLimitQty And Row3Quantityim + Row3Quantityjm - opt3Quantity > cw3SplitLimitQty And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3i) = 0) Or Row3Quantityjm >= cw3SplitMinQty And Row3Quantityjm < opt3Quantity And opt3Quantity - Row3Quantityjm > cw3SplitLimitQty And Row3Quantityim + Row3Quantityjm - opt3Quantity > cw3SplitLimitQty And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3j) = 0))) Then '9.9 added Stop3Test code Here
                    ' This is the quantity-only split: the quantity total is over the limit, the
                    ' size total is under the cube, and the quantity split rule from the first
                    ' case holds on either stop.
                    If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", j, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, 0, intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                    RoutingStep3Test = 1
                    Exit Function
                ElseIf Row3Prdtim + Row3Prdtjm > dblcw3TotalMaxCube And Row3Quantityim + Row3Quantityjm < opt3Quantity AndAlso (Row3Prdtim < dblcw3TotalMaxCube And Row3Prdtjm < dblcw3TotalMaxCube And Split3Min > 0 And (Row3Prdtim >= cw3SplitMinCube And Row3Prdtim < dblcw3TotalMaxCube And dblcw3TotalMaxCube - Row3Prdtim > cw3SplitLimitCube And Row3Prdtim + Row3Prdtjm - dblcw3TotalMaxCube > cw3SplitLimitCube And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3i) = 0) Or Row3Prdtjm >= cw3SplitMinCube And Row3Prdtjm < dblcw3TotalMaxCube And dblcw3TotalMaxCube - Row3Prdtjm > cw3SplitLimitCube And Row3Prdtim + Row3Prdtjm - dblcw3TotalMaxCube > cw3SplitLimitCube And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3j) = 0))) Then '9.9
                    ' This is the size-only split: the size total is over the cube, the quantity
                    ' total is under its limit, and it uses cw3SplitMinCube and cw3SplitLimitCube
                    ' with the same Stop3Test rule.
                    If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", j, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, 0, intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                    RoutingStep3Test = 1
                    Exit Function
                Else 'check to make sure both stops aren't just pickups 9.9 
                    ' No split applies. Unless both stops are coded 10, each bucket sum is checked
                    ' again with CInt-rounded values, and an overflow sets pNewStop.
                    If Not (CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then 'Make Sure that the stops was not already at 1 CW Quantity  'Added If statements 9.9
                        'Using CWQuantity statements because it will be tested when route is created but a cwstop is not created until route creation is over.
                        'This can only act like cwstop being created
                        If j > 0 And CInt(Row3Quantityim) + CInt(Row3Quantityjm) > opt3Quantity Then
                            pNewStop = -1
                        End If
                        If j > 0 And CInt(Row3Prdtim) + CInt(Row3Prdtjm) > dblcw3TotalMaxCube Then
                            pNewStop = -1
                        End If
                        If j > 0 And CInt(Row3Quantityic) + CInt(Row3Quantityjc) > opt3Quantity Then
                            pNewStop = -1
                        End If
                        If j > 0 And CInt(Row3Prdtic) + CInt(Row3Prdtjc) > dblcw3TotalMaxCube Then
                            pNewStop = -1
                        End If
                    End If
                    ' A refusal here returns -1 only in solution 8 routing; in any other mode it
                    ' reaches the end and returns 0. A clean pass returns 1.
                    If pNewStop = -1 Then
                        If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    Else
                        RoutingStep3Test = 1
                        Exit Function
                    End If
                End If
            End If
        Else 'One of the sites is currently assigned to a route
            'make sure Site i is the same type of Communication as the other unassigned stop.
            If CWRoutes(1, w) = maxCW3j Then
                ' j starts route w and i is not on a route, since k is 0. i's commodity and
                ' vehicle types are compared with route w's, and a mismatch exits with -1 in every
                ' mode when the restriction flag is on.
                If cw3StopCommTypei <> "" And RteCommType(w) <> "" Then
                    ' If one or both of the communication types are generic then compare and find out if the types are equivalent
                    If cw3StopCommTypei.Contains("*") And bSameCommType = False Then
                        If RteCommType(w).StartsWith(cw3StopCommTypei.Remove(cw3StopCommTypei.IndexOf("*"))) Then
                            bSameCommType = True
                        End If
                    End If
                    If RteCommType(w).Contains("*") And bSameCommType = False Then
                        If cw3StopCommTypei.StartsWith(RteCommType(w).Remove(RteCommType(w).IndexOf("*"))) Then
                            bSameCommType = True
                        End If
                    End If
                    If cw3StopCommTypei <> RteCommType(w) And bSameCommType = False And mCommTypeRestrictionsON = True Then
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                If cw3StopVehTypei <> "" And RteVehType(w) <> "" Then
                    'Insure that site i will meet the requirement for the truck type 
                    If cw3StopVehTypei.Contains("*") And bSamevehType = False Then
                        If RteVehType(w).StartsWith(cw3StopVehTypei.Remove(cw3StopVehTypei.IndexOf("*"))) Then
                            bSamevehType = True
                        End If
                    End If
                    If RteVehType(w).Contains("*") And bSamevehType = False Then
                        If cw3StopVehTypei.StartsWith(RteVehType(w).Remove(RteVehType(w).IndexOf("*"))) Then
                            bSamevehType = True
                        End If
                    End If
                    If cw3StopVehTypei <> RteVehType(w) And bSamevehType = False And mVehTypeRestrictionsON = True Then
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                ElseIf RteVehType(w) <> "0" And RteVehType(w) <> "" And Not RteVehType(w).Contains("*") Then
                    If RteVehType(w) <> cw3StopVehTypei And bSamevehType = False And mVehTypeRestrictionsON = True Then
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                ElseIf cw3StopVehTypei <> "0" And cw3StopVehTypei <> "" And Not cw3StopVehTypei.Contains("*") Then
                    If cw3StopVehTypei <> RteVehType(w) And bSamevehType = False And mVehTypeRestrictionsON = True Then
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                ' i's leg runs straight to maxCW3i because i is not yet on a route. j's leg goes
                ' to oj when j has one.
                cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3i), cw3Prdts)
                CWStarti = CWDistance(cw3Prdts, maxCW3i) / cw3Speed
                If oj <> 0 Then
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, oj), cw3Prdts)
                    CWStartj = CWDistance(cw3Prdts, oj) / cw3Speed
                Else
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3j), cw3Prdts)
                    CWStartj = CWDistance(cw3Prdts, maxCW3j) / cw3Speed
                End If
                If nDepot = 0 Then
                    If maxCW3i > maxCW3j Then
                        cw3Speed = VariableSpeed(CWSavings(maxCW3i, maxCW3j), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    Else
                        cw3Speed = VariableSpeed(CWSavings(maxCW3j, maxCW3i), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3j, maxCW3i) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3j, maxCW3i)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    End If
                Else
                    cw3Speed = VariableSpeed(CWPathway(maxCW3i, maxCW3j), cw3Prdts)
                    CWStartij = CDec(CWPathway(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                    If CInt(CWStartij * 60) = 0 And CDec(CWPathway(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                        CWStartij = CDec(minTimebtwnStops) / 60
                    End If
                End If
                ' As on the other paths, without sRndTrip one depot leg is dropped according to
                ' the route loads and code-1 stops.
                If sRndTrip = False Then
                    If CWQuantity(3, w) > 0 Or CWQuantity(3, k) > 0 Or CWTime(0, maxCW3i) = 1 Or CWTime(0, maxCW3j) = 1 Then
                        CWStartj = 0
                    Else
                        CWStarti = 0
                    End If
                End If
                If RowSitenamei = RowSitenamej Then
                    cw3FxStopTmi = 0
                Else
                    cw3FxStopTmi = cw3FxStopTm
                End If
                ' Route w's stored minutes (row 4) in hours, plus the legs, one fixed time and i's
                ' service time, must fit cw3HrsDay. For example, 300 minutes (5 h), legs of 1.5
                ' and 0.25, 0.25 h fixed and 0.2 h service give 7.2 h, which passes an 8-hour day.
                If CDec(CWRoutes(4, w)) / 60 + CWStarti + CWStartj + CWStartij + cw3FxStopTmi / 60 + dblRow3Quantityi * cw3StpTm / 60 > cw3HrsDay And (cw3HrsDay <> 24 And cwLayover = False) Then
                    pNewStop = -1
                    If mDiagnostics = True Then
                        tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                    End If
                    If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                If RndTrip And cw3HrsDay <> 24 And cwLayover = False Then
                    If intBreaks = 1 Then
                        'Check to see if the new break has already been added this time period or not before making another break for the same time period
                        BreakAddedAlready = BreakAddedAlready
                    End If
                    ' This is the round-trip minute limit with route w as the base, adding i's leg
                    ' and i's service time.
                    If CDec(CWRoutes(5, w)) + CWRoutes(4, w) + CWRoutes(4, k) + (CWStartij * 60) + (CWStarti * 60) + cw3FxStopTmi + dblRow3Quantityi * cw3StpTm > CWTime(2, cwCurrentOptPosition) Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                End If
                ' This arrival check works in the minute scale of CWTime(1). i's value plus pair
                ' travel and service must not pass j's value plus route w's row 9 less
                ' RestBreakMn. A failure only sets pNewStop. The intdummy lines read CWTime at the
                ' neighbor indexes and change nothing else.
                If CDec(CWTime(1, maxCW3i)) + (CWStartij * 60) + dblRow3Quantityi * cw3StpTm > CWTime(1, maxCW3j) + CWRoutes(9, w) - RestBreakMn Then 'CW has to arrive to CW stop before it leaves previous stop.
                    pNewStop = -1
                    intdummy = CWTime(3, CInt(CWSavings(0, maxCW3i)))
                    intdummy = CWTime(3, CInt(CWSavings(maxCW3j, 0)))
                    intdummy = CWTime(4, CInt(CWSavings(0, maxCW3i)))
                    intdummy = CWTime(4, CInt(CWSavings(maxCW3j, 0)))
                End If
                'Will already have a dock if it is added to an route add only if it will not have an already assigned route
                If RowSitenamei = RowSitenamej Then
                    ' cw3AddedStops adds one to route w's CWRoutes(6) count unless both rows
                    ' name the same site: 4 + 1 = 5 passes a cwDay of 5 and fails a cwDay of 4.
                    cw3AddedStops = 0
                Else
                    cw3AddedStops = 1
                End If
                ' This checks capacity on route w with i's m amount added, together with the stop
                ' count. Solution 7 routing or two code-10 stops bypass it.
                If CWQuantity(3, w) + Math.Max(0, CWQuantity(5, w)) + Row3Quantityim <= opt3Quantity And CWQuantity(6, w) + Math.Max(0, CWQuantity(1, w)) + Row3Prdtim <= dblcw3TotalMaxCube And New Decimal(CWRoutes(6, w) + cw3AddedStops) <= cwDay Or (mCurrentSolutionID = 7 And mRouting Or CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then
                    If Not (CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then
                        ' A c-coded i that overflows route w on quantity or size refuses only in
                        ' solution 8 routing. In any other mode these tests leave pNewStop
                        ' untouched and the join continues to acceptance.
                        If CWTime(0, maxCW3i) > 1 And Not CWTime(0, maxCW3i) = 5 And Not CWTime(0, maxCW3i) = 6 And Not CWTime(0, maxCW3i) = 7 And Not CWTime(0, maxCW3i) = 8 And Not CWTime(0, maxCW3i) = 9 And CWQuantity(3, w) + Math.Max(0, CWQuantity(5, w)) + Row3Quantityic > opt3Quantity Then
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        End If
                        If CWTime(0, maxCW3i) > 1 And Not CWTime(0, maxCW3i) = 5 And Not CWTime(0, maxCW3i) = 6 And Not CWTime(0, maxCW3i) = 7 And Not CWTime(0, maxCW3i) = 8 And Not CWTime(0, maxCW3i) = 9 And CWQuantity(6, w) + Math.Max(0, CWQuantity(1, w)) + Row3Prdtic > dblcw3TotalMaxCube Then
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        End If
                    End If
                    If RowSitenamei = RowSitenamej Then
                        cw3FxStopTmi = 0
                    Else
                        cw3FxStopTmi = cw3FxStopTm
                    End If
                    ' These are the window values for joining i ahead of route w: i gets zeros and
                    ' j takes route w's row 8, 4, 7 and 5 values. A -1 refuses only in solution 8
                    ' routing, and this call does not consult mIgnoreTmViolationsOn.
                    If Logix_ExtendedTemp >= 1 Then
                        cwEndWindowj = CWRoutes(8, w)
                        cwEndWindowi = 0
                        tmWindowStorage2 = CWRoutes(4, w)
                        If initialConfidenceLevel >= 99.9 Then tmWindowStorage2 = tmWindowStorage2 - cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm)
                        tmWindowStorage1 = 0
                        RouteFxStopTmj = CWRoutes(7, w)
                        RouteFxStopTmi = 0
                        iEndWindowi = CWRoutes(5, w)
                        iEndWindowj = CWRoutes(5, w) + CWRoutes(4, w)
                        intinjRoutei = 0
                        intinjRoutej = CWRoutes(5, w)
                        If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", w, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, w), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                            pNewStop = -1
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        End If
                    End If
                    RoutingStep3Test = 1
                    Exit Function
                End If
                ' This is reached when route w cannot take i outright. A code-3 i whose c amount
                ' plus route w's row 4 exceeds the limit refuses in solution 8 routing.
                If CWTime(0, maxCW3i) = 3 And CWQuantity(4, w) + Row3Quantityic > opt3Quantity Then
                    'Stop assigned to a max vehicle type cannot be the Max stop assigned to another vehicle
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                If RowSitenamei = RowSitenamej Then
                    cw3FxStopTmi = 0
                Else
                    cw3FxStopTmi = cw3FxStopTm
                End If
                'Will already have a dock if it is added to an route add only if it will not have an already assigned route
                If Not (CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then
                    If RowSitenamei = RowSitenamej Then
                        cw3AddedStops = 0
                    Else
                        cw3AddedStops = 1
                    End If
                    ' A stop-count failure only sets pNewStop here, so a split case below can
                    ' still return 1.
                    If New Decimal(CWRoutes(6, w) + cw3AddedStops) > cwDay Then
                        pNewStop = -1
                        If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                End If
                'Split Stop if CW3 stop plus current stop is greater than Stop3 vehicle type maxquantity and cw3 stop is less than Stop3 vehicle type maxquantity.
                If CWQuantity(3, w) + Row3Quantityim > opt3Quantity And CWQuantity(6, w) + Row3Prdtim > dblcw3TotalMaxCube AndAlso (CWQuantity(3, w) < opt3Quantity And Split3Min > 0 And Row3Quantityim >= cw3SplitMinQty And Row3Quantityim < opt3Quantity And opt3Quantity - CWQuantity(3, w) > cw3SplitLimitQty And CWQuantity(3, w) + Row3Quantityim - opt3Quantity > cw3SplitLimitQty And (CWQuantity(6, w) < dblcw3TotalMaxCube And Split3Min > 0 And (Row3Prdtim >= cw3SplitMinCube And Row3Prdtim < dblcw3TotalMaxCube And dblcw3TotalMaxCube - CWQuantity(6, w) > cw3SplitLimitCube And CWQuantity(6, w) + Row3Prdtim - dblcw3TotalMaxCube > cw3SplitLimitCube)) And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3i) = 0)) Then
                    RoutingStep3Test = 1
                    Exit Function
                End If
                ' This is the quantity-only split with the size still under the cube. The minimum
                ' test in this case reads Row3Quantityi.
                If CWQuantity(3, w) + Row3Quantityim > opt3Quantity And CWQuantity(6, w) + Row3Prdtim < dblcw3TotalMaxCube AndAlso (CWQuantity(3, w) < opt3Quantity And Split3Min > 0 And Row3Quantityi >= cw3SplitMinQty And Row3Quantityim < opt3Quantity And opt3Quantity - CWQuantity(3, w) > cw3SplitLimitQty And CWQuantity(3, w) + Row3Quantityim - opt3Quantity > cw3SplitLimitQty And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3i) = 0)) Then
                    RoutingStep3Test = 1
                    Exit Function
                End If
                ' This is the size-only split with the quantity still under its limit, using the
                ' cube thresholds.
                If CWQuantity(6, w) + Row3Prdtim > dblcw3TotalMaxCube And CWQuantity(3, w) + Row3Quantityim < opt3Quantity AndAlso (CWQuantity(6, w) < dblcw3TotalMaxCube And Split3Min > 0 And (Row3Prdtim >= cw3SplitMinCube And Row3Prdtim < dblcw3TotalMaxCube And dblcw3TotalMaxCube - CWQuantity(6, w) > cw3SplitLimitCube And CWQuantity(6, w) + Row3Prdtim - dblcw3TotalMaxCube > cw3SplitLimitCube And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3i) = 0))) Then
                    RoutingStep3Test = 1
                    Exit Function
                End If
                If Not (CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then 'Added If statements 9.9
                    'Using CWQuantity statements because it will be tested when route is created but a cwstop is not created until route creation is over.
                    'This can only act like cwstop being created
                    If CWQuantity(3, w) + Row3Quantityim > opt3Quantity Then
                        pNewStop = -1
                    End If
                    If CWQuantity(6, w) + Row3Prdtim > dblcw3TotalMaxCube Then
                        pNewStop = -1
                    End If
                    ' c-coded i stops, excluding 10 and 5 to 9, are also checked against route w's
                    ' quantity and size.
                    If CWTime(0, maxCW3i) > 1 And Not CWTime(0, maxCW3i) = 10 And Not CWTime(0, maxCW3i) = 5 And Not CWTime(0, maxCW3i) = 6 And Not CWTime(0, maxCW3i) = 7 And Not CWTime(0, maxCW3i) = 8 And Not CWTime(0, maxCW3i) = 9 And CWQuantity(3, w) + Row3Quantityic > opt3Quantity Then
                        pNewStop = -1
                    End If
                    If CWTime(0, maxCW3i) > 1 And Not CWTime(0, maxCW3i) = 10 And Not CWTime(0, maxCW3i) = 5 And Not CWTime(0, maxCW3i) = 6 And Not CWTime(0, maxCW3i) = 7 And Not CWTime(0, maxCW3i) = 8 And Not CWTime(0, maxCW3i) = 9 And CWQuantity(6, w) + Row3Prdtic > dblcw3TotalMaxCube Then
                        pNewStop = -1
                    End If
                End If
                ' With pNewStop set and solution 8 routing off, nothing returns here, and control
                ' moves on to the route k test below.
                If pNewStop = -1 Then
                    If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                Else
                    RoutingStep3Test = 1
                    Exit Function
                End If
            End If
            ' i ends route k and j is not on a route. j's types are compared with route k's, and a
            ' mismatch exits with -1 in every mode when restrictions are on. If neither this case
            ' nor the route w case matches, the function ends returning 0.
            If CWRoutes(2, k) = maxCW3i Then
                'make sure Site j is the same type of Communication as the other unassigned stop.
                If cw3StopCommTypej <> "" And RteCommType(k) <> "" Then
                    ' If one or both of the communication types are generic then compare and find out if the types are equivalent
                    If RteCommType(k).Contains("*") And bSameCommType = False Then
                        If cw3StopCommTypej.StartsWith(RteCommType(k).Remove(RteCommType(k).IndexOf("*"))) Then
                            bSameCommType = True
                        End If
                    End If
                    If cw3StopCommTypej.Contains("*") And bSameCommType = False Then
                        If RteCommType(k).StartsWith(cw3StopCommTypej.Remove(cw3StopCommTypej.IndexOf("*"))) Then
                            bSameCommType = True
                        End If
                    End If
                    If cw3StopCommTypej <> RteCommType(k) And bSameCommType = False And mCommTypeRestrictionsON = True Then
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                If cw3StopVehTypej <> "" And RteVehType(k) <> "" Then 'Insure that site j will meet the requirement for the truck type
                    If RteVehType(k).Contains("*") And bSamevehType = False Then
                        If cw3StopVehTypej.StartsWith(RteVehType(k).Remove(RteVehType(k).IndexOf("*"))) Then
                            bSamevehType = True
                        End If
                    End If
                    If cw3StopVehTypej.Contains("*") And bSamevehType = False Then
                        If RteVehType(k).StartsWith(cw3StopVehTypej.Remove(cw3StopVehTypej.IndexOf("*"))) Then
                            bSamevehType = True
                        End If
                    End If
                    If cw3StopVehTypej <> RteVehType(k) And bSamevehType = False And mVehTypeRestrictionsON = True Then
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                ElseIf RteVehType(k) <> "0" And RteVehType(k) <> "" And Not RteVehType(k).Contains("*") Then
                    If RteVehType(k) <> cw3StopVehTypej And bSamevehType = False And mVehTypeRestrictionsON = True Then
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                ElseIf cw3StopVehTypej <> "0" And cw3StopVehTypej <> "" And Not cw3StopVehTypej.Contains("*") Then
                    If cw3StopVehTypej <> RteVehType(k) And bSamevehType = False And mVehTypeRestrictionsON = True Then
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                ' i's leg goes to its row-0 neighbor when there is one. j's leg goes straight to
                ' maxCW3j because j is not on a route.
                If i <> 0 Then
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, i), cw3Prdts)
                    CWStarti = CWDistance(cw3Prdts, i) / cw3Speed
                Else
                    cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3i), cw3Prdts)
                    CWStarti = CWDistance(cw3Prdts, maxCW3i) / cw3Speed
                End If
                cw3Speed = VariableSpeed(CWDistance(cw3Prdts, maxCW3j), cw3Prdts)
                CWStartj = CWDistance(cw3Prdts, maxCW3j) / cw3Speed
                If nDepot = 0 Then
                    If maxCW3i > maxCW3j Then
                        cw3Speed = VariableSpeed(CWSavings(maxCW3i, maxCW3j), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    Else
                        cw3Speed = VariableSpeed(CWSavings(maxCW3j, maxCW3i), cw3Prdts)
                        CWStartij = CDec(CWSavings(maxCW3j, maxCW3i) / CDbl(cw3Speed))
                        If CInt(CWStartij * 60) = 0 And CDec(CWSavings(maxCW3j, maxCW3i)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                            CWStartij = CDec(minTimebtwnStops) / 60
                        End If
                    End If
                Else
                    cw3Speed = VariableSpeed(CWPathway(maxCW3i, maxCW3j), cw3Prdts)
                    CWStartij = CDec(CWPathway(maxCW3i, maxCW3j) / CDbl(cw3Speed))
                    If CInt(CWStartij * 60) = 0 And CDec(CWPathway(maxCW3i, maxCW3j)) > 0 And Not String.IsNullOrEmpty(minTimebtwnStops) Then
                        CWStartij = CDec(minTimebtwnStops) / 60
                    End If
                End If
                If sRndTrip = False Then
                    If CWQuantity(3, w) > 0 Or CWQuantity(3, k) > 0 Or CWTime(0, maxCW3i) = 1 Or CWTime(0, maxCW3j) = 1 Then
                        CWStartj = 0
                    Else
                        CWStarti = 0
                    End If
                End If
                If RowSitenamei = RowSitenamej Then
                    cw3FxStopTmi = 0
                Else
                    cw3FxStopTmi = cw3FxStopTm
                End If
                ' Route k's stored minutes in hours, plus the legs, one fixed time and j's service
                ' time, must fit cw3HrsDay unless the day is 24 hours or a layover is allowed.
                If CDec(CWRoutes(4, k)) / 60 + CWStarti + CWStartj + CWStartij + cw3FxStopTmi / 60 + CDec(dblRow3Quantityj) * cw3StpTm / 60 > cw3HrsDay And (cw3HrsDay <> 24 And cwLayover = False) Then
                    pNewStop = -1
                    If mDiagnostics = True Then
                        tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                    End If
                    If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                If RndTrip And cw3HrsDay <> 24 And cwLayover = False Then
                    If intBreaks = 1 Then
                        'Check to see if the new break has already been added this time period or not before making another break for the same time period
                        BreakAddedAlready = BreakAddedAlready
                    End If
                    ' This is the round-trip minute limit from route k's start and minutes, adding
                    ' j's leg and j's service time.
                    If CDec(CWRoutes(5, k)) + CWRoutes(4, k) + CWRoutes(4, w) + (CWStartij * 60) + (CWStartj * 60) + cw3FxStopTmi + CDec(dblRow3Quantityj) * cw3StpTm > CWTime(2, cwCurrentOptPosition) Then
                        pNewStop = -1
                        If mDiagnostics = True Then
                            tmwindowdiagnostics(RowSitenamei, RowSitenamej)
                        End If
                        If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                End If
                ' For the arrival check, pair travel plus i's service minutes, less the gap
                ' between the two depot legs in minutes, must not exceed route k's row 9. For
                ' example, 30 minutes of pair travel, 10 of service, CWStarti 1.0 h and CWStartj 0
                ' give 30 + 10 − 60 = −20.
                If (CWStartij * 60) + dblRow3Quantityi * cw3StpTm - (CWStarti - CWStartj) * 60 > CWRoutes(9, k) Then 'CW has to arrive to CW stop before Stop 3 arrives at stop3
                    pNewStop = -1
                    If mCurrentSolutionID = 8 And mRouting = True And mIgnoreTmViolationsOn = False Then '9.9
                        RoutingStep3Test = -1
                        Exit Function
                    End If
                End If
                If RowSitenamei = RowSitenamej Then
                    cw3AddedStops = 0
                Else
                    cw3AddedStops = 1
                End If
                ' This checks capacity on route k with j's m amount added, together with the stop
                ' count. Solution 7 routing or two code-10 stops bypass it.
                If CWQuantity(3, k) + Math.Max(0, CWQuantity(5, k)) + Row3Quantityjm <= opt3Quantity And CWQuantity(6, k) + Math.Max(0, CWQuantity(1, k)) + Row3Prdtjm <= dblcw3TotalMaxCube And New Decimal(CWRoutes(6, k) + cw3AddedStops) <= cwDay Or (mCurrentSolutionID = 7 And mRouting Or CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then 'added So that vehicles currently assigned the same stop are not added 9.9
                    If Not (CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then
                        ' Here the c amounts are added to route k's rows 5 and 1 for i, or rows 4
                        ' and 2 for j, and each sum is floored at 0. An overflow refuses only in
                        ' solution 8 routing.
                        If CWTime(0, maxCW3i) > 1 And Not CWTime(0, maxCW3i) = 10 And Not CWTime(0, maxCW3i) = 5 And Not CWTime(0, maxCW3i) = 6 And Not CWTime(0, maxCW3i) = 7 And Not CWTime(0, maxCW3i) = 8 And Not CWTime(0, maxCW3i) = 9 And (Math.Max(0, CWQuantity(5, k) + Row3Quantityic) > opt3Quantity Or Math.Max(0, CWQuantity(1, k) + Row3Prdtic) > dblcw3TotalMaxCube) Then
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        End If
                        If CWTime(0, maxCW3j) > 1 And Not CWTime(0, maxCW3j) = 10 And Not CWTime(0, maxCW3j) = 5 And Not CWTime(0, maxCW3j) = 6 And Not CWTime(0, maxCW3j) = 7 And Not CWTime(0, maxCW3j) = 8 And Not CWTime(0, maxCW3j) = 9 And (Math.Max(0, CWQuantity(4, k) + Row3Quantityjc) > opt3Quantity Or Math.Max(0, CWQuantity(2, k) + Row3Prdtjc) > dblcw3TotalMaxCube) Then
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        End If
                    End If
                    ' These are the window values for joining j after route k: i takes route k's
                    ' row 8, 4, 5 and 7 values, and j gets zeros.
                    If Logix_ExtendedTemp >= 1 Then
                        If RowSitenamei = RowSitenamej Then
                            cw3FxStopTmi = 0
                        Else
                            cw3FxStopTmi = cw3FxStopTm
                        End If
                        '9.9 Time Window IsIt ok no if it exists, then if it is closed, if so then create the stop. if not then terminate sub
                        cwEndWindowi = CWRoutes(8, k)
                        cwEndWindowj = 0
                        tmWindowStorage1 = CWRoutes(4, k)
                        If initialConfidenceLevel >= 99.9 Then tmWindowStorage1 = tmWindowStorage1 - cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm)
                        tmWindowStorage2 = 0
                        intinjRoutei = CWRoutes(5, k)
                        intinjRoutej = 0
                        iEndWindowi = CWRoutes(5, k)
                        iEndWindowj = CWRoutes(5, k) + CWRoutes(4, k)
                        RouteFxStopTmi = CWRoutes(7, k)
                        RouteFxStopTmj = 0
                        If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", k, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, k), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                            pNewStop = -1
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        End If
                    End If
                    RoutingStep3Test = 1
                    Exit Function
                Else
                    'Stop assigned to a max vehicle type cannot be the Max stop assigned to another vehicle
                    'This insures that the max will be met by the current min stop 
                    If CWTime(0, maxCW3j) = 3 And CWQuantity(4, k) + Row3Quantityjc > opt3Quantity Then
                        ' When route k cannot take j outright, a code-3 j whose c amount plus
                        ' route k's row 4 exceeds the limit refuses in solution 8 routing.
                        pNewStop = -1
                        If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                            RoutingStep3Test = -1
                            Exit Function
                        End If
                    End If
                    If RowSitenamei = RowSitenamej Then
                        cw3FxStopTmi = 0
                    Else
                        cw3FxStopTmi = cw3FxStopTm
                    End If
                    'Check and see if current stop has room on current route
                    If Not (CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then
                        If RowSitenamei = RowSitenamej Then
                            cw3AddedStops = 0
                        Else
                            cw3AddedStops = 1
                        End If
                        ' A stop-count failure only sets pNewStop, so the window check and the
                        ' split cases below still run.
                        If New Decimal(CWRoutes(6, k) + cw3AddedStops) > cwDay Then
                            pNewStop = -1
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        End If
                    End If
                    ' The window check runs again on this path, which is reached after capacity
                    ' failed. A -1 result refuses only in solution 8 routing.
                    If Logix_ExtendedTemp >= 1 Then
                        If RowSitenamei = RowSitenamej Then
                            cw3FxStopTmi = 0
                        Else
                            cw3FxStopTmi = cw3FxStopTm
                        End If
                        cwEndWindowi = CWRoutes(8, k)
                        cwEndWindowj = 0
                        tmWindowStorage1 = CWRoutes(4, k)
                        If initialConfidenceLevel >= 99.9 Then tmWindowStorage1 = tmWindowStorage1 - cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm)
                        tmWindowStorage2 = 0
                        intinjRoutei = CWRoutes(5, k)
                        intinjRoutej = 0
                        iEndWindowi = CWRoutes(5, k)
                        iEndWindowj = CWRoutes(5, k) + CWRoutes(4, k)
                        RouteFxStopTmi = CWRoutes(7, k)
                        RouteFxStopTmj = 0
                        If TimeWindows(cw3Prdts, cwCurrentOptPosition, "", k, cwCurrentOptPosition, maxCW3i, maxCW3j, 0, RowSitenamei, RowSitenamej, "", "", "", "", "", "", 0, CWStarti, CWStartj, CWStartij, 0, cw3FxStopTmi + CInt(dblRow3Quantityi * cw3StpTm), cw3FxStopTmi + CInt(dblRow3Quantityj * cw3StpTm), cwStartTime, cw3HrsDay, cw3DrvTm, cwLayover, cwEndWindowi, cwEndWindowj, tmWindowStorage1, tmWindowStorage2, RouteFxStopTmi, RouteFxStopTmj, CWRoutes(9, k), intinjRoutei, intinjRoutej, "", iEndWindowi, iEndWindowj, 123, boolOpenTime, "", "", 0) = -1 Then
                            pNewStop = -1
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        End If
                    End If
                    'Split Stop if CW3 stop plus current stop is greater than Stop3 vehicle type maxquantity and cw3 stop is less than Stop3 vehicle type maxquantity.
                    If CWQuantity(3, k) + Row3Quantityjm > opt3Quantity And CWQuantity(6, k) + Row3Prdtjm > dblcw3TotalMaxCube AndAlso (CWQuantity(3, k) < opt3Quantity And Split3Min > 0 And Row3Quantityjm >= cw3SplitMinQty And Row3Quantityjm < opt3Quantity And opt3Quantity - CWQuantity(3, k) > cw3SplitLimitQty And CWQuantity(3, k) + Row3Quantityjm - opt3Quantity > cw3SplitLimitQty And (CWQuantity(6, k) < dblcw3TotalMaxCube And Split3Min > 0 And (Row3Prdtjm >= cw3SplitMinCube And Row3Prdtjm < dblcw3TotalMaxCube And dblcw3TotalMaxCube - CWQuantity(6, k) > cw3SplitLimitCube And CWQuantity(6, k) + Row3Prdtjm - dblcw3TotalMaxCube > cw3SplitLimitCube)) And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3j) = 0)) Then
                        ' The splits onto route k mirror those for route w, using j's m amount and
                        ' intStopTest(maxCW3j). Each one returns 1 even when pNewStop is set.
                        RoutingStep3Test = 1
                        Exit Function
                    ElseIf CWQuantity(3, k) + Row3Quantityjm > opt3Quantity And CWQuantity(6, k) + Row3Prdtjm < dblcw3TotalMaxCube AndAlso (CWQuantity(3, k) < opt3Quantity And Split3Min > 0 And Row3Quantityjm >= cw3SplitMinQty And Row3Quantityjm < opt3Quantity And opt3Quantity - CWQuantity(3, k) > cw3SplitLimitQty And CWQuantity(3, k) + Row3Quantityjm - opt3Quantity > cw3SplitLimitQty And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3j) = 0)) Then
                        RoutingStep3Test = 1
                        Exit Function
                    ElseIf CWQuantity(6, k) + Row3Prdtjm > dblcw3TotalMaxCube And CWQuantity(3, k) + Row3Quantityjm < opt3Quantity AndAlso (CWQuantity(6, k) < dblcw3TotalMaxCube And Split3Min > 0 And (Row3Prdtjm >= cw3SplitMinCube And Row3Prdtjm < dblcw3TotalMaxCube And dblcw3TotalMaxCube - CWQuantity(6, k) > cw3SplitLimitCube And CWQuantity(6, k) + Row3Prdtjm - dblcw3TotalMaxCube > cw3SplitLimitCube) And (Stop3Test = 2 Or Stop3Test = 1 And intStopTest(maxCW3j) = 0)) Then
                        'Split stops between Site j and next stop
                        RoutingStep3Test = 1
                        Exit Function
                    Else
                        If Not (CWTime(0, maxCW3i) = 10 And CWTime(0, maxCW3j) = 10) Then 'Added If statements 9.9
                            'Using CWQuantity statements because it will be tested when route is created but a cwstop is not created until route creation is over.
                            'This can only act like cwstop being created
                            If CWQuantity(3, k) + Row3Quantityjm > opt3Quantity Then
                                pNewStop = -1
                            End If
                            If CWQuantity(6, k) + Row3Prdtjm > dblcw3TotalMaxCube Then
                                pNewStop = -1
                            End If
                            ' Here the c-bucket tests need both stops to be c-coded. i must not be
                            ' 10, while j may be coded 10.
                            If CWTime(0, maxCW3i) > 1 And Not CWTime(0, maxCW3i) = 10 And Not CWTime(0, maxCW3i) = 5 And Not CWTime(0, maxCW3i) = 6 And Not CWTime(0, maxCW3i) = 7 And Not CWTime(0, maxCW3i) = 8 And Not CWTime(0, maxCW3i) = 9 And CWTime(0, maxCW3j) > 1 And Not CWTime(0, maxCW3j) = 5 And Not CWTime(0, maxCW3j) = 6 And Not CWTime(0, maxCW3j) = 7 And Not CWTime(0, maxCW3j) = 8 And Not CWTime(0, maxCW3j) = 9 And CWQuantity(3, k) + Row3Quantityjc > opt3Quantity Then
                                pNewStop = -1
                            End If
                            If CWTime(0, maxCW3i) > 1 And Not CWTime(0, maxCW3i) = 10 And Not CWTime(0, maxCW3i) = 5 And Not CWTime(0, maxCW3i) = 6 And Not CWTime(0, maxCW3i) = 7 And Not CWTime(0, maxCW3i) = 8 And Not CWTime(0, maxCW3i) = 9 And CWTime(0, maxCW3j) > 1 And Not CWTime(0, maxCW3j) = 5 And Not CWTime(0, maxCW3j) = 6 And Not CWTime(0, maxCW3j) = 7 And Not CWTime(0, maxCW3j) = 8 And Not CWTime(0, maxCW3j) = 9 And CWQuantity(6, k) + Row3Prdtjc > dblcw3TotalMaxCube Then
                                pNewStop = -1
                            End If
                        End If
                        ' This is the final outcome: -1 in solution 8 routing when pNewStop is
                        ' set, 0 when it is set in any other mode, and 1 otherwise.
                        If pNewStop = -1 Then
                            If mCurrentSolutionID = 8 And mRouting = True Then '9.9
                                RoutingStep3Test = -1
                                Exit Function
                            End If
                        Else
                            RoutingStep3Test = 1
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If

    End Function
#End Region


End Class
