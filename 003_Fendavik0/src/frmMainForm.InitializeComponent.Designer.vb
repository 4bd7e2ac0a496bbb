Partial Class frmMainForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlLogixDesign_LogixAI = New System.Windows.Forms.PictureBox()
        Me.pnlLogixDesign_Maps = New System.Windows.Forms.PictureBox()
        Me.mnuMainmenu = New System.Windows.Forms.MenuStrip()
        Me.ProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Logix_ExtendedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbarMainTools = New System.Windows.Forms.ToolStrip()
        Me.TSBNew = New System.Windows.Forms.ToolStripButton()
        Me.TSBSave = New System.Windows.Forms.ToolStripButton()
        Me.sbarStatus = New System.Windows.Forms.StatusStrip()
        Me.pnlNavigation = New System.Windows.Forms.Panel()
        Me.btnAddSites = New System.Windows.Forms.Button()
        Me.btnShowList = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.TSBOpen = New System.Windows.Forms.ToolStripButton()
        Me.TSBDelete = New System.Windows.Forms.ToolStripButton()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.siteListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deleteSiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMaps = New System.Windows.Forms.Button()
        Me.prnprvDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.prnDialog = New System.Windows.Forms.PrintDialog()
        Me.LSPrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.ImportDataLocationDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ExportDataLocationDialog = New System.Windows.Forms.SaveFileDialog()
        Me.grpSolution = New System.Windows.Forms.GroupBox()
        Me.radDemoProjects = New System.Windows.Forms.RadioButton()
        Me.radService = New System.Windows.Forms.RadioButton()
        Me.radNetworkOptimization = New System.Windows.Forms.RadioButton()
        Me.radSimulation = New System.Windows.Forms.RadioButton()
        Me.grpParameters = New System.Windows.Forms.GroupBox()
        Me.txtNumberSites = New System.Windows.Forms.TextBox()
        Me.lblNoSites = New System.Windows.Forms.Label()
        Me.txtOptWhsFx = New System.Windows.Forms.TextBox()
        Me.lblSimWhsFx = New System.Windows.Forms.Label()
        Me.txtSrvRadius = New System.Windows.Forms.TextBox()
        Me.lblMaxSrvRadius = New System.Windows.Forms.Label()
        Me.txtOptTransCost = New System.Windows.Forms.TextBox()
        Me.lblSimTransCost = New System.Windows.Forms.Label()
        Me.txtDisplayRegion = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radTryAnotherSolution = New System.Windows.Forms.RadioButton()
        Me.radOptimize = New System.Windows.Forms.RadioButton()
        Me.radDataMgmt = New System.Windows.Forms.RadioButton()
        Me.txtProject = New System.Windows.Forms.RichTextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsCurrentSolution = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlDataMgmt = New System.Windows.Forms.Panel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SolveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtOptWhsVr = New System.Windows.Forms.TextBox()
        Me.lblSimWhsVr = New System.Windows.Forms.Label()
        Me.txtOptPrdtCost = New System.Windows.Forms.TextBox()
        Me.lblSimPrdtCost = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblConfidenceLevel = New System.Windows.Forms.Label()
        Me.grpDistModel = New System.Windows.Forms.GroupBox()
        Me.radModel3 = New System.Windows.Forms.RadioButton()
        Me.radCrossDockPooling = New System.Windows.Forms.RadioButton()
        Me.radSampleData = New System.Windows.Forms.RadioButton()
        Me.grpConfidenceLevel = New System.Windows.Forms.Panel()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.llblDemo = New System.Windows.Forms.LinkLabel()
        Me.llblDataMgmtNext = New System.Windows.Forms.LinkLabel()
        Me.lbxProjects = New System.Windows.Forms.ListBox()
        Me.llblOptimize = New System.Windows.Forms.LinkLabel()
        Me.TSBCharts = New System.Windows.Forms.ToolStripButton()
        Me.TSBShow = New System.Windows.Forms.ToolStripButton()
        Me.TSBAdd = New System.Windows.Forms.ToolStripButton()
        Me.TSBDetails = New System.Windows.Forms.ToolStripButton()
        Me.AddSiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSBSupplyChainOptimization = New System.Windows.Forms.ToolStripButton()
        Me.tsbDistributionOptimization = New System.Windows.Forms.ToolStripButton()
        Me.TSBSimulation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBSelected = New System.Windows.Forms.ToolStripButton()
        Me.tsbSummaryModelResults = New System.Windows.Forms.ToolStripButton()
        Me.TSBService = New System.Windows.Forms.ToolStripButton()
        Me.lblSimCost = New System.Windows.Forms.Label()
        Me.txtOptCost = New System.Windows.Forms.TextBox()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSBGeocode = New System.Windows.Forms.ToolStripButton()
        Me.GeoCodeProgressBar = New System.Windows.Forms.ProgressBar()
        Me.ImportExcelDataDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Upload_Demo_SampleData = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSBFleetSimulation = New System.Windows.Forms.ToolStripButton()
        Me.RadFleet = New System.Windows.Forms.RadioButton()
        Me.lblDisplayRegion = New System.Windows.Forms.Label()
        Me.lblSimDCs = New System.Windows.Forms.Label()
        Me.lblSimCustomers = New System.Windows.Forms.Label()
        Me.lblSimSuppliers = New System.Windows.Forms.Label()
        Me.lblSimInTrans = New System.Windows.Forms.Label()
        Me.lblSimWhses = New System.Windows.Forms.Label()
        Me.txtOptCustomers = New System.Windows.Forms.TextBox()
        Me.txtOptWhses = New System.Windows.Forms.TextBox()
        Me.txtOptInTransPts = New System.Windows.Forms.TextBox()
        Me.txtOptSuppliers = New System.Windows.Forms.TextBox()
        Me.cbxMainOptInTransPts = New System.Windows.Forms.CheckBox()
        Me.cbxMainOptWhses = New System.Windows.Forms.CheckBox()
        Me.cbxMainOptSuppliers = New System.Windows.Forms.CheckBox()
        Me.cbxMainSimInTransPts = New System.Windows.Forms.CheckBox()
        Me.cbxMainSimWhses = New System.Windows.Forms.CheckBox()
        Me.cbxMainSimSuppliers = New System.Windows.Forms.CheckBox()
        Me.PBAddSites = New System.Windows.Forms.PictureBox()
        Me.PBShow = New System.Windows.Forms.PictureBox()
        Me.PBDetails = New System.Windows.Forms.PictureBox()
        Me.RadOptimizeNext = New System.Windows.Forms.RadioButton()
        Me.PBMaps = New System.Windows.Forms.PictureBox()
        Me.PBAnalytics = New System.Windows.Forms.PictureBox()
        Me.PBCharts = New System.Windows.Forms.PictureBox()
        Me.lblManagingYourData = New System.Windows.Forms.Label()
        Me.lblTryAnotherSolution = New System.Windows.Forms.Label()
        Me.lblOptimizingYourSupplyChain = New System.Windows.Forms.Label()
        Me.RadTASOMSC = New System.Windows.Forms.RadioButton()
        Me.RadTASMMD = New System.Windows.Forms.RadioButton()
        Me.lbl47 = New System.Windows.Forms.Label()
        Me.lblDisplayProduct = New System.Windows.Forms.Label()
        Me.txtDisplayProduct = New System.Windows.Forms.TextBox()
        Me.llblShow = New System.Windows.Forms.LinkLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBFleetDeploy = New System.Windows.Forms.ToolStripButton()
        Me.radFleetDeploy = New System.Windows.Forms.RadioButton()
        Me.TSBGreenfield = New System.Windows.Forms.ToolStripButton()
        Me.SearchBox = New System.Windows.Forms.TextBox()
        Me.lblBoundary = New System.Windows.Forms.Label()
        Me.lblMainSimCO2 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.lblMainOptCO2 = New System.Windows.Forms.Label()
        Me.DefaultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreightRatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VehiclesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuppliersPlantsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortsInTransitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XDockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistributionCentersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblMainOptSourcesCO2 = New System.Windows.Forms.Label()
        Me.lblMainOptInbTransCO2 = New System.Windows.Forms.Label()
        Me.lblMainOptDCsCO2 = New System.Windows.Forms.Label()
        Me.lblMainOptOutTransCO2 = New System.Windows.Forms.Label()
        Me.lblMainSimInbTransCO2 = New System.Windows.Forms.Label()
        Me.lblMainSimDCsCO2 = New System.Windows.Forms.Label()
        Me.lblMainSimOutTransCO2 = New System.Windows.Forms.Label()
        Me.lblMainSimSourcesCO2 = New System.Windows.Forms.Label()
        Me.cbx100pt = New System.Windows.Forms.CheckBox()
        Me.cbxOptOn = New System.Windows.Forms.CheckBox()
        Me.lblSelectedDC = New System.Windows.Forms.Label()
        Me.SelectAllRecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExternalLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternalLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbxCrossDock = New System.Windows.Forms.CheckBox()
        Me.cbxInbound = New System.Windows.Forms.CheckBox()
        Me.cbxBoundary = New System.Windows.Forms.CheckBox()
        Me.cbxGreenfield = New System.Windows.Forms.CheckBox()
        Me.cbxProximity = New System.Windows.Forms.CheckBox()
        Me.lblProximity = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.cbxDist = New System.Windows.Forms.CheckBox()
        Me.cbxZip = New System.Windows.Forms.CheckBox()
        Me.cbxQty = New System.Windows.Forms.CheckBox()
        Me.cbxRatesDistances = New System.Windows.Forms.CheckBox()
        Me.lblRates = New System.Windows.Forms.Label()
        Me.lblDist = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.cbxDetail = New System.Windows.Forms.CheckBox()
        Me.MergeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Import_LogixDataImportWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblShowOrHide = New System.Windows.Forms.Label()
        Me.MapPaletteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnySiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrossDockPoolPointOptimizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblOptSrcViolation = New System.Windows.Forms.Label()
        Me.lblOptDCViolation = New System.Windows.Forms.Label()
        Me.lblSimSrcViolation = New System.Windows.Forms.Label()
        Me.lblSimDCViolation = New System.Windows.Forms.Label()
        Me.llblCurrentProject = New System.Windows.Forms.LinkLabel()
        Me.lblLorRPad = New System.Windows.Forms.Label()
        Me.lblmPad = New System.Windows.Forms.Label()
        Me.RLS_Analysis = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.EraseExternalRatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSBWhatIfAnalysis = New System.Windows.Forms.ToolStripButton()
        Me.XDockForcedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InboundForcedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbxSuppliers = New System.Windows.Forms.CheckBox()
        Me.cbxDCs = New System.Windows.Forms.CheckBox()
        Me.cbxWhses = New System.Windows.Forms.CheckBox()
        Me.pnlModeler = New System.Windows.Forms.Panel()
        Me.lblModeler = New System.Windows.Forms.Label()
        Me.pbWhses = New System.Windows.Forms.PictureBox()
        Me.cbxXdock = New System.Windows.Forms.CheckBox()
        Me.pbDCs = New System.Windows.Forms.PictureBox()
        Me.pbSuppliers = New System.Windows.Forms.PictureBox()
        Me.pbCrossDocks = New System.Windows.Forms.PictureBox()
        Me.pbCustomers = New System.Windows.Forms.PictureBox()
        Me.cbxCustomers = New System.Windows.Forms.CheckBox()
        Me.cbxVehicles = New System.Windows.Forms.CheckBox()
        Me.pbFleet = New System.Windows.Forms.PictureBox()
        Me.txtModeler = New System.Windows.Forms.TextBox()
        Me.pbPorts = New System.Windows.Forms.PictureBox()
        Me.radSCModeler = New System.Windows.Forms.RadioButton()
        Me.cbxPorts = New System.Windows.Forms.CheckBox()
        Me.lblPorts = New System.Windows.Forms.Label()
        Me.lblSuppliers = New System.Windows.Forms.Label()
        Me.lblCustomers = New System.Windows.Forms.Label()
        Me.lblVehicles = New System.Windows.Forms.Label()
        Me.lblIntermodals = New System.Windows.Forms.Label()
        Me.lblCrossDocks = New System.Windows.Forms.Label()
        Me.lblDCs = New System.Windows.Forms.Label()
        Me.lblWhses = New System.Windows.Forms.Label()
        Me.pbIntermodal = New System.Windows.Forms.PictureBox()
        Me.cbxIntermodal = New System.Windows.Forms.CheckBox()
        Me.btncloseSCModeler = New System.Windows.Forms.Button()
        Me.RadOutbXDock = New System.Windows.Forms.RadioButton()
        Me.RadInbXDock = New System.Windows.Forms.RadioButton()
        Me.ContinuousMoveOptimizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbxSourcing = New System.Windows.Forms.CheckBox()
        Me.lblInventory = New System.Windows.Forms.Label()
        Me.lblSourcing = New System.Windows.Forms.Label()
        Me.cbxInventory = New System.Windows.Forms.CheckBox()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblMiKm = New System.Windows.Forms.Label()
        Me.tsbSelect = New System.Windows.Forms.ToolStripButton()
        Me.cbxDiagnostics = New System.Windows.Forms.CheckBox()
        Me.BoundaryAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSBModeler = New System.Windows.Forms.ToolStripButton()
        Me.IntermodalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhseRDCsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllClickedRecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllFreightRatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllVehiclesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllSuppliersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllDistributionCentersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllCustomersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeSelectAllRecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeSelectClickedRecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllFreightRatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllVehiclesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllSuppliersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllDistributionCentersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllCustomersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblSCMHint = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnHideNavigation = New System.Windows.Forms.Button()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptimizeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetworkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DCCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimulationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedSitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RouteOptimizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.FleetSimulationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FleetOptimizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbxSplitORConsolidateLoads = New System.Windows.Forms.CheckBox()
        Me.DisplayParameters = New System.Windows.Forms.TabControl()
        Me.Options = New System.Windows.Forms.TabPage()
        Me.MasterData = New System.Windows.Forms.TabPage()
        Me.NetworkOptimization = New System.Windows.Forms.TabPage()
        Me.TransportationOptimization = New System.Windows.Forms.TabPage()
        Me.radExactMatchOnly = New System.Windows.Forms.RadioButton()
        Me.radCloseMatch = New System.Windows.Forms.RadioButton()
        Me.radClosestMatch = New System.Windows.Forms.RadioButton()
        Me.radNoRates = New System.Windows.Forms.RadioButton()
        Me.radSvcStrictLimits = New System.Windows.Forms.RadioButton()
        Me.radSvcOmitSvcViolations = New System.Windows.Forms.RadioButton()
        Me.radSvcInfoOnly = New System.Windows.Forms.RadioButton()
        Me.radSvcClosestSite = New System.Windows.Forms.RadioButton()
        Me.ImportItemMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbDemo = New System.Windows.Forms.PictureBox()
        Me.pbCurrentProject = New System.Windows.Forms.PictureBox()
        Me.pbRecentProject = New System.Windows.Forms.PictureBox()
        Me.llblRecentProject = New System.Windows.Forms.LinkLabel()
        Me.llblNew = New System.Windows.Forms.LinkLabel()
        Me.lblGettingStarted = New System.Windows.Forms.Label()
        Me.Geocoding = New System.Windows.Forms.TabPage()
        Me.MainForm_SidePanel = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblVehicleCapacity = New System.Windows.Forms.Label()
        Me.rad42000_2400 = New System.Windows.Forms.RadioButton()
        Me.rad20000_1200 = New System.Windows.Forms.RadioButton()
        Me.rad28000_1600 = New System.Windows.Forms.RadioButton()
        Me.gbxAdvanced = New System.Windows.Forms.GroupBox()
        Me.RegionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxRouteParameters = New System.Windows.Forms.GroupBox()
        Me.cbxUpdateRouteData = New System.Windows.Forms.CheckBox()
        Me.cbxOptimizeDepots = New System.Windows.Forms.CheckBox()
        Me.cbxMixPickupsandDeliveries = New System.Windows.Forms.CheckBox()
        Me.grpRouteDisplay = New System.Windows.Forms.GroupBox()
        Me.cbxAllSites_Routing = New System.Windows.Forms.CheckBox()
        Me.cbxInsertStopsOnExistingRtes = New System.Windows.Forms.CheckBox()
        Me.tsbInsertRouter = New System.Windows.Forms.ToolStripButton()
        Me.radEuropeanFormat = New System.Windows.Forms.RadioButton()
        Me.radUSFormat = New System.Windows.Forms.RadioButton()
        Me.cbxRefreshRoutes = New System.Windows.Forms.CheckBox()
        Me.lblMinTimeBtwnStops = New System.Windows.Forms.Label()
        Me.txtMinTimeBtwnStops = New System.Windows.Forms.TextBox()
        Me.cbxIgnoreTmViolations = New System.Windows.Forms.CheckBox()
        Me.btnGeocodingSearch = New System.Windows.Forms.Button()
        Me.btnActivate5DigitDataBase = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.pnlCapLimits = New System.Windows.Forms.Panel()
        Me.rad0_Overload = New System.Windows.Forms.RadioButton()
        Me.cbxCapLimits = New System.Windows.Forms.CheckBox()
        Me.tbxCapOverload = New System.Windows.Forms.TextBox()
        Me.rad_CapLimit = New System.Windows.Forms.RadioButton()
        Me.rad20_Overload = New System.Windows.Forms.RadioButton()
        Me.rad10_Overload = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.gbxNetworkOptimizationOptions = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.OutboundOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InboundAndOutboundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbxProximityLimit = New System.Windows.Forms.TextBox()
        Me.lblProximityLimit = New System.Windows.Forms.Label()
        Me.tbxRestBreakAfterHrs = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tbxRestBreakMn = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbxOffDutyHrs = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tbxMaxDriveHours = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tbxMaxWorkHours = New System.Windows.Forms.TextBox()
        Me.cbxDriverVehicleSchedule = New System.Windows.Forms.CheckBox()
        Me.tbxTimeWindowAllowance = New System.Windows.Forms.TextBox()
        Me.lblTimeWindowSlack = New System.Windows.Forms.Label()
        Me.FleetOptimizationSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDataTxtFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.DriverAndFleetScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.radGMD_500 = New System.Windows.Forms.RadioButton()
        Me.lblGMD = New System.Windows.Forms.Label()
        Me.radGMD_250 = New System.Windows.Forms.RadioButton()
        Me.radGMD_0 = New System.Windows.Forms.RadioButton()
        Me.radGMD_100 = New System.Windows.Forms.RadioButton()
        Me.radGMD_2 = New System.Windows.Forms.RadioButton()
        Me.radGMD_50 = New System.Windows.Forms.RadioButton()
        Me.radGMD_5 = New System.Windows.Forms.RadioButton()
        Me.radGMD_25 = New System.Windows.Forms.RadioButton()
        Me.radGMD_10 = New System.Windows.Forms.RadioButton()
        Me.lblTaskMonitor = New System.Windows.Forms.Label()
        Me.tsbDriverSchedule = New System.Windows.Forms.ToolStripButton()
        Me.radGeocodeDB_Zip5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.pbxLarge = New System.Windows.Forms.PictureBox()
        Me.pbxMedium = New System.Windows.Forms.PictureBox()
        Me.pbxSmall = New System.Windows.Forms.PictureBox()
        Me.radMediumIcon = New System.Windows.Forms.RadioButton()
        Me.radLargeIcon = New System.Windows.Forms.RadioButton()
        Me.radSmallIcons = New System.Windows.Forms.RadioButton()
        Me.lblZoom = New System.Windows.Forms.Label()
        Me.txtZoom = New System.Windows.Forms.NumericUpDown()
        Me.radHeatMap = New System.Windows.Forms.RadioButton()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.chartMapPalette1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chartMapPalette2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.radGeocode_DB_SAmerica = New System.Windows.Forms.RadioButton()
        Me.radGeocode_DB_NAmerica = New System.Windows.Forms.RadioButton()
        Me.radGeocode_DB_ASIA = New System.Windows.Forms.RadioButton()
        Me.radGeocode_DB_Africa = New System.Windows.Forms.RadioButton()
        Me.SaveProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.radGeocodeDB_SydneyAUS = New System.Windows.Forms.RadioButton()
        Me.radGeocodeDB_Other = New System.Windows.Forms.RadioButton()
        Me.tsmCustomersDataFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmStopsDataFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedSitesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.radUnlVehCap = New System.Windows.Forms.RadioButton()
        Me.radDoNotAllowOverloads = New System.Windows.Forms.RadioButton()
        Me.cbxMatchCaseforFreightRates = New System.Windows.Forms.CheckBox()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblAvailableMemory = New System.Windows.Forms.Label()
        Me.cbxMemory = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LineWeight = New System.Windows.Forms.NumericUpDown()
        Me.lblColorPalette = New System.Windows.Forms.Label()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.nudFreq = New System.Windows.Forms.NumericUpDown()
        Me.radDefVehicles = New System.Windows.Forms.RadioButton()
        Me.radFT_LTLFleet = New System.Windows.Forms.RadioButton()
        Me.SelectSitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.lblFTorLTL = New System.Windows.Forms.Label()
        Me.btnSelected = New System.Windows.Forms.Button()
        Me.btnFTorLTL = New System.Windows.Forms.Button()
        Me.cbxPCMilerMasterDistanceFile = New System.Windows.Forms.CheckBox()
        Me.lblDataAvailable = New System.Windows.Forms.Label()
        Me.lblMainSolutionTime = New System.Windows.Forms.Label()
        Me.LatitudeNSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LongitudeEWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lbxGeocodeErrors = New System.Windows.Forms.ListBox()
        Me.gbxGeocodingErrors = New System.Windows.Forms.GroupBox()
        Me.ConsolidateOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tbxPUpDeliveryAllowance = New System.Windows.Forms.TextBox()
        Me.tbxMaxHoursRte = New System.Windows.Forms.TextBox()
        Me.tbxMaxMilesStops = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.tsbDeSelect = New System.Windows.Forms.ToolStripButton()
        Me.DeSelectSitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.radPreSortB = New System.Windows.Forms.RadioButton()
        Me.radPreSortA = New System.Windows.Forms.RadioButton()
        Me.radPreSortOFF = New System.Windows.Forms.RadioButton()
        Me.lstbxMasterData = New System.Windows.Forms.ListBox()
        Me.btnEraseMasterData = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnListMasterData = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.radCenter = New System.Windows.Forms.RadioButton()
        Me.radNWCorner = New System.Windows.Forms.RadioButton()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.radMinMax = New System.Windows.Forms.RadioButton()
        Me.radNextMin = New System.Windows.Forms.RadioButton()
        Me.txtOptIterations = New System.Windows.Forms.TextBox()
        Me.lblOptIterations = New System.Windows.Forms.Label()
        Me.txtTargetSvcLvl = New System.Windows.Forms.TextBox()
        Me.lblSvcLevel = New System.Windows.Forms.Label()
        Me.UpdateOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtAdjustmentFactor = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.cbxE = New System.Windows.Forms.CheckBox()
        Me.cbxD = New System.Windows.Forms.CheckBox()
        Me.cbxC = New System.Windows.Forms.CheckBox()
        Me.cbxB = New System.Windows.Forms.CheckBox()
        Me.cbxA = New System.Windows.Forms.CheckBox()
        Me.lblProductFilter = New System.Windows.Forms.Label()
        Me.ManifestReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DueDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbxVehicleTypeRestrictions = New System.Windows.Forms.CheckBox()
        Me.ClearAllRoutesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblOptNumberSites = New System.Windows.Forms.Label()
        Me.btnSvcRadius_Options = New System.Windows.Forms.Button()
        Me.StopTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommodityTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VehicleCarrierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderPONumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblSimSrvRadiusInfoOnly = New System.Windows.Forms.Label()
        Me.lblOptSrvRadiusInfoOnly = New System.Windows.Forms.Label()
        Me.lblOptDisViolMi = New System.Windows.Forms.Label()
        Me.lblOptDisViolNo = New System.Windows.Forms.Label()
        Me.lblSimDisViolMi = New System.Windows.Forms.Label()
        Me.lblSimDisViolNo = New System.Windows.Forms.Label()
        Me.lblOptDCs = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.OrdersOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Demand3DigitPostalCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Demand5DigitPostalCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuantityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.rad38500_2200 = New System.Windows.Forms.RadioButton()
        Me.chbFixedShipDate = New System.Windows.Forms.CheckBox()
        Me.pbxDisplayParameters = New System.Windows.Forms.PictureBox()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDisplayParameters = New System.Windows.Forms.ToolStripButton()
        Me.tsbAnalytics = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegisteredUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShipDateEarliestDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllWarehousesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllCrossDocksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllIntermodalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllPortsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllWarehousesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllCrossDocksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllIntermodalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectAllPortsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlResults = New System.Windows.Forms.Panel()
        Me.pbxProjects = New System.Windows.Forms.PictureBox()
        Me.lblSimNumberSites = New System.Windows.Forms.Label()
        Me.SimulationSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptimizationSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimulationDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptimizationDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSelectedOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbDetailedModelResults = New System.Windows.Forms.ToolStripButton()
        Me.TSBCrossDock = New System.Windows.Forms.ToolStripButton()
        Me.pbModelRefresh = New System.Windows.Forms.PictureBox()
        Me.radGeocodeDB_Mexico = New System.Windows.Forms.RadioButton()
        Me.LockSitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnLockSitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.radGeocodeDB_France = New System.Windows.Forms.RadioButton()
        Me.radGeocodeDB_Germany = New System.Windows.Forms.RadioButton()
        Me.radGeocodeDB_Italy = New System.Windows.Forms.RadioButton()
        Me.radGeocodeDB_Spain = New System.Windows.Forms.RadioButton()
        Me.RouteInsertionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSimSvc2 = New System.Windows.Forms.Label()
        Me.lblSimSvc3 = New System.Windows.Forms.Label()
        Me.lblSimSvc1 = New System.Windows.Forms.Label()
        Me.lblOptSvc3 = New System.Windows.Forms.Label()
        Me.lblOptSvc2 = New System.Windows.Forms.Label()
        Me.lblSimSvc0 = New System.Windows.Forms.Label()
        Me.lblOptSvc1 = New System.Windows.Forms.Label()
        Me.lblOptSvc0 = New System.Windows.Forms.Label()
        Me.radCount = New System.Windows.Forms.RadioButton()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.lblIterations = New System.Windows.Forms.Label()
        Me.WebBrowserSCM = New System.Windows.Forms.WebBrowser()
        Me.btnMapSCM = New System.Windows.Forms.Button()
        Me.ClipboardDetailReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelDataImportTemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.moveModeler = New System.Windows.Forms.Button()
        Me.btnMapsRight = New System.Windows.Forms.Button()
        Me.btnmapsleft = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ImportMasterDataTable = New System.Windows.Forms.PictureBox()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteAllCustomerOrderRecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteALLDispatchedOrdersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyRegionToSelectedSitesOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.pbxModelOptions = New System.Windows.Forms.PictureBox()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCountDescription = New System.Windows.Forms.Label()
        Me.RatesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaskMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContinuousMovesUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMoveDisplayParameters = New System.Windows.Forms.Button()
        Me.SupplierDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DemoOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnManageMyData_info = New System.Windows.Forms.Button()
        Me.lblModelResultsOptSvcLevel = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblModelResultsSimSvcLevel = New System.Windows.Forms.Label()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSaveWork = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnalyticsDashboardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogixDesignCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WizardToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.pnlLogixDesign = New System.Windows.Forms.Panel()
        Me.pnlLogixDesign_Simulation = New System.Windows.Forms.PictureBox()
        Me.pnlLogixDesign_Modeler = New System.Windows.Forms.PictureBox()
        Me.pnlLogixDesign_Analytics = New System.Windows.Forms.PictureBox()
        Me.pnlLogixDesign_Proximity = New System.Windows.Forms.PictureBox()
        Me.pnlLogixDesign_ModelDetail = New System.Windows.Forms.PictureBox()
        Me.pnlLogixDesign_ModelSummary = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pbxLogixDesignCenter = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblLogixDesignCenter = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.tsbLogixDesignCenter = New System.Windows.Forms.ToolStripButton()
        Me.pbxPopUpMaps = New System.Windows.Forms.PictureBox()
        Me.btnLogixDesign_NotUsed = New System.Windows.Forms.PictureBox()
        Me.DataSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblLogixDesignCenter_Label = New System.Windows.Forms.Label()
        Me.btnGetDistance = New System.Windows.Forms.Button()
        Me.tbxDestinations = New System.Windows.Forms.TextBox()
        Me.tbxOrigins = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnReadDistance = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.gbxDistanceTable = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PremiumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Logix_ExtendedDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProLogixPremiumVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.radGeocodeDB_Romania = New System.Windows.Forms.RadioButton()
        Me.EraseRegionCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyRegionCodeName = New System.Windows.Forms.ToolStripTextBox()
        Me.gbxPredictiveAnalytics = New System.Windows.Forms.GroupBox()
        Me.radProLogix_AI_5 = New System.Windows.Forms.RadioButton()
        Me.radProLogix_AI_4 = New System.Windows.Forms.RadioButton()
        Me.radProLogix_AI_3 = New System.Windows.Forms.RadioButton()
        Me.radProLogix_AI_2 = New System.Windows.Forms.RadioButton()
        Me.radProLogix_AI_1 = New System.Windows.Forms.RadioButton()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.HighlightedDCsOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpAI_MachineLearningCenter = New System.Windows.Forms.GroupBox()
        Me.btnSelectedSitesAreStartingPoints = New System.Windows.Forms.Button()
        Me.btnGreenfieldAnalysis = New System.Windows.Forms.Button()
        Me.btnProximityAnalysis = New System.Windows.Forms.Button()
        Me.btnConsolidateSplitLoads = New System.Windows.Forms.Button()
        Me.btnOptInventory = New System.Windows.Forms.Button()
        Me.btnDropShip = New System.Windows.Forms.Button()
        Me.btnSimultaneousInbOutb = New System.Windows.Forms.Button()
        Me.lblInventoryOptimization = New System.Windows.Forms.Label()
        Me.lblNetworkOptimizationOptions = New System.Windows.Forms.Label()
        Me.btnDCCapacityLimits = New System.Windows.Forms.Button()
        Me.radGeocodeDB_Japan = New System.Windows.Forms.RadioButton()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.tbxRushHourFactor = New System.Windows.Forms.TextBox()
        Me.lblRushHourFactor = New System.Windows.Forms.Label()
        Me.SpeedLimit = New System.Windows.Forms.PictureBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.btnProductPricing = New System.Windows.Forms.Button()
        Me.btnAdvancedOptions = New System.Windows.Forms.Button()
        Me.btnOutboundNetworkOnly = New System.Windows.Forms.Button()
        Me.GroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RateDataLTLTLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.radLeastCostMatch = New System.Windows.Forms.RadioButton()
        Me.lblOptResults = New System.Windows.Forms.Label()
        Me.lblSimResults = New System.Windows.Forms.Label()
        Me.lblModelresultsOptServiceLevel = New System.Windows.Forms.Label()
        Me.lblModelResultsSimServiceLevel = New System.Windows.Forms.Label()
        Me.btnSourcingOptimization = New System.Windows.Forms.Button()
        Me.btnlockDisplay = New System.Windows.Forms.Button()
        Me.grpTurns = New System.Windows.Forms.GroupBox()
        Me.lblTurns5 = New System.Windows.Forms.Label()
        Me.lblTurns4 = New System.Windows.Forms.Label()
        Me.lblTurns3 = New System.Windows.Forms.Label()
        Me.lblTurns2 = New System.Windows.Forms.Label()
        Me.lblTurns1 = New System.Windows.Forms.Label()
        Me.SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DCsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BothDCsAndCustomersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSelectDCsintheCurrentSolution = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.ConvertCustomerToStopDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhatDoYouWantToDoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddADistributionCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddACustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddASupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAFreightRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeocodeAllSitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewTheDemoNetworkDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewTheDemoTransportOptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewATrainingVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.radLannoTro_AI_Service = New System.Windows.Forms.RadioButton()
        Me.btnCopySites = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.DemoDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SampleDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearALLRoutesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearSelectedRoutesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDisplayGroup = New System.Windows.Forms.Label()
        Me.cbx1 = New System.Windows.Forms.CheckBox()
        Me.cbx2 = New System.Windows.Forms.CheckBox()
        Me.cbx5 = New System.Windows.Forms.CheckBox()
        Me.cbx4 = New System.Windows.Forms.CheckBox()
        Me.cbx3 = New System.Windows.Forms.CheckBox()
        Me.cbxFreightRateMasterData = New System.Windows.Forms.CheckBox()
        Me.txtShipmentsPerPeriod = New System.Windows.Forms.TextBox()
        Me.lblShipmentsPerPeriod = New System.Windows.Forms.Label()
        Me.btnUseFreightRatesforGreenfieldSites = New System.Windows.Forms.Button()
        Me.cbxGreenfieldRates = New System.Windows.Forms.CheckBox()
        Me.UploadFreightRateMasterDataExtLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadDistanceMasterDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EraseExternalDistanceDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Import_ProcessOrders = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbxCurrentSolution = New System.Windows.Forms.TextBox()
        Me.tbxCurrentServiceLevel = New System.Windows.Forms.TextBox()
        Me.lblCurrentSolution = New System.Windows.Forms.Label()
        Me.lblCurrentServiceLevel = New System.Windows.Forms.Label()
        Me.tbxSites = New System.Windows.Forms.TextBox()
        Me.lblSites = New System.Windows.Forms.Label()
        Me.lblCurrentSavings = New System.Windows.Forms.Label()
        Me.tbxCurrentSavings = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.PbxLogin = New System.Windows.Forms.PictureBox()
        Me.lblClearAllCustomers = New System.Windows.Forms.Label()
        Me.cbxMapDisplay = New System.Windows.Forms.CheckedListBox()
        Me.gbxDisplayOptions = New System.Windows.Forms.GroupBox()
        Me.cbxDisplayOptions = New System.Windows.Forms.CheckedListBox()
        Me.gbxMaps = New System.Windows.Forms.GroupBox()
        Me.cbxDisplayObjects = New System.Windows.Forms.CheckedListBox()
        Me.cbxReportDisplay = New System.Windows.Forms.CheckedListBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.lblTargetServiceLevel = New System.Windows.Forms.Label()
        Me.cbxCommodityRestrictions = New System.Windows.Forms.CheckBox()
        Me.cbxArtificialIntelligence = New System.Windows.Forms.CheckedListBox()
        Me.DistanceFromToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadTearShape = New System.Windows.Forms.RadioButton()
        Me.RadBoxShape = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radLoad = New System.Windows.Forms.RadioButton()
        Me.DiagnosticCodeTSB = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbDemo = New System.Windows.Forms.ToolStripButton()
        Me.btnDesignCenter_1 = New System.Windows.Forms.Button()
        Me.btnDesignCenter_5 = New System.Windows.Forms.Button()
        Me.btnDesignCenter_4 = New System.Windows.Forms.Button()
        Me.btnDesignCenter_3 = New System.Windows.Forms.Button()
        Me.btnDesignCenter_2 = New System.Windows.Forms.Button()
        Me.btnSupplierRegionLink = New System.Windows.Forms.Button()
        Me.radDesignCenter_0 = New System.Windows.Forms.RadioButton()
        Me.lbl_radDesignCenter_6 = New System.Windows.Forms.Label()
        Me.TSBMaps = New System.Windows.Forms.ToolStripButton()
        Me.PBNew = New System.Windows.Forms.PictureBox()
        Me.OptimizeGreenfieldOperationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblGreenfieldOn = New System.Windows.Forms.Label()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PBGreenfield = New System.Windows.Forms.PictureBox()
        Me.lblHubandSpoke = New System.Windows.Forms.Label()
        Me.TSBOptInb = New System.Windows.Forms.ToolStripButton()
        Me.lblOptInbound = New System.Windows.Forms.Label()
        Me.TSBCopySites = New System.Windows.Forms.ToolStripButton()
        Me.TSBProximity = New System.Windows.Forms.ToolStripButton()
        Me.ShowProximityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptimizeInboundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClipboardSummaryReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbxSvcRadius_Options = New System.Windows.Forms.CheckBox()
        Me.cbxMainRememberMe = New System.Windows.Forms.CheckBox()
        Me.lblUSerID = New System.Windows.Forms.Label()
        Me.lblUserID2 = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.TSBRouting = New System.Windows.Forms.ToolStripButton()
        Me.lblProductNames = New System.Windows.Forms.Label()
        Me.PBProximity = New System.Windows.Forms.PictureBox()
        Me.RadRouteOpt = New System.Windows.Forms.RadioButton()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuGeocode = New System.Windows.Forms.ToolStripMenuItem()
        Me.DigitZipCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DigitZipCodeDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RateOptimizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBoundedArea = New System.Windows.Forms.Panel()
        Me.btnBoundedAreaClose = New System.Windows.Forms.Button()
        Me.btnBoundedAreaSave = New System.Windows.Forms.Button()
        Me.txtBoundedAreaRadius = New System.Windows.Forms.TextBox()
        Me.txtBoundedAreaState = New System.Windows.Forms.TextBox()
        Me.txtBoundedAreaCity = New System.Windows.Forms.TextBox()
        Me.txtBoundedAreaLong = New System.Windows.Forms.TextBox()
        Me.txtBoundedAreaLat = New System.Windows.Forms.TextBox()
        Me.lblBoundedAreaRadius = New System.Windows.Forms.Label()
        Me.lblBoundedAreaState = New System.Windows.Forms.Label()
        Me.radBoundedAreaRadius = New System.Windows.Forms.RadioButton()
        Me.radBoundedAreaNone = New System.Windows.Forms.RadioButton()
        Me.lblBoundedAreaCity = New System.Windows.Forms.Label()
        Me.lblBoundedAreaLong = New System.Windows.Forms.Label()
        Me.lblBoundedAreaLat = New System.Windows.Forms.Label()
        Me.grpBoundary = New System.Windows.Forms.GroupBox()
        Me.TSBRateOptimization = New System.Windows.Forms.ToolStripButton()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnShowNavigator = New System.Windows.Forms.Button()
        Me.WhatifAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnHide = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.pnlDisplayParameters = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.gbxObjects = New System.Windows.Forms.GroupBox()
        Me.btnDisplayParametersX = New System.Windows.Forms.Button()
        Me.gbxReports = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.radSize = New System.Windows.Forms.RadioButton()
        Me.RadQuantity = New System.Windows.Forms.RadioButton()
        Me.DisplayParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDisplayClose = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.radDetail = New System.Windows.Forms.RadioButton()
        Me.radBrief = New System.Windows.Forms.RadioButton()
        Me.tsSupplyChainModeler = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.DisplaySiteDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelRefresh = New System.Windows.Forms.PictureBox()
        Me.ExportModelSolution = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistributionModelSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimulationModelSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FleetSimulationSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RouteOptimizationSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReverseLocationSelectionSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxModelOptions = New System.Windows.Forms.GroupBox()
        Me.ExportMapPointSolution = New System.Windows.Forms.ToolStripMenuItem()
        Me.DispatchRoutesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Every30SecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Every60SecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Every120SecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSBUserDefinedSec = New System.Windows.Forms.ToolStripTextBox()
        Me.TSBShowCalculations = New System.Windows.Forms.ToolStripTextBox()
        Me.TSBNoStatusCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlBrief = New System.Windows.Forms.Panel()
        Me.cbxShowInbound = New System.Windows.Forms.CheckBox()
        Me.cbxShowOutbound = New System.Windows.Forms.CheckBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.radOneWay = New System.Windows.Forms.RadioButton()
        Me.radRndTrip = New System.Windows.Forms.RadioButton()
        Me.lbl_ORM = New System.Windows.Forms.Label()
        Me.txtOutofRouteMileage = New System.Windows.Forms.TextBox()
        Me.tbxLoadFactor = New System.Windows.Forms.TextBox()
        Me.lblLoadFactor = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbxOptLoadFactor = New System.Windows.Forms.TextBox()
        Me.gbxGeneralParameters = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.gbxOptimizationParameters = New System.Windows.Forms.GroupBox()
        Me.gbxMasterAI_Database = New System.Windows.Forms.GroupBox()
        Me.lblProjectTitle = New System.Windows.Forms.Label()
        Me.tbxProjectTitle = New System.Windows.Forms.TextBox()
        Me.tsmCopyLatLong = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCopyProductData = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCopyEntireSiteRecord = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.RLS_Solve = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSCModelerClose = New System.Windows.Forms.Button()
        Me.btnSCModelerApply = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.radGeocodeDB_Europe = New System.Windows.Forms.RadioButton()
        Me.radGeocodeDB_China = New System.Windows.Forms.RadioButton()
        Me.radGeocodeDB_OceaniaAus = New System.Windows.Forms.RadioButton()
        Me.radGeocodeDB_Zip3 = New System.Windows.Forms.RadioButton()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.radLTLFleet = New System.Windows.Forms.RadioButton()
        Me.radFTLFleet = New System.Windows.Forms.RadioButton()
        Me.lbl_RoutingInstructions = New System.Windows.Forms.Label()
        Me.radGeocodeDB_AusPostalCode = New System.Windows.Forms.RadioButton()
        Me.gbxRoutingParameters = New System.Windows.Forms.GroupBox()
        Me.lblMaxLayoverDays = New System.Windows.Forms.Label()
        Me.tbxMaxLayoverDays = New System.Windows.Forms.TextBox()
        Me.lblMaxWaitTime = New System.Windows.Forms.Label()
        Me.tbxMaxWaitTime = New System.Windows.Forms.TextBox()
        Me.lblMaxWaitTimeperRoute = New System.Windows.Forms.Label()
        Me.tbxMaxWaitTimeperRoute = New System.Windows.Forms.TextBox()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.SortByToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SiteNameToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DCDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbxItemMaster = New System.Windows.Forms.CheckBox()
        Me.ImportItemMasterDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.lblRadiusofService = New System.Windows.Forms.Label()
        Me.lblNumberofSites = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnlLogixDesign_Show = New System.Windows.Forms.PictureBox()
        Me.pnlLogixDesign_Optimization = New System.Windows.Forms.PictureBox()
        Me.tbxMaxStopsRT = New System.Windows.Forms.TextBox()
        Me.lblMaxStopsRT = New System.Windows.Forms.Label()
        Me.pbxOptions = New System.Windows.Forms.PictureBox()
        Me.pbxSettings = New System.Windows.Forms.PictureBox()
        Me.gbxModelSettings = New System.Windows.Forms.GroupBox()
        Me.lblServiceLevelPercentage = New System.Windows.Forms.Label()
        Me.lblServiceLevel = New System.Windows.Forms.Label()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.NetworkDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransportationOptimizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelScenariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SourcingOptimizationAndManufacturingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblRateOptimization = New System.Windows.Forms.Label()
        Me.btnRateOptimization = New System.Windows.Forms.Button()
        Me.btnNextDemo = New System.Windows.Forms.Button()
        Me.btnPrevDemo = New System.Windows.Forms.Button()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btnTaskMonitor = New System.Windows.Forms.Button()
        Me.radDesignCenter_3 = New System.Windows.Forms.RadioButton()
        Me.radDesignCenter_2 = New System.Windows.Forms.RadioButton()
        Me.radDesignCenter_1 = New System.Windows.Forms.RadioButton()
        Me.radDesignCenter_5 = New System.Windows.Forms.RadioButton()
        Me.radDesignCenter_4 = New System.Windows.Forms.RadioButton()
        Me.tbxTargetSvcPerc = New System.Windows.Forms.TextBox()
        Me.cbxGoogleDriverDirections = New System.Windows.Forms.CheckBox()
        Me.cbxFacilityMasterFile = New System.Windows.Forms.CheckBox()
        Me.cbxOptFleetSize = New System.Windows.Forms.CheckBox()
        Me.radProLogix_AI_Service = New System.Windows.Forms.RadioButton()
        Me.radProLanlerix_AI_5 = New System.Windows.Forms.RadioButton()
        Me.radProLanlerix_AI_4 = New System.Windows.Forms.RadioButton()
        Me.radProLanlerix_AI_3 = New System.Windows.Forms.RadioButton()
        Me.radProLanlerix_AI_2 = New System.Windows.Forms.RadioButton()
        Me.radProLanlerix_AI_1 = New System.Windows.Forms.RadioButton()
        Me.radProLanlerix_AI_Service = New System.Windows.Forms.RadioButton()
        Me.mnuMainmenu.SuspendLayout()
        Me.tbarMainTools.SuspendLayout()
        Me.sbarStatus.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlNavigation.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.grpSolution.SuspendLayout()
        Me.grpParameters.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlDataMgmt.SuspendLayout()
        Me.grpDistModel.SuspendLayout()
        Me.grpConfidenceLevel.SuspendLayout()
        Me.pnlModeler.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.DisplayParameters.SuspendLayout()
        Me.Options.SuspendLayout()
        Me.MasterData.SuspendLayout()
        Me.NetworkOptimization.SuspendLayout()
        Me.TransportationOptimization.SuspendLayout()
        Me.Geocoding.SuspendLayout()
        Me.MainForm_SidePanel.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.gbxAdvanced.SuspendLayout()
        Me.gbxRouteParameters.SuspendLayout()
        Me.grpRouteDisplay.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.pnlCapLimits.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gbxNetworkOptimizationOptions.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.gbxGeocodingErrors.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.pnlResults.SuspendLayout()
        Me.pnlLogixDesign.SuspendLayout()
        Me.gbxDistanceTable.SuspendLayout()
        Me.gbxPredictiveAnalytics.SuspendLayout()
        Me.grpAI_MachineLearningCenter.SuspendLayout()
        Me.grpTurns.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.gbxDisplayOptions.SuspendLayout()
        Me.gbxMaps.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBoundedArea.SuspendLayout()
        Me.grpBoundary.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlDisplayParameters.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.gbxObjects.SuspendLayout()
        Me.gbxReports.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.gbxModelOptions.SuspendLayout()
        Me.pnlBrief.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.gbxGeneralParameters.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbxOptimizationParameters.SuspendLayout()
        Me.gbxMasterAI_Database.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.gbxRoutingParameters.SuspendLayout()
        Me.gbxModelSettings.SuspendLayout()
        CType(Me.pnlLogixDesign_LogixAI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_Maps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAddSites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBShow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBMaps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAnalytics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBCharts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWhses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDCs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSuppliers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCrossDocks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbFleet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPorts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIntermodal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCurrentProject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRecentProject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMedium, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxDisplayParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxProjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbModelRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportMasterDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxModelOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_Simulation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_Modeler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_Analytics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_Proximity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_ModelDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_ModelSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxLogixDesignCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPopUpMaps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLogixDesign_NotUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeedLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbxLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBGreenfield, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBProximity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ModelRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_Show, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLogixDesign_Optimization, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlLogixDesign_LogixAI
        '
        Me.pnlLogixDesign_LogixAI.Location = New System.Drawing.Point(77, 44)
        Me.pnlLogixDesign_LogixAI.Name = "pnlLogixDesign_LogixAI"
        Me.pnlLogixDesign_LogixAI.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_LogixAI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_LogixAI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_LogixAI.TabStop = False
        '
        'pnlLogixDesign_Maps
        '
        Me.pnlLogixDesign_Maps.Location = New System.Drawing.Point(77, 231)
        Me.pnlLogixDesign_Maps.Name = "pnlLogixDesign_Maps"
        Me.pnlLogixDesign_Maps.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_Maps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_Maps.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_Maps.TabStop = False
        '
        'mnuMainmenu
        '
        Me.mnuMainmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomeToolStripMenuItem, Me.ProjectToolStripMenuItem, Me.EditToolStripMenuItem, Me.DataToolStripMenuItem, Me.ViewToolStripMenuItem, Me.SolveToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.mnuMainmenu.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.mnuMainmenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMainmenu.Name = "mnuMainmenu"
        Me.mnuMainmenu.Size = New System.Drawing.Size(1021, 24)
        Me.mnuMainmenu.TabIndex = 0
        Me.mnuMainmenu.Text = "mnuMainmenu"
        '
        'ProjectToolStripMenuItem
        '
        Me.ProjectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.SaveProjectToolStripMenuItem, Me.SaveSelectedOnlyToolStripMenuItem, Me.MergeToolStripMenuItem, Me.toolStripSeparator1, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.ToolStripSeparator11, Me.DemoDataToolStripMenuItem, Me.SampleDataToolStripMenuItem, Me.Upload_Demo_SampleData, Me.DemoOnlyToolStripMenuItem, Me.toolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.ProjectToolStripMenuItem.Name = "ProjectToolStripMenuItem"
        Me.ProjectToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ProjectToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ProjectToolStripMenuItem.Text = "&Project"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSiteToolStripMenuItem, Me.SaveSiteToolStripMenuItem, Me.AnySiteToolStripMenuItem, Me.DisplaySiteDetailToolStripMenuItem, Me.siteListToolStripMenuItem, Me.deleteSiteToolStripMenuItem, Me.toolStripSeparator3, Me.CopyToolStripMenuItem, Me.CopyRegionCodeName, Me.CopyRegionToSelectedSitesOnlyToolStripMenuItem, Me.EraseRegionCodeToolStripMenuItem, Me.ToolStripSeparator38, Me.LockSitesToolStripMenuItem, Me.UnLockSitesToolStripMenuItem, Me.toolStripSeparator4, Me.SelectAllToolStripMenuItem, Me.SelectSitesToolStripMenuItem, Me.DeSelectSitesToolStripMenuItem, Me.HighlightedDCsOnlyToolStripMenuItem, Me.SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem, Me.ToolStripSeparator13, Me.SortByToolStripMenuItem, Me.ToolStripSeparator39, Me.ConvertCustomerToStopDataToolStripMenuItem, Me.ClearAllRoutesToolStripMenuItem, Me.DeleteAllCustomerOrderRecordsToolStripMenuItem, Me.DeleteALLDispatchedOrdersToolStripMenuItem1})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EditToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'DataToolStripMenuItem
        '
        Me.DataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Import_LogixDataImportWizard, Me.Import_ProcessOrders, Me.ExcelDataImportTemplatesToolStripMenuItem, Me.ImportItemMasterToolStripMenuItem, Me.ImportItemMasterDataToolStripMenuItem, Me.ToolStripSeparator12, Me.ExternalLinkToolStripMenuItem, Me.InternalLinkToolStripMenuItem, Me.ToolStripSeparator14, Me.ToolStripMenuGeocode, Me.ToolStripSeparator15, Me.UpdateOrdersToolStripMenuItem, Me.ConsolidateOrdersToolStripMenuItem, Me.ContinuousMovesUpdateToolStripMenuItem, Me.ToolStripSeparator16, Me.ExportDataTxtFile})
        Me.DataToolStripMenuItem.Name = "DataToolStripMenuItem"
        Me.DataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DataToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DataToolStripMenuItem.Text = "&Data"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.SearchToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem, Me.ToolStripSeparator43, Me.RegisteredUserToolStripMenuItem, Me.Logix_ExtendedToolStripMenuItem, Me.Logix_ExtendedDetailToolStripMenuItem, Me.PremiumToolStripMenuItem, Me.ProLogixPremiumVersionToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HelpToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'Logix_ExtendedToolStripMenuItem
        '
        Me.Logix_ExtendedToolStripMenuItem.Name = "Logix_ExtendedToolStripMenuItem"
        Me.Logix_ExtendedToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Logix_ExtendedToolStripMenuItem.Text = "Logix Extended"
        Me.Logix_ExtendedToolStripMenuItem.Enabled = False
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(177, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'tbarMainTools
        '
        Me.tbarMainTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBNew, Me.TSBOpen, Me.TSBSave, Me.tsbSaveWork, Me.ToolStripSeparator6, Me.TSBShow, Me.TSBDetails, Me.TSBAdd, Me.tsbSelect, Me.tsbDeSelect, Me.TSBCopySites, Me.TSBDelete, Me.ToolStripSeparator7, Me.TSBSupplyChainOptimization, Me.TSBSelected, Me.TSBSimulation, Me.TSBService, Me.tsbDistributionOptimization, Me.TSBOptInb, Me.TSBGreenfield, Me.TSBProximity, Me.TSBCrossDock, Me.TSBRateOptimization, Me.ToolStripSeparator8, Me.TSBRouting, Me.tsbDriverSchedule, Me.TSBFleetSimulation, Me.tsbInsertRouter, Me.TSBFleetDeploy, Me.ToolStripSeparator9, Me.tsbAnalytics, Me.TSBWhatIfAnalysis, Me.TSBCharts, Me.tsbSummaryModelResults, Me.tsbDetailedModelResults, Me.ToolStripSeparator10, Me.tsbLogixDesignCenter, Me.tsbDisplayParameters, Me.TSBMaps, Me.TSBModeler, Me.TSBGeocode, Me.ToolStripSeparator21, Me.tsbSearch, Me.ToolStripSeparator22, Me.ToolStripButton1, Me.WizardToolStripButton, Me.tsbDemo, Me.ToolStripSeparator29, Me.ToolStripSeparator40, Me.DiagnosticCodeTSB})
        Me.tbarMainTools.Location = New System.Drawing.Point(0, 24)
        Me.tbarMainTools.Size = New System.Drawing.Size(1021, 25)
        Me.tbarMainTools.Name = "tbarMainTools"
        Me.tbarMainTools.TabIndex = 1
        Me.tbarMainTools.Text = "tbarMainTools"
        '
        'TSBNew
        '
        Me.TSBNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBNew.Name = "TSBNew"
        Me.TSBNew.Text = "New"
        Me.TSBNew.ToolTipText = "New"
        '
        'TSBSave
        '
        Me.TSBSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBSave.Name = "TSBSave"
        Me.TSBSave.Text = "Save"
        Me.TSBSave.ToolTipText = "Save"
        '
        'sbarStatus
        '
        Me.sbarStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
        Me.sbarStatus.Location = New System.Drawing.Point(0, 607)
        Me.sbarStatus.Size = New System.Drawing.Size(1021, 22)
        Me.sbarStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sbarStatus.Name = "sbarStatus"
        Me.sbarStatus.TabIndex = 1
        Me.sbarStatus.Text = "sbarStatus"
        '
        'pnlNavigation
        '
        Me.pnlNavigation.Controls.Add(Me.btnHideNavigation)
        Me.pnlNavigation.Controls.Add(Me.gbxModelOptions)
        Me.pnlNavigation.Controls.Add(Me.grpSolution)
        Me.pnlNavigation.Controls.Add(Me.grpDistModel)
        Me.pnlNavigation.Controls.Add(Me.grpParameters)
        Me.pnlNavigation.Controls.Add(Me.gbxModelSettings)
        Me.pnlNavigation.Controls.Add(Me.btnHide)
        Me.pnlNavigation.Controls.Add(Me.pbxModelOptions)
        Me.pnlNavigation.Controls.Add(Me.pbxDisplayParameters)
        Me.pnlNavigation.Controls.Add(Me.pbModelRefresh)
        Me.pnlNavigation.Controls.Add(Me.ModelRefresh)
        Me.pnlNavigation.Controls.Add(Me.lblBoundary)
        Me.pnlNavigation.Controls.Add(Me.lblGreenfieldOn)
        Me.pnlNavigation.Controls.Add(Me.lblHubandSpoke)
        Me.pnlNavigation.Controls.Add(Me.lblOptInbound)
        Me.pnlNavigation.Controls.Add(Me.lblProximity)
        Me.pnlNavigation.Controls.Add(Me.cbxCrossDock)
        Me.pnlNavigation.Controls.Add(Me.cbxInbound)
        Me.pnlNavigation.Controls.Add(Me.cbxBoundary)
        Me.pnlNavigation.Controls.Add(Me.cbxGreenfield)
        Me.pnlNavigation.Controls.Add(Me.cbxProximity)
        Me.pnlNavigation.Controls.Add(Me.lblQty)
        Me.pnlNavigation.Controls.Add(Me.cbxQty)
        Me.pnlNavigation.Controls.Add(Me.lblDist)
        Me.pnlNavigation.Controls.Add(Me.cbxDist)
        Me.pnlNavigation.Controls.Add(Me.lblZip)
        Me.pnlNavigation.Controls.Add(Me.cbxZip)
        Me.pnlNavigation.Controls.Add(Me.lblRates)
        Me.pnlNavigation.Controls.Add(Me.cbxRatesDistances)
        Me.pnlNavigation.Controls.Add(Me.lblDetail)
        Me.pnlNavigation.Controls.Add(Me.cbxDetail)
        Me.pnlNavigation.Controls.Add(Me.lblShowOrHide)
        Me.pnlNavigation.Controls.Add(Me.lblMiKm)
        Me.pnlNavigation.Controls.Add(Me.cbxDiagnostics)
        Me.pnlNavigation.Controls.Add(Me.lblLorRPad)
        Me.pnlNavigation.Controls.Add(Me.lblmPad)
        Me.pnlNavigation.Controls.Add(Me.cbx100pt)
        Me.pnlNavigation.Controls.Add(Me.cbxOptOn)
        Me.pnlNavigation.Controls.Add(Me.lbl47)
        Me.pnlNavigation.Controls.Add(Me.Label12)
        Me.pnlNavigation.Controls.Add(Me.Label13)
        Me.pnlNavigation.Controls.Add(Me.Label14)
        Me.pnlNavigation.Controls.Add(Me.Label15)
        Me.pnlNavigation.Controls.Add(Me.Label16)
        Me.pnlNavigation.Controls.Add(Me.lblProductNames)
        Me.pnlNavigation.Controls.Add(Me.lblSelected)
        Me.pnlNavigation.Controls.Add(Me.btnSelected)
        Me.pnlNavigation.Controls.Add(Me.lblFTorLTL)
        Me.pnlNavigation.Controls.Add(Me.btnFTorLTL)
        Me.pnlNavigation.Controls.Add(Me.lblRateOptimization)
        Me.pnlNavigation.Controls.Add(Me.btnRateOptimization)
        Me.pnlNavigation.Controls.Add(Me.lblTaskMonitor)
        Me.pnlNavigation.Controls.Add(Me.lblAvailableMemory)
        Me.pnlNavigation.Controls.Add(Me.cbxMemory)
        Me.pnlNavigation.Controls.Add(Me.lblDataAvailable)
        Me.pnlNavigation.Controls.Add(Me.lblProjectTitle)
        Me.pnlNavigation.Controls.Add(Me.tbxProjectTitle)
        Me.pnlNavigation.Controls.Add(Me.cbxMainRememberMe)
        Me.pnlNavigation.Controls.Add(Me.btnManageMyData_info)
        Me.pnlNavigation.Controls.Add(Me.lblUserName)
        Me.pnlNavigation.Controls.Add(Me.lblUSerID)
        Me.pnlNavigation.Controls.Add(Me.lblUserID2)
        Me.pnlNavigation.Controls.Add(Me.lblPassword)
        Me.pnlNavigation.Controls.Add(Me.GroupBox1)
        Me.pnlNavigation.Location = New System.Drawing.Point(0, 49)
        Me.pnlNavigation.Name = "pnlNavigation"
        Me.pnlNavigation.Size = New System.Drawing.Size(130, 572)
        Me.pnlNavigation.TabIndex = 4
        Me.pnlNavigation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNavigation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlNavigation.AutoScroll = True
        '
        'btnAddSites
        '
        Me.btnAddSites.Location = New System.Drawing.Point(151, 0)
        Me.btnAddSites.Name = "btnAddSites"
        Me.btnAddSites.Size = New System.Drawing.Size(64, 23)
        Me.btnAddSites.TabIndex = 2
        Me.btnAddSites.Text = "Add Sites"
        Me.btnAddSites.UseVisualStyleBackColor = True
        '
        'btnShowList
        '
        Me.btnShowList.Location = New System.Drawing.Point(85, 0)
        Me.btnShowList.Name = "btnShowList"
        Me.btnShowList.Size = New System.Drawing.Size(65, 23)
        Me.btnShowList.TabIndex = 1
        Me.btnShowList.Text = "Show List"
        Me.btnShowList.UseVisualStyleBackColor = True
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.GeoCodeProgressBar)
        Me.pnlMain.Controls.Add(Me.pnlDisplayParameters)
        Me.pnlMain.Controls.Add(Me.pnlModeler)
        Me.pnlMain.Controls.Add(Me.pnlBoundedArea)
        Me.pnlMain.Controls.Add(Me.grpBoundary)
        Me.pnlMain.Controls.Add(Me.lblGettingStarted)
        Me.pnlMain.Controls.Add(Me.llblNew)
        Me.pnlMain.Controls.Add(Me.pbDemo)
        Me.pnlMain.Controls.Add(Me.llblDemo)
        Me.pnlMain.Controls.Add(Me.pbCurrentProject)
        Me.pnlMain.Controls.Add(Me.llblCurrentProject)
        Me.pnlMain.Controls.Add(Me.pbRecentProject)
        Me.pnlMain.Controls.Add(Me.llblRecentProject)
        Me.pnlMain.Controls.Add(Me.PBNew)
        Me.pnlMain.Controls.Add(Me.Panel17)
        Me.pnlMain.Controls.Add(Me.PBAddSites)
        Me.pnlMain.Controls.Add(Me.PBShow)
        Me.pnlMain.Controls.Add(Me.PBDetails)
        Me.pnlMain.Controls.Add(Me.PBMaps)
        Me.pnlMain.Controls.Add(Me.PBAnalytics)
        Me.pnlMain.Controls.Add(Me.PBCharts)
        Me.pnlMain.Controls.Add(Me.PBGreenfield)
        Me.pnlMain.Controls.Add(Me.PBProximity)
        Me.pnlMain.Controls.Add(Me.PbxLogin)
        Me.pnlMain.Controls.Add(Me.PictureBox2)
        Me.pnlMain.Location = New System.Drawing.Point(130, 49)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(894, 572)
        Me.pnlMain.TabIndex = 5
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'TSBOpen
        '
        Me.TSBOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBOpen.Name = "TSBOpen"
        Me.TSBOpen.Text = "Open"
        Me.TSBOpen.ToolTipText = "Open"
        '
        'TSBDelete
        '
        Me.TSBDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBDelete.Name = "TSBDelete"
        Me.TSBDelete.Text = "Delete"
        Me.TSBDelete.ToolTipText = "Delete"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataSummaryToolStripMenuItem, Me.DataDetailToolStripMenuItem, Me.SimulationSummaryToolStripMenuItem, Me.OptimizationSummaryToolStripMenuItem, Me.SimulationDetailToolStripMenuItem, Me.OptimizationDetailToolStripMenuItem, Me.ManifestReportToolStripMenuItem, Me.ToolStripSeparator32, Me.ClipboardSummaryReport, Me.ClipboardDetailReport, Me.ToolStripSeparator33, Me.ExportModelSolution, Me.ExportMapPointSolution})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ReportsToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ReportsToolStripMenuItem.Text = "&Reports"
        '
        'siteListToolStripMenuItem
        '
        Me.siteListToolStripMenuItem.Name = "siteListToolStripMenuItem"
        Me.siteListToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.siteListToolStripMenuItem.Text = "Site List"
        '
        'deleteSiteToolStripMenuItem
        '
        Me.deleteSiteToolStripMenuItem.Name = "deleteSiteToolStripMenuItem"
        Me.deleteSiteToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.deleteSiteToolStripMenuItem.Text = "Delete Site"
        '
        'btnMaps
        '
        Me.btnMaps.Location = New System.Drawing.Point(281, 0)
        Me.btnMaps.Name = "btnMaps"
        Me.btnMaps.Size = New System.Drawing.Size(58, 23)
        Me.btnMaps.TabIndex = 4
        Me.btnMaps.Text = "Maps"
        Me.btnMaps.UseVisualStyleBackColor = True
        '
        'prnprvDialog
        '
        Me.prnprvDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prnprvDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prnprvDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.prnprvDialog.Document = Me.LSPrintDoc
        Me.prnprvDialog.Enabled = True
        Me.prnprvDialog.Name = "prnprvDialog"
        Me.prnprvDialog.Visible = False
        '
        'prnDialog
        '
        Me.prnDialog.Document = Me.LSPrintDoc
        Me.prnDialog.UseEXDialog = True
        '
        'LSPrintDoc
        '
        '
        'ImportDataLocationDialog
        '
        Me.ImportDataLocationDialog.FileName = ""
        '
        'ExportDataLocationDialog
        '
        '
        'grpSolution
        '
        Me.grpSolution.Controls.Add(Me.lbxProjects)
        Me.grpSolution.Controls.Add(Me.radDemoProjects)
        Me.grpSolution.Controls.Add(Me.radService)
        Me.grpSolution.Controls.Add(Me.radNetworkOptimization)
        Me.grpSolution.Controls.Add(Me.radSimulation)
        Me.grpSolution.Controls.Add(Me.RadFleet)
        Me.grpSolution.Controls.Add(Me.radFleetDeploy)
        Me.grpSolution.Controls.Add(Me.RadRouteOpt)
        Me.grpSolution.Controls.Add(Me.radSCModeler)
        Me.grpSolution.Controls.Add(Me.pbxProjects)
        Me.grpSolution.Location = New System.Drawing.Point(2, 97)
        Me.grpSolution.Name = "grpSolution"
        Me.grpSolution.Size = New System.Drawing.Size(128, 243)
        Me.grpSolution.TabIndex = 2
        Me.grpSolution.Text = "Solution"
        '
        'radDemoProjects
        '
        Me.radDemoProjects.Location = New System.Drawing.Point(8, 18)
        Me.radDemoProjects.Name = "radDemoProjects"
        Me.radDemoProjects.Size = New System.Drawing.Size(116, 17)
        Me.radDemoProjects.TabIndex = 0
        Me.radDemoProjects.Text = "Demo Projects"
        Me.radDemoProjects.UseVisualStyleBackColor = True
        '
        'radService
        '
        Me.radService.Location = New System.Drawing.Point(8, 39)
        Me.radService.Name = "radService"
        Me.radService.Size = New System.Drawing.Size(116, 17)
        Me.radService.TabIndex = 1
        Me.radService.Text = "Service"
        Me.radService.UseVisualStyleBackColor = True
        '
        'radNetworkOptimization
        '
        Me.radNetworkOptimization.Location = New System.Drawing.Point(8, 60)
        Me.radNetworkOptimization.Name = "radNetworkOptimization"
        Me.radNetworkOptimization.Size = New System.Drawing.Size(116, 17)
        Me.radNetworkOptimization.TabIndex = 2
        Me.radNetworkOptimization.Text = "Network Optimization"
        Me.radNetworkOptimization.UseVisualStyleBackColor = True
        '
        'radSimulation
        '
        Me.radSimulation.Location = New System.Drawing.Point(8, 81)
        Me.radSimulation.Name = "radSimulation"
        Me.radSimulation.Size = New System.Drawing.Size(116, 17)
        Me.radSimulation.TabIndex = 3
        Me.radSimulation.Text = "Simulation"
        Me.radSimulation.UseVisualStyleBackColor = True
        '
        'grpParameters
        '
        Me.grpParameters.Controls.Add(Me.btnSvcRadius_Options)
        Me.grpParameters.Controls.Add(Me.cbxSvcRadius_Options)
        Me.grpParameters.Controls.Add(Me.lblNoSites)
        Me.grpParameters.Controls.Add(Me.txtNumberSites)
        Me.grpParameters.Controls.Add(Me.lblMaxSrvRadius)
        Me.grpParameters.Controls.Add(Me.txtSrvRadius)
        Me.grpParameters.Controls.Add(Me.lblSimWhsFx)
        Me.grpParameters.Controls.Add(Me.txtOptWhsFx)
        Me.grpParameters.Controls.Add(Me.lblSimWhsVr)
        Me.grpParameters.Controls.Add(Me.txtOptWhsVr)
        Me.grpParameters.Controls.Add(Me.lblSimTransCost)
        Me.grpParameters.Controls.Add(Me.txtOptTransCost)
        Me.grpParameters.Controls.Add(Me.lblSimPrdtCost)
        Me.grpParameters.Controls.Add(Me.txtOptPrdtCost)
        Me.grpParameters.Controls.Add(Me.lblDisplayRegion)
        Me.grpParameters.Controls.Add(Me.txtDisplayRegion)
        Me.grpParameters.Controls.Add(Me.lblDisplayProduct)
        Me.grpParameters.Controls.Add(Me.txtDisplayProduct)
        Me.grpParameters.Controls.Add(Me.lblDisplayGroup)
        Me.grpParameters.Controls.Add(Me.cbx1)
        Me.grpParameters.Controls.Add(Me.cbx2)
        Me.grpParameters.Controls.Add(Me.cbx3)
        Me.grpParameters.Controls.Add(Me.cbx4)
        Me.grpParameters.Controls.Add(Me.cbx5)
        Me.grpParameters.Controls.Add(Me.lblClearAllCustomers)
        Me.grpParameters.Controls.Add(Me.grpConfidenceLevel)
        Me.grpParameters.Location = New System.Drawing.Point(1, 295)
        Me.grpParameters.Name = "grpParameters"
        Me.grpParameters.Size = New System.Drawing.Size(128, 370)
        Me.grpParameters.TabIndex = 4
        Me.grpParameters.Text = "Parameters"
        '
        'txtNumberSites
        '
        Me.txtNumberSites.Location = New System.Drawing.Point(76, 66)
        Me.txtNumberSites.Name = "txtNumberSites"
        Me.txtNumberSites.Size = New System.Drawing.Size(44, 20)
        Me.txtNumberSites.TabIndex = 3
        '
        'lblNoSites
        '
        Me.lblNoSites.Location = New System.Drawing.Point(8, 66)
        Me.lblNoSites.Name = "lblNoSites"
        Me.lblNoSites.Size = New System.Drawing.Size(62, 15)
        Me.lblNoSites.TabIndex = 2
        Me.lblNoSites.Text = "No Sites"
        Me.lblNoSites.AutoSize = False
        '
        'txtOptWhsFx
        '
        Me.txtOptWhsFx.Location = New System.Drawing.Point(76, 114)
        Me.txtOptWhsFx.Name = "txtOptWhsFx"
        Me.txtOptWhsFx.Size = New System.Drawing.Size(44, 20)
        Me.txtOptWhsFx.TabIndex = 7
        '
        'lblSimWhsFx
        '
        Me.lblSimWhsFx.Location = New System.Drawing.Point(8, 114)
        Me.lblSimWhsFx.Name = "lblSimWhsFx"
        Me.lblSimWhsFx.Size = New System.Drawing.Size(62, 15)
        Me.lblSimWhsFx.TabIndex = 6
        Me.lblSimWhsFx.Text = "0"
        Me.lblSimWhsFx.AutoSize = False
        '
        'txtSrvRadius
        '
        Me.txtSrvRadius.Location = New System.Drawing.Point(76, 90)
        Me.txtSrvRadius.Name = "txtSrvRadius"
        Me.txtSrvRadius.Size = New System.Drawing.Size(44, 20)
        Me.txtSrvRadius.TabIndex = 5
        '
        'lblMaxSrvRadius
        '
        Me.lblMaxSrvRadius.Location = New System.Drawing.Point(8, 90)
        Me.lblMaxSrvRadius.Name = "lblMaxSrvRadius"
        Me.lblMaxSrvRadius.Size = New System.Drawing.Size(62, 15)
        Me.lblMaxSrvRadius.TabIndex = 4
        Me.lblMaxSrvRadius.Text = "Max Srv Radius"
        Me.lblMaxSrvRadius.AutoSize = False
        '
        'txtOptTransCost
        '
        Me.txtOptTransCost.Location = New System.Drawing.Point(76, 162)
        Me.txtOptTransCost.Name = "txtOptTransCost"
        Me.txtOptTransCost.Size = New System.Drawing.Size(44, 20)
        Me.txtOptTransCost.TabIndex = 11
        '
        'lblSimTransCost
        '
        Me.lblSimTransCost.Location = New System.Drawing.Point(8, 162)
        Me.lblSimTransCost.Name = "lblSimTransCost"
        Me.lblSimTransCost.Size = New System.Drawing.Size(62, 15)
        Me.lblSimTransCost.TabIndex = 10
        Me.lblSimTransCost.Text = "0"
        Me.lblSimTransCost.AutoSize = False
        '
        'txtDisplayRegion
        '
        Me.txtDisplayRegion.Location = New System.Drawing.Point(76, 210)
        Me.txtDisplayRegion.Name = "txtDisplayRegion"
        Me.txtDisplayRegion.Size = New System.Drawing.Size(44, 20)
        Me.txtDisplayRegion.TabIndex = 15
        Me.txtDisplayRegion.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radDataMgmt)
        Me.GroupBox1.Controls.Add(Me.radOptimize)
        Me.GroupBox1.Controls.Add(Me.radTryAnotherSolution)
        Me.GroupBox1.Controls.Add(Me.txtProject)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2009)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(124, 128)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.Text = "Group Box1"
        '
        'radTryAnotherSolution
        '
        Me.radTryAnotherSolution.Location = New System.Drawing.Point(8, 60)
        Me.radTryAnotherSolution.Name = "radTryAnotherSolution"
        Me.radTryAnotherSolution.Size = New System.Drawing.Size(116, 17)
        Me.radTryAnotherSolution.TabIndex = 2
        Me.radTryAnotherSolution.Text = "Try Another Solution"
        Me.radTryAnotherSolution.UseVisualStyleBackColor = True
        '
        'radOptimize
        '
        Me.radOptimize.Location = New System.Drawing.Point(8, 39)
        Me.radOptimize.Name = "radOptimize"
        Me.radOptimize.Size = New System.Drawing.Size(116, 17)
        Me.radOptimize.TabIndex = 1
        Me.radOptimize.Text = "Optimize"
        Me.radOptimize.UseVisualStyleBackColor = True
        '
        'radDataMgmt
        '
        Me.radDataMgmt.Location = New System.Drawing.Point(8, 18)
        Me.radDataMgmt.Name = "radDataMgmt"
        Me.radDataMgmt.Size = New System.Drawing.Size(116, 17)
        Me.radDataMgmt.TabIndex = 0
        Me.radDataMgmt.Text = "Data Mgmt"
        Me.radDataMgmt.UseVisualStyleBackColor = True
        '
        'txtProject
        '
        Me.txtProject.Location = New System.Drawing.Point(8, 81)
        Me.txtProject.Name = "txtProject"
        Me.txtProject.Size = New System.Drawing.Size(110, 40)
        Me.txtProject.TabIndex = 3
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsCurrentSolution, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 629)
        Me.StatusStrip1.Size = New System.Drawing.Size(1021, 22)
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsCurrentSolution
        '
        Me.tsCurrentSolution.Name = "tsCurrentSolution"
        Me.tsCurrentSolution.Size = New System.Drawing.Size(600, 17)
        Me.tsCurrentSolution.Spring = True
        Me.tsCurrentSolution.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDataMgmt
        '
        Me.pnlDataMgmt.Controls.Add(Me.btnNew)
        Me.pnlDataMgmt.Controls.Add(Me.btnShowList)
        Me.pnlDataMgmt.Controls.Add(Me.btnAddSites)
        Me.pnlDataMgmt.Controls.Add(Me.btnCopySites)
        Me.pnlDataMgmt.Controls.Add(Me.btnMaps)
        Me.pnlDataMgmt.Location = New System.Drawing.Point(630, 0)
        Me.pnlDataMgmt.Name = "pnlDataMgmt"
        Me.pnlDataMgmt.Size = New System.Drawing.Size(345, 24)
        Me.pnlDataMgmt.TabIndex = 1
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'SolveToolStripMenuItem
        '
        Me.SolveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptimizeToolStripMenuItem1, Me.SimulationToolStripMenuItem, Me.ToolStripSeparator23, Me.RouteOptimizationToolStripMenuItem, Me.RouteInsertionToolStripMenuItem, Me.FleetSimulationToolStripMenuItem, Me.FleetOptimizationToolStripMenuItem, Me.DriverAndFleetScheduleToolStripMenuItem, Me.DispatchRoutesToolStripMenuItem1, Me.ToolStripSeparator31, Me.RateOptimizationToolStripMenuItem, Me.ContinuousMoveOptimizationToolStripMenuItem, Me.ToolStripSeparator24, Me.AnalysisToolStripMenuItem, Me.WhatifAnalysisToolStripMenuItem, Me.RLS_Solve, Me.RLS_Analysis})
        Me.SolveToolStripMenuItem.Name = "SolveToolStripMenuItem"
        Me.SolveToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SolveToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.SolveToolStripMenuItem.Text = "&Solve"
        '
        'txtOptWhsVr
        '
        Me.txtOptWhsVr.Location = New System.Drawing.Point(76, 138)
        Me.txtOptWhsVr.Name = "txtOptWhsVr"
        Me.txtOptWhsVr.Size = New System.Drawing.Size(44, 20)
        Me.txtOptWhsVr.TabIndex = 9
        '
        'lblSimWhsVr
        '
        Me.lblSimWhsVr.Location = New System.Drawing.Point(8, 138)
        Me.lblSimWhsVr.Name = "lblSimWhsVr"
        Me.lblSimWhsVr.Size = New System.Drawing.Size(62, 15)
        Me.lblSimWhsVr.TabIndex = 8
        Me.lblSimWhsVr.Text = "0"
        Me.lblSimWhsVr.AutoSize = False
        '
        'txtOptPrdtCost
        '
        Me.txtOptPrdtCost.Location = New System.Drawing.Point(76, 186)
        Me.txtOptPrdtCost.Name = "txtOptPrdtCost"
        Me.txtOptPrdtCost.Size = New System.Drawing.Size(44, 20)
        Me.txtOptPrdtCost.TabIndex = 13
        '
        'lblSimPrdtCost
        '
        Me.lblSimPrdtCost.Location = New System.Drawing.Point(8, 186)
        Me.lblSimPrdtCost.Name = "lblSimPrdtCost"
        Me.lblSimPrdtCost.Size = New System.Drawing.Size(62, 15)
        Me.lblSimPrdtCost.TabIndex = 12
        Me.lblSimPrdtCost.Text = "0"
        Me.lblSimPrdtCost.AutoSize = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(110, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Label3"
        Me.Label3.AutoSize = False
        Me.Label3.Visible = False
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(110, 23)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(104, 45)
        Me.TrackBar1.TabIndex = 3
        Me.TrackBar1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Label4"
        Me.Label4.AutoSize = False
        Me.Label4.Visible = False
        '
        'lblConfidenceLevel
        '
        Me.lblConfidenceLevel.Location = New System.Drawing.Point(4, 4)
        Me.lblConfidenceLevel.Name = "lblConfidenceLevel"
        Me.lblConfidenceLevel.Size = New System.Drawing.Size(100, 15)
        Me.lblConfidenceLevel.TabIndex = 0
        Me.lblConfidenceLevel.Text = "Confidence Level"
        Me.lblConfidenceLevel.AutoSize = False
        Me.lblConfidenceLevel.Visible = False
        '
        'grpDistModel
        '
        Me.grpDistModel.Controls.Add(Me.radModel3)
        Me.grpDistModel.Controls.Add(Me.radCrossDockPooling)
        Me.grpDistModel.Controls.Add(Me.radSampleData)
        Me.grpDistModel.Controls.Add(Me.RadOutbXDock)
        Me.grpDistModel.Controls.Add(Me.RadInbXDock)
        Me.grpDistModel.Controls.Add(Me.pnlResults)
        Me.grpDistModel.Location = New System.Drawing.Point(2, 97)
        Me.grpDistModel.Name = "grpDistModel"
        Me.grpDistModel.Size = New System.Drawing.Size(128, 243)
        Me.grpDistModel.TabIndex = 3
        Me.grpDistModel.Text = "Dist Model"
        '
        'radModel3
        '
        Me.radModel3.Location = New System.Drawing.Point(8, 18)
        Me.radModel3.Name = "radModel3"
        Me.radModel3.Size = New System.Drawing.Size(116, 17)
        Me.radModel3.TabIndex = 0
        Me.radModel3.Text = "Model3"
        Me.radModel3.UseVisualStyleBackColor = True
        '
        'radCrossDockPooling
        '
        Me.radCrossDockPooling.Location = New System.Drawing.Point(8, 39)
        Me.radCrossDockPooling.Name = "radCrossDockPooling"
        Me.radCrossDockPooling.Size = New System.Drawing.Size(116, 17)
        Me.radCrossDockPooling.TabIndex = 1
        Me.radCrossDockPooling.Text = "Cross Dock Pooling"
        Me.radCrossDockPooling.UseVisualStyleBackColor = True
        '
        'radSampleData
        '
        Me.radSampleData.Location = New System.Drawing.Point(8, 60)
        Me.radSampleData.Name = "radSampleData"
        Me.radSampleData.Size = New System.Drawing.Size(116, 17)
        Me.radSampleData.TabIndex = 2
        Me.radSampleData.Text = "Sample Data"
        Me.radSampleData.UseVisualStyleBackColor = True
        '
        'grpConfidenceLevel
        '
        Me.grpConfidenceLevel.Controls.Add(Me.lblConfidenceLevel)
        Me.grpConfidenceLevel.Controls.Add(Me.Label3)
        Me.grpConfidenceLevel.Controls.Add(Me.Label4)
        Me.grpConfidenceLevel.Controls.Add(Me.TrackBar1)
        Me.grpConfidenceLevel.Location = New System.Drawing.Point(8, 319)
        Me.grpConfidenceLevel.Name = "grpConfidenceLevel"
        Me.grpConfidenceLevel.Size = New System.Drawing.Size(224, 76)
        Me.grpConfidenceLevel.TabIndex = 25
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(26, 0)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(58, 23)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'llblDemo
        '
        Me.llblDemo.Location = New System.Drawing.Point(75, 65)
        Me.llblDemo.Name = "llblDemo"
        Me.llblDemo.Size = New System.Drawing.Size(200, 15)
        Me.llblDemo.TabIndex = 8
        Me.llblDemo.Text = "Demo"
        Me.llblDemo.AutoSize = False
        Me.llblDemo.TabStop = True
        '
        'llblDataMgmtNext
        '
        Me.llblDataMgmtNext.Location = New System.Drawing.Point(110, 23)
        Me.llblDataMgmtNext.Name = "llblDataMgmtNext"
        Me.llblDataMgmtNext.Size = New System.Drawing.Size(90, 15)
        Me.llblDataMgmtNext.TabIndex = 3
        Me.llblDataMgmtNext.Text = "Data Mgmt Next"
        Me.llblDataMgmtNext.AutoSize = False
        Me.llblDataMgmtNext.TabStop = True
        '
        'lbxProjects
        '
        Me.lbxProjects.Location = New System.Drawing.Point(8, 18)
        Me.lbxProjects.Name = "lbxProjects"
        Me.lbxProjects.Size = New System.Drawing.Size(116, 220)
        Me.lbxProjects.TabIndex = 8
        Me.lbxProjects.FormattingEnabled = True
        '
        'llblOptimize
        '
        Me.llblOptimize.Location = New System.Drawing.Point(4, 42)
        Me.llblOptimize.Name = "llblOptimize"
        Me.llblOptimize.Size = New System.Drawing.Size(90, 15)
        Me.llblOptimize.TabIndex = 4
        Me.llblOptimize.Text = "Optimize"
        Me.llblOptimize.AutoSize = False
        Me.llblOptimize.TabStop = True
        '
        'TSBCharts
        '
        Me.TSBCharts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBCharts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBCharts.Name = "TSBCharts"
        Me.TSBCharts.Text = "Charts"
        Me.TSBCharts.ToolTipText = "Charts"
        '
        'TSBShow
        '
        Me.TSBShow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBShow.Name = "TSBShow"
        Me.TSBShow.Text = "Show"
        Me.TSBShow.ToolTipText = "Show"
        '
        'TSBAdd
        '
        Me.TSBAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBAdd.Name = "TSBAdd"
        Me.TSBAdd.Text = "Add"
        Me.TSBAdd.ToolTipText = "Add"
        '
        'TSBDetails
        '
        Me.TSBDetails.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBDetails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBDetails.Name = "TSBDetails"
        Me.TSBDetails.Text = "Details"
        Me.TSBDetails.ToolTipText = "Details"
        '
        'AddSiteToolStripMenuItem
        '
        Me.AddSiteToolStripMenuItem.Name = "AddSiteToolStripMenuItem"
        Me.AddSiteToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddSiteToolStripMenuItem.Text = "Add Site"
        '
        'SaveSiteToolStripMenuItem
        '
        Me.SaveSiteToolStripMenuItem.Name = "SaveSiteToolStripMenuItem"
        Me.SaveSiteToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveSiteToolStripMenuItem.Text = "Save Site"
        '
        'AnalysisToolStripMenuItem
        '
        Me.AnalysisToolStripMenuItem.Name = "AnalysisToolStripMenuItem"
        Me.AnalysisToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AnalysisToolStripMenuItem.Text = "Analysis"
        '
        'TSBSupplyChainOptimization
        '
        Me.TSBSupplyChainOptimization.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBSupplyChainOptimization.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBSupplyChainOptimization.Name = "TSBSupplyChainOptimization"
        Me.TSBSupplyChainOptimization.Text = "Supply Chain Optimization"
        Me.TSBSupplyChainOptimization.ToolTipText = "Supply Chain Optimization"
        '
        'tsbDistributionOptimization
        '
        Me.tsbDistributionOptimization.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDistributionOptimization.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDistributionOptimization.Name = "tsbDistributionOptimization"
        Me.tsbDistributionOptimization.Text = "Distribution Optimization"
        Me.tsbDistributionOptimization.ToolTipText = "Distribution Optimization"
        '
        'TSBSimulation
        '
        Me.TSBSimulation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBSimulation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBSimulation.Name = "TSBSimulation"
        Me.TSBSimulation.Text = "Simulation"
        Me.TSBSimulation.ToolTipText = "Simulation"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'TSBSelected
        '
        Me.TSBSelected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBSelected.Name = "TSBSelected"
        Me.TSBSelected.Text = "Selected"
        Me.TSBSelected.ToolTipText = "Selected"
        '
        'tsbSummaryModelResults
        '
        Me.tsbSummaryModelResults.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSummaryModelResults.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSummaryModelResults.Name = "tsbSummaryModelResults"
        Me.tsbSummaryModelResults.Text = "Summary Model Results"
        Me.tsbSummaryModelResults.ToolTipText = "Summary Model Results"
        '
        'TSBService
        '
        Me.TSBService.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBService.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBService.Name = "TSBService"
        Me.TSBService.Text = "Service"
        Me.TSBService.ToolTipText = "Service"
        '
        'lblSimCost
        '
        Me.lblSimCost.Location = New System.Drawing.Point(4, 23)
        Me.lblSimCost.Name = "lblSimCost"
        Me.lblSimCost.Size = New System.Drawing.Size(100, 15)
        Me.lblSimCost.TabIndex = 2
        Me.lblSimCost.Text = "0"
        Me.lblSimCost.AutoSize = False
        '
        'txtOptCost
        '
        Me.txtOptCost.Location = New System.Drawing.Point(110, 23)
        Me.txtOptCost.Name = "txtOptCost"
        Me.txtOptCost.Size = New System.Drawing.Size(60, 20)
        Me.txtOptCost.TabIndex = 3
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCopyLatLong, Me.tsmCopyProductData, Me.tsmCopyEntireSiteRecord})
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'TSBGeocode
        '
        Me.TSBGeocode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBGeocode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBGeocode.Name = "TSBGeocode"
        Me.TSBGeocode.Text = "Geocode"
        Me.TSBGeocode.ToolTipText = "Geocode"
        '
        'GeoCodeProgressBar
        '
        Me.GeoCodeProgressBar.Location = New System.Drawing.Point(780, 548)
        Me.GeoCodeProgressBar.Name = "GeoCodeProgressBar"
        Me.GeoCodeProgressBar.Size = New System.Drawing.Size(100, 15)
        Me.GeoCodeProgressBar.TabIndex = 0
        Me.GeoCodeProgressBar.Visible = False
        '
        'ImportExcelDataDialog
        '
        Me.ImportExcelDataDialog.FileName = ""
        '
        'Upload_Demo_SampleData
        '
        Me.Upload_Demo_SampleData.Name = "Upload_Demo_SampleData"
        Me.Upload_Demo_SampleData.Size = New System.Drawing.Size(180, 22)
        Me.Upload_Demo_SampleData.Text = "Upload Demo Sample Data"
        '
        'TSBFleetSimulation
        '
        Me.TSBFleetSimulation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBFleetSimulation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBFleetSimulation.Name = "TSBFleetSimulation"
        Me.TSBFleetSimulation.Text = "Fleet Simulation"
        Me.TSBFleetSimulation.ToolTipText = "Fleet Simulation"
        '
        'RadFleet
        '
        Me.RadFleet.Location = New System.Drawing.Point(8, 102)
        Me.RadFleet.Name = "RadFleet"
        Me.RadFleet.Size = New System.Drawing.Size(116, 17)
        Me.RadFleet.TabIndex = 4
        Me.RadFleet.Text = "Fleet"
        Me.RadFleet.UseVisualStyleBackColor = True
        '
        'lblDisplayRegion
        '
        Me.lblDisplayRegion.Location = New System.Drawing.Point(8, 210)
        Me.lblDisplayRegion.Name = "lblDisplayRegion"
        Me.lblDisplayRegion.Size = New System.Drawing.Size(62, 15)
        Me.lblDisplayRegion.TabIndex = 14
        Me.lblDisplayRegion.Text = "Display Region"
        Me.lblDisplayRegion.AutoSize = False
        '
        'lblSimDCs
        '
        Me.lblSimDCs.Location = New System.Drawing.Point(4, 47)
        Me.lblSimDCs.Name = "lblSimDCs"
        Me.lblSimDCs.Size = New System.Drawing.Size(100, 15)
        Me.lblSimDCs.TabIndex = 4
        Me.lblSimDCs.Text = "0"
        Me.lblSimDCs.AutoSize = False
        '
        'lblSimCustomers
        '
        Me.lblSimCustomers.Location = New System.Drawing.Point(4, 66)
        Me.lblSimCustomers.Name = "lblSimCustomers"
        Me.lblSimCustomers.Size = New System.Drawing.Size(100, 15)
        Me.lblSimCustomers.TabIndex = 6
        Me.lblSimCustomers.Text = "0"
        Me.lblSimCustomers.AutoSize = False
        '
        'lblSimSuppliers
        '
        Me.lblSimSuppliers.Location = New System.Drawing.Point(110, 66)
        Me.lblSimSuppliers.Name = "lblSimSuppliers"
        Me.lblSimSuppliers.Size = New System.Drawing.Size(100, 15)
        Me.lblSimSuppliers.TabIndex = 7
        Me.lblSimSuppliers.Text = "Sim Suppliers"
        Me.lblSimSuppliers.AutoSize = False
        '
        'lblSimInTrans
        '
        Me.lblSimInTrans.Location = New System.Drawing.Point(4, 85)
        Me.lblSimInTrans.Name = "lblSimInTrans"
        Me.lblSimInTrans.Size = New System.Drawing.Size(100, 15)
        Me.lblSimInTrans.TabIndex = 8
        Me.lblSimInTrans.Text = "Sim In Trans"
        Me.lblSimInTrans.AutoSize = False
        '
        'lblSimWhses
        '
        Me.lblSimWhses.Location = New System.Drawing.Point(110, 85)
        Me.lblSimWhses.Name = "lblSimWhses"
        Me.lblSimWhses.Size = New System.Drawing.Size(100, 15)
        Me.lblSimWhses.TabIndex = 9
        Me.lblSimWhses.Text = "Sim Whses"
        Me.lblSimWhses.AutoSize = False
        '
        'txtOptCustomers
        '
        Me.txtOptCustomers.Location = New System.Drawing.Point(4, 104)
        Me.txtOptCustomers.Name = "txtOptCustomers"
        Me.txtOptCustomers.Size = New System.Drawing.Size(60, 20)
        Me.txtOptCustomers.TabIndex = 10
        '
        'txtOptWhses
        '
        Me.txtOptWhses.Location = New System.Drawing.Point(70, 104)
        Me.txtOptWhses.Name = "txtOptWhses"
        Me.txtOptWhses.Size = New System.Drawing.Size(60, 20)
        Me.txtOptWhses.TabIndex = 11
        '
        'txtOptInTransPts
        '
        Me.txtOptInTransPts.Location = New System.Drawing.Point(136, 104)
        Me.txtOptInTransPts.Name = "txtOptInTransPts"
        Me.txtOptInTransPts.Size = New System.Drawing.Size(60, 20)
        Me.txtOptInTransPts.TabIndex = 12
        '
        'txtOptSuppliers
        '
        Me.txtOptSuppliers.Location = New System.Drawing.Point(202, 104)
        Me.txtOptSuppliers.Name = "txtOptSuppliers"
        Me.txtOptSuppliers.Size = New System.Drawing.Size(60, 20)
        Me.txtOptSuppliers.TabIndex = 13
        '
        'cbxMainOptInTransPts
        '
        Me.cbxMainOptInTransPts.Location = New System.Drawing.Point(4, 128)
        Me.cbxMainOptInTransPts.Name = "cbxMainOptInTransPts"
        Me.cbxMainOptInTransPts.Size = New System.Drawing.Size(120, 17)
        Me.cbxMainOptInTransPts.TabIndex = 14
        Me.cbxMainOptInTransPts.Text = "Main Opt In Trans Pts"
        Me.cbxMainOptInTransPts.UseVisualStyleBackColor = True
        '
        'cbxMainOptWhses
        '
        Me.cbxMainOptWhses.Location = New System.Drawing.Point(130, 128)
        Me.cbxMainOptWhses.Name = "cbxMainOptWhses"
        Me.cbxMainOptWhses.Size = New System.Drawing.Size(120, 17)
        Me.cbxMainOptWhses.TabIndex = 15
        Me.cbxMainOptWhses.Text = "Main Opt Whses"
        Me.cbxMainOptWhses.UseVisualStyleBackColor = True
        '
        'cbxMainOptSuppliers
        '
        Me.cbxMainOptSuppliers.Location = New System.Drawing.Point(4, 149)
        Me.cbxMainOptSuppliers.Name = "cbxMainOptSuppliers"
        Me.cbxMainOptSuppliers.Size = New System.Drawing.Size(120, 17)
        Me.cbxMainOptSuppliers.TabIndex = 16
        Me.cbxMainOptSuppliers.Text = "Main Opt Suppliers"
        Me.cbxMainOptSuppliers.UseVisualStyleBackColor = True
        '
        'cbxMainSimInTransPts
        '
        Me.cbxMainSimInTransPts.Location = New System.Drawing.Point(130, 149)
        Me.cbxMainSimInTransPts.Name = "cbxMainSimInTransPts"
        Me.cbxMainSimInTransPts.Size = New System.Drawing.Size(120, 17)
        Me.cbxMainSimInTransPts.TabIndex = 17
        Me.cbxMainSimInTransPts.Text = "Main Sim In Trans Pts"
        Me.cbxMainSimInTransPts.UseVisualStyleBackColor = True
        '
        'cbxMainSimWhses
        '
        Me.cbxMainSimWhses.Location = New System.Drawing.Point(4, 170)
        Me.cbxMainSimWhses.Name = "cbxMainSimWhses"
        Me.cbxMainSimWhses.Size = New System.Drawing.Size(120, 17)
        Me.cbxMainSimWhses.TabIndex = 18
        Me.cbxMainSimWhses.Text = "Main Sim Whses"
        Me.cbxMainSimWhses.UseVisualStyleBackColor = True
        '
        'cbxMainSimSuppliers
        '
        Me.cbxMainSimSuppliers.Location = New System.Drawing.Point(130, 170)
        Me.cbxMainSimSuppliers.Name = "cbxMainSimSuppliers"
        Me.cbxMainSimSuppliers.Size = New System.Drawing.Size(120, 17)
        Me.cbxMainSimSuppliers.TabIndex = 19
        Me.cbxMainSimSuppliers.Text = "Main Sim Suppliers"
        Me.cbxMainSimSuppliers.UseVisualStyleBackColor = True
        '
        'PBAddSites
        '
        Me.PBAddSites.Location = New System.Drawing.Point(20, 485)
        Me.PBAddSites.Name = "PBAddSites"
        Me.PBAddSites.Size = New System.Drawing.Size(20, 20)
        Me.PBAddSites.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBAddSites.TabStop = False
        '
        'PBShow
        '
        Me.PBShow.Location = New System.Drawing.Point(44, 485)
        Me.PBShow.Name = "PBShow"
        Me.PBShow.Size = New System.Drawing.Size(20, 20)
        Me.PBShow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBShow.TabStop = False
        '
        'PBDetails
        '
        Me.PBDetails.Location = New System.Drawing.Point(68, 485)
        Me.PBDetails.Name = "PBDetails"
        Me.PBDetails.Size = New System.Drawing.Size(20, 20)
        Me.PBDetails.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBDetails.TabStop = False
        '
        'RadOptimizeNext
        '
        Me.RadOptimizeNext.Location = New System.Drawing.Point(4, 82)
        Me.RadOptimizeNext.Name = "RadOptimizeNext"
        Me.RadOptimizeNext.Size = New System.Drawing.Size(120, 17)
        Me.RadOptimizeNext.TabIndex = 8
        Me.RadOptimizeNext.Text = "Optimize Next"
        Me.RadOptimizeNext.UseVisualStyleBackColor = True
        '
        'PBMaps
        '
        Me.PBMaps.Location = New System.Drawing.Point(92, 485)
        Me.PBMaps.Name = "PBMaps"
        Me.PBMaps.Size = New System.Drawing.Size(20, 20)
        Me.PBMaps.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBMaps.TabStop = False
        '
        'PBAnalytics
        '
        Me.PBAnalytics.Location = New System.Drawing.Point(116, 485)
        Me.PBAnalytics.Name = "PBAnalytics"
        Me.PBAnalytics.Size = New System.Drawing.Size(20, 20)
        Me.PBAnalytics.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBAnalytics.TabStop = False
        '
        'PBCharts
        '
        Me.PBCharts.Location = New System.Drawing.Point(140, 485)
        Me.PBCharts.Name = "PBCharts"
        Me.PBCharts.Size = New System.Drawing.Size(20, 20)
        Me.PBCharts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBCharts.TabStop = False
        '
        'lblManagingYourData
        '
        Me.lblManagingYourData.Location = New System.Drawing.Point(4, 4)
        Me.lblManagingYourData.Name = "lblManagingYourData"
        Me.lblManagingYourData.Size = New System.Drawing.Size(100, 15)
        Me.lblManagingYourData.TabIndex = 0
        Me.lblManagingYourData.Text = "Managing Your Data"
        Me.lblManagingYourData.AutoSize = False
        '
        'lblTryAnotherSolution
        '
        Me.lblTryAnotherSolution.Location = New System.Drawing.Point(110, 4)
        Me.lblTryAnotherSolution.Name = "lblTryAnotherSolution"
        Me.lblTryAnotherSolution.Size = New System.Drawing.Size(100, 15)
        Me.lblTryAnotherSolution.TabIndex = 1
        Me.lblTryAnotherSolution.Text = "Try Another Solution"
        Me.lblTryAnotherSolution.AutoSize = False
        '
        'lblOptimizingYourSupplyChain
        '
        Me.lblOptimizingYourSupplyChain.Location = New System.Drawing.Point(4, 23)
        Me.lblOptimizingYourSupplyChain.Name = "lblOptimizingYourSupplyChain"
        Me.lblOptimizingYourSupplyChain.Size = New System.Drawing.Size(100, 15)
        Me.lblOptimizingYourSupplyChain.TabIndex = 2
        Me.lblOptimizingYourSupplyChain.Text = "Optimizing Your Supply Chain"
        Me.lblOptimizingYourSupplyChain.AutoSize = False
        '
        'RadTASOMSC
        '
        Me.RadTASOMSC.Location = New System.Drawing.Point(4, 61)
        Me.RadTASOMSC.Name = "RadTASOMSC"
        Me.RadTASOMSC.Size = New System.Drawing.Size(120, 17)
        Me.RadTASOMSC.TabIndex = 6
        Me.RadTASOMSC.Text = "TASOMSC"
        Me.RadTASOMSC.UseVisualStyleBackColor = True
        '
        'RadTASMMD
        '
        Me.RadTASMMD.Location = New System.Drawing.Point(130, 61)
        Me.RadTASMMD.Name = "RadTASMMD"
        Me.RadTASMMD.Size = New System.Drawing.Size(120, 17)
        Me.RadTASMMD.TabIndex = 7
        Me.RadTASMMD.Text = "TASMMD"
        Me.RadTASMMD.UseVisualStyleBackColor = True
        '
        'lbl47
        '
        Me.lbl47.Location = New System.Drawing.Point(2, 1493)
        Me.lbl47.Name = "lbl47"
        Me.lbl47.Size = New System.Drawing.Size(60, 15)
        Me.lbl47.TabIndex = 38
        Me.lbl47.Text = "47"
        Me.lbl47.AutoSize = False
        '
        'lblDisplayProduct
        '
        Me.lblDisplayProduct.Location = New System.Drawing.Point(8, 234)
        Me.lblDisplayProduct.Name = "lblDisplayProduct"
        Me.lblDisplayProduct.Size = New System.Drawing.Size(62, 15)
        Me.lblDisplayProduct.TabIndex = 16
        Me.lblDisplayProduct.Text = "Display Product"
        Me.lblDisplayProduct.AutoSize = False
        '
        'txtDisplayProduct
        '
        Me.txtDisplayProduct.Location = New System.Drawing.Point(76, 234)
        Me.txtDisplayProduct.Name = "txtDisplayProduct"
        Me.txtDisplayProduct.Size = New System.Drawing.Size(44, 20)
        Me.txtDisplayProduct.TabIndex = 17
        Me.txtDisplayProduct.Visible = False
        '
        'llblShow
        '
        Me.llblShow.Location = New System.Drawing.Point(100, 42)
        Me.llblShow.Name = "llblShow"
        Me.llblShow.Size = New System.Drawing.Size(90, 15)
        Me.llblShow.TabIndex = 5
        Me.llblShow.Text = "Show"
        Me.llblShow.AutoSize = False
        Me.llblShow.TabStop = True
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'TSBFleetDeploy
        '
        Me.TSBFleetDeploy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBFleetDeploy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBFleetDeploy.Name = "TSBFleetDeploy"
        Me.TSBFleetDeploy.Text = "Fleet Deploy"
        Me.TSBFleetDeploy.ToolTipText = "Fleet Deploy"
        '
        'radFleetDeploy
        '
        Me.radFleetDeploy.Location = New System.Drawing.Point(8, 123)
        Me.radFleetDeploy.Name = "radFleetDeploy"
        Me.radFleetDeploy.Size = New System.Drawing.Size(116, 17)
        Me.radFleetDeploy.TabIndex = 5
        Me.radFleetDeploy.Text = "Fleet Deploy"
        Me.radFleetDeploy.UseVisualStyleBackColor = True
        '
        'TSBGreenfield
        '
        Me.TSBGreenfield.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBGreenfield.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBGreenfield.Name = "TSBGreenfield"
        Me.TSBGreenfield.Text = "Greenfield"
        Me.TSBGreenfield.ToolTipText = "Greenfield"
        '
        'SearchBox
        '
        Me.SearchBox.Location = New System.Drawing.Point(446, 3)
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(182, 20)
        Me.SearchBox.TabIndex = 0
        Me.SearchBox.Visible = False
        '
        'lblBoundary
        '
        Me.lblBoundary.Location = New System.Drawing.Point(54, 949)
        Me.lblBoundary.Name = "lblBoundary"
        Me.lblBoundary.Size = New System.Drawing.Size(60, 15)
        Me.lblBoundary.TabIndex = 11
        Me.lblBoundary.Text = "Boundary"
        Me.lblBoundary.AutoSize = False
        '
        'lblMainSimCO2
        '
        Me.lblMainSimCO2.Location = New System.Drawing.Point(4, 191)
        Me.lblMainSimCO2.Name = "lblMainSimCO2"
        Me.lblMainSimCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainSimCO2.TabIndex = 20
        Me.lblMainSimCO2.Text = "0"
        Me.lblMainSimCO2.AutoSize = False
        '
        'Label142
        '
        Me.Label142.Location = New System.Drawing.Point(110, 191)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(100, 15)
        Me.Label142.TabIndex = 21
        Me.Label142.Text = "Label142"
        Me.Label142.AutoSize = False
        '
        'lblMainOptCO2
        '
        Me.lblMainOptCO2.Location = New System.Drawing.Point(4, 210)
        Me.lblMainOptCO2.Name = "lblMainOptCO2"
        Me.lblMainOptCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainOptCO2.TabIndex = 22
        Me.lblMainOptCO2.Text = "0"
        Me.lblMainOptCO2.AutoSize = False
        '
        'DefaultsToolStripMenuItem
        '
        Me.DefaultsToolStripMenuItem.Name = "DefaultsToolStripMenuItem"
        Me.DefaultsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DefaultsToolStripMenuItem.Text = "Defaults"
        '
        'FreightRatesToolStripMenuItem
        '
        Me.FreightRatesToolStripMenuItem.Name = "FreightRatesToolStripMenuItem"
        Me.FreightRatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FreightRatesToolStripMenuItem.Text = "Freight Rates"
        '
        'VehiclesToolStripMenuItem
        '
        Me.VehiclesToolStripMenuItem.Name = "VehiclesToolStripMenuItem"
        Me.VehiclesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.VehiclesToolStripMenuItem.Text = "Vehicles"
        '
        'SuppliersPlantsToolStripMenuItem
        '
        Me.SuppliersPlantsToolStripMenuItem.Name = "SuppliersPlantsToolStripMenuItem"
        Me.SuppliersPlantsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SuppliersPlantsToolStripMenuItem.Text = "Suppliers Plants"
        '
        'PortsInTransitToolStripMenuItem
        '
        Me.PortsInTransitToolStripMenuItem.Name = "PortsInTransitToolStripMenuItem"
        Me.PortsInTransitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PortsInTransitToolStripMenuItem.Text = "Ports In Transit"
        '
        'XDockToolStripMenuItem
        '
        Me.XDockToolStripMenuItem.Name = "XDockToolStripMenuItem"
        Me.XDockToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.XDockToolStripMenuItem.Text = "X Dock"
        '
        'DistributionCentersToolStripMenuItem
        '
        Me.DistributionCentersToolStripMenuItem.Name = "DistributionCentersToolStripMenuItem"
        Me.DistributionCentersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DistributionCentersToolStripMenuItem.Text = "Distribution Centers"
        '
        'CustomersToolStripMenuItem
        '
        Me.CustomersToolStripMenuItem.Name = "CustomersToolStripMenuItem"
        Me.CustomersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CustomersToolStripMenuItem.Text = "Customers"
        '
        'lblMainOptSourcesCO2
        '
        Me.lblMainOptSourcesCO2.Location = New System.Drawing.Point(110, 210)
        Me.lblMainOptSourcesCO2.Name = "lblMainOptSourcesCO2"
        Me.lblMainOptSourcesCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainOptSourcesCO2.TabIndex = 23
        Me.lblMainOptSourcesCO2.Text = "0"
        Me.lblMainOptSourcesCO2.AutoSize = False
        '
        'lblMainOptInbTransCO2
        '
        Me.lblMainOptInbTransCO2.Location = New System.Drawing.Point(4, 229)
        Me.lblMainOptInbTransCO2.Name = "lblMainOptInbTransCO2"
        Me.lblMainOptInbTransCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainOptInbTransCO2.TabIndex = 24
        Me.lblMainOptInbTransCO2.Text = "0"
        Me.lblMainOptInbTransCO2.AutoSize = False
        '
        'lblMainOptDCsCO2
        '
        Me.lblMainOptDCsCO2.Location = New System.Drawing.Point(110, 229)
        Me.lblMainOptDCsCO2.Name = "lblMainOptDCsCO2"
        Me.lblMainOptDCsCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainOptDCsCO2.TabIndex = 25
        Me.lblMainOptDCsCO2.Text = "0"
        Me.lblMainOptDCsCO2.AutoSize = False
        '
        'lblMainOptOutTransCO2
        '
        Me.lblMainOptOutTransCO2.Location = New System.Drawing.Point(4, 248)
        Me.lblMainOptOutTransCO2.Name = "lblMainOptOutTransCO2"
        Me.lblMainOptOutTransCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainOptOutTransCO2.TabIndex = 26
        Me.lblMainOptOutTransCO2.Text = "0"
        Me.lblMainOptOutTransCO2.AutoSize = False
        '
        'lblMainSimInbTransCO2
        '
        Me.lblMainSimInbTransCO2.Location = New System.Drawing.Point(110, 248)
        Me.lblMainSimInbTransCO2.Name = "lblMainSimInbTransCO2"
        Me.lblMainSimInbTransCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainSimInbTransCO2.TabIndex = 27
        Me.lblMainSimInbTransCO2.Text = "0"
        Me.lblMainSimInbTransCO2.AutoSize = False
        '
        'lblMainSimDCsCO2
        '
        Me.lblMainSimDCsCO2.Location = New System.Drawing.Point(4, 267)
        Me.lblMainSimDCsCO2.Name = "lblMainSimDCsCO2"
        Me.lblMainSimDCsCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainSimDCsCO2.TabIndex = 28
        Me.lblMainSimDCsCO2.Text = "0"
        Me.lblMainSimDCsCO2.AutoSize = False
        '
        'lblMainSimOutTransCO2
        '
        Me.lblMainSimOutTransCO2.Location = New System.Drawing.Point(110, 267)
        Me.lblMainSimOutTransCO2.Name = "lblMainSimOutTransCO2"
        Me.lblMainSimOutTransCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainSimOutTransCO2.TabIndex = 29
        Me.lblMainSimOutTransCO2.Text = "0"
        Me.lblMainSimOutTransCO2.AutoSize = False
        '
        'lblMainSimSourcesCO2
        '
        Me.lblMainSimSourcesCO2.Location = New System.Drawing.Point(4, 286)
        Me.lblMainSimSourcesCO2.Name = "lblMainSimSourcesCO2"
        Me.lblMainSimSourcesCO2.Size = New System.Drawing.Size(100, 15)
        Me.lblMainSimSourcesCO2.TabIndex = 30
        Me.lblMainSimSourcesCO2.Text = "0"
        Me.lblMainSimSourcesCO2.AutoSize = False
        '
        'cbx100pt
        '
        Me.cbx100pt.Location = New System.Drawing.Point(2, 1451)
        Me.cbx100pt.Name = "cbx100pt"
        Me.cbx100pt.Size = New System.Drawing.Size(60, 17)
        Me.cbx100pt.TabIndex = 36
        Me.cbx100pt.Text = "100pt"
        Me.cbx100pt.UseVisualStyleBackColor = True
        '
        'cbxOptOn
        '
        Me.cbxOptOn.Location = New System.Drawing.Point(2, 1472)
        Me.cbxOptOn.Name = "cbxOptOn"
        Me.cbxOptOn.Size = New System.Drawing.Size(60, 17)
        Me.cbxOptOn.TabIndex = 37
        Me.cbxOptOn.Text = "Opt On"
        Me.cbxOptOn.UseVisualStyleBackColor = True
        Me.cbxOptOn.Visible = False
        '
        'lblSelectedDC
        '
        Me.lblSelectedDC.Location = New System.Drawing.Point(4, 552)
        Me.lblSelectedDC.Name = "lblSelectedDC"
        Me.lblSelectedDC.Size = New System.Drawing.Size(100, 15)
        Me.lblSelectedDC.TabIndex = 58
        Me.lblSelectedDC.Text = "Selected DC"
        Me.lblSelectedDC.AutoSize = False
        '
        'SelectAllRecordsToolStripMenuItem
        '
        Me.SelectAllRecordsToolStripMenuItem.Name = "SelectAllRecordsToolStripMenuItem"
        Me.SelectAllRecordsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllRecordsToolStripMenuItem.Text = "Select All Records"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(177, 6)
        '
        'ExternalLinkToolStripMenuItem
        '
        Me.ExternalLinkToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UploadFreightRateMasterDataExtLinkToolStripMenuItem, Me.UploadDistanceMasterDataToolStripMenuItem, Me.ToolStripSeparator26, Me.EraseExternalRatesToolStripMenuItem, Me.EraseExternalDistanceDataToolStripMenuItem})
        Me.ExternalLinkToolStripMenuItem.Name = "ExternalLinkToolStripMenuItem"
        Me.ExternalLinkToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExternalLinkToolStripMenuItem.Text = "External Link"
        '
        'InternalLinkToolStripMenuItem
        '
        Me.InternalLinkToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RatesToolStripMenuItem1, Me.RateDataLTLTLToolStripMenuItem, Me.SupplierDataToolStripMenuItem, Me.DCDataToolStripMenuItem})
        Me.InternalLinkToolStripMenuItem.Name = "InternalLinkToolStripMenuItem"
        Me.InternalLinkToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.InternalLinkToolStripMenuItem.Text = "Internal Link"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(177, 6)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(2, 1512)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 15)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Label12"
        Me.Label12.AutoSize = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(2, 1531)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 15)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Label13"
        Me.Label13.AutoSize = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(2, 1550)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 15)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Label14"
        Me.Label14.AutoSize = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(2, 1569)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 15)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Label15"
        Me.Label15.AutoSize = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(2, 1588)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 15)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Label16"
        Me.Label16.AutoSize = False
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(177, 6)
        '
        'cbxCrossDock
        '
        Me.cbxCrossDock.Location = New System.Drawing.Point(2, 1049)
        Me.cbxCrossDock.Name = "cbxCrossDock"
        Me.cbxCrossDock.Size = New System.Drawing.Size(60, 17)
        Me.cbxCrossDock.TabIndex = 16
        Me.cbxCrossDock.Text = "Cross Dock"
        Me.cbxCrossDock.UseVisualStyleBackColor = True
        '
        'cbxInbound
        '
        Me.cbxInbound.Location = New System.Drawing.Point(2, 1070)
        Me.cbxInbound.Name = "cbxInbound"
        Me.cbxInbound.Size = New System.Drawing.Size(60, 17)
        Me.cbxInbound.TabIndex = 17
        Me.cbxInbound.Text = "Inbound"
        Me.cbxInbound.UseVisualStyleBackColor = True
        '
        'cbxBoundary
        '
        Me.cbxBoundary.Location = New System.Drawing.Point(2, 1091)
        Me.cbxBoundary.Name = "cbxBoundary"
        Me.cbxBoundary.Size = New System.Drawing.Size(60, 17)
        Me.cbxBoundary.TabIndex = 18
        Me.cbxBoundary.Text = "Boundary"
        Me.cbxBoundary.UseVisualStyleBackColor = True
        '
        'cbxGreenfield
        '
        Me.cbxGreenfield.Location = New System.Drawing.Point(2, 1112)
        Me.cbxGreenfield.Name = "cbxGreenfield"
        Me.cbxGreenfield.Size = New System.Drawing.Size(60, 17)
        Me.cbxGreenfield.TabIndex = 19
        Me.cbxGreenfield.Text = "Greenfield"
        Me.cbxGreenfield.UseVisualStyleBackColor = True
        '
        'cbxProximity
        '
        Me.cbxProximity.Location = New System.Drawing.Point(2, 1133)
        Me.cbxProximity.Name = "cbxProximity"
        Me.cbxProximity.Size = New System.Drawing.Size(60, 17)
        Me.cbxProximity.TabIndex = 20
        Me.cbxProximity.Text = "Proximity"
        Me.cbxProximity.UseVisualStyleBackColor = True
        '
        'lblProximity
        '
        Me.lblProximity.Location = New System.Drawing.Point(2, 1030)
        Me.lblProximity.Name = "lblProximity"
        Me.lblProximity.Size = New System.Drawing.Size(60, 15)
        Me.lblProximity.TabIndex = 15
        Me.lblProximity.Text = "Proximity"
        Me.lblProximity.AutoSize = False
        '
        'lblQty
        '
        Me.lblQty.Location = New System.Drawing.Point(2, 1154)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(60, 15)
        Me.lblQty.TabIndex = 21
        Me.lblQty.Text = "Qty"
        Me.lblQty.AutoSize = False
        '
        'cbxDist
        '
        Me.cbxDist.Location = New System.Drawing.Point(2, 1213)
        Me.cbxDist.Name = "cbxDist"
        Me.cbxDist.Size = New System.Drawing.Size(60, 17)
        Me.cbxDist.TabIndex = 24
        Me.cbxDist.Text = "Dist"
        Me.cbxDist.UseVisualStyleBackColor = True
        '
        'cbxZip
        '
        Me.cbxZip.Location = New System.Drawing.Point(2, 1253)
        Me.cbxZip.Name = "cbxZip"
        Me.cbxZip.Size = New System.Drawing.Size(60, 17)
        Me.cbxZip.TabIndex = 26
        Me.cbxZip.Text = "Zip"
        Me.cbxZip.UseVisualStyleBackColor = True
        '
        'cbxQty
        '
        Me.cbxQty.Location = New System.Drawing.Point(2, 1173)
        Me.cbxQty.Name = "cbxQty"
        Me.cbxQty.Size = New System.Drawing.Size(60, 17)
        Me.cbxQty.TabIndex = 22
        Me.cbxQty.Text = "Qty"
        Me.cbxQty.UseVisualStyleBackColor = True
        '
        'cbxRatesDistances
        '
        Me.cbxRatesDistances.Location = New System.Drawing.Point(2, 1293)
        Me.cbxRatesDistances.Name = "cbxRatesDistances"
        Me.cbxRatesDistances.Size = New System.Drawing.Size(60, 17)
        Me.cbxRatesDistances.TabIndex = 28
        Me.cbxRatesDistances.Text = "Rates Distances"
        Me.cbxRatesDistances.UseVisualStyleBackColor = True
        Me.cbxRatesDistances.Visible = False
        '
        'lblRates
        '
        Me.lblRates.Location = New System.Drawing.Point(2, 1274)
        Me.lblRates.Name = "lblRates"
        Me.lblRates.Size = New System.Drawing.Size(60, 15)
        Me.lblRates.TabIndex = 27
        Me.lblRates.Text = "Rates"
        Me.lblRates.AutoSize = False
        Me.lblRates.Visible = False
        '
        'lblDist
        '
        Me.lblDist.Location = New System.Drawing.Point(2, 1194)
        Me.lblDist.Name = "lblDist"
        Me.lblDist.Size = New System.Drawing.Size(60, 15)
        Me.lblDist.TabIndex = 23
        Me.lblDist.Text = "Dist"
        Me.lblDist.AutoSize = False
        Me.lblDist.Visible = False
        '
        'lblZip
        '
        Me.lblZip.Location = New System.Drawing.Point(2, 1234)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(60, 15)
        Me.lblZip.TabIndex = 25
        Me.lblZip.Text = "Zip"
        Me.lblZip.AutoSize = False
        '
        'lblDetail
        '
        Me.lblDetail.Location = New System.Drawing.Point(2, 1314)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(60, 15)
        Me.lblDetail.TabIndex = 29
        Me.lblDetail.Text = "Detail"
        Me.lblDetail.AutoSize = False
        Me.lblDetail.Visible = False
        '
        'cbxDetail
        '
        Me.cbxDetail.Location = New System.Drawing.Point(2, 1333)
        Me.cbxDetail.Name = "cbxDetail"
        Me.cbxDetail.Size = New System.Drawing.Size(60, 17)
        Me.cbxDetail.TabIndex = 30
        Me.cbxDetail.Text = "Detail"
        Me.cbxDetail.UseVisualStyleBackColor = True
        '
        'MergeToolStripMenuItem
        '
        Me.MergeToolStripMenuItem.Name = "MergeToolStripMenuItem"
        Me.MergeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MergeToolStripMenuItem.Text = "Merge"
        '
        'Import_LogixDataImportWizard
        '
        Me.Import_LogixDataImportWizard.Name = "Import_LogixDataImportWizard"
        Me.Import_LogixDataImportWizard.Size = New System.Drawing.Size(180, 22)
        Me.Import_LogixDataImportWizard.Text = "Import Logix Data Import Wizard"
        '
        'lblShowOrHide
        '
        Me.lblShowOrHide.Location = New System.Drawing.Point(2, 1354)
        Me.lblShowOrHide.Name = "lblShowOrHide"
        Me.lblShowOrHide.Size = New System.Drawing.Size(60, 15)
        Me.lblShowOrHide.TabIndex = 31
        Me.lblShowOrHide.Text = "111111111"
        Me.lblShowOrHide.AutoSize = False
        '
        'MapPaletteToolStripMenuItem
        '
        Me.MapPaletteToolStripMenuItem.Name = "MapPaletteToolStripMenuItem"
        Me.MapPaletteToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MapPaletteToolStripMenuItem.Text = "Map Palette"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(177, 6)
        '
        'AnySiteToolStripMenuItem
        '
        Me.AnySiteToolStripMenuItem.Name = "AnySiteToolStripMenuItem"
        Me.AnySiteToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AnySiteToolStripMenuItem.Text = "Any Site"
        '
        'CrossDockPoolPointOptimizationToolStripMenuItem
        '
        Me.CrossDockPoolPointOptimizationToolStripMenuItem.Name = "CrossDockPoolPointOptimizationToolStripMenuItem"
        Me.CrossDockPoolPointOptimizationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CrossDockPoolPointOptimizationToolStripMenuItem.Text = "Cross Dock Pool Point Optimization"
        '
        'lblOptSrcViolation
        '
        Me.lblOptSrcViolation.Location = New System.Drawing.Point(110, 286)
        Me.lblOptSrcViolation.Name = "lblOptSrcViolation"
        Me.lblOptSrcViolation.Size = New System.Drawing.Size(100, 15)
        Me.lblOptSrcViolation.TabIndex = 31
        Me.lblOptSrcViolation.Text = "0"
        Me.lblOptSrcViolation.AutoSize = False
        '
        'lblOptDCViolation
        '
        Me.lblOptDCViolation.Location = New System.Drawing.Point(4, 305)
        Me.lblOptDCViolation.Name = "lblOptDCViolation"
        Me.lblOptDCViolation.Size = New System.Drawing.Size(100, 15)
        Me.lblOptDCViolation.TabIndex = 32
        Me.lblOptDCViolation.Text = "0"
        Me.lblOptDCViolation.AutoSize = False
        '
        'lblSimSrcViolation
        '
        Me.lblSimSrcViolation.Location = New System.Drawing.Point(110, 305)
        Me.lblSimSrcViolation.Name = "lblSimSrcViolation"
        Me.lblSimSrcViolation.Size = New System.Drawing.Size(100, 15)
        Me.lblSimSrcViolation.TabIndex = 33
        Me.lblSimSrcViolation.Text = "0"
        Me.lblSimSrcViolation.AutoSize = False
        '
        'lblSimDCViolation
        '
        Me.lblSimDCViolation.Location = New System.Drawing.Point(4, 324)
        Me.lblSimDCViolation.Name = "lblSimDCViolation"
        Me.lblSimDCViolation.Size = New System.Drawing.Size(100, 15)
        Me.lblSimDCViolation.TabIndex = 34
        Me.lblSimDCViolation.Text = "0"
        Me.lblSimDCViolation.AutoSize = False
        '
        'llblCurrentProject
        '
        Me.llblCurrentProject.Location = New System.Drawing.Point(75, 120)
        Me.llblCurrentProject.Name = "llblCurrentProject"
        Me.llblCurrentProject.Size = New System.Drawing.Size(200, 15)
        Me.llblCurrentProject.TabIndex = 10
        Me.llblCurrentProject.Text = "Current Project"
        Me.llblCurrentProject.AutoSize = False
        Me.llblCurrentProject.TabStop = True
        '
        'lblLorRPad
        '
        Me.lblLorRPad.Location = New System.Drawing.Point(2, 1413)
        Me.lblLorRPad.Name = "lblLorRPad"
        Me.lblLorRPad.Size = New System.Drawing.Size(60, 15)
        Me.lblLorRPad.TabIndex = 34
        Me.lblLorRPad.Text = "Lor R Pad"
        Me.lblLorRPad.AutoSize = False
        '
        'lblmPad
        '
        Me.lblmPad.Location = New System.Drawing.Point(2, 1432)
        Me.lblmPad.Name = "lblmPad"
        Me.lblmPad.Size = New System.Drawing.Size(60, 15)
        Me.lblmPad.TabIndex = 35
        Me.lblmPad.Text = "Lblm Pad"
        Me.lblmPad.AutoSize = False
        '
        'RLS_Analysis
        '
        Me.RLS_Analysis.Name = "RLS_Analysis"
        Me.RLS_Analysis.Size = New System.Drawing.Size(180, 22)
        Me.RLS_Analysis.Text = "RLS Analysis"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(177, 6)
        '
        'EraseExternalRatesToolStripMenuItem
        '
        Me.EraseExternalRatesToolStripMenuItem.Name = "EraseExternalRatesToolStripMenuItem"
        Me.EraseExternalRatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EraseExternalRatesToolStripMenuItem.Text = "Erase External Rates"
        '
        'TSBWhatIfAnalysis
        '
        Me.TSBWhatIfAnalysis.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBWhatIfAnalysis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBWhatIfAnalysis.Name = "TSBWhatIfAnalysis"
        Me.TSBWhatIfAnalysis.Text = "What If Analysis"
        Me.TSBWhatIfAnalysis.ToolTipText = "What If Analysis"
        '
        'XDockForcedToolStripMenuItem
        '
        Me.XDockForcedToolStripMenuItem.Name = "XDockForcedToolStripMenuItem"
        Me.XDockForcedToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.XDockForcedToolStripMenuItem.Text = "X Dock Forced"
        '
        'InboundForcedToolStripMenuItem
        '
        Me.InboundForcedToolStripMenuItem.Name = "InboundForcedToolStripMenuItem"
        Me.InboundForcedToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.InboundForcedToolStripMenuItem.Text = "Inbound Forced"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(177, 6)
        '
        'cbxSuppliers
        '
        Me.cbxSuppliers.Location = New System.Drawing.Point(4, 83)
        Me.cbxSuppliers.Name = "cbxSuppliers"
        Me.cbxSuppliers.Size = New System.Drawing.Size(120, 17)
        Me.cbxSuppliers.TabIndex = 5
        Me.cbxSuppliers.Text = "Suppliers"
        Me.cbxSuppliers.UseVisualStyleBackColor = True
        '
        'cbxDCs
        '
        Me.cbxDCs.Location = New System.Drawing.Point(58, 354)
        Me.cbxDCs.Name = "cbxDCs"
        Me.cbxDCs.Size = New System.Drawing.Size(120, 17)
        Me.cbxDCs.TabIndex = 20
        Me.cbxDCs.Text = "DCs"
        Me.cbxDCs.UseVisualStyleBackColor = True
        '
        'cbxWhses
        '
        Me.cbxWhses.Location = New System.Drawing.Point(4, 333)
        Me.cbxWhses.Name = "cbxWhses"
        Me.cbxWhses.Size = New System.Drawing.Size(120, 17)
        Me.cbxWhses.TabIndex = 17
        Me.cbxWhses.Text = "Whses"
        Me.cbxWhses.UseVisualStyleBackColor = True
        '
        'pnlModeler
        '
        Me.pnlModeler.Controls.Add(Me.lblModeler)
        Me.pnlModeler.Controls.Add(Me.btncloseSCModeler)
        Me.pnlModeler.Controls.Add(Me.moveModeler)
        Me.pnlModeler.Controls.Add(Me.lblSCMHint)
        Me.pnlModeler.Controls.Add(Me.pbSuppliers)
        Me.pnlModeler.Controls.Add(Me.cbxSuppliers)
        Me.pnlModeler.Controls.Add(Me.lblSuppliers)
        Me.pnlModeler.Controls.Add(Me.pbPorts)
        Me.pnlModeler.Controls.Add(Me.cbxPorts)
        Me.pnlModeler.Controls.Add(Me.lblPorts)
        Me.pnlModeler.Controls.Add(Me.pbIntermodal)
        Me.pnlModeler.Controls.Add(Me.cbxIntermodal)
        Me.pnlModeler.Controls.Add(Me.lblIntermodals)
        Me.pnlModeler.Controls.Add(Me.pbCrossDocks)
        Me.pnlModeler.Controls.Add(Me.cbxXdock)
        Me.pnlModeler.Controls.Add(Me.lblCrossDocks)
        Me.pnlModeler.Controls.Add(Me.pbWhses)
        Me.pnlModeler.Controls.Add(Me.cbxWhses)
        Me.pnlModeler.Controls.Add(Me.lblWhses)
        Me.pnlModeler.Controls.Add(Me.pbDCs)
        Me.pnlModeler.Controls.Add(Me.cbxDCs)
        Me.pnlModeler.Controls.Add(Me.lblDCs)
        Me.pnlModeler.Controls.Add(Me.pbCustomers)
        Me.pnlModeler.Controls.Add(Me.cbxCustomers)
        Me.pnlModeler.Controls.Add(Me.lblCustomers)
        Me.pnlModeler.Controls.Add(Me.pbFleet)
        Me.pnlModeler.Controls.Add(Me.cbxVehicles)
        Me.pnlModeler.Controls.Add(Me.lblVehicles)
        Me.pnlModeler.Controls.Add(Me.lblSourcing)
        Me.pnlModeler.Controls.Add(Me.cbxSourcing)
        Me.pnlModeler.Controls.Add(Me.lblInventory)
        Me.pnlModeler.Controls.Add(Me.cbxInventory)
        Me.pnlModeler.Controls.Add(Me.txtModeler)
        Me.pnlModeler.Controls.Add(Me.btnSCModelerApply)
        Me.pnlModeler.Controls.Add(Me.btnSCModelerClose)
        Me.pnlModeler.Controls.Add(Me.btnmapsleft)
        Me.pnlModeler.Controls.Add(Me.btnMapSCM)
        Me.pnlModeler.Controls.Add(Me.btnMapsRight)
        Me.pnlModeler.Controls.Add(Me.WebBrowserSCM)
        Me.pnlModeler.Controls.Add(Me.btnPrevDemo)
        Me.pnlModeler.Controls.Add(Me.btnNextDemo)
        Me.pnlModeler.Location = New System.Drawing.Point(600, 2)
        Me.pnlModeler.Name = "pnlModeler"
        Me.pnlModeler.Size = New System.Drawing.Size(280, 532)
        Me.pnlModeler.TabIndex = 2
        Me.pnlModeler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlModeler.Visible = False
        '
        'lblModeler
        '
        Me.lblModeler.Location = New System.Drawing.Point(4, 4)
        Me.lblModeler.Name = "lblModeler"
        Me.lblModeler.Size = New System.Drawing.Size(100, 15)
        Me.lblModeler.TabIndex = 0
        Me.lblModeler.Text = "Modeler"
        Me.lblModeler.AutoSize = False
        '
        'pbWhses
        '
        Me.pbWhses.Location = New System.Drawing.Point(110, 281)
        Me.pbWhses.Name = "pbWhses"
        Me.pbWhses.Size = New System.Drawing.Size(48, 48)
        Me.pbWhses.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbWhses.TabStop = False
        Me.pbWhses.Visible = False
        '
        'cbxXdock
        '
        Me.cbxXdock.Location = New System.Drawing.Point(58, 229)
        Me.cbxXdock.Name = "cbxXdock"
        Me.cbxXdock.Size = New System.Drawing.Size(120, 17)
        Me.cbxXdock.TabIndex = 14
        Me.cbxXdock.Text = "Xdock"
        Me.cbxXdock.UseVisualStyleBackColor = True
        '
        'pbDCs
        '
        Me.pbDCs.Location = New System.Drawing.Point(4, 354)
        Me.pbDCs.Name = "pbDCs"
        Me.pbDCs.Size = New System.Drawing.Size(48, 48)
        Me.pbDCs.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbDCs.TabStop = False
        Me.pbDCs.Visible = False
        '
        'pbSuppliers
        '
        Me.pbSuppliers.Location = New System.Drawing.Point(110, 31)
        Me.pbSuppliers.Name = "pbSuppliers"
        Me.pbSuppliers.Size = New System.Drawing.Size(48, 48)
        Me.pbSuppliers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbSuppliers.TabStop = False
        Me.pbSuppliers.Visible = False
        '
        'pbCrossDocks
        '
        Me.pbCrossDocks.Location = New System.Drawing.Point(4, 229)
        Me.pbCrossDocks.Name = "pbCrossDocks"
        Me.pbCrossDocks.Size = New System.Drawing.Size(48, 48)
        Me.pbCrossDocks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbCrossDocks.TabStop = False
        Me.pbCrossDocks.Visible = False
        '
        'pbCustomers
        '
        Me.pbCustomers.Location = New System.Drawing.Point(110, 406)
        Me.pbCustomers.Name = "pbCustomers"
        Me.pbCustomers.Size = New System.Drawing.Size(48, 48)
        Me.pbCustomers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbCustomers.TabStop = False
        Me.pbCustomers.Visible = False
        '
        'cbxCustomers
        '
        Me.cbxCustomers.Location = New System.Drawing.Point(4, 458)
        Me.cbxCustomers.Name = "cbxCustomers"
        Me.cbxCustomers.Size = New System.Drawing.Size(120, 17)
        Me.cbxCustomers.TabIndex = 23
        Me.cbxCustomers.Text = "Customers"
        Me.cbxCustomers.UseVisualStyleBackColor = True
        '
        'cbxVehicles
        '
        Me.cbxVehicles.Location = New System.Drawing.Point(58, 479)
        Me.cbxVehicles.Name = "cbxVehicles"
        Me.cbxVehicles.Size = New System.Drawing.Size(120, 17)
        Me.cbxVehicles.TabIndex = 26
        Me.cbxVehicles.Text = "Vehicles"
        Me.cbxVehicles.UseVisualStyleBackColor = True
        '
        'pbFleet
        '
        Me.pbFleet.Location = New System.Drawing.Point(4, 479)
        Me.pbFleet.Name = "pbFleet"
        Me.pbFleet.Size = New System.Drawing.Size(48, 48)
        Me.pbFleet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbFleet.TabStop = False
        Me.pbFleet.Visible = False
        '
        'txtModeler
        '
        Me.txtModeler.Location = New System.Drawing.Point(130, 571)
        Me.txtModeler.Name = "txtModeler"
        Me.txtModeler.Size = New System.Drawing.Size(60, 20)
        Me.txtModeler.TabIndex = 32
        '
        'pbPorts
        '
        Me.pbPorts.Location = New System.Drawing.Point(4, 104)
        Me.pbPorts.Name = "pbPorts"
        Me.pbPorts.Size = New System.Drawing.Size(48, 48)
        Me.pbPorts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbPorts.TabStop = False
        Me.pbPorts.Visible = False
        '
        'radSCModeler
        '
        Me.radSCModeler.Location = New System.Drawing.Point(8, 165)
        Me.radSCModeler.Name = "radSCModeler"
        Me.radSCModeler.Size = New System.Drawing.Size(116, 17)
        Me.radSCModeler.TabIndex = 7
        Me.radSCModeler.Text = "SC Modeler"
        Me.radSCModeler.UseVisualStyleBackColor = True
        '
        'cbxPorts
        '
        Me.cbxPorts.Location = New System.Drawing.Point(58, 104)
        Me.cbxPorts.Name = "cbxPorts"
        Me.cbxPorts.Size = New System.Drawing.Size(120, 17)
        Me.cbxPorts.TabIndex = 8
        Me.cbxPorts.Text = "Ports"
        Me.cbxPorts.UseVisualStyleBackColor = True
        '
        'lblPorts
        '
        Me.lblPorts.Location = New System.Drawing.Point(4, 156)
        Me.lblPorts.Name = "lblPorts"
        Me.lblPorts.Size = New System.Drawing.Size(100, 15)
        Me.lblPorts.TabIndex = 9
        Me.lblPorts.Text = "___0"
        Me.lblPorts.AutoSize = False
        '
        'lblSuppliers
        '
        Me.lblSuppliers.Location = New System.Drawing.Point(130, 83)
        Me.lblSuppliers.Name = "lblSuppliers"
        Me.lblSuppliers.Size = New System.Drawing.Size(100, 15)
        Me.lblSuppliers.TabIndex = 6
        Me.lblSuppliers.Text = "_______0"
        Me.lblSuppliers.AutoSize = False
        '
        'lblCustomers
        '
        Me.lblCustomers.Location = New System.Drawing.Point(130, 458)
        Me.lblCustomers.Name = "lblCustomers"
        Me.lblCustomers.Size = New System.Drawing.Size(100, 15)
        Me.lblCustomers.TabIndex = 24
        Me.lblCustomers.Text = "__0"
        Me.lblCustomers.AutoSize = False
        '
        'lblVehicles
        '
        Me.lblVehicles.Location = New System.Drawing.Point(4, 531)
        Me.lblVehicles.Name = "lblVehicles"
        Me.lblVehicles.Size = New System.Drawing.Size(100, 15)
        Me.lblVehicles.TabIndex = 27
        Me.lblVehicles.Text = "_______0"
        Me.lblVehicles.AutoSize = False
        '
        'lblIntermodals
        '
        Me.lblIntermodals.Location = New System.Drawing.Point(130, 208)
        Me.lblIntermodals.Name = "lblIntermodals"
        Me.lblIntermodals.Size = New System.Drawing.Size(100, 15)
        Me.lblIntermodals.TabIndex = 12
        Me.lblIntermodals.Text = "__0"
        Me.lblIntermodals.AutoSize = False
        '
        'lblCrossDocks
        '
        Me.lblCrossDocks.Location = New System.Drawing.Point(4, 281)
        Me.lblCrossDocks.Name = "lblCrossDocks"
        Me.lblCrossDocks.Size = New System.Drawing.Size(100, 15)
        Me.lblCrossDocks.TabIndex = 15
        Me.lblCrossDocks.Text = "____0"
        Me.lblCrossDocks.AutoSize = False
        '
        'lblDCs
        '
        Me.lblDCs.Location = New System.Drawing.Point(4, 406)
        Me.lblDCs.Name = "lblDCs"
        Me.lblDCs.Size = New System.Drawing.Size(100, 15)
        Me.lblDCs.TabIndex = 21
        Me.lblDCs.Text = "____0"
        Me.lblDCs.AutoSize = False
        '
        'lblWhses
        '
        Me.lblWhses.Location = New System.Drawing.Point(130, 333)
        Me.lblWhses.Name = "lblWhses"
        Me.lblWhses.Size = New System.Drawing.Size(100, 15)
        Me.lblWhses.TabIndex = 18
        Me.lblWhses.Text = "__0"
        Me.lblWhses.AutoSize = False
        '
        'pbIntermodal
        '
        Me.pbIntermodal.Location = New System.Drawing.Point(110, 156)
        Me.pbIntermodal.Name = "pbIntermodal"
        Me.pbIntermodal.Size = New System.Drawing.Size(48, 48)
        Me.pbIntermodal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbIntermodal.TabStop = False
        Me.pbIntermodal.Visible = False
        '
        'cbxIntermodal
        '
        Me.cbxIntermodal.Location = New System.Drawing.Point(4, 208)
        Me.cbxIntermodal.Name = "cbxIntermodal"
        Me.cbxIntermodal.Size = New System.Drawing.Size(120, 17)
        Me.cbxIntermodal.TabIndex = 11
        Me.cbxIntermodal.Text = "Intermodal"
        Me.cbxIntermodal.UseVisualStyleBackColor = True
        '
        'btncloseSCModeler
        '
        Me.btncloseSCModeler.Location = New System.Drawing.Point(110, 4)
        Me.btncloseSCModeler.Name = "btncloseSCModeler"
        Me.btncloseSCModeler.Size = New System.Drawing.Size(75, 23)
        Me.btncloseSCModeler.TabIndex = 1
        Me.btncloseSCModeler.Text = "Btnclose SC Modeler"
        Me.btncloseSCModeler.UseVisualStyleBackColor = True
        '
        'RadOutbXDock
        '
        Me.RadOutbXDock.Location = New System.Drawing.Point(8, 81)
        Me.RadOutbXDock.Name = "RadOutbXDock"
        Me.RadOutbXDock.Size = New System.Drawing.Size(116, 17)
        Me.RadOutbXDock.TabIndex = 3
        Me.RadOutbXDock.Text = "Outb X Dock"
        Me.RadOutbXDock.UseVisualStyleBackColor = True
        '
        'RadInbXDock
        '
        Me.RadInbXDock.Location = New System.Drawing.Point(8, 102)
        Me.RadInbXDock.Name = "RadInbXDock"
        Me.RadInbXDock.Size = New System.Drawing.Size(116, 17)
        Me.RadInbXDock.TabIndex = 4
        Me.RadInbXDock.Text = "Inb X Dock"
        Me.RadInbXDock.UseVisualStyleBackColor = True
        '
        'ContinuousMoveOptimizationToolStripMenuItem
        '
        Me.ContinuousMoveOptimizationToolStripMenuItem.Name = "ContinuousMoveOptimizationToolStripMenuItem"
        Me.ContinuousMoveOptimizationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ContinuousMoveOptimizationToolStripMenuItem.Text = "Continuous Move Optimization"
        '
        'cbxSourcing
        '
        Me.cbxSourcing.Location = New System.Drawing.Point(4, 550)
        Me.cbxSourcing.Name = "cbxSourcing"
        Me.cbxSourcing.Size = New System.Drawing.Size(120, 17)
        Me.cbxSourcing.TabIndex = 29
        Me.cbxSourcing.Text = "Sourcing"
        Me.cbxSourcing.UseVisualStyleBackColor = True
        '
        'lblInventory
        '
        Me.lblInventory.Location = New System.Drawing.Point(130, 550)
        Me.lblInventory.Name = "lblInventory"
        Me.lblInventory.Size = New System.Drawing.Size(100, 15)
        Me.lblInventory.TabIndex = 30
        Me.lblInventory.Text = "Inventory"
        Me.lblInventory.AutoSize = False
        Me.lblInventory.Visible = False
        '
        'lblSourcing
        '
        Me.lblSourcing.Location = New System.Drawing.Point(110, 531)
        Me.lblSourcing.Name = "lblSourcing"
        Me.lblSourcing.Size = New System.Drawing.Size(100, 15)
        Me.lblSourcing.TabIndex = 28
        Me.lblSourcing.Text = "Sourcing"
        Me.lblSourcing.AutoSize = False
        Me.lblSourcing.Visible = False
        '
        'cbxInventory
        '
        Me.cbxInventory.Location = New System.Drawing.Point(4, 571)
        Me.cbxInventory.Name = "cbxInventory"
        Me.cbxInventory.Size = New System.Drawing.Size(120, 17)
        Me.cbxInventory.TabIndex = 31
        Me.cbxInventory.Text = "Inventory"
        Me.cbxInventory.UseVisualStyleBackColor = True
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'lblMiKm
        '
        Me.lblMiKm.Location = New System.Drawing.Point(2, 1373)
        Me.lblMiKm.Name = "lblMiKm"
        Me.lblMiKm.Size = New System.Drawing.Size(60, 15)
        Me.lblMiKm.TabIndex = 32
        Me.lblMiKm.Text = "Mi"
        Me.lblMiKm.AutoSize = False
        '
        'tsbSelect
        '
        Me.tsbSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelect.Name = "tsbSelect"
        Me.tsbSelect.Text = "Select"
        Me.tsbSelect.ToolTipText = "Select"
        '
        'cbxDiagnostics
        '
        Me.cbxDiagnostics.Location = New System.Drawing.Point(2, 1392)
        Me.cbxDiagnostics.Name = "cbxDiagnostics"
        Me.cbxDiagnostics.Size = New System.Drawing.Size(60, 17)
        Me.cbxDiagnostics.TabIndex = 33
        Me.cbxDiagnostics.Text = "Diagnostics"
        Me.cbxDiagnostics.UseVisualStyleBackColor = True
        '
        'BoundaryAreaToolStripMenuItem
        '
        Me.BoundaryAreaToolStripMenuItem.Name = "BoundaryAreaToolStripMenuItem"
        Me.BoundaryAreaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BoundaryAreaToolStripMenuItem.Text = "Boundary Area"
        '
        'TSBModeler
        '
        Me.TSBModeler.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBModeler.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBModeler.Name = "TSBModeler"
        Me.TSBModeler.Text = "Modeler"
        Me.TSBModeler.ToolTipText = "Modeler"
        '
        'IntermodalToolStripMenuItem
        '
        Me.IntermodalToolStripMenuItem.Name = "IntermodalToolStripMenuItem"
        Me.IntermodalToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.IntermodalToolStripMenuItem.Text = "Intermodal"
        '
        'WhseRDCsToolStripMenuItem
        '
        Me.WhseRDCsToolStripMenuItem.Name = "WhseRDCsToolStripMenuItem"
        Me.WhseRDCsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.WhseRDCsToolStripMenuItem.Text = "Whse RDCs"
        '
        'ModelParametersToolStripMenuItem
        '
        Me.ModelParametersToolStripMenuItem.Name = "ModelParametersToolStripMenuItem"
        Me.ModelParametersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ModelParametersToolStripMenuItem.Text = "Model Parameters"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(177, 6)
        '
        'SelectAllClickedRecordsToolStripMenuItem
        '
        Me.SelectAllClickedRecordsToolStripMenuItem.Name = "SelectAllClickedRecordsToolStripMenuItem"
        Me.SelectAllClickedRecordsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllClickedRecordsToolStripMenuItem.Text = "Select All Clicked Records"
        '
        'SelectAllFreightRatesToolStripMenuItem
        '
        Me.SelectAllFreightRatesToolStripMenuItem.Name = "SelectAllFreightRatesToolStripMenuItem"
        Me.SelectAllFreightRatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllFreightRatesToolStripMenuItem.Text = "Select All Freight Rates"
        '
        'SelectAllVehiclesToolStripMenuItem
        '
        Me.SelectAllVehiclesToolStripMenuItem.Name = "SelectAllVehiclesToolStripMenuItem"
        Me.SelectAllVehiclesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllVehiclesToolStripMenuItem.Text = "Select All Vehicles"
        '
        'SelectAllSuppliersToolStripMenuItem
        '
        Me.SelectAllSuppliersToolStripMenuItem.Name = "SelectAllSuppliersToolStripMenuItem"
        Me.SelectAllSuppliersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllSuppliersToolStripMenuItem.Text = "Select All Suppliers"
        '
        'SelectAllDistributionCentersToolStripMenuItem
        '
        Me.SelectAllDistributionCentersToolStripMenuItem.Name = "SelectAllDistributionCentersToolStripMenuItem"
        Me.SelectAllDistributionCentersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllDistributionCentersToolStripMenuItem.Text = "Select All Distribution Centers"
        '
        'SelectAllCustomersToolStripMenuItem
        '
        Me.SelectAllCustomersToolStripMenuItem.Name = "SelectAllCustomersToolStripMenuItem"
        Me.SelectAllCustomersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllCustomersToolStripMenuItem.Text = "Select All Customers"
        '
        'DeSelectToolStripMenuItem
        '
        Me.DeSelectToolStripMenuItem.Name = "DeSelectToolStripMenuItem"
        Me.DeSelectToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeSelectToolStripMenuItem.Text = "De Select"
        '
        'DeSelectAllRecordsToolStripMenuItem
        '
        Me.DeSelectAllRecordsToolStripMenuItem.Name = "DeSelectAllRecordsToolStripMenuItem"
        Me.DeSelectAllRecordsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeSelectAllRecordsToolStripMenuItem.Text = "De Select All Records"
        '
        'DeSelectClickedRecordsToolStripMenuItem
        '
        Me.DeSelectClickedRecordsToolStripMenuItem.Name = "DeSelectClickedRecordsToolStripMenuItem"
        Me.DeSelectClickedRecordsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeSelectClickedRecordsToolStripMenuItem.Text = "De Select Clicked Records"
        '
        'DeselectAllFreightRatesToolStripMenuItem
        '
        Me.DeselectAllFreightRatesToolStripMenuItem.Name = "DeselectAllFreightRatesToolStripMenuItem"
        Me.DeselectAllFreightRatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllFreightRatesToolStripMenuItem.Text = "Deselect All Freight Rates"
        '
        'DeselectAllVehiclesToolStripMenuItem
        '
        Me.DeselectAllVehiclesToolStripMenuItem.Name = "DeselectAllVehiclesToolStripMenuItem"
        Me.DeselectAllVehiclesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllVehiclesToolStripMenuItem.Text = "Deselect All Vehicles"
        '
        'DeselectAllSuppliersToolStripMenuItem1
        '
        Me.DeselectAllSuppliersToolStripMenuItem1.Name = "DeselectAllSuppliersToolStripMenuItem1"
        Me.DeselectAllSuppliersToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllSuppliersToolStripMenuItem1.Text = "Deselect All Suppliers"
        '
        'DeselectAllDistributionCentersToolStripMenuItem
        '
        Me.DeselectAllDistributionCentersToolStripMenuItem.Name = "DeselectAllDistributionCentersToolStripMenuItem"
        Me.DeselectAllDistributionCentersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllDistributionCentersToolStripMenuItem.Text = "Deselect All Distribution Centers"
        '
        'DeselectAllCustomersToolStripMenuItem
        '
        Me.DeselectAllCustomersToolStripMenuItem.Name = "DeselectAllCustomersToolStripMenuItem"
        Me.DeselectAllCustomersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllCustomersToolStripMenuItem.Text = "Deselect All Customers"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'lblSCMHint
        '
        Me.lblSCMHint.Location = New System.Drawing.Point(4, 31)
        Me.lblSCMHint.Name = "lblSCMHint"
        Me.lblSCMHint.Size = New System.Drawing.Size(100, 15)
        Me.lblSCMHint.TabIndex = 3
        Me.lblSCMHint.Text = "SCM Hint"
        Me.lblSCMHint.AutoSize = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.Label20)
        Me.Panel8.Controls.Add(Me.btnDisplayClose)
        Me.Panel8.Controls.Add(Me.Button1)
        Me.Panel8.Controls.Add(Me.btnMoveDisplayParameters)
        Me.Panel8.Location = New System.Drawing.Point(-4, 1)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(603, 30)
        Me.Panel8.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(110, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 15)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Label20"
        Me.Label20.AutoSize = False
        '
        'btnHideNavigation
        '
        Me.btnHideNavigation.Location = New System.Drawing.Point(2, 2)
        Me.btnHideNavigation.Name = "btnHideNavigation"
        Me.btnHideNavigation.Size = New System.Drawing.Size(124, 20)
        Me.btnHideNavigation.TabIndex = 0
        Me.btnHideNavigation.Text = "Hide Navigation"
        Me.btnHideNavigation.UseVisualStyleBackColor = True
        '
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Text = "Search"
        Me.tsbSearch.ToolTipText = "Search"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(6, 25)
        '
        'OptimizeToolStripMenuItem1
        '
        Me.OptimizeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NetworkToolStripMenuItem, Me.DCCustomerToolStripMenuItem, Me.BestServiceToolStripMenuItem, Me.SelectedSitesToolStripMenuItem, Me.ToolStripSeparator25, Me.OptimizeInboundToolStripMenuItem, Me.OutboundOnlyToolStripMenuItem, Me.InboundAndOutboundToolStripMenuItem, Me.OptimizeGreenfieldOperationsToolStripMenuItem, Me.CrossDockPoolPointOptimizationToolStripMenuItem, Me.ToolStripSeparator27, Me.XDockForcedToolStripMenuItem, Me.InboundForcedToolStripMenuItem})
        Me.OptimizeToolStripMenuItem1.Name = "OptimizeToolStripMenuItem1"
        Me.OptimizeToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.OptimizeToolStripMenuItem1.Text = "Optimize"
        '
        'NetworkToolStripMenuItem
        '
        Me.NetworkToolStripMenuItem.Name = "NetworkToolStripMenuItem"
        Me.NetworkToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NetworkToolStripMenuItem.Text = "Network"
        '
        'DCCustomerToolStripMenuItem
        '
        Me.DCCustomerToolStripMenuItem.Name = "DCCustomerToolStripMenuItem"
        Me.DCCustomerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DCCustomerToolStripMenuItem.Text = "DC Customer"
        '
        'SimulationToolStripMenuItem
        '
        Me.SimulationToolStripMenuItem.Name = "SimulationToolStripMenuItem"
        Me.SimulationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SimulationToolStripMenuItem.Text = "Simulation"
        '
        'BestServiceToolStripMenuItem
        '
        Me.BestServiceToolStripMenuItem.Name = "BestServiceToolStripMenuItem"
        Me.BestServiceToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BestServiceToolStripMenuItem.Text = "Best Service"
        '
        'SelectedSitesToolStripMenuItem
        '
        Me.SelectedSitesToolStripMenuItem.Name = "SelectedSitesToolStripMenuItem"
        Me.SelectedSitesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectedSitesToolStripMenuItem.Text = "Selected Sites"
        '
        'RouteOptimizationToolStripMenuItem
        '
        Me.RouteOptimizationToolStripMenuItem.Name = "RouteOptimizationToolStripMenuItem"
        Me.RouteOptimizationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RouteOptimizationToolStripMenuItem.Text = "Route Optimization"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(177, 6)
        '
        'FleetSimulationToolStripMenuItem
        '
        Me.FleetSimulationToolStripMenuItem.Name = "FleetSimulationToolStripMenuItem"
        Me.FleetSimulationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FleetSimulationToolStripMenuItem.Text = "Fleet Simulation"
        '
        'FleetOptimizationToolStripMenuItem
        '
        Me.FleetOptimizationToolStripMenuItem.Name = "FleetOptimizationToolStripMenuItem"
        Me.FleetOptimizationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FleetOptimizationToolStripMenuItem.Text = "Fleet Optimization"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(177, 6)
        '
        'cbxSplitORConsolidateLoads
        '
        Me.cbxSplitORConsolidateLoads.Location = New System.Drawing.Point(8, 18)
        Me.cbxSplitORConsolidateLoads.Name = "cbxSplitORConsolidateLoads"
        Me.cbxSplitORConsolidateLoads.Size = New System.Drawing.Size(120, 17)
        Me.cbxSplitORConsolidateLoads.TabIndex = 0
        Me.cbxSplitORConsolidateLoads.Text = "Split OR Consolidate Loads"
        Me.cbxSplitORConsolidateLoads.UseVisualStyleBackColor = True
        '
        'DisplayParameters
        '
        Me.DisplayParameters.Controls.Add(Me.Options)
        Me.DisplayParameters.Controls.Add(Me.NetworkOptimization)
        Me.DisplayParameters.Controls.Add(Me.TransportationOptimization)
        Me.DisplayParameters.Controls.Add(Me.MasterData)
        Me.DisplayParameters.Controls.Add(Me.Geocoding)
        Me.DisplayParameters.Location = New System.Drawing.Point(2, 32)
        Me.DisplayParameters.Name = "DisplayParameters"
        Me.DisplayParameters.Size = New System.Drawing.Size(590, 466)
        Me.DisplayParameters.TabIndex = 1
        Me.DisplayParameters.SelectedIndex = 0
        '
        'Options
        '
        Me.Options.Controls.Add(Me.gbxDisplayOptions)
        Me.Options.Controls.Add(Me.gbxObjects)
        Me.Options.Controls.Add(Me.gbxMaps)
        Me.Options.Controls.Add(Me.grpAI_MachineLearningCenter)
        Me.Options.Controls.Add(Me.gbxReports)
        Me.Options.Controls.Add(Me.gbxPredictiveAnalytics)
        Me.Options.Controls.Add(Me.GroupBox14)
        Me.Options.Controls.Add(Me.Panel13)
        Me.Options.Controls.Add(Me.Panel4)
        Me.Options.Controls.Add(Me.Panel6)
        Me.Options.Controls.Add(Me.Panel1)
        Me.Options.Controls.Add(Me.Panel3)
        Me.Options.Controls.Add(Me.Panel5)
        Me.Options.Controls.Add(Me.pnlBrief)
        Me.Options.Location = New System.Drawing.Point(4, 22)
        Me.Options.Name = "Options"
        Me.Options.Size = New System.Drawing.Size(582, 440)
        Me.Options.TabIndex = 0
        Me.Options.Text = "Options"
        Me.Options.AutoScroll = True
        Me.Options.UseVisualStyleBackColor = True
        Me.Options.Padding = New System.Windows.Forms.Padding(3)
        '
        'MasterData
        '
        Me.MasterData.Controls.Add(Me.gbxMasterAI_Database)
        Me.MasterData.Controls.Add(Me.gbxDistanceTable)
        Me.MasterData.Location = New System.Drawing.Point(4, 22)
        Me.MasterData.Name = "MasterData"
        Me.MasterData.Size = New System.Drawing.Size(582, 440)
        Me.MasterData.TabIndex = 3
        Me.MasterData.Text = "Master Data"
        Me.MasterData.AutoScroll = True
        Me.MasterData.UseVisualStyleBackColor = True
        Me.MasterData.Padding = New System.Windows.Forms.Padding(3)
        '
        'NetworkOptimization
        '
        Me.NetworkOptimization.Controls.Add(Me.gbxNetworkOptimizationOptions)
        Me.NetworkOptimization.Controls.Add(Me.gbxGeneralParameters)
        Me.NetworkOptimization.Controls.Add(Me.gbxOptimizationParameters)
        Me.NetworkOptimization.Controls.Add(Me.GroupBox4)
        Me.NetworkOptimization.Controls.Add(Me.GroupBox6)
        Me.NetworkOptimization.Controls.Add(Me.GroupBox13)
        Me.NetworkOptimization.Controls.Add(Me.grpTurns)
        Me.NetworkOptimization.Controls.Add(Me.GroupBox10)
        Me.NetworkOptimization.Controls.Add(Me.GroupBox5)
        Me.NetworkOptimization.Controls.Add(Me.lblNetworkOptimizationOptions)
        Me.NetworkOptimization.Controls.Add(Me.btnSelectedSitesAreStartingPoints)
        Me.NetworkOptimization.Controls.Add(Me.btnGreenfieldAnalysis)
        Me.NetworkOptimization.Controls.Add(Me.btnProximityAnalysis)
        Me.NetworkOptimization.Controls.Add(Me.btnConsolidateSplitLoads)
        Me.NetworkOptimization.Controls.Add(Me.btnOptInventory)
        Me.NetworkOptimization.Controls.Add(Me.btnDropShip)
        Me.NetworkOptimization.Controls.Add(Me.btnSimultaneousInbOutb)
        Me.NetworkOptimization.Controls.Add(Me.btnDCCapacityLimits)
        Me.NetworkOptimization.Controls.Add(Me.btnSourcingOptimization)
        Me.NetworkOptimization.Controls.Add(Me.btnOutboundNetworkOnly)
        Me.NetworkOptimization.Controls.Add(Me.btnProductPricing)
        Me.NetworkOptimization.Controls.Add(Me.btnAdvancedOptions)
        Me.NetworkOptimization.Controls.Add(Me.btnSelectDCsintheCurrentSolution)
        Me.NetworkOptimization.Controls.Add(Me.btnUseFreightRatesforGreenfieldSites)
        Me.NetworkOptimization.Controls.Add(Me.btnSupplierRegionLink)
        Me.NetworkOptimization.Controls.Add(Me.btnlockDisplay)
        Me.NetworkOptimization.Controls.Add(Me.lblInventoryOptimization)
        Me.NetworkOptimization.Controls.Add(Me.Label58)
        Me.NetworkOptimization.Controls.Add(Me.Label61)
        Me.NetworkOptimization.Controls.Add(Me.Label62)
        Me.NetworkOptimization.Controls.Add(Me.SpeedLimit)
        Me.NetworkOptimization.Location = New System.Drawing.Point(4, 22)
        Me.NetworkOptimization.Name = "NetworkOptimization"
        Me.NetworkOptimization.Size = New System.Drawing.Size(582, 440)
        Me.NetworkOptimization.TabIndex = 1
        Me.NetworkOptimization.Text = "Network Optimization"
        Me.NetworkOptimization.AutoScroll = True
        Me.NetworkOptimization.UseVisualStyleBackColor = True
        Me.NetworkOptimization.Padding = New System.Windows.Forms.Padding(3)
        '
        'TransportationOptimization
        '
        Me.TransportationOptimization.Controls.Add(Me.gbxRoutingParameters)
        Me.TransportationOptimization.Controls.Add(Me.gbxRouteParameters)
        Me.TransportationOptimization.Controls.Add(Me.grpRouteDisplay)
        Me.TransportationOptimization.Controls.Add(Me.GroupBox11)
        Me.TransportationOptimization.Controls.Add(Me.gbxAdvanced)
        Me.TransportationOptimization.Controls.Add(Me.Panel10)
        Me.TransportationOptimization.Controls.Add(Me.Panel14)
        Me.TransportationOptimization.Controls.Add(Me.Panel16)
        Me.TransportationOptimization.Controls.Add(Me.GroupBox8)
        Me.TransportationOptimization.Location = New System.Drawing.Point(4, 22)
        Me.TransportationOptimization.Name = "TransportationOptimization"
        Me.TransportationOptimization.Size = New System.Drawing.Size(582, 440)
        Me.TransportationOptimization.TabIndex = 2
        Me.TransportationOptimization.Text = "Transportation Optimization"
        Me.TransportationOptimization.AutoScroll = True
        Me.TransportationOptimization.UseVisualStyleBackColor = True
        Me.TransportationOptimization.Padding = New System.Windows.Forms.Padding(3)
        '
        'radExactMatchOnly
        '
        Me.radExactMatchOnly.Location = New System.Drawing.Point(134, 60)
        Me.radExactMatchOnly.Name = "radExactMatchOnly"
        Me.radExactMatchOnly.Size = New System.Drawing.Size(120, 17)
        Me.radExactMatchOnly.TabIndex = 5
        Me.radExactMatchOnly.Text = "Exact Match Only"
        Me.radExactMatchOnly.UseVisualStyleBackColor = True
        '
        'radCloseMatch
        '
        Me.radCloseMatch.Location = New System.Drawing.Point(8, 81)
        Me.radCloseMatch.Name = "radCloseMatch"
        Me.radCloseMatch.Size = New System.Drawing.Size(120, 17)
        Me.radCloseMatch.TabIndex = 6
        Me.radCloseMatch.Text = "Close Match"
        Me.radCloseMatch.UseVisualStyleBackColor = True
        '
        'radClosestMatch
        '
        Me.radClosestMatch.Location = New System.Drawing.Point(134, 81)
        Me.radClosestMatch.Name = "radClosestMatch"
        Me.radClosestMatch.Size = New System.Drawing.Size(120, 17)
        Me.radClosestMatch.TabIndex = 7
        Me.radClosestMatch.Text = "Closest Match"
        Me.radClosestMatch.UseVisualStyleBackColor = True
        '
        'radNoRates
        '
        Me.radNoRates.Location = New System.Drawing.Point(134, 102)
        Me.radNoRates.Name = "radNoRates"
        Me.radNoRates.Size = New System.Drawing.Size(120, 17)
        Me.radNoRates.TabIndex = 9
        Me.radNoRates.Text = "No Rates"
        Me.radNoRates.UseVisualStyleBackColor = True
        '
        'radSvcStrictLimits
        '
        Me.radSvcStrictLimits.Location = New System.Drawing.Point(8, 18)
        Me.radSvcStrictLimits.Name = "radSvcStrictLimits"
        Me.radSvcStrictLimits.Size = New System.Drawing.Size(120, 17)
        Me.radSvcStrictLimits.TabIndex = 0
        Me.radSvcStrictLimits.Text = "Svc Strict Limits"
        Me.radSvcStrictLimits.UseVisualStyleBackColor = True
        '
        'radSvcOmitSvcViolations
        '
        Me.radSvcOmitSvcViolations.Location = New System.Drawing.Point(134, 18)
        Me.radSvcOmitSvcViolations.Name = "radSvcOmitSvcViolations"
        Me.radSvcOmitSvcViolations.Size = New System.Drawing.Size(120, 17)
        Me.radSvcOmitSvcViolations.TabIndex = 1
        Me.radSvcOmitSvcViolations.Text = "Svc Omit Svc Violations"
        Me.radSvcOmitSvcViolations.UseVisualStyleBackColor = True
        '
        'radSvcInfoOnly
        '
        Me.radSvcInfoOnly.Location = New System.Drawing.Point(8, 39)
        Me.radSvcInfoOnly.Name = "radSvcInfoOnly"
        Me.radSvcInfoOnly.Size = New System.Drawing.Size(120, 17)
        Me.radSvcInfoOnly.TabIndex = 2
        Me.radSvcInfoOnly.Text = "Svc Info Only"
        Me.radSvcInfoOnly.UseVisualStyleBackColor = True
        '
        'radSvcClosestSite
        '
        Me.radSvcClosestSite.Location = New System.Drawing.Point(134, 39)
        Me.radSvcClosestSite.Name = "radSvcClosestSite"
        Me.radSvcClosestSite.Size = New System.Drawing.Size(120, 17)
        Me.radSvcClosestSite.TabIndex = 3
        Me.radSvcClosestSite.Text = "Svc Closest Site"
        Me.radSvcClosestSite.UseVisualStyleBackColor = True
        '
        'ImportItemMasterToolStripMenuItem
        '
        Me.ImportItemMasterToolStripMenuItem.Name = "ImportItemMasterToolStripMenuItem"
        Me.ImportItemMasterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ImportItemMasterToolStripMenuItem.Text = "Import Item Master"
        '
        'pbDemo
        '
        Me.pbDemo.Location = New System.Drawing.Point(20, 50)
        Me.pbDemo.Name = "pbDemo"
        Me.pbDemo.Size = New System.Drawing.Size(48, 48)
        Me.pbDemo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbDemo.TabStop = False
        '
        'pbCurrentProject
        '
        Me.pbCurrentProject.Location = New System.Drawing.Point(20, 105)
        Me.pbCurrentProject.Name = "pbCurrentProject"
        Me.pbCurrentProject.Size = New System.Drawing.Size(48, 48)
        Me.pbCurrentProject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbCurrentProject.TabStop = False
        '
        'pbRecentProject
        '
        Me.pbRecentProject.Location = New System.Drawing.Point(20, 160)
        Me.pbRecentProject.Name = "pbRecentProject"
        Me.pbRecentProject.Size = New System.Drawing.Size(48, 48)
        Me.pbRecentProject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbRecentProject.TabStop = False
        '
        'llblRecentProject
        '
        Me.llblRecentProject.Location = New System.Drawing.Point(75, 175)
        Me.llblRecentProject.Name = "llblRecentProject"
        Me.llblRecentProject.Size = New System.Drawing.Size(200, 15)
        Me.llblRecentProject.TabIndex = 12
        Me.llblRecentProject.Text = "Recent Project"
        Me.llblRecentProject.AutoSize = False
        Me.llblRecentProject.TabStop = True
        '
        'llblNew
        '
        Me.llblNew.Location = New System.Drawing.Point(75, 230)
        Me.llblNew.Name = "llblNew"
        Me.llblNew.Size = New System.Drawing.Size(200, 15)
        Me.llblNew.TabIndex = 6
        Me.llblNew.Text = "New"
        Me.llblNew.AutoSize = False
        Me.llblNew.TabStop = True
        '
        'lblGettingStarted
        '
        Me.lblGettingStarted.Location = New System.Drawing.Point(20, 20)
        Me.lblGettingStarted.Name = "lblGettingStarted"
        Me.lblGettingStarted.Size = New System.Drawing.Size(200, 20)
        Me.lblGettingStarted.TabIndex = 5
        Me.lblGettingStarted.Text = "Getting Started"
        Me.lblGettingStarted.AutoSize = False
        '
        'Geocoding
        '
        Me.Geocoding.Controls.Add(Me.Panel12)
        Me.Geocoding.Controls.Add(Me.gbxGeocodingErrors)
        Me.Geocoding.Controls.Add(Me.btnGeocodingSearch)
        Me.Geocoding.Controls.Add(Me.btnActivate5DigitDataBase)
        Me.Geocoding.Location = New System.Drawing.Point(4, 22)
        Me.Geocoding.Name = "Geocoding"
        Me.Geocoding.Size = New System.Drawing.Size(582, 440)
        Me.Geocoding.TabIndex = 4
        Me.Geocoding.Text = "Geocoding"
        Me.Geocoding.AutoScroll = True
        Me.Geocoding.UseVisualStyleBackColor = True
        Me.Geocoding.Padding = New System.Windows.Forms.Padding(3)
        '
        'MainForm_SidePanel
        '
        Me.MainForm_SidePanel.Controls.Add(Me.pnlLogixDesign)
        Me.MainForm_SidePanel.Location = New System.Drawing.Point(0, 49)
        Me.MainForm_SidePanel.Name = "MainForm_SidePanel"
        Me.MainForm_SidePanel.Size = New System.Drawing.Size(130, 572)
        Me.MainForm_SidePanel.TabIndex = 3
        Me.MainForm_SidePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainForm_SidePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lblVehicleCapacity)
        Me.Panel10.Controls.Add(Me.rad20000_1200)
        Me.Panel10.Controls.Add(Me.rad28000_1600)
        Me.Panel10.Controls.Add(Me.rad38500_2200)
        Me.Panel10.Controls.Add(Me.rad42000_2400)
        Me.Panel10.Controls.Add(Me.radUnlVehCap)
        Me.Panel10.Controls.Add(Me.radDoNotAllowOverloads)
        Me.Panel10.Controls.Add(Me.radDefVehicles)
        Me.Panel10.Location = New System.Drawing.Point(194, 408)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(260, 92)
        Me.Panel10.TabIndex = 5
        '
        'lblVehicleCapacity
        '
        Me.lblVehicleCapacity.Location = New System.Drawing.Point(4, 4)
        Me.lblVehicleCapacity.Name = "lblVehicleCapacity"
        Me.lblVehicleCapacity.Size = New System.Drawing.Size(100, 15)
        Me.lblVehicleCapacity.TabIndex = 0
        Me.lblVehicleCapacity.Text = "Vehicle Capacity"
        Me.lblVehicleCapacity.AutoSize = False
        '
        'rad42000_2400
        '
        Me.rad42000_2400.Location = New System.Drawing.Point(4, 46)
        Me.rad42000_2400.Name = "rad42000_2400"
        Me.rad42000_2400.Size = New System.Drawing.Size(120, 17)
        Me.rad42000_2400.TabIndex = 4
        Me.rad42000_2400.Text = "42000 2400"
        Me.rad42000_2400.UseVisualStyleBackColor = True
        '
        'rad20000_1200
        '
        Me.rad20000_1200.Location = New System.Drawing.Point(110, 4)
        Me.rad20000_1200.Name = "rad20000_1200"
        Me.rad20000_1200.Size = New System.Drawing.Size(120, 17)
        Me.rad20000_1200.TabIndex = 1
        Me.rad20000_1200.Text = "20000 1200"
        Me.rad20000_1200.UseVisualStyleBackColor = True
        '
        'rad28000_1600
        '
        Me.rad28000_1600.Location = New System.Drawing.Point(4, 25)
        Me.rad28000_1600.Name = "rad28000_1600"
        Me.rad28000_1600.Size = New System.Drawing.Size(120, 17)
        Me.rad28000_1600.TabIndex = 2
        Me.rad28000_1600.Text = "28000 1600"
        Me.rad28000_1600.UseVisualStyleBackColor = True
        '
        'gbxAdvanced
        '
        Me.gbxAdvanced.Controls.Add(Me.lblShipmentsPerPeriod)
        Me.gbxAdvanced.Controls.Add(Me.txtShipmentsPerPeriod)
        Me.gbxAdvanced.Controls.Add(Me.lblLoadFactor)
        Me.gbxAdvanced.Controls.Add(Me.tbxLoadFactor)
        Me.gbxAdvanced.Controls.Add(Me.Label22)
        Me.gbxAdvanced.Controls.Add(Me.tbxOptLoadFactor)
        Me.gbxAdvanced.Controls.Add(Me.lbl_ORM)
        Me.gbxAdvanced.Controls.Add(Me.txtOutofRouteMileage)
        Me.gbxAdvanced.Location = New System.Drawing.Point(4, 408)
        Me.gbxAdvanced.Name = "gbxAdvanced"
        Me.gbxAdvanced.Size = New System.Drawing.Size(184, 118)
        Me.gbxAdvanced.TabIndex = 4
        Me.gbxAdvanced.Text = "Advanced"
        '
        'RegionToolStripMenuItem1
        '
        Me.RegionToolStripMenuItem1.Name = "RegionToolStripMenuItem1"
        Me.RegionToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.RegionToolStripMenuItem1.Text = "Region"
        '
        'gbxRouteParameters
        '
        Me.gbxRouteParameters.Controls.Add(Me.cbxUpdateRouteData)
        Me.gbxRouteParameters.Controls.Add(Me.cbxOptimizeDepots)
        Me.gbxRouteParameters.Controls.Add(Me.cbxMixPickupsandDeliveries)
        Me.gbxRouteParameters.Controls.Add(Me.cbxAllSites_Routing)
        Me.gbxRouteParameters.Controls.Add(Me.cbxInsertStopsOnExistingRtes)
        Me.gbxRouteParameters.Controls.Add(Me.cbxRefreshRoutes)
        Me.gbxRouteParameters.Controls.Add(Me.cbxIgnoreTmViolations)
        Me.gbxRouteParameters.Controls.Add(Me.cbxVehicleTypeRestrictions)
        Me.gbxRouteParameters.Controls.Add(Me.cbxCommodityRestrictions)
        Me.gbxRouteParameters.Controls.Add(Me.chbFixedShipDate)
        Me.gbxRouteParameters.Location = New System.Drawing.Point(260, 4)
        Me.gbxRouteParameters.Name = "gbxRouteParameters"
        Me.gbxRouteParameters.Size = New System.Drawing.Size(264, 127)
        Me.gbxRouteParameters.TabIndex = 1
        Me.gbxRouteParameters.Text = "Route Parameters"
        '
        'cbxUpdateRouteData
        '
        Me.cbxUpdateRouteData.Location = New System.Drawing.Point(8, 18)
        Me.cbxUpdateRouteData.Name = "cbxUpdateRouteData"
        Me.cbxUpdateRouteData.Size = New System.Drawing.Size(120, 17)
        Me.cbxUpdateRouteData.TabIndex = 0
        Me.cbxUpdateRouteData.Text = "Update Route Data"
        Me.cbxUpdateRouteData.UseVisualStyleBackColor = True
        '
        'cbxOptimizeDepots
        '
        Me.cbxOptimizeDepots.Location = New System.Drawing.Point(134, 18)
        Me.cbxOptimizeDepots.Name = "cbxOptimizeDepots"
        Me.cbxOptimizeDepots.Size = New System.Drawing.Size(120, 17)
        Me.cbxOptimizeDepots.TabIndex = 1
        Me.cbxOptimizeDepots.Text = "Optimize Depots"
        Me.cbxOptimizeDepots.UseVisualStyleBackColor = True
        '
        'cbxMixPickupsandDeliveries
        '
        Me.cbxMixPickupsandDeliveries.Location = New System.Drawing.Point(8, 39)
        Me.cbxMixPickupsandDeliveries.Name = "cbxMixPickupsandDeliveries"
        Me.cbxMixPickupsandDeliveries.Size = New System.Drawing.Size(120, 17)
        Me.cbxMixPickupsandDeliveries.TabIndex = 2
        Me.cbxMixPickupsandDeliveries.Text = "Mix Pickupsand Deliveries"
        Me.cbxMixPickupsandDeliveries.UseVisualStyleBackColor = True
        '
        'grpRouteDisplay
        '
        Me.grpRouteDisplay.Controls.Add(Me.radUSFormat)
        Me.grpRouteDisplay.Controls.Add(Me.radEuropeanFormat)
        Me.grpRouteDisplay.Controls.Add(Me.lblFrequency)
        Me.grpRouteDisplay.Controls.Add(Me.nudFreq)
        Me.grpRouteDisplay.Location = New System.Drawing.Point(4, 241)
        Me.grpRouteDisplay.Name = "grpRouteDisplay"
        Me.grpRouteDisplay.Size = New System.Drawing.Size(264, 67)
        Me.grpRouteDisplay.TabIndex = 2
        Me.grpRouteDisplay.Text = "Route Display"
        '
        'cbxAllSites_Routing
        '
        Me.cbxAllSites_Routing.Location = New System.Drawing.Point(134, 39)
        Me.cbxAllSites_Routing.Name = "cbxAllSites_Routing"
        Me.cbxAllSites_Routing.Size = New System.Drawing.Size(120, 17)
        Me.cbxAllSites_Routing.TabIndex = 3
        Me.cbxAllSites_Routing.Text = "All Sites Routing"
        Me.cbxAllSites_Routing.UseVisualStyleBackColor = True
        '
        'cbxInsertStopsOnExistingRtes
        '
        Me.cbxInsertStopsOnExistingRtes.Location = New System.Drawing.Point(8, 60)
        Me.cbxInsertStopsOnExistingRtes.Name = "cbxInsertStopsOnExistingRtes"
        Me.cbxInsertStopsOnExistingRtes.Size = New System.Drawing.Size(120, 17)
        Me.cbxInsertStopsOnExistingRtes.TabIndex = 4
        Me.cbxInsertStopsOnExistingRtes.Text = "Insert Stops On Existing Rtes"
        Me.cbxInsertStopsOnExistingRtes.UseVisualStyleBackColor = True
        '
        'tsbInsertRouter
        '
        Me.tsbInsertRouter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbInsertRouter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInsertRouter.Name = "tsbInsertRouter"
        Me.tsbInsertRouter.Text = "Insert Router"
        Me.tsbInsertRouter.ToolTipText = "Insert Router"
        '
        'radEuropeanFormat
        '
        Me.radEuropeanFormat.Location = New System.Drawing.Point(134, 18)
        Me.radEuropeanFormat.Name = "radEuropeanFormat"
        Me.radEuropeanFormat.Size = New System.Drawing.Size(120, 17)
        Me.radEuropeanFormat.TabIndex = 1
        Me.radEuropeanFormat.Text = "European Format"
        Me.radEuropeanFormat.UseVisualStyleBackColor = True
        '
        'radUSFormat
        '
        Me.radUSFormat.Location = New System.Drawing.Point(8, 18)
        Me.radUSFormat.Name = "radUSFormat"
        Me.radUSFormat.Size = New System.Drawing.Size(120, 17)
        Me.radUSFormat.TabIndex = 0
        Me.radUSFormat.Text = "US Format"
        Me.radUSFormat.UseVisualStyleBackColor = True
        '
        'cbxRefreshRoutes
        '
        Me.cbxRefreshRoutes.Location = New System.Drawing.Point(134, 60)
        Me.cbxRefreshRoutes.Name = "cbxRefreshRoutes"
        Me.cbxRefreshRoutes.Size = New System.Drawing.Size(120, 17)
        Me.cbxRefreshRoutes.TabIndex = 5
        Me.cbxRefreshRoutes.Text = "Refresh Routes"
        Me.cbxRefreshRoutes.UseVisualStyleBackColor = True
        '
        'lblMinTimeBtwnStops
        '
        Me.lblMinTimeBtwnStops.Location = New System.Drawing.Point(8, 205)
        Me.lblMinTimeBtwnStops.Name = "lblMinTimeBtwnStops"
        Me.lblMinTimeBtwnStops.Size = New System.Drawing.Size(100, 15)
        Me.lblMinTimeBtwnStops.TabIndex = 17
        Me.lblMinTimeBtwnStops.Text = "Min Time Btwn Stops"
        Me.lblMinTimeBtwnStops.AutoSize = False
        '
        'txtMinTimeBtwnStops
        '
        Me.txtMinTimeBtwnStops.Location = New System.Drawing.Point(114, 205)
        Me.txtMinTimeBtwnStops.Name = "txtMinTimeBtwnStops"
        Me.txtMinTimeBtwnStops.Size = New System.Drawing.Size(60, 20)
        Me.txtMinTimeBtwnStops.TabIndex = 18
        '
        'cbxIgnoreTmViolations
        '
        Me.cbxIgnoreTmViolations.Location = New System.Drawing.Point(8, 81)
        Me.cbxIgnoreTmViolations.Name = "cbxIgnoreTmViolations"
        Me.cbxIgnoreTmViolations.Size = New System.Drawing.Size(120, 17)
        Me.cbxIgnoreTmViolations.TabIndex = 6
        Me.cbxIgnoreTmViolations.Text = "Ignore Tm Violations"
        Me.cbxIgnoreTmViolations.UseVisualStyleBackColor = True
        '
        'btnGeocodingSearch
        '
        Me.btnGeocodingSearch.Location = New System.Drawing.Point(414, 4)
        Me.btnGeocodingSearch.Name = "btnGeocodingSearch"
        Me.btnGeocodingSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnGeocodingSearch.TabIndex = 2
        Me.btnGeocodingSearch.Text = "Geocoding Search"
        Me.btnGeocodingSearch.UseVisualStyleBackColor = True
        '
        'btnActivate5DigitDataBase
        '
        Me.btnActivate5DigitDataBase.Location = New System.Drawing.Point(4, 228)
        Me.btnActivate5DigitDataBase.Name = "btnActivate5DigitDataBase"
        Me.btnActivate5DigitDataBase.Size = New System.Drawing.Size(75, 23)
        Me.btnActivate5DigitDataBase.TabIndex = 3
        Me.btnActivate5DigitDataBase.Text = "Activate5 Digit Data Base"
        Me.btnActivate5DigitDataBase.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.pnlCapLimits)
        Me.GroupBox10.Location = New System.Drawing.Point(234, 344)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(278, 100)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.Text = "Group Box10"
        '
        'pnlCapLimits
        '
        Me.pnlCapLimits.Controls.Add(Me.cbxCapLimits)
        Me.pnlCapLimits.Controls.Add(Me.rad_CapLimit)
        Me.pnlCapLimits.Controls.Add(Me.rad0_Overload)
        Me.pnlCapLimits.Controls.Add(Me.rad10_Overload)
        Me.pnlCapLimits.Controls.Add(Me.rad20_Overload)
        Me.pnlCapLimits.Controls.Add(Me.tbxCapOverload)
        Me.pnlCapLimits.Location = New System.Drawing.Point(8, 18)
        Me.pnlCapLimits.Name = "pnlCapLimits"
        Me.pnlCapLimits.Size = New System.Drawing.Size(260, 74)
        Me.pnlCapLimits.TabIndex = 0
        '
        'rad0_Overload
        '
        Me.rad0_Overload.Location = New System.Drawing.Point(4, 25)
        Me.rad0_Overload.Name = "rad0_Overload"
        Me.rad0_Overload.Size = New System.Drawing.Size(120, 17)
        Me.rad0_Overload.TabIndex = 2
        Me.rad0_Overload.Text = "0 Overload"
        Me.rad0_Overload.UseVisualStyleBackColor = True
        '
        'cbxCapLimits
        '
        Me.cbxCapLimits.Location = New System.Drawing.Point(4, 4)
        Me.cbxCapLimits.Name = "cbxCapLimits"
        Me.cbxCapLimits.Size = New System.Drawing.Size(120, 17)
        Me.cbxCapLimits.TabIndex = 0
        Me.cbxCapLimits.Text = "Cap Limits"
        Me.cbxCapLimits.UseVisualStyleBackColor = True
        '
        'tbxCapOverload
        '
        Me.tbxCapOverload.Location = New System.Drawing.Point(130, 46)
        Me.tbxCapOverload.Name = "tbxCapOverload"
        Me.tbxCapOverload.Size = New System.Drawing.Size(60, 20)
        Me.tbxCapOverload.TabIndex = 5
        '
        'rad_CapLimit
        '
        Me.rad_CapLimit.Location = New System.Drawing.Point(130, 4)
        Me.rad_CapLimit.Name = "rad_CapLimit"
        Me.rad_CapLimit.Size = New System.Drawing.Size(120, 17)
        Me.rad_CapLimit.TabIndex = 1
        Me.rad_CapLimit.Text = "Cap Limit"
        Me.rad_CapLimit.UseVisualStyleBackColor = True
        '
        'rad20_Overload
        '
        Me.rad20_Overload.Location = New System.Drawing.Point(4, 46)
        Me.rad20_Overload.Name = "rad20_Overload"
        Me.rad20_Overload.Size = New System.Drawing.Size(120, 17)
        Me.rad20_Overload.TabIndex = 4
        Me.rad20_Overload.Text = "20 Overload"
        Me.rad20_Overload.UseVisualStyleBackColor = True
        '
        'rad10_Overload
        '
        Me.rad10_Overload.Location = New System.Drawing.Point(130, 25)
        Me.rad10_Overload.Name = "rad10_Overload"
        Me.rad10_Overload.Size = New System.Drawing.Size(120, 17)
        Me.rad10_Overload.TabIndex = 3
        Me.rad10_Overload.Text = "10 Overload"
        Me.rad10_Overload.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.radPreSortOFF)
        Me.GroupBox6.Controls.Add(Me.radPreSortA)
        Me.GroupBox6.Controls.Add(Me.radPreSortB)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 213)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(264, 64)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.Text = "Group Box6"
        '
        'gbxNetworkOptimizationOptions
        '
        Me.gbxNetworkOptimizationOptions.Controls.Add(Me.radSvcStrictLimits)
        Me.gbxNetworkOptimizationOptions.Controls.Add(Me.radSvcOmitSvcViolations)
        Me.gbxNetworkOptimizationOptions.Controls.Add(Me.radSvcInfoOnly)
        Me.gbxNetworkOptimizationOptions.Controls.Add(Me.radSvcClosestSite)
        Me.gbxNetworkOptimizationOptions.Location = New System.Drawing.Point(4, 4)
        Me.gbxNetworkOptimizationOptions.Name = "gbxNetworkOptimizationOptions"
        Me.gbxNetworkOptimizationOptions.Size = New System.Drawing.Size(264, 64)
        Me.gbxNetworkOptimizationOptions.TabIndex = 0
        Me.gbxNetworkOptimizationOptions.Text = "Network Optimization Options"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel18)
        Me.GroupBox4.Controls.Add(Me.Panel19)
        Me.GroupBox4.Location = New System.Drawing.Point(274, 121)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(278, 88)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.Text = "Group Box4"
        '
        'OutboundOnlyToolStripMenuItem
        '
        Me.OutboundOnlyToolStripMenuItem.Name = "OutboundOnlyToolStripMenuItem"
        Me.OutboundOnlyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OutboundOnlyToolStripMenuItem.Text = "Outbound Only"
        '
        'InboundAndOutboundToolStripMenuItem
        '
        Me.InboundAndOutboundToolStripMenuItem.Name = "InboundAndOutboundToolStripMenuItem"
        Me.InboundAndOutboundToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.InboundAndOutboundToolStripMenuItem.Text = "Inbound And Outbound"
        '
        'tbxProximityLimit
        '
        Me.tbxProximityLimit.Location = New System.Drawing.Point(114, 18)
        Me.tbxProximityLimit.Name = "tbxProximityLimit"
        Me.tbxProximityLimit.Size = New System.Drawing.Size(60, 20)
        Me.tbxProximityLimit.TabIndex = 1
        '
        'lblProximityLimit
        '
        Me.lblProximityLimit.Location = New System.Drawing.Point(8, 18)
        Me.lblProximityLimit.Name = "lblProximityLimit"
        Me.lblProximityLimit.Size = New System.Drawing.Size(100, 15)
        Me.lblProximityLimit.TabIndex = 0
        Me.lblProximityLimit.Text = "Proximity Limit"
        Me.lblProximityLimit.AutoSize = False
        '
        'tbxRestBreakAfterHrs
        '
        Me.tbxRestBreakAfterHrs.Location = New System.Drawing.Point(114, 66)
        Me.tbxRestBreakAfterHrs.Name = "tbxRestBreakAfterHrs"
        Me.tbxRestBreakAfterHrs.Size = New System.Drawing.Size(60, 20)
        Me.tbxRestBreakAfterHrs.TabIndex = 5
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 66)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 15)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Label25"
        Me.Label25.AutoSize = False
        '
        'tbxRestBreakMn
        '
        Me.tbxRestBreakMn.Location = New System.Drawing.Point(114, 42)
        Me.tbxRestBreakMn.Name = "tbxRestBreakMn"
        Me.tbxRestBreakMn.Size = New System.Drawing.Size(60, 20)
        Me.tbxRestBreakMn.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 42)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 15)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Label24"
        Me.Label24.AutoSize = False
        '
        'tbxOffDutyHrs
        '
        Me.tbxOffDutyHrs.Location = New System.Drawing.Point(114, 18)
        Me.tbxOffDutyHrs.Name = "tbxOffDutyHrs"
        Me.tbxOffDutyHrs.Size = New System.Drawing.Size(60, 20)
        Me.tbxOffDutyHrs.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 15)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Label23"
        Me.Label23.AutoSize = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.tbxOffDutyHrs)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.Controls.Add(Me.tbxRestBreakMn)
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Controls.Add(Me.tbxRestBreakAfterHrs)
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.tbxMaxWorkHours)
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.tbxMaxDriveHours)
        Me.GroupBox11.Controls.Add(Me.cbxDriverVehicleSchedule)
        Me.GroupBox11.Location = New System.Drawing.Point(274, 241)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(184, 163)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.Text = "Group Box11"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 114)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(100, 15)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "Label31"
        Me.Label31.AutoSize = False
        '
        'tbxMaxDriveHours
        '
        Me.tbxMaxDriveHours.Location = New System.Drawing.Point(114, 114)
        Me.tbxMaxDriveHours.Name = "tbxMaxDriveHours"
        Me.tbxMaxDriveHours.Size = New System.Drawing.Size(60, 20)
        Me.tbxMaxDriveHours.TabIndex = 9
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 90)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 15)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Label30"
        Me.Label30.AutoSize = False
        '
        'tbxMaxWorkHours
        '
        Me.tbxMaxWorkHours.Location = New System.Drawing.Point(114, 90)
        Me.tbxMaxWorkHours.Name = "tbxMaxWorkHours"
        Me.tbxMaxWorkHours.Size = New System.Drawing.Size(60, 20)
        Me.tbxMaxWorkHours.TabIndex = 7
        '
        'cbxDriverVehicleSchedule
        '
        Me.cbxDriverVehicleSchedule.Location = New System.Drawing.Point(8, 138)
        Me.cbxDriverVehicleSchedule.Name = "cbxDriverVehicleSchedule"
        Me.cbxDriverVehicleSchedule.Size = New System.Drawing.Size(120, 17)
        Me.cbxDriverVehicleSchedule.TabIndex = 10
        Me.cbxDriverVehicleSchedule.Text = "Driver Vehicle Schedule"
        Me.cbxDriverVehicleSchedule.UseVisualStyleBackColor = True
        '
        'tbxTimeWindowAllowance
        '
        Me.tbxTimeWindowAllowance.Location = New System.Drawing.Point(114, 181)
        Me.tbxTimeWindowAllowance.Name = "tbxTimeWindowAllowance"
        Me.tbxTimeWindowAllowance.Size = New System.Drawing.Size(60, 20)
        Me.tbxTimeWindowAllowance.TabIndex = 16
        '
        'lblTimeWindowSlack
        '
        Me.lblTimeWindowSlack.Location = New System.Drawing.Point(8, 181)
        Me.lblTimeWindowSlack.Name = "lblTimeWindowSlack"
        Me.lblTimeWindowSlack.Size = New System.Drawing.Size(100, 15)
        Me.lblTimeWindowSlack.TabIndex = 15
        Me.lblTimeWindowSlack.Text = "Time Window Slack"
        Me.lblTimeWindowSlack.AutoSize = False
        '
        'FleetOptimizationSolutionToolStripMenuItem
        '
        Me.FleetOptimizationSolutionToolStripMenuItem.Name = "FleetOptimizationSolutionToolStripMenuItem"
        Me.FleetOptimizationSolutionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FleetOptimizationSolutionToolStripMenuItem.Text = "Fleet Optimization Solution"
        '
        'ExportDataTxtFile
        '
        Me.ExportDataTxtFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCustomersDataFile, Me.tsmStopsDataFile})
        Me.ExportDataTxtFile.Name = "ExportDataTxtFile"
        Me.ExportDataTxtFile.Size = New System.Drawing.Size(180, 22)
        Me.ExportDataTxtFile.Text = "Export Data Txt File"
        '
        'DriverAndFleetScheduleToolStripMenuItem
        '
        Me.DriverAndFleetScheduleToolStripMenuItem.Name = "DriverAndFleetScheduleToolStripMenuItem"
        Me.DriverAndFleetScheduleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DriverAndFleetScheduleToolStripMenuItem.Text = "Driver And Fleet Schedule"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lblGMD)
        Me.GroupBox13.Controls.Add(Me.radGMD_0)
        Me.GroupBox13.Controls.Add(Me.radGMD_2)
        Me.GroupBox13.Controls.Add(Me.radGMD_5)
        Me.GroupBox13.Controls.Add(Me.radGMD_10)
        Me.GroupBox13.Controls.Add(Me.radGMD_25)
        Me.GroupBox13.Controls.Add(Me.radGMD_50)
        Me.GroupBox13.Controls.Add(Me.radGMD_100)
        Me.GroupBox13.Controls.Add(Me.radGMD_250)
        Me.GroupBox13.Controls.Add(Me.radGMD_500)
        Me.GroupBox13.Location = New System.Drawing.Point(274, 213)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(264, 127)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.Text = "Group Box13"
        '
        'radGMD_500
        '
        Me.radGMD_500.Location = New System.Drawing.Point(134, 102)
        Me.radGMD_500.Name = "radGMD_500"
        Me.radGMD_500.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_500.TabIndex = 9
        Me.radGMD_500.Text = "500"
        Me.radGMD_500.UseVisualStyleBackColor = True
        '
        'lblGMD
        '
        Me.lblGMD.Location = New System.Drawing.Point(8, 18)
        Me.lblGMD.Name = "lblGMD"
        Me.lblGMD.Size = New System.Drawing.Size(100, 15)
        Me.lblGMD.TabIndex = 0
        Me.lblGMD.Text = "0"
        Me.lblGMD.AutoSize = False
        '
        'radGMD_250
        '
        Me.radGMD_250.Location = New System.Drawing.Point(8, 102)
        Me.radGMD_250.Name = "radGMD_250"
        Me.radGMD_250.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_250.TabIndex = 8
        Me.radGMD_250.Text = "250"
        Me.radGMD_250.UseVisualStyleBackColor = True
        '
        'radGMD_0
        '
        Me.radGMD_0.Location = New System.Drawing.Point(114, 18)
        Me.radGMD_0.Name = "radGMD_0"
        Me.radGMD_0.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_0.TabIndex = 1
        Me.radGMD_0.Text = "GMD 0"
        Me.radGMD_0.UseVisualStyleBackColor = True
        '
        'radGMD_100
        '
        Me.radGMD_100.Location = New System.Drawing.Point(134, 81)
        Me.radGMD_100.Name = "radGMD_100"
        Me.radGMD_100.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_100.TabIndex = 7
        Me.radGMD_100.Text = "100"
        Me.radGMD_100.UseVisualStyleBackColor = True
        '
        'radGMD_2
        '
        Me.radGMD_2.Location = New System.Drawing.Point(8, 39)
        Me.radGMD_2.Name = "radGMD_2"
        Me.radGMD_2.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_2.TabIndex = 2
        Me.radGMD_2.Text = "2"
        Me.radGMD_2.UseVisualStyleBackColor = True
        '
        'radGMD_50
        '
        Me.radGMD_50.Location = New System.Drawing.Point(8, 81)
        Me.radGMD_50.Name = "radGMD_50"
        Me.radGMD_50.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_50.TabIndex = 6
        Me.radGMD_50.Text = "50"
        Me.radGMD_50.UseVisualStyleBackColor = True
        '
        'radGMD_5
        '
        Me.radGMD_5.Location = New System.Drawing.Point(134, 39)
        Me.radGMD_5.Name = "radGMD_5"
        Me.radGMD_5.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_5.TabIndex = 3
        Me.radGMD_5.Text = "5"
        Me.radGMD_5.UseVisualStyleBackColor = True
        '
        'radGMD_25
        '
        Me.radGMD_25.Location = New System.Drawing.Point(134, 60)
        Me.radGMD_25.Name = "radGMD_25"
        Me.radGMD_25.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_25.TabIndex = 5
        Me.radGMD_25.Text = "25"
        Me.radGMD_25.UseVisualStyleBackColor = True
        '
        'radGMD_10
        '
        Me.radGMD_10.Location = New System.Drawing.Point(8, 60)
        Me.radGMD_10.Name = "radGMD_10"
        Me.radGMD_10.Size = New System.Drawing.Size(120, 17)
        Me.radGMD_10.TabIndex = 4
        Me.radGMD_10.Text = "10"
        Me.radGMD_10.UseVisualStyleBackColor = True
        '
        'lblTaskMonitor
        '
        Me.lblTaskMonitor.Location = New System.Drawing.Point(2, 1764)
        Me.lblTaskMonitor.Name = "lblTaskMonitor"
        Me.lblTaskMonitor.Size = New System.Drawing.Size(60, 15)
        Me.lblTaskMonitor.TabIndex = 51
        Me.lblTaskMonitor.Text = "Task Monitor"
        Me.lblTaskMonitor.AutoSize = False
        '
        'tsbDriverSchedule
        '
        Me.tsbDriverSchedule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDriverSchedule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDriverSchedule.Name = "tsbDriverSchedule"
        Me.tsbDriverSchedule.Text = "Driver Schedule"
        Me.tsbDriverSchedule.ToolTipText = "Driver Schedule"
        '
        'radGeocodeDB_Zip5
        '
        Me.radGeocodeDB_Zip5.Location = New System.Drawing.Point(130, 4)
        Me.radGeocodeDB_Zip5.Name = "radGeocodeDB_Zip5"
        Me.radGeocodeDB_Zip5.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Zip5.TabIndex = 1
        Me.radGeocodeDB_Zip5.Text = "Geocode DB Zip5"
        Me.radGeocodeDB_Zip5.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.radSmallIcons)
        Me.GroupBox14.Controls.Add(Me.pbxSmall)
        Me.GroupBox14.Controls.Add(Me.radMediumIcon)
        Me.GroupBox14.Controls.Add(Me.pbxMedium)
        Me.GroupBox14.Controls.Add(Me.radLargeIcon)
        Me.GroupBox14.Controls.Add(Me.pbxLarge)
        Me.GroupBox14.Controls.Add(Me.radHeatMap)
        Me.GroupBox14.Controls.Add(Me.lblZoom)
        Me.GroupBox14.Controls.Add(Me.txtZoom)
        Me.GroupBox14.Location = New System.Drawing.Point(274, 306)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(244, 223)
        Me.GroupBox14.TabIndex = 6
        Me.GroupBox14.Text = "Group Box14"
        '
        'pbxLarge
        '
        Me.pbxLarge.Location = New System.Drawing.Point(134, 122)
        Me.pbxLarge.Name = "pbxLarge"
        Me.pbxLarge.Size = New System.Drawing.Size(48, 48)
        Me.pbxLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxLarge.TabStop = False
        '
        'pbxMedium
        '
        Me.pbxMedium.Location = New System.Drawing.Point(134, 70)
        Me.pbxMedium.Name = "pbxMedium"
        Me.pbxMedium.Size = New System.Drawing.Size(48, 48)
        Me.pbxMedium.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMedium.TabStop = False
        '
        'pbxSmall
        '
        Me.pbxSmall.Location = New System.Drawing.Point(134, 18)
        Me.pbxSmall.Name = "pbxSmall"
        Me.pbxSmall.Size = New System.Drawing.Size(48, 48)
        Me.pbxSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxSmall.TabStop = False
        '
        'radMediumIcon
        '
        Me.radMediumIcon.Location = New System.Drawing.Point(8, 70)
        Me.radMediumIcon.Name = "radMediumIcon"
        Me.radMediumIcon.Size = New System.Drawing.Size(120, 17)
        Me.radMediumIcon.TabIndex = 2
        Me.radMediumIcon.Text = "Medium Icon"
        Me.radMediumIcon.UseVisualStyleBackColor = True
        '
        'radLargeIcon
        '
        Me.radLargeIcon.Location = New System.Drawing.Point(8, 122)
        Me.radLargeIcon.Name = "radLargeIcon"
        Me.radLargeIcon.Size = New System.Drawing.Size(120, 17)
        Me.radLargeIcon.TabIndex = 4
        Me.radLargeIcon.Text = "Large Icon"
        Me.radLargeIcon.UseVisualStyleBackColor = True
        '
        'radSmallIcons
        '
        Me.radSmallIcons.Location = New System.Drawing.Point(8, 18)
        Me.radSmallIcons.Name = "radSmallIcons"
        Me.radSmallIcons.Size = New System.Drawing.Size(120, 17)
        Me.radSmallIcons.TabIndex = 0
        Me.radSmallIcons.Text = "Small Icons"
        Me.radSmallIcons.UseVisualStyleBackColor = True
        '
        'lblZoom
        '
        Me.lblZoom.Location = New System.Drawing.Point(134, 174)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(100, 15)
        Me.lblZoom.TabIndex = 7
        Me.lblZoom.Text = "Zoom"
        Me.lblZoom.AutoSize = False
        '
        'txtZoom
        '
        Me.txtZoom.Location = New System.Drawing.Point(8, 195)
        Me.txtZoom.Name = "txtZoom"
        Me.txtZoom.Size = New System.Drawing.Size(50, 20)
        Me.txtZoom.TabIndex = 8
        '
        'radHeatMap
        '
        Me.radHeatMap.Location = New System.Drawing.Point(8, 174)
        Me.radHeatMap.Name = "radHeatMap"
        Me.radHeatMap.Size = New System.Drawing.Size(120, 17)
        Me.radHeatMap.TabIndex = 6
        Me.radHeatMap.Text = "Heat Map"
        Me.radHeatMap.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.lblColorPalette)
        Me.Panel13.Controls.Add(Me.chartMapPalette1)
        Me.Panel13.Controls.Add(Me.chartMapPalette2)
        Me.Panel13.Controls.Add(Me.Label36)
        Me.Panel13.Controls.Add(Me.LineWeight)
        Me.Panel13.Location = New System.Drawing.Point(4, 562)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(240, 200)
        Me.Panel13.TabIndex = 7
        '
        'chartMapPalette1
        '
        Me.chartMapPalette1.Location = New System.Drawing.Point(110, 4)
        Me.chartMapPalette1.Name = "chartMapPalette1"
        Me.chartMapPalette1.Size = New System.Drawing.Size(120, 80)
        Me.chartMapPalette1.TabIndex = 1
        '
        'chartMapPalette2
        '
        Me.chartMapPalette2.Location = New System.Drawing.Point(4, 88)
        Me.chartMapPalette2.Name = "chartMapPalette2"
        Me.chartMapPalette2.Size = New System.Drawing.Size(120, 80)
        Me.chartMapPalette2.TabIndex = 2
        '
        'radGeocode_DB_SAmerica
        '
        Me.radGeocode_DB_SAmerica.Location = New System.Drawing.Point(130, 46)
        Me.radGeocode_DB_SAmerica.Name = "radGeocode_DB_SAmerica"
        Me.radGeocode_DB_SAmerica.Size = New System.Drawing.Size(120, 17)
        Me.radGeocode_DB_SAmerica.TabIndex = 5
        Me.radGeocode_DB_SAmerica.Text = "Geocode DB S America"
        Me.radGeocode_DB_SAmerica.UseVisualStyleBackColor = True
        '
        'radGeocode_DB_NAmerica
        '
        Me.radGeocode_DB_NAmerica.Location = New System.Drawing.Point(4, 46)
        Me.radGeocode_DB_NAmerica.Name = "radGeocode_DB_NAmerica"
        Me.radGeocode_DB_NAmerica.Size = New System.Drawing.Size(120, 17)
        Me.radGeocode_DB_NAmerica.TabIndex = 4
        Me.radGeocode_DB_NAmerica.Text = "Geocode DB N America"
        Me.radGeocode_DB_NAmerica.UseVisualStyleBackColor = True
        '
        'radGeocode_DB_ASIA
        '
        Me.radGeocode_DB_ASIA.Location = New System.Drawing.Point(130, 130)
        Me.radGeocode_DB_ASIA.Name = "radGeocode_DB_ASIA"
        Me.radGeocode_DB_ASIA.Size = New System.Drawing.Size(120, 17)
        Me.radGeocode_DB_ASIA.TabIndex = 13
        Me.radGeocode_DB_ASIA.Text = "Geocode DB ASIA"
        Me.radGeocode_DB_ASIA.UseVisualStyleBackColor = True
        '
        'radGeocode_DB_Africa
        '
        Me.radGeocode_DB_Africa.Location = New System.Drawing.Point(4, 130)
        Me.radGeocode_DB_Africa.Name = "radGeocode_DB_Africa"
        Me.radGeocode_DB_Africa.Size = New System.Drawing.Size(120, 17)
        Me.radGeocode_DB_Africa.TabIndex = 12
        Me.radGeocode_DB_Africa.Text = "Geocode DB Africa"
        Me.radGeocode_DB_Africa.UseVisualStyleBackColor = True
        '
        'SaveProjectToolStripMenuItem
        '
        Me.SaveProjectToolStripMenuItem.Name = "SaveProjectToolStripMenuItem"
        Me.SaveProjectToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveProjectToolStripMenuItem.Text = "Save Project"
        '
        'radGeocodeDB_SydneyAUS
        '
        Me.radGeocodeDB_SydneyAUS.Location = New System.Drawing.Point(4, 193)
        Me.radGeocodeDB_SydneyAUS.Name = "radGeocodeDB_SydneyAUS"
        Me.radGeocodeDB_SydneyAUS.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_SydneyAUS.TabIndex = 18
        Me.radGeocodeDB_SydneyAUS.Text = "Geocode DB Sydney AUS"
        Me.radGeocodeDB_SydneyAUS.UseVisualStyleBackColor = True
        '
        'radGeocodeDB_Other
        '
        Me.radGeocodeDB_Other.Location = New System.Drawing.Point(4, 25)
        Me.radGeocodeDB_Other.Name = "radGeocodeDB_Other"
        Me.radGeocodeDB_Other.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Other.TabIndex = 2
        Me.radGeocodeDB_Other.Text = "Geocode DB Other"
        Me.radGeocodeDB_Other.UseVisualStyleBackColor = True
        '
        'tsmCustomersDataFile
        '
        Me.tsmCustomersDataFile.Name = "tsmCustomersDataFile"
        Me.tsmCustomersDataFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmCustomersDataFile.Text = "Customers Data File"
        '
        'tsmStopsDataFile
        '
        Me.tsmStopsDataFile.Name = "tsmStopsDataFile"
        Me.tsmStopsDataFile.Size = New System.Drawing.Size(180, 22)
        Me.tsmStopsDataFile.Text = "Stops Data File"
        '
        'SelectedSitesToolStripMenuItem1
        '
        Me.SelectedSitesToolStripMenuItem1.Name = "SelectedSitesToolStripMenuItem1"
        Me.SelectedSitesToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.SelectedSitesToolStripMenuItem1.Text = "Selected Sites"
        '
        'radUnlVehCap
        '
        Me.radUnlVehCap.Location = New System.Drawing.Point(130, 46)
        Me.radUnlVehCap.Name = "radUnlVehCap"
        Me.radUnlVehCap.Size = New System.Drawing.Size(120, 17)
        Me.radUnlVehCap.TabIndex = 5
        Me.radUnlVehCap.Text = "Unl Veh Cap"
        Me.radUnlVehCap.UseVisualStyleBackColor = True
        '
        'radDoNotAllowOverloads
        '
        Me.radDoNotAllowOverloads.Location = New System.Drawing.Point(4, 67)
        Me.radDoNotAllowOverloads.Name = "radDoNotAllowOverloads"
        Me.radDoNotAllowOverloads.Size = New System.Drawing.Size(120, 17)
        Me.radDoNotAllowOverloads.TabIndex = 6
        Me.radDoNotAllowOverloads.Text = "Do Not Allow Overloads"
        Me.radDoNotAllowOverloads.UseVisualStyleBackColor = True
        '
        'cbxMatchCaseforFreightRates
        '
        Me.cbxMatchCaseforFreightRates.Location = New System.Drawing.Point(8, 60)
        Me.cbxMatchCaseforFreightRates.Name = "cbxMatchCaseforFreightRates"
        Me.cbxMatchCaseforFreightRates.Size = New System.Drawing.Size(120, 17)
        Me.cbxMatchCaseforFreightRates.TabIndex = 4
        Me.cbxMatchCaseforFreightRates.Text = "Match Casefor Freight Rates"
        Me.cbxMatchCaseforFreightRates.UseVisualStyleBackColor = True
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'lblAvailableMemory
        '
        Me.lblAvailableMemory.Location = New System.Drawing.Point(2, 1783)
        Me.lblAvailableMemory.Name = "lblAvailableMemory"
        Me.lblAvailableMemory.Size = New System.Drawing.Size(60, 15)
        Me.lblAvailableMemory.TabIndex = 52
        Me.lblAvailableMemory.Text = "Available Memory"
        Me.lblAvailableMemory.AutoSize = False
        '
        'cbxMemory
        '
        Me.cbxMemory.Location = New System.Drawing.Point(2, 1802)
        Me.cbxMemory.Name = "cbxMemory"
        Me.cbxMemory.Size = New System.Drawing.Size(60, 17)
        Me.cbxMemory.TabIndex = 53
        Me.cbxMemory.Text = "Memory"
        Me.cbxMemory.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(130, 88)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 15)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "Label36"
        Me.Label36.AutoSize = False
        '
        'LineWeight
        '
        Me.LineWeight.Location = New System.Drawing.Point(4, 172)
        Me.LineWeight.Name = "LineWeight"
        Me.LineWeight.Size = New System.Drawing.Size(50, 20)
        Me.LineWeight.TabIndex = 4
        '
        'lblColorPalette
        '
        Me.lblColorPalette.Location = New System.Drawing.Point(4, 4)
        Me.lblColorPalette.Name = "lblColorPalette"
        Me.lblColorPalette.Size = New System.Drawing.Size(100, 15)
        Me.lblColorPalette.TabIndex = 0
        Me.lblColorPalette.Text = "Color Palette"
        Me.lblColorPalette.AutoSize = False
        '
        'lblFrequency
        '
        Me.lblFrequency.Location = New System.Drawing.Point(8, 39)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(100, 15)
        Me.lblFrequency.TabIndex = 2
        Me.lblFrequency.Text = "Frequency"
        Me.lblFrequency.AutoSize = False
        '
        'nudFreq
        '
        Me.nudFreq.Location = New System.Drawing.Point(114, 39)
        Me.nudFreq.Name = "nudFreq"
        Me.nudFreq.Size = New System.Drawing.Size(50, 20)
        Me.nudFreq.TabIndex = 3
        Me.nudFreq.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'radDefVehicles
        '
        Me.radDefVehicles.Location = New System.Drawing.Point(130, 67)
        Me.radDefVehicles.Name = "radDefVehicles"
        Me.radDefVehicles.Size = New System.Drawing.Size(120, 17)
        Me.radDefVehicles.TabIndex = 7
        Me.radDefVehicles.Text = "Def Vehicles"
        Me.radDefVehicles.UseVisualStyleBackColor = True
        '
        'radFT_LTLFleet
        '
        Me.radFT_LTLFleet.Location = New System.Drawing.Point(4, 25)
        Me.radFT_LTLFleet.Name = "radFT_LTLFleet"
        Me.radFT_LTLFleet.Size = New System.Drawing.Size(120, 17)
        Me.radFT_LTLFleet.TabIndex = 2
        Me.radFT_LTLFleet.Text = "FT LTL Fleet"
        Me.radFT_LTLFleet.UseVisualStyleBackColor = True
        '
        'SelectSitesToolStripMenuItem
        '
        Me.SelectSitesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllRecordsToolStripMenuItem, Me.SelectAllClickedRecordsToolStripMenuItem, Me.ToolStripSeparator28, Me.SelectAllFreightRatesToolStripMenuItem, Me.SelectAllVehiclesToolStripMenuItem, Me.SelectAllSuppliersToolStripMenuItem, Me.SelectAllPortsToolStripMenuItem, Me.SelectAllIntermodalToolStripMenuItem, Me.SelectAllCrossDocksToolStripMenuItem, Me.SelectAllWarehousesToolStripMenuItem, Me.SelectAllDistributionCentersToolStripMenuItem, Me.SelectAllCustomersToolStripMenuItem})
        Me.SelectSitesToolStripMenuItem.Name = "SelectSitesToolStripMenuItem"
        Me.SelectSitesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectSitesToolStripMenuItem.Text = "Select Sites"
        '
        'lblSelected
        '
        Me.lblSelected.Location = New System.Drawing.Point(2, 1626)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(60, 15)
        Me.lblSelected.TabIndex = 45
        Me.lblSelected.Text = "Selected"
        Me.lblSelected.AutoSize = False
        '
        'lblFTorLTL
        '
        Me.lblFTorLTL.Location = New System.Drawing.Point(2, 1672)
        Me.lblFTorLTL.Name = "lblFTorLTL"
        Me.lblFTorLTL.Size = New System.Drawing.Size(60, 15)
        Me.lblFTorLTL.TabIndex = 47
        Me.lblFTorLTL.Text = "F Tor LTL"
        Me.lblFTorLTL.AutoSize = False
        '
        'btnSelected
        '
        Me.btnSelected.Location = New System.Drawing.Point(2, 1645)
        Me.btnSelected.Name = "btnSelected"
        Me.btnSelected.Size = New System.Drawing.Size(60, 23)
        Me.btnSelected.TabIndex = 46
        Me.btnSelected.Text = "Selected"
        Me.btnSelected.UseVisualStyleBackColor = True
        '
        'btnFTorLTL
        '
        Me.btnFTorLTL.Location = New System.Drawing.Point(2, 1691)
        Me.btnFTorLTL.Name = "btnFTorLTL"
        Me.btnFTorLTL.Size = New System.Drawing.Size(60, 23)
        Me.btnFTorLTL.TabIndex = 48
        Me.btnFTorLTL.Text = "F Tor LTL"
        Me.btnFTorLTL.UseVisualStyleBackColor = True
        '
        'cbxPCMilerMasterDistanceFile
        '
        Me.cbxPCMilerMasterDistanceFile.Location = New System.Drawing.Point(134, 39)
        Me.cbxPCMilerMasterDistanceFile.Name = "cbxPCMilerMasterDistanceFile"
        Me.cbxPCMilerMasterDistanceFile.Size = New System.Drawing.Size(120, 17)
        Me.cbxPCMilerMasterDistanceFile.TabIndex = 3
        Me.cbxPCMilerMasterDistanceFile.Text = "PC Miler Master Distance File"
        Me.cbxPCMilerMasterDistanceFile.UseVisualStyleBackColor = True
        '
        'lblDataAvailable
        '
        Me.lblDataAvailable.Location = New System.Drawing.Point(2, 1823)
        Me.lblDataAvailable.Name = "lblDataAvailable"
        Me.lblDataAvailable.Size = New System.Drawing.Size(60, 15)
        Me.lblDataAvailable.TabIndex = 54
        Me.lblDataAvailable.Text = "Data Available"
        Me.lblDataAvailable.AutoSize = False
        '
        'lblMainSolutionTime
        '
        Me.lblMainSolutionTime.Location = New System.Drawing.Point(110, 533)
        Me.lblMainSolutionTime.Name = "lblMainSolutionTime"
        Me.lblMainSolutionTime.Size = New System.Drawing.Size(100, 15)
        Me.lblMainSolutionTime.TabIndex = 57
        Me.lblMainSolutionTime.Text = "Main Solution Time"
        Me.lblMainSolutionTime.AutoSize = False
        '
        'LatitudeNSToolStripMenuItem
        '
        Me.LatitudeNSToolStripMenuItem.Name = "LatitudeNSToolStripMenuItem"
        Me.LatitudeNSToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LatitudeNSToolStripMenuItem.Text = "Latitude NS"
        '
        'LongitudeEWToolStripMenuItem
        '
        Me.LongitudeEWToolStripMenuItem.Name = "LongitudeEWToolStripMenuItem"
        Me.LongitudeEWToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LongitudeEWToolStripMenuItem.Text = "Longitude EW"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(892, 570)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabStop = False
        '
        'lbxGeocodeErrors
        '
        Me.lbxGeocodeErrors.Location = New System.Drawing.Point(8, 18)
        Me.lbxGeocodeErrors.Name = "lbxGeocodeErrors"
        Me.lbxGeocodeErrors.Size = New System.Drawing.Size(120, 95)
        Me.lbxGeocodeErrors.TabIndex = 0
        Me.lbxGeocodeErrors.FormattingEnabled = True
        '
        'gbxGeocodingErrors
        '
        Me.gbxGeocodingErrors.Controls.Add(Me.lbxGeocodeErrors)
        Me.gbxGeocodingErrors.Location = New System.Drawing.Point(270, 4)
        Me.gbxGeocodingErrors.Name = "gbxGeocodingErrors"
        Me.gbxGeocodingErrors.Size = New System.Drawing.Size(138, 121)
        Me.gbxGeocodingErrors.TabIndex = 1
        Me.gbxGeocodingErrors.Text = "Geocoding Errors"
        '
        'ConsolidateOrdersToolStripMenuItem
        '
        Me.ConsolidateOrdersToolStripMenuItem.Name = "ConsolidateOrdersToolStripMenuItem"
        Me.ConsolidateOrdersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ConsolidateOrdersToolStripMenuItem.Text = "Consolidate Orders"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 109)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 15)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "Label35"
        Me.Label35.AutoSize = False
        '
        'tbxPUpDeliveryAllowance
        '
        Me.tbxPUpDeliveryAllowance.Location = New System.Drawing.Point(114, 109)
        Me.tbxPUpDeliveryAllowance.Name = "tbxPUpDeliveryAllowance"
        Me.tbxPUpDeliveryAllowance.Size = New System.Drawing.Size(60, 20)
        Me.tbxPUpDeliveryAllowance.TabIndex = 10
        '
        'tbxMaxHoursRte
        '
        Me.tbxMaxHoursRte.Location = New System.Drawing.Point(114, 133)
        Me.tbxMaxHoursRte.Name = "tbxMaxHoursRte"
        Me.tbxMaxHoursRte.Size = New System.Drawing.Size(60, 20)
        Me.tbxMaxHoursRte.TabIndex = 12
        '
        'tbxMaxMilesStops
        '
        Me.tbxMaxMilesStops.Location = New System.Drawing.Point(114, 157)
        Me.tbxMaxMilesStops.Name = "tbxMaxMilesStops"
        Me.tbxMaxMilesStops.Size = New System.Drawing.Size(60, 20)
        Me.tbxMaxMilesStops.TabIndex = 14
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(8, 157)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(100, 15)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "Label40"
        Me.Label40.AutoSize = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 133)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(100, 15)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "Label39"
        Me.Label39.AutoSize = False
        '
        'tsbDeSelect
        '
        Me.tsbDeSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDeSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeSelect.Name = "tsbDeSelect"
        Me.tsbDeSelect.Text = "De Select"
        Me.tsbDeSelect.ToolTipText = "De Select"
        '
        'DeSelectSitesToolStripMenuItem
        '
        Me.DeSelectSitesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeSelectToolStripMenuItem, Me.DeSelectAllRecordsToolStripMenuItem, Me.DeSelectClickedRecordsToolStripMenuItem, Me.ToolStripSeparator36, Me.DeselectAllFreightRatesToolStripMenuItem, Me.DeselectAllVehiclesToolStripMenuItem, Me.DeselectAllSuppliersToolStripMenuItem1, Me.DeselectAllPortsToolStripMenuItem, Me.DeselectAllIntermodalToolStripMenuItem1, Me.DeselectAllCrossDocksToolStripMenuItem, Me.DeselectAllWarehousesToolStripMenuItem, Me.DeselectAllDistributionCentersToolStripMenuItem, Me.DeselectAllCustomersToolStripMenuItem})
        Me.DeSelectSitesToolStripMenuItem.Name = "DeSelectSitesToolStripMenuItem"
        Me.DeSelectSitesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeSelectSitesToolStripMenuItem.Text = "De Select Sites"
        '
        'radPreSortB
        '
        Me.radPreSortB.Location = New System.Drawing.Point(8, 39)
        Me.radPreSortB.Name = "radPreSortB"
        Me.radPreSortB.Size = New System.Drawing.Size(120, 17)
        Me.radPreSortB.TabIndex = 2
        Me.radPreSortB.Text = "Pre Sort B"
        Me.radPreSortB.UseVisualStyleBackColor = True
        '
        'radPreSortA
        '
        Me.radPreSortA.Location = New System.Drawing.Point(134, 18)
        Me.radPreSortA.Name = "radPreSortA"
        Me.radPreSortA.Size = New System.Drawing.Size(120, 17)
        Me.radPreSortA.TabIndex = 1
        Me.radPreSortA.Text = "Pre Sort A"
        Me.radPreSortA.UseVisualStyleBackColor = True
        '
        'radPreSortOFF
        '
        Me.radPreSortOFF.Location = New System.Drawing.Point(8, 18)
        Me.radPreSortOFF.Name = "radPreSortOFF"
        Me.radPreSortOFF.Size = New System.Drawing.Size(120, 17)
        Me.radPreSortOFF.TabIndex = 0
        Me.radPreSortOFF.Text = "Pre Sort OFF"
        Me.radPreSortOFF.UseVisualStyleBackColor = True
        '
        'lstbxMasterData
        '
        Me.lstbxMasterData.Location = New System.Drawing.Point(8, 202)
        Me.lstbxMasterData.Name = "lstbxMasterData"
        Me.lstbxMasterData.Size = New System.Drawing.Size(120, 95)
        Me.lstbxMasterData.TabIndex = 15
        Me.lstbxMasterData.FormattingEnabled = True
        '
        'btnEraseMasterData
        '
        Me.btnEraseMasterData.Location = New System.Drawing.Point(114, 175)
        Me.btnEraseMasterData.Name = "btnEraseMasterData"
        Me.btnEraseMasterData.Size = New System.Drawing.Size(75, 23)
        Me.btnEraseMasterData.TabIndex = 14
        Me.btnEraseMasterData.Text = "Erase Master Data"
        Me.btnEraseMasterData.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(62, 123)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 15)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "Label41"
        Me.Label41.AutoSize = False
        '
        'btnListMasterData
        '
        Me.btnListMasterData.Location = New System.Drawing.Point(168, 123)
        Me.btnListMasterData.Name = "btnListMasterData"
        Me.btnListMasterData.Size = New System.Drawing.Size(75, 23)
        Me.btnListMasterData.TabIndex = 12
        Me.btnListMasterData.Text = "List Master Data"
        Me.btnListMasterData.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(8, 175)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(100, 15)
        Me.Label42.TabIndex = 13
        Me.Label42.Text = "Label42"
        Me.Label42.AutoSize = False
        '
        'CityToolStripMenuItem
        '
        Me.CityToolStripMenuItem.Name = "CityToolStripMenuItem"
        Me.CityToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CityToolStripMenuItem.Text = "City"
        '
        'StateToolStripMenuItem
        '
        Me.StateToolStripMenuItem.Name = "StateToolStripMenuItem"
        Me.StateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.StateToolStripMenuItem.Text = "State"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.radCenter)
        Me.Panel19.Controls.Add(Me.radNWCorner)
        Me.Panel19.Location = New System.Drawing.Point(8, 51)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(260, 29)
        Me.Panel19.TabIndex = 1
        '
        'radCenter
        '
        Me.radCenter.Location = New System.Drawing.Point(4, 4)
        Me.radCenter.Name = "radCenter"
        Me.radCenter.Size = New System.Drawing.Size(120, 17)
        Me.radCenter.TabIndex = 0
        Me.radCenter.Text = "Center"
        Me.radCenter.UseVisualStyleBackColor = True
        '
        'radNWCorner
        '
        Me.radNWCorner.Location = New System.Drawing.Point(130, 4)
        Me.radNWCorner.Name = "radNWCorner"
        Me.radNWCorner.Size = New System.Drawing.Size(120, 17)
        Me.radNWCorner.TabIndex = 1
        Me.radNWCorner.Text = "NW Corner"
        Me.radNWCorner.UseVisualStyleBackColor = True
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.radMinMax)
        Me.Panel18.Controls.Add(Me.radNextMin)
        Me.Panel18.Location = New System.Drawing.Point(8, 18)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(260, 29)
        Me.Panel18.TabIndex = 0
        '
        'radMinMax
        '
        Me.radMinMax.Location = New System.Drawing.Point(4, 4)
        Me.radMinMax.Name = "radMinMax"
        Me.radMinMax.Size = New System.Drawing.Size(120, 17)
        Me.radMinMax.TabIndex = 0
        Me.radMinMax.Text = "Min Max"
        Me.radMinMax.UseVisualStyleBackColor = True
        '
        'radNextMin
        '
        Me.radNextMin.Location = New System.Drawing.Point(130, 4)
        Me.radNextMin.Name = "radNextMin"
        Me.radNextMin.Size = New System.Drawing.Size(120, 17)
        Me.radNextMin.TabIndex = 1
        Me.radNextMin.Text = "Next Min"
        Me.radNextMin.UseVisualStyleBackColor = True
        '
        'txtOptIterations
        '
        Me.txtOptIterations.Location = New System.Drawing.Point(114, 18)
        Me.txtOptIterations.Name = "txtOptIterations"
        Me.txtOptIterations.Size = New System.Drawing.Size(60, 20)
        Me.txtOptIterations.TabIndex = 1
        '
        'lblOptIterations
        '
        Me.lblOptIterations.Location = New System.Drawing.Point(8, 18)
        Me.lblOptIterations.Name = "lblOptIterations"
        Me.lblOptIterations.Size = New System.Drawing.Size(100, 15)
        Me.lblOptIterations.TabIndex = 0
        Me.lblOptIterations.Text = "Opt Iterations"
        Me.lblOptIterations.AutoSize = False
        '
        'txtTargetSvcLvl
        '
        Me.txtTargetSvcLvl.Location = New System.Drawing.Point(8, 61)
        Me.txtTargetSvcLvl.Name = "txtTargetSvcLvl"
        Me.txtTargetSvcLvl.Size = New System.Drawing.Size(60, 20)
        Me.txtTargetSvcLvl.TabIndex = 4
        '
        'lblSvcLevel
        '
        Me.lblSvcLevel.Location = New System.Drawing.Point(114, 42)
        Me.lblSvcLevel.Name = "lblSvcLevel"
        Me.lblSvcLevel.Size = New System.Drawing.Size(100, 15)
        Me.lblSvcLevel.TabIndex = 3
        Me.lblSvcLevel.Text = "Svc Level"
        Me.lblSvcLevel.AutoSize = False
        '
        'UpdateOrdersToolStripMenuItem
        '
        Me.UpdateOrdersToolStripMenuItem.Name = "UpdateOrdersToolStripMenuItem"
        Me.UpdateOrdersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UpdateOrdersToolStripMenuItem.Text = "Update Orders"
        '
        'txtAdjustmentFactor
        '
        Me.txtAdjustmentFactor.Location = New System.Drawing.Point(180, 61)
        Me.txtAdjustmentFactor.Name = "txtAdjustmentFactor"
        Me.txtAdjustmentFactor.Size = New System.Drawing.Size(60, 20)
        Me.txtAdjustmentFactor.TabIndex = 6
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(74, 61)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 15)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Label43"
        Me.Label43.AutoSize = False
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.lblProductFilter)
        Me.Panel15.Controls.Add(Me.cbxA)
        Me.Panel15.Controls.Add(Me.cbxB)
        Me.Panel15.Controls.Add(Me.cbxC)
        Me.Panel15.Controls.Add(Me.cbxD)
        Me.Panel15.Controls.Add(Me.cbxE)
        Me.Panel15.Location = New System.Drawing.Point(8, 18)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(260, 71)
        Me.Panel15.TabIndex = 0
        '
        'cbxE
        '
        Me.cbxE.Location = New System.Drawing.Point(130, 46)
        Me.cbxE.Name = "cbxE"
        Me.cbxE.Size = New System.Drawing.Size(120, 17)
        Me.cbxE.TabIndex = 5
        Me.cbxE.Text = "E"
        Me.cbxE.UseVisualStyleBackColor = True
        '
        'cbxD
        '
        Me.cbxD.Location = New System.Drawing.Point(4, 46)
        Me.cbxD.Name = "cbxD"
        Me.cbxD.Size = New System.Drawing.Size(120, 17)
        Me.cbxD.TabIndex = 4
        Me.cbxD.Text = "D"
        Me.cbxD.UseVisualStyleBackColor = True
        '
        'cbxC
        '
        Me.cbxC.Location = New System.Drawing.Point(130, 25)
        Me.cbxC.Name = "cbxC"
        Me.cbxC.Size = New System.Drawing.Size(120, 17)
        Me.cbxC.TabIndex = 3
        Me.cbxC.Text = "C"
        Me.cbxC.UseVisualStyleBackColor = True
        '
        'cbxB
        '
        Me.cbxB.Location = New System.Drawing.Point(4, 25)
        Me.cbxB.Name = "cbxB"
        Me.cbxB.Size = New System.Drawing.Size(120, 17)
        Me.cbxB.TabIndex = 2
        Me.cbxB.Text = "B"
        Me.cbxB.UseVisualStyleBackColor = True
        '
        'cbxA
        '
        Me.cbxA.Location = New System.Drawing.Point(110, 4)
        Me.cbxA.Name = "cbxA"
        Me.cbxA.Size = New System.Drawing.Size(120, 17)
        Me.cbxA.TabIndex = 1
        Me.cbxA.Text = "A"
        Me.cbxA.UseVisualStyleBackColor = True
        '
        'lblProductFilter
        '
        Me.lblProductFilter.Location = New System.Drawing.Point(4, 4)
        Me.lblProductFilter.Name = "lblProductFilter"
        Me.lblProductFilter.Size = New System.Drawing.Size(100, 15)
        Me.lblProductFilter.TabIndex = 0
        Me.lblProductFilter.Text = "Product Filter"
        Me.lblProductFilter.AutoSize = False
        '
        'ManifestReportToolStripMenuItem
        '
        Me.ManifestReportToolStripMenuItem.Name = "ManifestReportToolStripMenuItem"
        Me.ManifestReportToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ManifestReportToolStripMenuItem.Text = "Manifest Report"
        '
        'DueDateToolStripMenuItem
        '
        Me.DueDateToolStripMenuItem.Name = "DueDateToolStripMenuItem"
        Me.DueDateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DueDateToolStripMenuItem.Text = "Due Date"
        '
        'cbxVehicleTypeRestrictions
        '
        Me.cbxVehicleTypeRestrictions.Location = New System.Drawing.Point(134, 81)
        Me.cbxVehicleTypeRestrictions.Name = "cbxVehicleTypeRestrictions"
        Me.cbxVehicleTypeRestrictions.Size = New System.Drawing.Size(120, 17)
        Me.cbxVehicleTypeRestrictions.TabIndex = 7
        Me.cbxVehicleTypeRestrictions.Text = "Vehicle Type Restrictions"
        Me.cbxVehicleTypeRestrictions.UseVisualStyleBackColor = True
        '
        'ClearAllRoutesToolStripMenuItem
        '
        Me.ClearAllRoutesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearALLRoutesToolStripMenuItem1, Me.ClearSelectedRoutesToolStripMenuItem})
        Me.ClearAllRoutesToolStripMenuItem.Name = "ClearAllRoutesToolStripMenuItem"
        Me.ClearAllRoutesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ClearAllRoutesToolStripMenuItem.Text = "Clear All Routes"
        '
        'lblOptNumberSites
        '
        Me.lblOptNumberSites.Location = New System.Drawing.Point(110, 324)
        Me.lblOptNumberSites.Name = "lblOptNumberSites"
        Me.lblOptNumberSites.Size = New System.Drawing.Size(100, 15)
        Me.lblOptNumberSites.TabIndex = 35
        Me.lblOptNumberSites.Text = "Opt Number Sites"
        Me.lblOptNumberSites.AutoSize = False
        '
        'btnSvcRadius_Options
        '
        Me.btnSvcRadius_Options.Location = New System.Drawing.Point(8, 18)
        Me.btnSvcRadius_Options.Name = "btnSvcRadius_Options"
        Me.btnSvcRadius_Options.Size = New System.Drawing.Size(75, 23)
        Me.btnSvcRadius_Options.TabIndex = 0
        Me.btnSvcRadius_Options.Text = "Svc Radius Options"
        Me.btnSvcRadius_Options.UseVisualStyleBackColor = True
        '
        'StopTypeToolStripMenuItem
        '
        Me.StopTypeToolStripMenuItem.Name = "StopTypeToolStripMenuItem"
        Me.StopTypeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.StopTypeToolStripMenuItem.Text = "Stop Type"
        '
        'CommodityTypeToolStripMenuItem
        '
        Me.CommodityTypeToolStripMenuItem.Name = "CommodityTypeToolStripMenuItem"
        Me.CommodityTypeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CommodityTypeToolStripMenuItem.Text = "Commodity Type"
        '
        'VehicleCarrierToolStripMenuItem
        '
        Me.VehicleCarrierToolStripMenuItem.Name = "VehicleCarrierToolStripMenuItem"
        Me.VehicleCarrierToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.VehicleCarrierToolStripMenuItem.Text = "Vehicle Carrier"
        '
        'OrderPONumberToolStripMenuItem
        '
        Me.OrderPONumberToolStripMenuItem.Name = "OrderPONumberToolStripMenuItem"
        Me.OrderPONumberToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OrderPONumberToolStripMenuItem.Text = "Order PO Number"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(177, 6)
        '
        'lblSimSrvRadiusInfoOnly
        '
        Me.lblSimSrvRadiusInfoOnly.Location = New System.Drawing.Point(110, 343)
        Me.lblSimSrvRadiusInfoOnly.Name = "lblSimSrvRadiusInfoOnly"
        Me.lblSimSrvRadiusInfoOnly.Size = New System.Drawing.Size(100, 15)
        Me.lblSimSrvRadiusInfoOnly.TabIndex = 37
        Me.lblSimSrvRadiusInfoOnly.Text = "Sim Srv Radius Info Only"
        Me.lblSimSrvRadiusInfoOnly.AutoSize = False
        '
        'lblOptSrvRadiusInfoOnly
        '
        Me.lblOptSrvRadiusInfoOnly.Location = New System.Drawing.Point(4, 362)
        Me.lblOptSrvRadiusInfoOnly.Name = "lblOptSrvRadiusInfoOnly"
        Me.lblOptSrvRadiusInfoOnly.Size = New System.Drawing.Size(100, 15)
        Me.lblOptSrvRadiusInfoOnly.TabIndex = 38
        Me.lblOptSrvRadiusInfoOnly.Text = "Opt Srv Radius Info Only"
        Me.lblOptSrvRadiusInfoOnly.AutoSize = False
        '
        'lblOptDisViolMi
        '
        Me.lblOptDisViolMi.Location = New System.Drawing.Point(110, 362)
        Me.lblOptDisViolMi.Name = "lblOptDisViolMi"
        Me.lblOptDisViolMi.Size = New System.Drawing.Size(100, 15)
        Me.lblOptDisViolMi.TabIndex = 39
        Me.lblOptDisViolMi.Text = "0"
        Me.lblOptDisViolMi.AutoSize = False
        '
        'lblOptDisViolNo
        '
        Me.lblOptDisViolNo.Location = New System.Drawing.Point(4, 381)
        Me.lblOptDisViolNo.Name = "lblOptDisViolNo"
        Me.lblOptDisViolNo.Size = New System.Drawing.Size(100, 15)
        Me.lblOptDisViolNo.TabIndex = 40
        Me.lblOptDisViolNo.Text = "0"
        Me.lblOptDisViolNo.AutoSize = False
        '
        'lblSimDisViolMi
        '
        Me.lblSimDisViolMi.Location = New System.Drawing.Point(110, 381)
        Me.lblSimDisViolMi.Name = "lblSimDisViolMi"
        Me.lblSimDisViolMi.Size = New System.Drawing.Size(100, 15)
        Me.lblSimDisViolMi.TabIndex = 41
        Me.lblSimDisViolMi.Text = "0"
        Me.lblSimDisViolMi.AutoSize = False
        '
        'lblSimDisViolNo
        '
        Me.lblSimDisViolNo.Location = New System.Drawing.Point(4, 400)
        Me.lblSimDisViolNo.Name = "lblSimDisViolNo"
        Me.lblSimDisViolNo.Size = New System.Drawing.Size(100, 15)
        Me.lblSimDisViolNo.TabIndex = 42
        Me.lblSimDisViolNo.Text = "0"
        Me.lblSimDisViolNo.AutoSize = False
        '
        'lblOptDCs
        '
        Me.lblOptDCs.Location = New System.Drawing.Point(110, 47)
        Me.lblOptDCs.Name = "lblOptDCs"
        Me.lblOptDCs.Size = New System.Drawing.Size(100, 15)
        Me.lblOptDCs.TabIndex = 5
        Me.lblOptDCs.Text = "0"
        Me.lblOptDCs.AutoSize = False
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.lblManagingYourData)
        Me.Panel17.Controls.Add(Me.lblTryAnotherSolution)
        Me.Panel17.Controls.Add(Me.lblOptimizingYourSupplyChain)
        Me.Panel17.Controls.Add(Me.llblDataMgmtNext)
        Me.Panel17.Controls.Add(Me.llblOptimize)
        Me.Panel17.Controls.Add(Me.llblShow)
        Me.Panel17.Controls.Add(Me.RadTASOMSC)
        Me.Panel17.Controls.Add(Me.RadTASMMD)
        Me.Panel17.Controls.Add(Me.RadOptimizeNext)
        Me.Panel17.Location = New System.Drawing.Point(20, 315)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(290, 160)
        Me.Panel17.TabIndex = 14
        '
        'OrdersOnlyToolStripMenuItem
        '
        Me.OrdersOnlyToolStripMenuItem.Name = "OrdersOnlyToolStripMenuItem"
        Me.OrdersOnlyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OrdersOnlyToolStripMenuItem.Text = "Orders Only"
        '
        'Demand3DigitPostalCodeToolStripMenuItem
        '
        Me.Demand3DigitPostalCodeToolStripMenuItem.Name = "Demand3DigitPostalCodeToolStripMenuItem"
        Me.Demand3DigitPostalCodeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Demand3DigitPostalCodeToolStripMenuItem.Text = "Demand3 Digit Postal Code"
        '
        'Demand5DigitPostalCodeToolStripMenuItem
        '
        Me.Demand5DigitPostalCodeToolStripMenuItem.Name = "Demand5DigitPostalCodeToolStripMenuItem"
        Me.Demand5DigitPostalCodeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Demand5DigitPostalCodeToolStripMenuItem.Text = "Demand5 Digit Postal Code"
        '
        'QuantityToolStripMenuItem
        '
        Me.QuantityToolStripMenuItem.Name = "QuantityToolStripMenuItem"
        Me.QuantityToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.QuantityToolStripMenuItem.Text = "Quantity"
        '
        'SizeToolStripMenuItem
        '
        Me.SizeToolStripMenuItem.Name = "SizeToolStripMenuItem"
        Me.SizeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SizeToolStripMenuItem.Text = "Size"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(177, 6)
        '
        'rad38500_2200
        '
        Me.rad38500_2200.Location = New System.Drawing.Point(130, 25)
        Me.rad38500_2200.Name = "rad38500_2200"
        Me.rad38500_2200.Size = New System.Drawing.Size(120, 17)
        Me.rad38500_2200.TabIndex = 3
        Me.rad38500_2200.Text = "38500 2200"
        Me.rad38500_2200.UseVisualStyleBackColor = True
        '
        'chbFixedShipDate
        '
        Me.chbFixedShipDate.Location = New System.Drawing.Point(134, 102)
        Me.chbFixedShipDate.Name = "chbFixedShipDate"
        Me.chbFixedShipDate.Size = New System.Drawing.Size(120, 17)
        Me.chbFixedShipDate.TabIndex = 9
        Me.chbFixedShipDate.Text = "Fixed Ship Date"
        Me.chbFixedShipDate.UseVisualStyleBackColor = True
        '
        'pbxDisplayParameters
        '
        Me.pbxDisplayParameters.Location = New System.Drawing.Point(94, 922)
        Me.pbxDisplayParameters.Name = "pbxDisplayParameters"
        Me.pbxDisplayParameters.Size = New System.Drawing.Size(20, 20)
        Me.pbxDisplayParameters.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxDisplayParameters.TabStop = False
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(177, 6)
        '
        'tsbDisplayParameters
        '
        Me.tsbDisplayParameters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDisplayParameters.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisplayParameters.Name = "tsbDisplayParameters"
        Me.tsbDisplayParameters.Text = "Display Parameters"
        Me.tsbDisplayParameters.ToolTipText = "Display Parameters"
        '
        'tsbAnalytics
        '
        Me.tsbAnalytics.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAnalytics.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAnalytics.Name = "tsbAnalytics"
        Me.tsbAnalytics.Text = "Analytics"
        Me.tsbAnalytics.ToolTipText = "Analytics"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(177, 6)
        '
        'RegisteredUserToolStripMenuItem
        '
        Me.RegisteredUserToolStripMenuItem.Name = "RegisteredUserToolStripMenuItem"
        Me.RegisteredUserToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RegisteredUserToolStripMenuItem.Text = "Registered User"
        '
        'ShipDateEarliestDateToolStripMenuItem
        '
        Me.ShipDateEarliestDateToolStripMenuItem.Name = "ShipDateEarliestDateToolStripMenuItem"
        Me.ShipDateEarliestDateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShipDateEarliestDateToolStripMenuItem.Text = "Ship Date Earliest Date"
        '
        'SelectAllWarehousesToolStripMenuItem
        '
        Me.SelectAllWarehousesToolStripMenuItem.Name = "SelectAllWarehousesToolStripMenuItem"
        Me.SelectAllWarehousesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllWarehousesToolStripMenuItem.Text = "Select All Warehouses"
        '
        'SelectAllCrossDocksToolStripMenuItem
        '
        Me.SelectAllCrossDocksToolStripMenuItem.Name = "SelectAllCrossDocksToolStripMenuItem"
        Me.SelectAllCrossDocksToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllCrossDocksToolStripMenuItem.Text = "Select All Cross Docks"
        '
        'SelectAllIntermodalToolStripMenuItem
        '
        Me.SelectAllIntermodalToolStripMenuItem.Name = "SelectAllIntermodalToolStripMenuItem"
        Me.SelectAllIntermodalToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllIntermodalToolStripMenuItem.Text = "Select All Intermodal"
        '
        'SelectAllPortsToolStripMenuItem
        '
        Me.SelectAllPortsToolStripMenuItem.Name = "SelectAllPortsToolStripMenuItem"
        Me.SelectAllPortsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllPortsToolStripMenuItem.Text = "Select All Ports"
        '
        'DeselectAllWarehousesToolStripMenuItem
        '
        Me.DeselectAllWarehousesToolStripMenuItem.Name = "DeselectAllWarehousesToolStripMenuItem"
        Me.DeselectAllWarehousesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllWarehousesToolStripMenuItem.Text = "Deselect All Warehouses"
        '
        'DeselectAllCrossDocksToolStripMenuItem
        '
        Me.DeselectAllCrossDocksToolStripMenuItem.Name = "DeselectAllCrossDocksToolStripMenuItem"
        Me.DeselectAllCrossDocksToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllCrossDocksToolStripMenuItem.Text = "Deselect All Cross Docks"
        '
        'DeselectAllIntermodalToolStripMenuItem1
        '
        Me.DeselectAllIntermodalToolStripMenuItem1.Name = "DeselectAllIntermodalToolStripMenuItem1"
        Me.DeselectAllIntermodalToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllIntermodalToolStripMenuItem1.Text = "Deselect All Intermodal"
        '
        'DeselectAllPortsToolStripMenuItem
        '
        Me.DeselectAllPortsToolStripMenuItem.Name = "DeselectAllPortsToolStripMenuItem"
        Me.DeselectAllPortsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeselectAllPortsToolStripMenuItem.Text = "Deselect All Ports"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(177, 6)
        '
        'pnlResults
        '
        Me.pnlResults.Controls.Add(Me.lblOptResults)
        Me.pnlResults.Controls.Add(Me.lblSimResults)
        Me.pnlResults.Controls.Add(Me.lblSimCost)
        Me.pnlResults.Controls.Add(Me.txtOptCost)
        Me.pnlResults.Controls.Add(Me.lblSimDCs)
        Me.pnlResults.Controls.Add(Me.lblOptDCs)
        Me.pnlResults.Controls.Add(Me.lblSimCustomers)
        Me.pnlResults.Controls.Add(Me.lblSimSuppliers)
        Me.pnlResults.Controls.Add(Me.lblSimInTrans)
        Me.pnlResults.Controls.Add(Me.lblSimWhses)
        Me.pnlResults.Controls.Add(Me.txtOptCustomers)
        Me.pnlResults.Controls.Add(Me.txtOptWhses)
        Me.pnlResults.Controls.Add(Me.txtOptInTransPts)
        Me.pnlResults.Controls.Add(Me.txtOptSuppliers)
        Me.pnlResults.Controls.Add(Me.cbxMainOptInTransPts)
        Me.pnlResults.Controls.Add(Me.cbxMainOptWhses)
        Me.pnlResults.Controls.Add(Me.cbxMainOptSuppliers)
        Me.pnlResults.Controls.Add(Me.cbxMainSimInTransPts)
        Me.pnlResults.Controls.Add(Me.cbxMainSimWhses)
        Me.pnlResults.Controls.Add(Me.cbxMainSimSuppliers)
        Me.pnlResults.Controls.Add(Me.lblMainSimCO2)
        Me.pnlResults.Controls.Add(Me.Label142)
        Me.pnlResults.Controls.Add(Me.lblMainOptCO2)
        Me.pnlResults.Controls.Add(Me.lblMainOptSourcesCO2)
        Me.pnlResults.Controls.Add(Me.lblMainOptInbTransCO2)
        Me.pnlResults.Controls.Add(Me.lblMainOptDCsCO2)
        Me.pnlResults.Controls.Add(Me.lblMainOptOutTransCO2)
        Me.pnlResults.Controls.Add(Me.lblMainSimInbTransCO2)
        Me.pnlResults.Controls.Add(Me.lblMainSimDCsCO2)
        Me.pnlResults.Controls.Add(Me.lblMainSimOutTransCO2)
        Me.pnlResults.Controls.Add(Me.lblMainSimSourcesCO2)
        Me.pnlResults.Controls.Add(Me.lblOptSrcViolation)
        Me.pnlResults.Controls.Add(Me.lblOptDCViolation)
        Me.pnlResults.Controls.Add(Me.lblSimSrcViolation)
        Me.pnlResults.Controls.Add(Me.lblSimDCViolation)
        Me.pnlResults.Controls.Add(Me.lblOptNumberSites)
        Me.pnlResults.Controls.Add(Me.lblSimNumberSites)
        Me.pnlResults.Controls.Add(Me.lblSimSrvRadiusInfoOnly)
        Me.pnlResults.Controls.Add(Me.lblOptSrvRadiusInfoOnly)
        Me.pnlResults.Controls.Add(Me.lblOptDisViolMi)
        Me.pnlResults.Controls.Add(Me.lblOptDisViolNo)
        Me.pnlResults.Controls.Add(Me.lblSimDisViolMi)
        Me.pnlResults.Controls.Add(Me.lblSimDisViolNo)
        Me.pnlResults.Controls.Add(Me.lblSimSvc0)
        Me.pnlResults.Controls.Add(Me.lblSimSvc1)
        Me.pnlResults.Controls.Add(Me.lblSimSvc2)
        Me.pnlResults.Controls.Add(Me.lblSimSvc3)
        Me.pnlResults.Controls.Add(Me.lblOptSvc0)
        Me.pnlResults.Controls.Add(Me.lblOptSvc1)
        Me.pnlResults.Controls.Add(Me.lblOptSvc2)
        Me.pnlResults.Controls.Add(Me.lblOptSvc3)
        Me.pnlResults.Controls.Add(Me.lblModelResultsOptSvcLevel)
        Me.pnlResults.Controls.Add(Me.lblModelResultsSimSvcLevel)
        Me.pnlResults.Controls.Add(Me.lblModelresultsOptServiceLevel)
        Me.pnlResults.Controls.Add(Me.lblModelResultsSimServiceLevel)
        Me.pnlResults.Controls.Add(Me.Label5)
        Me.pnlResults.Controls.Add(Me.Label7)
        Me.pnlResults.Controls.Add(Me.lblMainSolutionTime)
        Me.pnlResults.Controls.Add(Me.lblSelectedDC)
        Me.pnlResults.Controls.Add(Me.lblCurrentSolution)
        Me.pnlResults.Controls.Add(Me.tbxCurrentSolution)
        Me.pnlResults.Controls.Add(Me.lblCurrentServiceLevel)
        Me.pnlResults.Controls.Add(Me.tbxCurrentServiceLevel)
        Me.pnlResults.Controls.Add(Me.lblCurrentSavings)
        Me.pnlResults.Controls.Add(Me.tbxCurrentSavings)
        Me.pnlResults.Controls.Add(Me.lblSites)
        Me.pnlResults.Controls.Add(Me.tbxSites)
        Me.pnlResults.Controls.Add(Me.GroupBox2)
        Me.pnlResults.Controls.Add(Me.GroupBox12)
        Me.pnlResults.Controls.Add(Me.GroupBox15)
        Me.pnlResults.Location = New System.Drawing.Point(8, 18)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(272, 753)
        Me.pnlResults.TabIndex = 5
        '
        'pbxProjects
        '
        Me.pbxProjects.Location = New System.Drawing.Point(8, 285)
        Me.pbxProjects.Name = "pbxProjects"
        Me.pbxProjects.Size = New System.Drawing.Size(48, 48)
        Me.pbxProjects.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxProjects.TabStop = False
        '
        'lblSimNumberSites
        '
        Me.lblSimNumberSites.Location = New System.Drawing.Point(4, 343)
        Me.lblSimNumberSites.Name = "lblSimNumberSites"
        Me.lblSimNumberSites.Size = New System.Drawing.Size(100, 15)
        Me.lblSimNumberSites.TabIndex = 36
        Me.lblSimNumberSites.Text = "Sim Number Sites"
        Me.lblSimNumberSites.AutoSize = False
        '
        'SimulationSummaryToolStripMenuItem
        '
        Me.SimulationSummaryToolStripMenuItem.Name = "SimulationSummaryToolStripMenuItem"
        Me.SimulationSummaryToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SimulationSummaryToolStripMenuItem.Text = "Simulation Summary"
        '
        'OptimizationSummaryToolStripMenuItem
        '
        Me.OptimizationSummaryToolStripMenuItem.Name = "OptimizationSummaryToolStripMenuItem"
        Me.OptimizationSummaryToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OptimizationSummaryToolStripMenuItem.Text = "Optimization Summary"
        '
        'SimulationDetailToolStripMenuItem
        '
        Me.SimulationDetailToolStripMenuItem.Name = "SimulationDetailToolStripMenuItem"
        Me.SimulationDetailToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SimulationDetailToolStripMenuItem.Text = "Simulation Detail"
        '
        'OptimizationDetailToolStripMenuItem
        '
        Me.OptimizationDetailToolStripMenuItem.Name = "OptimizationDetailToolStripMenuItem"
        Me.OptimizationDetailToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OptimizationDetailToolStripMenuItem.Text = "Optimization Detail"
        '
        'SaveSelectedOnlyToolStripMenuItem
        '
        Me.SaveSelectedOnlyToolStripMenuItem.Name = "SaveSelectedOnlyToolStripMenuItem"
        Me.SaveSelectedOnlyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveSelectedOnlyToolStripMenuItem.Text = "Save Selected Only"
        '
        'tsbDetailedModelResults
        '
        Me.tsbDetailedModelResults.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDetailedModelResults.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDetailedModelResults.Name = "tsbDetailedModelResults"
        Me.tsbDetailedModelResults.Text = "Detailed Model Results"
        Me.tsbDetailedModelResults.ToolTipText = "Detailed Model Results"
        '
        'TSBCrossDock
        '
        Me.TSBCrossDock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBCrossDock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBCrossDock.Name = "TSBCrossDock"
        Me.TSBCrossDock.Text = "Cross Dock"
        Me.TSBCrossDock.ToolTipText = "Cross Dock"
        '
        'pbModelRefresh
        '
        Me.pbModelRefresh.Location = New System.Drawing.Point(2, 949)
        Me.pbModelRefresh.Name = "pbModelRefresh"
        Me.pbModelRefresh.Size = New System.Drawing.Size(20, 20)
        Me.pbModelRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbModelRefresh.TabStop = False
        '
        'radGeocodeDB_Mexico
        '
        Me.radGeocodeDB_Mexico.Location = New System.Drawing.Point(130, 25)
        Me.radGeocodeDB_Mexico.Name = "radGeocodeDB_Mexico"
        Me.radGeocodeDB_Mexico.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Mexico.TabIndex = 3
        Me.radGeocodeDB_Mexico.Text = "Geocode DB Mexico"
        Me.radGeocodeDB_Mexico.UseVisualStyleBackColor = True
        '
        'LockSitesToolStripMenuItem
        '
        Me.LockSitesToolStripMenuItem.Name = "LockSitesToolStripMenuItem"
        Me.LockSitesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LockSitesToolStripMenuItem.Text = "Lock Sites"
        '
        'UnLockSitesToolStripMenuItem
        '
        Me.UnLockSitesToolStripMenuItem.Name = "UnLockSitesToolStripMenuItem"
        Me.UnLockSitesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UnLockSitesToolStripMenuItem.Text = "Un Lock Sites"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(177, 6)
        '
        'radGeocodeDB_France
        '
        Me.radGeocodeDB_France.Location = New System.Drawing.Point(130, 67)
        Me.radGeocodeDB_France.Name = "radGeocodeDB_France"
        Me.radGeocodeDB_France.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_France.TabIndex = 7
        Me.radGeocodeDB_France.Text = "Geocode DB France"
        Me.radGeocodeDB_France.UseVisualStyleBackColor = True
        '
        'radGeocodeDB_Germany
        '
        Me.radGeocodeDB_Germany.Location = New System.Drawing.Point(4, 88)
        Me.radGeocodeDB_Germany.Name = "radGeocodeDB_Germany"
        Me.radGeocodeDB_Germany.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Germany.TabIndex = 8
        Me.radGeocodeDB_Germany.Text = "Geocode DB Germany"
        Me.radGeocodeDB_Germany.UseVisualStyleBackColor = True
        '
        'radGeocodeDB_Italy
        '
        Me.radGeocodeDB_Italy.Location = New System.Drawing.Point(130, 88)
        Me.radGeocodeDB_Italy.Name = "radGeocodeDB_Italy"
        Me.radGeocodeDB_Italy.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Italy.TabIndex = 9
        Me.radGeocodeDB_Italy.Text = "Geocode DB Italy"
        Me.radGeocodeDB_Italy.UseVisualStyleBackColor = True
        '
        'radGeocodeDB_Spain
        '
        Me.radGeocodeDB_Spain.Location = New System.Drawing.Point(4, 109)
        Me.radGeocodeDB_Spain.Name = "radGeocodeDB_Spain"
        Me.radGeocodeDB_Spain.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Spain.TabIndex = 10
        Me.radGeocodeDB_Spain.Text = "Geocode DB Spain"
        Me.radGeocodeDB_Spain.UseVisualStyleBackColor = True
        '
        'RouteInsertionToolStripMenuItem
        '
        Me.RouteInsertionToolStripMenuItem.Name = "RouteInsertionToolStripMenuItem"
        Me.RouteInsertionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RouteInsertionToolStripMenuItem.Text = "Route Insertion"
        '
        'lblSimSvc2
        '
        Me.lblSimSvc2.Location = New System.Drawing.Point(110, 419)
        Me.lblSimSvc2.Name = "lblSimSvc2"
        Me.lblSimSvc2.Size = New System.Drawing.Size(100, 15)
        Me.lblSimSvc2.TabIndex = 45
        Me.lblSimSvc2.Text = "0"
        Me.lblSimSvc2.AutoSize = False
        '
        'lblSimSvc3
        '
        Me.lblSimSvc3.Location = New System.Drawing.Point(4, 438)
        Me.lblSimSvc3.Name = "lblSimSvc3"
        Me.lblSimSvc3.Size = New System.Drawing.Size(100, 15)
        Me.lblSimSvc3.TabIndex = 46
        Me.lblSimSvc3.Text = "0"
        Me.lblSimSvc3.AutoSize = False
        '
        'lblSimSvc1
        '
        Me.lblSimSvc1.Location = New System.Drawing.Point(4, 419)
        Me.lblSimSvc1.Name = "lblSimSvc1"
        Me.lblSimSvc1.Size = New System.Drawing.Size(100, 15)
        Me.lblSimSvc1.TabIndex = 44
        Me.lblSimSvc1.Text = "0"
        Me.lblSimSvc1.AutoSize = False
        '
        'lblOptSvc3
        '
        Me.lblOptSvc3.Location = New System.Drawing.Point(4, 476)
        Me.lblOptSvc3.Name = "lblOptSvc3"
        Me.lblOptSvc3.Size = New System.Drawing.Size(100, 15)
        Me.lblOptSvc3.TabIndex = 50
        Me.lblOptSvc3.Text = "0"
        Me.lblOptSvc3.AutoSize = False
        '
        'lblOptSvc2
        '
        Me.lblOptSvc2.Location = New System.Drawing.Point(110, 457)
        Me.lblOptSvc2.Name = "lblOptSvc2"
        Me.lblOptSvc2.Size = New System.Drawing.Size(100, 15)
        Me.lblOptSvc2.TabIndex = 49
        Me.lblOptSvc2.Text = "0"
        Me.lblOptSvc2.AutoSize = False
        '
        'lblSimSvc0
        '
        Me.lblSimSvc0.Location = New System.Drawing.Point(110, 400)
        Me.lblSimSvc0.Name = "lblSimSvc0"
        Me.lblSimSvc0.Size = New System.Drawing.Size(100, 15)
        Me.lblSimSvc0.TabIndex = 43
        Me.lblSimSvc0.Text = "0"
        Me.lblSimSvc0.AutoSize = False
        '
        'lblOptSvc1
        '
        Me.lblOptSvc1.Location = New System.Drawing.Point(4, 457)
        Me.lblOptSvc1.Name = "lblOptSvc1"
        Me.lblOptSvc1.Size = New System.Drawing.Size(100, 15)
        Me.lblOptSvc1.TabIndex = 48
        Me.lblOptSvc1.Text = "0"
        Me.lblOptSvc1.AutoSize = False
        '
        'lblOptSvc0
        '
        Me.lblOptSvc0.Location = New System.Drawing.Point(110, 438)
        Me.lblOptSvc0.Name = "lblOptSvc0"
        Me.lblOptSvc0.Size = New System.Drawing.Size(100, 15)
        Me.lblOptSvc0.TabIndex = 47
        Me.lblOptSvc0.Text = "0"
        Me.lblOptSvc0.AutoSize = False
        '
        'radCount
        '
        Me.radCount.Location = New System.Drawing.Point(70, 25)
        Me.radCount.Name = "radCount"
        Me.radCount.Size = New System.Drawing.Size(120, 17)
        Me.radCount.TabIndex = 3
        Me.radCount.Text = "Count"
        Me.radCount.UseVisualStyleBackColor = True
        '
        'txtCount
        '
        Me.txtCount.Location = New System.Drawing.Point(196, 25)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(60, 20)
        Me.txtCount.TabIndex = 4
        '
        'lblIterations
        '
        Me.lblIterations.Location = New System.Drawing.Point(8, 42)
        Me.lblIterations.Name = "lblIterations"
        Me.lblIterations.Size = New System.Drawing.Size(100, 15)
        Me.lblIterations.TabIndex = 2
        Me.lblIterations.Text = "Iterations"
        Me.lblIterations.AutoSize = False
        '
        'WebBrowserSCM
        '
        Me.WebBrowserSCM.Location = New System.Drawing.Point(4, 652)
        Me.WebBrowserSCM.Name = "WebBrowserSCM"
        Me.WebBrowserSCM.Size = New System.Drawing.Size(260, 300)
        Me.WebBrowserSCM.TabIndex = 38
        Me.WebBrowserSCM.MinimumSize = New System.Drawing.Size(20, 20)
        '
        'btnMapSCM
        '
        Me.btnMapSCM.Location = New System.Drawing.Point(166, 598)
        Me.btnMapSCM.Name = "btnMapSCM"
        Me.btnMapSCM.Size = New System.Drawing.Size(75, 23)
        Me.btnMapSCM.TabIndex = 36
        Me.btnMapSCM.Text = "Map SCM"
        Me.btnMapSCM.UseVisualStyleBackColor = True
        '
        'ClipboardDetailReport
        '
        Me.ClipboardDetailReport.Name = "ClipboardDetailReport"
        Me.ClipboardDetailReport.Size = New System.Drawing.Size(180, 22)
        Me.ClipboardDetailReport.Text = "Clipboard Detail Report"
        '
        'ExcelDataImportTemplatesToolStripMenuItem
        '
        Me.ExcelDataImportTemplatesToolStripMenuItem.Name = "ExcelDataImportTemplatesToolStripMenuItem"
        Me.ExcelDataImportTemplatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExcelDataImportTemplatesToolStripMenuItem.Text = "Excel Data Import Templates"
        '
        'moveModeler
        '
        Me.moveModeler.Location = New System.Drawing.Point(191, 4)
        Me.moveModeler.Name = "moveModeler"
        Me.moveModeler.Size = New System.Drawing.Size(75, 23)
        Me.moveModeler.TabIndex = 2
        Me.moveModeler.Text = "Move Modeler"
        Me.moveModeler.UseVisualStyleBackColor = True
        '
        'btnMapsRight
        '
        Me.btnMapsRight.Location = New System.Drawing.Point(4, 625)
        Me.btnMapsRight.Name = "btnMapsRight"
        Me.btnMapsRight.Size = New System.Drawing.Size(75, 23)
        Me.btnMapsRight.TabIndex = 37
        Me.btnMapsRight.Text = "Maps Right"
        Me.btnMapsRight.UseVisualStyleBackColor = True
        '
        'btnmapsleft
        '
        Me.btnmapsleft.Location = New System.Drawing.Point(85, 598)
        Me.btnmapsleft.Name = "btnmapsleft"
        Me.btnmapsleft.Size = New System.Drawing.Size(75, 23)
        Me.btnmapsleft.TabIndex = 35
        Me.btnmapsleft.Text = "Btnmapsleft"
        Me.btnmapsleft.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(58, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 15)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Label18"
        Me.Label18.AutoSize = False
        '
        'ImportMasterDataTable
        '
        Me.ImportMasterDataTable.Location = New System.Drawing.Point(8, 123)
        Me.ImportMasterDataTable.Name = "ImportMasterDataTable"
        Me.ImportMasterDataTable.Size = New System.Drawing.Size(48, 48)
        Me.ImportMasterDataTable.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImportMasterDataTable.TabStop = False
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(177, 6)
        '
        'DeleteAllCustomerOrderRecordsToolStripMenuItem
        '
        Me.DeleteAllCustomerOrderRecordsToolStripMenuItem.Name = "DeleteAllCustomerOrderRecordsToolStripMenuItem"
        Me.DeleteAllCustomerOrderRecordsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeleteAllCustomerOrderRecordsToolStripMenuItem.Text = "Delete All Customer Order Records"
        '
        'DeleteALLDispatchedOrdersToolStripMenuItem1
        '
        Me.DeleteALLDispatchedOrdersToolStripMenuItem1.Name = "DeleteALLDispatchedOrdersToolStripMenuItem1"
        Me.DeleteALLDispatchedOrdersToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.DeleteALLDispatchedOrdersToolStripMenuItem1.Text = "Delete ALL Dispatched Orders"
        '
        'CopyRegionToSelectedSitesOnlyToolStripMenuItem
        '
        Me.CopyRegionToSelectedSitesOnlyToolStripMenuItem.Name = "CopyRegionToSelectedSitesOnlyToolStripMenuItem"
        Me.CopyRegionToSelectedSitesOnlyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CopyRegionToSelectedSitesOnlyToolStripMenuItem.Text = "Copy Region To Selected Sites Only"
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(110, 49)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(60, 20)
        Me.txtQuantity.TabIndex = 6
        '
        'pbxModelOptions
        '
        Me.pbxModelOptions.Location = New System.Drawing.Point(68, 922)
        Me.pbxModelOptions.Name = "pbxModelOptions"
        Me.pbxModelOptions.Size = New System.Drawing.Size(20, 20)
        Me.pbxModelOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxModelOptions.TabStop = False
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'lblCountDescription
        '
        Me.lblCountDescription.Location = New System.Drawing.Point(4, 49)
        Me.lblCountDescription.Name = "lblCountDescription"
        Me.lblCountDescription.Size = New System.Drawing.Size(100, 15)
        Me.lblCountDescription.TabIndex = 5
        Me.lblCountDescription.Text = "Count Description"
        Me.lblCountDescription.AutoSize = False
        '
        'RatesToolStripMenuItem1
        '
        Me.RatesToolStripMenuItem1.Name = "RatesToolStripMenuItem1"
        Me.RatesToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.RatesToolStripMenuItem1.Text = "Rates"
        '
        'TaskMonitorToolStripMenuItem
        '
        Me.TaskMonitorToolStripMenuItem.Name = "TaskMonitorToolStripMenuItem"
        Me.TaskMonitorToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TaskMonitorToolStripMenuItem.Text = "Task Monitor"
        '
        'ContinuousMovesUpdateToolStripMenuItem
        '
        Me.ContinuousMovesUpdateToolStripMenuItem.Name = "ContinuousMovesUpdateToolStripMenuItem"
        Me.ContinuousMovesUpdateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ContinuousMovesUpdateToolStripMenuItem.Text = "Continuous Moves Update"
        '
        'btnMoveDisplayParameters
        '
        Me.btnMoveDisplayParameters.Location = New System.Drawing.Point(378, 4)
        Me.btnMoveDisplayParameters.Name = "btnMoveDisplayParameters"
        Me.btnMoveDisplayParameters.Size = New System.Drawing.Size(75, 23)
        Me.btnMoveDisplayParameters.TabIndex = 4
        Me.btnMoveDisplayParameters.Text = "Move Display Parameters"
        Me.btnMoveDisplayParameters.UseVisualStyleBackColor = True
        '
        'SupplierDataToolStripMenuItem
        '
        Me.SupplierDataToolStripMenuItem.Name = "SupplierDataToolStripMenuItem"
        Me.SupplierDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SupplierDataToolStripMenuItem.Text = "Supplier Data"
        '
        'DemoOnlyToolStripMenuItem
        '
        Me.DemoOnlyToolStripMenuItem.Name = "DemoOnlyToolStripMenuItem"
        Me.DemoOnlyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DemoOnlyToolStripMenuItem.Text = "Demo Only"
        '
        'btnManageMyData_info
        '
        Me.btnManageMyData_info.Location = New System.Drawing.Point(2, 1906)
        Me.btnManageMyData_info.Name = "btnManageMyData_info"
        Me.btnManageMyData_info.Size = New System.Drawing.Size(60, 23)
        Me.btnManageMyData_info.TabIndex = 58
        Me.btnManageMyData_info.Text = "Manage My Data info"
        Me.btnManageMyData_info.UseVisualStyleBackColor = True
        '
        'lblModelResultsOptSvcLevel
        '
        Me.lblModelResultsOptSvcLevel.Location = New System.Drawing.Point(110, 476)
        Me.lblModelResultsOptSvcLevel.Name = "lblModelResultsOptSvcLevel"
        Me.lblModelResultsOptSvcLevel.Size = New System.Drawing.Size(100, 15)
        Me.lblModelResultsOptSvcLevel.TabIndex = 51
        Me.lblModelResultsOptSvcLevel.Text = "Model Results Opt Svc Level"
        Me.lblModelResultsOptSvcLevel.AutoSize = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 533)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 15)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "Label7"
        Me.Label7.AutoSize = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(110, 514)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 15)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Label5"
        Me.Label5.AutoSize = False
        '
        'lblModelResultsSimSvcLevel
        '
        Me.lblModelResultsSimSvcLevel.Location = New System.Drawing.Point(4, 495)
        Me.lblModelResultsSimSvcLevel.Name = "lblModelResultsSimSvcLevel"
        Me.lblModelResultsSimSvcLevel.Size = New System.Drawing.Size(100, 15)
        Me.lblModelResultsSimSvcLevel.TabIndex = 52
        Me.lblModelResultsSimSvcLevel.Text = "Model Results Sim Svc Level"
        Me.lblModelResultsSimSvcLevel.AutoSize = False
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(177, 6)
        '
        'tsbSaveWork
        '
        Me.tsbSaveWork.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSaveWork.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveWork.Name = "tsbSaveWork"
        Me.tsbSaveWork.Text = "Save Work"
        Me.tsbSaveWork.ToolTipText = "Save Work"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(177, 6)
        '
        'AnalyticsDashboardToolStripMenuItem1
        '
        Me.AnalyticsDashboardToolStripMenuItem1.Name = "AnalyticsDashboardToolStripMenuItem1"
        Me.AnalyticsDashboardToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.AnalyticsDashboardToolStripMenuItem1.Text = "Analytics Dashboard"
        '
        'LogixDesignCenterToolStripMenuItem
        '
        Me.LogixDesignCenterToolStripMenuItem.Name = "LogixDesignCenterToolStripMenuItem"
        Me.LogixDesignCenterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LogixDesignCenterToolStripMenuItem.Text = "Logix Design Center"
        '
        'WizardToolStripButton
        '
        Me.WizardToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.WizardToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WizardToolStripButton.Name = "WizardToolStripButton"
        Me.WizardToolStripButton.Text = "Wizard"
        Me.WizardToolStripButton.ToolTipText = "Wizard"
        '
        'pnlLogixDesign
        '
        Me.pnlLogixDesign.Controls.Add(Me.lblLogixDesignCenter)
        Me.pnlLogixDesign.Controls.Add(Me.lblLogixDesignCenter_Label)
        Me.pnlLogixDesign.Controls.Add(Me.Label45)
        Me.pnlLogixDesign.Controls.Add(Me.Label46)
        Me.pnlLogixDesign.Controls.Add(Me.Label47)
        Me.pnlLogixDesign.Controls.Add(Me.Label48)
        Me.pnlLogixDesign.Controls.Add(Me.Label49)
        Me.pnlLogixDesign.Controls.Add(Me.Label50)
        Me.pnlLogixDesign.Controls.Add(Me.Label51)
        Me.pnlLogixDesign.Controls.Add(Me.Label52)
        Me.pnlLogixDesign.Controls.Add(Me.Label53)
        Me.pnlLogixDesign.Controls.Add(Me.Label54)
        Me.pnlLogixDesign.Controls.Add(Me.Label55)
        Me.pnlLogixDesign.Controls.Add(Me.Label56)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_Show)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_LogixAI)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_Simulation)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_Optimization)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_Analytics)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_Modeler)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_Proximity)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_Maps)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_ModelSummary)
        Me.pnlLogixDesign.Controls.Add(Me.pnlLogixDesign_ModelDetail)
        Me.pnlLogixDesign.Controls.Add(Me.pbxSettings)
        Me.pnlLogixDesign.Controls.Add(Me.pbxOptions)
        Me.pnlLogixDesign.Controls.Add(Me.pbxLogixDesignCenter)
        Me.pnlLogixDesign.Controls.Add(Me.pbxPopUpMaps)
        Me.pnlLogixDesign.Controls.Add(Me.btnLogixDesign_NotUsed)
        Me.pnlLogixDesign.Location = New System.Drawing.Point(0, 0)
        Me.pnlLogixDesign.Name = "pnlLogixDesign"
        Me.pnlLogixDesign.Size = New System.Drawing.Size(130, 520)
        Me.pnlLogixDesign.TabIndex = 0
        '
        'pnlLogixDesign_Simulation
        '
        Me.pnlLogixDesign_Simulation.Location = New System.Drawing.Point(20, 105)
        Me.pnlLogixDesign_Simulation.Name = "pnlLogixDesign_Simulation"
        Me.pnlLogixDesign_Simulation.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_Simulation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_Simulation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_Simulation.TabStop = False
        '
        'pnlLogixDesign_Modeler
        '
        Me.pnlLogixDesign_Modeler.Location = New System.Drawing.Point(77, 168)
        Me.pnlLogixDesign_Modeler.Name = "pnlLogixDesign_Modeler"
        Me.pnlLogixDesign_Modeler.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_Modeler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_Modeler.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_Modeler.TabStop = False
        '
        'pnlLogixDesign_Analytics
        '
        Me.pnlLogixDesign_Analytics.Location = New System.Drawing.Point(20, 168)
        Me.pnlLogixDesign_Analytics.Name = "pnlLogixDesign_Analytics"
        Me.pnlLogixDesign_Analytics.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_Analytics.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_Analytics.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_Analytics.TabStop = False
        '
        'pnlLogixDesign_Proximity
        '
        Me.pnlLogixDesign_Proximity.Location = New System.Drawing.Point(20, 231)
        Me.pnlLogixDesign_Proximity.Name = "pnlLogixDesign_Proximity"
        Me.pnlLogixDesign_Proximity.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_Proximity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_Proximity.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_Proximity.TabStop = False
        '
        'pnlLogixDesign_ModelDetail
        '
        Me.pnlLogixDesign_ModelDetail.Location = New System.Drawing.Point(77, 292)
        Me.pnlLogixDesign_ModelDetail.Name = "pnlLogixDesign_ModelDetail"
        Me.pnlLogixDesign_ModelDetail.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_ModelDetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_ModelDetail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_ModelDetail.TabStop = False
        '
        'pnlLogixDesign_ModelSummary
        '
        Me.pnlLogixDesign_ModelSummary.Location = New System.Drawing.Point(20, 292)
        Me.pnlLogixDesign_ModelSummary.Name = "pnlLogixDesign_ModelSummary"
        Me.pnlLogixDesign_ModelSummary.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_ModelSummary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_ModelSummary.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_ModelSummary.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'pbxLogixDesignCenter
        '
        Me.pbxLogixDesignCenter.Location = New System.Drawing.Point(20, 460)
        Me.pbxLogixDesignCenter.Name = "pbxLogixDesignCenter"
        Me.pbxLogixDesignCenter.Size = New System.Drawing.Size(109, 40)
        Me.pbxLogixDesignCenter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxLogixDesignCenter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxLogixDesignCenter.TabStop = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(89, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'lblLogixDesignCenter
        '
        Me.lblLogixDesignCenter.Location = New System.Drawing.Point(4, 4)
        Me.lblLogixDesignCenter.Name = "lblLogixDesignCenter"
        Me.lblLogixDesignCenter.Size = New System.Drawing.Size(122, 15)
        Me.lblLogixDesignCenter.TabIndex = 0
        Me.lblLogixDesignCenter.Text = "Logix Design Center"
        Me.lblLogixDesignCenter.AutoSize = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'tsbLogixDesignCenter
        '
        Me.tsbLogixDesignCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbLogixDesignCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLogixDesignCenter.Name = "tsbLogixDesignCenter"
        Me.tsbLogixDesignCenter.Text = "Logix Design Center"
        Me.tsbLogixDesignCenter.ToolTipText = "Logix Design Center"
        '
        'pbxPopUpMaps
        '
        Me.pbxPopUpMaps.Location = New System.Drawing.Point(20, 414)
        Me.pbxPopUpMaps.Name = "pbxPopUpMaps"
        Me.pbxPopUpMaps.Size = New System.Drawing.Size(52, 40)
        Me.pbxPopUpMaps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxPopUpMaps.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxPopUpMaps.TabStop = False
        '
        'btnLogixDesign_NotUsed
        '
        Me.btnLogixDesign_NotUsed.Location = New System.Drawing.Point(77, 414)
        Me.btnLogixDesign_NotUsed.Name = "btnLogixDesign_NotUsed"
        Me.btnLogixDesign_NotUsed.Size = New System.Drawing.Size(52, 40)
        Me.btnLogixDesign_NotUsed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnLogixDesign_NotUsed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnLogixDesign_NotUsed.TabStop = False
        '
        'DataSummaryToolStripMenuItem
        '
        Me.DataSummaryToolStripMenuItem.Name = "DataSummaryToolStripMenuItem"
        Me.DataSummaryToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DataSummaryToolStripMenuItem.Text = "Data Summary"
        '
        'DataDetailToolStripMenuItem
        '
        Me.DataDetailToolStripMenuItem.Name = "DataDetailToolStripMenuItem"
        Me.DataDetailToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DataDetailToolStripMenuItem.Text = "Data Detail"
        '
        'HomeToolStripMenuItem
        '
        Me.HomeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WhatDoYouWantToDoToolStripMenuItem, Me.LogixDesignCenterToolStripMenuItem, Me.AnalyticsDashboardToolStripMenuItem1, Me.ToolStripSeparator34, Me.NetworkDesignToolStripMenuItem, Me.TransportationOptimizationToolStripMenuItem, Me.ModelScenariosToolStripMenuItem, Me.SourcingOptimizationAndManufacturingToolStripMenuItem})
        Me.HomeToolStripMenuItem.Name = "HomeToolStripMenuItem"
        Me.HomeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HomeToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HomeToolStripMenuItem.Text = "&Home"
        '
        'lblLogixDesignCenter_Label
        '
        Me.lblLogixDesignCenter_Label.Location = New System.Drawing.Point(4, 22)
        Me.lblLogixDesignCenter_Label.Name = "lblLogixDesignCenter_Label"
        Me.lblLogixDesignCenter_Label.Size = New System.Drawing.Size(122, 15)
        Me.lblLogixDesignCenter_Label.TabIndex = 1
        Me.lblLogixDesignCenter_Label.Text = "Logix Design Center Label"
        Me.lblLogixDesignCenter_Label.AutoSize = False
        '
        'btnGetDistance
        '
        Me.btnGetDistance.Location = New System.Drawing.Point(180, 42)
        Me.btnGetDistance.Name = "btnGetDistance"
        Me.btnGetDistance.Size = New System.Drawing.Size(75, 23)
        Me.btnGetDistance.TabIndex = 4
        Me.btnGetDistance.Text = "Get Distance"
        Me.btnGetDistance.UseVisualStyleBackColor = True
        '
        'tbxDestinations
        '
        Me.tbxDestinations.Location = New System.Drawing.Point(114, 42)
        Me.tbxDestinations.Name = "tbxDestinations"
        Me.tbxDestinations.Size = New System.Drawing.Size(60, 20)
        Me.tbxDestinations.TabIndex = 3
        '
        'tbxOrigins
        '
        Me.tbxOrigins.Location = New System.Drawing.Point(114, 18)
        Me.tbxOrigins.Name = "tbxOrigins"
        Me.tbxOrigins.Size = New System.Drawing.Size(60, 20)
        Me.tbxOrigins.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label2"
        Me.Label2.AutoSize = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        Me.Label1.AutoSize = False
        '
        'btnReadDistance
        '
        Me.btnReadDistance.Location = New System.Drawing.Point(8, 69)
        Me.btnReadDistance.Name = "btnReadDistance"
        Me.btnReadDistance.Size = New System.Drawing.Size(75, 23)
        Me.btnReadDistance.TabIndex = 5
        Me.btnReadDistance.Text = "Read Distance"
        Me.btnReadDistance.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(89, 69)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 6
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'gbxDistanceTable
        '
        Me.gbxDistanceTable.Controls.Add(Me.Label1)
        Me.gbxDistanceTable.Controls.Add(Me.tbxOrigins)
        Me.gbxDistanceTable.Controls.Add(Me.Label2)
        Me.gbxDistanceTable.Controls.Add(Me.tbxDestinations)
        Me.gbxDistanceTable.Controls.Add(Me.btnGetDistance)
        Me.gbxDistanceTable.Controls.Add(Me.btnReadDistance)
        Me.gbxDistanceTable.Controls.Add(Me.btnClear)
        Me.gbxDistanceTable.Controls.Add(Me.Label8)
        Me.gbxDistanceTable.Controls.Add(Me.Label9)
        Me.gbxDistanceTable.Controls.Add(Me.Label10)
        Me.gbxDistanceTable.Controls.Add(Me.Label11)
        Me.gbxDistanceTable.Controls.Add(Me.Label17)
        Me.gbxDistanceTable.Controls.Add(Me.Label21)
        Me.gbxDistanceTable.Controls.Add(Me.Button6)
        Me.gbxDistanceTable.Location = New System.Drawing.Point(274, 4)
        Me.gbxDistanceTable.Name = "gbxDistanceTable"
        Me.gbxDistanceTable.Size = New System.Drawing.Size(265, 184)
        Me.gbxDistanceTable.TabIndex = 1
        Me.gbxDistanceTable.Text = "Distance Table"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Label8"
        Me.Label8.AutoSize = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Label10"
        Me.Label10.AutoSize = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(8, 153)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 13
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(114, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Label11"
        Me.Label11.AutoSize = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(114, 134)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 15)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Label21"
        Me.Label21.AutoSize = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 134)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 15)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Label17"
        Me.Label17.AutoSize = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(114, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Label9"
        Me.Label9.AutoSize = False
        '
        'PremiumToolStripMenuItem
        '
        Me.PremiumToolStripMenuItem.Name = "PremiumToolStripMenuItem"
        Me.PremiumToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PremiumToolStripMenuItem.Text = "Premium"
        Me.PremiumToolStripMenuItem.Enabled = False
        '
        'Logix_ExtendedDetailToolStripMenuItem
        '
        Me.Logix_ExtendedDetailToolStripMenuItem.Name = "Logix_ExtendedDetailToolStripMenuItem"
        Me.Logix_ExtendedDetailToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Logix_ExtendedDetailToolStripMenuItem.Text = "Logix Extended Detail"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(177, 6)
        '
        'ProLogixPremiumVersionToolStripMenuItem
        '
        Me.ProLogixPremiumVersionToolStripMenuItem.Name = "ProLogixPremiumVersionToolStripMenuItem"
        Me.ProLogixPremiumVersionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ProLogixPremiumVersionToolStripMenuItem.Text = "Pro Logix Premium Version"
        '
        'radGeocodeDB_Romania
        '
        Me.radGeocodeDB_Romania.Location = New System.Drawing.Point(130, 109)
        Me.radGeocodeDB_Romania.Name = "radGeocodeDB_Romania"
        Me.radGeocodeDB_Romania.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Romania.TabIndex = 11
        Me.radGeocodeDB_Romania.Text = "Geocode DB Romania"
        Me.radGeocodeDB_Romania.UseVisualStyleBackColor = True
        '
        'EraseRegionCodeToolStripMenuItem
        '
        Me.EraseRegionCodeToolStripMenuItem.Name = "EraseRegionCodeToolStripMenuItem"
        Me.EraseRegionCodeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EraseRegionCodeToolStripMenuItem.Text = "Erase Region Code"
        '
        'CopyRegionCodeName
        '
        Me.CopyRegionCodeName.Name = "CopyRegionCodeName"
        Me.CopyRegionCodeName.Size = New System.Drawing.Size(100, 23)
        '
        'gbxPredictiveAnalytics
        '
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLogix_AI_Service)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLogix_AI_1)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLogix_AI_2)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLogix_AI_3)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLogix_AI_4)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLogix_AI_5)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radLannoTro_AI_Service)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLanlerix_AI_Service)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLanlerix_AI_1)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLanlerix_AI_2)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLanlerix_AI_3)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLanlerix_AI_4)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.radProLanlerix_AI_5)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.PictureBox5)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.PictureBox6)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.PictureBox7)
        Me.gbxPredictiveAnalytics.Controls.Add(Me.PictureBox8)
        Me.gbxPredictiveAnalytics.Location = New System.Drawing.Point(4, 306)
        Me.gbxPredictiveAnalytics.Name = "gbxPredictiveAnalytics"
        Me.gbxPredictiveAnalytics.Size = New System.Drawing.Size(264, 252)
        Me.gbxPredictiveAnalytics.TabIndex = 5
        Me.gbxPredictiveAnalytics.Text = "Predictive Analytics"
        '
        'radProLogix_AI_5
        '
        Me.radProLogix_AI_5.Location = New System.Drawing.Point(134, 60)
        Me.radProLogix_AI_5.Name = "radProLogix_AI_5"
        Me.radProLogix_AI_5.Size = New System.Drawing.Size(120, 17)
        Me.radProLogix_AI_5.TabIndex = 5
        Me.radProLogix_AI_5.Text = "Pro Logix AI 5"
        Me.radProLogix_AI_5.UseVisualStyleBackColor = True
        '
        'radProLogix_AI_4
        '
        Me.radProLogix_AI_4.Location = New System.Drawing.Point(8, 60)
        Me.radProLogix_AI_4.Name = "radProLogix_AI_4"
        Me.radProLogix_AI_4.Size = New System.Drawing.Size(120, 17)
        Me.radProLogix_AI_4.TabIndex = 4
        Me.radProLogix_AI_4.Text = "Pro Logix AI 4"
        Me.radProLogix_AI_4.UseVisualStyleBackColor = True
        '
        'radProLogix_AI_3
        '
        Me.radProLogix_AI_3.Location = New System.Drawing.Point(134, 39)
        Me.radProLogix_AI_3.Name = "radProLogix_AI_3"
        Me.radProLogix_AI_3.Size = New System.Drawing.Size(120, 17)
        Me.radProLogix_AI_3.TabIndex = 3
        Me.radProLogix_AI_3.Text = "Pro Logix AI 3"
        Me.radProLogix_AI_3.UseVisualStyleBackColor = True
        '
        'radProLogix_AI_2
        '
        Me.radProLogix_AI_2.Location = New System.Drawing.Point(8, 39)
        Me.radProLogix_AI_2.Name = "radProLogix_AI_2"
        Me.radProLogix_AI_2.Size = New System.Drawing.Size(120, 17)
        Me.radProLogix_AI_2.TabIndex = 2
        Me.radProLogix_AI_2.Text = "Pro Logix AI 2"
        Me.radProLogix_AI_2.UseVisualStyleBackColor = True
        '
        'radProLogix_AI_1
        '
        Me.radProLogix_AI_1.Location = New System.Drawing.Point(134, 18)
        Me.radProLogix_AI_1.Name = "radProLogix_AI_1"
        Me.radProLogix_AI_1.Size = New System.Drawing.Size(120, 17)
        Me.radProLogix_AI_1.TabIndex = 1
        Me.radProLogix_AI_1.Text = "Pro Logix AI 1"
        Me.radProLogix_AI_1.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(8, 196)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(188, 144)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(134, 144)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(62, 196)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabStop = False
        '
        'HighlightedDCsOnlyToolStripMenuItem
        '
        Me.HighlightedDCsOnlyToolStripMenuItem.Name = "HighlightedDCsOnlyToolStripMenuItem"
        Me.HighlightedDCsOnlyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HighlightedDCsOnlyToolStripMenuItem.Text = "Highlighted DCs Only"
        '
        'grpAI_MachineLearningCenter
        '
        Me.grpAI_MachineLearningCenter.Controls.Add(Me.cbxArtificialIntelligence)
        Me.grpAI_MachineLearningCenter.Location = New System.Drawing.Point(4, 184)
        Me.grpAI_MachineLearningCenter.Name = "grpAI_MachineLearningCenter"
        Me.grpAI_MachineLearningCenter.Size = New System.Drawing.Size(210, 84)
        Me.grpAI_MachineLearningCenter.TabIndex = 3
        Me.grpAI_MachineLearningCenter.Text = "AI Machine Learning Center"
        '
        'btnSelectedSitesAreStartingPoints
        '
        Me.btnSelectedSitesAreStartingPoints.Location = New System.Drawing.Point(394, 448)
        Me.btnSelectedSitesAreStartingPoints.Name = "btnSelectedSitesAreStartingPoints"
        Me.btnSelectedSitesAreStartingPoints.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectedSitesAreStartingPoints.TabIndex = 10
        Me.btnSelectedSitesAreStartingPoints.Text = "Selected Sites Are Starting Points"
        Me.btnSelectedSitesAreStartingPoints.UseVisualStyleBackColor = True
        '
        'btnGreenfieldAnalysis
        '
        Me.btnGreenfieldAnalysis.Location = New System.Drawing.Point(475, 448)
        Me.btnGreenfieldAnalysis.Name = "btnGreenfieldAnalysis"
        Me.btnGreenfieldAnalysis.Size = New System.Drawing.Size(75, 23)
        Me.btnGreenfieldAnalysis.TabIndex = 11
        Me.btnGreenfieldAnalysis.Text = "Greenfield Analysis"
        Me.btnGreenfieldAnalysis.UseVisualStyleBackColor = True
        '
        'btnProximityAnalysis
        '
        Me.btnProximityAnalysis.Location = New System.Drawing.Point(4, 549)
        Me.btnProximityAnalysis.Name = "btnProximityAnalysis"
        Me.btnProximityAnalysis.Size = New System.Drawing.Size(75, 23)
        Me.btnProximityAnalysis.TabIndex = 12
        Me.btnProximityAnalysis.Text = "Proximity Analysis"
        Me.btnProximityAnalysis.UseVisualStyleBackColor = True
        '
        'btnConsolidateSplitLoads
        '
        Me.btnConsolidateSplitLoads.Location = New System.Drawing.Point(85, 549)
        Me.btnConsolidateSplitLoads.Name = "btnConsolidateSplitLoads"
        Me.btnConsolidateSplitLoads.Size = New System.Drawing.Size(75, 23)
        Me.btnConsolidateSplitLoads.TabIndex = 13
        Me.btnConsolidateSplitLoads.Text = "Consolidate Split Loads"
        Me.btnConsolidateSplitLoads.UseVisualStyleBackColor = True
        '
        'btnOptInventory
        '
        Me.btnOptInventory.Location = New System.Drawing.Point(166, 549)
        Me.btnOptInventory.Name = "btnOptInventory"
        Me.btnOptInventory.Size = New System.Drawing.Size(75, 23)
        Me.btnOptInventory.TabIndex = 14
        Me.btnOptInventory.Text = "Opt Inventory"
        Me.btnOptInventory.UseVisualStyleBackColor = True
        '
        'btnDropShip
        '
        Me.btnDropShip.Location = New System.Drawing.Point(247, 549)
        Me.btnDropShip.Name = "btnDropShip"
        Me.btnDropShip.Size = New System.Drawing.Size(75, 23)
        Me.btnDropShip.TabIndex = 15
        Me.btnDropShip.Text = "Drop Ship"
        Me.btnDropShip.UseVisualStyleBackColor = True
        '
        'btnSimultaneousInbOutb
        '
        Me.btnSimultaneousInbOutb.Location = New System.Drawing.Point(328, 549)
        Me.btnSimultaneousInbOutb.Name = "btnSimultaneousInbOutb"
        Me.btnSimultaneousInbOutb.Size = New System.Drawing.Size(75, 23)
        Me.btnSimultaneousInbOutb.TabIndex = 16
        Me.btnSimultaneousInbOutb.Text = "Simultaneous Inb Outb"
        Me.btnSimultaneousInbOutb.UseVisualStyleBackColor = True
        '
        'lblInventoryOptimization
        '
        Me.lblInventoryOptimization.Location = New System.Drawing.Point(4, 603)
        Me.lblInventoryOptimization.Name = "lblInventoryOptimization"
        Me.lblInventoryOptimization.Size = New System.Drawing.Size(100, 15)
        Me.lblInventoryOptimization.TabIndex = 26
        Me.lblInventoryOptimization.Text = "Inventory Optimization"
        Me.lblInventoryOptimization.AutoSize = False
        '
        'lblNetworkOptimizationOptions
        '
        Me.lblNetworkOptimizationOptions.Location = New System.Drawing.Point(288, 448)
        Me.lblNetworkOptimizationOptions.Name = "lblNetworkOptimizationOptions"
        Me.lblNetworkOptimizationOptions.Size = New System.Drawing.Size(100, 15)
        Me.lblNetworkOptimizationOptions.TabIndex = 9
        Me.lblNetworkOptimizationOptions.Text = "Network Optimization Options"
        Me.lblNetworkOptimizationOptions.AutoSize = False
        '
        'btnDCCapacityLimits
        '
        Me.btnDCCapacityLimits.Location = New System.Drawing.Point(409, 549)
        Me.btnDCCapacityLimits.Name = "btnDCCapacityLimits"
        Me.btnDCCapacityLimits.Size = New System.Drawing.Size(75, 23)
        Me.btnDCCapacityLimits.TabIndex = 17
        Me.btnDCCapacityLimits.Text = "DC Capacity Limits"
        Me.btnDCCapacityLimits.UseVisualStyleBackColor = True
        '
        'radGeocodeDB_Japan
        '
        Me.radGeocodeDB_Japan.Location = New System.Drawing.Point(130, 151)
        Me.radGeocodeDB_Japan.Name = "radGeocodeDB_Japan"
        Me.radGeocodeDB_Japan.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Japan.TabIndex = 15
        Me.radGeocodeDB_Japan.Text = "Geocode DB Japan"
        Me.radGeocodeDB_Japan.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(77, 149)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 14)
        Me.Label48.TabIndex = 5
        Me.Label48.Text = "Label48"
        Me.Label48.AutoSize = False
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(20, 149)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(50, 14)
        Me.Label47.TabIndex = 4
        Me.Label47.Text = "Label47"
        Me.Label47.AutoSize = False
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(77, 88)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(50, 14)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "Label46"
        Me.Label46.AutoSize = False
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(20, 88)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 14)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Label45"
        Me.Label45.AutoSize = False
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(77, 397)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(50, 14)
        Me.Label56.TabIndex = 13
        Me.Label56.Text = "Label56"
        Me.Label56.AutoSize = False
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(20, 397)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(50, 14)
        Me.Label55.TabIndex = 12
        Me.Label55.Text = "Label55"
        Me.Label55.AutoSize = False
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(77, 336)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(50, 14)
        Me.Label54.TabIndex = 11
        Me.Label54.Text = "Label54"
        Me.Label54.AutoSize = False
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(20, 336)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(50, 14)
        Me.Label53.TabIndex = 10
        Me.Label53.Text = "Label53"
        Me.Label53.AutoSize = False
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(77, 275)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(50, 14)
        Me.Label52.TabIndex = 9
        Me.Label52.Text = "Label52"
        Me.Label52.AutoSize = False
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(20, 275)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(50, 14)
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "Label51"
        Me.Label51.AutoSize = False
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(77, 212)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(50, 14)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "Label50"
        Me.Label50.AutoSize = False
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(20, 212)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 14)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "Label49"
        Me.Label49.AutoSize = False
        '
        'tbxRushHourFactor
        '
        Me.tbxRushHourFactor.Location = New System.Drawing.Point(114, 85)
        Me.tbxRushHourFactor.Name = "tbxRushHourFactor"
        Me.tbxRushHourFactor.Size = New System.Drawing.Size(60, 20)
        Me.tbxRushHourFactor.TabIndex = 8
        '
        'lblRushHourFactor
        '
        Me.lblRushHourFactor.Location = New System.Drawing.Point(8, 85)
        Me.lblRushHourFactor.Name = "lblRushHourFactor"
        Me.lblRushHourFactor.Size = New System.Drawing.Size(100, 15)
        Me.lblRushHourFactor.TabIndex = 7
        Me.lblRushHourFactor.Text = "Rush Hour Factor"
        Me.lblRushHourFactor.AutoSize = False
        '
        'SpeedLimit
        '
        Me.SpeedLimit.Location = New System.Drawing.Point(428, 603)
        Me.SpeedLimit.Name = "SpeedLimit"
        Me.SpeedLimit.Size = New System.Drawing.Size(48, 48)
        Me.SpeedLimit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SpeedLimit.TabStop = False
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(110, 603)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(100, 15)
        Me.Label58.TabIndex = 27
        Me.Label58.Text = "Label58"
        Me.Label58.AutoSize = False
        '
        'btnProductPricing
        '
        Me.btnProductPricing.Location = New System.Drawing.Point(85, 576)
        Me.btnProductPricing.Name = "btnProductPricing"
        Me.btnProductPricing.Size = New System.Drawing.Size(75, 23)
        Me.btnProductPricing.TabIndex = 20
        Me.btnProductPricing.Text = "Product Pricing"
        Me.btnProductPricing.UseVisualStyleBackColor = True
        '
        'btnAdvancedOptions
        '
        Me.btnAdvancedOptions.Location = New System.Drawing.Point(166, 576)
        Me.btnAdvancedOptions.Name = "btnAdvancedOptions"
        Me.btnAdvancedOptions.Size = New System.Drawing.Size(75, 23)
        Me.btnAdvancedOptions.TabIndex = 21
        Me.btnAdvancedOptions.Text = "Advanced Options"
        Me.btnAdvancedOptions.UseVisualStyleBackColor = True
        '
        'btnOutboundNetworkOnly
        '
        Me.btnOutboundNetworkOnly.Location = New System.Drawing.Point(4, 576)
        Me.btnOutboundNetworkOnly.Name = "btnOutboundNetworkOnly"
        Me.btnOutboundNetworkOnly.Size = New System.Drawing.Size(75, 23)
        Me.btnOutboundNetworkOnly.TabIndex = 19
        Me.btnOutboundNetworkOnly.Text = "Outbound Network Only"
        Me.btnOutboundNetworkOnly.UseVisualStyleBackColor = True
        '
        'GroupToolStripMenuItem
        '
        Me.GroupToolStripMenuItem.Name = "GroupToolStripMenuItem"
        Me.GroupToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GroupToolStripMenuItem.Text = "Group"
        '
        'CountToolStripMenuItem
        '
        Me.CountToolStripMenuItem.Name = "CountToolStripMenuItem"
        Me.CountToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CountToolStripMenuItem.Text = "Count"
        '
        'RateDataLTLTLToolStripMenuItem
        '
        Me.RateDataLTLTLToolStripMenuItem.Name = "RateDataLTLTLToolStripMenuItem"
        Me.RateDataLTLTLToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RateDataLTLTLToolStripMenuItem.Text = "Rate Data LTLTL"
        '
        'radLeastCostMatch
        '
        Me.radLeastCostMatch.Location = New System.Drawing.Point(8, 102)
        Me.radLeastCostMatch.Name = "radLeastCostMatch"
        Me.radLeastCostMatch.Size = New System.Drawing.Size(120, 17)
        Me.radLeastCostMatch.TabIndex = 8
        Me.radLeastCostMatch.Text = "Least Cost Match"
        Me.radLeastCostMatch.UseVisualStyleBackColor = True
        '
        'lblOptResults
        '
        Me.lblOptResults.Location = New System.Drawing.Point(4, 4)
        Me.lblOptResults.Name = "lblOptResults"
        Me.lblOptResults.Size = New System.Drawing.Size(100, 15)
        Me.lblOptResults.TabIndex = 0
        Me.lblOptResults.Text = ""
        Me.lblOptResults.AutoSize = False
        '
        'lblSimResults
        '
        Me.lblSimResults.Location = New System.Drawing.Point(110, 4)
        Me.lblSimResults.Name = "lblSimResults"
        Me.lblSimResults.Size = New System.Drawing.Size(100, 15)
        Me.lblSimResults.TabIndex = 1
        Me.lblSimResults.Text = ""
        Me.lblSimResults.AutoSize = False
        '
        'lblModelresultsOptServiceLevel
        '
        Me.lblModelresultsOptServiceLevel.Location = New System.Drawing.Point(110, 495)
        Me.lblModelresultsOptServiceLevel.Name = "lblModelresultsOptServiceLevel"
        Me.lblModelresultsOptServiceLevel.Size = New System.Drawing.Size(100, 15)
        Me.lblModelresultsOptServiceLevel.TabIndex = 53
        Me.lblModelresultsOptServiceLevel.Text = "   -"
        Me.lblModelresultsOptServiceLevel.AutoSize = False
        '
        'lblModelResultsSimServiceLevel
        '
        Me.lblModelResultsSimServiceLevel.Location = New System.Drawing.Point(4, 514)
        Me.lblModelResultsSimServiceLevel.Name = "lblModelResultsSimServiceLevel"
        Me.lblModelResultsSimServiceLevel.Size = New System.Drawing.Size(100, 15)
        Me.lblModelResultsSimServiceLevel.TabIndex = 54
        Me.lblModelResultsSimServiceLevel.Text = "   -"
        Me.lblModelResultsSimServiceLevel.AutoSize = False
        '
        'btnSourcingOptimization
        '
        Me.btnSourcingOptimization.Location = New System.Drawing.Point(490, 549)
        Me.btnSourcingOptimization.Name = "btnSourcingOptimization"
        Me.btnSourcingOptimization.Size = New System.Drawing.Size(75, 23)
        Me.btnSourcingOptimization.TabIndex = 18
        Me.btnSourcingOptimization.Text = "Sourcing Optimization"
        Me.btnSourcingOptimization.UseVisualStyleBackColor = True
        '
        'btnlockDisplay
        '
        Me.btnlockDisplay.Location = New System.Drawing.Point(490, 576)
        Me.btnlockDisplay.Name = "btnlockDisplay"
        Me.btnlockDisplay.Size = New System.Drawing.Size(75, 23)
        Me.btnlockDisplay.TabIndex = 25
        Me.btnlockDisplay.Text = "Btnlock Display"
        Me.btnlockDisplay.UseVisualStyleBackColor = True
        '
        'grpTurns
        '
        Me.grpTurns.Controls.Add(Me.lblTurns1)
        Me.grpTurns.Controls.Add(Me.lblTurns2)
        Me.grpTurns.Controls.Add(Me.lblTurns3)
        Me.grpTurns.Controls.Add(Me.lblTurns4)
        Me.grpTurns.Controls.Add(Me.lblTurns5)
        Me.grpTurns.Location = New System.Drawing.Point(4, 344)
        Me.grpTurns.Name = "grpTurns"
        Me.grpTurns.Size = New System.Drawing.Size(224, 79)
        Me.grpTurns.TabIndex = 6
        Me.grpTurns.Text = "Turns"
        '
        'lblTurns5
        '
        Me.lblTurns5.Location = New System.Drawing.Point(8, 56)
        Me.lblTurns5.Name = "lblTurns5"
        Me.lblTurns5.Size = New System.Drawing.Size(100, 15)
        Me.lblTurns5.TabIndex = 4
        Me.lblTurns5.Text = "Turns5"
        Me.lblTurns5.AutoSize = False
        '
        'lblTurns4
        '
        Me.lblTurns4.Location = New System.Drawing.Point(114, 37)
        Me.lblTurns4.Name = "lblTurns4"
        Me.lblTurns4.Size = New System.Drawing.Size(100, 15)
        Me.lblTurns4.TabIndex = 3
        Me.lblTurns4.Text = "Turns4"
        Me.lblTurns4.AutoSize = False
        '
        'lblTurns3
        '
        Me.lblTurns3.Location = New System.Drawing.Point(8, 37)
        Me.lblTurns3.Name = "lblTurns3"
        Me.lblTurns3.Size = New System.Drawing.Size(100, 15)
        Me.lblTurns3.TabIndex = 2
        Me.lblTurns3.Text = "Turns3"
        Me.lblTurns3.AutoSize = False
        '
        'lblTurns2
        '
        Me.lblTurns2.Location = New System.Drawing.Point(114, 18)
        Me.lblTurns2.Name = "lblTurns2"
        Me.lblTurns2.Size = New System.Drawing.Size(100, 15)
        Me.lblTurns2.TabIndex = 1
        Me.lblTurns2.Text = "Turns2"
        Me.lblTurns2.AutoSize = False
        '
        'lblTurns1
        '
        Me.lblTurns1.Location = New System.Drawing.Point(8, 18)
        Me.lblTurns1.Name = "lblTurns1"
        Me.lblTurns1.Size = New System.Drawing.Size(100, 15)
        Me.lblTurns1.TabIndex = 0
        Me.lblTurns1.Text = "1"
        Me.lblTurns1.AutoSize = False
        '
        'SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem
        '
        Me.SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DCsToolStripMenuItem, Me.CustomersToolStripMenuItem1, Me.BothDCsAndCustomersToolStripMenuItem})
        Me.SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem.Name = "SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem"
        Me.SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem.Text = "Select DCs Customers In The Current Solution"
        '
        'DCsToolStripMenuItem
        '
        Me.DCsToolStripMenuItem.Name = "DCsToolStripMenuItem"
        Me.DCsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DCsToolStripMenuItem.Text = "DCs"
        '
        'CustomersToolStripMenuItem1
        '
        Me.CustomersToolStripMenuItem1.Name = "CustomersToolStripMenuItem1"
        Me.CustomersToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.CustomersToolStripMenuItem1.Text = "Customers"
        '
        'BothDCsAndCustomersToolStripMenuItem
        '
        Me.BothDCsAndCustomersToolStripMenuItem.Name = "BothDCsAndCustomersToolStripMenuItem"
        Me.BothDCsAndCustomersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BothDCsAndCustomersToolStripMenuItem.Text = "Both DCs And Customers"
        '
        'btnSelectDCsintheCurrentSolution
        '
        Me.btnSelectDCsintheCurrentSolution.Location = New System.Drawing.Point(247, 576)
        Me.btnSelectDCsintheCurrentSolution.Name = "btnSelectDCsintheCurrentSolution"
        Me.btnSelectDCsintheCurrentSolution.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectDCsintheCurrentSolution.TabIndex = 22
        Me.btnSelectDCsintheCurrentSolution.Text = "Select D Csinthe Current Solution"
        Me.btnSelectDCsintheCurrentSolution.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(216, 603)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(100, 15)
        Me.Label61.TabIndex = 28
        Me.Label61.Text = "Label61"
        Me.Label61.AutoSize = False
        '
        'ConvertCustomerToStopDataToolStripMenuItem
        '
        Me.ConvertCustomerToStopDataToolStripMenuItem.Name = "ConvertCustomerToStopDataToolStripMenuItem"
        Me.ConvertCustomerToStopDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ConvertCustomerToStopDataToolStripMenuItem.Text = "Convert Customer To Stop Data"
        '
        'WhatDoYouWantToDoToolStripMenuItem
        '
        Me.WhatDoYouWantToDoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddADistributionCenterToolStripMenuItem, Me.AddACustomerToolStripMenuItem, Me.AddASupplierToolStripMenuItem, Me.AddAFreightRateToolStripMenuItem, Me.GeocodeAllSitesToolStripMenuItem, Me.ViewTheDemoNetworkDesignToolStripMenuItem, Me.ViewTheDemoTransportOptToolStripMenuItem, Me.ViewATrainingVideoToolStripMenuItem})
        Me.WhatDoYouWantToDoToolStripMenuItem.Name = "WhatDoYouWantToDoToolStripMenuItem"
        Me.WhatDoYouWantToDoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.WhatDoYouWantToDoToolStripMenuItem.Text = "What Do You Want To Do"
        '
        'AddADistributionCenterToolStripMenuItem
        '
        Me.AddADistributionCenterToolStripMenuItem.Name = "AddADistributionCenterToolStripMenuItem"
        Me.AddADistributionCenterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddADistributionCenterToolStripMenuItem.Text = "Add A Distribution Center"
        '
        'AddACustomerToolStripMenuItem
        '
        Me.AddACustomerToolStripMenuItem.Name = "AddACustomerToolStripMenuItem"
        Me.AddACustomerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddACustomerToolStripMenuItem.Text = "Add A Customer"
        '
        'AddASupplierToolStripMenuItem
        '
        Me.AddASupplierToolStripMenuItem.Name = "AddASupplierToolStripMenuItem"
        Me.AddASupplierToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddASupplierToolStripMenuItem.Text = "Add A Supplier"
        '
        'AddAFreightRateToolStripMenuItem
        '
        Me.AddAFreightRateToolStripMenuItem.Name = "AddAFreightRateToolStripMenuItem"
        Me.AddAFreightRateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddAFreightRateToolStripMenuItem.Text = "Add A Freight Rate"
        '
        'GeocodeAllSitesToolStripMenuItem
        '
        Me.GeocodeAllSitesToolStripMenuItem.Name = "GeocodeAllSitesToolStripMenuItem"
        Me.GeocodeAllSitesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GeocodeAllSitesToolStripMenuItem.Text = "Geocode All Sites"
        '
        'ViewTheDemoNetworkDesignToolStripMenuItem
        '
        Me.ViewTheDemoNetworkDesignToolStripMenuItem.Name = "ViewTheDemoNetworkDesignToolStripMenuItem"
        Me.ViewTheDemoNetworkDesignToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ViewTheDemoNetworkDesignToolStripMenuItem.Text = "View The Demo Network Design"
        '
        'ViewTheDemoTransportOptToolStripMenuItem
        '
        Me.ViewTheDemoTransportOptToolStripMenuItem.Name = "ViewTheDemoTransportOptToolStripMenuItem"
        Me.ViewTheDemoTransportOptToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ViewTheDemoTransportOptToolStripMenuItem.Text = "View The Demo Transport Opt"
        '
        'ViewATrainingVideoToolStripMenuItem
        '
        Me.ViewATrainingVideoToolStripMenuItem.Name = "ViewATrainingVideoToolStripMenuItem"
        Me.ViewATrainingVideoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ViewATrainingVideoToolStripMenuItem.Text = "View A Training Video"
        '
        'radLannoTro_AI_Service
        '
        Me.radLannoTro_AI_Service.Location = New System.Drawing.Point(8, 81)
        Me.radLannoTro_AI_Service.Name = "radLannoTro_AI_Service"
        Me.radLannoTro_AI_Service.Size = New System.Drawing.Size(120, 17)
        Me.radLannoTro_AI_Service.TabIndex = 6
        Me.radLannoTro_AI_Service.Text = "Lanno Tro AI Service"
        Me.radLannoTro_AI_Service.UseVisualStyleBackColor = True
        '
        'btnCopySites
        '
        Me.btnCopySites.Location = New System.Drawing.Point(216, 0)
        Me.btnCopySites.Name = "btnCopySites"
        Me.btnCopySites.Size = New System.Drawing.Size(64, 23)
        Me.btnCopySites.TabIndex = 3
        Me.btnCopySites.Text = "Copy Sites"
        Me.btnCopySites.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(322, 603)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(100, 15)
        Me.Label62.TabIndex = 29
        Me.Label62.Text = "Label62"
        Me.Label62.AutoSize = False
        '
        'DemoDataToolStripMenuItem
        '
        Me.DemoDataToolStripMenuItem.Name = "DemoDataToolStripMenuItem"
        Me.DemoDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DemoDataToolStripMenuItem.Text = "Demo Data"
        '
        'SampleDataToolStripMenuItem
        '
        Me.SampleDataToolStripMenuItem.Name = "SampleDataToolStripMenuItem"
        Me.SampleDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SampleDataToolStripMenuItem.Text = "Sample Data"
        '
        'ClearALLRoutesToolStripMenuItem1
        '
        Me.ClearALLRoutesToolStripMenuItem1.Name = "ClearALLRoutesToolStripMenuItem1"
        Me.ClearALLRoutesToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ClearALLRoutesToolStripMenuItem1.Text = "Clear ALL Routes"
        '
        'ClearSelectedRoutesToolStripMenuItem
        '
        Me.ClearSelectedRoutesToolStripMenuItem.Name = "ClearSelectedRoutesToolStripMenuItem"
        Me.ClearSelectedRoutesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ClearSelectedRoutesToolStripMenuItem.Text = "Clear Selected Routes"
        '
        'lblDisplayGroup
        '
        Me.lblDisplayGroup.Location = New System.Drawing.Point(8, 258)
        Me.lblDisplayGroup.Name = "lblDisplayGroup"
        Me.lblDisplayGroup.Size = New System.Drawing.Size(62, 15)
        Me.lblDisplayGroup.TabIndex = 18
        Me.lblDisplayGroup.Text = "Display Group"
        Me.lblDisplayGroup.AutoSize = False
        Me.lblDisplayGroup.Visible = False
        '
        'cbx1
        '
        Me.cbx1.Location = New System.Drawing.Point(76, 258)
        Me.cbx1.Name = "cbx1"
        Me.cbx1.Size = New System.Drawing.Size(22, 17)
        Me.cbx1.TabIndex = 19
        Me.cbx1.Text = "1"
        Me.cbx1.UseVisualStyleBackColor = True
        '
        'cbx2
        '
        Me.cbx2.Location = New System.Drawing.Point(104, 258)
        Me.cbx2.Name = "cbx2"
        Me.cbx2.Size = New System.Drawing.Size(22, 17)
        Me.cbx2.TabIndex = 20
        Me.cbx2.Text = "2"
        Me.cbx2.UseVisualStyleBackColor = True
        '
        'cbx5
        '
        Me.cbx5.Location = New System.Drawing.Point(64, 279)
        Me.cbx5.Name = "cbx5"
        Me.cbx5.Size = New System.Drawing.Size(22, 17)
        Me.cbx5.TabIndex = 23
        Me.cbx5.Text = "5"
        Me.cbx5.UseVisualStyleBackColor = True
        '
        'cbx4
        '
        Me.cbx4.Location = New System.Drawing.Point(36, 279)
        Me.cbx4.Name = "cbx4"
        Me.cbx4.Size = New System.Drawing.Size(22, 17)
        Me.cbx4.TabIndex = 22
        Me.cbx4.Text = "4"
        Me.cbx4.UseVisualStyleBackColor = True
        '
        'cbx3
        '
        Me.cbx3.Location = New System.Drawing.Point(8, 279)
        Me.cbx3.Name = "cbx3"
        Me.cbx3.Size = New System.Drawing.Size(22, 17)
        Me.cbx3.TabIndex = 21
        Me.cbx3.Text = "3"
        Me.cbx3.UseVisualStyleBackColor = True
        '
        'cbxFreightRateMasterData
        '
        Me.cbxFreightRateMasterData.Location = New System.Drawing.Point(8, 39)
        Me.cbxFreightRateMasterData.Name = "cbxFreightRateMasterData"
        Me.cbxFreightRateMasterData.Size = New System.Drawing.Size(120, 17)
        Me.cbxFreightRateMasterData.TabIndex = 2
        Me.cbxFreightRateMasterData.Text = "Freight Rate Master Data"
        Me.cbxFreightRateMasterData.UseVisualStyleBackColor = True
        '
        'txtShipmentsPerPeriod
        '
        Me.txtShipmentsPerPeriod.Location = New System.Drawing.Point(114, 18)
        Me.txtShipmentsPerPeriod.Name = "txtShipmentsPerPeriod"
        Me.txtShipmentsPerPeriod.Size = New System.Drawing.Size(60, 20)
        Me.txtShipmentsPerPeriod.TabIndex = 1
        '
        'lblShipmentsPerPeriod
        '
        Me.lblShipmentsPerPeriod.Location = New System.Drawing.Point(8, 18)
        Me.lblShipmentsPerPeriod.Name = "lblShipmentsPerPeriod"
        Me.lblShipmentsPerPeriod.Size = New System.Drawing.Size(100, 15)
        Me.lblShipmentsPerPeriod.TabIndex = 0
        Me.lblShipmentsPerPeriod.Text = "Shipments Per Period"
        Me.lblShipmentsPerPeriod.AutoSize = False
        '
        'btnUseFreightRatesforGreenfieldSites
        '
        Me.btnUseFreightRatesforGreenfieldSites.Location = New System.Drawing.Point(328, 576)
        Me.btnUseFreightRatesforGreenfieldSites.Name = "btnUseFreightRatesforGreenfieldSites"
        Me.btnUseFreightRatesforGreenfieldSites.Size = New System.Drawing.Size(75, 23)
        Me.btnUseFreightRatesforGreenfieldSites.TabIndex = 23
        Me.btnUseFreightRatesforGreenfieldSites.Text = "Use Freight Ratesfor Greenfield Sites"
        Me.btnUseFreightRatesforGreenfieldSites.UseVisualStyleBackColor = True
        '
        'cbxGreenfieldRates
        '
        Me.cbxGreenfieldRates.Location = New System.Drawing.Point(134, 39)
        Me.cbxGreenfieldRates.Name = "cbxGreenfieldRates"
        Me.cbxGreenfieldRates.Size = New System.Drawing.Size(120, 17)
        Me.cbxGreenfieldRates.TabIndex = 3
        Me.cbxGreenfieldRates.Text = "Greenfield Rates"
        Me.cbxGreenfieldRates.UseVisualStyleBackColor = True
        '
        'UploadFreightRateMasterDataExtLinkToolStripMenuItem
        '
        Me.UploadFreightRateMasterDataExtLinkToolStripMenuItem.Name = "UploadFreightRateMasterDataExtLinkToolStripMenuItem"
        Me.UploadFreightRateMasterDataExtLinkToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UploadFreightRateMasterDataExtLinkToolStripMenuItem.Text = "Upload Freight Rate Master Data Ext Link"
        '
        'UploadDistanceMasterDataToolStripMenuItem
        '
        Me.UploadDistanceMasterDataToolStripMenuItem.Name = "UploadDistanceMasterDataToolStripMenuItem"
        Me.UploadDistanceMasterDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UploadDistanceMasterDataToolStripMenuItem.Text = "Upload Distance Master Data"
        '
        'EraseExternalDistanceDataToolStripMenuItem
        '
        Me.EraseExternalDistanceDataToolStripMenuItem.Name = "EraseExternalDistanceDataToolStripMenuItem"
        Me.EraseExternalDistanceDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EraseExternalDistanceDataToolStripMenuItem.Text = "Erase External Distance Data"
        '
        'Import_ProcessOrders
        '
        Me.Import_ProcessOrders.Name = "Import_ProcessOrders"
        Me.Import_ProcessOrders.Size = New System.Drawing.Size(180, 22)
        Me.Import_ProcessOrders.Text = "Import Process Orders"
        '
        'tbxCurrentSolution
        '
        Me.tbxCurrentSolution.Location = New System.Drawing.Point(4, 571)
        Me.tbxCurrentSolution.Name = "tbxCurrentSolution"
        Me.tbxCurrentSolution.Size = New System.Drawing.Size(60, 20)
        Me.tbxCurrentSolution.TabIndex = 60
        '
        'tbxCurrentServiceLevel
        '
        Me.tbxCurrentServiceLevel.Location = New System.Drawing.Point(176, 571)
        Me.tbxCurrentServiceLevel.Name = "tbxCurrentServiceLevel"
        Me.tbxCurrentServiceLevel.Size = New System.Drawing.Size(60, 20)
        Me.tbxCurrentServiceLevel.TabIndex = 62
        '
        'lblCurrentSolution
        '
        Me.lblCurrentSolution.Location = New System.Drawing.Point(110, 552)
        Me.lblCurrentSolution.Name = "lblCurrentSolution"
        Me.lblCurrentSolution.Size = New System.Drawing.Size(100, 15)
        Me.lblCurrentSolution.TabIndex = 59
        Me.lblCurrentSolution.Text = "Current Solution"
        Me.lblCurrentSolution.AutoSize = False
        Me.lblCurrentSolution.Visible = False
        '
        'lblCurrentServiceLevel
        '
        Me.lblCurrentServiceLevel.Location = New System.Drawing.Point(70, 571)
        Me.lblCurrentServiceLevel.Name = "lblCurrentServiceLevel"
        Me.lblCurrentServiceLevel.Size = New System.Drawing.Size(100, 15)
        Me.lblCurrentServiceLevel.TabIndex = 61
        Me.lblCurrentServiceLevel.Text = "Current Service Level"
        Me.lblCurrentServiceLevel.AutoSize = False
        Me.lblCurrentServiceLevel.Visible = False
        '
        'tbxSites
        '
        Me.tbxSites.Location = New System.Drawing.Point(110, 619)
        Me.tbxSites.Name = "tbxSites"
        Me.tbxSites.Size = New System.Drawing.Size(60, 20)
        Me.tbxSites.TabIndex = 66
        '
        'lblSites
        '
        Me.lblSites.Location = New System.Drawing.Point(4, 619)
        Me.lblSites.Name = "lblSites"
        Me.lblSites.Size = New System.Drawing.Size(100, 15)
        Me.lblSites.TabIndex = 65
        Me.lblSites.Text = "Sites"
        Me.lblSites.AutoSize = False
        Me.lblSites.Visible = False
        '
        'lblCurrentSavings
        '
        Me.lblCurrentSavings.Location = New System.Drawing.Point(4, 595)
        Me.lblCurrentSavings.Name = "lblCurrentSavings"
        Me.lblCurrentSavings.Size = New System.Drawing.Size(100, 15)
        Me.lblCurrentSavings.TabIndex = 63
        Me.lblCurrentSavings.Text = "Current Savings"
        Me.lblCurrentSavings.AutoSize = False
        Me.lblCurrentSavings.Visible = False
        '
        'tbxCurrentSavings
        '
        Me.tbxCurrentSavings.Location = New System.Drawing.Point(110, 595)
        Me.tbxCurrentSavings.Name = "tbxCurrentSavings"
        Me.tbxCurrentSavings.Size = New System.Drawing.Size(60, 20)
        Me.tbxCurrentSavings.TabIndex = 64
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 643)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(174, 49)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.Text = "Group Box2"
        Me.GroupBox2.Visible = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Button4)
        Me.GroupBox12.Location = New System.Drawing.Point(4, 696)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(100, 49)
        Me.GroupBox12.TabIndex = 68
        Me.GroupBox12.Text = "Group Box12"
        Me.GroupBox12.Visible = False
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Button5)
        Me.GroupBox15.Location = New System.Drawing.Point(110, 696)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(100, 49)
        Me.GroupBox15.TabIndex = 69
        Me.GroupBox15.Text = "Group Box15"
        Me.GroupBox15.Visible = False
        '
        'PbxLogin
        '
        Me.PbxLogin.Location = New System.Drawing.Point(330, 20)
        Me.PbxLogin.Name = "PbxLogin"
        Me.PbxLogin.Size = New System.Drawing.Size(540, 400)
        Me.PbxLogin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbxLogin.TabStop = False
        Me.PbxLogin.Visible = False
        '
        'lblClearAllCustomers
        '
        Me.lblClearAllCustomers.Location = New System.Drawing.Point(8, 300)
        Me.lblClearAllCustomers.Name = "lblClearAllCustomers"
        Me.lblClearAllCustomers.Size = New System.Drawing.Size(62, 15)
        Me.lblClearAllCustomers.TabIndex = 24
        Me.lblClearAllCustomers.Text = "Clear All Customers"
        Me.lblClearAllCustomers.AutoSize = False
        Me.lblClearAllCustomers.Visible = False
        '
        'cbxMapDisplay
        '
        Me.cbxMapDisplay.Location = New System.Drawing.Point(8, 18)
        Me.cbxMapDisplay.Name = "cbxMapDisplay"
        Me.cbxMapDisplay.Size = New System.Drawing.Size(188, 52)
        Me.cbxMapDisplay.TabIndex = 0
        Me.cbxMapDisplay.CheckOnClick = True
        Me.cbxMapDisplay.FormattingEnabled = True
        Me.cbxMapDisplay.Items.AddRange(New Object() {"Option 0", "Option 1", "Option 2", "Option 3", "Option 4", "Option 5", "Option 6", "Option 7"})
        '
        'gbxDisplayOptions
        '
        Me.gbxDisplayOptions.Controls.Add(Me.cbxDisplayOptions)
        Me.gbxDisplayOptions.Location = New System.Drawing.Point(4, 4)
        Me.gbxDisplayOptions.Name = "gbxDisplayOptions"
        Me.gbxDisplayOptions.Size = New System.Drawing.Size(199, 88)
        Me.gbxDisplayOptions.TabIndex = 0
        Me.gbxDisplayOptions.Text = "Display Options"
        '
        'cbxDisplayOptions
        '
        Me.cbxDisplayOptions.Location = New System.Drawing.Point(8, 18)
        Me.cbxDisplayOptions.Name = "cbxDisplayOptions"
        Me.cbxDisplayOptions.Size = New System.Drawing.Size(188, 64)
        Me.cbxDisplayOptions.TabIndex = 0
        Me.cbxDisplayOptions.CheckOnClick = True
        Me.cbxDisplayOptions.FormattingEnabled = True
        Me.cbxDisplayOptions.Items.AddRange(New Object() {"Option 0", "Option 1", "Option 2", "Option 3", "Option 4", "Option 5", "Mute sound", "Option 7", "Display size 133% x 123%", "Option 9"})
        '
        'gbxMaps
        '
        Me.gbxMaps.Controls.Add(Me.cbxMapDisplay)
        Me.gbxMaps.Location = New System.Drawing.Point(4, 96)
        Me.gbxMaps.Name = "gbxMaps"
        Me.gbxMaps.Size = New System.Drawing.Size(413, 84)
        Me.gbxMaps.TabIndex = 2
        Me.gbxMaps.Text = "Maps"
        '
        'cbxDisplayObjects
        '
        Me.cbxDisplayObjects.Location = New System.Drawing.Point(8, 18)
        Me.cbxDisplayObjects.Name = "cbxDisplayObjects"
        Me.cbxDisplayObjects.Size = New System.Drawing.Size(188, 49)
        Me.cbxDisplayObjects.TabIndex = 0
        Me.cbxDisplayObjects.CheckOnClick = True
        Me.cbxDisplayObjects.FormattingEnabled = True
        Me.cbxDisplayObjects.Items.AddRange(New Object() {"Show labels", "Show labels 1", "Option 2", "Option 3", "Option 4", "Option 5", "Show labels 6", "Active sites"})
        '
        'cbxReportDisplay
        '
        Me.cbxReportDisplay.Location = New System.Drawing.Point(8, 18)
        Me.cbxReportDisplay.Name = "cbxReportDisplay"
        Me.cbxReportDisplay.Size = New System.Drawing.Size(188, 94)
        Me.cbxReportDisplay.TabIndex = 0
        Me.cbxReportDisplay.CheckOnClick = True
        Me.cbxReportDisplay.FormattingEnabled = True
        Me.cbxReportDisplay.Items.AddRange(New Object() {"Route distances", "Route time", "Delivery time only", "Route display", "No main stem"})
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(8, 18)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'lblTargetServiceLevel
        '
        Me.lblTargetServiceLevel.Location = New System.Drawing.Point(58, 279)
        Me.lblTargetServiceLevel.Name = "lblTargetServiceLevel"
        Me.lblTargetServiceLevel.Size = New System.Drawing.Size(62, 15)
        Me.lblTargetServiceLevel.TabIndex = 10
        Me.lblTargetServiceLevel.Text = "Target Service Level"
        Me.lblTargetServiceLevel.AutoSize = False
        '
        'cbxCommodityRestrictions
        '
        Me.cbxCommodityRestrictions.Location = New System.Drawing.Point(8, 102)
        Me.cbxCommodityRestrictions.Name = "cbxCommodityRestrictions"
        Me.cbxCommodityRestrictions.Size = New System.Drawing.Size(120, 17)
        Me.cbxCommodityRestrictions.TabIndex = 8
        Me.cbxCommodityRestrictions.Text = "Commodity Restrictions"
        Me.cbxCommodityRestrictions.UseVisualStyleBackColor = True
        '
        'cbxArtificialIntelligence
        '
        Me.cbxArtificialIntelligence.Location = New System.Drawing.Point(8, 18)
        Me.cbxArtificialIntelligence.Name = "cbxArtificialIntelligence"
        Me.cbxArtificialIntelligence.Size = New System.Drawing.Size(200, 49)
        Me.cbxArtificialIntelligence.TabIndex = 0
        Me.cbxArtificialIntelligence.CheckOnClick = True
        Me.cbxArtificialIntelligence.FormattingEnabled = True
        Me.cbxArtificialIntelligence.Items.AddRange(New Object() {"Option 0", "Option 1", "Option 2", "Option 3", "Option 4", "Option 5", "Option 6", "Option 7", "Option 8"})
        '
        'DistanceFromToToolStripMenuItem
        '
        Me.DistanceFromToToolStripMenuItem.Name = "DistanceFromToToolStripMenuItem"
        Me.DistanceFromToToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DistanceFromToToolStripMenuItem.Text = "Distance From To"
        '
        'RadTearShape
        '
        Me.RadTearShape.Location = New System.Drawing.Point(4, 4)
        Me.RadTearShape.Name = "RadTearShape"
        Me.RadTearShape.Size = New System.Drawing.Size(120, 17)
        Me.RadTearShape.TabIndex = 0
        Me.RadTearShape.Text = "Tear Shape"
        Me.RadTearShape.UseVisualStyleBackColor = True
        '
        'RadBoxShape
        '
        Me.RadBoxShape.Location = New System.Drawing.Point(130, 4)
        Me.RadBoxShape.Name = "RadBoxShape"
        Me.RadBoxShape.Size = New System.Drawing.Size(120, 17)
        Me.RadBoxShape.TabIndex = 1
        Me.RadBoxShape.Text = "Box Shape"
        Me.RadBoxShape.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadTearShape)
        Me.Panel1.Controls.Add(Me.RadBoxShape)
        Me.Panel1.Controls.Add(Me.radLoad)
        Me.Panel1.Location = New System.Drawing.Point(276, 766)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(260, 50)
        Me.Panel1.TabIndex = 10
        '
        'radLoad
        '
        Me.radLoad.Location = New System.Drawing.Point(4, 25)
        Me.radLoad.Name = "radLoad"
        Me.radLoad.Size = New System.Drawing.Size(120, 17)
        Me.radLoad.TabIndex = 2
        Me.radLoad.Text = "Load"
        Me.radLoad.UseVisualStyleBackColor = True
        '
        'DiagnosticCodeTSB
        '
        Me.DiagnosticCodeTSB.Name = "DiagnosticCodeTSB"
        Me.DiagnosticCodeTSB.Size = New System.Drawing.Size(100, 23)
        '
        'tsbDemo
        '
        Me.tsbDemo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDemo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDemo.Name = "tsbDemo"
        Me.tsbDemo.Text = "Demo"
        Me.tsbDemo.ToolTipText = "Demo"
        '
        'btnDesignCenter_1
        '
        Me.btnDesignCenter_1.Location = New System.Drawing.Point(94, 58)
        Me.btnDesignCenter_1.Name = "btnDesignCenter_1"
        Me.btnDesignCenter_1.Size = New System.Drawing.Size(24, 17)
        Me.btnDesignCenter_1.TabIndex = 3
        Me.btnDesignCenter_1.Text = "Design Center 1"
        Me.btnDesignCenter_1.UseVisualStyleBackColor = True
        '
        'btnDesignCenter_5
        '
        Me.btnDesignCenter_5.Location = New System.Drawing.Point(94, 142)
        Me.btnDesignCenter_5.Name = "btnDesignCenter_5"
        Me.btnDesignCenter_5.Size = New System.Drawing.Size(24, 17)
        Me.btnDesignCenter_5.TabIndex = 11
        Me.btnDesignCenter_5.Text = "Design Center 5"
        Me.btnDesignCenter_5.UseVisualStyleBackColor = True
        '
        'btnDesignCenter_4
        '
        Me.btnDesignCenter_4.Location = New System.Drawing.Point(94, 121)
        Me.btnDesignCenter_4.Name = "btnDesignCenter_4"
        Me.btnDesignCenter_4.Size = New System.Drawing.Size(24, 17)
        Me.btnDesignCenter_4.TabIndex = 9
        Me.btnDesignCenter_4.Text = "Design Center 4"
        Me.btnDesignCenter_4.UseVisualStyleBackColor = True
        '
        'btnDesignCenter_3
        '
        Me.btnDesignCenter_3.Location = New System.Drawing.Point(94, 100)
        Me.btnDesignCenter_3.Name = "btnDesignCenter_3"
        Me.btnDesignCenter_3.Size = New System.Drawing.Size(24, 17)
        Me.btnDesignCenter_3.TabIndex = 7
        Me.btnDesignCenter_3.Text = "Design Center 3"
        Me.btnDesignCenter_3.UseVisualStyleBackColor = True
        '
        'btnDesignCenter_2
        '
        Me.btnDesignCenter_2.Location = New System.Drawing.Point(94, 79)
        Me.btnDesignCenter_2.Name = "btnDesignCenter_2"
        Me.btnDesignCenter_2.Size = New System.Drawing.Size(24, 17)
        Me.btnDesignCenter_2.TabIndex = 5
        Me.btnDesignCenter_2.Text = "Design Center 2"
        Me.btnDesignCenter_2.UseVisualStyleBackColor = True
        '
        'btnSupplierRegionLink
        '
        Me.btnSupplierRegionLink.Location = New System.Drawing.Point(409, 576)
        Me.btnSupplierRegionLink.Name = "btnSupplierRegionLink"
        Me.btnSupplierRegionLink.Size = New System.Drawing.Size(75, 23)
        Me.btnSupplierRegionLink.TabIndex = 24
        Me.btnSupplierRegionLink.Text = "Supplier Region Link"
        Me.btnSupplierRegionLink.UseVisualStyleBackColor = True
        '
        'radDesignCenter_0
        '
        Me.radDesignCenter_0.Location = New System.Drawing.Point(8, 37)
        Me.radDesignCenter_0.Name = "radDesignCenter_0"
        Me.radDesignCenter_0.Size = New System.Drawing.Size(80, 17)
        Me.radDesignCenter_0.TabIndex = 1
        Me.radDesignCenter_0.Text = "Design Center 0"
        Me.radDesignCenter_0.UseVisualStyleBackColor = True
        '
        'lbl_radDesignCenter_6
        '
        Me.lbl_radDesignCenter_6.Location = New System.Drawing.Point(8, 18)
        Me.lbl_radDesignCenter_6.Name = "lbl_radDesignCenter_6"
        Me.lbl_radDesignCenter_6.Size = New System.Drawing.Size(100, 15)
        Me.lbl_radDesignCenter_6.TabIndex = 0
        Me.lbl_radDesignCenter_6.Text = "Rad Design Center 6"
        Me.lbl_radDesignCenter_6.AutoSize = False
        '
        'TSBMaps
        '
        Me.TSBMaps.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBMaps.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBMaps.Name = "TSBMaps"
        Me.TSBMaps.Text = "Maps"
        Me.TSBMaps.ToolTipText = "Maps"
        '
        'PBNew
        '
        Me.PBNew.Location = New System.Drawing.Point(20, 215)
        Me.PBNew.Name = "PBNew"
        Me.PBNew.Size = New System.Drawing.Size(48, 48)
        Me.PBNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBNew.TabStop = False
        '
        'OptimizeGreenfieldOperationsToolStripMenuItem
        '
        Me.OptimizeGreenfieldOperationsToolStripMenuItem.Name = "OptimizeGreenfieldOperationsToolStripMenuItem"
        Me.OptimizeGreenfieldOperationsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OptimizeGreenfieldOperationsToolStripMenuItem.Text = "Optimize Greenfield Operations"
        '
        'lblGreenfieldOn
        '
        Me.lblGreenfieldOn.Location = New System.Drawing.Point(2, 973)
        Me.lblGreenfieldOn.Name = "lblGreenfieldOn"
        Me.lblGreenfieldOn.Size = New System.Drawing.Size(60, 15)
        Me.lblGreenfieldOn.TabIndex = 12
        Me.lblGreenfieldOn.Text = "Greenfield On"
        Me.lblGreenfieldOn.AutoSize = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'PBGreenfield
        '
        Me.PBGreenfield.Location = New System.Drawing.Point(164, 485)
        Me.PBGreenfield.Name = "PBGreenfield"
        Me.PBGreenfield.Size = New System.Drawing.Size(20, 20)
        Me.PBGreenfield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBGreenfield.TabStop = False
        '
        'lblHubandSpoke
        '
        Me.lblHubandSpoke.Location = New System.Drawing.Point(2, 992)
        Me.lblHubandSpoke.Name = "lblHubandSpoke"
        Me.lblHubandSpoke.Size = New System.Drawing.Size(60, 15)
        Me.lblHubandSpoke.TabIndex = 13
        Me.lblHubandSpoke.Text = "Huband Spoke"
        Me.lblHubandSpoke.AutoSize = False
        '
        'TSBOptInb
        '
        Me.TSBOptInb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBOptInb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBOptInb.Name = "TSBOptInb"
        Me.TSBOptInb.Text = "Opt Inb"
        Me.TSBOptInb.ToolTipText = "Opt Inb"
        '
        'lblOptInbound
        '
        Me.lblOptInbound.Location = New System.Drawing.Point(2, 1011)
        Me.lblOptInbound.Name = "lblOptInbound"
        Me.lblOptInbound.Size = New System.Drawing.Size(60, 15)
        Me.lblOptInbound.TabIndex = 14
        Me.lblOptInbound.Text = "Opt Inbound"
        Me.lblOptInbound.AutoSize = False
        '
        'TSBCopySites
        '
        Me.TSBCopySites.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBCopySites.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBCopySites.Name = "TSBCopySites"
        Me.TSBCopySites.Text = "Copy Sites"
        Me.TSBCopySites.ToolTipText = "Copy Sites"
        '
        'TSBProximity
        '
        Me.TSBProximity.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBProximity.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBProximity.Name = "TSBProximity"
        Me.TSBProximity.Text = "Proximity"
        Me.TSBProximity.ToolTipText = "Proximity"
        '
        'ShowProximityToolStripMenuItem
        '
        Me.ShowProximityToolStripMenuItem.Name = "ShowProximityToolStripMenuItem"
        Me.ShowProximityToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowProximityToolStripMenuItem.Text = "Show Proximity"
        '
        'OptimizeInboundToolStripMenuItem
        '
        Me.OptimizeInboundToolStripMenuItem.Name = "OptimizeInboundToolStripMenuItem"
        Me.OptimizeInboundToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OptimizeInboundToolStripMenuItem.Text = "Optimize Inbound"
        '
        'ClipboardSummaryReport
        '
        Me.ClipboardSummaryReport.Name = "ClipboardSummaryReport"
        Me.ClipboardSummaryReport.Size = New System.Drawing.Size(180, 22)
        Me.ClipboardSummaryReport.Text = "Clipboard Summary Report"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TaskMonitorToolStripMenuItem, Me.StatusToolStripMenuItem, Me.ToolbarToolStripMenuItem, Me.ToolStripSeparator35})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ToolsToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'cbxSvcRadius_Options
        '
        Me.cbxSvcRadius_Options.Location = New System.Drawing.Point(8, 45)
        Me.cbxSvcRadius_Options.Name = "cbxSvcRadius_Options"
        Me.cbxSvcRadius_Options.Size = New System.Drawing.Size(116, 17)
        Me.cbxSvcRadius_Options.TabIndex = 1
        Me.cbxSvcRadius_Options.Text = "Svc Radius Options"
        Me.cbxSvcRadius_Options.UseVisualStyleBackColor = True
        '
        'cbxMainRememberMe
        '
        Me.cbxMainRememberMe.Location = New System.Drawing.Point(2, 1885)
        Me.cbxMainRememberMe.Name = "cbxMainRememberMe"
        Me.cbxMainRememberMe.Size = New System.Drawing.Size(60, 17)
        Me.cbxMainRememberMe.TabIndex = 57
        Me.cbxMainRememberMe.Text = "Main Remember Me"
        Me.cbxMainRememberMe.UseVisualStyleBackColor = True
        '
        'lblUSerID
        '
        Me.lblUSerID.Location = New System.Drawing.Point(2, 1952)
        Me.lblUSerID.Name = "lblUSerID"
        Me.lblUSerID.Size = New System.Drawing.Size(60, 15)
        Me.lblUSerID.TabIndex = 60
        Me.lblUSerID.Text = "U Ser ID"
        Me.lblUSerID.AutoSize = False
        Me.lblUSerID.Visible = False
        '
        'lblUserID2
        '
        Me.lblUserID2.Location = New System.Drawing.Point(2, 1971)
        Me.lblUserID2.Name = "lblUserID2"
        Me.lblUserID2.Size = New System.Drawing.Size(60, 15)
        Me.lblUserID2.TabIndex = 61
        Me.lblUserID2.Text = "1"
        Me.lblUserID2.AutoSize = False
        Me.lblUserID2.Visible = False
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(2, 1990)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(60, 15)
        Me.lblPassword.TabIndex = 62
        Me.lblPassword.Text = ""
        Me.lblPassword.AutoSize = False
        Me.lblPassword.Visible = False
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(2, 1933)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(60, 15)
        Me.lblUserName.TabIndex = 59
        Me.lblUserName.Text = "user"
        Me.lblUserName.AutoSize = False
        Me.lblUserName.Visible = False
        '
        'TSBRouting
        '
        Me.TSBRouting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBRouting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBRouting.Name = "TSBRouting"
        Me.TSBRouting.Text = "Routing"
        Me.TSBRouting.ToolTipText = "Routing"
        '
        'lblProductNames
        '
        Me.lblProductNames.Location = New System.Drawing.Point(2, 1607)
        Me.lblProductNames.Name = "lblProductNames"
        Me.lblProductNames.Size = New System.Drawing.Size(60, 15)
        Me.lblProductNames.TabIndex = 44
        Me.lblProductNames.Text = "Product Names"
        Me.lblProductNames.AutoSize = False
        '
        'PBProximity
        '
        Me.PBProximity.Location = New System.Drawing.Point(188, 485)
        Me.PBProximity.Name = "PBProximity"
        Me.PBProximity.Size = New System.Drawing.Size(20, 20)
        Me.PBProximity.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBProximity.TabStop = False
        '
        'RadRouteOpt
        '
        Me.RadRouteOpt.Location = New System.Drawing.Point(8, 144)
        Me.RadRouteOpt.Name = "RadRouteOpt"
        Me.RadRouteOpt.Size = New System.Drawing.Size(116, 17)
        Me.RadRouteOpt.TabIndex = 6
        Me.RadRouteOpt.Text = "Route Opt"
        Me.RadRouteOpt.UseVisualStyleBackColor = True
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultsToolStripMenuItem, Me.FreightRatesToolStripMenuItem, Me.VehiclesToolStripMenuItem, Me.SuppliersPlantsToolStripMenuItem, Me.PortsInTransitToolStripMenuItem, Me.IntermodalToolStripMenuItem, Me.XDockToolStripMenuItem, Me.WhseRDCsToolStripMenuItem, Me.DistributionCentersToolStripMenuItem, Me.CustomersToolStripMenuItem, Me.ToolStripSeparator18, Me.SelectedSitesToolStripMenuItem1, Me.OrdersOnlyToolStripMenuItem, Me.ToolStripSeparator19, Me.MapsToolStripMenuItem, Me.MapPaletteToolStripMenuItem, Me.BoundaryAreaToolStripMenuItem, Me.ShowProximityToolStripMenuItem, Me.DistanceFromToToolStripMenuItem, Me.ToolStripSeparator20, Me.DisplayParametersToolStripMenuItem, Me.ModelParametersToolStripMenuItem, Me.tsSupplyChainModeler})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ViewToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'MapsToolStripMenuItem
        '
        Me.MapsToolStripMenuItem.Name = "MapsToolStripMenuItem"
        Me.MapsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MapsToolStripMenuItem.Text = "Maps"
        '
        'ToolStripMenuGeocode
        '
        Me.ToolStripMenuGeocode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DigitZipCodeToolStripMenuItem, Me.DigitZipCodeDefaultToolStripMenuItem, Me.Demand3DigitPostalCodeToolStripMenuItem, Me.Demand5DigitPostalCodeToolStripMenuItem})
        Me.ToolStripMenuGeocode.Name = "ToolStripMenuGeocode"
        Me.ToolStripMenuGeocode.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuGeocode.Text = "Geocode"
        '
        'DigitZipCodeToolStripMenuItem
        '
        Me.DigitZipCodeToolStripMenuItem.Name = "DigitZipCodeToolStripMenuItem"
        Me.DigitZipCodeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DigitZipCodeToolStripMenuItem.Text = "Digit Zip Code"
        '
        'DigitZipCodeDefaultToolStripMenuItem
        '
        Me.DigitZipCodeDefaultToolStripMenuItem.Name = "DigitZipCodeDefaultToolStripMenuItem"
        Me.DigitZipCodeDefaultToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DigitZipCodeDefaultToolStripMenuItem.Text = "Digit Zip Code Default"
        '
        'RateOptimizationToolStripMenuItem
        '
        Me.RateOptimizationToolStripMenuItem.Name = "RateOptimizationToolStripMenuItem"
        Me.RateOptimizationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RateOptimizationToolStripMenuItem.Text = "Rate Optimization"
        '
        'pnlBoundedArea
        '
        Me.pnlBoundedArea.Controls.Add(Me.radBoundedAreaNone)
        Me.pnlBoundedArea.Controls.Add(Me.radBoundedAreaRadius)
        Me.pnlBoundedArea.Controls.Add(Me.lblBoundedAreaCity)
        Me.pnlBoundedArea.Controls.Add(Me.txtBoundedAreaCity)
        Me.pnlBoundedArea.Controls.Add(Me.lblBoundedAreaState)
        Me.pnlBoundedArea.Controls.Add(Me.txtBoundedAreaState)
        Me.pnlBoundedArea.Controls.Add(Me.lblBoundedAreaLat)
        Me.pnlBoundedArea.Controls.Add(Me.txtBoundedAreaLat)
        Me.pnlBoundedArea.Controls.Add(Me.lblBoundedAreaLong)
        Me.pnlBoundedArea.Controls.Add(Me.txtBoundedAreaLong)
        Me.pnlBoundedArea.Controls.Add(Me.lblBoundedAreaRadius)
        Me.pnlBoundedArea.Controls.Add(Me.txtBoundedAreaRadius)
        Me.pnlBoundedArea.Controls.Add(Me.btnBoundedAreaSave)
        Me.pnlBoundedArea.Controls.Add(Me.btnBoundedAreaClose)
        Me.pnlBoundedArea.Location = New System.Drawing.Point(300, 100)
        Me.pnlBoundedArea.Name = "pnlBoundedArea"
        Me.pnlBoundedArea.Size = New System.Drawing.Size(260, 230)
        Me.pnlBoundedArea.TabIndex = 3
        Me.pnlBoundedArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBoundedArea.Visible = False
        '
        'btnBoundedAreaClose
        '
        Me.btnBoundedAreaClose.Location = New System.Drawing.Point(4, 148)
        Me.btnBoundedAreaClose.Name = "btnBoundedAreaClose"
        Me.btnBoundedAreaClose.Size = New System.Drawing.Size(75, 23)
        Me.btnBoundedAreaClose.TabIndex = 13
        Me.btnBoundedAreaClose.Text = "Bounded Area Close"
        Me.btnBoundedAreaClose.UseVisualStyleBackColor = True
        '
        'btnBoundedAreaSave
        '
        Me.btnBoundedAreaSave.Location = New System.Drawing.Point(176, 121)
        Me.btnBoundedAreaSave.Name = "btnBoundedAreaSave"
        Me.btnBoundedAreaSave.Size = New System.Drawing.Size(75, 23)
        Me.btnBoundedAreaSave.TabIndex = 12
        Me.btnBoundedAreaSave.Text = "Bounded Area Save"
        Me.btnBoundedAreaSave.UseVisualStyleBackColor = True
        '
        'txtBoundedAreaRadius
        '
        Me.txtBoundedAreaRadius.Location = New System.Drawing.Point(110, 121)
        Me.txtBoundedAreaRadius.Name = "txtBoundedAreaRadius"
        Me.txtBoundedAreaRadius.Size = New System.Drawing.Size(60, 20)
        Me.txtBoundedAreaRadius.TabIndex = 11
        '
        'txtBoundedAreaState
        '
        Me.txtBoundedAreaState.Location = New System.Drawing.Point(110, 49)
        Me.txtBoundedAreaState.Name = "txtBoundedAreaState"
        Me.txtBoundedAreaState.Size = New System.Drawing.Size(60, 20)
        Me.txtBoundedAreaState.TabIndex = 5
        '
        'txtBoundedAreaCity
        '
        Me.txtBoundedAreaCity.Location = New System.Drawing.Point(110, 25)
        Me.txtBoundedAreaCity.Name = "txtBoundedAreaCity"
        Me.txtBoundedAreaCity.Size = New System.Drawing.Size(60, 20)
        Me.txtBoundedAreaCity.TabIndex = 3
        '
        'txtBoundedAreaLong
        '
        Me.txtBoundedAreaLong.Location = New System.Drawing.Point(110, 97)
        Me.txtBoundedAreaLong.Name = "txtBoundedAreaLong"
        Me.txtBoundedAreaLong.Size = New System.Drawing.Size(60, 20)
        Me.txtBoundedAreaLong.TabIndex = 9
        '
        'txtBoundedAreaLat
        '
        Me.txtBoundedAreaLat.Location = New System.Drawing.Point(110, 73)
        Me.txtBoundedAreaLat.Name = "txtBoundedAreaLat"
        Me.txtBoundedAreaLat.Size = New System.Drawing.Size(60, 20)
        Me.txtBoundedAreaLat.TabIndex = 7
        '
        'lblBoundedAreaRadius
        '
        Me.lblBoundedAreaRadius.Location = New System.Drawing.Point(4, 121)
        Me.lblBoundedAreaRadius.Name = "lblBoundedAreaRadius"
        Me.lblBoundedAreaRadius.Size = New System.Drawing.Size(100, 15)
        Me.lblBoundedAreaRadius.TabIndex = 10
        Me.lblBoundedAreaRadius.Text = "Bounded Area Radius"
        Me.lblBoundedAreaRadius.AutoSize = False
        '
        'lblBoundedAreaState
        '
        Me.lblBoundedAreaState.Location = New System.Drawing.Point(4, 49)
        Me.lblBoundedAreaState.Name = "lblBoundedAreaState"
        Me.lblBoundedAreaState.Size = New System.Drawing.Size(100, 15)
        Me.lblBoundedAreaState.TabIndex = 4
        Me.lblBoundedAreaState.Text = "Bounded Area State"
        Me.lblBoundedAreaState.AutoSize = False
        '
        'radBoundedAreaRadius
        '
        Me.radBoundedAreaRadius.Location = New System.Drawing.Point(130, 4)
        Me.radBoundedAreaRadius.Name = "radBoundedAreaRadius"
        Me.radBoundedAreaRadius.Size = New System.Drawing.Size(120, 17)
        Me.radBoundedAreaRadius.TabIndex = 1
        Me.radBoundedAreaRadius.Text = "Bounded Area Radius"
        Me.radBoundedAreaRadius.UseVisualStyleBackColor = True
        '
        'radBoundedAreaNone
        '
        Me.radBoundedAreaNone.Location = New System.Drawing.Point(4, 4)
        Me.radBoundedAreaNone.Name = "radBoundedAreaNone"
        Me.radBoundedAreaNone.Size = New System.Drawing.Size(120, 17)
        Me.radBoundedAreaNone.Checked = True
        Me.radBoundedAreaNone.TabIndex = 0
        Me.radBoundedAreaNone.Text = "Bounded Area None"
        Me.radBoundedAreaNone.UseVisualStyleBackColor = True
        '
        'lblBoundedAreaCity
        '
        Me.lblBoundedAreaCity.Location = New System.Drawing.Point(4, 25)
        Me.lblBoundedAreaCity.Name = "lblBoundedAreaCity"
        Me.lblBoundedAreaCity.Size = New System.Drawing.Size(100, 15)
        Me.lblBoundedAreaCity.TabIndex = 2
        Me.lblBoundedAreaCity.Text = "Bounded Area City"
        Me.lblBoundedAreaCity.AutoSize = False
        '
        'lblBoundedAreaLong
        '
        Me.lblBoundedAreaLong.Location = New System.Drawing.Point(4, 97)
        Me.lblBoundedAreaLong.Name = "lblBoundedAreaLong"
        Me.lblBoundedAreaLong.Size = New System.Drawing.Size(100, 15)
        Me.lblBoundedAreaLong.TabIndex = 8
        Me.lblBoundedAreaLong.Text = "Bounded Area Long"
        Me.lblBoundedAreaLong.AutoSize = False
        '
        'lblBoundedAreaLat
        '
        Me.lblBoundedAreaLat.Location = New System.Drawing.Point(4, 73)
        Me.lblBoundedAreaLat.Name = "lblBoundedAreaLat"
        Me.lblBoundedAreaLat.Size = New System.Drawing.Size(100, 15)
        Me.lblBoundedAreaLat.TabIndex = 6
        Me.lblBoundedAreaLat.Text = "Bounded Area Lat"
        Me.lblBoundedAreaLat.AutoSize = False
        '
        'grpBoundary
        '
        Me.grpBoundary.Controls.Add(Me.lblProximityLimit)
        Me.grpBoundary.Controls.Add(Me.tbxProximityLimit)
        Me.grpBoundary.Location = New System.Drawing.Point(330, 425)
        Me.grpBoundary.Name = "grpBoundary"
        Me.grpBoundary.Size = New System.Drawing.Size(184, 46)
        Me.grpBoundary.TabIndex = 4
        Me.grpBoundary.Text = "Boundary"
        Me.grpBoundary.Visible = False
        '
        'TSBRateOptimization
        '
        Me.TSBRateOptimization.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBRateOptimization.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBRateOptimization.Name = "TSBRateOptimization"
        Me.TSBRateOptimization.Text = "Rate Optimization"
        Me.TSBRateOptimization.ToolTipText = "Rate Optimization"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllToolStripMenuItem.Text = "&Select All"
        '
        'btnShowNavigator
        '
        Me.btnShowNavigator.Location = New System.Drawing.Point(0, 600)
        Me.btnShowNavigator.Name = "btnShowNavigator"
        Me.btnShowNavigator.Size = New System.Drawing.Size(20, 20)
        Me.btnShowNavigator.TabIndex = 2
        Me.btnShowNavigator.Text = "Show Navigator"
        Me.btnShowNavigator.UseVisualStyleBackColor = True
        Me.btnShowNavigator.Visible = False
        '
        'WhatifAnalysisToolStripMenuItem
        '
        Me.WhatifAnalysisToolStripMenuItem.Name = "WhatifAnalysisToolStripMenuItem"
        Me.WhatifAnalysisToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.WhatifAnalysisToolStripMenuItem.Text = "Whatif Analysis"
        '
        'btnHide
        '
        Me.btnHide.Location = New System.Drawing.Point(2, 922)
        Me.btnHide.Name = "btnHide"
        Me.btnHide.Size = New System.Drawing.Size(60, 23)
        Me.btnHide.TabIndex = 6
        Me.btnHide.Text = "Hide"
        Me.btnHide.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox4)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Location = New System.Drawing.Point(4, 847)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(168, 60)
        Me.Panel3.TabIndex = 11
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabStop = False
        '
        'pnlDisplayParameters
        '
        Me.pnlDisplayParameters.Controls.Add(Me.Panel8)
        Me.pnlDisplayParameters.Controls.Add(Me.DisplayParameters)
        Me.pnlDisplayParameters.Controls.Add(Me.btnDisplayParametersX)
        Me.pnlDisplayParameters.Location = New System.Drawing.Point(2, 2)
        Me.pnlDisplayParameters.Name = "pnlDisplayParameters"
        Me.pnlDisplayParameters.Size = New System.Drawing.Size(595, 500)
        Me.pnlDisplayParameters.TabIndex = 1
        Me.pnlDisplayParameters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDisplayParameters.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Location = New System.Drawing.Point(178, 847)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(100, 60)
        Me.Panel5.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(4, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 15)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Label19"
        Me.Label19.AutoSize = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(297, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'gbxObjects
        '
        Me.gbxObjects.Controls.Add(Me.cbxDisplayObjects)
        Me.gbxObjects.Location = New System.Drawing.Point(209, 4)
        Me.gbxObjects.Name = "gbxObjects"
        Me.gbxObjects.Size = New System.Drawing.Size(199, 84)
        Me.gbxObjects.TabIndex = 1
        Me.gbxObjects.Text = "Objects"
        '
        'btnDisplayParametersX
        '
        Me.btnDisplayParametersX.Location = New System.Drawing.Point(565, 2)
        Me.btnDisplayParametersX.Name = "btnDisplayParametersX"
        Me.btnDisplayParametersX.Size = New System.Drawing.Size(22, 22)
        Me.btnDisplayParametersX.TabIndex = 2
        Me.btnDisplayParametersX.Text = "Display Parameters X"
        Me.btnDisplayParametersX.UseVisualStyleBackColor = True
        '
        'gbxReports
        '
        Me.gbxReports.Controls.Add(Me.cbxReportDisplay)
        Me.gbxReports.Location = New System.Drawing.Point(220, 184)
        Me.gbxReports.Name = "gbxReports"
        Me.gbxReports.Size = New System.Drawing.Size(199, 118)
        Me.gbxReports.TabIndex = 4
        Me.gbxReports.Text = "Reports"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.radSize)
        Me.Panel6.Controls.Add(Me.RadQuantity)
        Me.Panel6.Controls.Add(Me.txtSize)
        Me.Panel6.Controls.Add(Me.radCount)
        Me.Panel6.Controls.Add(Me.txtCount)
        Me.Panel6.Controls.Add(Me.lblCountDescription)
        Me.Panel6.Controls.Add(Me.txtQuantity)
        Me.Panel6.Location = New System.Drawing.Point(4, 766)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(266, 77)
        Me.Panel6.TabIndex = 9
        '
        'radSize
        '
        Me.radSize.Location = New System.Drawing.Point(4, 4)
        Me.radSize.Name = "radSize"
        Me.radSize.Size = New System.Drawing.Size(120, 17)
        Me.radSize.TabIndex = 0
        Me.radSize.Text = "Size"
        Me.radSize.UseVisualStyleBackColor = True
        '
        'RadQuantity
        '
        Me.RadQuantity.Location = New System.Drawing.Point(130, 4)
        Me.RadQuantity.Name = "RadQuantity"
        Me.RadQuantity.Size = New System.Drawing.Size(120, 17)
        Me.RadQuantity.TabIndex = 1
        Me.RadQuantity.Text = "Quantity"
        Me.RadQuantity.UseVisualStyleBackColor = True
        '
        'DisplayParametersToolStripMenuItem
        '
        Me.DisplayParametersToolStripMenuItem.Name = "DisplayParametersToolStripMenuItem"
        Me.DisplayParametersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DisplayParametersToolStripMenuItem.Text = "Display Parameters"
        '
        'btnDisplayClose
        '
        Me.btnDisplayClose.Location = New System.Drawing.Point(216, 4)
        Me.btnDisplayClose.Name = "btnDisplayClose"
        Me.btnDisplayClose.Size = New System.Drawing.Size(75, 23)
        Me.btnDisplayClose.TabIndex = 2
        Me.btnDisplayClose.Text = "Display Close"
        Me.btnDisplayClose.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.radDetail)
        Me.Panel4.Controls.Add(Me.radBrief)
        Me.Panel4.Location = New System.Drawing.Point(250, 562)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(260, 29)
        Me.Panel4.TabIndex = 8
        '
        'radDetail
        '
        Me.radDetail.Location = New System.Drawing.Point(4, 4)
        Me.radDetail.Name = "radDetail"
        Me.radDetail.Size = New System.Drawing.Size(120, 17)
        Me.radDetail.TabIndex = 0
        Me.radDetail.Text = "Detail"
        Me.radDetail.UseVisualStyleBackColor = True
        '
        'radBrief
        '
        Me.radBrief.Location = New System.Drawing.Point(130, 4)
        Me.radBrief.Name = "radBrief"
        Me.radBrief.Size = New System.Drawing.Size(120, 17)
        Me.radBrief.TabIndex = 1
        Me.radBrief.Text = "Brief"
        Me.radBrief.UseVisualStyleBackColor = True
        '
        'tsSupplyChainModeler
        '
        Me.tsSupplyChainModeler.Name = "tsSupplyChainModeler"
        Me.tsSupplyChainModeler.Size = New System.Drawing.Size(180, 22)
        Me.tsSupplyChainModeler.Text = "Supply Chain Modeler"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(4, 25)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(60, 20)
        Me.txtSize.TabIndex = 2
        '
        'DisplaySiteDetailToolStripMenuItem
        '
        Me.DisplaySiteDetailToolStripMenuItem.Name = "DisplaySiteDetailToolStripMenuItem"
        Me.DisplaySiteDetailToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DisplaySiteDetailToolStripMenuItem.Text = "Display Site Detail"
        '
        'ModelRefresh
        '
        Me.ModelRefresh.Location = New System.Drawing.Point(28, 949)
        Me.ModelRefresh.Name = "ModelRefresh"
        Me.ModelRefresh.Size = New System.Drawing.Size(20, 20)
        Me.ModelRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ModelRefresh.TabStop = False
        '
        'ExportModelSolution
        '
        Me.ExportModelSolution.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DistributionModelSolutionToolStripMenuItem, Me.SimulationModelSolutionToolStripMenuItem, Me.FleetSimulationSolutionToolStripMenuItem, Me.FleetOptimizationSolutionToolStripMenuItem, Me.RouteOptimizationSolutionToolStripMenuItem, Me.ReverseLocationSelectionSolutionToolStripMenuItem})
        Me.ExportModelSolution.Name = "ExportModelSolution"
        Me.ExportModelSolution.Size = New System.Drawing.Size(180, 22)
        Me.ExportModelSolution.Text = "Export Model Solution"
        '
        'DistributionModelSolutionToolStripMenuItem
        '
        Me.DistributionModelSolutionToolStripMenuItem.Name = "DistributionModelSolutionToolStripMenuItem"
        Me.DistributionModelSolutionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DistributionModelSolutionToolStripMenuItem.Text = "Distribution Model Solution"
        '
        'SimulationModelSolutionToolStripMenuItem
        '
        Me.SimulationModelSolutionToolStripMenuItem.Name = "SimulationModelSolutionToolStripMenuItem"
        Me.SimulationModelSolutionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SimulationModelSolutionToolStripMenuItem.Text = "Simulation Model Solution"
        '
        'FleetSimulationSolutionToolStripMenuItem
        '
        Me.FleetSimulationSolutionToolStripMenuItem.Name = "FleetSimulationSolutionToolStripMenuItem"
        Me.FleetSimulationSolutionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FleetSimulationSolutionToolStripMenuItem.Text = "Fleet Simulation Solution"
        '
        'RouteOptimizationSolutionToolStripMenuItem
        '
        Me.RouteOptimizationSolutionToolStripMenuItem.Name = "RouteOptimizationSolutionToolStripMenuItem"
        Me.RouteOptimizationSolutionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RouteOptimizationSolutionToolStripMenuItem.Text = "Route Optimization Solution"
        '
        'ReverseLocationSelectionSolutionToolStripMenuItem
        '
        Me.ReverseLocationSelectionSolutionToolStripMenuItem.Name = "ReverseLocationSelectionSolutionToolStripMenuItem"
        Me.ReverseLocationSelectionSolutionToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ReverseLocationSelectionSolutionToolStripMenuItem.Text = "Reverse Location Selection Solution"
        '
        'gbxModelOptions
        '
        Me.gbxModelOptions.Controls.Add(Me.lbl_radDesignCenter_6)
        Me.gbxModelOptions.Controls.Add(Me.radDesignCenter_0)
        Me.gbxModelOptions.Controls.Add(Me.radDesignCenter_1)
        Me.gbxModelOptions.Controls.Add(Me.btnDesignCenter_1)
        Me.gbxModelOptions.Controls.Add(Me.radDesignCenter_2)
        Me.gbxModelOptions.Controls.Add(Me.btnDesignCenter_2)
        Me.gbxModelOptions.Controls.Add(Me.radDesignCenter_3)
        Me.gbxModelOptions.Controls.Add(Me.btnDesignCenter_3)
        Me.gbxModelOptions.Controls.Add(Me.radDesignCenter_4)
        Me.gbxModelOptions.Controls.Add(Me.btnDesignCenter_4)
        Me.gbxModelOptions.Controls.Add(Me.radDesignCenter_5)
        Me.gbxModelOptions.Controls.Add(Me.btnDesignCenter_5)
        Me.gbxModelOptions.Location = New System.Drawing.Point(1, 24)
        Me.gbxModelOptions.Name = "gbxModelOptions"
        Me.gbxModelOptions.Size = New System.Drawing.Size(128, 140)
        Me.gbxModelOptions.TabIndex = 1
        Me.gbxModelOptions.Text = "Model Options"
        '
        'ExportMapPointSolution
        '
        Me.ExportMapPointSolution.Name = "ExportMapPointSolution"
        Me.ExportMapPointSolution.Size = New System.Drawing.Size(180, 22)
        Me.ExportMapPointSolution.Text = "Export Map Point Solution"
        '
        'DispatchRoutesToolStripMenuItem1
        '
        Me.DispatchRoutesToolStripMenuItem1.Name = "DispatchRoutesToolStripMenuItem1"
        Me.DispatchRoutesToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.DispatchRoutesToolStripMenuItem1.Text = "Dispatch Routes"
        '
        'ToolbarToolStripMenuItem
        '
        Me.ToolbarToolStripMenuItem.Name = "ToolbarToolStripMenuItem"
        Me.ToolbarToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ToolbarToolStripMenuItem.Text = "Toolbar"
        '
        'StatusToolStripMenuItem
        '
        Me.StatusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Every30SecToolStripMenuItem, Me.Every60SecToolStripMenuItem, Me.Every120SecToolStripMenuItem, Me.TSBUserDefinedSec, Me.ToolStripSeparator17, Me.TSBShowCalculations, Me.TSBNoStatusCheck})
        Me.StatusToolStripMenuItem.Name = "StatusToolStripMenuItem"
        Me.StatusToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.StatusToolStripMenuItem.Text = "Status"
        '
        'Every30SecToolStripMenuItem
        '
        Me.Every30SecToolStripMenuItem.Name = "Every30SecToolStripMenuItem"
        Me.Every30SecToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Every30SecToolStripMenuItem.Text = "Every30 Sec"
        '
        'Every60SecToolStripMenuItem
        '
        Me.Every60SecToolStripMenuItem.Name = "Every60SecToolStripMenuItem"
        Me.Every60SecToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Every60SecToolStripMenuItem.Text = "Every60 Sec"
        '
        'Every120SecToolStripMenuItem
        '
        Me.Every120SecToolStripMenuItem.Name = "Every120SecToolStripMenuItem"
        Me.Every120SecToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Every120SecToolStripMenuItem.Text = "Every120 Sec"
        '
        'TSBUserDefinedSec
        '
        Me.TSBUserDefinedSec.Name = "TSBUserDefinedSec"
        Me.TSBUserDefinedSec.Size = New System.Drawing.Size(100, 23)
        '
        'TSBShowCalculations
        '
        Me.TSBShowCalculations.Name = "TSBShowCalculations"
        Me.TSBShowCalculations.Size = New System.Drawing.Size(100, 23)
        '
        'TSBNoStatusCheck
        '
        Me.TSBNoStatusCheck.Name = "TSBNoStatusCheck"
        Me.TSBNoStatusCheck.Size = New System.Drawing.Size(180, 22)
        Me.TSBNoStatusCheck.Text = "No Status Check"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(177, 6)
        '
        'pnlBrief
        '
        Me.pnlBrief.Controls.Add(Me.cbxShowInbound)
        Me.pnlBrief.Controls.Add(Me.cbxShowOutbound)
        Me.pnlBrief.Location = New System.Drawing.Point(284, 847)
        Me.pnlBrief.Name = "pnlBrief"
        Me.pnlBrief.Size = New System.Drawing.Size(260, 29)
        Me.pnlBrief.TabIndex = 13
        '
        'cbxShowInbound
        '
        Me.cbxShowInbound.Location = New System.Drawing.Point(4, 4)
        Me.cbxShowInbound.Name = "cbxShowInbound"
        Me.cbxShowInbound.Size = New System.Drawing.Size(120, 17)
        Me.cbxShowInbound.TabIndex = 0
        Me.cbxShowInbound.Text = "Show Inbound"
        Me.cbxShowInbound.UseVisualStyleBackColor = True
        '
        'cbxShowOutbound
        '
        Me.cbxShowOutbound.Location = New System.Drawing.Point(130, 4)
        Me.cbxShowOutbound.Name = "cbxShowOutbound"
        Me.cbxShowOutbound.Size = New System.Drawing.Size(120, 17)
        Me.cbxShowOutbound.TabIndex = 1
        Me.cbxShowOutbound.Text = "Show Outbound"
        Me.cbxShowOutbound.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.radOneWay)
        Me.Panel16.Controls.Add(Me.radRndTrip)
        Me.Panel16.Location = New System.Drawing.Point(270, 530)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(260, 29)
        Me.Panel16.TabIndex = 7
        '
        'radOneWay
        '
        Me.radOneWay.Location = New System.Drawing.Point(4, 4)
        Me.radOneWay.Name = "radOneWay"
        Me.radOneWay.Size = New System.Drawing.Size(120, 17)
        Me.radOneWay.TabIndex = 0
        Me.radOneWay.Text = "One Way"
        Me.radOneWay.UseVisualStyleBackColor = True
        '
        'radRndTrip
        '
        Me.radRndTrip.Location = New System.Drawing.Point(130, 4)
        Me.radRndTrip.Name = "radRndTrip"
        Me.radRndTrip.Size = New System.Drawing.Size(120, 17)
        Me.radRndTrip.TabIndex = 1
        Me.radRndTrip.Text = "Rnd Trip"
        Me.radRndTrip.UseVisualStyleBackColor = True
        '
        'lbl_ORM
        '
        Me.lbl_ORM.Location = New System.Drawing.Point(8, 90)
        Me.lbl_ORM.Name = "lbl_ORM"
        Me.lbl_ORM.Size = New System.Drawing.Size(100, 15)
        Me.lbl_ORM.TabIndex = 6
        Me.lbl_ORM.Text = "ORM"
        Me.lbl_ORM.AutoSize = False
        '
        'txtOutofRouteMileage
        '
        Me.txtOutofRouteMileage.Location = New System.Drawing.Point(114, 90)
        Me.txtOutofRouteMileage.Name = "txtOutofRouteMileage"
        Me.txtOutofRouteMileage.Size = New System.Drawing.Size(60, 20)
        Me.txtOutofRouteMileage.TabIndex = 7
        '
        'tbxLoadFactor
        '
        Me.tbxLoadFactor.Location = New System.Drawing.Point(114, 42)
        Me.tbxLoadFactor.Name = "tbxLoadFactor"
        Me.tbxLoadFactor.Size = New System.Drawing.Size(60, 20)
        Me.tbxLoadFactor.TabIndex = 3
        Me.tbxLoadFactor.Visible = False
        '
        'lblLoadFactor
        '
        Me.lblLoadFactor.Location = New System.Drawing.Point(8, 42)
        Me.lblLoadFactor.Name = "lblLoadFactor"
        Me.lblLoadFactor.Size = New System.Drawing.Size(100, 15)
        Me.lblLoadFactor.TabIndex = 2
        Me.lblLoadFactor.Text = "Load Factor"
        Me.lblLoadFactor.AutoSize = False
        Me.lblLoadFactor.Visible = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 66)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 15)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Label22"
        Me.Label22.AutoSize = False
        '
        'tbxOptLoadFactor
        '
        Me.tbxOptLoadFactor.Location = New System.Drawing.Point(114, 66)
        Me.tbxOptLoadFactor.Name = "tbxOptLoadFactor"
        Me.tbxOptLoadFactor.Size = New System.Drawing.Size(60, 20)
        Me.tbxOptLoadFactor.TabIndex = 5
        '
        'gbxGeneralParameters
        '
        Me.gbxGeneralParameters.Controls.Add(Me.lblOptIterations)
        Me.gbxGeneralParameters.Controls.Add(Me.txtOptIterations)
        Me.gbxGeneralParameters.Controls.Add(Me.lblIterations)
        Me.gbxGeneralParameters.Controls.Add(Me.lblSvcLevel)
        Me.gbxGeneralParameters.Controls.Add(Me.txtTargetSvcLvl)
        Me.gbxGeneralParameters.Controls.Add(Me.Label43)
        Me.gbxGeneralParameters.Controls.Add(Me.txtAdjustmentFactor)
        Me.gbxGeneralParameters.Controls.Add(Me.lblRushHourFactor)
        Me.gbxGeneralParameters.Controls.Add(Me.tbxRushHourFactor)
        Me.gbxGeneralParameters.Location = New System.Drawing.Point(274, 4)
        Me.gbxGeneralParameters.Name = "gbxGeneralParameters"
        Me.gbxGeneralParameters.Size = New System.Drawing.Size(250, 113)
        Me.gbxGeneralParameters.TabIndex = 1
        Me.gbxGeneralParameters.Text = "General Parameters"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel15)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 448)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(278, 97)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.Text = "Group Box5"
        '
        'gbxOptimizationParameters
        '
        Me.gbxOptimizationParameters.Controls.Add(Me.cbxSplitORConsolidateLoads)
        Me.gbxOptimizationParameters.Controls.Add(Me.cbxOptFleetSize)
        Me.gbxOptimizationParameters.Controls.Add(Me.cbxGoogleDriverDirections)
        Me.gbxOptimizationParameters.Controls.Add(Me.cbxPCMilerMasterDistanceFile)
        Me.gbxOptimizationParameters.Location = New System.Drawing.Point(4, 121)
        Me.gbxOptimizationParameters.Name = "gbxOptimizationParameters"
        Me.gbxOptimizationParameters.Size = New System.Drawing.Size(264, 64)
        Me.gbxOptimizationParameters.TabIndex = 2
        Me.gbxOptimizationParameters.Text = "Optimization Parameters"
        '
        'gbxMasterAI_Database
        '
        Me.gbxMasterAI_Database.Controls.Add(Me.cbxItemMaster)
        Me.gbxMasterAI_Database.Controls.Add(Me.cbxFacilityMasterFile)
        Me.gbxMasterAI_Database.Controls.Add(Me.cbxFreightRateMasterData)
        Me.gbxMasterAI_Database.Controls.Add(Me.cbxGreenfieldRates)
        Me.gbxMasterAI_Database.Controls.Add(Me.cbxMatchCaseforFreightRates)
        Me.gbxMasterAI_Database.Controls.Add(Me.radExactMatchOnly)
        Me.gbxMasterAI_Database.Controls.Add(Me.radCloseMatch)
        Me.gbxMasterAI_Database.Controls.Add(Me.radClosestMatch)
        Me.gbxMasterAI_Database.Controls.Add(Me.radLeastCostMatch)
        Me.gbxMasterAI_Database.Controls.Add(Me.radNoRates)
        Me.gbxMasterAI_Database.Controls.Add(Me.ImportMasterDataTable)
        Me.gbxMasterAI_Database.Controls.Add(Me.Label41)
        Me.gbxMasterAI_Database.Controls.Add(Me.btnListMasterData)
        Me.gbxMasterAI_Database.Controls.Add(Me.Label42)
        Me.gbxMasterAI_Database.Controls.Add(Me.btnEraseMasterData)
        Me.gbxMasterAI_Database.Controls.Add(Me.lstbxMasterData)
        Me.gbxMasterAI_Database.Location = New System.Drawing.Point(4, 4)
        Me.gbxMasterAI_Database.Name = "gbxMasterAI_Database"
        Me.gbxMasterAI_Database.Size = New System.Drawing.Size(264, 305)
        Me.gbxMasterAI_Database.TabIndex = 0
        Me.gbxMasterAI_Database.Text = "Master AI Database"
        '
        'lblProjectTitle
        '
        Me.lblProjectTitle.Location = New System.Drawing.Point(2, 1842)
        Me.lblProjectTitle.Name = "lblProjectTitle"
        Me.lblProjectTitle.Size = New System.Drawing.Size(60, 15)
        Me.lblProjectTitle.TabIndex = 55
        Me.lblProjectTitle.Text = "Project Title"
        Me.lblProjectTitle.AutoSize = False
        '
        'tbxProjectTitle
        '
        Me.tbxProjectTitle.Location = New System.Drawing.Point(2, 1861)
        Me.tbxProjectTitle.Name = "tbxProjectTitle"
        Me.tbxProjectTitle.Size = New System.Drawing.Size(60, 20)
        Me.tbxProjectTitle.TabIndex = 56
        '
        'tsmCopyLatLong
        '
        Me.tsmCopyLatLong.Name = "tsmCopyLatLong"
        Me.tsmCopyLatLong.Size = New System.Drawing.Size(180, 22)
        Me.tsmCopyLatLong.Text = "Copy Lat Long"
        '
        'tsmCopyProductData
        '
        Me.tsmCopyProductData.Name = "tsmCopyProductData"
        Me.tsmCopyProductData.Size = New System.Drawing.Size(180, 22)
        Me.tsmCopyProductData.Text = "Copy Product Data"
        '
        'tsmCopyEntireSiteRecord
        '
        Me.tsmCopyEntireSiteRecord.Name = "tsmCopyEntireSiteRecord"
        Me.tsmCopyEntireSiteRecord.Size = New System.Drawing.Size(180, 22)
        Me.tsmCopyEntireSiteRecord.Text = "Copy Entire Site Record"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnApply)
        Me.GroupBox8.Location = New System.Drawing.Point(4, 584)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(100, 49)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.Text = "Group Box8"
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(8, 18)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 0
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'RLS_Solve
        '
        Me.RLS_Solve.Name = "RLS_Solve"
        Me.RLS_Solve.Size = New System.Drawing.Size(180, 22)
        Me.RLS_Solve.Text = "RLS Solve"
        '
        'btnSCModelerClose
        '
        Me.btnSCModelerClose.Location = New System.Drawing.Point(4, 598)
        Me.btnSCModelerClose.Name = "btnSCModelerClose"
        Me.btnSCModelerClose.Size = New System.Drawing.Size(75, 23)
        Me.btnSCModelerClose.TabIndex = 34
        Me.btnSCModelerClose.Text = "SC Modeler Close"
        Me.btnSCModelerClose.UseVisualStyleBackColor = True
        '
        'btnSCModelerApply
        '
        Me.btnSCModelerApply.Location = New System.Drawing.Point(196, 571)
        Me.btnSCModelerApply.Name = "btnSCModelerApply"
        Me.btnSCModelerApply.Size = New System.Drawing.Size(75, 23)
        Me.btnSCModelerApply.TabIndex = 33
        Me.btnSCModelerApply.Text = "SC Modeler Apply"
        Me.btnSCModelerApply.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Zip3)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Zip5)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Other)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Mexico)
        Me.Panel12.Controls.Add(Me.radGeocode_DB_NAmerica)
        Me.Panel12.Controls.Add(Me.radGeocode_DB_SAmerica)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Europe)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_France)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Germany)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Italy)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Spain)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Romania)
        Me.Panel12.Controls.Add(Me.radGeocode_DB_Africa)
        Me.Panel12.Controls.Add(Me.radGeocode_DB_ASIA)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_China)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_Japan)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_OceaniaAus)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_AusPostalCode)
        Me.Panel12.Controls.Add(Me.radGeocodeDB_SydneyAUS)
        Me.Panel12.Location = New System.Drawing.Point(4, 4)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(260, 218)
        Me.Panel12.TabIndex = 0
        '
        'radGeocodeDB_Europe
        '
        Me.radGeocodeDB_Europe.Location = New System.Drawing.Point(4, 67)
        Me.radGeocodeDB_Europe.Name = "radGeocodeDB_Europe"
        Me.radGeocodeDB_Europe.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Europe.TabIndex = 6
        Me.radGeocodeDB_Europe.Text = "Geocode DB Europe"
        Me.radGeocodeDB_Europe.UseVisualStyleBackColor = True
        '
        'radGeocodeDB_China
        '
        Me.radGeocodeDB_China.Location = New System.Drawing.Point(4, 151)
        Me.radGeocodeDB_China.Name = "radGeocodeDB_China"
        Me.radGeocodeDB_China.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_China.TabIndex = 14
        Me.radGeocodeDB_China.Text = "Geocode DB China"
        Me.radGeocodeDB_China.UseVisualStyleBackColor = True
        '
        'radGeocodeDB_OceaniaAus
        '
        Me.radGeocodeDB_OceaniaAus.Location = New System.Drawing.Point(4, 172)
        Me.radGeocodeDB_OceaniaAus.Name = "radGeocodeDB_OceaniaAus"
        Me.radGeocodeDB_OceaniaAus.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_OceaniaAus.TabIndex = 16
        Me.radGeocodeDB_OceaniaAus.Text = "Geocode DB Oceania Aus"
        Me.radGeocodeDB_OceaniaAus.UseVisualStyleBackColor = True
        '
        'radGeocodeDB_Zip3
        '
        Me.radGeocodeDB_Zip3.Location = New System.Drawing.Point(4, 4)
        Me.radGeocodeDB_Zip3.Name = "radGeocodeDB_Zip3"
        Me.radGeocodeDB_Zip3.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_Zip3.TabIndex = 0
        Me.radGeocodeDB_Zip3.Text = "Geocode DB Zip3"
        Me.radGeocodeDB_Zip3.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.radLTLFleet)
        Me.Panel14.Controls.Add(Me.radFTLFleet)
        Me.Panel14.Controls.Add(Me.radFT_LTLFleet)
        Me.Panel14.Location = New System.Drawing.Point(4, 530)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(260, 50)
        Me.Panel14.TabIndex = 6
        '
        'radLTLFleet
        '
        Me.radLTLFleet.Location = New System.Drawing.Point(4, 4)
        Me.radLTLFleet.Name = "radLTLFleet"
        Me.radLTLFleet.Size = New System.Drawing.Size(120, 17)
        Me.radLTLFleet.TabIndex = 0
        Me.radLTLFleet.Text = "LTL Fleet"
        Me.radLTLFleet.UseVisualStyleBackColor = True
        '
        'radFTLFleet
        '
        Me.radFTLFleet.Location = New System.Drawing.Point(130, 4)
        Me.radFTLFleet.Name = "radFTLFleet"
        Me.radFTLFleet.Size = New System.Drawing.Size(120, 17)
        Me.radFTLFleet.TabIndex = 1
        Me.radFTLFleet.Text = "FTL Fleet"
        Me.radFTLFleet.UseVisualStyleBackColor = True
        '
        'lbl_RoutingInstructions
        '
        Me.lbl_RoutingInstructions.Location = New System.Drawing.Point(8, 18)
        Me.lbl_RoutingInstructions.Name = "lbl_RoutingInstructions"
        Me.lbl_RoutingInstructions.Size = New System.Drawing.Size(100, 15)
        Me.lbl_RoutingInstructions.TabIndex = 0
        Me.lbl_RoutingInstructions.Text = "Routing Instructions"
        Me.lbl_RoutingInstructions.AutoSize = False
        '
        'radGeocodeDB_AusPostalCode
        '
        Me.radGeocodeDB_AusPostalCode.Location = New System.Drawing.Point(130, 172)
        Me.radGeocodeDB_AusPostalCode.Name = "radGeocodeDB_AusPostalCode"
        Me.radGeocodeDB_AusPostalCode.Size = New System.Drawing.Size(120, 17)
        Me.radGeocodeDB_AusPostalCode.TabIndex = 17
        Me.radGeocodeDB_AusPostalCode.Text = "Geocode DB Aus Postal Code"
        Me.radGeocodeDB_AusPostalCode.UseVisualStyleBackColor = True
        '
        'gbxRoutingParameters
        '
        Me.gbxRoutingParameters.Controls.Add(Me.lbl_RoutingInstructions)
        Me.gbxRoutingParameters.Controls.Add(Me.lblMaxStopsRT)
        Me.gbxRoutingParameters.Controls.Add(Me.tbxMaxStopsRT)
        Me.gbxRoutingParameters.Controls.Add(Me.lblMaxLayoverDays)
        Me.gbxRoutingParameters.Controls.Add(Me.tbxMaxLayoverDays)
        Me.gbxRoutingParameters.Controls.Add(Me.lblMaxWaitTime)
        Me.gbxRoutingParameters.Controls.Add(Me.tbxMaxWaitTime)
        Me.gbxRoutingParameters.Controls.Add(Me.lblMaxWaitTimeperRoute)
        Me.gbxRoutingParameters.Controls.Add(Me.tbxMaxWaitTimeperRoute)
        Me.gbxRoutingParameters.Controls.Add(Me.Label35)
        Me.gbxRoutingParameters.Controls.Add(Me.tbxPUpDeliveryAllowance)
        Me.gbxRoutingParameters.Controls.Add(Me.Label39)
        Me.gbxRoutingParameters.Controls.Add(Me.tbxMaxHoursRte)
        Me.gbxRoutingParameters.Controls.Add(Me.Label40)
        Me.gbxRoutingParameters.Controls.Add(Me.tbxMaxMilesStops)
        Me.gbxRoutingParameters.Controls.Add(Me.lblTimeWindowSlack)
        Me.gbxRoutingParameters.Controls.Add(Me.tbxTimeWindowAllowance)
        Me.gbxRoutingParameters.Controls.Add(Me.lblMinTimeBtwnStops)
        Me.gbxRoutingParameters.Controls.Add(Me.txtMinTimeBtwnStops)
        Me.gbxRoutingParameters.Location = New System.Drawing.Point(4, 4)
        Me.gbxRoutingParameters.Name = "gbxRoutingParameters"
        Me.gbxRoutingParameters.Size = New System.Drawing.Size(250, 233)
        Me.gbxRoutingParameters.TabIndex = 0
        Me.gbxRoutingParameters.Text = "Routing Parameters"
        '
        'lblMaxLayoverDays
        '
        Me.lblMaxLayoverDays.Location = New System.Drawing.Point(74, 37)
        Me.lblMaxLayoverDays.Name = "lblMaxLayoverDays"
        Me.lblMaxLayoverDays.Size = New System.Drawing.Size(100, 15)
        Me.lblMaxLayoverDays.TabIndex = 3
        Me.lblMaxLayoverDays.Text = "Max Layover Days"
        Me.lblMaxLayoverDays.AutoSize = False
        '
        'tbxMaxLayoverDays
        '
        Me.tbxMaxLayoverDays.Location = New System.Drawing.Point(180, 37)
        Me.tbxMaxLayoverDays.Name = "tbxMaxLayoverDays"
        Me.tbxMaxLayoverDays.Size = New System.Drawing.Size(60, 20)
        Me.tbxMaxLayoverDays.TabIndex = 4
        '
        'lblMaxWaitTime
        '
        Me.lblMaxWaitTime.Location = New System.Drawing.Point(8, 61)
        Me.lblMaxWaitTime.Name = "lblMaxWaitTime"
        Me.lblMaxWaitTime.Size = New System.Drawing.Size(100, 15)
        Me.lblMaxWaitTime.TabIndex = 5
        Me.lblMaxWaitTime.Text = "Max Wait Time"
        Me.lblMaxWaitTime.AutoSize = False
        '
        'tbxMaxWaitTime
        '
        Me.tbxMaxWaitTime.Location = New System.Drawing.Point(114, 61)
        Me.tbxMaxWaitTime.Name = "tbxMaxWaitTime"
        Me.tbxMaxWaitTime.Size = New System.Drawing.Size(60, 20)
        Me.tbxMaxWaitTime.TabIndex = 6
        '
        'lblMaxWaitTimeperRoute
        '
        Me.lblMaxWaitTimeperRoute.Location = New System.Drawing.Point(8, 85)
        Me.lblMaxWaitTimeperRoute.Name = "lblMaxWaitTimeperRoute"
        Me.lblMaxWaitTimeperRoute.Size = New System.Drawing.Size(100, 15)
        Me.lblMaxWaitTimeperRoute.TabIndex = 7
        Me.lblMaxWaitTimeperRoute.Text = "Max Wait Timeper Route"
        Me.lblMaxWaitTimeperRoute.AutoSize = False
        '
        'tbxMaxWaitTimeperRoute
        '
        Me.tbxMaxWaitTimeperRoute.Location = New System.Drawing.Point(114, 85)
        Me.tbxMaxWaitTimeperRoute.Name = "tbxMaxWaitTimeperRoute"
        Me.tbxMaxWaitTimeperRoute.Size = New System.Drawing.Size(60, 20)
        Me.tbxMaxWaitTimeperRoute.TabIndex = 8
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(177, 6)
        '
        'SortByToolStripMenuItem
        '
        Me.SortByToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SiteNameToolStripMenuItem1, Me.CityToolStripMenuItem, Me.StateToolStripMenuItem, Me.RegionToolStripMenuItem1, Me.LatitudeNSToolStripMenuItem, Me.LongitudeEWToolStripMenuItem, Me.GroupToolStripMenuItem, Me.CountToolStripMenuItem, Me.QuantityToolStripMenuItem, Me.SizeToolStripMenuItem, Me.ToolStripSeparator37, Me.DueDateToolStripMenuItem, Me.ShipDateEarliestDateToolStripMenuItem, Me.StopTypeToolStripMenuItem, Me.CommodityTypeToolStripMenuItem, Me.VehicleCarrierToolStripMenuItem, Me.OrderPONumberToolStripMenuItem})
        Me.SortByToolStripMenuItem.Name = "SortByToolStripMenuItem"
        Me.SortByToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SortByToolStripMenuItem.Text = "Sort By"
        '
        'SiteNameToolStripMenuItem1
        '
        Me.SiteNameToolStripMenuItem1.Name = "SiteNameToolStripMenuItem1"
        Me.SiteNameToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.SiteNameToolStripMenuItem1.Text = "Site Name"
        '
        'DCDataToolStripMenuItem
        '
        Me.DCDataToolStripMenuItem.Name = "DCDataToolStripMenuItem"
        Me.DCDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DCDataToolStripMenuItem.Text = "DC Data"
        '
        'cbxItemMaster
        '
        Me.cbxItemMaster.Location = New System.Drawing.Point(8, 18)
        Me.cbxItemMaster.Name = "cbxItemMaster"
        Me.cbxItemMaster.Size = New System.Drawing.Size(120, 17)
        Me.cbxItemMaster.TabIndex = 0
        Me.cbxItemMaster.Text = "Item Master"
        Me.cbxItemMaster.UseVisualStyleBackColor = True
        '
        'ImportItemMasterDataToolStripMenuItem
        '
        Me.ImportItemMasterDataToolStripMenuItem.Name = "ImportItemMasterDataToolStripMenuItem"
        Me.ImportItemMasterDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ImportItemMasterDataToolStripMenuItem.Text = "Import Item Master Data"
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(8, 143)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(112, 45)
        Me.TrackBar2.TabIndex = 5
        Me.TrackBar2.Visible = False
        '
        'TrackBar3
        '
        Me.TrackBar3.Location = New System.Drawing.Point(8, 56)
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(112, 45)
        Me.TrackBar3.TabIndex = 2
        Me.TrackBar3.Visible = False
        '
        'lblRadiusofService
        '
        Me.lblRadiusofService.Location = New System.Drawing.Point(8, 124)
        Me.lblRadiusofService.Name = "lblRadiusofService"
        Me.lblRadiusofService.Size = New System.Drawing.Size(62, 15)
        Me.lblRadiusofService.TabIndex = 4
        Me.lblRadiusofService.Text = "0"
        Me.lblRadiusofService.AutoSize = False
        Me.lblRadiusofService.Visible = False
        '
        'lblNumberofSites
        '
        Me.lblNumberofSites.Location = New System.Drawing.Point(8, 37)
        Me.lblNumberofSites.Name = "lblNumberofSites"
        Me.lblNumberofSites.Size = New System.Drawing.Size(62, 15)
        Me.lblNumberofSites.TabIndex = 1
        Me.lblNumberofSites.Text = "0"
        Me.lblNumberofSites.AutoSize = False
        Me.lblNumberofSites.Visible = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 15)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Label26"
        Me.Label26.AutoSize = False
        Me.Label26.Visible = False
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 105)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(62, 15)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Label27"
        Me.Label27.AutoSize = False
        Me.Label27.Visible = False
        '
        'pnlLogixDesign_Show
        '
        Me.pnlLogixDesign_Show.Location = New System.Drawing.Point(20, 44)
        Me.pnlLogixDesign_Show.Name = "pnlLogixDesign_Show"
        Me.pnlLogixDesign_Show.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_Show.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_Show.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_Show.TabStop = False
        '
        'pnlLogixDesign_Optimization
        '
        Me.pnlLogixDesign_Optimization.Location = New System.Drawing.Point(77, 105)
        Me.pnlLogixDesign_Optimization.Name = "pnlLogixDesign_Optimization"
        Me.pnlLogixDesign_Optimization.Size = New System.Drawing.Size(42, 42)
        Me.pnlLogixDesign_Optimization.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLogixDesign_Optimization.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlLogixDesign_Optimization.TabStop = False
        '
        'tbxMaxStopsRT
        '
        Me.tbxMaxStopsRT.Location = New System.Drawing.Point(8, 37)
        Me.tbxMaxStopsRT.Name = "tbxMaxStopsRT"
        Me.tbxMaxStopsRT.Size = New System.Drawing.Size(60, 20)
        Me.tbxMaxStopsRT.TabIndex = 2
        '
        'lblMaxStopsRT
        '
        Me.lblMaxStopsRT.Location = New System.Drawing.Point(114, 18)
        Me.lblMaxStopsRT.Name = "lblMaxStopsRT"
        Me.lblMaxStopsRT.Size = New System.Drawing.Size(100, 15)
        Me.lblMaxStopsRT.TabIndex = 1
        Me.lblMaxStopsRT.Text = "Max Stops RT"
        Me.lblMaxStopsRT.AutoSize = False
        '
        'pbxOptions
        '
        Me.pbxOptions.Location = New System.Drawing.Point(77, 353)
        Me.pbxOptions.Name = "pbxOptions"
        Me.pbxOptions.Size = New System.Drawing.Size(42, 42)
        Me.pbxOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxOptions.TabStop = False
        '
        'pbxSettings
        '
        Me.pbxSettings.Location = New System.Drawing.Point(20, 353)
        Me.pbxSettings.Name = "pbxSettings"
        Me.pbxSettings.Size = New System.Drawing.Size(42, 42)
        Me.pbxSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxSettings.TabStop = False
        '
        'gbxModelSettings
        '
        Me.gbxModelSettings.Controls.Add(Me.Label26)
        Me.gbxModelSettings.Controls.Add(Me.lblNumberofSites)
        Me.gbxModelSettings.Controls.Add(Me.TrackBar3)
        Me.gbxModelSettings.Controls.Add(Me.Label27)
        Me.gbxModelSettings.Controls.Add(Me.lblRadiusofService)
        Me.gbxModelSettings.Controls.Add(Me.TrackBar2)
        Me.gbxModelSettings.Controls.Add(Me.lblServiceLevel)
        Me.gbxModelSettings.Controls.Add(Me.lblServiceLevelPercentage)
        Me.gbxModelSettings.Controls.Add(Me.TrackBar4)
        Me.gbxModelSettings.Controls.Add(Me.tbxTargetSvcPerc)
        Me.gbxModelSettings.Controls.Add(Me.lblTargetServiceLevel)
        Me.gbxModelSettings.Controls.Add(Me.btnTaskMonitor)
        Me.gbxModelSettings.Location = New System.Drawing.Point(1, 668)
        Me.gbxModelSettings.Name = "gbxModelSettings"
        Me.gbxModelSettings.Size = New System.Drawing.Size(128, 250)
        Me.gbxModelSettings.TabIndex = 5
        Me.gbxModelSettings.Text = "Model Settings"
        '
        'lblServiceLevelPercentage
        '
        Me.lblServiceLevelPercentage.Location = New System.Drawing.Point(8, 211)
        Me.lblServiceLevelPercentage.Name = "lblServiceLevelPercentage"
        Me.lblServiceLevelPercentage.Size = New System.Drawing.Size(62, 15)
        Me.lblServiceLevelPercentage.TabIndex = 7
        Me.lblServiceLevelPercentage.Text = "0"
        Me.lblServiceLevelPercentage.AutoSize = False
        Me.lblServiceLevelPercentage.Visible = False
        '
        'lblServiceLevel
        '
        Me.lblServiceLevel.Location = New System.Drawing.Point(8, 192)
        Me.lblServiceLevel.Name = "lblServiceLevel"
        Me.lblServiceLevel.Size = New System.Drawing.Size(62, 15)
        Me.lblServiceLevel.TabIndex = 6
        Me.lblServiceLevel.Text = "Service Level"
        Me.lblServiceLevel.AutoSize = False
        Me.lblServiceLevel.Visible = False
        '
        'TrackBar4
        '
        Me.TrackBar4.Location = New System.Drawing.Point(8, 230)
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(112, 45)
        Me.TrackBar4.TabIndex = 8
        Me.TrackBar4.Visible = False
        '
        'NetworkDesignToolStripMenuItem
        '
        Me.NetworkDesignToolStripMenuItem.Name = "NetworkDesignToolStripMenuItem"
        Me.NetworkDesignToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NetworkDesignToolStripMenuItem.Text = "Network Design"
        '
        'TransportationOptimizationToolStripMenuItem
        '
        Me.TransportationOptimizationToolStripMenuItem.Name = "TransportationOptimizationToolStripMenuItem"
        Me.TransportationOptimizationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TransportationOptimizationToolStripMenuItem.Text = "Transportation Optimization"
        '
        'ModelScenariosToolStripMenuItem
        '
        Me.ModelScenariosToolStripMenuItem.Name = "ModelScenariosToolStripMenuItem"
        Me.ModelScenariosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ModelScenariosToolStripMenuItem.Text = "Model Scenarios"
        '
        'SourcingOptimizationAndManufacturingToolStripMenuItem
        '
        Me.SourcingOptimizationAndManufacturingToolStripMenuItem.Name = "SourcingOptimizationAndManufacturingToolStripMenuItem"
        Me.SourcingOptimizationAndManufacturingToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SourcingOptimizationAndManufacturingToolStripMenuItem.Text = "Sourcing Optimization And Manufacturing"
        '
        'lblRateOptimization
        '
        Me.lblRateOptimization.Location = New System.Drawing.Point(2, 1718)
        Me.lblRateOptimization.Name = "lblRateOptimization"
        Me.lblRateOptimization.Size = New System.Drawing.Size(60, 15)
        Me.lblRateOptimization.TabIndex = 49
        Me.lblRateOptimization.Text = "Rate Optimization"
        Me.lblRateOptimization.AutoSize = False
        '
        'btnRateOptimization
        '
        Me.btnRateOptimization.Location = New System.Drawing.Point(2, 1737)
        Me.btnRateOptimization.Name = "btnRateOptimization"
        Me.btnRateOptimization.Size = New System.Drawing.Size(60, 23)
        Me.btnRateOptimization.TabIndex = 50
        Me.btnRateOptimization.Text = "Rate Optimization"
        Me.btnRateOptimization.UseVisualStyleBackColor = True
        '
        'btnNextDemo
        '
        Me.btnNextDemo.Location = New System.Drawing.Point(139, 500)
        Me.btnNextDemo.Name = "btnNextDemo"
        Me.btnNextDemo.Size = New System.Drawing.Size(75, 23)
        Me.btnNextDemo.TabIndex = 40
        Me.btnNextDemo.Text = "Next Demo"
        Me.btnNextDemo.UseVisualStyleBackColor = True
        '
        'btnPrevDemo
        '
        Me.btnPrevDemo.Location = New System.Drawing.Point(58, 500)
        Me.btnPrevDemo.Name = "btnPrevDemo"
        Me.btnPrevDemo.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevDemo.TabIndex = 39
        Me.btnPrevDemo.Text = "Prev Demo"
        Me.btnPrevDemo.UseVisualStyleBackColor = True
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Tool Strip Button1"
        Me.ToolStripButton1.ToolTipText = "Tool Strip Button1"
        '
        'btnTaskMonitor
        '
        Me.btnTaskMonitor.Location = New System.Drawing.Point(96, 87)
        Me.btnTaskMonitor.Name = "btnTaskMonitor"
        Me.btnTaskMonitor.Size = New System.Drawing.Size(26, 24)
        Me.btnTaskMonitor.TabIndex = 11
        Me.btnTaskMonitor.Text = "Task Monitor"
        Me.btnTaskMonitor.UseVisualStyleBackColor = True
        '
        'radDesignCenter_3
        '
        Me.radDesignCenter_3.Location = New System.Drawing.Point(8, 100)
        Me.radDesignCenter_3.Name = "radDesignCenter_3"
        Me.radDesignCenter_3.Size = New System.Drawing.Size(80, 17)
        Me.radDesignCenter_3.TabIndex = 6
        Me.radDesignCenter_3.Text = "Design Center 3"
        Me.radDesignCenter_3.UseVisualStyleBackColor = True
        '
        'radDesignCenter_2
        '
        Me.radDesignCenter_2.Location = New System.Drawing.Point(8, 79)
        Me.radDesignCenter_2.Name = "radDesignCenter_2"
        Me.radDesignCenter_2.Size = New System.Drawing.Size(80, 17)
        Me.radDesignCenter_2.TabIndex = 4
        Me.radDesignCenter_2.Text = "Design Center 2"
        Me.radDesignCenter_2.UseVisualStyleBackColor = True
        Me.radDesignCenter_2.Visible = False
        '
        'radDesignCenter_1
        '
        Me.radDesignCenter_1.Location = New System.Drawing.Point(8, 58)
        Me.radDesignCenter_1.Name = "radDesignCenter_1"
        Me.radDesignCenter_1.Size = New System.Drawing.Size(80, 17)
        Me.radDesignCenter_1.TabIndex = 2
        Me.radDesignCenter_1.Text = "Design Center 1"
        Me.radDesignCenter_1.UseVisualStyleBackColor = True
        Me.radDesignCenter_1.Visible = False
        '
        'radDesignCenter_5
        '
        Me.radDesignCenter_5.Location = New System.Drawing.Point(8, 142)
        Me.radDesignCenter_5.Name = "radDesignCenter_5"
        Me.radDesignCenter_5.Size = New System.Drawing.Size(80, 17)
        Me.radDesignCenter_5.TabIndex = 10
        Me.radDesignCenter_5.Text = "Design Center 5"
        Me.radDesignCenter_5.UseVisualStyleBackColor = True
        '
        'radDesignCenter_4
        '
        Me.radDesignCenter_4.Location = New System.Drawing.Point(8, 121)
        Me.radDesignCenter_4.Name = "radDesignCenter_4"
        Me.radDesignCenter_4.Size = New System.Drawing.Size(80, 17)
        Me.radDesignCenter_4.TabIndex = 8
        Me.radDesignCenter_4.Text = "Design Center 4"
        Me.radDesignCenter_4.UseVisualStyleBackColor = True
        '
        'tbxTargetSvcPerc
        '
        Me.tbxTargetSvcPerc.Location = New System.Drawing.Point(8, 279)
        Me.tbxTargetSvcPerc.Name = "tbxTargetSvcPerc"
        Me.tbxTargetSvcPerc.Size = New System.Drawing.Size(44, 20)
        Me.tbxTargetSvcPerc.TabIndex = 9
        '
        'cbxGoogleDriverDirections
        '
        Me.cbxGoogleDriverDirections.Location = New System.Drawing.Point(8, 39)
        Me.cbxGoogleDriverDirections.Name = "cbxGoogleDriverDirections"
        Me.cbxGoogleDriverDirections.Size = New System.Drawing.Size(120, 17)
        Me.cbxGoogleDriverDirections.TabIndex = 2
        Me.cbxGoogleDriverDirections.Text = "Google Driver Directions"
        Me.cbxGoogleDriverDirections.UseVisualStyleBackColor = True
        '
        'cbxFacilityMasterFile
        '
        Me.cbxFacilityMasterFile.Location = New System.Drawing.Point(134, 18)
        Me.cbxFacilityMasterFile.Name = "cbxFacilityMasterFile"
        Me.cbxFacilityMasterFile.Size = New System.Drawing.Size(120, 17)
        Me.cbxFacilityMasterFile.TabIndex = 1
        Me.cbxFacilityMasterFile.Text = "Facility Master File"
        Me.cbxFacilityMasterFile.UseVisualStyleBackColor = True
        '
        'cbxOptFleetSize
        '
        Me.cbxOptFleetSize.Location = New System.Drawing.Point(134, 18)
        Me.cbxOptFleetSize.Name = "cbxOptFleetSize"
        Me.cbxOptFleetSize.Size = New System.Drawing.Size(120, 17)
        Me.cbxOptFleetSize.TabIndex = 1
        Me.cbxOptFleetSize.Text = "Opt Fleet Size"
        Me.cbxOptFleetSize.UseVisualStyleBackColor = True
        '
        'radProLogix_AI_Service
        '
        Me.radProLogix_AI_Service.Location = New System.Drawing.Point(8, 18)
        Me.radProLogix_AI_Service.Name = "radProLogix_AI_Service"
        Me.radProLogix_AI_Service.Size = New System.Drawing.Size(120, 17)
        Me.radProLogix_AI_Service.TabIndex = 0
        Me.radProLogix_AI_Service.Text = "Pro Logix AI Service"
        Me.radProLogix_AI_Service.UseVisualStyleBackColor = True
        '
        'radProLanlerix_AI_5
        '
        Me.radProLanlerix_AI_5.Location = New System.Drawing.Point(8, 144)
        Me.radProLanlerix_AI_5.Name = "radProLanlerix_AI_5"
        Me.radProLanlerix_AI_5.Size = New System.Drawing.Size(120, 17)
        Me.radProLanlerix_AI_5.TabIndex = 12
        Me.radProLanlerix_AI_5.Text = "Pro Lanlerix AI 5"
        Me.radProLanlerix_AI_5.UseVisualStyleBackColor = True
        '
        'radProLanlerix_AI_4
        '
        Me.radProLanlerix_AI_4.Location = New System.Drawing.Point(134, 123)
        Me.radProLanlerix_AI_4.Name = "radProLanlerix_AI_4"
        Me.radProLanlerix_AI_4.Size = New System.Drawing.Size(120, 17)
        Me.radProLanlerix_AI_4.TabIndex = 11
        Me.radProLanlerix_AI_4.Text = "Pro Lanlerix AI 4"
        Me.radProLanlerix_AI_4.UseVisualStyleBackColor = True
        '
        'radProLanlerix_AI_3
        '
        Me.radProLanlerix_AI_3.Location = New System.Drawing.Point(8, 123)
        Me.radProLanlerix_AI_3.Name = "radProLanlerix_AI_3"
        Me.radProLanlerix_AI_3.Size = New System.Drawing.Size(120, 17)
        Me.radProLanlerix_AI_3.TabIndex = 10
        Me.radProLanlerix_AI_3.Text = "Pro Lanlerix AI 3"
        Me.radProLanlerix_AI_3.UseVisualStyleBackColor = True
        '
        'radProLanlerix_AI_2
        '
        Me.radProLanlerix_AI_2.Location = New System.Drawing.Point(134, 102)
        Me.radProLanlerix_AI_2.Name = "radProLanlerix_AI_2"
        Me.radProLanlerix_AI_2.Size = New System.Drawing.Size(120, 17)
        Me.radProLanlerix_AI_2.TabIndex = 9
        Me.radProLanlerix_AI_2.Text = "Pro Lanlerix AI 2"
        Me.radProLanlerix_AI_2.UseVisualStyleBackColor = True
        '
        'radProLanlerix_AI_1
        '
        Me.radProLanlerix_AI_1.Location = New System.Drawing.Point(8, 102)
        Me.radProLanlerix_AI_1.Name = "radProLanlerix_AI_1"
        Me.radProLanlerix_AI_1.Size = New System.Drawing.Size(120, 17)
        Me.radProLanlerix_AI_1.TabIndex = 8
        Me.radProLanlerix_AI_1.Text = "Pro Lanlerix AI 1"
        Me.radProLanlerix_AI_1.UseVisualStyleBackColor = True
        '
        'radProLanlerix_AI_Service
        '
        Me.radProLanlerix_AI_Service.Location = New System.Drawing.Point(134, 81)
        Me.radProLanlerix_AI_Service.Name = "radProLanlerix_AI_Service"
        Me.radProLanlerix_AI_Service.Size = New System.Drawing.Size(120, 17)
        Me.radProLanlerix_AI_Service.TabIndex = 7
        Me.radProLanlerix_AI_Service.Text = "Pro Lanlerix AI Service"
        Me.radProLanlerix_AI_Service.UseVisualStyleBackColor = True
        '
        'frmMainForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1021, 651)
        Me.Controls.Add(Me.SearchBox)
        Me.Controls.Add(Me.pnlDataMgmt)
        Me.Controls.Add(Me.btnShowNavigator)
        Me.Controls.Add(Me.MainForm_SidePanel)
        Me.Controls.Add(Me.pnlNavigation)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.sbarStatus)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tbarMainTools)
        Me.Controls.Add(Me.mnuMainmenu)
        Me.MainMenuStrip = Me.mnuMainmenu
        Me.Name = "frmMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logix"
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_Optimization, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_Show, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ModelRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBProximity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBGreenfield, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbxLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeedLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLogixDesign_NotUsed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPopUpMaps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxLogixDesignCenter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_ModelSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_ModelDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_Proximity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_Analytics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_Modeler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_Simulation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxModelOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImportMasterDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbModelRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxProjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxDisplayParameters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMedium, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRecentProject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCurrentProject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIntermodal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPorts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbFleet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCrossDocks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSuppliers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDCs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWhses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBCharts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAnalytics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBMaps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBShow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAddSites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_Maps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLogixDesign_LogixAI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxModelSettings.ResumeLayout(False)
        Me.gbxRoutingParameters.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.gbxMasterAI_Database.ResumeLayout(False)
        Me.gbxOptimizationParameters.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.gbxGeneralParameters.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.pnlBrief.ResumeLayout(False)
        Me.gbxModelOptions.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.gbxReports.ResumeLayout(False)
        Me.gbxObjects.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.pnlDisplayParameters.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.grpBoundary.ResumeLayout(False)
        Me.pnlBoundedArea.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gbxMaps.ResumeLayout(False)
        Me.gbxDisplayOptions.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.grpTurns.ResumeLayout(False)
        Me.grpAI_MachineLearningCenter.ResumeLayout(False)
        Me.gbxPredictiveAnalytics.ResumeLayout(False)
        Me.gbxDistanceTable.ResumeLayout(False)
        Me.pnlLogixDesign.ResumeLayout(False)
        Me.pnlResults.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.gbxGeocodingErrors.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.gbxNetworkOptimizationOptions.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.pnlCapLimits.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.grpRouteDisplay.ResumeLayout(False)
        Me.gbxRouteParameters.ResumeLayout(False)
        Me.gbxAdvanced.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.MainForm_SidePanel.ResumeLayout(False)
        Me.Geocoding.ResumeLayout(False)
        Me.TransportationOptimization.ResumeLayout(False)
        Me.NetworkOptimization.ResumeLayout(False)
        Me.MasterData.ResumeLayout(False)
        Me.Options.ResumeLayout(False)
        Me.DisplayParameters.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.pnlModeler.ResumeLayout(False)
        Me.grpConfidenceLevel.ResumeLayout(False)
        Me.grpDistModel.ResumeLayout(False)
        Me.pnlDataMgmt.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.grpParameters.ResumeLayout(False)
        Me.grpSolution.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlNavigation.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.sbarStatus.ResumeLayout(False)
        Me.sbarStatus.PerformLayout()
        Me.tbarMainTools.ResumeLayout(False)
        Me.tbarMainTools.PerformLayout()
        Me.mnuMainmenu.ResumeLayout(False)
        Me.mnuMainmenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
