Imports System.Reflection
Imports Fendavik._0

''' <summary>
''' The main window as the program starts it: frmMainForm is created and shown (its Load runs),
''' and every menu item and tool strip button the form's code and handlers use is on its menu or
''' tool strip.
''' </summary>
<TestFixture>
Public Class MainFormTests
    Inherits TestSupport

    <Test>
    Public Sub Start_MenuAndToolStripHoldEveryItemTheFormUses()
        ShowMain()

        Dim reachable As New HashSet(Of ToolStripItem)
        Dim walk As Action(Of ToolStripItemCollection) = Nothing
        walk = Sub(items)
                   For Each it As ToolStripItem In items
                       reachable.Add(it)
                       Dim dd = TryCast(it, ToolStripDropDownItem)
                       If dd IsNot Nothing Then walk(dd.DropDownItems)
                   Next
               End Sub
        Dim menu As MenuStrip = main.MainMenuStrip
        Assert.IsNotNull(menu)
        walk(menu.Items)
        walk(CType(main.Controls.Find("tbarMainTools", True)(0), ToolStrip).Items)

        Dim missing As New List(Of String)
        For Each p As PropertyInfo In GetType(frmMainForm).GetProperties(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            If p.GetIndexParameters().Length = 0 AndAlso
               (GetType(ToolStripMenuItem).IsAssignableFrom(p.PropertyType) OrElse GetType(ToolStripButton).IsAssignableFrom(p.PropertyType)) Then
                Dim item = CType(p.GetValue(main), ToolStripItem)
                If item Is Nothing OrElse Not reachable.Contains(item) Then missing.Add(p.Name)
            End If
        Next
        Assert.IsEmpty(missing, String.Join(", ", missing))
        Assert.AreEqual("ProjectToolStripMenuItem", reachable.First(Function(i) i.Name = "ExitToolStripMenuItem").OwnerItem.Name)
        Assert.That(menu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Name),
                    Does.Contain("HelpToolStripMenuItem").And.Contain("SolveToolStripMenuItem"))
    End Sub

    ' The work panels are added to pnlMain behind its start-page controls (Controls.Add puts them
    ' last); Show (Edit > Site List) hides the start page, after which the site list and then the
    ' what-if panel must have no visible control of pnlMain in front of them.
    <Test>
    Public Sub ShowThenWhatif_NoControlOfPnlMainCoversThePanels()
        Dim sites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dt As New Database1DataSet.SiteLocationDataTable
        sites.Fill(dt)
        Dim row As Database1DataSet.SiteLocationRow = dt.NewSiteLocationRow()
        row.LSUserID = 0 : row.LSZipLocID = 0 : row._Region = "" : row.NewSiteName = ""
        row.SiteName = "DC One" : row.City = "Dallas" : row.State = "TX" : row.ZipCode = "75201"
        row.Latitude = "32.78" : row.Longitude = "-96.80" : row.SiteCategories = 16 : row.Quantity1 = "100"
        dt.AddSiteLocationRow(row)
        sites.Update(dt)
        ShowMain()
        Dim pnlMain As Panel = CType(GetType(frmMainForm).GetProperty("pnlMain", Flags).GetValue(main), Panel)

        GetType(frmMainForm).GetMethod("ToolStripButtonShow_Click", Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty})
        AssertUncovered(pnlMain, pnlMain.Controls.OfType(Of SiteList)().Single())
        GetType(frmMainForm).GetMethod("WhatIfAnalysisToolStripMenuItem_Click", Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty})
        AssertUncovered(pnlMain, pnlMain.Controls.OfType(Of WhatifAnalysis)().Single())
    End Sub

    Private Shared Sub AssertUncovered(ByVal pnlMain As Panel, ByVal panel As Control)
        Dim covering = pnlMain.Controls.Cast(Of Control)().Where(
            Function(c) c IsNot panel AndAlso c.Visible AndAlso c.Bounds.IntersectsWith(panel.Bounds) AndAlso
                        pnlMain.Controls.GetChildIndex(c) < pnlMain.Controls.GetChildIndex(panel)).Select(Function(c) c.Name)
        Assert.IsEmpty(covering, panel.GetType().Name & " covered by " & String.Join(", ", covering))
    End Sub

End Class
