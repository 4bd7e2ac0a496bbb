Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The rate, item master and postal-code imports, the distance request and the From/To pathway block, run on
''' the main window as the program shows it, on a stored project with a DC and a customer.
''' </summary>
<TestFixture>
Public Class RatesDistanceTests
    Inherits TestSupport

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
    Public Sub Rates_ImportSheet_RowWithAnEmptyModeCell_IsStored()
        Start(16, 32)
        Dim sheet As New GarlaNex_Excel_Data_RatesDataSet.Sheet1DataTable
        Dim r As System.Data.DataRow = sheet.NewRow()
        For Each c As System.Data.DataColumn In sheet.Columns
            r(c) = "1"
        Next
        r("SiteName") = "Dayton lane" : r("City") = "Dayton" : r("State") = "OH" : r("Mode") = DBNull.Value
        sheet.Rows.Add(r)
        Dim file As String = Path.Combine(work, "rates.xml")
        sheet.WriteXml(file)

        Answer(file)
        Item("RateDataLTLTLToolStripMenuItem").PerformClick()

        Dim rates As New Database1DataSet.RatesDataTable
        Assert.That(New RatesTableAdapter().Fill(rates), [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub ItemMaster_ImportMasterData_AsksForTheFileOnceAndImportsIt()
        Start(16, 32)
        WriteZips("items.xml", "39.7589", "-84.1916")
        ' The edition check stays: the test sets the edition it reads.
        GetType(frmMainForm).GetField("mPremiumVersion", Flags).SetValue(main, True)
        Ctl(Of CheckBox)("cbxItemMaster").Checked = True
        Dim dialogs As Integer = 0
        AnswerForms(Function(f) f.Visible, Sub(f)
                                               If IsMessageBox(f) Then f.DialogResult = DialogResult.OK
                                               Dim dialog As FileDialog = FileDialogOf(f)
                                               If dialog Is Nothing Then Exit Sub
                                               dialogs += 1
                                               OpenFile(dialog, Path.Combine(work, "items.xml"))
                                           End Sub)
        Click(Ctl(Of Control)("ImportMasterDataTable"))

        Assert.That(dialogs, [Is].EqualTo(1))
        Assert.That(New ZipLocTableAdapter().Fill(New Database1DataSet.ZipLocDataTable), [Is].EqualTo(1))
        Assert.That(Ctl(Of CheckBox)("cbxItemMaster").Text, [Is].EqualTo("Item Master ON"))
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
    Public Sub Geocode_5DigitFile_ZipOnlySharingItsPrefix_KeepsAZipCode()
        Start(16, 32)
        ' Dayton Customer's 45402 is not in the file; 45401 shares its prefix, and 46001 sorts past it.
        Dim zips As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        For Each z In {New With {.City = "Oakwood", .Zip = "45401", .Lat = "39.72", .Lng = "-84.17"},
                       New With {.City = "Alexandria", .Zip = "46001", .Lat = "40.26", .Lng = "-85.68"}}
            Dim r As System.Data.DataRow = zips.NewRow()
            For Each c As System.Data.DataColumn In zips.Columns
                If c.DataType Is GetType(String) Then r(c) = ""
            Next
            r("SiteName") = z.City : r("City") = z.City : r("State") = "IN" : r("ZipCode") = z.Zip
            r("A") = z.Lat : r("B") = "USA" : r("C") = z.Lng : r("D") = "US"
            zips.Rows.Add(r)
        Next
        zips.WriteXml(Path.Combine(work, "ZipLoc5.xml"))
        Ctl(Of RadioButton)("radGeocodeDB_Zip5").Checked = True
        Item("TSBShow").PerformClick()
        Answer()
        Item("TSBGeocode").PerformClick()

        Dim sites As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(sites)
        Dim site As Database1DataSet.SiteLocationRow = sites.First(Function(x) x.SiteName = "Dayton Customer")
        Assert.That(site.Latitude.Trim & " " & site.Longitude.Trim & " " & site.ZipCode.Trim, [Is].EqualTo("39.72 -84.17 45401"))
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

    ' Typed origins without a closing line break count every line: 11 origins by 10 destinations are
    ' 110 elements, over the limit of 100.
    <Test>
    Public Sub Distance_GetDistance_TypedOriginsWithoutALastLineBreak_CountEveryLine()
        Start(17, 33)
        Item("TSBShow").PerformClick()
        GetType(frmMainForm).GetField("mPremiumVersion", Flags).SetValue(main, True)
        GetType(frmMainForm).GetField("mProLogix", Flags).SetValue(main, 9)
        Item("DisplayParametersToolStripMenuItem").PerformClick()
        Ctl(Of TabControl)("DisplayParameters").SelectedIndex = 3
        Ctl(Of TextBox)("tbxOrigins").Text = String.Join(vbCrLf, Enumerable.Range(1, 11).Select(Function(i) "Origin" & i & ", OH"))
        Ctl(Of TextBox)("tbxDestinations").Text = String.Join(vbCrLf, Enumerable.Range(1, 10).Select(Function(i) "Dest" & i & ", OH")) & vbCrLf

        Ctl(Of Button)("btnGetDistance").PerformClick()

        Assert.That(Ctl(Of ListBox)("lstbxMasterData").Items.Cast(Of Object).Select(Function(i) i.ToString), Has.Some.StartsWith("Your total is 110 "))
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
        Click(lst)

        Answer(DialogResult.Yes)
        Item("DistanceFromToToolStripMenuItem").PerformClick()

        Dim rates As New Database1DataSet.RatesDataTable
        Dim taRates As New RatesTableAdapter : taRates.Fill(rates)
        Dim paths = rates.Select(Function(r) r.SiteName.Trim & ">" & r._Region.Trim & "=" & r.Notes.Trim).ToList()
        Assert.That(paths, [Is].EquivalentTo({"Chicago DC>Dayton Customer=999999", "Dayton Customer>Chicago DC=999999"}))
    End Sub

    ' A user, a DC and a customer with demand, as a saved project holds them; then the main window.
    Private Sub Start(ByVal dcCategory As Integer, ByVal customerCategory As Integer)
        StoreProject(dcCategory, customerCategory)
        ShowMain()
    End Sub

    Private Sub Answer(Optional ByVal file As String = "")
        Answer(DialogResult.OK, file)
    End Sub

    ' From a timer running inside the modal loops: message boxes get this answer, and a file
    ' dialog gets the file typed into its name box and Open pressed (Mono's FileDialog parts).
    Private Sub Answer(ByVal reply As DialogResult, Optional ByVal file As String = "")
        AnswerForms(Function(f) f.Visible, Sub(f)
                                               If IsMessageBox(f) Then f.DialogResult = reply
                                               Dim dialog As FileDialog = FileDialogOf(f)
                                               If dialog IsNot Nothing Then OpenFile(dialog, file)
                                           End Sub)
    End Sub

End Class
