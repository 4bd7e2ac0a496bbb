Partial Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatifAnalysis))
        '
        'tbxVariableRate
        '
        Me.tbxVariableRate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxVariableRate.Location = New System.Drawing.Point(24, 275)
        Me.tbxVariableRate.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxVariableRate.Name = "tbxVariableRate"
        Me.tbxVariableRate.Size = New System.Drawing.Size(88, 22)
        Me.tbxVariableRate.TabIndex = 21
        Me.tbxVariableRate.Text = "0"
        '
        'lblFixedCost
        '
        Me.lblFixedCost.AutoSize = True
        Me.lblFixedCost.BackColor = System.Drawing.Color.Transparent
        Me.lblFixedCost.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixedCost.ForeColor = System.Drawing.Color.White
        Me.lblFixedCost.Location = New System.Drawing.Point(22, 310)
        Me.lblFixedCost.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFixedCost.Name = "lblFixedCost"
        Me.lblFixedCost.Size = New System.Drawing.Size(70, 14)
        Me.lblFixedCost.TabIndex = 20
        Me.lblFixedCost.Text = "Fixed Cost"
        '
        'lblCapacity
        '
        Me.lblCapacity.AutoSize = True
        Me.lblCapacity.BackColor = System.Drawing.Color.Transparent
        Me.lblCapacity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapacity.ForeColor = System.Drawing.Color.White
        Me.lblCapacity.Location = New System.Drawing.Point(20, 201)
        Me.lblCapacity.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCapacity.Name = "lblCapacity"
        Me.lblCapacity.Size = New System.Drawing.Size(59, 14)
        Me.lblCapacity.TabIndex = 19
        Me.lblCapacity.Text = "Capacity"
        '
        'tbxFixedCost
        '
        Me.tbxFixedCost.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxFixedCost.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFixedCost.Location = New System.Drawing.Point(24, 328)
        Me.tbxFixedCost.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxFixedCost.Name = "tbxFixedCost"
        Me.tbxFixedCost.Size = New System.Drawing.Size(88, 22)
        Me.tbxFixedCost.TabIndex = 18
        Me.tbxFixedCost.Text = "0"
        '
        'tbxCapacity
        '
        Me.tbxCapacity.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxCapacity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCapacity.Location = New System.Drawing.Point(22, 218)
        Me.tbxCapacity.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxCapacity.Name = "tbxCapacity"
        Me.tbxCapacity.Size = New System.Drawing.Size(90, 22)
        Me.tbxCapacity.TabIndex = 17
        Me.tbxCapacity.Text = "Unlimited"
        '
        'btnAddSite
        '
        Me.btnAddSite.BackColor = System.Drawing.Color.LightGreen
        Me.btnAddSite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSite.Location = New System.Drawing.Point(26, 422)
        Me.btnAddSite.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAddSite.Name = "btnAddSite"
        Me.btnAddSite.Size = New System.Drawing.Size(58, 44)
        Me.btnAddSite.TabIndex = 16
        Me.btnAddSite.Text = "Save Site"
        Me.btnAddSite.UseVisualStyleBackColor = False
        Me.btnAddSite.Visible = False
        '
        'lblLatitude
        '
        Me.lblLatitude.AutoSize = True
        Me.lblLatitude.BackColor = System.Drawing.Color.Transparent
        Me.lblLatitude.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLatitude.ForeColor = System.Drawing.Color.White
        Me.lblLatitude.Location = New System.Drawing.Point(23, 360)
        Me.lblLatitude.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLatitude.Name = "lblLatitude"
        Me.lblLatitude.Size = New System.Drawing.Size(59, 14)
        Me.lblLatitude.TabIndex = 13
        Me.lblLatitude.Text = "Latitude"
        '
        'lblLongitude
        '
        Me.lblLongitude.AutoSize = True
        Me.lblLongitude.BackColor = System.Drawing.Color.Transparent
        Me.lblLongitude.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLongitude.ForeColor = System.Drawing.Color.White
        Me.lblLongitude.Location = New System.Drawing.Point(117, 360)
        Me.lblLongitude.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(70, 14)
        Me.lblLongitude.TabIndex = 12
        Me.lblLongitude.Text = "Longitude"
        '
        'tbxLongitude
        '
        Me.tbxLongitude.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxLongitude.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLongitude.Location = New System.Drawing.Point(117, 380)
        Me.tbxLongitude.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxLongitude.Name = "tbxLongitude"
        Me.tbxLongitude.Size = New System.Drawing.Size(90, 22)
        Me.tbxLongitude.TabIndex = 11
        '
        'tbxLatitude
        '
        Me.tbxLatitude.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxLatitude.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLatitude.Location = New System.Drawing.Point(24, 380)
        Me.tbxLatitude.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxLatitude.Name = "tbxLatitude"
        Me.tbxLatitude.Size = New System.Drawing.Size(88, 22)
        Me.tbxLatitude.TabIndex = 10
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Transparent
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Location = New System.Drawing.Point(3, 1)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(220, 19)
        Me.Panel13.TabIndex = 9
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(2, 0)
        Me.Label46.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(196, 18)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "Distribution Facility Data"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(20, 97)
        Me.Label45.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(31, 14)
        Me.Label45.TabIndex = 7
        Me.Label45.Text = "City"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(155, 98)
        Me.Label44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(41, 14)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "State"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(20, 149)
        Me.Label43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(75, 14)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Labor Rate"
        '
        'tbxCity
        '
        Me.tbxCity.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxCity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCity.Location = New System.Drawing.Point(20, 115)
        Me.tbxCity.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxCity.Name = "tbxCity"
        Me.tbxCity.Size = New System.Drawing.Size(132, 22)
        Me.tbxCity.TabIndex = 4
        '
        'tbxState
        '
        Me.tbxState.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxState.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxState.Location = New System.Drawing.Point(156, 115)
        Me.tbxState.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxState.Name = "tbxState"
        Me.tbxState.Size = New System.Drawing.Size(48, 22)
        Me.tbxState.TabIndex = 3
        '
        'tbxLaborRate
        '
        Me.tbxLaborRate.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxLaborRate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLaborRate.Location = New System.Drawing.Point(20, 166)
        Me.tbxLaborRate.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxLaborRate.Name = "tbxLaborRate"
        Me.tbxLaborRate.Size = New System.Drawing.Size(92, 22)
        Me.tbxLaborRate.TabIndex = 2
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(17, 47)
        Me.Label42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(48, 14)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "Facility"
        '
        'tbxFacilityName
        '
        Me.tbxFacilityName.BackColor = System.Drawing.SystemColors.Menu
        Me.tbxFacilityName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFacilityName.Location = New System.Drawing.Point(20, 66)
        Me.tbxFacilityName.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxFacilityName.Name = "tbxFacilityName"
        Me.tbxFacilityName.Size = New System.Drawing.Size(183, 22)
        Me.tbxFacilityName.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.BackgroundImage = CType(resources.GetObject("GroupBox2.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.PictureBox25)
        Me.GroupBox2.Controls.Add(Me.CheckBox25)
        Me.GroupBox2.Controls.Add(Me.PictureBox9)
        Me.GroupBox2.Controls.Add(Me.CheckBox9)
        Me.GroupBox2.Controls.Add(Me.PictureBox0)
        Me.GroupBox2.Controls.Add(Me.PictureBox57)
        Me.GroupBox2.Controls.Add(Me.CheckBox57)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.CheckBox0)
        Me.GroupBox2.Controls.Add(Me.PictureBox53)
        Me.GroupBox2.Controls.Add(Me.btnClearAddDCs)
        Me.GroupBox2.Controls.Add(Me.Panel11)
        Me.GroupBox2.Controls.Add(Me.PictureBox60)
        Me.GroupBox2.Controls.Add(Me.btnShowMyDCs)
        Me.GroupBox2.Controls.Add(Me.CheckBox60)
        Me.GroupBox2.Controls.Add(Me.btnShowAllDCs)
        Me.GroupBox2.Controls.Add(Me.PictureBox51)
        Me.GroupBox2.Controls.Add(Me.CheckBox51)
        Me.GroupBox2.Controls.Add(Me.PictureBox41)
        Me.GroupBox2.Controls.Add(Me.CheckBox41)
        Me.GroupBox2.Controls.Add(Me.PictureBox30)
        Me.GroupBox2.Controls.Add(Me.CheckBox30)
        Me.GroupBox2.Controls.Add(Me.btnCloseSelectDCs)
        Me.GroupBox2.Controls.Add(Me.PictureBox14)
        Me.GroupBox2.Controls.Add(Me.CheckBox14)
        Me.GroupBox2.Controls.Add(Me.PictureBox21)
        Me.GroupBox2.Controls.Add(Me.CheckBox21)
        Me.GroupBox2.Controls.Add(Me.PictureBox58)
        Me.GroupBox2.Controls.Add(Me.CheckBox58)
        Me.GroupBox2.Controls.Add(Me.PictureBox56)
        Me.GroupBox2.Controls.Add(Me.CheckBox56)
        Me.GroupBox2.Controls.Add(Me.PictureBox54)
        Me.GroupBox2.Controls.Add(Me.CheckBox54)
        Me.GroupBox2.Controls.Add(Me.CheckBox53)
        Me.GroupBox2.Controls.Add(Me.PictureBox52)
        Me.GroupBox2.Controls.Add(Me.CheckBox52)
        Me.GroupBox2.Controls.Add(Me.PictureBox50)
        Me.GroupBox2.Controls.Add(Me.CheckBox50)
        Me.GroupBox2.Controls.Add(Me.PictureBox49)
        Me.GroupBox2.Controls.Add(Me.CheckBox49)
        Me.GroupBox2.Controls.Add(Me.PictureBox48)
        Me.GroupBox2.Controls.Add(Me.CheckBox48)
        Me.GroupBox2.Controls.Add(Me.PictureBox47)
        Me.GroupBox2.Controls.Add(Me.CheckBox47)
        Me.GroupBox2.Controls.Add(Me.PictureBox46)
        Me.GroupBox2.Controls.Add(Me.CheckBox46)
        Me.GroupBox2.Controls.Add(Me.PictureBox44)
        Me.GroupBox2.Controls.Add(Me.CheckBox44)
        Me.GroupBox2.Controls.Add(Me.PictureBox43)
        Me.GroupBox2.Controls.Add(Me.CheckBox43)
        Me.GroupBox2.Controls.Add(Me.PictureBox40)
        Me.GroupBox2.Controls.Add(Me.CheckBox40)
        Me.GroupBox2.Controls.Add(Me.PictureBox39)
        Me.GroupBox2.Controls.Add(Me.CheckBox39)
        Me.GroupBox2.Controls.Add(Me.PictureBox38)
        Me.GroupBox2.Controls.Add(Me.CheckBox38)
        Me.GroupBox2.Controls.Add(Me.PictureBox37)
        Me.GroupBox2.Controls.Add(Me.CheckBox37)
        Me.GroupBox2.Controls.Add(Me.PictureBox36)
        Me.GroupBox2.Controls.Add(Me.CheckBox36)
        Me.GroupBox2.Controls.Add(Me.PictureBox35)
        Me.GroupBox2.Controls.Add(Me.CheckBox35)
        Me.GroupBox2.Controls.Add(Me.PictureBox34)
        Me.GroupBox2.Controls.Add(Me.CheckBox34)
        Me.GroupBox2.Controls.Add(Me.PictureBox33)
        Me.GroupBox2.Controls.Add(Me.CheckBox33)
        Me.GroupBox2.Controls.Add(Me.PictureBox32)
        Me.GroupBox2.Controls.Add(Me.CheckBox32)
        Me.GroupBox2.Controls.Add(Me.PictureBox31)
        Me.GroupBox2.Controls.Add(Me.CheckBox31)
        Me.GroupBox2.Controls.Add(Me.PictureBox29)
        Me.GroupBox2.Controls.Add(Me.CheckBox29)
        Me.GroupBox2.Controls.Add(Me.PictureBox28)
        Me.GroupBox2.Controls.Add(Me.CheckBox28)
        Me.GroupBox2.Controls.Add(Me.PictureBox27)
        Me.GroupBox2.Controls.Add(Me.CheckBox27)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.PictureBox24)
        Me.GroupBox2.Controls.Add(Me.CheckBox24)
        Me.GroupBox2.Controls.Add(Me.PictureBox12)
        Me.GroupBox2.Controls.Add(Me.PictureBox23)
        Me.GroupBox2.Controls.Add(Me.CheckBox23)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.PictureBox20)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.PictureBox5)
        Me.GroupBox2.Controls.Add(Me.PictureBox6)
        Me.GroupBox2.Controls.Add(Me.PictureBox8)
        Me.GroupBox2.Controls.Add(Me.PictureBox22)
        Me.GroupBox2.Controls.Add(Me.PictureBox15)
        Me.GroupBox2.Controls.Add(Me.PictureBox17)
        Me.GroupBox2.Controls.Add(Me.PictureBox19)
        Me.GroupBox2.Controls.Add(Me.PictureBox18)
        Me.GroupBox2.Controls.Add(Me.PictureBox7)
        Me.GroupBox2.Controls.Add(Me.PictureBox16)
        Me.GroupBox2.Controls.Add(Me.PictureBox13)
        Me.GroupBox2.Controls.Add(Me.PictureBox11)
        Me.GroupBox2.Controls.Add(Me.PictureBox10)
        Me.GroupBox2.Controls.Add(Me.CheckBox22)
        Me.GroupBox2.Controls.Add(Me.CheckBox20)
        Me.GroupBox2.Controls.Add(Me.CheckBox19)
        Me.GroupBox2.Controls.Add(Me.CheckBox18)
        Me.GroupBox2.Controls.Add(Me.CheckBox17)
        Me.GroupBox2.Controls.Add(Me.CheckBox16)
        Me.GroupBox2.Controls.Add(Me.CheckBox15)
        Me.GroupBox2.Controls.Add(Me.CheckBox13)
        Me.GroupBox2.Controls.Add(Me.CheckBox12)
        Me.GroupBox2.Controls.Add(Me.CheckBox11)
        Me.GroupBox2.Controls.Add(Me.CheckBox10)
        Me.GroupBox2.Controls.Add(Me.CheckBox8)
        Me.GroupBox2.Controls.Add(Me.CheckBox7)
        Me.GroupBox2.Controls.Add(Me.CheckBox6)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox2.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(889, 547)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SITE SELECTION . . . CLICK TO SELECT, ADD or DESELECT DCs (Locations are approximate)"
        '
        'PictureBox25
        '
        Me.PictureBox25.BackgroundImage = CType(resources.GetObject("PictureBox25.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox25.Location = New System.Drawing.Point(544, 299)
        Me.PictureBox25.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox25.TabIndex = 45
        Me.PictureBox25.TabStop = False
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox25.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox25.Location = New System.Drawing.Point(549, 308)
        Me.CheckBox25.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox25.Size = New System.Drawing.Size(64, 14)
        Me.CheckBox25.TabIndex = 44
        Me.CheckBox25.Text = "Ashland KY"
        Me.CheckBox25.UseVisualStyleBackColor = False
        Me.CheckBox25.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = CType(resources.GetObject("PictureBox9.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox9.Location = New System.Drawing.Point(686, 235)
        Me.PictureBox9.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox9.TabIndex = 25
        Me.PictureBox9.TabStop = False
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox9.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.Location = New System.Drawing.Point(692, 249)
        Me.CheckBox9.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(70, 14)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.Text = "Allentown PA"
        Me.CheckBox9.UseVisualStyleBackColor = False
        Me.CheckBox9.Visible = False
        '
        'PictureBox0
        '
        Me.PictureBox0.BackgroundImage = CType(resources.GetObject("PictureBox0.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox0.Location = New System.Drawing.Point(480, 486)
        Me.PictureBox0.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox0.Name = "PictureBox0"
        Me.PictureBox0.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox0.TabIndex = 132
        Me.PictureBox0.TabStop = False
        Me.PictureBox0.Visible = False
        '
        'PictureBox57
        '
        Me.PictureBox57.BackgroundImage = CType(resources.GetObject("PictureBox57.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox57.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox57.Location = New System.Drawing.Point(466, 282)
        Me.PictureBox57.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox57.Name = "PictureBox57"
        Me.PictureBox57.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox57.TabIndex = 103
        Me.PictureBox57.TabStop = False
        '
        'CheckBox57
        '
        Me.CheckBox57.AutoSize = True
        Me.CheckBox57.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox57.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox57.Location = New System.Drawing.Point(470, 288)
        Me.CheckBox57.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox57.Name = "CheckBox57"
        Me.CheckBox57.Size = New System.Drawing.Size(86, 14)
        Me.CheckBox57.TabIndex = 102
        Me.CheckBox57.Text = "Independence MO"
        Me.CheckBox57.UseVisualStyleBackColor = False
        Me.CheckBox57.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(160, 335)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox2.TabIndex = 39
        Me.PictureBox2.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(163, 340)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(79, 14)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Los Angeles CA"
        Me.CheckBox2.UseVisualStyleBackColor = False
        Me.CheckBox2.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label41.Location = New System.Drawing.Point(782, 313)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(79, 13)
        Me.Label41.TabIndex = 133
        Me.Label41.Text = "New York Area"
        '
        'CheckBox0
        '
        Me.CheckBox0.AutoSize = True
        Me.CheckBox0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox0.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox0.Location = New System.Drawing.Point(487, 490)
        Me.CheckBox0.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox0.Name = "CheckBox0"
        Me.CheckBox0.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox0.TabIndex = 134
        Me.CheckBox0.UseVisualStyleBackColor = False
        Me.CheckBox0.Visible = False
        '
        'PictureBox53
        '
        Me.PictureBox53.BackgroundImage = CType(resources.GetObject("PictureBox53.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox53.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox53.Location = New System.Drawing.Point(181, 347)
        Me.PictureBox53.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox53.Name = "PictureBox53"
        Me.PictureBox53.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox53.TabIndex = 97
        Me.PictureBox53.TabStop = False
        '
        'btnClearAddDCs
        '
        Me.btnClearAddDCs.BackColor = System.Drawing.Color.White
        Me.btnClearAddDCs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClearAddDCs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAddDCs.Location = New System.Drawing.Point(754, -1)
        Me.btnClearAddDCs.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearAddDCs.Name = "btnClearAddDCs"
        Me.btnClearAddDCs.Size = New System.Drawing.Size(115, 19)
        Me.btnClearAddDCs.TabIndex = 123
        Me.btnClearAddDCs.Text = "Clear Selected DCs"
        Me.btnClearAddDCs.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel11.Controls.Add(Me.Label40)
        Me.Panel11.Controls.Add(Me.PbxShowMyDCs)
        Me.Panel11.Controls.Add(Me.Label27)
        Me.Panel11.Controls.Add(Me.PbxClearAddDCs)
        Me.Panel11.Controls.Add(Me.PbxShowSelectedDCs)
        Me.Panel11.Controls.Add(Me.Label39)
        Me.Panel11.Location = New System.Drawing.Point(722, 427)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(162, 85)
        Me.Panel11.TabIndex = 132
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Lucida Console", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(33, 65)
        Me.Label40.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(99, 8)
        Me.Label40.TabIndex = 131
        Me.Label40.Text = "Available DCs - ADD"
        '
        'PbxShowMyDCs
        '
        Me.PbxShowMyDCs.BackgroundImage = CType(resources.GetObject("PbxShowMyDCs.BackgroundImage"), System.Drawing.Image)
        Me.PbxShowMyDCs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PbxShowMyDCs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PbxShowMyDCs.Location = New System.Drawing.Point(9, 4)
        Me.PbxShowMyDCs.Margin = New System.Windows.Forms.Padding(2)
        Me.PbxShowMyDCs.Name = "PbxShowMyDCs"
        Me.PbxShowMyDCs.Size = New System.Drawing.Size(20, 22)
        Me.PbxShowMyDCs.TabIndex = 126
        Me.PbxShowMyDCs.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Console", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(33, 10)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(124, 8)
        Me.Label27.TabIndex = 127
        Me.Label27.Text = "My DCs - CLICK TO SELECT"
        '
        'PbxClearAddDCs
        '
        Me.PbxClearAddDCs.BackgroundImage = CType(resources.GetObject("PbxClearAddDCs.BackgroundImage"), System.Drawing.Image)
        Me.PbxClearAddDCs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PbxClearAddDCs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PbxClearAddDCs.Location = New System.Drawing.Point(10, 58)
        Me.PbxClearAddDCs.Margin = New System.Windows.Forms.Padding(2)
        Me.PbxClearAddDCs.Name = "PbxClearAddDCs"
        Me.PbxClearAddDCs.Size = New System.Drawing.Size(20, 22)
        Me.PbxClearAddDCs.TabIndex = 130
        Me.PbxClearAddDCs.TabStop = False
        '
        'PbxShowSelectedDCs
        '
        Me.PbxShowSelectedDCs.BackgroundImage = CType(resources.GetObject("PbxShowSelectedDCs.BackgroundImage"), System.Drawing.Image)
        Me.PbxShowSelectedDCs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PbxShowSelectedDCs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PbxShowSelectedDCs.Location = New System.Drawing.Point(9, 32)
        Me.PbxShowSelectedDCs.Margin = New System.Windows.Forms.Padding(2)
        Me.PbxShowSelectedDCs.Name = "PbxShowSelectedDCs"
        Me.PbxShowSelectedDCs.Size = New System.Drawing.Size(20, 22)
        Me.PbxShowSelectedDCs.TabIndex = 128
        Me.PbxShowSelectedDCs.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Lucida Console", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(34, 36)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(114, 8)
        Me.Label39.TabIndex = 129
        Me.Label39.Text = "Selected DCs- UNSELECT"
        '
        'PictureBox60
        '
        Me.PictureBox60.BackgroundImage = CType(resources.GetObject("PictureBox60.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox60.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox60.Location = New System.Drawing.Point(535, 279)
        Me.PictureBox60.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox60.Name = "PictureBox60"
        Me.PictureBox60.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox60.TabIndex = 125
        Me.PictureBox60.TabStop = False
        '
        'btnShowMyDCs
        '
        Me.btnShowMyDCs.BackColor = System.Drawing.Color.White
        Me.btnShowMyDCs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShowMyDCs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowMyDCs.Location = New System.Drawing.Point(637, 0)
        Me.btnShowMyDCs.Margin = New System.Windows.Forms.Padding(2)
        Me.btnShowMyDCs.Name = "btnShowMyDCs"
        Me.btnShowMyDCs.Size = New System.Drawing.Size(114, 19)
        Me.btnShowMyDCs.TabIndex = 20
        Me.btnShowMyDCs.Text = "Show My DCs"
        Me.btnShowMyDCs.UseVisualStyleBackColor = False
        '
        'CheckBox60
        '
        Me.CheckBox60.AutoSize = True
        Me.CheckBox60.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox60.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox60.Location = New System.Drawing.Point(540, 283)
        Me.CheckBox60.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox60.Name = "CheckBox60"
        Me.CheckBox60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox60.Size = New System.Drawing.Size(78, 14)
        Me.CheckBox60.TabIndex = 124
        Me.CheckBox60.Text = "Bloomington IN"
        Me.CheckBox60.UseVisualStyleBackColor = False
        Me.CheckBox60.Visible = False
        '
        'btnShowAllDCs
        '
        Me.btnShowAllDCs.BackColor = System.Drawing.Color.White
        Me.btnShowAllDCs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShowAllDCs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllDCs.Location = New System.Drawing.Point(502, 0)
        Me.btnShowAllDCs.Margin = New System.Windows.Forms.Padding(2)
        Me.btnShowAllDCs.Name = "btnShowAllDCs"
        Me.btnShowAllDCs.Size = New System.Drawing.Size(132, 19)
        Me.btnShowAllDCs.TabIndex = 21
        Me.btnShowAllDCs.Text = "Load All Available DCs"
        Me.btnShowAllDCs.UseVisualStyleBackColor = False
        '
        'PictureBox51
        '
        Me.PictureBox51.BackgroundImage = CType(resources.GetObject("PictureBox51.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox51.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox51.Location = New System.Drawing.Point(450, 268)
        Me.PictureBox51.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox51.Name = "PictureBox51"
        Me.PictureBox51.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox51.TabIndex = 93
        Me.PictureBox51.TabStop = False
        '
        'CheckBox51
        '
        Me.CheckBox51.AutoSize = True
        Me.CheckBox51.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox51.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox51.Location = New System.Drawing.Point(456, 273)
        Me.CheckBox51.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Size = New System.Drawing.Size(78, 14)
        Me.CheckBox51.TabIndex = 92
        Me.CheckBox51.Text = "Kansas City KS"
        Me.CheckBox51.UseVisualStyleBackColor = False
        Me.CheckBox51.Visible = False
        '
        'PictureBox41
        '
        Me.PictureBox41.BackgroundImage = CType(resources.GetObject("PictureBox41.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox41.Location = New System.Drawing.Point(497, 265)
        Me.PictureBox41.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox41.TabIndex = 77
        Me.PictureBox41.TabStop = False
        '
        'CheckBox41
        '
        Me.CheckBox41.AutoSize = True
        Me.CheckBox41.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox41.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox41.Location = New System.Drawing.Point(502, 266)
        Me.CheckBox41.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Size = New System.Drawing.Size(77, 14)
        Me.CheckBox41.TabIndex = 76
        Me.CheckBox41.Text = "Saint Louis MO"
        Me.CheckBox41.UseVisualStyleBackColor = False
        Me.CheckBox41.Visible = False
        '
        'PictureBox30
        '
        Me.PictureBox30.BackgroundImage = CType(resources.GetObject("PictureBox30.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox30.Location = New System.Drawing.Point(550, 268)
        Me.PictureBox30.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox30.TabIndex = 57
        Me.PictureBox30.TabStop = False
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox30.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox30.Location = New System.Drawing.Point(553, 275)
        Me.CheckBox30.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox30.Size = New System.Drawing.Size(76, 14)
        Me.CheckBox30.TabIndex = 56
        Me.CheckBox30.Text = "Indianapolis IN"
        Me.CheckBox30.UseVisualStyleBackColor = False
        Me.CheckBox30.Visible = False
        '
        'btnCloseSelectDCs
        '
        Me.btnCloseSelectDCs.BackColor = System.Drawing.Color.Red
        Me.btnCloseSelectDCs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCloseSelectDCs.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseSelectDCs.ForeColor = System.Drawing.Color.White
        Me.btnCloseSelectDCs.Location = New System.Drawing.Point(872, 0)
        Me.btnCloseSelectDCs.Name = "btnCloseSelectDCs"
        Me.btnCloseSelectDCs.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCloseSelectDCs.Size = New System.Drawing.Size(17, 17)
        Me.btnCloseSelectDCs.TabIndex = 122
        Me.btnCloseSelectDCs.Text = "X"
        Me.btnCloseSelectDCs.UseVisualStyleBackColor = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackgroundImage = CType(resources.GetObject("PictureBox14.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox14.Location = New System.Drawing.Point(519, 245)
        Me.PictureBox14.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox14.TabIndex = 25
        Me.PictureBox14.TabStop = False
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox14.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox14.Location = New System.Drawing.Point(521, 248)
        Me.CheckBox14.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox14.Size = New System.Drawing.Size(77, 14)
        Me.CheckBox14.TabIndex = 13
        Me.CheckBox14.Text = "Bloomington IL"
        Me.CheckBox14.UseVisualStyleBackColor = False
        Me.CheckBox14.Visible = False
        '
        'PictureBox21
        '
        Me.PictureBox21.BackgroundImage = CType(resources.GetObject("PictureBox21.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox21.Location = New System.Drawing.Point(518, 411)
        Me.PictureBox21.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox21.TabIndex = 33
        Me.PictureBox21.TabStop = False
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox21.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox21.Location = New System.Drawing.Point(522, 415)
        Me.CheckBox21.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(81, 14)
        Me.CheckBox21.TabIndex = 22
        Me.CheckBox21.Text = "New Orleans LA"
        Me.CheckBox21.UseVisualStyleBackColor = False
        Me.CheckBox21.Visible = False
        '
        'PictureBox58
        '
        Me.PictureBox58.BackgroundImage = CType(resources.GetObject("PictureBox58.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox58.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox58.Location = New System.Drawing.Point(146, 233)
        Me.PictureBox58.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox58.Name = "PictureBox58"
        Me.PictureBox58.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox58.TabIndex = 105
        Me.PictureBox58.TabStop = False
        '
        'CheckBox58
        '
        Me.CheckBox58.AutoSize = True
        Me.CheckBox58.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox58.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox58.Location = New System.Drawing.Point(150, 240)
        Me.CheckBox58.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox58.Name = "CheckBox58"
        Me.CheckBox58.Size = New System.Drawing.Size(68, 14)
        Me.CheckBox58.TabIndex = 104
        Me.CheckBox58.Text = "Roseville CA"
        Me.CheckBox58.UseVisualStyleBackColor = False
        Me.CheckBox58.Visible = False
        '
        'PictureBox56
        '
        Me.PictureBox56.BackgroundImage = CType(resources.GetObject("PictureBox56.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox56.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox56.Location = New System.Drawing.Point(254, 262)
        Me.PictureBox56.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox56.Name = "PictureBox56"
        Me.PictureBox56.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox56.TabIndex = 101
        Me.PictureBox56.TabStop = False
        '
        'CheckBox56
        '
        Me.CheckBox56.AutoSize = True
        Me.CheckBox56.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox56.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox56.Location = New System.Drawing.Point(256, 268)
        Me.CheckBox56.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox56.Name = "CheckBox56"
        Me.CheckBox56.Size = New System.Drawing.Size(56, 14)
        Me.CheckBox56.TabIndex = 100
        Me.CheckBox56.Text = "Provo UT"
        Me.CheckBox56.UseVisualStyleBackColor = False
        Me.CheckBox56.Visible = False
        '
        'PictureBox54
        '
        Me.PictureBox54.BackgroundImage = CType(resources.GetObject("PictureBox54.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox54.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox54.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox54.Location = New System.Drawing.Point(488, 206)
        Me.PictureBox54.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox54.Name = "PictureBox54"
        Me.PictureBox54.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox54.TabIndex = 99
        Me.PictureBox54.TabStop = False
        '
        'CheckBox54
        '
        Me.CheckBox54.AutoSize = True
        Me.CheckBox54.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox54.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox54.Location = New System.Drawing.Point(490, 210)
        Me.CheckBox54.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.Size = New System.Drawing.Size(81, 14)
        Me.CheckBox54.TabIndex = 98
        Me.CheckBox54.Text = "Cedar Rapids IA"
        Me.CheckBox54.UseVisualStyleBackColor = False
        Me.CheckBox54.Visible = False
        '
        'CheckBox53
        '
        Me.CheckBox53.AutoSize = True
        Me.CheckBox53.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox53.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox53.Location = New System.Drawing.Point(187, 354)
        Me.CheckBox53.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox53.Name = "CheckBox53"
        Me.CheckBox53.Size = New System.Drawing.Size(67, 14)
        Me.CheckBox53.TabIndex = 96
        Me.CheckBox53.Text = "Fullerton CA"
        Me.CheckBox53.UseVisualStyleBackColor = False
        Me.CheckBox53.Visible = False
        '
        'PictureBox52
        '
        Me.PictureBox52.BackgroundImage = CType(resources.GetObject("PictureBox52.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox52.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox52.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox52.Location = New System.Drawing.Point(312, 260)
        Me.PictureBox52.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox52.Name = "PictureBox52"
        Me.PictureBox52.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox52.TabIndex = 95
        Me.PictureBox52.TabStop = False
        '
        'CheckBox52
        '
        Me.CheckBox52.AutoSize = True
        Me.CheckBox52.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox52.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox52.Location = New System.Drawing.Point(316, 268)
        Me.CheckBox52.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox52.TabIndex = 94
        Me.CheckBox52.Text = "Lakewood CO"
        Me.CheckBox52.UseVisualStyleBackColor = False
        Me.CheckBox52.Visible = False
        '
        'PictureBox50
        '
        Me.PictureBox50.BackgroundImage = CType(resources.GetObject("PictureBox50.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox50.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox50.Location = New System.Drawing.Point(728, 209)
        Me.PictureBox50.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox50.Name = "PictureBox50"
        Me.PictureBox50.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox50.TabIndex = 91
        Me.PictureBox50.TabStop = False
        '
        'CheckBox50
        '
        Me.CheckBox50.AutoSize = True
        Me.CheckBox50.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox50.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox50.Location = New System.Drawing.Point(736, 211)
        Me.CheckBox50.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Size = New System.Drawing.Size(74, 14)
        Me.CheckBox50.TabIndex = 90
        Me.CheckBox50.Text = "Springfield MA"
        Me.CheckBox50.UseVisualStyleBackColor = False
        Me.CheckBox50.Visible = False
        '
        'PictureBox49
        '
        Me.PictureBox49.BackgroundImage = CType(resources.GetObject("PictureBox49.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox49.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox49.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox49.Location = New System.Drawing.Point(564, 405)
        Me.PictureBox49.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox49.Name = "PictureBox49"
        Me.PictureBox49.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox49.TabIndex = 89
        Me.PictureBox49.TabStop = False
        '
        'CheckBox49
        '
        Me.CheckBox49.AutoSize = True
        Me.CheckBox49.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox49.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox49.Location = New System.Drawing.Point(570, 414)
        Me.CheckBox49.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Size = New System.Drawing.Size(76, 14)
        Me.CheckBox49.TabIndex = 88
        Me.CheckBox49.Text = "Tallahassee FL"
        Me.CheckBox49.UseVisualStyleBackColor = False
        Me.CheckBox49.Visible = False
        '
        'PictureBox48
        '
        Me.PictureBox48.BackgroundImage = CType(resources.GetObject("PictureBox48.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox48.Location = New System.Drawing.Point(198, 273)
        Me.PictureBox48.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox48.TabIndex = 87
        Me.PictureBox48.TabStop = False
        '
        'CheckBox48
        '
        Me.CheckBox48.AutoSize = True
        Me.CheckBox48.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox48.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox48.Location = New System.Drawing.Point(202, 275)
        Me.CheckBox48.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Size = New System.Drawing.Size(54, 14)
        Me.CheckBox48.TabIndex = 86
        Me.CheckBox48.Text = "Reno NV"
        Me.CheckBox48.UseVisualStyleBackColor = False
        Me.CheckBox48.Visible = False
        '
        'PictureBox47
        '
        Me.PictureBox47.BackgroundImage = CType(resources.GetObject("PictureBox47.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox47.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox47.Location = New System.Drawing.Point(644, 320)
        Me.PictureBox47.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox47.Name = "PictureBox47"
        Me.PictureBox47.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox47.TabIndex = 85
        Me.PictureBox47.TabStop = False
        '
        'CheckBox47
        '
        Me.CheckBox47.AutoSize = True
        Me.CheckBox47.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox47.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox47.Location = New System.Drawing.Point(648, 328)
        Me.CheckBox47.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Size = New System.Drawing.Size(89, 14)
        Me.CheckBox47.TabIndex = 84
        Me.CheckBox47.Text = "Winston-Salem NC"
        Me.CheckBox47.UseVisualStyleBackColor = False
        Me.CheckBox47.Visible = False
        '
        'PictureBox46
        '
        Me.PictureBox46.BackgroundImage = CType(resources.GetObject("PictureBox46.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox46.Location = New System.Drawing.Point(553, 356)
        Me.PictureBox46.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox46.Name = "PictureBox46"
        Me.PictureBox46.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox46.TabIndex = 83
        Me.PictureBox46.TabStop = False
        '
        'CheckBox46
        '
        Me.CheckBox46.AutoSize = True
        Me.CheckBox46.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox46.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox46.Location = New System.Drawing.Point(556, 362)
        Me.CheckBox46.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Size = New System.Drawing.Size(78, 14)
        Me.CheckBox46.TabIndex = 82
        Me.CheckBox46.Text = "Birmingham AL"
        Me.CheckBox46.UseVisualStyleBackColor = False
        Me.CheckBox46.Visible = False
        '
        'PictureBox44
        '
        Me.PictureBox44.BackgroundImage = CType(resources.GetObject("PictureBox44.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox44.Location = New System.Drawing.Point(661, 313)
        Me.PictureBox44.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox44.TabIndex = 81
        Me.PictureBox44.TabStop = False
        '
        'CheckBox44
        '
        Me.CheckBox44.AutoSize = True
        Me.CheckBox44.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox44.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox44.Location = New System.Drawing.Point(667, 318)
        Me.CheckBox44.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Size = New System.Drawing.Size(76, 14)
        Me.CheckBox44.TabIndex = 80
        Me.CheckBox44.Text = "Greensboro NC"
        Me.CheckBox44.UseVisualStyleBackColor = False
        Me.CheckBox44.Visible = False
        '
        'PictureBox43
        '
        Me.PictureBox43.BackgroundImage = CType(resources.GetObject("PictureBox43.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox43.Location = New System.Drawing.Point(560, 290)
        Me.PictureBox43.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox43.TabIndex = 79
        Me.PictureBox43.TabStop = False
        '
        'CheckBox43
        '
        Me.CheckBox43.AutoSize = True
        Me.CheckBox43.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox43.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox43.Location = New System.Drawing.Point(564, 297)
        Me.CheckBox43.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox43.Size = New System.Drawing.Size(70, 14)
        Me.CheckBox43.TabIndex = 78
        Me.CheckBox43.Text = "Lexington KY"
        Me.CheckBox43.UseVisualStyleBackColor = False
        Me.CheckBox43.Visible = False
        '
        'PictureBox40
        '
        Me.PictureBox40.BackgroundImage = CType(resources.GetObject("PictureBox40.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox40.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox40.Location = New System.Drawing.Point(430, 294)
        Me.PictureBox40.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox40.TabIndex = 75
        Me.PictureBox40.TabStop = False
        '
        'CheckBox40
        '
        Me.CheckBox40.AutoSize = True
        Me.CheckBox40.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox40.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox40.Location = New System.Drawing.Point(434, 302)
        Me.CheckBox40.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.Size = New System.Drawing.Size(62, 14)
        Me.CheckBox40.TabIndex = 74
        Me.CheckBox40.Text = "Wichita KS"
        Me.CheckBox40.UseVisualStyleBackColor = False
        Me.CheckBox40.Visible = False
        '
        'PictureBox39
        '
        Me.PictureBox39.BackgroundImage = CType(resources.GetObject("PictureBox39.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox39.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox39.Location = New System.Drawing.Point(631, 458)
        Me.PictureBox39.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox39.TabIndex = 73
        Me.PictureBox39.TabStop = False
        '
        'CheckBox39
        '
        Me.CheckBox39.AutoSize = True
        Me.CheckBox39.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox39.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox39.Location = New System.Drawing.Point(636, 465)
        Me.CheckBox39.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Size = New System.Drawing.Size(56, 14)
        Me.CheckBox39.TabIndex = 72
        Me.CheckBox39.Text = "Miami FL"
        Me.CheckBox39.UseVisualStyleBackColor = False
        Me.CheckBox39.Visible = False
        '
        'PictureBox38
        '
        Me.PictureBox38.BackgroundImage = CType(resources.GetObject("PictureBox38.BackgroundImage"), System.Drawing.Image)
    End Sub

End Class
