Imports System.Reflection
Imports Fendavik._0

''' <summary>
''' The add/edit site job from the main window: Add Site opens SiteDetails, Save stores the site
''' (GeneralFunctions.AddSite / UpdateSite) and the row is read back from the database.
''' </summary>
<TestFixture>
Public Class SiteDetailsTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private main As frmMainForm

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-sitedetails-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        Environment.CurrentDirectory = work
        ' The SQLite database Database1.db is made in |DataDirectory|.
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
        ' The geocode file the 5-digit lookup reads under the (empty) install folder: its
        ' FileExists test sees "Data\ZipLoc5.xml" as a plain file name on Linux, while ReadXml
        ' opens it as Data/ZipLoc5.xml, so both are made.
        Dim zips As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        Dim r As System.Data.DataRow = zips.NewRow()
        For Each c As System.Data.DataColumn In zips.Columns
            If c.DataType Is GetType(String) Then r(c) = ""
        Next
        r("SiteName") = "Dayton" : r("City") = "Dayton" : r("State") = "OH" : r("ZipCode") = "45402"
        r("A") = "39.7589" : r("B") = "USA" : r("C") = "-84.1916" : r("D") = "US"
        zips.Rows.Add(r)
        Directory.CreateDirectory(Path.Combine(work, "Data"))
        zips.WriteXml(Path.Combine(work, "Data", "ZipLoc5.xml"))
        File.Copy(Path.Combine(work, "Data", "ZipLoc5.xml"), Path.Combine(work, "Data\ZipLoc5.xml"))
        SetModuleField("mZipLoc5", True)
        main = New frmMainForm
    End Sub

    <TearDown>
    Public Sub TearDown()
        SetModuleField("mZipLoc5", False)
        main.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub AddSite_KnownPostalCode_IsGeocodedAndStored()
        Dim panel As SiteDetails = OpenNewSite()
        Fill(panel, "Dayton DC", "Dayton", "OH", "45402")
        Dim site As Sites = panel.Sites
        Click(Ctl(Of Button)(panel, "btnSave"))

        Assert.That(StatusText(), Does.Contain("5-digit Zip Match"))
        Dim row As System.Data.DataRow = ReadSite(site.ID)
        Assert.That(row("SiteName").ToString.Trim, [Is].EqualTo("Dayton DC"))
        Assert.That(row("Latitude").ToString.Trim, [Is].EqualTo("39.7589"))
        Assert.That(row("Longitude").ToString.Trim, [Is].EqualTo("-84.1916"))
        Assert.That(CInt(row("SiteCategories")), [Is].EqualTo(16))
        ' The panel is emptied for the next site.
        Assert.That(Ctl(Of TextBox)(panel, "txtSiteName").Text, [Is].Empty)
    End Sub

    <Test>
    Public Sub AddSite_UnknownPostalCode_SavedWithoutCoordinates()
        Dim panel As SiteDetails = OpenNewSite()
        Fill(panel, "Far Away", "Nowhere", "ZZ", "99001")
        Dim site As Sites = panel.Sites
        ' The lookup asks "Save data anyway?"; Yes keeps the site without coordinates.
        AnswerMessageBox("No Match ... Check ZipCode or City and State", DialogResult.Yes)
        Click(Ctl(Of Button)(panel, "btnSave"))

        Assert.That(StatusText(), Does.Contain("No Lat/Long Match"))
        Dim row As System.Data.DataRow = ReadSite(site.ID)
        Assert.That(row("SiteName").ToString.Trim, [Is].EqualTo("Far Away"))
        Assert.That(row("Latitude").ToString.Trim, [Is].EqualTo("000000"))
        Assert.That(row("Longitude").ToString.Trim, [Is].EqualTo("0000000"))
    End Sub

    <Test>
    Public Sub EditSite_ChangeIsWrittenBack()
        Dim panel As SiteDetails = OpenNewSite()
        Fill(panel, "Dayton DC", "Dayton", "OH", "45402")
        Dim site As Sites = panel.Sites
        Click(Ctl(Of Button)(panel, "btnSave"))

        ' The site list's Show Details raises ShowSiteDetails with the site's ID.
        GetType(frmMainForm).GetMethod("objSiteList_ShowSiteDetails", Flags).Invoke(main, New Object() {site.ID})
        panel = DetailsPanel()
        Assert.That(panel.AddMode, [Is].False)
        Assert.That(Ctl(Of TextBox)(panel, "txtCity").Text, [Is].EqualTo("Dayton"))
        Ctl(Of TextBox)(panel, "txtCity").Text = "Kettering"
        Click(Ctl(Of Button)(panel, "btnSave"))

        Assert.That(StatusText(), Does.Contain("UPDATED SUCCESSFULLY"))
        Dim row As System.Data.DataRow = ReadSite(site.ID)
        Assert.That(row("City").ToString.Trim, [Is].EqualTo("Kettering"))
        Assert.That(row("Latitude").ToString.Trim, [Is].EqualTo("39.7589"))
    End Sub

    ' Add Site on the main window, as TSBAdd ends up clicking it.
    Private Function OpenNewSite() As SiteDetails
        Click(CType(GetType(frmMainForm).GetProperty("btnAddSites", Flags).GetValue(main), Button))
        Dim panel As SiteDetails = DetailsPanel()
        Assert.That(panel.AddMode, [Is].True)
        Return panel
    End Function

    Private Function DetailsPanel() As SiteDetails
        Return CType(GetType(frmMainForm).GetProperty("objSiteDetails", Flags).GetValue(main), SiteDetails)
    End Function

    Private Sub Fill(ByVal panel As SiteDetails, ByVal name As String, ByVal city As String, ByVal state As String, ByVal zip As String)
        Ctl(Of TextBox)(panel, "txtSiteName").Text = name
        Ctl(Of TextBox)(panel, "txtCity").Text = city
        Ctl(Of TextBox)(panel, "txtState").Text = state
        Ctl(Of TextBox)(panel, "txtZip").Text = zip
    End Sub

    Private Function StatusText() As String
        Return CType(GetType(frmMainForm).GetProperty("tsCurrentSolution", Flags).GetValue(main), ToolStripItem).Text
    End Function

    Private Shared Function Ctl(Of T As Control)(ByVal panel As Control, ByVal name As String) As T
        Return CType(panel.Controls.Find(name, True)(0), T)
    End Function

    ' Raises Click as a user click does; the form is not shown, so PerformClick would not.
    Private Shared Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Flags).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function ReadSite(ByVal id As Integer) As System.Data.DataRow
        Dim ta As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dt As New Database1DataSet.SiteLocationDataTable
        ta.Fill(dt)
        Dim rows() As System.Data.DataRow = dt.Select("ID = " & id.ToString)
        Assert.That(rows.Length, [Is].EqualTo(1), "site " & id.ToString & " in SiteLocation")
        Return rows(0)
    End Function

    Private Shared Sub SetModuleField(ByVal name As String, ByVal value As Object)
        GetType(Sites).Assembly.GetType("Fendavik._0.GeneralFunctions").GetField(name, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).SetValue(Nothing, value)
    End Sub

    ' Answers the next message box with this caption from a timer running inside its modal loop.
    Private Shared Sub AnswerMessageBox(ByVal caption As String, ByVal answer As DialogResult)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                                   If f.Text = caption Then
                                       t.Stop()
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

End Class
