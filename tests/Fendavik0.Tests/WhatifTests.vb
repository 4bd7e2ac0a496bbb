Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The what-if panel as the main window opens it (What-if Analysis menu): a demand update and
''' moving/erasing demand between the groups of a highlighted site, checked in SiteLocation.
''' </summary>
<TestFixture>
Public Class WhatifTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private main As frmMainForm

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-whatif-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        Environment.CurrentDirectory = work
        ' The SQLite database Database1.db is made in |DataDirectory|.
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
        main = New frmMainForm
    End Sub

    <TearDown>
    Public Sub TearDown()
        main.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub UpdateDemand_Percentage_ScalesCustomerDemandOnly()
        Dim customer1 As Integer = StoreSite("Cust 1", 33, "200", "")
        Dim customer2 As Integer = StoreSite("Cust 2", 33, "50", "")
        Dim dc As Integer = StoreSite("Dallas DC", 16, "200", "")
        Dim panel As WhatifAnalysis = OpenPanel()
        Ctl(Of TextBox)(panel, "txtAdjustA").Text = "10"

        AnswerMessageBox("", DialogResult.OK)
        Click(Ctl(Of Button)(panel, "btnUpdateDemand"))

        Assert.That(ReadSite(customer1)("Quantity1").ToString.Trim, [Is].EqualTo("220"))
        Assert.That(ReadSite(customer1)("Prdt1").ToString.Trim, [Is].EqualTo("22"))
        Assert.That(ReadSite(customer2)("Quantity1").ToString.Trim, [Is].EqualTo("55"))
        ' Demand of a DC is not demand: it stays as it was.
        Assert.That(ReadSite(dc)("Quantity1").ToString.Trim, [Is].EqualTo("200"))
        Assert.That(Ctl(Of Label)(panel, "lblWhatifAnalysis").Text, Does.StartWith("Adjusted 2 records"))
    End Sub

    <Test>
    Public Sub MoveDemand_AtoB_OnlyTheHighlightedSite()
        Dim moved As Integer = StoreSite("Cust 1", 33, "120", "")
        Dim other As Integer = StoreSite("Cust 2", 33, "80", "")
        Dim panel As WhatifAnalysis = OpenPanel()
        ' The main form hands over the highlighted range of the site list.
        panel.SelectedItems_Start = moved
        panel.SelectedItems_Finish = moved
        Ctl(Of CheckBox)(panel, "cbxMoveA").Checked = True
        Ctl(Of CheckBox)(panel, "cbxMovetoB").Checked = True

        AnswerMessageBox("", DialogResult.OK)
        Click(Ctl(Of Button)(panel, "btnMoveXtoY"))

        Assert.That(ReadSite(moved)("Quantity2").ToString.Trim, [Is].EqualTo("120"))
        Assert.That(ReadSite(moved)("Quantity1").ToString.Trim, [Is].EqualTo("0"))
        Assert.That(ReadSite(other)("Quantity1").ToString.Trim, [Is].EqualTo("80"))
        Assert.That(ReadSite(other)("Quantity2").ToString.Trim, [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub EraseDemand_ClearsSourceAndIgnoresDestinations()
        Dim site As Integer = StoreSite("Cust 1", 33, "120", "30")
        Dim panel As WhatifAnalysis = OpenPanel()
        panel.SelectedItems_Start = site
        panel.SelectedItems_Finish = site
        Ctl(Of CheckBox)(panel, "cbxMoveA").Checked = True
        Ctl(Of CheckBox)(panel, "cbxMovetoB").Checked = True

        AnswerMessageBox("", DialogResult.OK)
        Click(Ctl(Of Button)(panel, "btnEraseDemand"))

        Assert.That(ReadSite(site)("Quantity1").ToString.Trim, [Is].EqualTo("0"))
        Assert.That(ReadSite(site)("Quantity2").ToString.Trim, [Is].EqualTo("30"))
        Assert.That(Ctl(Of CheckBox)(panel, "cbxMovetoB").Checked, [Is].False)
    End Sub

    <Test>
    Public Sub CloseButton_RemovesThePanelFromTheMainWindow()
        Dim panel As WhatifAnalysis = OpenPanel()
        Dim pnlMain As Panel = CType(GetType(frmMainForm).GetProperty("pnlMain", Flags).GetValue(main), Panel)
        Assert.That(pnlMain.Controls.Contains(panel), [Is].True)

        Click(Ctl(Of Button)(panel, "btnCloseWhatifAnalysis"))

        Assert.That(pnlMain.Controls.Contains(panel), [Is].False)
        Assert.That(GetType(frmMainForm).GetProperty("objWhatifAnalysis", Flags).GetValue(main), [Is].Null)
    End Sub

    ' What-if Analysis on the menu / toolbar of the main window.
    Private Function OpenPanel() As WhatifAnalysis
        GetType(frmMainForm).GetMethod("WhatIfAnalysisToolStripMenuItem_Click", Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty})
        Dim panel As WhatifAnalysis = CType(GetType(frmMainForm).GetProperty("objWhatifAnalysis", Flags).GetValue(main), WhatifAnalysis)
        Assert.That(Ctl(Of TabControl)(panel, "MiscellaneousAnalyses").SelectedIndex, [Is].EqualTo(3))
        Return panel
    End Function

    Private Shared Function StoreSite(ByVal name As String, ByVal category As Integer, ByVal quantity1 As String, ByVal quantity2 As String) As Integer
        Dim adapter As New SiteLocationTableAdapter
        Dim sites As New Database1DataSet.SiteLocationDataTable
        adapter.Fill(sites)
        Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
        row.LSUserID = 1
        row.LSZipLocID = 0
        row.SiteName = name
        row.City = "Dallas"
        row.State = "TX"
        row.ZipCode = "75201"
        row._Region = ""
        row.Latitude = "32.78"
        row.Longitude = "-96.80"
        row.SiteCategories = category
        row.Quantity1 = quantity1
        row.Prdt1 = CStr(CInt(quantity1) \ 10)
        row.Trans1 = "1"
        row.Quantity2 = quantity2
        sites.AddSiteLocationRow(row)
        adapter.Update(sites)
        Dim stored As New Database1DataSet.SiteLocationDataTable
        adapter.Fill(stored)
        Return stored.Select(Function(r) r).Last(Function(r) r.SiteName = name).ID
    End Function

    Private Shared Function ReadSite(ByVal id As Integer) As System.Data.DataRow
        Dim dt As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(dt)
        Dim rows() As System.Data.DataRow = dt.Select("ID = " & id.ToString)
        Assert.That(rows.Length, [Is].EqualTo(1), "site " & id.ToString & " in SiteLocation")
        Return rows(0)
    End Function

    Private Shared Function Ctl(Of T As Control)(ByVal panel As Control, ByVal name As String) As T
        Return CType(panel.Controls.Find(name, True)(0), T)
    End Function

    ' Raises Click as a user click does; the form is not shown, so PerformClick would not.
    Private Shared Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Flags).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ' Answers the next message box with this caption ("Updated n records." has none) from a
    ' timer running inside its modal loop.
    Private Shared Sub AnswerMessageBox(ByVal caption As String, ByVal answer As DialogResult)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                                   If f.Text = caption AndAlso f.GetType().FullName.Contains("MessageBox") Then
                                       t.Stop()
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

End Class
