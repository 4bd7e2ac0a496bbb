Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' What the Fendavik0 fixtures share. Each test runs in a temp work folder of its own, which is the
''' working folder and |DataDirectory| (where the SQLite database Database1.db is made, with its
''' tables), with the program's work folder c:/LSTemp in it unless the fixture says otherwise. The
''' main window (main) and every message-box answerer a test starts end with that test, and the
''' GeneralFunctions geocode database fields are set back.
''' </summary>
Public MustInherit Class TestSupport

    Protected Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    ' GeneralFunctions is a Friend module; its functions and fields are reached by reflection.
    Private Shared ReadOnly GeneralFunctions As Type = GetType(frmMainForm).Assembly.GetType("Fendavik._0.GeneralFunctions")
    Private Const ModuleFlags As BindingFlags = BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic
    Private ReadOnly withLSTemp As Boolean
    Private ReadOnly answerers As New List(Of Timer)
    Private oldDir As String
    Protected work As String
    Protected main As frmMainForm

    Protected Sub New()
        Me.New(True)
    End Sub

    Protected Sub New(ByVal withLSTemp As Boolean)
        Me.withLSTemp = withLSTemp
    End Sub

    <SetUp>
    Public Sub UseWorkFolder()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-" & Me.GetType().Name & "-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        If withLSTemp Then Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
    End Sub

    <TearDown>
    Public Sub LeaveWorkFolder()
        For Each t As Timer In answerers
            t.Dispose()
        Next
        answerers.Clear()
        SetModuleField("mZipLoc5", False)
        SetModuleField("mZipLocDB", "ZipLoc5.xml")
        If main IsNot Nothing Then main.Dispose()
        main = Nothing
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    ' The main window (a new one unless the test made it first), shown as the program shows it (its Load runs).
    Protected Sub ShowMain()
        If main Is Nothing Then main = New frmMainForm
        main.Show()
        Application.DoEvents()
    End Sub

    ' Copies shipped files of 003_Fendavik0/src/Data into a folder of work ("" for work itself).
    Protected Sub CopyShippedData(ByVal folder As String, ByVal ParamArray names() As String)
        Dim data As String = Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../../003_Fendavik0/src/Data")
        Dim target As String = Directory.CreateDirectory(Path.Combine(work, folder)).FullName
        For Each name As String In names
            File.Copy(Path.Combine(data, name), Path.Combine(target, name))
        Next
    End Sub

    ' A menu item or tool strip button of the main window.
    Protected Function Item(ByVal name As String) As ToolStripItem
        Return Ctl(Of ToolStripItem)(main, name)
    End Function

    ' A control (or other member) of the main window.
    Protected Function Ctl(Of T)(ByVal name As String) As T
        Return Ctl(Of T)(main, name)
    End Function

    ' The designer controls are Friend WithEvents (properties); the test assembly reads them by reflection.
    Protected Shared Function Ctl(Of T)(ByVal target As Object, ByVal name As String) As T
        Return CType(target.GetType().GetProperty(name, Flags).GetValue(target), T)
    End Function

    ' A control of a panel by its name, as Controls.Find finds it.
    Protected Shared Function Find(Of T As Control)(ByVal panel As Control, ByVal name As String) As T
        Return CType(panel.Controls.Find(name, True)(0), T)
    End Function

    Protected Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, Flags).SetValue(target, value)
    End Sub

    Protected Shared Sub Invoke(ByVal target As Object, ByVal name As String)
        target.GetType().GetMethod(name, Flags).Invoke(target, Nothing)
    End Sub

    ' Raises Click as a user click does; where the form is not shown PerformClick would not.
    Protected Shared Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Flags).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Protected Shared Function CallModule(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return GeneralFunctions.GetMethod(name, ModuleFlags).Invoke(Nothing, args)
    End Function

    Protected Shared Sub SetModuleField(ByVal name As String, ByVal value As Object)
        GeneralFunctions.GetField(name, ModuleFlags).SetValue(Nothing, value)
    End Sub

    Protected Shared Function StoreUser(ByVal name As String, ByVal password As String, ByVal lastLogin As Date) As Integer
        Dim users As New Database1DataSet.LSUserDataTable
        Dim user As Database1DataSet.LSUserRow = users.NewLSUserRow()
        user.Name = name : user.Password = password : user.DisplayName = name
        user.DateCreated = Today : user.DateLastLogin = lastLogin : user.FailedLoginAttempts = 0
        users.AddLSUserRow(user)
        Call New LSUserTableAdapter().Update(users)
        Return user.ID
    End Function

    ' A new site row holding "0" in every text field, as imported data holds them.
    Protected Shared Function ImportedRow(ByVal sites As Database1DataSet.SiteLocationDataTable) As Database1DataSet.SiteLocationRow
        Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
        For Each c As System.Data.DataColumn In sites.Columns
            If c.DataType Is GetType(String) Then row(c) = "0"
        Next
        Return row
    End Function

    ' A site of the user at lat/long, its city its name, added to sites (the caller stores them);
    ' imported, its unused text fields hold "0".
    Protected Shared Function SiteRow(ByVal sites As Database1DataSet.SiteLocationDataTable, ByVal user As Integer, ByVal name As String,
                                      ByVal lat As Double, ByVal lng As Double, ByVal category As Integer, ByVal quantity As String,
                                      ByVal state As String, Optional ByVal imported As Boolean = False) As Database1DataSet.SiteLocationRow
        Dim row As Database1DataSet.SiteLocationRow = If(imported, ImportedRow(sites), sites.NewSiteLocationRow())
        row.LSUserID = user : row.LSZipLocID = 0 : row._Region = "" : row.NewSiteName = ""
        row.SiteName = name : row.City = name : row.State = state : row.ZipCode = "0"
        row.Latitude = lat.ToString(Globalization.CultureInfo.InvariantCulture)
        row.Longitude = lng.ToString(Globalization.CultureInfo.InvariantCulture)
        row.SiteCategories = category : row.Quantity1 = quantity
        sites.AddSiteLocationRow(row)
        Return row
    End Function

    ' Two customers beside Dallas and two beside Chicago, and three candidate DCs; Atlanta is far
    ' from every customer. A DC takes part only with a capacity (its quantity).
    Protected Shared Sub StoreNetwork()
        Dim user As Integer = StoreUser("tester", "secret", Today)
        Dim sites As New Database1DataSet.SiteLocationDataTable
        SiteRow(sites, user, "Dallas DC", 32.78, -96.8, 16, "1000", "TX")
        SiteRow(sites, user, "Chicago DC", 41.88, -87.63, 16, "1000", "TX")
        SiteRow(sites, user, "Atlanta DC", 33.75, -84.39, 16, "1000", "TX")
        SiteRow(sites, user, "Plano", 33.02, -96.7, 32, "100", "TX")
        SiteRow(sites, user, "Irving", 32.81, -96.95, 32, "100", "TX")
        SiteRow(sites, user, "Evanston", 42.05, -87.69, 32, "100", "TX")
        SiteRow(sites, user, "Oak Park", 41.89, -87.78, 32, "100", "TX")
        Call New SiteLocationTableAdapter().Update(sites)
    End Sub

    ' A user, a DC and a customer with demand, as a saved project holds them.
    Protected Shared Sub StoreProject(ByVal dcCategory As Integer, ByVal customerCategory As Integer)
        Dim user As Integer = StoreUser("tester", "secret", Today.AddDays(-1))
        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each s In {New With {.Name = "Chicago DC", .City = "Chicago", .State = "IL", .Zip = "60601", .Cat = dcCategory},
                       New With {.Name = "Dayton Customer", .City = "Dayton", .State = "OH", .Zip = "45402", .Cat = customerCategory}}
            Dim row As Database1DataSet.SiteLocationRow = ImportedRow(sites)
            row.LSUserID = user : row.LSZipLocID = 0
            row.SiteName = s.Name : row.City = s.City : row.State = s.State : row.ZipCode = s.Zip
            row.SiteCategories = s.Cat : row.Quantity1 = "100" : row.Country = "USA"
            sites.AddSiteLocationRow(row)
        Next
        Call New SiteLocationTableAdapter().Update(sites)
    End Sub

    ' The postal-code file of a geocode database, holding Dayton 45402. The install folder is empty
    ' here, so the code's "Data\<file>" is a plain file name in the working folder: File.Exists
    ' takes it literally, while ReadXml reads it as a URL ("\" = "/"), so both are made.
    Protected Sub WriteZips(ByVal name As String, ByVal lat As String, ByVal lng As String)
        Dim zips As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        Dim r As System.Data.DataRow = zips.NewRow()
        For Each c As System.Data.DataColumn In zips.Columns
            If c.DataType Is GetType(String) Then r(c) = ""
        Next
        r("SiteName") = "Dayton" : r("City") = "Dayton" : r("State") = "OH" : r("ZipCode") = "45402"
        r("A") = lat : r("B") = "USA" : r("C") = lng : r("D") = "US"
        zips.Rows.Add(r)
        zips.WriteXml(Path.Combine(work, name))
        If name.Contains("\") Then
            Directory.CreateDirectory(Path.Combine(work, "Data"))
            zips.WriteXml(Path.Combine(work, name.Replace("\", "/")))
        End If
    End Sub

    Protected Shared Function ReadSite(ByVal id As Integer) As System.Data.DataRow
        Dim dt As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(dt)
        Dim rows() As System.Data.DataRow = dt.Select("ID = " & id.ToString)
        Assert.That(rows.Length, [Is].EqualTo(1), "site " & id.ToString & " in SiteLocation")
        Return rows(0)
    End Function

    Protected Shared Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().FullName.Contains("MessageBox")
    End Function

    ' From a timer running inside the modal loops of the dialogs the test opens, every open form that
    ' matches is handed to answer; with once, the timer stops at the first tick that finds one. The
    ' timer ends with the test at the latest, so it answers no later test's boxes.
    Protected Sub AnswerForms(ByVal match As Func(Of Form, Boolean), ByVal answer As Action(Of Form),
                              Optional ByVal once As Boolean = False, Optional ByVal interval As Integer = 100)
        Dim t As New Timer With {.Interval = interval}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                                   If Not match(f) Then Continue For
                                   If once Then t.Stop()
                                   answer(f)
                               Next
                           End Sub
        answerers.Add(t)
        t.Start()
    End Sub

    ' Answers the next message box with this caption ("Updated n records." has none).
    Protected Sub AnswerMessageBox(ByVal caption As String, ByVal reply As DialogResult)
        AnswerForms(Function(f) f.Text = caption AndAlso IsMessageBox(f), Sub(f) f.DialogResult = reply, once:=True)
    End Sub

    ' Every message box is answered so, until the test ends.
    Protected Sub AnswerMessageBoxes(ByVal reply As DialogResult, Optional ByVal interval As Integer = 100)
        AnswerForms(AddressOf IsMessageBox, Sub(f) f.DialogResult = reply, interval:=interval)
    End Sub

    ' Mono's file dialog form (DialogForm) keeps its FileDialog in owner; Nothing for other forms.
    Protected Shared Function FileDialogOf(ByVal f As Form) As FileDialog
        Dim owner As FieldInfo = f.GetType().GetField("owner", Flags)
        Return If(owner Is Nothing, Nothing, TryCast(owner.GetValue(f), FileDialog))
    End Function

    ' Types the file into the dialog's name box and presses Open (Mono's FileDialog parts).
    Protected Shared Sub OpenFile(ByVal dialog As FileDialog, ByVal file As String)
        CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dialog), ComboBox).Text = file
        CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(dialog), Button).PerformClick()
    End Sub

End Class
