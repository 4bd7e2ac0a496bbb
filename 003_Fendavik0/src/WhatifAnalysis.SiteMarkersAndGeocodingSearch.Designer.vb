Partial Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatifAnalysis))
        Me.PictureBox38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox38.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox38.Location = New System.Drawing.Point(620, 239)
        Me.PictureBox38.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox38.TabIndex = 71
        Me.PictureBox38.TabStop = False
        '
        'CheckBox38
        '
        Me.CheckBox38.AutoSize = True
        Me.CheckBox38.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox38.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox38.Location = New System.Drawing.Point(624, 240)
        Me.CheckBox38.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox38.Size = New System.Drawing.Size(71, 14)
        Me.CheckBox38.TabIndex = 70
        Me.CheckBox38.Text = "Cleveland OH"
        Me.CheckBox38.UseVisualStyleBackColor = False
        Me.CheckBox38.Visible = False
        '
        'PictureBox37
        '
        Me.PictureBox37.BackgroundImage = CType(resources.GetObject("PictureBox37.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox37.Location = New System.Drawing.Point(134, 254)
        Me.PictureBox37.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox37.TabIndex = 69
        Me.PictureBox37.TabStop = False
        '
        'CheckBox37
        '
        Me.CheckBox37.AutoSize = True
        Me.CheckBox37.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox37.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox37.Location = New System.Drawing.Point(141, 261)
        Me.CheckBox37.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Size = New System.Drawing.Size(78, 14)
        Me.CheckBox37.TabIndex = 68
        Me.CheckBox37.Text = "Sacramento CA"
        Me.CheckBox37.UseVisualStyleBackColor = False
        Me.CheckBox37.Visible = False
        '
        'PictureBox36
        '
        Me.PictureBox36.BackgroundImage = CType(resources.GetObject("PictureBox36.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox36.Location = New System.Drawing.Point(150, 298)
        Me.PictureBox36.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox36.TabIndex = 67
        Me.PictureBox36.TabStop = False
        '
        'CheckBox36
        '
        Me.CheckBox36.AutoSize = True
        Me.CheckBox36.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox36.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox36.Location = New System.Drawing.Point(155, 305)
        Me.CheckBox36.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(60, 14)
        Me.CheckBox36.TabIndex = 66
        Me.CheckBox36.Text = "Fresno CA"
        Me.CheckBox36.UseVisualStyleBackColor = False
        Me.CheckBox36.Visible = False
        '
        'PictureBox35
        '
        Me.PictureBox35.BackgroundImage = CType(resources.GetObject("PictureBox35.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox35.Location = New System.Drawing.Point(125, 176)
        Me.PictureBox35.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox35.TabIndex = 65
        Me.PictureBox35.TabStop = False
        '
        'CheckBox35
        '
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.BackColor = System.Drawing.Color.Gainsboro
        Me.CheckBox35.Font = New System.Drawing.Font("Lucida Console", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox35.Location = New System.Drawing.Point(132, 183)
        Me.CheckBox35.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(78, 14)
        Me.CheckBox35.TabIndex = 64
        Me.CheckBox35.Text = "Portland OR"
        Me.CheckBox35.UseVisualStyleBackColor = False
        Me.CheckBox35.Visible = False
        '
        'PictureBox34
        '
        Me.PictureBox34.BackgroundImage = CType(resources.GetObject("PictureBox34.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox34.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox34.Location = New System.Drawing.Point(576, 282)
        Me.PictureBox34.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox34.TabIndex = 63
        Me.PictureBox34.TabStop = False
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox34.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox34.Location = New System.Drawing.Point(580, 290)
        Me.CheckBox34.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox34.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox34.TabIndex = 62
        Me.CheckBox34.Text = "Louisville KY"
        Me.CheckBox34.UseVisualStyleBackColor = False
        Me.CheckBox34.Visible = False
        '
        'PictureBox33
        '
        Me.PictureBox33.BackgroundImage = CType(resources.GetObject("PictureBox33.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox33.Location = New System.Drawing.Point(572, 319)
        Me.PictureBox33.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(19, 20)
        Me.PictureBox33.TabIndex = 61
        Me.PictureBox33.TabStop = False
        '
        'CheckBox33
        '
        Me.CheckBox33.AutoSize = True
        Me.CheckBox33.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox33.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox33.Location = New System.Drawing.Point(574, 326)
        Me.CheckBox33.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Size = New System.Drawing.Size(68, 14)
        Me.CheckBox33.TabIndex = 60
        Me.CheckBox33.Text = "Nashville TN"
        Me.CheckBox33.UseVisualStyleBackColor = False
        Me.CheckBox33.Visible = False
        '
        'PictureBox32
        '
        Me.PictureBox32.BackgroundImage = CType(resources.GetObject("PictureBox32.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox32.Location = New System.Drawing.Point(141, 104)
        Me.PictureBox32.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox32.TabIndex = 59
        Me.PictureBox32.TabStop = False
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox32.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox32.Location = New System.Drawing.Point(146, 112)
        Me.CheckBox32.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(63, 14)
        Me.CheckBox32.TabIndex = 58
        Me.CheckBox32.Text = "Seattle WA"
        Me.CheckBox32.UseVisualStyleBackColor = False
        Me.CheckBox32.Visible = False
        '
        'PictureBox31
        '
        Me.PictureBox31.BackgroundImage = CType(resources.GetObject("PictureBox31.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox31.Location = New System.Drawing.Point(692, 279)
        Me.PictureBox31.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox31.TabIndex = 55
        Me.PictureBox31.TabStop = False
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox31.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox31.Location = New System.Drawing.Point(698, 281)
        Me.CheckBox31.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox31.TabIndex = 54
        Me.CheckBox31.Text = "Baltimore MD"
        Me.CheckBox31.UseVisualStyleBackColor = False
        Me.CheckBox31.Visible = False
        '
        'PictureBox29
        '
        Me.PictureBox29.BackgroundImage = CType(resources.GetObject("PictureBox29.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox29.Location = New System.Drawing.Point(395, 403)
        Me.PictureBox29.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox29.TabIndex = 53
        Me.PictureBox29.TabStop = False
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox29.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox29.Location = New System.Drawing.Point(398, 407)
        Me.CheckBox29.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(78, 14)
        Me.CheckBox29.TabIndex = 52
        Me.CheckBox29.Text = "San Antonio TX"
        Me.CheckBox29.UseVisualStyleBackColor = False
        Me.CheckBox29.Visible = False
        '
        'PictureBox28
        '
        Me.PictureBox28.BackgroundImage = CType(resources.GetObject("PictureBox28.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox28.Location = New System.Drawing.Point(691, 258)
        Me.PictureBox28.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox28.TabIndex = 50
        Me.PictureBox28.TabStop = False
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox28.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox28.Location = New System.Drawing.Point(695, 264)
        Me.CheckBox28.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(76, 14)
        Me.CheckBox28.TabIndex = 51
        Me.CheckBox28.Text = "Philadelphia PA"
        Me.CheckBox28.UseVisualStyleBackColor = False
        Me.CheckBox28.Visible = False
        '
        'PictureBox27
        '
        Me.PictureBox27.BackgroundImage = CType(resources.GetObject("PictureBox27.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox27.Location = New System.Drawing.Point(261, 345)
        Me.PictureBox27.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox27.TabIndex = 48
        Me.PictureBox27.TabStop = False
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox27.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox27.Location = New System.Drawing.Point(266, 347)
        Me.CheckBox27.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(62, 14)
        Me.CheckBox27.TabIndex = 49
        Me.CheckBox27.Text = "Phoenix AZ"
        Me.CheckBox27.UseVisualStyleBackColor = False
        Me.CheckBox27.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.PictureBox59)
        Me.Panel3.Controls.Add(Me.CheckBox59)
        Me.Panel3.Controls.Add(Me.PictureBox55)
        Me.Panel3.Controls.Add(Me.CheckBox55)
        Me.Panel3.Controls.Add(Me.PictureBox45)
        Me.Panel3.Controls.Add(Me.CheckBox45)
        Me.Panel3.Controls.Add(Me.PictureBox42)
        Me.Panel3.Controls.Add(Me.CheckBox42)
        Me.Panel3.Controls.Add(Me.PictureBox26)
        Me.Panel3.Controls.Add(Me.CheckBox26)
        Me.Panel3.Location = New System.Drawing.Point(782, 196)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(106, 116)
        Me.Panel3.TabIndex = 47
        '
        'PictureBox59
        '
        Me.PictureBox59.BackgroundImage = CType(resources.GetObject("PictureBox59.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox59.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox59.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox59.Location = New System.Drawing.Point(19, -1)
        Me.PictureBox59.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox59.Name = "PictureBox59"
        Me.PictureBox59.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox59.TabIndex = 56
        Me.PictureBox59.TabStop = False
        '
        'CheckBox59
        '
        Me.CheckBox59.AutoSize = True
        Me.CheckBox59.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox59.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox59.Location = New System.Drawing.Point(22, 2)
        Me.CheckBox59.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox59.Name = "CheckBox59"
        Me.CheckBox59.Size = New System.Drawing.Size(73, 14)
        Me.CheckBox59.TabIndex = 55
        Me.CheckBox59.Text = "Waterbury CT"
        Me.CheckBox59.UseVisualStyleBackColor = False
        Me.CheckBox59.Visible = False
        '
        'PictureBox55
        '
        Me.PictureBox55.BackgroundImage = CType(resources.GetObject("PictureBox55.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox55.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox55.Location = New System.Drawing.Point(9, 85)
        Me.PictureBox55.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox55.Name = "PictureBox55"
        Me.PictureBox55.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox55.TabIndex = 54
        Me.PictureBox55.TabStop = False
        '
        'CheckBox55
        '
        Me.CheckBox55.AutoSize = True
        Me.CheckBox55.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox55.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox55.Location = New System.Drawing.Point(13, 93)
        Me.CheckBox55.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox55.Name = "CheckBox55"
        Me.CheckBox55.Size = New System.Drawing.Size(66, 14)
        Me.CheckBox55.TabIndex = 53
        Me.CheckBox55.Text = "Elizabeth NJ"
        Me.CheckBox55.UseVisualStyleBackColor = False
        Me.CheckBox55.Visible = False
        '
        'PictureBox45
        '
        Me.PictureBox45.BackgroundImage = CType(resources.GetObject("PictureBox45.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox45.Location = New System.Drawing.Point(20, 64)
        Me.PictureBox45.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox45.TabIndex = 52
        Me.PictureBox45.TabStop = False
        '
        'CheckBox45
        '
        Me.CheckBox45.AutoSize = True
        Me.CheckBox45.BackColor = System.Drawing.Color.White
        Me.CheckBox45.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox45.Location = New System.Drawing.Point(23, 70)
        Me.CheckBox45.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Size = New System.Drawing.Size(74, 14)
        Me.CheckBox45.TabIndex = 51
        Me.CheckBox45.Text = "Jersey City NJ"
        Me.CheckBox45.UseVisualStyleBackColor = False
        Me.CheckBox45.Visible = False
        '
        'PictureBox42
        '
        Me.PictureBox42.BackgroundImage = CType(resources.GetObject("PictureBox42.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox42.Location = New System.Drawing.Point(4, 54)
        Me.PictureBox42.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox42.TabIndex = 50
        Me.PictureBox42.TabStop = False
        '
        'CheckBox42
        '
        Me.CheckBox42.AutoSize = True
        Me.CheckBox42.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox42.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox42.Location = New System.Drawing.Point(13, 54)
        Me.CheckBox42.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.Size = New System.Drawing.Size(61, 14)
        Me.CheckBox42.TabIndex = 49
        Me.CheckBox42.Text = "Newark NJ"
        Me.CheckBox42.UseVisualStyleBackColor = False
        Me.CheckBox42.Visible = False
        '
        'PictureBox26
        '
        Me.PictureBox26.BackgroundImage = CType(resources.GetObject("PictureBox26.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox26.Location = New System.Drawing.Point(28, 31)
        Me.PictureBox26.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox26.TabIndex = 46
        Me.PictureBox26.TabStop = False
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox26.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox26.Location = New System.Drawing.Point(32, 35)
        Me.CheckBox26.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(71, 14)
        Me.CheckBox26.TabIndex = 48
        Me.CheckBox26.Text = "New York NY"
        Me.CheckBox26.UseVisualStyleBackColor = False
        Me.CheckBox26.Visible = False
        '
        'PictureBox24
        '
        Me.PictureBox24.BackgroundImage = CType(resources.GetObject("PictureBox24.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox24.Location = New System.Drawing.Point(652, 179)
        Me.PictureBox24.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox24.TabIndex = 43
        Me.PictureBox24.TabStop = False
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox24.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox24.Location = New System.Drawing.Point(656, 181)
        Me.CheckBox24.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox24.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox24.TabIndex = 42
        Me.CheckBox24.Text = "Toronto CAN"
        Me.CheckBox24.UseVisualStyleBackColor = False
        Me.CheckBox24.Visible = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImage = CType(resources.GetObject("PictureBox12.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox12.Location = New System.Drawing.Point(620, 332)
        Me.PictureBox12.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox12.TabIndex = 41
        Me.PictureBox12.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.BackgroundImage = CType(resources.GetObject("PictureBox23.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox23.Location = New System.Drawing.Point(484, 183)
        Me.PictureBox23.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox23.TabIndex = 38
        Me.PictureBox23.TabStop = False
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox23.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox23.Location = New System.Drawing.Point(488, 184)
        Me.CheckBox23.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox23.TabIndex = 40
        Me.CheckBox23.Text = "Saint Paul MN"
        Me.CheckBox23.UseVisualStyleBackColor = False
        Me.CheckBox23.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(132, 127)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox4.TabIndex = 25
        Me.PictureBox4.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(123, 280)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.BackgroundImage = CType(resources.GetObject("PictureBox20.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox20.Location = New System.Drawing.Point(220, 319)
        Me.PictureBox20.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox20.TabIndex = 37
        Me.PictureBox20.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Location = New System.Drawing.Point(330, 281)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox3.TabIndex = 36
        Me.PictureBox3.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Location = New System.Drawing.Point(430, 365)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox5.TabIndex = 35
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Location = New System.Drawing.Point(436, 418)
        Me.PictureBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox6.TabIndex = 34
        Me.PictureBox6.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.Location = New System.Drawing.Point(594, 378)
        Me.PictureBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox8.TabIndex = 25
        Me.PictureBox8.TabStop = False
        '
        'PictureBox22
        '
        Me.PictureBox22.BackgroundImage = CType(resources.GetObject("PictureBox22.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox22.Location = New System.Drawing.Point(627, 402)
        Me.PictureBox22.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox22.TabIndex = 32
        Me.PictureBox22.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.BackgroundImage = CType(resources.GetObject("PictureBox15.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox15.Location = New System.Drawing.Point(630, 427)
        Me.PictureBox15.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox15.TabIndex = 31
        Me.PictureBox15.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackgroundImage = CType(resources.GetObject("PictureBox17.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox17.Location = New System.Drawing.Point(645, 362)
        Me.PictureBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox17.TabIndex = 30
        Me.PictureBox17.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.BackgroundImage = CType(resources.GetObject("PictureBox19.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox19.Location = New System.Drawing.Point(520, 332)
        Me.PictureBox19.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox19.TabIndex = 29
        Me.PictureBox19.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.BackgroundImage = CType(resources.GetObject("PictureBox18.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox18.Location = New System.Drawing.Point(405, 225)
        Me.PictureBox18.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox18.TabIndex = 28
        Me.PictureBox18.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Location = New System.Drawing.Point(550, 226)
        Me.PictureBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox7.TabIndex = 27
        Me.PictureBox7.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.BackgroundImage = CType(resources.GetObject("PictureBox16.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox16.Location = New System.Drawing.Point(611, 216)
        Me.PictureBox16.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox16.TabIndex = 26
        Me.PictureBox16.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.BackgroundImage = CType(resources.GetObject("PictureBox13.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox13.Location = New System.Drawing.Point(603, 254)
        Me.PictureBox13.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox13.TabIndex = 25
        Me.PictureBox13.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImage = CType(resources.GetObject("PictureBox11.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox11.Location = New System.Drawing.Point(718, 230)
        Me.PictureBox11.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox11.TabIndex = 25
        Me.PictureBox11.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox10.Location = New System.Drawing.Point(703, 198)
        Me.PictureBox10.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(20, 22)
        Me.PictureBox10.TabIndex = 24
        Me.PictureBox10.TabStop = False
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox22.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox22.Location = New System.Drawing.Point(631, 406)
        Me.CheckBox22.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox22.TabIndex = 23
        Me.CheckBox22.Text = "Savannah GA"
        Me.CheckBox22.UseVisualStyleBackColor = False
        Me.CheckBox22.Visible = False
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox20.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox20.Location = New System.Drawing.Point(225, 326)
        Me.CheckBox20.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(73, 14)
        Me.CheckBox20.TabIndex = 19
        Me.CheckBox20.Text = "Las Vegas NV"
        Me.CheckBox20.UseVisualStyleBackColor = False
        Me.CheckBox20.Visible = False
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox19.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox19.Location = New System.Drawing.Point(525, 338)
        Me.CheckBox19.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(68, 14)
        Me.CheckBox19.TabIndex = 18
        Me.CheckBox19.Text = "Memphis TN"
        Me.CheckBox19.UseVisualStyleBackColor = False
        Me.CheckBox19.Visible = False
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox18.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox18.Location = New System.Drawing.Point(409, 229)
        Me.CheckBox18.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(61, 14)
        Me.CheckBox18.TabIndex = 17
        Me.CheckBox18.Text = "Omaha NE"
        Me.CheckBox18.UseVisualStyleBackColor = False
        Me.CheckBox18.Visible = False
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox17.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox17.Location = New System.Drawing.Point(650, 366)
        Me.CheckBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(73, 14)
        Me.CheckBox17.TabIndex = 16
        Me.CheckBox17.Text = "Charleston SC"
        Me.CheckBox17.UseVisualStyleBackColor = False
        Me.CheckBox17.Visible = False
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.BackColor = System.Drawing.Color.PowderBlue
        Me.CheckBox16.Font = New System.Drawing.Font("Lucida Console", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox16.Location = New System.Drawing.Point(614, 217)
        Me.CheckBox16.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(73, 14)
        Me.CheckBox16.TabIndex = 15
        Me.CheckBox16.Text = "Detroit MI"
        Me.CheckBox16.UseVisualStyleBackColor = False
        Me.CheckBox16.Visible = False
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox15.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox15.Location = New System.Drawing.Point(634, 431)
        Me.CheckBox15.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(76, 14)
        Me.CheckBox15.TabIndex = 14
        Me.CheckBox15.Text = "Jacksonville FL"
        Me.CheckBox15.UseVisualStyleBackColor = False
        Me.CheckBox15.Visible = False
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox13.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox13.Location = New System.Drawing.Point(605, 261)
        Me.CheckBox13.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox13.Size = New System.Drawing.Size(74, 14)
        Me.CheckBox13.TabIndex = 12
        Me.CheckBox13.Text = "Springfield OH"
        Me.CheckBox13.UseVisualStyleBackColor = False
        Me.CheckBox13.Visible = False
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox12.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(623, 339)
        Me.CheckBox12.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(69, 14)
        Me.CheckBox12.TabIndex = 11
        Me.CheckBox12.Text = "Charlotte NC"
        Me.CheckBox12.UseVisualStyleBackColor = False
        Me.CheckBox12.Visible = False
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox11.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox11.Location = New System.Drawing.Point(722, 236)
        Me.CheckBox11.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(62, 14)
        Me.CheckBox11.TabIndex = 10
        Me.CheckBox11.Text = "Summit NJ"
        Me.CheckBox11.UseVisualStyleBackColor = False
        Me.CheckBox11.Visible = False
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox10.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.Location = New System.Drawing.Point(706, 197)
        Me.CheckBox10.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(72, 14)
        Me.CheckBox10.TabIndex = 9
        Me.CheckBox10.Text = "Coxsackie NY"
        Me.CheckBox10.UseVisualStyleBackColor = False
        Me.CheckBox10.Visible = False
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox8.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.Location = New System.Drawing.Point(600, 386)
        Me.CheckBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox8.Size = New System.Drawing.Size(62, 14)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.Text = "Atlanta GA"
        Me.CheckBox8.UseVisualStyleBackColor = False
        Me.CheckBox8.Visible = False
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox7.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(554, 233)
        Me.CheckBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(61, 14)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "Chicago IL"
        Me.CheckBox7.UseVisualStyleBackColor = False
        Me.CheckBox7.Visible = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox6.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(440, 424)
        Me.CheckBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(65, 14)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "Houston TX"
        Me.CheckBox6.UseVisualStyleBackColor = False
        Me.CheckBox6.Visible = False
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(435, 366)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(58, 14)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "Dallas TX"
        Me.CheckBox5.UseVisualStyleBackColor = False
        Me.CheckBox5.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(134, 129)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(67, 14)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "Tacoma WA"
        Me.CheckBox4.UseVisualStyleBackColor = False
        Me.CheckBox4.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(334, 284)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(62, 14)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Denver CO"
        Me.CheckBox3.UseVisualStyleBackColor = False
        Me.CheckBox3.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(125, 288)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(85, 14)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "San Francisco CA"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlGeocodeSearch)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1525, 664)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Geocoding Search"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlGeocodeSearch
        '
        Me.pnlGeocodeSearch.BackgroundImage = CType(resources.GetObject("pnlGeocodeSearch.BackgroundImage"), System.Drawing.Image)
        Me.pnlGeocodeSearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGeocodeSearch.Controls.Add(Me.GroupBox3)
        Me.pnlGeocodeSearch.Controls.Add(Me.lbxGeocodeData)
        Me.pnlGeocodeSearch.Controls.Add(Me.Panel4)
        Me.pnlGeocodeSearch.Controls.Add(Me.txtMessage)
        Me.pnlGeocodeSearch.Controls.Add(Me.grpGeocodeExample)
        Me.pnlGeocodeSearch.Controls.Add(Me.WBGeocoding)
        Me.pnlGeocodeSearch.Location = New System.Drawing.Point(19, 10)
        Me.pnlGeocodeSearch.Name = "pnlGeocodeSearch"
        Me.pnlGeocodeSearch.Size = New System.Drawing.Size(784, 508)
        Me.pnlGeocodeSearch.TabIndex = 17
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.GhostWhite
        Me.GroupBox3.Controls.Add(Me.btnClear)
        Me.GroupBox3.Controls.Add(Me.btnShowUngeocodedSites)
        Me.GroupBox3.Controls.Add(Me.btnRefresh)
        Me.GroupBox3.Controls.Add(Me.tbxTotalGeocodedSites)
        Me.GroupBox3.Controls.Add(Me.tbxTotalUngeocodedSites)
        Me.GroupBox3.Controls.Add(Me.tbxTotalSites)
        Me.GroupBox3.Controls.Add(Me.Label69)
        Me.GroupBox3.Controls.Add(Me.Label68)
        Me.GroupBox3.Controls.Add(Me.Label67)
        Me.GroupBox3.Location = New System.Drawing.Point(524, 28)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(250, 247)
        Me.GroupBox3.TabIndex = 128
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Geocoding Statistics"
        '
        'btnClear
        '
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("Lucida Console", 7.2!)
        Me.btnClear.Location = New System.Drawing.Point(19, 214)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(58, 20)
        Me.btnClear.TabIndex = 133
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnShowUngeocodedSites
        '
        Me.btnShowUngeocodedSites.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnShowUngeocodedSites.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowUngeocodedSites.Font = New System.Drawing.Font("Lucida Console", 7.2!)
        Me.btnShowUngeocodedSites.Location = New System.Drawing.Point(81, 214)
        Me.btnShowUngeocodedSites.Name = "btnShowUngeocodedSites"
        Me.btnShowUngeocodedSites.Size = New System.Drawing.Size(58, 20)
        Me.btnShowUngeocodedSites.TabIndex = 132
        Me.btnShowUngeocodedSites.Text = "Show"
        Me.btnShowUngeocodedSites.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Font = New System.Drawing.Font("Lucida Console", 7.2!)
        Me.btnRefresh.Location = New System.Drawing.Point(142, 214)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 20)
        Me.btnRefresh.TabIndex = 131
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'tbxTotalGeocodedSites
        '
        Me.tbxTotalGeocodedSites.BackColor = System.Drawing.SystemColors.Window
        Me.tbxTotalGeocodedSites.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbxTotalGeocodedSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxTotalGeocodedSites.ForeColor = System.Drawing.Color.Black
        Me.tbxTotalGeocodedSites.Location = New System.Drawing.Point(173, 52)
        Me.tbxTotalGeocodedSites.Name = "tbxTotalGeocodedSites"
        Me.tbxTotalGeocodedSites.Size = New System.Drawing.Size(44, 18)
        Me.tbxTotalGeocodedSites.TabIndex = 130
        Me.tbxTotalGeocodedSites.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbxTotalUngeocodedSites
        '
        Me.tbxTotalUngeocodedSites.BackColor = System.Drawing.SystemColors.Window
        Me.tbxTotalUngeocodedSites.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbxTotalUngeocodedSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxTotalUngeocodedSites.ForeColor = System.Drawing.Color.Black
        Me.tbxTotalUngeocodedSites.Location = New System.Drawing.Point(173, 74)
        Me.tbxTotalUngeocodedSites.Name = "tbxTotalUngeocodedSites"
        Me.tbxTotalUngeocodedSites.Size = New System.Drawing.Size(44, 18)
        Me.tbxTotalUngeocodedSites.TabIndex = 129
        Me.tbxTotalUngeocodedSites.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbxTotalSites
        '
        Me.tbxTotalSites.BackColor = System.Drawing.SystemColors.Window
        Me.tbxTotalSites.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbxTotalSites.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxTotalSites.ForeColor = System.Drawing.Color.Black
        Me.tbxTotalSites.Location = New System.Drawing.Point(173, 30)
        Me.tbxTotalSites.Name = "tbxTotalSites"
        Me.tbxTotalSites.Size = New System.Drawing.Size(44, 18)
        Me.tbxTotalSites.TabIndex = 128
        Me.tbxTotalSites.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label69.Location = New System.Drawing.Point(26, 35)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(57, 13)
        Me.Label69.TabIndex = 127
        Me.Label69.Text = "Total Sites"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label68.Location = New System.Drawing.Point(26, 57)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(110, 13)
        Me.Label68.TabIndex = 126
        Me.Label68.Text = "Total Geocoded Sites"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label67.Location = New System.Drawing.Point(26, 79)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(124, 13)
        Me.Label67.TabIndex = 125
        Me.Label67.Text = "Total UnGeocoded Sites"
        '
        'lbxGeocodeData
        '
        Me.lbxGeocodeData.Font = New System.Drawing.Font("Lucida Console", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxGeocodeData.FormattingEnabled = True
        Me.lbxGeocodeData.ItemHeight = 10
        Me.lbxGeocodeData.Location = New System.Drawing.Point(2, 280)
        Me.lbxGeocodeData.Margin = New System.Windows.Forms.Padding(2)
        Me.lbxGeocodeData.Name = "lbxGeocodeData"
        Me.lbxGeocodeData.ScrollAlwaysVisible = True
        Me.lbxGeocodeData.Size = New System.Drawing.Size(772, 204)
        Me.lbxGeocodeData.TabIndex = 124
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel4.Controls.Add(Me.btnCloseGeocodingSearch)
        Me.Panel4.Controls.Add(Me.pbxWhatIfAnalysis)
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Location = New System.Drawing.Point(0, -2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(782, 22)
        Me.Panel4.TabIndex = 123
        '
        'btnCloseGeocodingSearch
        '
        Me.btnCloseGeocodingSearch.BackColor = System.Drawing.Color.Red
        Me.btnCloseGeocodingSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCloseGeocodingSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseGeocodingSearch.ForeColor = System.Drawing.Color.White
        Me.btnCloseGeocodingSearch.Location = New System.Drawing.Point(757, 3)
        Me.btnCloseGeocodingSearch.Name = "btnCloseGeocodingSearch"
        Me.btnCloseGeocodingSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCloseGeocodingSearch.Size = New System.Drawing.Size(17, 17)
        Me.btnCloseGeocodingSearch.TabIndex = 121
        Me.btnCloseGeocodingSearch.Text = "X"
        Me.btnCloseGeocodingSearch.UseVisualStyleBackColor = False
        '
        'pbxWhatIfAnalysis
        '
        Me.pbxWhatIfAnalysis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbxWhatIfAnalysis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxWhatIfAnalysis.Image = CType(resources.GetObject("pbxWhatIfAnalysis.Image"), System.Drawing.Image)
        Me.pbxWhatIfAnalysis.Location = New System.Drawing.Point(0, 3)
        Me.pbxWhatIfAnalysis.Name = "pbxWhatIfAnalysis"
        Me.pbxWhatIfAnalysis.Size = New System.Drawing.Size(22, 18)
        Me.pbxWhatIfAnalysis.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxWhatIfAnalysis.TabIndex = 37
        Me.pbxWhatIfAnalysis.TabStop = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(756, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(18, 18)
        Me.Button3.TabIndex = 36
        Me.Button3.Text = "X"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(25, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Geocoding Search"
        '
        'txtMessage
        '
        Me.txtMessage.AutoSize = True
        Me.txtMessage.Location = New System.Drawing.Point(12, 192)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(10, 13)
        Me.txtMessage.TabIndex = 16
        Me.txtMessage.Text = "."
        '
        'grpGeocodeExample
        '
        Me.grpGeocodeExample.BackColor = System.Drawing.Color.GhostWhite
        Me.grpGeocodeExample.Controls.Add(Me.GroupBox1)
        Me.grpGeocodeExample.Controls.Add(Me.Label33)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodeAddress)
        Me.grpGeocodeExample.Controls.Add(Me.btnGeocodeList)
        Me.grpGeocodeExample.Controls.Add(Me.lblCountry)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodeCountry)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodeFind)
        Me.grpGeocodeExample.Controls.Add(Me.lblGeocodeNotFound)
        Me.grpGeocodeExample.Controls.Add(Me.btnGeocodingPlot)
        Me.grpGeocodeExample.Controls.Add(Me.btnGeocodingReset)
        Me.grpGeocodeExample.Controls.Add(Me.lblGeocodingNotFound)
        Me.grpGeocodeExample.Controls.Add(Me.btnGeocodingFind)
        Me.grpGeocodeExample.Controls.Add(Me.btnGeocodingPrevious)
        Me.grpGeocodeExample.Controls.Add(Me.btnNext)
        Me.grpGeocodeExample.Controls.Add(Me.lblGeocodeLongitude)
        Me.grpGeocodeExample.Controls.Add(Me.lblGeocodeLatitude)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodeLongitude)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodeLatitude)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodeRegion)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodePostalCode)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodeState)
        Me.grpGeocodeExample.Controls.Add(Me.txtGeocodeCity)
        Me.grpGeocodeExample.Controls.Add(Me.lblGeocodeRegion)
        Me.grpGeocodeExample.Controls.Add(Me.lblGeocodePostalcode)
        Me.grpGeocodeExample.Controls.Add(Me.lblGeocodeState)
        Me.grpGeocodeExample.Controls.Add(Me.lblGeocodeCity)
        Me.grpGeocodeExample.Location = New System.Drawing.Point(3, 28)

    End Sub

End Class
