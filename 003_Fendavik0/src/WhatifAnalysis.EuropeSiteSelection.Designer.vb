Partial Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatifAnalysis))
        Me.GroupBox4.Controls.Add(Me.CheckBox237)
        Me.GroupBox4.Controls.Add(Me.PictureBox204)
        Me.GroupBox4.Controls.Add(Me.CheckBox201)
        Me.GroupBox4.Controls.Add(Me.PictureBox256)
        Me.GroupBox4.Controls.Add(Me.CheckBox256)
        Me.GroupBox4.Controls.Add(Me.CheckBox204)
        Me.GroupBox4.Controls.Add(Me.PictureBox214)
        Me.GroupBox4.Controls.Add(Me.CheckBox214)
        Me.GroupBox4.Controls.Add(Me.PictureBox230)
        Me.GroupBox4.Controls.Add(Me.CheckBox230)
        Me.GroupBox4.Controls.Add(Me.PictureBox252)
        Me.GroupBox4.Controls.Add(Me.CheckBox252)
        Me.GroupBox4.Controls.Add(Me.PictureBox235)
        Me.GroupBox4.Controls.Add(Me.CheckBox235)
        Me.GroupBox4.Controls.Add(Me.PictureBox229)
        Me.GroupBox4.Controls.Add(Me.CheckBox229)
        Me.GroupBox4.Controls.Add(Me.PictureBox255)
        Me.GroupBox4.Controls.Add(Me.CheckBox247)
        Me.GroupBox4.Controls.Add(Me.PictureBox202)
        Me.GroupBox4.Controls.Add(Me.PictureBox241)
        Me.GroupBox4.Controls.Add(Me.PictureBox261)
        Me.GroupBox4.Controls.Add(Me.PictureBox234)
        Me.GroupBox4.Controls.Add(Me.PictureBox242)
        Me.GroupBox4.Controls.Add(Me.PictureBox233)
        Me.GroupBox4.Controls.Add(Me.PictureBox257)
        Me.GroupBox4.Controls.Add(Me.PictureBox258)
        Me.GroupBox4.Controls.Add(Me.PictureBox210)
        Me.GroupBox4.Controls.Add(Me.PictureBox222)
        Me.GroupBox4.Controls.Add(Me.PictureBox254)
        Me.GroupBox4.Controls.Add(Me.PictureBox250)
        Me.GroupBox4.Controls.Add(Me.PictureBox219)
        Me.GroupBox4.Controls.Add(Me.PictureBox205)
        Me.GroupBox4.Controls.Add(Me.CheckBox258)
        Me.GroupBox4.Controls.Add(Me.CheckBox261)
        Me.GroupBox4.Controls.Add(Me.CheckBox254)
        Me.GroupBox4.Controls.Add(Me.CheckBox227)
        Me.GroupBox4.Controls.Add(Me.CheckBox218)
        Me.GroupBox4.Controls.Add(Me.CheckBox220)
        Me.GroupBox4.Controls.Add(Me.CheckBox210)
        Me.GroupBox4.Controls.Add(Me.CheckBox251)
        Me.GroupBox4.Controls.Add(Me.CheckBox255)
        Me.GroupBox4.Controls.Add(Me.CheckBox222)
        Me.GroupBox4.Controls.Add(Me.CheckBox205)
        Me.GroupBox4.Controls.Add(Me.CheckBox257)
        Me.GroupBox4.Controls.Add(Me.CheckBox250)
        Me.GroupBox4.Controls.Add(Me.CheckBox233)
        Me.GroupBox4.Controls.Add(Me.CheckBox242)
        Me.GroupBox4.Controls.Add(Me.CheckBox202)
        Me.GroupBox4.Controls.Add(Me.CheckBox234)
        Me.GroupBox4.Controls.Add(Me.CheckBox241)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox4.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(889, 547)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "SITE SELECTION . . . CLICK TO SELECT, ADD or DESELECT DCs (Locations are approxim" & _
    "ate)"
        '
        'PictureBox200
        '
        Me.PictureBox200.BackgroundImage = CType(resources.GetObject("PictureBox200.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox200.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox200.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox200.Location = New System.Drawing.Point(586, 513)
        Me.PictureBox200.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox200.Name = "PictureBox200"
        Me.PictureBox200.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox200.TabIndex = 145
        Me.PictureBox200.TabStop = False
        '
        'Panel16
        '
        Me.Panel16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel16.Controls.Add(Me.Label92)
        Me.Panel16.Controls.Add(Me.PictureBox61)
        Me.Panel16.Controls.Add(Me.Label93)
        Me.Panel16.Controls.Add(Me.PictureBox62)
        Me.Panel16.Controls.Add(Me.PictureBox63)
        Me.Panel16.Controls.Add(Me.Label94)
        Me.Panel16.Location = New System.Drawing.Point(20, 274)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(162, 85)
        Me.Panel16.TabIndex = 133
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Lucida Console", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(33, 65)
        Me.Label92.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(99, 8)
        Me.Label92.TabIndex = 131
        Me.Label92.Text = "Available DCs - ADD"
        '
        'PictureBox61
        '
        Me.PictureBox61.BackgroundImage = CType(resources.GetObject("PictureBox61.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox61.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox61.Location = New System.Drawing.Point(9, 4)
        Me.PictureBox61.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox61.Name = "PictureBox61"
        Me.PictureBox61.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox61.TabIndex = 126
        Me.PictureBox61.TabStop = False
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Lucida Console", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(33, 10)
        Me.Label93.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(124, 8)
        Me.Label93.TabIndex = 127
        Me.Label93.Text = "My DCs - CLICK TO SELECT"
        '
        'PictureBox62
        '
        Me.PictureBox62.BackgroundImage = CType(resources.GetObject("PictureBox62.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox62.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox62.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox62.Location = New System.Drawing.Point(10, 58)
        Me.PictureBox62.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox62.Name = "PictureBox62"
        Me.PictureBox62.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox62.TabIndex = 130
        Me.PictureBox62.TabStop = False
        '
        'PictureBox63
        '
        Me.PictureBox63.BackgroundImage = CType(resources.GetObject("PictureBox63.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox63.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox63.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox63.Location = New System.Drawing.Point(9, 32)
        Me.PictureBox63.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox63.Name = "PictureBox63"
        Me.PictureBox63.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox63.TabIndex = 128
        Me.PictureBox63.TabStop = False
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Lucida Console", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(34, 36)
        Me.Label94.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(114, 8)
        Me.Label94.TabIndex = 129
        Me.Label94.Text = "Selected DCs- UNSELECT"
        '
        'PictureBox265
        '
        Me.PictureBox265.BackgroundImage = CType(resources.GetObject("PictureBox265.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox265.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox265.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox265.Location = New System.Drawing.Point(237, 480)
        Me.PictureBox265.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox265.Name = "PictureBox265"
        Me.PictureBox265.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox265.TabIndex = 143
        Me.PictureBox265.TabStop = False
        '
        'CheckBox265
        '
        Me.CheckBox265.AutoSize = True
        Me.CheckBox265.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox265.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox265.Location = New System.Drawing.Point(191, 483)
        Me.CheckBox265.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox265.Name = "CheckBox265"
        Me.CheckBox265.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox265.Size = New System.Drawing.Size(63, 14)
        Me.CheckBox265.TabIndex = 144
        Me.CheckBox265.Text = "Murcia SPA"
        Me.CheckBox265.UseVisualStyleBackColor = False
        Me.CheckBox265.Visible = False
        '
        'PictureBox264
        '
        Me.PictureBox264.BackgroundImage = CType(resources.GetObject("PictureBox264.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox264.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox264.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox264.Location = New System.Drawing.Point(241, 399)
        Me.PictureBox264.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox264.Name = "PictureBox264"
        Me.PictureBox264.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox264.TabIndex = 132
        Me.PictureBox264.TabStop = False
        Me.PictureBox264.Visible = False
        '
        'CheckBox264
        '
        Me.CheckBox264.AutoSize = True
        Me.CheckBox264.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox264.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox264.Location = New System.Drawing.Point(186, 401)
        Me.CheckBox264.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox264.Name = "CheckBox264"
        Me.CheckBox264.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox264.Size = New System.Drawing.Size(71, 14)
        Me.CheckBox264.TabIndex = 142
        Me.CheckBox264.Text = "Zaragoza SPA"
        Me.CheckBox264.UseVisualStyleBackColor = False
        Me.CheckBox264.Visible = False
        '
        'PictureBox262
        '
        Me.PictureBox262.BackgroundImage = CType(resources.GetObject("PictureBox262.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox262.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox262.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox262.Location = New System.Drawing.Point(390, 163)
        Me.PictureBox262.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox262.Name = "PictureBox262"
        Me.PictureBox262.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox262.TabIndex = 139
        Me.PictureBox262.TabStop = False
        '
        'CheckBox262
        '
        Me.CheckBox262.AutoSize = True
        Me.CheckBox262.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox262.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox262.Location = New System.Drawing.Point(395, 168)
        Me.CheckBox262.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox262.Name = "CheckBox262"
        Me.CheckBox262.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox262.Size = New System.Drawing.Size(61, 14)
        Me.CheckBox262.TabIndex = 140
        Me.CheckBox262.Text = "Essen GER"
        Me.CheckBox262.UseVisualStyleBackColor = False
        Me.CheckBox262.Visible = False
        '
        'PictureBox263
        '
        Me.PictureBox263.BackgroundImage = CType(resources.GetObject("PictureBox263.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox263.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox263.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox263.Location = New System.Drawing.Point(229, 270)
        Me.PictureBox263.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox263.Name = "PictureBox263"
        Me.PictureBox263.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox263.TabIndex = 137
        Me.PictureBox263.TabStop = False
        '
        'CheckBox263
        '
        Me.CheckBox263.AutoSize = True
        Me.CheckBox263.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox263.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox263.Location = New System.Drawing.Point(234, 274)
        Me.CheckBox263.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox263.Name = "CheckBox263"
        Me.CheckBox263.Size = New System.Drawing.Size(65, 14)
        Me.CheckBox263.TabIndex = 138
        Me.CheckBox263.Text = "Nantes FRA"
        Me.CheckBox263.UseVisualStyleBackColor = False
        Me.CheckBox263.Visible = False
        '
        'PictureBox231
        '
        Me.PictureBox231.BackgroundImage = CType(resources.GetObject("PictureBox231.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox231.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox231.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox231.Location = New System.Drawing.Point(393, 318)
        Me.PictureBox231.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox231.Name = "PictureBox231"
        Me.PictureBox231.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox231.TabIndex = 135
        Me.PictureBox231.TabStop = False
        Me.PictureBox231.Visible = False
        '
        'CheckBox231
        '
        Me.CheckBox231.AutoSize = True
        Me.CheckBox231.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox231.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox231.Location = New System.Drawing.Point(354, 320)
        Me.CheckBox231.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox231.Name = "CheckBox231"
        Me.CheckBox231.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox231.Size = New System.Drawing.Size(58, 14)
        Me.CheckBox231.TabIndex = 136
        Me.CheckBox231.Text = "Turin ITA"
        Me.CheckBox231.UseVisualStyleBackColor = False
        Me.CheckBox231.Visible = False
        '
        'PictureBox212
        '
        Me.PictureBox212.BackgroundImage = CType(resources.GetObject("PictureBox212.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox212.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox212.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox212.Location = New System.Drawing.Point(338, 139)
        Me.PictureBox212.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox212.Name = "PictureBox212"
        Me.PictureBox212.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox212.TabIndex = 63
        Me.PictureBox212.TabStop = False
        '
        'CheckBox212
        '
        Me.CheckBox212.AutoSize = True
        Me.CheckBox212.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox212.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox212.Location = New System.Drawing.Point(343, 142)
        Me.CheckBox212.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox212.Name = "CheckBox212"
        Me.CheckBox212.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox212.Size = New System.Drawing.Size(78, 14)
        Me.CheckBox212.TabIndex = 62
        Me.CheckBox212.Text = "Rotterdam NLD"
        Me.CheckBox212.UseVisualStyleBackColor = False
        Me.CheckBox212.Visible = False
        '
        'PictureBox218
        '
        Me.PictureBox218.BackgroundImage = CType(resources.GetObject("PictureBox218.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox218.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox218.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox218.Location = New System.Drawing.Point(396, 151)
        Me.PictureBox218.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox218.Name = "PictureBox218"
        Me.PictureBox218.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox218.TabIndex = 24
        Me.PictureBox218.TabStop = False
        '
        'PictureBox247
        '
        Me.PictureBox247.BackgroundImage = CType(resources.GetObject("PictureBox247.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox247.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox247.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox247.Location = New System.Drawing.Point(503, 166)
        Me.PictureBox247.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox247.Name = "PictureBox247"
        Me.PictureBox247.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox247.TabIndex = 38
        Me.PictureBox247.TabStop = False
        '
        'PictureBox206
        '
        Me.PictureBox206.BackgroundImage = CType(resources.GetObject("PictureBox206.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox206.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox206.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox206.Location = New System.Drawing.Point(203, 104)
        Me.PictureBox206.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox206.Name = "PictureBox206"
        Me.PictureBox206.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox206.TabIndex = 56
        Me.PictureBox206.TabStop = False
        '
        'CheckBox206
        '
        Me.CheckBox206.AutoSize = True
        Me.CheckBox206.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox206.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox206.Location = New System.Drawing.Point(148, 110)
        Me.CheckBox206.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox206.Name = "CheckBox206"
        Me.CheckBox206.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox206.Size = New System.Drawing.Size(73, 14)
        Me.CheckBox206.TabIndex = 55
        Me.CheckBox206.Text = "Liverpool GBR"
        Me.CheckBox206.UseVisualStyleBackColor = False
        Me.CheckBox206.Visible = False
        '
        'PictureBox207
        '
        Me.PictureBox207.BackgroundImage = CType(resources.GetObject("PictureBox207.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox207.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox207.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox207.Location = New System.Drawing.Point(229, 87)
        Me.PictureBox207.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox207.Name = "PictureBox207"
        Me.PictureBox207.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox207.TabIndex = 54
        Me.PictureBox207.TabStop = False
        '
        'PictureBox208
        '
        Me.PictureBox208.BackgroundImage = CType(resources.GetObject("PictureBox208.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox208.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox208.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox208.Location = New System.Drawing.Point(230, 102)
        Me.PictureBox208.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox208.Name = "PictureBox208"
        Me.PictureBox208.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox208.TabIndex = 50
        Me.PictureBox208.TabStop = False
        '
        'PictureBox227
        '
        Me.PictureBox227.BackgroundImage = CType(resources.GetObject("PictureBox227.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox227.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox227.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox227.Location = New System.Drawing.Point(421, 224)
        Me.PictureBox227.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox227.Name = "PictureBox227"
        Me.PictureBox227.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox227.TabIndex = 28
        Me.PictureBox227.TabStop = False
        '
        'CheckBox207
        '
        Me.CheckBox207.AutoSize = True
        Me.CheckBox207.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox207.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox207.Location = New System.Drawing.Point(234, 86)
        Me.CheckBox207.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox207.Name = "CheckBox207"
        Me.CheckBox207.Size = New System.Drawing.Size(62, 14)
        Me.CheckBox207.TabIndex = 53
        Me.CheckBox207.Text = "Leeds GBR"
        Me.CheckBox207.UseVisualStyleBackColor = False
        Me.CheckBox207.Visible = False
        '
        'PictureBox249
        '
        Me.PictureBox249.BackgroundImage = CType(resources.GetObject("PictureBox249.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox249.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox249.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox249.Location = New System.Drawing.Point(456, 207)
        Me.PictureBox249.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox249.Name = "PictureBox249"
        Me.PictureBox249.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox249.TabIndex = 71
        Me.PictureBox249.TabStop = False
        '
        'PictureBox236
        '
        Me.PictureBox236.BackgroundImage = CType(resources.GetObject("PictureBox236.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox236.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox236.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox236.Location = New System.Drawing.Point(296, 405)
        Me.PictureBox236.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox236.Name = "PictureBox236"
        Me.PictureBox236.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox236.TabIndex = 52
        Me.PictureBox236.TabStop = False
        '
        'PictureBox201
        '
        Me.PictureBox201.BackgroundImage = CType(resources.GetObject("PictureBox201.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox201.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox201.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox201.Location = New System.Drawing.Point(200, 23)
        Me.PictureBox201.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox201.Name = "PictureBox201"
        Me.PictureBox201.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox201.TabIndex = 59
        Me.PictureBox201.TabStop = False
        '
        'CheckBox208
        '
        Me.CheckBox208.AutoSize = True
        Me.CheckBox208.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox208.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox208.Location = New System.Drawing.Point(234, 103)
        Me.CheckBox208.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox208.Name = "CheckBox208"
        Me.CheckBox208.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox208.TabIndex = 49
        Me.CheckBox208.Text = "Sheffield GBR"
        Me.CheckBox208.UseVisualStyleBackColor = False
        Me.CheckBox208.Visible = False
        '
        'PictureBox245
        '
        Me.PictureBox245.BackgroundImage = CType(resources.GetObject("PictureBox245.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox245.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox245.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox245.Location = New System.Drawing.Point(497, 123)
        Me.PictureBox245.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox245.Name = "PictureBox245"
        Me.PictureBox245.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox245.TabIndex = 25
        Me.PictureBox245.TabStop = False
        '
        'PictureBox260
        '
        Me.PictureBox260.BackgroundImage = CType(resources.GetObject("PictureBox260.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox260.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox260.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox260.Location = New System.Drawing.Point(633, 131)
        Me.PictureBox260.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox260.Name = "PictureBox260"
        Me.PictureBox260.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox260.TabIndex = 46
        Me.PictureBox260.TabStop = False
        '
        'PictureBox246
        '
        Me.PictureBox246.BackgroundImage = CType(resources.GetObject("PictureBox246.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox246.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox246.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox246.Location = New System.Drawing.Point(478, 158)
        Me.PictureBox246.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox246.Name = "PictureBox246"
        Me.PictureBox246.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox246.TabIndex = 45
        Me.PictureBox246.TabStop = False
        '
        'CheckBox236
        '
        Me.CheckBox236.AutoSize = True
        Me.CheckBox236.BackColor = System.Drawing.Color.White
        Me.CheckBox236.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox236.Location = New System.Drawing.Point(301, 405)
        Me.CheckBox236.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox236.Name = "CheckBox236"
        Me.CheckBox236.Size = New System.Drawing.Size(74, 14)
        Me.CheckBox236.TabIndex = 51
        Me.CheckBox236.Text = "Barcelona SPA"
        Me.CheckBox236.UseVisualStyleBackColor = False
        Me.CheckBox236.Visible = False
        '
        'CheckBox246
        '
        Me.CheckBox246.AutoSize = True
        Me.CheckBox246.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox246.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox246.Location = New System.Drawing.Point(428, 158)
        Me.CheckBox246.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox246.Name = "CheckBox246"
        Me.CheckBox246.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox246.Size = New System.Drawing.Size(65, 14)
        Me.CheckBox246.TabIndex = 44
        Me.CheckBox246.Text = "Leipzig GER"
        Me.CheckBox246.UseVisualStyleBackColor = False
        Me.CheckBox246.Visible = False
        '
        'PictureBox220
        '
        Me.PictureBox220.BackgroundImage = CType(resources.GetObject("PictureBox220.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox220.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox220.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox220.Location = New System.Drawing.Point(382, 168)
        Me.PictureBox220.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox220.Name = "PictureBox220"
        Me.PictureBox220.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox220.TabIndex = 25
        Me.PictureBox220.TabStop = False
        '
        'CheckBox249
        '
        Me.CheckBox249.AutoSize = True
        Me.CheckBox249.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox249.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox249.Location = New System.Drawing.Point(462, 211)
        Me.CheckBox249.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox249.Name = "CheckBox249"
        Me.CheckBox249.Size = New System.Drawing.Size(79, 14)
        Me.CheckBox249.TabIndex = 8
        Me.CheckBox249.Text = "Nuremberg GER"
        Me.CheckBox249.UseVisualStyleBackColor = False
        Me.CheckBox249.Visible = False
        '
        'PictureBox253
        '
        Me.PictureBox253.BackgroundImage = CType(resources.GetObject("PictureBox253.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox253.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox253.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox253.Location = New System.Drawing.Point(516, 294)
        Me.PictureBox253.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox253.Name = "PictureBox253"
        Me.PictureBox253.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox253.TabIndex = 103
        Me.PictureBox253.TabStop = False
        '
        'CheckBox253
        '
        Me.CheckBox253.AutoSize = True
        Me.CheckBox253.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox253.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox253.Location = New System.Drawing.Point(464, 298)
        Me.CheckBox253.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox253.Name = "CheckBox253"
        Me.CheckBox253.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox253.Size = New System.Drawing.Size(70, 14)
        Me.CheckBox253.TabIndex = 102
        Me.CheckBox253.Text = "Ljubljana SLV"
        Me.CheckBox253.UseVisualStyleBackColor = False
        Me.CheckBox253.Visible = False
        '
        'PictureBox238
        '
        Me.PictureBox238.BackgroundImage = CType(resources.GetObject("PictureBox238.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox238.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox238.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox238.Location = New System.Drawing.Point(191, 427)
        Me.PictureBox238.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox238.Name = "PictureBox238"
        Me.PictureBox238.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox238.TabIndex = 39
        Me.PictureBox238.TabStop = False
        '
        'CheckBox260
        '
        Me.CheckBox260.AutoSize = True
        Me.CheckBox260.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox260.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox260.Location = New System.Drawing.Point(637, 131)
        Me.CheckBox260.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox260.Name = "CheckBox260"
        Me.CheckBox260.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox260.TabIndex = 48
        Me.CheckBox260.Text = "Warsaw POL"
        Me.CheckBox260.UseVisualStyleBackColor = False
        Me.CheckBox260.Visible = False
        '
        'CheckBox238
        '
        Me.CheckBox238.AutoSize = True
        Me.CheckBox238.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox238.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox238.Location = New System.Drawing.Point(198, 428)
        Me.CheckBox238.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox238.Name = "CheckBox238"
        Me.CheckBox238.Size = New System.Drawing.Size(63, 14)
        Me.CheckBox238.TabIndex = 1
        Me.CheckBox238.Text = "Madrid SPA"
        Me.CheckBox238.UseVisualStyleBackColor = False
        Me.CheckBox238.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label22.Location = New System.Drawing.Point(782, 313)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(79, 13)
        Me.Label22.TabIndex = 133
        Me.Label22.Text = "New York Area"
        '
        'CheckBox200
        '
        Me.CheckBox200.AutoSize = True
        Me.CheckBox200.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox200.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox200.Location = New System.Drawing.Point(587, 521)
        Me.CheckBox200.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox200.Name = "CheckBox200"
        Me.CheckBox200.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox200.TabIndex = 134
        Me.CheckBox200.UseVisualStyleBackColor = False
        Me.CheckBox200.Visible = False
        '
        'PictureBox211
        '
        Me.PictureBox211.BackgroundImage = CType(resources.GetObject("PictureBox211.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox211.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox211.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox211.Location = New System.Drawing.Point(335, 133)
        Me.PictureBox211.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox211.Name = "PictureBox211"
        Me.PictureBox211.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox211.TabIndex = 97
        Me.PictureBox211.TabStop = False
        '
        'btnClearSelectedDCs
        '
        Me.btnClearSelectedDCs.BackColor = System.Drawing.Color.White
        Me.btnClearSelectedDCs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClearSelectedDCs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearSelectedDCs.Location = New System.Drawing.Point(754, -1)
        Me.btnClearSelectedDCs.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearSelectedDCs.Name = "btnClearSelectedDCs"
        Me.btnClearSelectedDCs.Size = New System.Drawing.Size(115, 19)
        Me.btnClearSelectedDCs.TabIndex = 123
        Me.btnClearSelectedDCs.Text = "Clear Selected DCs"
        Me.btnClearSelectedDCs.UseVisualStyleBackColor = False
        '
        'PictureBox251
        '
        Me.PictureBox251.BackgroundImage = CType(resources.GetObject("PictureBox251.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox251.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox251.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox251.Location = New System.Drawing.Point(534, 270)
        Me.PictureBox251.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox251.Name = "PictureBox251"
        Me.PictureBox251.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox251.TabIndex = 125
        Me.PictureBox251.TabStop = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(637, 0)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(114, 19)
        Me.Button4.TabIndex = 20
        Me.Button4.Text = "Show My DCs"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'CheckBox245
        '
        Me.CheckBox245.AutoSize = True
        Me.CheckBox245.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox245.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox245.Location = New System.Drawing.Point(502, 122)
        Me.CheckBox245.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox245.Name = "CheckBox245"
        Me.CheckBox245.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox245.Size = New System.Drawing.Size(61, 14)
        Me.CheckBox245.TabIndex = 124
        Me.CheckBox245.Text = "Berlin GER"
        Me.CheckBox245.UseVisualStyleBackColor = False
        Me.CheckBox245.Visible = False
        '
        'LoadEuropeanDCs
        '
        Me.LoadEuropeanDCs.BackColor = System.Drawing.Color.White
        Me.LoadEuropeanDCs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LoadEuropeanDCs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadEuropeanDCs.Location = New System.Drawing.Point(502, 0)
        Me.LoadEuropeanDCs.Margin = New System.Windows.Forms.Padding(2)
        Me.LoadEuropeanDCs.Name = "LoadEuropeanDCs"
        Me.LoadEuropeanDCs.Size = New System.Drawing.Size(132, 19)
        Me.LoadEuropeanDCs.TabIndex = 21
        Me.LoadEuropeanDCs.Text = "Load All Available DCs"
        Me.LoadEuropeanDCs.UseVisualStyleBackColor = False
        '
        'PictureBox225
        '
        Me.PictureBox225.BackgroundImage = CType(resources.GetObject("PictureBox225.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox225.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox225.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox225.Location = New System.Drawing.Point(413, 189)
        Me.PictureBox225.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox225.Name = "PictureBox225"
        Me.PictureBox225.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox225.TabIndex = 93
        Me.PictureBox225.TabStop = False
        '
        'CheckBox225
        '
        Me.CheckBox225.AutoSize = True
        Me.CheckBox225.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox225.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox225.Location = New System.Drawing.Point(417, 191)
        Me.CheckBox225.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox225.Name = "CheckBox225"
        Me.CheckBox225.Size = New System.Drawing.Size(73, 14)
        Me.CheckBox225.TabIndex = 92
        Me.CheckBox225.Text = "Frankfurt GER"
        Me.CheckBox225.UseVisualStyleBackColor = False
        Me.CheckBox225.Visible = False
        '
        'PictureBox223
        '
        Me.PictureBox223.BackgroundImage = CType(resources.GetObject("PictureBox223.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox223.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox223.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox223.Location = New System.Drawing.Point(335, 170)
        Me.PictureBox223.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox223.Name = "PictureBox223"
        Me.PictureBox223.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox223.TabIndex = 77
        Me.PictureBox223.TabStop = False
        '
        'CheckBox223
        '
        Me.CheckBox223.AutoSize = True
        Me.CheckBox223.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox223.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox223.Location = New System.Drawing.Point(281, 177)
        Me.CheckBox223.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox223.Name = "CheckBox223"
        Me.CheckBox223.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox223.Size = New System.Drawing.Size(70, 14)
        Me.CheckBox223.TabIndex = 76
        Me.CheckBox223.Text = "Brussels BEL"
        Me.CheckBox223.UseVisualStyleBackColor = False
        Me.CheckBox223.Visible = False
        '
        'PictureBox213
        '
        Me.PictureBox213.BackgroundImage = CType(resources.GetObject("PictureBox213.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox213.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox213.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox213.Location = New System.Drawing.Point(347, 127)
        Me.PictureBox213.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox213.Name = "PictureBox213"
        Me.PictureBox213.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox213.TabIndex = 57
        Me.PictureBox213.TabStop = False
        '
        'CheckBox213
        '
        Me.CheckBox213.AutoSize = True
        Me.CheckBox213.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox213.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox213.Location = New System.Drawing.Point(351, 131)
        Me.CheckBox213.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox213.Name = "CheckBox213"
        Me.CheckBox213.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox213.Size = New System.Drawing.Size(82, 14)
        Me.CheckBox213.TabIndex = 56
        Me.CheckBox213.Text = "Amsterdam NLD"
        Me.CheckBox213.UseVisualStyleBackColor = False
        Me.CheckBox213.Visible = False
        '
        'btnCloseEuropeSiteSelection
        '
        Me.btnCloseEuropeSiteSelection.BackColor = System.Drawing.Color.Red
        Me.btnCloseEuropeSiteSelection.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCloseEuropeSiteSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseEuropeSiteSelection.ForeColor = System.Drawing.Color.White
        Me.btnCloseEuropeSiteSelection.Location = New System.Drawing.Point(872, 0)
        Me.btnCloseEuropeSiteSelection.Name = "btnCloseEuropeSiteSelection"
        Me.btnCloseEuropeSiteSelection.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCloseEuropeSiteSelection.Size = New System.Drawing.Size(17, 17)
        Me.btnCloseEuropeSiteSelection.TabIndex = 122
        Me.btnCloseEuropeSiteSelection.Text = "X"
        Me.btnCloseEuropeSiteSelection.UseVisualStyleBackColor = False
        '
        'PictureBox216
        '
        Me.PictureBox216.BackgroundImage = CType(resources.GetObject("PictureBox216.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox216.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox216.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox216.Location = New System.Drawing.Point(436, 95)
        Me.PictureBox216.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox216.Name = "PictureBox216"
        Me.PictureBox216.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox216.TabIndex = 25
        Me.PictureBox216.TabStop = False
        '
        'CheckBox216
        '
        Me.CheckBox216.AutoSize = True
        Me.CheckBox216.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox216.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox216.Location = New System.Drawing.Point(442, 95)
        Me.CheckBox216.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox216.Name = "CheckBox216"
        Me.CheckBox216.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox216.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox216.TabIndex = 13
        Me.CheckBox216.Text = "Hamburg GER"
        Me.CheckBox216.UseVisualStyleBackColor = False
        Me.CheckBox216.Visible = False
        '
        'PictureBox243
        '
        Me.PictureBox243.BackgroundImage = CType(resources.GetObject("PictureBox243.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox243.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox243.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox243.Location = New System.Drawing.Point(512, 418)
        Me.PictureBox243.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox243.Name = "PictureBox243"
        Me.PictureBox243.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox243.TabIndex = 33
        Me.PictureBox243.TabStop = False
        '
        'CheckBox243
        '
        Me.CheckBox243.AutoSize = True
        Me.CheckBox243.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox243.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox243.Location = New System.Drawing.Point(516, 418)
        Me.CheckBox243.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox243.Name = "CheckBox243"
        Me.CheckBox243.Size = New System.Drawing.Size(63, 14)
        Me.CheckBox243.TabIndex = 22
        Me.CheckBox243.Text = "Naples ITA"
        Me.CheckBox243.UseVisualStyleBackColor = False
        Me.CheckBox243.Visible = False
        '
        'PictureBox239
        '
        Me.PictureBox239.BackgroundImage = CType(resources.GetObject("PictureBox239.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox239.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox239.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox239.Location = New System.Drawing.Point(94, 465)
        Me.PictureBox239.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox239.Name = "PictureBox239"
        Me.PictureBox239.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox239.TabIndex = 105
        Me.PictureBox239.TabStop = False
        '
        'CheckBox239
        '
        Me.CheckBox239.AutoSize = True
        Me.CheckBox239.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox239.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox239.Location = New System.Drawing.Point(98, 466)
        Me.CheckBox239.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox239.Name = "CheckBox239"
        Me.CheckBox239.Size = New System.Drawing.Size(63, 14)
        Me.CheckBox239.TabIndex = 104
        Me.CheckBox239.Text = "Lisbon PRT"
        Me.CheckBox239.UseVisualStyleBackColor = False
        Me.CheckBox239.Visible = False
        '
        'PictureBox203
        '
        Me.PictureBox203.BackgroundImage = CType(resources.GetObject("PictureBox203.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox203.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox203.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox203.Location = New System.Drawing.Point(151, 66)
        Me.PictureBox203.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox203.Name = "PictureBox203"
        Me.PictureBox203.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox203.TabIndex = 101
        Me.PictureBox203.TabStop = False
        '
        'CheckBox203
        '
        Me.CheckBox203.AutoSize = True
        Me.CheckBox203.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox203.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox203.Location = New System.Drawing.Point(155, 66)
        Me.CheckBox203.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox203.Name = "CheckBox203"
        Me.CheckBox203.Size = New System.Drawing.Size(64, 14)
        Me.CheckBox203.TabIndex = 100
        Me.CheckBox203.Text = "Belfast IRL"
        Me.CheckBox203.UseVisualStyleBackColor = False
        Me.CheckBox203.Visible = False
        '
        'PictureBox248
        '
        Me.PictureBox248.BackgroundImage = CType(resources.GetObject("PictureBox248.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox248.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox248.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox248.Location = New System.Drawing.Point(516, 191)
        Me.PictureBox248.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox248.Name = "PictureBox248"
        Me.PictureBox248.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox248.TabIndex = 99
        Me.PictureBox248.TabStop = False
        '
        'CheckBox248
        '
        Me.CheckBox248.AutoSize = True
        Me.CheckBox248.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox248.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox248.Location = New System.Drawing.Point(521, 191)
        Me.CheckBox248.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox248.Name = "CheckBox248"
        Me.CheckBox248.Size = New System.Drawing.Size(63, 14)
        Me.CheckBox248.TabIndex = 98
        Me.CheckBox248.Text = "Prague CZE"
        Me.CheckBox248.UseVisualStyleBackColor = False
        Me.CheckBox248.Visible = False
        '
        'CheckBox211
        '
        Me.CheckBox211.AutoSize = True
        Me.CheckBox211.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox211.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox211.Location = New System.Drawing.Point(292, 135)
        Me.CheckBox211.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox211.Name = "CheckBox211"
        Me.CheckBox211.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox211.Size = New System.Drawing.Size(61, 14)
        Me.CheckBox211.TabIndex = 96
        Me.CheckBox211.Text = "The Hauge"
        Me.CheckBox211.UseVisualStyleBackColor = False
        Me.CheckBox211.Visible = False
        '
        'PictureBox228
        '
        Me.PictureBox228.BackgroundImage = CType(resources.GetObject("PictureBox228.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox228.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox228.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox228.Location = New System.Drawing.Point(298, 223)
        Me.PictureBox228.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox228.Name = "PictureBox228"
        Me.PictureBox228.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox228.TabIndex = 95
        Me.PictureBox228.TabStop = False
        '
        'CheckBox228
        '
        Me.CheckBox228.AutoSize = True
        Me.CheckBox228.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox228.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox228.Location = New System.Drawing.Point(302, 225)
        Me.CheckBox228.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox228.Name = "CheckBox228"
        Me.CheckBox228.Size = New System.Drawing.Size(58, 14)
        Me.CheckBox228.TabIndex = 94
        Me.CheckBox228.Text = "Paris FRA"
        Me.CheckBox228.UseVisualStyleBackColor = False
        Me.CheckBox228.Visible = False
        '
        'PictureBox215
        '
        Me.PictureBox215.BackgroundImage = CType(resources.GetObject("PictureBox215.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox215.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox215.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox215.Location = New System.Drawing.Point(412, 96)
        Me.PictureBox215.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox215.Name = "PictureBox215"
        Me.PictureBox215.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox215.TabIndex = 91
        Me.PictureBox215.TabStop = False
        '
        'CheckBox215
        '
        Me.CheckBox215.AutoSize = True
        Me.CheckBox215.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox215.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox215.Location = New System.Drawing.Point(343, 100)
        Me.CheckBox215.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox215.Name = "CheckBox215"
        Me.CheckBox215.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox215.Size = New System.Drawing.Size(87, 14)
        Me.CheckBox215.TabIndex = 90
        Me.CheckBox215.Text = "Bremerhaven GER"
        Me.CheckBox215.UseVisualStyleBackColor = False
        Me.CheckBox215.Visible = False
        '
        'PictureBox221
        '
        Me.PictureBox221.BackgroundImage = CType(resources.GetObject("PictureBox221.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox221.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox221.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox221.Location = New System.Drawing.Point(371, 158)
        Me.PictureBox221.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox221.Name = "PictureBox221"
        Me.PictureBox221.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox221.TabIndex = 89
        Me.PictureBox221.TabStop = False
        '
        'CheckBox221
        '
        Me.CheckBox221.AutoSize = True
        Me.CheckBox221.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox221.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox221.Location = New System.Drawing.Point(311, 160)
        Me.CheckBox221.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox221.Name = "CheckBox221"
        Me.CheckBox221.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox221.Size = New System.Drawing.Size(78, 14)
        Me.CheckBox221.TabIndex = 88
        Me.CheckBox221.Text = "Dusseldorf GER"
        Me.CheckBox221.UseVisualStyleBackColor = False
        Me.CheckBox221.Visible = False
        '
        'PictureBox209
        '
        Me.PictureBox209.BackgroundImage = CType(resources.GetObject("PictureBox209.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox209.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox209.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox209.Location = New System.Drawing.Point(223, 127)
        Me.PictureBox209.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox209.Name = "PictureBox209"
        Me.PictureBox209.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox209.TabIndex = 87
        Me.PictureBox209.TabStop = False
        '
        'CheckBox209
        '
        Me.CheckBox209.AutoSize = True
        Me.CheckBox209.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox209.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox209.Location = New System.Drawing.Point(227, 127)
        Me.CheckBox209.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox209.Name = "CheckBox209"
        Me.CheckBox209.Size = New System.Drawing.Size(84, 14)
        Me.CheckBox209.TabIndex = 86
        Me.CheckBox209.Text = "Birmingham GBR"
        Me.CheckBox209.UseVisualStyleBackColor = False
        Me.CheckBox209.Visible = False
        '
        'PictureBox259
        '
        Me.PictureBox259.BackgroundImage = CType(resources.GetObject("PictureBox259.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox259.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox259.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox259.Location = New System.Drawing.Point(674, 375)
        Me.PictureBox259.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox259.Name = "PictureBox259"
        Me.PictureBox259.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox259.TabIndex = 85
        Me.PictureBox259.TabStop = False
        '
        'CheckBox259
        '
        Me.CheckBox259.AutoSize = True
        Me.CheckBox259.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox259.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox259.Location = New System.Drawing.Point(680, 378)
        Me.CheckBox259.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox259.Name = "CheckBox259"
        Me.CheckBox259.Size = New System.Drawing.Size(64, 14)
        Me.CheckBox259.TabIndex = 84
        Me.CheckBox259.Text = "Sophia BGR"
        Me.CheckBox259.UseVisualStyleBackColor = False
        Me.CheckBox259.Visible = False
        '
        'PictureBox224
        '
        Me.PictureBox224.BackgroundImage = CType(resources.GetObject("PictureBox224.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox224.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox224.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox224.Location = New System.Drawing.Point(357, 178)
        Me.PictureBox224.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox224.Name = "PictureBox224"
        Me.PictureBox224.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox224.TabIndex = 83
        Me.PictureBox224.TabStop = False
        '
        'CheckBox224
        '
        Me.CheckBox224.AutoSize = True
        Me.CheckBox224.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox224.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox224.Location = New System.Drawing.Point(359, 189)
        Me.CheckBox224.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox224.Name = "CheckBox224"
        Me.CheckBox224.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox224.Size = New System.Drawing.Size(58, 14)
        Me.CheckBox224.TabIndex = 82
        Me.CheckBox224.Text = "Liege BEL"
        Me.CheckBox224.UseVisualStyleBackColor = False
        Me.CheckBox224.Visible = False
        '
        'PictureBox226
        '
        Me.PictureBox226.BackgroundImage = CType(resources.GetObject("PictureBox226.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox226.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox226.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox226.Location = New System.Drawing.Point(399, 209)
        Me.PictureBox226.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox226.Name = "PictureBox226"
        Me.PictureBox226.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox226.TabIndex = 81
        Me.PictureBox226.TabStop = False
        '
        'CheckBox226
        '
        Me.CheckBox226.AutoSize = True
        Me.CheckBox226.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox226.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox226.Location = New System.Drawing.Point(401, 213)
        Me.CheckBox226.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox226.Name = "CheckBox226"
        Me.CheckBox226.Size = New System.Drawing.Size(62, 14)
        Me.CheckBox226.TabIndex = 80
        Me.CheckBox226.Text = "Rhein-Ruhr"
        Me.CheckBox226.UseVisualStyleBackColor = False
        Me.CheckBox226.Visible = False
        '
        'PictureBox217
        '
        Me.PictureBox217.BackgroundImage = CType(resources.GetObject("PictureBox217.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox217.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox217.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox217.Location = New System.Drawing.Point(431, 127)
        Me.PictureBox217.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox217.Name = "PictureBox217"
        Me.PictureBox217.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox217.TabIndex = 79
        Me.PictureBox217.TabStop = False
        '
        'CheckBox217
        '
        Me.CheckBox217.AutoSize = True
        Me.CheckBox217.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox217.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox217.Location = New System.Drawing.Point(431, 127)
        Me.CheckBox217.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox217.Name = "CheckBox217"
        Me.CheckBox217.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox217.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox217.TabIndex = 78
        Me.CheckBox217.Text = "Hanover GER"
        Me.CheckBox217.UseVisualStyleBackColor = False
        Me.CheckBox217.Visible = False
        '
        'PictureBox232
        '
        Me.PictureBox232.BackgroundImage = CType(resources.GetObject("PictureBox232.BackgroundImage"), System.Drawing.Image)
    End Sub


End Class
