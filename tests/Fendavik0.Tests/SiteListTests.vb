Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The site list: a network optimisation over a handful of sites, and the freight cost rules it
''' prices lanes with.
''' </summary>
<TestFixture>
Public Class SiteListTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private answerer As Timer

    <SetUp>
    Public Sub SetUp()
        userRow = Nothing
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-sitelist-" & Guid.NewGuid().ToString("N"))
        ' The program's work folder, where a run writes its design report.
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
    End Sub

    <TearDown>
    Public Sub TearDown()
        If answerer IsNot Nothing Then answerer.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub DistributionOptimization_FromTheToolbar_OpensTheTwoDCsNearTheDemand()
        StoreNetwork()

        Dim main As New frmMainForm
        Try
            main.Show()
            Application.DoEvents()
            MainCtl(Of TextBox)(main, "txtNumberSites").Text = "2"
            CloseMessageBoxes()
            MainCtl(Of ToolStripButton)(main, "tsbDistributionOptimization").PerformClick()
            Application.DoEvents()

            Dim list As SiteList = MainCtl(Of SiteList)(main, "objSiteList")
            Dim chosen As New List(Of String)
            For Each s As Sites In CType(Ctl(list, "lstSites"), ListBox).SelectedItems
                chosen.Add(s.SiteName)
            Next
            Assert.That(chosen, [Is].EquivalentTo({"Dallas DC", "Chicago DC"}))
            Assert.That(list.SolutionValue, [Is].GreaterThan(0.0).And.LessThan(10000000000009.0))
            Assert.That(Ctl(list, "lblOptSolutionCost").Text, [Is].EqualTo(list.SolutionValue.ToString("###,###,###,##0")))
            Assert.That(Ctl(list, "txtTotals").Text, Does.StartWith("- Total -  2 DCs, 4 customers"))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Test>
    Public Sub OptimumSolution_FixedAndHandlingRates_AddUpWithTheFreight()
        StoreNetwork()

        ' As the main window hands the run over: product, number of sites and the rates.
        Dim list As New SiteList
        list.ProductID = ""
        list.RegionID = ""
        list.NumberSites = 2
        list.OutTransRate(1) = 0.5D
        list.world_Leaders(1) = 1D
        list.WhsFixedRate = 1000D
        SetField(list, "DisplayOn", True)
        Invoke(list, "OptimumSolution")

        ' Two DCs open at 1000 each, 400 units handled at 1 each, and the freight on top.
        Assert.That(Ctl(list, "lblOptWhs").Text, [Is].EqualTo("2,000"))
        Assert.That(Ctl(list, "lblOptInv").Text, [Is].EqualTo("400"))
        Dim freight As Double = CDbl(Ctl(list, "lblOptTrans").Text)
        Assert.That(freight, [Is].GreaterThan(0.0))
        Assert.That(list.SolutionValue, [Is].EqualTo(2400.0 + freight).Within(1.0))
    End Sub

    <Test>
    Public Sub OptimumSolution_MoreSitesThanCandidates_IsInfeasible()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        AddSite(sites, "Dallas DC", 32.78, -96.8, 16, "1000")
        AddSite(sites, "Plano", 33.02, -96.7, 32, "100")
        Dim adapter As New SiteLocationTableAdapter
        adapter.Update(sites)
        Dim list As New SiteList
        list.ProductID = ""
        list.NumberSites = 2
        Invoke(list, "OptimumSolution")
        Assert.That(list.SolutionValue, [Is].EqualTo(10000000000009.0))
    End Sub

    <Test>
    Public Sub OutboundTransCost_WholeShipmentsAtTheMinimumCharge()
        ' 250 units in shipments of 100 over 100 miles at 2.00 a mile plus 50: 2.5 × 250 = 625;
        ' a minimum of 300 a shipment makes three shipments cost 900.
        Assert.That(CallModule("OutboundTransCost", 1, "250", "0", 100D, 100D, "2", "50", 0, 0, 0, 0, 0, 0, "0"), [Is].EqualTo(625.0))
        Assert.That(CallModule("OutboundTransCost", 1, "250", "0", 100D, 100D, "2", "50", 0, 0, 0, 0, 0, 0, "300"), [Is].EqualTo(900.0))
        ' Five stops of 50 units, 10 miles apart: four extra legs at 2.00 a mile add 80.
        Assert.That(CallModule("OutboundTransCost", 1, "250", "0", 100D, 100D, "2", "50", 0, 0, 10, 50, 0, 0, "0"), [Is].EqualTo(705.0))
        ' A round trip drives the lane twice.
        Assert.That(CallModule("OutboundRndTrip", 1, 0, "250", "0", 100D, 100D, "2", "50", 0, 0, 0, 0, 0, "0"), [Is].EqualTo(1125.0))
    End Sub

    <Test>
    Public Sub LTLCost_PerRateUnit_NeverBelowTheMinimum()
        ' 500 units in rate units of 100, 200 miles at 0.10 plus 5 a unit: 5 × 25 = 125.
        Assert.That(CallModule("LTLCost", "500", 200D, "0.10", "5", "0", "100"), [Is].EqualTo(125.0).Within(0.000001))
        Assert.That(CallModule("LTLCost", "500", 200D, "0.10", "5", "200", "100"), [Is].EqualTo(200.0))
    End Sub

    <Test>
    Public Sub InboundTransCost_SourceRatesInShipmentsOfTheFactor()
        Dim list As New SiteList
        ' 250 units in shipments of 100 over 100 miles at 2.00 plus 50 fixed.
        Dim cost As Object = GetType(SiteList).GetMethod("InboundTransCost", Flags).Invoke(list,
            New Object() {1, 250D, 0.0, "100", 100D, "2", "50", "", "Opt", ""})
        Assert.That(cost, [Is].EqualTo(625.0))
    End Sub

    ' Two customers beside Dallas and two beside Chicago; Atlanta is far from all of them. A DC
    ' takes part only with a capacity (its quantity).
    Private Sub StoreNetwork()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        AddSite(sites, "Dallas DC", 32.78, -96.8, 16, "1000")
        AddSite(sites, "Chicago DC", 41.88, -87.63, 16, "1000")
        AddSite(sites, "Atlanta DC", 33.75, -84.39, 16, "1000")
        AddSite(sites, "Plano", 33.02, -96.7, 32, "100")
        AddSite(sites, "Irving", 32.81, -96.95, 32, "100")
        AddSite(sites, "Evanston", 42.05, -87.69, 32, "100")
        AddSite(sites, "Oak Park", 41.89, -87.78, 32, "100")
        Dim adapter As New SiteLocationTableAdapter
        adapter.Update(sites)
    End Sub

    Private Sub AddSite(sites As Database1DataSet.SiteLocationDataTable, name As String, lat As Double, lng As Double,
                               category As Integer, quantity As String)
        Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
        row.LSUserID = UserID()
        row.LSZipLocID = 0
        row.SiteName = name
        row.City = name
        row.State = "TX"
        row.ZipCode = "0"
        row._Region = ""
        row.Latitude = lat.ToString(Globalization.CultureInfo.InvariantCulture)
        row.Longitude = lng.ToString(Globalization.CultureInfo.InvariantCulture)
        row.SiteCategories = category
        row.Quantity1 = quantity
        row.NewSiteName = ""
        sites.AddSiteLocationRow(row)
    End Sub

    ' The one user the test sites belong to, stored on first use.
    Private userRow As Database1DataSet.LSUserRow

    Private Function UserID() As Integer
        If userRow Is Nothing Then
            Dim users As New Database1DataSet.LSUserDataTable
            userRow = users.NewLSUserRow()
            userRow.Name = "tester"
            userRow.Password = "secret"
            userRow.DisplayName = "tester"
            userRow.DateCreated = Today
            userRow.DateLastLogin = Today
            userRow.FailedLoginAttempts = 0
            users.AddLSUserRow(userRow)
            Dim adapter As New LSUserTableAdapter
            adapter.Update(users)
        End If
        Return userRow.ID
    End Function

    Private Shared Sub SetField(target As Object, name As String, value As Object)
        GetType(SiteList).GetField(name, Flags).SetValue(target, value)
    End Sub

    Private Shared Function MainCtl(Of T)(main As frmMainForm, name As String) As T
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), T)
    End Function

    ' A message box the run may show is answered with its default button, until the test ends.
    Private Sub CloseMessageBoxes()
        answerer = New Timer With {.Interval = 200}
        AddHandler answerer.Tick, Sub()
                               For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                                   If f.GetType().FullName.Contains("MessageBox") Then f.DialogResult = DialogResult.OK
                               Next
                           End Sub
        answerer.Start()
    End Sub

    Private Shared Function Ctl(target As SiteList, name As String) As Control
        Return CType(GetType(SiteList).GetProperty(name, Flags).GetValue(target), Control)
    End Function

    Private Shared Sub Invoke(target As Object, name As String)
        GetType(SiteList).GetMethod(name, Flags).Invoke(target, Nothing)
    End Sub

    Private Shared Function CallModule(name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = GetType(SiteList).Assembly.GetType("Fendavik._0.GeneralFunctions").GetMethod(name, Flags)
        Return m.Invoke(Nothing, args)
    End Function

End Class
