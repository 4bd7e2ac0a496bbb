Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The main window's menus, tool strip, design centre and option controls, clicked on the form as
''' the program builds and shows it, on a project the test stores first.
''' </summary>
<TestFixture>
Public Class MenuTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private main As frmMainForm

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-menus-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
        StoreProject()
        main = New frmMainForm
        main.Show()
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub TearDown()
        SetModuleField("mZipLoc5", False)
        SetModuleField("mZipLocDB", "ZipLoc5.xml")
        If main IsNot Nothing Then main.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub Project_New_EmptiesTheProject()
        AnswerMessageBox("New Project", DialogResult.Yes)
        Item("NewToolStripMenuItem").PerformClick()

        Assert.That(New SiteLocationTableAdapter().Fill(New Database1DataSet.SiteLocationDataTable), [Is].EqualTo(0))
        Assert.That(main.Text, Does.EndWith("New Project"))
    End Sub

    <Test>
    Public Sub Data_ExportCustomers_WritesTheCustomerFile()
        Item("tsmCustomersDataFile").PerformClick()

        Dim file As String = Path.Combine(work, "c:/LSTemp/CustomerFile.txt")
        Assert.That(IO.File.Exists(file), [Is].True)
        Dim text As String = IO.File.ReadAllText(file)
        Assert.That(text, Does.Contain(vbCrLf & "Dayton Customer,Dayton,OH,45402,"))
        Assert.That(text, Does.Not.Contain("Chicago DC"))
    End Sub

    <Test>
    Public Sub Solve_ServiceLevelIterationsAndModel_ReachTheSolverInputs()
        Ctl(Of TextBox)("txtTargetSvcLvl").Text = "95.5"
        Ctl(Of TextBox)("txtOptIterations").Text = "250"
        Ctl(Of RadioButton)("radModel3").Checked = True

        ' These are the values btnShowList hands to SiteList (TargetSvcLvl, iterations, SolutionID).
        Assert.That(GetType(frmMainForm).GetField("mTargetSvcLvl", Flags).GetValue(main), [Is].EqualTo("95.5"))
        Assert.That(main.NumberofIterations, [Is].EqualTo(250))
        Assert.That(main.CurrentSolution, [Is].EqualTo(3))

        ' A Target Svc% entry sets the same level; text that is no number falls back to 100.
        Ctl(Of TextBox)("tbxTargetSvcPerc").Text = "90"
        Assert.That(GetType(frmMainForm).GetField("mTargetSvcLvl", Flags).GetValue(main), [Is].EqualTo("90"))
        Ctl(Of TextBox)("txtTargetSvcLvl").Text = "high"
        Assert.That(GetType(frmMainForm).GetField("mTargetSvcLvl", Flags).GetValue(main), [Is].EqualTo("100.0"))
    End Sub

    <Test>
    Public Sub Solve_ViewSelectedSites_ModelsOnlyTheSelectedSites()
        Item("SelectedSitesToolStripMenuItem1").PerformClick()

        Assert.That(GetType(frmMainForm).GetField("mModelOnlySelectedSites", Flags).GetValue(main), [Is].True)
        Assert.That(Ctl(Of Label)("lblSelected").Text, Does.StartWith("Selected"))
    End Sub

    <Test>
    Public Sub Geocode_DatabaseRadio_IsTheFileGeocodingReads()
        WriteZips("Data\ZipLoc3.xml", "11.1", "-22.2")
        WriteZips("Data\ZipLoc5.xml", "39.7589", "-84.1916")

        Ctl(Of RadioButton)("radGeocodeDB_Zip3").Checked = True
        Assert.That(Match("45402"), [Is].EqualTo("11.1"))

        Ctl(Of RadioButton)("radGeocodeDB_Zip5").Checked = True
        Assert.That(Match("45402"), [Is].EqualTo("39.7589"))
        Assert.That(Ctl(Of Label)("lblZip").Text, [Is].EqualTo("Zip_5"))
    End Sub

    <Test>
    Public Sub Geocode_ToolbarButton_GeocodesTheSites()
        ' Without an install folder the toolbar geocoder reads the bare file name in the working folder.
        WriteZips("ZipLoc5.xml", "39.7589", "-84.1916")
        Ctl(Of RadioButton)("radGeocodeDB_Zip5").Checked = True
        ' The geocoder works on the site list shown on the main panel.
        Item("TSBShow").PerformClick()

        AnswerMessageBox("Geocoding", DialogResult.OK)
        Item("TSBGeocode").PerformClick()

        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim ta As New SiteLocationTableAdapter : ta.Fill(sites)
        Dim dayton As Database1DataSet.SiteLocationRow = sites.First(Function(r) r.SiteName = "Dayton Customer")
        Assert.That(dayton.Latitude.Trim, [Is].EqualTo("39.7589"))
        Assert.That(dayton.Longitude.Trim, [Is].EqualTo("-84.1916"))
    End Sub

    <Test>
    Public Sub Maps_MapPalette_StepsToTheNextPalette()
        Dim before As Integer = CInt(GetType(frmMainForm).GetField("MapPalette", Flags).GetValue(main))
        Item("MapPaletteToolStripMenuItem").PerformClick()

        Assert.That(GetType(frmMainForm).GetField("MapPalette", Flags).GetValue(main), [Is].EqualTo((before + 1) Mod 10))
    End Sub

    <Test>
    Public Sub View_ModelerButton_ShowsTheModelerPanel()
        ' The button sizes the panel and clicks View / Supply Chain Modeler, which shows it.
        Item("TSBModeler").PerformClick()

        Assert.That(Ctl(Of Panel)("pnlModeler").Visible, [Is].True)
    End Sub

    <Test>
    Public Sub DesignCentre_ButtonStepsThroughNetworkThenTransport()
        Dim button As ToolStripItem = Item("tsbLogixDesignCenter")
        button.PerformClick()
        Assert.That(GetType(frmMainForm).GetField("lblShow_DesignCenter", Flags).GetValue(main), [Is].EqualTo("Service"))
        Assert.That(Ctl(Of Label)("Label47").Text, [Is].EqualTo("Simulation"))

        button.PerformClick()
        Assert.That(GetType(frmMainForm).GetField("lblShow_DesignCenter", Flags).GetValue(main), [Is].EqualTo("Opt Rates"))
        Assert.That(Ctl(Of Label)("Label48").Text, [Is].EqualTo("Opt Rtes"))
        Assert.That(Ctl(Of Control)("pnlLogixDesign").Visible, [Is].True)
    End Sub

    ' A user, a DC and a customer with demand, as a saved project holds them.
    Private Shared Sub StoreProject()
        Dim users As New Database1DataSet.LSUserDataTable
        Dim user As Database1DataSet.LSUserRow = users.NewLSUserRow()
        user.Name = "tester" : user.Password = "secret" : user.DisplayName = "tester"
        user.DateCreated = Today : user.DateLastLogin = Today.AddDays(-1) : user.FailedLoginAttempts = 0
        users.AddLSUserRow(user)
        Dim taUsers As New LSUserTableAdapter : taUsers.Update(users)

        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each s In {New With {.Name = "Chicago DC", .City = "Chicago", .State = "IL", .Zip = "60601", .Cat = 16},
                       New With {.Name = "Dayton Customer", .City = "Dayton", .State = "OH", .Zip = "45402", .Cat = 32}}
            Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
            ' Imported data holds "0" in every unused field.
            For Each c As System.Data.DataColumn In sites.Columns
                If c.DataType Is GetType(String) Then row(c) = "0"
            Next
            row.LSUserID = user.ID : row.LSZipLocID = 0
            row.SiteName = s.Name : row.City = s.City : row.State = s.State : row.ZipCode = s.Zip
            row.SiteCategories = s.Cat : row.Quantity1 = "100" : row.Country = "USA"
            sites.AddSiteLocationRow(row)
        Next
        Dim taSites As New SiteLocationTableAdapter : taSites.Update(sites)
    End Sub

    ' The postal-code file of a geocode database (the install folder is empty here, so the code's
    ' "Data\<file>" is a plain file name in the working folder).
    Private Sub WriteZips(ByVal name As String, ByVal lat As String, ByVal lng As String)
        Dim zips As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        Dim r As System.Data.DataRow = zips.NewRow()
        For Each c As System.Data.DataColumn In zips.Columns
            If c.DataType Is GetType(String) Then r(c) = ""
        Next
        r("SiteName") = "Dayton" : r("City") = "Dayton" : r("State") = "OH" : r("ZipCode") = "45402"
        r("A") = lat : r("B") = "USA" : r("C") = lng : r("D") = "US"
        zips.Rows.Add(r)
        ' File.Exists takes the name literally, while ReadXml reads it as a URL ("\" = "/").
        zips.WriteXml(Path.Combine(work, name))
        Directory.CreateDirectory(Path.Combine(work, "Data"))
        zips.WriteXml(Path.Combine(work, name.Replace("\", "/")))
    End Sub

    ' Looks a postal code up as geocoding does; returns the latitude found.
    Private Shared Function Match(ByVal zip As String) As String
        Dim args() As Object = {"", zip, "Dayton", "OH", "", "USA", "", "", -1, False}
        GetType(Sites).Assembly.GetType("Fendavik._0.SiteLocations").GetMethod("SiteLocationMatch").Invoke(Nothing, args)
        Return CStr(args(6))
    End Function

    Private Function Item(ByVal name As String) As ToolStripItem
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), ToolStripItem)
    End Function

    Private Function Ctl(Of T As Control)(ByVal name As String) As T
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), T)
    End Function

    Private Shared Sub SetModuleField(ByVal name As String, ByVal value As Object)
        GetType(Sites).Assembly.GetType("Fendavik._0.GeneralFunctions").GetField(name, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).SetValue(Nothing, value)
    End Sub

    ' Answers the next message box whose caption starts so, from a timer running inside its modal loop.
    Private Shared Sub AnswerMessageBox(ByVal caption As String, ByVal answer As DialogResult)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                                   If f.Text.StartsWith(caption) Then
                                       t.Stop()
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub


End Class
