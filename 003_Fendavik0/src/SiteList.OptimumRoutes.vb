Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region "Route optimization"

    ''' <summary>
    ''' The routing run of Transport Optimization (solution 8 with routing on), started by simulation
    ''' once each demand site is assigned to its DC. For every product in the run and every open DC,
    ''' the sites it serves are the stops: the savings scan (CapacitatedClarkeWrightAlgorithm "Step 2")
    ''' picks the best pair and "Step 3" links it, until no pair is left. A stop left unlinked is a
    ''' route of its own. Each route leaves the DC, visits its stops in order and returns.
    ''' The routes are written to the stops' route slots (SiteName1 to 5 as "Rte n-stop"), listed, and
    ''' reported in LS_OptRoutes.txt.
    ''' </summary>
    Private Sub OptimumRoutes()
        Dim r As NetworkResult = mNetResult
        Dim n As Integer = 0
        For Each c As NetworkSite In mNetCustomers
            n = Math.Max(n, c.Row.Table.Rows.IndexOf(c.Row) + 1)
        Next
        If n = 0 Or n > intmaxStops Then Exit Sub
        ' The scan runs over rows 1 to n only, as after OrderSplitting.
        intMaxOrders = n
        lastCustomer = n
        lastRowBoundary = n
        startMaxSites = n + 1

        ' Vehicle quantity and size: the depot's capacity (defVehCap), or the size chosen in Display
        ' Parameters (VehCap units 1 to 4); VehCap 20 and up is unlimited.
        Dim vehQuantity() As Integer = {0, 42000, 38500, 28000, 20000}
        Dim vehCube() As Integer = {0, 2400, 2200, 1600, 1200}
        Dim sizeChoice As Integer = intVehCap Mod 10
        If sizeChoice > 4 Then sizeChoice = 0

        Dim rows As System.Data.DataRowCollection = mNetCustomers(0).Row.Table.Rows
        Dim routeNo As Integer = 0, stopCount As Integer = 0
        Dim totalMiles As Double = 0, totalQuantity As Double = 0, totalCost As Double = 0
        Dim changed As Boolean = False
        lstSites.Items.Clear()
        txtSiteList.Text = "*   Route / Stop".PadRight(41) & "Region".PadLeft(11) & "Distance".PadLeft(13) & "Quantity".PadLeft(13) &
                           "Capacity".PadLeft(13) & "Stops".PadLeft(13) & "Transport".PadLeft(13)
        txtDisplaySolution = "ROUTES" & vbCrLf

        For k As Integer = 1 To 5
            Dim capacity As Integer = If(sizeChoice > 0, vehQuantity(sizeChoice), defVehCap(k))
            Dim cube As Integer = If(sizeChoice > 0, vehCube(sizeChoice), 0)
            If intVehCap >= 20 Then capacity = 99999999 : cube = 0
            For Each d As Integer In r.Open
                Dim dc As NetworkSite = mNetCandidates(d)
                Dim target As String = dc.Row.SiteName.Trim
                Dim dcPosition As Integer = rows.IndexOf(dc.Row) + 1
                Dim stops As New List(Of Integer)
                ClearRoutes(n)
                For c As Integer = 0 To mNetCustomers.Count - 1
                    Dim cu As NetworkSite = mNetCustomers(c)
                    If r.ServedBy(c) <> d Or cu.Quantity(k) <= 0 Then Continue For
                    Dim i As Integer = rows.IndexOf(cu.Row) + 1
                    stops.Add(i)
                    CWDepot(k, i) = target
                    CWNotes(1, i) = "10000x"
                    CWNotes(2, i) = CStr(cu.Quantity(k))
                    CWNotes(4, i) = CStr(Val(cu.Row("Prdt" & k)))
                    CWNotes(7, i) = cu.Row.SiteName.Trim
                    CWTime(0, i) = 1
                    CWDistance(k, i) = CDec(Distance(0, 0, dc.Row.Latitude, dc.Row.Longitude, cu.Row.Latitude, cu.Row.Longitude, dc.Row.SiteName,
                                                     dc.Row.City, dc.Row.State, dc.Row.ZipCode, cu.Row.City, cu.Row.State, cu.Row.ZipCode, cu.Row.SiteName))
                Next
                If stops.Count = 0 Then Continue For
                ' Savings of serving j right after i instead of from the DC, and the distance between
                ' them, where the scan reads them (see CapacitatedClarkeWrightAlgorithm).
                For Each i As Integer In stops
                    For Each j As Integer In stops
                        If i = j Then Continue For
                        Dim a As Database1DataSet.SiteLocationRow = CType(rows(i - 1), Database1DataSet.SiteLocationRow)
                        Dim b As Database1DataSet.SiteLocationRow = CType(rows(j - 1), Database1DataSet.SiteLocationRow)
                        Dim link As Single = Distance(0, 0, a.Latitude, a.Longitude, b.Latitude, b.Longitude, a.SiteName, a.City, a.State, a.ZipCode,
                                                      b.City, b.State, b.ZipCode, b.SiteName)
                        Dim saving As Single = CSng(CWDistance(k, i) + CWDistance(k, j)) - link
                        If nDepot = 0 Then
                            If i < j Then CWSavings(i, j) = Math.Max(saving, 0) Else CWSavings(i, j) = link
                        Else
                            CWSavings(i, j) = Math.Max(saving, 0)
                            CWPathway(i, j) = link
                        End If
                    Next
                Next

                Dim maxSites As Integer = n
                Dim fromStop, toStop As Integer
                Dim route As Long
                Dim savings As Decimal
                Dim maxStops As Boolean = sMaxStopsRte > 0 And sMaxStopsRte < 9999
                For pass As Integer = 1 To stops.Count * stops.Count
                    CapacitatedClarkeWrightAlgorithm("Step 2", k, "", "", fromStop, "0", "0", "0", "0", "0", "0", route, toStop, CStr(capacity), savings,
                                                     target, "", "0", If(maxStops, CStr(sMaxStopsRte), CStr(sMaxWorkHours)), 0, "1", cube, CStr(n), 999999, maxSites, 0, 0,
                                                     CStr(sMaxDriveHours), "0", maxStops, "0", "", d, dcPosition, True)
                    If savings <= -99999 Then Exit For
                    CapacitatedClarkeWrightAlgorithm("Step 3", k, CWNotes(7, fromStop), CWNotes(7, toStop), fromStop, CWNotes(2, fromStop), CWNotes(2, toStop),
                                                     CWNotes(4, fromStop), CWNotes(4, toStop), "0", "0", route, toStop, CStr(capacity), savings,
                                                     target, "", "0", If(maxStops, CStr(sMaxStopsRte), CStr(sMaxWorkHours)), 0, "1", cube, CStr(n), 999999, maxSites, 0, 0,
                                                     CStr(sMaxDriveHours), "0", maxStops, "0", "", d, dcPosition, True)
                Next

                ' The routes in the order of their first stops; a stop on no route rides alone.
                Dim sequences As New List(Of List(Of Integer))
                For slot As Integer = 1 To intmaxRoutes
                    If CWRoutes(1, slot) = 0 Then Continue For
                    Dim seq As New List(Of Integer)
                    Dim x As Integer = CWRoutes(1, slot)
                    While x <> 0 And Not seq.Contains(x)
                        seq.Add(x)
                        x = CInt(Val(CWDepot(0, x)))
                    End While
                    sequences.Add(seq)
                Next
                For Each i As Integer In stops
                    If Not sequences.Exists(Function(s) s.Contains(i)) Then sequences.Add(New List(Of Integer) From {i})
                Next

                For Each seq As List(Of Integer) In sequences
                    routeNo += 1
                    Dim name As String = "Rte " & routeNo
                    Dim miles As Double = CWDistance(k, seq(0)) + CWDistance(k, seq(seq.Count - 1))
                    Dim quantity As Double = 0
                    For s As Integer = 0 To seq.Count - 1
                        quantity += Val(CWNotes(2, seq(s)))
                        If s > 0 Then miles += If(nDepot = 0, CWSavings(Math.Max(seq(s - 1), seq(s)), Math.Min(seq(s - 1), seq(s))), CWPathway(seq(s - 1), seq(s)))
                    Next
                    Dim cost As Double = miles * mOutTransRate(k) + mTransFixedRate(k)
                    DisplaySolution(True, "", name & " " & target, RegionOf(dc), dc.Category, dc.Row.ID, CStr(Math.Round(miles)), CStr(quantity),
                                    CStr(capacity), CStr(seq.Count), CStr(Math.Round(cost)), "", "")
                    txtDisplaySolution &= name & "  from " & target & "  product " & "ABCDE".Chars(k - 1) & ":  " & seq.Count & " stops, " & quantity &
                                          " of " & capacity & ", " & Math.Round(miles) & " " & dotMiKm & ", cost " & Math.Round(cost) & vbCrLf
                    For s As Integer = 0 To seq.Count - 1
                        Dim row As Database1DataSet.SiteLocationRow = CType(rows(seq(s) - 1), Database1DataSet.SiteLocationRow)
                        row("SiteName" & k) = name & "-" & (s + 1)
                        changed = True
                        Select Case k
                            Case 1 : sNewSiteName1(seq(s)) = name : sRouteSeq1(seq(s)) = s + 1
                            Case 2 : sNewSiteName2(seq(s)) = name : sRouteSeq2(seq(s)) = s + 1
                            Case 3 : sNewSiteName3(seq(s)) = name : sRouteSeq3(seq(s)) = s + 1
                            Case 4 : sNewSiteName4(seq(s)) = name : sRouteSeq4(seq(s)) = s + 1
                            Case 5 : sNewSiteName5(seq(s)) = name : sRouteSeq5(seq(s)) = s + 1
                        End Select
                        DisplaySolution(False, "   ", name & "-" & (s + 1) & " " & row.SiteName.Trim, If(IsDBNull(row("Region")), "", CStr(row("Region"))),
                                        ReadSiteCategory(row.SiteCategories, "SiteCategories"), row.ID, "", CWNotes(2, seq(s)), "", "", "", "", "")
                        txtDisplaySolution &= "   " & name & "-" & (s + 1) & "  " & row.SiteName.Trim & "  " & CWNotes(2, seq(s)) & vbCrLf
                    Next
                    stopCount += seq.Count
                    totalMiles += miles
                    totalQuantity += quantity
                    totalCost += cost
                Next
            Next
        Next

        ' The route slots go back to the table the sites were read from.
        If changed Then
            Dim ta As New Database1DataSetTableAdapters.SiteLocationTableAdapter
            ta.Update(CType(mNetCustomers(0).Row.Table, Database1DataSet.SiteLocationDataTable))
            ta.Connection.Close()
        End If
        ' The route names take their slots, so a route made by hand (btnCreateNewRoute) gets the next one.
        For slot As Integer = 1 To routeNo
            CWNotes(5, slot) = "Rte " & slot
        Next
        mCurrentSolutionCost = totalCost
        CurrentTransCost = CDec(totalCost)
        lblOptTrans.Text = totalCost.ToString("###,###,###,##0")
        lblOptSolutionCost.Text = lblOptTrans.Text
        DisplaySummary("- Total -  " & routeNo & " routes, " & stopCount & " stops", CStr(Math.Round(totalMiles)), CStr(totalQuantity), "", CStr(stopCount),
                       CStr(Math.Round(totalCost)), "")
        txtDisplaySolution &= "Total: " & routeNo & " routes, " & stopCount & " stops, " & Math.Round(totalMiles) & " " & dotMiKm & ", cost " & Math.Round(totalCost) & vbCrLf
        Reports("LS_OptRoutes.txt", txtDisplaySolution)
    End Sub

    ''' <summary>
    ''' Empties the routing tables for one run over rows 1 to n: no stop linked or assigned to a
    ''' depot, every route slot free (row 10 unset is 9999) and no savings.
    ''' </summary>
    Private Sub ClearRoutes(ByVal n As Integer)
        For i As Integer = 0 To n
            For k As Integer = 0 To 5
                CWDepot(k, i) = ""
            Next
            CWDepot(0, i) = "0"
            For k As Integer = 0 To 7
                CWNotes(k, i) = ""
            Next
            For k As Integer = 0 To 4
                CWTime(k, i) = 0
            Next
            CWStopCheck(1, i) = 0
            StopCommType(i) = "" : StopVehType(i) = "" : StopShipDate(i) = ""
            For j As Integer = 0 To n
                CWSavings(i, j) = 0
                CWPathway(i, j) = 0
            Next
        Next
        For slot As Integer = 0 To intmaxRoutes
            For k As Integer = 0 To 10
                CWRoutes(k, slot) = 0
            Next
            CWRoutes(10, slot) = 9999
            For k As Integer = 0 To 7
                CWQuantity(k, slot) = 0
            Next
            If slot <= RteCommType.GetUpperBound(0) Then RteCommType(slot) = ""
            If slot <= RteVehType.GetUpperBound(0) Then RteVehType(slot) = ""
        Next
        CWRoutes(5, 0) = 9999
    End Sub

    ''' <summary>
    ''' The route and stop of a site: its first route slot (SiteName1 to 5) holding "route-stop",
    ''' split at the last hyphen; both empty when the site is on no route.
    ''' </summary>
    Private Sub RouteSlot(ByVal ID As Integer, ByRef Route As String, ByRef StopNo As String)
        Route = "" : StopNo = ""
        Dim ta As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dt As New Database1DataSet.SiteLocationDataTable
        ta.Fill(dt)
        ta.Connection.Close()
        For Each row As Database1DataSet.SiteLocationRow In dt.Rows
            If row.ID <> ID Then Continue For
            For k As Integer = 1 To 5
                Dim slot As String = If(IsDBNull(row("SiteName" & k)), "", CStr(row("SiteName" & k)))
                If slot.Contains("-") Then
                    Route = slot.Remove(slot.LastIndexOf("-"))
                    StopNo = slot.Substring(slot.LastIndexOf("-") + 1)
                    Exit Sub
                End If
            Next
        Next
    End Sub

#End Region

End Class
