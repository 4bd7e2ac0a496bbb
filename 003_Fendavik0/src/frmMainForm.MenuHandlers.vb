Option Explicit On

Imports System.IO
Imports System.Drawing.Printing

''' <summary>
''' Handlers of the main window's menus, tool strip, start page and design-centre tiles, and of the
''' option controls and hover hints. Each one runs the routine that the same job already has
''' elsewhere in frmMainForm (tool strip twins, the design-centre tools, the import and export
''' engines of GeneralFunctions).
''' </summary>
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ' Design-centre click cycle of tsbLogixDesignCenter (1 Network ... 5 Settings, see its tooltip).
    Private intDesignCenterClick As Integer = 0
    ' Text of the report being printed, and the next line to print.
    Private strPrintLines() As String
    Private intPrintLine As Integer

#Region "Project"

    ''' <summary>
    ''' New project: after the user agrees, every SiteLocation row is deleted (NewLSData) and the
    ''' title reads "New Project", as the Open menu item sets it.
    ''' </summary>
    Private Sub NewProject_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripMenuItem.Click, TSBNew.Click, btnNew.Click, PBNew.Click
        If MessageBox.Show("Clear the current project data and start a New Project?", "New Project", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
            Exit Sub
        End If

        mCurrentUserID = NewLSData(mCurrentUserID, "")
        NewProject = True
        CurrentFilename = ""
        mCurrentSolution = 0
        If mPremiumVersion Or mProLogix > 0 Then
            Me.Text = "ProLogix " & LogixVersion & " - Viewing \ " & "New Project"
        Else
            Me.Text = "Logix " & LogixVersion & " - Viewing \ " & "New Project"
        End If
        ' The listing of the old project is taken off the panel.
        If pnlMain.Controls.Contains(objSiteList) Then
            pnlMain.Controls.Remove(objSiteList)
            objSiteList = Nothing
        End If
        tsCurrentSolutionText("Msg", Space(50) & "Msg:  New Project ... Import or Add Suppliers, DCs, Customers, Rates and Vehicles.")
    End Sub

    ''' <summary>
    ''' Saves the work to the autosave project file (LSFileFolder sysl.der), as Exit does when
    ''' Remember-me is set.
    ''' </summary>
    Private Sub SaveWork_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSaveWork.Click, pbModelRefresh.Click, ModelRefresh.Click
        If ExportLSData(mCurrentUserID, lblUserName.Text, lblPassword.Text, LSFileFolder & "sysl.der", mZipLocDB) = False Then
            MessageBox.Show("Blank Project File ... you may need to reenter your password next time you log in.", "Save Work", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            tsCurrentSolutionText("Msg", Space(50) & "Msg:  Work saved ... " & LSFileFolder & "sysl.der")
        End If
    End Sub

    ''' <summary>
    ''' Merge: the Open job with MergeData on, so the project read is added to the current one.
    ''' </summary>
    Private Sub MergeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MergeToolStripMenuItem.Click
        MergeData = True
        Try
            OpenToolStripButton_Click(sender, e)
        Finally
            MergeData = False
        End Try
    End Sub

    ''' <summary>
    ''' Print and Print Preview print the latest report written to LSFileFolder (LS_*.txt).
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintToolStripMenuItem.Click, PrintPreviewToolStripMenuItem.Click
        Dim strReport As String = LatestReport()
        If strReport = "" Then
            tsCurrentSolutionText("Alert", Space(50) & "Alert:  No report to print. Run a Summary or Detail Report first.")
            Exit Sub
        End If
        LSPrintDoc.DocumentName = Path.GetFileName(strReport)
        If sender Is PrintPreviewToolStripMenuItem Then
            ' Mono's preview leaves its own controller on the document: Print gets the one it had back.
            Dim objController As PrintController = LSPrintDoc.PrintController
            prnprvDialog.Document = LSPrintDoc
            prnprvDialog.ShowDialog()
            LSPrintDoc.PrintController = objController
        Else
            prnDialog.Document = LSPrintDoc
            If prnDialog.ShowDialog() = DialogResult.OK Then LSPrintDoc.Print()
        End If
    End Sub

    Private Function LatestReport() As String
        Dim strLatest As String = ""
        If Directory.Exists(LSFileFolder) Then
            For Each strFile As String In Directory.GetFiles(LSFileFolder, "LS_*.txt")
                ' The model parameters (ModelParameters "Save") share the LS_ prefix but are no report.
                If Path.GetFileName(strFile) = "LS_ModelParameters.txt" Then Continue For
                If strLatest = "" OrElse File.GetLastWriteTime(strFile) > File.GetLastWriteTime(strLatest) Then strLatest = strFile
            Next
        End If
        Return strLatest
    End Function

    Private Sub LSPrintDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles LSPrintDoc.BeginPrint
        Dim strFile As String = LatestReport()
        If strFile = "" Then strPrintLines = New String() {} Else strPrintLines = File.ReadAllLines(strFile)
        intPrintLine = 0
    End Sub

    Private Sub LSPrintDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles LSPrintDoc.PrintPage
        Using fntReport As New Font("Courier New", 9)
            Dim sngY As Single = e.MarginBounds.Top
            Dim sngLine As Single = fntReport.GetHeight(e.Graphics)
            While intPrintLine < strPrintLines.Length AndAlso sngY + sngLine <= e.MarginBounds.Bottom
                e.Graphics.DrawString(strPrintLines(intPrintLine).Replace(vbTab, "    "), fntReport, Brushes.Black, e.MarginBounds.Left, sngY)
                sngY += sngLine
                intPrintLine += 1
            End While
        End Using
        e.HasMorePages = intPrintLine < strPrintLines.Length
    End Sub

    ''' <summary>
    ''' A pick from the projects list: the named demo project is imported (ProjectImport), a Sample
    ''' Data item is loaded (SampleDataImport), "Recent Projects" opens a project file, and the last
    ''' entry switches to the other list.
    ''' </summary>
    Private Sub lbxProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbxProjects.SelectedIndexChanged
        If lbxProjects.SelectedItem Is Nothing Then Exit Sub
        Dim strItem As String = lbxProjects.SelectedItem.ToString.Trim
        If strItem = "" Then Exit Sub

        If strItem = "Sample Data" Then
            SampleDataToolStripMenuItem_Click(sender, e)
        ElseIf strItem = "Projects and Demos" Then
            DemoDataToolStripMenuItem_Click(sender, e)
        ElseIf strItem = "Recent Projects" Then
            OpenToolStripButton_Click(sender, e)
        ElseIf grpSolution.Text = "&Sample Data" Then
            SampleDataImport(strItem)
        ElseIf strItem = "How to Routing/Transport" Then
            ProjectImport("Routing and Scheduling.per", mCurrentUserID)
        Else
            ProjectImport(strItem & ".per", mCurrentUserID)
        End If
    End Sub

#End Region

#Region "Data import and export"

    ''' <summary>
    ''' Asks for the sheet to import (XML, as the import engines read it). Empty when cancelled.
    ''' </summary>
    Private Function ImportFileName(ByVal strTitle As String) As String
        With ImportExcelDataDialog
            .Title = strTitle
            .Filter = "XML files (*.xml)|*.xml|All Files (*.*)|*.*"
            .FileName = ""
            If .ShowDialog() = DialogResult.OK Then Return .FileName
        End With
        Return ""
    End Function

    ''' <summary>
    ''' Imports one sheet into SiteLocation with ImportExcelData and shows the new listing.
    ''' </summary>
    Private Sub ImportSheet(ByVal intType As Integer, ByVal strTitle As String)
        Dim strFile As String = ImportFileName(strTitle)
        If strFile = "" Then Exit Sub
        If ImportExcelData(mCurrentUserID, strFile, intType, cbxDisplayOptions.GetItemChecked(7)) = -1 Then
            tsCurrentSolutionText("Alert", Space(50) & "Alert:  Data Import Error .... " & strFile & " was not imported.")
            MessageBox.Show("File " & strFile & " is not in the proper format.")
        Else
            tsCurrentSolutionText("Msg", Space(50) & "Msg:  " & strTitle & " ... imported from " & strFile)
            ToolStripButtonShow_Click(TSBShow, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The import wizard takes the sheet as the site type chosen in the View menu (addsiteType):
    ''' 2 suppliers, 4 cross docks, 8/10 ports and intermodal, 14 warehouses, 16 DCs, 24 vehicles,
    ''' 1 freight rates, otherwise customers.
    ''' </summary>
    Private Sub Import_LogixDataImportWizard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Import_LogixDataImportWizard.Click
        Dim intType As Integer
        Select Case addsiteType
            Case 1 : intType = 99
            Case 2 : intType = 48
            Case 4 : intType = 72
            Case 8, 10 : intType = 84
            Case 14 : intType = 80
            Case 16 : intType = 96
            Case 24 : intType = 88
            Case Else : intType = 64
        End Select
        ImportSheet(intType, "Logix Data Import Wizard")
    End Sub

    Private Sub RatesToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RatesToolStripMenuItem1.Click
        ImportSheet(99, "Freight Rates")
    End Sub

    Private Sub SupplierDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SupplierDataToolStripMenuItem.Click
        ImportSheet(48, "Supplier Data")
    End Sub

    Private Sub DCDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DCDataToolStripMenuItem.Click
        ImportSheet(96, "DC Data")
    End Sub

    ''' <summary>
    ''' Update Orders adds the orders of a sheet as stops (type 65).
    ''' </summary>
    Private Sub UpdateOrdersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateOrdersToolStripMenuItem.Click
        ImportSheet(65, "Update Orders")
    End Sub

    ''' <summary>
    ''' LTL/TL rate sheets go to the Rates table (ImportRatesData). The external-link items mark the
    ''' rates as external, so Exit clears them again, and switch their master-data box on.
    ''' </summary>
    Private Sub RateDataLTLTLToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RateDataLTLTLToolStripMenuItem.Click, UploadFreightRateMasterDataExtLinkToolStripMenuItem.Click, UploadDistanceMasterDataToolStripMenuItem.Click
        Dim strFile As String = ImportFileName("Rate Data LTL/TL")
        If strFile = "" Then Exit Sub
        Dim intResult As Integer = ImportRatesData(mCurrentUserID, strFile, 2, cbxDisplayOptions.GetItemChecked(7))
        If intResult <> 1 Then
            lblDataAvailable.Text = "Not Found"
            tsCurrentSolutionText("Alert", Space(50) & "Alert:  Data Import Error .... " & strFile & " was not imported.")
            Exit Sub
        End If
        Dim taRates As New Database1DataSetTableAdapters.RatesTableAdapter
        Dim dtRates As New Database1DataSet.RatesDataTable
        taRates.Fill(dtRates)
        lblDataAvailable.Text = "(" & dtRates.Count.ToString & " available)"
        If sender Is UploadFreightRateMasterDataExtLinkToolStripMenuItem Then
            ImportExternalRatesData = True
            cbxFreightRateMasterData.Checked = True
        ElseIf sender Is UploadDistanceMasterDataToolStripMenuItem Then
            ImportExternalRatesData = True
            GetDistanceMasterDataON = True
            cbxPCMilerMasterDistanceFile.Checked = True
        End If
        tsCurrentSolutionText("Msg", Space(50) & "Msg:  Rates imported ... " & dtRates.Count.ToString & " rate records.")
    End Sub

    ''' <summary>
    ''' Item master: the sheet is loaded (ImportItemMasterData) and becomes the item master file
    ''' that the Item Master box and the solver read.
    ''' </summary>
    Private Sub ImportItemMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportItemMasterToolStripMenuItem.Click, ImportItemMasterDataToolStripMenuItem.Click
        Dim strFile As String = ImportFileName("Item Master Data")
        If strFile = "" Then Exit Sub
        If ImportItemMasterData(mCurrentUserID, strFile, 0) = 1 Then
            strItemMasterDataFile = strFile
            If cbxItemMaster.Checked Then
                cbxItemMaster_CheckedChanged(cbxItemMaster, EventArgs.Empty)
            Else
                cbxItemMaster.Checked = True
            End If
        Else
            lblDataAvailable.Text = "Not Found"
        End If
    End Sub

    ''' <summary>
    ''' Lists the rows of the master data file in use (item master, else facility master).
    ''' </summary>
    Private Sub btnListMasterData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnListMasterData.Click
        Dim strFile As String = ""
        If cbxItemMaster.Checked AndAlso File.Exists(strItemMasterDataFile) Then
            strFile = strItemMasterDataFile
        ElseIf File.Exists(strFacilityMasterDataFile) Then
            strFile = strFacilityMasterDataFile
        End If
        lstbxMasterData.Items.Clear()
        If strFile = "" Then
            lblDataAvailable.Text = "Not Found"
            Exit Sub
        End If
        Dim dtSheet As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        dtSheet.ReadXml(strFile)
        For Each rwSheet As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In dtSheet.Rows
            lstbxMasterData.Items.Add(String.Join("  ", rwSheet.ItemArray.Where(Function(o) Not IsDBNull(o) AndAlso o.ToString.Trim <> "").Select(Function(o) o.ToString.Trim)))
        Next
        lblDataAvailable.Text = "(" & dtSheet.Count.ToString & " available)"
    End Sub

    ''' <summary>
    ''' Data / Export Data: the customer or stop records are written as a model file to LSFileFolder.
    ''' </summary>
    Private Sub ExportDataFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCustomersDataFile.Click, tsmStopsDataFile.Click
        ExportLogixModelDataTxtFile(If(sender Is tsmStopsDataFile, "Stops", "Customers"))
    End Sub

    ''' <summary>
    ''' Reports / Export Model Solution: the model files each kind of solution is built from.
    ''' </summary>
    Private Sub ExportModelSolution_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DistributionModelSolutionToolStripMenuItem.Click, SimulationModelSolutionToolStripMenuItem.Click, FleetSimulationSolutionToolStripMenuItem.Click, FleetOptimizationSolutionToolStripMenuItem.Click, RouteOptimizationSolutionToolStripMenuItem.Click, ReverseLocationSelectionSolutionToolStripMenuItem.Click
        Dim strFiles() As String
        If sender Is DistributionModelSolutionToolStripMenuItem Or sender Is SimulationModelSolutionToolStripMenuItem Then
            strFiles = New String() {"Suppliers", "DCs", "Customers", "Rates_Non_LTL", "Rates_LTL_TL"}
        ElseIf sender Is ReverseLocationSelectionSolutionToolStripMenuItem Then
            strFiles = New String() {"DCs", "Customers"}
        Else
            strFiles = New String() {"DCs", "Stops", "Rates_Non_LTL", "Rates_LTL_TL"}
        End If
        For Each strFileType As String In strFiles
            ExportLogixModelDataTxtFile(strFileType)
        Next
    End Sub

#End Region

#Region "Solve and models"

    ''' <summary>
    ''' Service optimization: the network optimization run with the service mode chosen, so the
    ''' solver works to the target service level and radius of service.
    ''' </summary>
    Private Sub TSBService_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBService.Click, BestServiceToolStripMenuItem.Click
        tsCurrentSolutionText("Msg", Space(50) & "Msg:  Service Optimization ... 'Target Service Level' is " & txtTargetSvcLvl.Text & ".")
        ManifestReportToolStripMenuItem.Checked = False
        SimulationSummaryToolStripMenuItem.Checked = False
        SimulationDetailToolStripMenuItem.Checked = False
        If Not OptimizationDetailToolStripMenuItem.Checked Then OptimizationSummaryToolStripMenuItem.Checked = True
        grpSolution.Visible = False
        RLSOn = False
        OptRoutingPrint = False
        btnShowList.Text = "Optimize"
        radTryAnotherSolution.Checked = True
        radOptimize.Checked = True
        radService.Checked = True
        ' The service solution, also when radService was checked already (no CheckedChanged).
        mCurrentSolution = 5
        UpdateDisplay()
    End Sub

    ''' <summary>
    ''' The model and mode radios set the solution the next Optimize/Show run solves
    ''' (mCurrentSolution, read by btnShowList and handed to SiteList): 1 simulation, 2 network, 3
    ''' DC-customer, 5 service, 8 route optimization; Optimize or data management ("Show") names
    ''' the run button. The network model is chosen by its click: the code checks that radio
    ''' on its own to reset the options after data jobs, which must not start a network run.
    ''' </summary>
    Private Sub ModeRadio_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles radOptimize.CheckedChanged, radSimulation.CheckedChanged, radService.CheckedChanged, radModel3.CheckedChanged, RadRouteOpt.CheckedChanged, RadOptimizeNext.CheckedChanged, radDataMgmt.CheckedChanged, radNetworkOptimization.Click
        Dim radMode As RadioButton = CType(sender, RadioButton)
        If Not radMode.Checked Then Exit Sub
        If radMode Is radDataMgmt Then
            ' The listing itself sets solution 0 when it runs in data management.
            btnShowList.Text = "Show"
        ElseIf radMode Is radOptimize Then
            btnShowList.Text = "Optimize"
        ElseIf radMode Is RadOptimizeNext Then
            ' "Next: Optimize" on the start page switches to the model options.
            radOptimize.Checked = True
            radNetworkOptimization.Checked = True
            mCurrentSolution = 2
            grpDistModel.Visible = True
            grpDistModel.BringToFront()
        ElseIf radMode Is radSimulation Then
            mCurrentSolution = 1
        ElseIf radMode Is radNetworkOptimization Then
            mCurrentSolution = 2
        ElseIf radMode Is radModel3 Then
            mCurrentSolution = 3
        ElseIf radMode Is radService Then
            mCurrentSolution = 5
        ElseIf radMode Is RadRouteOpt Then
            mCurrentSolution = 8
            OptRoutingOn = True
        End If
    End Sub

    ''' <summary>
    ''' View / Selected Sites: model and list only the selected sites, or all sites again.
    ''' </summary>
    Private Sub SelectedSitesToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectedSitesToolStripMenuItem1.Click
        mModelOnlySelectedSites = Not mModelOnlySelectedSites
        SelectedSitesToolStripMenuItem1.Checked = mModelOnlySelectedSites
        ModelSelectedSitesOnly()
        If mModelOnlySelectedSites Then
            tsCurrentSolutionText("Msg", Space(50) & "Msg:  Only 'Selected' sites are modelled.")
        Else
            tsCurrentSolutionText("Msg", Space(50) & "Msg:  All sites are modelled.")
        End If
    End Sub

    ''' <summary>
    ''' Edit / Any Site: the search box for any site by name, city or state.
    ''' </summary>
    Private Sub AnySiteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AnySiteToolStripMenuItem.Click
        Search_Hover(sender, e)
        SearchBox_Hover(sender, e)
    End Sub

    ''' <summary>
    ''' Cycles the fleet type: full truckload, LTL, then both.
    ''' </summary>
    Private Sub btnFTorLTL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFTorLTL.Click
        If radFTLFleet.Checked Then
            radLTLFleet.Checked = True
        ElseIf radLTLFleet.Checked Then
            radFT_LTLFleet.Checked = True
        Else
            radFTLFleet.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The Detail label switches the report and map display between Brief and Detail.
    ''' </summary>
    Private Sub lblDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblDetail.Click
        If lblDetail.Text = "Brief" Then
            radDetail.Checked = True
        Else
            radBrief.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The unit label cycles the demand unit shown on maps: Quantity, Size, Count.
    ''' </summary>
    Private Sub lblQty_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblQty.Click
        If RadQuantity.Checked Then
            radSize.Checked = True
            lblQty.Text = Microsoft.VisualBasic.Left(mUnit2Label, 8)
        ElseIf radSize.Checked Then
            radCount.Checked = True
            lblQty.Text = Microsoft.VisualBasic.Left(mUnit3Label, 8)
        Else
            RadQuantity.Checked = True
            lblQty.Text = Microsoft.VisualBasic.Left(mUnit1Label, 8)
        End If
    End Sub

    ''' <summary>
    ''' Box and tear marker shapes: the map icons are reloaded, leaving heat-map mode, as the
    ''' icon size pictures do.
    ''' </summary>
    Private Sub RadShape_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadBoxShape.Click, RadTearShape.Click
        HeatMapON = False
        Call HeatMap_changes()
    End Sub

    ''' <summary>
    ''' The pop-up maps picture switches the map display between pop-up and saved maps.
    ''' </summary>
    Private Sub pbxPopUpMaps_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbxPopUpMaps.Click
        cbxMapDisplay.SetItemChecked(2, Not cbxMapDisplay.GetItemChecked(2))
        cbxPopUpMaps_CheckedChanged(sender, e)
    End Sub

#End Region

#Region "Reports"

    ''' <summary>
    ''' Leaves only this report item checked, as the report handlers do.
    ''' </summary>
    Private Sub CheckReportItem(ByVal mnuItem As ToolStripMenuItem)
        For Each mnuReport As ToolStripMenuItem In New ToolStripMenuItem() {ManifestReportToolStripMenuItem, SimulationSummaryToolStripMenuItem, OptimizationSummaryToolStripMenuItem,
                                                                              SimulationDetailToolStripMenuItem, OptimizationDetailToolStripMenuItem, DataDetailToolStripMenuItem, DataSummaryToolStripMenuItem}
            mnuReport.Checked = mnuReport Is mnuItem
        Next
    End Sub

    ''' <summary>
    ''' The optimization summary opens the report file the optimization detail item picks (routes
    ''' or network design); the simulation items open the design report of the last simulation
    ''' (LS_SimDesign.txt, written by SiteList's simulation). The clicked item stays checked.
    ''' </summary>
    Private Sub SummaryOrSimulationReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptimizationSummaryToolStripMenuItem.Click, SimulationSummaryToolStripMenuItem.Click, SimulationDetailToolStripMenuItem.Click
        If sender Is SimulationSummaryToolStripMenuItem Or sender Is SimulationDetailToolStripMenuItem Then
            SummaryReports("LS_SimDesign.txt")
        Else
            OptimizationDetailToolStripMenuItem_Click(sender, e)
        End If
        CheckReportItem(CType(sender, ToolStripMenuItem))
    End Sub

    ''' <summary>
    ''' The manifest (or capacity utilization) report: the routes of the last run, or the DC
    ''' design with its capacities.
    ''' </summary>
    Private Sub ManifestReportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ManifestReportToolStripMenuItem.Click
        CheckReportItem(ManifestReportToolStripMenuItem)
        If ManifestReportToolStripMenuItem.Text = "Capacity Utilization Report" Then
            SummaryReports("LS_OptDesign.txt")
        Else
            SummaryReports("LS_OptRoutes.txt")
        End If
    End Sub

    ''' <summary>
    ''' MapPoint export: the map job writes the solution sheet MapPoint.txt with the map, which
    ''' is then opened.
    ''' </summary>
    Private Sub ExportMapPointSolution_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportMapPointSolution.Click
        ToolStripButtonMaps_US_Click(TSBMaps, e)
        If File.Exists(LSFileFolder & "MapPoint.txt") Then
            SummaryReports("MapPoint.txt")
        Else
            tsCurrentSolutionText("Alert", Space(50) & "Alert:  No MapPoint solution file. Run Simulation or Optimization.")
        End If
    End Sub

#End Region

#Region "Geocode"

    ''' <summary>
    ''' The geocode database radios choose the postal-code file that geocoding
    ''' (ToolStripGeocode, SiteLocationMatch) reads, by the names those readers test, and the
    ''' region code shown in lblZip, as Open sets them.
    ''' </summary>
    Private Sub radGeocodeDB_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radGeocodeDB_Zip3.CheckedChanged, radGeocodeDB_Zip5.CheckedChanged, radGeocodeDB_Other.CheckedChanged,
            radGeocodeDB_Mexico.CheckedChanged, radGeocodeDB_France.CheckedChanged, radGeocodeDB_Germany.CheckedChanged, radGeocodeDB_Italy.CheckedChanged, radGeocodeDB_Spain.CheckedChanged,
            radGeocodeDB_Romania.CheckedChanged, radGeocodeDB_Japan.CheckedChanged, radGeocodeDB_China.CheckedChanged, radGeocodeDB_Europe.CheckedChanged, radGeocodeDB_OceaniaAus.CheckedChanged,
            radGeocodeDB_SydneyAUS.CheckedChanged, radGeocodeDB_AusPostalCode.CheckedChanged, radGeocode_DB_ASIA.CheckedChanged, radGeocode_DB_Africa.CheckedChanged,
            radGeocode_DB_NAmerica.CheckedChanged, radGeocode_DB_SAmerica.CheckedChanged
        Dim radDB As RadioButton = CType(sender, RadioButton)
        If Not radDB.Checked Then Exit Sub
        ' The Demo and Basic Versions keep the USA 3-digit database, as Open forces it.
        If (GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3) AndAlso radDB IsNot radGeocodeDB_Zip3 Then radGeocodeDB_Zip3.Checked = True : Exit Sub
        Dim strZip As String = ""
        Dim strDB As String = GeocodeDBFile(radDB, strZip)
        GeneralFunctions.mZipLocDB = strDB
        ' Every database but the 3-digit one holds full postal codes.
        GeneralFunctions.mZipLoc5 = Not (radDB Is radGeocodeDB_Zip3)
        lblZip.Text = strZip
        tsCurrentSolutionText("Msg", Space(50) & "Msg:  Geocode Database ... " & strDB)
    End Sub

    ''' <summary>
    ''' The postal-code file of a geocode database radio and its region code (lblZip).
    ''' </summary>
    Private Function GeocodeDBFile(ByVal radDB As RadioButton, ByRef strZip As String) As String
        Dim strDB As String = "ZipLoc5.xml"
        strZip = "Zip_5"
        If radDB Is radGeocodeDB_Zip3 Then
            strDB = "ZipLoc3.xml" : strZip = "Zip_3"
        ElseIf radDB Is radGeocodeDB_Other Then
            strDB = "Canada Geocode Database.xml" : strZip = "CAN"
        ElseIf radDB Is radGeocodeDB_Mexico Then
            strDB = "Mexico Geocode Database plus Major Cities.xml" : strZip = "MEX"
        ElseIf radDB Is radGeocodeDB_France Then
            strDB = "France Geocode Database.xml" : strZip = "FRA"
        ElseIf radDB Is radGeocodeDB_Germany Then
            strDB = "Germany Geocode Database.xml" : strZip = "GER"
        ElseIf radDB Is radGeocodeDB_Italy Then
            strDB = "Italy Geocode Database.xml" : strZip = "ITA"
        ElseIf radDB Is radGeocodeDB_Spain Then
            strDB = "Spain Geocode Database.xml" : strZip = "SPA"
        ElseIf radDB Is radGeocodeDB_Romania Then
            strDB = "Romania Geocode Database.xml" : strZip = "ROM"
        ElseIf radDB Is radGeocodeDB_Japan Then
            strDB = "Japan Geocode Database.xml" : strZip = "JPN"
        ElseIf radDB Is radGeocodeDB_China Then
            strDB = "CHINA Major Cities Geocodes.xml" : strZip = "CHN"
        ElseIf radDB Is radGeocodeDB_Europe Then
            strDB = "EUROPE_Geocodes.xml" : strZip = "EUR"
        ElseIf radDB Is radGeocodeDB_OceaniaAus Then
            strDB = "OCEANIA_Geocodes.xml" : strZip = "OCN"
        ElseIf radDB Is radGeocodeDB_SydneyAUS Then
            strDB = "SydneyAUS_Geocodes.xml" : strZip = "SYD"
        ElseIf radDB Is radGeocodeDB_AusPostalCode Then
            strDB = "AUS_Postal Code_Geocodes.xml" : strZip = "AUS"
        ElseIf radDB Is radGeocode_DB_ASIA Then
            strDB = "ASIA_Geocodes.xml" : strZip = "ASIA"
        ElseIf radDB Is radGeocode_DB_Africa Then
            strDB = "AFRICA Geocodes.xml" : strZip = "AFR"
        ElseIf radDB Is radGeocode_DB_NAmerica Then
            strDB = "NORTH AMERICA_Geocodes.xml" : strZip = "NAM"
        ElseIf radDB Is radGeocode_DB_SAmerica Then
            strDB = "SOUTH AMERICA_Geocodes.xml" : strZip = "SAM"
        End If
        Return strDB
    End Function

#End Region

#Region "Design centre and navigation"

    ''' <summary>
    ''' Opens one tool set of the design centre: the side panel is shown, the mode recorded and the
    ''' captions set, as the design-centre radios do.
    ''' </summary>
    Private Sub DesignCenterOpen(ByVal intArea As Integer, ByVal strMode As String, ByVal strLabel As String, ByVal strHint As String)
        MainForm_SidePanel.Visible = True
        pnlLogixDesign.Visible = True
        radDesignCenter(True)
        lblShow_DesignCenter = strMode
        lblLogixDesignCenter.Text = strLabel
        DesignCenterLabels(intArea)
        DesignCenterLabel = lblLogixDesignCenter.Text
        grpSolution.Visible = False
        lbxProjects.Visible = False
        tsCurrentSolutionText("Msg", Space(50) & "Msg:  " & strHint)
    End Sub

    Private Sub NetworkDesignToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NetworkDesignToolStripMenuItem.Click
        radDesignCenter_1.Checked = True
        DesignCenterOpen(1, "Service", " Network ...         ", "Network ... Simulate, Optimize, Proximity and Service Optimization, Analytics, Summary and Detail.")
    End Sub

    Private Sub TransportationOptimizationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TransportationOptimizationToolStripMenuItem.Click
        radDesignCenter_2.Checked = True
        DesignCenterOpen(2, "Opt Rates", " Transport ...       ", "Transport ... Fleet, Route Simulation and Optimization, Route Insertion and Rate Optimization.")
    End Sub

    Private Sub ModelScenariosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModelScenariosToolStripMenuItem.Click, SourcingOptimizationAndManufacturingToolStripMenuItem.Click
        radDesignCenter_3.Checked = True
        DesignCenterOpen(3, "Sourcing", " Scenarios ...       ", "Scenarios ... Starting DCs, Cross Docks, Capacity Limits, Greenfield, Drop Ship, Proximity and Sourcing.")
    End Sub

    ''' <summary>
    ''' The design-centre button opens the side panel and then steps through its five tool sets,
    ''' one per click, as its tooltip says.
    ''' </summary>
    Private Sub tsbLogixDesignCenter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbLogixDesignCenter.Click, LogixDesignCenterToolStripMenuItem.Click, lblLogixDesignCenter.Click
        intDesignCenterClick = intDesignCenterClick Mod 5 + 1
        Select Case intDesignCenterClick
            Case 1
                NetworkDesignToolStripMenuItem_Click(sender, e)
            Case 2
                TransportationOptimizationToolStripMenuItem_Click(sender, e)
            Case 3
                ModelScenariosToolStripMenuItem_Click(sender, e)
            Case 4
                radDesignCenter_4.Checked = True
                radDesignCenter_4_Click(sender, e)
            Case 5
                radDesignCenter_5.Checked = True
                radDesignCenter_5_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Home returns to the design centre as last shown, with the project lists closed.
    ''' </summary>
    Private Sub HomeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HomeToolStripMenuItem.Click
        MainForm_SidePanel.Visible = True
        pnlLogixDesign.Visible = True
        If DesignCenterLabel <> "" Then lblLogixDesignCenter.Text = DesignCenterLabel
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub

    ''' <summary>
    ''' View / Supply Chain Modeler shows the modeler panel. Modeler (TSBModeler) sizes the panel and
    ''' ends by clicking this item, so it must not call Modeler again; while ModelerVisible is off
    ''' (pop-up maps, the modeler's Apply) the panel stays hidden and the caller shows it.
    ''' </summary>
    Private Sub tsSupplyChainModeler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsSupplyChainModeler.Click
        If ModelerVisible Then pnlModeler.Visible = True
    End Sub

    ''' <summary>
    ''' Shows one kind of site in the modeler, as the reports set does for suppliers.
    ''' </summary>
    Private Sub ShowModelerObjects(ByVal cbxObject As CheckBox, ByVal lblObject As Label)
        For Each cbxEach As CheckBox In New CheckBox() {cbxSuppliers, cbxPorts, cbxWhses, cbxDCs, cbxVehicles, cbxCustomers, cbxXdock, cbxIntermodal}
            cbxEach.Checked = cbxEach Is cbxObject
        Next
        For Each lblEach As Label In New Label() {lblSuppliers, lblPorts, lblWhses, lblDCs, lblIntermodals, lblVehicles, lblCustomers, lblCrossDocks}
            lblEach.Visible = lblEach Is lblObject
        Next
        pnlModeler.Visible = False
        pnlDisplayParameters.Visible = False
        Dim intZero As Integer = 0
        btnMapSCM_Display(intZero)
        DesignCenter_Show_Settings(True)
        grpSolution.Visible = False
        lbxProjects.Visible = False
        grpDistModel.Visible = False
        lblSCMHint.Visible = True
        txtModeler.Visible = True
    End Sub

    ''' <summary>
    ''' Adds a site of this type from the data tool set.
    ''' </summary>
    Private Sub DesignCenterAddType(ByVal intType As Integer)
        radDataMgmt.Checked = True
        addsiteType = intType
        AddTypes(addsiteType)
    End Sub

    ''' <summary>
    ''' Design-centre tile 3 (left, row 2): Ports / Simulation / Sim Rtes / Cap Limits / DCs-Depots /
    ''' Select, by tool set (see DesignCenterLabels and the tile's hover hints).
    ''' </summary>
    Private Sub pnlLogixDesign_Simulation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlLogixDesign_Simulation.Click
        Select Case lblShow_DesignCenter
            Case "Customers" : DesignCenterAddType(8) : Exit Sub
            Case "Settings" : tsbSelect_Click(tsbSelect, e)
            Case "Opt Rates" : ToolStripButtonFleet_Click(TSBFleetSimulation, e)
            Case "Sourcing" : btnDCCapacityLimits_Click(btnDCCapacityLimits, e)
            Case "GeocodeDB" : ShowModelerObjects(cbxDCs, lblDCs)
            Case Else : ToolStripButtonSimulation_Click(TSBSimulation, e)
        End Select
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub

    ''' <summary>Tile 4: Whse-RDCs / Optimize / Opt Rtes / Greenfield / Customers / DeSelect.</summary>
    Private Sub pnlLogixDesign_Optimization_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlLogixDesign_Optimization.Click
        Select Case lblShow_DesignCenter
            Case "Customers" : DesignCenterAddType(14) : Exit Sub
            Case "Settings" : tsbDeSelect_Click(tsbDeSelect, e)
            Case "Opt Rates" : TSBRouting_Click(TSBRouting, e)
            Case "Sourcing" : btnGreenfieldAnalysis_Click(btnGreenfieldAnalysis, e)
            Case "GeocodeDB" : ShowModelerObjects(cbxCustomers, lblCustomers)
            Case Else : ToolStripButtonMultiEchelon_Click(TSBSupplyChainOptimization, e)
        End Select
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub

    ''' <summary>Tile 5: DCs / Analytics / Flt Stats / Drop Ship / Analytics / Add Sites.</summary>
    Private Sub pnlLogixDesign_Analytics_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlLogixDesign_Analytics.Click
        Select Case lblShow_DesignCenter
            Case "Customers" : DesignCenterAddType(16) : Exit Sub
            Case "Settings" : ToolStripButtonAdd_Click(TSBAdd, e)
            Case "Opt Rates" : DriverAndFleetScheduleToolStripMenuItem_Click(tsbDriverSchedule, e)
            Case "Sourcing" : btnDropShip_Click(btnDropShip, e)
            Case Else : ToolStripButtonAnalytics_Click(tsbAnalytics, e)
        End Select
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub

    ''' <summary>Tile 6: CrossDocks / Modeler / Modeler / Opt I-O / Charts / Delete.</summary>
    Private Sub pnlLogixDesign_Modeler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlLogixDesign_Modeler.Click
        Select Case lblShow_DesignCenter
            Case "Customers" : DesignCenterAddType(4) : Exit Sub
            Case "Settings" : DeleteToolStripButton_Click(TSBDelete, e)
            Case "Sourcing" : btnSimultaneousInbOutb_Click(btnSimultaneousInbOutb, e)
            Case "GeocodeDB" : ToolStripButtonCharts_Click(TSBCharts, e)
            Case Else : Modeler(TSBModeler, e)
        End Select
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub

    ''' <summary>Tile 7: Intermodal / Proximity / Insert Rte / Proximity / Manifest / Monitor.</summary>
    Private Sub pnlLogixDesign_Proximity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlLogixDesign_Proximity.Click
        Select Case lblShow_DesignCenter
            Case "Customers" : DesignCenterAddType(10) : Exit Sub
            Case "Settings" : TaskMonitorToolStripMenuItem_Click(btnTaskMonitor, e)
            Case "Opt Rates" : tsbInsertRouter_Click(tsbInsertRouter, e)
            Case "Sourcing" : btnProximityAnalysis_Click(btnProximityAnalysis, e)
            Case "GeocodeDB" : ManifestReportToolStripMenuItem_Click(ManifestReportToolStripMenuItem, e)
            Case Else : TSBProximity_Click(TSBProximity, e)
        End Select
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub

    ''' <summary>Tile 8: Vehicles / Service / Opt Rates / Sourcing / GeocodeDB / Settings (palette).</summary>
    Private Sub pnlLogixDesign_Maps_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlLogixDesign_Maps.Click
        Select Case lblShow_DesignCenter
            Case "Customers" : DesignCenterAddType(24) : Exit Sub
            Case "Settings" : chartMapPalette_Click(chartMapPalette1, e)
            Case "Opt Rates" : TSBRateOptimization_Click(RateOptimizationToolStripMenuItem, e)
            Case "Sourcing", "Source Opt" : btnSourcingOptimization_Click(btnSourcingOptimization, e)
            Case "GeocodeDB"
                ' The geocode database choices are on the Geocoding tab of the display parameters.
                DisplayParametersToolStripMenuItem_Click(DisplayParametersToolStripMenuItem, e)
                DisplayParameters.SelectedTab = Geocoding
                tsCurrentSolutionText("Msg", Space(50) & "Msg:  Geocode Database ... " & GeneralFunctions.mZipLocDB)
            Case Else : TSBService_Click(TSBService, e)
        End Select
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub

    ''' <summary>Tile 9: Customers / Summary / Summary / Depot Opt / Summary / Copy Sites.</summary>
    Private Sub pnlLogixDesign_ModelSummary_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlLogixDesign_ModelSummary.Click
        Select Case lblShow_DesignCenter
            Case "Customers" : DesignCenterAddType(32) : Exit Sub
            Case "Settings" : CopySites(TSBCopySites, e)
            Case "Sourcing" : cbxOptimizeDepots.Checked = Not cbxOptimizeDepots.Checked
            Case "GeocodeDB" : SummaryOrSimulationReport_Click(OptimizationSummaryToolStripMenuItem, e)
            Case Else : tsbSummary_ModelResults(tsbSummaryModelResults, e)
        End Select
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub

#End Region

#Region "Options"

    ''' <summary>
    ''' The confidence level slider sets mConfidenceLevel, shown as 99.9 at 100 and 100 at 101, as
    ''' the start-up does.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar1.Scroll
        If TrackBar1.Value = 100 Then
            lblConfidenceLevel.Text = "99.9"
        ElseIf TrackBar1.Value = 101 Then
            lblConfidenceLevel.Text = "100"
        Else
            lblConfidenceLevel.Text = TrackBar1.Value.ToString
        End If
        If TrackBar1.Value > 0 And TrackBar1.Value >= TrackBar1.Minimum Then
            mConfidenceLevel = TrackBar1.Value
        Else
            mConfidenceLevel = 80
        End If
    End Sub

    Private Sub txtTargetSvcLvl_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTargetSvcLvl.TextChanged
        If IsNumeric(txtTargetSvcLvl.Text) Then
            mTargetSvcLvl = txtTargetSvcLvl.Text
        Else
            mTargetSvcLvl = "100.0"    ' minimum acceptable level of service for customer orders
        End If
    End Sub

    ''' <summary>
    ''' The Target Svc% box sets the same target service level as txtTargetSvcLvl.
    ''' </summary>
    Private Sub tbxTargetSvcPerc_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbxTargetSvcPerc.TextChanged
        If IsNumeric(tbxTargetSvcPerc.Text) AndAlso txtTargetSvcLvl.Text <> tbxTargetSvcPerc.Text Then
            txtTargetSvcLvl.Text = tbxTargetSvcPerc.Text
        End If
    End Sub

    Private Sub txtOptIterations_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtOptIterations.TextChanged
        If IsNumeric(txtOptIterations.Text) Then
            optIterations = CInt(txtOptIterations.Text)  'optimization Iterations Parameter
        Else
            optIterations = 99
        End If
    End Sub

    Private Sub txtAdjustmentFactor_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAdjustmentFactor.TextChanged
        If IsNumeric(txtAdjustmentFactor.Text) Then
            mOneWayAdjustment = txtAdjustmentFactor.Text ' Adjustment to mileage from Orig to First Cust and from Last Cust to Dest
        Else
            mOneWayAdjustment = "0.05"
        End If
    End Sub

    Private Sub tbxLoadFactor_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbxLoadFactor.TextChanged
        If IsNumeric(tbxLoadFactor.Text) Then
            mCurrentLoadFactor = tbxLoadFactor.Text
        Else
            mCurrentLoadFactor = "100"
        End If
    End Sub

    Private Sub nudFreq_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudFreq.ValueChanged
        intFreqPerWeek = Convert.ToInt32(nudFreq.Value)
    End Sub

    Private Sub cbxMatchCaseforFreightRates_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxMatchCaseforFreightRates.CheckedChanged
        mMatchCase = cbxMatchCaseforFreightRates.Checked
    End Sub

    ''' <summary>
    ''' Turning the distance master data box off stops the solver using the imported distances.
    ''' </summary>
    Private Sub cbxPCMilerMasterDistanceFile_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxPCMilerMasterDistanceFile.CheckedChanged
        If cbxPCMilerMasterDistanceFile.Checked Then
            cbxPCMilerMasterDistanceFile.Text = "PCMiler/Master Distance Data ON"
        Else
            GetDistanceMasterDataON = False
            cbxPCMilerMasterDistanceFile.Text = "PCMiler/Master Distance Data"
        End If
    End Sub

#End Region

#Region "Hover hints"

    Private Sub StatusHint(ByVal strHint As String)
        tsCurrentSolutionText("Msg", Space(50) & "Msg:  " & strHint)
    End Sub

    ''' <summary>
    ''' Leaving a hinted control clears the hint, but not an alert or warning.
    ''' </summary>
    Private Sub ClearHint_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Panel12.MouseLeave, RadQuantity.MouseLeave, lblNoSites.MouseLeave, radCount.MouseLeave, radSize.MouseLeave,
            radDesignCenter_0.MouseLeave, radDesignCenter_1.MouseLeave, radDesignCenter_2.MouseLeave, radDesignCenter_3.MouseLeave, radDesignCenter_4.MouseLeave, radDesignCenter_5.MouseLeave,
            radGeocodeDB_France.MouseLeave, radGeocodeDB_Germany.MouseLeave, radGeocodeDB_Italy.MouseLeave, radGeocodeDB_Japan.MouseLeave, radGeocodeDB_Mexico.MouseLeave,
            radGeocodeDB_Romania.MouseLeave, radGeocodeDB_Spain.MouseLeave, txtCount.MouseLeave, txtNumberSites.MouseLeave, txtQuantity.MouseLeave, txtSize.MouseLeave
        If tsCurrentSolution.Text.Contains("Msg:") Then tsCurrentSolutionText("Msg", "")
    End Sub

    ''' <summary>
    ''' Leaving the Proximity tile puts back the image that the Service hover swapped.
    ''' </summary>
    Private Sub pnlLogixDesign_Proximity_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles pnlLogixDesign_Proximity.MouseLeave
        If lblShow_DesignCenter = "Service" Then
            If ProximityOn Then strfile = "Proximity_ON.png" Else strfile = "Proximity_OFF.png"
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath_32bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath_64bit & FilePathFolder & "Data\" & strfile)
            ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                SetPanelBackgroundImage(pnlLogixDesign_Proximity, FilePath & FilePathFolder & "Data\" & strfile)
            End If
        End If
        If tsCurrentSolution.Text.Contains("Msg:") Then tsCurrentSolutionText("Msg", "")
    End Sub

    Private Sub MainMenu_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles HomeToolStripMenuItem.MouseHover, ProjectToolStripMenuItem.MouseHover, EditToolStripMenuItem.MouseHover,
            DataToolStripMenuItem.MouseHover, ViewToolStripMenuItem.MouseHover, SolveToolStripMenuItem.MouseHover, ReportsToolStripMenuItem.MouseHover, ToolsToolStripMenuItem.MouseHover, HelpToolStripMenuItem.MouseHover
        If sender Is HomeToolStripMenuItem Then
            StatusHint("HOME ... Design Center, Network Design, Transportation Optimization and Model Scenarios.")
        ElseIf sender Is ProjectToolStripMenuItem Then
            StatusHint("PROJECT ... New, Open, Save, Merge and Print Projects, Demo Projects and Sample Data.")
        ElseIf sender Is EditToolStripMenuItem Then
            StatusHint("EDIT ... Add, Copy, Delete, Lock, Select and Sort Sites.")
        ElseIf sender Is DataToolStripMenuItem Then
            StatusHint("DATA ... Import Data, Item and Master Data, Geocode Sites, Orders and Export Data.")
        ElseIf sender Is ViewToolStripMenuItem Then
            StatusHint("VIEW ... Show Sites by Type, Maps, Map Palette, Boundary, Proximity and Parameters.")
        ElseIf sender Is SolveToolStripMenuItem Then
            StatusHint("SOLVE ... Optimize, Simulate, Route, Fleet, Rate and What-If Analysis.")
        ElseIf sender Is ReportsToolStripMenuItem Then
            StatusHint("REPORTS ... Data, Simulation and Optimization Summary and Detail, Manifest and Model Export.")
        ElseIf sender Is ToolsToolStripMenuItem Then
            StatusHint("TOOLS ... Task Monitor, Status Checks and Toolbar.")
        Else
            StatusHint("HELP ... Contents, Search, About and Registration.")
        End If
    End Sub

    Private Sub DesignCenterRadio_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles radDesignCenter_0.MouseHover, radDesignCenter_1.MouseHover, radDesignCenter_2.MouseHover,
            radDesignCenter_3.MouseHover, radDesignCenter_4.MouseHover, radDesignCenter_5.MouseHover, lblLogixDesignCenter.MouseHover
        If sender Is radDesignCenter_0 Then
            StatusHint("DATA ... Import or Add Suppliers, Ports, Whses, DCs, Cross Docks, Intermodal, Vehicles, Customers and Rates.")
        ElseIf sender Is radDesignCenter_1 Then
            StatusHint("NETWORK DESIGN ... Simulation, Optimization, Proximity and Service Optimization.")
        ElseIf sender Is radDesignCenter_2 Then
            StatusHint("TRANSPORT ... Fleet Deployment, Route Simulation and Optimization, Route Insertion and Rate Optimization.")
        ElseIf sender Is radDesignCenter_3 Then
            StatusHint("SCENARIOS ... Cross Docks, Capacity Limits, Greenfield, Drop Ship, Proximity, Sourcing and Depots.")
        ElseIf sender Is radDesignCenter_4 Then
            StatusHint("REPORTS ... Data, Summary and Detail Reports, Analytics, Charts and Manifest.")
        ElseIf sender Is radDesignCenter_5 Then
            StatusHint("SETTINGS ... Geocode, Select, Add, Copy or Delete Sites, Task Monitor and Map Palette.")
        Else
            StatusHint("DESIGN CENTER ... Click to step through Network, Transport, Scenarios, Reports and Settings.")
        End If
    End Sub

    Private Sub GeocodeDB_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Panel12.MouseHover, radGeocodeDB_France.MouseHover, radGeocodeDB_Germany.MouseHover, radGeocodeDB_Italy.MouseHover,
            radGeocodeDB_Japan.MouseHover, radGeocodeDB_Mexico.MouseHover, radGeocodeDB_Romania.MouseHover, radGeocodeDB_Spain.MouseHover
        If sender Is Panel12 Then
            StatusHint("GEOCODE DATABASE ... Select the postal code database used to geocode your sites. Current: " & GeneralFunctions.mZipLocDB)
        Else
            StatusHint("GEOCODE DATABASE ... Geocode sites with the postal codes of " & GeocodeDBFile(CType(sender, RadioButton), "") & ".")
        End If
    End Sub

    Private Sub DemandUnit_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles RadQuantity.MouseHover, radSize.MouseHover, radCount.MouseHover, txtQuantity.MouseHover, txtSize.MouseHover, txtCount.MouseHover
        If sender Is RadQuantity Then
            StatusHint("Show demand on maps and reports by " & mUnit1Label & " (Quantity).")
        ElseIf sender Is radSize Then
            StatusHint("Show demand on maps and reports by " & mUnit2Label & " (Size).")
        ElseIf sender Is radCount Then
            StatusHint("Show demand on maps and reports by " & mUnit3Label & " (Count).")
        Else
            StatusHint("Enter the name of this demand unit, e.g. Pallets, Cube or Cases. It labels maps, lists and reports.")
        End If
    End Sub

    Private Sub OptionHint_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles cbxA.MouseHover, cbxB.MouseHover, cbxC.MouseHover, cbxD.MouseHover, cbxE.MouseHover,
            cbxOptFleetSize.MouseHover, cbxOptimizeDepots.MouseHover, cbxUpdateRouteData.MouseHover, btnAdvancedOptions.MouseHover, lblSvcLevel.MouseHover, lblNoSites.MouseHover,
            tbxTargetSvcPerc.MouseHover, txtTargetSvcLvl.MouseHover, radDataMgmt.MouseHover, pbModelRefresh.MouseHover, pbxOptions.MouseHover, pbxSettings.MouseHover
        If sender Is cbxA Or sender Is cbxB Or sender Is cbxC Or sender Is cbxD Or sender Is cbxE Then
            StatusHint("PRODUCT " & CType(sender, CheckBox).Name.Substring(3) & " ... Check to model this product's demand (products A to E).")
        ElseIf sender Is cbxOptFleetSize Then
            StatusHint("OPTIMIZE FLEET SIZE ... Logix estimates the number and size of vehicles required.")
        ElseIf sender Is cbxOptimizeDepots Then
            StatusHint("OPTIMIZE DEPOTS ... Logix assigns customers to the optimum depot based on service and cost parameters.")
        ElseIf sender Is cbxUpdateRouteData Then
            StatusHint("UPDATE ROUTE DATA ... Save the route and stop sequence results to your data.")
        ElseIf sender Is btnAdvancedOptions Or sender Is lblSvcLevel Then
            StatusHint("ADVANCED OPTIONS ... Service Level and What-If options (ProLogix Premium).")
        ElseIf sender Is lblNoSites Then
            StatusHint("NUMBER OF SITES ... Click to enter the number of sites for optimization.")
        ElseIf sender Is tbxTargetSvcPerc Or sender Is txtTargetSvcLvl Then
            StatusHint("TARGET SERVICE LEVEL ... Enter a value between 0 and 100. 'Target Service Level' is " & txtTargetSvcLvl.Text & ".")
        ElseIf sender Is radDataMgmt Then
            StatusHint("DATA MANAGEMENT ... Show, Add, Edit and Select your supply chain data.")
        ElseIf sender Is pbModelRefresh Then
            StatusHint("SAVE WORK ... Save the current project to the work file.")
        ElseIf sender Is pbxOptions Then
            StatusHint("OPTIONS ... Show the Model Options and Parameters.")
        Else
            StatusHint("SETTINGS ... Show the Display Parameters and Settings.")
        End If
    End Sub

    Private Sub ModelResults_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles lblSimResults.MouseHover, lblOptResults.MouseHover, Label5.MouseHover, Label7.MouseHover
        If sender Is lblSimResults Then
            StatusHint("SIMULATION COST ... Total cost of the Baseline or Fixed Model simulation " & lblSimResults.Text.Trim & ".")
        ElseIf sender Is lblOptResults Then
            StatusHint("OPTIMIZATION COST ... Total cost of the optimized solution " & lblOptResults.Text.Trim & ". Savings compare it with the simulation.")
        Else
            StatusHint("MODEL RESULTS ... Simulation and Optimization cost, service level and savings of the last run.")
        End If
    End Sub

#End Region

End Class
