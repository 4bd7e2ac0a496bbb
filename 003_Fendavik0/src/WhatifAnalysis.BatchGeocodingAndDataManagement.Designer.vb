Partial Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatifAnalysis))
        Me.grpGeocodeExample.Name = "grpGeocodeExample"
        Me.grpGeocodeExample.Size = New System.Drawing.Size(515, 247)
        Me.grpGeocodeExample.TabIndex = 14
        Me.grpGeocodeExample.TabStop = False
        Me.grpGeocodeExample.Text = "Geocode Database - Single Site Search               "
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.GhostWhite
        Me.GroupBox1.Controls.Add(Me.lblGeocodingInstructions)
        Me.GroupBox1.Controls.Add(Me.btnBatchGeocode)
        Me.GroupBox1.Controls.Add(Me.btnGoogleGeocode)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(319, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 241)
        Me.GroupBox1.TabIndex = 45
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Street Address Batch Geocoding"
        '
        'lblGeocodingInstructions
        '
        Me.lblGeocodingInstructions.AutoSize = True
        Me.lblGeocodingInstructions.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeocodingInstructions.ForeColor = System.Drawing.Color.DimGray
        Me.lblGeocodingInstructions.Location = New System.Drawing.Point(16, 28)
        Me.lblGeocodingInstructions.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGeocodingInstructions.Name = "lblGeocodingInstructions"
        Me.lblGeocodingInstructions.Size = New System.Drawing.Size(168, 120)
        Me.lblGeocodingInstructions.TabIndex = 45
        Me.lblGeocodingInstructions.Text = resources.GetString("lblGeocodingInstructions.Text")
        '
        'btnBatchGeocode
        '
        Me.btnBatchGeocode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchGeocode.Font = New System.Drawing.Font("Lucida Console", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBatchGeocode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBatchGeocode.Location = New System.Drawing.Point(120, 214)
        Me.btnBatchGeocode.Name = "btnBatchGeocode"
        Me.btnBatchGeocode.Size = New System.Drawing.Size(62, 20)
        Me.btnBatchGeocode.TabIndex = 44
        Me.btnBatchGeocode.Text = "Batch"
        Me.btnBatchGeocode.UseVisualStyleBackColor = True
        '
        'btnGoogleGeocode
        '
        Me.btnGoogleGeocode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGoogleGeocode.Font = New System.Drawing.Font("Lucida Console", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGoogleGeocode.ForeColor = System.Drawing.Color.Lime
        Me.btnGoogleGeocode.Location = New System.Drawing.Point(50, 214)
        Me.btnGoogleGeocode.Name = "btnGoogleGeocode"
        Me.btnGoogleGeocode.Size = New System.Drawing.Size(66, 20)
        Me.btnGoogleGeocode.TabIndex = 41
        Me.btnGoogleGeocode.Text = "Geocode"
        Me.btnGoogleGeocode.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(16, 183)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 12)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Records"
        Me.Label20.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(60, 183)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(8, 12)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "."
        Me.Label19.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Address"
        '
        'txtGeocodeAddress
        '
        Me.txtGeocodeAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodeAddress.Location = New System.Drawing.Point(58, 26)
        Me.txtGeocodeAddress.Name = "txtGeocodeAddress"
        Me.txtGeocodeAddress.Size = New System.Drawing.Size(255, 18)
        Me.txtGeocodeAddress.TabIndex = 3
        '
        'btnGeocodeList
        '
        Me.btnGeocodeList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeocodeList.Font = New System.Drawing.Font("Lucida Console", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeocodeList.Location = New System.Drawing.Point(171, 214)
        Me.btnGeocodeList.Name = "btnGeocodeList"
        Me.btnGeocodeList.Size = New System.Drawing.Size(42, 20)
        Me.btnGeocodeList.TabIndex = 38
        Me.btnGeocodeList.Text = "List"
        Me.btnGeocodeList.UseVisualStyleBackColor = True
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Location = New System.Drawing.Point(184, 103)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(43, 13)
        Me.lblCountry.TabIndex = 37
        Me.lblCountry.Text = "Country"
        '
        'txtGeocodeCountry
        '
        Me.txtGeocodeCountry.AutoCompleteCustomSource.AddRange(New String() {"AFG", "ALB", "DZA", "ASM", "AND", "AGO", "AIA", "ATG", "ARG", "ARM", "ABW", "AUS", "AUT", "AZE", "BHS", "BHR", "BGD", "BRB", "BLR", "BEL", "BLZ", "BEN", "BMU", "BTN", "BOL", "BIH", "BWA", "BRA", "BRN", "BGR", "BFA", "BDI", "KHM", "CMR", "CPV", "CYM", "CAF", "TCD", "CHL", "CHN", "COL", "COG", "COD", "COK", "CRI", "CIV", "HRV", "CUW", "CYP", "CZE", "DNK", "DJI", "DMA", "DOM", "ECU", "EGY", "SLV", "GNQ", "ERI", "EST", "ETH", "FRO", "FJI", "FIN", "FRA", "GUF", "PYF", "GAB", "GMB", "GEO", "GER", "GHA", "GIB", "GRC", "GRL", "GRD", "GLP", "GUM", "GTM", "GIN", "GNB", "GUY", "HTI", "VAT", "HND", "HKG", "HUN", "ISL", "IND", "IDN", "IRQ", "IRL", "ISR", "ITA", "JAM", "JPN", "JOR", "KAZ", "KEN", "KIR", "KOR", "KWT", "KGZ", "LAO", "LVA", "LBN", "LSO", "LBR", "LBY", "LIE", "LTU", "LUX", "MAC", "MKD", "MDG", "MWI", "MYS", "MDV", "MLI", "MLT", "MHL", "MTQ", "MRT", "MUS", "MEX", "FSM", "MDA", "MCO", "MNG", "MSR", "MAR", "MOZ", "NAM", "NPL", "NLD", "ANT", "NCL", "NZL", "NIC", "NER", "NGA", "NFK", "MNP", "NOR", "OMN", "PAK", "PLW", "PAN", "PNG", "PRY", "PER", "PHL", "POL", "PRT", "QAT", "REU", "ROM", "RUS", "RWA", "KNA", "LCA", "VCT", "WSM", "SMR", "SAU", "SEN", "SYC", "SLE", "SGP", "SVK", "SVN", "SLB", "ZAF", "SPA ", "LKA", "SUR", "SWZ", "SWE", "CHE", "TWN", "TJK", "TZA", "THA", "TGO", "TON", "TTO", "TUN", "TUR", "TKM", "TCA", "TUV", "UGA", "UKR", "ARE", "GBR", "URY", "UZB", "VUT", "VEN", "VNM", "VGB", "VIR", "WLF", "YEM", "ZMB", "ZWE", "ATA", "BVT", "CCK", "CUB", "CXR", "ESH", "FLK", "FRA", "SGS", "HMD", "IOT", "IRN", "COM", "PRK", "MMR", "NRU", "NIU", "SPM", "PCN", "SDN", "SHN", "SJM", "SOM", "STP", "SYR", "ATF", "TKL", "TMP", "UMI", "MYT", "YUG", "CAN", "PRI", "USA"})
        Me.txtGeocodeCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtGeocodeCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtGeocodeCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodeCountry.Location = New System.Drawing.Point(235, 100)
        Me.txtGeocodeCountry.Name = "txtGeocodeCountry"
        Me.txtGeocodeCountry.Size = New System.Drawing.Size(78, 18)
        Me.txtGeocodeCountry.TabIndex = 36
        '
        'txtGeocodeFind
        '
        Me.txtGeocodeFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodeFind.Location = New System.Drawing.Point(136, 180)
        Me.txtGeocodeFind.Name = "txtGeocodeFind"
        Me.txtGeocodeFind.Size = New System.Drawing.Size(176, 18)
        Me.txtGeocodeFind.TabIndex = 35
        '
        'lblGeocodeNotFound
        '
        Me.lblGeocodeNotFound.AutoSize = True
        Me.lblGeocodeNotFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeocodeNotFound.ForeColor = System.Drawing.Color.Red
        Me.lblGeocodeNotFound.Location = New System.Drawing.Point(6, 182)
        Me.lblGeocodeNotFound.Name = "lblGeocodeNotFound"
        Me.lblGeocodeNotFound.Size = New System.Drawing.Size(123, 12)
        Me.lblGeocodeNotFound.TabIndex = 34
        Me.lblGeocodeNotFound.Text = "Enter info above or City*   > >"
        '
        'btnGeocodingPlot
        '
        Me.btnGeocodingPlot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeocodingPlot.Font = New System.Drawing.Font("Lucida Console", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeocodingPlot.Location = New System.Drawing.Point(119, 214)
        Me.btnGeocodingPlot.Name = "btnGeocodingPlot"
        Me.btnGeocodingPlot.Size = New System.Drawing.Size(42, 20)
        Me.btnGeocodingPlot.TabIndex = 33
        Me.btnGeocodingPlot.Text = "Map"
        Me.btnGeocodingPlot.UseVisualStyleBackColor = True
        '
        'btnGeocodingReset
        '
        Me.btnGeocodingReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeocodingReset.Font = New System.Drawing.Font("Lucida Console", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeocodingReset.Location = New System.Drawing.Point(215, 214)
        Me.btnGeocodingReset.Name = "btnGeocodingReset"
        Me.btnGeocodingReset.Size = New System.Drawing.Size(50, 20)
        Me.btnGeocodingReset.TabIndex = 32
        Me.btnGeocodingReset.Text = "Reset"
        Me.btnGeocodingReset.UseVisualStyleBackColor = True
        '
        'lblGeocodingNotFound
        '
        Me.lblGeocodingNotFound.AutoSize = True
        Me.lblGeocodingNotFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeocodingNotFound.ForeColor = System.Drawing.Color.Red
        Me.lblGeocodingNotFound.Location = New System.Drawing.Point(65, 225)
        Me.lblGeocodingNotFound.Name = "lblGeocodingNotFound"
        Me.lblGeocodingNotFound.Size = New System.Drawing.Size(0, 12)
        Me.lblGeocodingNotFound.TabIndex = 31
        '
        'btnGeocodingFind
        '
        Me.btnGeocodingFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeocodingFind.Font = New System.Drawing.Font("Lucida Console", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeocodingFind.Location = New System.Drawing.Point(267, 214)
        Me.btnGeocodingFind.Name = "btnGeocodingFind"
        Me.btnGeocodingFind.Size = New System.Drawing.Size(45, 20)
        Me.btnGeocodingFind.TabIndex = 30
        Me.btnGeocodingFind.Text = "Find"
        Me.btnGeocodingFind.UseVisualStyleBackColor = True
        '
        'btnGeocodingPrevious
        '
        Me.btnGeocodingPrevious.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeocodingPrevious.Font = New System.Drawing.Font("Lucida Console", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeocodingPrevious.Location = New System.Drawing.Point(14, 214)
        Me.btnGeocodingPrevious.Name = "btnGeocodingPrevious"
        Me.btnGeocodingPrevious.Size = New System.Drawing.Size(50, 20)
        Me.btnGeocodingPrevious.TabIndex = 28
        Me.btnGeocodingPrevious.Text = "< Prev"
        Me.btnGeocodingPrevious.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Lucida Console", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(66, 214)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(51, 20)
        Me.btnNext.TabIndex = 27
        Me.btnNext.Text = "Next >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblGeocodeLongitude
        '
        Me.lblGeocodeLongitude.AutoSize = True
        Me.lblGeocodeLongitude.Location = New System.Drawing.Point(160, 135)
        Me.lblGeocodeLongitude.Name = "lblGeocodeLongitude"
        Me.lblGeocodeLongitude.Size = New System.Drawing.Size(54, 13)
        Me.lblGeocodeLongitude.TabIndex = 26
        Me.lblGeocodeLongitude.Text = "Longitude"
        '
        'lblGeocodeLatitude
        '
        Me.lblGeocodeLatitude.AutoSize = True
        Me.lblGeocodeLatitude.Location = New System.Drawing.Point(9, 135)
        Me.lblGeocodeLatitude.Name = "lblGeocodeLatitude"
        Me.lblGeocodeLatitude.Size = New System.Drawing.Size(45, 13)
        Me.lblGeocodeLatitude.TabIndex = 25
        Me.lblGeocodeLatitude.Text = "Latitude"
        '
        'txtGeocodeLongitude
        '
        Me.txtGeocodeLongitude.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtGeocodeLongitude.Enabled = False
        Me.txtGeocodeLongitude.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodeLongitude.Location = New System.Drawing.Point(217, 132)
        Me.txtGeocodeLongitude.Name = "txtGeocodeLongitude"
        Me.txtGeocodeLongitude.Size = New System.Drawing.Size(96, 18)
        Me.txtGeocodeLongitude.TabIndex = 24
        '
        'txtGeocodeLatitude
        '
        Me.txtGeocodeLatitude.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtGeocodeLatitude.Enabled = False
        Me.txtGeocodeLatitude.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodeLatitude.Location = New System.Drawing.Point(58, 132)
        Me.txtGeocodeLatitude.Name = "txtGeocodeLatitude"
        Me.txtGeocodeLatitude.Size = New System.Drawing.Size(93, 18)
        Me.txtGeocodeLatitude.TabIndex = 23
        '
        'txtGeocodeRegion
        '
        Me.txtGeocodeRegion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodeRegion.Location = New System.Drawing.Point(58, 101)
        Me.txtGeocodeRegion.Name = "txtGeocodeRegion"
        Me.txtGeocodeRegion.Size = New System.Drawing.Size(106, 18)
        Me.txtGeocodeRegion.TabIndex = 22
        '
        'txtGeocodePostalCode
        '
        Me.txtGeocodePostalCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodePostalCode.Location = New System.Drawing.Point(235, 75)
        Me.txtGeocodePostalCode.Name = "txtGeocodePostalCode"
        Me.txtGeocodePostalCode.Size = New System.Drawing.Size(78, 18)
        Me.txtGeocodePostalCode.TabIndex = 6
        '
        'txtGeocodeState
        '
        Me.txtGeocodeState.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodeState.Location = New System.Drawing.Point(214, 51)
        Me.txtGeocodeState.Name = "txtGeocodeState"
        Me.txtGeocodeState.Size = New System.Drawing.Size(99, 18)
        Me.txtGeocodeState.TabIndex = 5
        '
        'txtGeocodeCity
        '
        Me.txtGeocodeCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGeocodeCity.Location = New System.Drawing.Point(58, 51)
        Me.txtGeocodeCity.Name = "txtGeocodeCity"
        Me.txtGeocodeCity.Size = New System.Drawing.Size(106, 18)
        Me.txtGeocodeCity.TabIndex = 4
        '
        'lblGeocodeRegion
        '
        Me.lblGeocodeRegion.AutoSize = True
        Me.lblGeocodeRegion.Location = New System.Drawing.Point(12, 103)
        Me.lblGeocodeRegion.Name = "lblGeocodeRegion"
        Me.lblGeocodeRegion.Size = New System.Drawing.Size(41, 13)
        Me.lblGeocodeRegion.TabIndex = 3
        Me.lblGeocodeRegion.Text = "Region"
        '
        'lblGeocodePostalcode
        '
        Me.lblGeocodePostalcode.AutoSize = True
        Me.lblGeocodePostalcode.Location = New System.Drawing.Point(199, 80)
        Me.lblGeocodePostalcode.Name = "lblGeocodePostalcode"
        Me.lblGeocodePostalcode.Size = New System.Drawing.Size(22, 13)
        Me.lblGeocodePostalcode.TabIndex = 2
        Me.lblGeocodePostalcode.Text = "Zip"
        '
        'lblGeocodeState
        '
        Me.lblGeocodeState.AutoSize = True
        Me.lblGeocodeState.Location = New System.Drawing.Point(177, 54)
        Me.lblGeocodeState.Name = "lblGeocodeState"
        Me.lblGeocodeState.Size = New System.Drawing.Size(32, 13)
        Me.lblGeocodeState.TabIndex = 1
        Me.lblGeocodeState.Text = "State"
        '
        'lblGeocodeCity
        '
        Me.lblGeocodeCity.AutoSize = True
        Me.lblGeocodeCity.Location = New System.Drawing.Point(28, 55)
        Me.lblGeocodeCity.Name = "lblGeocodeCity"
        Me.lblGeocodeCity.Size = New System.Drawing.Size(24, 13)
        Me.lblGeocodeCity.TabIndex = 0
        Me.lblGeocodeCity.Text = "City"
        '
        'WBGeocoding
        '
        Me.WBGeocoding.Location = New System.Drawing.Point(333, 188)
        Me.WBGeocoding.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WBGeocoding.Name = "WBGeocoding"
        Me.WBGeocoding.Size = New System.Drawing.Size(39, 46)
        Me.WBGeocoding.TabIndex = 15
        Me.WBGeocoding.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1525, 664)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Advanced Options"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.grpFreightRateOptions)
        Me.Panel5.Controls.Add(Me.grpDataManagement)
        Me.Panel5.Controls.Add(Me.pnlFuelSurcharge)
        Me.Panel5.Controls.Add(Me.gbxFreightRates)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Location = New System.Drawing.Point(19, 10)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(784, 508)
        Me.Panel5.TabIndex = 18
        '
        'grpFreightRateOptions
        '
        Me.grpFreightRateOptions.BackColor = System.Drawing.Color.GhostWhite
        Me.grpFreightRateOptions.Controls.Add(Me.tbxLTL_TL_NMFC_Code)
        Me.grpFreightRateOptions.Controls.Add(Me.btnCopyNMFCCode)
        Me.grpFreightRateOptions.Controls.Add(Me.Label70)
        Me.grpFreightRateOptions.Controls.Add(Me.Label66)
        Me.grpFreightRateOptions.Controls.Add(Me.Label65)
        Me.grpFreightRateOptions.Controls.Add(Me.Label64)
        Me.grpFreightRateOptions.Controls.Add(Me.Label63)
        Me.grpFreightRateOptions.Controls.Add(Me.Label60)
        Me.grpFreightRateOptions.Controls.Add(Me.Label62)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxNonLTLRate2)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxNonLTLRate3)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxNonLTLRate5)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxNonLTLRate4)
        Me.grpFreightRateOptions.Controls.Add(Me.Label61)
        Me.grpFreightRateOptions.Controls.Add(Me.btnCopyNonLTLFixedRates)
        Me.grpFreightRateOptions.Controls.Add(Me.Label59)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxNonLTLRate1)
        Me.grpFreightRateOptions.Controls.Add(Me.btnChangeNonLTLRatePercentage)
        Me.grpFreightRateOptions.Controls.Add(Me.Label58)
        Me.grpFreightRateOptions.Controls.Add(Me.btnChangeMinimumCost)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxMinimumCost)
        Me.grpFreightRateOptions.Controls.Add(Me.Label52)
        Me.grpFreightRateOptions.Controls.Add(Me.Label38)
        Me.grpFreightRateOptions.Controls.Add(Me.Label37)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxChangeLTLRates)
        Me.grpFreightRateOptions.Controls.Add(Me.btnDiscount_Percentage)
        Me.grpFreightRateOptions.Controls.Add(Me.btnChangeLTLRates)
        Me.grpFreightRateOptions.Controls.Add(Me.Label29)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxLTL_TL_Discount_Percentage)
        Me.grpFreightRateOptions.Controls.Add(Me.btnCopyStopCharges)
        Me.grpFreightRateOptions.Controls.Add(Me.Label26)
        Me.grpFreightRateOptions.Controls.Add(Me.Label32)
        Me.grpFreightRateOptions.Controls.Add(Me.Label28)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxRate1)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxFSC_perMile)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxRate2)
        Me.grpFreightRateOptions.Controls.Add(Me.btnFSC_perMile)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxRate3)
        Me.grpFreightRateOptions.Controls.Add(Me.Label30)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxFSC_Percent)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxRate5)
        Me.grpFreightRateOptions.Controls.Add(Me.tbxRate4)
        Me.grpFreightRateOptions.Controls.Add(Me.btnFSC_Percent)
        Me.grpFreightRateOptions.Location = New System.Drawing.Point(279, 28)
        Me.grpFreightRateOptions.Name = "grpFreightRateOptions"
        Me.grpFreightRateOptions.Size = New System.Drawing.Size(290, 464)
        Me.grpFreightRateOptions.TabIndex = 125
        Me.grpFreightRateOptions.TabStop = False
        Me.grpFreightRateOptions.Text = "Freight Rate Data Management"
        '
        'tbxLTL_TL_NMFC_Code
        '
        Me.tbxLTL_TL_NMFC_Code.BackColor = System.Drawing.SystemColors.Window
        Me.tbxLTL_TL_NMFC_Code.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLTL_TL_NMFC_Code.Location = New System.Drawing.Point(148, 236)
        Me.tbxLTL_TL_NMFC_Code.Name = "tbxLTL_TL_NMFC_Code"
        Me.tbxLTL_TL_NMFC_Code.Size = New System.Drawing.Size(51, 18)
        Me.tbxLTL_TL_NMFC_Code.TabIndex = 80
        '
        'btnCopyNMFCCode
        '
        Me.btnCopyNMFCCode.ForeColor = System.Drawing.Color.Black
        Me.btnCopyNMFCCode.Location = New System.Drawing.Point(8, 241)
        Me.btnCopyNMFCCode.Name = "btnCopyNMFCCode"
        Me.btnCopyNMFCCode.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyNMFCCode.TabIndex = 79
        Me.btnCopyNMFCCode.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(23, 240)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(96, 13)
        Me.Label70.TabIndex = 78
        Me.Label70.Text = "Copy* NMFC Code"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(262, 41)
        Me.Label66.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(14, 13)
        Me.Label66.TabIndex = 77
        Me.Label66.Text = "E"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(235, 41)
        Me.Label65.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(15, 13)
        Me.Label65.TabIndex = 76
        Me.Label65.Text = "D"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(207, 41)
        Me.Label64.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(14, 13)
        Me.Label64.TabIndex = 75
        Me.Label64.Text = "C"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(180, 41)
        Me.Label63.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(14, 13)
        Me.Label63.TabIndex = 74
        Me.Label63.Text = "B"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(154, 41)
        Me.Label60.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(14, 13)
        Me.Label60.TabIndex = 73
        Me.Label60.Text = "A"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(150, 87)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(111, 13)
        Me.Label62.TabIndex = 72
        Me.Label62.Text = "* Edit Highlighted Records Only"
        '
        'tbxNonLTLRate2
        '
        Me.tbxNonLTLRate2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxNonLTLRate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNonLTLRate2.Location = New System.Drawing.Point(176, 58)
        Me.tbxNonLTLRate2.Name = "tbxNonLTLRate2"
        Me.tbxNonLTLRate2.Size = New System.Drawing.Size(26, 19)
        Me.tbxNonLTLRate2.TabIndex = 71
        Me.tbxNonLTLRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbxNonLTLRate3
        '
        Me.tbxNonLTLRate3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxNonLTLRate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNonLTLRate3.Location = New System.Drawing.Point(202, 58)
        Me.tbxNonLTLRate3.Name = "tbxNonLTLRate3"
        Me.tbxNonLTLRate3.Size = New System.Drawing.Size(26, 19)
        Me.tbxNonLTLRate3.TabIndex = 70
        Me.tbxNonLTLRate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbxNonLTLRate5
        '
        Me.tbxNonLTLRate5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxNonLTLRate5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNonLTLRate5.Location = New System.Drawing.Point(256, 58)
        Me.tbxNonLTLRate5.Name = "tbxNonLTLRate5"
        Me.tbxNonLTLRate5.Size = New System.Drawing.Size(26, 19)
        Me.tbxNonLTLRate5.TabIndex = 68
        Me.tbxNonLTLRate5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbxNonLTLRate4
        '
        Me.tbxNonLTLRate4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxNonLTLRate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNonLTLRate4.Location = New System.Drawing.Point(230, 58)
        Me.tbxNonLTLRate4.Name = "tbxNonLTLRate4"
        Me.tbxNonLTLRate4.Size = New System.Drawing.Size(26, 19)
        Me.tbxNonLTLRate4.TabIndex = 69
        Me.tbxNonLTLRate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(24, 67)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(106, 13)
        Me.Label61.TabIndex = 67
        Me.Label61.Text = "Fixed Rates +/-  % ..."
        '
        'btnCopyNonLTLFixedRates
        '
        Me.btnCopyNonLTLFixedRates.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyNonLTLFixedRates.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopyNonLTLFixedRates.Location = New System.Drawing.Point(9, 67)
        Me.btnCopyNonLTLFixedRates.Name = "btnCopyNonLTLFixedRates"
        Me.btnCopyNonLTLFixedRates.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyNonLTLFixedRates.TabIndex = 65
        Me.btnCopyNonLTLFixedRates.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(23, 45)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(110, 13)
        Me.Label59.TabIndex = 61
        Me.Label59.Text = "Rates/mi or km +/-  %"
        '
        'tbxNonLTLRate1
        '
        Me.tbxNonLTLRate1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxNonLTLRate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxNonLTLRate1.Location = New System.Drawing.Point(148, 58)
        Me.tbxNonLTLRate1.Name = "tbxNonLTLRate1"
        Me.tbxNonLTLRate1.Size = New System.Drawing.Size(26, 19)
        Me.tbxNonLTLRate1.TabIndex = 60
        Me.tbxNonLTLRate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnChangeNonLTLRatePercentage
        '
        Me.btnChangeNonLTLRatePercentage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChangeNonLTLRatePercentage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeNonLTLRatePercentage.Location = New System.Drawing.Point(8, 45)
        Me.btnChangeNonLTLRatePercentage.Name = "btnChangeNonLTLRatePercentage"
        Me.btnChangeNonLTLRatePercentage.Size = New System.Drawing.Size(12, 12)
        Me.btnChangeNonLTLRatePercentage.TabIndex = 59
        Me.btnChangeNonLTLRatePercentage.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(7, 22)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(282, 13)
        Me.Label58.TabIndex = 58
        Me.Label58.Text = "-- Non LTL-TL Rate Adjustments  ---------------------"
        '
        'btnChangeMinimumCost
        '
        Me.btnChangeMinimumCost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChangeMinimumCost.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeMinimumCost.Location = New System.Drawing.Point(8, 350)
        Me.btnChangeMinimumCost.Name = "btnChangeMinimumCost"
        Me.btnChangeMinimumCost.Size = New System.Drawing.Size(12, 12)
        Me.btnChangeMinimumCost.TabIndex = 57
        Me.btnChangeMinimumCost.UseVisualStyleBackColor = True
        '
        'tbxMinimumCost
        '
        Me.tbxMinimumCost.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxMinimumCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxMinimumCost.Location = New System.Drawing.Point(148, 347)
        Me.tbxMinimumCost.Name = "tbxMinimumCost"
        Me.tbxMinimumCost.Size = New System.Drawing.Size(87, 19)
        Me.tbxMinimumCost.TabIndex = 56
        Me.tbxMinimumCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(23, 350)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(124, 13)
        Me.Label52.TabIndex = 55
        Me.Label52.Text = "Change Minimum Cost ..."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(7, 213)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(281, 13)
        Me.Label38.TabIndex = 54
        Me.Label38.Text = "-- LTL/TL Rate Adjustments  ---------------------------"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(23, 327)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(98, 13)
        Me.Label37.TabIndex = 53
        Me.Label37.Text = "Change Rates % ..."
        '
        'tbxChangeLTLRates
        '
        Me.tbxChangeLTLRates.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxChangeLTLRates.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxChangeLTLRates.Location = New System.Drawing.Point(148, 323)
        Me.tbxChangeLTLRates.Name = "tbxChangeLTLRates"
        Me.tbxChangeLTLRates.Size = New System.Drawing.Size(51, 19)
        Me.tbxChangeLTLRates.TabIndex = 52
        Me.tbxChangeLTLRates.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDiscount_Percentage
        '
        Me.btnDiscount_Percentage.ForeColor = System.Drawing.Color.Black
        Me.btnDiscount_Percentage.Location = New System.Drawing.Point(8, 262)
        Me.btnDiscount_Percentage.Name = "btnDiscount_Percentage"
        Me.btnDiscount_Percentage.Size = New System.Drawing.Size(12, 12)
        Me.btnDiscount_Percentage.TabIndex = 40
        Me.btnDiscount_Percentage.UseVisualStyleBackColor = True
        '
        'btnChangeLTLRates
        '
        Me.btnChangeLTLRates.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChangeLTLRates.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeLTLRates.Location = New System.Drawing.Point(8, 327)
        Me.btnChangeLTLRates.Name = "btnChangeLTLRates"
        Me.btnChangeLTLRates.Size = New System.Drawing.Size(12, 12)
        Me.btnChangeLTLRates.TabIndex = 51
        Me.btnChangeLTLRates.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(23, 260)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(110, 13)
        Me.Label29.TabIndex = 41
        Me.Label29.Text = "Copy* LTL/TL Disc %"
        '
        'tbxLTL_TL_Discount_Percentage
        '
        Me.tbxLTL_TL_Discount_Percentage.BackColor = System.Drawing.SystemColors.Window
        Me.tbxLTL_TL_Discount_Percentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLTL_TL_Discount_Percentage.Location = New System.Drawing.Point(148, 258)
        Me.tbxLTL_TL_Discount_Percentage.Name = "tbxLTL_TL_Discount_Percentage"
        Me.tbxLTL_TL_Discount_Percentage.Size = New System.Drawing.Size(51, 18)
        Me.tbxLTL_TL_Discount_Percentage.TabIndex = 42
        '
        'btnCopyStopCharges
        '
        Me.btnCopyStopCharges.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyStopCharges.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopyStopCharges.Location = New System.Drawing.Point(8, 372)
        Me.btnCopyStopCharges.Name = "btnCopyStopCharges"
        Me.btnCopyStopCharges.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyStopCharges.TabIndex = 50
        Me.btnCopyStopCharges.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(23, 303)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(125, 13)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "Copy* Fuel Surcharge/mi"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(24, 372)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(118, 13)
        Me.Label32.TabIndex = 49
        Me.Label32.Text = "Copy* TL Stop Charges"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(23, 282)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(118, 13)
        Me.Label28.TabIndex = 40
        Me.Label28.Text = "Copy* Fuel Surcharge%"
        '
        'tbxRate1
        '
        Me.tbxRate1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxRate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxRate1.Location = New System.Drawing.Point(148, 371)
        Me.tbxRate1.Name = "tbxRate1"
        Me.tbxRate1.Size = New System.Drawing.Size(26, 19)
        Me.tbxRate1.TabIndex = 48
        Me.tbxRate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbxFSC_perMile
        '
        Me.tbxFSC_perMile.BackColor = System.Drawing.SystemColors.Window
        Me.tbxFSC_perMile.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFSC_perMile.Location = New System.Drawing.Point(148, 301)
        Me.tbxFSC_perMile.Name = "tbxFSC_perMile"
        Me.tbxFSC_perMile.Size = New System.Drawing.Size(51, 18)
        Me.tbxFSC_perMile.TabIndex = 21
        '
        'tbxRate2
        '
        Me.tbxRate2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxRate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxRate2.Location = New System.Drawing.Point(176, 371)
        Me.tbxRate2.Name = "tbxRate2"
        Me.tbxRate2.Size = New System.Drawing.Size(26, 19)
        Me.tbxRate2.TabIndex = 47
        Me.tbxRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnFSC_perMile
        '
        Me.btnFSC_perMile.ForeColor = System.Drawing.Color.Black
        Me.btnFSC_perMile.Location = New System.Drawing.Point(8, 304)
        Me.btnFSC_perMile.Name = "btnFSC_perMile"
        Me.btnFSC_perMile.Size = New System.Drawing.Size(12, 12)
        Me.btnFSC_perMile.TabIndex = 20
        Me.btnFSC_perMile.UseVisualStyleBackColor = True
        '
        'tbxRate3
        '
        Me.tbxRate3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxRate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxRate3.Location = New System.Drawing.Point(202, 371)
        Me.tbxRate3.Name = "tbxRate3"
        Me.tbxRate3.Size = New System.Drawing.Size(26, 19)
        Me.tbxRate3.TabIndex = 46
        Me.tbxRate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(150, 400)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(113, 13)
        Me.Label30.TabIndex = 43
        Me.Label30.Text = "* Copy to Highlighted Rates only"
        '
        'tbxFSC_Percent
        '
        Me.tbxFSC_Percent.BackColor = System.Drawing.SystemColors.Window
        Me.tbxFSC_Percent.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFSC_Percent.Location = New System.Drawing.Point(148, 280)
        Me.tbxFSC_Percent.Name = "tbxFSC_Percent"
        Me.tbxFSC_Percent.Size = New System.Drawing.Size(51, 18)
        Me.tbxFSC_Percent.TabIndex = 18
        '
        'tbxRate5
        '
        Me.tbxRate5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxRate5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxRate5.Location = New System.Drawing.Point(256, 371)
        Me.tbxRate5.Name = "tbxRate5"
        Me.tbxRate5.Size = New System.Drawing.Size(26, 19)
        Me.tbxRate5.TabIndex = 44
        Me.tbxRate5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbxRate4
        '
        Me.tbxRate4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbxRate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxRate4.Location = New System.Drawing.Point(230, 371)
        Me.tbxRate4.Name = "tbxRate4"
        Me.tbxRate4.Size = New System.Drawing.Size(26, 19)
        Me.tbxRate4.TabIndex = 45
        Me.tbxRate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnFSC_Percent
        '
        Me.btnFSC_Percent.ForeColor = System.Drawing.Color.Black
        Me.btnFSC_Percent.Location = New System.Drawing.Point(8, 284)
        Me.btnFSC_Percent.Name = "btnFSC_Percent"
        Me.btnFSC_Percent.Size = New System.Drawing.Size(12, 12)
        Me.btnFSC_Percent.TabIndex = 17
        Me.btnFSC_Percent.UseVisualStyleBackColor = True
        '
        'grpDataManagement
        '
        Me.grpDataManagement.BackColor = System.Drawing.Color.GhostWhite
        Me.grpDataManagement.Controls.Add(Me.txtCopyLong)
        Me.grpDataManagement.Controls.Add(Me.txtCopyLat)
        Me.grpDataManagement.Controls.Add(Me.Label71)
        Me.grpDataManagement.Controls.Add(Me.btnCopyLatLong)
        Me.grpDataManagement.Controls.Add(Me.cbxTo0)
        Me.grpDataManagement.Controls.Add(Me.cbxFrom0)
        Me.grpDataManagement.Controls.Add(Me.cbxTo5)
        Me.grpDataManagement.Controls.Add(Me.cbxTo4)
        Me.grpDataManagement.Controls.Add(Me.cbxTo3)
        Me.grpDataManagement.Controls.Add(Me.cbxTo2)
        Me.grpDataManagement.Controls.Add(Me.cbxTo1)
        Me.grpDataManagement.Controls.Add(Me.cbxFrom5)
        Me.grpDataManagement.Controls.Add(Me.cbxFrom4)
        Me.grpDataManagement.Controls.Add(Me.cbxFrom3)
        Me.grpDataManagement.Controls.Add(Me.cbxFrom2)
        Me.grpDataManagement.Controls.Add(Me.cbxFrom1)
        Me.grpDataManagement.Controls.Add(Me.Label57)
        Me.grpDataManagement.Controls.Add(Me.Label56)
        Me.grpDataManagement.Controls.Add(Me.radBackhaul)
        Me.grpDataManagement.Controls.Add(Me.Label53)
        Me.grpDataManagement.Controls.Add(Me.radPickUp)
        Me.grpDataManagement.Controls.Add(Me.radDelivery)
        Me.grpDataManagement.Controls.Add(Me.btnEraseDemand)
        Me.grpDataManagement.Controls.Add(Me.Label21)
        Me.grpDataManagement.Controls.Add(Me.btnCopyStopType)
        Me.grpDataManagement.Controls.Add(Me.Label51)
        Me.grpDataManagement.Controls.Add(Me.Label23)
        Me.grpDataManagement.Controls.Add(Me.Label24)
        Me.grpDataManagement.Controls.Add(Me.Label50)
        Me.grpDataManagement.Controls.Add(Me.btnCopyTimes)
        Me.grpDataManagement.Controls.Add(Me.DateTimePicker1)
        Me.grpDataManagement.Controls.Add(Me.btnCopyDemand)
        Me.grpDataManagement.Controls.Add(Me.DateTimePicker2)
        Me.grpDataManagement.Controls.Add(Me.tbxLateDate)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveToE)
        Me.grpDataManagement.Controls.Add(Me.tbxEarlyDate)
        Me.grpDataManagement.Controls.Add(Me.btnCopyDates)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveToD)
        Me.grpDataManagement.Controls.Add(Me.tbxCopyRegion)
        Me.grpDataManagement.Controls.Add(Me.tbxLateTime)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveToC)
        Me.grpDataManagement.Controls.Add(Me.Label25)
        Me.grpDataManagement.Controls.Add(Me.tbxEarlyTime)
        Me.grpDataManagement.Controls.Add(Me.cbxMovetoB)
        Me.grpDataManagement.Controls.Add(Me.btnCopyRegionCode)
        Me.grpDataManagement.Controls.Add(Me.Label34)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveToA)
        Me.grpDataManagement.Controls.Add(Me.Label49)
        Me.grpDataManagement.Controls.Add(Me.btnMoveXtoY)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveE)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveA)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveB)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveD)
        Me.grpDataManagement.Controls.Add(Me.cbxMoveC)
        Me.grpDataManagement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpDataManagement.Location = New System.Drawing.Point(3, 28)
        Me.grpDataManagement.Name = "grpDataManagement"
        Me.grpDataManagement.Size = New System.Drawing.Size(270, 464)
        Me.grpDataManagement.TabIndex = 124
        Me.grpDataManagement.TabStop = False
        Me.grpDataManagement.Text = "Data Management"
        '
        'txtCopyLong
        '
        Me.txtCopyLong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCopyLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCopyLong.Location = New System.Drawing.Point(190, 47)
        Me.txtCopyLong.Name = "txtCopyLong"
        Me.txtCopyLong.Size = New System.Drawing.Size(75, 18)
        Me.txtCopyLong.TabIndex = 83
        Me.txtCopyLong.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCopyLat
        '
        Me.txtCopyLat.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCopyLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCopyLat.Location = New System.Drawing.Point(122, 47)
        Me.txtCopyLat.Name = "txtCopyLat"
        Me.txtCopyLat.Size = New System.Drawing.Size(66, 18)
        Me.txtCopyLat.TabIndex = 82
        Me.txtCopyLat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(19, 49)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(82, 13)
        Me.Label71.TabIndex = 81
        Me.Label71.Text = "Copy* Lat/Long"
        '
        'btnCopyLatLong
        '
        Me.btnCopyLatLong.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopyLatLong.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCopyLatLong.Location = New System.Drawing.Point(4, 50)
        Me.btnCopyLatLong.Name = "btnCopyLatLong"
        Me.btnCopyLatLong.Size = New System.Drawing.Size(12, 12)
        Me.btnCopyLatLong.TabIndex = 80
        Me.btnCopyLatLong.UseVisualStyleBackColor = True
        '
        'cbxTo0
        '
        Me.cbxTo0.AutoSize = True
        Me.cbxTo0.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTo0.Location = New System.Drawing.Point(234, 354)
        Me.cbxTo0.Name = "cbxTo0"
        Me.cbxTo0.Size = New System.Drawing.Size(32, 17)
        Me.cbxTo0.TabIndex = 70
        Me.cbxTo0.Text = "0"
        Me.cbxTo0.UseVisualStyleBackColor = True
        '
        'cbxFrom0
        '
        Me.cbxFrom0.AutoSize = True
        Me.cbxFrom0.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFrom0.Location = New System.Drawing.Point(202, 354)
        Me.cbxFrom0.Name = "cbxFrom0"
        Me.cbxFrom0.Size = New System.Drawing.Size(32, 17)
        Me.cbxFrom0.TabIndex = 79
        Me.cbxFrom0.Text = "0"
        Me.cbxFrom0.UseVisualStyleBackColor = True
        '
        'cbxTo5
        '
        Me.cbxTo5.AutoSize = True
        Me.cbxTo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTo5.Location = New System.Drawing.Point(234, 335)
        Me.cbxTo5.Name = "cbxTo5"
        Me.cbxTo5.Size = New System.Drawing.Size(32, 17)
        Me.cbxTo5.TabIndex = 78
        Me.cbxTo5.Text = "5"
        Me.cbxTo5.UseVisualStyleBackColor = True
        '
        'cbxTo4
        '
        Me.cbxTo4.AutoSize = True
        Me.cbxTo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTo4.Location = New System.Drawing.Point(234, 318)
        Me.cbxTo4.Name = "cbxTo4"
        Me.cbxTo4.Size = New System.Drawing.Size(32, 17)
        Me.cbxTo4.TabIndex = 77
        Me.cbxTo4.Text = "4"
        Me.cbxTo4.UseVisualStyleBackColor = True
        '
        'cbxTo3
        '
        Me.cbxTo3.AutoSize = True
        Me.cbxTo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTo3.Location = New System.Drawing.Point(234, 300)
        Me.cbxTo3.Name = "cbxTo3"
        Me.cbxTo3.Size = New System.Drawing.Size(32, 17)
        Me.cbxTo3.TabIndex = 76
        Me.cbxTo3.Text = "3"
        Me.cbxTo3.UseVisualStyleBackColor = True
        '
        'cbxTo2
        '
        Me.cbxTo2.AutoSize = True
        Me.cbxTo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTo2.Location = New System.Drawing.Point(234, 282)
        Me.cbxTo2.Name = "cbxTo2"
        Me.cbxTo2.Size = New System.Drawing.Size(32, 17)
        Me.cbxTo2.TabIndex = 75
        Me.cbxTo2.Text = "2"
        Me.cbxTo2.UseVisualStyleBackColor = True
        '
        'cbxTo1
        '
        Me.cbxTo1.AutoSize = True
        Me.cbxTo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTo1.Location = New System.Drawing.Point(234, 263)
        Me.cbxTo1.Name = "cbxTo1"
        Me.cbxTo1.Size = New System.Drawing.Size(32, 17)
        Me.cbxTo1.TabIndex = 74
        Me.cbxTo1.Text = "1"
        Me.cbxTo1.UseVisualStyleBackColor = True
        '
        'cbxFrom5
        '
        Me.cbxFrom5.AutoSize = True
        Me.cbxFrom5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFrom5.Location = New System.Drawing.Point(202, 335)
        Me.cbxFrom5.Name = "cbxFrom5"
        Me.cbxFrom5.Size = New System.Drawing.Size(32, 17)
        Me.cbxFrom5.TabIndex = 73
        Me.cbxFrom5.Text = "5"
        Me.cbxFrom5.UseVisualStyleBackColor = True
        '
        'cbxFrom4
        '
        Me.cbxFrom4.AutoSize = True
        Me.cbxFrom4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFrom4.Location = New System.Drawing.Point(202, 318)
        Me.cbxFrom4.Name = "cbxFrom4"
        Me.cbxFrom4.Size = New System.Drawing.Size(32, 17)
        Me.cbxFrom4.TabIndex = 72
        Me.cbxFrom4.Text = "4"
        Me.cbxFrom4.UseVisualStyleBackColor = True
        '
        'cbxFrom3
        '
        Me.cbxFrom3.AutoSize = True
        Me.cbxFrom3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFrom3.Location = New System.Drawing.Point(202, 300)
        Me.cbxFrom3.Name = "cbxFrom3"
        Me.cbxFrom3.Size = New System.Drawing.Size(32, 17)
        Me.cbxFrom3.TabIndex = 71
        Me.cbxFrom3.Text = "3"
        Me.cbxFrom3.UseVisualStyleBackColor = True
        '
        'cbxFrom2
        '
        Me.cbxFrom2.AutoSize = True
        Me.cbxFrom2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFrom2.Location = New System.Drawing.Point(202, 282)
        Me.cbxFrom2.Name = "cbxFrom2"
        Me.cbxFrom2.Size = New System.Drawing.Size(32, 17)
        Me.cbxFrom2.TabIndex = 70
        Me.cbxFrom2.Text = "2"
        Me.cbxFrom2.UseVisualStyleBackColor = True
        '
        'cbxFrom1
        '
        Me.cbxFrom1.AutoSize = True
        Me.cbxFrom1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFrom1.Location = New System.Drawing.Point(202, 263)
        Me.cbxFrom1.Name = "cbxFrom1"
        Me.cbxFrom1.Size = New System.Drawing.Size(32, 17)
        Me.cbxFrom1.TabIndex = 69
        Me.cbxFrom1.Text = "1"
        Me.cbxFrom1.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(9, 213)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(258, 13)
        Me.Label57.TabIndex = 68
        Me.Label57.Text = "-- Demand Data  --- Products -----Groups -----"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(116, 178)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(150, 13)
        Me.Label56.TabIndex = 67
        Me.Label56.Text = "* Copy to Highlighted or Selected Sites only"
        '
        'radBackhaul
        '
        Me.radBackhaul.AutoSize = True
        Me.radBackhaul.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radBackhaul.Location = New System.Drawing.Point(206, 153)
        Me.radBackhaul.Name = "radBackhaul"
        Me.radBackhaul.Size = New System.Drawing.Size(61, 16)
        Me.radBackhaul.TabIndex = 39
        Me.radBackhaul.TabStop = True
        Me.radBackhaul.Text = "Backhaul"
        Me.radBackhaul.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(18, 264)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(80, 13)
        Me.Label53.TabIndex = 66
        Me.Label53.Text = "Move Demand "
        '
        'radPickUp
        '
        Me.radPickUp.AutoSize = True
        Me.radPickUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPickUp.Location = New System.Drawing.Point(151, 153)
        Me.radPickUp.Name = "radPickUp"
        Me.radPickUp.Size = New System.Drawing.Size(53, 16)
        Me.radPickUp.TabIndex = 38
        Me.radPickUp.TabStop = True
        Me.radPickUp.Text = "PickUp"
        Me.radPickUp.UseVisualStyleBackColor = True
        '
        'radDelivery
        '
        Me.radDelivery.AutoSize = True
        Me.radDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDelivery.Location = New System.Drawing.Point(92, 153)
        Me.radDelivery.Name = "radDelivery"
        Me.radDelivery.Size = New System.Drawing.Size(58, 16)
        Me.radDelivery.TabIndex = 37
        Me.radDelivery.TabStop = True
        Me.radDelivery.Text = "Delivery"
        Me.radDelivery.UseVisualStyleBackColor = True
        '
        'btnEraseDemand
        '
        Me.btnEraseDemand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEraseDemand.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEraseDemand.Location = New System.Drawing.Point(3, 313)
        Me.btnEraseDemand.Name = "btnEraseDemand"
        Me.btnEraseDemand.Size = New System.Drawing.Size(12, 12)
        Me.btnEraseDemand.TabIndex = 65
        Me.btnEraseDemand.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEraseDemand.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnEraseDemand.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(17, 153)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 13)
    End Sub
End Class
