Partial Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatifAnalysis))
        Me.PictureBox232.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox232.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox232.Location = New System.Drawing.Point(421, 309)
        Me.PictureBox232.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox232.Name = "PictureBox232"
        Me.PictureBox232.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox232.TabIndex = 75
        Me.PictureBox232.TabStop = False
        '
        'CheckBox232
        '
        Me.CheckBox232.AutoSize = True
        Me.CheckBox232.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox232.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox232.Location = New System.Drawing.Point(424, 312)
        Me.CheckBox232.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox232.Name = "CheckBox232"
        Me.CheckBox232.Size = New System.Drawing.Size(58, 14)
        Me.CheckBox232.TabIndex = 74
        Me.CheckBox232.Text = "Milan ITA"
        Me.CheckBox232.UseVisualStyleBackColor = False
        Me.CheckBox232.Visible = False
        '
        'PictureBox244
        '
        Me.PictureBox244.BackgroundImage = CType(resources.GetObject("PictureBox244.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox244.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox244.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox244.Location = New System.Drawing.Point(496, 477)
        Me.PictureBox244.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox244.Name = "PictureBox244"
        Me.PictureBox244.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox244.TabIndex = 73
        Me.PictureBox244.TabStop = False
        '
        'CheckBox244
        '
        Me.CheckBox244.AutoSize = True
        Me.CheckBox244.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox244.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox244.Location = New System.Drawing.Point(502, 477)
        Me.CheckBox244.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox244.Name = "CheckBox244"
        Me.CheckBox244.Size = New System.Drawing.Size(68, 14)
        Me.CheckBox244.TabIndex = 72
        Me.CheckBox244.Text = "Palermo ITA"
        Me.CheckBox244.UseVisualStyleBackColor = False
        Me.CheckBox244.Visible = False
        '
        'CheckBox219
        '
        Me.CheckBox219.AutoSize = True
        Me.CheckBox219.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox219.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox219.Location = New System.Drawing.Point(401, 158)
        Me.CheckBox219.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox219.Name = "CheckBox219"
        Me.CheckBox219.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox219.Size = New System.Drawing.Size(75, 14)
        Me.CheckBox219.TabIndex = 70
        Me.CheckBox219.Text = "Dortmund GER"
        Me.CheckBox219.UseVisualStyleBackColor = False
        Me.CheckBox219.Visible = False
        '
        'PictureBox240
        '
        Me.PictureBox240.BackgroundImage = CType(resources.GetObject("PictureBox240.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox240.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox240.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox240.Location = New System.Drawing.Point(151, 493)
        Me.PictureBox240.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox240.Name = "PictureBox240"
        Me.PictureBox240.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox240.TabIndex = 69
        Me.PictureBox240.TabStop = False
        '
        'CheckBox240
        '
        Me.CheckBox240.AutoSize = True
        Me.CheckBox240.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox240.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox240.Location = New System.Drawing.Point(155, 493)
        Me.CheckBox240.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox240.Name = "CheckBox240"
        Me.CheckBox240.Size = New System.Drawing.Size(62, 14)
        Me.CheckBox240.TabIndex = 68
        Me.CheckBox240.Text = "Sevilla SPA"
        Me.CheckBox240.UseVisualStyleBackColor = False
        Me.CheckBox240.Visible = False
        '
        'PictureBox237
        '
        Me.PictureBox237.BackgroundImage = CType(resources.GetObject("PictureBox237.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox237.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox237.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox237.Location = New System.Drawing.Point(248, 472)
        Me.PictureBox237.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox237.Name = "PictureBox237"
        Me.PictureBox237.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox237.TabIndex = 67
        Me.PictureBox237.TabStop = False
        '
        'CheckBox237
        '
        Me.CheckBox237.AutoSize = True
        Me.CheckBox237.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox237.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox237.Location = New System.Drawing.Point(252, 473)
        Me.CheckBox237.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox237.Name = "CheckBox237"
        Me.CheckBox237.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox237.TabIndex = 66
        Me.CheckBox237.Text = "Valencia SPA"
        Me.CheckBox237.UseVisualStyleBackColor = False
        Me.CheckBox237.Visible = False
        '
        'PictureBox204
        '
        Me.PictureBox204.BackgroundImage = CType(resources.GetObject("PictureBox204.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox204.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox204.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox204.Location = New System.Drawing.Point(146, 102)
        Me.PictureBox204.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox204.Name = "PictureBox204"
        Me.PictureBox204.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox204.TabIndex = 65
        Me.PictureBox204.TabStop = False
        '
        'CheckBox201
        '
        Me.CheckBox201.AutoSize = True
        Me.CheckBox201.BackColor = System.Drawing.Color.AliceBlue
        Me.CheckBox201.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox201.Location = New System.Drawing.Point(205, 27)
        Me.CheckBox201.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox201.Name = "CheckBox201"
        Me.CheckBox201.Size = New System.Drawing.Size(74, 14)
        Me.CheckBox201.TabIndex = 64
        Me.CheckBox201.Text = "Edinburgh SCT"
        Me.CheckBox201.UseVisualStyleBackColor = False
        Me.CheckBox201.Visible = False
        '
        'PictureBox256
        '
        Me.PictureBox256.BackgroundImage = CType(resources.GetObject("PictureBox256.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox256.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox256.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox256.Location = New System.Drawing.Point(587, 349)
        Me.PictureBox256.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox256.Name = "PictureBox256"
        Me.PictureBox256.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox256.TabIndex = 61
        Me.PictureBox256.TabStop = False
        '
        'CheckBox256
        '
        Me.CheckBox256.AutoSize = True
        Me.CheckBox256.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox256.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox256.Location = New System.Drawing.Point(532, 353)
        Me.CheckBox256.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox256.Name = "CheckBox256"
        Me.CheckBox256.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox256.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox256.TabIndex = 60
        Me.CheckBox256.Text = "Sarajevo BIH"
        Me.CheckBox256.UseVisualStyleBackColor = False
        Me.CheckBox256.Visible = False
        '
        'CheckBox204
        '
        Me.CheckBox204.AutoSize = True
        Me.CheckBox204.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox204.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox204.Location = New System.Drawing.Point(103, 103)
        Me.CheckBox204.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox204.Name = "CheckBox204"
        Me.CheckBox204.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox204.Size = New System.Drawing.Size(60, 14)
        Me.CheckBox204.TabIndex = 58
        Me.CheckBox204.Text = "Dublin IRL"
        Me.CheckBox204.UseVisualStyleBackColor = False
        Me.CheckBox204.Visible = False
        '
        'PictureBox214
        '
        Me.PictureBox214.BackgroundImage = CType(resources.GetObject("PictureBox214.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox214.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox214.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox214.Location = New System.Drawing.Point(415, 112)
        Me.PictureBox214.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox214.Name = "PictureBox214"
        Me.PictureBox214.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox214.TabIndex = 55
        Me.PictureBox214.TabStop = False
        '
        'CheckBox214
        '
        Me.CheckBox214.AutoSize = True
        Me.CheckBox214.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox214.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox214.Location = New System.Drawing.Point(364, 118)
        Me.CheckBox214.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox214.Name = "CheckBox214"
        Me.CheckBox214.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox214.Size = New System.Drawing.Size(68, 14)
        Me.CheckBox214.TabIndex = 54
        Me.CheckBox214.Text = "Bremen GER"
        Me.CheckBox214.UseVisualStyleBackColor = False
        Me.CheckBox214.Visible = False
        '
        'PictureBox230
        '
        Me.PictureBox230.BackgroundImage = CType(resources.GetObject("PictureBox230.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox230.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox230.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox230.Location = New System.Drawing.Point(343, 302)
        Me.PictureBox230.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox230.Name = "PictureBox230"
        Me.PictureBox230.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox230.TabIndex = 53
        Me.PictureBox230.TabStop = False
        '
        'CheckBox230
        '
        Me.CheckBox230.AutoSize = True
        Me.CheckBox230.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox230.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox230.Location = New System.Drawing.Point(303, 306)
        Me.CheckBox230.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox230.Name = "CheckBox230"
        Me.CheckBox230.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox230.Size = New System.Drawing.Size(57, 14)
        Me.CheckBox230.TabIndex = 52
        Me.CheckBox230.Text = "Lyon FRA"
        Me.CheckBox230.UseVisualStyleBackColor = False
        Me.CheckBox230.Visible = False
        '
        'PictureBox252
        '
        Me.PictureBox252.BackgroundImage = CType(resources.GetObject("PictureBox252.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox252.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox252.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox252.Location = New System.Drawing.Point(599, 258)
        Me.PictureBox252.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox252.Name = "PictureBox252"
        Me.PictureBox252.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox252.TabIndex = 50
        Me.PictureBox252.TabStop = False
        '
        'CheckBox252
        '
        Me.CheckBox252.AutoSize = True
        Me.CheckBox252.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox252.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox252.Location = New System.Drawing.Point(603, 258)
        Me.CheckBox252.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox252.Name = "CheckBox252"
        Me.CheckBox252.Size = New System.Drawing.Size(74, 14)
        Me.CheckBox252.TabIndex = 51
        Me.CheckBox252.Text = "Budapest HUN"
        Me.CheckBox252.UseVisualStyleBackColor = False
        Me.CheckBox252.Visible = False
        '
        'PictureBox235
        '
        Me.PictureBox235.BackgroundImage = CType(resources.GetObject("PictureBox235.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox235.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox235.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox235.Location = New System.Drawing.Point(283, 354)
        Me.PictureBox235.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox235.Name = "PictureBox235"
        Me.PictureBox235.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox235.TabIndex = 48
        Me.PictureBox235.TabStop = False
        '
        'CheckBox235
        '
        Me.CheckBox235.AutoSize = True
        Me.CheckBox235.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox235.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox235.Location = New System.Drawing.Point(286, 353)
        Me.CheckBox235.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox235.Name = "CheckBox235"
        Me.CheckBox235.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox235.TabIndex = 49
        Me.CheckBox235.Text = "Toulouse FRA"
        Me.CheckBox235.UseVisualStyleBackColor = False
        Me.CheckBox235.Visible = False
        '
        'PictureBox229
        '
        Me.PictureBox229.BackgroundImage = CType(resources.GetObject("PictureBox229.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox229.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox229.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox229.Location = New System.Drawing.Point(465, 242)
        Me.PictureBox229.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox229.Name = "PictureBox229"
        Me.PictureBox229.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox229.TabIndex = 43
        Me.PictureBox229.TabStop = False
        '
        'CheckBox229
        '
        Me.CheckBox229.AutoSize = True
        Me.CheckBox229.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox229.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox229.Location = New System.Drawing.Point(470, 250)
        Me.CheckBox229.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox229.Name = "CheckBox229"
        Me.CheckBox229.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox229.Size = New System.Drawing.Size(65, 14)
        Me.CheckBox229.TabIndex = 42
        Me.CheckBox229.Text = "Munich GER"
        Me.CheckBox229.UseVisualStyleBackColor = False
        Me.CheckBox229.Visible = False
        '
        'PictureBox255
        '
        Me.PictureBox255.BackgroundImage = CType(resources.GetObject("PictureBox255.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox255.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox255.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox255.Location = New System.Drawing.Point(624, 326)
        Me.PictureBox255.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox255.Name = "PictureBox255"
        Me.PictureBox255.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox255.TabIndex = 41
        Me.PictureBox255.TabStop = False
        '
        'CheckBox247
        '
        Me.CheckBox247.AutoSize = True
        Me.CheckBox247.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox247.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox247.Location = New System.Drawing.Point(507, 170)
        Me.CheckBox247.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox247.Name = "CheckBox247"
        Me.CheckBox247.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox247.TabIndex = 40
        Me.CheckBox247.Text = "Dresden GER"
        Me.CheckBox247.UseVisualStyleBackColor = False
        Me.CheckBox247.Visible = False
        '
        'PictureBox202
        '
        Me.PictureBox202.BackgroundImage = CType(resources.GetObject("PictureBox202.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox202.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox202.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox202.Location = New System.Drawing.Point(181, 27)
        Me.PictureBox202.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox202.Name = "PictureBox202"
        Me.PictureBox202.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox202.TabIndex = 25
        Me.PictureBox202.TabStop = False
        '
        'PictureBox241
        '
        Me.PictureBox241.BackgroundImage = CType(resources.GetObject("PictureBox241.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox241.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox241.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox241.Location = New System.Drawing.Point(178, 506)
        Me.PictureBox241.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox241.Name = "PictureBox241"
        Me.PictureBox241.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox241.TabIndex = 25
        Me.PictureBox241.TabStop = False
        '
        'PictureBox261
        '
        Me.PictureBox261.BackgroundImage = CType(resources.GetObject("PictureBox261.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox261.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox261.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox261.Location = New System.Drawing.Point(256, 151)
        Me.PictureBox261.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox261.Name = "PictureBox261"
        Me.PictureBox261.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox261.TabIndex = 37
        Me.PictureBox261.TabStop = False
        '
        'PictureBox234
        '
        Me.PictureBox234.BackgroundImage = CType(resources.GetObject("PictureBox234.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox234.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox234.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox234.Location = New System.Drawing.Point(354, 360)
        Me.PictureBox234.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox234.Name = "PictureBox234"
        Me.PictureBox234.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox234.TabIndex = 36
        Me.PictureBox234.TabStop = False
        '
        'PictureBox242
        '
        Me.PictureBox242.BackgroundImage = CType(resources.GetObject("PictureBox242.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox242.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox242.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox242.Location = New System.Drawing.Point(481, 393)
        Me.PictureBox242.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox242.Name = "PictureBox242"
        Me.PictureBox242.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox242.TabIndex = 35
        Me.PictureBox242.TabStop = False
        '
        'PictureBox233
        '
        Me.PictureBox233.BackgroundImage = CType(resources.GetObject("PictureBox233.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox233.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox233.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox233.Location = New System.Drawing.Point(417, 335)
        Me.PictureBox233.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox233.Name = "PictureBox233"
        Me.PictureBox233.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox233.TabIndex = 34
        Me.PictureBox233.TabStop = False
        '
        'PictureBox257
        '
        Me.PictureBox257.BackgroundImage = CType(resources.GetObject("PictureBox257.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox257.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox257.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox257.Location = New System.Drawing.Point(620, 383)
        Me.PictureBox257.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox257.Name = "PictureBox257"
        Me.PictureBox257.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox257.TabIndex = 25
        Me.PictureBox257.TabStop = False
        '
        'PictureBox258
        '
        Me.PictureBox258.BackgroundImage = CType(resources.GetObject("PictureBox258.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox258.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox258.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox258.Location = New System.Drawing.Point(612, 406)
        Me.PictureBox258.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox258.Name = "PictureBox258"
        Me.PictureBox258.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox258.TabIndex = 32
        Me.PictureBox258.TabStop = False
        '
        'PictureBox210
        '
        Me.PictureBox210.BackgroundImage = CType(resources.GetObject("PictureBox210.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox210.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox210.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox210.Location = New System.Drawing.Point(211, 155)
        Me.PictureBox210.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox210.Name = "PictureBox210"
        Me.PictureBox210.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox210.TabIndex = 31
        Me.PictureBox210.TabStop = False
        '
        'PictureBox222
        '
        Me.PictureBox222.BackgroundImage = CType(resources.GetObject("PictureBox222.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox222.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox222.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox222.Location = New System.Drawing.Point(337, 159)
        Me.PictureBox222.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox222.Name = "PictureBox222"
        Me.PictureBox222.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox222.TabIndex = 30
        Me.PictureBox222.TabStop = False
        '
        'PictureBox254
        '
        Me.PictureBox254.BackgroundImage = CType(resources.GetObject("PictureBox254.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox254.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox254.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox254.Location = New System.Drawing.Point(544, 301)
        Me.PictureBox254.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox254.Name = "PictureBox254"
        Me.PictureBox254.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox254.TabIndex = 29
        Me.PictureBox254.TabStop = False
        '
        'PictureBox250
        '
        Me.PictureBox250.BackgroundImage = CType(resources.GetObject("PictureBox250.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox250.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox250.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox250.Location = New System.Drawing.Point(550, 240)
        Me.PictureBox250.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox250.Name = "PictureBox250"
        Me.PictureBox250.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox250.TabIndex = 27
        Me.PictureBox250.TabStop = False
        '
        'PictureBox219
        '
        Me.PictureBox219.BackgroundImage = CType(resources.GetObject("PictureBox219.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox219.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox219.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox219.Location = New System.Drawing.Point(384, 155)
        Me.PictureBox219.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox219.Name = "PictureBox219"
        Me.PictureBox219.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox219.TabIndex = 26
        Me.PictureBox219.TabStop = False
        '
        'PictureBox205
        '
        Me.PictureBox205.BackgroundImage = CType(resources.GetObject("PictureBox205.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox205.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox205.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox205.Location = New System.Drawing.Point(218, 95)
        Me.PictureBox205.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox205.Name = "PictureBox205"
        Me.PictureBox205.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox205.TabIndex = 25
        Me.PictureBox205.TabStop = False
        '
        'CheckBox258
        '
        Me.CheckBox258.AutoSize = True
        Me.CheckBox258.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox258.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox258.Location = New System.Drawing.Point(616, 409)
        Me.CheckBox258.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox258.Name = "CheckBox258"
        Me.CheckBox258.Size = New System.Drawing.Size(63, 14)
        Me.CheckBox258.TabIndex = 23
        Me.CheckBox258.Text = "Tirana ALB"
        Me.CheckBox258.UseVisualStyleBackColor = False
        Me.CheckBox258.Visible = False
        '
        'CheckBox261
        '
        Me.CheckBox261.AutoSize = True
        Me.CheckBox261.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox261.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox261.Location = New System.Drawing.Point(261, 151)
        Me.CheckBox261.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox261.Name = "CheckBox261"
        Me.CheckBox261.Size = New System.Drawing.Size(66, 14)
        Me.CheckBox261.TabIndex = 19
        Me.CheckBox261.Text = "London GBR"
        Me.CheckBox261.UseVisualStyleBackColor = False
        Me.CheckBox261.Visible = False
        '
        'CheckBox254
        '
        Me.CheckBox254.AutoSize = True
        Me.CheckBox254.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox254.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox254.Location = New System.Drawing.Point(550, 305)
        Me.CheckBox254.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox254.Name = "CheckBox254"
        Me.CheckBox254.Size = New System.Drawing.Size(65, 14)
        Me.CheckBox254.TabIndex = 18
        Me.CheckBox254.Text = "Zagreb HRV"
        Me.CheckBox254.UseVisualStyleBackColor = False
        Me.CheckBox254.Visible = False
        '
        'CheckBox227
        '
        Me.CheckBox227.AutoSize = True
        Me.CheckBox227.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox227.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox227.Location = New System.Drawing.Point(366, 233)
        Me.CheckBox227.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox227.Name = "CheckBox227"
        Me.CheckBox227.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox227.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox227.TabIndex = 17
        Me.CheckBox227.Text = "Stuttgart GER"
        Me.CheckBox227.UseVisualStyleBackColor = False
        Me.CheckBox227.Visible = False
        '
        'CheckBox218
        '
        Me.CheckBox218.AutoSize = True
        Me.CheckBox218.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox218.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox218.Location = New System.Drawing.Point(403, 150)
        Me.CheckBox218.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox218.Name = "CheckBox218"
        Me.CheckBox218.Size = New System.Drawing.Size(71, 14)
        Me.CheckBox218.TabIndex = 16
        Me.CheckBox218.Text = "Duisburg GER"
        Me.CheckBox218.UseVisualStyleBackColor = False
        Me.CheckBox218.Visible = False
        '
        'CheckBox220
        '
        Me.CheckBox220.AutoSize = True
        Me.CheckBox220.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox220.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox220.Location = New System.Drawing.Point(391, 174)
        Me.CheckBox220.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox220.Name = "CheckBox220"
        Me.CheckBox220.Size = New System.Drawing.Size(68, 14)
        Me.CheckBox220.TabIndex = 15
        Me.CheckBox220.Text = "Cologne GER"
        Me.CheckBox220.UseVisualStyleBackColor = False
        Me.CheckBox220.Visible = False
        '
        'CheckBox210
        '
        Me.CheckBox210.AutoSize = True
        Me.CheckBox210.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox210.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox210.Location = New System.Drawing.Point(166, 157)
        Me.CheckBox210.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox210.Name = "CheckBox210"
        Me.CheckBox210.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox210.Size = New System.Drawing.Size(65, 14)
        Me.CheckBox210.TabIndex = 14
        Me.CheckBox210.Text = "Bristol GBR"
        Me.CheckBox210.UseVisualStyleBackColor = False
        Me.CheckBox210.Visible = False
        '
        'CheckBox251
        '
        Me.CheckBox251.AutoSize = True
        Me.CheckBox251.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox251.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox251.Location = New System.Drawing.Point(495, 270)
        Me.CheckBox251.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox251.Name = "CheckBox251"
        Me.CheckBox251.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox251.Size = New System.Drawing.Size(58, 14)
        Me.CheckBox251.TabIndex = 12
        Me.CheckBox251.Text = "Graz AUT"
        Me.CheckBox251.UseVisualStyleBackColor = False
        Me.CheckBox251.Visible = False
        '
        'CheckBox255
        '
        Me.CheckBox255.AutoSize = True
        Me.CheckBox255.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox255.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox255.Location = New System.Drawing.Point(627, 326)
        Me.CheckBox255.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox255.Name = "CheckBox255"
        Me.CheckBox255.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox255.TabIndex = 11
        Me.CheckBox255.Text = "Belgrade YUG"
        Me.CheckBox255.UseVisualStyleBackColor = False
        Me.CheckBox255.Visible = False
        '
        'CheckBox222
        '
        Me.CheckBox222.AutoSize = True
        Me.CheckBox222.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox222.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox222.Location = New System.Drawing.Point(298, 163)
        Me.CheckBox222.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox222.Name = "CheckBox222"
        Me.CheckBox222.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox222.Size = New System.Drawing.Size(53, 14)
        Me.CheckBox222.TabIndex = 10
        Me.CheckBox222.Text = "Antwerp"
        Me.CheckBox222.UseVisualStyleBackColor = False
        Me.CheckBox222.Visible = False
        '
        'CheckBox205
        '
        Me.CheckBox205.AutoSize = True
        Me.CheckBox205.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox205.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox205.Location = New System.Drawing.Point(169, 94)
        Me.CheckBox205.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox205.Name = "CheckBox205"
        Me.CheckBox205.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox205.Size = New System.Drawing.Size(82, 14)
        Me.CheckBox205.TabIndex = 9
        Me.CheckBox205.Text = "Manchester GBR"
        Me.CheckBox205.UseVisualStyleBackColor = False
        Me.CheckBox205.Visible = False
        '
        'CheckBox257
        '
        Me.CheckBox257.AutoSize = True
        Me.CheckBox257.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox257.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox257.Location = New System.Drawing.Point(625, 383)
        Me.CheckBox257.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox257.Name = "CheckBox257"
        Me.CheckBox257.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox257.Size = New System.Drawing.Size(66, 14)
        Me.CheckBox257.TabIndex = 7
        Me.CheckBox257.Text = "Kosovo SRB"
        Me.CheckBox257.UseVisualStyleBackColor = False
        Me.CheckBox257.Visible = False
        '
        'CheckBox250
        '
        Me.CheckBox250.AutoSize = True
        Me.CheckBox250.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox250.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox250.Location = New System.Drawing.Point(554, 240)
        Me.CheckBox250.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox250.Name = "CheckBox250"
        Me.CheckBox250.Size = New System.Drawing.Size(65, 14)
        Me.CheckBox250.TabIndex = 6
        Me.CheckBox250.Text = "Vienna AUT"
        Me.CheckBox250.UseVisualStyleBackColor = False
        Me.CheckBox250.Visible = False
        '
        'CheckBox233
        '
        Me.CheckBox233.AutoSize = True
        Me.CheckBox233.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox233.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox233.Location = New System.Drawing.Point(421, 338)
        Me.CheckBox233.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox233.Name = "CheckBox233"
        Me.CheckBox233.Size = New System.Drawing.Size(61, 14)
        Me.CheckBox233.TabIndex = 5
        Me.CheckBox233.Text = "Genoa ITA"
        Me.CheckBox233.UseVisualStyleBackColor = False
        Me.CheckBox233.Visible = False
        '
        'CheckBox242
        '
        Me.CheckBox242.AutoSize = True
        Me.CheckBox242.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox242.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox242.Location = New System.Drawing.Point(485, 394)
        Me.CheckBox242.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox242.Name = "CheckBox242"
        Me.CheckBox242.Size = New System.Drawing.Size(60, 14)
        Me.CheckBox242.TabIndex = 4
        Me.CheckBox242.Text = "Rome ITA"
        Me.CheckBox242.UseVisualStyleBackColor = False
        Me.CheckBox242.Visible = False
        '
        'CheckBox202
        '
        Me.CheckBox202.AutoSize = True
        Me.CheckBox202.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox202.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox202.Location = New System.Drawing.Point(129, 31)
        Me.CheckBox202.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox202.Name = "CheckBox202"
        Me.CheckBox202.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox202.Size = New System.Drawing.Size(70, 14)
        Me.CheckBox202.TabIndex = 3
        Me.CheckBox202.Text = "Glasgow SCT"
        Me.CheckBox202.UseVisualStyleBackColor = False
        Me.CheckBox202.Visible = False
        '
        'CheckBox234
        '
        Me.CheckBox234.AutoSize = True
        Me.CheckBox234.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox234.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox234.Location = New System.Drawing.Point(361, 360)
        Me.CheckBox234.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox234.Name = "CheckBox234"
        Me.CheckBox234.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox234.TabIndex = 2
        Me.CheckBox234.Text = "Marseille FRA"
        Me.CheckBox234.UseVisualStyleBackColor = False
        Me.CheckBox234.Visible = False
        '
        'CheckBox241
        '
        Me.CheckBox241.AutoSize = True
        Me.CheckBox241.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox241.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox241.Location = New System.Drawing.Point(181, 506)
        Me.CheckBox241.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox241.Name = "CheckBox241"
        Me.CheckBox241.Size = New System.Drawing.Size(64, 14)
        Me.CheckBox241.TabIndex = 0
        Me.CheckBox241.Text = "Malaga SPA"
        Me.CheckBox241.UseVisualStyleBackColor = False
        Me.CheckBox241.Visible = False
        '
        'Button6
        '
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(14, 108)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(12, 12)
        Me.Button6.TabIndex = 19
        Me.Button6.UseVisualStyleBackColor = True
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.CalendarTitleBackColor = System.Drawing.SystemColors.ControlText
        Me.DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker3.Location = New System.Drawing.Point(152, 104)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(69, 18)
        Me.DateTimePicker3.TabIndex = 10
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(199, 239)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(33, 19)
        Me.TextBox1.TabIndex = 48
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(40, 240)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(156, 17)
        Me.Label35.TabIndex = 49
        Me.Label35.Text = "Copy* TL Stop Charges"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(40, 240)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(156, 17)
        Me.Label36.TabIndex = 49
        Me.Label36.Text = "Copy* TL Stop Charges"
        '
        'WhatifAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Controls.Add(Me.MiscellaneousAnalyses)
        Me.Name = "WhatifAnalysis"
        Me.Size = New System.Drawing.Size(1536, 696)
        Me.pnlAdjust.ResumeLayout(False)
        Me.pnlAdjust.PerformLayout()
        CType(Me.chartDemandAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMultiYearMean.ResumeLayout(False)
        Me.gbxMultiPeriodAdjustment.ResumeLayout(False)
        Me.gbxMultiPeriodAdjustment.PerformLayout()
        Me.gbxNetworkMiles.ResumeLayout(False)
        Me.gbxNetworkMiles.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbxWhatIf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.numMultiPeriodAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGraph.ResumeLayout(False)
        Me.pnlGraph.PerformLayout()
        CType(Me.AIChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDemandVariance.ResumeLayout(False)
        Me.pnlDemandVariance.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.MiscellaneousAnalyses.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox53, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.PbxShowMyDCs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbxClearAddDCs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbxShowSelectedDCs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.pnlGeocodeSearch.ResumeLayout(False)
        Me.pnlGeocodeSearch.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.pbxWhatIfAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGeocodeExample.ResumeLayout(False)
        Me.grpGeocodeExample.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.grpFreightRateOptions.ResumeLayout(False)
        Me.grpFreightRateOptions.PerformLayout()
        Me.grpDataManagement.ResumeLayout(False)
        Me.grpDataManagement.PerformLayout()
        Me.pnlFuelSurcharge.ResumeLayout(False)
        Me.pnlFuelSurcharge.PerformLayout()
        CType(Me.pbxAdvancedOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxFreightRates.ResumeLayout(False)
        Me.gbxFreightRates.PerformLayout()
        Me.gbxVehicleSpeed.ResumeLayout(False)
        Me.gbxVehicleSpeed.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox200, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.PictureBox61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox265, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox264, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox262, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox263, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox231, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox247, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox206, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox208, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox227, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox249, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox236, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox201, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox245, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox260, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox246, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox253, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox238, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox211, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox251, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox225, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox223, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox213, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox216, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox243, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox239, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox248, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox228, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox215, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox259, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox224, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox226, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox217, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox232, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox244, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox240, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox237, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox204, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox256, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox214, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox230, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox252, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox235, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox229, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox255, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox202, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox241, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox261, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox234, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox242, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox233, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox257, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox258, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox210, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox222, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox254, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox250, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox205, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
