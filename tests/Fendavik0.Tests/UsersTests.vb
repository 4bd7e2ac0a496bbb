Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The current user on a new database: the main window starts as the user of lblUserID2 and
''' lblUserName, and the sites it adds or imports are saved and opened again as that user's.
''' </summary>
<TestFixture>
Public Class UsersTests
    Inherits TestSupport

    ' Paths for the next file dialogs, and the texts of the message boxes shown.
    Private ReadOnly files As New Queue(Of String)
    Private ReadOnly messages As New List(Of String)
    Private WithEvents answerer As New Timer With {.Interval = 100}
    Private seen As Form

    <SetUp>
    Public Sub SetUp()
        files.Clear() : messages.Clear()
        main = New frmMainForm
        ' Mono's file dialogs start in the folder used last, which may be gone; here they start in work.
        For Each p As PropertyInfo In GetType(frmMainForm).GetProperties(Flags).Where(Function(x) GetType(FileDialog).IsAssignableFrom(x.PropertyType))
            CType(p.GetValue(main), FileDialog).InitialDirectory = work
        Next
        ShowMain()
        answerer.Start()
    End Sub

    <TearDown>
    Public Sub TearDown()
        answerer.Stop()
    End Sub

    <Test>
    Public Sub NewProject_TwoSitesSavedAs_OpenListsThemAgain()
        Item("NewToolStripMenuItem").PerformClick()
        For Each s In {New With {.Name = "Dayton DC", .City = "Dayton", .State = "OH", .Lat = "39.7589", .Lng = "-84.1916"},
                       New With {.Name = "Chicago DC", .City = "Chicago", .State = "IL", .Lat = "41.8781", .Lng = "-87.6298"}}
            Item("TSBAdd").PerformClick()
            Dim panel As SiteDetails = CType(GetType(frmMainForm).GetProperty("objSiteDetails", Flags).GetValue(main), SiteDetails)
            Find(Of TextBox)(panel, "txtSiteName").Text = s.Name : Find(Of TextBox)(panel, "txtCity").Text = s.City
            Find(Of TextBox)(panel, "txtState").Text = s.State : Find(Of TextBox)(panel, "txtLatitude").Text = s.Lat : Find(Of TextBox)(panel, "txtLongitude").Text = s.Lng
            CType(panel.Controls.Find("btnSave", True)(0), Button).PerformClick()
        Next

        files.Enqueue(Path.Combine(work, "new.per"))
        Item("SaveAsToolStripMenuItem").PerformClick()
        files.Enqueue(Path.Combine(work, "new.per"))
        Item("OpenToolStripMenuItem").PerformClick()

        Assert.That(messages, Has.None.Contains("Dataset password"))
        Dim list As ListBox = CType(CType(GetType(frmMainForm).GetProperty("objSiteList", Flags).GetValue(main), Control).Controls.Find("lstSites", True)(0), ListBox)
        Assert.That(list.Items.Cast(Of Sites).Select(Function(x) x.SiteName.Trim).ToArray(), [Is].EqualTo({"Dayton DC", "Chicago DC"}))
        Assert.That(main.CurrentUserID, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub ImportItems_StoreTheSheetForTheCurrentUser_OnANewDatabaseAndAfterOpeningAProject()
        ' A two-row sheet as the import converter writes it (<NewDataSet><Sheet1>, every column).
        Dim sheet As New Database1DataSet1.Sheet1DataTable
        Call New System.Data.DataSet().Tables.Add(sheet)
        For Each s In {New With {.Name = "Dallas DC", .City = "Dallas", .State = "TX", .Zip = "75201"},
                       New With {.Name = "Atlanta DC", .City = "Atlanta", .State = "GA", .Zip = "30303"}}
            Dim r As System.Data.DataRow = sheet.NewRow()
            For Each c As System.Data.DataColumn In sheet.Columns
                r(c) = "0"
            Next
            r("Sitename") = s.Name : r("City") = s.City : r("State") = s.State : r("ZipCode") = s.Zip
            r("A1") = "500" : r("Country") = "USA"
            sheet.Rows.Add(r)
        Next
        Dim sheetFile As String = Path.Combine(work, "sheet.xml")
        sheet.DataSet.WriteXml(sheetFile)
        ImportAll(sheetFile)
        Assert.That(Stored().Select(Function(r) r.SiteCategories).ToArray(), [Is].EqualTo({16, 16, 2, 2, 32, 32, 32, 32, 1, 1}))
        Assert.That(Stored().All(Function(r) r.LSUserID = main.CurrentUserID), [Is].True)

        ' A project of user 7 (another name than the one signed in) replaces the sites; the signed-in
        ' user stays the current one and owns what is imported next.
        Dim plant As New Database1DataSet.SiteLocationDataTable
        Dim row As Database1DataSet.SiteLocationRow = plant.NewSiteLocationRow()
        For Each c As System.Data.DataColumn In plant.Columns
            If c.DataType Is GetType(String) Then row(c) = "0"
        Next
        row.LSUserID = 7 : row.LSZipLocID = 0 : row.SiteName = "Plant" : row.SiteCategories = 16
        plant.AddSiteLocationRow(row)
        plant.WriteXml(Path.Combine(work, "Plant.per"), System.Data.XmlWriteMode.WriteSchema, True)
        Dim users As New Database1DataSet.LSUserDataTable
        users.Rows.Add(7, "planner", "", "planner", Today, Today.AddDays(-1), 0)
        users.WriteXml(Path.Combine(work, "Plant.pou"), System.Data.XmlWriteMode.WriteSchema)
        files.Enqueue(Path.Combine(work, "Plant.per"))
        Item("OpenToolStripMenuItem").PerformClick()
        ImportAll(sheetFile)
        Assert.That(Stored().AsEnumerable().Count(Function(r) r.LSUserID = 7), [Is].EqualTo(1))
        Assert.That(Stored().AsEnumerable().Count(Function(r) r.LSUserID = main.CurrentUserID), [Is].EqualTo(10))
        Assert.That(messages, Has.None.Contains("Data Processing Error"))

        ' A file that is no sheet is refused and stores nothing.
        File.WriteAllText(Path.Combine(work, "sites.csv"), "Sitename,City" & vbCrLf & "Dallas DC,Dallas" & vbCrLf)
        files.Enqueue(Path.Combine(work, "sites.csv"))
        Item("DCDataToolStripMenuItem").PerformClick()
        Assert.That(messages.Last(), Does.Contain("is not in the proper format"))
        Assert.That(Stored().Count, [Is].EqualTo(11))
    End Sub

    <Test>
    Public Sub UserExists_StoredUser_OnlyWithItsOwnPassword()
        StoreUser("planner", "secret", Today)
        Assert.That(CallModule("UserExists", "planner", "secret", False, "", ""), [Is].True)
        Assert.That(CallModule("UserExists", "planner", "wrong", False, "", ""), [Is].False)
        ' The user the program starts as has no password.
        Assert.That(CallModule("UserExists", "user", "", False, "", ""), [Is].True)
    End Sub

    ' The five items that import a sheet into the sites, each given the same file.
    Private Sub ImportAll(ByVal file As String)
        For Each name As String In {"DCDataToolStripMenuItem", "SupplierDataToolStripMenuItem", "Import_LogixDataImportWizard", "UpdateOrdersToolStripMenuItem", "RatesToolStripMenuItem1"}
            files.Enqueue(file)
            Item(name).PerformClick()
        Next
    End Sub

    Private Shared Function Stored() As Database1DataSet.SiteLocationDataTable
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(sites)
        Return sites
    End Function

    ' Runs inside the modal loop of each dialog, newest first, once it has been open a tick: a file
    ' dialog (Mono's DialogForm, whose owner is the FileDialog) gets the next queued path or is
    ' cancelled; a message box is answered with its first button (Yes or OK) and its texts are kept.
    Private Sub answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x IsNot main)
        If f Is Nothing OrElse f IsNot seen Then seen = f : Return
        seen = Nothing
        Dim dialog As FileDialog = FileDialogOf(f)
        If dialog IsNot Nothing AndAlso files.Count = 0 Then
            f.DialogResult = DialogResult.Cancel
        ElseIf dialog IsNot Nothing Then
            Dim path As String = files.Dequeue()
            f.BeginInvoke(New Action(Sub() OpenFile(dialog, path)))
        ElseIf IsMessageBox(f) Then
            messages.Add(f.Text & ": " & String.Join(" ", f.GetType().GetFields(Flags).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
            f.BeginInvoke(New Action(AddressOf f.Controls.OfType(Of Button)().First(Function(b) b.Visible).PerformClick))
        End If
    End Sub

End Class
