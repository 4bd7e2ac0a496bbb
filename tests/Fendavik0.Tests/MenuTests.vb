Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The main window's menus, tool strip, design centre and option controls, clicked on the form as
''' the program builds and shows it, on a project the test stores first.
''' </summary>
<TestFixture>
Public Class MenuTests
    Inherits TestSupport

    <SetUp>
    Public Sub SetUp()
        StoreProject(16, 32)
        ShowMain()
    End Sub

    <Test>
    Public Sub Project_New_EmptiesTheProject()
        AnswerMessageBox("New Project", DialogResult.Yes)
        Item("NewToolStripMenuItem").PerformClick()

        Assert.That(New SiteLocationTableAdapter().Fill(New Database1DataSet.SiteLocationDataTable), [Is].EqualTo(0))
        Assert.That(main.Text, Does.EndWith("New Project"))
    End Sub

    ' Open cancelled in its dialog, which still holds the file opened before, leaves the new project's title.
    <Test>
    Public Sub Project_OpenCancelled_KeepsTheNewProjectTitle()
        AnswerMessageBox("New Project", DialogResult.Yes)
        Item("NewToolStripMenuItem").PerformClick()
        Ctl(Of OpenFileDialog)("ImportDataLocationDialog").FileName = "C:\Projects\Plant.per"

        AnswerForms(Function(f) FileDialogOf(f) IsNot Nothing, Sub(f) f.DialogResult = DialogResult.Cancel, once:=True)
        Item("TSBOpen").PerformClick()

        Assert.That(main.Text, Does.EndWith("New Project"))
        Assert.That(Ctl(Of TextBox)("tbxProjectTitle").Text, Does.Not.Contain("Plant"))
    End Sub

    ' File > Open cancelled, on a project not opened through the dialog, keeps its title and project title.
    <Test>
    Public Sub Project_OpenFromTheMenuCancelled_KeepsTheTitleAndTheProjectTitle()
        main.Text = "Logix - Viewing \Plant"
        Ctl(Of TextBox)("tbxProjectTitle").Text = "Plant"

        AnswerForms(Function(f) FileDialogOf(f) IsNot Nothing, Sub(f) f.DialogResult = DialogResult.Cancel, once:=True)
        Item("OpenToolStripMenuItem").PerformClick()

        Assert.That(main.Text, [Is].EqualTo("Logix - Viewing \Plant"))
        Assert.That(Ctl(Of TextBox)("tbxProjectTitle").Text, [Is].EqualTo("Plant"))
    End Sub

    <Test>
    Public Sub PrintPreview_Closed_LeavesTheDocumentItsOwnPrintController()
        ' Print after a preview prints through the document's own controller, not the one the preview puts on it.
        Item("DataSummaryToolStripMenuItem").PerformClick()
        Dim document As Drawing.Printing.PrintDocument = Ctl(Of Drawing.Printing.PrintDocument)("LSPrintDoc")
        Dim controller As Drawing.Printing.PrintController = document.PrintController
        ' Once the preview has drawn, it is hidden and closed. With no printer, Mono's box saying so
        ' is closed too; the preview is hidden first, or it draws again and the box comes back.
        Dim preview As Form = Ctl(Of Form)("prnprvDialog")
        AnswerForms(Function(f) f.Modal AndAlso document.PrintController IsNot controller,
                    Sub(f)
                        preview.Hide()
                        f.DialogResult = DialogResult.Cancel
                    End Sub)
        Item("PrintPreviewToolStripMenuItem").PerformClick()

        Assert.That(document.PrintController, [Is].SameAs(controller))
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
    Public Sub Data_ExportCustomers_HidingNoDemand_CountsOnlyTheWrittenCustomers()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        SiteRow(sites, ReadSite(1)("LSUserID"), "Idle Customer", 39.1, -84.5, 32, "0", "OH", True)
        Call New SiteLocationTableAdapter().Update(sites)
        Dim options As CheckedListBox = Ctl(Of CheckedListBox)("cbxDisplayOptions")
        options.SetItemChecked(0, True)
        options.SelectedIndex = 0

        Item("tsmCustomersDataFile").PerformClick()

        Assert.That(IO.File.ReadAllText(Path.Combine(work, "c:/LSTemp/CustomerFile.txt")), Does.Not.Contain("Idle Customer"))
        Assert.That(Item("tsCurrentSolution").Text, Does.EndWith("records exported: 1"))
    End Sub

    <Test>
    Public Sub Reports_ExportModelSolution_RateWithFirstLaneOff_KeepsTheOtherLaneFlags()
        ' Lane flags 0,1,1,0,1 are stored as the number 1101.
        Dim sites As New Database1DataSet.SiteLocationDataTable
        SiteRow(sites, ReadSite(1)("LSUserID"), "Dayton Rate", 39.76, -84.19, 1, "10", "OH", True).LSZipLocID = 1101
        Call New SiteLocationTableAdapter().Update(sites)

        Item("DistributionModelSolutionToolStripMenuItem").PerformClick()

        Dim rate As String = IO.File.ReadAllLines(Path.Combine(work, "c:/LSTemp/RateFile_Non_LTL.txt"))(1)
        Dim fields() As String = rate.Split(","c)
        Assert.That({fields(12), fields(17), fields(22), fields(27), fields(32)}, [Is].EqualTo({"0", "1", "1", "0", "1"}))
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

    ' Yes on the two-site prompt locks every site from the first selected to the last: the DC
    ' (LSZipLocID + 100) as well as the customer (NewSiteName "1").
    <Test>
    Public Sub Edit_LockSitesInTheRange_LocksTheDCAndTheCustomer()
        Item("siteListToolStripMenuItem").PerformClick()
        Dim sites As ListBox = Ctl(Of ListBox)(Ctl(Of SiteList)("objSiteList"), "lstSites")
        sites.SetSelected(0, True)
        sites.SetSelected(1, True)
        AnswerMessageBox("Lock Site Notification", DialogResult.Yes)
        AnswerMessageBox("", DialogResult.OK)
        Item("LockSitesToolStripMenuItem").PerformClick()

        Dim dc As Integer = sites.Items.Cast(Of Sites).First(Function(s) s.SiteName.Trim = "Chicago DC").ID
        Dim customer As Integer = sites.Items.Cast(Of Sites).First(Function(s) s.SiteName.Trim = "Dayton Customer").ID
        Assert.That(ReadSite(dc)("LSZipLocID"), [Is].EqualTo(100))
        Assert.That(ReadSite(customer)("NewSiteName"), [Is].EqualTo("1"))
    End Sub

    <Test>
    Public Sub Solve_ViewSelectedSites_ModelsOnlyTheSelectedSites()
        Item("SelectedSitesToolStripMenuItem1").PerformClick()

        Assert.That(GetType(frmMainForm).GetField("mModelOnlySelectedSites", Flags).GetValue(main), [Is].True)
        Assert.That(Ctl(Of Label)("lblSelected").Text, Does.StartWith("Selected"))
    End Sub

    <Test>
    Public Sub Edit_SelectAllThenDeselectAll_MarksAndUnmarksATransferFacilityOnce()
        ' A transfer facility is category 24 unmarked and 25 marked.
        Dim sites As New Database1DataSet.SiteLocationDataTable
        Dim facility As Database1DataSet.SiteLocationRow = SiteRow(sites, 1, "Joliet", 41.53, -88.08, 24, "100", "IL")
        Call New SiteLocationTableAdapter().Update(sites)
        AnswerMessageBoxes(DialogResult.OK)

        Item("SelectAllToolStripMenuItem").PerformClick()
        Assert.That(CInt(ReadSite(facility.ID)("SiteCategories")), [Is].EqualTo(25))

        Item("DeSelectToolStripMenuItem").PerformClick()
        Assert.That(CInt(ReadSite(facility.ID)("SiteCategories")), [Is].EqualTo(24))
    End Sub

    <Test>
    Public Sub Solve_DispatchHighlightedStops_DispatchesThoseStopsOnly()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        For Each name As String In {"Stop A", "Stop B", "Stop C"}
            Dim stopRow As Database1DataSet.SiteLocationRow = SiteRow(sites, ReadSite(1)("LSUserID"), name, 39.7, -84.2, 32, "5", "OH", True)
            stopRow.SiteName1 = "R1" : stopRow.NewSiteName2 = "delivery"
        Next
        Call New SiteLocationTableAdapter().Update(sites)
        Item("TSBShow").PerformClick()
        Dim list As SiteList = Ctl(Of SiteList)("objSiteList")
        Dim lst As ListBox = CType(GetType(SiteList).GetProperty("lstSites", Flags).GetValue(list), ListBox)
        For i As Integer = 0 To lst.Items.Count - 1
            lst.SetSelected(i, CType(lst.Items(i), Sites).SiteName.Trim Like "Stop [AC]")
        Next

        AnswerMessageBox("STEP TWO      Dispatch Routes/Stops ... Transport Optimization", DialogResult.No)
        Item("DispatchRoutesToolStripMenuItem1").PerformClick()

        Dim labels = sites.Select(Function(r) ReadSite(r.ID)("NewSiteName2").ToString.Trim).ToList()
        Assert.That(labels, [Is].EqualTo({"Dispatched-DX", "delivery", "Dispatched-DX"}))
    End Sub

    <Test>
    Public Sub Solve_RateOptimizationOutsideRateEditions_TurnsTheBoundedAreaSearchOn()
        ' Without a rate edition the item switches the bounded-area search; the radius option is its state.
        Item("RateOptimizationToolStripMenuItem").PerformClick()

        Assert.That(Ctl(Of RadioButton)("radBoundedAreaRadius").Checked, [Is].True)
        Assert.That(Ctl(Of CheckBox)("cbxBoundary").Checked, [Is].True)
        Assert.That(Ctl(Of Panel)("pnlBoundedArea").Visible, [Is].True)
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

        AnswerForms(Function(f) f.Text.StartsWith("Geocoding"), Sub(f) f.DialogResult = DialogResult.OK, once:=True)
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
    Public Sub Help_ViewATrainingVideo_ShowsTheBrowserPanel()
        Item("ViewATrainingVideoToolStripMenuItem").PerformClick()

        Assert.That(Ctl(Of Panel)("pnlMain").Controls.OfType(Of LSWebBrowser).Count, [Is].EqualTo(1))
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

    ' Looks a postal code up as geocoding does; returns the latitude found.
    Private Shared Function Match(ByVal zip As String) As String
        Dim args() As Object = {"", zip, "Dayton", "OH", "", "USA", "", "", -1, False}
        GetType(Sites).Assembly.GetType("Fendavik._0.SiteLocations").GetMethod("SiteLocationMatch").Invoke(Nothing, args)
        Return CStr(args(6))
    End Function

End Class
