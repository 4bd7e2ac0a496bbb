Imports System.Reflection
Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The rate and postal-code imports, the distance request and the From/To pathway block, run on
''' the main window as the program shows it, on a stored project with a DC and a customer.
''' </summary>
<TestFixture>
Public Class RatesDistanceTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private work As String
    Private oldDir As String
    Private main As frmMainForm
    Private answerTimer As Timer

    <SetUp>
    Public Sub SetUp()
        oldDir = Environment.CurrentDirectory
        work = Path.Combine(Path.GetTempPath(), "fdk-rates-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        Environment.CurrentDirectory = work
        AppDomain.CurrentDomain.SetData("DataDirectory", work)
    End Sub

    <TearDown>
    Public Sub TearDown()
        If answerTimer IsNot Nothing Then answerTimer.Dispose()
        Dim m As Type = GetType(Sites).Assembly.GetType("Fendavik._0.GeneralFunctions")
        m.GetField("mZipLoc5").SetValue(Nothing, False)
        m.GetField("mZipLocDB").SetValue(Nothing, "ZipLoc5.xml")
        If main IsNot Nothing Then main.Dispose()
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(work, True)
        Catch
        End Try
    End Sub

    <Test>
    Public Sub Rates_ImportSheet_StoresTheRowsAndTheTableReadsBack()
        Start(16, 32)
        Dim sheet As New GarlaNex_Excel_Data_RatesDataSet.Sheet1DataTable
        For Each city As String In {"Dayton", "Toledo"}
            Dim r As System.Data.DataRow = sheet.NewRow()
            For Each c As System.Data.DataColumn In sheet.Columns
                r(c) = "1"
            Next
            r("SiteName") = city & " lane" : r("City") = city : r("State") = "OH" : r("Mode") = "TL"
            sheet.Rows.Add(r)
        Next
        Dim file As String = Path.Combine(work, "rates.xml")
        sheet.WriteXml(file)

        Answer(file)
        Item("RateDataLTLTLToolStripMenuItem").PerformClick()

        Dim rates As New Database1DataSet.RatesDataTable
        Assert.That(New RatesTableAdapter().Fill(rates), [Is].EqualTo(2))
        ' E1 is padded to 35 and stored in WeightGrp5 (10 characters) without the extra blanks.
        Assert.That(rates(0).WeightGrp5, [Is].EqualTo("1".PadRight(10)))
        Assert.That(Ctl(Of Label)("lblDataAvailable").Text, [Is].EqualTo("(2 available)"))
    End Sub

    <Test>
    Public Sub Geocode_Activate5Digit_ImportsTheZipCodesGeocodingThenUses()
        Start(16, 32)
        WriteZips("ZipLoc5.xml", "39.7589", "-84.1916")
        WriteZips("ZipLoc3.xml", "11.1", "-22.2")
        ' Display Parameters opens over the site list.
        Item("TSBShow").PerformClick()
        Item("DisplayParametersToolStripMenuItem").PerformClick()
        Ctl(Of TabControl)("DisplayParameters").SelectedIndex = 4
        Ctl(Of Button)("btnActivate5DigitDataBase").PerformClick()

        Dim zips As New Database1DataSet.ZipLocDataTable
        Assert.That(New ZipLocTableAdapter().Fill(zips), [Is].EqualTo(1))
        Assert.That(zips(0).ZipCodeLoc, [Is].EqualTo("45402"))

        ' The 3-digit database geocodes from the ZipLoc table once it holds rows.
        Ctl(Of RadioButton)("radGeocodeDB_Zip3").Checked = True
        Answer()
        Item("TSBGeocode").PerformClick()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim ta As New SiteLocationTableAdapter : ta.Fill(sites)
        Assert.That(sites.First(Function(r) r.SiteName = "Dayton Customer").Latitude.Trim, [Is].EqualTo("39.7589"))
    End Sub

    <Test>
    Public Sub Distance_GetDistance_WritesTheRequestPageForTheSelectedSites()
        ' The DC and the customer are the selected ones (17, 33) the request is built from.
        Start(17, 33)
        Item("TSBShow").PerformClick()
        ' The premium check stays: the test sets the edition it reads.
        GetType(frmMainForm).GetField("mPremiumVersion", Flags).SetValue(main, True)
        GetType(frmMainForm).GetField("mProLogix", Flags).SetValue(main, 9)
        Item("DisplayParametersToolStripMenuItem").PerformClick()
        Ctl(Of TabControl)("DisplayParameters").SelectedIndex = 3
        Dim button As Button = Ctl(Of Button)("btnGetDistance")

        ' The first click fills the origin and destination boxes, the second sends them.
        button.PerformClick()
        Assert.That(Ctl(Of TextBox)("tbxOrigins").Text, Does.Contain("Chicago, IL"))
        button.PerformClick()

        Dim page As String = IO.File.ReadAllText(Path.Combine(work, "c:/LSTemp/MapFile.html"))
        Assert.That(page, Does.Contain("distancematrix/json?units=").And.Contain("&amp;origins=Chicago,IL|&amp;destinations=Dayton,OH|&amp;mode=driving"))
    End Sub

    <Test>
    Public Sub DistanceFromTo_DCAndCustomerPickedInTheList_BlocksBothWays()
        Start(16, 32)
        Item("TSBShow").PerformClick()
        Dim list As SiteList = CType(GetType(frmMainForm).GetProperty("objSiteList", Flags).GetValue(main), SiteList)
        Dim lst As ListBox = CType(GetType(SiteList).GetProperty("lstSites", Flags).GetValue(list), ListBox)
        For i As Integer = 0 To lst.Items.Count - 1
            lst.SetSelected(i, True)
        Next
        GetType(Control).GetMethod("OnClick", Flags).Invoke(lst, New Object() {EventArgs.Empty})

        Answer(DialogResult.Yes)
        Item("DistanceFromToToolStripMenuItem").PerformClick()

        Dim rates As New Database1DataSet.RatesDataTable
        Dim taRates As New RatesTableAdapter : taRates.Fill(rates)
        Dim paths = rates.Select(Function(r) r.SiteName.Trim & ">" & r._Region.Trim & "=" & r.Notes.Trim).ToList()
        Assert.That(paths, [Is].EquivalentTo({"Chicago DC>Dayton Customer=999999", "Dayton Customer>Chicago DC=999999"}))
    End Sub

    ' A user, a DC and a customer with demand, as a saved project holds them; then the main window.
    Private Sub Start(ByVal dcCategory As Integer, ByVal customerCategory As Integer)
        Dim users As New Database1DataSet.LSUserDataTable
        Dim user As Database1DataSet.LSUserRow = users.NewLSUserRow()
        user.Name = "tester" : user.Password = "secret" : user.DisplayName = "tester"
        user.DateCreated = Today : user.DateLastLogin = Today.AddDays(-1) : user.FailedLoginAttempts = 0
        users.AddLSUserRow(user)
        Dim taUsers As New LSUserTableAdapter : taUsers.Update(users)

        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each s In {New With {.Name = "Chicago DC", .City = "Chicago", .State = "IL", .Zip = "60601", .Cat = dcCategory},
                       New With {.Name = "Dayton Customer", .City = "Dayton", .State = "OH", .Zip = "45402", .Cat = customerCategory}}
            Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
            For Each c As System.Data.DataColumn In sites.Columns
                If c.DataType Is GetType(String) Then row(c) = "0"
            Next
            row.LSUserID = user.ID : row.LSZipLocID = 0
            row.SiteName = s.Name : row.City = s.City : row.State = s.State : row.ZipCode = s.Zip
            row.SiteCategories = s.Cat : row.Quantity1 = "100" : row.Country = "USA"
            sites.AddSiteLocationRow(row)
        Next
        Dim taSites As New SiteLocationTableAdapter : taSites.Update(sites)
        main = New frmMainForm
        main.Show()
        Application.DoEvents()
    End Sub

    ' A postal-code file holding Dayton 45402 (a bare name: the install folder is empty here).
    Private Sub WriteZips(ByVal name As String, ByVal lat As String, ByVal lng As String)
        Dim zips As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        Dim r As System.Data.DataRow = zips.NewRow()
        For Each c As System.Data.DataColumn In zips.Columns
            If c.DataType Is GetType(String) Then r(c) = ""
        Next
        r("SiteName") = "Dayton" : r("City") = "Dayton" : r("State") = "OH" : r("ZipCode") = "45402"
        r("A") = lat : r("B") = "USA" : r("C") = lng : r("D") = "US"
        zips.Rows.Add(r)
        zips.WriteXml(Path.Combine(work, name))
    End Sub

    Private Function Item(ByVal name As String) As ToolStripItem
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), ToolStripItem)
    End Function

    Private Function Ctl(Of T As Control)(ByVal name As String) As T
        Return CType(GetType(frmMainForm).GetProperty(name, Flags).GetValue(main), T)
    End Function

    Private Sub Answer(Optional ByVal file As String = "")
        Answer(DialogResult.OK, file)
    End Sub

    ' From a timer running inside the modal loops: message boxes get this answer, and a file
    ' dialog gets the file typed into its name box and Open pressed (Mono's FileDialog parts).
    Private Sub Answer(ByVal reply As DialogResult, Optional ByVal file As String = "")
        answerTimer = New Timer With {.Interval = 100}
        AddHandler answerTimer.Tick,
            Sub()
                For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
                    If Not f.Visible Then Continue For
                    If f.GetType().FullName.Contains("MessageBox") Then f.DialogResult = reply
                    Dim owner As FieldInfo = f.GetType().GetField("owner", Flags)
                    Dim dialog As FileDialog = If(owner Is Nothing, Nothing, TryCast(owner.GetValue(f), FileDialog))
                    If dialog IsNot Nothing Then
                        CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dialog), ComboBox).Text = file
                        CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(dialog), Button).PerformClick()
                    End If
                Next
            End Sub
        answerTimer.Start()
    End Sub

End Class
