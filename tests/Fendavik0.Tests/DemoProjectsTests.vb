Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The Projects and Demos list and the Sample Data list, picked on the main window, with the shipped
''' files of 003_Fendavik0/src/Data in the install Data folder (no login: "Install FolderData/").
''' </summary>
<TestFixture>
Public Class DemoProjectsTests
    Inherits TestSupport

    <SetUp>
    Public Sub SetUp()
        CopyShippedData("Install FolderData", "Demo.per", "Demo.pou", "US Top DCs.xml")
        ShowMain()
    End Sub

    <Test>
    Public Sub Demo_PickedFromTheProjectsList_ListsItsSitesAndSolves()
        Item("DemoDataToolStripMenuItem").PerformClick()
        Dim list As ListBox = Ctl(Of ListBox)("lbxProjects")
        list.SelectedItem = "Demo"

        ' The demo user's sites replace the empty project and are listed.
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(sites)
        Assert.That(sites.Count, [Is].EqualTo(18))
        Assert.That(sites.All(Function(r) r.LSUserID = 9), [Is].True)
        Assert.That(sites.First(Function(r) r.SiteName = "Chicago DC").Latitude, [Is].EqualTo("41.8781"))
        Dim siteList As SiteList = Ctl(Of SiteList)("objSiteList")
        Assert.That(CType(GetType(SiteList).GetProperty("lstSites", Flags).GetValue(siteList), ListBox).Items.Count, [Is].EqualTo(18))

        ' A network run on it picks three DCs.
        Ctl(Of TextBox)("txtNumberSites").Text = "3"
        AnswerMessageBoxes(DialogResult.OK, 200)
        Item("tsbDistributionOptimization").PerformClick()
        Application.DoEvents()
        Assert.That(Ctl(Of SiteList)("objSiteList").SolutionValue, [Is].GreaterThan(0.0).And.LessThan(10000000000009.0))
    End Sub

    <Test>
    Public Sub SampleData_PickedFromItsList_AddsTheListedDCs()
        ' The lists are added for the current user.
        Dim users As New Database1DataSet.LSUserDataTable
        users.Rows.Add(7, "tester", "", "tester", Today, Today.AddDays(-1), 0)
        Call New LSUserTableAdapter().Update(users)
        main.CurrentUserID = 7

        ' The projects list switches to the sample list through its own last entry.
        Item("DemoDataToolStripMenuItem").PerformClick()
        Dim list As ListBox = Ctl(Of ListBox)("lbxProjects")
        list.SelectedItem = "Sample Data"
        Assert.That(Ctl(Of GroupBox)("grpSolution").Text, [Is].EqualTo("&Sample Data"))
        list.SelectedItem = "US Top DCs"

        Dim sites As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(sites)
        Assert.That(sites.Count, [Is].EqualTo(8))
        Assert.That(sites.All(Function(r) r.SiteCategories = 16 And r.LSUserID = 7), [Is].True)
        Dim reno As Database1DataSet.SiteLocationRow = sites.First(Function(r) r.SiteName = "Reno DC")
        Assert.That({reno.Latitude, reno.Longitude, reno.Quantity1}, [Is].EqualTo({"39.5296", "-119.8138", "6000"}))
        Dim siteList As SiteList = Ctl(Of SiteList)("objSiteList")
        Assert.That(CType(GetType(SiteList).GetProperty("lstSites", Flags).GetValue(siteList), ListBox).Items.Count, [Is].EqualTo(8))
    End Sub

End Class
