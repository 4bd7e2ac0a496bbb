<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form


    Friend WithEvents txtInputCSVFile As TextBox
    Friend WithEvents btnBrowseForInputFile As Button
    Friend WithEvents btnBrowseForXSLTFile As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnBrowseForOutputFile As Button
    Friend WithEvents txtOutputXMLFile As TextBox
    Friend WithEvents txtInputXSLTFile As TextBox
    Friend WithEvents btnViewCSVFile As Button
    Friend WithEvents grpFiles As GroupBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStep1 = New System.Windows.Forms.Label()
        Me.grpCategories = New System.Windows.Forms.GroupBox()
        Me.radSuppliersLL = New System.Windows.Forms.RadioButton()
        Me.radPortsLL = New System.Windows.Forms.RadioButton()
        Me.radWhsesLL = New System.Windows.Forms.RadioButton()
        Me.radDCsLL = New System.Windows.Forms.RadioButton()
        Me.radCrossDocksLL = New System.Windows.Forms.RadioButton()
        Me.radCustomersLL = New System.Windows.Forms.RadioButton()
        Me.radStops = New System.Windows.Forms.RadioButton()
        Me.radVehicles = New System.Windows.Forms.RadioButton()
        Me.radRates_LTL = New System.Windows.Forms.RadioButton()
        Me.radRates_nonLTL = New System.Windows.Forms.RadioButton()
        Me.radPCMiler = New System.Windows.Forms.RadioButton()
        Me.radFacilityMaster = New System.Windows.Forms.RadioButton()
        Me.radGeocodes = New System.Windows.Forms.RadioButton()
        Me.radItemMaster = New System.Windows.Forms.RadioButton()
        Me.grpFormat = New System.Windows.Forms.GroupBox()
        Me.rad31 = New System.Windows.Forms.RadioButton()
        Me.rad80 = New System.Windows.Forms.RadioButton()
        Me.rad90 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbtnImportCSV = New System.Windows.Forms.RadioButton()
        Me.rbtnImportTab = New System.Windows.Forms.RadioButton()
        Me.grpDataErrors = New System.Windows.Forms.GroupBox()
        Me.cbxWarningAlert = New System.Windows.Forms.CheckBox()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.cbxErrorCorrection = New System.Windows.Forms.CheckBox()
        Me.lblAutoCorrect = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBeginDate = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEndDate = New System.Windows.Forms.TextBox()
        Me.btnSMC3On = New System.Windows.Forms.Button()
        Me.btnSMC3 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblStep2 = New System.Windows.Forms.Label()
        Me.lblOpen = New System.Windows.Forms.Label()
        Me.txtInputCSVFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseForInputFile = New System.Windows.Forms.Button()
        Me.lblDataFile = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInputXSLTFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseForXSLTFile = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtOutputXMLFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseForOutputFile = New System.Windows.Forms.Button()
        Me.lblSave = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radXSLT = New System.Windows.Forms.RadioButton()
        Me.RadUploadXSL = New System.Windows.Forms.RadioButton()
        Me.radViewXMLFile = New System.Windows.Forms.RadioButton()
        Me.radRenameFile = New System.Windows.Forms.RadioButton()
        Me.lblViewCSVFile = New System.Windows.Forms.Label()
        Me.btnViewCSVFile = New System.Windows.Forms.Button()
        Me.lblStep3 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.lblProcessing = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.lblStep4 = New System.Windows.Forms.Label()
        Me.cbxEditFormat = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.gpboxData = New System.Windows.Forms.GroupBox()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbFormat = New System.Windows.Forms.ListBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbData = New System.Windows.Forms.ListBox()
        Me.grpFiles = New System.Windows.Forms.GroupBox()
        Me.errListBox = New System.Windows.Forms.ListBox()
        Me.grpCategories.SuspendLayout()
        Me.grpFormat.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpDataErrors.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gpboxData.SuspendLayout()
        Me.pnlData.SuspendLayout()
        Me.grpFiles.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lanlerix Data Import (CSV to XML)"
        '
        'lblStep1
        '
        Me.lblStep1.ForeColor = System.Drawing.Color.Red
        Me.lblStep1.Location = New System.Drawing.Point(12, 36)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.Size = New System.Drawing.Size(300, 16)
        Me.lblStep1.TabIndex = 1
        Me.lblStep1.Text = "STEP 1 ...  Select the Data Type and Version"
        '
        'grpCategories
        '
        Me.grpCategories.Controls.Add(Me.radSuppliersLL)
        Me.grpCategories.Controls.Add(Me.radPortsLL)
        Me.grpCategories.Controls.Add(Me.radWhsesLL)
        Me.grpCategories.Controls.Add(Me.radDCsLL)
        Me.grpCategories.Controls.Add(Me.radCrossDocksLL)
        Me.grpCategories.Controls.Add(Me.radCustomersLL)
        Me.grpCategories.Controls.Add(Me.radStops)
        Me.grpCategories.Controls.Add(Me.radVehicles)
        Me.grpCategories.Controls.Add(Me.radRates_LTL)
        Me.grpCategories.Controls.Add(Me.radRates_nonLTL)
        Me.grpCategories.Controls.Add(Me.radPCMiler)
        Me.grpCategories.Controls.Add(Me.radFacilityMaster)
        Me.grpCategories.Controls.Add(Me.radGeocodes)
        Me.grpCategories.Controls.Add(Me.radItemMaster)
        Me.grpCategories.Location = New System.Drawing.Point(12, 56)
        Me.grpCategories.Name = "grpCategories"
        Me.grpCategories.Size = New System.Drawing.Size(300, 336)
        Me.grpCategories.TabIndex = 2
        Me.grpCategories.TabStop = False
        Me.grpCategories.Text = " Supply Chain Data Type "
        '
        'radSuppliersLL
        '
        Me.radSuppliersLL.Location = New System.Drawing.Point(16, 20)
        Me.radSuppliersLL.Name = "radSuppliersLL"
        Me.radSuppliersLL.Size = New System.Drawing.Size(270, 20)
        Me.radSuppliersLL.TabIndex = 0
        Me.radSuppliersLL.Text = "Suppliers"
        Me.radSuppliersLL.UseVisualStyleBackColor = True
        '
        'radPortsLL
        '
        Me.radPortsLL.Location = New System.Drawing.Point(16, 42)
        Me.radPortsLL.Name = "radPortsLL"
        Me.radPortsLL.Size = New System.Drawing.Size(270, 20)
        Me.radPortsLL.TabIndex = 1
        Me.radPortsLL.Text = "Ports/Transit/Intermodal"
        Me.radPortsLL.UseVisualStyleBackColor = True
        '
        'radWhsesLL
        '
        Me.radWhsesLL.Location = New System.Drawing.Point(16, 64)
        Me.radWhsesLL.Name = "radWhsesLL"
        Me.radWhsesLL.Size = New System.Drawing.Size(270, 20)
        Me.radWhsesLL.TabIndex = 2
        Me.radWhsesLL.Text = "Warehouses/RDCs"
        Me.radWhsesLL.UseVisualStyleBackColor = True
        '
        'radDCsLL
        '
        Me.radDCsLL.Location = New System.Drawing.Point(16, 86)
        Me.radDCsLL.Name = "radDCsLL"
        Me.radDCsLL.Size = New System.Drawing.Size(270, 20)
        Me.radDCsLL.TabIndex = 3
        Me.radDCsLL.Text = "Distribution Centers"
        Me.radDCsLL.UseVisualStyleBackColor = True
        '
        'radCrossDocksLL
        '
        Me.radCrossDocksLL.Location = New System.Drawing.Point(16, 108)
        Me.radCrossDocksLL.Name = "radCrossDocksLL"
        Me.radCrossDocksLL.Size = New System.Drawing.Size(270, 20)
        Me.radCrossDocksLL.TabIndex = 4
        Me.radCrossDocksLL.Text = "Cross Docks"
        Me.radCrossDocksLL.UseVisualStyleBackColor = True
        '
        'radCustomersLL
        '
        Me.radCustomersLL.Location = New System.Drawing.Point(16, 130)
        Me.radCustomersLL.Name = "radCustomersLL"
        Me.radCustomersLL.Size = New System.Drawing.Size(270, 20)
        Me.radCustomersLL.TabIndex = 5
        Me.radCustomersLL.Text = "Customers"
        Me.radCustomersLL.UseVisualStyleBackColor = True
        '
        'radStops
        '
        Me.radStops.Location = New System.Drawing.Point(16, 152)
        Me.radStops.Name = "radStops"
        Me.radStops.Size = New System.Drawing.Size(270, 20)
        Me.radStops.TabIndex = 6
        Me.radStops.Text = "Stops/Orders"
        Me.radStops.UseVisualStyleBackColor = True
        '
        'radVehicles
        '
        Me.radVehicles.Location = New System.Drawing.Point(16, 174)
        Me.radVehicles.Name = "radVehicles"
        Me.radVehicles.Size = New System.Drawing.Size(270, 20)
        Me.radVehicles.TabIndex = 7
        Me.radVehicles.Text = "Vehicles"
        Me.radVehicles.UseVisualStyleBackColor = True
        '
        'radRates_LTL
        '
        Me.radRates_LTL.Location = New System.Drawing.Point(16, 196)
        Me.radRates_LTL.Name = "radRates_LTL"
        Me.radRates_LTL.Size = New System.Drawing.Size(270, 20)
        Me.radRates_LTL.TabIndex = 8
        Me.radRates_LTL.Text = "LTL Rates"
        Me.radRates_LTL.UseVisualStyleBackColor = True
        '
        'radRates_nonLTL
        '
        Me.radRates_nonLTL.Location = New System.Drawing.Point(16, 218)
        Me.radRates_nonLTL.Name = "radRates_nonLTL"
        Me.radRates_nonLTL.Size = New System.Drawing.Size(270, 20)
        Me.radRates_nonLTL.TabIndex = 9
        Me.radRates_nonLTL.Text = "Non-LTL Rates"
        Me.radRates_nonLTL.UseVisualStyleBackColor = True
        '
        'radPCMiler
        '
        Me.radPCMiler.Location = New System.Drawing.Point(16, 240)
        Me.radPCMiler.Name = "radPCMiler"
        Me.radPCMiler.Size = New System.Drawing.Size(270, 20)
        Me.radPCMiler.TabIndex = 10
        Me.radPCMiler.Text = "PC Miler/Distance"
        Me.radPCMiler.UseVisualStyleBackColor = True
        '
        'radFacilityMaster
        '
        Me.radFacilityMaster.Location = New System.Drawing.Point(16, 262)
        Me.radFacilityMaster.Name = "radFacilityMaster"
        Me.radFacilityMaster.Size = New System.Drawing.Size(270, 20)
        Me.radFacilityMaster.TabIndex = 11
        Me.radFacilityMaster.Text = "Facility Master"
        Me.radFacilityMaster.UseVisualStyleBackColor = True
        '
        'radGeocodes
        '
        Me.radGeocodes.Location = New System.Drawing.Point(16, 284)
        Me.radGeocodes.Name = "radGeocodes"
        Me.radGeocodes.Size = New System.Drawing.Size(270, 20)
        Me.radGeocodes.TabIndex = 12
        Me.radGeocodes.Text = "Geocodes"
        Me.radGeocodes.UseVisualStyleBackColor = True
        '
        'radItemMaster
        '
        Me.radItemMaster.Location = New System.Drawing.Point(16, 306)
        Me.radItemMaster.Name = "radItemMaster"
        Me.radItemMaster.Size = New System.Drawing.Size(270, 20)
        Me.radItemMaster.TabIndex = 13
        Me.radItemMaster.Text = "Item Master"
        Me.radItemMaster.UseVisualStyleBackColor = True
        '
        'grpFormat
        '
        Me.grpFormat.Controls.Add(Me.rad31)
        Me.grpFormat.Controls.Add(Me.rad80)
        Me.grpFormat.Controls.Add(Me.rad90)
        Me.grpFormat.Location = New System.Drawing.Point(12, 398)
        Me.grpFormat.Name = "grpFormat"
        Me.grpFormat.Size = New System.Drawing.Size(300, 48)
        Me.grpFormat.TabIndex = 3
        Me.grpFormat.TabStop = False
        Me.grpFormat.Text = " File Format Version "
        '
        'rad31
        '
        Me.rad31.Location = New System.Drawing.Point(16, 19)
        Me.rad31.Name = "rad31"
        Me.rad31.Size = New System.Drawing.Size(90, 20)
        Me.rad31.TabIndex = 0
        Me.rad31.Text = "v3.1 (Demo)"
        Me.rad31.UseVisualStyleBackColor = True
        '
        'rad80
        '
        Me.rad80.Location = New System.Drawing.Point(116, 19)
        Me.rad80.Name = "rad80"
        Me.rad80.Size = New System.Drawing.Size(70, 20)
        Me.rad80.TabIndex = 1
        Me.rad80.Text = "v8.0"
        Me.rad80.UseVisualStyleBackColor = True
        '
        'rad90
        '
        Me.rad90.Checked = True
        Me.rad90.Location = New System.Drawing.Point(196, 19)
        Me.rad90.Name = "rad90"
        Me.rad90.Size = New System.Drawing.Size(70, 20)
        Me.rad90.TabIndex = 2
        Me.rad90.TabStop = True
        Me.rad90.Text = "v9.0"
        Me.rad90.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtnImportCSV)
        Me.Panel1.Controls.Add(Me.rbtnImportTab)
        Me.Panel1.Location = New System.Drawing.Point(12, 452)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 26)
        Me.Panel1.TabIndex = 4
        '
        'rbtnImportCSV
        '
        Me.rbtnImportCSV.Checked = True
        Me.rbtnImportCSV.Location = New System.Drawing.Point(16, 3)
        Me.rbtnImportCSV.Name = "rbtnImportCSV"
        Me.rbtnImportCSV.Size = New System.Drawing.Size(130, 20)
        Me.rbtnImportCSV.TabIndex = 0
        Me.rbtnImportCSV.TabStop = True
        Me.rbtnImportCSV.Text = "Excel CSV file"
        Me.rbtnImportCSV.UseVisualStyleBackColor = True
        '
        'rbtnImportTab
        '
        Me.rbtnImportTab.Location = New System.Drawing.Point(150, 3)
        Me.rbtnImportTab.Name = "rbtnImportTab"
        Me.rbtnImportTab.Size = New System.Drawing.Size(140, 20)
        Me.rbtnImportTab.TabIndex = 1
        Me.rbtnImportTab.Text = "Tab delimited text"
        Me.rbtnImportTab.UseVisualStyleBackColor = True
        '
        'grpDataErrors
        '
        Me.grpDataErrors.Controls.Add(Me.cbxWarningAlert)
        Me.grpDataErrors.Controls.Add(Me.lblWarning)
        Me.grpDataErrors.Controls.Add(Me.cbxErrorCorrection)
        Me.grpDataErrors.Controls.Add(Me.lblAutoCorrect)
        Me.grpDataErrors.Controls.Add(Me.Label15)
        Me.grpDataErrors.Controls.Add(Me.Label8)
        Me.grpDataErrors.Controls.Add(Me.txtBeginDate)
        Me.grpDataErrors.Controls.Add(Me.Label9)
        Me.grpDataErrors.Controls.Add(Me.txtEndDate)
        Me.grpDataErrors.Location = New System.Drawing.Point(12, 484)
        Me.grpDataErrors.Name = "grpDataErrors"
        Me.grpDataErrors.Size = New System.Drawing.Size(300, 122)
        Me.grpDataErrors.TabIndex = 5
        Me.grpDataErrors.TabStop = False
        Me.grpDataErrors.Text = " Data Checks "
        '
        'cbxWarningAlert
        '
        Me.cbxWarningAlert.Checked = True
        Me.cbxWarningAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxWarningAlert.Location = New System.Drawing.Point(16, 19)
        Me.cbxWarningAlert.Name = "cbxWarningAlert"
        Me.cbxWarningAlert.Size = New System.Drawing.Size(120, 20)
        Me.cbxWarningAlert.TabIndex = 0
        Me.cbxWarningAlert.Text = "Warnings"
        Me.cbxWarningAlert.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(150, 22)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(140, 16)
        Me.lblWarning.TabIndex = 1
        Me.lblWarning.Text = "Warning Alert ON"
        '
        'cbxErrorCorrection
        '
        Me.cbxErrorCorrection.Checked = True
        Me.cbxErrorCorrection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxErrorCorrection.Location = New System.Drawing.Point(16, 41)
        Me.cbxErrorCorrection.Name = "cbxErrorCorrection"
        Me.cbxErrorCorrection.Size = New System.Drawing.Size(120, 20)
        Me.cbxErrorCorrection.TabIndex = 2
        Me.cbxErrorCorrection.Text = "Auto Correct"
        Me.cbxErrorCorrection.UseVisualStyleBackColor = True
        '
        'lblAutoCorrect
        '
        Me.lblAutoCorrect.Location = New System.Drawing.Point(150, 44)
        Me.lblAutoCorrect.Name = "lblAutoCorrect"
        Me.lblAutoCorrect.Size = New System.Drawing.Size(140, 16)
        Me.lblAutoCorrect.TabIndex = 3
        Me.lblAutoCorrect.Text = "Auto Correct ON"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(13, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(280, 16)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Date filter on the last field of each line:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(13, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "From"
        '
        'txtBeginDate
        '
        Me.txtBeginDate.Location = New System.Drawing.Point(55, 88)
        Me.txtBeginDate.Name = "txtBeginDate"
        Me.txtBeginDate.Size = New System.Drawing.Size(90, 20)
        Me.txtBeginDate.TabIndex = 6
        Me.txtBeginDate.Text = "dd/mm/yyyy"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(160, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "To"
        '
        'txtEndDate
        '
        Me.txtEndDate.Location = New System.Drawing.Point(190, 88)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(90, 20)
        Me.txtEndDate.TabIndex = 8
        Me.txtEndDate.Text = "dd/mm/yyyy"
        '
        'btnSMC3On
        '
        Me.btnSMC3On.Location = New System.Drawing.Point(12, 614)
        Me.btnSMC3On.Name = "btnSMC3On"
        Me.btnSMC3On.Size = New System.Drawing.Size(145, 26)
        Me.btnSMC3On.TabIndex = 6
        Me.btnSMC3On.Text = "SMC3 Rating On/Off"
        Me.btnSMC3On.UseVisualStyleBackColor = True
        '
        'btnSMC3
        '
        Me.btnSMC3.Location = New System.Drawing.Point(167, 614)
        Me.btnSMC3.Name = "btnSMC3"
        Me.btnSMC3.Size = New System.Drawing.Size(145, 26)
        Me.btnSMC3.TabIndex = 7
        Me.btnSMC3.Text = "SMC3 Rate Request"
        Me.btnSMC3.UseVisualStyleBackColor = True
        Me.btnSMC3.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 646)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(640, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "*PCMiler and Distance Matrix Integration"
        '
        'lblStep2
        '
        Me.lblStep2.ForeColor = System.Drawing.Color.LightCoral
        Me.lblStep2.Location = New System.Drawing.Point(325, 36)
        Me.lblStep2.Name = "lblStep2"
        Me.lblStep2.Size = New System.Drawing.Size(330, 16)
        Me.lblStep2.TabIndex = 9
        Me.lblStep2.Text = "STEP 2 ...  Select the CSV File to Import"
        '
        'lblOpen
        '
        Me.lblOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblOpen.ForeColor = System.Drawing.Color.Blue
        Me.lblOpen.Location = New System.Drawing.Point(325, 60)
        Me.lblOpen.Name = "lblOpen"
        Me.lblOpen.Size = New System.Drawing.Size(200, 16)
        Me.lblOpen.TabIndex = 10
        Me.lblOpen.Text = "Open CSV File ..."
        '
        'txtInputCSVFile
        '
        Me.txtInputCSVFile.Location = New System.Drawing.Point(325, 80)
        Me.txtInputCSVFile.Name = "txtInputCSVFile"
        Me.txtInputCSVFile.Size = New System.Drawing.Size(250, 20)
        Me.txtInputCSVFile.TabIndex = 11
        '
        'btnBrowseForInputFile
        '
        Me.btnBrowseForInputFile.Location = New System.Drawing.Point(580, 78)
        Me.btnBrowseForInputFile.Name = "btnBrowseForInputFile"
        Me.btnBrowseForInputFile.Size = New System.Drawing.Size(75, 24)
        Me.btnBrowseForInputFile.TabIndex = 12
        Me.btnBrowseForInputFile.Text = "Browse ..."
        Me.btnBrowseForInputFile.UseVisualStyleBackColor = True
        '
        'lblDataFile
        '
        Me.lblDataFile.ForeColor = System.Drawing.Color.DimGray
        Me.lblDataFile.Location = New System.Drawing.Point(325, 104)
        Me.lblDataFile.Name = "lblDataFile"
        Me.lblDataFile.Size = New System.Drawing.Size(250, 16)
        Me.lblDataFile.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(325, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Import Template:"
        Me.Label7.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(450, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Visible = False
        '
        'txtInputXSLTFile
        '
        Me.txtInputXSLTFile.Location = New System.Drawing.Point(325, 142)
        Me.txtInputXSLTFile.Name = "txtInputXSLTFile"
        Me.txtInputXSLTFile.Size = New System.Drawing.Size(250, 20)
        Me.txtInputXSLTFile.TabIndex = 16
        Me.txtInputXSLTFile.Visible = False
        '
        'btnBrowseForXSLTFile
        '
        Me.btnBrowseForXSLTFile.Location = New System.Drawing.Point(580, 140)
        Me.btnBrowseForXSLTFile.Name = "btnBrowseForXSLTFile"
        Me.btnBrowseForXSLTFile.Size = New System.Drawing.Size(75, 24)
        Me.btnBrowseForXSLTFile.TabIndex = 17
        Me.btnBrowseForXSLTFile.Text = "Browse ..."
        Me.btnBrowseForXSLTFile.UseVisualStyleBackColor = True
        Me.btnBrowseForXSLTFile.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(325, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Imported File Name (XML):"
        Me.Label3.Visible = False
        '
        'txtOutputXMLFile
        '
        Me.txtOutputXMLFile.Location = New System.Drawing.Point(325, 186)
        Me.txtOutputXMLFile.Name = "txtOutputXMLFile"
        Me.txtOutputXMLFile.Size = New System.Drawing.Size(250, 20)
        Me.txtOutputXMLFile.TabIndex = 19
        Me.txtOutputXMLFile.Visible = False
        '
        'btnBrowseForOutputFile
        '
        Me.btnBrowseForOutputFile.Location = New System.Drawing.Point(580, 184)
        Me.btnBrowseForOutputFile.Name = "btnBrowseForOutputFile"
        Me.btnBrowseForOutputFile.Size = New System.Drawing.Size(75, 24)
        Me.btnBrowseForOutputFile.TabIndex = 20
        Me.btnBrowseForOutputFile.Text = "Save As ..."
        Me.btnBrowseForOutputFile.UseVisualStyleBackColor = True
        Me.btnBrowseForOutputFile.Visible = False
        '
        'lblSave
        '
        Me.lblSave.Location = New System.Drawing.Point(325, 210)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.Size = New System.Drawing.Size(330, 16)
        Me.lblSave.TabIndex = 21
        Me.lblSave.Text = "Choose the name and folder of the XML file."
        Me.lblSave.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radXSLT)
        Me.GroupBox1.Controls.Add(Me.RadUploadXSL)
        Me.GroupBox1.Location = New System.Drawing.Point(325, 230)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 70)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " After Import "
        Me.GroupBox1.Visible = False
        '
        'radXSLT
        '
        Me.radXSLT.Checked = True
        Me.radXSLT.Location = New System.Drawing.Point(12, 19)
        Me.radXSLT.Name = "radXSLT"
        Me.radXSLT.Size = New System.Drawing.Size(300, 20)
        Me.radXSLT.TabIndex = 0
        Me.radXSLT.TabStop = True
        Me.radXSLT.Text = "Convert to XML file (XSLT)"
        Me.radXSLT.UseVisualStyleBackColor = True
        '
        'RadUploadXSL
        '
        Me.RadUploadXSL.Location = New System.Drawing.Point(12, 42)
        Me.RadUploadXSL.Name = "RadUploadXSL"
        Me.RadUploadXSL.Size = New System.Drawing.Size(300, 20)
        Me.RadUploadXSL.TabIndex = 1
        Me.RadUploadXSL.Text = "Convert and Upload to the Lanlerix program"
        Me.RadUploadXSL.UseVisualStyleBackColor = True
        '
        'radViewXMLFile
        '
        Me.radViewXMLFile.Location = New System.Drawing.Point(337, 306)
        Me.radViewXMLFile.Name = "radViewXMLFile"
        Me.radViewXMLFile.Size = New System.Drawing.Size(300, 20)
        Me.radViewXMLFile.TabIndex = 23
        Me.radViewXMLFile.Text = "View the XML and CSV files"
        Me.radViewXMLFile.UseVisualStyleBackColor = True
        Me.radViewXMLFile.Visible = False
        '
        'radRenameFile
        '
        Me.radRenameFile.Location = New System.Drawing.Point(337, 330)
        Me.radRenameFile.Name = "radRenameFile"
        Me.radRenameFile.Size = New System.Drawing.Size(300, 20)
        Me.radRenameFile.TabIndex = 24
        Me.radRenameFile.Text = "Save the XML file As ..."
        Me.radRenameFile.UseVisualStyleBackColor = True
        '
        'lblViewCSVFile
        '
        Me.lblViewCSVFile.Location = New System.Drawing.Point(325, 358)
        Me.lblViewCSVFile.Name = "lblViewCSVFile"
        Me.lblViewCSVFile.Size = New System.Drawing.Size(250, 16)
        Me.lblViewCSVFile.TabIndex = 25
        Me.lblViewCSVFile.Text = "View the input CSV file:"
        Me.lblViewCSVFile.Visible = False
        '
        'btnViewCSVFile
        '
        Me.btnViewCSVFile.Location = New System.Drawing.Point(580, 354)
        Me.btnViewCSVFile.Name = "btnViewCSVFile"
        Me.btnViewCSVFile.Size = New System.Drawing.Size(75, 24)
        Me.btnViewCSVFile.TabIndex = 26
        Me.btnViewCSVFile.Text = "View ..."
        Me.btnViewCSVFile.UseVisualStyleBackColor = True
        Me.btnViewCSVFile.Visible = False
        '
        'lblStep3
        '
        Me.lblStep3.ForeColor = System.Drawing.Color.LightCoral
        Me.lblStep3.Location = New System.Drawing.Point(325, 392)
        Me.lblStep3.Name = "lblStep3"
        Me.lblStep3.Size = New System.Drawing.Size(330, 16)
        Me.lblStep3.TabIndex = 27
        Me.lblStep3.Text = "STEP 3 ...  Import"
        '
        'btnImport
        '
        Me.btnImport.ForeColor = System.Drawing.Color.Gray
        Me.btnImport.Location = New System.Drawing.Point(325, 412)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(330, 36)
        Me.btnImport.TabIndex = 28
        Me.btnImport.Text = "Import ..."
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'lblProcessing
        '
        Me.lblProcessing.Location = New System.Drawing.Point(325, 454)
        Me.lblProcessing.Name = "lblProcessing"
        Me.lblProcessing.Size = New System.Drawing.Size(330, 16)
        Me.lblProcessing.TabIndex = 29
        Me.lblProcessing.Text = "Processing ..."
        Me.lblProcessing.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(325, 474)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(330, 14)
        Me.ProgressBar1.TabIndex = 30
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(325, 492)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(330, 14)
        Me.ProgressBar2.TabIndex = 31
        '
        'lblStep4
        '
        Me.lblStep4.ForeColor = System.Drawing.Color.Red
        Me.lblStep4.Location = New System.Drawing.Point(325, 514)
        Me.lblStep4.Name = "lblStep4"
        Me.lblStep4.Size = New System.Drawing.Size(330, 32)
        Me.lblStep4.TabIndex = 32
        Me.lblStep4.Text = "STEP 4 ..."
        Me.lblStep4.Visible = False
        '
        'cbxEditFormat
        '
        Me.cbxEditFormat.Location = New System.Drawing.Point(325, 556)
        Me.cbxEditFormat.Name = "cbxEditFormat"
        Me.cbxEditFormat.Size = New System.Drawing.Size(250, 20)
        Me.cbxEditFormat.TabIndex = 33
        Me.cbxEditFormat.Text = "Edit Format (map the CSV columns)"
        Me.cbxEditFormat.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(325, 580)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(250, 16)
        Me.Label11.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(325, 600)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(330, 16)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "Y = field included, N = field excluded"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(325, 618)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(330, 16)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Select a format field, then Add or Remove."
        '
        'gpboxData
        '
        Me.gpboxData.Controls.Add(Me.pnlData)
        Me.gpboxData.Location = New System.Drawing.Point(668, 30)
        Me.gpboxData.Name = "gpboxData"
        Me.gpboxData.Size = New System.Drawing.Size(330, 427)
        Me.gpboxData.TabIndex = 37
        Me.gpboxData.TabStop = False
        Me.gpboxData.Text = " Data Format "
        Me.gpboxData.Visible = False
        '
        'pnlData
        '
        Me.pnlData.Controls.Add(Me.btnAdd)
        Me.pnlData.Controls.Add(Me.btnRemove)
        Me.pnlData.Controls.Add(Me.Label12)
        Me.pnlData.Controls.Add(Me.lbFormat)
        Me.pnlData.Controls.Add(Me.Label16)
        Me.pnlData.Controls.Add(Me.lbData)
        Me.pnlData.Location = New System.Drawing.Point(6, 19)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(318, 401)
        Me.pnlData.TabIndex = 0
        Me.pnlData.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(3, 1)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(70, 20)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(78, 1)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(70, 20)
        Me.btnRemove.TabIndex = 1
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(312, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Field Name                                           Prdt/Grp      Chars      Y/N"
        '
        'lbFormat
        '
        Me.lbFormat.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFormat.FormattingEnabled = True
        Me.lbFormat.ItemHeight = 14
        Me.lbFormat.Location = New System.Drawing.Point(3, 36)
        Me.lbFormat.Name = "lbFormat"
        Me.lbFormat.Size = New System.Drawing.Size(312, 367)
        Me.lbFormat.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 206)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(312, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "CSV File Column      Matched Format Field"
        Me.Label16.Visible = False
        '
        'lbData
        '
        Me.lbData.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbData.FormattingEnabled = True
        Me.lbData.ItemHeight = 14
        Me.lbData.Location = New System.Drawing.Point(3, 220)
        Me.lbData.Name = "lbData"
        Me.lbData.Size = New System.Drawing.Size(312, 180)
        Me.lbData.TabIndex = 5
        Me.lbData.Visible = False
        '
        'grpFiles
        '
        Me.grpFiles.Controls.Add(Me.errListBox)
        Me.grpFiles.Location = New System.Drawing.Point(668, 336)
        Me.grpFiles.Name = "grpFiles"
        Me.grpFiles.Size = New System.Drawing.Size(330, 326)
        Me.grpFiles.TabIndex = 38
        Me.grpFiles.TabStop = False
        Me.grpFiles.Text = " File Import Error List "
        Me.grpFiles.Visible = False
        '
        'errListBox
        '
        Me.errListBox.FormattingEnabled = True
        Me.errListBox.Location = New System.Drawing.Point(6, 19)
        Me.errListBox.Name = "errListBox"
        Me.errListBox.Size = New System.Drawing.Size(318, 290)
        Me.errListBox.TabIndex = 0
        Me.errListBox.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 672)
        Me.Controls.Add(Me.grpFiles)
        Me.Controls.Add(Me.gpboxData)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cbxEditFormat)
        Me.Controls.Add(Me.lblStep4)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblProcessing)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.lblStep3)
        Me.Controls.Add(Me.btnViewCSVFile)
        Me.Controls.Add(Me.lblViewCSVFile)
        Me.Controls.Add(Me.radRenameFile)
        Me.Controls.Add(Me.radViewXMLFile)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblSave)
        Me.Controls.Add(Me.btnBrowseForOutputFile)
        Me.Controls.Add(Me.txtOutputXMLFile)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnBrowseForXSLTFile)
        Me.Controls.Add(Me.txtInputXSLTFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblDataFile)
        Me.Controls.Add(Me.btnBrowseForInputFile)
        Me.Controls.Add(Me.txtInputCSVFile)
        Me.Controls.Add(Me.lblOpen)
        Me.Controls.Add(Me.lblStep2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnSMC3)
        Me.Controls.Add(Me.btnSMC3On)
        Me.Controls.Add(Me.grpDataErrors)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpFormat)
        Me.Controls.Add(Me.grpCategories)
        Me.Controls.Add(Me.lblStep1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lanlerix Data Import"
        Me.grpCategories.ResumeLayout(False)
        Me.grpCategories.PerformLayout()
        Me.grpFormat.ResumeLayout(False)
        Me.grpFormat.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpDataErrors.ResumeLayout(False)
        Me.grpDataErrors.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gpboxData.ResumeLayout(False)
        Me.gpboxData.PerformLayout()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.grpFiles.ResumeLayout(False)
        Me.grpFiles.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
