Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' Next Demo on the modeler panel that Cross Dock opens on the main window, with the shipped demo
''' projects of 003_Fendavik0/src/Data in the install Data folder (no login: "Install FolderData/").
''' </summary>
<TestFixture>
Public Class DemoNavigationTests
    Inherits TestSupport

    <SetUp>
    Public Sub SetUp()
        CopyShippedData("Install FolderData", "How to Add DCs.per", "How to Add DCs.pou", "How to Add Suppliers.per", "How to Add Suppliers.pou")
        ShowMain()
    End Sub

    <Test>
    Public Sub NextDemoTwice_LoadsTheNextTwoDemosWithThePanelStillOpen()
        Item("TSBCrossDock").PerformClick()
        Dim panel As Panel = Ctl(Of Panel)("pnlModeler")
        Dim nextDemo As Button = Ctl(Of Button)("btnNextDemo")
        Assert.That(panel.ClientRectangle.Contains(nextDemo.Bounds), [Is].True)

        ' Button.PerformClick does nothing while the panel holding the button is hidden.
        nextDemo.PerformClick()
        Assert.That(SiteNames(), Does.Contain("Chicago DC"))
        Assert.That(panel.Visible, [Is].True)
        nextDemo.PerformClick()
        Assert.That(SiteNames(), Does.Contain("Pittsburgh Steel Supplier").And.Not.Contain("Chicago DC"))
        Assert.That(panel.Visible, [Is].True)
    End Sub

    Private Function SiteNames() As List(Of String)
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(sites)
        Return sites.Select(Function(r) r.SiteName.Trim).ToList()
    End Function

End Class
