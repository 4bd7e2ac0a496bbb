Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The run code disposes the map browser (LSWebBrowser) and the what-if panel (WhatifAnalysis),
''' each of which holds a WebBrowser; the main window's message boxes still show afterwards.
''' </summary>
<TestFixture>
Public Class BrowserDisposeTests
    Inherits TestSupport

    <SetUp>
    Public Sub SetUp()
        StoreSites()
        ShowMain()
    End Sub

    <Test>
    Public Sub Exit_AfterARunDisposedMapAndWhatifPanel_AsksItsQuestion()
        ' Every box is cancelled (Exit's question too, so the program stays); the last caption is kept.
        Dim asked As String = Nothing
        AnswerForms(Function(f) f IsNot main AndAlso f.Modal, Sub(f)
                                                                  asked = f.Text
                                                                  f.DialogResult = DialogResult.Cancel
                                                              End Sub)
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
    Private Shared Sub StoreSites()
        Dim user As Integer = StoreUser("tester", "secret", Today.AddDays(-1))
        Dim sites As New Database1DataSet.SiteLocationDataTable
        SiteRow(sites, user, "Dallas DC", 32.78, -96.8, 16, "1000", "TX", True)
        SiteRow(sites, user, "Chicago DC", 41.88, -87.63, 16, "1000", "TX", True)
        SiteRow(sites, user, "Atlanta DC", 33.75, -84.39, 16, "1000", "TX", True)
        SiteRow(sites, user, "Plano", 33.02, -96.7, 32, "100", "TX", True)
        SiteRow(sites, user, "Evanston", 42.05, -87.69, 32, "100", "TX", True)
        Call New SiteLocationTableAdapter().Update(sites)
    End Sub

End Class
