Partial Class Nastavenie_kodov
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2() 'Required by the Windows Form Designer
		'NOTE: The following procedure is required by the Windows Form Designer
    _Text1_23.Size = New System.Drawing.Size(81, 20)
    _Text1_23.TabIndex = 70
    _Check2_23.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_23.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_23.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_23, CType(23, Short))
    _Check2_23.Location = New System.Drawing.Point(88, 380)
    _Check2_23.Name = "_Check2_23"
    _Check2_23.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_23.Size = New System.Drawing.Size(297, 17)
    _Check2_23.TabIndex = 69
    _Check2_23.Text = "                                 Materská dovolenka"
    _Check2_23.UseVisualStyleBackColor = False
    _Text1_24.AcceptsReturn = True
    _Text1_24.BackColor = System.Drawing.SystemColors.Window
    _Text1_24.Cursor = System.Windows.Forms.Cursors.IBeam
    _Text1_24.ForeColor = System.Drawing.SystemColors.WindowText
    Text1.SetIndex(_Text1_24, CType(24, Short))
    _Text1_24.Location = New System.Drawing.Point(120, 398)
    _Text1_24.MaxLength = 0
    _Text1_24.Name = "_Text1_24"
    _Text1_24.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Text1_24.Size = New System.Drawing.Size(81, 20)
    _Text1_24.TabIndex = 74
    _Text1_32.AcceptsReturn = True
    _Text1_32.BackColor = System.Drawing.SystemColors.Window
    _Text1_32.Cursor = System.Windows.Forms.Cursors.IBeam
    _Text1_32.ForeColor = System.Drawing.SystemColors.WindowText
    Text1.SetIndex(_Text1_32, CType(32, Short))
    _Text1_32.Location = New System.Drawing.Point(120, 438)
    _Text1_32.MaxLength = 0
    _Text1_32.Name = "_Text1_32"
    _Text1_32.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Text1_32.Size = New System.Drawing.Size(81, 20)
    _Text1_32.TabIndex = 247
    _Text1_33.AcceptsReturn = True
    _Text1_33.BackColor = System.Drawing.SystemColors.Window
    _Text1_33.Cursor = System.Windows.Forms.Cursors.IBeam
    _Text1_33.ForeColor = System.Drawing.SystemColors.WindowText
    Text1.SetIndex(_Text1_33, CType(33, Short))
    _Text1_33.Location = New System.Drawing.Point(120, 458)
    _Text1_33.MaxLength = 0
    _Text1_33.Name = "_Text1_33"
    _Text1_33.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Text1_33.Size = New System.Drawing.Size(81, 20)
    _Text1_33.TabIndex = 85
    _Text1_34.AcceptsReturn = True
    _Text1_34.BackColor = System.Drawing.SystemColors.Window
    _Text1_34.Cursor = System.Windows.Forms.Cursors.IBeam
    _Text1_34.ForeColor = System.Drawing.SystemColors.WindowText
    Text1.SetIndex(_Text1_34, CType(34, Short))
    _Text1_34.Location = New System.Drawing.Point(120, 478)
    _Text1_34.MaxLength = 0
    _Text1_34.Name = "_Text1_34"
    _Text1_34.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Text1_34.Size = New System.Drawing.Size(81, 20)
    _Text1_34.TabIndex = 89
    _Text1_35.AcceptsReturn = True
    _Text1_35.BackColor = System.Drawing.SystemColors.Window
    _Text1_35.Cursor = System.Windows.Forms.Cursors.IBeam
    _Text1_35.ForeColor = System.Drawing.SystemColors.WindowText
    Text1.SetIndex(_Text1_35, CType(35, Short))
    _Text1_35.Location = New System.Drawing.Point(120, 498)
    _Text1_35.MaxLength = 0
    _Text1_35.Name = "_Text1_35"
    _Text1_35.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Text1_35.Size = New System.Drawing.Size(81, 20)
    _Text1_35.TabIndex = 93
    _Text1_36.AcceptsReturn = True
    _Text1_36.BackColor = System.Drawing.SystemColors.Window
    _Text1_36.Cursor = System.Windows.Forms.Cursors.IBeam
    _Text1_36.ForeColor = System.Drawing.SystemColors.WindowText
    Text1.SetIndex(_Text1_36, CType(36, Short))
    _Text1_36.Location = New System.Drawing.Point(120, 518)
    _Text1_36.MaxLength = 0
    _Text1_36.Name = "_Text1_36"
    _Text1_36.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Text1_36.Size = New System.Drawing.Size(81, 20)
    _Text1_36.TabIndex = 97
    _Text1_37.AcceptsReturn = True
    _Text1_37.BackColor = System.Drawing.SystemColors.Window
    _Text1_37.Cursor = System.Windows.Forms.Cursors.IBeam
    _Text1_37.ForeColor = System.Drawing.SystemColors.WindowText
    Text1.SetIndex(_Text1_37, CType(37, Short))
    _Text1_37.Location = New System.Drawing.Point(120, 538)
    _Text1_37.MaxLength = 0
    _Text1_37.Name = "_Text1_37"
    _Text1_37.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Text1_37.Size = New System.Drawing.Size(81, 20)
    _Text1_37.TabIndex = 101
    _Text1_38.AcceptsReturn = True
    _Text1_38.BackColor = System.Drawing.SystemColors.Window
    _Text1_38.Cursor = System.Windows.Forms.Cursors.IBeam
    _Text1_38.ForeColor = System.Drawing.SystemColors.WindowText
    Text1.SetIndex(_Text1_38, CType(38, Short))
    _Text1_38.Location = New System.Drawing.Point(120, 558)
    _Text1_38.MaxLength = 0
    _Text1_38.Name = "_Text1_38"
    _Text1_38.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Text1_38.Size = New System.Drawing.Size(81, 20)
    _Text1_38.TabIndex = 105
    _Frame3_25.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_25.Controls.Add(_Option1_25)
    _Frame3_25.Controls.Add(_Option2_25)
    _Frame3_25.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_25.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_25, CType(25, Short))
    _Frame3_25.Location = New System.Drawing.Point(8, 560)
    _Frame3_25.Name = "_Frame3_25"
    _Frame3_25.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_25.Size = New System.Drawing.Size(57, 17)
    _Frame3_25.TabIndex = 254
    _Option1_25.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_25.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_25.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_25, CType(25, Short))
    _Option1_25.Location = New System.Drawing.Point(40, 0)
    _Option1_25.Name = "_Option1_25"
    _Option1_25.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_25.Size = New System.Drawing.Size(17, 17)
    _Option1_25.TabIndex = 103
    _Option1_25.UseVisualStyleBackColor = False
    _Option2_25.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_25.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_25.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_25, CType(25, Short))
    _Option2_25.Location = New System.Drawing.Point(8, 0)
    _Option2_25.Name = "_Option2_25"
    _Option2_25.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_25.Size = New System.Drawing.Size(17, 17)
    _Option2_25.TabIndex = 102
    _Option2_25.UseVisualStyleBackColor = False
    _Check2_38.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_38.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_38.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_38, CType(38, Short))
    _Check2_38.Location = New System.Drawing.Point(88, 560)
    _Check2_38.Name = "_Check2_38"
    _Check2_38.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_38.Size = New System.Drawing.Size(297, 17)
    _Check2_38.TabIndex = 104
    _Check2_38.Text = "                                 SZPD-NpV"
    _Check2_38.UseVisualStyleBackColor = False
    _Frame3_24.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_24.Controls.Add(_Option1_24)
    _Frame3_24.Controls.Add(_Option2_24)
    _Frame3_24.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_24.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_24, CType(24, Short))
    _Frame3_24.Location = New System.Drawing.Point(8, 540)
    _Frame3_24.Name = "_Frame3_24"
    _Frame3_24.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_24.Size = New System.Drawing.Size(57, 17)
    _Frame3_24.TabIndex = 253
    _Option1_24.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_24.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_24.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_24, CType(24, Short))
    _Option1_24.Location = New System.Drawing.Point(40, 0)
    _Option1_24.Name = "_Option1_24"
    _Option1_24.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_24.Size = New System.Drawing.Size(17, 17)
    _Option1_24.TabIndex = 99
    _Option1_24.UseVisualStyleBackColor = False
    _Option2_24.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_24.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_24.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_24, CType(24, Short))
    _Option2_24.Location = New System.Drawing.Point(8, 0)
    _Option2_24.Name = "_Option2_24"
    _Option2_24.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_24.Size = New System.Drawing.Size(17, 17)
    _Option2_24.TabIndex = 98
    _Option2_24.UseVisualStyleBackColor = False
    _Check2_37.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_37.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_37.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_37, CType(37, Short))
    _Check2_37.Location = New System.Drawing.Point(88, 540)
    _Check2_37.Name = "_Check2_37"
    _Check2_37.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_37.Size = New System.Drawing.Size(297, 17)
    _Check2_37.TabIndex = 100
    _Check2_37.Text = "                                 SZPD-PV"
    _Check2_37.UseVisualStyleBackColor = False
    _Frame3_23.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_23.Controls.Add(_Option1_23)
    _Frame3_23.Controls.Add(_Option2_23)
    _Frame3_23.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_23.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_23, CType(23, Short))
    _Frame3_23.Location = New System.Drawing.Point(8, 520)
    _Frame3_23.Name = "_Frame3_23"
    _Frame3_23.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_23.Size = New System.Drawing.Size(57, 17)
    _Frame3_23.TabIndex = 252
    _Option1_23.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_23.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_23.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_23, CType(23, Short))
    _Option1_23.Location = New System.Drawing.Point(40, 0)
    _Option1_23.Name = "_Option1_23"
    _Option1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_23.Size = New System.Drawing.Size(17, 17)
    _Option1_23.TabIndex = 95
    _Option1_23.UseVisualStyleBackColor = False
    _Option2_23.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_23.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_23.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_23, CType(23, Short))
    _Option2_23.Location = New System.Drawing.Point(8, 0)
    _Option2_23.Name = "_Option2_23"
    _Option2_23.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_23.Size = New System.Drawing.Size(17, 17)
    _Option2_23.TabIndex = 94
    _Option2_23.UseVisualStyleBackColor = False
    _Check2_36.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_36.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_36.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_36, CType(36, Short))
    _Check2_36.Location = New System.Drawing.Point(88, 520)
    _Check2_36.Name = "_Check2_36"
    _Check2_36.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_36.Size = New System.Drawing.Size(297, 17)
    _Check2_36.TabIndex = 96
    _Check2_36.Text = "                                 SRP-NpV"
    _Check2_36.UseVisualStyleBackColor = False
    _Frame3_22.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_22.Controls.Add(_Option1_22)
    _Frame3_22.Controls.Add(_Option2_22)
    _Frame3_22.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_22.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_22, CType(22, Short))
    _Frame3_22.Location = New System.Drawing.Point(8, 500)
    _Frame3_22.Name = "_Frame3_22"
    _Frame3_22.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_22.Size = New System.Drawing.Size(57, 17)
    _Frame3_22.TabIndex = 251
    _Option1_22.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_22.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_22.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_22, CType(22, Short))
    _Option1_22.Location = New System.Drawing.Point(40, 0)
    _Option1_22.Name = "_Option1_22"
    _Option1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_22.Size = New System.Drawing.Size(17, 17)
    _Option1_22.TabIndex = 91
    _Option1_22.UseVisualStyleBackColor = False
    _Option2_22.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_22.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_22.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_22, CType(22, Short))
    _Option2_22.Location = New System.Drawing.Point(8, 0)
    _Option2_22.Name = "_Option2_22"
    _Option2_22.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_22.Size = New System.Drawing.Size(17, 17)
    _Option2_22.TabIndex = 90
    _Option2_22.UseVisualStyleBackColor = False
    _Check2_35.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_35.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_35.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_35, CType(35, Short))
    _Check2_35.Location = New System.Drawing.Point(88, 500)
    _Check2_35.Name = "_Check2_35"
    _Check2_35.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_35.Size = New System.Drawing.Size(297, 17)
    _Check2_35.TabIndex = 92
    _Check2_35.Text = "                                 SRP-PV"
    _Check2_35.UseVisualStyleBackColor = False
    _Frame3_21.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_21.Controls.Add(_Option1_21)
    _Frame3_21.Controls.Add(_Option2_21)
    _Frame3_21.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_21.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_21, CType(21, Short))
    _Frame3_21.Location = New System.Drawing.Point(8, 480)
    _Frame3_21.Name = "_Frame3_21"
    _Frame3_21.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_21.Size = New System.Drawing.Size(57, 17)
    _Frame3_21.TabIndex = 250
    _Option1_21.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_21.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_21.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_21, CType(21, Short))
    _Option1_21.Location = New System.Drawing.Point(40, 0)
    _Option1_21.Name = "_Option1_21"
    _Option1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_21.Size = New System.Drawing.Size(17, 17)
    _Option1_21.TabIndex = 87
    _Option1_21.UseVisualStyleBackColor = False
    _Option2_21.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_21.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_21.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_21, CType(21, Short))
    _Option2_21.Location = New System.Drawing.Point(8, 0)
    _Option2_21.Name = "_Option2_21"
    _Option2_21.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_21.Size = New System.Drawing.Size(17, 17)
    _Option2_21.TabIndex = 86
    _Option2_21.UseVisualStyleBackColor = False
    _Check2_34.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_34.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_34.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_34, CType(34, Short))
    _Check2_34.Location = New System.Drawing.Point(88, 480)
    _Check2_34.Name = "_Check2_34"
    _Check2_34.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_34.Size = New System.Drawing.Size(297, 17)
    _Check2_34.TabIndex = 88
    _Check2_34.Text = "                                 NL-Tehotenstvo"
    _Check2_34.UseVisualStyleBackColor = False
    _Frame3_20.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_20.Controls.Add(_Option1_20)
    _Frame3_20.Controls.Add(_Option2_20)
    _Frame3_20.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_20.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_20, CType(20, Short))
    _Frame3_20.Location = New System.Drawing.Point(8, 460)
    _Frame3_20.Name = "_Frame3_20"
    _Frame3_20.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_20.Size = New System.Drawing.Size(57, 17)
    _Frame3_20.TabIndex = 249
    _Option1_20.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_20.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_20.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_20, CType(20, Short))
    _Option1_20.Location = New System.Drawing.Point(40, 0)
    _Option1_20.Name = "_Option1_20"
    _Option1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_20.Size = New System.Drawing.Size(17, 17)
    _Option1_20.TabIndex = 83
    _Option1_20.UseVisualStyleBackColor = False
    _Option2_20.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_20.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_20.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_20, CType(20, Short))
    _Option2_20.Location = New System.Drawing.Point(8, 0)
    _Option2_20.Name = "_Option2_20"
    _Option2_20.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_20.Size = New System.Drawing.Size(17, 17)
    _Option2_20.TabIndex = 82
    _Option2_20.UseVisualStyleBackColor = False
    _Check2_33.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_33.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_33.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_33, CType(33, Short))
    _Check2_33.Location = New System.Drawing.Point(88, 460)
    _Check2_33.Name = "_Check2_33"
    _Check2_33.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_33.Size = New System.Drawing.Size(297, 17)
    _Check2_33.TabIndex = 84
    _Check2_33.Text = "                                 NL-NpV"
    _Check2_33.UseVisualStyleBackColor = False
    _Frame3_0.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_0.Controls.Add(_Option1_19)
    _Frame3_0.Controls.Add(_Option2_19)
    _Frame3_0.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_0.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_0, CType(0, Short))
    _Frame3_0.Location = New System.Drawing.Point(8, 440)
    _Frame3_0.Name = "_Frame3_0"
    _Frame3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_0.Size = New System.Drawing.Size(57, 17)
    _Frame3_0.TabIndex = 248
    _Option1_19.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_19.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_19.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_19, CType(19, Short))
    _Option1_19.Location = New System.Drawing.Point(40, 0)
    _Option1_19.Name = "_Option1_19"
    _Option1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_19.Size = New System.Drawing.Size(17, 17)
    _Option1_19.TabIndex = 80
    _Option1_19.UseVisualStyleBackColor = False
    _Option2_19.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_19.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_19.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_19, CType(19, Short))
    _Option2_19.Location = New System.Drawing.Point(8, 0)
    _Option2_19.Name = "_Option2_19"
    _Option2_19.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_19.Size = New System.Drawing.Size(17, 17)
    _Option2_19.TabIndex = 79
    _Option2_19.UseVisualStyleBackColor = False
    _Check2_32.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_32.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_32.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_32, CType(32, Short))
    _Check2_32.Location = New System.Drawing.Point(88, 440)
    _Check2_32.Name = "_Check2_32"
    _Check2_32.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_32.Size = New System.Drawing.Size(297, 17)
    _Check2_32.TabIndex = 81
    _Check2_32.Text = "                                 NL-PV"
    _Check2_32.UseVisualStyleBackColor = False
    _Check2_0.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_0.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_0.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_0, CType(0, Short))
    _Check2_0.Location = New System.Drawing.Point(88, 20)
    _Check2_0.Name = "_Check2_0"
    _Check2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_0.Size = New System.Drawing.Size(273, 17)
    _Check2_0.TabIndex = 2
    _Check2_0.Text = "                                 Odpracované hodiny"
    _Check2_0.UseVisualStyleBackColor = False
    _Check2_1.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_1.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_1.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_1, CType(1, Short))
    _Check2_1.Location = New System.Drawing.Point(88, 40)
    _Check2_1.Name = "_Check2_1"
    _Check2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_1.Size = New System.Drawing.Size(297, 17)
    _Check2_1.TabIndex = 6
    _Check2_1.Text = "                                 Odpracované hodiny v riadnej smene"
    _Check2_1.UseVisualStyleBackColor = False
    _Check2_2.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_2.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_2.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_2, CType(2, Short))
    _Check2_2.Location = New System.Drawing.Point(88, 60)
    _Check2_2.Name = "_Check2_2"
    _Check2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_2.Size = New System.Drawing.Size(297, 17)
    _Check2_2.TabIndex = 10
    _Check2_2.Text = "                                 Odpracované hodiny v 1.smene"
    _Check2_2.UseVisualStyleBackColor = False
    _Check2_3.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_3.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_3.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_3, CType(3, Short))
    _Check2_3.Location = New System.Drawing.Point(88, 80)
    _Check2_3.Name = "_Check2_3"
    _Check2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_3.Size = New System.Drawing.Size(297, 17)
    _Check2_3.TabIndex = 14
    _Check2_3.Text = "                                 Odpracované hodiny v 2.smene"
    _Check2_3.UseVisualStyleBackColor = False
    _Check2_4.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_4.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_4.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_4, CType(4, Short))
    _Check2_4.Location = New System.Drawing.Point(88, 100)
    _Check2_4.Name = "_Check2_4"
    _Check2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_4.Size = New System.Drawing.Size(297, 17)
    _Check2_4.TabIndex = 18
    _Check2_4.Text = "                                 Odpracované hodiny v 3.smene"
    _Check2_4.UseVisualStyleBackColor = False
    _Check2_5.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_5.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_5.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_5, CType(5, Short))
    _Check2_5.Location = New System.Drawing.Point(88, 140)
    _Check2_5.Name = "_Check2_5"
    _Check2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_5.Size = New System.Drawing.Size(273, 17)
    _Check2_5.TabIndex = 22
    _Check2_5.Text = "                                 Služobná cesta"
    _Check2_5.UseVisualStyleBackColor = False
    _Check2_6.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_6.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_6.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_6, CType(6, Short))
    _Check2_6.Location = New System.Drawing.Point(88, 160)
    _Check2_6.Name = "_Check2_6"
    _Check2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_6.Size = New System.Drawing.Size(273, 17)
    _Check2_6.TabIndex = 26
    _Check2_6.Text = "                                 Nadčas"
    _Check2_6.UseVisualStyleBackColor = False
    _Check2_7.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_7.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_7.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_7, CType(7, Short))
    _Check2_7.Location = New System.Drawing.Point(88, 180)
    _Check2_7.Name = "_Check2_7"
    _Check2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_7.Size = New System.Drawing.Size(273, 17)
    _Check2_7.TabIndex = 30
    _Check2_7.Text = "                                 Náhradné voľno"
    _Check2_7.UseVisualStyleBackColor = False
    _Check2_8.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_8.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_8.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_8, CType(8, Short))
    _Check2_8.Location = New System.Drawing.Point(88, 200)
    _Check2_8.Name = "_Check2_8"
    _Check2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_8.Size = New System.Drawing.Size(225, 17)
    _Check2_8.TabIndex = 34
    _Check2_8.Text = "                                 Riadna dovolenka"
    _Check2_8.UseVisualStyleBackColor = False
    _Check2_9.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_9.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_9.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_9, CType(9, Short))
    _Check2_9.Location = New System.Drawing.Point(88, 220)
    _Check2_9.Name = "_Check2_9"
    _Check2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_9.Size = New System.Drawing.Size(273, 17)
    _Check2_9.TabIndex = 38
    _Check2_9.Text = "                                 Práce neschopnosť"
    _Check2_9.UseVisualStyleBackColor = False
    _Check2_10.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_10.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_10.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_10, CType(10, Short))
    _Check2_10.Location = New System.Drawing.Point(88, 280)
    _Check2_10.Name = "_Check2_10"
    _Check2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_10.Size = New System.Drawing.Size(273, 17)
    _Check2_10.TabIndex = 50
    _Check2_10.Text = "                                 Ošetrenie člena rodiny"
    _Check2_10.UseVisualStyleBackColor = False
    _Check2_11.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_11.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_11.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_11, CType(11, Short))
    _Check2_11.Location = New System.Drawing.Point(88, 320)
    _Check2_11.Name = "_Check2_11"
    _Check2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_11.Size = New System.Drawing.Size(297, 17)
    _Check2_11.TabIndex = 58
    _Check2_11.Text = "                                 Náhradné voľno ospravedlnené"
    _Check2_11.UseVisualStyleBackColor = False
    _Check2_12.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_12.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_12.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_12, CType(12, Short))
    _Check2_12.Location = New System.Drawing.Point(88, 340)
    _Check2_12.Name = "_Check2_12"
    _Check2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_12.Size = New System.Drawing.Size(297, 17)
    _Check2_12.TabIndex = 62
    _Check2_12.Text = "                                 Náhradné voľno neospravedlnené"
    _Check2_12.UseVisualStyleBackColor = False
    _Check2_13.BackColor = System.Drawing.Color.FromArgb(CType(217, Byte), CType(228, Byte), CType(236, Byte))
    _Check2_13.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_13.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_13, CType(13, Short))
    _Check2_13.Location = New System.Drawing.Point(168, 205)
    _Check2_13.Name = "_Check2_13"
    _Check2_13.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_13.Size = New System.Drawing.Size(209, 17)
    _Check2_13.TabIndex = 241
    _Check2_13.Text = "                                 Návšteva lekára"
    _Check2_13.UseVisualStyleBackColor = False
    _Check2_13.Visible = False
    _Check2_14.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_14.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_14.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_14, CType(14, Short))
    _Check2_14.Location = New System.Drawing.Point(88, 360)
    _Check2_14.Name = "_Check2_14"
    _Check2_14.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_14.Size = New System.Drawing.Size(273, 17)
    _Check2_14.TabIndex = 65
    _Check2_14.Text = "                                 Iné náhrady "
    _Check2_14.UseVisualStyleBackColor = False
    _Check2_21.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Check2_21.Cursor = System.Windows.Forms.Cursors.Default
    _Check2_21.ForeColor = System.Drawing.SystemColors.ControlText
    Check2.SetIndex(_Check2_21, CType(21, Short))
    _Check2_21.Location = New System.Drawing.Point(88, 300)
    _Check2_21.Name = "_Check2_21"
    _Check2_21.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Check2_21.Size = New System.Drawing.Size(297, 17)
    _Check2_21.TabIndex = 54
    _Check2_21.Text = "                                 Sviatky"
    _Check2_21.UseVisualStyleBackColor = False
    _Frame3_19.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_19.Controls.Add(_Option1_0)
    _Frame3_19.Controls.Add(_Option2_0)
    _Frame3_19.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_19.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_19, CType(19, Short))
    _Frame3_19.Location = New System.Drawing.Point(8, 300)
    _Frame3_19.Name = "_Frame3_19"
    _Frame3_19.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_19.Size = New System.Drawing.Size(57, 17)
    _Frame3_19.TabIndex = 238
    _Option1_0.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_0.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_0, CType(0, Short))
    _Option1_0.Location = New System.Drawing.Point(40, 0)
    _Option1_0.Name = "_Option1_0"
    _Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_0.Size = New System.Drawing.Size(17, 17)
    _Option1_0.TabIndex = 53
    _Option1_0.UseVisualStyleBackColor = False
    _Option2_0.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_0.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_0.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_0, CType(0, Short))
    _Option2_0.Location = New System.Drawing.Point(8, 0)
    _Option2_0.Name = "_Option2_0"
    _Option2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_0.Size = New System.Drawing.Size(17, 17)
    _Option2_0.TabIndex = 52
    _Option2_0.UseVisualStyleBackColor = False
    _Frame3_1.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_1.Controls.Add(_Option2_1)
    _Frame3_1.Controls.Add(_Option1_1)
    _Frame3_1.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_1.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_1, CType(1, Short))
    _Frame3_1.Location = New System.Drawing.Point(8, 360)
    _Frame3_1.Name = "_Frame3_1"
    _Frame3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_1.Size = New System.Drawing.Size(57, 17)
    _Frame3_1.TabIndex = 237
    _Option2_1.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_1.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_1.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_1, CType(1, Short))
    _Option2_1.Location = New System.Drawing.Point(8, 0)
    _Option2_1.Name = "_Option2_1"
    _Option2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_1.Size = New System.Drawing.Size(17, 17)
    _Option2_1.TabIndex = 63
    _Option2_1.UseVisualStyleBackColor = False
    _Option1_1.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_1.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_1, CType(1, Short))
    _Option1_1.Location = New System.Drawing.Point(40, 0)
    _Option1_1.Name = "_Option1_1"
    _Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_1.Size = New System.Drawing.Size(17, 17)
    _Option1_1.TabIndex = 64
    _Option1_1.UseVisualStyleBackColor = False
    _Frame3_3.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_3.Controls.Add(_Option1_3)
    _Frame3_3.Controls.Add(_Option2_3)
    _Frame3_3.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_3.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_3, CType(3, Short))
    _Frame3_3.Location = New System.Drawing.Point(8, 340)
    _Frame3_3.Name = "_Frame3_3"
    _Frame3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_3.Size = New System.Drawing.Size(57, 17)
    _Frame3_3.TabIndex = 236
    _Option1_3.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_3.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_3.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_3, CType(3, Short))
    _Option1_3.Location = New System.Drawing.Point(40, 0)
    _Option1_3.Name = "_Option1_3"
    _Option1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_3.Size = New System.Drawing.Size(17, 17)
    _Option1_3.TabIndex = 61
    _Option1_3.UseVisualStyleBackColor = False
    _Option2_3.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_3.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_3.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_3, CType(3, Short))
    _Option2_3.Location = New System.Drawing.Point(8, 0)
    _Option2_3.Name = "_Option2_3"
    _Option2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_3.Size = New System.Drawing.Size(17, 17)
    _Option2_3.TabIndex = 60
    _Option2_3.UseVisualStyleBackColor = False
    _Frame3_4.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_4.Controls.Add(_Option1_4)
    _Frame3_4.Controls.Add(_Option2_4)
    _Frame3_4.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_4.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_4, CType(4, Short))
    _Frame3_4.Location = New System.Drawing.Point(8, 320)
    _Frame3_4.Name = "_Frame3_4"
    _Frame3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_4.Size = New System.Drawing.Size(57, 17)
    _Frame3_4.TabIndex = 235
    _Option1_4.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_4.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_4.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_4, CType(4, Short))
    _Option1_4.Location = New System.Drawing.Point(40, 0)
    _Option1_4.Name = "_Option1_4"
    _Option1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_4.Size = New System.Drawing.Size(17, 17)
    _Option1_4.TabIndex = 57
    _Option1_4.UseVisualStyleBackColor = False
    _Option2_4.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_4.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_4.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_4, CType(4, Short))
    _Option2_4.Location = New System.Drawing.Point(8, 0)
    _Option2_4.Name = "_Option2_4"
    _Option2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_4.Size = New System.Drawing.Size(17, 17)
    _Option2_4.TabIndex = 56
    _Option2_4.UseVisualStyleBackColor = False
    _Frame3_5.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_5.Controls.Add(_Option1_5)
    _Frame3_5.Controls.Add(_Option2_5)
    _Frame3_5.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_5.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_5, CType(5, Short))
    _Frame3_5.Location = New System.Drawing.Point(8, 280)
    _Frame3_5.Name = "_Frame3_5"
    _Frame3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_5.Size = New System.Drawing.Size(57, 17)
    _Frame3_5.TabIndex = 234
    _Option1_5.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_5.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_5.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_5, CType(5, Short))
    _Option1_5.Location = New System.Drawing.Point(40, 0)
    _Option1_5.Name = "_Option1_5"
    _Option1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_5.Size = New System.Drawing.Size(17, 17)
    _Option1_5.TabIndex = 49
    _Option1_5.UseVisualStyleBackColor = False
    _Option2_5.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_5.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_5.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_5, CType(5, Short))
    _Option2_5.Location = New System.Drawing.Point(8, 0)
    _Option2_5.Name = "_Option2_5"
    _Option2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_5.Size = New System.Drawing.Size(17, 17)
    _Option2_5.TabIndex = 48
    _Option2_5.UseVisualStyleBackColor = False
    _Frame3_7.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_7.Controls.Add(_Option1_7)
    _Frame3_7.Controls.Add(_Option2_7)
    _Frame3_7.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_7.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_7, CType(7, Short))
    _Frame3_7.Location = New System.Drawing.Point(8, 200)
    _Frame3_7.Name = "_Frame3_7"
    _Frame3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_7.Size = New System.Drawing.Size(57, 17)
    _Frame3_7.TabIndex = 233
    _Option1_7.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_7.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_7.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_7, CType(7, Short))
    _Option1_7.Location = New System.Drawing.Point(40, 0)
    _Option1_7.Name = "_Option1_7"
    _Option1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_7.Size = New System.Drawing.Size(17, 17)
    _Option1_7.TabIndex = 33
    _Option1_7.UseVisualStyleBackColor = False
    _Option2_7.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_7.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_7.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_7, CType(7, Short))
    _Option2_7.Location = New System.Drawing.Point(8, 0)
    _Option2_7.Name = "_Option2_7"
    _Option2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_7.Size = New System.Drawing.Size(17, 17)
    _Option2_7.TabIndex = 32
    _Option2_7.UseVisualStyleBackColor = False
    _Frame3_8.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_8.Controls.Add(_Option1_8)
    _Frame3_8.Controls.Add(_Option2_8)
    _Frame3_8.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_8.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_8, CType(8, Short))
    _Frame3_8.Location = New System.Drawing.Point(8, 180)
    _Frame3_8.Name = "_Frame3_8"
    _Frame3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_8.Size = New System.Drawing.Size(57, 17)
    _Frame3_8.TabIndex = 232
    _Option1_8.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_8.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_8.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_8, CType(8, Short))
    _Option1_8.Location = New System.Drawing.Point(40, 0)
    _Option1_8.Name = "_Option1_8"
    _Option1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_8.Size = New System.Drawing.Size(17, 17)
    _Option1_8.TabIndex = 29
    _Option1_8.UseVisualStyleBackColor = False
    _Option2_8.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_8.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_8.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_8, CType(8, Short))
    _Option2_8.Location = New System.Drawing.Point(8, 0)
    _Option2_8.Name = "_Option2_8"
    _Option2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_8.Size = New System.Drawing.Size(17, 17)
    _Option2_8.TabIndex = 28
    _Option2_8.UseVisualStyleBackColor = False
    _Frame3_9.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_9.Controls.Add(_Option1_9)
    _Frame3_9.Controls.Add(_Option2_9)
    _Frame3_9.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_9.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_9, CType(9, Short))
    _Frame3_9.Location = New System.Drawing.Point(8, 160)
    _Frame3_9.Name = "_Frame3_9"
    _Frame3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Frame3_9.Size = New System.Drawing.Size(57, 17)
    _Frame3_9.TabIndex = 231
    _Option1_9.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option1_9.Cursor = System.Windows.Forms.Cursors.Default
    _Option1_9.ForeColor = System.Drawing.SystemColors.ControlText
    Option1.SetIndex(_Option1_9, CType(9, Short))
    _Option1_9.Location = New System.Drawing.Point(40, 0)
    _Option1_9.Name = "_Option1_9"
    _Option1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option1_9.Size = New System.Drawing.Size(17, 17)
    _Option1_9.TabIndex = 25
    _Option1_9.UseVisualStyleBackColor = False
    _Option2_9.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Option2_9.Cursor = System.Windows.Forms.Cursors.Default
    _Option2_9.ForeColor = System.Drawing.SystemColors.ControlText
    Option2.SetIndex(_Option2_9, CType(9, Short))
    _Option2_9.Location = New System.Drawing.Point(8, 0)
    _Option2_9.Name = "_Option2_9"
    _Option2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
    _Option2_9.Size = New System.Drawing.Size(17, 17)
    _Option2_9.TabIndex = 24
    _Option2_9.UseVisualStyleBackColor = False
    _Frame3_10.BackColor = System.Drawing.Color.FromArgb(CType(162, Byte), CType(198, Byte), CType(238, Byte))
    _Frame3_10.Controls.Add(_Option1_10)
    _Frame3_10.Controls.Add(_Option2_10)
    _Frame3_10.Cursor = System.Windows.Forms.Cursors.Default
    _Frame3_10.ForeColor = System.Drawing.SystemColors.ControlText
    Frame3.SetIndex(_Frame3_10, CType(10, Short))
  End Sub
#End Region 
End Class
