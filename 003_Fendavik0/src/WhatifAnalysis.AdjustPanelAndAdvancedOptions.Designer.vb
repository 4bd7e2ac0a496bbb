Partial Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatifAnalysis))
        Me.chartDemandAnalysis.Size = New System.Drawing.Size(428, 175)
        Me.chartDemandAnalysis.TabIndex = 125
        Me.chartDemandAnalysis.Text = "Multi-Period Demand Forecast"
        Me.chartDemandAnalysis.Visible = False
        '
        'pnlMultiYearMean
        '
        Me.pnlMultiYearMean.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMultiYearMean.Controls.Add(Me.gbxMultiPeriodAdjustment)
        Me.pnlMultiYearMean.Controls.Add(Me.gbxNetworkMiles)
        Me.pnlMultiYearMean.Location = New System.Drawing.Point(1, 142)
        Me.pnlMultiYearMean.Name = "pnlMultiYearMean"
        Me.pnlMultiYearMean.Size = New System.Drawing.Size(346, 78)
        Me.pnlMultiYearMean.TabIndex = 124
        Me.pnlMultiYearMean.Visible = False
        '
        'gbxMultiPeriodAdjustment
        '
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.Label17)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.Label2)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtCummDemandAdjustmentA)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtAverageDemandE)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtCummDemandAdjustmentB)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtAverageDemandD)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtCummDemandAdjustmentC)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtAverageDemandC)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtCummDemandAdjustmentD)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtAverageDemandB)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtCummDemandAdjustmentE)
        Me.gbxMultiPeriodAdjustment.Controls.Add(Me.txtAverageDemandA)
        Me.gbxMultiPeriodAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxMultiPeriodAdjustment.Location = New System.Drawing.Point(2, 0)
        Me.gbxMultiPeriodAdjustment.Name = "gbxMultiPeriodAdjustment"
        Me.gbxMultiPeriodAdjustment.Size = New System.Drawing.Size(250, 74)
        Me.gbxMultiPeriodAdjustment.TabIndex = 0
        Me.gbxMultiPeriodAdjustment.TabStop = False
        Me.gbxMultiPeriodAdjustment.Text = "Multi-Period Cummulative Adjustment"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Average A-E"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Cumm% A-E"
        '
        'txtCummDemandAdjustmentA
        '
        Me.txtCummDemandAdjustmentA.Location = New System.Drawing.Point(70, 19)
        Me.txtCummDemandAdjustmentA.Name = "txtCummDemandAdjustmentA"
        Me.txtCummDemandAdjustmentA.Size = New System.Drawing.Size(33, 18)
        Me.txtCummDemandAdjustmentA.TabIndex = 0
        Me.txtCummDemandAdjustmentA.Text = "0"
        Me.txtCummDemandAdjustmentA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAverageDemandE
        '
        Me.txtAverageDemandE.Location = New System.Drawing.Point(210, 45)
        Me.txtAverageDemandE.Name = "txtAverageDemandE"
        Me.txtAverageDemandE.Size = New System.Drawing.Size(33, 18)
        Me.txtAverageDemandE.TabIndex = 9
        Me.txtAverageDemandE.Text = "0"
        Me.txtAverageDemandE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCummDemandAdjustmentB
        '
        Me.txtCummDemandAdjustmentB.Location = New System.Drawing.Point(105, 19)
        Me.txtCummDemandAdjustmentB.Name = "txtCummDemandAdjustmentB"
        Me.txtCummDemandAdjustmentB.Size = New System.Drawing.Size(33, 18)
        Me.txtCummDemandAdjustmentB.TabIndex = 1
        Me.txtCummDemandAdjustmentB.Text = "0"
        Me.txtCummDemandAdjustmentB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAverageDemandD
        '
        Me.txtAverageDemandD.Location = New System.Drawing.Point(175, 45)
        Me.txtAverageDemandD.Name = "txtAverageDemandD"
        Me.txtAverageDemandD.Size = New System.Drawing.Size(33, 18)
        Me.txtAverageDemandD.TabIndex = 8
        Me.txtAverageDemandD.Text = "0"
        Me.txtAverageDemandD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCummDemandAdjustmentC
        '
        Me.txtCummDemandAdjustmentC.Location = New System.Drawing.Point(140, 19)
        Me.txtCummDemandAdjustmentC.Name = "txtCummDemandAdjustmentC"
        Me.txtCummDemandAdjustmentC.Size = New System.Drawing.Size(33, 18)
        Me.txtCummDemandAdjustmentC.TabIndex = 2
        Me.txtCummDemandAdjustmentC.Text = "0"
        Me.txtCummDemandAdjustmentC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAverageDemandC
        '
        Me.txtAverageDemandC.Location = New System.Drawing.Point(140, 45)
        Me.txtAverageDemandC.Name = "txtAverageDemandC"
        Me.txtAverageDemandC.Size = New System.Drawing.Size(33, 18)
        Me.txtAverageDemandC.TabIndex = 7
        Me.txtAverageDemandC.Text = "0"
        Me.txtAverageDemandC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCummDemandAdjustmentD
        '
        Me.txtCummDemandAdjustmentD.Location = New System.Drawing.Point(175, 19)
        Me.txtCummDemandAdjustmentD.Name = "txtCummDemandAdjustmentD"
        Me.txtCummDemandAdjustmentD.Size = New System.Drawing.Size(33, 18)
        Me.txtCummDemandAdjustmentD.TabIndex = 3
        Me.txtCummDemandAdjustmentD.Text = "0"
        Me.txtCummDemandAdjustmentD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAverageDemandB
        '
        Me.txtAverageDemandB.Location = New System.Drawing.Point(105, 45)
        Me.txtAverageDemandB.Name = "txtAverageDemandB"
        Me.txtAverageDemandB.Size = New System.Drawing.Size(33, 18)
        Me.txtAverageDemandB.TabIndex = 6
        Me.txtAverageDemandB.Text = "0"
        Me.txtAverageDemandB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCummDemandAdjustmentE
        '
        Me.txtCummDemandAdjustmentE.Location = New System.Drawing.Point(210, 19)
        Me.txtCummDemandAdjustmentE.Name = "txtCummDemandAdjustmentE"
        Me.txtCummDemandAdjustmentE.Size = New System.Drawing.Size(33, 18)
        Me.txtCummDemandAdjustmentE.TabIndex = 4
        Me.txtCummDemandAdjustmentE.Text = "0"
        Me.txtCummDemandAdjustmentE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAverageDemandA
        '
        Me.txtAverageDemandA.Location = New System.Drawing.Point(70, 45)
        Me.txtAverageDemandA.Name = "txtAverageDemandA"
        Me.txtAverageDemandA.Size = New System.Drawing.Size(33, 18)
        Me.txtAverageDemandA.TabIndex = 5
        Me.txtAverageDemandA.Text = "0"
        Me.txtAverageDemandA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbxNetworkMiles
        '
        Me.gbxNetworkMiles.Controls.Add(Me.radTotalNetwork)
        Me.gbxNetworkMiles.Controls.Add(Me.radOutboundOnly)
        Me.gbxNetworkMiles.Controls.Add(Me.radInboundOnly)
        Me.gbxNetworkMiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxNetworkMiles.Location = New System.Drawing.Point(254, 0)
        Me.gbxNetworkMiles.Name = "gbxNetworkMiles"
        Me.gbxNetworkMiles.Size = New System.Drawing.Size(88, 74)
        Me.gbxNetworkMiles.TabIndex = 1
        Me.gbxNetworkMiles.TabStop = False
        Me.gbxNetworkMiles.Text = "Network Miles"
        '
        'radTotalNetwork
        '
        Me.radTotalNetwork.AutoSize = True
        Me.radTotalNetwork.Checked = True
        Me.radTotalNetwork.Location = New System.Drawing.Point(6, 16)
        Me.radTotalNetwork.Name = "radTotalNetwork"
        Me.radTotalNetwork.Size = New System.Drawing.Size(49, 17)
        Me.radTotalNetwork.TabIndex = 2
        Me.radTotalNetwork.TabStop = True
        Me.radTotalNetwork.Text = "Total"
        Me.radTotalNetwork.UseVisualStyleBackColor = True
        '
        'radOutboundOnly
        '
        Me.radOutboundOnly.AutoSize = True
        Me.radOutboundOnly.Location = New System.Drawing.Point(6, 34)
        Me.radOutboundOnly.Name = "radOutboundOnly"
        Me.radOutboundOnly.Size = New System.Drawing.Size(72, 17)
        Me.radOutboundOnly.TabIndex = 1
        Me.radOutboundOnly.Text = "Outbound"
        Me.radOutboundOnly.UseVisualStyleBackColor = True
        '
        'radInboundOnly
        '
        Me.radInboundOnly.AutoSize = True
        Me.radInboundOnly.Location = New System.Drawing.Point(6, 52)
        Me.radInboundOnly.Name = "radInboundOnly"
        Me.radInboundOnly.Size = New System.Drawing.Size(64, 17)
        Me.radInboundOnly.TabIndex = 0
        Me.radInboundOnly.Text = "Inbound"
        Me.radInboundOnly.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        Me.lblInstructions.AutoSize = True
        Me.lblInstructions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.ForeColor = System.Drawing.Color.Navy
        Me.lblInstructions.Location = New System.Drawing.Point(3, 222)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(176, 13)
        Me.lblInstructions.TabIndex = 123
        Me.lblInstructions.Text = "Instructions ... Demand Analysis"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1.Controls.Add(Me.btnCloseWhatifAnalysis)
        Me.Panel1.Controls.Add(Me.pbxWhatIf)
        Me.Panel1.Controls.Add(Me.lblAdjustment)
        Me.Panel1.Controls.Add(Me.lblWhatifAnalysis)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(780, 22)
        Me.Panel1.TabIndex = 122
        '
        'btnCloseWhatifAnalysis
        '
        Me.btnCloseWhatifAnalysis.BackColor = System.Drawing.Color.Red
        Me.btnCloseWhatifAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCloseWhatifAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseWhatifAnalysis.ForeColor = System.Drawing.Color.White
        Me.btnCloseWhatifAnalysis.Location = New System.Drawing.Point(757, 3)
        Me.btnCloseWhatifAnalysis.Name = "btnCloseWhatifAnalysis"
        Me.btnCloseWhatifAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCloseWhatifAnalysis.Size = New System.Drawing.Size(17, 17)
        Me.btnCloseWhatifAnalysis.TabIndex = 121
        Me.btnCloseWhatifAnalysis.Text = "X"
        Me.btnCloseWhatifAnalysis.UseVisualStyleBackColor = False
        '
        'pbxWhatIf
        '
        Me.pbxWhatIf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbxWhatIf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxWhatIf.Image = CType(resources.GetObject("pbxWhatIf.Image"), System.Drawing.Image)
        Me.pbxWhatIf.Location = New System.Drawing.Point(0, 3)
        Me.pbxWhatIf.Name = "pbxWhatIf"
        Me.pbxWhatIf.Size = New System.Drawing.Size(22, 18)
        Me.pbxWhatIf.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxWhatIf.TabIndex = 37
        Me.pbxWhatIf.TabStop = False
        '
        'lblAdjustment
        '
        Me.lblAdjustment.AutoSize = True
        Me.lblAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdjustment.ForeColor = System.Drawing.Color.White
        Me.lblAdjustment.Location = New System.Drawing.Point(25, 2)
        Me.lblAdjustment.Name = "lblAdjustment"
        Me.lblAdjustment.Size = New System.Drawing.Size(128, 16)
        Me.lblAdjustment.TabIndex = 35
        Me.lblAdjustment.Text = "Demand Analysis"
        '
        'lblWhatifAnalysis
        '
        Me.lblWhatifAnalysis.AutoSize = True
        Me.lblWhatifAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhatifAnalysis.ForeColor = System.Drawing.Color.White
        Me.lblWhatifAnalysis.Location = New System.Drawing.Point(300, 4)
        Me.lblWhatifAnalysis.Name = "lblWhatifAnalysis"
        Me.lblWhatifAnalysis.Size = New System.Drawing.Size(0, 13)
        Me.lblWhatifAnalysis.TabIndex = 36
        Me.lblWhatifAnalysis.Text = ""
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.radGeocodeDataBase)
        Me.Panel2.Controls.Add(Me.radAdjustLTLTLRates)
        Me.Panel2.Controls.Add(Me.radEditTransportData)
        Me.Panel2.Controls.Add(Me.radEditProductCategories)
        Me.Panel2.Controls.Add(Me.btnAIChart)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.btnHelp)
        Me.Panel2.Controls.Add(Me.btnUndo)
        Me.Panel2.Controls.Add(Me.radEOQ)
        Me.Panel2.Controls.Add(Me.cbxTariffRate)
        Me.Panel2.Controls.Add(Me.numMultiPeriodAnalysis)
        Me.Panel2.Controls.Add(Me.cbxLaborRate)
        Me.Panel2.Controls.Add(Me.btnUpdateDemand)
        Me.Panel2.Controls.Add(Me.radDemandAnalysis)
        Me.Panel2.Controls.Add(Me.radRateAnalysis)
        Me.Panel2.Controls.Add(Me.radMultiPeriod)
        Me.Panel2.Controls.Add(Me.cbxTransFixedRate)
        Me.Panel2.Controls.Add(Me.cbxTransVarRate)
        Me.Panel2.Location = New System.Drawing.Point(1, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(346, 116)
        Me.Panel2.TabIndex = 120
        '
        'radGeocodeDataBase
        '
        Me.radGeocodeDataBase.AutoSize = True
        Me.radGeocodeDataBase.Location = New System.Drawing.Point(66, 94)
        Me.radGeocodeDataBase.Name = "radGeocodeDataBase"
        Me.radGeocodeDataBase.Size = New System.Drawing.Size(63, 17)
        Me.radGeocodeDataBase.TabIndex = 17
        Me.radGeocodeDataBase.Text = "Geocode"
        Me.radGeocodeDataBase.UseVisualStyleBackColor = True
        '
        'radAdjustLTLTLRates
        '
        Me.radAdjustLTLTLRates.AutoSize = True
        Me.radAdjustLTLTLRates.Location = New System.Drawing.Point(138, 94)
        Me.radAdjustLTLTLRates.Name = "radAdjustLTLTLRates"
        Me.radAdjustLTLTLRates.Size = New System.Drawing.Size(53, 17)
        Me.radAdjustLTLTLRates.TabIndex = 16
        Me.radAdjustLTLTLRates.Text = "Rates"
        Me.radAdjustLTLTLRates.UseVisualStyleBackColor = True
        '
        'radEditTransportData
        '
        Me.radEditTransportData.AutoSize = True
        Me.radEditTransportData.Location = New System.Drawing.Point(194, 94)
        Me.radEditTransportData.Name = "radEditTransportData"
        Me.radEditTransportData.Size = New System.Drawing.Size(70, 17)
        Me.radEditTransportData.TabIndex = 15
        Me.radEditTransportData.Text = "Transport"
        Me.radEditTransportData.UseVisualStyleBackColor = True
        '
        'radEditProductCategories
        '
        Me.radEditProductCategories.AutoSize = True
        Me.radEditProductCategories.Location = New System.Drawing.Point(270, 94)
        Me.radEditProductCategories.Name = "radEditProductCategories"
        Me.radEditProductCategories.Size = New System.Drawing.Size(66, 17)
        Me.radEditProductCategories.TabIndex = 18
        Me.radEditProductCategories.Text = "Products"
        Me.radEditProductCategories.UseVisualStyleBackColor = True
        '
        'btnAIChart
        '
        Me.btnAIChart.Location = New System.Drawing.Point(272, 46)
        Me.btnAIChart.Name = "btnAIChart"
        Me.btnAIChart.Size = New System.Drawing.Size(66, 20)
        Me.btnAIChart.TabIndex = 14
        Me.btnAIChart.Text = "AI Chart"
        Me.btnAIChart.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(3, 96)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(55, 13)
        Me.Label48.TabIndex = 13
        Me.Label48.Text = "Advanced:"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(272, 68)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(66, 20)
        Me.btnHelp.TabIndex = 12
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnUndo
        '
        Me.btnUndo.Enabled = False
        Me.btnUndo.Location = New System.Drawing.Point(272, 24)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(66, 20)
        Me.btnUndo.TabIndex = 11
        Me.btnUndo.Text = "Undo"
        Me.btnUndo.UseVisualStyleBackColor = True
        '
        'radEOQ
        '
        Me.radEOQ.AutoSize = True
        Me.radEOQ.Location = New System.Drawing.Point(6, 66)
        Me.radEOQ.Name = "radEOQ"
        Me.radEOQ.Size = New System.Drawing.Size(74, 17)
        Me.radEOQ.TabIndex = 10
        Me.radEOQ.Text = "EOQ / ROP"
        Me.radEOQ.UseVisualStyleBackColor = True
        '
        'cbxTariffRate
        '
        Me.cbxTariffRate.AutoSize = True
        Me.cbxTariffRate.Location = New System.Drawing.Point(150, 66)
        Me.cbxTariffRate.Name = "cbxTariffRate"
        Me.cbxTariffRate.Size = New System.Drawing.Size(80, 17)
        Me.cbxTariffRate.TabIndex = 9
        Me.cbxTariffRate.Text = "Tariff Rate"
        Me.cbxTariffRate.UseVisualStyleBackColor = True
        Me.cbxTariffRate.Visible = False
        '
        'numMultiPeriodAnalysis
        '
        Me.numMultiPeriodAnalysis.Location = New System.Drawing.Point(96, 45)
        Me.numMultiPeriodAnalysis.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numMultiPeriodAnalysis.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMultiPeriodAnalysis.Name = "numMultiPeriodAnalysis"
        Me.numMultiPeriodAnalysis.Size = New System.Drawing.Size(40, 20)
        Me.numMultiPeriodAnalysis.TabIndex = 8
        Me.numMultiPeriodAnalysis.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMultiPeriodAnalysis.Visible = False
        '
        'cbxLaborRate
        '
        Me.cbxLaborRate.AutoSize = True
        Me.cbxLaborRate.Location = New System.Drawing.Point(150, 46)
        Me.cbxLaborRate.Name = "cbxLaborRate"
        Me.cbxLaborRate.Size = New System.Drawing.Size(77, 17)
        Me.cbxLaborRate.TabIndex = 7
        Me.cbxLaborRate.Text = "Labor Rate"
        Me.cbxLaborRate.UseVisualStyleBackColor = True
        Me.cbxLaborRate.Visible = False
        '
        'btnUpdateDemand
        '
        Me.btnUpdateDemand.Location = New System.Drawing.Point(272, 2)
        Me.btnUpdateDemand.Name = "btnUpdateDemand"
        Me.btnUpdateDemand.Size = New System.Drawing.Size(66, 20)
        Me.btnUpdateDemand.TabIndex = 6
        Me.btnUpdateDemand.Text = "Update"
        Me.btnUpdateDemand.UseVisualStyleBackColor = True
        '
        'radDemandAnalysis
        '
        Me.radDemandAnalysis.AutoSize = True
        Me.radDemandAnalysis.Checked = True
        Me.radDemandAnalysis.Location = New System.Drawing.Point(6, 6)
        Me.radDemandAnalysis.Name = "radDemandAnalysis"
        Me.radDemandAnalysis.Size = New System.Drawing.Size(104, 17)
        Me.radDemandAnalysis.TabIndex = 5
        Me.radDemandAnalysis.TabStop = True
        Me.radDemandAnalysis.Text = "Demand Analysis"
        Me.radDemandAnalysis.UseVisualStyleBackColor = True
        '
        'radRateAnalysis
        '
        Me.radRateAnalysis.AutoSize = True
        Me.radRateAnalysis.Location = New System.Drawing.Point(6, 26)
        Me.radRateAnalysis.Name = "radRateAnalysis"
        Me.radRateAnalysis.Size = New System.Drawing.Size(90, 17)
        Me.radRateAnalysis.TabIndex = 4
        Me.radRateAnalysis.Text = "Rate Analysis"
        Me.radRateAnalysis.UseVisualStyleBackColor = True
        '
        'radMultiPeriod
        '
        Me.radMultiPeriod.AutoSize = True
        Me.radMultiPeriod.Location = New System.Drawing.Point(6, 46)
        Me.radMultiPeriod.Name = "radMultiPeriod"
        Me.radMultiPeriod.Size = New System.Drawing.Size(84, 17)
        Me.radMultiPeriod.TabIndex = 3
        Me.radMultiPeriod.Text = "Multi-Period"
        Me.radMultiPeriod.UseVisualStyleBackColor = True
        '
        'cbxTransFixedRate
        '
        Me.cbxTransFixedRate.AutoSize = True
        Me.cbxTransFixedRate.Location = New System.Drawing.Point(150, 6)
        Me.cbxTransFixedRate.Name = "cbxTransFixedRate"
        Me.cbxTransFixedRate.Size = New System.Drawing.Size(108, 17)
        Me.cbxTransFixedRate.TabIndex = 2
        Me.cbxTransFixedRate.Text = "Trans Fixed Rate"
        Me.cbxTransFixedRate.UseVisualStyleBackColor = True
        Me.cbxTransFixedRate.Visible = False
        '
        'cbxTransVarRate
        '
        Me.cbxTransVarRate.AutoSize = True
        Me.cbxTransVarRate.Location = New System.Drawing.Point(150, 26)
        Me.cbxTransVarRate.Name = "cbxTransVarRate"
        Me.cbxTransVarRate.Size = New System.Drawing.Size(120, 17)
        Me.cbxTransVarRate.TabIndex = 1
        Me.cbxTransVarRate.Text = "Trans Variable Rate"
        Me.cbxTransVarRate.UseVisualStyleBackColor = True
        Me.cbxTransVarRate.Visible = False
        '
        'pnlGraph
        '
        Me.pnlGraph.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnlGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGraph.Controls.Add(Me.txtAdjustE)
        Me.pnlGraph.Controls.Add(Me.txtAdjustD)
        Me.pnlGraph.Controls.Add(Me.txtAdjustC)
        Me.pnlGraph.Controls.Add(Me.txtAdjustB)
        Me.pnlGraph.Controls.Add(Me.txtAdjustA)
        Me.pnlGraph.Controls.Add(Me.lblUpdateAnalysis)
        Me.pnlGraph.Controls.Add(Me.Label18)
        Me.pnlGraph.Controls.Add(Me.Label16)
        Me.pnlGraph.Controls.Add(Me.Label15)
        Me.pnlGraph.Controls.Add(Me.RichTextBox10)
        Me.pnlGraph.Controls.Add(Me.rtb10)
        Me.pnlGraph.Controls.Add(Me.RichTextBox8)
        Me.pnlGraph.Controls.Add(Me.rtb8)
        Me.pnlGraph.Controls.Add(Me.RichTextBox6)
        Me.pnlGraph.Controls.Add(Me.rtb6)
        Me.pnlGraph.Controls.Add(Me.RichTextBox9)
        Me.pnlGraph.Controls.Add(Me.rtb9)
        Me.pnlGraph.Controls.Add(Me.RichTextBox7)
        Me.pnlGraph.Controls.Add(Me.rtb7)
        Me.pnlGraph.Controls.Add(Me.RichTextBox5)
        Me.pnlGraph.Controls.Add(Me.rtb5)
        Me.pnlGraph.Controls.Add(Me.RichTextBox4)
        Me.pnlGraph.Controls.Add(Me.rtb4)
        Me.pnlGraph.Controls.Add(Me.RichTextBox3)
        Me.pnlGraph.Controls.Add(Me.rtb3)
        Me.pnlGraph.Controls.Add(Me.RichTextBox1)
        Me.pnlGraph.Controls.Add(Me.rtb1)
        Me.pnlGraph.Controls.Add(Me.RichTextBox2)
        Me.pnlGraph.Controls.Add(Me.cbxAdjE)
        Me.pnlGraph.Controls.Add(Me.rtb2)
        Me.pnlGraph.Controls.Add(Me.Label10)
        Me.pnlGraph.Controls.Add(Me.cbxAdjD)
        Me.pnlGraph.Controls.Add(Me.cbxAdjC)
        Me.pnlGraph.Controls.Add(Me.Label77)
        Me.pnlGraph.Controls.Add(Me.Label9)
        Me.pnlGraph.Controls.Add(Me.cbxAdjB)
        Me.pnlGraph.Controls.Add(Me.Label8)
        Me.pnlGraph.Controls.Add(Me.Label78)
        Me.pnlGraph.Controls.Add(Me.cbxAdjA)
        Me.pnlGraph.Controls.Add(Me.Label7)
        Me.pnlGraph.Controls.Add(Me.lblNewE)
        Me.pnlGraph.Controls.Add(Me.Label79)
        Me.pnlGraph.Controls.Add(Me.lblOrigE)
        Me.pnlGraph.Controls.Add(Me.Label5)
        Me.pnlGraph.Controls.Add(Me.Label80)
        Me.pnlGraph.Controls.Add(Me.lblNewD)
        Me.pnlGraph.Controls.Add(Me.lblOrigD)
        Me.pnlGraph.Controls.Add(Me.lblNewC)
        Me.pnlGraph.Controls.Add(Me.lblorigA)
        Me.pnlGraph.Controls.Add(Me.Label81)
        Me.pnlGraph.Controls.Add(Me.lblOrigC)
        Me.pnlGraph.Controls.Add(Me.lblnewA)
        Me.pnlGraph.Controls.Add(Me.lblnewB)
        Me.pnlGraph.Controls.Add(Me.lblOrigB)
        Me.pnlGraph.Location = New System.Drawing.Point(349, 24)
        Me.pnlGraph.Name = "pnlGraph"
        Me.pnlGraph.Size = New System.Drawing.Size(428, 210)
        Me.pnlGraph.TabIndex = 119
        '
        'txtAdjustE
        '
        Me.txtAdjustE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjustE.Location = New System.Drawing.Point(355, 27)
        Me.txtAdjustE.Name = "txtAdjustE"
        Me.txtAdjustE.Size = New System.Drawing.Size(42, 18)
        Me.txtAdjustE.TabIndex = 4
        Me.txtAdjustE.Text = "0"
        Me.txtAdjustE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAdjustD
        '
        Me.txtAdjustD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjustD.Location = New System.Drawing.Point(285, 27)
        Me.txtAdjustD.Name = "txtAdjustD"
        Me.txtAdjustD.Size = New System.Drawing.Size(38, 18)
        Me.txtAdjustD.TabIndex = 3
        Me.txtAdjustD.Text = "0"
        Me.txtAdjustD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAdjustC
        '
        Me.txtAdjustC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjustC.Location = New System.Drawing.Point(208, 27)
        Me.txtAdjustC.Name = "txtAdjustC"
        Me.txtAdjustC.Size = New System.Drawing.Size(38, 18)
        Me.txtAdjustC.TabIndex = 2
        Me.txtAdjustC.Text = "0"
        Me.txtAdjustC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAdjustB
        '
        Me.txtAdjustB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjustB.Location = New System.Drawing.Point(135, 27)
        Me.txtAdjustB.Name = "txtAdjustB"
        Me.txtAdjustB.Size = New System.Drawing.Size(38, 18)
        Me.txtAdjustB.TabIndex = 1
        Me.txtAdjustB.Text = "0"
        Me.txtAdjustB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAdjustA
        '
        Me.txtAdjustA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjustA.Location = New System.Drawing.Point(64, 27)
        Me.txtAdjustA.Name = "txtAdjustA"
        Me.txtAdjustA.Size = New System.Drawing.Size(38, 18)
        Me.txtAdjustA.TabIndex = 0
        Me.txtAdjustA.Text = "0"
        Me.txtAdjustA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUpdateAnalysis
        '
        Me.lblUpdateAnalysis.AutoSize = True
        Me.lblUpdateAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateAnalysis.Location = New System.Drawing.Point(3, 3)
        Me.lblUpdateAnalysis.Name = "lblUpdateAnalysis"
        Me.lblUpdateAnalysis.Size = New System.Drawing.Size(243, 13)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatifAnalysis))
        Me.Label21.TabIndex = 64
        Me.Label21.Text = "Copy* Type"
        '
        'btnCopyStopType
        '
        Me.btnCopyStopType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyStopType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopyStopType.Location = New System.Drawing.Point(3, 154)
        Me.btnCopyStopType.Name = "btnCopyStopType"
        Me.btnCopyStopType.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyStopType.TabIndex = 63
        Me.btnCopyStopType.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(104, 242)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(48, 13)
        Me.Label51.TabIndex = 62
        Me.Label51.Text = "From   To"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(19, 77)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 13)
        Me.Label23.TabIndex = 61
        Me.Label23.Text = "Copy* Dates"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(19, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 13)
        Me.Label24.TabIndex = 60
        Me.Label24.Text = "Copy* Times"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(18, 313)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(73, 13)
        Me.Label50.TabIndex = 59
        Me.Label50.Text = "Erase Demand"
        '
        'btnCopyTimes
        '
        Me.btnCopyTimes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyTimes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopyTimes.Location = New System.Drawing.Point(4, 128)
        Me.btnCopyTimes.Name = "btnCopyTimes"
        Me.btnCopyTimes.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyTimes.TabIndex = 58
        Me.btnCopyTimes.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "MM/dd/yyyy"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(122, 97)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(66, 18)
        Me.DateTimePicker1.TabIndex = 57
        '
        'btnCopyDemand
        '
        Me.btnCopyDemand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyDemand.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopyDemand.Location = New System.Drawing.Point(3, 289)
        Me.btnCopyDemand.Name = "btnCopyDemand"
        Me.btnCopyDemand.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyDemand.TabIndex = 56
        Me.btnCopyDemand.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "MM/dd/yyyy"
        Me.DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(190, 97)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(75, 18)
        Me.DateTimePicker2.TabIndex = 55
        '
        'tbxLateDate
        '
        Me.tbxLateDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLateDate.Location = New System.Drawing.Point(190, 75)
        Me.tbxLateDate.Name = "tbxLateDate"
        Me.tbxLateDate.Size = New System.Drawing.Size(75, 18)
        Me.tbxLateDate.TabIndex = 54
        Me.tbxLateDate.Text = "MM/DD/YYYY"
        Me.tbxLateDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbxMoveToE
        '
        Me.cbxMoveToE.AutoSize = True
        Me.cbxMoveToE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveToE.Location = New System.Drawing.Point(150, 335)
        Me.cbxMoveToE.Name = "cbxMoveToE"
        Me.cbxMoveToE.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveToE.TabIndex = 53
        Me.cbxMoveToE.Text = "E"
        Me.cbxMoveToE.UseVisualStyleBackColor = True
        '
        'tbxEarlyDate
        '
        Me.tbxEarlyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxEarlyDate.Location = New System.Drawing.Point(122, 75)
        Me.tbxEarlyDate.Name = "tbxEarlyDate"
        Me.tbxEarlyDate.Size = New System.Drawing.Size(66, 18)
        Me.tbxEarlyDate.TabIndex = 52
        Me.tbxEarlyDate.Text = "MM/DD/YYYY"
        Me.tbxEarlyDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCopyDates
        '
        Me.btnCopyDates.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyDates.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopyDates.Location = New System.Drawing.Point(4, 78)
        Me.btnCopyDates.Name = "btnCopyDates"
        Me.btnCopyDates.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyDates.TabIndex = 51
        Me.btnCopyDates.UseVisualStyleBackColor = True
        '
        'cbxMoveToD
        '
        Me.cbxMoveToD.AutoSize = True
        Me.cbxMoveToD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveToD.Location = New System.Drawing.Point(150, 317)
        Me.cbxMoveToD.Name = "cbxMoveToD"
        Me.cbxMoveToD.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveToD.TabIndex = 50
        Me.cbxMoveToD.Text = "D"
        Me.cbxMoveToD.UseVisualStyleBackColor = True
        '
        'tbxCopyRegion
        '
        Me.tbxCopyRegion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCopyRegion.Location = New System.Drawing.Point(122, 25)
        Me.tbxCopyRegion.Name = "tbxCopyRegion"
        Me.tbxCopyRegion.Size = New System.Drawing.Size(66, 18)
        Me.tbxCopyRegion.TabIndex = 49
        Me.tbxCopyRegion.Text = ""
        Me.tbxCopyRegion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbxLateTime
        '
        Me.tbxLateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLateTime.Location = New System.Drawing.Point(190, 125)
        Me.tbxLateTime.Name = "tbxLateTime"
        Me.tbxLateTime.Size = New System.Drawing.Size(75, 18)
        Me.tbxLateTime.TabIndex = 48
        Me.tbxLateTime.Text = "HH:MM"
        Me.tbxLateTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbxMoveToC
        '
        Me.cbxMoveToC.AutoSize = True
        Me.cbxMoveToC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveToC.Location = New System.Drawing.Point(150, 299)
        Me.cbxMoveToC.Name = "cbxMoveToC"
        Me.cbxMoveToC.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveToC.TabIndex = 47
        Me.cbxMoveToC.Text = "C"
        Me.cbxMoveToC.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(18, 289)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 13)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "Copy Demand"
        '
        'tbxEarlyTime
        '
        Me.tbxEarlyTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxEarlyTime.Location = New System.Drawing.Point(122, 125)
        Me.tbxEarlyTime.Name = "tbxEarlyTime"
        Me.tbxEarlyTime.Size = New System.Drawing.Size(66, 18)
        Me.tbxEarlyTime.TabIndex = 45
        Me.tbxEarlyTime.Text = "HH:MM"
        Me.tbxEarlyTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbxMovetoB
        '
        Me.cbxMovetoB.AutoSize = True
        Me.cbxMovetoB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMovetoB.Location = New System.Drawing.Point(150, 281)
        Me.cbxMovetoB.Name = "cbxMovetoB"
        Me.cbxMovetoB.Size = New System.Drawing.Size(32, 17)
        Me.cbxMovetoB.TabIndex = 44
        Me.cbxMovetoB.Text = "B"
        Me.cbxMovetoB.UseVisualStyleBackColor = True
        '
        'btnCopyRegionCode
        '
        Me.btnCopyRegionCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyRegionCode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopyRegionCode.Location = New System.Drawing.Point(4, 28)
        Me.btnCopyRegionCode.Name = "btnCopyRegionCode"
        Me.btnCopyRegionCode.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyRegionCode.TabIndex = 43
        Me.btnCopyRegionCode.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(19, 27)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(98, 13)
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "Copy* Region Code"
        '
        'cbxMoveToA
        '
        Me.cbxMoveToA.AutoSize = True
        Me.cbxMoveToA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveToA.Location = New System.Drawing.Point(150, 263)
        Me.cbxMoveToA.Name = "cbxMoveToA"
        Me.cbxMoveToA.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveToA.TabIndex = 41
        Me.cbxMoveToA.Text = "A"
        Me.cbxMoveToA.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(198, 242)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(48, 13)
        Me.Label49.TabIndex = 40
        Me.Label49.Text = "From   To"
        '
        'btnMoveXtoY
        '
        Me.btnMoveXtoY.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMoveXtoY.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMoveXtoY.Location = New System.Drawing.Point(3, 264)
        Me.btnMoveXtoY.Name = "btnMoveXtoY"
        Me.btnMoveXtoY.Size = New System.Drawing.Size(12, 12)
        Me.btnMoveXtoY.TabIndex = 39
        Me.btnMoveXtoY.UseVisualStyleBackColor = True
        '
        'cbxMoveE
        '
        Me.cbxMoveE.AutoSize = True
        Me.cbxMoveE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveE.Location = New System.Drawing.Point(110, 335)
        Me.cbxMoveE.Name = "cbxMoveE"
        Me.cbxMoveE.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveE.TabIndex = 38
        Me.cbxMoveE.Text = "E"
        Me.cbxMoveE.UseVisualStyleBackColor = True
        '
        'cbxMoveA
        '
        Me.cbxMoveA.AutoSize = True
        Me.cbxMoveA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveA.Location = New System.Drawing.Point(110, 263)
        Me.cbxMoveA.Name = "cbxMoveA"
        Me.cbxMoveA.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveA.TabIndex = 37
        Me.cbxMoveA.Text = "A"
        Me.cbxMoveA.UseVisualStyleBackColor = True
        '
        'cbxMoveB
        '
        Me.cbxMoveB.AutoSize = True
        Me.cbxMoveB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveB.Location = New System.Drawing.Point(110, 281)
        Me.cbxMoveB.Name = "cbxMoveB"
        Me.cbxMoveB.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveB.TabIndex = 36
        Me.cbxMoveB.Text = "B"
        Me.cbxMoveB.UseVisualStyleBackColor = True
        '
        'cbxMoveD
        '
        Me.cbxMoveD.AutoSize = True
        Me.cbxMoveD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveD.Location = New System.Drawing.Point(110, 317)
        Me.cbxMoveD.Name = "cbxMoveD"
        Me.cbxMoveD.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveD.TabIndex = 35
        Me.cbxMoveD.Text = "D"
        Me.cbxMoveD.UseVisualStyleBackColor = True
        '
        'cbxMoveC
        '
        Me.cbxMoveC.AutoSize = True
        Me.cbxMoveC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxMoveC.Location = New System.Drawing.Point(110, 299)
        Me.cbxMoveC.Name = "cbxMoveC"
        Me.cbxMoveC.Size = New System.Drawing.Size(32, 17)
        Me.cbxMoveC.TabIndex = 34
        Me.cbxMoveC.Text = "C"
        Me.cbxMoveC.UseVisualStyleBackColor = True
        '
        'pnlFuelSurcharge
        '
        Me.pnlFuelSurcharge.BackColor = System.Drawing.Color.CornflowerBlue
        Me.pnlFuelSurcharge.Controls.Add(Me.btnCloseAdvancedDataOptions)
        Me.pnlFuelSurcharge.Controls.Add(Me.pbxAdvancedOptions)
        Me.pnlFuelSurcharge.Controls.Add(Me.Button2)
        Me.pnlFuelSurcharge.Controls.Add(Me.Label3)
        Me.pnlFuelSurcharge.Location = New System.Drawing.Point(0, -2)
        Me.pnlFuelSurcharge.Name = "pnlFuelSurcharge"
        Me.pnlFuelSurcharge.Size = New System.Drawing.Size(782, 22)
        Me.pnlFuelSurcharge.TabIndex = 123
        '
        'btnCloseAdvancedDataOptions
        '
        Me.btnCloseAdvancedDataOptions.BackColor = System.Drawing.Color.Red
        Me.btnCloseAdvancedDataOptions.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCloseAdvancedDataOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseAdvancedDataOptions.ForeColor = System.Drawing.Color.White
        Me.btnCloseAdvancedDataOptions.Location = New System.Drawing.Point(757, 3)
        Me.btnCloseAdvancedDataOptions.Name = "btnCloseAdvancedDataOptions"
        Me.btnCloseAdvancedDataOptions.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCloseAdvancedDataOptions.Size = New System.Drawing.Size(17, 17)
        Me.btnCloseAdvancedDataOptions.TabIndex = 121
        Me.btnCloseAdvancedDataOptions.Text = "X"
        Me.btnCloseAdvancedDataOptions.UseVisualStyleBackColor = False
        '
        'pbxAdvancedOptions
        '
        Me.pbxAdvancedOptions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbxAdvancedOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxAdvancedOptions.Image = CType(resources.GetObject("pbxAdvancedOptions.Image"), System.Drawing.Image)
        Me.pbxAdvancedOptions.Location = New System.Drawing.Point(0, 3)
        Me.pbxAdvancedOptions.Name = "pbxAdvancedOptions"
        Me.pbxAdvancedOptions.Size = New System.Drawing.Size(22, 18)
        Me.pbxAdvancedOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxAdvancedOptions.TabIndex = 37
        Me.pbxAdvancedOptions.TabStop = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(756, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(18, 18)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = "X"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(25, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 16)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Advanced Data Options"
        '
        'gbxFreightRates
        '
        Me.gbxFreightRates.BackColor = System.Drawing.Color.GhostWhite
        Me.gbxFreightRates.Controls.Add(Me.gbxVehicleSpeed)
        Me.gbxFreightRates.Controls.Add(Me.Label31)
        Me.gbxFreightRates.Controls.Add(Me.tbxBaseCostPerMile)
        Me.gbxFreightRates.Controls.Add(Me.lblBaseCostPerMile)
        Me.gbxFreightRates.Controls.Add(Me.btnFuelSurchage)
        Me.gbxFreightRates.Controls.Add(Me.tbxFuelSurcharge)
        Me.gbxFreightRates.Controls.Add(Me.lblMilesPerGallon)
        Me.gbxFreightRates.Controls.Add(Me.tbxMilesperGallon)
        Me.gbxFreightRates.Controls.Add(Me.lblNewFuelCost)
        Me.gbxFreightRates.Controls.Add(Me.tbxNewFuelCost)
        Me.gbxFreightRates.Controls.Add(Me.lblBaseFuelCost)
        Me.gbxFreightRates.Controls.Add(Me.tbxBaseFuelCost)
        Me.gbxFreightRates.Location = New System.Drawing.Point(575, 28)
        Me.gbxFreightRates.Name = "gbxFreightRates"
        Me.gbxFreightRates.Size = New System.Drawing.Size(202, 464)
        Me.gbxFreightRates.TabIndex = 126
        Me.gbxFreightRates.TabStop = False
        Me.gbxFreightRates.Text = "Fuel Surcharge and Vehicle Speed"
        '
        'gbxVehicleSpeed
        '
        Me.gbxVehicleSpeed.Controls.Add(Me.Label55)
        Me.gbxVehicleSpeed.Controls.Add(Me.btnVehicleSpeedAdjustment)
        Me.gbxVehicleSpeed.Controls.Add(Me.Label54)
        Me.gbxVehicleSpeed.Controls.Add(Me.Label47)
        Me.gbxVehicleSpeed.Controls.Add(Me.btnSaveMilesperDay)
        Me.gbxVehicleSpeed.Controls.Add(Me.btnVehicleSpeedCalculator)
        Me.gbxVehicleSpeed.Controls.Add(Me.lblMilesperHour)
        Me.gbxVehicleSpeed.Controls.Add(Me.tbxMilesperHour)
        Me.gbxVehicleSpeed.Controls.Add(Me.lblHoursperDay)
        Me.gbxVehicleSpeed.Controls.Add(Me.lblMilesperDay)
        Me.gbxVehicleSpeed.Controls.Add(Me.tbxHoursperDay)
        Me.gbxVehicleSpeed.Controls.Add(Me.tbxMilesperDay)
        Me.gbxVehicleSpeed.Location = New System.Drawing.Point(6, 232)
        Me.gbxVehicleSpeed.Name = "gbxVehicleSpeed"
        Me.gbxVehicleSpeed.Size = New System.Drawing.Size(190, 168)
        Me.gbxVehicleSpeed.TabIndex = 11
        Me.gbxVehicleSpeed.TabStop = False
        Me.gbxVehicleSpeed.Text = "Vehicle Speed"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(24, 21)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(103, 13)
        Me.Label55.TabIndex = 11
        Me.Label55.Text = "Load Miles per Day"
        '
        'btnVehicleSpeedAdjustment
        '
        Me.btnVehicleSpeedAdjustment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVehicleSpeedAdjustment.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnVehicleSpeedAdjustment.Location = New System.Drawing.Point(8, 22)
        Me.btnVehicleSpeedAdjustment.Name = "btnVehicleSpeedAdjustment"
        Me.btnVehicleSpeedAdjustment.Size = New System.Drawing.Size(12, 12)
        Me.btnVehicleSpeedAdjustment.TabIndex = 10
        Me.btnVehicleSpeedAdjustment.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(24, 93)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(85, 13)
        Me.Label54.TabIndex = 9
        Me.Label54.Text = "Calculate Speed"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(24, 141)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(101, 13)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "Save Miles per Day"
        '
        'btnSaveMilesperDay
        '
        Me.btnSaveMilesperDay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveMilesperDay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSaveMilesperDay.Location = New System.Drawing.Point(8, 142)
        Me.btnSaveMilesperDay.Name = "btnSaveMilesperDay"
        Me.btnSaveMilesperDay.Size = New System.Drawing.Size(12, 12)
        Me.btnSaveMilesperDay.TabIndex = 7
        Me.btnSaveMilesperDay.UseVisualStyleBackColor = True
        '
        'btnVehicleSpeedCalculator
        '
        Me.btnVehicleSpeedCalculator.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVehicleSpeedCalculator.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnVehicleSpeedCalculator.Location = New System.Drawing.Point(8, 94)
        Me.btnVehicleSpeedCalculator.Name = "btnVehicleSpeedCalculator"
        Me.btnVehicleSpeedCalculator.Size = New System.Drawing.Size(12, 12)
        Me.btnVehicleSpeedCalculator.TabIndex = 6
        Me.btnVehicleSpeedCalculator.UseVisualStyleBackColor = True
        '
        'lblMilesperHour
        '
        Me.lblMilesperHour.AutoSize = True
        Me.lblMilesperHour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMilesperHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMilesperHour.Location = New System.Drawing.Point(8, 118)
        Me.lblMilesperHour.Name = "lblMilesperHour"
        Me.lblMilesperHour.Size = New System.Drawing.Size(78, 13)
        Me.lblMilesperHour.TabIndex = 5
        Me.lblMilesperHour.Text = "Miles per Hour"
        '
        'tbxMilesperHour
        '
        Me.tbxMilesperHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxMilesperHour.Location = New System.Drawing.Point(110, 115)
        Me.tbxMilesperHour.Name = "tbxMilesperHour"
        Me.tbxMilesperHour.Size = New System.Drawing.Size(70, 18)
        Me.tbxMilesperHour.TabIndex = 4
        Me.tbxMilesperHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHoursperDay
        '
        Me.lblHoursperDay.AutoSize = True
        Me.lblHoursperDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoursperDay.Location = New System.Drawing.Point(8, 70)
        Me.lblHoursperDay.Name = "lblHoursperDay"
        Me.lblHoursperDay.Size = New System.Drawing.Size(75, 13)
        Me.lblHoursperDay.TabIndex = 3
        Me.lblHoursperDay.Text = "Hours per Day"
        '
        'lblMilesperDay
        '
        Me.lblMilesperDay.AutoSize = True
        Me.lblMilesperDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMilesperDay.Location = New System.Drawing.Point(8, 46)
        Me.lblMilesperDay.Name = "lblMilesperDay"
        Me.lblMilesperDay.Size = New System.Drawing.Size(73, 13)
        Me.lblMilesperDay.TabIndex = 2
        Me.lblMilesperDay.Text = "Miles per Day"
        '
        'tbxHoursperDay
        '
        Me.tbxHoursperDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxHoursperDay.Location = New System.Drawing.Point(110, 67)
        Me.tbxHoursperDay.Name = "tbxHoursperDay"
        Me.tbxHoursperDay.Size = New System.Drawing.Size(70, 18)
        Me.tbxHoursperDay.TabIndex = 1
        Me.tbxHoursperDay.Text = "11:00"
        Me.tbxHoursperDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbxMilesperDay
        '
        Me.tbxMilesperDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxMilesperDay.Location = New System.Drawing.Point(110, 43)
        Me.tbxMilesperDay.Name = "tbxMilesperDay"
        Me.tbxMilesperDay.Size = New System.Drawing.Size(70, 18)
        Me.tbxMilesperDay.TabIndex = 0
        Me.tbxMilesperDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 154)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(186, 52)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "Enter the base and new fuel price, the miles per gallon and the base cost per mile, then press Fuel Surcharge to get the surcharge for the new price."
        '
        'tbxBaseCostPerMile
        '
        Me.tbxBaseCostPerMile.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxBaseCostPerMile.Location = New System.Drawing.Point(130, 95)
        Me.tbxBaseCostPerMile.Name = "tbxBaseCostPerMile"
        Me.tbxBaseCostPerMile.Size = New System.Drawing.Size(62, 18)
        Me.tbxBaseCostPerMile.TabIndex = 9
        Me.tbxBaseCostPerMile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBaseCostPerMile
        '
        Me.lblBaseCostPerMile.AutoSize = True
        Me.lblBaseCostPerMile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseCostPerMile.Location = New System.Drawing.Point(8, 98)
        Me.lblBaseCostPerMile.Name = "lblBaseCostPerMile"
        Me.lblBaseCostPerMile.Size = New System.Drawing.Size(98, 13)
        Me.lblBaseCostPerMile.TabIndex = 8
        Me.lblBaseCostPerMile.Text = "Base Cost per Mile"
        '
        'btnFuelSurchage
        '
        Me.btnFuelSurchage.Location = New System.Drawing.Point(8, 124)
        Me.btnFuelSurchage.Name = "btnFuelSurchage"
        Me.btnFuelSurchage.Size = New System.Drawing.Size(110, 22)
        Me.btnFuelSurchage.TabIndex = 7
        Me.btnFuelSurchage.Text = "Fuel Surcharge"
        Me.btnFuelSurchage.UseVisualStyleBackColor = True
        '
        'tbxFuelSurcharge
        '
        Me.tbxFuelSurcharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFuelSurcharge.Location = New System.Drawing.Point(130, 126)
        Me.tbxFuelSurcharge.Name = "tbxFuelSurcharge"
        Me.tbxFuelSurcharge.Size = New System.Drawing.Size(62, 18)
        Me.tbxFuelSurcharge.TabIndex = 6
        Me.tbxFuelSurcharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMilesPerGallon
        '
        Me.lblMilesPerGallon.AutoSize = True
        Me.lblMilesPerGallon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMilesPerGallon.Location = New System.Drawing.Point(8, 74)
        Me.lblMilesPerGallon.Name = "lblMilesPerGallon"
        Me.lblMilesPerGallon.Size = New System.Drawing.Size(87, 13)
        Me.lblMilesPerGallon.TabIndex = 5
        Me.lblMilesPerGallon.Text = "Miles per Gallon"
        '
        'tbxMilesperGallon
        '
        Me.tbxMilesperGallon.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxMilesperGallon.Location = New System.Drawing.Point(130, 71)
        Me.tbxMilesperGallon.Name = "tbxMilesperGallon"
        Me.tbxMilesperGallon.Size = New System.Drawing.Size(62, 18)
        Me.tbxMilesperGallon.TabIndex = 4
        Me.tbxMilesperGallon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNewFuelCost
        '
        Me.lblNewFuelCost.AutoSize = True
        Me.lblNewFuelCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewFuelCost.Location = New System.Drawing.Point(8, 50)
        Me.lblNewFuelCost.Name = "lblNewFuelCost"
        Me.lblNewFuelCost.Size = New System.Drawing.Size(103, 13)
        Me.lblNewFuelCost.TabIndex = 3
        Me.lblNewFuelCost.Text = "New Fuel Cost $/gal"
        '
        'tbxNewFuelCost
        '
        Me.tbxNewFuelCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNewFuelCost.Location = New System.Drawing.Point(130, 47)
        Me.tbxNewFuelCost.Name = "tbxNewFuelCost"
        Me.tbxNewFuelCost.Size = New System.Drawing.Size(62, 18)
        Me.tbxNewFuelCost.TabIndex = 2
        Me.tbxNewFuelCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBaseFuelCost
        '
        Me.lblBaseFuelCost.AutoSize = True
        Me.lblBaseFuelCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseFuelCost.Location = New System.Drawing.Point(8, 26)
        Me.lblBaseFuelCost.Name = "lblBaseFuelCost"
        Me.lblBaseFuelCost.Size = New System.Drawing.Size(107, 13)
        Me.lblBaseFuelCost.TabIndex = 1
        Me.lblBaseFuelCost.Text = "Base Fuel Cost $/gal"
        '
        'tbxBaseFuelCost
        '
        Me.tbxBaseFuelCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxBaseFuelCost.Location = New System.Drawing.Point(130, 23)
        Me.tbxBaseFuelCost.Name = "tbxBaseFuelCost"
        Me.tbxBaseFuelCost.Size = New System.Drawing.Size(62, 18)
        Me.tbxBaseFuelCost.TabIndex = 0
        Me.tbxBaseFuelCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 494)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(330, 12)
        Me.Label4.TabIndex = 127
        Me.Label4.Text = "* Copy buttons write the value to the highlighted or selected sites only"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlAdjust)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1525, 664)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "What-if Analysis"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.Panel14)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1525, 664)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "AI Assisted Site Selection - Europe"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel14.BackgroundImage = CType(resources.GetObject("Panel14.BackgroundImage"), System.Drawing.Image)
        Me.Panel14.Controls.Add(Me.txtAdjLongitude)
        Me.Panel14.Controls.Add(Me.txtAdjLatitude)
        Me.Panel14.Controls.Add(Me.tbxNewLaborRate_EU)
        Me.Panel14.Controls.Add(Me.Label72)
        Me.Panel14.Controls.Add(Me.Label73)
        Me.Panel14.Controls.Add(Me.tbxNewFixedCost_EU)
        Me.Panel14.Controls.Add(Me.tbxNewVariableRate_EU)
        Me.Panel14.Controls.Add(Me.Label74)
        Me.Panel14.Controls.Add(Me.tbxNewCapacity_EU)
        Me.Panel14.Controls.Add(Me.Label75)
        Me.Panel14.Controls.Add(Me.Label82)
        Me.Panel14.Controls.Add(Me.tbxVariableRate_EU)
        Me.Panel14.Controls.Add(Me.Label83)
        Me.Panel14.Controls.Add(Me.Label84)
        Me.Panel14.Controls.Add(Me.tbxFixedCost_EU)
        Me.Panel14.Controls.Add(Me.tbxCapacity_EU)
        Me.Panel14.Controls.Add(Me.btnAddSite_EU)
        Me.Panel14.Controls.Add(Me.Label85)
        Me.Panel14.Controls.Add(Me.Label86)
        Me.Panel14.Controls.Add(Me.tbxLongitude_EU)
        Me.Panel14.Controls.Add(Me.tbxLatitude_EU)
        Me.Panel14.Controls.Add(Me.Panel15)
        Me.Panel14.Controls.Add(Me.Label88)
        Me.Panel14.Controls.Add(Me.Label89)
        Me.Panel14.Controls.Add(Me.Label90)
        Me.Panel14.Controls.Add(Me.tbxCity_EU)
        Me.Panel14.Controls.Add(Me.tbxState_EU)
        Me.Panel14.Controls.Add(Me.tbxLaborRate_EU)
        Me.Panel14.Controls.Add(Me.Label91)
        Me.Panel14.Controls.Add(Me.tbxFacilityName_EU)
        Me.Panel14.Location = New System.Drawing.Point(909, 15)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(226, 547)
        Me.Panel14.TabIndex = 1
        '
        'txtAdjLongitude
        '
        Me.txtAdjLongitude.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjLongitude.Location = New System.Drawing.Point(117, 480)
        Me.txtAdjLongitude.Name = "txtAdjLongitude"
        Me.txtAdjLongitude.Size = New System.Drawing.Size(90, 22)
        Me.txtAdjLongitude.TabIndex = 31
        Me.txtAdjLongitude.Text = "17.8811"
        '
        'txtAdjLatitude
        '
        Me.txtAdjLatitude.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjLatitude.Location = New System.Drawing.Point(24, 480)
        Me.txtAdjLatitude.Name = "txtAdjLatitude"
        Me.txtAdjLatitude.Size = New System.Drawing.Size(88, 22)
        Me.txtAdjLatitude.TabIndex = 30
        Me.txtAdjLatitude.Text = "-24.8484"
        '
        'tbxNewLaborRate_EU
        '
        Me.tbxNewLaborRate_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNewLaborRate_EU.Location = New System.Drawing.Point(117, 166)
        Me.tbxNewLaborRate_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxNewLaborRate_EU.Name = "tbxNewLaborRate_EU"
        Me.tbxNewLaborRate_EU.Size = New System.Drawing.Size(90, 22)
        Me.tbxNewLaborRate_EU.TabIndex = 30
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.White
        Me.Label72.Location = New System.Drawing.Point(115, 149)
        Me.Label72.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(105, 14)
        Me.Label72.TabIndex = 29
        Me.Label72.Text = "New Labor Rate"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.White
        Me.Label73.Location = New System.Drawing.Point(117, 310)
        Me.Label73.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(100, 14)
        Me.Label73.TabIndex = 28
        Me.Label73.Text = "New Fixed Cost"
        '
        'tbxNewFixedCost_EU
        '
        Me.tbxNewFixedCost_EU.BackColor = System.Drawing.SystemColors.Window
        Me.tbxNewFixedCost_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNewFixedCost_EU.Location = New System.Drawing.Point(117, 328)
        Me.tbxNewFixedCost_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxNewFixedCost_EU.Name = "tbxNewFixedCost_EU"
        Me.tbxNewFixedCost_EU.Size = New System.Drawing.Size(90, 22)
        Me.tbxNewFixedCost_EU.TabIndex = 27
        '
        'tbxNewVariableRate_EU
        '
        Me.tbxNewVariableRate_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNewVariableRate_EU.Location = New System.Drawing.Point(117, 274)
        Me.tbxNewVariableRate_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxNewVariableRate_EU.Name = "tbxNewVariableRate_EU"
        Me.tbxNewVariableRate_EU.Size = New System.Drawing.Size(90, 22)
        Me.tbxNewVariableRate_EU.TabIndex = 26
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.White
        Me.Label74.Location = New System.Drawing.Point(117, 255)
        Me.Label74.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(74, 14)
        Me.Label74.TabIndex = 25
        Me.Label74.Text = "New $Rate"
        '
        'tbxNewCapacity_EU
        '
        Me.tbxNewCapacity_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNewCapacity_EU.Location = New System.Drawing.Point(117, 218)
        Me.tbxNewCapacity_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxNewCapacity_EU.Name = "tbxNewCapacity_EU"
        Me.tbxNewCapacity_EU.Size = New System.Drawing.Size(90, 22)
        Me.tbxNewCapacity_EU.TabIndex = 24
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.White
        Me.Label75.Location = New System.Drawing.Point(116, 200)
        Me.Label75.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(89, 14)
        Me.Label75.TabIndex = 23
        Me.Label75.Text = "New Capacity"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(23, 255)
        Me.Label82.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(76, 14)
        Me.Label82.TabIndex = 22
        Me.Label82.Text = "$ SqFt/Mtr"
        '
        'tbxVariableRate_EU
        '
        Me.tbxVariableRate_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxVariableRate_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxVariableRate_EU.Location = New System.Drawing.Point(24, 275)
        Me.tbxVariableRate_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxVariableRate_EU.Name = "tbxVariableRate_EU"
        Me.tbxVariableRate_EU.Size = New System.Drawing.Size(88, 22)
        Me.tbxVariableRate_EU.TabIndex = 21
        Me.tbxVariableRate_EU.Text = "0"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(22, 310)
        Me.Label83.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(70, 14)
        Me.Label83.TabIndex = 20
        Me.Label83.Text = "Fixed Cost"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.White
        Me.Label84.Location = New System.Drawing.Point(20, 201)
        Me.Label84.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(59, 14)
        Me.Label84.TabIndex = 19
        Me.Label84.Text = "Capacity"
        '
        'tbxFixedCost_EU
        '
        Me.tbxFixedCost_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxFixedCost_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFixedCost_EU.Location = New System.Drawing.Point(24, 328)
        Me.tbxFixedCost_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxFixedCost_EU.Name = "tbxFixedCost_EU"
        Me.tbxFixedCost_EU.Size = New System.Drawing.Size(88, 22)
        Me.tbxFixedCost_EU.TabIndex = 18
        Me.tbxFixedCost_EU.Text = "0"
        '
        'tbxCapacity_EU
        '
        Me.tbxCapacity_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxCapacity_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCapacity_EU.Location = New System.Drawing.Point(22, 218)
        Me.tbxCapacity_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxCapacity_EU.Name = "tbxCapacity_EU"
        Me.tbxCapacity_EU.Size = New System.Drawing.Size(90, 22)
        Me.tbxCapacity_EU.TabIndex = 17
        Me.tbxCapacity_EU.Text = "Unlimited"
        '
        'btnAddSite_EU
        '
        Me.btnAddSite_EU.BackColor = System.Drawing.Color.LightGreen
        Me.btnAddSite_EU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddSite_EU.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSite_EU.Location = New System.Drawing.Point(26, 422)
        Me.btnAddSite_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAddSite_EU.Name = "btnAddSite_EU"
        Me.btnAddSite_EU.Size = New System.Drawing.Size(58, 44)
        Me.btnAddSite_EU.TabIndex = 16
        Me.btnAddSite_EU.Text = "Save Site"
        Me.btnAddSite_EU.UseVisualStyleBackColor = False
        Me.btnAddSite_EU.Visible = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.White
        Me.Label85.Location = New System.Drawing.Point(23, 360)
        Me.Label85.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(59, 14)
        Me.Label85.TabIndex = 13
        Me.Label85.Text = "Latitude"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.White
        Me.Label86.Location = New System.Drawing.Point(117, 360)
        Me.Label86.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(70, 14)
        Me.Label86.TabIndex = 12
        Me.Label86.Text = "Longitude"
        '
        'tbxLongitude_EU
        '
        Me.tbxLongitude_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxLongitude_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLongitude_EU.Location = New System.Drawing.Point(117, 380)
        Me.tbxLongitude_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxLongitude_EU.Name = "tbxLongitude_EU"
        Me.tbxLongitude_EU.Size = New System.Drawing.Size(90, 22)
        Me.tbxLongitude_EU.TabIndex = 11
        '
        'tbxLatitude_EU
        '
        Me.tbxLatitude_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxLatitude_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLatitude_EU.Location = New System.Drawing.Point(24, 380)
        Me.tbxLatitude_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxLatitude_EU.Name = "tbxLatitude_EU"
        Me.tbxLatitude_EU.Size = New System.Drawing.Size(88, 22)
        Me.tbxLatitude_EU.TabIndex = 10
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Transparent
        Me.Panel15.Controls.Add(Me.Label87)
        Me.Panel15.Location = New System.Drawing.Point(3, 1)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(220, 19)
        Me.Panel15.TabIndex = 9
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.White
        Me.Label87.Location = New System.Drawing.Point(2, 0)
        Me.Label87.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(196, 18)
        Me.Label87.TabIndex = 8
        Me.Label87.Text = "Distribution Facility Data"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.White
        Me.Label88.Location = New System.Drawing.Point(20, 97)
        Me.Label88.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(31, 14)
        Me.Label88.TabIndex = 7
        Me.Label88.Text = "City"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.White
        Me.Label89.Location = New System.Drawing.Point(155, 98)
        Me.Label89.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(41, 14)
        Me.Label89.TabIndex = 6
        Me.Label89.Text = "State"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.White
        Me.Label90.Location = New System.Drawing.Point(20, 149)
        Me.Label90.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(75, 14)
        Me.Label90.TabIndex = 5
        Me.Label90.Text = "Labor Rate"
        '
        'tbxCity_EU
        '
        Me.tbxCity_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxCity_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCity_EU.Location = New System.Drawing.Point(20, 115)
        Me.tbxCity_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxCity_EU.Name = "tbxCity_EU"
        Me.tbxCity_EU.Size = New System.Drawing.Size(132, 22)
        Me.tbxCity_EU.TabIndex = 4
        '
        'tbxState_EU
        '
        Me.tbxState_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxState_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxState_EU.Location = New System.Drawing.Point(156, 115)
        Me.tbxState_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxState_EU.Name = "tbxState_EU"
        Me.tbxState_EU.Size = New System.Drawing.Size(48, 22)
        Me.tbxState_EU.TabIndex = 3
        '
        'tbxLaborRate_EU
        '
        Me.tbxLaborRate_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxLaborRate_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLaborRate_EU.Location = New System.Drawing.Point(20, 166)
        Me.tbxLaborRate_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxLaborRate_EU.Name = "tbxLaborRate_EU"
        Me.tbxLaborRate_EU.Size = New System.Drawing.Size(92, 22)
        Me.tbxLaborRate_EU.TabIndex = 2
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.White
        Me.Label91.Location = New System.Drawing.Point(17, 47)
        Me.Label91.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(48, 14)
        Me.Label91.TabIndex = 1
        Me.Label91.Text = "Facility"
        '
        'tbxFacilityName_EU
        '
        Me.tbxFacilityName_EU.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxFacilityName_EU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFacilityName_EU.Location = New System.Drawing.Point(20, 66)
        Me.tbxFacilityName_EU.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxFacilityName_EU.Name = "tbxFacilityName_EU"
        Me.tbxFacilityName_EU.Size = New System.Drawing.Size(183, 22)
        Me.tbxFacilityName_EU.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.BackgroundImage = CType(resources.GetObject("GroupBox4.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox4.Controls.Add(Me.PictureBox200)
        Me.GroupBox4.Controls.Add(Me.Panel16)
        Me.GroupBox4.Controls.Add(Me.PictureBox265)
        Me.GroupBox4.Controls.Add(Me.CheckBox265)
        Me.GroupBox4.Controls.Add(Me.PictureBox264)
        Me.GroupBox4.Controls.Add(Me.CheckBox264)
        Me.GroupBox4.Controls.Add(Me.PictureBox262)
        Me.GroupBox4.Controls.Add(Me.CheckBox262)
        Me.GroupBox4.Controls.Add(Me.PictureBox263)
        Me.GroupBox4.Controls.Add(Me.CheckBox263)
        Me.GroupBox4.Controls.Add(Me.PictureBox231)
        Me.GroupBox4.Controls.Add(Me.CheckBox231)
        Me.GroupBox4.Controls.Add(Me.PictureBox212)
        Me.GroupBox4.Controls.Add(Me.CheckBox212)
        Me.GroupBox4.Controls.Add(Me.PictureBox218)
        Me.GroupBox4.Controls.Add(Me.PictureBox247)
        Me.GroupBox4.Controls.Add(Me.PictureBox206)
        Me.GroupBox4.Controls.Add(Me.CheckBox206)
        Me.GroupBox4.Controls.Add(Me.PictureBox207)
        Me.GroupBox4.Controls.Add(Me.PictureBox208)
        Me.GroupBox4.Controls.Add(Me.PictureBox227)
        Me.GroupBox4.Controls.Add(Me.CheckBox207)
        Me.GroupBox4.Controls.Add(Me.PictureBox249)
        Me.GroupBox4.Controls.Add(Me.PictureBox236)
        Me.GroupBox4.Controls.Add(Me.PictureBox201)
        Me.GroupBox4.Controls.Add(Me.CheckBox208)
        Me.GroupBox4.Controls.Add(Me.PictureBox245)
        Me.GroupBox4.Controls.Add(Me.PictureBox260)
        Me.GroupBox4.Controls.Add(Me.PictureBox246)
        Me.GroupBox4.Controls.Add(Me.CheckBox236)
        Me.GroupBox4.Controls.Add(Me.CheckBox246)
        Me.GroupBox4.Controls.Add(Me.PictureBox220)
        Me.GroupBox4.Controls.Add(Me.CheckBox249)
        Me.GroupBox4.Controls.Add(Me.PictureBox253)
        Me.GroupBox4.Controls.Add(Me.CheckBox253)
        Me.GroupBox4.Controls.Add(Me.PictureBox238)
        Me.GroupBox4.Controls.Add(Me.CheckBox260)
        Me.GroupBox4.Controls.Add(Me.CheckBox238)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.CheckBox200)
        Me.GroupBox4.Controls.Add(Me.PictureBox211)
        Me.GroupBox4.Controls.Add(Me.btnClearSelectedDCs)
        Me.GroupBox4.Controls.Add(Me.PictureBox251)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.CheckBox245)
        Me.GroupBox4.Controls.Add(Me.LoadEuropeanDCs)
        Me.GroupBox4.Controls.Add(Me.PictureBox225)
        Me.GroupBox4.Controls.Add(Me.CheckBox225)
        Me.GroupBox4.Controls.Add(Me.PictureBox223)
        Me.GroupBox4.Controls.Add(Me.CheckBox223)
        Me.GroupBox4.Controls.Add(Me.PictureBox213)
        Me.GroupBox4.Controls.Add(Me.CheckBox213)
        Me.GroupBox4.Controls.Add(Me.btnCloseEuropeSiteSelection)
        Me.GroupBox4.Controls.Add(Me.PictureBox216)
        Me.GroupBox4.Controls.Add(Me.CheckBox216)
        Me.GroupBox4.Controls.Add(Me.PictureBox243)
        Me.GroupBox4.Controls.Add(Me.CheckBox243)
        Me.GroupBox4.Controls.Add(Me.PictureBox239)
        Me.GroupBox4.Controls.Add(Me.CheckBox239)
        Me.GroupBox4.Controls.Add(Me.PictureBox203)
        Me.GroupBox4.Controls.Add(Me.CheckBox203)
        Me.GroupBox4.Controls.Add(Me.PictureBox248)
        Me.GroupBox4.Controls.Add(Me.CheckBox248)
        Me.GroupBox4.Controls.Add(Me.CheckBox211)
        Me.GroupBox4.Controls.Add(Me.PictureBox228)
        Me.GroupBox4.Controls.Add(Me.CheckBox228)
        Me.GroupBox4.Controls.Add(Me.PictureBox215)
        Me.GroupBox4.Controls.Add(Me.CheckBox215)
        Me.GroupBox4.Controls.Add(Me.PictureBox221)
        Me.GroupBox4.Controls.Add(Me.CheckBox221)
        Me.GroupBox4.Controls.Add(Me.PictureBox209)
        Me.GroupBox4.Controls.Add(Me.CheckBox209)
        Me.GroupBox4.Controls.Add(Me.PictureBox259)
        Me.GroupBox4.Controls.Add(Me.CheckBox259)
        Me.GroupBox4.Controls.Add(Me.PictureBox224)
        Me.GroupBox4.Controls.Add(Me.CheckBox224)
        Me.GroupBox4.Controls.Add(Me.PictureBox226)
        Me.GroupBox4.Controls.Add(Me.CheckBox226)
        Me.GroupBox4.Controls.Add(Me.PictureBox217)
        Me.GroupBox4.Controls.Add(Me.CheckBox217)
        Me.GroupBox4.Controls.Add(Me.PictureBox232)
        Me.GroupBox4.Controls.Add(Me.CheckBox232)
        Me.GroupBox4.Controls.Add(Me.PictureBox244)
        Me.GroupBox4.Controls.Add(Me.CheckBox244)
        Me.GroupBox4.Controls.Add(Me.CheckBox219)
        Me.GroupBox4.Controls.Add(Me.PictureBox240)
        Me.GroupBox4.Controls.Add(Me.CheckBox240)
        Me.GroupBox4.Controls.Add(Me.PictureBox237)
    End Sub

End Class
