Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The site list: a network optimisation over a handful of sites, and the freight cost rules it
''' prices lanes with.
''' </summary>
<TestFixture>
Public Class SiteListTests
    Inherits TestSupport

    <SetUp>
    Public Sub SetUp()
        user = 0
    End Sub

    <Test>
    Public Sub DistributionOptimization_FromTheToolbar_OpensTheTwoDCsNearTheDemand()
        StoreNetwork()

        Dim main As New frmMainForm
        Try
            main.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(main, "txtNumberSites").Text = "2"
            AnswerMessageBoxes(DialogResult.OK, 200)
            Ctl(Of ToolStripButton)(main, "tsbDistributionOptimization").PerformClick()
            Application.DoEvents()

            Dim list As SiteList = Ctl(Of SiteList)(main, "objSiteList")
            Dim chosen = Ctl(Of ListBox)(list, "lstSites").SelectedItems.Cast(Of Sites).Select(Function(s) s.SiteName)
            Assert.That(chosen, [Is].EquivalentTo({"Dallas DC", "Chicago DC"}))
            Assert.That(list.SolutionValue, [Is].GreaterThan(0.0).And.LessThan(10000000000009.0))
            Assert.That(Ctl(Of Control)(list, "lblOptSolutionCost").Text, [Is].EqualTo(list.SolutionValue.ToString("###,###,###,##0")))
            Assert.That(Ctl(Of Control)(list, "txtTotals").Text, Does.StartWith("- Total -  2 DCs, 4 customers"))
        Finally
            main.Dispose()
        End Try
    End Sub

    ' The DEFAULTS record's Longitude holds the frequency code, then one turns code per product.
    ' With codes for four products, Show lists the sites and every product takes product 1's turns.
    <Test>
    Public Sub Show_DefaultsWithTurnsForFourProducts_ListsTheSites()
        StoreProject(16, 32)
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim defaults As Database1DataSet.SiteLocationRow = SiteRow(sites, 1, "Defaults", 0, 0, 1, "0", "OH", imported:=True)
        defaults.NewSiteName = "DEFAULTS" : defaults.Longitude = "4BCDE"
        Call New SiteLocationTableAdapter().Update(sites)
        ShowMain()

        Item("TSBShow").PerformClick()

        Assert.That(Ctl(Of SiteList)("objSiteList"), [Is].Not.Null)
        Assert.That(Ctl(Of Label)("lblTurns5").Text, [Is].EqualTo(Ctl(Of Label)("lblTurns1").Text))
    End Sub

    ' A selected DC whose other product quantities are blank, as a new site holds them, is counted
    ' when no product filter is set.
    <Test>
    Public Sub SelectedSites_SelectedDCWithBlankQuantities_IsCounted()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        SiteRow(sites, StoreUser("tester", "secret", Today), "Dallas DC", 32.78, -96.8, 17, "1000", "TX").Quantity2 = ""
        Call New SiteLocationTableAdapter().Update(sites)

        Dim list As New SiteList
        list.ProductID = ""
        list.RegionID = ""
        list.ProductGrp = ""
        Invoke(list, "SelectedSites")

        Assert.That(GetType(SiteList).GetField("intNumberUserSelectedSites", Flags).GetValue(list), [Is].EqualTo(1))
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
        list.WhsVarRate(1) = 1D
        list.WhsFixedRate = 1000D
        SetField(list, "DisplayOn", True)
        Invoke(list, "OptimumSolution")

        ' Two DCs open at 1000 each, 400 units handled at 1 each, and the freight on top.
        Assert.That(Ctl(Of Control)(list, "lblOptWhs").Text, [Is].EqualTo("2,000"))
        Assert.That(Ctl(Of Control)(list, "lblOptInv").Text, [Is].EqualTo("400"))
        Dim freight As Double = CDbl(Ctl(Of Control)(list, "lblOptTrans").Text)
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

    ' Product 1's Prdt per cycle is over its limit (300 against 200) and product 2's quantity over
    ' the fleet (150 against 100): each splits once, and the original row keeps the rest of each.
    <Test>
    Public Sub OrderSplitting1_TwoProductsSplitInOneRow_OriginalKeepsTheRestOfEach()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim row As Database1DataSet.SiteLocationRow = SiteRow(sites, UserID(), "Plano", 33.02, -96.7, 32, "100", "TX", imported:=True)
        row.Prdt1 = "300" : row.Quantity2 = "150" : row.Prdt2 = "150"
        Call New SiteLocationTableAdapter().Update(sites)

        SplitList("").OrderSplitting1(1, 5, "200", "100", "0", "0", "0", 0, 0, 0, 0, 0, 200, 1000, 0, 0, 0, {0, 1, 1, 1, 1, 1}, "Dallas DC", 0)

        Assert.That(CDec(ReadSite(row.ID)("Prdt1")), [Is].EqualTo(100D))
        Assert.That(CDec(ReadSite(row.ID)("Prdt2")), [Is].EqualTo(50D))
    End Sub

    ' A customer without Prdt (and no default size) over the fleet splits off one fleet load.
    <Test>
    Public Sub OrderSplitting1_NoPrdt_SplitsOffAFleetLoad()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim row As Database1DataSet.SiteLocationRow = SiteRow(sites, UserID(), "Plano", 33.02, -96.7, 32, "150", "TX", imported:=True)
        Call New SiteLocationTableAdapter().Update(sites)

        SplitList("").OrderSplitting1(1, 5, "100", "0", "0", "0", "0", 0, 0, 0, 0, 0, 1000, 0, 0, 0, 0, {0, 1, 1, 1, 1, 1}, "Dallas DC", 0)

        Assert.That(CDec(ReadSite(row.ID)("Quantity1")), [Is].EqualTo(50D))
    End Sub

    ' Outside the consolidating solutions the product's own row count is handed back too.
    <Test>
    Public Sub PrdtConsolidation_NotConsolidating_HandsBackTheRowCount()
        Dim list As New SiteList
        list.ProductID = ""
        Dim m As Reflection.MethodInfo = GetType(SiteList).GetMethod("PrdtConsolidation")
        Dim ps() As Reflection.ParameterInfo = m.GetParameters()
        Dim args(ps.Length - 1) As Object
        For i As Integer = 0 To ps.Length - 1
            Dim t As Type = If(ps(i).ParameterType.IsByRef, ps(i).ParameterType.GetElementType(), ps(i).ParameterType)
            args(i) = If(t Is GetType(String), "0", If(t.IsArray, New Integer(5) {}, Activator.CreateInstance(t)))
        Next
        Dim at As Func(Of String, Integer) = Function(n) Array.FindIndex(ps, Function(p) p.Name = n)
        args(at("CWPrdts")) = 1 : args(at("CurrentRowCount1")) = "7"

        m.Invoke(list, args)

        Assert.That(args(at("CWRowCount")), [Is].EqualTo("7"))
    End Sub

    ' A site list as a split run gets it: the user, the filters, and Dallas DC as the first row's DC
    ' for every product.
    Private Function SplitList(ByVal region As String) As SiteList
        Dim list As New SiteList
        list.UserID = UserID() : list.ProductID = "" : list.RegionID = region
        For Each names As Array In {list.newsitename1, list.newsitename2, list.newsitename3, list.newsitename4, list.newsitename5}
            names.SetValue("Dallas DC", 1)
        Next
        Return list
    End Function

    Private Sub AddSite(sites As Database1DataSet.SiteLocationDataTable, name As String, lat As Double, lng As Double,
                               category As Integer, quantity As String)
        SiteRow(sites, UserID(), name, lat, lng, category, quantity, "TX")
    End Sub

    ' The one user the test sites belong to, stored on first use.
    Private user As Integer

    Private Function UserID() As Integer
        If user = 0 Then user = StoreUser("tester", "secret", Today)
        Return user
    End Function

End Class
