Partial Class SiteList
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea12 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea14 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea15 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea16 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea17 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.lstSites = New System.Windows.Forms.ListBox()
        Me.btnShowDetails = New System.Windows.Forms.Button()
        Me.btnDeleteSelected = New System.Windows.Forms.Button()
        Me.SiteLocationBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._LS_DataDataSet = New Fendavik._0.Database1DataSet()
        Me.SiteLocationTableAdapter = New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter()
        Me.txtSiteList = New System.Windows.Forms.TextBox()
        Me.pnlGraph = New System.Windows.Forms.Panel()
        Me.lblGraphN4 = New System.Windows.Forms.Label()
        Me.lblGraphN3 = New System.Windows.Forms.Label()
        Me.lblGraphN2 = New System.Windows.Forms.Label()
        Me.lblGraphN1 = New System.Windows.Forms.Label()
        Me.lblGraph0 = New System.Windows.Forms.Label()
        Me.lblGraphS4 = New System.Windows.Forms.Label()
        Me.lblGraphS3 = New System.Windows.Forms.Label()
        Me.lblGraphS2 = New System.Windows.Forms.Label()
        Me.lblGraphS1 = New System.Windows.Forms.Label()
        Me.lblGraphE4 = New System.Windows.Forms.Label()
        Me.lblGraphE3 = New System.Windows.Forms.Label()
        Me.lblGraphE2 = New System.Windows.Forms.Label()
        Me.lblGraphE1 = New System.Windows.Forms.Label()
        Me.lblGraphW4 = New System.Windows.Forms.Label()
        Me.lblGraphW3 = New System.Windows.Forms.Label()
        Me.lblGraphW2 = New System.Windows.Forms.Label()
        Me.lblGraphW1 = New System.Windows.Forms.Label()
        Me.btnAnalysis = New System.Windows.Forms.Button()
        Me.grpAnalysis = New System.Windows.Forms.GroupBox()
        Me.lblAnalysisCost = New System.Windows.Forms.Label()
        Me.lblAnalysisSrvArea = New System.Windows.Forms.Label()
        Me.lblAnalysisSite = New System.Windows.Forms.Label()
        Me.lblAnalysisSitetxt = New System.Windows.Forms.Label()
        Me.lblSiteLocationNS = New System.Windows.Forms.Label()
        Me.lblLeastCost = New System.Windows.Forms.Label()
        Me.lblSrvRadius = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.lblSiteLocationEW = New System.Windows.Forms.Label()
        Me.btnAltSites = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTotals = New System.Windows.Forms.TextBox()
        Me.tsProgress = New System.Windows.Forms.ProgressBar()
        Me.lblSizeTotal = New System.Windows.Forms.Label()
        Me.lblSize5 = New System.Windows.Forms.Label()
        Me.lblSize4 = New System.Windows.Forms.Label()
        Me.lblSize3 = New System.Windows.Forms.Label()
        Me.lblSize2 = New System.Windows.Forms.Label()
        Me.lblSize1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCapacityTotal = New System.Windows.Forms.Label()
        Me.lblCapacity5 = New System.Windows.Forms.Label()
        Me.lblCapacity4 = New System.Windows.Forms.Label()
        Me.lblCapacity3 = New System.Windows.Forms.Label()
        Me.lblCapacity2 = New System.Windows.Forms.Label()
        Me.lblCapacity1 = New System.Windows.Forms.Label()
        Me.grpAnalytics = New System.Windows.Forms.GroupBox()
        Me.grpMonitor = New System.Windows.Forms.GroupBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.pbRefresh = New System.Windows.Forms.PictureBox()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.btnPlot = New System.Windows.Forms.Button()
        Me.radInOutbProximity = New System.Windows.Forms.RadioButton()
        Me.radOutboundProximity = New System.Windows.Forms.RadioButton()
        Me.lblInbCost = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnCloseSelectedSite = New System.Windows.Forms.Button()
        Me.btnEditSave = New System.Windows.Forms.Button()
        Me.chboxSelectDemand = New System.Windows.Forms.CheckBox()
        Me.pnlEditBorder = New System.Windows.Forms.Panel()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.lblE = New System.Windows.Forms.Label()
        Me.lblD = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblB = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.lblCapacityEdit = New System.Windows.Forms.Label()
        Me.lblEditNewSiteName = New System.Windows.Forms.Label()
        Me.lblEditTrans = New System.Windows.Forms.Label()
        Me.lblEditPrdt = New System.Windows.Forms.Label()
        Me.txtEditNewSiteName5 = New System.Windows.Forms.TextBox()
        Me.txtEditNewSiteName4 = New System.Windows.Forms.TextBox()
        Me.txtEditNewSiteName3 = New System.Windows.Forms.TextBox()
        Me.txtEditNewSiteName2 = New System.Windows.Forms.TextBox()
        Me.txtEditNewSiteName1 = New System.Windows.Forms.TextBox()
        Me.txtEditTrans5 = New System.Windows.Forms.TextBox()
        Me.txtEditTrans4 = New System.Windows.Forms.TextBox()
        Me.txtEditTrans3 = New System.Windows.Forms.TextBox()
        Me.txtEditTrans2 = New System.Windows.Forms.TextBox()
        Me.txtEditTrans1 = New System.Windows.Forms.TextBox()
        Me.txtEditPrdt5 = New System.Windows.Forms.TextBox()
        Me.txtEditPrdt4 = New System.Windows.Forms.TextBox()
        Me.txtEditPrdt3 = New System.Windows.Forms.TextBox()
        Me.txtEditPrdt2 = New System.Windows.Forms.TextBox()
        Me.txtEditPrdt1 = New System.Windows.Forms.TextBox()
        Me.lblEditTotalAtoE = New System.Windows.Forms.Label()
        Me.lblEditQuantity = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnEditMin = New System.Windows.Forms.Button()
        Me.btnEditCloseX = New System.Windows.Forms.Button()
        Me.lblEditCity = New System.Windows.Forms.Label()
        Me.tbxLongitude = New System.Windows.Forms.TextBox()
        Me.tbxLatitude = New System.Windows.Forms.TextBox()
        Me.btnEditMore = New System.Windows.Forms.Button()
        Me.btnEditPlot = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.pnlEditDemand = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblSelectedSite = New System.Windows.Forms.Label()
        Me.pnlEdit = New System.Windows.Forms.Panel()
        Me.tabEdits = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblItemList = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.a1 = New System.Windows.Forms.RadioButton()
        Me.a2 = New System.Windows.Forms.RadioButton()
        Me.a3 = New System.Windows.Forms.RadioButton()
        Me.a4 = New System.Windows.Forms.RadioButton()
        Me.a5 = New System.Windows.Forms.RadioButton()
        Me.a20 = New System.Windows.Forms.RadioButton()
        Me.a6 = New System.Windows.Forms.RadioButton()
        Me.a19 = New System.Windows.Forms.RadioButton()
        Me.a7 = New System.Windows.Forms.RadioButton()
        Me.a18 = New System.Windows.Forms.RadioButton()
        Me.a8 = New System.Windows.Forms.RadioButton()
        Me.a17 = New System.Windows.Forms.RadioButton()
        Me.a9 = New System.Windows.Forms.RadioButton()
        Me.a16 = New System.Windows.Forms.RadioButton()
        Me.a10 = New System.Windows.Forms.RadioButton()
        Me.a15 = New System.Windows.Forms.RadioButton()
        Me.a11 = New System.Windows.Forms.RadioButton()
        Me.a14 = New System.Windows.Forms.RadioButton()
        Me.a12 = New System.Windows.Forms.RadioButton()
        Me.a13 = New System.Windows.Forms.RadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.RefreshEdits = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.b1 = New System.Windows.Forms.RadioButton()
        Me.b2 = New System.Windows.Forms.RadioButton()
        Me.b3 = New System.Windows.Forms.RadioButton()
        Me.b4 = New System.Windows.Forms.RadioButton()
        Me.b5 = New System.Windows.Forms.RadioButton()
        Me.b20 = New System.Windows.Forms.RadioButton()
        Me.b6 = New System.Windows.Forms.RadioButton()
        Me.b19 = New System.Windows.Forms.RadioButton()
        Me.b7 = New System.Windows.Forms.RadioButton()
        Me.b18 = New System.Windows.Forms.RadioButton()
        Me.b8 = New System.Windows.Forms.RadioButton()
        Me.b17 = New System.Windows.Forms.RadioButton()
        Me.b9 = New System.Windows.Forms.RadioButton()
        Me.b16 = New System.Windows.Forms.RadioButton()
        Me.b10 = New System.Windows.Forms.RadioButton()
        Me.b15 = New System.Windows.Forms.RadioButton()
        Me.b11 = New System.Windows.Forms.RadioButton()
        Me.b14 = New System.Windows.Forms.RadioButton()
        Me.b12 = New System.Windows.Forms.RadioButton()
        Me.b13 = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.c1 = New System.Windows.Forms.RadioButton()
        Me.c2 = New System.Windows.Forms.RadioButton()
        Me.c3 = New System.Windows.Forms.RadioButton()
        Me.c4 = New System.Windows.Forms.RadioButton()
        Me.c5 = New System.Windows.Forms.RadioButton()
        Me.c20 = New System.Windows.Forms.RadioButton()
        Me.c6 = New System.Windows.Forms.RadioButton()
        Me.c19 = New System.Windows.Forms.RadioButton()
        Me.c7 = New System.Windows.Forms.RadioButton()
        Me.c18 = New System.Windows.Forms.RadioButton()
        Me.c8 = New System.Windows.Forms.RadioButton()
        Me.c17 = New System.Windows.Forms.RadioButton()
        Me.c9 = New System.Windows.Forms.RadioButton()
        Me.c16 = New System.Windows.Forms.RadioButton()
        Me.c10 = New System.Windows.Forms.RadioButton()
        Me.c15 = New System.Windows.Forms.RadioButton()
        Me.c11 = New System.Windows.Forms.RadioButton()
        Me.c14 = New System.Windows.Forms.RadioButton()
        Me.c12 = New System.Windows.Forms.RadioButton()
        Me.c13 = New System.Windows.Forms.RadioButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.d1 = New System.Windows.Forms.RadioButton()
        Me.d2 = New System.Windows.Forms.RadioButton()
        Me.d3 = New System.Windows.Forms.RadioButton()
        Me.d4 = New System.Windows.Forms.RadioButton()
        Me.d5 = New System.Windows.Forms.RadioButton()
        Me.d20 = New System.Windows.Forms.RadioButton()
        Me.d6 = New System.Windows.Forms.RadioButton()
        Me.d19 = New System.Windows.Forms.RadioButton()
        Me.d7 = New System.Windows.Forms.RadioButton()
        Me.d18 = New System.Windows.Forms.RadioButton()
        Me.d8 = New System.Windows.Forms.RadioButton()
        Me.d17 = New System.Windows.Forms.RadioButton()
        Me.d9 = New System.Windows.Forms.RadioButton()
        Me.d16 = New System.Windows.Forms.RadioButton()
        Me.d10 = New System.Windows.Forms.RadioButton()
        Me.d15 = New System.Windows.Forms.RadioButton()
        Me.d11 = New System.Windows.Forms.RadioButton()
        Me.d14 = New System.Windows.Forms.RadioButton()
        Me.d12 = New System.Windows.Forms.RadioButton()
        Me.d13 = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.e1 = New System.Windows.Forms.RadioButton()
        Me.e2 = New System.Windows.Forms.RadioButton()
        Me.e3 = New System.Windows.Forms.RadioButton()
        Me.e4 = New System.Windows.Forms.RadioButton()
        Me.e5 = New System.Windows.Forms.RadioButton()
        Me.e20 = New System.Windows.Forms.RadioButton()
        Me.e6 = New System.Windows.Forms.RadioButton()
        Me.e19 = New System.Windows.Forms.RadioButton()
        Me.e7 = New System.Windows.Forms.RadioButton()
        Me.e18 = New System.Windows.Forms.RadioButton()
        Me.e8 = New System.Windows.Forms.RadioButton()
        Me.e17 = New System.Windows.Forms.RadioButton()
        Me.e9 = New System.Windows.Forms.RadioButton()
        Me.e16 = New System.Windows.Forms.RadioButton()
        Me.e10 = New System.Windows.Forms.RadioButton()
        Me.e15 = New System.Windows.Forms.RadioButton()
        Me.e11 = New System.Windows.Forms.RadioButton()
        Me.e14 = New System.Windows.Forms.RadioButton()
        Me.e12 = New System.Windows.Forms.RadioButton()
        Me.e13 = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.pbxRefreshRoutes = New System.Windows.Forms.PictureBox()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.lblShowRoute = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.lblMoveBeforeStop = New System.Windows.Forms.Label()
        Me.btnMoveBefore = New System.Windows.Forms.Button()
        Me.btnMoveStopAfter = New System.Windows.Forms.Button()
        Me.btnDeleteStopfromRoute = New System.Windows.Forms.Button()
        Me.lblRemoveStopfromRoute = New System.Windows.Forms.Label()
        Me.lblMoveAfterStop = New System.Windows.Forms.Label()
        Me.lblTargetStop = New System.Windows.Forms.Label()
        Me.wbShowRoute = New System.Windows.Forms.WebBrowser()
        Me.lblComma = New System.Windows.Forms.Label()
        Me.wbSitePlot = New System.Windows.Forms.WebBrowser()
        Me.btnAnalytics = New System.Windows.Forms.Button()
        Me.txtEditDemandMode = New System.Windows.Forms.Label()
        Me.lblpnlEditDemandRegion = New System.Windows.Forms.Label()
        Me.AnalyticsScreen = New System.Windows.Forms.TabControl()
        Me.TabPage0 = New System.Windows.Forms.TabPage()
        Me.pnlSimulationMetrics = New System.Windows.Forms.Panel()
        Me.lblSimTransOutb = New System.Windows.Forms.Label()
        Me.lblSimTransInb = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lblSimTransDaysA = New System.Windows.Forms.Label()
        Me.lblSimTransDaysB = New System.Windows.Forms.Label()
        Me.lblSimTransDaysC = New System.Windows.Forms.Label()
        Me.lblSimTransDaysD = New System.Windows.Forms.Label()
        Me.lblSimTransDaysE = New System.Windows.Forms.Label()
        Me.lblSimCostperMileA = New System.Windows.Forms.Label()
        Me.lblSimCostperMileB = New System.Windows.Forms.Label()
        Me.lblSimCostperMileC = New System.Windows.Forms.Label()
        Me.lblSimCostperMileD = New System.Windows.Forms.Label()
        Me.lblSimRtsE = New System.Windows.Forms.Label()
        Me.lblSimCostperMileE = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblSimRtsD = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblSimRtsC = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblSimRtsB = New System.Windows.Forms.Label()
        Me.lblSimRtsA = New System.Windows.Forms.Label()
        Me.pnlOptimizationMetrics = New System.Windows.Forms.Panel()
        Me.lblOptTransOutb = New System.Windows.Forms.Label()
        Me.lblOptTransInb = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblOptCostperMileA = New System.Windows.Forms.Label()
        Me.lblOptCostperMileB = New System.Windows.Forms.Label()
        Me.lblOptCostperMileC = New System.Windows.Forms.Label()
        Me.lblOptCostperMileD = New System.Windows.Forms.Label()
        Me.lblOptTransDaysD = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblOptRtsE = New System.Windows.Forms.Label()
        Me.lblOptTransDaysB = New System.Windows.Forms.Label()
        Me.lblOptRtsD = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblOptRtsC = New System.Windows.Forms.Label()
        Me.lblOptTransDaysA = New System.Windows.Forms.Label()
        Me.lblOptRtsB = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblOptRtsA = New System.Windows.Forms.Label()
        Me.lblOptTransDaysE = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblOptCostperMileE = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblOptTransDaysC = New System.Windows.Forms.Label()
        Me.pnlDataMetrics = New System.Windows.Forms.Panel()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.lblEditA = New System.Windows.Forms.Label()
        Me.lblEditB = New System.Windows.Forms.Label()
        Me.lblEditC = New System.Windows.Forms.Label()
        Me.lblEditD = New System.Windows.Forms.Label()
        Me.lblEditE = New System.Windows.Forms.Label()
        Me.grpSimSolution = New System.Windows.Forms.GroupBox()
        Me.SimChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cbxSimDCViolation = New System.Windows.Forms.CheckBox()
        Me.cbxSimSrcViolation = New System.Windows.Forms.CheckBox()
        Me.lblSimSrcViolation = New System.Windows.Forms.Label()
        Me.btnSimClear = New System.Windows.Forms.Button()
        Me.lblSimclr = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cbxSimSuppliers = New System.Windows.Forms.CheckBox()
        Me.cbxSimInTransPts = New System.Windows.Forms.CheckBox()
        Me.cbxSimWhses = New System.Windows.Forms.CheckBox()
        Me.lblSimTrans = New System.Windows.Forms.Label()
        Me.lblSimPrdt = New System.Windows.Forms.Label()
        Me.lblSimInv = New System.Windows.Forms.Label()
        Me.lblSimWhs = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblSimDCs = New System.Windows.Forms.Label()
        Me.lblSimCustomers = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblSimSolutionCost = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.grpOptimum = New System.Windows.Forms.GroupBox()
        Me.OptChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cbxOptDCViolation = New System.Windows.Forms.CheckBox()
        Me.cbxOptSrcViolation = New System.Windows.Forms.CheckBox()
        Me.lblOptSrcViolation = New System.Windows.Forms.Label()
        Me.btnOptClear = New System.Windows.Forms.Button()
        Me.lblOptclr = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cbxOptSuppliers = New System.Windows.Forms.CheckBox()
        Me.cbxOptInTransPts = New System.Windows.Forms.CheckBox()
        Me.cbxOptWhses = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblOptSolutionCost = New System.Windows.Forms.Label()
        Me.lblOptTrans = New System.Windows.Forms.Label()
        Me.lblOptPrdt = New System.Windows.Forms.Label()
        Me.lblOptInv = New System.Windows.Forms.Label()
        Me.lblOptWhs = New System.Windows.Forms.Label()
        Me.lblOptDCs = New System.Windows.Forms.Label()
        Me.lblOptCustomers = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.grpDataSetComponents = New System.Windows.Forms.GroupBox()
        Me.lblCompareSolutions = New System.Windows.Forms.Label()
        Me.lblExternalRates = New System.Windows.Forms.Label()
        Me.tbxExternalRates = New System.Windows.Forms.Label()
        Me.lblSelectedSites = New System.Windows.Forms.Label()
        Me.tbxSelectedSites = New System.Windows.Forms.Label()
        Me.btnSrv = New System.Windows.Forms.Button()
        Me.btnCO2 = New System.Windows.Forms.Button()
        Me.btnCost = New System.Windows.Forms.Button()
        Me.lblOptCO2 = New System.Windows.Forms.Label()
        Me.lblSimCO2 = New System.Windows.Forms.Label()
        Me.RTBOptCO2 = New System.Windows.Forms.RichTextBox()
        Me.RTBSimCO2 = New System.Windows.Forms.RichTextBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.RTBOptSolution = New System.Windows.Forms.RichTextBox()
        Me.RTBSimSolution = New System.Windows.Forms.RichTextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.RTBOptSrvLevel = New System.Windows.Forms.RichTextBox()
        Me.RTBSimSrvLevel = New System.Windows.Forms.RichTextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.lblVehicleRecords = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblFreightRateRecords = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblSuppliers = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblInTransPts = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblWhseSites = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblDCs = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblCustomerSites = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblChart1_Max = New System.Windows.Forms.Label()
        Me.LBxLannoTro = New System.Windows.Forms.ListBox()
        Me.LBxLabel = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lblDriverSchedule = New System.Windows.Forms.Label()
        Me.DriverList = New System.Windows.Forms.ListBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblRatesMatch = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lbltFactor = New System.Windows.Forms.Label()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.lbl_tSum = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.lbxDiagnostics = New System.Windows.Forms.ListBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblSolutionTime = New System.Windows.Forms.Label()
        Me.lblSeed = New System.Windows.Forms.Label()
        Me.MemoryChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblDelta = New System.Windows.Forms.Label()
        Me.lblModelMemory = New System.Windows.Forms.Label()
        Me.lblAlpha = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lblSkipped = New System.Windows.Forms.Label()
        Me.lbldone = New System.Windows.Forms.Label()
        Me.btnDeleteThisSite = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.btnDispatch = New System.Windows.Forms.Button()
        Me.btnTextLeft = New System.Windows.Forms.Button()
        Me.btnTextRight = New System.Windows.Forms.Button()
        Me.tbxTargetStop = New System.Windows.Forms.TextBox()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.AnalyticsChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.lblChart1_YAxis = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.lblChart2_YAxis = New System.Windows.Forms.Label()
        Me.AnalyticsChart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblChart2_Max = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.lblChart2 = New System.Windows.Forms.Label()
        Me.lblChart1 = New System.Windows.Forms.Label()
        Me.lblChart3 = New System.Windows.Forms.Label()
        Me.lblChart3_Max = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.lblChart3_YAxis = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.AnalyticsChart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.tabMetrics = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.txtAnalysis = New System.Windows.Forms.TextBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.txtMetricDescriptions = New System.Windows.Forms.TextBox()
        Me.ChartMetrics = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.btnSaveMetrics = New System.Windows.Forms.Button()
        Me.lblChartMetrics = New System.Windows.Forms.Label()
        Me.tbxSCSSize1 = New System.Windows.Forms.TextBox()
        Me.lblService = New System.Windows.Forms.Label()
        Me.lblAverageCost = New System.Windows.Forms.Label()
        Me.tbxSCSQuantity1 = New System.Windows.Forms.TextBox()
        Me.SiteChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.tbxSiteCost = New System.Windows.Forms.TextBox()
        Me.tbxSiteQuantity = New System.Windows.Forms.TextBox()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.SiteChart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tbxSiteChart3 = New System.Windows.Forms.TextBox()
        Me.btnSavings = New System.Windows.Forms.Button()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.btnMoveEditResults = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnPopUpProximityMap = New System.Windows.Forms.Button()
        Me.btnMoveAnalytics = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.lblpnlEditDemandLatLong = New System.Windows.Forms.Label()
        Me.lblpnlEditDemandMode = New System.Windows.Forms.Label()
        Me.btnPin = New System.Windows.Forms.Button()
        Me.pnlOptimizationServiceLevel = New System.Windows.Forms.Panel()
        Me.lblOptSvclvl4 = New System.Windows.Forms.Label()
        Me.lblOptSvcLvl3 = New System.Windows.Forms.Label()
        Me.lblOptSvcLvl2 = New System.Windows.Forms.Label()
        Me.lblOptSvcLvl1 = New System.Windows.Forms.Label()
        Me.OptChartService = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pnlSimulationServiceLevel = New System.Windows.Forms.Panel()
        Me.lblSimSvcLvl4 = New System.Windows.Forms.Label()
        Me.lblSimSvcLvl3 = New System.Windows.Forms.Label()
        Me.lblSimSvcLvl2 = New System.Windows.Forms.Label()
        Me.lblSimSvcLvl1 = New System.Windows.Forms.Label()
        Me.SimChartService = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.lblSimSvcLvl0 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblOptSvcLvl0 = New System.Windows.Forms.Label()
        Me.ScaleBar = New System.Windows.Forms.TrackBar()
        Me.txtEditTotal = New System.Windows.Forms.TextBox()
        Me.tbxEditDemandRegion = New System.Windows.Forms.TextBox()
        Me.txtEditQuantity5 = New System.Windows.Forms.TextBox()
        Me.txtEditQuantity4 = New System.Windows.Forms.TextBox()
        Me.txtEditQuantity3 = New System.Windows.Forms.TextBox()
        Me.txtEditQuantity2 = New System.Windows.Forms.TextBox()
        Me.txtEditQuantity1 = New System.Windows.Forms.TextBox()
        Me.lblA = New System.Windows.Forms.Label()
        Me.cbxStopType = New System.Windows.Forms.ComboBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.btnPopUpMaps = New System.Windows.Forms.Button()
        Me.SiteChart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.wbsitestatistics = New System.Windows.Forms.WebBrowser()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlMetrics = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.lblUtil5 = New System.Windows.Forms.Label()
        Me.lblUtil4 = New System.Windows.Forms.Label()
        Me.lblUtil3 = New System.Windows.Forms.Label()
        Me.lblUtil2 = New System.Windows.Forms.Label()
        Me.lblUtil1 = New System.Windows.Forms.Label()
        Me.lblUtilTotal = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.tbScale = New System.Windows.Forms.TextBox()
        Me.btnGraphRefresh = New System.Windows.Forms.Button()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.btnGraphClose = New System.Windows.Forms.Button()
        Me.grpStats = New System.Windows.Forms.GroupBox()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.btnClearSelected = New System.Windows.Forms.Button()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.lblLatLong = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.lblChartMetricsXAxis = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.btnDownMetric = New System.Windows.Forms.Button()
        Me.btnUpMetric = New System.Windows.Forms.Button()
        Me.DownMetrics = New System.Windows.Forms.Button()
        Me.UpMetrics = New System.Windows.Forms.Button()
        Me.btnCreateNewRoute = New System.Windows.Forms.Button()
        Me.lblCreateNewRoute = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.btnEditDetails = New System.Windows.Forms.Button()
        Me.txtEditSiteName5 = New System.Windows.Forms.TextBox()
        Me.txtEditSiteName4 = New System.Windows.Forms.TextBox()
        Me.txtEditSiteName3 = New System.Windows.Forms.TextBox()
        Me.txtEditSiteName2 = New System.Windows.Forms.TextBox()
        Me.txtEditSiteName1 = New System.Windows.Forms.TextBox()
        Me.lblEditSiteName = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.btnLockSelected = New System.Windows.Forms.Button()
        Me.moveEditDemand = New System.Windows.Forms.Button()
        Me.pbRefreshMaps = New System.Windows.Forms.PictureBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.EventLog2 = New System.Diagnostics.EventLog()
        Me.DriverScheduleChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Drivers = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.tbxEditDemandSiteName = New System.Windows.Forms.TextBox()
        Me.pbPlotRoute = New System.Windows.Forms.PictureBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.pbChangeCarrier = New System.Windows.Forms.PictureBox()
        Me.PBxSites = New System.Windows.Forms.PictureBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.pnlAnalyticsVerticalMask = New System.Windows.Forms.Panel()
        Me.pnlAnalyticsHorizontalMask = New System.Windows.Forms.Panel()
        Me.SiteStatistics = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.tbxSCSQuantity2 = New System.Windows.Forms.TextBox()
        Me.lblTotalCost = New System.Windows.Forms.Label()
        Me.lblSiteCost = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.lblTotalService = New System.Windows.Forms.Label()
        Me.lblSiteService = New System.Windows.Forms.Label()
        Me.tbxSCSSize2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gbxEditMore = New System.Windows.Forms.GroupBox()
        Me.OptAlternativeSolutionsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.SimAlternativeSolutionsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblSimCapMaximum = New System.Windows.Forms.Label()
        Me.lblOptCapMaximum = New System.Windows.Forms.Label()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.pnlGraph.SuspendLayout()
        Me.grpAnalysis.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpAnalytics.SuspendLayout()
        Me.grpMonitor.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlEditBorder.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.pnlEditDemand.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.tabEdits.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.AnalyticsScreen.SuspendLayout()
        Me.TabPage0.SuspendLayout()
        Me.pnlSimulationMetrics.SuspendLayout()
        Me.pnlOptimizationMetrics.SuspendLayout()
        Me.pnlDataMetrics.SuspendLayout()
        Me.grpSimSolution.SuspendLayout()
        Me.grpOptimum.SuspendLayout()
        Me.grpDataSetComponents.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.tabMetrics.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.pnlOptimizationServiceLevel.SuspendLayout()
        Me.pnlSimulationServiceLevel.SuspendLayout()
        Me.pnlMetrics.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.grpStats.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.pnlAnalyticsVerticalMask.SuspendLayout()
        Me.pnlAnalyticsHorizontalMask.SuspendLayout()
        Me.SiteStatistics.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbxEditMore.SuspendLayout()
        CType(Me.SimChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoryChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnalyticsChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnalyticsChart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnalyticsChart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartMetrics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SiteChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SiteChart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptChartService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimChartService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SiteChart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DriverScheduleChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptAlternativeSolutionsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimAlternativeSolutionsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SiteLocationBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._LS_DataDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventLog2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScaleBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxRefreshRoutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRefreshMaps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPlotRoute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChangeCarrier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBxSites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstSites
        '
        Me.lstSites.Location = New System.Drawing.Point(1, 55)
        Me.lstSites.Name = "lstSites"
        Me.lstSites.FormattingEnabled = True
        Me.lstSites.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSites.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSites.DisplayMember = "DisplayName"
        Me.lstSites.HorizontalScrollbar = True
        Me.lstSites.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSites.Size = New System.Drawing.Size(900, 430)
        Me.lstSites.TabIndex = 0
        '
        'btnShowDetails
        '
        Me.btnShowDetails.Location = New System.Drawing.Point(465, 5)
        Me.btnShowDetails.Name = "btnShowDetails"
        Me.btnShowDetails.Size = New System.Drawing.Size(60, 23)
        Me.btnShowDetails.TabIndex = 1
        Me.btnShowDetails.Text = "Details"
        Me.btnShowDetails.UseVisualStyleBackColor = True
        '
        'btnDeleteSelected
        '
        Me.btnDeleteSelected.Location = New System.Drawing.Point(598, 5)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteSelected.TabIndex = 2
        Me.btnDeleteSelected.Text = "Delete"
        Me.btnDeleteSelected.UseVisualStyleBackColor = True
        '
        'SiteLocationBindingSource
        '
        Me.SiteLocationBindingSource.DataMember = "SiteLocation"
        Me.SiteLocationBindingSource.DataSource = Me._LS_DataDataSet
        '
        '_LS_DataDataSet
        '
        Me._LS_DataDataSet.DataSetName = "Database1DataSet"
        Me._LS_DataDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SiteLocationTableAdapter
        '
        '
        'txtSiteList
        '
        Me.txtSiteList.Location = New System.Drawing.Point(1, 32)
        Me.txtSiteList.Name = "txtSiteList"
        Me.txtSiteList.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiteList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSiteList.Size = New System.Drawing.Size(900, 20)
        Me.txtSiteList.TabIndex = 3
        '
        'pnlGraph
        '
        Me.pnlGraph.Controls.Add(Me.pbRefreshMaps)
        Me.pnlGraph.Controls.Add(Me.lblLatLong)
        Me.pnlGraph.Controls.Add(Me.btnGraphClose)
        Me.pnlGraph.Controls.Add(Me.Label120)
        Me.pnlGraph.Controls.Add(Me.Label121)
        Me.pnlGraph.Controls.Add(Me.Label122)
        Me.pnlGraph.Controls.Add(Me.Label119)
        Me.pnlGraph.Controls.Add(Me.btnGraphRefresh)
        Me.pnlGraph.Controls.Add(Me.tbScale)
        Me.pnlGraph.Controls.Add(Me.btnPopUpMaps)
        Me.pnlGraph.Controls.Add(Me.ScaleBar)
        Me.pnlGraph.Controls.Add(Me.btnPopUpProximityMap)
        Me.pnlGraph.Controls.Add(Me.Label26)
        Me.pnlGraph.Controls.Add(Me.lblInbCost)
        Me.pnlGraph.Controls.Add(Me.radOutboundProximity)
        Me.pnlGraph.Controls.Add(Me.radInOutbProximity)
        Me.pnlGraph.Controls.Add(Me.btnPlot)
        Me.pnlGraph.Controls.Add(Me.Label162)
        Me.pnlGraph.Controls.Add(Me.Label163)
        Me.pnlGraph.Controls.Add(Me.Label164)
        Me.pnlGraph.Controls.Add(Me.Label165)
        Me.pnlGraph.Controls.Add(Me.Label166)
        Me.pnlGraph.Controls.Add(Me.Label167)
        Me.pnlGraph.Controls.Add(Me.lblGraphW1)
        Me.pnlGraph.Controls.Add(Me.lblGraphW2)
        Me.pnlGraph.Controls.Add(Me.lblGraphW3)
        Me.pnlGraph.Controls.Add(Me.lblGraphW4)
        Me.pnlGraph.Controls.Add(Me.lblGraphE1)
        Me.pnlGraph.Controls.Add(Me.lblGraphE2)
        Me.pnlGraph.Controls.Add(Me.lblGraphE3)
        Me.pnlGraph.Controls.Add(Me.lblGraphE4)
        Me.pnlGraph.Controls.Add(Me.lblGraphS1)
        Me.pnlGraph.Controls.Add(Me.lblGraphS2)
        Me.pnlGraph.Controls.Add(Me.lblGraphS3)
        Me.pnlGraph.Controls.Add(Me.lblGraphS4)
        Me.pnlGraph.Controls.Add(Me.lblGraph0)
        Me.pnlGraph.Controls.Add(Me.lblGraphN1)
        Me.pnlGraph.Controls.Add(Me.lblGraphN2)
        Me.pnlGraph.Controls.Add(Me.lblGraphN3)
        Me.pnlGraph.Controls.Add(Me.lblGraphN4)
        Me.pnlGraph.Location = New System.Drawing.Point(910, 35)
        Me.pnlGraph.Name = "pnlGraph"
        Me.pnlGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGraph.Size = New System.Drawing.Size(555, 204)
        Me.pnlGraph.TabIndex = 4
        Me.pnlGraph.Visible = False
        '
        'lblGraphN4
        '
        Me.lblGraphN4.AutoSize = True
        Me.lblGraphN4.Location = New System.Drawing.Point(3, 3)
        Me.lblGraphN4.Name = "lblGraphN4"
        Me.lblGraphN4.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphN4.TabIndex = 0
        Me.lblGraphN4.Text = ""
        '
        'lblGraphN3
        '
        Me.lblGraphN3.AutoSize = True
        Me.lblGraphN3.Location = New System.Drawing.Point(97, 3)
        Me.lblGraphN3.Name = "lblGraphN3"
        Me.lblGraphN3.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphN3.TabIndex = 1
        Me.lblGraphN3.Text = ""
        '
        'lblGraphN2
        '
        Me.lblGraphN2.AutoSize = True
        Me.lblGraphN2.Location = New System.Drawing.Point(191, 3)
        Me.lblGraphN2.Name = "lblGraphN2"
        Me.lblGraphN2.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphN2.TabIndex = 2
        Me.lblGraphN2.Text = ""
        '
        'lblGraphN1
        '
        Me.lblGraphN1.AutoSize = True
        Me.lblGraphN1.Location = New System.Drawing.Point(285, 3)
        Me.lblGraphN1.Name = "lblGraphN1"
        Me.lblGraphN1.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphN1.TabIndex = 3
        Me.lblGraphN1.Text = ""
        '
        'lblGraph0
        '
        Me.lblGraph0.AutoSize = True
        Me.lblGraph0.Location = New System.Drawing.Point(379, 3)
        Me.lblGraph0.Name = "lblGraph0"
        Me.lblGraph0.Size = New System.Drawing.Size(90, 13)
        Me.lblGraph0.TabIndex = 4
        Me.lblGraph0.Text = ""
        '
        'lblGraphS4
        '
        Me.lblGraphS4.AutoSize = True
        Me.lblGraphS4.Location = New System.Drawing.Point(3, 20)
        Me.lblGraphS4.Name = "lblGraphS4"
        Me.lblGraphS4.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphS4.TabIndex = 5
        Me.lblGraphS4.Text = ""
        '
        'lblGraphS3
        '
        Me.lblGraphS3.AutoSize = True
        Me.lblGraphS3.Location = New System.Drawing.Point(97, 20)
        Me.lblGraphS3.Name = "lblGraphS3"
        Me.lblGraphS3.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphS3.TabIndex = 6
        Me.lblGraphS3.Text = ""
        '
        'lblGraphS2
        '
        Me.lblGraphS2.AutoSize = True
        Me.lblGraphS2.Location = New System.Drawing.Point(191, 20)
        Me.lblGraphS2.Name = "lblGraphS2"
        Me.lblGraphS2.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphS2.TabIndex = 7
        Me.lblGraphS2.Text = ""
        '
        'lblGraphS1
        '
        Me.lblGraphS1.AutoSize = True
        Me.lblGraphS1.Location = New System.Drawing.Point(285, 20)
        Me.lblGraphS1.Name = "lblGraphS1"
        Me.lblGraphS1.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphS1.TabIndex = 8
        Me.lblGraphS1.Text = ""
        '
        'lblGraphE4
        '
        Me.lblGraphE4.AutoSize = True
        Me.lblGraphE4.Location = New System.Drawing.Point(379, 20)
        Me.lblGraphE4.Name = "lblGraphE4"
        Me.lblGraphE4.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphE4.TabIndex = 9
        Me.lblGraphE4.Text = ""
        '
        'lblGraphE3
        '
        Me.lblGraphE3.AutoSize = True
        Me.lblGraphE3.Location = New System.Drawing.Point(3, 37)
        Me.lblGraphE3.Name = "lblGraphE3"
        Me.lblGraphE3.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphE3.TabIndex = 10
        Me.lblGraphE3.Text = ""
        '
        'lblGraphE2
        '
        Me.lblGraphE2.AutoSize = True
        Me.lblGraphE2.Location = New System.Drawing.Point(97, 37)
        Me.lblGraphE2.Name = "lblGraphE2"
        Me.lblGraphE2.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphE2.TabIndex = 11
        Me.lblGraphE2.Text = ""
        '
        'lblGraphE1
        '
        Me.lblGraphE1.AutoSize = True
        Me.lblGraphE1.Location = New System.Drawing.Point(191, 37)
        Me.lblGraphE1.Name = "lblGraphE1"
        Me.lblGraphE1.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphE1.TabIndex = 12
        Me.lblGraphE1.Text = ""
        '
        'lblGraphW4
        '
        Me.lblGraphW4.AutoSize = True
        Me.lblGraphW4.Location = New System.Drawing.Point(285, 37)
        Me.lblGraphW4.Name = "lblGraphW4"
        Me.lblGraphW4.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphW4.TabIndex = 13
        Me.lblGraphW4.Text = ""
        '
        'lblGraphW3
        '
        Me.lblGraphW3.AutoSize = True
        Me.lblGraphW3.Location = New System.Drawing.Point(379, 37)
        Me.lblGraphW3.Name = "lblGraphW3"
        Me.lblGraphW3.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphW3.TabIndex = 14
        Me.lblGraphW3.Text = ""
        '
        'lblGraphW2
        '
        Me.lblGraphW2.AutoSize = True
        Me.lblGraphW2.Location = New System.Drawing.Point(3, 54)
        Me.lblGraphW2.Name = "lblGraphW2"
        Me.lblGraphW2.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphW2.TabIndex = 15
        Me.lblGraphW2.Text = ""
        '
        'lblGraphW1
        '
        Me.lblGraphW1.AutoSize = True
        Me.lblGraphW1.Location = New System.Drawing.Point(97, 54)
        Me.lblGraphW1.Name = "lblGraphW1"
        Me.lblGraphW1.Size = New System.Drawing.Size(90, 13)
        Me.lblGraphW1.TabIndex = 16
        Me.lblGraphW1.Text = ""
        '
        'btnAnalysis
        '
        Me.btnAnalysis.Location = New System.Drawing.Point(389, 5)
        Me.btnAnalysis.Name = "btnAnalysis"
        Me.btnAnalysis.Size = New System.Drawing.Size(70, 23)
        Me.btnAnalysis.TabIndex = 5
        Me.btnAnalysis.Text = "Analytics"
        Me.btnAnalysis.UseVisualStyleBackColor = True
        '
        'grpAnalysis
        '
        Me.grpAnalysis.Controls.Add(Me.lblSiteLocationEW)
        Me.grpAnalysis.Controls.Add(Me.lblScale)
        Me.grpAnalysis.Controls.Add(Me.Label1)
        Me.grpAnalysis.Controls.Add(Me.lblSrvRadius)
        Me.grpAnalysis.Controls.Add(Me.lblLeastCost)
        Me.grpAnalysis.Controls.Add(Me.lblSiteLocationNS)
        Me.grpAnalysis.Controls.Add(Me.lblAnalysisSitetxt)
        Me.grpAnalysis.Controls.Add(Me.lblAnalysisSite)
        Me.grpAnalysis.Controls.Add(Me.lblAnalysisSrvArea)
        Me.grpAnalysis.Controls.Add(Me.lblAnalysisCost)
        Me.grpAnalysis.Location = New System.Drawing.Point(910, 243)
        Me.grpAnalysis.Name = "grpAnalysis"
        Me.grpAnalysis.Size = New System.Drawing.Size(476, 54)
        Me.grpAnalysis.TabIndex = 6
        Me.grpAnalysis.Text = "Analysis"
        Me.grpAnalysis.Visible = False
        '
        'lblAnalysisCost
        '
        Me.lblAnalysisCost.AutoSize = True
        Me.lblAnalysisCost.Location = New System.Drawing.Point(3, 18)
        Me.lblAnalysisCost.Name = "lblAnalysisCost"
        Me.lblAnalysisCost.Size = New System.Drawing.Size(90, 13)
        Me.lblAnalysisCost.TabIndex = 0
        Me.lblAnalysisCost.Text = ""
        '
        'lblAnalysisSrvArea
        '
        Me.lblAnalysisSrvArea.AutoSize = True
        Me.lblAnalysisSrvArea.Location = New System.Drawing.Point(97, 18)
        Me.lblAnalysisSrvArea.Name = "lblAnalysisSrvArea"
        Me.lblAnalysisSrvArea.Size = New System.Drawing.Size(90, 13)
        Me.lblAnalysisSrvArea.TabIndex = 1
        Me.lblAnalysisSrvArea.Text = ""
        '
        'lblAnalysisSite
        '
        Me.lblAnalysisSite.AutoSize = True
        Me.lblAnalysisSite.Location = New System.Drawing.Point(191, 18)
        Me.lblAnalysisSite.Name = "lblAnalysisSite"
        Me.lblAnalysisSite.Size = New System.Drawing.Size(90, 13)
        Me.lblAnalysisSite.TabIndex = 2
        Me.lblAnalysisSite.Text = ""
        '
        'lblAnalysisSitetxt
        '
        Me.lblAnalysisSitetxt.AutoSize = True
        Me.lblAnalysisSitetxt.Location = New System.Drawing.Point(285, 18)
        Me.lblAnalysisSitetxt.Name = "lblAnalysisSitetxt"
        Me.lblAnalysisSitetxt.Size = New System.Drawing.Size(90, 13)
        Me.lblAnalysisSitetxt.TabIndex = 3
        Me.lblAnalysisSitetxt.Text = ""
        '
        'lblSiteLocationNS
        '
        Me.lblSiteLocationNS.AutoSize = True
        Me.lblSiteLocationNS.Location = New System.Drawing.Point(379, 18)
        Me.lblSiteLocationNS.Name = "lblSiteLocationNS"
        Me.lblSiteLocationNS.Size = New System.Drawing.Size(90, 13)
        Me.lblSiteLocationNS.TabIndex = 4
        Me.lblSiteLocationNS.Text = ""
        '
        'lblLeastCost
        '
        Me.lblLeastCost.AutoSize = True
        Me.lblLeastCost.Location = New System.Drawing.Point(3, 35)
        Me.lblLeastCost.Name = "lblLeastCost"
        Me.lblLeastCost.Size = New System.Drawing.Size(90, 13)
        Me.lblLeastCost.TabIndex = 5
        Me.lblLeastCost.Text = ""
        '
        'lblSrvRadius
        '
        Me.lblSrvRadius.AutoSize = True
        Me.lblSrvRadius.Location = New System.Drawing.Point(97, 35)
        Me.lblSrvRadius.Name = "lblSrvRadius"
        Me.lblSrvRadius.Size = New System.Drawing.Size(90, 13)
        Me.lblSrvRadius.TabIndex = 6
        Me.lblSrvRadius.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(191, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Label1"
        '
        'lblScale
        '
        Me.lblScale.AutoSize = True
        Me.lblScale.Location = New System.Drawing.Point(285, 35)
        Me.lblScale.Name = "lblScale"
        Me.lblScale.Size = New System.Drawing.Size(90, 13)
        Me.lblScale.TabIndex = 8
        Me.lblScale.Text = ""
        '
        'lblSiteLocationEW
        '
        Me.lblSiteLocationEW.AutoSize = True
        Me.lblSiteLocationEW.Location = New System.Drawing.Point(379, 35)
        Me.lblSiteLocationEW.Name = "lblSiteLocationEW"
        Me.lblSiteLocationEW.Size = New System.Drawing.Size(90, 13)
        Me.lblSiteLocationEW.TabIndex = 9
        Me.lblSiteLocationEW.Text = ""
        '
        'btnAltSites
        '
        Me.btnAltSites.Location = New System.Drawing.Point(677, 5)
        Me.btnAltSites.Name = "btnAltSites"
        Me.btnAltSites.Size = New System.Drawing.Size(75, 23)
        Me.btnAltSites.TabIndex = 7
        Me.btnAltSites.Text = "Alt Sites"
        Me.btnAltSites.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblSize1)
        Me.Panel1.Controls.Add(Me.lblSize2)
        Me.Panel1.Controls.Add(Me.lblSize3)
        Me.Panel1.Controls.Add(Me.lblSize4)
        Me.Panel1.Controls.Add(Me.lblSize5)
        Me.Panel1.Controls.Add(Me.lblSizeTotal)
        Me.Panel1.Location = New System.Drawing.Point(910, 301)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(486, 114)
        Me.Panel1.TabIndex = 8
        '
        'txtTotals
        '
        Me.txtTotals.Location = New System.Drawing.Point(1, 490)
        Me.txtTotals.Name = "txtTotals"
        Me.txtTotals.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotals.Size = New System.Drawing.Size(900, 20)
        Me.txtTotals.TabIndex = 9
        '
        'tsProgress
        '
        Me.tsProgress.Location = New System.Drawing.Point(1, 1)
        Me.tsProgress.Name = "tsProgress"
        Me.tsProgress.Size = New System.Drawing.Size(380, 23)
        Me.tsProgress.TabIndex = 10
        Me.tsProgress.Visible = False
        '
        'lblSizeTotal
        '
        Me.lblSizeTotal.AutoSize = True
        Me.lblSizeTotal.Location = New System.Drawing.Point(3, 3)
        Me.lblSizeTotal.Name = "lblSizeTotal"
        Me.lblSizeTotal.Size = New System.Drawing.Size(90, 13)
        Me.lblSizeTotal.TabIndex = 0
        Me.lblSizeTotal.Text = ""
        '
        'lblSize5
        '
        Me.lblSize5.AutoSize = True
        Me.lblSize5.Location = New System.Drawing.Point(97, 3)
        Me.lblSize5.Name = "lblSize5"
        Me.lblSize5.Size = New System.Drawing.Size(90, 13)
        Me.lblSize5.TabIndex = 1
        Me.lblSize5.Text = ""
        '
        'lblSize4
        '
        Me.lblSize4.AutoSize = True
        Me.lblSize4.Location = New System.Drawing.Point(191, 3)
        Me.lblSize4.Name = "lblSize4"
        Me.lblSize4.Size = New System.Drawing.Size(90, 13)
        Me.lblSize4.TabIndex = 2
        Me.lblSize4.Text = ""
        '
        'lblSize3
        '
        Me.lblSize3.AutoSize = True
        Me.lblSize3.Location = New System.Drawing.Point(285, 3)
        Me.lblSize3.Name = "lblSize3"
        Me.lblSize3.Size = New System.Drawing.Size(90, 13)
        Me.lblSize3.TabIndex = 3
        Me.lblSize3.Text = ""
        '
        'lblSize2
        '
        Me.lblSize2.AutoSize = True
        Me.lblSize2.Location = New System.Drawing.Point(379, 3)
        Me.lblSize2.Name = "lblSize2"
        Me.lblSize2.Size = New System.Drawing.Size(90, 13)
        Me.lblSize2.TabIndex = 4
        Me.lblSize2.Text = ""
        '
        'lblSize1
        '
        Me.lblSize1.AutoSize = True
        Me.lblSize1.Location = New System.Drawing.Point(3, 20)
        Me.lblSize1.Name = "lblSize1"
        Me.lblSize1.Size = New System.Drawing.Size(90, 13)
        Me.lblSize1.TabIndex = 5
        Me.lblSize1.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblCapacity1)
        Me.GroupBox1.Controls.Add(Me.lblCapacity2)
        Me.GroupBox1.Controls.Add(Me.lblCapacity3)
        Me.GroupBox1.Controls.Add(Me.lblCapacity4)
        Me.GroupBox1.Controls.Add(Me.lblCapacity5)
        Me.GroupBox1.Controls.Add(Me.lblCapacityTotal)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(476, 71)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.Text = "Capacity"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(97, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(191, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(285, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(379, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Label3"
        '
        'lblCapacityTotal
        '
        Me.lblCapacityTotal.AutoSize = True
        Me.lblCapacityTotal.Location = New System.Drawing.Point(3, 35)
        Me.lblCapacityTotal.Name = "lblCapacityTotal"
        Me.lblCapacityTotal.Size = New System.Drawing.Size(90, 13)
        Me.lblCapacityTotal.TabIndex = 5
        Me.lblCapacityTotal.Text = ""
        '
        'lblCapacity5
        '
        Me.lblCapacity5.AutoSize = True
        Me.lblCapacity5.Location = New System.Drawing.Point(97, 35)
        Me.lblCapacity5.Name = "lblCapacity5"
        Me.lblCapacity5.Size = New System.Drawing.Size(90, 13)
        Me.lblCapacity5.TabIndex = 6
        Me.lblCapacity5.Text = ""
        '
        'lblCapacity4
        '
        Me.lblCapacity4.AutoSize = True
        Me.lblCapacity4.Location = New System.Drawing.Point(191, 35)
        Me.lblCapacity4.Name = "lblCapacity4"
        Me.lblCapacity4.Size = New System.Drawing.Size(90, 13)
        Me.lblCapacity4.TabIndex = 7
        Me.lblCapacity4.Text = ""
        '
        'lblCapacity3
        '
        Me.lblCapacity3.AutoSize = True
        Me.lblCapacity3.Location = New System.Drawing.Point(285, 35)
        Me.lblCapacity3.Name = "lblCapacity3"
        Me.lblCapacity3.Size = New System.Drawing.Size(90, 13)
        Me.lblCapacity3.TabIndex = 8
        Me.lblCapacity3.Text = ""
        '
        'lblCapacity2
        '
        Me.lblCapacity2.AutoSize = True
        Me.lblCapacity2.Location = New System.Drawing.Point(379, 35)
        Me.lblCapacity2.Name = "lblCapacity2"
        Me.lblCapacity2.Size = New System.Drawing.Size(90, 13)
        Me.lblCapacity2.TabIndex = 9
        Me.lblCapacity2.Text = ""
        '
        'lblCapacity1
        '
        Me.lblCapacity1.AutoSize = True
        Me.lblCapacity1.Location = New System.Drawing.Point(3, 52)
        Me.lblCapacity1.Name = "lblCapacity1"
        Me.lblCapacity1.Size = New System.Drawing.Size(90, 13)
        Me.lblCapacity1.TabIndex = 10
        Me.lblCapacity1.Text = ""
        '
        'grpAnalytics
        '
        Me.grpAnalytics.Location = New System.Drawing.Point(1400, 301)
        Me.grpAnalytics.Name = "grpAnalytics"
        Me.grpAnalytics.Size = New System.Drawing.Size(60, 40)
        Me.grpAnalytics.TabIndex = 11
        Me.grpAnalytics.Text = "Analytics"
        Me.grpAnalytics.Visible = False
        '
        'grpMonitor
        '
        Me.grpMonitor.Controls.Add(Me.AnalyticsScreen)
        Me.grpMonitor.Controls.Add(Me.Panel10)
        Me.grpMonitor.Controls.Add(Me.Panel9)
        Me.grpMonitor.Location = New System.Drawing.Point(295, 0)
        Me.grpMonitor.Name = "grpMonitor"
        Me.grpMonitor.Size = New System.Drawing.Size(606, 1473)
        Me.grpMonitor.TabIndex = 12
        Me.grpMonitor.Text = "Monitor"
        Me.grpMonitor.Visible = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label74)
        Me.Panel9.Controls.Add(Me.PictureBox5)
        Me.Panel9.Controls.Add(Me.Button6)
        Me.Panel9.Controls.Add(Me.Button5)
        Me.Panel9.Location = New System.Drawing.Point(3, 18)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(286, 33)
        Me.Panel9.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(3, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(82, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(161, 3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox5.TabIndex = 2
        Me.PictureBox5.TabStop = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(189, 3)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(90, 13)
        Me.Label74.TabIndex = 3
        Me.Label74.Text = "Label74"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btnMoveAnalytics)
        Me.Panel10.Controls.Add(Me.Label75)
        Me.Panel10.Location = New System.Drawing.Point(293, 18)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(179, 32)
        Me.Panel10.TabIndex = 1
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(3, 3)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(90, 13)
        Me.Label75.TabIndex = 0
        Me.Label75.Text = "Label75"
        '
        'pbRefresh
        '
        Me.pbRefresh.Location = New System.Drawing.Point(760, 4)
        Me.pbRefresh.Name = "pbRefresh"
        Me.pbRefresh.Size = New System.Drawing.Size(24, 24)
        Me.pbRefresh.TabIndex = 13
        Me.pbRefresh.TabStop = False
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(191, 54)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(90, 13)
        Me.Label167.TabIndex = 17
        Me.Label167.Text = "Label167"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(285, 54)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(90, 13)
        Me.Label166.TabIndex = 18
        Me.Label166.Text = "Label166"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(379, 54)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(90, 13)
        Me.Label165.TabIndex = 19
        Me.Label165.Text = "Label165"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(3, 71)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(90, 13)
        Me.Label164.TabIndex = 20
        Me.Label164.Text = "Label164"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(97, 71)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(90, 13)
        Me.Label163.TabIndex = 21
        Me.Label163.Text = "Label163"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(191, 71)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(90, 13)
        Me.Label162.TabIndex = 22
        Me.Label162.Text = "Label162"
        '
        'btnPlot
        '
        Me.btnPlot.Location = New System.Drawing.Point(285, 71)
        Me.btnPlot.Name = "btnPlot"
        Me.btnPlot.Size = New System.Drawing.Size(75, 23)
        Me.btnPlot.TabIndex = 23
        Me.btnPlot.Text = "Plot"
        Me.btnPlot.UseVisualStyleBackColor = True
        '
        'radInOutbProximity
        '
        Me.radInOutbProximity.Location = New System.Drawing.Point(364, 71)
        Me.radInOutbProximity.Name = "radInOutbProximity"
        Me.radInOutbProximity.AutoSize = True
        Me.radInOutbProximity.Size = New System.Drawing.Size(40, 17)
        Me.radInOutbProximity.TabIndex = 24
        Me.radInOutbProximity.Text = "In/Outbound"
        Me.radInOutbProximity.UseVisualStyleBackColor = True
        '
        'radOutboundProximity
        '
        Me.radOutboundProximity.Location = New System.Drawing.Point(408, 71)
        Me.radOutboundProximity.Name = "radOutboundProximity"
        Me.radOutboundProximity.AutoSize = True
        Me.radOutboundProximity.Size = New System.Drawing.Size(40, 17)
        Me.radOutboundProximity.TabIndex = 25
        Me.radOutboundProximity.Text = "Outbound"
        Me.radOutboundProximity.UseVisualStyleBackColor = True
        '
        'lblInbCost
        '
        Me.lblInbCost.AutoSize = True
        Me.lblInbCost.Location = New System.Drawing.Point(452, 71)
        Me.lblInbCost.Name = "lblInbCost"
        Me.lblInbCost.Size = New System.Drawing.Size(90, 13)
        Me.lblInbCost.TabIndex = 26
        Me.lblInbCost.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 98)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 13)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "Label26"
        '
        'btnCloseSelectedSite
        '
        Me.btnCloseSelectedSite.Location = New System.Drawing.Point(3, 3)
        Me.btnCloseSelectedSite.Name = "btnCloseSelectedSite"
        Me.btnCloseSelectedSite.Size = New System.Drawing.Size(75, 23)
        Me.btnCloseSelectedSite.TabIndex = 0
        Me.btnCloseSelectedSite.Text = "Close"
        Me.btnCloseSelectedSite.UseVisualStyleBackColor = True
        '
        'btnEditSave
        '
        Me.btnEditSave.Location = New System.Drawing.Point(82, 3)
        Me.btnEditSave.Name = "btnEditSave"
        Me.btnEditSave.Size = New System.Drawing.Size(75, 23)
        Me.btnEditSave.TabIndex = 1
        Me.btnEditSave.Text = "Save"
        Me.btnEditSave.UseVisualStyleBackColor = True
        '
        'chboxSelectDemand
        '
        Me.chboxSelectDemand.Location = New System.Drawing.Point(161, 3)
        Me.chboxSelectDemand.Name = "chboxSelectDemand"
        Me.chboxSelectDemand.AutoSize = True
        Me.chboxSelectDemand.Size = New System.Drawing.Size(90, 17)
        Me.chboxSelectDemand.TabIndex = 2
        Me.chboxSelectDemand.Text = "Select"
        Me.chboxSelectDemand.UseVisualStyleBackColor = True
        '
        'pnlEditBorder
        '
        Me.pnlEditBorder.Controls.Add(Me.lblA)
        Me.pnlEditBorder.Controls.Add(Me.txtEditQuantity1)
        Me.pnlEditBorder.Controls.Add(Me.txtEditQuantity2)
        Me.pnlEditBorder.Controls.Add(Me.txtEditQuantity3)
        Me.pnlEditBorder.Controls.Add(Me.txtEditQuantity4)
        Me.pnlEditBorder.Controls.Add(Me.txtEditQuantity5)
        Me.pnlEditBorder.Controls.Add(Me.tbxEditDemandRegion)
        Me.pnlEditBorder.Controls.Add(Me.txtEditTotal)
        Me.pnlEditBorder.Controls.Add(Me.lblEditQuantity)
        Me.pnlEditBorder.Controls.Add(Me.lblEditTotalAtoE)
        Me.pnlEditBorder.Controls.Add(Me.txtEditPrdt1)
        Me.pnlEditBorder.Controls.Add(Me.txtEditPrdt2)
        Me.pnlEditBorder.Controls.Add(Me.txtEditPrdt3)
        Me.pnlEditBorder.Controls.Add(Me.txtEditPrdt4)
        Me.pnlEditBorder.Controls.Add(Me.txtEditPrdt5)
        Me.pnlEditBorder.Controls.Add(Me.txtEditTrans1)
        Me.pnlEditBorder.Controls.Add(Me.txtEditTrans2)
        Me.pnlEditBorder.Controls.Add(Me.txtEditTrans3)
        Me.pnlEditBorder.Controls.Add(Me.txtEditTrans4)
        Me.pnlEditBorder.Controls.Add(Me.txtEditTrans5)
        Me.pnlEditBorder.Controls.Add(Me.txtEditNewSiteName1)
        Me.pnlEditBorder.Controls.Add(Me.txtEditNewSiteName2)
        Me.pnlEditBorder.Controls.Add(Me.txtEditNewSiteName3)
        Me.pnlEditBorder.Controls.Add(Me.txtEditNewSiteName4)
        Me.pnlEditBorder.Controls.Add(Me.txtEditNewSiteName5)
        Me.pnlEditBorder.Controls.Add(Me.lblEditPrdt)
        Me.pnlEditBorder.Controls.Add(Me.lblEditTrans)
        Me.pnlEditBorder.Controls.Add(Me.lblEditNewSiteName)
        Me.pnlEditBorder.Controls.Add(Me.lblCapacityEdit)
        Me.pnlEditBorder.Controls.Add(Me.Button9)
        Me.pnlEditBorder.Controls.Add(Me.Button10)
        Me.pnlEditBorder.Controls.Add(Me.Button11)
        Me.pnlEditBorder.Controls.Add(Me.Button12)
        Me.pnlEditBorder.Controls.Add(Me.Button13)
        Me.pnlEditBorder.Controls.Add(Me.lblB)
        Me.pnlEditBorder.Controls.Add(Me.lblC)
        Me.pnlEditBorder.Controls.Add(Me.lblD)
        Me.pnlEditBorder.Controls.Add(Me.lblE)
        Me.pnlEditBorder.Controls.Add(Me.Button15)
        Me.pnlEditBorder.Location = New System.Drawing.Point(3, 30)
        Me.pnlEditBorder.Name = "pnlEditBorder"
        Me.pnlEditBorder.Size = New System.Drawing.Size(540, 203)
        Me.pnlEditBorder.TabIndex = 3
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(3, 3)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 23)
        Me.Button15.TabIndex = 0
        Me.Button15.Text = "Button15"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'lblE
        '
        Me.lblE.AutoSize = True
        Me.lblE.Location = New System.Drawing.Point(82, 3)
        Me.lblE.Name = "lblE"
        Me.lblE.Size = New System.Drawing.Size(90, 13)
        Me.lblE.TabIndex = 1
        Me.lblE.Text = ""
        '
        'lblD
        '
        Me.lblD.AutoSize = True
        Me.lblD.Location = New System.Drawing.Point(176, 3)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(90, 13)
        Me.lblD.TabIndex = 2
        Me.lblD.Text = ""
        '
        'lblC
        '
        Me.lblC.AutoSize = True
        Me.lblC.Location = New System.Drawing.Point(270, 3)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(90, 13)
        Me.lblC.TabIndex = 3
        Me.lblC.Text = ""
        '
        'lblB
        '
        Me.lblB.AutoSize = True
        Me.lblB.Location = New System.Drawing.Point(364, 3)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(90, 13)
        Me.lblB.TabIndex = 4
        Me.lblB.Text = ""
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(458, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 23)
        Me.Button13.TabIndex = 5
        Me.Button13.Text = "Button13"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(3, 30)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 6
        Me.Button12.Text = "Button12"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(82, 30)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 7
        Me.Button11.Text = "Button11"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(161, 30)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 8
        Me.Button10.Text = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(240, 30)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 9
        Me.Button9.Text = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'lblCapacityEdit
        '
        Me.lblCapacityEdit.AutoSize = True
        Me.lblCapacityEdit.Location = New System.Drawing.Point(319, 30)
        Me.lblCapacityEdit.Name = "lblCapacityEdit"
        Me.lblCapacityEdit.Size = New System.Drawing.Size(90, 13)
        Me.lblCapacityEdit.TabIndex = 10
        Me.lblCapacityEdit.Text = ""
        '
        'lblEditNewSiteName
        '
        Me.lblEditNewSiteName.AutoSize = True
        Me.lblEditNewSiteName.Location = New System.Drawing.Point(413, 30)
        Me.lblEditNewSiteName.Name = "lblEditNewSiteName"
        Me.lblEditNewSiteName.Size = New System.Drawing.Size(90, 13)
        Me.lblEditNewSiteName.TabIndex = 11
        Me.lblEditNewSiteName.Text = ""
        '
        'lblEditTrans
        '
        Me.lblEditTrans.AutoSize = True
        Me.lblEditTrans.Location = New System.Drawing.Point(3, 57)
        Me.lblEditTrans.Name = "lblEditTrans"
        Me.lblEditTrans.Size = New System.Drawing.Size(90, 13)
        Me.lblEditTrans.TabIndex = 12
        Me.lblEditTrans.Text = ""
        '
        'lblEditPrdt
        '
        Me.lblEditPrdt.AutoSize = True
        Me.lblEditPrdt.Location = New System.Drawing.Point(97, 57)
        Me.lblEditPrdt.Name = "lblEditPrdt"
        Me.lblEditPrdt.Size = New System.Drawing.Size(90, 13)
        Me.lblEditPrdt.TabIndex = 13
        Me.lblEditPrdt.Text = ""
        '
        'txtEditNewSiteName5
        '
        Me.txtEditNewSiteName5.Location = New System.Drawing.Point(191, 57)
        Me.txtEditNewSiteName5.Name = "txtEditNewSiteName5"
        Me.txtEditNewSiteName5.Size = New System.Drawing.Size(100, 20)
        Me.txtEditNewSiteName5.TabIndex = 14
        '
        'txtEditNewSiteName4
        '
        Me.txtEditNewSiteName4.Location = New System.Drawing.Point(295, 57)
        Me.txtEditNewSiteName4.Name = "txtEditNewSiteName4"
        Me.txtEditNewSiteName4.Size = New System.Drawing.Size(100, 20)
        Me.txtEditNewSiteName4.TabIndex = 15
        '
        'txtEditNewSiteName3
        '
        Me.txtEditNewSiteName3.Location = New System.Drawing.Point(399, 57)
        Me.txtEditNewSiteName3.Name = "txtEditNewSiteName3"
        Me.txtEditNewSiteName3.Size = New System.Drawing.Size(100, 20)
        Me.txtEditNewSiteName3.TabIndex = 16
        '
        'txtEditNewSiteName2
        '
        Me.txtEditNewSiteName2.Location = New System.Drawing.Point(3, 81)
        Me.txtEditNewSiteName2.Name = "txtEditNewSiteName2"
        Me.txtEditNewSiteName2.Size = New System.Drawing.Size(100, 20)
        Me.txtEditNewSiteName2.TabIndex = 17
        '
        'txtEditNewSiteName1
        '
        Me.txtEditNewSiteName1.Location = New System.Drawing.Point(107, 81)
        Me.txtEditNewSiteName1.Name = "txtEditNewSiteName1"
        Me.txtEditNewSiteName1.Size = New System.Drawing.Size(100, 20)
        Me.txtEditNewSiteName1.TabIndex = 18
        '
        'txtEditTrans5
        '
        Me.txtEditTrans5.Location = New System.Drawing.Point(211, 81)
        Me.txtEditTrans5.Name = "txtEditTrans5"
        Me.txtEditTrans5.Size = New System.Drawing.Size(100, 20)
        Me.txtEditTrans5.TabIndex = 19
        '
        'txtEditTrans4
        '
        Me.txtEditTrans4.Location = New System.Drawing.Point(315, 81)
        Me.txtEditTrans4.Name = "txtEditTrans4"
        Me.txtEditTrans4.Size = New System.Drawing.Size(100, 20)
        Me.txtEditTrans4.TabIndex = 20
        '
        'txtEditTrans3
        '
        Me.txtEditTrans3.Location = New System.Drawing.Point(419, 81)
        Me.txtEditTrans3.Name = "txtEditTrans3"
        Me.txtEditTrans3.Size = New System.Drawing.Size(100, 20)
        Me.txtEditTrans3.TabIndex = 21
        '
        'txtEditTrans2
        '
        Me.txtEditTrans2.Location = New System.Drawing.Point(3, 105)
        Me.txtEditTrans2.Name = "txtEditTrans2"
        Me.txtEditTrans2.Size = New System.Drawing.Size(100, 20)
        Me.txtEditTrans2.TabIndex = 22
        '
        'txtEditTrans1
        '
        Me.txtEditTrans1.Location = New System.Drawing.Point(107, 105)
        Me.txtEditTrans1.Name = "txtEditTrans1"
        Me.txtEditTrans1.Size = New System.Drawing.Size(100, 20)
        Me.txtEditTrans1.TabIndex = 23
        '
        'txtEditPrdt5
        '
        Me.txtEditPrdt5.Location = New System.Drawing.Point(211, 105)
        Me.txtEditPrdt5.Name = "txtEditPrdt5"
        Me.txtEditPrdt5.Size = New System.Drawing.Size(100, 20)
        Me.txtEditPrdt5.TabIndex = 24
        '
        'txtEditPrdt4
        '
        Me.txtEditPrdt4.Location = New System.Drawing.Point(315, 105)
        Me.txtEditPrdt4.Name = "txtEditPrdt4"
        Me.txtEditPrdt4.Size = New System.Drawing.Size(100, 20)
        Me.txtEditPrdt4.TabIndex = 25
        '
        'txtEditPrdt3
        '
        Me.txtEditPrdt3.Location = New System.Drawing.Point(419, 105)
        Me.txtEditPrdt3.Name = "txtEditPrdt3"
        Me.txtEditPrdt3.Size = New System.Drawing.Size(100, 20)
        Me.txtEditPrdt3.TabIndex = 26
        '
        'txtEditPrdt2
        '
        Me.txtEditPrdt2.Location = New System.Drawing.Point(3, 129)
        Me.txtEditPrdt2.Name = "txtEditPrdt2"
        Me.txtEditPrdt2.Size = New System.Drawing.Size(100, 20)
        Me.txtEditPrdt2.TabIndex = 27
        '
        'txtEditPrdt1
        '
        Me.txtEditPrdt1.Location = New System.Drawing.Point(107, 129)
        Me.txtEditPrdt1.Name = "txtEditPrdt1"
        Me.txtEditPrdt1.Size = New System.Drawing.Size(100, 20)
        Me.txtEditPrdt1.TabIndex = 28
        '
        'lblEditTotalAtoE
        '
        Me.lblEditTotalAtoE.AutoSize = True
        Me.lblEditTotalAtoE.Location = New System.Drawing.Point(211, 129)
        Me.lblEditTotalAtoE.Name = "lblEditTotalAtoE"
        Me.lblEditTotalAtoE.Size = New System.Drawing.Size(90, 13)
        Me.lblEditTotalAtoE.TabIndex = 29
        Me.lblEditTotalAtoE.Text = ""
        '
        'lblEditQuantity
        '
        Me.lblEditQuantity.AutoSize = True
        Me.lblEditQuantity.Location = New System.Drawing.Point(305, 129)
        Me.lblEditQuantity.Name = "lblEditQuantity"
        Me.lblEditQuantity.Size = New System.Drawing.Size(90, 13)
        Me.lblEditQuantity.TabIndex = 30
        Me.lblEditQuantity.Text = ""
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnEditPlot)
        Me.Panel7.Controls.Add(Me.btnEditMore)
        Me.Panel7.Controls.Add(Me.tbxLatitude)
        Me.Panel7.Controls.Add(Me.tbxLongitude)
        Me.Panel7.Controls.Add(Me.lblEditCity)
        Me.Panel7.Controls.Add(Me.btnEditCloseX)
        Me.Panel7.Controls.Add(Me.btnEditMin)
        Me.Panel7.Location = New System.Drawing.Point(3, 237)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(545, 59)
        Me.Panel7.TabIndex = 4
        '
        'btnEditMin
        '
        Me.btnEditMin.Location = New System.Drawing.Point(3, 3)
        Me.btnEditMin.Name = "btnEditMin"
        Me.btnEditMin.Size = New System.Drawing.Size(75, 23)
        Me.btnEditMin.TabIndex = 0
        Me.btnEditMin.Text = "_"
        Me.btnEditMin.UseVisualStyleBackColor = True
        '
        'btnEditCloseX
        '
        Me.btnEditCloseX.Location = New System.Drawing.Point(82, 3)
        Me.btnEditCloseX.Name = "btnEditCloseX"
        Me.btnEditCloseX.Size = New System.Drawing.Size(75, 23)
        Me.btnEditCloseX.TabIndex = 1
        Me.btnEditCloseX.Text = "X"
        Me.btnEditCloseX.UseVisualStyleBackColor = True
        '
        'lblEditCity
        '
        Me.lblEditCity.AutoSize = True
        Me.lblEditCity.Location = New System.Drawing.Point(161, 3)
        Me.lblEditCity.Name = "lblEditCity"
        Me.lblEditCity.Size = New System.Drawing.Size(90, 13)
        Me.lblEditCity.TabIndex = 2
        Me.lblEditCity.Text = ""
        '
        'tbxLongitude
        '
        Me.tbxLongitude.Location = New System.Drawing.Point(255, 3)
        Me.tbxLongitude.Name = "tbxLongitude"
        Me.tbxLongitude.Size = New System.Drawing.Size(100, 20)
        Me.tbxLongitude.TabIndex = 3
        '
        'tbxLatitude
        '
        Me.tbxLatitude.Location = New System.Drawing.Point(359, 3)
        Me.tbxLatitude.Name = "tbxLatitude"
        Me.tbxLatitude.Size = New System.Drawing.Size(100, 20)
        Me.tbxLatitude.TabIndex = 4
        '
        'btnEditMore
        '
        Me.btnEditMore.Location = New System.Drawing.Point(463, 3)
        Me.btnEditMore.Name = "btnEditMore"
        Me.btnEditMore.Size = New System.Drawing.Size(75, 23)
        Me.btnEditMore.TabIndex = 5
        Me.btnEditMore.Text = "More"
        Me.btnEditMore.UseVisualStyleBackColor = True
        '
        'btnEditPlot
        '
        Me.btnEditPlot.Location = New System.Drawing.Point(3, 30)
        Me.btnEditPlot.Name = "btnEditPlot"
        Me.btnEditPlot.Size = New System.Drawing.Size(75, 23)
        Me.btnEditPlot.TabIndex = 6
        Me.btnEditPlot.Text = "Plot"
        Me.btnEditPlot.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.Location = New System.Drawing.Point(3, 300)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(60, 40)
        Me.Panel14.TabIndex = 5
        '
        'pnlEditDemand
        '
        Me.pnlEditDemand.Controls.Add(Me.gbxEditMore)
        Me.pnlEditDemand.Controls.Add(Me.tbxEditDemandSiteName)
        Me.pnlEditDemand.Controls.Add(Me.moveEditDemand)
        Me.pnlEditDemand.Controls.Add(Me.Panel23)
        Me.pnlEditDemand.Controls.Add(Me.cbxStopType)
        Me.pnlEditDemand.Controls.Add(Me.btnPin)
        Me.pnlEditDemand.Controls.Add(Me.lblpnlEditDemandMode)
        Me.pnlEditDemand.Controls.Add(Me.lblpnlEditDemandLatLong)
        Me.pnlEditDemand.Controls.Add(Me.lblpnlEditDemandRegion)
        Me.pnlEditDemand.Controls.Add(Me.txtEditDemandMode)
        Me.pnlEditDemand.Controls.Add(Me.Panel14)
        Me.pnlEditDemand.Controls.Add(Me.Panel7)
        Me.pnlEditDemand.Controls.Add(Me.pnlEditBorder)
        Me.pnlEditDemand.Controls.Add(Me.chboxSelectDemand)
        Me.pnlEditDemand.Controls.Add(Me.btnEditSave)
        Me.pnlEditDemand.Controls.Add(Me.btnCloseSelectedSite)
        Me.pnlEditDemand.Location = New System.Drawing.Point(910, 1896)
        Me.pnlEditDemand.Name = "pnlEditDemand"
        Me.pnlEditDemand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEditDemand.Size = New System.Drawing.Size(555, 478)
        Me.pnlEditDemand.TabIndex = 14
        Me.pnlEditDemand.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lblSelectedSite)
        Me.Panel8.Controls.Add(Me.PictureBox4)
        Me.Panel8.Controls.Add(Me.Button3)
        Me.Panel8.Controls.Add(Me.Button4)
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(286, 33)
        Me.Panel8.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(3, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(82, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(161, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.TabIndex = 2
        Me.PictureBox4.TabStop = False
        '
        'lblSelectedSite
        '
        Me.lblSelectedSite.AutoSize = True
        Me.lblSelectedSite.Location = New System.Drawing.Point(189, 3)
        Me.lblSelectedSite.Name = "lblSelectedSite"
        Me.lblSelectedSite.Size = New System.Drawing.Size(90, 13)
        Me.lblSelectedSite.TabIndex = 3
        Me.lblSelectedSite.Text = ""
        '
        'pnlEdit
        '
        Me.pnlEdit.Controls.Add(Me.btnMoveEditResults)
        Me.pnlEdit.Controls.Add(Me.tabEdits)
        Me.pnlEdit.Controls.Add(Me.Panel8)
        Me.pnlEdit.Location = New System.Drawing.Point(910, 2378)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEdit.Size = New System.Drawing.Size(628, 769)
        Me.pnlEdit.TabIndex = 15
        Me.pnlEdit.Visible = False
        '
        'tabEdits
        '
        Me.tabEdits.Controls.Add(Me.TabPage3)
        Me.tabEdits.Controls.Add(Me.TabPage4)
        Me.tabEdits.Location = New System.Drawing.Point(3, 40)
        Me.tabEdits.Name = "tabEdits"
        Me.tabEdits.SelectedIndex = 0
        Me.tabEdits.Size = New System.Drawing.Size(618, 696)
        Me.tabEdits.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(324, 670)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Products"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Label2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel6)
        Me.GroupBox2.Controls.Add(Me.Panel5)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.RefreshEdits)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.lblItemList)
        Me.GroupBox2.Location = New System.Drawing.Point(97, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(220, 661)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.Text = "Products"
        '
        'lblItemList
        '
        Me.lblItemList.AutoSize = True
        Me.lblItemList.Location = New System.Drawing.Point(3, 18)
        Me.lblItemList.Name = "lblItemList"
        Me.lblItemList.Size = New System.Drawing.Size(90, 13)
        Me.lblItemList.TabIndex = 0
        Me.lblItemList.Text = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.a13)
        Me.Panel2.Controls.Add(Me.a12)
        Me.Panel2.Controls.Add(Me.a14)
        Me.Panel2.Controls.Add(Me.a11)
        Me.Panel2.Controls.Add(Me.a15)
        Me.Panel2.Controls.Add(Me.a10)
        Me.Panel2.Controls.Add(Me.a16)
        Me.Panel2.Controls.Add(Me.a9)
        Me.Panel2.Controls.Add(Me.a17)
        Me.Panel2.Controls.Add(Me.a8)
        Me.Panel2.Controls.Add(Me.a18)
        Me.Panel2.Controls.Add(Me.a7)
        Me.Panel2.Controls.Add(Me.a19)
        Me.Panel2.Controls.Add(Me.a6)
        Me.Panel2.Controls.Add(Me.a20)
        Me.Panel2.Controls.Add(Me.a5)
        Me.Panel2.Controls.Add(Me.a4)
        Me.Panel2.Controls.Add(Me.a3)
        Me.Panel2.Controls.Add(Me.a2)
        Me.Panel2.Controls.Add(Me.a1)
        Me.Panel2.Location = New System.Drawing.Point(3, 35)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(182, 110)
        Me.Panel2.TabIndex = 1
        '
        'a1
        '
        Me.a1.Location = New System.Drawing.Point(3, 3)
        Me.a1.Name = "a1"
        Me.a1.AutoSize = True
        Me.a1.Size = New System.Drawing.Size(40, 17)
        Me.a1.TabIndex = 0
        Me.a1.Text = "a1"
        Me.a1.UseVisualStyleBackColor = True
        '
        'a2
        '
        Me.a2.Location = New System.Drawing.Point(47, 3)
        Me.a2.Name = "a2"
        Me.a2.AutoSize = True
        Me.a2.Size = New System.Drawing.Size(40, 17)
        Me.a2.TabIndex = 1
        Me.a2.Text = "a2"
        Me.a2.UseVisualStyleBackColor = True
        '
        'a3
        '
        Me.a3.Location = New System.Drawing.Point(91, 3)
        Me.a3.Name = "a3"
        Me.a3.AutoSize = True
        Me.a3.Size = New System.Drawing.Size(40, 17)
        Me.a3.TabIndex = 2
        Me.a3.Text = "a3"
        Me.a3.UseVisualStyleBackColor = True
        '
        'a4
        '
        Me.a4.Location = New System.Drawing.Point(135, 3)
        Me.a4.Name = "a4"
        Me.a4.AutoSize = True
        Me.a4.Size = New System.Drawing.Size(40, 17)
        Me.a4.TabIndex = 3
        Me.a4.Text = "a4"
        Me.a4.UseVisualStyleBackColor = True
        '
        'a5
        '
        Me.a5.Location = New System.Drawing.Point(3, 24)
        Me.a5.Name = "a5"
        Me.a5.AutoSize = True
        Me.a5.Size = New System.Drawing.Size(40, 17)
        Me.a5.TabIndex = 4
        Me.a5.Text = "a5"
        Me.a5.UseVisualStyleBackColor = True
        '
        'a20
        '
        Me.a20.Location = New System.Drawing.Point(47, 24)
        Me.a20.Name = "a20"
        Me.a20.AutoSize = True
        Me.a20.Size = New System.Drawing.Size(40, 17)
        Me.a20.TabIndex = 5
        Me.a20.Text = "a20"
        Me.a20.UseVisualStyleBackColor = True
        '
        'a6
        '
        Me.a6.Location = New System.Drawing.Point(91, 24)
        Me.a6.Name = "a6"
        Me.a6.AutoSize = True
        Me.a6.Size = New System.Drawing.Size(40, 17)
        Me.a6.TabIndex = 6
        Me.a6.Text = "a6"
        Me.a6.UseVisualStyleBackColor = True
        '
        'a19
        '
        Me.a19.Location = New System.Drawing.Point(135, 24)
        Me.a19.Name = "a19"
        Me.a19.AutoSize = True
        Me.a19.Size = New System.Drawing.Size(40, 17)
        Me.a19.TabIndex = 7
        Me.a19.Text = "a19"
        Me.a19.UseVisualStyleBackColor = True
        '
        'a7
        '
        Me.a7.Location = New System.Drawing.Point(3, 45)
        Me.a7.Name = "a7"
        Me.a7.AutoSize = True
        Me.a7.Size = New System.Drawing.Size(40, 17)
        Me.a7.TabIndex = 8
        Me.a7.Text = "a7"
        Me.a7.UseVisualStyleBackColor = True
        '
        'a18
        '
        Me.a18.Location = New System.Drawing.Point(47, 45)
        Me.a18.Name = "a18"
        Me.a18.AutoSize = True
        Me.a18.Size = New System.Drawing.Size(40, 17)
        Me.a18.TabIndex = 9
        Me.a18.Text = "a18"
        Me.a18.UseVisualStyleBackColor = True
        '
        'a8
        '
        Me.a8.Location = New System.Drawing.Point(91, 45)
        Me.a8.Name = "a8"
        Me.a8.AutoSize = True
        Me.a8.Size = New System.Drawing.Size(40, 17)
        Me.a8.TabIndex = 10
        Me.a8.Text = "a8"
        Me.a8.UseVisualStyleBackColor = True
        '
        'a17
        '
        Me.a17.Location = New System.Drawing.Point(135, 45)
        Me.a17.Name = "a17"
        Me.a17.AutoSize = True
        Me.a17.Size = New System.Drawing.Size(40, 17)
        Me.a17.TabIndex = 11
        Me.a17.Text = "a17"
        Me.a17.UseVisualStyleBackColor = True
        '
        'a9
        '
        Me.a9.Location = New System.Drawing.Point(3, 66)
        Me.a9.Name = "a9"
        Me.a9.AutoSize = True
        Me.a9.Size = New System.Drawing.Size(40, 17)
        Me.a9.TabIndex = 12
        Me.a9.Text = "a9"
        Me.a9.UseVisualStyleBackColor = True
        '
        'a16
        '
        Me.a16.Location = New System.Drawing.Point(47, 66)
        Me.a16.Name = "a16"
        Me.a16.AutoSize = True
        Me.a16.Size = New System.Drawing.Size(40, 17)
        Me.a16.TabIndex = 13
        Me.a16.Text = "a16"
        Me.a16.UseVisualStyleBackColor = True
        '
        'a10
        '
        Me.a10.Location = New System.Drawing.Point(91, 66)
        Me.a10.Name = "a10"
        Me.a10.AutoSize = True
        Me.a10.Size = New System.Drawing.Size(40, 17)
        Me.a10.TabIndex = 14
        Me.a10.Text = "a10"
        Me.a10.UseVisualStyleBackColor = True
        '
        'a15
        '
        Me.a15.Location = New System.Drawing.Point(135, 66)
        Me.a15.Name = "a15"
        Me.a15.AutoSize = True
        Me.a15.Size = New System.Drawing.Size(40, 17)
        Me.a15.TabIndex = 15
        Me.a15.Text = "a15"
        Me.a15.UseVisualStyleBackColor = True
        '
        'a11
        '
        Me.a11.Location = New System.Drawing.Point(3, 87)
        Me.a11.Name = "a11"
        Me.a11.AutoSize = True
        Me.a11.Size = New System.Drawing.Size(40, 17)
        Me.a11.TabIndex = 16
        Me.a11.Text = "a11"
        Me.a11.UseVisualStyleBackColor = True
        '
        'a14
        '
        Me.a14.Location = New System.Drawing.Point(47, 87)
        Me.a14.Name = "a14"
        Me.a14.AutoSize = True
        Me.a14.Size = New System.Drawing.Size(40, 17)
        Me.a14.TabIndex = 17
        Me.a14.Text = "a14"
        Me.a14.UseVisualStyleBackColor = True
        '
        'a12
        '
        Me.a12.Location = New System.Drawing.Point(91, 87)
        Me.a12.Name = "a12"
        Me.a12.AutoSize = True
        Me.a12.Size = New System.Drawing.Size(40, 17)
        Me.a12.TabIndex = 18
        Me.a12.Text = "a12"
        Me.a12.UseVisualStyleBackColor = True
        '
        'a13
        '
        Me.a13.Location = New System.Drawing.Point(135, 87)
        Me.a13.Name = "a13"
        Me.a13.AutoSize = True
        Me.a13.Size = New System.Drawing.Size(40, 17)
        Me.a13.TabIndex = 19
        Me.a13.Text = "a13"
        Me.a13.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(189, 35)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'RefreshEdits
        '
        Me.RefreshEdits.Location = New System.Drawing.Point(3, 149)
        Me.RefreshEdits.Name = "RefreshEdits"
        Me.RefreshEdits.Size = New System.Drawing.Size(75, 23)
        Me.RefreshEdits.TabIndex = 3
        Me.RefreshEdits.Text = "Refresh"
        Me.RefreshEdits.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(82, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Label8"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(3, 176)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.b13)
        Me.Panel3.Controls.Add(Me.b12)
        Me.Panel3.Controls.Add(Me.b14)
        Me.Panel3.Controls.Add(Me.b11)
        Me.Panel3.Controls.Add(Me.b15)
        Me.Panel3.Controls.Add(Me.b10)
        Me.Panel3.Controls.Add(Me.b16)
        Me.Panel3.Controls.Add(Me.b9)
        Me.Panel3.Controls.Add(Me.b17)
        Me.Panel3.Controls.Add(Me.b8)
        Me.Panel3.Controls.Add(Me.b18)
        Me.Panel3.Controls.Add(Me.b7)
        Me.Panel3.Controls.Add(Me.b19)
        Me.Panel3.Controls.Add(Me.b6)
        Me.Panel3.Controls.Add(Me.b20)
        Me.Panel3.Controls.Add(Me.b5)
        Me.Panel3.Controls.Add(Me.b4)
        Me.Panel3.Controls.Add(Me.b3)
        Me.Panel3.Controls.Add(Me.b2)
        Me.Panel3.Controls.Add(Me.b1)
        Me.Panel3.Location = New System.Drawing.Point(3, 203)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(182, 110)
        Me.Panel3.TabIndex = 6
        '
        'b1
        '
        Me.b1.Location = New System.Drawing.Point(3, 3)
        Me.b1.Name = "b1"
        Me.b1.AutoSize = True
        Me.b1.Size = New System.Drawing.Size(40, 17)
        Me.b1.TabIndex = 0
        Me.b1.Text = "b1"
        Me.b1.UseVisualStyleBackColor = True
        '
        'b2
        '
        Me.b2.Location = New System.Drawing.Point(47, 3)
        Me.b2.Name = "b2"
        Me.b2.AutoSize = True
        Me.b2.Size = New System.Drawing.Size(40, 17)
        Me.b2.TabIndex = 1
        Me.b2.Text = "b2"
        Me.b2.UseVisualStyleBackColor = True
        '
        'b3
        '
        Me.b3.Location = New System.Drawing.Point(91, 3)
        Me.b3.Name = "b3"
        Me.b3.AutoSize = True
        Me.b3.Size = New System.Drawing.Size(40, 17)
        Me.b3.TabIndex = 2
        Me.b3.Text = "b3"
        Me.b3.UseVisualStyleBackColor = True
        '
        'b4
        '
        Me.b4.Location = New System.Drawing.Point(135, 3)
        Me.b4.Name = "b4"
        Me.b4.AutoSize = True
        Me.b4.Size = New System.Drawing.Size(40, 17)
        Me.b4.TabIndex = 3
        Me.b4.Text = "b4"
        Me.b4.UseVisualStyleBackColor = True
        '
        'b5
        '
        Me.b5.Location = New System.Drawing.Point(3, 24)
        Me.b5.Name = "b5"
        Me.b5.AutoSize = True
        Me.b5.Size = New System.Drawing.Size(40, 17)
        Me.b5.TabIndex = 4
        Me.b5.Text = "b5"
        Me.b5.UseVisualStyleBackColor = True
        '
        'b20
        '
        Me.b20.Location = New System.Drawing.Point(47, 24)
        Me.b20.Name = "b20"
        Me.b20.AutoSize = True
        Me.b20.Size = New System.Drawing.Size(40, 17)
        Me.b20.TabIndex = 5
        Me.b20.Text = "b20"
        Me.b20.UseVisualStyleBackColor = True
        '
        'b6
        '
        Me.b6.Location = New System.Drawing.Point(91, 24)
        Me.b6.Name = "b6"
        Me.b6.AutoSize = True
        Me.b6.Size = New System.Drawing.Size(40, 17)
        Me.b6.TabIndex = 6
        Me.b6.Text = "b6"
        Me.b6.UseVisualStyleBackColor = True
        '
        'b19
        '
        Me.b19.Location = New System.Drawing.Point(135, 24)
        Me.b19.Name = "b19"
        Me.b19.AutoSize = True
        Me.b19.Size = New System.Drawing.Size(40, 17)
        Me.b19.TabIndex = 7
        Me.b19.Text = "b19"
        Me.b19.UseVisualStyleBackColor = True
        '
        'b7
        '
        Me.b7.Location = New System.Drawing.Point(3, 45)
        Me.b7.Name = "b7"
        Me.b7.AutoSize = True
        Me.b7.Size = New System.Drawing.Size(40, 17)
        Me.b7.TabIndex = 8
        Me.b7.Text = "b7"
        Me.b7.UseVisualStyleBackColor = True
        '
        'b18
        '
        Me.b18.Location = New System.Drawing.Point(47, 45)
        Me.b18.Name = "b18"
        Me.b18.AutoSize = True
        Me.b18.Size = New System.Drawing.Size(40, 17)
        Me.b18.TabIndex = 9
        Me.b18.Text = "b18"
        Me.b18.UseVisualStyleBackColor = True
        '
        'b8
        '
        Me.b8.Location = New System.Drawing.Point(91, 45)
        Me.b8.Name = "b8"
        Me.b8.AutoSize = True
        Me.b8.Size = New System.Drawing.Size(40, 17)
        Me.b8.TabIndex = 10
        Me.b8.Text = "b8"
        Me.b8.UseVisualStyleBackColor = True
        '
        'b17
        '
        Me.b17.Location = New System.Drawing.Point(135, 45)
        Me.b17.Name = "b17"
        Me.b17.AutoSize = True
        Me.b17.Size = New System.Drawing.Size(40, 17)
        Me.b17.TabIndex = 11
        Me.b17.Text = "b17"
        Me.b17.UseVisualStyleBackColor = True
        '
        'b9
        '
        Me.b9.Location = New System.Drawing.Point(3, 66)
        Me.b9.Name = "b9"
        Me.b9.AutoSize = True
        Me.b9.Size = New System.Drawing.Size(40, 17)
        Me.b9.TabIndex = 12
        Me.b9.Text = "b9"
        Me.b9.UseVisualStyleBackColor = True
        '
        'b16
        '
        Me.b16.Location = New System.Drawing.Point(47, 66)
        Me.b16.Name = "b16"
        Me.b16.AutoSize = True
        Me.b16.Size = New System.Drawing.Size(40, 17)
        Me.b16.TabIndex = 13
        Me.b16.Text = "b16"
        Me.b16.UseVisualStyleBackColor = True
        '
        'b10
        '
        Me.b10.Location = New System.Drawing.Point(91, 66)
        Me.b10.Name = "b10"
        Me.b10.AutoSize = True
        Me.b10.Size = New System.Drawing.Size(40, 17)
        Me.b10.TabIndex = 14
        Me.b10.Text = "b10"
        Me.b10.UseVisualStyleBackColor = True
        '
        'b15
        '
        Me.b15.Location = New System.Drawing.Point(135, 66)
        Me.b15.Name = "b15"
        Me.b15.AutoSize = True
        Me.b15.Size = New System.Drawing.Size(40, 17)
        Me.b15.TabIndex = 15
        Me.b15.Text = "b15"
        Me.b15.UseVisualStyleBackColor = True
        '
        'b11
        '
        Me.b11.Location = New System.Drawing.Point(3, 87)
        Me.b11.Name = "b11"
        Me.b11.AutoSize = True
        Me.b11.Size = New System.Drawing.Size(40, 17)
        Me.b11.TabIndex = 16
        Me.b11.Text = "b11"
        Me.b11.UseVisualStyleBackColor = True
        '
        'b14
        '
        Me.b14.Location = New System.Drawing.Point(47, 87)
        Me.b14.Name = "b14"
        Me.b14.AutoSize = True
        Me.b14.Size = New System.Drawing.Size(40, 17)
        Me.b14.TabIndex = 17
        Me.b14.Text = "b14"
        Me.b14.UseVisualStyleBackColor = True
        '
        'b12
        '
        Me.b12.Location = New System.Drawing.Point(91, 87)
        Me.b12.Name = "b12"
        Me.b12.AutoSize = True
        Me.b12.Size = New System.Drawing.Size(40, 17)
        Me.b12.TabIndex = 18
        Me.b12.Text = "b12"
        Me.b12.UseVisualStyleBackColor = True
        '
        'b13
        '
        Me.b13.Location = New System.Drawing.Point(135, 87)
        Me.b13.Name = "b13"
        Me.b13.AutoSize = True
        Me.b13.Size = New System.Drawing.Size(40, 17)
        Me.b13.TabIndex = 19
        Me.b13.Text = "b13"
        Me.b13.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.c13)
        Me.Panel4.Controls.Add(Me.c12)
        Me.Panel4.Controls.Add(Me.c14)
        Me.Panel4.Controls.Add(Me.c11)
        Me.Panel4.Controls.Add(Me.c15)
        Me.Panel4.Controls.Add(Me.c10)
        Me.Panel4.Controls.Add(Me.c16)
        Me.Panel4.Controls.Add(Me.c9)
        Me.Panel4.Controls.Add(Me.c17)
        Me.Panel4.Controls.Add(Me.c8)
        Me.Panel4.Controls.Add(Me.c18)
        Me.Panel4.Controls.Add(Me.c7)
        Me.Panel4.Controls.Add(Me.c19)
        Me.Panel4.Controls.Add(Me.c6)
        Me.Panel4.Controls.Add(Me.c20)
        Me.Panel4.Controls.Add(Me.c5)
        Me.Panel4.Controls.Add(Me.c4)
        Me.Panel4.Controls.Add(Me.c3)
        Me.Panel4.Controls.Add(Me.c2)
        Me.Panel4.Controls.Add(Me.c1)
        Me.Panel4.Location = New System.Drawing.Point(3, 317)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(182, 110)
        Me.Panel4.TabIndex = 7
        '
        'c1
        '
        Me.c1.Location = New System.Drawing.Point(3, 3)
        Me.c1.Name = "c1"
        Me.c1.AutoSize = True
        Me.c1.Size = New System.Drawing.Size(40, 17)
        Me.c1.TabIndex = 0
        Me.c1.Text = "c1"
        Me.c1.UseVisualStyleBackColor = True
        '
        'c2
        '
        Me.c2.Location = New System.Drawing.Point(47, 3)
        Me.c2.Name = "c2"
        Me.c2.AutoSize = True
        Me.c2.Size = New System.Drawing.Size(40, 17)
        Me.c2.TabIndex = 1
        Me.c2.Text = "c2"
        Me.c2.UseVisualStyleBackColor = True
        '
        'c3
        '
        Me.c3.Location = New System.Drawing.Point(91, 3)
        Me.c3.Name = "c3"
        Me.c3.AutoSize = True
        Me.c3.Size = New System.Drawing.Size(40, 17)
        Me.c3.TabIndex = 2
        Me.c3.Text = "c3"
        Me.c3.UseVisualStyleBackColor = True
        '
        'c4
        '
        Me.c4.Location = New System.Drawing.Point(135, 3)
        Me.c4.Name = "c4"
        Me.c4.AutoSize = True
        Me.c4.Size = New System.Drawing.Size(40, 17)
        Me.c4.TabIndex = 3
        Me.c4.Text = "c4"
        Me.c4.UseVisualStyleBackColor = True
        '
        'c5
        '
        Me.c5.Location = New System.Drawing.Point(3, 24)
        Me.c5.Name = "c5"
        Me.c5.AutoSize = True
        Me.c5.Size = New System.Drawing.Size(40, 17)
        Me.c5.TabIndex = 4
        Me.c5.Text = "c5"
        Me.c5.UseVisualStyleBackColor = True
        '
        'c20
        '
        Me.c20.Location = New System.Drawing.Point(47, 24)
        Me.c20.Name = "c20"
        Me.c20.AutoSize = True
        Me.c20.Size = New System.Drawing.Size(40, 17)
        Me.c20.TabIndex = 5
        Me.c20.Text = "c20"
        Me.c20.UseVisualStyleBackColor = True
        '
        'c6
        '
        Me.c6.Location = New System.Drawing.Point(91, 24)
        Me.c6.Name = "c6"
        Me.c6.AutoSize = True
        Me.c6.Size = New System.Drawing.Size(40, 17)
        Me.c6.TabIndex = 6
        Me.c6.Text = "c6"
        Me.c6.UseVisualStyleBackColor = True
        '
        'c19
        '
        Me.c19.Location = New System.Drawing.Point(135, 24)
        Me.c19.Name = "c19"
        Me.c19.AutoSize = True
        Me.c19.Size = New System.Drawing.Size(40, 17)
        Me.c19.TabIndex = 7
        Me.c19.Text = "c19"
        Me.c19.UseVisualStyleBackColor = True
        '
        'c7
        '
        Me.c7.Location = New System.Drawing.Point(3, 45)
        Me.c7.Name = "c7"
        Me.c7.AutoSize = True
        Me.c7.Size = New System.Drawing.Size(40, 17)
        Me.c7.TabIndex = 8
        Me.c7.Text = "c7"
        Me.c7.UseVisualStyleBackColor = True
        '
        'c18
        '
        Me.c18.Location = New System.Drawing.Point(47, 45)
        Me.c18.Name = "c18"
        Me.c18.AutoSize = True
        Me.c18.Size = New System.Drawing.Size(40, 17)
        Me.c18.TabIndex = 9
        Me.c18.Text = "c18"
        Me.c18.UseVisualStyleBackColor = True
        '
        'c8
        '
        Me.c8.Location = New System.Drawing.Point(91, 45)
        Me.c8.Name = "c8"
        Me.c8.AutoSize = True
        Me.c8.Size = New System.Drawing.Size(40, 17)
        Me.c8.TabIndex = 10
        Me.c8.Text = "c8"
        Me.c8.UseVisualStyleBackColor = True
        '
        'c17
        '
        Me.c17.Location = New System.Drawing.Point(135, 45)
        Me.c17.Name = "c17"
        Me.c17.AutoSize = True
        Me.c17.Size = New System.Drawing.Size(40, 17)
        Me.c17.TabIndex = 11
        Me.c17.Text = "c17"
        Me.c17.UseVisualStyleBackColor = True
        '
        'c9
        '
        Me.c9.Location = New System.Drawing.Point(3, 66)
        Me.c9.Name = "c9"
        Me.c9.AutoSize = True
        Me.c9.Size = New System.Drawing.Size(40, 17)
        Me.c9.TabIndex = 12
        Me.c9.Text = "c9"
        Me.c9.UseVisualStyleBackColor = True
        '
        'c16
        '
        Me.c16.Location = New System.Drawing.Point(47, 66)
        Me.c16.Name = "c16"
        Me.c16.AutoSize = True
        Me.c16.Size = New System.Drawing.Size(40, 17)
        Me.c16.TabIndex = 13
        Me.c16.Text = "c16"
        Me.c16.UseVisualStyleBackColor = True
        '
        'c10
        '
        Me.c10.Location = New System.Drawing.Point(91, 66)
        Me.c10.Name = "c10"
        Me.c10.AutoSize = True
        Me.c10.Size = New System.Drawing.Size(40, 17)
        Me.c10.TabIndex = 14
        Me.c10.Text = "c10"
        Me.c10.UseVisualStyleBackColor = True
        '
        'c15
        '
        Me.c15.Location = New System.Drawing.Point(135, 66)
        Me.c15.Name = "c15"
        Me.c15.AutoSize = True
        Me.c15.Size = New System.Drawing.Size(40, 17)
        Me.c15.TabIndex = 15
        Me.c15.Text = "c15"
        Me.c15.UseVisualStyleBackColor = True
        '
        'c11
        '
        Me.c11.Location = New System.Drawing.Point(3, 87)
        Me.c11.Name = "c11"
        Me.c11.AutoSize = True
        Me.c11.Size = New System.Drawing.Size(40, 17)
        Me.c11.TabIndex = 16
        Me.c11.Text = "c11"
        Me.c11.UseVisualStyleBackColor = True
        '
        'c14
        '
        Me.c14.Location = New System.Drawing.Point(47, 87)
        Me.c14.Name = "c14"
        Me.c14.AutoSize = True
        Me.c14.Size = New System.Drawing.Size(40, 17)
        Me.c14.TabIndex = 17
        Me.c14.Text = "c14"
        Me.c14.UseVisualStyleBackColor = True
        '
        'c12
        '
        Me.c12.Location = New System.Drawing.Point(91, 87)
        Me.c12.Name = "c12"
        Me.c12.AutoSize = True
        Me.c12.Size = New System.Drawing.Size(40, 17)
        Me.c12.TabIndex = 18
        Me.c12.Text = "c12"
        Me.c12.UseVisualStyleBackColor = True
        '
        'c13
        '
        Me.c13.Location = New System.Drawing.Point(135, 87)
        Me.c13.Name = "c13"
        Me.c13.AutoSize = True
        Me.c13.Size = New System.Drawing.Size(40, 17)
        Me.c13.TabIndex = 19
        Me.c13.Text = "c13"
        Me.c13.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.d13)
        Me.Panel5.Controls.Add(Me.d12)
        Me.Panel5.Controls.Add(Me.d14)
        Me.Panel5.Controls.Add(Me.d11)
        Me.Panel5.Controls.Add(Me.d15)
        Me.Panel5.Controls.Add(Me.d10)
        Me.Panel5.Controls.Add(Me.d16)
        Me.Panel5.Controls.Add(Me.d9)
        Me.Panel5.Controls.Add(Me.d17)
        Me.Panel5.Controls.Add(Me.d8)
        Me.Panel5.Controls.Add(Me.d18)
        Me.Panel5.Controls.Add(Me.d7)
        Me.Panel5.Controls.Add(Me.d19)
        Me.Panel5.Controls.Add(Me.d6)
        Me.Panel5.Controls.Add(Me.d20)
        Me.Panel5.Controls.Add(Me.d5)
        Me.Panel5.Controls.Add(Me.d4)
        Me.Panel5.Controls.Add(Me.d3)
        Me.Panel5.Controls.Add(Me.d2)
        Me.Panel5.Controls.Add(Me.d1)
        Me.Panel5.Location = New System.Drawing.Point(3, 431)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(182, 110)
        Me.Panel5.TabIndex = 8
        '
        'd1
        '
        Me.d1.Location = New System.Drawing.Point(3, 3)
        Me.d1.Name = "d1"
        Me.d1.AutoSize = True
        Me.d1.Size = New System.Drawing.Size(40, 17)
        Me.d1.TabIndex = 0
        Me.d1.Text = "d1"
        Me.d1.UseVisualStyleBackColor = True
        '
        'd2
        '
        Me.d2.Location = New System.Drawing.Point(47, 3)
        Me.d2.Name = "d2"
        Me.d2.AutoSize = True
        Me.d2.Size = New System.Drawing.Size(40, 17)
        Me.d2.TabIndex = 1
        Me.d2.Text = "d2"
        Me.d2.UseVisualStyleBackColor = True
        '
        'd3
        '
        Me.d3.Location = New System.Drawing.Point(91, 3)
        Me.d3.Name = "d3"
        Me.d3.AutoSize = True
        Me.d3.Size = New System.Drawing.Size(40, 17)
        Me.d3.TabIndex = 2
        Me.d3.Text = "d3"
        Me.d3.UseVisualStyleBackColor = True
        '
        'd4
        '
        Me.d4.Location = New System.Drawing.Point(135, 3)
        Me.d4.Name = "d4"
        Me.d4.AutoSize = True
        Me.d4.Size = New System.Drawing.Size(40, 17)
        Me.d4.TabIndex = 3
        Me.d4.Text = "d4"
        Me.d4.UseVisualStyleBackColor = True
        '
        'd5
        '
        Me.d5.Location = New System.Drawing.Point(3, 24)
        Me.d5.Name = "d5"
        Me.d5.AutoSize = True
        Me.d5.Size = New System.Drawing.Size(40, 17)
        Me.d5.TabIndex = 4
        Me.d5.Text = "d5"
        Me.d5.UseVisualStyleBackColor = True
        '
        'd20
        '
        Me.d20.Location = New System.Drawing.Point(47, 24)
        Me.d20.Name = "d20"
        Me.d20.AutoSize = True
        Me.d20.Size = New System.Drawing.Size(40, 17)
        Me.d20.TabIndex = 5
        Me.d20.Text = "d20"
        Me.d20.UseVisualStyleBackColor = True
        '
        'd6
        '
        Me.d6.Location = New System.Drawing.Point(91, 24)
        Me.d6.Name = "d6"
        Me.d6.AutoSize = True
        Me.d6.Size = New System.Drawing.Size(40, 17)
        Me.d6.TabIndex = 6
        Me.d6.Text = "d6"
        Me.d6.UseVisualStyleBackColor = True
        '
        'd19
        '
        Me.d19.Location = New System.Drawing.Point(135, 24)
        Me.d19.Name = "d19"
        Me.d19.AutoSize = True
        Me.d19.Size = New System.Drawing.Size(40, 17)
        Me.d19.TabIndex = 7
        Me.d19.Text = "d19"
        Me.d19.UseVisualStyleBackColor = True
        '
        'd7
        '
        Me.d7.Location = New System.Drawing.Point(3, 45)
        Me.d7.Name = "d7"
        Me.d7.AutoSize = True
        Me.d7.Size = New System.Drawing.Size(40, 17)
        Me.d7.TabIndex = 8
        Me.d7.Text = "d7"
        Me.d7.UseVisualStyleBackColor = True
        '
        'd18
        '
        Me.d18.Location = New System.Drawing.Point(47, 45)
        Me.d18.Name = "d18"
        Me.d18.AutoSize = True
        Me.d18.Size = New System.Drawing.Size(40, 17)
        Me.d18.TabIndex = 9
        Me.d18.Text = "d18"
        Me.d18.UseVisualStyleBackColor = True
        '
        'd8
        '
        Me.d8.Location = New System.Drawing.Point(91, 45)
        Me.d8.Name = "d8"
        Me.d8.AutoSize = True
        Me.d8.Size = New System.Drawing.Size(40, 17)
        Me.d8.TabIndex = 10
        Me.d8.Text = "d8"
        Me.d8.UseVisualStyleBackColor = True
        '
        'd17
        '
        Me.d17.Location = New System.Drawing.Point(135, 45)
        Me.d17.Name = "d17"
        Me.d17.AutoSize = True
        Me.d17.Size = New System.Drawing.Size(40, 17)
        Me.d17.TabIndex = 11
        Me.d17.Text = "d17"
        Me.d17.UseVisualStyleBackColor = True
        '
        'd9
        '
        Me.d9.Location = New System.Drawing.Point(3, 66)
        Me.d9.Name = "d9"
        Me.d9.AutoSize = True
        Me.d9.Size = New System.Drawing.Size(40, 17)
        Me.d9.TabIndex = 12
        Me.d9.Text = "d9"
        Me.d9.UseVisualStyleBackColor = True
        '
        'd16
        '
        Me.d16.Location = New System.Drawing.Point(47, 66)
        Me.d16.Name = "d16"
        Me.d16.AutoSize = True
        Me.d16.Size = New System.Drawing.Size(40, 17)
        Me.d16.TabIndex = 13
        Me.d16.Text = "d16"
        Me.d16.UseVisualStyleBackColor = True
        '
        'd10
        '
        Me.d10.Location = New System.Drawing.Point(91, 66)
        Me.d10.Name = "d10"
        Me.d10.AutoSize = True
        Me.d10.Size = New System.Drawing.Size(40, 17)
        Me.d10.TabIndex = 14
        Me.d10.Text = "d10"
        Me.d10.UseVisualStyleBackColor = True
        '
        'd15
        '
        Me.d15.Location = New System.Drawing.Point(135, 66)
        Me.d15.Name = "d15"
        Me.d15.AutoSize = True
        Me.d15.Size = New System.Drawing.Size(40, 17)
        Me.d15.TabIndex = 15
        Me.d15.Text = "d15"
        Me.d15.UseVisualStyleBackColor = True
        '
        'd11
        '
        Me.d11.Location = New System.Drawing.Point(3, 87)
        Me.d11.Name = "d11"
        Me.d11.AutoSize = True
        Me.d11.Size = New System.Drawing.Size(40, 17)
        Me.d11.TabIndex = 16
        Me.d11.Text = "d11"
        Me.d11.UseVisualStyleBackColor = True
        '
        'd14
        '
        Me.d14.Location = New System.Drawing.Point(47, 87)
        Me.d14.Name = "d14"
        Me.d14.AutoSize = True
        Me.d14.Size = New System.Drawing.Size(40, 17)
        Me.d14.TabIndex = 17
        Me.d14.Text = "d14"
        Me.d14.UseVisualStyleBackColor = True
        '
        'd12
        '
        Me.d12.Location = New System.Drawing.Point(91, 87)
        Me.d12.Name = "d12"
        Me.d12.AutoSize = True
        Me.d12.Size = New System.Drawing.Size(40, 17)
        Me.d12.TabIndex = 18
        Me.d12.Text = "d12"
        Me.d12.UseVisualStyleBackColor = True
        '
        'd13
        '
        Me.d13.Location = New System.Drawing.Point(135, 87)
        Me.d13.Name = "d13"
        Me.d13.AutoSize = True
        Me.d13.Size = New System.Drawing.Size(40, 17)
        Me.d13.TabIndex = 19
        Me.d13.Text = "d13"
        Me.d13.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.e13)
        Me.Panel6.Controls.Add(Me.e12)
        Me.Panel6.Controls.Add(Me.e14)
        Me.Panel6.Controls.Add(Me.e11)
        Me.Panel6.Controls.Add(Me.e15)
        Me.Panel6.Controls.Add(Me.e10)
        Me.Panel6.Controls.Add(Me.e16)
        Me.Panel6.Controls.Add(Me.e9)
        Me.Panel6.Controls.Add(Me.e17)
        Me.Panel6.Controls.Add(Me.e8)
        Me.Panel6.Controls.Add(Me.e18)
        Me.Panel6.Controls.Add(Me.e7)
        Me.Panel6.Controls.Add(Me.e19)
        Me.Panel6.Controls.Add(Me.e6)
        Me.Panel6.Controls.Add(Me.e20)
        Me.Panel6.Controls.Add(Me.e5)
        Me.Panel6.Controls.Add(Me.e4)
        Me.Panel6.Controls.Add(Me.e3)
        Me.Panel6.Controls.Add(Me.e2)
        Me.Panel6.Controls.Add(Me.e1)
        Me.Panel6.Location = New System.Drawing.Point(3, 545)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(182, 110)
        Me.Panel6.TabIndex = 9
        '
        'e1
        '
        Me.e1.Location = New System.Drawing.Point(3, 3)
        Me.e1.Name = "e1"
        Me.e1.AutoSize = True
        Me.e1.Size = New System.Drawing.Size(40, 17)
        Me.e1.TabIndex = 0
        Me.e1.Text = "e1"
        Me.e1.UseVisualStyleBackColor = True
        '
        'e2
        '
        Me.e2.Location = New System.Drawing.Point(47, 3)
        Me.e2.Name = "e2"
        Me.e2.AutoSize = True
        Me.e2.Size = New System.Drawing.Size(40, 17)
        Me.e2.TabIndex = 1
        Me.e2.Text = "e2"
        Me.e2.UseVisualStyleBackColor = True
        '
        'e3
        '
        Me.e3.Location = New System.Drawing.Point(91, 3)
        Me.e3.Name = "e3"
        Me.e3.AutoSize = True
        Me.e3.Size = New System.Drawing.Size(40, 17)
        Me.e3.TabIndex = 2
        Me.e3.Text = "e3"
        Me.e3.UseVisualStyleBackColor = True
        '
        'e4
        '
        Me.e4.Location = New System.Drawing.Point(135, 3)
        Me.e4.Name = "e4"
        Me.e4.AutoSize = True
        Me.e4.Size = New System.Drawing.Size(40, 17)
        Me.e4.TabIndex = 3
        Me.e4.Text = "e4"
        Me.e4.UseVisualStyleBackColor = True
        '
        'e5
        '
        Me.e5.Location = New System.Drawing.Point(3, 24)
        Me.e5.Name = "e5"
        Me.e5.AutoSize = True
        Me.e5.Size = New System.Drawing.Size(40, 17)
        Me.e5.TabIndex = 4
        Me.e5.Text = "e5"
        Me.e5.UseVisualStyleBackColor = True
        '
        'e20
        '
        Me.e20.Location = New System.Drawing.Point(47, 24)
        Me.e20.Name = "e20"
        Me.e20.AutoSize = True
        Me.e20.Size = New System.Drawing.Size(40, 17)
        Me.e20.TabIndex = 5
        Me.e20.Text = "e20"
        Me.e20.UseVisualStyleBackColor = True
        '
        'e6
        '
        Me.e6.Location = New System.Drawing.Point(91, 24)
        Me.e6.Name = "e6"
        Me.e6.AutoSize = True
        Me.e6.Size = New System.Drawing.Size(40, 17)
        Me.e6.TabIndex = 6
        Me.e6.Text = "e6"
        Me.e6.UseVisualStyleBackColor = True
        '
        'e19
        '
        Me.e19.Location = New System.Drawing.Point(135, 24)
        Me.e19.Name = "e19"
        Me.e19.AutoSize = True
        Me.e19.Size = New System.Drawing.Size(40, 17)
        Me.e19.TabIndex = 7
        Me.e19.Text = "e19"
        Me.e19.UseVisualStyleBackColor = True
        '
        'e7
        '
        Me.e7.Location = New System.Drawing.Point(3, 45)
        Me.e7.Name = "e7"
        Me.e7.AutoSize = True
        Me.e7.Size = New System.Drawing.Size(40, 17)
        Me.e7.TabIndex = 8
        Me.e7.Text = "e7"
        Me.e7.UseVisualStyleBackColor = True
        '
        'e18
        '
        Me.e18.Location = New System.Drawing.Point(47, 45)
        Me.e18.Name = "e18"
        Me.e18.AutoSize = True
        Me.e18.Size = New System.Drawing.Size(40, 17)
        Me.e18.TabIndex = 9
        Me.e18.Text = "e18"
        Me.e18.UseVisualStyleBackColor = True
        '
        'e8
        '
        Me.e8.Location = New System.Drawing.Point(91, 45)
        Me.e8.Name = "e8"
        Me.e8.AutoSize = True
        Me.e8.Size = New System.Drawing.Size(40, 17)
        Me.e8.TabIndex = 10
        Me.e8.Text = "e8"
        Me.e8.UseVisualStyleBackColor = True
        '
        'e17
        '
        Me.e17.Location = New System.Drawing.Point(135, 45)
        Me.e17.Name = "e17"
        Me.e17.AutoSize = True
        Me.e17.Size = New System.Drawing.Size(40, 17)
        Me.e17.TabIndex = 11
        Me.e17.Text = "e17"
        Me.e17.UseVisualStyleBackColor = True
        '
        'e9
        '
        Me.e9.Location = New System.Drawing.Point(3, 66)
        Me.e9.Name = "e9"
        Me.e9.AutoSize = True
        Me.e9.Size = New System.Drawing.Size(40, 17)
        Me.e9.TabIndex = 12
        Me.e9.Text = "e9"
        Me.e9.UseVisualStyleBackColor = True
        '
        'e16
        '
        Me.e16.Location = New System.Drawing.Point(47, 66)
        Me.e16.Name = "e16"
        Me.e16.AutoSize = True
        Me.e16.Size = New System.Drawing.Size(40, 17)
        Me.e16.TabIndex = 13
        Me.e16.Text = "e16"
        Me.e16.UseVisualStyleBackColor = True
        '
        'e10
        '
        Me.e10.Location = New System.Drawing.Point(91, 66)
        Me.e10.Name = "e10"
        Me.e10.AutoSize = True
        Me.e10.Size = New System.Drawing.Size(40, 17)
        Me.e10.TabIndex = 14
        Me.e10.Text = "e10"
        Me.e10.UseVisualStyleBackColor = True
        '
        'e15
        '
        Me.e15.Location = New System.Drawing.Point(135, 66)
        Me.e15.Name = "e15"
        Me.e15.AutoSize = True
        Me.e15.Size = New System.Drawing.Size(40, 17)
        Me.e15.TabIndex = 15
        Me.e15.Text = "e15"
        Me.e15.UseVisualStyleBackColor = True
        '
        'e11
        '
        Me.e11.Location = New System.Drawing.Point(3, 87)
        Me.e11.Name = "e11"
        Me.e11.AutoSize = True
        Me.e11.Size = New System.Drawing.Size(40, 17)
        Me.e11.TabIndex = 16
        Me.e11.Text = "e11"
        Me.e11.UseVisualStyleBackColor = True
        '
        'e14
        '
        Me.e14.Location = New System.Drawing.Point(47, 87)
        Me.e14.Name = "e14"
        Me.e14.AutoSize = True
        Me.e14.Size = New System.Drawing.Size(40, 17)
        Me.e14.TabIndex = 17
        Me.e14.Text = "e14"
        Me.e14.UseVisualStyleBackColor = True
        '
        'e12
        '
        Me.e12.Location = New System.Drawing.Point(91, 87)
        Me.e12.Name = "e12"
        Me.e12.AutoSize = True
        Me.e12.Size = New System.Drawing.Size(40, 17)
        Me.e12.TabIndex = 18
        Me.e12.Text = "e12"
        Me.e12.UseVisualStyleBackColor = True
        '
        'e13
        '
        Me.e13.Location = New System.Drawing.Point(135, 87)
        Me.e13.Name = "e13"
        Me.e13.AutoSize = True
        Me.e13.Size = New System.Drawing.Size(40, 17)
        Me.e13.TabIndex = 19
        Me.e13.Text = "e13"
        Me.e13.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.pbChangeCarrier)
        Me.TabPage4.Controls.Add(Me.Label72)
        Me.TabPage4.Controls.Add(Me.pbPlotRoute)
        Me.TabPage4.Controls.Add(Me.Label169)
        Me.TabPage4.Controls.Add(Me.tbxTargetStop)
        Me.TabPage4.Controls.Add(Me.btnDispatch)
        Me.TabPage4.Controls.Add(Me.Label159)
        Me.TabPage4.Controls.Add(Me.Label73)
        Me.TabPage4.Controls.Add(Me.Label71)
        Me.TabPage4.Controls.Add(Me.btnDeleteThisSite)
        Me.TabPage4.Controls.Add(Me.lblComma)
        Me.TabPage4.Controls.Add(Me.wbShowRoute)
        Me.TabPage4.Controls.Add(Me.Panel11)
        Me.TabPage4.Controls.Add(Me.Panel13)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(610, 464)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Routes"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.lblShowRoute)
        Me.Panel13.Controls.Add(Me.Label168)
        Me.Panel13.Controls.Add(Me.pbxRefreshRoutes)
        Me.Panel13.Location = New System.Drawing.Point(3, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(222, 33)
        Me.Panel13.TabIndex = 0
        '
        'pbxRefreshRoutes
        '
        Me.pbxRefreshRoutes.Location = New System.Drawing.Point(3, 3)
        Me.pbxRefreshRoutes.Name = "pbxRefreshRoutes"
        Me.pbxRefreshRoutes.Size = New System.Drawing.Size(24, 24)
        Me.pbxRefreshRoutes.TabIndex = 0
        Me.pbxRefreshRoutes.TabStop = False
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(31, 3)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(90, 13)
        Me.Label168.TabIndex = 1
        Me.Label168.Text = "Label168"
        '
        'lblShowRoute
        '
        Me.lblShowRoute.AutoSize = True
        Me.lblShowRoute.Location = New System.Drawing.Point(125, 3)
        Me.lblShowRoute.Name = "lblShowRoute"
        Me.lblShowRoute.Size = New System.Drawing.Size(90, 13)
        Me.lblShowRoute.TabIndex = 2
        Me.lblShowRoute.Text = ""
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.lblCreateNewRoute)
        Me.Panel11.Controls.Add(Me.btnCreateNewRoute)
        Me.Panel11.Controls.Add(Me.lblTargetStop)
        Me.Panel11.Controls.Add(Me.lblMoveAfterStop)
        Me.Panel11.Controls.Add(Me.lblRemoveStopfromRoute)
        Me.Panel11.Controls.Add(Me.btnDeleteStopfromRoute)
        Me.Panel11.Controls.Add(Me.btnMoveStopAfter)
        Me.Panel11.Controls.Add(Me.btnMoveBefore)
        Me.Panel11.Controls.Add(Me.lblMoveBeforeStop)
        Me.Panel11.Location = New System.Drawing.Point(3, 40)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(525, 59)
        Me.Panel11.TabIndex = 1
        '
        'lblMoveBeforeStop
        '
        Me.lblMoveBeforeStop.AutoSize = True
        Me.lblMoveBeforeStop.Location = New System.Drawing.Point(3, 3)
        Me.lblMoveBeforeStop.Name = "lblMoveBeforeStop"
        Me.lblMoveBeforeStop.Size = New System.Drawing.Size(90, 13)
        Me.lblMoveBeforeStop.TabIndex = 0
        Me.lblMoveBeforeStop.Text = ""
        '
        'btnMoveBefore
        '
        Me.btnMoveBefore.Location = New System.Drawing.Point(97, 3)
        Me.btnMoveBefore.Name = "btnMoveBefore"
        Me.btnMoveBefore.Size = New System.Drawing.Size(75, 23)
        Me.btnMoveBefore.TabIndex = 1
        Me.btnMoveBefore.Text = "Before"
        Me.btnMoveBefore.UseVisualStyleBackColor = True
        '
        'btnMoveStopAfter
        '
        Me.btnMoveStopAfter.Location = New System.Drawing.Point(176, 3)
        Me.btnMoveStopAfter.Name = "btnMoveStopAfter"
        Me.btnMoveStopAfter.Size = New System.Drawing.Size(75, 23)
        Me.btnMoveStopAfter.TabIndex = 2
        Me.btnMoveStopAfter.Text = "After"
        Me.btnMoveStopAfter.UseVisualStyleBackColor = True
        '
        'btnDeleteStopfromRoute
        '
        Me.btnDeleteStopfromRoute.Location = New System.Drawing.Point(255, 3)
        Me.btnDeleteStopfromRoute.Name = "btnDeleteStopfromRoute"
        Me.btnDeleteStopfromRoute.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteStopfromRoute.TabIndex = 3
        Me.btnDeleteStopfromRoute.Text = "Remove"
        Me.btnDeleteStopfromRoute.UseVisualStyleBackColor = True
        '
        'lblRemoveStopfromRoute
        '
        Me.lblRemoveStopfromRoute.AutoSize = True
        Me.lblRemoveStopfromRoute.Location = New System.Drawing.Point(334, 3)
        Me.lblRemoveStopfromRoute.Name = "lblRemoveStopfromRoute"
        Me.lblRemoveStopfromRoute.Size = New System.Drawing.Size(90, 13)
        Me.lblRemoveStopfromRoute.TabIndex = 4
        Me.lblRemoveStopfromRoute.Text = ""
        '
        'lblMoveAfterStop
        '
        Me.lblMoveAfterStop.AutoSize = True
        Me.lblMoveAfterStop.Location = New System.Drawing.Point(428, 3)
        Me.lblMoveAfterStop.Name = "lblMoveAfterStop"
        Me.lblMoveAfterStop.Size = New System.Drawing.Size(90, 13)
        Me.lblMoveAfterStop.TabIndex = 5
        Me.lblMoveAfterStop.Text = ""
        '
        'lblTargetStop
        '
        Me.lblTargetStop.AutoSize = True
        Me.lblTargetStop.Location = New System.Drawing.Point(3, 30)
        Me.lblTargetStop.Name = "lblTargetStop"
        Me.lblTargetStop.Size = New System.Drawing.Size(90, 13)
        Me.lblTargetStop.TabIndex = 6
        Me.lblTargetStop.Text = ""
        '
        'wbShowRoute
        '
        Me.wbShowRoute.Location = New System.Drawing.Point(3, 103)
        Me.wbShowRoute.Name = "wbShowRoute"
        Me.wbShowRoute.Size = New System.Drawing.Size(600, 300)
        Me.wbShowRoute.TabIndex = 2
        '
        'lblComma
        '
        Me.lblComma.AutoSize = True
        Me.lblComma.Location = New System.Drawing.Point(3, 407)
        Me.lblComma.Name = "lblComma"
        Me.lblComma.Size = New System.Drawing.Size(90, 13)
        Me.lblComma.TabIndex = 3
        Me.lblComma.Text = ""
        '
        'wbSitePlot
        '
        Me.wbSitePlot.Location = New System.Drawing.Point(910, 3151)
        Me.wbSitePlot.Name = "wbSitePlot"
        Me.wbSitePlot.Size = New System.Drawing.Size(600, 300)
        Me.wbSitePlot.TabIndex = 16
        Me.wbSitePlot.Visible = False
        '
        'btnAnalytics
        '
        Me.btnAnalytics.Location = New System.Drawing.Point(1040, 5)
        Me.btnAnalytics.Name = "btnAnalytics"
        Me.btnAnalytics.Size = New System.Drawing.Size(75, 23)
        Me.btnAnalytics.TabIndex = 17
        Me.btnAnalytics.Text = "Analytics"
        Me.btnAnalytics.UseVisualStyleBackColor = True
        '
        'txtEditDemandMode
        '
        Me.txtEditDemandMode.AutoSize = True
        Me.txtEditDemandMode.Location = New System.Drawing.Point(67, 300)
        Me.txtEditDemandMode.Name = "txtEditDemandMode"
        Me.txtEditDemandMode.Size = New System.Drawing.Size(90, 13)
        Me.txtEditDemandMode.TabIndex = 6
        Me.txtEditDemandMode.Text = ""
        '
        'lblpnlEditDemandRegion
        '
        Me.lblpnlEditDemandRegion.AutoSize = True
        Me.lblpnlEditDemandRegion.Location = New System.Drawing.Point(161, 300)
        Me.lblpnlEditDemandRegion.Name = "lblpnlEditDemandRegion"
        Me.lblpnlEditDemandRegion.Size = New System.Drawing.Size(90, 13)
        Me.lblpnlEditDemandRegion.TabIndex = 7
        Me.lblpnlEditDemandRegion.Text = "Region:  "
        '
        'AnalyticsScreen
        '
        Me.AnalyticsScreen.Controls.Add(Me.TabPage0)
        Me.AnalyticsScreen.Controls.Add(Me.TabPage2)
        Me.AnalyticsScreen.Controls.Add(Me.TabPage5)
        Me.AnalyticsScreen.Controls.Add(Me.TabPage1)
        Me.AnalyticsScreen.Controls.Add(Me.TabPage8)
        Me.AnalyticsScreen.Controls.Add(Me.SiteStatistics)
        Me.AnalyticsScreen.Location = New System.Drawing.Point(3, 55)
        Me.AnalyticsScreen.Name = "AnalyticsScreen"
        Me.AnalyticsScreen.SelectedIndex = 0
        Me.AnalyticsScreen.Size = New System.Drawing.Size(596, 1412)
        Me.AnalyticsScreen.TabIndex = 2
        '
        'TabPage0
        '
        Me.TabPage0.Controls.Add(Me.grpDataSetComponents)
        Me.TabPage0.Controls.Add(Me.grpOptimum)
        Me.TabPage0.Controls.Add(Me.grpSimSolution)
        Me.TabPage0.Controls.Add(Me.pnlDataMetrics)
        Me.TabPage0.Controls.Add(Me.pnlOptimizationMetrics)
        Me.TabPage0.Controls.Add(Me.pnlSimulationMetrics)
        Me.TabPage0.Location = New System.Drawing.Point(4, 22)
        Me.TabPage0.Name = "TabPage0"
        Me.TabPage0.Size = New System.Drawing.Size(581, 1386)
        Me.TabPage0.TabIndex = 0
        Me.TabPage0.Text = "Solutions"
        Me.TabPage0.UseVisualStyleBackColor = True
        '
        'pnlSimulationMetrics
        '
        Me.pnlSimulationMetrics.Controls.Add(Me.ShapeContainer2)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimRtsA)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimRtsB)
        Me.pnlSimulationMetrics.Controls.Add(Me.Label52)
        Me.pnlSimulationMetrics.Controls.Add(Me.Label51)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimRtsC)
        Me.pnlSimulationMetrics.Controls.Add(Me.Label50)
        Me.pnlSimulationMetrics.Controls.Add(Me.Label49)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimRtsD)
        Me.pnlSimulationMetrics.Controls.Add(Me.Label48)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimCostperMileE)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimRtsE)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimCostperMileD)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimCostperMileC)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimCostperMileB)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimCostperMileA)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimTransDaysE)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimTransDaysD)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimTransDaysC)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimTransDaysB)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimTransDaysA)
        Me.pnlSimulationMetrics.Controls.Add(Me.Label47)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimTransInb)
        Me.pnlSimulationMetrics.Controls.Add(Me.lblSimTransOutb)
        Me.pnlSimulationMetrics.Location = New System.Drawing.Point(3, 3)
        Me.pnlSimulationMetrics.Name = "pnlSimulationMetrics"
        Me.pnlSimulationMetrics.Size = New System.Drawing.Size(476, 90)
        Me.pnlSimulationMetrics.TabIndex = 0
        '
        'lblSimTransOutb
        '
        Me.lblSimTransOutb.AutoSize = True
        Me.lblSimTransOutb.Location = New System.Drawing.Point(3, 3)
        Me.lblSimTransOutb.Name = "lblSimTransOutb"
        Me.lblSimTransOutb.Size = New System.Drawing.Size(90, 13)
        Me.lblSimTransOutb.TabIndex = 0
        Me.lblSimTransOutb.Text = ""
        '
        'lblSimTransInb
        '
        Me.lblSimTransInb.AutoSize = True
        Me.lblSimTransInb.Location = New System.Drawing.Point(97, 3)
        Me.lblSimTransInb.Name = "lblSimTransInb"
        Me.lblSimTransInb.Size = New System.Drawing.Size(90, 13)
        Me.lblSimTransInb.TabIndex = 1
        Me.lblSimTransInb.Text = ""
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(191, 3)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(90, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Label47"
        '
        'lblSimTransDaysA
        '
        Me.lblSimTransDaysA.AutoSize = True
        Me.lblSimTransDaysA.Location = New System.Drawing.Point(285, 3)
        Me.lblSimTransDaysA.Name = "lblSimTransDaysA"
        Me.lblSimTransDaysA.Size = New System.Drawing.Size(90, 13)
        Me.lblSimTransDaysA.TabIndex = 3
        Me.lblSimTransDaysA.Text = ""
        '
        'lblSimTransDaysB
        '
        Me.lblSimTransDaysB.AutoSize = True
        Me.lblSimTransDaysB.Location = New System.Drawing.Point(379, 3)
        Me.lblSimTransDaysB.Name = "lblSimTransDaysB"
        Me.lblSimTransDaysB.Size = New System.Drawing.Size(90, 13)
        Me.lblSimTransDaysB.TabIndex = 4
        Me.lblSimTransDaysB.Text = ""
        '
        'lblSimTransDaysC
        '
        Me.lblSimTransDaysC.AutoSize = True
        Me.lblSimTransDaysC.Location = New System.Drawing.Point(3, 20)
        Me.lblSimTransDaysC.Name = "lblSimTransDaysC"
        Me.lblSimTransDaysC.Size = New System.Drawing.Size(90, 13)
        Me.lblSimTransDaysC.TabIndex = 5
        Me.lblSimTransDaysC.Text = ""
        '
        'lblSimTransDaysD
        '
        Me.lblSimTransDaysD.AutoSize = True
        Me.lblSimTransDaysD.Location = New System.Drawing.Point(97, 20)
        Me.lblSimTransDaysD.Name = "lblSimTransDaysD"
        Me.lblSimTransDaysD.Size = New System.Drawing.Size(90, 13)
        Me.lblSimTransDaysD.TabIndex = 6
        Me.lblSimTransDaysD.Text = ""
        '
        'lblSimTransDaysE
        '
        Me.lblSimTransDaysE.AutoSize = True
        Me.lblSimTransDaysE.Location = New System.Drawing.Point(191, 20)
        Me.lblSimTransDaysE.Name = "lblSimTransDaysE"
        Me.lblSimTransDaysE.Size = New System.Drawing.Size(90, 13)
        Me.lblSimTransDaysE.TabIndex = 7
        Me.lblSimTransDaysE.Text = ""
        '
        'lblSimCostperMileA
        '
        Me.lblSimCostperMileA.AutoSize = True
        Me.lblSimCostperMileA.Location = New System.Drawing.Point(285, 20)
        Me.lblSimCostperMileA.Name = "lblSimCostperMileA"
        Me.lblSimCostperMileA.Size = New System.Drawing.Size(90, 13)
        Me.lblSimCostperMileA.TabIndex = 8
        Me.lblSimCostperMileA.Text = ""
        '
        'lblSimCostperMileB
        '
        Me.lblSimCostperMileB.AutoSize = True
        Me.lblSimCostperMileB.Location = New System.Drawing.Point(379, 20)
        Me.lblSimCostperMileB.Name = "lblSimCostperMileB"
        Me.lblSimCostperMileB.Size = New System.Drawing.Size(90, 13)
        Me.lblSimCostperMileB.TabIndex = 9
        Me.lblSimCostperMileB.Text = ""
        '
        'lblSimCostperMileC
        '
        Me.lblSimCostperMileC.AutoSize = True
        Me.lblSimCostperMileC.Location = New System.Drawing.Point(3, 37)
        Me.lblSimCostperMileC.Name = "lblSimCostperMileC"
        Me.lblSimCostperMileC.Size = New System.Drawing.Size(90, 13)
        Me.lblSimCostperMileC.TabIndex = 10
        Me.lblSimCostperMileC.Text = ""
        '
        'lblSimCostperMileD
        '
        Me.lblSimCostperMileD.AutoSize = True
        Me.lblSimCostperMileD.Location = New System.Drawing.Point(97, 37)
        Me.lblSimCostperMileD.Name = "lblSimCostperMileD"
        Me.lblSimCostperMileD.Size = New System.Drawing.Size(90, 13)
        Me.lblSimCostperMileD.TabIndex = 11
        Me.lblSimCostperMileD.Text = ""
        '
        'lblSimRtsE
        '
        Me.lblSimRtsE.AutoSize = True
        Me.lblSimRtsE.Location = New System.Drawing.Point(191, 37)
        Me.lblSimRtsE.Name = "lblSimRtsE"
        Me.lblSimRtsE.Size = New System.Drawing.Size(90, 13)
        Me.lblSimRtsE.TabIndex = 12
        Me.lblSimRtsE.Text = ""
        '
        'lblSimCostperMileE
        '
        Me.lblSimCostperMileE.AutoSize = True
        Me.lblSimCostperMileE.Location = New System.Drawing.Point(285, 37)
        Me.lblSimCostperMileE.Name = "lblSimCostperMileE"
        Me.lblSimCostperMileE.Size = New System.Drawing.Size(90, 13)
        Me.lblSimCostperMileE.TabIndex = 13
        Me.lblSimCostperMileE.Text = ""
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(379, 37)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(90, 13)
        Me.Label48.TabIndex = 14
        Me.Label48.Text = "Label48"
        '
        'lblSimRtsD
        '
        Me.lblSimRtsD.AutoSize = True
        Me.lblSimRtsD.Location = New System.Drawing.Point(3, 54)
        Me.lblSimRtsD.Name = "lblSimRtsD"
        Me.lblSimRtsD.Size = New System.Drawing.Size(90, 13)
        Me.lblSimRtsD.TabIndex = 15
        Me.lblSimRtsD.Text = ""
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(97, 54)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(90, 13)
        Me.Label49.TabIndex = 16
        Me.Label49.Text = "Label49"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(191, 54)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(90, 13)
        Me.Label50.TabIndex = 17
        Me.Label50.Text = "Label50"
        '
        'lblSimRtsC
        '
        Me.lblSimRtsC.AutoSize = True
        Me.lblSimRtsC.Location = New System.Drawing.Point(285, 54)
        Me.lblSimRtsC.Name = "lblSimRtsC"
        Me.lblSimRtsC.Size = New System.Drawing.Size(90, 13)
        Me.lblSimRtsC.TabIndex = 18
        Me.lblSimRtsC.Text = ""
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(379, 54)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(90, 13)
        Me.Label51.TabIndex = 19
        Me.Label51.Text = "Label51"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 71)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(90, 13)
        Me.Label52.TabIndex = 20
        Me.Label52.Text = "Label52"
        '
        'lblSimRtsB
        '
        Me.lblSimRtsB.AutoSize = True
        Me.lblSimRtsB.Location = New System.Drawing.Point(97, 71)
        Me.lblSimRtsB.Name = "lblSimRtsB"
        Me.lblSimRtsB.Size = New System.Drawing.Size(90, 13)
        Me.lblSimRtsB.TabIndex = 21
        Me.lblSimRtsB.Text = ""
        '
        'lblSimRtsA
        '
        Me.lblSimRtsA.AutoSize = True
        Me.lblSimRtsA.Location = New System.Drawing.Point(191, 71)
        Me.lblSimRtsA.Name = "lblSimRtsA"
        Me.lblSimRtsA.Size = New System.Drawing.Size(90, 13)
        Me.lblSimRtsA.TabIndex = 22
        Me.lblSimRtsA.Text = ""
        '
        'pnlOptimizationMetrics
        '
        Me.pnlOptimizationMetrics.Controls.Add(Me.ShapeContainer1)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptTransDaysC)
        Me.pnlOptimizationMetrics.Controls.Add(Me.Label46)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptCostperMileE)
        Me.pnlOptimizationMetrics.Controls.Add(Me.Label45)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptTransDaysE)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptRtsA)
        Me.pnlOptimizationMetrics.Controls.Add(Me.Label44)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptRtsB)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptTransDaysA)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptRtsC)
        Me.pnlOptimizationMetrics.Controls.Add(Me.Label43)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptRtsD)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptTransDaysB)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptRtsE)
        Me.pnlOptimizationMetrics.Controls.Add(Me.Label41)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptTransDaysD)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptCostperMileD)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptCostperMileC)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptCostperMileB)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptCostperMileA)
        Me.pnlOptimizationMetrics.Controls.Add(Me.Label42)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptTransInb)
        Me.pnlOptimizationMetrics.Controls.Add(Me.lblOptTransOutb)
        Me.pnlOptimizationMetrics.Location = New System.Drawing.Point(3, 97)
        Me.pnlOptimizationMetrics.Name = "pnlOptimizationMetrics"
        Me.pnlOptimizationMetrics.Size = New System.Drawing.Size(476, 90)
        Me.pnlOptimizationMetrics.TabIndex = 1
        '
        'lblOptTransOutb
        '
        Me.lblOptTransOutb.AutoSize = True
        Me.lblOptTransOutb.Location = New System.Drawing.Point(3, 3)
        Me.lblOptTransOutb.Name = "lblOptTransOutb"
        Me.lblOptTransOutb.Size = New System.Drawing.Size(90, 13)
        Me.lblOptTransOutb.TabIndex = 0
        Me.lblOptTransOutb.Text = ""
        '
        'lblOptTransInb
        '
        Me.lblOptTransInb.AutoSize = True
        Me.lblOptTransInb.Location = New System.Drawing.Point(97, 3)
        Me.lblOptTransInb.Name = "lblOptTransInb"
        Me.lblOptTransInb.Size = New System.Drawing.Size(90, 13)
        Me.lblOptTransInb.TabIndex = 1
        Me.lblOptTransInb.Text = ""
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(191, 3)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(90, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Label42"
        '
        'lblOptCostperMileA
        '
        Me.lblOptCostperMileA.AutoSize = True
        Me.lblOptCostperMileA.Location = New System.Drawing.Point(285, 3)
        Me.lblOptCostperMileA.Name = "lblOptCostperMileA"
        Me.lblOptCostperMileA.Size = New System.Drawing.Size(90, 13)
        Me.lblOptCostperMileA.TabIndex = 3
        Me.lblOptCostperMileA.Text = ""
        '
        'lblOptCostperMileB
        '
        Me.lblOptCostperMileB.AutoSize = True
        Me.lblOptCostperMileB.Location = New System.Drawing.Point(379, 3)
        Me.lblOptCostperMileB.Name = "lblOptCostperMileB"
        Me.lblOptCostperMileB.Size = New System.Drawing.Size(90, 13)
        Me.lblOptCostperMileB.TabIndex = 4
        Me.lblOptCostperMileB.Text = ""
        '
        'lblOptCostperMileC
        '
        Me.lblOptCostperMileC.AutoSize = True
        Me.lblOptCostperMileC.Location = New System.Drawing.Point(3, 20)
        Me.lblOptCostperMileC.Name = "lblOptCostperMileC"
        Me.lblOptCostperMileC.Size = New System.Drawing.Size(90, 13)
        Me.lblOptCostperMileC.TabIndex = 5
        Me.lblOptCostperMileC.Text = ""
        '
        'lblOptCostperMileD
        '
        Me.lblOptCostperMileD.AutoSize = True
        Me.lblOptCostperMileD.Location = New System.Drawing.Point(97, 20)
        Me.lblOptCostperMileD.Name = "lblOptCostperMileD"
        Me.lblOptCostperMileD.Size = New System.Drawing.Size(90, 13)
        Me.lblOptCostperMileD.TabIndex = 6
        Me.lblOptCostperMileD.Text = ""
        '
        'lblOptTransDaysD
        '
        Me.lblOptTransDaysD.AutoSize = True
        Me.lblOptTransDaysD.Location = New System.Drawing.Point(191, 20)
        Me.lblOptTransDaysD.Name = "lblOptTransDaysD"
        Me.lblOptTransDaysD.Size = New System.Drawing.Size(90, 13)
        Me.lblOptTransDaysD.TabIndex = 7
        Me.lblOptTransDaysD.Text = ""
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(285, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(90, 13)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "Label41"
        '
        'lblOptRtsE
        '
        Me.lblOptRtsE.AutoSize = True
        Me.lblOptRtsE.Location = New System.Drawing.Point(379, 20)
        Me.lblOptRtsE.Name = "lblOptRtsE"
        Me.lblOptRtsE.Size = New System.Drawing.Size(90, 13)
        Me.lblOptRtsE.TabIndex = 9
        Me.lblOptRtsE.Text = ""
        '
        'lblOptTransDaysB
        '
        Me.lblOptTransDaysB.AutoSize = True
        Me.lblOptTransDaysB.Location = New System.Drawing.Point(3, 37)
        Me.lblOptTransDaysB.Name = "lblOptTransDaysB"
        Me.lblOptTransDaysB.Size = New System.Drawing.Size(90, 13)
        Me.lblOptTransDaysB.TabIndex = 10
        Me.lblOptTransDaysB.Text = ""
        '
        'lblOptRtsD
        '
        Me.lblOptRtsD.AutoSize = True
        Me.lblOptRtsD.Location = New System.Drawing.Point(97, 37)
        Me.lblOptRtsD.Name = "lblOptRtsD"
        Me.lblOptRtsD.Size = New System.Drawing.Size(90, 13)
        Me.lblOptRtsD.TabIndex = 11
        Me.lblOptRtsD.Text = ""
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(191, 37)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(90, 13)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "Label43"
        '
        'lblOptRtsC
        '
        Me.lblOptRtsC.AutoSize = True
        Me.lblOptRtsC.Location = New System.Drawing.Point(285, 37)
        Me.lblOptRtsC.Name = "lblOptRtsC"
        Me.lblOptRtsC.Size = New System.Drawing.Size(90, 13)
        Me.lblOptRtsC.TabIndex = 13
        Me.lblOptRtsC.Text = ""
        '
        'lblOptTransDaysA
        '
        Me.lblOptTransDaysA.AutoSize = True
        Me.lblOptTransDaysA.Location = New System.Drawing.Point(379, 37)
        Me.lblOptTransDaysA.Name = "lblOptTransDaysA"
        Me.lblOptTransDaysA.Size = New System.Drawing.Size(90, 13)
        Me.lblOptTransDaysA.TabIndex = 14
        Me.lblOptTransDaysA.Text = ""
        '
        'lblOptRtsB
        '
        Me.lblOptRtsB.AutoSize = True
        Me.lblOptRtsB.Location = New System.Drawing.Point(3, 54)
        Me.lblOptRtsB.Name = "lblOptRtsB"
        Me.lblOptRtsB.Size = New System.Drawing.Size(90, 13)
        Me.lblOptRtsB.TabIndex = 15
        Me.lblOptRtsB.Text = ""
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(97, 54)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(90, 13)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "Label44"
        '
        'lblOptRtsA
        '
        Me.lblOptRtsA.AutoSize = True
        Me.lblOptRtsA.Location = New System.Drawing.Point(191, 54)
        Me.lblOptRtsA.Name = "lblOptRtsA"
        Me.lblOptRtsA.Size = New System.Drawing.Size(90, 13)
        Me.lblOptRtsA.TabIndex = 17
        Me.lblOptRtsA.Text = ""
        '
        'lblOptTransDaysE
        '
        Me.lblOptTransDaysE.AutoSize = True
        Me.lblOptTransDaysE.Location = New System.Drawing.Point(285, 54)
        Me.lblOptTransDaysE.Name = "lblOptTransDaysE"
        Me.lblOptTransDaysE.Size = New System.Drawing.Size(90, 13)
        Me.lblOptTransDaysE.TabIndex = 18
        Me.lblOptTransDaysE.Text = ""
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(379, 54)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(90, 13)
        Me.Label45.TabIndex = 19
        Me.Label45.Text = "Label45"
        '
        'lblOptCostperMileE
        '
        Me.lblOptCostperMileE.AutoSize = True
        Me.lblOptCostperMileE.Location = New System.Drawing.Point(3, 71)
        Me.lblOptCostperMileE.Name = "lblOptCostperMileE"
        Me.lblOptCostperMileE.Size = New System.Drawing.Size(90, 13)
        Me.lblOptCostperMileE.TabIndex = 20
        Me.lblOptCostperMileE.Text = ""
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(97, 71)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(90, 13)
        Me.Label46.TabIndex = 21
        Me.Label46.Text = "Label46"
        '
        'lblOptTransDaysC
        '
        Me.lblOptTransDaysC.AutoSize = True
        Me.lblOptTransDaysC.Location = New System.Drawing.Point(191, 71)
        Me.lblOptTransDaysC.Name = "lblOptTransDaysC"
        Me.lblOptTransDaysC.Size = New System.Drawing.Size(90, 13)
        Me.lblOptTransDaysC.TabIndex = 22
        Me.lblOptTransDaysC.Text = ""
        '
        'pnlDataMetrics
        '
        Me.pnlDataMetrics.Controls.Add(Me.ShapeContainer3)
        Me.pnlDataMetrics.Controls.Add(Me.lblEditE)
        Me.pnlDataMetrics.Controls.Add(Me.lblEditD)
        Me.pnlDataMetrics.Controls.Add(Me.lblEditC)
        Me.pnlDataMetrics.Controls.Add(Me.lblEditB)
        Me.pnlDataMetrics.Controls.Add(Me.lblEditA)
        Me.pnlDataMetrics.Controls.Add(Me.Label68)
        Me.pnlDataMetrics.Controls.Add(Me.Label67)
        Me.pnlDataMetrics.Controls.Add(Me.Label66)
        Me.pnlDataMetrics.Controls.Add(Me.Label152)
        Me.pnlDataMetrics.Controls.Add(Me.Label65)
        Me.pnlDataMetrics.Controls.Add(Me.Label153)
        Me.pnlDataMetrics.Controls.Add(Me.Label64)
        Me.pnlDataMetrics.Controls.Add(Me.Label154)
        Me.pnlDataMetrics.Controls.Add(Me.Label63)
        Me.pnlDataMetrics.Controls.Add(Me.Label155)
        Me.pnlDataMetrics.Controls.Add(Me.Label62)
        Me.pnlDataMetrics.Controls.Add(Me.Label156)
        Me.pnlDataMetrics.Controls.Add(Me.Label61)
        Me.pnlDataMetrics.Controls.Add(Me.Label60)
        Me.pnlDataMetrics.Controls.Add(Me.Label59)
        Me.pnlDataMetrics.Controls.Add(Me.Label160)
        Me.pnlDataMetrics.Controls.Add(Me.Label58)
        Me.pnlDataMetrics.Controls.Add(Me.Label57)
        Me.pnlDataMetrics.Controls.Add(Me.Label151)
        Me.pnlDataMetrics.Location = New System.Drawing.Point(3, 191)
        Me.pnlDataMetrics.Name = "pnlDataMetrics"
        Me.pnlDataMetrics.Size = New System.Drawing.Size(476, 90)
        Me.pnlDataMetrics.TabIndex = 2
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(3, 3)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(90, 13)
        Me.Label151.TabIndex = 0
        Me.Label151.Text = "Label151"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(97, 3)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(90, 13)
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "Label57"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(191, 3)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(90, 13)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Label58"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(285, 3)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(90, 13)
        Me.Label160.TabIndex = 3
        Me.Label160.Text = "Label160"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(379, 3)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(90, 13)
        Me.Label59.TabIndex = 4
        Me.Label59.Text = "Label59"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(3, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(90, 13)
        Me.Label60.TabIndex = 5
        Me.Label60.Text = "Label60"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(97, 20)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(90, 13)
        Me.Label61.TabIndex = 6
        Me.Label61.Text = "Label61"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(191, 20)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(90, 13)
        Me.Label156.TabIndex = 7
        Me.Label156.Text = ""
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(285, 20)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(90, 13)
        Me.Label62.TabIndex = 8
        Me.Label62.Text = ""
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(379, 20)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(90, 13)
        Me.Label155.TabIndex = 9
        Me.Label155.Text = ""
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(3, 37)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(90, 13)
        Me.Label63.TabIndex = 10
        Me.Label63.Text = ""
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(97, 37)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(90, 13)
        Me.Label154.TabIndex = 11
        Me.Label154.Text = ""
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(191, 37)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(90, 13)
        Me.Label64.TabIndex = 12
        Me.Label64.Text = ""
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(285, 37)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(90, 13)
        Me.Label153.TabIndex = 13
        Me.Label153.Text = ""
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(379, 37)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(90, 13)
        Me.Label65.TabIndex = 14
        Me.Label65.Text = ""
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(3, 54)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(90, 13)
        Me.Label152.TabIndex = 15
        Me.Label152.Text = ""
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(97, 54)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(90, 13)
        Me.Label66.TabIndex = 16
        Me.Label66.Text = ""
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(191, 54)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(90, 13)
        Me.Label67.TabIndex = 17
        Me.Label67.Text = "Label67"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(285, 54)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(90, 13)
        Me.Label68.TabIndex = 18
        Me.Label68.Text = "Label68"
        '
        'lblEditA
        '
        Me.lblEditA.AutoSize = True
        Me.lblEditA.Location = New System.Drawing.Point(379, 54)
        Me.lblEditA.Name = "lblEditA"
        Me.lblEditA.Size = New System.Drawing.Size(90, 13)
        Me.lblEditA.TabIndex = 19
        Me.lblEditA.Text = ""
        '
        'lblEditB
        '
        Me.lblEditB.AutoSize = True
        Me.lblEditB.Location = New System.Drawing.Point(3, 71)
        Me.lblEditB.Name = "lblEditB"
        Me.lblEditB.Size = New System.Drawing.Size(90, 13)
        Me.lblEditB.TabIndex = 20
        Me.lblEditB.Text = ""
        '
        'lblEditC
        '
        Me.lblEditC.AutoSize = True
        Me.lblEditC.Location = New System.Drawing.Point(97, 71)
        Me.lblEditC.Name = "lblEditC"
        Me.lblEditC.Size = New System.Drawing.Size(90, 13)
        Me.lblEditC.TabIndex = 21
        Me.lblEditC.Text = ""
        '
        'lblEditD
        '
        Me.lblEditD.AutoSize = True
        Me.lblEditD.Location = New System.Drawing.Point(191, 71)
        Me.lblEditD.Name = "lblEditD"
        Me.lblEditD.Size = New System.Drawing.Size(90, 13)
        Me.lblEditD.TabIndex = 22
        Me.lblEditD.Text = ""
        '
        'lblEditE
        '
        Me.lblEditE.AutoSize = True
        Me.lblEditE.Location = New System.Drawing.Point(285, 71)
        Me.lblEditE.Name = "lblEditE"
        Me.lblEditE.Size = New System.Drawing.Size(90, 13)
        Me.lblEditE.TabIndex = 23
        Me.lblEditE.Text = ""
        '
        'grpSimSolution
        '
        Me.grpSimSolution.Controls.Add(Me.lblSimCapMaximum)
        Me.grpSimSolution.Controls.Add(Me.SimAlternativeSolutionsChart)
        Me.grpSimSolution.Controls.Add(Me.pnlSimulationServiceLevel)
        Me.grpSimSolution.Controls.Add(Me.Label139)
        Me.grpSimSolution.Controls.Add(Me.lblSimSolutionCost)
        Me.grpSimSolution.Controls.Add(Me.Label31)
        Me.grpSimSolution.Controls.Add(Me.Label32)
        Me.grpSimSolution.Controls.Add(Me.lblSimCustomers)
        Me.grpSimSolution.Controls.Add(Me.lblSimDCs)
        Me.grpSimSolution.Controls.Add(Me.Label40)
        Me.grpSimSolution.Controls.Add(Me.lblSimWhs)
        Me.grpSimSolution.Controls.Add(Me.lblSimInv)
        Me.grpSimSolution.Controls.Add(Me.lblSimPrdt)
        Me.grpSimSolution.Controls.Add(Me.lblSimTrans)
        Me.grpSimSolution.Controls.Add(Me.cbxSimWhses)
        Me.grpSimSolution.Controls.Add(Me.cbxSimInTransPts)
        Me.grpSimSolution.Controls.Add(Me.cbxSimSuppliers)
        Me.grpSimSolution.Controls.Add(Me.Label56)
        Me.grpSimSolution.Controls.Add(Me.Label123)
        Me.grpSimSolution.Controls.Add(Me.Label124)
        Me.grpSimSolution.Controls.Add(Me.Label125)
        Me.grpSimSolution.Controls.Add(Me.Label126)
        Me.grpSimSolution.Controls.Add(Me.lblSimclr)
        Me.grpSimSolution.Controls.Add(Me.btnSimClear)
        Me.grpSimSolution.Controls.Add(Me.lblSimSrcViolation)
        Me.grpSimSolution.Controls.Add(Me.cbxSimSrcViolation)
        Me.grpSimSolution.Controls.Add(Me.cbxSimDCViolation)
        Me.grpSimSolution.Controls.Add(Me.SimChart)
        Me.grpSimSolution.Location = New System.Drawing.Point(3, 285)
        Me.grpSimSolution.Name = "grpSimSolution"
        Me.grpSimSolution.Size = New System.Drawing.Size(571, 415)
        Me.grpSimSolution.TabIndex = 3
        Me.grpSimSolution.Text = "Simulation"
        '
        'SimChart
        '
        ChartArea1.Name = "ChartArea1"
        Me.SimChart.ChartAreas.Add(ChartArea1)
        Me.SimChart.Location = New System.Drawing.Point(3, 18)
        Me.SimChart.Name = "SimChart"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series1.Name = "Series1"
        Series1.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series1.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series1.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series1.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Me.SimChart.Series.Add(Series1)
        Me.SimChart.Size = New System.Drawing.Size(190, 80)
        Me.SimChart.TabIndex = 0
        '
        'cbxSimDCViolation
        '
        Me.cbxSimDCViolation.Location = New System.Drawing.Point(197, 18)
        Me.cbxSimDCViolation.Name = "cbxSimDCViolation"
        Me.cbxSimDCViolation.AutoSize = True
        Me.cbxSimDCViolation.Size = New System.Drawing.Size(90, 17)
        Me.cbxSimDCViolation.TabIndex = 1
        Me.cbxSimDCViolation.Text = "DC"
        Me.cbxSimDCViolation.UseVisualStyleBackColor = True
        '
        'cbxSimSrcViolation
        '
        Me.cbxSimSrcViolation.Location = New System.Drawing.Point(291, 18)
        Me.cbxSimSrcViolation.Name = "cbxSimSrcViolation"
        Me.cbxSimSrcViolation.AutoSize = True
        Me.cbxSimSrcViolation.Size = New System.Drawing.Size(90, 17)
        Me.cbxSimSrcViolation.TabIndex = 2
        Me.cbxSimSrcViolation.Text = "Source"
        Me.cbxSimSrcViolation.UseVisualStyleBackColor = True
        '
        'lblSimSrcViolation
        '
        Me.lblSimSrcViolation.AutoSize = True
        Me.lblSimSrcViolation.Location = New System.Drawing.Point(385, 18)
        Me.lblSimSrcViolation.Name = "lblSimSrcViolation"
        Me.lblSimSrcViolation.Size = New System.Drawing.Size(90, 13)
        Me.lblSimSrcViolation.TabIndex = 3
        Me.lblSimSrcViolation.Text = ""
        '
        'btnSimClear
        '
        Me.btnSimClear.Location = New System.Drawing.Point(479, 18)
        Me.btnSimClear.Name = "btnSimClear"
        Me.btnSimClear.Size = New System.Drawing.Size(75, 23)
        Me.btnSimClear.TabIndex = 4
        Me.btnSimClear.Text = "Clear"
        Me.btnSimClear.UseVisualStyleBackColor = True
        '
        'lblSimclr
        '
        Me.lblSimclr.AutoSize = True
        Me.lblSimclr.Location = New System.Drawing.Point(3, 102)
        Me.lblSimclr.Name = "lblSimclr"
        Me.lblSimclr.Size = New System.Drawing.Size(90, 13)
        Me.lblSimclr.TabIndex = 5
        Me.lblSimclr.Text = ""
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(97, 102)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(90, 13)
        Me.Label126.TabIndex = 6
        Me.Label126.Text = "0"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(191, 102)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(90, 13)
        Me.Label125.TabIndex = 7
        Me.Label125.Text = "Label125"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(285, 102)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(90, 13)
        Me.Label124.TabIndex = 8
        Me.Label124.Text = "0"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(379, 102)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(90, 13)
        Me.Label123.TabIndex = 9
        Me.Label123.Text = "Label123"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 119)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(90, 13)
        Me.Label56.TabIndex = 10
        Me.Label56.Text = "Label56"
        '
        'cbxSimSuppliers
        '
        Me.cbxSimSuppliers.Location = New System.Drawing.Point(97, 119)
        Me.cbxSimSuppliers.Name = "cbxSimSuppliers"
        Me.cbxSimSuppliers.AutoSize = True
        Me.cbxSimSuppliers.Size = New System.Drawing.Size(90, 17)
        Me.cbxSimSuppliers.TabIndex = 11
        Me.cbxSimSuppliers.Text = "Suppliers"
        Me.cbxSimSuppliers.UseVisualStyleBackColor = True
        '
        'cbxSimInTransPts
        '
        Me.cbxSimInTransPts.Location = New System.Drawing.Point(191, 119)
        Me.cbxSimInTransPts.Name = "cbxSimInTransPts"
        Me.cbxSimInTransPts.AutoSize = True
        Me.cbxSimInTransPts.Size = New System.Drawing.Size(90, 17)
        Me.cbxSimInTransPts.TabIndex = 12
        Me.cbxSimInTransPts.Text = "In-transit"
        Me.cbxSimInTransPts.UseVisualStyleBackColor = True
        '
        'cbxSimWhses
        '
        Me.cbxSimWhses.Location = New System.Drawing.Point(285, 119)
        Me.cbxSimWhses.Name = "cbxSimWhses"
        Me.cbxSimWhses.AutoSize = True
        Me.cbxSimWhses.Size = New System.Drawing.Size(90, 17)
        Me.cbxSimWhses.TabIndex = 13
        Me.cbxSimWhses.Text = "Warehouses"
        Me.cbxSimWhses.UseVisualStyleBackColor = True
        '
        'lblSimTrans
        '
        Me.lblSimTrans.AutoSize = True
        Me.lblSimTrans.Location = New System.Drawing.Point(379, 119)
        Me.lblSimTrans.Name = "lblSimTrans"
        Me.lblSimTrans.Size = New System.Drawing.Size(90, 13)
        Me.lblSimTrans.TabIndex = 14
        Me.lblSimTrans.Text = ""
        '
        'lblSimPrdt
        '
        Me.lblSimPrdt.AutoSize = True
        Me.lblSimPrdt.Location = New System.Drawing.Point(3, 140)
        Me.lblSimPrdt.Name = "lblSimPrdt"
        Me.lblSimPrdt.Size = New System.Drawing.Size(90, 13)
        Me.lblSimPrdt.TabIndex = 15
        Me.lblSimPrdt.Text = ""
        '
        'lblSimInv
        '
        Me.lblSimInv.AutoSize = True
        Me.lblSimInv.Location = New System.Drawing.Point(97, 140)
        Me.lblSimInv.Name = "lblSimInv"
        Me.lblSimInv.Size = New System.Drawing.Size(90, 13)
        Me.lblSimInv.TabIndex = 16
        Me.lblSimInv.Text = ""
        '
        'lblSimWhs
        '
        Me.lblSimWhs.AutoSize = True
        Me.lblSimWhs.Location = New System.Drawing.Point(191, 140)
        Me.lblSimWhs.Name = "lblSimWhs"
        Me.lblSimWhs.Size = New System.Drawing.Size(90, 13)
        Me.lblSimWhs.TabIndex = 17
        Me.lblSimWhs.Text = ""
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(285, 140)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(90, 13)
        Me.Label40.TabIndex = 18
        Me.Label40.Text = "Label40"
        '
        'lblSimDCs
        '
        Me.lblSimDCs.AutoSize = True
        Me.lblSimDCs.Location = New System.Drawing.Point(379, 140)
        Me.lblSimDCs.Name = "lblSimDCs"
        Me.lblSimDCs.Size = New System.Drawing.Size(90, 13)
        Me.lblSimDCs.TabIndex = 19
        Me.lblSimDCs.Text = ""
        '
        'lblSimCustomers
        '
        Me.lblSimCustomers.AutoSize = True
        Me.lblSimCustomers.Location = New System.Drawing.Point(3, 157)
        Me.lblSimCustomers.Name = "lblSimCustomers"
        Me.lblSimCustomers.Size = New System.Drawing.Size(90, 13)
        Me.lblSimCustomers.TabIndex = 20
        Me.lblSimCustomers.Text = ""
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(97, 157)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(90, 13)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "Label32"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(191, 157)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(90, 13)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = "Label31"
        '
        'lblSimSolutionCost
        '
        Me.lblSimSolutionCost.Location = New System.Drawing.Point(285, 157)
        Me.lblSimSolutionCost.Name = "lblSimSolutionCost"
        Me.lblSimSolutionCost.Size = New System.Drawing.Size(125, 48)
        Me.lblSimSolutionCost.TabIndex = 23
        Me.lblSimSolutionCost.Text = ""
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(414, 157)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(90, 13)
        Me.Label139.TabIndex = 24
        Me.Label139.Text = "Label139"
        '
        'grpOptimum
        '
        Me.grpOptimum.Controls.Add(Me.lblOptCapMaximum)
        Me.grpOptimum.Controls.Add(Me.OptAlternativeSolutionsChart)
        Me.grpOptimum.Controls.Add(Me.pnlOptimizationServiceLevel)
        Me.grpOptimum.Controls.Add(Me.Label16)
        Me.grpOptimum.Controls.Add(Me.Label18)
        Me.grpOptimum.Controls.Add(Me.lblOptCustomers)
        Me.grpOptimum.Controls.Add(Me.lblOptDCs)
        Me.grpOptimum.Controls.Add(Me.lblOptWhs)
        Me.grpOptimum.Controls.Add(Me.lblOptInv)
        Me.grpOptimum.Controls.Add(Me.lblOptPrdt)
        Me.grpOptimum.Controls.Add(Me.lblOptTrans)
        Me.grpOptimum.Controls.Add(Me.lblOptSolutionCost)
        Me.grpOptimum.Controls.Add(Me.Label30)
        Me.grpOptimum.Controls.Add(Me.cbxOptWhses)
        Me.grpOptimum.Controls.Add(Me.cbxOptInTransPts)
        Me.grpOptimum.Controls.Add(Me.cbxOptSuppliers)
        Me.grpOptimum.Controls.Add(Me.Label55)
        Me.grpOptimum.Controls.Add(Me.Label127)
        Me.grpOptimum.Controls.Add(Me.Label128)
        Me.grpOptimum.Controls.Add(Me.Label129)
        Me.grpOptimum.Controls.Add(Me.Label130)
        Me.grpOptimum.Controls.Add(Me.Label69)
        Me.grpOptimum.Controls.Add(Me.lblOptclr)
        Me.grpOptimum.Controls.Add(Me.btnOptClear)
        Me.grpOptimum.Controls.Add(Me.lblOptSrcViolation)
        Me.grpOptimum.Controls.Add(Me.cbxOptSrcViolation)
        Me.grpOptimum.Controls.Add(Me.cbxOptDCViolation)
        Me.grpOptimum.Controls.Add(Me.OptChart)
        Me.grpOptimum.Location = New System.Drawing.Point(3, 704)
        Me.grpOptimum.Name = "grpOptimum"
        Me.grpOptimum.Size = New System.Drawing.Size(571, 415)
        Me.grpOptimum.TabIndex = 4
        Me.grpOptimum.Text = "Optimum Solution"
        '
        'OptChart
        '
        ChartArea2.Name = "ChartArea1"
        Me.OptChart.ChartAreas.Add(ChartArea2)
        Me.OptChart.Location = New System.Drawing.Point(3, 18)
        Me.OptChart.Name = "OptChart"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series2.Name = "Series1"
        Series2.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series2.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series2.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series2.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Me.OptChart.Series.Add(Series2)
        Me.OptChart.Size = New System.Drawing.Size(190, 80)
        Me.OptChart.TabIndex = 0
        '
        'cbxOptDCViolation
        '
        Me.cbxOptDCViolation.Location = New System.Drawing.Point(197, 18)
        Me.cbxOptDCViolation.Name = "cbxOptDCViolation"
        Me.cbxOptDCViolation.AutoSize = True
        Me.cbxOptDCViolation.Size = New System.Drawing.Size(90, 17)
        Me.cbxOptDCViolation.TabIndex = 1
        Me.cbxOptDCViolation.Text = "DC"
        Me.cbxOptDCViolation.UseVisualStyleBackColor = True
        '
        'cbxOptSrcViolation
        '
        Me.cbxOptSrcViolation.Location = New System.Drawing.Point(291, 18)
        Me.cbxOptSrcViolation.Name = "cbxOptSrcViolation"
        Me.cbxOptSrcViolation.AutoSize = True
        Me.cbxOptSrcViolation.Size = New System.Drawing.Size(90, 17)
        Me.cbxOptSrcViolation.TabIndex = 2
        Me.cbxOptSrcViolation.Text = "Source"
        Me.cbxOptSrcViolation.UseVisualStyleBackColor = True
        '
        'lblOptSrcViolation
        '
        Me.lblOptSrcViolation.AutoSize = True
        Me.lblOptSrcViolation.Location = New System.Drawing.Point(385, 18)
        Me.lblOptSrcViolation.Name = "lblOptSrcViolation"
        Me.lblOptSrcViolation.Size = New System.Drawing.Size(90, 13)
        Me.lblOptSrcViolation.TabIndex = 3
        Me.lblOptSrcViolation.Text = ""
        '
        'btnOptClear
        '
        Me.btnOptClear.Location = New System.Drawing.Point(479, 18)
        Me.btnOptClear.Name = "btnOptClear"
        Me.btnOptClear.Size = New System.Drawing.Size(75, 23)
        Me.btnOptClear.TabIndex = 4
        Me.btnOptClear.Text = "Clear"
        Me.btnOptClear.UseVisualStyleBackColor = True
        '
        'lblOptclr
        '
        Me.lblOptclr.AutoSize = True
        Me.lblOptclr.Location = New System.Drawing.Point(3, 102)
        Me.lblOptclr.Name = "lblOptclr"
        Me.lblOptclr.Size = New System.Drawing.Size(90, 13)
        Me.lblOptclr.TabIndex = 5
        Me.lblOptclr.Text = ""
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(97, 102)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(90, 13)
        Me.Label69.TabIndex = 6
        Me.Label69.Text = "Label69"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(191, 102)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(90, 13)
        Me.Label130.TabIndex = 7
        Me.Label130.Text = "0"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(285, 102)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(90, 13)
        Me.Label129.TabIndex = 8
        Me.Label129.Text = "0"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(379, 102)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(90, 13)
        Me.Label128.TabIndex = 9
        Me.Label128.Text = "Label128"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(3, 119)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(90, 13)
        Me.Label127.TabIndex = 10
        Me.Label127.Text = "Label127"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(97, 119)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(90, 13)
        Me.Label55.TabIndex = 11
        Me.Label55.Text = "Optimum Solution Cost"
        '
        'cbxOptSuppliers
        '
        Me.cbxOptSuppliers.Location = New System.Drawing.Point(191, 119)
        Me.cbxOptSuppliers.Name = "cbxOptSuppliers"
        Me.cbxOptSuppliers.AutoSize = True
        Me.cbxOptSuppliers.Size = New System.Drawing.Size(90, 17)
        Me.cbxOptSuppliers.TabIndex = 12
        Me.cbxOptSuppliers.Text = "Suppliers"
        Me.cbxOptSuppliers.UseVisualStyleBackColor = True
        '
        'cbxOptInTransPts
        '
        Me.cbxOptInTransPts.Location = New System.Drawing.Point(285, 119)
        Me.cbxOptInTransPts.Name = "cbxOptInTransPts"
        Me.cbxOptInTransPts.AutoSize = True
        Me.cbxOptInTransPts.Size = New System.Drawing.Size(90, 17)
        Me.cbxOptInTransPts.TabIndex = 13
        Me.cbxOptInTransPts.Text = "In-transit"
        Me.cbxOptInTransPts.UseVisualStyleBackColor = True
        '
        'cbxOptWhses
        '
        Me.cbxOptWhses.Location = New System.Drawing.Point(379, 119)
        Me.cbxOptWhses.Name = "cbxOptWhses"
        Me.cbxOptWhses.AutoSize = True
        Me.cbxOptWhses.Size = New System.Drawing.Size(90, 17)
        Me.cbxOptWhses.TabIndex = 14
        Me.cbxOptWhses.Text = "Warehouses"
        Me.cbxOptWhses.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 140)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(90, 13)
        Me.Label30.TabIndex = 15
        Me.Label30.Text = "Total Cost"
        '
        'lblOptSolutionCost
        '
        Me.lblOptSolutionCost.Location = New System.Drawing.Point(97, 140)
        Me.lblOptSolutionCost.Name = "lblOptSolutionCost"
        Me.lblOptSolutionCost.Size = New System.Drawing.Size(125, 48)
        Me.lblOptSolutionCost.TabIndex = 16
        Me.lblOptSolutionCost.Text = ""
        '
        'lblOptTrans
        '
        Me.lblOptTrans.AutoSize = True
        Me.lblOptTrans.Location = New System.Drawing.Point(226, 140)
        Me.lblOptTrans.Name = "lblOptTrans"
        Me.lblOptTrans.Size = New System.Drawing.Size(90, 13)
        Me.lblOptTrans.TabIndex = 17
        Me.lblOptTrans.Text = ""
        '
        'lblOptPrdt
        '
        Me.lblOptPrdt.AutoSize = True
        Me.lblOptPrdt.Location = New System.Drawing.Point(320, 140)
        Me.lblOptPrdt.Name = "lblOptPrdt"
        Me.lblOptPrdt.Size = New System.Drawing.Size(90, 13)
        Me.lblOptPrdt.TabIndex = 18
        Me.lblOptPrdt.Text = ""
        '
        'lblOptInv
        '
        Me.lblOptInv.AutoSize = True
        Me.lblOptInv.Location = New System.Drawing.Point(414, 140)
        Me.lblOptInv.Name = "lblOptInv"
        Me.lblOptInv.Size = New System.Drawing.Size(90, 13)
        Me.lblOptInv.TabIndex = 19
        Me.lblOptInv.Text = ""
        '
        'lblOptWhs
        '
        Me.lblOptWhs.AutoSize = True
        Me.lblOptWhs.Location = New System.Drawing.Point(3, 192)
        Me.lblOptWhs.Name = "lblOptWhs"
        Me.lblOptWhs.Size = New System.Drawing.Size(90, 13)
        Me.lblOptWhs.TabIndex = 20
        Me.lblOptWhs.Text = ""
        '
        'lblOptDCs
        '
        Me.lblOptDCs.AutoSize = True
        Me.lblOptDCs.Location = New System.Drawing.Point(97, 192)
        Me.lblOptDCs.Name = "lblOptDCs"
        Me.lblOptDCs.Size = New System.Drawing.Size(90, 13)
        Me.lblOptDCs.TabIndex = 21
        Me.lblOptDCs.Text = ""
        '
        'lblOptCustomers
        '
        Me.lblOptCustomers.AutoSize = True
        Me.lblOptCustomers.Location = New System.Drawing.Point(191, 192)
        Me.lblOptCustomers.Name = "lblOptCustomers"
        Me.lblOptCustomers.Size = New System.Drawing.Size(90, 13)
        Me.lblOptCustomers.TabIndex = 22
        Me.lblOptCustomers.Text = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(285, 192)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 13)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "Label18"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(379, 192)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Label16"
        '
        'grpDataSetComponents
        '
        Me.grpDataSetComponents.Controls.Add(Me.btnSavings)
        Me.grpDataSetComponents.Controls.Add(Me.Label14)
        Me.grpDataSetComponents.Controls.Add(Me.lblCustomerSites)
        Me.grpDataSetComponents.Controls.Add(Me.Label15)
        Me.grpDataSetComponents.Controls.Add(Me.lblDCs)
        Me.grpDataSetComponents.Controls.Add(Me.Label17)
        Me.grpDataSetComponents.Controls.Add(Me.lblWhseSites)
        Me.grpDataSetComponents.Controls.Add(Me.Label19)
        Me.grpDataSetComponents.Controls.Add(Me.lblInTransPts)
        Me.grpDataSetComponents.Controls.Add(Me.Label21)
        Me.grpDataSetComponents.Controls.Add(Me.lblSuppliers)
        Me.grpDataSetComponents.Controls.Add(Me.Label23)
        Me.grpDataSetComponents.Controls.Add(Me.lblFreightRateRecords)
        Me.grpDataSetComponents.Controls.Add(Me.Label25)
        Me.grpDataSetComponents.Controls.Add(Me.lblVehicleRecords)
        Me.grpDataSetComponents.Controls.Add(Me.Label131)
        Me.grpDataSetComponents.Controls.Add(Me.Label132)
        Me.grpDataSetComponents.Controls.Add(Me.RTBSimSrvLevel)
        Me.grpDataSetComponents.Controls.Add(Me.RTBOptSrvLevel)
        Me.grpDataSetComponents.Controls.Add(Me.Label133)
        Me.grpDataSetComponents.Controls.Add(Me.Label134)
        Me.grpDataSetComponents.Controls.Add(Me.Label136)
        Me.grpDataSetComponents.Controls.Add(Me.Label137)
        Me.grpDataSetComponents.Controls.Add(Me.Label138)
        Me.grpDataSetComponents.Controls.Add(Me.RTBSimSolution)
        Me.grpDataSetComponents.Controls.Add(Me.RTBOptSolution)
        Me.grpDataSetComponents.Controls.Add(Me.Label140)
        Me.grpDataSetComponents.Controls.Add(Me.Label141)
        Me.grpDataSetComponents.Controls.Add(Me.RTBSimCO2)
        Me.grpDataSetComponents.Controls.Add(Me.RTBOptCO2)
        Me.grpDataSetComponents.Controls.Add(Me.lblSimCO2)
        Me.grpDataSetComponents.Controls.Add(Me.lblOptCO2)
        Me.grpDataSetComponents.Controls.Add(Me.btnCost)
        Me.grpDataSetComponents.Controls.Add(Me.btnCO2)
        Me.grpDataSetComponents.Controls.Add(Me.btnSrv)
        Me.grpDataSetComponents.Controls.Add(Me.tbxSelectedSites)
        Me.grpDataSetComponents.Controls.Add(Me.lblSelectedSites)
        Me.grpDataSetComponents.Controls.Add(Me.tbxExternalRates)
        Me.grpDataSetComponents.Controls.Add(Me.lblExternalRates)
        Me.grpDataSetComponents.Controls.Add(Me.lblCompareSolutions)
        Me.grpDataSetComponents.Location = New System.Drawing.Point(3, 1123)
        Me.grpDataSetComponents.Name = "grpDataSetComponents"
        Me.grpDataSetComponents.Size = New System.Drawing.Size(566, 257)
        Me.grpDataSetComponents.TabIndex = 5
        Me.grpDataSetComponents.Text = "Data Set"
        '
        'lblCompareSolutions
        '
        Me.lblCompareSolutions.AutoSize = True
        Me.lblCompareSolutions.Location = New System.Drawing.Point(3, 18)
        Me.lblCompareSolutions.Name = "lblCompareSolutions"
        Me.lblCompareSolutions.Size = New System.Drawing.Size(90, 13)
        Me.lblCompareSolutions.TabIndex = 0
        Me.lblCompareSolutions.Text = "Compare Solutions - Cost"
        '
        'lblExternalRates
        '
        Me.lblExternalRates.AutoSize = True
        Me.lblExternalRates.Location = New System.Drawing.Point(97, 18)
        Me.lblExternalRates.Name = "lblExternalRates"
        Me.lblExternalRates.Size = New System.Drawing.Size(90, 13)
        Me.lblExternalRates.TabIndex = 1
        Me.lblExternalRates.Text = ""
        '
        'tbxExternalRates
        '
        Me.tbxExternalRates.AutoSize = True
        Me.tbxExternalRates.Location = New System.Drawing.Point(191, 18)
        Me.tbxExternalRates.Name = "tbxExternalRates"
        Me.tbxExternalRates.Size = New System.Drawing.Size(90, 13)
        Me.tbxExternalRates.TabIndex = 2
        Me.tbxExternalRates.Text = ""
        '
        'lblSelectedSites
        '
        Me.lblSelectedSites.AutoSize = True
        Me.lblSelectedSites.Location = New System.Drawing.Point(285, 18)
        Me.lblSelectedSites.Name = "lblSelectedSites"
        Me.lblSelectedSites.Size = New System.Drawing.Size(90, 13)
        Me.lblSelectedSites.TabIndex = 3
        Me.lblSelectedSites.Text = ""
        '
        'tbxSelectedSites
        '
        Me.tbxSelectedSites.AutoSize = True
        Me.tbxSelectedSites.Location = New System.Drawing.Point(379, 18)
        Me.tbxSelectedSites.Name = "tbxSelectedSites"
        Me.tbxSelectedSites.Size = New System.Drawing.Size(90, 13)
        Me.tbxSelectedSites.TabIndex = 4
        Me.tbxSelectedSites.Text = ""
        '
        'btnSrv
        '
        Me.btnSrv.Location = New System.Drawing.Point(473, 18)
        Me.btnSrv.Name = "btnSrv"
        Me.btnSrv.Size = New System.Drawing.Size(75, 23)
        Me.btnSrv.TabIndex = 5
        Me.btnSrv.Text = "Service"
        Me.btnSrv.UseVisualStyleBackColor = True
        '
        'btnCO2
        '
        Me.btnCO2.Location = New System.Drawing.Point(3, 45)
        Me.btnCO2.Name = "btnCO2"
        Me.btnCO2.Size = New System.Drawing.Size(75, 23)
        Me.btnCO2.TabIndex = 6
        Me.btnCO2.Text = "CO2"
        Me.btnCO2.UseVisualStyleBackColor = True
        '
        'btnCost
        '
        Me.btnCost.Location = New System.Drawing.Point(82, 45)
        Me.btnCost.Name = "btnCost"
        Me.btnCost.Size = New System.Drawing.Size(75, 23)
        Me.btnCost.TabIndex = 7
        Me.btnCost.Text = "Cost"
        Me.btnCost.UseVisualStyleBackColor = True
        '
        'lblOptCO2
        '
        Me.lblOptCO2.AutoSize = True
        Me.lblOptCO2.Location = New System.Drawing.Point(161, 45)
        Me.lblOptCO2.Name = "lblOptCO2"
        Me.lblOptCO2.Size = New System.Drawing.Size(90, 13)
        Me.lblOptCO2.TabIndex = 8
        Me.lblOptCO2.Text = ""
        '
        'lblSimCO2
        '
        Me.lblSimCO2.AutoSize = True
        Me.lblSimCO2.Location = New System.Drawing.Point(255, 45)
        Me.lblSimCO2.Name = "lblSimCO2"
        Me.lblSimCO2.Size = New System.Drawing.Size(90, 13)
        Me.lblSimCO2.TabIndex = 9
        Me.lblSimCO2.Text = ""
        '
        'RTBOptCO2
        '
        Me.RTBOptCO2.Location = New System.Drawing.Point(349, 45)
        Me.RTBOptCO2.Name = "RTBOptCO2"
        Me.RTBOptCO2.Size = New System.Drawing.Size(120, 40)
        Me.RTBOptCO2.TabIndex = 10
        '
        'RTBSimCO2
        '
        Me.RTBSimCO2.Location = New System.Drawing.Point(3, 89)
        Me.RTBSimCO2.Name = "RTBSimCO2"
        Me.RTBSimCO2.Size = New System.Drawing.Size(120, 40)
        Me.RTBSimCO2.TabIndex = 11
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(127, 89)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(90, 13)
        Me.Label141.TabIndex = 12
        Me.Label141.Text = "Label141"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(221, 89)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(90, 13)
        Me.Label140.TabIndex = 13
        Me.Label140.Text = "Label140"
        '
        'RTBOptSolution
        '
        Me.RTBOptSolution.Location = New System.Drawing.Point(315, 89)
        Me.RTBOptSolution.Name = "RTBOptSolution"
        Me.RTBOptSolution.Size = New System.Drawing.Size(120, 40)
        Me.RTBOptSolution.TabIndex = 14
        '
        'RTBSimSolution
        '
        Me.RTBSimSolution.Location = New System.Drawing.Point(439, 89)
        Me.RTBSimSolution.Name = "RTBSimSolution"
        Me.RTBSimSolution.Size = New System.Drawing.Size(120, 40)
        Me.RTBSimSolution.TabIndex = 15
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(3, 133)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(90, 13)
        Me.Label138.TabIndex = 16
        Me.Label138.Text = "Label138"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(97, 133)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(90, 13)
        Me.Label137.TabIndex = 17
        Me.Label137.Text = "Cost"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(191, 133)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(90, 13)
        Me.Label136.TabIndex = 18
        Me.Label136.Text = "Label136"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(285, 133)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(90, 13)
        Me.Label134.TabIndex = 19
        Me.Label134.Text = "0"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(379, 133)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(90, 13)
        Me.Label133.TabIndex = 20
        Me.Label133.Text = "0"
        '
        'RTBOptSrvLevel
        '
        Me.RTBOptSrvLevel.Location = New System.Drawing.Point(3, 150)
        Me.RTBOptSrvLevel.Name = "RTBOptSrvLevel"
        Me.RTBOptSrvLevel.Size = New System.Drawing.Size(120, 40)
        Me.RTBOptSrvLevel.TabIndex = 21
        '
        'RTBSimSrvLevel
        '
        Me.RTBSimSrvLevel.Location = New System.Drawing.Point(127, 150)
        Me.RTBSimSrvLevel.Name = "RTBSimSrvLevel"
        Me.RTBSimSrvLevel.Size = New System.Drawing.Size(120, 40)
        Me.RTBSimSrvLevel.TabIndex = 22
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(251, 150)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(90, 13)
        Me.Label132.TabIndex = 23
        Me.Label132.Text = "-"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(345, 150)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(90, 13)
        Me.Label131.TabIndex = 24
        Me.Label131.Text = "Label131"
        '
        'lblVehicleRecords
        '
        Me.lblVehicleRecords.AutoSize = True
        Me.lblVehicleRecords.Location = New System.Drawing.Point(439, 150)
        Me.lblVehicleRecords.Name = "lblVehicleRecords"
        Me.lblVehicleRecords.Size = New System.Drawing.Size(90, 13)
        Me.lblVehicleRecords.TabIndex = 25
        Me.lblVehicleRecords.Text = ""
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 194)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 13)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "Label25"
        '
        'lblFreightRateRecords
        '
        Me.lblFreightRateRecords.AutoSize = True
        Me.lblFreightRateRecords.Location = New System.Drawing.Point(97, 194)
        Me.lblFreightRateRecords.Name = "lblFreightRateRecords"
        Me.lblFreightRateRecords.Size = New System.Drawing.Size(90, 13)
        Me.lblFreightRateRecords.TabIndex = 27
        Me.lblFreightRateRecords.Text = ""
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(191, 194)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 13)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "Label23"
        '
        'lblSuppliers
        '
        Me.lblSuppliers.AutoSize = True
        Me.lblSuppliers.Location = New System.Drawing.Point(285, 194)
        Me.lblSuppliers.Name = "lblSuppliers"
        Me.lblSuppliers.Size = New System.Drawing.Size(90, 13)
        Me.lblSuppliers.TabIndex = 29
        Me.lblSuppliers.Text = ""
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(379, 194)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 13)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "Label21"
        '
        'lblInTransPts
        '
        Me.lblInTransPts.AutoSize = True
        Me.lblInTransPts.Location = New System.Drawing.Point(3, 211)
        Me.lblInTransPts.Name = "lblInTransPts"
        Me.lblInTransPts.Size = New System.Drawing.Size(90, 13)
        Me.lblInTransPts.TabIndex = 31
        Me.lblInTransPts.Text = ""
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(97, 211)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 13)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "Label19"
        '
        'lblWhseSites
        '
        Me.lblWhseSites.AutoSize = True
        Me.lblWhseSites.Location = New System.Drawing.Point(191, 211)
        Me.lblWhseSites.Name = "lblWhseSites"
        Me.lblWhseSites.Size = New System.Drawing.Size(90, 13)
        Me.lblWhseSites.TabIndex = 33
        Me.lblWhseSites.Text = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(285, 211)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Label17"
        '
        'lblDCs
        '
        Me.lblDCs.AutoSize = True
        Me.lblDCs.Location = New System.Drawing.Point(379, 211)
        Me.lblDCs.Name = "lblDCs"
        Me.lblDCs.Size = New System.Drawing.Size(90, 13)
        Me.lblDCs.TabIndex = 35
        Me.lblDCs.Text = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 228)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Label15"
        '
        'lblCustomerSites
        '
        Me.lblCustomerSites.AutoSize = True
        Me.lblCustomerSites.Location = New System.Drawing.Point(97, 228)
        Me.lblCustomerSites.Name = "lblCustomerSites"
        Me.lblCustomerSites.Size = New System.Drawing.Size(90, 13)
        Me.lblCustomerSites.TabIndex = 37
        Me.lblCustomerSites.Text = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(191, 228)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Label14"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnUpMetric)
        Me.TabPage2.Controls.Add(Me.btnDownMetric)
        Me.TabPage2.Controls.Add(Me.Button14)
        Me.TabPage2.Controls.Add(Me.Label170)
        Me.TabPage2.Controls.Add(Me.btnReset)
        Me.TabPage2.Controls.Add(Me.tabMetrics)
        Me.TabPage2.Controls.Add(Me.Panel21)
        Me.TabPage2.Controls.Add(Me.AnalyticsChart3)
        Me.TabPage2.Controls.Add(Me.Panel19)
        Me.TabPage2.Controls.Add(Me.Panel20)
        Me.TabPage2.Controls.Add(Me.Panel15)
        Me.TabPage2.Controls.Add(Me.Panel17)
        Me.TabPage2.Controls.Add(Me.lblChart2_Max)
        Me.TabPage2.Controls.Add(Me.AnalyticsChart2)
        Me.TabPage2.Controls.Add(Me.Panel18)
        Me.TabPage2.Controls.Add(Me.Panel16)
        Me.TabPage2.Controls.Add(Me.AnalyticsChart1)
        Me.TabPage2.Controls.Add(Me.LBxLabel)
        Me.TabPage2.Controls.Add(Me.LBxLannoTro)
        Me.TabPage2.Controls.Add(Me.lblChart1_Max)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(588, 945)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Charts"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblChart1_Max
        '
        Me.lblChart1_Max.AutoSize = True
        Me.lblChart1_Max.Location = New System.Drawing.Point(3, 3)
        Me.lblChart1_Max.Name = "lblChart1_Max"
        Me.lblChart1_Max.Size = New System.Drawing.Size(90, 13)
        Me.lblChart1_Max.TabIndex = 0
        Me.lblChart1_Max.Text = ""
        Me.lblChart1_Max.Visible = False
        '
        'LBxLannoTro
        '
        Me.LBxLannoTro.Location = New System.Drawing.Point(3, 20)
        Me.LBxLannoTro.Name = "LBxLannoTro"
        Me.LBxLannoTro.FormattingEnabled = True
        Me.LBxLannoTro.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBxLannoTro.Size = New System.Drawing.Size(560, 150)
        Me.LBxLannoTro.TabIndex = 1
        Me.LBxLannoTro.Visible = False
        '
        'LBxLabel
        '
        Me.LBxLabel.Location = New System.Drawing.Point(3, 174)
        Me.LBxLabel.Name = "LBxLabel"
        Me.LBxLabel.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBxLabel.Size = New System.Drawing.Size(560, 13)
        Me.LBxLabel.TabIndex = 2
        Me.LBxLabel.Text = ""
        Me.LBxLabel.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DriverList)
        Me.TabPage5.Controls.Add(Me.lblDriverSchedule)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(404, 159)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Drivers"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'lblDriverSchedule
        '
        Me.lblDriverSchedule.AutoSize = True
        Me.lblDriverSchedule.Location = New System.Drawing.Point(3, 3)
        Me.lblDriverSchedule.Name = "lblDriverSchedule"
        Me.lblDriverSchedule.Size = New System.Drawing.Size(90, 13)
        Me.lblDriverSchedule.TabIndex = 0
        Me.lblDriverSchedule.Text = ""
        '
        'DriverList
        '
        Me.DriverList.Location = New System.Drawing.Point(97, 3)
        Me.DriverList.Name = "DriverList"
        Me.DriverList.FormattingEnabled = True
        Me.DriverList.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DriverList.Size = New System.Drawing.Size(300, 150)
        Me.DriverList.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbldone)
        Me.TabPage1.Controls.Add(Me.lblSkipped)
        Me.TabPage1.Controls.Add(Me.Label70)
        Me.TabPage1.Controls.Add(Me.lblAlpha)
        Me.TabPage1.Controls.Add(Me.lblModelMemory)
        Me.TabPage1.Controls.Add(Me.lblDelta)
        Me.TabPage1.Controls.Add(Me.MemoryChart)
        Me.TabPage1.Controls.Add(Me.lblSeed)
        Me.TabPage1.Controls.Add(Me.lblSolutionTime)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.lbxDiagnostics)
        Me.TabPage1.Controls.Add(Me.Label157)
        Me.TabPage1.Controls.Add(Me.lbl_tSum)
        Me.TabPage1.Controls.Add(Me.Label158)
        Me.TabPage1.Controls.Add(Me.lbltFactor)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.lblRatesMatch)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(570, 338)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Diagnostics"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblRatesMatch
        '
        Me.lblRatesMatch.AutoSize = True
        Me.lblRatesMatch.Location = New System.Drawing.Point(3, 3)
        Me.lblRatesMatch.Name = "lblRatesMatch"
        Me.lblRatesMatch.Size = New System.Drawing.Size(90, 13)
        Me.lblRatesMatch.TabIndex = 0
        Me.lblRatesMatch.Text = ""
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(97, 3)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(90, 13)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Label54"
        '
        'lbltFactor
        '
        Me.lbltFactor.AutoSize = True
        Me.lbltFactor.Location = New System.Drawing.Point(191, 3)
        Me.lbltFactor.Name = "lbltFactor"
        Me.lbltFactor.Size = New System.Drawing.Size(90, 13)
        Me.lbltFactor.TabIndex = 2
        Me.lbltFactor.Text = ""
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(285, 3)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(90, 13)
        Me.Label158.TabIndex = 3
        Me.Label158.Text = "Label158"
        '
        'lbl_tSum
        '
        Me.lbl_tSum.AutoSize = True
        Me.lbl_tSum.Location = New System.Drawing.Point(379, 3)
        Me.lbl_tSum.Name = "lbl_tSum"
        Me.lbl_tSum.Size = New System.Drawing.Size(90, 13)
        Me.lbl_tSum.TabIndex = 4
        Me.lbl_tSum.Text = ""
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(3, 20)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(90, 13)
        Me.Label157.TabIndex = 5
        Me.Label157.Text = "Label157"
        '
        'lbxDiagnostics
        '
        Me.lbxDiagnostics.Location = New System.Drawing.Point(3, 37)
        Me.lbxDiagnostics.Name = "lbxDiagnostics"
        Me.lbxDiagnostics.FormattingEnabled = True
        Me.lbxDiagnostics.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxDiagnostics.Size = New System.Drawing.Size(560, 120)
        Me.lbxDiagnostics.TabIndex = 6
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 161)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 13)
        Me.Label39.TabIndex = 7
        Me.Label39.Text = "Label39"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(97, 161)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(90, 13)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "Label38"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(191, 161)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(90, 13)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "Label37"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(285, 161)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 13)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Label36"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(379, 161)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(90, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Label28"
        '
        'lblSolutionTime
        '
        Me.lblSolutionTime.AutoSize = True
        Me.lblSolutionTime.Location = New System.Drawing.Point(3, 178)
        Me.lblSolutionTime.Name = "lblSolutionTime"
        Me.lblSolutionTime.Size = New System.Drawing.Size(90, 13)
        Me.lblSolutionTime.TabIndex = 12
        Me.lblSolutionTime.Text = ""
        '
        'lblSeed
        '
        Me.lblSeed.AutoSize = True
        Me.lblSeed.Location = New System.Drawing.Point(97, 178)
        Me.lblSeed.Name = "lblSeed"
        Me.lblSeed.Size = New System.Drawing.Size(90, 13)
        Me.lblSeed.TabIndex = 13
        Me.lblSeed.Text = ""
        '
        'MemoryChart
        '
        ChartArea3.Name = "ChartArea1"
        Me.MemoryChart.ChartAreas.Add(ChartArea3)
        Me.MemoryChart.Location = New System.Drawing.Point(191, 178)
        Me.MemoryChart.Name = "MemoryChart"
        Series3.ChartArea = "ChartArea1"
        Series3.Name = "Series1"
        Me.MemoryChart.Series.Add(Series3)
        Me.MemoryChart.Size = New System.Drawing.Size(280, 120)
        Me.MemoryChart.TabIndex = 14
        '
        'lblDelta
        '
        Me.lblDelta.AutoSize = True
        Me.lblDelta.Location = New System.Drawing.Point(3, 302)
        Me.lblDelta.Name = "lblDelta"
        Me.lblDelta.Size = New System.Drawing.Size(90, 13)
        Me.lblDelta.TabIndex = 15
        Me.lblDelta.Text = ""
        '
        'lblModelMemory
        '
        Me.lblModelMemory.AutoSize = True
        Me.lblModelMemory.Location = New System.Drawing.Point(97, 302)
        Me.lblModelMemory.Name = "lblModelMemory"
        Me.lblModelMemory.Size = New System.Drawing.Size(90, 13)
        Me.lblModelMemory.TabIndex = 16
        Me.lblModelMemory.Text = ""
        '
        'lblAlpha
        '
        Me.lblAlpha.AutoSize = True
        Me.lblAlpha.Location = New System.Drawing.Point(191, 302)
        Me.lblAlpha.Name = "lblAlpha"
        Me.lblAlpha.Size = New System.Drawing.Size(90, 13)
        Me.lblAlpha.TabIndex = 17
        Me.lblAlpha.Text = ""
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(285, 302)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(90, 13)
        Me.Label70.TabIndex = 18
        Me.Label70.Text = "Label70"
        '
        'lblSkipped
        '
        Me.lblSkipped.AutoSize = True
        Me.lblSkipped.Location = New System.Drawing.Point(379, 302)
        Me.lblSkipped.Name = "lblSkipped"
        Me.lblSkipped.Size = New System.Drawing.Size(90, 13)
        Me.lblSkipped.TabIndex = 19
        Me.lblSkipped.Text = ""
        '
        'lbldone
        '
        Me.lbldone.AutoSize = True
        Me.lbldone.Location = New System.Drawing.Point(3, 319)
        Me.lbldone.Name = "lbldone"
        Me.lbldone.Size = New System.Drawing.Size(90, 13)
        Me.lbldone.TabIndex = 20
        Me.lbldone.Text = ""
        '
        'btnDeleteThisSite
        '
        Me.btnDeleteThisSite.Location = New System.Drawing.Point(97, 407)
        Me.btnDeleteThisSite.Name = "btnDeleteThisSite"
        Me.btnDeleteThisSite.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteThisSite.TabIndex = 4
        Me.btnDeleteThisSite.Text = "Delete"
        Me.btnDeleteThisSite.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(176, 407)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(90, 13)
        Me.Label71.TabIndex = 5
        Me.Label71.Text = "Label71"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(270, 407)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(90, 13)
        Me.Label73.TabIndex = 6
        Me.Label73.Text = "Label73"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(364, 407)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(90, 13)
        Me.Label159.TabIndex = 7
        Me.Label159.Text = "Label159"
        '
        'btnDispatch
        '
        Me.btnDispatch.Location = New System.Drawing.Point(458, 407)
        Me.btnDispatch.Name = "btnDispatch"
        Me.btnDispatch.Size = New System.Drawing.Size(75, 23)
        Me.btnDispatch.TabIndex = 8
        Me.btnDispatch.Text = "Dispatch"
        Me.btnDispatch.UseVisualStyleBackColor = True
        '
        'btnTextLeft
        '
        Me.btnTextLeft.Location = New System.Drawing.Point(910, 3455)
        Me.btnTextLeft.Name = "btnTextLeft"
        Me.btnTextLeft.Size = New System.Drawing.Size(75, 23)
        Me.btnTextLeft.TabIndex = 18
        Me.btnTextLeft.Text = "<"
        Me.btnTextLeft.UseVisualStyleBackColor = True
        Me.btnTextLeft.Visible = False
        '
        'btnTextRight
        '
        Me.btnTextRight.Location = New System.Drawing.Point(989, 3455)
        Me.btnTextRight.Name = "btnTextRight"
        Me.btnTextRight.Size = New System.Drawing.Size(75, 23)
        Me.btnTextRight.TabIndex = 19
        Me.btnTextRight.Text = ">"
        Me.btnTextRight.UseVisualStyleBackColor = True
        Me.btnTextRight.Visible = False
        '
        'tbxTargetStop
        '
        Me.tbxTargetStop.Location = New System.Drawing.Point(3, 434)
        Me.tbxTargetStop.Name = "tbxTargetStop"
        Me.tbxTargetStop.Size = New System.Drawing.Size(100, 20)
        Me.tbxTargetStop.TabIndex = 9
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(107, 434)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(90, 13)
        Me.Label169.TabIndex = 10
        Me.Label169.Text = "Label169"
        '
        'AnalyticsChart1
        '
        ChartArea4.Name = "ChartArea1"
        Me.AnalyticsChart1.ChartAreas.Add(ChartArea4)
        Me.AnalyticsChart1.Location = New System.Drawing.Point(3, 191)
        Me.AnalyticsChart1.Name = "AnalyticsChart1"
        Series4.ChartArea = "ChartArea1"
        Series4.Name = "Series1"
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series4.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Me.AnalyticsChart1.Series.Add(Series4)
        Me.AnalyticsChart1.Size = New System.Drawing.Size(280, 120)
        Me.AnalyticsChart1.TabIndex = 3
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.lblChart1_YAxis)
        Me.Panel16.Location = New System.Drawing.Point(287, 191)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(100, 22)
        Me.Panel16.TabIndex = 4
        '
        'lblChart1_YAxis
        '
        Me.lblChart1_YAxis.AutoSize = True
        Me.lblChart1_YAxis.Location = New System.Drawing.Point(3, 3)
        Me.lblChart1_YAxis.Name = "lblChart1_YAxis"
        Me.lblChart1_YAxis.Size = New System.Drawing.Size(90, 13)
        Me.lblChart1_YAxis.TabIndex = 0
        Me.lblChart1_YAxis.Text = ""
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.lblChart2_YAxis)
        Me.Panel18.Location = New System.Drawing.Point(391, 191)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(100, 22)
        Me.Panel18.TabIndex = 5
        '
        'lblChart2_YAxis
        '
        Me.lblChart2_YAxis.AutoSize = True
        Me.lblChart2_YAxis.Location = New System.Drawing.Point(3, 3)
        Me.lblChart2_YAxis.Name = "lblChart2_YAxis"
        Me.lblChart2_YAxis.Size = New System.Drawing.Size(90, 13)
        Me.lblChart2_YAxis.TabIndex = 0
        Me.lblChart2_YAxis.Text = ""
        '
        'AnalyticsChart2
        '
        ChartArea5.Name = "ChartArea1"
        Me.AnalyticsChart2.ChartAreas.Add(ChartArea5)
        Me.AnalyticsChart2.Location = New System.Drawing.Point(3, 315)
        Me.AnalyticsChart2.Name = "AnalyticsChart2"
        Series5.ChartArea = "ChartArea1"
        Series5.Name = "Series1"
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series5.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Me.AnalyticsChart2.Series.Add(Series5)
        Me.AnalyticsChart2.Size = New System.Drawing.Size(280, 120)
        Me.AnalyticsChart2.TabIndex = 6
        '
        'lblChart2_Max
        '
        Me.lblChart2_Max.AutoSize = True
        Me.lblChart2_Max.Location = New System.Drawing.Point(287, 315)
        Me.lblChart2_Max.Name = "lblChart2_Max"
        Me.lblChart2_Max.Size = New System.Drawing.Size(90, 13)
        Me.lblChart2_Max.TabIndex = 7
        Me.lblChart2_Max.Text = ""
        '
        'Panel17
        '
        Me.Panel17.Location = New System.Drawing.Point(381, 315)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(60, 40)
        Me.Panel17.TabIndex = 8
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.lblChart3_Max)
        Me.Panel15.Controls.Add(Me.lblChart3)
        Me.Panel15.Controls.Add(Me.lblChart1)
        Me.Panel15.Controls.Add(Me.lblChart2)
        Me.Panel15.Location = New System.Drawing.Point(3, 439)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(382, 22)
        Me.Panel15.TabIndex = 9
        '
        'lblChart2
        '
        Me.lblChart2.AutoSize = True
        Me.lblChart2.Location = New System.Drawing.Point(3, 3)
        Me.lblChart2.Name = "lblChart2"
        Me.lblChart2.Size = New System.Drawing.Size(90, 13)
        Me.lblChart2.TabIndex = 0
        Me.lblChart2.Text = ""
        '
        'lblChart1
        '
        Me.lblChart1.AutoSize = True
        Me.lblChart1.Location = New System.Drawing.Point(97, 3)
        Me.lblChart1.Name = "lblChart1"
        Me.lblChart1.Size = New System.Drawing.Size(90, 13)
        Me.lblChart1.TabIndex = 1
        Me.lblChart1.Text = ""
        '
        'lblChart3
        '
        Me.lblChart3.AutoSize = True
        Me.lblChart3.Location = New System.Drawing.Point(191, 3)
        Me.lblChart3.Name = "lblChart3"
        Me.lblChart3.Size = New System.Drawing.Size(90, 13)
        Me.lblChart3.TabIndex = 2
        Me.lblChart3.Text = ""
        '
        'lblChart3_Max
        '
        Me.lblChart3_Max.AutoSize = True
        Me.lblChart3_Max.Location = New System.Drawing.Point(285, 3)
        Me.lblChart3_Max.Name = "lblChart3_Max"
        Me.lblChart3_Max.Size = New System.Drawing.Size(90, 13)
        Me.lblChart3_Max.TabIndex = 3
        Me.lblChart3_Max.Text = ""
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.lblChart3_YAxis)
        Me.Panel20.Location = New System.Drawing.Point(389, 439)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(100, 22)
        Me.Panel20.TabIndex = 10
        '
        'lblChart3_YAxis
        '
        Me.lblChart3_YAxis.AutoSize = True
        Me.lblChart3_YAxis.Location = New System.Drawing.Point(3, 3)
        Me.lblChart3_YAxis.Name = "lblChart3_YAxis"
        Me.lblChart3_YAxis.Size = New System.Drawing.Size(90, 13)
        Me.lblChart3_YAxis.TabIndex = 0
        Me.lblChart3_YAxis.Text = ""
        '
        'Panel19
        '
        Me.Panel19.Location = New System.Drawing.Point(493, 439)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(60, 40)
        Me.Panel19.TabIndex = 11
        '
        'AnalyticsChart3
        '
        ChartArea6.Name = "ChartArea1"
        Me.AnalyticsChart3.ChartAreas.Add(ChartArea6)
        Me.AnalyticsChart3.Location = New System.Drawing.Point(3, 483)
        Me.AnalyticsChart3.Name = "AnalyticsChart3"
        Series6.ChartArea = "ChartArea1"
        Series6.Name = "Series1"
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series6.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Me.AnalyticsChart3.Series.Add(Series6)
        Me.AnalyticsChart3.Size = New System.Drawing.Size(280, 120)
        Me.AnalyticsChart3.TabIndex = 12
        '
        'Panel21
        '
        Me.Panel21.Location = New System.Drawing.Point(287, 483)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(60, 40)
        Me.Panel21.TabIndex = 13
        '
        'tabMetrics
        '
        Me.tabMetrics.Controls.Add(Me.TabPage6)
        Me.tabMetrics.Controls.Add(Me.TabPage7)
        Me.tabMetrics.Location = New System.Drawing.Point(3, 607)
        Me.tabMetrics.Name = "tabMetrics"
        Me.tabMetrics.SelectedIndex = 0
        Me.tabMetrics.Size = New System.Drawing.Size(578, 305)
        Me.tabMetrics.TabIndex = 14
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.txtAnalysis)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(570, 209)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Analysis"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'txtAnalysis
        '
        Me.txtAnalysis.Location = New System.Drawing.Point(3, 3)
        Me.txtAnalysis.Name = "txtAnalysis"
        Me.txtAnalysis.Multiline = True
        Me.txtAnalysis.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnalysis.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnalysis.Size = New System.Drawing.Size(560, 200)
        Me.txtAnalysis.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel22)
        Me.TabPage7.Controls.Add(Me.lblChartMetrics)
        Me.TabPage7.Controls.Add(Me.btnSaveMetrics)
        Me.TabPage7.Controls.Add(Me.ChartMetrics)
        Me.TabPage7.Controls.Add(Me.txtMetricDescriptions)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(570, 279)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Metrics"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'txtMetricDescriptions
        '
        Me.txtMetricDescriptions.Location = New System.Drawing.Point(3, 3)
        Me.txtMetricDescriptions.Name = "txtMetricDescriptions"
        Me.txtMetricDescriptions.Multiline = True
        Me.txtMetricDescriptions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMetricDescriptions.Size = New System.Drawing.Size(560, 120)
        Me.txtMetricDescriptions.TabIndex = 0
        '
        'ChartMetrics
        '
        ChartArea7.Name = "ChartArea1"
        Me.ChartMetrics.ChartAreas.Add(ChartArea7)
        Me.ChartMetrics.Location = New System.Drawing.Point(3, 127)
        Me.ChartMetrics.Name = "ChartMetrics"
        Series7.ChartArea = "ChartArea1"
        Series7.Name = "Series1"
        Series7.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series7.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series7.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series7.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series7.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Me.ChartMetrics.Series.Add(Series7)
        Me.ChartMetrics.Size = New System.Drawing.Size(300, 120)
        Me.ChartMetrics.TabIndex = 1
        '
        'btnSaveMetrics
        '
        Me.btnSaveMetrics.Location = New System.Drawing.Point(307, 127)
        Me.btnSaveMetrics.Name = "btnSaveMetrics"
        Me.btnSaveMetrics.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveMetrics.TabIndex = 2
        Me.btnSaveMetrics.Text = "Save"
        Me.btnSaveMetrics.UseVisualStyleBackColor = True
        '
        'lblChartMetrics
        '
        Me.lblChartMetrics.AutoSize = True
        Me.lblChartMetrics.Location = New System.Drawing.Point(386, 127)
        Me.lblChartMetrics.Name = "lblChartMetrics"
        Me.lblChartMetrics.Size = New System.Drawing.Size(90, 13)
        Me.lblChartMetrics.TabIndex = 3
        Me.lblChartMetrics.Text = ""
        '
        'tbxSCSSize1
        '
        Me.tbxSCSSize1.Location = New System.Drawing.Point(3, 3)
        Me.tbxSCSSize1.Name = "tbxSCSSize1"
        Me.tbxSCSSize1.Size = New System.Drawing.Size(100, 20)
        Me.tbxSCSSize1.TabIndex = 0
        '
        'lblService
        '
        Me.lblService.AutoSize = True
        Me.lblService.Location = New System.Drawing.Point(107, 3)
        Me.lblService.Name = "lblService"
        Me.lblService.Size = New System.Drawing.Size(90, 13)
        Me.lblService.TabIndex = 1
        Me.lblService.Text = ""
        '
        'lblAverageCost
        '
        Me.lblAverageCost.AutoSize = True
        Me.lblAverageCost.Location = New System.Drawing.Point(201, 3)
        Me.lblAverageCost.Name = "lblAverageCost"
        Me.lblAverageCost.Size = New System.Drawing.Size(90, 13)
        Me.lblAverageCost.TabIndex = 2
        Me.lblAverageCost.Text = ""
        '
        'tbxSCSQuantity1
        '
        Me.tbxSCSQuantity1.Location = New System.Drawing.Point(295, 3)
        Me.tbxSCSQuantity1.Name = "tbxSCSQuantity1"
        Me.tbxSCSQuantity1.Size = New System.Drawing.Size(100, 20)
        Me.tbxSCSQuantity1.TabIndex = 3
        '
        'SiteChart1
        '
        ChartArea8.Name = "ChartArea1"
        Me.SiteChart1.ChartAreas.Add(ChartArea8)
        Me.SiteChart1.Location = New System.Drawing.Point(3, 27)
        Me.SiteChart1.Name = "SiteChart1"
        Series8.ChartArea = "ChartArea1"
        Series8.Name = "Series1"
        Me.SiteChart1.Series.Add(Series8)
        Me.SiteChart1.Size = New System.Drawing.Size(190, 80)
        Me.SiteChart1.TabIndex = 4
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(197, 27)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(90, 13)
        Me.Label181.TabIndex = 5
        Me.Label181.Text = "Label181"
        '
        'tbxSiteCost
        '
        Me.tbxSiteCost.Location = New System.Drawing.Point(291, 27)
        Me.tbxSiteCost.Name = "tbxSiteCost"
        Me.tbxSiteCost.Size = New System.Drawing.Size(100, 20)
        Me.tbxSiteCost.TabIndex = 6
        '
        'tbxSiteQuantity
        '
        Me.tbxSiteQuantity.Location = New System.Drawing.Point(395, 27)
        Me.tbxSiteQuantity.Name = "tbxSiteQuantity"
        Me.tbxSiteQuantity.Size = New System.Drawing.Size(100, 20)
        Me.tbxSiteQuantity.TabIndex = 7
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(3, 111)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(90, 13)
        Me.Label180.TabIndex = 8
        Me.Label180.Text = "Label180"
        '
        'SiteChart2
        '
        ChartArea9.Name = "ChartArea1"
        Me.SiteChart2.ChartAreas.Add(ChartArea9)
        Me.SiteChart2.Location = New System.Drawing.Point(97, 111)
        Me.SiteChart2.Name = "SiteChart2"
        Series9.ChartArea = "ChartArea1"
        Series9.Name = "Series1"
        Me.SiteChart2.Series.Add(Series9)
        Me.SiteChart2.Size = New System.Drawing.Size(190, 80)
        Me.SiteChart2.TabIndex = 9
        '
        'tbxSiteChart3
        '
        Me.tbxSiteChart3.Location = New System.Drawing.Point(291, 111)
        Me.tbxSiteChart3.Name = "tbxSiteChart3"
        Me.tbxSiteChart3.Size = New System.Drawing.Size(100, 20)
        Me.tbxSiteChart3.TabIndex = 10
        '
        'btnSavings
        '
        Me.btnSavings.Location = New System.Drawing.Point(285, 228)
        Me.btnSavings.Name = "btnSavings"
        Me.btnSavings.Size = New System.Drawing.Size(75, 23)
        Me.btnSavings.TabIndex = 39
        Me.btnSavings.Text = "Savings"
        Me.btnSavings.UseVisualStyleBackColor = True
        '
        'lblSelect
        '
        Me.lblSelect.AutoSize = True
        Me.lblSelect.Location = New System.Drawing.Point(870, 9)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(90, 13)
        Me.lblSelect.TabIndex = 20
        Me.lblSelect.Text = ""
        '
        'btnMoveEditResults
        '
        Me.btnMoveEditResults.Location = New System.Drawing.Point(3, 740)
        Me.btnMoveEditResults.Name = "btnMoveEditResults"
        Me.btnMoveEditResults.Size = New System.Drawing.Size(75, 23)
        Me.btnMoveEditResults.TabIndex = 2
        Me.btnMoveEditResults.Text = "Move"
        Me.btnMoveEditResults.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(790, 5)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 21
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        Me.btnSelect.Visible = False
        '
        'btnPopUpProximityMap
        '
        Me.btnPopUpProximityMap.Location = New System.Drawing.Point(97, 98)
        Me.btnPopUpProximityMap.Name = "btnPopUpProximityMap"
        Me.btnPopUpProximityMap.Size = New System.Drawing.Size(75, 23)
        Me.btnPopUpProximityMap.TabIndex = 28
        Me.btnPopUpProximityMap.Text = "Proximity"
        Me.btnPopUpProximityMap.UseVisualStyleBackColor = True
        '
        'btnMoveAnalytics
        '
        Me.btnMoveAnalytics.Location = New System.Drawing.Point(97, 3)
        Me.btnMoveAnalytics.Name = "btnMoveAnalytics"
        Me.btnMoveAnalytics.Size = New System.Drawing.Size(75, 23)
        Me.btnMoveAnalytics.TabIndex = 1
        Me.btnMoveAnalytics.Text = "Move"
        Me.btnMoveAnalytics.UseVisualStyleBackColor = True
        '
        'Panel24
        '
        Me.Panel24.Location = New System.Drawing.Point(1068, 3455)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(60, 40)
        Me.Panel24.TabIndex = 22
        Me.Panel24.Visible = False
        '
        'lblpnlEditDemandLatLong
        '
        Me.lblpnlEditDemandLatLong.AutoSize = True
        Me.lblpnlEditDemandLatLong.Location = New System.Drawing.Point(255, 300)
        Me.lblpnlEditDemandLatLong.Name = "lblpnlEditDemandLatLong"
        Me.lblpnlEditDemandLatLong.Size = New System.Drawing.Size(90, 13)
        Me.lblpnlEditDemandLatLong.TabIndex = 8
        Me.lblpnlEditDemandLatLong.Text = ""
        '
        'lblpnlEditDemandMode
        '
        Me.lblpnlEditDemandMode.AutoSize = True
        Me.lblpnlEditDemandMode.Location = New System.Drawing.Point(349, 300)
        Me.lblpnlEditDemandMode.Name = "lblpnlEditDemandMode"
        Me.lblpnlEditDemandMode.Size = New System.Drawing.Size(90, 13)
        Me.lblpnlEditDemandMode.TabIndex = 9
        Me.lblpnlEditDemandMode.Text = ""
        '
        'btnPin
        '
        Me.btnPin.Location = New System.Drawing.Point(443, 300)
        Me.btnPin.Name = "btnPin"
        Me.btnPin.Size = New System.Drawing.Size(75, 23)
        Me.btnPin.TabIndex = 10
        Me.btnPin.Text = "Pin"
        Me.btnPin.UseVisualStyleBackColor = True
        '
        'pnlOptimizationServiceLevel
        '
        Me.pnlOptimizationServiceLevel.Controls.Add(Me.lblOptSvcLvl0)
        Me.pnlOptimizationServiceLevel.Controls.Add(Me.Label29)
        Me.pnlOptimizationServiceLevel.Controls.Add(Me.OptChartService)
        Me.pnlOptimizationServiceLevel.Controls.Add(Me.lblOptSvcLvl1)
        Me.pnlOptimizationServiceLevel.Controls.Add(Me.lblOptSvcLvl2)
        Me.pnlOptimizationServiceLevel.Controls.Add(Me.lblOptSvcLvl3)
        Me.pnlOptimizationServiceLevel.Controls.Add(Me.lblOptSvclvl4)
        Me.pnlOptimizationServiceLevel.Location = New System.Drawing.Point(3, 209)
        Me.pnlOptimizationServiceLevel.Name = "pnlOptimizationServiceLevel"
        Me.pnlOptimizationServiceLevel.Size = New System.Drawing.Size(561, 116)
        Me.pnlOptimizationServiceLevel.TabIndex = 25
        '
        'lblOptSvclvl4
        '
        Me.lblOptSvclvl4.AutoSize = True
        Me.lblOptSvclvl4.Location = New System.Drawing.Point(3, 3)
        Me.lblOptSvclvl4.Name = "lblOptSvclvl4"
        Me.lblOptSvclvl4.Size = New System.Drawing.Size(90, 13)
        Me.lblOptSvclvl4.TabIndex = 0
        Me.lblOptSvclvl4.Text = ""
        '
        'lblOptSvcLvl3
        '
        Me.lblOptSvcLvl3.AutoSize = True
        Me.lblOptSvcLvl3.Location = New System.Drawing.Point(97, 3)
        Me.lblOptSvcLvl3.Name = "lblOptSvcLvl3"
        Me.lblOptSvcLvl3.Size = New System.Drawing.Size(90, 13)
        Me.lblOptSvcLvl3.TabIndex = 1
        Me.lblOptSvcLvl3.Text = ""
        '
        'lblOptSvcLvl2
        '
        Me.lblOptSvcLvl2.AutoSize = True
        Me.lblOptSvcLvl2.Location = New System.Drawing.Point(191, 3)
        Me.lblOptSvcLvl2.Name = "lblOptSvcLvl2"
        Me.lblOptSvcLvl2.Size = New System.Drawing.Size(90, 13)
        Me.lblOptSvcLvl2.TabIndex = 2
        Me.lblOptSvcLvl2.Text = ""
        '
        'lblOptSvcLvl1
        '
        Me.lblOptSvcLvl1.AutoSize = True
        Me.lblOptSvcLvl1.Location = New System.Drawing.Point(285, 3)
        Me.lblOptSvcLvl1.Name = "lblOptSvcLvl1"
        Me.lblOptSvcLvl1.Size = New System.Drawing.Size(90, 13)
        Me.lblOptSvcLvl1.TabIndex = 3
        Me.lblOptSvcLvl1.Text = ""
        '
        'OptChartService
        '
        ChartArea10.Name = "ChartArea1"
        Me.OptChartService.ChartAreas.Add(ChartArea10)
        Me.OptChartService.Location = New System.Drawing.Point(379, 3)
        Me.OptChartService.Name = "OptChartService"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series10.Name = "Series1"
        Series10.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series10.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series10.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series10.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Me.OptChartService.Series.Add(Series10)
        Me.OptChartService.Size = New System.Drawing.Size(175, 90)
        Me.OptChartService.TabIndex = 4
        '
        'pnlSimulationServiceLevel
        '
        Me.pnlSimulationServiceLevel.Controls.Add(Me.lblSimSvcLvl0)
        Me.pnlSimulationServiceLevel.Controls.Add(Me.Label182)
        Me.pnlSimulationServiceLevel.Controls.Add(Me.SimChartService)
        Me.pnlSimulationServiceLevel.Controls.Add(Me.lblSimSvcLvl1)
        Me.pnlSimulationServiceLevel.Controls.Add(Me.lblSimSvcLvl2)
        Me.pnlSimulationServiceLevel.Controls.Add(Me.lblSimSvcLvl3)
        Me.pnlSimulationServiceLevel.Controls.Add(Me.lblSimSvcLvl4)
        Me.pnlSimulationServiceLevel.Location = New System.Drawing.Point(3, 209)
        Me.pnlSimulationServiceLevel.Name = "pnlSimulationServiceLevel"
        Me.pnlSimulationServiceLevel.Size = New System.Drawing.Size(561, 116)
        Me.pnlSimulationServiceLevel.TabIndex = 25
        '
        'lblSimSvcLvl4
        '
        Me.lblSimSvcLvl4.AutoSize = True
        Me.lblSimSvcLvl4.Location = New System.Drawing.Point(3, 3)
        Me.lblSimSvcLvl4.Name = "lblSimSvcLvl4"
        Me.lblSimSvcLvl4.Size = New System.Drawing.Size(90, 13)
        Me.lblSimSvcLvl4.TabIndex = 0
        Me.lblSimSvcLvl4.Text = ""
        '
        'lblSimSvcLvl3
        '
        Me.lblSimSvcLvl3.AutoSize = True
        Me.lblSimSvcLvl3.Location = New System.Drawing.Point(97, 3)
        Me.lblSimSvcLvl3.Name = "lblSimSvcLvl3"
        Me.lblSimSvcLvl3.Size = New System.Drawing.Size(90, 13)
        Me.lblSimSvcLvl3.TabIndex = 1
        Me.lblSimSvcLvl3.Text = ""
        '
        'lblSimSvcLvl2
        '
        Me.lblSimSvcLvl2.AutoSize = True
        Me.lblSimSvcLvl2.Location = New System.Drawing.Point(191, 3)
        Me.lblSimSvcLvl2.Name = "lblSimSvcLvl2"
        Me.lblSimSvcLvl2.Size = New System.Drawing.Size(90, 13)
        Me.lblSimSvcLvl2.TabIndex = 2
        Me.lblSimSvcLvl2.Text = ""
        '
        'lblSimSvcLvl1
        '
        Me.lblSimSvcLvl1.AutoSize = True
        Me.lblSimSvcLvl1.Location = New System.Drawing.Point(285, 3)
        Me.lblSimSvcLvl1.Name = "lblSimSvcLvl1"
        Me.lblSimSvcLvl1.Size = New System.Drawing.Size(90, 13)
        Me.lblSimSvcLvl1.TabIndex = 3
        Me.lblSimSvcLvl1.Text = ""
        '
        'SimChartService
        '
        ChartArea11.Name = "ChartArea1"
        Me.SimChartService.ChartAreas.Add(ChartArea11)
        Me.SimChartService.Location = New System.Drawing.Point(379, 3)
        Me.SimChartService.Name = "SimChartService"
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series11.Name = "Series1"
        Series11.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series11.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series11.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Series11.Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R))
        Me.SimChartService.Series.Add(Series11)
        Me.SimChartService.Size = New System.Drawing.Size(175, 90)
        Me.SimChartService.TabIndex = 4
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(3, 97)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(90, 13)
        Me.Label182.TabIndex = 5
        Me.Label182.Text = "Label182"
        '
        'lblSimSvcLvl0
        '
        Me.lblSimSvcLvl0.AutoSize = True
        Me.lblSimSvcLvl0.Location = New System.Drawing.Point(97, 97)
        Me.lblSimSvcLvl0.Name = "lblSimSvcLvl0"
        Me.lblSimSvcLvl0.Size = New System.Drawing.Size(90, 13)
        Me.lblSimSvcLvl0.TabIndex = 6
        Me.lblSimSvcLvl0.Text = ""
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 97)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 13)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Label29"
        '
        'lblOptSvcLvl0
        '
        Me.lblOptSvcLvl0.AutoSize = True
        Me.lblOptSvcLvl0.Location = New System.Drawing.Point(97, 97)
        Me.lblOptSvcLvl0.Name = "lblOptSvcLvl0"
        Me.lblOptSvcLvl0.Size = New System.Drawing.Size(90, 13)
        Me.lblOptSvcLvl0.TabIndex = 6
        Me.lblOptSvcLvl0.Text = ""
        '
        'ScaleBar
        '
        Me.ScaleBar.Location = New System.Drawing.Point(176, 98)
        Me.ScaleBar.Name = "ScaleBar"
        Me.ScaleBar.Maximum = 20
        Me.ScaleBar.Minimum = 1
        Me.ScaleBar.Value = 10
        Me.ScaleBar.Size = New System.Drawing.Size(104, 45)
        Me.ScaleBar.TabIndex = 29
        '
        'txtEditTotal
        '
        Me.txtEditTotal.Location = New System.Drawing.Point(399, 129)
        Me.txtEditTotal.Name = "txtEditTotal"
        Me.txtEditTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtEditTotal.TabIndex = 31
        '
        'tbxEditDemandRegion
        '
        Me.tbxEditDemandRegion.Location = New System.Drawing.Point(3, 153)
        Me.tbxEditDemandRegion.Name = "tbxEditDemandRegion"
        Me.tbxEditDemandRegion.Size = New System.Drawing.Size(100, 20)
        Me.tbxEditDemandRegion.TabIndex = 32
        '
        'txtEditQuantity5
        '
        Me.txtEditQuantity5.Location = New System.Drawing.Point(107, 153)
        Me.txtEditQuantity5.Name = "txtEditQuantity5"
        Me.txtEditQuantity5.Size = New System.Drawing.Size(100, 20)
        Me.txtEditQuantity5.TabIndex = 33
        '
        'txtEditQuantity4
        '
        Me.txtEditQuantity4.Location = New System.Drawing.Point(211, 153)
        Me.txtEditQuantity4.Name = "txtEditQuantity4"
        Me.txtEditQuantity4.Size = New System.Drawing.Size(100, 20)
        Me.txtEditQuantity4.TabIndex = 34
        '
        'txtEditQuantity3
        '
        Me.txtEditQuantity3.Location = New System.Drawing.Point(315, 153)
        Me.txtEditQuantity3.Name = "txtEditQuantity3"
        Me.txtEditQuantity3.Size = New System.Drawing.Size(100, 20)
        Me.txtEditQuantity3.TabIndex = 35
        '
        'txtEditQuantity2
        '
        Me.txtEditQuantity2.Location = New System.Drawing.Point(419, 153)
        Me.txtEditQuantity2.Name = "txtEditQuantity2"
        Me.txtEditQuantity2.Size = New System.Drawing.Size(100, 20)
        Me.txtEditQuantity2.TabIndex = 36
        '
        'txtEditQuantity1
        '
        Me.txtEditQuantity1.Location = New System.Drawing.Point(3, 177)
        Me.txtEditQuantity1.Name = "txtEditQuantity1"
        Me.txtEditQuantity1.Size = New System.Drawing.Size(100, 20)
        Me.txtEditQuantity1.TabIndex = 37
        '
        'lblA
        '
        Me.lblA.AutoSize = True
        Me.lblA.Location = New System.Drawing.Point(107, 177)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(90, 13)
        Me.lblA.TabIndex = 38
        Me.lblA.Text = ""
        '
        'cbxStopType
        '
        Me.cbxStopType.Location = New System.Drawing.Point(3, 344)
        Me.cbxStopType.Name = "cbxStopType"
        Me.cbxStopType.FormattingEnabled = True
        Me.cbxStopType.Items.AddRange(New Object() {"None", "Pickup", "Delivery", "Backhaul", "Transfer", "CPU", "Dispatch", "No Routes"})
        Me.cbxStopType.Size = New System.Drawing.Size(121, 21)
        Me.cbxStopType.TabIndex = 11
        '
        'Chart1
        '
        ChartArea12.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea12)
        Me.Chart1.Location = New System.Drawing.Point(3, 195)
        Me.Chart1.Name = "Chart1"
        Series12.ChartArea = "ChartArea1"
        Series12.Name = "Series1"
        Me.Chart1.Series.Add(Series12)
        Me.Chart1.Size = New System.Drawing.Size(190, 80)
        Me.Chart1.TabIndex = 11
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(197, 195)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(90, 13)
        Me.Label183.TabIndex = 12
        Me.Label183.Text = "Label183"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(291, 195)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(90, 13)
        Me.Label185.TabIndex = 13
        Me.Label185.Text = "Label185"
        '
        'Chart2
        '
        ChartArea13.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea13)
        Me.Chart2.Location = New System.Drawing.Point(3, 279)
        Me.Chart2.Name = "Chart2"
        Series13.ChartArea = "ChartArea1"
        Series13.Name = "Series1"
        Me.Chart2.Series.Add(Series13)
        Me.Chart2.Size = New System.Drawing.Size(190, 80)
        Me.Chart2.TabIndex = 14
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(197, 279)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(90, 13)
        Me.Label184.TabIndex = 15
        Me.Label184.Text = "Label184"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(291, 279)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(90, 13)
        Me.Label186.TabIndex = 16
        Me.Label186.Text = "Label186"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(1132, 3455)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(90, 13)
        Me.Label187.TabIndex = 23
        Me.Label187.Text = "Label187"
        Me.Label187.Visible = False
        '
        'btnPopUpMaps
        '
        Me.btnPopUpMaps.Location = New System.Drawing.Point(284, 98)
        Me.btnPopUpMaps.Name = "btnPopUpMaps"
        Me.btnPopUpMaps.Size = New System.Drawing.Size(75, 23)
        Me.btnPopUpMaps.TabIndex = 30
        Me.btnPopUpMaps.Text = "Maps"
        Me.btnPopUpMaps.UseVisualStyleBackColor = True
        '
        'SiteChart3
        '
        ChartArea14.Name = "ChartArea1"
        Me.SiteChart3.ChartAreas.Add(ChartArea14)
        Me.SiteChart3.Location = New System.Drawing.Point(3, 363)
        Me.SiteChart3.Name = "SiteChart3"
        Series14.ChartArea = "ChartArea1"
        Series14.Name = "Series1"
        Me.SiteChart3.Series.Add(Series14)
        Me.SiteChart3.Size = New System.Drawing.Size(190, 80)
        Me.SiteChart3.TabIndex = 17
        '
        'wbsitestatistics
        '
        Me.wbsitestatistics.Location = New System.Drawing.Point(3, 447)
        Me.wbsitestatistics.Name = "wbsitestatistics"
        Me.wbsitestatistics.Size = New System.Drawing.Size(560, 200)
        Me.wbsitestatistics.TabIndex = 18
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(3, 651)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(90, 13)
        Me.Label188.TabIndex = 19
        Me.Label188.Text = "Label188"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(97, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Label13"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(191, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Label12"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(285, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Label11"
        '
        'pnlMetrics
        '
        Me.pnlMetrics.Controls.Add(Me.grpStats)
        Me.pnlMetrics.Controls.Add(Me.Label104)
        Me.pnlMetrics.Controls.Add(Me.Label105)
        Me.pnlMetrics.Controls.Add(Me.Label106)
        Me.pnlMetrics.Controls.Add(Me.Label107)
        Me.pnlMetrics.Controls.Add(Me.Label108)
        Me.pnlMetrics.Controls.Add(Me.Label109)
        Me.pnlMetrics.Controls.Add(Me.Label110)
        Me.pnlMetrics.Controls.Add(Me.Label111)
        Me.pnlMetrics.Controls.Add(Me.Label112)
        Me.pnlMetrics.Controls.Add(Me.Label113)
        Me.pnlMetrics.Controls.Add(Me.Label114)
        Me.pnlMetrics.Controls.Add(Me.Label115)
        Me.pnlMetrics.Controls.Add(Me.Label116)
        Me.pnlMetrics.Controls.Add(Me.Label117)
        Me.pnlMetrics.Controls.Add(Me.Label118)
        Me.pnlMetrics.Controls.Add(Me.Label86)
        Me.pnlMetrics.Controls.Add(Me.Label87)
        Me.pnlMetrics.Controls.Add(Me.Label88)
        Me.pnlMetrics.Controls.Add(Me.Label89)
        Me.pnlMetrics.Controls.Add(Me.Label90)
        Me.pnlMetrics.Controls.Add(Me.Label91)
        Me.pnlMetrics.Controls.Add(Me.Label92)
        Me.pnlMetrics.Controls.Add(Me.Label93)
        Me.pnlMetrics.Controls.Add(Me.Label94)
        Me.pnlMetrics.Controls.Add(Me.Label95)
        Me.pnlMetrics.Controls.Add(Me.Label96)
        Me.pnlMetrics.Controls.Add(Me.Label97)
        Me.pnlMetrics.Controls.Add(Me.Label98)
        Me.pnlMetrics.Controls.Add(Me.Label99)
        Me.pnlMetrics.Controls.Add(Me.Label100)
        Me.pnlMetrics.Controls.Add(Me.Label101)
        Me.pnlMetrics.Controls.Add(Me.Label102)
        Me.pnlMetrics.Controls.Add(Me.Label103)
        Me.pnlMetrics.Controls.Add(Me.Label77)
        Me.pnlMetrics.Controls.Add(Me.Label78)
        Me.pnlMetrics.Controls.Add(Me.Label79)
        Me.pnlMetrics.Controls.Add(Me.Label80)
        Me.pnlMetrics.Controls.Add(Me.Label81)
        Me.pnlMetrics.Controls.Add(Me.Label82)
        Me.pnlMetrics.Controls.Add(Me.Label83)
        Me.pnlMetrics.Controls.Add(Me.Label84)
        Me.pnlMetrics.Controls.Add(Me.Label85)
        Me.pnlMetrics.Controls.Add(Me.lblUtilTotal)
        Me.pnlMetrics.Controls.Add(Me.lblUtil1)
        Me.pnlMetrics.Controls.Add(Me.lblUtil2)
        Me.pnlMetrics.Controls.Add(Me.lblUtil3)
        Me.pnlMetrics.Controls.Add(Me.lblUtil4)
        Me.pnlMetrics.Controls.Add(Me.lblUtil5)
        Me.pnlMetrics.Controls.Add(Me.Panel12)
        Me.pnlMetrics.Location = New System.Drawing.Point(910, 3499)
        Me.pnlMetrics.Name = "pnlMetrics"
        Me.pnlMetrics.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMetrics.Size = New System.Drawing.Size(486, 270)
        Me.pnlMetrics.TabIndex = 24
        Me.pnlMetrics.Visible = False
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label76)
        Me.Panel12.Controls.Add(Me.PictureBox8)
        Me.Panel12.Controls.Add(Me.Button8)
        Me.Panel12.Controls.Add(Me.Button7)
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(286, 33)
        Me.Panel12.TabIndex = 0
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(3, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(82, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(161, 3)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox8.TabIndex = 2
        Me.PictureBox8.TabStop = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(189, 3)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(90, 13)
        Me.Label76.TabIndex = 3
        Me.Label76.Text = "Label76"
        '
        'lblUtil5
        '
        Me.lblUtil5.AutoSize = True
        Me.lblUtil5.Location = New System.Drawing.Point(293, 3)
        Me.lblUtil5.Name = "lblUtil5"
        Me.lblUtil5.Size = New System.Drawing.Size(90, 13)
        Me.lblUtil5.TabIndex = 1
        Me.lblUtil5.Text = ""
        '
        'lblUtil4
        '
        Me.lblUtil4.AutoSize = True
        Me.lblUtil4.Location = New System.Drawing.Point(387, 3)
        Me.lblUtil4.Name = "lblUtil4"
        Me.lblUtil4.Size = New System.Drawing.Size(90, 13)
        Me.lblUtil4.TabIndex = 2
        Me.lblUtil4.Text = ""
        '
        'lblUtil3
        '
        Me.lblUtil3.AutoSize = True
        Me.lblUtil3.Location = New System.Drawing.Point(3, 40)
        Me.lblUtil3.Name = "lblUtil3"
        Me.lblUtil3.Size = New System.Drawing.Size(90, 13)
        Me.lblUtil3.TabIndex = 3
        Me.lblUtil3.Text = ""
        '
        'lblUtil2
        '
        Me.lblUtil2.AutoSize = True
        Me.lblUtil2.Location = New System.Drawing.Point(97, 40)
        Me.lblUtil2.Name = "lblUtil2"
        Me.lblUtil2.Size = New System.Drawing.Size(90, 13)
        Me.lblUtil2.TabIndex = 4
        Me.lblUtil2.Text = ""
        '
        'lblUtil1
        '
        Me.lblUtil1.AutoSize = True
        Me.lblUtil1.Location = New System.Drawing.Point(191, 40)
        Me.lblUtil1.Name = "lblUtil1"
        Me.lblUtil1.Size = New System.Drawing.Size(90, 13)
        Me.lblUtil1.TabIndex = 5
        Me.lblUtil1.Text = ""
        '
        'lblUtilTotal
        '
        Me.lblUtilTotal.AutoSize = True
        Me.lblUtilTotal.Location = New System.Drawing.Point(285, 40)
        Me.lblUtilTotal.Name = "lblUtilTotal"
        Me.lblUtilTotal.Size = New System.Drawing.Size(90, 13)
        Me.lblUtilTotal.TabIndex = 6
        Me.lblUtilTotal.Text = ""
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(379, 40)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(90, 13)
        Me.Label85.TabIndex = 7
        Me.Label85.Text = "Label85"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(3, 57)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(90, 13)
        Me.Label84.TabIndex = 8
        Me.Label84.Text = "Label84"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(97, 57)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(90, 13)
        Me.Label83.TabIndex = 9
        Me.Label83.Text = "Label83"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(191, 57)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(90, 13)
        Me.Label82.TabIndex = 10
        Me.Label82.Text = "Label82"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(285, 57)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(90, 13)
        Me.Label81.TabIndex = 11
        Me.Label81.Text = "Label81"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(379, 57)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(90, 13)
        Me.Label80.TabIndex = 12
        Me.Label80.Text = "Label80"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(3, 74)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(90, 13)
        Me.Label79.TabIndex = 13
        Me.Label79.Text = "Label79"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(97, 74)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(90, 13)
        Me.Label78.TabIndex = 14
        Me.Label78.Text = "Label78"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(191, 74)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(90, 13)
        Me.Label77.TabIndex = 15
        Me.Label77.Text = "Label77"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(285, 74)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(90, 13)
        Me.Label103.TabIndex = 16
        Me.Label103.Text = "Label103"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(379, 74)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(90, 13)
        Me.Label102.TabIndex = 17
        Me.Label102.Text = "Label102"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(3, 91)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(90, 13)
        Me.Label101.TabIndex = 18
        Me.Label101.Text = "Label101"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(97, 91)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(90, 13)
        Me.Label100.TabIndex = 19
        Me.Label100.Text = "Label100"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(191, 91)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(90, 13)
        Me.Label99.TabIndex = 20
        Me.Label99.Text = "Label99"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(285, 91)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(90, 13)
        Me.Label98.TabIndex = 21
        Me.Label98.Text = "Label98"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(379, 91)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(90, 13)
        Me.Label97.TabIndex = 22
        Me.Label97.Text = "Label97"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(3, 108)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(90, 13)
        Me.Label96.TabIndex = 23
        Me.Label96.Text = "Label96"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(97, 108)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(90, 13)
        Me.Label95.TabIndex = 24
        Me.Label95.Text = "Label95"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(191, 108)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(90, 13)
        Me.Label94.TabIndex = 25
        Me.Label94.Text = "Label94"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(285, 108)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(90, 13)
        Me.Label93.TabIndex = 26
        Me.Label93.Text = "Label93"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(379, 108)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(90, 13)
        Me.Label92.TabIndex = 27
        Me.Label92.Text = "Label92"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(3, 125)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(90, 13)
        Me.Label91.TabIndex = 28
        Me.Label91.Text = "Label91"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(97, 125)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(90, 13)
        Me.Label90.TabIndex = 29
        Me.Label90.Text = "Label90"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(191, 125)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(90, 13)
        Me.Label89.TabIndex = 30
        Me.Label89.Text = "Label89"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(285, 125)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(90, 13)
        Me.Label88.TabIndex = 31
        Me.Label88.Text = "Label88"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(379, 125)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(90, 13)
        Me.Label87.TabIndex = 32
        Me.Label87.Text = "Label87"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(3, 142)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(90, 13)
        Me.Label86.TabIndex = 33
        Me.Label86.Text = "Label86"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(97, 142)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(90, 13)
        Me.Label118.TabIndex = 34
        Me.Label118.Text = "Label118"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(191, 142)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(90, 13)
        Me.Label117.TabIndex = 35
        Me.Label117.Text = "Label117"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(285, 142)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(90, 13)
        Me.Label116.TabIndex = 36
        Me.Label116.Text = "Label116"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(379, 142)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(90, 13)
        Me.Label115.TabIndex = 37
        Me.Label115.Text = "Label115"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(3, 159)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(90, 13)
        Me.Label114.TabIndex = 38
        Me.Label114.Text = "Label114"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(97, 159)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(90, 13)
        Me.Label113.TabIndex = 39
        Me.Label113.Text = "Label113"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(191, 159)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(90, 13)
        Me.Label112.TabIndex = 40
        Me.Label112.Text = "Label112"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(285, 159)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(90, 13)
        Me.Label111.TabIndex = 41
        Me.Label111.Text = "Label111"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(379, 159)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(90, 13)
        Me.Label110.TabIndex = 42
        Me.Label110.Text = "Label110"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(3, 176)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(90, 13)
        Me.Label109.TabIndex = 43
        Me.Label109.Text = "Label109"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(97, 176)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(90, 13)
        Me.Label108.TabIndex = 44
        Me.Label108.Text = "Label108"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(191, 176)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(90, 13)
        Me.Label107.TabIndex = 45
        Me.Label107.Text = "Label107"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(285, 176)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(90, 13)
        Me.Label106.TabIndex = 46
        Me.Label106.Text = "Label106"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(379, 176)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(90, 13)
        Me.Label105.TabIndex = 47
        Me.Label105.Text = "Label105"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(3, 193)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(90, 13)
        Me.Label104.TabIndex = 48
        Me.Label104.Text = "Label104"
        '
        'tbScale
        '
        Me.tbScale.Location = New System.Drawing.Point(363, 98)
        Me.tbScale.Name = "tbScale"
        Me.tbScale.Size = New System.Drawing.Size(100, 20)
        Me.tbScale.TabIndex = 31
        '
        'btnGraphRefresh
        '
        Me.btnGraphRefresh.Location = New System.Drawing.Point(467, 98)
        Me.btnGraphRefresh.Name = "btnGraphRefresh"
        Me.btnGraphRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnGraphRefresh.TabIndex = 32
        Me.btnGraphRefresh.Text = "Refresh"
        Me.btnGraphRefresh.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(3, 147)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(90, 13)
        Me.Label119.TabIndex = 33
        Me.Label119.Text = "Label119"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(97, 147)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(90, 13)
        Me.Label122.TabIndex = 34
        Me.Label122.Text = "Label122"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(191, 147)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(90, 13)
        Me.Label121.TabIndex = 35
        Me.Label121.Text = "Label121"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(285, 147)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(90, 13)
        Me.Label120.TabIndex = 36
        Me.Label120.Text = "Label120"
        '
        'btnGraphClose
        '
        Me.btnGraphClose.Location = New System.Drawing.Point(379, 147)
        Me.btnGraphClose.Name = "btnGraphClose"
        Me.btnGraphClose.Size = New System.Drawing.Size(75, 23)
        Me.btnGraphClose.TabIndex = 37
        Me.btnGraphClose.Text = "Close"
        Me.btnGraphClose.UseVisualStyleBackColor = True
        '
        'grpStats
        '
        Me.grpStats.Controls.Add(Me.Label149)
        Me.grpStats.Controls.Add(Me.Label150)
        Me.grpStats.Controls.Add(Me.Label146)
        Me.grpStats.Controls.Add(Me.Label145)
        Me.grpStats.Controls.Add(Me.Label144)
        Me.grpStats.Controls.Add(Me.Label143)
        Me.grpStats.Controls.Add(Me.Label142)
        Me.grpStats.Controls.Add(Me.Label147)
        Me.grpStats.Controls.Add(Me.Label148)
        Me.grpStats.Location = New System.Drawing.Point(3, 210)
        Me.grpStats.Name = "grpStats"
        Me.grpStats.Size = New System.Drawing.Size(476, 54)
        Me.grpStats.TabIndex = 49
        Me.grpStats.Text = "Statistics"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(3, 18)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(90, 13)
        Me.Label148.TabIndex = 0
        Me.Label148.Text = "Label148"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(97, 18)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(90, 13)
        Me.Label147.TabIndex = 1
        Me.Label147.Text = "Label147"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(191, 18)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(90, 13)
        Me.Label142.TabIndex = 2
        Me.Label142.Text = "Label142"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(285, 18)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(90, 13)
        Me.Label143.TabIndex = 3
        Me.Label143.Text = "Label143"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(379, 18)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(90, 13)
        Me.Label144.TabIndex = 4
        Me.Label144.Text = "Label144"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(3, 35)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(90, 13)
        Me.Label145.TabIndex = 5
        Me.Label145.Text = "Label145"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(97, 35)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(90, 13)
        Me.Label146.TabIndex = 6
        Me.Label146.Text = "Label146"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(191, 35)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(90, 13)
        Me.Label150.TabIndex = 7
        Me.Label150.Text = "Label150"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(285, 35)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(90, 13)
        Me.Label149.TabIndex = 8
        Me.Label149.Text = "Label149"
        '
        'btnClearSelected
        '
        Me.btnClearSelected.Location = New System.Drawing.Point(531, 5)
        Me.btnClearSelected.Name = "btnClearSelected"
        Me.btnClearSelected.Size = New System.Drawing.Size(60, 23)
        Me.btnClearSelected.TabIndex = 25
        Me.btnClearSelected.Text = "Clear"
        Me.btnClearSelected.UseVisualStyleBackColor = True
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Location = New System.Drawing.Point(960, 9)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(90, 13)
        Me.lblSelected.TabIndex = 26
        Me.lblSelected.Text = ""
        '
        'lblLatLong
        '
        Me.lblLatLong.AutoSize = True
        Me.lblLatLong.Location = New System.Drawing.Point(458, 147)
        Me.lblLatLong.Name = "lblLatLong"
        Me.lblLatLong.Size = New System.Drawing.Size(90, 13)
        Me.lblLatLong.TabIndex = 38
        Me.lblLatLong.Text = ""
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(1400, 3499)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(90, 13)
        Me.Label53.TabIndex = 27
        Me.Label53.Text = "0%"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(910, 3773)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(90, 13)
        Me.Label161.TabIndex = 28
        Me.Label161.Text = "Label161"
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.lblChartMetricsXAxis)
        Me.Panel22.Location = New System.Drawing.Point(3, 251)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(100, 22)
        Me.Panel22.TabIndex = 4
        '
        'lblChartMetricsXAxis
        '
        Me.lblChartMetricsXAxis.AutoSize = True
        Me.lblChartMetricsXAxis.Location = New System.Drawing.Point(3, 3)
        Me.lblChartMetricsXAxis.Name = "lblChartMetricsXAxis"
        Me.lblChartMetricsXAxis.Size = New System.Drawing.Size(90, 13)
        Me.lblChartMetricsXAxis.TabIndex = 0
        Me.lblChartMetricsXAxis.Text = ""
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(3, 916)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 15
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(82, 916)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(90, 13)
        Me.Label170.TabIndex = 16
        Me.Label170.Text = "Label170"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(176, 916)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 23)
        Me.Button14.TabIndex = 17
        Me.Button14.Text = "Button14"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'btnDownMetric
        '
        Me.btnDownMetric.Location = New System.Drawing.Point(255, 916)
        Me.btnDownMetric.Name = "btnDownMetric"
        Me.btnDownMetric.Size = New System.Drawing.Size(75, 23)
        Me.btnDownMetric.TabIndex = 18
        Me.btnDownMetric.Text = "Down"
        Me.btnDownMetric.UseVisualStyleBackColor = True
        '
        'btnUpMetric
        '
        Me.btnUpMetric.Location = New System.Drawing.Point(334, 916)
        Me.btnUpMetric.Name = "btnUpMetric"
        Me.btnUpMetric.Size = New System.Drawing.Size(75, 23)
        Me.btnUpMetric.TabIndex = 19
        Me.btnUpMetric.Text = "Up"
        Me.btnUpMetric.UseVisualStyleBackColor = True
        '
        'DownMetrics
        '
        Me.DownMetrics.Location = New System.Drawing.Point(1004, 3773)
        Me.DownMetrics.Name = "DownMetrics"
        Me.DownMetrics.Size = New System.Drawing.Size(75, 23)
        Me.DownMetrics.TabIndex = 29
        Me.DownMetrics.Text = "Down"
        Me.DownMetrics.UseVisualStyleBackColor = True
        Me.DownMetrics.Visible = False
        '
        'UpMetrics
        '
        Me.UpMetrics.Location = New System.Drawing.Point(1083, 3773)
        Me.UpMetrics.Name = "UpMetrics"
        Me.UpMetrics.Size = New System.Drawing.Size(75, 23)
        Me.UpMetrics.TabIndex = 30
        Me.UpMetrics.Text = "Up"
        Me.UpMetrics.UseVisualStyleBackColor = True
        Me.UpMetrics.Visible = False
        '
        'btnCreateNewRoute
        '
        Me.btnCreateNewRoute.Location = New System.Drawing.Point(97, 30)
        Me.btnCreateNewRoute.Name = "btnCreateNewRoute"
        Me.btnCreateNewRoute.Size = New System.Drawing.Size(75, 23)
        Me.btnCreateNewRoute.TabIndex = 7
        Me.btnCreateNewRoute.Text = "New Route"
        Me.btnCreateNewRoute.UseVisualStyleBackColor = True
        '
        'lblCreateNewRoute
        '
        Me.lblCreateNewRoute.AutoSize = True
        Me.lblCreateNewRoute.Location = New System.Drawing.Point(176, 30)
        Me.lblCreateNewRoute.Name = "lblCreateNewRoute"
        Me.lblCreateNewRoute.Size = New System.Drawing.Size(90, 13)
        Me.lblCreateNewRoute.TabIndex = 8
        Me.lblCreateNewRoute.Text = ""
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.btnLockSelected)
        Me.Panel23.Controls.Add(Me.Label171)
        Me.Panel23.Controls.Add(Me.lblEditSiteName)
        Me.Panel23.Controls.Add(Me.txtEditSiteName1)
        Me.Panel23.Controls.Add(Me.txtEditSiteName2)
        Me.Panel23.Controls.Add(Me.txtEditSiteName3)
        Me.Panel23.Controls.Add(Me.txtEditSiteName4)
        Me.Panel23.Controls.Add(Me.txtEditSiteName5)
        Me.Panel23.Controls.Add(Me.btnEditDetails)
        Me.Panel23.Location = New System.Drawing.Point(3, 369)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(501, 59)
        Me.Panel23.TabIndex = 12
        '
        'btnEditDetails
        '
        Me.btnEditDetails.Location = New System.Drawing.Point(3, 3)
        Me.btnEditDetails.Name = "btnEditDetails"
        Me.btnEditDetails.Size = New System.Drawing.Size(75, 23)
        Me.btnEditDetails.TabIndex = 0
        Me.btnEditDetails.Text = "Details"
        Me.btnEditDetails.UseVisualStyleBackColor = True
        '
        'txtEditSiteName5
        '
        Me.txtEditSiteName5.Location = New System.Drawing.Point(82, 3)
        Me.txtEditSiteName5.Name = "txtEditSiteName5"
        Me.txtEditSiteName5.Size = New System.Drawing.Size(100, 20)
        Me.txtEditSiteName5.TabIndex = 1
        '
        'txtEditSiteName4
        '
        Me.txtEditSiteName4.Location = New System.Drawing.Point(186, 3)
        Me.txtEditSiteName4.Name = "txtEditSiteName4"
        Me.txtEditSiteName4.Size = New System.Drawing.Size(100, 20)
        Me.txtEditSiteName4.TabIndex = 2
        '
        'txtEditSiteName3
        '
        Me.txtEditSiteName3.Location = New System.Drawing.Point(290, 3)
        Me.txtEditSiteName3.Name = "txtEditSiteName3"
        Me.txtEditSiteName3.Size = New System.Drawing.Size(100, 20)
        Me.txtEditSiteName3.TabIndex = 3
        '
        'txtEditSiteName2
        '
        Me.txtEditSiteName2.Location = New System.Drawing.Point(394, 3)
        Me.txtEditSiteName2.Name = "txtEditSiteName2"
        Me.txtEditSiteName2.Size = New System.Drawing.Size(100, 20)
        Me.txtEditSiteName2.TabIndex = 4
        '
        'txtEditSiteName1
        '
        Me.txtEditSiteName1.Location = New System.Drawing.Point(3, 30)
        Me.txtEditSiteName1.Name = "txtEditSiteName1"
        Me.txtEditSiteName1.Size = New System.Drawing.Size(100, 20)
        Me.txtEditSiteName1.TabIndex = 5
        '
        'lblEditSiteName
        '
        Me.lblEditSiteName.AutoSize = True
        Me.lblEditSiteName.Location = New System.Drawing.Point(107, 30)
        Me.lblEditSiteName.Name = "lblEditSiteName"
        Me.lblEditSiteName.Size = New System.Drawing.Size(90, 13)
        Me.lblEditSiteName.TabIndex = 6
        Me.lblEditSiteName.Text = ""
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(201, 30)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(90, 13)
        Me.Label171.TabIndex = 7
        Me.Label171.Text = "Label171"
        '
        'btnLockSelected
        '
        Me.btnLockSelected.Location = New System.Drawing.Point(295, 30)
        Me.btnLockSelected.Name = "btnLockSelected"
        Me.btnLockSelected.Size = New System.Drawing.Size(75, 23)
        Me.btnLockSelected.TabIndex = 8
        Me.btnLockSelected.Text = "Lock"
        Me.btnLockSelected.UseVisualStyleBackColor = True
        '
        'moveEditDemand
        '
        Me.moveEditDemand.Location = New System.Drawing.Point(3, 432)
        Me.moveEditDemand.Name = "moveEditDemand"
        Me.moveEditDemand.Size = New System.Drawing.Size(75, 23)
        Me.moveEditDemand.TabIndex = 13
        Me.moveEditDemand.Text = "Move"
        Me.moveEditDemand.UseVisualStyleBackColor = True
        '
        'pbRefreshMaps
        '
        Me.pbRefreshMaps.Location = New System.Drawing.Point(3, 174)
        Me.pbRefreshMaps.Name = "pbRefreshMaps"
        Me.pbRefreshMaps.Size = New System.Drawing.Size(24, 24)
        Me.pbRefreshMaps.TabIndex = 39
        Me.pbRefreshMaps.TabStop = False
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label135)
        Me.TabPage8.Controls.Add(Me.Drivers)
        Me.TabPage8.Controls.Add(Me.DriverScheduleChart)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(570, 226)
        Me.TabPage8.TabIndex = 4
        Me.TabPage8.Text = "Driver Schedule"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'EventLog2
        '
        Me.EventLog2.SynchronizingObject = Me
        '
        'DriverScheduleChart
        '
        ChartArea15.Name = "ChartArea1"
        Me.DriverScheduleChart.ChartAreas.Add(ChartArea15)
        Me.DriverScheduleChart.Location = New System.Drawing.Point(3, 3)
        Me.DriverScheduleChart.Name = "DriverScheduleChart"
        Series15.ChartArea = "ChartArea1"
        Series15.Name = "Series1"
        Me.DriverScheduleChart.Series.Add(Series15)
        Me.DriverScheduleChart.Size = New System.Drawing.Size(560, 200)
        Me.DriverScheduleChart.TabIndex = 0
        '
        'Drivers
        '
        Me.Drivers.AutoSize = True
        Me.Drivers.Location = New System.Drawing.Point(3, 207)
        Me.Drivers.Name = "Drivers"
        Me.Drivers.Size = New System.Drawing.Size(90, 13)
        Me.Drivers.TabIndex = 1
        Me.Drivers.Text = ""
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(97, 207)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(90, 13)
        Me.Label135.TabIndex = 2
        Me.Label135.Text = "Label135"
        '
        'tbxEditDemandSiteName
        '
        Me.tbxEditDemandSiteName.Location = New System.Drawing.Point(82, 432)
        Me.tbxEditDemandSiteName.Name = "tbxEditDemandSiteName"
        Me.tbxEditDemandSiteName.Size = New System.Drawing.Size(100, 20)
        Me.tbxEditDemandSiteName.TabIndex = 14
        '
        'pbPlotRoute
        '
        Me.pbPlotRoute.Location = New System.Drawing.Point(201, 434)
        Me.pbPlotRoute.Name = "pbPlotRoute"
        Me.pbPlotRoute.Size = New System.Drawing.Size(24, 24)
        Me.pbPlotRoute.TabIndex = 11
        Me.pbPlotRoute.TabStop = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(229, 434)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(90, 13)
        Me.Label72.TabIndex = 12
        Me.Label72.Text = "Label72"
        '
        'pbChangeCarrier
        '
        Me.pbChangeCarrier.Location = New System.Drawing.Point(323, 434)
        Me.pbChangeCarrier.Name = "pbChangeCarrier"
        Me.pbChangeCarrier.Size = New System.Drawing.Size(24, 24)
        Me.pbChangeCarrier.TabIndex = 13
        Me.pbChangeCarrier.TabStop = False
        '
        'PBxSites
        '
        Me.PBxSites.Location = New System.Drawing.Point(1162, 3773)
        Me.PBxSites.Name = "PBxSites"
        Me.PBxSites.Size = New System.Drawing.Size(24, 24)
        Me.PBxSites.TabIndex = 31
        Me.PBxSites.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(1190, 3773)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(90, 13)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "Label27"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(1284, 3773)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(90, 13)
        Me.Label173.TabIndex = 33
        Me.Label173.Text = "Label173"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(1378, 3773)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(90, 13)
        Me.Label172.TabIndex = 34
        Me.Label172.Text = "Label172"
        '
        'pnlAnalyticsVerticalMask
        '
        Me.pnlAnalyticsVerticalMask.Location = New System.Drawing.Point(910, 3801)
        Me.pnlAnalyticsVerticalMask.Name = "pnlAnalyticsVerticalMask"
        Me.pnlAnalyticsVerticalMask.Size = New System.Drawing.Size(60, 40)
        Me.pnlAnalyticsVerticalMask.TabIndex = 35
        Me.pnlAnalyticsVerticalMask.Visible = False
        '
        'pnlAnalyticsHorizontalMask
        '
        Me.pnlAnalyticsHorizontalMask.Location = New System.Drawing.Point(974, 3801)
        Me.pnlAnalyticsHorizontalMask.Name = "pnlAnalyticsHorizontalMask"
        Me.pnlAnalyticsHorizontalMask.Size = New System.Drawing.Size(60, 40)
        Me.pnlAnalyticsHorizontalMask.TabIndex = 36
        Me.pnlAnalyticsHorizontalMask.Visible = False
        '
        'SiteStatistics
        '
        Me.SiteStatistics.Controls.Add(Me.GroupBox3)
        Me.SiteStatistics.Controls.Add(Me.Label188)
        Me.SiteStatistics.Controls.Add(Me.wbsitestatistics)
        Me.SiteStatistics.Controls.Add(Me.SiteChart3)
        Me.SiteStatistics.Controls.Add(Me.Label186)
        Me.SiteStatistics.Controls.Add(Me.Label184)
        Me.SiteStatistics.Controls.Add(Me.Chart2)
        Me.SiteStatistics.Controls.Add(Me.Label185)
        Me.SiteStatistics.Controls.Add(Me.Label183)
        Me.SiteStatistics.Controls.Add(Me.Chart1)
        Me.SiteStatistics.Controls.Add(Me.tbxSiteChart3)
        Me.SiteStatistics.Controls.Add(Me.SiteChart2)
        Me.SiteStatistics.Controls.Add(Me.Label180)
        Me.SiteStatistics.Controls.Add(Me.tbxSiteQuantity)
        Me.SiteStatistics.Controls.Add(Me.tbxSiteCost)
        Me.SiteStatistics.Controls.Add(Me.Label181)
        Me.SiteStatistics.Controls.Add(Me.SiteChart1)
        Me.SiteStatistics.Controls.Add(Me.tbxSCSQuantity1)
        Me.SiteStatistics.Controls.Add(Me.lblAverageCost)
        Me.SiteStatistics.Controls.Add(Me.lblService)
        Me.SiteStatistics.Controls.Add(Me.tbxSCSSize1)
        Me.SiteStatistics.Location = New System.Drawing.Point(4, 22)
        Me.SiteStatistics.Name = "SiteStatistics"
        Me.SiteStatistics.Size = New System.Drawing.Size(570, 759)
        Me.SiteStatistics.TabIndex = 5
        Me.SiteStatistics.Text = "Site Statistics"
        Me.SiteStatistics.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.tbxSCSSize2)
        Me.GroupBox3.Controls.Add(Me.lblSiteService)
        Me.GroupBox3.Controls.Add(Me.lblTotalService)
        Me.GroupBox3.Controls.Add(Me.Label179)
        Me.GroupBox3.Controls.Add(Me.Label178)
        Me.GroupBox3.Controls.Add(Me.Label177)
        Me.GroupBox3.Controls.Add(Me.Label176)
        Me.GroupBox3.Controls.Add(Me.Label175)
        Me.GroupBox3.Controls.Add(Me.lblSiteCost)
        Me.GroupBox3.Controls.Add(Me.lblTotalCost)
        Me.GroupBox3.Controls.Add(Me.tbxSCSQuantity2)
        Me.GroupBox3.Controls.Add(Me.Label174)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 668)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(486, 85)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.Text = "Site"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(3, 18)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(90, 13)
        Me.Label174.TabIndex = 0
        Me.Label174.Text = "Label174"
        '
        'tbxSCSQuantity2
        '
        Me.tbxSCSQuantity2.Location = New System.Drawing.Point(97, 18)
        Me.tbxSCSQuantity2.Name = "tbxSCSQuantity2"
        Me.tbxSCSQuantity2.Size = New System.Drawing.Size(100, 20)
        Me.tbxSCSQuantity2.TabIndex = 1
        '
        'lblTotalCost
        '
        Me.lblTotalCost.AutoSize = True
        Me.lblTotalCost.Location = New System.Drawing.Point(201, 18)
        Me.lblTotalCost.Name = "lblTotalCost"
        Me.lblTotalCost.Size = New System.Drawing.Size(90, 13)
        Me.lblTotalCost.TabIndex = 2
        Me.lblTotalCost.Text = ""
        '
        'lblSiteCost
        '
        Me.lblSiteCost.AutoSize = True
        Me.lblSiteCost.Location = New System.Drawing.Point(295, 18)
        Me.lblSiteCost.Name = "lblSiteCost"
        Me.lblSiteCost.Size = New System.Drawing.Size(90, 13)
        Me.lblSiteCost.TabIndex = 3
        Me.lblSiteCost.Text = ""
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(389, 18)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(90, 13)
        Me.Label175.TabIndex = 4
        Me.Label175.Text = "Label175"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(3, 42)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(90, 13)
        Me.Label176.TabIndex = 5
        Me.Label176.Text = "Label176"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(97, 42)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(90, 13)
        Me.Label177.TabIndex = 6
        Me.Label177.Text = "Label177"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(191, 42)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(90, 13)
        Me.Label178.TabIndex = 7
        Me.Label178.Text = "Label178"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(285, 42)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(90, 13)
        Me.Label179.TabIndex = 8
        Me.Label179.Text = "Label179"
        '
        'lblTotalService
        '
        Me.lblTotalService.AutoSize = True
        Me.lblTotalService.Location = New System.Drawing.Point(379, 42)
        Me.lblTotalService.Name = "lblTotalService"
        Me.lblTotalService.Size = New System.Drawing.Size(90, 13)
        Me.lblTotalService.TabIndex = 9
        Me.lblTotalService.Text = ""
        '
        'lblSiteService
        '
        Me.lblSiteService.AutoSize = True
        Me.lblSiteService.Location = New System.Drawing.Point(3, 59)
        Me.lblSiteService.Name = "lblSiteService"
        Me.lblSiteService.Size = New System.Drawing.Size(90, 13)
        Me.lblSiteService.TabIndex = 10
        Me.lblSiteService.Text = ""
        '
        'tbxSCSSize2
        '
        Me.tbxSCSSize2.Location = New System.Drawing.Point(97, 59)
        Me.tbxSCSSize2.Name = "tbxSCSSize2"
        Me.tbxSCSSize2.Size = New System.Drawing.Size(100, 20)
        Me.tbxSCSSize2.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(201, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Label10"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(295, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Label9"
        '
        'gbxEditMore
        '
        Me.gbxEditMore.Location = New System.Drawing.Point(186, 432)
        Me.gbxEditMore.Name = "gbxEditMore"
        Me.gbxEditMore.Size = New System.Drawing.Size(60, 40)
        Me.gbxEditMore.TabIndex = 15
        Me.gbxEditMore.Text = "More"
        '
        'OptAlternativeSolutionsChart
        '
        ChartArea16.Name = "ChartArea1"
        Me.OptAlternativeSolutionsChart.ChartAreas.Add(ChartArea16)
        Me.OptAlternativeSolutionsChart.Location = New System.Drawing.Point(3, 329)
        Me.OptAlternativeSolutionsChart.Name = "OptAlternativeSolutionsChart"
        Series16.ChartArea = "ChartArea1"
        Series16.Name = "Series1"
        Me.OptAlternativeSolutionsChart.Series.Add(Series16)
        Me.OptAlternativeSolutionsChart.Size = New System.Drawing.Size(190, 80)
        Me.OptAlternativeSolutionsChart.TabIndex = 26
        '
        'SimAlternativeSolutionsChart
        '
        ChartArea17.Name = "ChartArea1"
        Me.SimAlternativeSolutionsChart.ChartAreas.Add(ChartArea17)
        Me.SimAlternativeSolutionsChart.Location = New System.Drawing.Point(3, 329)
        Me.SimAlternativeSolutionsChart.Name = "SimAlternativeSolutionsChart"
        Series17.ChartArea = "ChartArea1"
        Series17.Name = "Series1"
        Me.SimAlternativeSolutionsChart.Series.Add(Series17)
        Me.SimAlternativeSolutionsChart.Size = New System.Drawing.Size(190, 80)
        Me.SimAlternativeSolutionsChart.TabIndex = 26
        '
        'lblSimCapMaximum
        '
        Me.lblSimCapMaximum.AutoSize = True
        Me.lblSimCapMaximum.Location = New System.Drawing.Point(197, 329)
        Me.lblSimCapMaximum.Name = "lblSimCapMaximum"
        Me.lblSimCapMaximum.Size = New System.Drawing.Size(90, 13)
        Me.lblSimCapMaximum.TabIndex = 27
        Me.lblSimCapMaximum.Text = ""
        '
        'lblOptCapMaximum
        '
        Me.lblOptCapMaximum.AutoSize = True
        Me.lblOptCapMaximum.Location = New System.Drawing.Point(197, 329)
        Me.lblOptCapMaximum.Name = "lblOptCapMaximum"
        Me.lblOptCapMaximum.Size = New System.Drawing.Size(90, 13)
        Me.lblOptCapMaximum.TabIndex = 27
        Me.lblOptCapMaximum.Text = ""
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3})
        Me.ShapeContainer3.Size = New System.Drawing.Size(476, 90)
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 3
        Me.LineShape3.X2 = 473
        Me.LineShape3.Y1 = 87
        Me.LineShape3.Y2 = 87
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 3
        Me.LineShape2.X2 = 473
        Me.LineShape2.Y1 = 87
        Me.LineShape2.Y2 = 87
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 3
        Me.LineShape1.X2 = 473
        Me.LineShape1.Y1 = 87
        Me.LineShape1.Y2 = 87
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
        Me.ShapeContainer2.Size = New System.Drawing.Size(476, 90)
        Me.ShapeContainer2.TabStop = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(476, 90)
        Me.ShapeContainer1.TabStop = False
        '
        'SiteList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlAnalyticsHorizontalMask)
        Me.Controls.Add(Me.pnlAnalyticsVerticalMask)
        Me.Controls.Add(Me.Label172)
        Me.Controls.Add(Me.Label173)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.PBxSites)
        Me.Controls.Add(Me.UpMetrics)
        Me.Controls.Add(Me.DownMetrics)
        Me.Controls.Add(Me.Label161)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.lblSelected)
        Me.Controls.Add(Me.btnClearSelected)
        Me.Controls.Add(Me.pnlMetrics)
        Me.Controls.Add(Me.Label187)
        Me.Controls.Add(Me.Panel24)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.btnTextRight)
        Me.Controls.Add(Me.btnTextLeft)
        Me.Controls.Add(Me.btnAnalytics)
        Me.Controls.Add(Me.wbSitePlot)
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.pnlEditDemand)
        Me.Controls.Add(Me.pbRefresh)
        Me.Controls.Add(Me.grpMonitor)
        Me.Controls.Add(Me.grpAnalytics)
        Me.Controls.Add(Me.tsProgress)
        Me.Controls.Add(Me.txtTotals)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnAltSites)
        Me.Controls.Add(Me.grpAnalysis)
        Me.Controls.Add(Me.btnAnalysis)
        Me.Controls.Add(Me.pnlGraph)
        Me.Controls.Add(Me.txtSiteList)
        Me.Controls.Add(Me.btnDeleteSelected)
        Me.Controls.Add(Me.btnShowDetails)
        Me.Controls.Add(Me.lstSites)
        Me.Name = "SiteList"
        Me.Size = New System.Drawing.Size(1000, 520)
        CType(Me.PBxSites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChangeCarrier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPlotRoute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRefreshMaps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxRefreshRoutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScaleBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventLog2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._LS_DataDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SiteLocationBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimAlternativeSolutionsChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptAlternativeSolutionsChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DriverScheduleChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SiteChart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimChartService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptChartService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SiteChart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SiteChart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartMetrics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnalyticsChart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnalyticsChart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnalyticsChart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoryChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxEditMore.ResumeLayout(False)
        Me.gbxEditMore.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.SiteStatistics.ResumeLayout(False)
        Me.SiteStatistics.PerformLayout()
        Me.pnlAnalyticsHorizontalMask.ResumeLayout(False)
        Me.pnlAnalyticsHorizontalMask.PerformLayout()
        Me.pnlAnalyticsVerticalMask.ResumeLayout(False)
        Me.pnlAnalyticsVerticalMask.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.grpStats.ResumeLayout(False)
        Me.grpStats.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.pnlMetrics.ResumeLayout(False)
        Me.pnlMetrics.PerformLayout()
        Me.pnlSimulationServiceLevel.ResumeLayout(False)
        Me.pnlSimulationServiceLevel.PerformLayout()
        Me.pnlOptimizationServiceLevel.ResumeLayout(False)
        Me.pnlOptimizationServiceLevel.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.tabMetrics.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.grpDataSetComponents.ResumeLayout(False)
        Me.grpDataSetComponents.PerformLayout()
        Me.grpOptimum.ResumeLayout(False)
        Me.grpOptimum.PerformLayout()
        Me.grpSimSolution.ResumeLayout(False)
        Me.grpSimSolution.PerformLayout()
        Me.pnlDataMetrics.ResumeLayout(False)
        Me.pnlDataMetrics.PerformLayout()
        Me.pnlOptimizationMetrics.ResumeLayout(False)
        Me.pnlOptimizationMetrics.PerformLayout()
        Me.pnlSimulationMetrics.ResumeLayout(False)
        Me.pnlSimulationMetrics.PerformLayout()
        Me.TabPage0.ResumeLayout(False)
        Me.TabPage0.PerformLayout()
        Me.AnalyticsScreen.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.tabEdits.ResumeLayout(False)
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlEditDemand.ResumeLayout(False)
        Me.pnlEditDemand.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.pnlEditBorder.ResumeLayout(False)
        Me.pnlEditBorder.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.grpMonitor.ResumeLayout(False)
        Me.grpMonitor.PerformLayout()
        Me.grpAnalytics.ResumeLayout(False)
        Me.grpAnalytics.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpAnalysis.ResumeLayout(False)
        Me.grpAnalysis.PerformLayout()
        Me.pnlGraph.ResumeLayout(False)
        Me.pnlGraph.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
