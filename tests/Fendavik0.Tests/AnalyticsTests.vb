Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The analytics view after a run: the dashboard on the main window as the program runs it (its
''' default instance, which SiteList reads and writes), the delivery-time bands of the service view
''' and the CO2 bars.
''' </summary>
<TestFixture>
Public Class AnalyticsTests
    Inherits TestSupport

    Private userID As Integer
    Private messages As New List(Of String)

    <SetUp>
    Public Sub SetUp()
        messages.Clear()
        RecordMessageBoxes()
        userID = StoreUser("tester", "secret", Today)
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' A fresh main window for the next test: setting the default instance to Nothing disposes it.
        Dim forms As Object = FormsProperty.GetValue(Nothing)
        forms.GetType().GetProperty("frmMainForm").SetValue(forms, Nothing)
    End Sub

    <Test>
    Public Sub Dashboard_AfterADistributionRun_ShowsTheRunAndSavesItsMetrics()
        StoreSite("Dallas DC", 32.78, -96.8, 16, "1000")
        StoreSite("Chicago DC", 41.88, -87.63, 16, "1000")
        StoreSite("Atlanta DC", 33.75, -84.39, 16, "1000")
        Dim plano As Integer = StoreSite("Plano", 33.02, -96.7, 32, "100")
        StoreSite("Irving", 32.81, -96.95, 32, "100")
        StoreSite("Evanston", 42.05, -87.69, 32, "100")
        StoreSite("Oak Park", 41.89, -87.78, 32, "100")
        StoreSite("Marietta", 33.95, -84.55, 32, "100")

        Dim main As frmMainForm = DefaultMain()
        main.Show()
        Application.DoEvents()
        Dim list As SiteList = RunAndOpenDashboard(main)

        Dim rows As ListBox = Ctl(Of ListBox)(list, "LBxLannoTro")
        Assert.That(rows.Items.Count, [Is].EqualTo(2))
        Assert.That(rows.Items(0).ToString, Does.Contain("Chicago DC").And.Contain("300"))
        Assert.That(rows.Items(1).ToString, Does.Contain("Dallas DC").And.Contain("200"))
        Dim analysis As String = Ctl(Of TextBox)(list, "txtAnalysis").Text
        Assert.That(analysis, Does.Contain("Chicago DC highest value").And.Contain("Total value for Total Cost is $"))
        ' The bars of the first chart are the DCs' demand against the largest: 300 and 200.
        Assert.That(PointY(list, "AnalyticsChart1", 0), [Is].EqualTo(1.0).Within(0.001))
        Assert.That(PointY(list, "AnalyticsChart1", 1), [Is].EqualTo(2 / 3).Within(0.001))
        ' Four fifths of the demand lies within a day of its DC, Marietta (from Chicago) beyond.
        Assert.That(PointY(list, "OptChartService", 0), [Is].EqualTo(80))
        Assert.That(PointY(list, "OptChartService", 1), [Is].EqualTo(20))
        Assert.That(Ctl(Of Label)(list, "lblOptCO2").Text.Trim, [Is].Not.EqualTo("-"))

        Ctl(Of TabControl)(list, "AnalyticsScreen").SelectTab(1)
        Ctl(Of TabControl)(list, "tabMetrics").SelectTab(1)
        Ctl(Of Button)(list, "btnSaveMetrics").PerformClick()
        Dim saved As String = File.ReadAllText(Path.Combine(work, "c:/LSTemp/LS_Metrics.txt"))
        Assert.That(saved, Does.Contain(rows.Items(0).ToString).And.Contain(analysis))

        ' More demand at Plano: the figures follow it.
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim adapter As New SiteLocationTableAdapter
        adapter.Fill(sites)
        sites.FindByID(plano).Quantity1 = "400"
        adapter.Update(sites)
        list = RunAndOpenDashboard(main)
        Assert.That(Ctl(Of ListBox)(list, "LBxLannoTro").Items.Cast(Of String), Has.Some.Contains("Dallas DC").And.Some.Contains(" 500 "))
        Assert.That(Ctl(Of TextBox)(list, "txtAnalysis").Text, [Is].Not.EqualTo(analysis))
        Assert.That(messages, Has.None.Contains("Error"))
    End Sub

    <Test>
    Public Sub MetricsChart_ACategory26Row_LabelsThePointsWithItsText()
        StoreSite("Dallas DC", 32.78, -96.8, 16, "1000")
        StoreSite("Chicago DC", 41.88, -87.63, 16, "1000")
        StoreSite("Plano", 33.02, -96.7, 32, "100")
        StoreSite("Evanston", 42.05, -87.69, 32, "100")
        ' The row the metrics chart details (metric 0: name, city, state and region).
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim row As Database1DataSet.SiteLocationRow = SiteRow(sites, userID, "Austin Office", 30.27, -97.74, 26, "0", "TX", True)
        row.City = "Austin" : row._Region = "South"
        Call New SiteLocationTableAdapter().Update(sites)

        Dim main As frmMainForm = DefaultMain()
        main.Show()
        Application.DoEvents()
        Dim points As Object = Ctl(Of Object)(RunAndOpenDashboard(main), "ChartMetrics").Series(0).Points
        Assert.That(messages, Has.None.Contains("Error"))
        Assert.That({points(0).Label, points(1).Label, points(2).Label, points(3).Label}, [Is].EqualTo({"Austin Office", "Austin", "TX", "South"}))
    End Sub

    <Test>
    Public Sub ServiceView_SharesOfDemandByDaysOfDelivery()
        ' From Dallas at 600 miles a day (road miles 1.23 times the great circle): Plano within a
        ' day, Denver 1 to 2 days, Los Angeles 2 to 3, Seattle beyond 3.
        StoreSite("Dallas DC", 32.78, -96.8, 16, "2000")
        StoreSite("Plano", 33.02, -96.7, 32, "400")
        StoreSite("Denver", 39.74, -104.99, 32, "300")
        StoreSite("Los Angeles", 34.05, -118.24, 32, "200")
        StoreSite("Seattle", 47.61, -122.33, 32, "100")
        Dim list As SiteList = Optimized(1)

        Handler(list, "Button17_Click")
        For band As Integer = 0 To 3
            Assert.That(PointY(list, "OptChart", band), [Is].EqualTo({40, 30, 20, 10}(band)), "band " & band)
        Next
        Assert.That(Ctl(Of Label)(list, "lblOptWhs").Text, [Is].EqualTo("40%"))
    End Sub

    <Test>
    Public Sub CO2Bars_TheLargerEmissionsFullWidth_TheOtherItsShare()
        ' Simulation keeps all three selected DCs open; the optimum with one DC ships farther.
        StoreSite("Dallas DC", 32.78, -96.8, 17, "1000")
        StoreSite("Chicago DC", 41.88, -87.63, 17, "1000")
        StoreSite("Atlanta DC", 33.75, -84.39, 17, "1000")
        StoreSite("Plano", 33.02, -96.7, 32, "100")
        StoreSite("Evanston", 42.05, -87.69, 32, "100")
        StoreSite("Marietta", 33.95, -84.55, 32, "100")
        Dim list As SiteList = Optimized(1)
        Invoke(list, "simulation")
        Invoke(list, "OptimumSolution")

        Handler(list, "btnAnalysis_Click")
        Dim main As frmMainForm = DefaultMain()
        Dim sim As Double = CDbl(Ctl(Of Label)(main, "lblMainSimCO2").Text)
        Dim opt As Double = CDbl(Ctl(Of Label)(main, "lblMainOptCO2").Text)
        Assert.That(sim, [Is].GreaterThan(0.0).And.LessThan(opt))
        Assert.That(Ctl(Of Control)(list, "RTBOptCO2").Width, [Is].EqualTo(90))
        Assert.That(Ctl(Of Control)(list, "RTBSimCO2").Width, [Is].EqualTo(90 * sim / opt).Within(1.0))
        Assert.That(CDbl(Ctl(Of Label)(list, "lblOptCO2").Text), [Is].EqualTo(opt / 2000).Within(1.0))
        Assert.That(messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub CO2Label_AboveAMillionTons_ShowsThousandsOfTons()
        StoreSite("Dallas DC", 32.78, -96.8, 16, "999999999")
        StoreSite("Seattle", 47.61, -122.33, 32, "90000000")
        Dim list As SiteList = Optimized(1)

        Handler(list, "btnAnalysis_Click")
        Dim opt As Double = CDbl(Ctl(Of Label)(DefaultMain(), "lblMainOptCO2").Text)
        Assert.That(opt / 2000, [Is].GreaterThan(1000000.0).And.LessThan(1000000000.0))
        Assert.That(Ctl(Of Label)(list, "Label141").Text, [Is].EqualTo("Tons000"))
        Assert.That(CDbl(Ctl(Of Label)(list, "lblOptCO2").Text), [Is].EqualTo(opt / 2000000).Within(1.0))
    End Sub

    ' Runs Distribution Optimization for two DCs and opens the dashboard from the Reports menu.
    Private Shared Function RunAndOpenDashboard(ByVal main As frmMainForm) As SiteList
        Ctl(Of TextBox)(main, "txtNumberSites").Text = "2"
        Ctl(Of ToolStripItem)(main, "tsbDistributionOptimization").PerformClick()
        Application.DoEvents()
        Dim list As SiteList = Ctl(Of SiteList)(main, "objSiteList")
        Ctl(Of ToolStripItem)(main, "AnalyticsDashboardToolStripMenuItem1").PerformClick()
        Application.DoEvents()
        Assert.That(Ctl(Of Button)(list, "btnAnalysis").Text, [Is].EqualTo("Close"))
        Return list
    End Function

    ' A site list that ran OptimumSolution for the given number of DCs, as the main window hands it over.
    Private Shared Function Optimized(ByVal numberSites As Integer) As SiteList
        Dim list As New SiteList
        list.ProductID = ""
        list.RegionID = ""
        list.NumberSites = numberSites
        list.OutTransRate(1) = 0.5D
        list.Unit1Label = "Quantity"
        list.Unit2Label = "Size"
        SetField(list, "DisplayOn", True)
        Invoke(list, "OptimumSolution")
        Return list
    End Function

    ' The main window the program runs as: frmMainForm's default instance (My.Forms.frmMainForm).
    Private Shared Function DefaultMain() As frmMainForm
        Dim forms As Object = FormsProperty.GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frmMainForm").GetValue(forms), frmMainForm)
    End Function

    Private Shared ReadOnly Property FormsProperty As PropertyInfo
        Get
            Return GetType(SiteList).Assembly.GetType("Fendavik._0.My.MyProject").GetProperty("Forms", Flags Or BindingFlags.Static)
        End Get
    End Property

    Private Function StoreSite(ByVal name As String, ByVal lat As Double, ByVal lng As Double, ByVal category As Integer, ByVal quantity As String) As Integer
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim row As Database1DataSet.SiteLocationRow = SiteRow(sites, userID, name, lat, lng, category, quantity, "")
        ' As the program stores a site: "0" in the product columns it leaves empty.
        For k As Integer = 1 To 5
            row("Quantity" & k) = If(k = 1, quantity, "0")
            row("Prdt" & k) = "0"
        Next
        Call New SiteLocationTableAdapter().Update(sites)
        Return row.ID
    End Function

    Private Shared Function PointY(ByVal list As SiteList, ByVal chart As String, ByVal index As Integer) As Double
        Dim c As Object = GetType(SiteList).GetProperty(chart, Flags).GetValue(list)
        Return c.Series(0).Points(index).YValues(0)
    End Function

    Private Shared Sub Handler(ByVal target As SiteList, ByVal name As String)
        GetType(SiteList).GetMethod(name, Flags).Invoke(target, {target, EventArgs.Empty})
    End Sub

    ' Every message box is answered with its default button; its texts are kept.
    Private Sub RecordMessageBoxes()
        AnswerForms(AddressOf IsMessageBox, Sub(f)
                                                For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                                                    If fi.FieldType Is GetType(String) Then messages.Add(CStr(fi.GetValue(f)))
                                                Next
                                                f.DialogResult = DialogResult.OK
                                            End Sub)
    End Sub

End Class
