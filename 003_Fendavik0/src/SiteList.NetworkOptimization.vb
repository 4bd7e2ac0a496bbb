Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region "Network optimisation and simulation"

    ''' <summary>
    ''' One site of a run as read from the SiteLocation table, with its demand for products A to E in
    ''' slots 1 to 5 (only the products chosen in mProductID; all five when it is blank).
    ''' </summary>
    Private Class NetworkSite
        Public Row As Database1DataSet.SiteLocationRow
        Public Quantity(5) As Decimal
        Public Category As Integer
    End Class

    ''' <summary>The result of one network run: the open DCs, who serves each customer, and the costs.</summary>
    Private Class NetworkResult
        Public Open As New List(Of Integer)            ' indices into the candidate list
        Public ServedBy() As Integer                   ' per customer: index into the candidate list
        Public Dist() As Single                        ' per customer: distance to its DC
        Public Trans() As Double                       ' per customer: transport cost
        Public WhsVar() As Double                      ' per customer: warehouse variable cost
        Public WhsFixed As Double
        Public TransCost As Double
        Public WhsVarCost As Double
        Public Total As Double
    End Class

    ' The sites and the result of the last OptimumSolution or simulation run.
    Private mNetCustomers As List(Of NetworkSite)
    Private mNetCandidates As List(Of NetworkSite)
    Private mNetResult As NetworkResult
    ' Warehouse variable cost of each customer (the same from every DC), set by CostMatrix.
    Private mNetWhsVar() As Double

    ' Sentinel of the callers in SiteList_Load: no feasible solution for this number of sites.
    Private Const InfeasibleCost As Double = 10000000000009

    ''' <summary>
    ''' Reads the demand sites (customers and markets, categories 32 and up) and the candidate DCs:
    ''' selected DCs (17) only, or all DCs (16, 17); with greenfield on, every demand site is a
    ''' candidate too. Sites outside mRegionID are left out as SelectedSites does.
    ''' </summary>
    Private Sub ReadNetwork(ByVal onlySelectedDCs As Boolean)
        Dim ta As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dt As New Database1DataSet.SiteLocationDataTable
        ta.Fill(dt)
        ta.Connection.Close()
        mNetCustomers = New List(Of NetworkSite)
        mNetCandidates = New List(Of NetworkSite)
        For Each row As Database1DataSet.SiteLocationRow In dt.Rows
            Dim s As New NetworkSite With {.Row = row, .Category = ReadSiteCategory(row.SiteCategories, "SiteCategories")}
            Dim demand As Decimal = 0
            For k As Integer = 1 To 5
                Dim v As Object = row("Quantity" & k)
                If ProductInRun(k) AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then s.Quantity(k) = CDec(v)
                demand += s.Quantity(k)
            Next
            Dim region As String = RegionOf(s).Trim
            Dim regionID As String = If(mRegionID, "").Trim
            If regionID <> "" And regionID <> "*" And region <> "" And region <> "*" And Not region.StartsWith(regionID.TrimEnd("*"c)) Then Continue For
            If s.Category >= 32 Then
                If demand > 0 Then
                    mNetCustomers.Add(s)
                    If mGreenfield And Not onlySelectedDCs Then mNetCandidates.Add(s)
                End If
            ElseIf s.Category = 17 Or (s.Category = 16 And Not onlySelectedDCs) Then
                mNetCandidates.Add(s)
            End If
        Next
    End Sub

    Private Function ProductInRun(ByVal k As Integer) As Boolean
        Return mProductID Is Nothing OrElse mProductID.Trim = "" OrElse mProductID.Contains("ABCDE".Chars(k - 1))
    End Function

    ''' <summary>
    ''' Cost of serving customer c from DC d: the outbound transport of each product (default ship
    ''' unit, outbound and fixed transport rates, minimum charge) plus the warehouse variable rate
    ''' (WhsVarRate) on each unit handled.
    ''' </summary>
    Private Function ServeCost(ByVal d As NetworkSite, ByVal c As NetworkSite, ByRef dist As Single, ByRef whsVar As Double) As Double
        If d Is c Then
            dist = 0
        Else
            dist = Distance(0, 0, d.Row.Latitude, d.Row.Longitude, c.Row.Latitude, c.Row.Longitude, d.Row.SiteName, d.Row.City, d.Row.State, d.Row.ZipCode,
                            c.Row.City, c.Row.State, c.Row.ZipCode, c.Row.SiteName)
        End If
        Dim trans As Double = 0
        whsVar = 0
        For k As Integer = 1 To 5
            If c.Quantity(k) > 0 Then
                trans += ProductTransCost(k, c, dist)
                whsVar += CDbl(c.Quantity(k) * mWhsVarRate(k))
            End If
        Next
        Return trans + whsVar
    End Function

    Private Function ProductTransCost(ByVal k As Integer, ByVal c As NetworkSite, ByVal dist As Single) As Double
        Return OutboundTransCost(k, CStr(c.Quantity(k)), "0", mDefaultShipUnit(k), CDec(dist), CStr(mOutTransRate(k)), CStr(mTransFixedRate(k)),
                                 c.Category, 0, 0, 0, 0, 0, CStr(mDefaultMinCost(k)))
    End Function

    ''' <summary>
    ''' Fixed cost of an open DC: its own cost (the Address column, as Sites.Cost reads it) when that
    ''' is a positive number, otherwise the default fixed rate, the second one once its throughput
    ''' passes the rate break.
    ''' </summary>
    Private Function DCFixedCost(ByVal d As NetworkSite, ByVal throughput As Decimal) As Double
        Dim own As Object = d.Row("Address")
        If Not IsDBNull(own) AndAlso IsNumeric(own) AndAlso CDec(own) > 0 Then Return CDbl(own)
        If mWhsFixedRateBreak > 0 And throughput > mWhsFixedRateBreak Then Return mWhsFixedRate2
        Return mWhsFixedRate1
    End Function

    ''' <summary>
    ''' Serves every customer from the cheapest open DC and adds up the costs. With the strict
    ''' service radius (mSrvRadiusConstraint 3) a customer no open DC reaches within mSrvRadius makes
    ''' the network infeasible; so does, with proximity on, a customer farther than the proximity
    ''' limit (mProximityLimit, 0 for none) from every open DC.
    ''' </summary>
    Private Function EvaluateNetwork(ByVal open As List(Of Integer), ByVal cost(,) As Double, ByVal dist(,) As Single) As NetworkResult
        Dim r As New NetworkResult
        r.Open.AddRange(open)
        Dim n As Integer = mNetCustomers.Count
        ReDim r.ServedBy(n - 1), r.Dist(n - 1), r.Trans(n - 1), r.WhsVar(n - 1)
        If open.Count = 0 Then r.Total = InfeasibleCost : Return r
        Dim throughput(mNetCandidates.Count - 1) As Decimal
        For c As Integer = 0 To n - 1
            Dim best As Integer = -1
            For Each d As Integer In open
                If mSrvRadiusConstraint = 3 And mSrvRadius > 0 And dist(d, c) > mSrvRadius Then Continue For
                If mProximity And mProximityLimit <> 0 And dist(d, c) > mProximityLimit Then Continue For
                If best = -1 OrElse cost(d, c) < cost(best, c) Then best = d
            Next
            If best = -1 Then r.Total = InfeasibleCost : Return r
            r.ServedBy(c) = best
            r.Dist(c) = dist(best, c)
            r.WhsVar(c) = mNetWhsVar(c)
            r.Trans(c) = cost(best, c) - mNetWhsVar(c)
            r.TransCost += r.Trans(c)
            r.WhsVarCost += r.WhsVar(c)
            For k As Integer = 1 To 5
                throughput(best) += mNetCustomers(c).Quantity(k)
            Next
        Next
        For Each d As Integer In open
            r.WhsFixed += DCFixedCost(mNetCandidates(d), throughput(d))
        Next
        r.Total = r.WhsFixed + r.TransCost + r.WhsVarCost
        Return r
    End Function

    ''' <summary>
    ''' Counts what the chosen network breaks: customers farther from their DC than the service
    ''' radius (intViolations(1), read by the service-level search against the customer count in
    ''' dblCustomers(1, 0)) and DCs whose throughput of a
    ''' product passes their capacity, the product's quantity at the DC (intViolations(0) and
    ''' capacityViolation). Returns the highest capacity use in percent.
    ''' </summary>
    Private Function CountViolations(ByVal r As NetworkResult) As Double
        Dim maxUse As Double = 0
        intViolations(0) = 0
        intViolations(1) = 0
        dblCustomers(1, 0) = mNetCustomers.Count
        For c As Integer = 0 To mNetCustomers.Count - 1
            If mSrvRadius > 0 And r.Dist(c) > mSrvRadius Then intViolations(1) += 1
        Next
        For Each d As Integer In r.Open
            Dim over As Boolean = False
            For k As Integer = 1 To 5
                Dim capacity As Decimal = mNetCandidates(d).Quantity(k)
                If capacity <= 0 Then Continue For
                Dim load As Decimal = 0
                For c As Integer = 0 To mNetCustomers.Count - 1
                    If r.ServedBy(c) = d Then load += mNetCustomers(c).Quantity(k)
                Next
                maxUse = Math.Max(maxUse, CDbl(load / capacity * 100))
                If load > capacity Then over = True
            Next
            If over Then intViolations(0) += 1
        Next
        capacityViolation = intViolations(0) > 0
        Return maxUse
    End Function

    Private Sub CostMatrix(ByRef cost(,) As Double, ByRef dist(,) As Single)
        ReDim cost(mNetCandidates.Count - 1, mNetCustomers.Count - 1)
        ReDim dist(mNetCandidates.Count - 1, mNetCustomers.Count - 1)
        ReDim mNetWhsVar(mNetCustomers.Count - 1)
        For d As Integer = 0 To mNetCandidates.Count - 1
            For c As Integer = 0 To mNetCustomers.Count - 1
                cost(d, c) = ServeCost(mNetCandidates(d), mNetCustomers(c), dist(d, c), mNetWhsVar(c))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Chooses mCurrentNumberSites DCs among the candidates that serve the demand sites at least
    ''' cost: DCs are added one at a time, each time the one that lowers the total most, then open
    ''' and closed DCs are swapped while a swap lowers the total, for at most OptIterations passes
    ''' (at least one). The cost goes to mCurrentSolutionCost (10000000000009 when the count cannot
    ''' be met), the cost parts to CurrentWhsFixedCost, CurrentWhsVarCost and CurrentTransCost, the
    ''' service and capacity violations to intViolations (see CountViolations), and
    ''' with DisplayOn the solution is listed and summed up. Each added DC and each pass is one task
    ''' for the Task Monitor (see MonitorTask): all DCs and one pass, and one pass more after a pass
    ''' that improved. The monitor's end signal stops the run with the best found so far.
    ''' </summary>
    Private Sub OptimumSolution()
        ReadNetwork(intNumberUserSelectedSites > 0 Or mCurrentSolutionID = 4)
        Dim p As Integer = mCurrentNumberSites
        If p <= 0 Or p > mNetCandidates.Count Or mNetCustomers.Count = 0 Then
            mCurrentSolutionCost = InfeasibleCost
            mNetResult = Nothing
            Exit Sub
        End If
        Dim cost(,) As Double = Nothing
        Dim dist(,) As Single = Nothing
        CostMatrix(cost, dist)

        Dim open As New List(Of Integer)
        Dim best As NetworkResult = Nothing
        Dim task As Integer = 0
        Dim solutions As New List(Of String)
        Dim stopped As Boolean = False
        While open.Count < p And Not stopped
            Dim pick As Integer = -1
            Dim pickResult As NetworkResult = Nothing
            For d As Integer = 0 To mNetCandidates.Count - 1
                If open.Contains(d) Then Continue For
                open.Add(d)
                Dim r As NetworkResult = EvaluateNetwork(open, cost, dist)
                open.RemoveAt(open.Count - 1)
                If pickResult Is Nothing OrElse r.Total < pickResult.Total Then pick = d : pickResult = r
            Next
            open.Add(pick)
            best = pickResult
            task += 1
            stopped = MonitorTask(task, p + 1, solutions, best)
        End While

        For pass As Integer = 1 To Math.Max(1, OptIterations)
            If stopped Then Exit For
            Dim improved As Boolean = False
            For i As Integer = 0 To open.Count - 1
                For d As Integer = 0 To mNetCandidates.Count - 1
                    If open.Contains(d) Then Continue For
                    Dim was As Integer = open(i)
                    open(i) = d
                    Dim r As NetworkResult = EvaluateNetwork(open, cost, dist)
                    If r.Total < best.Total Then
                        best = r
                        improved = True
                    Else
                        open(i) = was
                    End If
                Next
            Next
            task += 1
            stopped = MonitorTask(task, If(improved And pass < OptIterations, task + 1, task), solutions, best)
            If Not improved Then Exit For
        Next

        mNetResult = best
        mCurrentSolutionCost = best.Total
        If best.Total >= InfeasibleCost Then Exit Sub
        CurrentWhsFixedCost = CDec(best.WhsFixed)
        CurrentWhsVarCost = CDec(best.WhsVarCost)
        CurrentTransCost = CDec(best.TransCost)
        Dim maxUse As Double = CountViolations(best)
        If capacityViolation Then frmMainForm.lblOptDCViolation.Text = CStr(Math.Round(maxUse))
        If DisplayOn Then ShowNetwork("Opt")
    End Sub

    ' The Task Monitor (001_TaskMonitor) reads its status file and writes its signals under these
    ' names; it runs in the working folder of this program, which starts it.
    Private Const MonitorStatusFile As String = "c:\LSTemp\LS_taskmonitor.txt"
    Private Const MonitorPauseFile As String = "c:\LSTemp\taskmonitorpause.txt"
    Private Const MonitorEndFile As String = "c:\LSTemp\taskmonitorend.txt"

    ''' <summary>
    ''' With the Task Monitor on, adds the task's solution to the run's list and writes the status
    ''' file as the monitor reads it: current task, total tasks, then one line per solution, "$cost"
    ''' followed by a space and "(task)", fields ended by Chr(133). The monitor charts ten costs, so
    ''' the last ten solutions are written. The monitor writes its pause file on every Pause click,
    ''' so one file pauses the run here and the next resumes it. Its end file stops the run
    ''' (StopNow 2, the sweeps' stop request). Signal files are deleted once read. Returns True when
    ''' the run is to stop.
    ''' </summary>
    Private Function MonitorTask(ByVal task As Integer, ByVal tasks As Integer, ByVal solutions As List(Of String), ByVal r As NetworkResult) As Boolean
        If Not mTaskMonitor Then Return False
        solutions.Add("Task " & task & ": " & r.Open.Count & " DCs $" & r.Total.ToString("0.00") & " (" & task & ")")
        If solutions.Count > 10 Then solutions.RemoveAt(0)
        My.Computer.FileSystem.WriteAllText(MonitorStatusFile, task & Chr(133) & tasks & Chr(133) & String.Join(Chr(133), solutions) & Chr(133), False)
        Dim paused As Boolean = False
        Do
            If My.Computer.FileSystem.FileExists(MonitorEndFile) Then
                My.Computer.FileSystem.DeleteFile(MonitorEndFile)
                StopNow = 2
                Return True
            End If
            If My.Computer.FileSystem.FileExists(MonitorPauseFile) Then
                My.Computer.FileSystem.DeleteFile(MonitorPauseFile)
                paused = Not paused
            End If
            If paused Then Threading.Thread.Sleep(250)
        Loop While paused
        Return False
    End Function

    ''' <summary>
    ''' Prices the network as it stands: every selected DC (category 17) is open and each demand site
    ''' is served by its cheapest one. The cost and its parts are set as OptimumSolution sets them,
    ''' and the result is shown in the simulation column.
    ''' </summary>
    Private Sub simulation()
        ReadNetwork(True)
        If mNetCandidates.Count = 0 Or mNetCustomers.Count = 0 Then
            mCurrentSolutionCost = InfeasibleCost
            mNetResult = Nothing
            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
            Exit Sub
        End If
        Dim cost(,) As Double = Nothing
        Dim dist(,) As Single = Nothing
        CostMatrix(cost, dist)
        Dim open As New List(Of Integer)
        For d As Integer = 0 To mNetCandidates.Count - 1
            open.Add(d)
        Next
        mNetResult = EvaluateNetwork(open, cost, dist)
        mCurrentSolutionCost = mNetResult.Total
        If mNetResult.Total >= InfeasibleCost Then
            DisplaySummary("Solution is Infeasible", "   ", "   ", "   ", "   ", "   ", "   ")
            Exit Sub
        End If
        CurrentWhsFixedCost = CDec(mNetResult.WhsFixed)
        CurrentWhsVarCost = CDec(mNetResult.WhsVarCost)
        CurrentTransCost = CDec(mNetResult.TransCost)
        Dim maxUse As Double = CountViolations(mNetResult)
        If capacityViolation Then frmMainForm.lblSimDCViolation.Text = CStr(Math.Round(maxUse))
        ShowNetwork("Sim")
        ' With routing on, Transport Optimization routes the sites from the DCs just assigned.
        If mRouting And mCurrentSolutionID = 8 Then OptimumRoutes()
    End Sub

    ''' <summary>
    ''' Hands the solution shown to the per-row arrays that the map page, the site selections and
    ''' GenerateReport read by table row (from 1): sNewSiteName0 names each open DC on its own row,
    ''' sNewSiteName1..5 the DC serving each product on a customer's row (a demand site opened as a
    ''' DC by greenfield is named "City State Zip #row", as the map names it), and swhsCost1..5 and
    ''' sTransCost1..5 that product's warehouse and transport cost.
    ''' </summary>
    Private Sub SolutionArrays(ByVal r As NetworkResult)
        Dim names As String()() = {sNewSiteName0, sNewSiteName1, sNewSiteName2, sNewSiteName3, sNewSiteName4, sNewSiteName5}
        Dim whs As Double()() = {Nothing, swhsCost1, swhsCost2, swhsCost3, swhsCost4, swhsCost5}
        Dim trans As Double()() = {Nothing, sTransCost1, sTransCost2, sTransCost3, sTransCost4, sTransCost5}
        For i As Integer = 1 To mNetCustomers(0).Row.Table.Rows.Count
            For k As Integer = 0 To 5
                names(k)(i) = ""
                If k > 0 Then whs(k)(i) = 0 : trans(k)(i) = 0
            Next
        Next
        For Each d As Integer In r.Open
            names(0)(RowNo(mNetCandidates(d))) = FacilityName(mNetCandidates(d))
        Next
        For c As Integer = 0 To mNetCustomers.Count - 1
            Dim cu As NetworkSite = mNetCustomers(c), dcName As String = FacilityName(mNetCandidates(r.ServedBy(c)))
            For k As Integer = 1 To 5
                If cu.Quantity(k) <= 0 Then Continue For
                names(k)(RowNo(cu)) = dcName
                whs(k)(RowNo(cu)) = CDbl(cu.Quantity(k) * mWhsVarRate(k))
                trans(k)(RowNo(cu)) = ProductTransCost(k, cu, r.Dist(c))
            Next
        Next
    End Sub

    Private Shared Function RowNo(ByVal s As NetworkSite) As Integer
        Return s.Row.Table.Rows.IndexOf(s.Row) + 1
    End Function

    Private Shared Function FacilityName(ByVal dc As NetworkSite) As String
        If dc.Category >= 32 Then Return dc.Row.City.Trim & " " & dc.Row.State.Trim & " " & dc.Row.ZipCode & " #" & RowNo(dc)
        Return dc.Row.SiteName.Trim
    End Function

    ''' <summary>
    ''' One line of the design report: name, region, distance, demand, then fixed, warehouse variable
    ''' and transport cost and their sum (fixed is blank on customer lines).
    ''' </summary>
    Private Shared Function ReportLine(ByVal name As String, ByVal region As String, ByVal dist As String, ByVal demand As Decimal,
                                       ByVal fixedCost As Decimal?, ByVal whsVar As Decimal, ByVal trans As Decimal) As String
        Dim f As String = "#,##0.00"
        Return name.PadRight(34) & " " & region.PadRight(10) & dist.PadLeft(10) & demand.ToString("#,##0").PadLeft(10) &
               If(fixedCost.HasValue, fixedCost.Value.ToString(f), "").PadLeft(14) & whsVar.ToString(f).PadLeft(14) & trans.ToString(f).PadLeft(14) &
               (fixedCost.GetValueOrDefault + whsVar + trans).ToString(f).PadLeft(14) & vbCrLf
    End Function

    ''' <summary>
    ''' Lists the last run: each open DC with its customers, distance, demand and costs, then the
    ''' total line; and writes the cost parts into the Opt or Sim labels of the analytics screen.
    ''' </summary>
    Private Sub ShowNetwork(ByVal SimOrOpt As String)
        Dim r As NetworkResult = mNetResult
        lstSites.Items.Clear()
        txtSiteList.Text = "*   Site Name".PadRight(41) & "Region".PadLeft(11) & "Distance".PadLeft(13) & "Demand".PadLeft(13) &
                           "Fixed".PadLeft(13) & "Whs Var".PadLeft(13) & "Transport".PadLeft(13) & "Total".PadLeft(13)
        txtDisplaySolution = ""
        Dim totalDemand As Decimal = 0
        ' The design report adds up the costs as printed, in cents: customers to their DC, DCs to the total.
        Dim sumFixed As Decimal = 0, sumWhs As Decimal = 0, sumTrans As Decimal = 0
        For Each d As Integer In r.Open
            Dim dc As NetworkSite = mNetCandidates(d)
            Dim demand As Decimal = 0, trans As Double = 0, whsVar As Double = 0
            For c As Integer = 0 To mNetCustomers.Count - 1
                If r.ServedBy(c) <> d Then Continue For
                For k As Integer = 1 To 5
                    demand += mNetCustomers(c).Quantity(k)
                Next
                trans += r.Trans(c)
                whsVar += r.WhsVar(c)
            Next
            totalDemand += demand
            Dim fixedCost As Double = DCFixedCost(dc, demand)
            DisplaySolution(True, "", dc.Row.SiteName, RegionOf(dc), dc.Category, dc.Row.ID, "", CStr(demand), CStr(Math.Round(fixedCost)),
                            CStr(Math.Round(whsVar)), CStr(Math.Round(trans)), CStr(Math.Round(fixedCost + whsVar + trans)), "")
            Dim lines As String = "", dcWhs As Decimal = 0, dcTrans As Decimal = 0
            For c As Integer = 0 To mNetCustomers.Count - 1
                If r.ServedBy(c) <> d Then Continue For
                Dim cu As NetworkSite = mNetCustomers(c)
                Dim q As Decimal = 0
                For k As Integer = 1 To 5
                    q += cu.Quantity(k)
                Next
                DisplaySolution(False, "   ", cu.Row.SiteName, RegionOf(cu), cu.Category, cu.Row.ID, CStr(Math.Round(r.Dist(c))), CStr(q), "",
                                CStr(Math.Round(r.WhsVar(c))), CStr(Math.Round(r.Trans(c))), CStr(Math.Round(r.Trans(c) + r.WhsVar(c))), "")
                Dim cuWhs As Decimal = Math.Round(CDec(r.WhsVar(c)), 2), cuTrans As Decimal = Math.Round(CDec(r.Trans(c)), 2)
                dcWhs += cuWhs : dcTrans += cuTrans
                lines &= ReportLine("   " & cu.Row.SiteName.Trim, RegionOf(cu), Math.Round(r.Dist(c)).ToString & " " & dotMiKm, q, Nothing, cuWhs, cuTrans)
            Next
            Dim dcFixed As Decimal = Math.Round(CDec(fixedCost), 2)
            txtDisplaySolution &= ReportLine(dc.Row.SiteName.Trim, RegionOf(dc), "", demand, dcFixed, dcWhs, dcTrans) & lines
            sumFixed += dcFixed : sumWhs += dcWhs : sumTrans += dcTrans
        Next
        txtDisplaySolution = "   Logix - Supply Chain Modeling and Optimization" & vbCrLf & "   Network Design: " & If(SimOrOpt = "Opt", "Optimization", "Simulation") & vbCrLf & vbCrLf &
            "Site Name".PadRight(35) & "Region".PadRight(10) & "Distance".PadLeft(10) & "Demand".PadLeft(10) & "Fixed$".PadLeft(14) & "Whs Var$".PadLeft(14) &
            "Trans$".PadLeft(14) & "Total$".PadLeft(14) & vbCrLf & txtDisplaySolution & vbCrLf &
            ReportLine("- Total -  " & r.Open.Count & " DCs, " & mNetCustomers.Count & " customers", "", "", totalDemand, sumFixed, sumWhs, sumTrans)
        Reports(If(SimOrOpt = "Opt", "LS_OptDesign.txt", "LS_SimDesign.txt"), txtDisplaySolution)
        SolutionArrays(r)
        DisplaySummary("- Total -  " & r.Open.Count & " DCs, " & mNetCustomers.Count & " customers", "", CStr(totalDemand), CStr(Math.Round(r.WhsFixed)),
                       CStr(Math.Round(r.WhsVarCost)), CStr(Math.Round(r.TransCost)), CStr(Math.Round(r.Total)))
        Dim f As String = "###,###,###,##0"
        If SimOrOpt = "Opt" Then
            lblOptWhs.Text = r.WhsFixed.ToString(f)
            lblOptInv.Text = r.WhsVarCost.ToString(f)
            lblOptPrdt.Text = "0"
            lblOptTrans.Text = r.TransCost.ToString(f)
            lblOptSolutionCost.Text = r.Total.ToString(f)
            lblOptDCs.Text = CStr(r.Open.Count)
            lblOptCustomers.Text = CStr(mNetCustomers.Count)
        Else
            lblSimWhs.Text = r.WhsFixed.ToString(f)
            lblSimInv.Text = r.WhsVarCost.ToString(f)
            lblSimPrdt.Text = "0"
            lblSimTrans.Text = r.TransCost.ToString(f)
            lblSimSolutionCost.Text = r.Total.ToString(f)
            lblSimDCs.Text = CStr(r.Open.Count)
            lblSimCustomers.Text = CStr(mNetCustomers.Count)
        End If
        PublishRun(SimOrOpt)
    End Sub

    ' Road CO2 of one shipment per mile, in pounds: 22.4 lb of CO2 per gallon of diesel at 6.5 miles
    ' a gallon.
    Private Const RoadCO2PerMile As Double = 22.4 / 6.5

    ''' <summary>
    ''' Hands the last run to the analytics view as the run's own figures: per open DC (slots 1 to
    ''' intOptSites) its name, demand, size, cost, demand × distance, demand within the service
    ''' radius, load and capacity for Metrics; per product the demand and outbound freight for the
    ''' cost table; and on the main window the Opt or Sim column: DCs, customers, radius
    ''' violations, service bands, CO2 and (Sim) the cost parts.
    ''' </summary>
    Private Sub PublishRun(ByVal SimOrOpt As String)
        Dim r As NetworkResult = mNetResult
        Dim speed As Double = If(ModeSpeed(4) > 0, ModeSpeed(4), 600)
        Dim band(3) As Decimal, demandAll As Decimal = 0, co2 As Double = 0
        intOptSites = r.Open.Count
        For k As Integer = 0 To 5
            CurrentTotalQuantityAtoE(k) = 0 : CurrentTotalTransCost(k) = 0 : CurrentTotalSourcingCost(k) = 0 : CurrentTotalProductCost(k) = 0
        Next
        For i As Integer = 1 To r.Open.Count
            Dim d As Integer = r.Open(i - 1)
            Dim dc As NetworkSite = mNetCandidates(d)
            TotalSitename(i) = dc.Row.SiteName.Trim
            TotalQuantityperDC(i) = 0 : TotalPrdtperDC(i) = 0 : TotalDistanceperDC(i) = 0 : TotalSvcperDC(i) = 0 : TotalCapacityperDC(i) = 0
            Dim cost As Double = 0
            For k As Integer = 1 To 5
                TotalCapacityperDC(i) += CDbl(dc.Quantity(k))
            Next
            For c As Integer = 0 To mNetCustomers.Count - 1
                If r.ServedBy(c) <> d Then Continue For
                Dim cu As NetworkSite = mNetCustomers(c)
                cost += r.Trans(c) + r.WhsVar(c)
                For k As Integer = 1 To 5
                    Dim q As Decimal = cu.Quantity(k)
                    If q <= 0 Then Continue For
                    Dim size As Double = Val(CStr(cu.Row("Prdt" & k)))
                    TotalQuantityperDC(i) += CDbl(q)
                    TotalPrdtperDC(i) += If(size > 0, size, CDbl(q * mDefaultSizeFactor(k)))
                    TotalDistanceperDC(i) += q * CDec(r.Dist(c))
                    If mSrvRadius <= 0 Or r.Dist(c) <= mSrvRadius Then TotalSvcperDC(i) += CDbl(q)
                    CurrentTotalQuantityAtoE(k) += CDbl(q)
                    CurrentTotalTransCost(k) += CDec(ProductTransCost(k, cu, r.Dist(c)))
                    co2 += CDbl(q) / If(mDefaultShipUnit(k) > 0, CDbl(mDefaultShipUnit(k)), 1) * r.Dist(c) * RoadCO2PerMile
                    band(ServiceBand(r.Dist(c), speed)) += q
                    demandAll += q
                Next
            Next
            TotalInvperDC(i) = TotalQuantityperDC(i)
            TotalMetricperDC(i) = cost + DCFixedCost(dc, CDec(TotalQuantityperDC(i)))
        Next
        For k As Integer = 1 To 5
            CurrentTotalTransCost(0) += CurrentTotalTransCost(k)
        Next

        Dim f As frmMainForm = frmMainForm
        Dim svc() As Label = If(SimOrOpt = "Opt", {f.lblOptSvc0, f.lblOptSvc1, f.lblOptSvc2, f.lblOptSvc3}, {f.lblSimSvc0, f.lblSimSvc1, f.lblSimSvc2, f.lblSimSvc3})
        For b As Integer = 0 To 3
            svc(b).Text = If(demandAll > 0, CStr(Math.Round(band(b) / demandAll * 100)), "0")
        Next
        Dim total As String = CStr(CLng(co2))
        If SimOrOpt = "Opt" Then
            f.lblOptDCs.Text = CStr(r.Open.Count)
            f.txtOptCustomers.Text = CStr(mNetCustomers.Count)
            f.lblOptDisViolNo.Text = CStr(intViolations(1))
            f.lblMainOptSourcesCO2.Text = "0" : f.lblMainOptInbTransCO2.Text = "0" : f.lblMainOptDCsCO2.Text = "0"
            f.lblMainOptOutTransCO2.Text = total : f.lblMainOptCO2.Text = total
        Else
            f.lblSimDCs.Text = CStr(r.Open.Count)
            f.lblSimCustomers.Text = CStr(mNetCustomers.Count)
            f.lblSimDisViolNo.Text = CStr(intViolations(1))
            f.lblSimWhsFx.Text = CStr(CLng(r.WhsFixed)) : f.lblSimWhsVr.Text = CStr(CLng(r.WhsVarCost)) : f.lblSimPrdtCost.Text = "0"
            f.lblSimTransCost.Text = CStr(CLng(r.TransCost)) : f.lblSimCost.Text = CStr(CLng(r.Total))
            f.lblMainSimSourcesCO2.Text = "0" : f.lblMainSimInbTransCO2.Text = "0" : f.lblMainSimDCsCO2.Text = "0"
            f.lblMainSimOutTransCO2.Text = total : f.lblMainSimCO2.Text = total
        End If
    End Sub

    ''' <summary>
    ''' Delivery band of a lane at speed miles a day: 0 under one day, 1 for one to two days, 2 for two
    ''' to three, 3 beyond.
    ''' </summary>
    Private Shared Function ServiceBand(ByVal dist As Double, ByVal speed As Double) As Integer
        Return CInt(Math.Min(3, Math.Floor(dist / speed)))
    End Function

    Private Shared Function RegionOf(ByVal s As NetworkSite) As String
        Return If(IsDBNull(s.Row("Region")), "", CStr(s.Row("Region")))
    End Function

