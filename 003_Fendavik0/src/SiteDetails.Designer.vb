<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteDetails
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSiteName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRegion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLatitude = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLongitude = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbxFxCost1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbxFxCost2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSourceID = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNewSiteName = New System.Windows.Forms.TextBox()
        Me.cbxLocked = New System.Windows.Forms.CheckBox()
        Me.gbxSiteType = New System.Windows.Forms.GroupBox()
        Me.radDC = New System.Windows.Forms.RadioButton()
        Me.radCustomer = New System.Windows.Forms.RadioButton()
        Me.radSupplier = New System.Windows.Forms.RadioButton()
        Me.radPort = New System.Windows.Forms.RadioButton()
        Me.radIntermodal = New System.Windows.Forms.RadioButton()
        Me.radCrossDock = New System.Windows.Forms.RadioButton()
        Me.radWhse = New System.Windows.Forms.RadioButton()
        Me.radRates = New System.Windows.Forms.RadioButton()
        Me.radVehicles = New System.Windows.Forms.RadioButton()
        Me.gbxLinkMode = New System.Windows.Forms.GroupBox()
        Me.radSCLinkRoad = New System.Windows.Forms.RadioButton()
        Me.radSCLinkPort = New System.Windows.Forms.RadioButton()
        Me.radSCLinkRail = New System.Windows.Forms.RadioButton()
        Me.radSCLinkAir = New System.Windows.Forms.RadioButton()
        Me.radSCLinkLTL = New System.Windows.Forms.RadioButton()
        Me.radSCLinkLTLMI = New System.Windows.Forms.RadioButton()
        Me.radSCLinkLTLLB = New System.Windows.Forms.RadioButton()
        Me.radSCLinkLTLLD = New System.Windows.Forms.RadioButton()
        Me.radSCLinkIntermodal = New System.Windows.Forms.RadioButton()
        Me.RadSCLinkRndTrip = New System.Windows.Forms.RadioButton()
        Me.gbxTimeWindows = New System.Windows.Forms.GroupBox()
        Me.radDelivery = New System.Windows.Forms.RadioButton()
        Me.radPickup = New System.Windows.Forms.RadioButton()
        Me.radBackhaul = New System.Windows.Forms.RadioButton()
        Me.radTransfer = New System.Windows.Forms.RadioButton()
        Me.radDispatched = New System.Windows.Forms.RadioButton()
        Me.radCPU = New System.Windows.Forms.RadioButton()
        Me.radnoRoutes = New System.Windows.Forms.RadioButton()
        Me.radNone = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtOpenTm = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCloseTm = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtLatestDate = New System.Windows.Forms.TextBox()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.tabSiteData = New System.Windows.Forms.TabControl()
        Me.tbpSiteData = New System.Windows.Forms.TabPage()
        Me.tbpRouteData = New System.Windows.Forms.TabPage()
        Me.tbpRateData = New System.Windows.Forms.TabPage()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.txtQuantity1 = New System.Windows.Forms.TextBox()
        Me.txtQuantity2 = New System.Windows.Forms.TextBox()
        Me.txtQuantity3 = New System.Windows.Forms.TextBox()
        Me.txtQuantity4 = New System.Windows.Forms.TextBox()
        Me.txtQuantity5 = New System.Windows.Forms.TextBox()
        Me.lblTrans = New System.Windows.Forms.Label()
        Me.txtTrans1 = New System.Windows.Forms.TextBox()
        Me.txtTrans2 = New System.Windows.Forms.TextBox()
        Me.txtTrans3 = New System.Windows.Forms.TextBox()
        Me.txtTrans4 = New System.Windows.Forms.TextBox()
        Me.txtTrans5 = New System.Windows.Forms.TextBox()
        Me.lblPrdt = New System.Windows.Forms.Label()
        Me.txtPrdt1 = New System.Windows.Forms.TextBox()
        Me.txtPrdt2 = New System.Windows.Forms.TextBox()
        Me.txtPrdt3 = New System.Windows.Forms.TextBox()
        Me.txtPrdt4 = New System.Windows.Forms.TextBox()
        Me.txtPrdt5 = New System.Windows.Forms.TextBox()
        Me.lblNewSiteName = New System.Windows.Forms.Label()
        Me.txtNewSiteName1 = New System.Windows.Forms.TextBox()
        Me.txtNewSiteName2 = New System.Windows.Forms.TextBox()
        Me.txtNewSiteName3 = New System.Windows.Forms.TextBox()
        Me.txtNewSiteName4 = New System.Windows.Forms.TextBox()
        Me.txtNewSiteName5 = New System.Windows.Forms.TextBox()
        Me.lblSiteNames = New System.Windows.Forms.Label()
        Me.txtSiteName1 = New System.Windows.Forms.TextBox()
        Me.txtSiteName2 = New System.Windows.Forms.TextBox()
        Me.txtSiteName3 = New System.Windows.Forms.TextBox()
        Me.txtSiteName4 = New System.Windows.Forms.TextBox()
        Me.txtSiteName5 = New System.Windows.Forms.TextBox()
        Me.lblA = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.txtC = New System.Windows.Forms.TextBox()
        Me.txtD = New System.Windows.Forms.TextBox()
        Me.txtE = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtOrderNumber = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPurchaseOrder = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCommType = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtVehicleType = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtEarliestDate = New System.Windows.Forms.TextBox()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtRateDataQuantity1 = New System.Windows.Forms.TextBox()
        Me.txtRateDataQuantity2 = New System.Windows.Forms.TextBox()
        Me.txtRateDataQuantity3 = New System.Windows.Forms.TextBox()
        Me.txtRateDataQuantity4 = New System.Windows.Forms.TextBox()
        Me.txtRateDataQuantity5 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtRateDataTrans1 = New System.Windows.Forms.TextBox()
        Me.txtRateDataTrans2 = New System.Windows.Forms.TextBox()
        Me.txtRateDataTrans3 = New System.Windows.Forms.TextBox()
        Me.txtRateDataTrans4 = New System.Windows.Forms.TextBox()
        Me.txtRateDataTrans5 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtRateDataPrdt1 = New System.Windows.Forms.TextBox()
        Me.txtRateDataPrdt2 = New System.Windows.Forms.TextBox()
        Me.txtRateDataPrdt3 = New System.Windows.Forms.TextBox()
        Me.txtRateDataPrdt4 = New System.Windows.Forms.TextBox()
        Me.txtRateDataPrdt5 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtRateDataNewSiteName1 = New System.Windows.Forms.TextBox()
        Me.txtRateDataNewSiteName2 = New System.Windows.Forms.TextBox()
        Me.txtRateDataNewSiteName3 = New System.Windows.Forms.TextBox()
        Me.txtRateDataNewSiteName4 = New System.Windows.Forms.TextBox()
        Me.txtRateDataNewSiteName5 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtRateDataSiteName1 = New System.Windows.Forms.TextBox()
        Me.txtRateDataSiteName2 = New System.Windows.Forms.TextBox()
        Me.txtRateDataSiteName3 = New System.Windows.Forms.TextBox()
        Me.txtRateDataSiteName4 = New System.Windows.Forms.TextBox()
        Me.txtRateDataSiteName5 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtRateDataA = New System.Windows.Forms.TextBox()
        Me.txtRateDataB = New System.Windows.Forms.TextBox()
        Me.txtRateDataC = New System.Windows.Forms.TextBox()
        Me.txtRateDataD = New System.Windows.Forms.TextBox()
        Me.txtRateDataE = New System.Windows.Forms.TextBox()
        Me.lblErrorMsg = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbxSiteType.SuspendLayout()
        Me.gbxLinkMode.SuspendLayout()
        Me.gbxTimeWindows.SuspendLayout()
        Me.tabSiteData.SuspendLayout()
        Me.tbpSiteData.SuspendLayout()
        Me.tbpRouteData.SuspendLayout()
        Me.tbpRateData.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.Text = "Site Name"
        '
        'txtSiteName
        '
        Me.txtSiteName.Location = New System.Drawing.Point(110, 12)
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Size = New System.Drawing.Size(210, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.Text = "City"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(110, 36)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(160, 20)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.Text = "State"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(110, 60)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(80, 20)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.Text = "Zip Code"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(110, 84)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(80, 20)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.Text = "Region"
        '
        'txtRegion
        '
        Me.txtRegion.Location = New System.Drawing.Point(110, 108)
        Me.txtRegion.Name = "txtRegion"
        Me.txtRegion.Size = New System.Drawing.Size(120, 20)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.Text = "Latitude"
        '
        'txtLatitude
        '
        Me.txtLatitude.Location = New System.Drawing.Point(110, 132)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.Size = New System.Drawing.Size(100, 20)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.Text = "Longitude"
        '
        'txtLongitude
        '
        Me.txtLongitude.Location = New System.Drawing.Point(110, 156)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.Size = New System.Drawing.Size(100, 20)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 183)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 13)
        Me.Label8.Text = "Fixed Cost"
        '
        'tbxFxCost1
        '
        Me.tbxFxCost1.Location = New System.Drawing.Point(110, 180)
        Me.tbxFxCost1.Name = "tbxFxCost1"
        Me.tbxFxCost1.Size = New System.Drawing.Size(120, 20)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 207)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 13)
        Me.Label9.Text = "Fixed Cost 2"
        '
        'tbxFxCost2
        '
        Me.tbxFxCost2.Location = New System.Drawing.Point(110, 204)
        Me.tbxFxCost2.Name = "tbxFxCost2"
        Me.tbxFxCost2.Size = New System.Drawing.Size(120, 20)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 231)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 13)
        Me.Label10.Text = "Source ID"
        '
        'txtSourceID
        '
        Me.txtSourceID.Location = New System.Drawing.Point(110, 228)
        Me.txtSourceID.Name = "txtSourceID"
        Me.txtSourceID.Size = New System.Drawing.Size(120, 20)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 255)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 13)
        Me.Label11.Text = "Type Info"
        '
        'txtNewSiteName
        '
        Me.txtNewSiteName.Location = New System.Drawing.Point(110, 252)
        Me.txtNewSiteName.Name = "txtNewSiteName"
        Me.txtNewSiteName.Size = New System.Drawing.Size(120, 20)
        '
        'cbxLocked
        '
        Me.cbxLocked.AutoSize = True
        Me.cbxLocked.Location = New System.Drawing.Point(110, 276)
        Me.cbxLocked.Name = "cbxLocked"
        Me.cbxLocked.Size = New System.Drawing.Size(80, 17)
        Me.cbxLocked.Text = "Locked"
        '
        'gbxSiteType
        '
        Me.gbxSiteType.Controls.Add(Me.radDC)
        Me.gbxSiteType.Controls.Add(Me.radCustomer)
        Me.gbxSiteType.Controls.Add(Me.radSupplier)
        Me.gbxSiteType.Controls.Add(Me.radPort)
        Me.gbxSiteType.Controls.Add(Me.radIntermodal)
        Me.gbxSiteType.Controls.Add(Me.radCrossDock)
        Me.gbxSiteType.Controls.Add(Me.radWhse)
        Me.gbxSiteType.Controls.Add(Me.radRates)
        Me.gbxSiteType.Controls.Add(Me.radVehicles)
        Me.gbxSiteType.Location = New System.Drawing.Point(330, 6)
        Me.gbxSiteType.Name = "gbxSiteType"
        Me.gbxSiteType.Size = New System.Drawing.Size(150, 250)
        Me.gbxSiteType.Text = "Site Type"
        '
        'radDC
        '
        Me.radDC.AutoSize = True
        Me.radDC.Location = New System.Drawing.Point(12, 20)
        Me.radDC.Name = "radDC"
        Me.radDC.Size = New System.Drawing.Size(130, 17)
        Me.radDC.TabStop = True
        Me.radDC.Text = "Distribution Center"
        '
        'radCustomer
        '
        Me.radCustomer.AutoSize = True
        Me.radCustomer.Location = New System.Drawing.Point(12, 45)
        Me.radCustomer.Name = "radCustomer"
        Me.radCustomer.Size = New System.Drawing.Size(130, 17)
        Me.radCustomer.TabStop = True
        Me.radCustomer.Text = "Customer"
        '
        'radSupplier
        '
        Me.radSupplier.AutoSize = True
        Me.radSupplier.Location = New System.Drawing.Point(12, 70)
        Me.radSupplier.Name = "radSupplier"
        Me.radSupplier.Size = New System.Drawing.Size(130, 17)
        Me.radSupplier.TabStop = True
        Me.radSupplier.Text = "Supplier"
        '
        'radPort
        '
        Me.radPort.AutoSize = True
        Me.radPort.Location = New System.Drawing.Point(12, 95)
        Me.radPort.Name = "radPort"
        Me.radPort.Size = New System.Drawing.Size(130, 17)
        Me.radPort.TabStop = True
        Me.radPort.Text = "Port"
        '
        'radIntermodal
        '
        Me.radIntermodal.AutoSize = True
        Me.radIntermodal.Location = New System.Drawing.Point(12, 120)
        Me.radIntermodal.Name = "radIntermodal"
        Me.radIntermodal.Size = New System.Drawing.Size(130, 17)
        Me.radIntermodal.TabStop = True
        Me.radIntermodal.Text = "Intermodal"
        '
        'radCrossDock
        '
        Me.radCrossDock.AutoSize = True
        Me.radCrossDock.Location = New System.Drawing.Point(12, 145)
        Me.radCrossDock.Name = "radCrossDock"
        Me.radCrossDock.Size = New System.Drawing.Size(130, 17)
        Me.radCrossDock.TabStop = True
        Me.radCrossDock.Text = "Cross Dock"
        '
        'radWhse
        '
        Me.radWhse.AutoSize = True
        Me.radWhse.Location = New System.Drawing.Point(12, 170)
        Me.radWhse.Name = "radWhse"
        Me.radWhse.Size = New System.Drawing.Size(130, 17)
        Me.radWhse.TabStop = True
        Me.radWhse.Text = "Warehouse"
        '
        'radRates
        '
        Me.radRates.AutoSize = True
        Me.radRates.Location = New System.Drawing.Point(12, 195)
        Me.radRates.Name = "radRates"
        Me.radRates.Size = New System.Drawing.Size(130, 17)
        Me.radRates.TabStop = True
        Me.radRates.Text = "Rates"
        '
        'radVehicles
        '
        Me.radVehicles.AutoSize = True
        Me.radVehicles.Location = New System.Drawing.Point(12, 220)
        Me.radVehicles.Name = "radVehicles"
        Me.radVehicles.Size = New System.Drawing.Size(130, 17)
        Me.radVehicles.TabStop = True
        Me.radVehicles.Text = "Vehicles"
        '
        'gbxLinkMode
        '
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkRoad)
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkPort)
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkRail)
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkAir)
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkLTL)
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkLTLMI)
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkLTLLB)
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkLTLLD)
        Me.gbxLinkMode.Controls.Add(Me.radSCLinkIntermodal)
        Me.gbxLinkMode.Controls.Add(Me.RadSCLinkRndTrip)
        Me.gbxLinkMode.Location = New System.Drawing.Point(490, 6)
        Me.gbxLinkMode.Name = "gbxLinkMode"
        Me.gbxLinkMode.Size = New System.Drawing.Size(120, 280)
        Me.gbxLinkMode.Text = "Link Mode"
        '
        'radSCLinkRoad
        '
        Me.radSCLinkRoad.AutoSize = True
        Me.radSCLinkRoad.Location = New System.Drawing.Point(12, 20)
        Me.radSCLinkRoad.Name = "radSCLinkRoad"
        Me.radSCLinkRoad.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkRoad.TabStop = True
        Me.radSCLinkRoad.Text = "Road"
        '
        'radSCLinkPort
        '
        Me.radSCLinkPort.AutoSize = True
        Me.radSCLinkPort.Location = New System.Drawing.Point(12, 45)
        Me.radSCLinkPort.Name = "radSCLinkPort"
        Me.radSCLinkPort.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkPort.TabStop = True
        Me.radSCLinkPort.Text = "Port"
        '
        'radSCLinkRail
        '
        Me.radSCLinkRail.AutoSize = True
        Me.radSCLinkRail.Location = New System.Drawing.Point(12, 70)
        Me.radSCLinkRail.Name = "radSCLinkRail"
        Me.radSCLinkRail.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkRail.TabStop = True
        Me.radSCLinkRail.Text = "Rail"
        '
        'radSCLinkAir
        '
        Me.radSCLinkAir.AutoSize = True
        Me.radSCLinkAir.Location = New System.Drawing.Point(12, 95)
        Me.radSCLinkAir.Name = "radSCLinkAir"
        Me.radSCLinkAir.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkAir.TabStop = True
        Me.radSCLinkAir.Text = "Air"
        '
        'radSCLinkLTL
        '
        Me.radSCLinkLTL.AutoSize = True
        Me.radSCLinkLTL.Location = New System.Drawing.Point(12, 120)
        Me.radSCLinkLTL.Name = "radSCLinkLTL"
        Me.radSCLinkLTL.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkLTL.TabStop = True
        Me.radSCLinkLTL.Text = "LTL/TL"
        '
        'radSCLinkLTLMI
        '
        Me.radSCLinkLTLMI.AutoSize = True
        Me.radSCLinkLTLMI.Location = New System.Drawing.Point(12, 145)
        Me.radSCLinkLTLMI.Name = "radSCLinkLTLMI"
        Me.radSCLinkLTLMI.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkLTLMI.TabStop = True
        Me.radSCLinkLTLMI.Text = "LTL/MI"
        '
        'radSCLinkLTLLB
        '
        Me.radSCLinkLTLLB.AutoSize = True
        Me.radSCLinkLTLLB.Location = New System.Drawing.Point(12, 170)
        Me.radSCLinkLTLLB.Name = "radSCLinkLTLLB"
        Me.radSCLinkLTLLB.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkLTLLB.TabStop = True
        Me.radSCLinkLTLLB.Text = "LTL/LB"
        '
        'radSCLinkLTLLD
        '
        Me.radSCLinkLTLLD.AutoSize = True
        Me.radSCLinkLTLLD.Location = New System.Drawing.Point(12, 195)
        Me.radSCLinkLTLLD.Name = "radSCLinkLTLLD"
        Me.radSCLinkLTLLD.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkLTLLD.TabStop = True
        Me.radSCLinkLTLLD.Text = "LTL/LD"
        '
        'radSCLinkIntermodal
        '
        Me.radSCLinkIntermodal.AutoSize = True
        Me.radSCLinkIntermodal.Location = New System.Drawing.Point(12, 220)
        Me.radSCLinkIntermodal.Name = "radSCLinkIntermodal"
        Me.radSCLinkIntermodal.Size = New System.Drawing.Size(100, 17)
        Me.radSCLinkIntermodal.TabStop = True
        Me.radSCLinkIntermodal.Text = "Intermodal"
        '
        'RadSCLinkRndTrip
        '
        Me.RadSCLinkRndTrip.AutoSize = True
        Me.RadSCLinkRndTrip.Location = New System.Drawing.Point(12, 245)
        Me.RadSCLinkRndTrip.Name = "RadSCLinkRndTrip"
        Me.RadSCLinkRndTrip.Size = New System.Drawing.Size(100, 17)
        Me.RadSCLinkRndTrip.TabStop = True
        Me.RadSCLinkRndTrip.Text = "Rnd Trip"
        '
        'gbxTimeWindows
        '
        Me.gbxTimeWindows.Controls.Add(Me.radDelivery)
        Me.gbxTimeWindows.Controls.Add(Me.radPickup)
        Me.gbxTimeWindows.Controls.Add(Me.radBackhaul)
        Me.gbxTimeWindows.Controls.Add(Me.radTransfer)
        Me.gbxTimeWindows.Controls.Add(Me.radDispatched)
        Me.gbxTimeWindows.Controls.Add(Me.radCPU)
        Me.gbxTimeWindows.Controls.Add(Me.radnoRoutes)
        Me.gbxTimeWindows.Controls.Add(Me.radNone)
        Me.gbxTimeWindows.Controls.Add(Me.Label12)
        Me.gbxTimeWindows.Controls.Add(Me.txtOpenTm)
        Me.gbxTimeWindows.Controls.Add(Me.Label13)
        Me.gbxTimeWindows.Controls.Add(Me.txtCloseTm)
        Me.gbxTimeWindows.Controls.Add(Me.Label14)
        Me.gbxTimeWindows.Controls.Add(Me.txtLatestDate)
        Me.gbxTimeWindows.Controls.Add(Me.DateTimePicker4)
        Me.gbxTimeWindows.Location = New System.Drawing.Point(620, 6)
        Me.gbxTimeWindows.Name = "gbxTimeWindows"
        Me.gbxTimeWindows.Size = New System.Drawing.Size(170, 300)
        Me.gbxTimeWindows.Visible = False
        Me.gbxTimeWindows.Text = "Time Windows"
        '
        'radDelivery
        '
        Me.radDelivery.AutoSize = True
        Me.radDelivery.Location = New System.Drawing.Point(12, 20)
        Me.radDelivery.Name = "radDelivery"
        Me.radDelivery.Size = New System.Drawing.Size(100, 17)
        Me.radDelivery.TabStop = True
        Me.radDelivery.Text = "Delivery"
        '
        'radPickup
        '
        Me.radPickup.AutoSize = True
        Me.radPickup.Location = New System.Drawing.Point(12, 42)
        Me.radPickup.Name = "radPickup"
        Me.radPickup.Size = New System.Drawing.Size(100, 17)
        Me.radPickup.TabStop = True
        Me.radPickup.Text = "Pickup"
        '
        'radBackhaul
        '
        Me.radBackhaul.AutoSize = True
        Me.radBackhaul.Location = New System.Drawing.Point(12, 64)
        Me.radBackhaul.Name = "radBackhaul"
        Me.radBackhaul.Size = New System.Drawing.Size(100, 17)
        Me.radBackhaul.TabStop = True
        Me.radBackhaul.Text = "Backhaul"
        '
        'radTransfer
        '
        Me.radTransfer.AutoSize = True
        Me.radTransfer.Location = New System.Drawing.Point(12, 86)
        Me.radTransfer.Name = "radTransfer"
        Me.radTransfer.Size = New System.Drawing.Size(100, 17)
        Me.radTransfer.TabStop = True
        Me.radTransfer.Text = "Transfer"
        '
        'radDispatched
        '
        Me.radDispatched.AutoSize = True
        Me.radDispatched.Location = New System.Drawing.Point(12, 108)
        Me.radDispatched.Name = "radDispatched"
        Me.radDispatched.Size = New System.Drawing.Size(100, 17)
        Me.radDispatched.TabStop = True
        Me.radDispatched.Text = "Dispatched"
        '
        'radCPU
        '
        Me.radCPU.AutoSize = True
        Me.radCPU.Location = New System.Drawing.Point(12, 130)
        Me.radCPU.Name = "radCPU"
        Me.radCPU.Size = New System.Drawing.Size(100, 17)
        Me.radCPU.TabStop = True
        Me.radCPU.Text = "CPU"
        '
        'radnoRoutes
        '
        Me.radnoRoutes.AutoSize = True
        Me.radnoRoutes.Location = New System.Drawing.Point(12, 152)
        Me.radnoRoutes.Name = "radnoRoutes"
        Me.radnoRoutes.Size = New System.Drawing.Size(100, 17)
        Me.radnoRoutes.TabStop = True
        Me.radnoRoutes.Text = "No Routes"
        '
        'radNone
        '
        Me.radNone.AutoSize = True
        Me.radNone.Location = New System.Drawing.Point(12, 174)
        Me.radNone.Name = "radNone"
        Me.radNone.Size = New System.Drawing.Size(100, 17)
        Me.radNone.TabStop = True
        Me.radNone.Text = "None"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.Text = "Open"
        '
        'txtOpenTm
        '
        Me.txtOpenTm.Location = New System.Drawing.Point(85, 200)
        Me.txtOpenTm.Name = "txtOpenTm"
        Me.txtOpenTm.Size = New System.Drawing.Size(75, 20)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 229)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.Text = "Close"
        '
        'txtCloseTm
        '
        Me.txtCloseTm.Location = New System.Drawing.Point(85, 226)
        Me.txtCloseTm.Name = "txtCloseTm"
        Me.txtCloseTm.Size = New System.Drawing.Size(75, 20)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 255)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.Text = "Latest Date"
        '
        'txtLatestDate
        '
        Me.txtLatestDate.Location = New System.Drawing.Point(85, 252)
        Me.txtLatestDate.Name = "txtLatestDate"
        Me.txtLatestDate.Size = New System.Drawing.Size(75, 20)
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Location = New System.Drawing.Point(12, 278)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(148, 20)
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        '
        'tabSiteData
        '
        Me.tabSiteData.Controls.Add(Me.tbpSiteData)
        Me.tabSiteData.Controls.Add(Me.tbpRouteData)
        Me.tabSiteData.Controls.Add(Me.tbpRateData)
        Me.tabSiteData.Location = New System.Drawing.Point(12, 310)
        Me.tabSiteData.Name = "tabSiteData"
        Me.tabSiteData.SelectedIndex = 0
        Me.tabSiteData.Size = New System.Drawing.Size(780, 165)
        '
        'tbpSiteData
        '
        Me.tbpSiteData.Controls.Add(Me.lblQuantity)
        Me.tbpSiteData.Controls.Add(Me.txtQuantity1)
        Me.tbpSiteData.Controls.Add(Me.txtQuantity2)
        Me.tbpSiteData.Controls.Add(Me.txtQuantity3)
        Me.tbpSiteData.Controls.Add(Me.txtQuantity4)
        Me.tbpSiteData.Controls.Add(Me.txtQuantity5)
        Me.tbpSiteData.Controls.Add(Me.lblTrans)
        Me.tbpSiteData.Controls.Add(Me.txtTrans1)
        Me.tbpSiteData.Controls.Add(Me.txtTrans2)
        Me.tbpSiteData.Controls.Add(Me.txtTrans3)
        Me.tbpSiteData.Controls.Add(Me.txtTrans4)
        Me.tbpSiteData.Controls.Add(Me.txtTrans5)
        Me.tbpSiteData.Controls.Add(Me.lblPrdt)
        Me.tbpSiteData.Controls.Add(Me.txtPrdt1)
        Me.tbpSiteData.Controls.Add(Me.txtPrdt2)
        Me.tbpSiteData.Controls.Add(Me.txtPrdt3)
        Me.tbpSiteData.Controls.Add(Me.txtPrdt4)
        Me.tbpSiteData.Controls.Add(Me.txtPrdt5)
        Me.tbpSiteData.Controls.Add(Me.lblNewSiteName)
        Me.tbpSiteData.Controls.Add(Me.txtNewSiteName1)
        Me.tbpSiteData.Controls.Add(Me.txtNewSiteName2)
        Me.tbpSiteData.Controls.Add(Me.txtNewSiteName3)
        Me.tbpSiteData.Controls.Add(Me.txtNewSiteName4)
        Me.tbpSiteData.Controls.Add(Me.txtNewSiteName5)
        Me.tbpSiteData.Controls.Add(Me.lblSiteNames)
        Me.tbpSiteData.Controls.Add(Me.txtSiteName1)
        Me.tbpSiteData.Controls.Add(Me.txtSiteName2)
        Me.tbpSiteData.Controls.Add(Me.txtSiteName3)
        Me.tbpSiteData.Controls.Add(Me.txtSiteName4)
        Me.tbpSiteData.Controls.Add(Me.txtSiteName5)
        Me.tbpSiteData.Controls.Add(Me.lblA)
        Me.tbpSiteData.Controls.Add(Me.txtA)
        Me.tbpSiteData.Controls.Add(Me.txtB)
        Me.tbpSiteData.Controls.Add(Me.txtC)
        Me.tbpSiteData.Controls.Add(Me.txtD)
        Me.tbpSiteData.Controls.Add(Me.txtE)
        Me.tbpSiteData.Location = New System.Drawing.Point(4, 22)
        Me.tbpSiteData.Name = "tbpSiteData"
        Me.tbpSiteData.Size = New System.Drawing.Size(772, 139)
        Me.tbpSiteData.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSiteData.UseVisualStyleBackColor = True
        Me.tbpSiteData.Text = "Site Data"
        '
        'tbpRouteData
        '
        Me.tbpRouteData.Controls.Add(Me.Label15)
        Me.tbpRouteData.Controls.Add(Me.txtOrderNumber)
        Me.tbpRouteData.Controls.Add(Me.Label16)
        Me.tbpRouteData.Controls.Add(Me.txtPurchaseOrder)
        Me.tbpRouteData.Controls.Add(Me.Label17)
        Me.tbpRouteData.Controls.Add(Me.txtCommType)
        Me.tbpRouteData.Controls.Add(Me.Label18)
        Me.tbpRouteData.Controls.Add(Me.txtVehicleType)
        Me.tbpRouteData.Controls.Add(Me.Label19)
        Me.tbpRouteData.Controls.Add(Me.txtEarliestDate)
        Me.tbpRouteData.Controls.Add(Me.DateTimePicker3)
        Me.tbpRouteData.Location = New System.Drawing.Point(4, 22)
        Me.tbpRouteData.Name = "tbpRouteData"
        Me.tbpRouteData.Size = New System.Drawing.Size(772, 139)
        Me.tbpRouteData.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRouteData.UseVisualStyleBackColor = True
        Me.tbpRouteData.Text = "Route Data"
        '
        'tbpRateData
        '
        Me.tbpRateData.Controls.Add(Me.Label20)
        Me.tbpRateData.Controls.Add(Me.txtRateDataQuantity1)
        Me.tbpRateData.Controls.Add(Me.txtRateDataQuantity2)
        Me.tbpRateData.Controls.Add(Me.txtRateDataQuantity3)
        Me.tbpRateData.Controls.Add(Me.txtRateDataQuantity4)
        Me.tbpRateData.Controls.Add(Me.txtRateDataQuantity5)
        Me.tbpRateData.Controls.Add(Me.Label21)
        Me.tbpRateData.Controls.Add(Me.txtRateDataTrans1)
        Me.tbpRateData.Controls.Add(Me.txtRateDataTrans2)
        Me.tbpRateData.Controls.Add(Me.txtRateDataTrans3)
        Me.tbpRateData.Controls.Add(Me.txtRateDataTrans4)
        Me.tbpRateData.Controls.Add(Me.txtRateDataTrans5)
        Me.tbpRateData.Controls.Add(Me.Label22)
        Me.tbpRateData.Controls.Add(Me.txtRateDataPrdt1)
        Me.tbpRateData.Controls.Add(Me.txtRateDataPrdt2)
        Me.tbpRateData.Controls.Add(Me.txtRateDataPrdt3)
        Me.tbpRateData.Controls.Add(Me.txtRateDataPrdt4)
        Me.tbpRateData.Controls.Add(Me.txtRateDataPrdt5)
        Me.tbpRateData.Controls.Add(Me.Label23)
        Me.tbpRateData.Controls.Add(Me.txtRateDataNewSiteName1)
        Me.tbpRateData.Controls.Add(Me.txtRateDataNewSiteName2)
        Me.tbpRateData.Controls.Add(Me.txtRateDataNewSiteName3)
        Me.tbpRateData.Controls.Add(Me.txtRateDataNewSiteName4)
        Me.tbpRateData.Controls.Add(Me.txtRateDataNewSiteName5)
        Me.tbpRateData.Controls.Add(Me.Label24)
        Me.tbpRateData.Controls.Add(Me.txtRateDataSiteName1)
        Me.tbpRateData.Controls.Add(Me.txtRateDataSiteName2)
        Me.tbpRateData.Controls.Add(Me.txtRateDataSiteName3)
        Me.tbpRateData.Controls.Add(Me.txtRateDataSiteName4)
        Me.tbpRateData.Controls.Add(Me.txtRateDataSiteName5)
        Me.tbpRateData.Controls.Add(Me.Label25)
        Me.tbpRateData.Controls.Add(Me.txtRateDataA)
        Me.tbpRateData.Controls.Add(Me.txtRateDataB)
        Me.tbpRateData.Controls.Add(Me.txtRateDataC)
        Me.tbpRateData.Controls.Add(Me.txtRateDataD)
        Me.tbpRateData.Controls.Add(Me.txtRateDataE)
        Me.tbpRateData.Location = New System.Drawing.Point(4, 22)
        Me.tbpRateData.Name = "tbpRateData"
        Me.tbpRateData.Size = New System.Drawing.Size(772, 139)
        Me.tbpRateData.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRateData.UseVisualStyleBackColor = True
        Me.tbpRateData.Text = "Rate Data"
        '
        'lblQuantity
        '
        Me.lblQuantity.AutoSize = True
        Me.lblQuantity.Location = New System.Drawing.Point(10, 6)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(105, 13)
        Me.lblQuantity.Text = "Quantity"
        '
        'txtQuantity1
        '
        Me.txtQuantity1.Location = New System.Drawing.Point(10, 24)
        Me.txtQuantity1.Name = "txtQuantity1"
        Me.txtQuantity1.Size = New System.Drawing.Size(105, 20)
        '
        'txtQuantity2
        '
        Me.txtQuantity2.Location = New System.Drawing.Point(10, 46)
        Me.txtQuantity2.Name = "txtQuantity2"
        Me.txtQuantity2.Size = New System.Drawing.Size(105, 20)
        '
        'txtQuantity3
        '
        Me.txtQuantity3.Location = New System.Drawing.Point(10, 68)
        Me.txtQuantity3.Name = "txtQuantity3"
        Me.txtQuantity3.Size = New System.Drawing.Size(105, 20)
        '
        'txtQuantity4
        '
        Me.txtQuantity4.Location = New System.Drawing.Point(10, 90)
        Me.txtQuantity4.Name = "txtQuantity4"
        Me.txtQuantity4.Size = New System.Drawing.Size(105, 20)
        '
        'txtQuantity5
        '
        Me.txtQuantity5.Location = New System.Drawing.Point(10, 112)
        Me.txtQuantity5.Name = "txtQuantity5"
        Me.txtQuantity5.Size = New System.Drawing.Size(105, 20)
        '
        'lblTrans
        '
        Me.lblTrans.AutoSize = True
        Me.lblTrans.Location = New System.Drawing.Point(125, 6)
        Me.lblTrans.Name = "lblTrans"
        Me.lblTrans.Size = New System.Drawing.Size(105, 13)
        Me.lblTrans.Text = "Count"
        '
        'txtTrans1
        '
        Me.txtTrans1.Location = New System.Drawing.Point(125, 24)
        Me.txtTrans1.Name = "txtTrans1"
        Me.txtTrans1.Size = New System.Drawing.Size(105, 20)
        '
        'txtTrans2
        '
        Me.txtTrans2.Location = New System.Drawing.Point(125, 46)
        Me.txtTrans2.Name = "txtTrans2"
        Me.txtTrans2.Size = New System.Drawing.Size(105, 20)
        '
        'txtTrans3
        '
        Me.txtTrans3.Location = New System.Drawing.Point(125, 68)
        Me.txtTrans3.Name = "txtTrans3"
        Me.txtTrans3.Size = New System.Drawing.Size(105, 20)
        '
        'txtTrans4
        '
        Me.txtTrans4.Location = New System.Drawing.Point(125, 90)
        Me.txtTrans4.Name = "txtTrans4"
        Me.txtTrans4.Size = New System.Drawing.Size(105, 20)
        '
        'txtTrans5
        '
        Me.txtTrans5.Location = New System.Drawing.Point(125, 112)
        Me.txtTrans5.Name = "txtTrans5"
        Me.txtTrans5.Size = New System.Drawing.Size(105, 20)
        '
        'lblPrdt
        '
        Me.lblPrdt.AutoSize = True
        Me.lblPrdt.Location = New System.Drawing.Point(240, 6)
        Me.lblPrdt.Name = "lblPrdt"
        Me.lblPrdt.Size = New System.Drawing.Size(105, 13)
        Me.lblPrdt.Text = "Size"
        '
        'txtPrdt1
        '
        Me.txtPrdt1.Location = New System.Drawing.Point(240, 24)
        Me.txtPrdt1.Name = "txtPrdt1"
        Me.txtPrdt1.Size = New System.Drawing.Size(105, 20)
        '
        'txtPrdt2
        '
        Me.txtPrdt2.Location = New System.Drawing.Point(240, 46)
        Me.txtPrdt2.Name = "txtPrdt2"
        Me.txtPrdt2.Size = New System.Drawing.Size(105, 20)
        '
        'txtPrdt3
        '
        Me.txtPrdt3.Location = New System.Drawing.Point(240, 68)
        Me.txtPrdt3.Name = "txtPrdt3"
        Me.txtPrdt3.Size = New System.Drawing.Size(105, 20)
        '
        'txtPrdt4
        '
        Me.txtPrdt4.Location = New System.Drawing.Point(240, 90)
        Me.txtPrdt4.Name = "txtPrdt4"
        Me.txtPrdt4.Size = New System.Drawing.Size(105, 20)
        '
        'txtPrdt5
        '
        Me.txtPrdt5.Location = New System.Drawing.Point(240, 112)
        Me.txtPrdt5.Name = "txtPrdt5"
        Me.txtPrdt5.Size = New System.Drawing.Size(105, 20)
        '
        'lblNewSiteName
        '
        Me.lblNewSiteName.AutoSize = True
        Me.lblNewSiteName.Location = New System.Drawing.Point(355, 6)
        Me.lblNewSiteName.Name = "lblNewSiteName"
        Me.lblNewSiteName.Size = New System.Drawing.Size(105, 13)
        Me.lblNewSiteName.Text = "Supplier/Lnk"
        '
        'txtNewSiteName1
        '
        Me.txtNewSiteName1.Location = New System.Drawing.Point(355, 24)
        Me.txtNewSiteName1.Name = "txtNewSiteName1"
        Me.txtNewSiteName1.Size = New System.Drawing.Size(105, 20)
        '
        'txtNewSiteName2
        '
        Me.txtNewSiteName2.Location = New System.Drawing.Point(355, 46)
        Me.txtNewSiteName2.Name = "txtNewSiteName2"
        Me.txtNewSiteName2.Size = New System.Drawing.Size(105, 20)
        '
        'txtNewSiteName3
        '
        Me.txtNewSiteName3.Location = New System.Drawing.Point(355, 68)
        Me.txtNewSiteName3.Name = "txtNewSiteName3"
        Me.txtNewSiteName3.Size = New System.Drawing.Size(105, 20)
        '
        'txtNewSiteName4
        '
        Me.txtNewSiteName4.Location = New System.Drawing.Point(355, 90)
        Me.txtNewSiteName4.Name = "txtNewSiteName4"
        Me.txtNewSiteName4.Size = New System.Drawing.Size(105, 20)
        '
        'txtNewSiteName5
        '
        Me.txtNewSiteName5.Location = New System.Drawing.Point(355, 112)
        Me.txtNewSiteName5.Name = "txtNewSiteName5"
        Me.txtNewSiteName5.Size = New System.Drawing.Size(105, 20)
        '
        'lblSiteNames
        '
        Me.lblSiteNames.AutoSize = True
        Me.lblSiteNames.Location = New System.Drawing.Point(470, 6)
        Me.lblSiteNames.Name = "lblSiteNames"
        Me.lblSiteNames.Size = New System.Drawing.Size(105, 13)
        Me.lblSiteNames.Text = "Site Name"
        '
        'txtSiteName1
        '
        Me.txtSiteName1.Location = New System.Drawing.Point(470, 24)
        Me.txtSiteName1.Name = "txtSiteName1"
        Me.txtSiteName1.Size = New System.Drawing.Size(105, 20)
        '
        'txtSiteName2
        '
        Me.txtSiteName2.Location = New System.Drawing.Point(470, 46)
        Me.txtSiteName2.Name = "txtSiteName2"
        Me.txtSiteName2.Size = New System.Drawing.Size(105, 20)
        '
        'txtSiteName3
        '
        Me.txtSiteName3.Location = New System.Drawing.Point(470, 68)
        Me.txtSiteName3.Name = "txtSiteName3"
        Me.txtSiteName3.Size = New System.Drawing.Size(105, 20)
        '
        'txtSiteName4
        '
        Me.txtSiteName4.Location = New System.Drawing.Point(470, 90)
        Me.txtSiteName4.Name = "txtSiteName4"
        Me.txtSiteName4.Size = New System.Drawing.Size(105, 20)
        '
        'txtSiteName5
        '
        Me.txtSiteName5.Location = New System.Drawing.Point(470, 112)
        Me.txtSiteName5.Name = "txtSiteName5"
        Me.txtSiteName5.Size = New System.Drawing.Size(105, 20)
        '
        'lblA
        '
        Me.lblA.AutoSize = True
        Me.lblA.Location = New System.Drawing.Point(585, 6)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(105, 13)
        Me.lblA.Text = "A - E"
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(585, 24)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(105, 20)
        '
        'txtB
        '
        Me.txtB.Location = New System.Drawing.Point(585, 46)
        Me.txtB.Name = "txtB"
        Me.txtB.Size = New System.Drawing.Size(105, 20)
        '
        'txtC
        '
        Me.txtC.Location = New System.Drawing.Point(585, 68)
        Me.txtC.Name = "txtC"
        Me.txtC.Size = New System.Drawing.Size(105, 20)
        '
        'txtD
        '
        Me.txtD.Location = New System.Drawing.Point(585, 90)
        Me.txtD.Name = "txtD"
        Me.txtD.Size = New System.Drawing.Size(105, 20)
        '
        'txtE
        '
        Me.txtE.Location = New System.Drawing.Point(585, 112)
        Me.txtE.Name = "txtE"
        Me.txtE.Size = New System.Drawing.Size(105, 20)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 13)
        Me.Label15.Text = "Order Number"
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.Location = New System.Drawing.Point(120, 6)
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.Size = New System.Drawing.Size(160, 20)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 33)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 13)
        Me.Label16.Text = "Purchase Order"
        '
        'txtPurchaseOrder
        '
        Me.txtPurchaseOrder.Location = New System.Drawing.Point(120, 30)
        Me.txtPurchaseOrder.Name = "txtPurchaseOrder"
        Me.txtPurchaseOrder.Size = New System.Drawing.Size(160, 20)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 13)
        Me.Label17.Text = "Commodity Type"
        '
        'txtCommType
        '
        Me.txtCommType.Location = New System.Drawing.Point(120, 54)
        Me.txtCommType.Name = "txtCommType"
        Me.txtCommType.Size = New System.Drawing.Size(160, 20)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 13)
        Me.Label18.Text = "Vehicle Type"
        '
        'txtVehicleType
        '
        Me.txtVehicleType.Location = New System.Drawing.Point(120, 78)
        Me.txtVehicleType.Name = "txtVehicleType"
        Me.txtVehicleType.Size = New System.Drawing.Size(160, 20)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 105)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 13)
        Me.Label19.Text = "Earliest Date"
        '
        'txtEarliestDate
        '
        Me.txtEarliestDate.Location = New System.Drawing.Point(120, 102)
        Me.txtEarliestDate.Name = "txtEarliestDate"
        Me.txtEarliestDate.Size = New System.Drawing.Size(160, 20)
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Location = New System.Drawing.Point(290, 102)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(160, 20)
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 13)
        Me.Label20.Text = "Quantity"
        '
        'txtRateDataQuantity1
        '
        Me.txtRateDataQuantity1.Location = New System.Drawing.Point(10, 24)
        Me.txtRateDataQuantity1.Name = "txtRateDataQuantity1"
        Me.txtRateDataQuantity1.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataQuantity2
        '
        Me.txtRateDataQuantity2.Location = New System.Drawing.Point(10, 46)
        Me.txtRateDataQuantity2.Name = "txtRateDataQuantity2"
        Me.txtRateDataQuantity2.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataQuantity3
        '
        Me.txtRateDataQuantity3.Location = New System.Drawing.Point(10, 68)
        Me.txtRateDataQuantity3.Name = "txtRateDataQuantity3"
        Me.txtRateDataQuantity3.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataQuantity4
        '
        Me.txtRateDataQuantity4.Location = New System.Drawing.Point(10, 90)
        Me.txtRateDataQuantity4.Name = "txtRateDataQuantity4"
        Me.txtRateDataQuantity4.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataQuantity5
        '
        Me.txtRateDataQuantity5.Location = New System.Drawing.Point(10, 112)
        Me.txtRateDataQuantity5.Name = "txtRateDataQuantity5"
        Me.txtRateDataQuantity5.Size = New System.Drawing.Size(105, 20)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(125, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(105, 13)
        Me.Label21.Text = "Trans"
        '
        'txtRateDataTrans1
        '
        Me.txtRateDataTrans1.Location = New System.Drawing.Point(125, 24)
        Me.txtRateDataTrans1.Name = "txtRateDataTrans1"
        Me.txtRateDataTrans1.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataTrans2
        '
        Me.txtRateDataTrans2.Location = New System.Drawing.Point(125, 46)
        Me.txtRateDataTrans2.Name = "txtRateDataTrans2"
        Me.txtRateDataTrans2.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataTrans3
        '
        Me.txtRateDataTrans3.Location = New System.Drawing.Point(125, 68)
        Me.txtRateDataTrans3.Name = "txtRateDataTrans3"
        Me.txtRateDataTrans3.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataTrans4
        '
        Me.txtRateDataTrans4.Location = New System.Drawing.Point(125, 90)
        Me.txtRateDataTrans4.Name = "txtRateDataTrans4"
        Me.txtRateDataTrans4.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataTrans5
        '
        Me.txtRateDataTrans5.Location = New System.Drawing.Point(125, 112)
        Me.txtRateDataTrans5.Name = "txtRateDataTrans5"
        Me.txtRateDataTrans5.Size = New System.Drawing.Size(105, 20)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(240, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 13)
        Me.Label22.Text = "Prdt"
        '
        'txtRateDataPrdt1
        '
        Me.txtRateDataPrdt1.Location = New System.Drawing.Point(240, 24)
        Me.txtRateDataPrdt1.Name = "txtRateDataPrdt1"
        Me.txtRateDataPrdt1.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataPrdt2
        '
        Me.txtRateDataPrdt2.Location = New System.Drawing.Point(240, 46)
        Me.txtRateDataPrdt2.Name = "txtRateDataPrdt2"
        Me.txtRateDataPrdt2.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataPrdt3
        '
        Me.txtRateDataPrdt3.Location = New System.Drawing.Point(240, 68)
        Me.txtRateDataPrdt3.Name = "txtRateDataPrdt3"
        Me.txtRateDataPrdt3.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataPrdt4
        '
        Me.txtRateDataPrdt4.Location = New System.Drawing.Point(240, 90)
        Me.txtRateDataPrdt4.Name = "txtRateDataPrdt4"
        Me.txtRateDataPrdt4.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataPrdt5
        '
        Me.txtRateDataPrdt5.Location = New System.Drawing.Point(240, 112)
        Me.txtRateDataPrdt5.Name = "txtRateDataPrdt5"
        Me.txtRateDataPrdt5.Size = New System.Drawing.Size(105, 20)
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(355, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(105, 13)
        Me.Label23.Text = "NewSiteName"
        '
        'txtRateDataNewSiteName1
        '
        Me.txtRateDataNewSiteName1.Location = New System.Drawing.Point(355, 24)
        Me.txtRateDataNewSiteName1.Name = "txtRateDataNewSiteName1"
        Me.txtRateDataNewSiteName1.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataNewSiteName2
        '
        Me.txtRateDataNewSiteName2.Location = New System.Drawing.Point(355, 46)
        Me.txtRateDataNewSiteName2.Name = "txtRateDataNewSiteName2"
        Me.txtRateDataNewSiteName2.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataNewSiteName3
        '
        Me.txtRateDataNewSiteName3.Location = New System.Drawing.Point(355, 68)
        Me.txtRateDataNewSiteName3.Name = "txtRateDataNewSiteName3"
        Me.txtRateDataNewSiteName3.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataNewSiteName4
        '
        Me.txtRateDataNewSiteName4.Location = New System.Drawing.Point(355, 90)
        Me.txtRateDataNewSiteName4.Name = "txtRateDataNewSiteName4"
        Me.txtRateDataNewSiteName4.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataNewSiteName5
        '
        Me.txtRateDataNewSiteName5.Location = New System.Drawing.Point(355, 112)
        Me.txtRateDataNewSiteName5.Name = "txtRateDataNewSiteName5"
        Me.txtRateDataNewSiteName5.Size = New System.Drawing.Size(105, 20)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(470, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 13)
        Me.Label24.Text = "SiteName"
        '
        'txtRateDataSiteName1
        '
        Me.txtRateDataSiteName1.Location = New System.Drawing.Point(470, 24)
        Me.txtRateDataSiteName1.Name = "txtRateDataSiteName1"
        Me.txtRateDataSiteName1.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataSiteName2
        '
        Me.txtRateDataSiteName2.Location = New System.Drawing.Point(470, 46)
        Me.txtRateDataSiteName2.Name = "txtRateDataSiteName2"
        Me.txtRateDataSiteName2.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataSiteName3
        '
        Me.txtRateDataSiteName3.Location = New System.Drawing.Point(470, 68)
        Me.txtRateDataSiteName3.Name = "txtRateDataSiteName3"
        Me.txtRateDataSiteName3.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataSiteName4
        '
        Me.txtRateDataSiteName4.Location = New System.Drawing.Point(470, 90)
        Me.txtRateDataSiteName4.Name = "txtRateDataSiteName4"
        Me.txtRateDataSiteName4.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataSiteName5
        '
        Me.txtRateDataSiteName5.Location = New System.Drawing.Point(470, 112)
        Me.txtRateDataSiteName5.Name = "txtRateDataSiteName5"
        Me.txtRateDataSiteName5.Size = New System.Drawing.Size(105, 20)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(585, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 13)
        Me.Label25.Text = "A - E"
        '
        'txtRateDataA
        '
        Me.txtRateDataA.Location = New System.Drawing.Point(585, 24)
        Me.txtRateDataA.Name = "txtRateDataA"
        Me.txtRateDataA.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataB
        '
        Me.txtRateDataB.Location = New System.Drawing.Point(585, 46)
        Me.txtRateDataB.Name = "txtRateDataB"
        Me.txtRateDataB.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataC
        '
        Me.txtRateDataC.Location = New System.Drawing.Point(585, 68)
        Me.txtRateDataC.Name = "txtRateDataC"
        Me.txtRateDataC.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataD
        '
        Me.txtRateDataD.Location = New System.Drawing.Point(585, 90)
        Me.txtRateDataD.Name = "txtRateDataD"
        Me.txtRateDataD.Size = New System.Drawing.Size(105, 20)
        '
        'txtRateDataE
        '
        Me.txtRateDataE.Location = New System.Drawing.Point(585, 112)
        Me.txtRateDataE.Name = "txtRateDataE"
        Me.txtRateDataE.Size = New System.Drawing.Size(105, 20)
        '
        'lblErrorMsg
        '
        Me.lblErrorMsg.Location = New System.Drawing.Point(12, 484)
        Me.lblErrorMsg.Name = "lblErrorMsg"
        Me.lblErrorMsg.Size = New System.Drawing.Size(570, 20)
        Me.lblErrorMsg.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMsg.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(600, 480)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Text = "Save"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(700, 480)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Text = "Close"
        '
        'SiteDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSiteName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtRegion)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtLatitude)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtLongitude)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbxFxCost1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbxFxCost2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtSourceID)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtNewSiteName)
        Me.Controls.Add(Me.cbxLocked)
        Me.Controls.Add(Me.gbxSiteType)
        Me.Controls.Add(Me.gbxLinkMode)
        Me.Controls.Add(Me.gbxTimeWindows)
        Me.Controls.Add(Me.tabSiteData)
        Me.Controls.Add(Me.lblErrorMsg)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "SiteDetails"
        Me.Size = New System.Drawing.Size(800, 515)
        Me.tbpRateData.ResumeLayout(False)
        Me.tbpRateData.PerformLayout()
        Me.tbpRouteData.ResumeLayout(False)
        Me.tbpRouteData.PerformLayout()
        Me.tbpSiteData.ResumeLayout(False)
        Me.tbpSiteData.PerformLayout()
        Me.tabSiteData.ResumeLayout(False)
        Me.gbxTimeWindows.ResumeLayout(False)
        Me.gbxTimeWindows.PerformLayout()
        Me.gbxLinkMode.ResumeLayout(False)
        Me.gbxLinkMode.PerformLayout()
        Me.gbxSiteType.ResumeLayout(False)
        Me.gbxSiteType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSiteName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRegion As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLatitude As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLongitude As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbxFxCost1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbxFxCost2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSourceID As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNewSiteName As System.Windows.Forms.TextBox
    Friend WithEvents cbxLocked As System.Windows.Forms.CheckBox
    Friend WithEvents gbxSiteType As System.Windows.Forms.GroupBox
    Friend WithEvents radDC As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomer As System.Windows.Forms.RadioButton
    Friend WithEvents radSupplier As System.Windows.Forms.RadioButton
    Friend WithEvents radPort As System.Windows.Forms.RadioButton
    Friend WithEvents radIntermodal As System.Windows.Forms.RadioButton
    Friend WithEvents radCrossDock As System.Windows.Forms.RadioButton
    Friend WithEvents radWhse As System.Windows.Forms.RadioButton
    Friend WithEvents radRates As System.Windows.Forms.RadioButton
    Friend WithEvents radVehicles As System.Windows.Forms.RadioButton
    Friend WithEvents gbxLinkMode As System.Windows.Forms.GroupBox
    Friend WithEvents radSCLinkRoad As System.Windows.Forms.RadioButton
    Friend WithEvents radSCLinkPort As System.Windows.Forms.RadioButton
    Friend WithEvents radSCLinkRail As System.Windows.Forms.RadioButton
    Friend WithEvents radSCLinkAir As System.Windows.Forms.RadioButton
    Friend WithEvents radSCLinkLTL As System.Windows.Forms.RadioButton
    Friend WithEvents radSCLinkLTLMI As System.Windows.Forms.RadioButton
    Friend WithEvents radSCLinkLTLLB As System.Windows.Forms.RadioButton
    Friend WithEvents radSCLinkLTLLD As System.Windows.Forms.RadioButton
    Friend WithEvents radSCLinkIntermodal As System.Windows.Forms.RadioButton
    Friend WithEvents RadSCLinkRndTrip As System.Windows.Forms.RadioButton
    Friend WithEvents gbxTimeWindows As System.Windows.Forms.GroupBox
    Friend WithEvents radDelivery As System.Windows.Forms.RadioButton
    Friend WithEvents radPickup As System.Windows.Forms.RadioButton
    Friend WithEvents radBackhaul As System.Windows.Forms.RadioButton
    Friend WithEvents radTransfer As System.Windows.Forms.RadioButton
    Friend WithEvents radDispatched As System.Windows.Forms.RadioButton
    Friend WithEvents radCPU As System.Windows.Forms.RadioButton
    Friend WithEvents radnoRoutes As System.Windows.Forms.RadioButton
    Friend WithEvents radNone As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtOpenTm As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCloseTm As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtLatestDate As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents tabSiteData As System.Windows.Forms.TabControl
    Friend WithEvents tbpSiteData As System.Windows.Forms.TabPage
    Friend WithEvents tbpRouteData As System.Windows.Forms.TabPage
    Friend WithEvents tbpRateData As System.Windows.Forms.TabPage
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents txtQuantity1 As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity2 As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity3 As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity4 As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity5 As System.Windows.Forms.TextBox
    Friend WithEvents lblTrans As System.Windows.Forms.Label
    Friend WithEvents txtTrans1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTrans2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTrans3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTrans4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTrans5 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrdt As System.Windows.Forms.Label
    Friend WithEvents txtPrdt1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrdt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrdt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrdt4 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrdt5 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewSiteName As System.Windows.Forms.Label
    Friend WithEvents txtNewSiteName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNewSiteName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNewSiteName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNewSiteName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtNewSiteName5 As System.Windows.Forms.TextBox
    Friend WithEvents lblSiteNames As System.Windows.Forms.Label
    Friend WithEvents txtSiteName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSiteName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSiteName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSiteName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSiteName5 As System.Windows.Forms.TextBox
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents txtB As System.Windows.Forms.TextBox
    Friend WithEvents txtC As System.Windows.Forms.TextBox
    Friend WithEvents txtD As System.Windows.Forms.TextBox
    Friend WithEvents txtE As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtOrderNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPurchaseOrder As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCommType As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtVehicleType As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtEarliestDate As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtRateDataQuantity1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataQuantity2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataQuantity3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataQuantity4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataQuantity5 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtRateDataTrans1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataTrans2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataTrans3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataTrans4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataTrans5 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtRateDataPrdt1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataPrdt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataPrdt3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataPrdt4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataPrdt5 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtRateDataNewSiteName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataNewSiteName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataNewSiteName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataNewSiteName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataNewSiteName5 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtRateDataSiteName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataSiteName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataSiteName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataSiteName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataSiteName5 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtRateDataA As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataB As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataC As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataD As System.Windows.Forms.TextBox
    Friend WithEvents txtRateDataE As System.Windows.Forms.TextBox
    Friend WithEvents lblErrorMsg As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class
