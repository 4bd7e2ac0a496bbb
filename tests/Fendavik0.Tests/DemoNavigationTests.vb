Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' Next Demo on the modeler panel that Cross Dock opens on the main window, with the shipped demo
''' projects of 003_Fendavik0/src/Data in the install Data folder (no login: "Install FolderData/").
''' </summary>
<TestFixture>
Public Class DemoNavigationTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private main As frmMainForm

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-demonav-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        Directory.CreateDirectory(Path.Combine(work, "Install FolderData"))
        Dim data As String = Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../../003_Fendavik0/src/Data")
        For Each name As String In {"How to Add DCs.per", "How to Add DCs.pou", "How to Add Suppliers.per", "How to Add Suppliers.pou"}
            File.Copy(Path.Combine(data, name), Path.Combine(work, "Install FolderData", name))
        Next
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
        main = New frmMainForm
        main.Show()
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub TearDown()
        If main IsNot Nothing Then main.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub NextDemoTwice_LoadsTheNextTwoDemosWithThePanelStillOpen()
        CType(GetType(frmMainForm).GetProperty("TSBCrossDock", Flags).GetValue(main), ToolStripItem).PerformClick()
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

    Private Function Ctl(Of T)(ByVal name As String) As T
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), T)
    End Function

End Class