#End Region

#Region "Site list display"

    ''' <summary>
    ''' Adds one line to the site list: a Sites item built from the columns given (see Sites.New and
    ''' DisplayName), carrying the row ID so the list's click handlers find the site. Selected lines
    ''' are highlighted.
    ''' </summary>
    Private Sub DisplaySolution(ByVal Selected As Boolean, ByVal Pad As String, ByVal SiteName As String, ByVal Region As String,
                                ByVal SiteCategories As Integer, ByVal ID As Integer, ByVal DisplayA As String, ByVal DisplayB As String,
                                ByVal DisplayC As String, ByVal DisplayD As String, ByVal DisplayE As String, ByVal DisplayMsg As String,
                                ByVal DisplayDetail As String)
        Dim item As New Sites(Pad, SiteName, Len(Pad) + Len(SiteName.Trim), Region, SiteCategories, DisplayA, DisplayB, DisplayC,
                              DisplayD, DisplayE, DisplayMsg, DisplayDetail, mSpace)
        item.ID = ID
        Dim index As Integer = lstSites.Items.Add(item)
        If Selected Then lstSites.SetSelected(index, True)
    End Sub

    ''' <summary>
    ''' Writes the summary line under the list, in the list's columns: a caption in the name column
    ''' and six values. The infeasible and terminate messages pass blanks for the values.
    ''' </summary>
    Private Sub DisplaySummary(ByVal Caption As String, ByVal Value1 As String, ByVal Value2 As String, ByVal Value3 As String,
                               ByVal Value4 As String, ByVal Value5 As String, ByVal Value6 As String)
        Dim line As String = Caption.PadRight(52)
        For Each v As String In {Value1, Value2, Value3, Value4, Value5, Value6}
            line &= If(IsNumeric(v), CDec(v).ToString("#,##0"), v.Trim).PadLeft(13) & mSpace
        Next
        txtTotals.Text = line
    End Sub

    ''' <summary>
    ''' Fills the site list with the sites of the table in table order (name, region, quantities
    ''' A to E, mode), then selects the line whose text is SiteDisplayName and scrolls to TopIndex.
    ''' A search term (SearchName) lists only the sites whose name, city or state contains it; an
    ''' empty box, its placeholder "Search (Ctrl+F)" or "*" lists them all.
    ''' </summary>
    Private Sub LoadListbox(ByVal SiteDisplayName As String, ByVal TopIndex As Integer)
        Dim ta As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dt As New Database1DataSet.SiteLocationDataTable
        ta.Fill(dt)
        ta.Connection.Close()
        Dim term As String = If(sName, "").Trim.ToLower
        If term = "search (ctrl+f)" Or term = "*" Then term = ""
        lstSites.BeginUpdate()
        lstSites.Items.Clear()
        For Each row As Database1DataSet.SiteLocationRow In dt.Rows
            If term <> "" AndAlso Not (row.SiteName.ToLower.Contains(term) Or row.City.ToLower.Contains(term) Or row.State.ToLower.Contains(term)) Then Continue For
            Dim col(6) As String
            For k As Integer = 1 To 5
                col(k) = If(IsDBNull(row("Quantity" & k)), "0", CStr(row("Quantity" & k)))
            Next
            col(6) = If(IsDBNull(row("NewSiteName")), "", CStr(row("NewSiteName")))
            Dim region As String = If(IsDBNull(row("Region")), "", CStr(row("Region")))
            Dim item As New Sites("", row.SiteName, Len(row.SiteName.Trim), region, row.SiteCategories, col(1), col(2), col(3), col(4), col(5), col(6), "", mSpace)
            item.ID = row.ID
            item.Latitude = row.Latitude
            item.Longitude = row.Longitude
            lstSites.Items.Add(item)
        Next
        If SiteDisplayName <> "" Then
            For i As Integer = 0 To lstSites.Items.Count - 1
                If CType(lstSites.Items(i), Sites).DisplayName = SiteDisplayName Then lstSites.SetSelected(i, True) : Exit For
            Next
        End If
        If TopIndex >= 0 And TopIndex < lstSites.Items.Count Then lstSites.TopIndex = TopIndex
        lstSites.EndUpdate()
    End Sub

#End Region

End Class
