Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The run code disposes the map browser (LSWebBrowser) and the what-if panel (WhatifAnalysis),
''' each of which holds a WebBrowser; the main window's message boxes still show afterwards.
''' </summary>
<TestFixture>
Public Class BrowserDisposeTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private main As frmMainForm
    Private answerer As Timer

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-browser-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
        StoreNetwork()
        main = New frmMainForm
        main.Show()
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub TearDown()
        If answerer IsNot Nothing Then answerer.Dispose()
        main.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub Exit_AfterARunDisposedMapAndWhatifPanel_AsksItsQuestion()
        ' Every box is cancelled (Exit's question too, so the program stays); the last caption is kept.
        Dim asked As String = Nothing
        answerer = New Timer With {.Interval = 100}
        AddHandler answerer.Tick, Sub()
                                      For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                                          If f IsNot main AndAlso f.Modal Then asked = f.Text : f.DialogResult = DialogResult.Cancel
                                      Next
                                  End Sub
        answerer.Start()
        Ctl(Of TextBox)("txtNumberSites").Text = "2"
        Item("tsbDistributionOptimization").PerformClick()
        Item("TSBMaps").PerformClick()
        Dim mapBrowser As Control = CType(GetType(frmMainForm).GetProperty("objLSWebBrowser", Flags).GetValue(main), Control)
        Item("tsbDistributionOptimization").PerformClick()
        Assert.That(mapBrowser.IsDisposed)
        Item("ExitToolStripMenuItem").PerformClick()
        Assert.That(asked, [Is].EqualTo("LogOff Message"))

        asked = Nothing
        Item("WhatifAnalysisToolStripMenuItem").PerformClick()
        Dim panel As Control = CType(GetType(frmMainForm).GetProperty("objWhatifAnalysis", Flags).GetValue(main), Control)
        Item("tsbDistributionOptimization").PerformClick()
        Assert.That(panel.IsDisposed)
        Item("ExitToolStripMenuItem").PerformClick()
        Assert.That(asked, [Is].EqualTo("LogOff Message"))
    End Sub

    ' Three DCs and two customers, for the current user.
    Private Shared Sub StoreNetwork()
        Dim users As New Database1DataSet.LSUserDataTable
        Dim user As Database1DataSet.LSUserRow = users.NewLSUserRow()
        user.Name = "tester" : user.Password = "secret" : user.DisplayName = "tester"
        user.DateCreated = Today : user.DateLastLogin = Today.AddDays(-1) : user.FailedLoginAttempts = 0
        users.AddLSUserRow(user)
        Dim taUsers As New LSUserTableAdapter : taUsers.Update(users)

        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each s In {New With {.Name = "Dallas DC", .Lat = "32.78", .Lng = "-96.8", .Cat = 16, .Q = "1000"}, New With {.Name = "Chicago DC", .Lat = "41.88", .Lng = "-87.63", .Cat = 16, .Q = "1000"},
                       New With {.Name = "Atlanta DC", .Lat = "33.75", .Lng = "-84.39", .Cat = 16, .Q = "1000"}, New With {.Name = "Plano", .Lat = "33.02", .Lng = "-96.7", .Cat = 32, .Q = "100"},
                       New With {.Name = "Evanston", .Lat = "42.05", .Lng = "-87.69", .Cat = 32, .Q = "100"}}
            Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
            For Each c As System.Data.DataColumn In sites.Columns
                If c.DataType Is GetType(String) Then row(c) = "0"
            Next
            row.LSUserID = user.ID : row.LSZipLocID = 0 : row._Region = "" : row.NewSiteName = ""
            row.SiteName = s.Name : row.City = s.Name : row.State = "TX" : row.Latitude = s.Lat : row.Longitude = s.Lng
            row.SiteCategories = s.Cat : row.Quantity1 = s.Q
            sites.AddSiteLocationRow(row)
        Next
        Dim taSites As New SiteLocationTableAdapter : taSites.Update(sites)
    End Sub

    Private Function Item(ByVal name As String) As ToolStripItem
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), ToolStripItem)
    End Function

    Private Function Ctl(Of T As Control)(ByVal name As String) As T
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), T)
    End Function

End Class
