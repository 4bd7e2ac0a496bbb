Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The reports and the map page of a network run, through the main window's menu items and
''' toolbar as the program joins them, on a project of three DCs and four customers.
''' </summary>
<TestFixture>
Public Class ReportsMapsTests
    Inherits TestSupport

    <SetUp>
    Public Sub SetUp()
        StoreSites()
        ShowMain()
        ' Any box or dialog the jobs open is closed, so none waits for a user.
        AnswerForms(Function(f) f IsNot main AndAlso f.Modal, Sub(f) f.DialogResult = DialogResult.Cancel, interval:=200)
    End Sub

    <Test>
    Public Sub Reports_OptimizationAndSimulation_ListTheRunsDCsCustomersAndCostsThatAddUp()
        Ctl(Of TextBox)("txtNumberSites").Text = "2"
        Item("tsbDistributionOptimization").PerformClick()
        Item("OptimizationSummaryToolStripMenuItem").PerformClick()
        Dim design As String = ReadReport("LS_OptDesign.txt")
        Assert.That(design, Does.Contain("Optimization"))
        AssertNetworkReport(design)

        Item("TSBSimulation").PerformClick()
        Item("SimulationDetailToolStripMenuItem").PerformClick()
        Dim simulated As String = ReadReport("LS_SimDesign.txt")
        Assert.That(simulated, Does.Contain("Simulation"))
        AssertNetworkReport(simulated)
    End Sub

    <Test>
    Public Sub Reports_DataSummary_TotalsTheDemandOfTheCustomers()
        ' The totals count the sites inside the bounded area, every site while "None" is chosen.
        Item("DataSummaryToolStripMenuItem").PerformClick()

        Dim totals As String = ReadReport("LS_DataSummary.txt").Split(CChar(vbLf)).First(Function(l) l.StartsWith("SUMMARY TOTALS:"))
        Assert.That(totals.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(2), [Is].EqualTo("400"))
    End Sub

    <Test>
    Public Sub Reports_DataDetail_MoreSitesAskedThanDCs_ListsEverySite()
        Ctl(Of TextBox)("txtNumberSites").Text = "4"
        Item("DataDetailToolStripMenuItem").PerformClick()

        Dim detail As String = ReadReport("LS_DataDetail.txt")
        Assert.That(detail, Does.Contain("Atlanta DC").And.Contains("Oak Park").And.Contains("SUMMARY TOTALS:"))
    End Sub

    <Test>
    Public Sub Print_WithNoReportRun_PrintsNotTheModelParameters()
        File.WriteAllText(Path.Combine(work, "c:/LSTemp/LS_ModelParameters.txt"), "txtNumberSites=2")
        Item("PrintToolStripMenuItem").PerformClick()

        Assert.That(Item("tsCurrentSolution").Text, Does.Contain("No report to print"))
    End Sub

    <Test>
    Public Sub Maps_AfterARun_PageAndMapPointHoldEverySiteWithItsDC()
        ' A seed page and sheet sit in the install folder, as start.sh links them.
        Dim seeds As String = Path.Combine(work, "C:/Program Files (x86)/Logix9.0/Data")
        Directory.CreateDirectory(seeds)
        File.WriteAllText(Path.Combine(seeds, "MapFile.html"), "<html></html>")
        File.WriteAllText(Path.Combine(seeds, "MapPoint.txt"), "Name")
        Ctl(Of TextBox)("txtNumberSites").Text = "2"
        Item("tsbDistributionOptimization").PerformClick()
        Item("TSBMaps").PerformClick()

        Dim page As String = File.ReadAllText(Path.Combine(work, "c:/LSTemp/MapFile.html"))
        Dim sheet As String() = File.ReadAllLines(Path.Combine(work, "c:/LSTemp/MapPoint.txt"))
        For Each s In {New With {.Name = "Dallas DC", .DC = "Dallas DC", .At = "32.78,-96.8"}, New With {.Name = "Chicago DC", .DC = "Chicago DC", .At = "41.88,-87.63"},
                       New With {.Name = "Plano", .DC = "Dallas DC", .At = "33.02,-96.7"}, New With {.Name = "Irving", .DC = "Dallas DC", .At = "32.81,-96.95"},
                       New With {.Name = "Evanston", .DC = "Chicago DC", .At = "42.05,-87.69"}, New With {.Name = "Oak Park", .DC = "Chicago DC", .At = "41.89,-87.78"}}
            Assert.That(page, Does.Contain("google.maps.LatLng(" & s.At & ")"), s.Name)
            Dim line As String = sheet.FirstOrDefault(Function(l) l.TrimStart(ChrW(&HFEFF)).StartsWith(s.Name & ","))
            Assert.That(line, Does.Contain("," & s.DC & ",").And.Contains("," & s.At & ","), s.Name)
        Next
    End Sub

    ' Every open DC and every customer is listed; the customers' costs and the DC's fixed cost
    ' make the DC's total, and the DC totals make the grand total.
    Private Shared Sub AssertNetworkReport(ByVal report As String)
        For Each name As String In {"Dallas DC", "Chicago DC", "Plano", "Irving", "Evanston", "Oak Park"}
            Assert.That(report, Does.Contain(name))
        Next
        Dim grand As Decimal = 0, dcTotal As Decimal = 0, customers As Decimal = 0, fixedCost As Decimal = 0
        For Each line As String In report.Split(CChar(vbLf)).Skip(4)
            Dim value As Decimal
            Dim money = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Where(Function(w) w.Contains(".") AndAlso Decimal.TryParse(w, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, value)).Select(Function(w) Decimal.Parse(w, Globalization.CultureInfo.InvariantCulture)).ToArray()
            If line.StartsWith("- Total -") Then
                Assert.That(fixedCost + customers, [Is].EqualTo(dcTotal))
                Assert.That(money.Last(), [Is].EqualTo(grand + dcTotal).And.GreaterThan(0D))
            ElseIf line.StartsWith("   ") AndAlso money.Length = 3 Then
                customers += money(2)
            ElseIf money.Length = 4 Then
                Assert.That(fixedCost + customers, [Is].EqualTo(dcTotal))
                grand += dcTotal
                fixedCost = money(0) : dcTotal = money(3) : customers = 0
            End If
        Next
    End Sub

    Private Function ReadReport(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(work, "c:/LSTemp/" & name)).Replace(",", "")
    End Function

    ' Dallas and Chicago are the selected DCs (17) that a simulation serves from; Atlanta is far
    ' from every customer. A DC takes part with a capacity (its quantity).
    Private Shared Sub StoreSites()
        Dim user As Integer = StoreUser("tester", "secret", Today.AddDays(-1))
        Dim sites As New Database1DataSet.SiteLocationDataTable
        SiteRow(sites, user, "Dallas DC", 32.78, -96.8, 17, "1000", "TX", True)
        SiteRow(sites, user, "Chicago DC", 41.88, -87.63, 17, "1000", "TX", True)
        SiteRow(sites, user, "Atlanta DC", 33.75, -84.39, 16, "1000", "TX", True)
        SiteRow(sites, user, "Plano", 33.02, -96.7, 32, "100", "TX", True)
        SiteRow(sites, user, "Irving", 32.81, -96.95, 32, "100", "TX", True)
        SiteRow(sites, user, "Evanston", 42.05, -87.69, 32, "100", "TX", True)
        SiteRow(sites, user, "Oak Park", 41.89, -87.78, 32, "100", "TX", True)
        Call New SiteLocationTableAdapter().Update(sites)
    End Sub

End Class
