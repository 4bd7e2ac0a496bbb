Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' Distribution Optimization with 'Number of Sites' blank, answered Yes ("Optimize both 'Location'
''' and 'Number' of sites"): SiteList sweeps the site counts and shows the count it settles on.
''' </summary>
<TestFixture>
Public Class SiteCountSweepTests
    Inherits TestSupport

    <Test>
    Public Sub BlankNumberOfSites_SvcInfoOnly_EndsOnTheCheapestCount()
        ' Two customers beside Dallas and two beside Chicago; Atlanta is far from all of them, so
        ' two DCs cost less than one and a third adds nothing.
        Dim user As Integer = StoreSites()
        StoreSite(user, "Oak Park", 41.89, -87.78, 32, "100")

        Dim main As New frmMainForm
        Try
            Dim list As SiteList = RunSvcInfoOnlySweep(main)
            Dim chosen = Ctl(Of ListBox)(list, "lstSites").SelectedItems.Cast(Of Sites).Select(Function(s) s.SiteName)
            Assert.That(chosen, [Is].EquivalentTo({"Dallas DC", "Chicago DC"}))
            Assert.That(Ctl(Of Control)(list, "txtTotals").Text, Does.StartWith("- Total -  2 DCs, 4 customers"))
            Assert.That(Ctl(Of Control)(list, "lblOptSolutionCost").Text, [Is].EqualTo(list.SolutionValue.ToString("###,###,###,##0")))
            Assert.That(File.ReadAllText(Path.Combine(work, "c:/LSTemp/LS_OptDesign.txt")), Does.Contain("- Total -  2 DCs, 4 customers"))
        Finally
            main.Dispose()
        End Try
    End Sub

    ' Svc Info Only with a blank count: the sweep keeps the cheapest count that meets the service target.
    Private Function RunSvcInfoOnlySweep(main As frmMainForm) As SiteList
        main.Show()
        Application.DoEvents()
        Ctl(Of RadioButton)(main, "radSvcInfoOnly").PerformClick()
        Ctl(Of TextBox)(main, "txtNumberSites").Text = ""
        AnswerMessageBoxes(DialogResult.Yes, 200)
        Ctl(Of ToolStripButton)(main, "tsbDistributionOptimization").PerformClick()
        Application.DoEvents()
        Return Ctl(Of SiteList)(main, "objSiteList")
    End Function

    <Test>
    Public Sub BlankNumberOfSites_SvcInfoOnly_CheapestAtTheLastCount_IsShown()
        ' Customers beside each of the three DCs: three DCs, the sweep's last count, cost least.
        Dim user As Integer = StoreSites()
        StoreSite(user, "Marietta", 33.95, -84.55, 32, "100")
        StoreSite(user, "Decatur", 33.77, -84.3, 32, "100")

        Dim main As New frmMainForm
        Try
            Dim list As SiteList = RunSvcInfoOnlySweep(main)
            Assert.That(Ctl(Of Control)(list, "txtTotals").Text, Does.StartWith("- Total -  3 DCs, 5 customers"))
        Finally
            main.Dispose()
        End Try
    End Sub

    <Test>
    Public Sub BlankNumberOfSites_StrictLimits_TakesTheFirstCountMeetingTheServiceTarget()
        ' One DC serves Plano and Irving within 100 miles but not Evanston: 2 of 3 customers,
        ' 67 %, meets a target of 60, so Strict Limits takes one DC.
        StoreSites()
        Dim main As New frmMainForm
        Try
            main.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(main, "txtSrvRadius").Text = "100"
            Ctl(Of TextBox)(main, "txtTargetSvcLvl").Text = "60"
            Ctl(Of TextBox)(main, "txtNumberSites").Text = ""
            AnswerMessageBoxes(DialogResult.Yes, 200)
            Ctl(Of ToolStripButton)(main, "tsbDistributionOptimization").PerformClick()
            Application.DoEvents()

            Dim list As SiteList = Ctl(Of SiteList)(main, "objSiteList")
            Assert.That(Ctl(Of Control)(list, "txtTotals").Text, Does.StartWith("- Total -  1 DC"))
            Assert.That(Ctl(Of ListBox)(list, "lstSites").SelectedItems.Cast(Of Sites).Single().SiteName, [Is].EqualTo("Dallas DC"))
        Finally
            main.Dispose()
        End Try
    End Sub

    Private Shared Function StoreSites() As Integer
        Dim user As Integer = StoreUser("tester", "secret", Today)
        StoreSite(user, "Dallas DC", 32.78, -96.8, 16, "1000")
        StoreSite(user, "Chicago DC", 41.88, -87.63, 16, "1000")
        StoreSite(user, "Atlanta DC", 33.75, -84.39, 16, "1000")
        StoreSite(user, "Plano", 33.02, -96.7, 32, "100")
        StoreSite(user, "Irving", 32.81, -96.95, 32, "100")
        StoreSite(user, "Evanston", 42.05, -87.69, 32, "100")
        Return user
    End Function

    Private Shared Sub StoreSite(ByVal user As Integer, ByVal name As String, ByVal lat As Double, ByVal lng As Double,
                                 ByVal category As Integer, ByVal quantity As String)
        Dim sites As New Database1DataSet.SiteLocationDataTable
        SiteRow(sites, user, name, lat, lng, category, quantity, "")
        Call New SiteLocationTableAdapter().Update(sites)
    End Sub

End Class
