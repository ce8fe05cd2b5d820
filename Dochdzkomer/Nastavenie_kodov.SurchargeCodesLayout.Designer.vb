Partial Class Nastavenie_kodov
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
		Me._Frame3_10.Location = New System.Drawing.Point(8, 140)
		Me._Frame3_10.Name = "_Frame3_10"
		Me._Frame3_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_10.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_10.TabIndex = 230
		Me._Option1_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_10, CType(10, Short))
		Me._Option1_10.Location = New System.Drawing.Point(40, 0)
		Me._Option1_10.Name = "_Option1_10"
		Me._Option1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_10.Size = New System.Drawing.Size(17, 17)
		Me._Option1_10.TabIndex = 21
		Me._Option1_10.UseVisualStyleBackColor = False
		Me._Option2_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_10, CType(10, Short))
		Me._Option2_10.Location = New System.Drawing.Point(8, 0)
		Me._Option2_10.Name = "_Option2_10"
		Me._Option2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_10.Size = New System.Drawing.Size(17, 17)
		Me._Option2_10.TabIndex = 20
		Me._Option2_10.UseVisualStyleBackColor = False
		Me._Frame3_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_11.Controls.Add(_Option1_11)
		Me._Frame3_11.Controls.Add(_Option2_11)
		Me._Frame3_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_11, CType(11, Short))
		Me._Frame3_11.Location = New System.Drawing.Point(8, 100)
		Me._Frame3_11.Name = "_Frame3_11"
		Me._Frame3_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_11.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_11.TabIndex = 229
		Me._Option1_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_11, CType(11, Short))
		Me._Option1_11.Location = New System.Drawing.Point(40, 0)
		Me._Option1_11.Name = "_Option1_11"
		Me._Option1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_11.Size = New System.Drawing.Size(17, 17)
		Me._Option1_11.TabIndex = 17
		Me._Option1_11.UseVisualStyleBackColor = False
		Me._Option2_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_11, CType(11, Short))
		Me._Option2_11.Location = New System.Drawing.Point(8, 0)
		Me._Option2_11.Name = "_Option2_11"
		Me._Option2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_11.Size = New System.Drawing.Size(17, 17)
		Me._Option2_11.TabIndex = 16
		Me._Option2_11.UseVisualStyleBackColor = False
		Me._Frame3_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_12.Controls.Add(_Option1_12)
		Me._Frame3_12.Controls.Add(_Option2_12)
		Me._Frame3_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_12, CType(12, Short))
		Me._Frame3_12.Location = New System.Drawing.Point(8, 80)
		Me._Frame3_12.Name = "_Frame3_12"
		Me._Frame3_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_12.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_12.TabIndex = 228
		Me._Option1_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_12, CType(12, Short))
		Me._Option1_12.Location = New System.Drawing.Point(40, 0)
		Me._Option1_12.Name = "_Option1_12"
		Me._Option1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_12.Size = New System.Drawing.Size(17, 17)
		Me._Option1_12.TabIndex = 13
		Me._Option1_12.UseVisualStyleBackColor = False
		Me._Option2_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_12, CType(12, Short))
		Me._Option2_12.Location = New System.Drawing.Point(8, 0)
		Me._Option2_12.Name = "_Option2_12"
		Me._Option2_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_12.Size = New System.Drawing.Size(17, 17)
		Me._Option2_12.TabIndex = 12
		Me._Option2_12.UseVisualStyleBackColor = False
		Me._Frame3_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_13.Controls.Add(_Option1_13)
		Me._Frame3_13.Controls.Add(_Option2_13)
		Me._Frame3_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_13, CType(13, Short))
		Me._Frame3_13.Location = New System.Drawing.Point(8, 60)
		Me._Frame3_13.Name = "_Frame3_13"
		Me._Frame3_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_13.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_13.TabIndex = 227
		Me._Option1_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_13, CType(13, Short))
		Me._Option1_13.Location = New System.Drawing.Point(40, 0)
		Me._Option1_13.Name = "_Option1_13"
		Me._Option1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_13.Size = New System.Drawing.Size(17, 17)
		Me._Option1_13.TabIndex = 9
		Me._Option1_13.UseVisualStyleBackColor = False
		Me._Option2_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_13, CType(13, Short))
		Me._Option2_13.Location = New System.Drawing.Point(8, 0)
		Me._Option2_13.Name = "_Option2_13"
		Me._Option2_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_13.Size = New System.Drawing.Size(17, 17)
		Me._Option2_13.TabIndex = 8
		Me._Option2_13.UseVisualStyleBackColor = False
		Me._Frame3_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_14.Controls.Add(_Option1_14)
		Me._Frame3_14.Controls.Add(_Option2_14)
		Me._Frame3_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_14, CType(14, Short))
		Me._Frame3_14.Location = New System.Drawing.Point(8, 40)
		Me._Frame3_14.Name = "_Frame3_14"
		Me._Frame3_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_14.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_14.TabIndex = 226
		Me._Option1_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_14, CType(14, Short))
		Me._Option1_14.Location = New System.Drawing.Point(40, 0)
		Me._Option1_14.Name = "_Option1_14"
		Me._Option1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_14.Size = New System.Drawing.Size(17, 17)
		Me._Option1_14.TabIndex = 5
		Me._Option1_14.UseVisualStyleBackColor = False
		Me._Option2_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_14, CType(14, Short))
		Me._Option2_14.Location = New System.Drawing.Point(8, 0)
		Me._Option2_14.Name = "_Option2_14"
		Me._Option2_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_14.Size = New System.Drawing.Size(17, 17)
		Me._Option2_14.TabIndex = 4
		Me._Option2_14.UseVisualStyleBackColor = False
		Me._Frame3_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_15.Controls.Add(_Option1_15)
		Me._Frame3_15.Controls.Add(_Option2_15)
		Me._Frame3_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_15, CType(15, Short))
		Me._Frame3_15.Location = New System.Drawing.Point(8, 20)
		Me._Frame3_15.Name = "_Frame3_15"
		Me._Frame3_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_15.Size = New System.Drawing.Size(57, 21)
		Me._Frame3_15.TabIndex = 225
		Me._Option1_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_15, CType(15, Short))
		Me._Option1_15.Location = New System.Drawing.Point(40, 0)
		Me._Option1_15.Name = "_Option1_15"
		Me._Option1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_15.Size = New System.Drawing.Size(17, 17)
		Me._Option1_15.TabIndex = 1
		Me._Option1_15.UseVisualStyleBackColor = False
		Me._Option2_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_15, CType(15, Short))
		Me._Option2_15.Location = New System.Drawing.Point(8, 0)
		Me._Option2_15.Name = "_Option2_15"
		Me._Option2_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_15.Size = New System.Drawing.Size(17, 17)
		Me._Option2_15.TabIndex = 0
		Me._Option2_15.UseVisualStyleBackColor = False
		Me._Frame3_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_16.Controls.Add(_Option2_16)
		Me._Frame3_16.Controls.Add(_Option1_16)
		Me._Frame3_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_16, CType(16, Short))
		Me._Frame3_16.Location = New System.Drawing.Point(8, 380)
		Me._Frame3_16.Name = "_Frame3_16"
		Me._Frame3_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_16.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_16.TabIndex = 224
		Me._Option2_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_16, CType(16, Short))
		Me._Option2_16.Location = New System.Drawing.Point(8, 0)
		Me._Option2_16.Name = "_Option2_16"
		Me._Option2_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_16.Size = New System.Drawing.Size(17, 17)
		Me._Option2_16.TabIndex = 67
		Me._Option2_16.UseVisualStyleBackColor = False
		Me._Option1_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_16, CType(16, Short))
		Me._Option1_16.Location = New System.Drawing.Point(40, 0)
		Me._Option1_16.Name = "_Option1_16"
		Me._Option1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_16.Size = New System.Drawing.Size(17, 17)
		Me._Option1_16.TabIndex = 68
		Me._Option1_16.UseVisualStyleBackColor = False
		Me._Frame3_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_17.Controls.Add(_Option2_17)
		Me._Frame3_17.Controls.Add(_Option1_17)
		Me._Frame3_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_17, CType(17, Short))
		Me._Frame3_17.Location = New System.Drawing.Point(8, 400)
		Me._Frame3_17.Name = "_Frame3_17"
		Me._Frame3_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_17.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_17.TabIndex = 223
		Me._Option2_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_17, CType(17, Short))
		Me._Option2_17.Location = New System.Drawing.Point(8, 0)
		Me._Option2_17.Name = "_Option2_17"
		Me._Option2_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_17.Size = New System.Drawing.Size(17, 17)
		Me._Option2_17.TabIndex = 71
		Me._Option2_17.UseVisualStyleBackColor = False
		Me._Option1_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_17, CType(17, Short))
		Me._Option1_17.Location = New System.Drawing.Point(40, 0)
		Me._Option1_17.Name = "_Option1_17"
		Me._Option1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_17.Size = New System.Drawing.Size(17, 17)
		Me._Option1_17.TabIndex = 72
		Me._Option1_17.UseVisualStyleBackColor = False
		Me._Check2_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_24, CType(24, Short))
		Me._Check2_24.Location = New System.Drawing.Point(88, 400)
		Me._Check2_24.Name = "_Check2_24"
		Me._Check2_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_24.Size = New System.Drawing.Size(297, 17)
		Me._Check2_24.TabIndex = 73
		Me._Check2_24.Text = "                                 Pohotovosť"
		Me._Check2_24.UseVisualStyleBackColor = False
		Me._Frame3_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_18.Controls.Add(_Option2_18)
		Me._Frame3_18.Controls.Add(_Option1_18)
		Me._Frame3_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_18, CType(18, Short))
		Me._Frame3_18.Location = New System.Drawing.Point(8, 240)
		Me._Frame3_18.Name = "_Frame3_18"
		Me._Frame3_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_18.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_18.TabIndex = 222
		Me._Option2_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_18, CType(18, Short))
		Me._Option2_18.Location = New System.Drawing.Point(8, 0)
		Me._Option2_18.Name = "_Option2_18"
		Me._Option2_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_18.Size = New System.Drawing.Size(17, 17)
		Me._Option2_18.TabIndex = 40
		Me._Option2_18.UseVisualStyleBackColor = False
		Me._Option1_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_18, CType(18, Short))
		Me._Option1_18.Location = New System.Drawing.Point(40, 0)
		Me._Option1_18.Name = "_Option1_18"
		Me._Option1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_18.Size = New System.Drawing.Size(17, 17)
		Me._Option1_18.TabIndex = 41
		Me._Option1_18.UseVisualStyleBackColor = False
		Me._Check2_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_25, CType(25, Short))
		Me._Check2_25.Location = New System.Drawing.Point(88, 240)
		Me._Check2_25.Name = "_Check2_25"
		Me._Check2_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_25.Size = New System.Drawing.Size(257, 17)
		Me._Check2_25.TabIndex = 42
		Me._Check2_25.Text = "                                 Práceneschopnosť 2 (PN 2)"
		Me._Check2_25.UseVisualStyleBackColor = False
		Me._Frame3_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Frame3_6.Controls.Add(_Option2_6)
		Me._Frame3_6.Controls.Add(_Option1_6)
		Me._Frame3_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_6, CType(6, Short))
		Me._Frame3_6.Location = New System.Drawing.Point(8, 220)
		Me._Frame3_6.Name = "_Frame3_6"
		Me._Frame3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_6.Size = New System.Drawing.Size(57, 17)
		Me._Frame3_6.TabIndex = 221
		Me._Option2_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option2_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_6, CType(6, Short))
		Me._Option2_6.Location = New System.Drawing.Point(8, 0)
		Me._Option2_6.Name = "_Option2_6"
		Me._Option2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_6.Size = New System.Drawing.Size(17, 17)
		Me._Option2_6.TabIndex = 36
		Me._Option2_6.UseVisualStyleBackColor = False
		Me._Option1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_6, CType(6, Short))
		Me._Option1_6.Location = New System.Drawing.Point(40, 0)
		Me._Option1_6.Name = "_Option1_6"
		Me._Option1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_6.Size = New System.Drawing.Size(17, 17)
		Me._Option1_6.TabIndex = 37
		Me._Option1_6.UseVisualStyleBackColor = False
		Me._Frame3_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Frame3_2.Controls.Add(_Option2_2)
		Me._Frame3_2.Controls.Add(_Option1_2)
		Me._Frame3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame3_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_2, CType(2, Short))
		Me._Frame3_2.Location = New System.Drawing.Point(0, 205)
		Me._Frame3_2.Name = "_Frame3_2"
		Me._Frame3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_2.Size = New System.Drawing.Size(73, 25)
		Me._Frame3_2.TabIndex = 218
		Me._Frame3_2.Visible = False
		Me._Option2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Option2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(_Option2_2, CType(2, Short))
		Me._Option2_2.Location = New System.Drawing.Point(0, 8)
		Me._Option2_2.Name = "_Option2_2"
		Me._Option2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_2.Size = New System.Drawing.Size(17, 17)
		Me._Option2_2.TabIndex = 220
		Me._Option2_2.UseVisualStyleBackColor = False
		Me._Option1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(_Option1_2, CType(2, Short))
		Me._Option1_2.Location = New System.Drawing.Point(40, 8)
		Me._Option1_2.Name = "_Option1_2"
		Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_2.Size = New System.Drawing.Size(17, 17)
		Me._Option1_2.TabIndex = 219
		Me._Option1_2.UseVisualStyleBackColor = False
		Me._Check2_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_41.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_41, CType(41, Short))
		Me._Check2_41.Location = New System.Drawing.Point(88, 120)
		Me._Check2_41.Name = "_Check2_41"
		Me._Check2_41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_41.Size = New System.Drawing.Size(273, 17)
		Me._Check2_41.TabIndex = 290
		Me._Check2_41.Text = "                                 Pracovne"
		Me._Check2_41.UseVisualStyleBackColor = False
		Me._Label9_0.BackColor = System.Drawing.Color.Transparent
		Me._Label9_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label9_0.ForeColor = System.Drawing.Color.Blue
		Me.Label9.SetIndex(_Label9_0, CType(0, Short))
		Me._Label9_0.Location = New System.Drawing.Point(2, 0)
		Me._Label9_0.Name = "_Label9_0"
		Me._Label9_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label9_0.Size = New System.Drawing.Size(40, 17)
		Me._Label9_0.TabIndex = 245
		Me._Label9_0.Text = "Hodiny"
		Me._Label17_0.BackColor = System.Drawing.Color.Transparent
		Me._Label17_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label17_0.ForeColor = System.Drawing.Color.Blue
		Me.Label17.SetIndex(_Label17_0, CType(0, Short))
		Me._Label17_0.Location = New System.Drawing.Point(120, 0)
		Me._Label17_0.Name = "_Label17_0"
		Me._Label17_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label17_0.Size = New System.Drawing.Size(169, 17)
		Me._Label17_0.TabIndex = 244
		Me._Label17_0.Text = "Kód druhu práce a neprítomnosti"
		Me._Label26_0.BackColor = System.Drawing.Color.Transparent
		Me._Label26_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label26_0.ForeColor = System.Drawing.Color.Blue
		Me.Label26.SetIndex(_Label26_0, CType(0, Short))
		Me._Label26_0.Location = New System.Drawing.Point(76, 0)
		Me._Label26_0.Name = "_Label26_0"
		Me._Label26_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label26_0.Size = New System.Drawing.Size(44, 21)
		Me._Label26_0.TabIndex = 243
		Me._Label26_0.Text = "Export"
		Me._Label8_0.BackColor = System.Drawing.Color.Transparent
		Me._Label8_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label8_0.ForeColor = System.Drawing.Color.Blue
		Me.Label8.SetIndex(_Label8_0, CType(0, Short))
		Me._Label8_0.Location = New System.Drawing.Point(45, 0)
		Me._Label8_0.Name = "_Label8_0"
		Me._Label8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label8_0.Size = New System.Drawing.Size(25, 17)
		Me._Label8_0.TabIndex = 242
		Me._Label8_0.Text = "Dni"
		Me.Príplatky.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Príplatky.Controls.Add(_Text1_22)
		Me.Príplatky.Controls.Add(_Check2_22)
		Me.Príplatky.Controls.Add(_Text1_19)
		Me.Príplatky.Controls.Add(_Text1_18)
		Me.Príplatky.Controls.Add(_Text1_17)
		Me.Príplatky.Controls.Add(_Text1_16)
		Me.Príplatky.Controls.Add(_Text1_15)
		Me.Príplatky.Controls.Add(_Check2_19)
		Me.Príplatky.Controls.Add(_Check2_18)
		Me.Príplatky.Controls.Add(_Check2_17)
		Me.Príplatky.Controls.Add(_Check2_16)
		Me.Príplatky.Controls.Add(_Check2_15)
		Me.Príplatky.Controls.Add(Label27)
		Me.Príplatky.Controls.Add(Label24)
		Me.Príplatky.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Príplatky.Location = New System.Drawing.Point(552, 56)
		Me.Príplatky.Name = "Príplatky"
		Me.Príplatky.Padding = New System.Windows.Forms.Padding(0)
		Me.Príplatky.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Príplatky.Size = New System.Drawing.Size(241, 201)
		Me.Príplatky.TabIndex = 199
		Me.Príplatky.TabStop = False
		Me.Príplatky.Text = "Príplatky za prácu "
		Me._Text1_22.AcceptsReturn = True
		Me._Text1_22.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_22.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_22.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_22, CType(22, Short))
		Me._Text1_22.Location = New System.Drawing.Point(48, 160)
		Me._Text1_22.MaxLength = 0
		Me._Text1_22.Name = "_Text1_22"
		Me._Text1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_22.Size = New System.Drawing.Size(81, 20)
		Me._Text1_22.TabIndex = 117
		Me._Check2_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_22, CType(22, Short))
		Me._Check2_22.Location = New System.Drawing.Point(16, 162)
		Me._Check2_22.Name = "_Check2_22"
		Me._Check2_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_22.Size = New System.Drawing.Size(185, 17)
		Me._Check2_22.TabIndex = 116
		Me._Check2_22.Text = "                                 za DDPP"
		Me._Check2_22.UseVisualStyleBackColor = False
		Me._Text1_19.AcceptsReturn = True
		Me._Text1_19.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_19, CType(19, Short))
		Me._Text1_19.Location = New System.Drawing.Point(48, 136)
		Me._Text1_19.MaxLength = 0
		Me._Text1_19.Name = "_Text1_19"
		Me._Text1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_19.Size = New System.Drawing.Size(81, 20)
		Me._Text1_19.TabIndex = 115
		Me._Text1_18.AcceptsReturn = True
		Me._Text1_18.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_18, CType(18, Short))
		Me._Text1_18.Location = New System.Drawing.Point(48, 112)
		Me._Text1_18.MaxLength = 0
		Me._Text1_18.Name = "_Text1_18"
		Me._Text1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_18.Size = New System.Drawing.Size(81, 20)
		Me._Text1_18.TabIndex = 113
		Me._Text1_17.AcceptsReturn = True
		Me._Text1_17.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_17, CType(17, Short))
		Me._Text1_17.Location = New System.Drawing.Point(48, 88)
		Me._Text1_17.MaxLength = 0
		Me._Text1_17.Name = "_Text1_17"
		Me._Text1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_17.Size = New System.Drawing.Size(81, 20)
		Me._Text1_17.TabIndex = 111
		Me._Text1_16.AcceptsReturn = True
		Me._Text1_16.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_16, CType(16, Short))
		Me._Text1_16.Location = New System.Drawing.Point(48, 64)
		Me._Text1_16.MaxLength = 0
		Me._Text1_16.Name = "_Text1_16"
		Me._Text1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_16.Size = New System.Drawing.Size(81, 20)
		Me._Text1_16.TabIndex = 109
		Me._Text1_15.AcceptsReturn = True
		Me._Text1_15.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_15, CType(15, Short))
		Me._Text1_15.Location = New System.Drawing.Point(48, 40)
		Me._Text1_15.MaxLength = 0
		Me._Text1_15.Name = "_Text1_15"
		Me._Text1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_15.Size = New System.Drawing.Size(81, 20)
		Me._Text1_15.TabIndex = 107
		Me._Check2_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_19, CType(19, Short))
		Me._Check2_19.Location = New System.Drawing.Point(16, 138)
		Me._Check2_19.Name = "_Check2_19"
		Me._Check2_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_19.Size = New System.Drawing.Size(185, 17)
		Me._Check2_19.TabIndex = 114
		Me._Check2_19.Text = "                                 za sviatok"
		Me._Check2_19.UseVisualStyleBackColor = False
		Me._Check2_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_18, CType(18, Short))
		Me._Check2_18.Location = New System.Drawing.Point(16, 114)
		Me._Check2_18.Name = "_Check2_18"
		Me._Check2_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_18.Size = New System.Drawing.Size(185, 17)
		Me._Check2_18.TabIndex = 112
		Me._Check2_18.Text = "                                 za nedeľu"
		Me._Check2_18.UseVisualStyleBackColor = False
		Me._Check2_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_17, CType(17, Short))
		Me._Check2_17.Location = New System.Drawing.Point(16, 90)
		Me._Check2_17.Name = "_Check2_17"
		Me._Check2_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_17.Size = New System.Drawing.Size(185, 17)
		Me._Check2_17.TabIndex = 110
		Me._Check2_17.Text = "                                 za sobotu"
		Me._Check2_17.UseVisualStyleBackColor = False
		Me._Check2_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_16, CType(16, Short))
		Me._Check2_16.Location = New System.Drawing.Point(16, 66)
		Me._Check2_16.Name = "_Check2_16"
		Me._Check2_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_16.Size = New System.Drawing.Size(185, 17)
		Me._Check2_16.TabIndex = 108
		Me._Check2_16.Text = "                                 v noci"
		Me._Check2_16.UseVisualStyleBackColor = False
		Me._Check2_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_15, CType(15, Short))
		Me._Check2_15.Location = New System.Drawing.Point(16, 42)
		Me._Check2_15.Name = "_Check2_15"
		Me._Check2_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_15.Size = New System.Drawing.Size(185, 17)
		Me._Check2_15.TabIndex = 106
		Me._Check2_15.Text = "                                 poobede"
		Me._Check2_15.UseVisualStyleBackColor = False
		Me.Label27.BackColor = System.Drawing.Color.Transparent
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.ForeColor = System.Drawing.Color.Blue
		Me.Label27.Location = New System.Drawing.Point(8, 24)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(41, 17)
		Me.Label27.TabIndex = 204
		Me.Label27.Text = "Export"
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.Color.Blue
		Me.Label24.Location = New System.Drawing.Point(48, 24)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(113, 17)
		Me.Label24.TabIndex = 200
		Me.Label24.Text = "Kód druhu príplatkov"
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(352, 107)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(41, 33)
		Me.Command1.TabIndex = 211
		Me.Command1.Text = "Command1"
		Me.Command1.UseVisualStyleBackColor = False
		Me.Command1.Visible = False
		Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame2.Controls.Add(_Text1_20)
		Me.Frame2.Controls.Add(_Text1_26)
		Me.Frame2.Controls.Add(_Text1_27)
		Me.Frame2.Controls.Add(_Text1_28)
		Me.Frame2.Controls.Add(_Text1_29)
		Me.Frame2.Controls.Add(_Text1_30)
		Me.Frame2.Controls.Add(_Text1_31)
		Me.Frame2.Controls.Add(_Check2_20)
		Me.Frame2.Controls.Add(_Check2_26)
		Me.Frame2.Controls.Add(_Check2_27)
		Me.Frame2.Controls.Add(_Check2_28)
		Me.Frame2.Controls.Add(_Check2_29)
		Me.Frame2.Controls.Add(_Check2_30)
		Me.Frame2.Controls.Add(_Check2_31)
		Me.Frame2.Controls.Add(Label11)
		Me.Frame2.Controls.Add(Label10)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(552, 272)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(241, 225)
		Me.Frame2.TabIndex = 213
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Príplatky za prácu nadčas "
		Me._Text1_20.AcceptsReturn = True
		Me._Text1_20.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_20, CType(20, Short))
		Me._Text1_20.Location = New System.Drawing.Point(48, 40)
		Me._Text1_20.MaxLength = 0
		Me._Text1_20.Name = "_Text1_20"
		Me._Text1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_20.Size = New System.Drawing.Size(81, 20)
		Me._Text1_20.TabIndex = 119
		Me._Text1_26.AcceptsReturn = True
		Me._Text1_26.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_26.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_26.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_26, CType(26, Short))
		Me._Text1_26.Location = New System.Drawing.Point(48, 64)
		Me._Text1_26.MaxLength = 0
		Me._Text1_26.Name = "_Text1_26"
		Me._Text1_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_26.Size = New System.Drawing.Size(81, 20)
		Me._Text1_26.TabIndex = 121
		Me._Text1_27.AcceptsReturn = True
		Me._Text1_27.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_27.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_27.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_27, CType(27, Short))
		Me._Text1_27.Location = New System.Drawing.Point(48, 88)
		Me._Text1_27.MaxLength = 0
		Me._Text1_27.Name = "_Text1_27"
		Me._Text1_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_27.Size = New System.Drawing.Size(81, 20)
		Me._Text1_27.TabIndex = 123
		Me._Text1_28.AcceptsReturn = True
		Me._Text1_28.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_28.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_28.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_28, CType(28, Short))
		Me._Text1_28.Location = New System.Drawing.Point(48, 112)
		Me._Text1_28.MaxLength = 0
		Me._Text1_28.Name = "_Text1_28"
		Me._Text1_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_28.Size = New System.Drawing.Size(81, 20)
		Me._Text1_28.TabIndex = 125
		Me._Text1_29.AcceptsReturn = True
		Me._Text1_29.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_29.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_29.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_29, CType(29, Short))
		Me._Text1_29.Location = New System.Drawing.Point(48, 136)
		Me._Text1_29.MaxLength = 0
		Me._Text1_29.Name = "_Text1_29"
		Me._Text1_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_29.Size = New System.Drawing.Size(81, 20)
		Me._Text1_29.TabIndex = 127
		Me._Text1_30.AcceptsReturn = True
		Me._Text1_30.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_30.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_30.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_30, CType(30, Short))
		Me._Text1_30.Location = New System.Drawing.Point(48, 160)
		Me._Text1_30.MaxLength = 0
		Me._Text1_30.Name = "_Text1_30"
		Me._Text1_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_30.Size = New System.Drawing.Size(81, 20)
		Me._Text1_30.TabIndex = 129
		Me._Text1_31.AcceptsReturn = True
		Me._Text1_31.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_31.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_31.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_31, CType(31, Short))
		Me._Text1_31.Location = New System.Drawing.Point(48, 184)
		Me._Text1_31.MaxLength = 0
		Me._Text1_31.Name = "_Text1_31"
		Me._Text1_31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_31.Size = New System.Drawing.Size(81, 20)
		Me._Text1_31.TabIndex = 131
		Me._Check2_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_20, CType(20, Short))
		Me._Check2_20.Location = New System.Drawing.Point(16, 42)
		Me._Check2_20.Name = "_Check2_20"
		Me._Check2_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_20.Size = New System.Drawing.Size(185, 17)
		Me._Check2_20.TabIndex = 118
		Me._Check2_20.Text = "                                 za nadčas"
		Me._Check2_20.UseVisualStyleBackColor = False
		Me._Check2_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_26, CType(26, Short))
		Me._Check2_26.Location = New System.Drawing.Point(16, 66)
		Me._Check2_26.Name = "_Check2_26"
		Me._Check2_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_26.Size = New System.Drawing.Size(185, 17)
		Me._Check2_26.TabIndex = 120
		Me._Check2_26.Text = "                                 za Nč-Poo"
		Me._Check2_26.UseVisualStyleBackColor = False
		Me._Check2_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_27.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_27, CType(27, Short))
		Me._Check2_27.Location = New System.Drawing.Point(16, 90)
		Me._Check2_27.Name = "_Check2_27"
		Me._Check2_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_27.Size = New System.Drawing.Size(185, 17)
		Me._Check2_27.TabIndex = 122
		Me._Check2_27.Text = "                                 za Nč-Noc"
		Me._Check2_27.UseVisualStyleBackColor = False
		Me._Check2_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_28.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_28, CType(28, Short))
		Me._Check2_28.Location = New System.Drawing.Point(16, 114)
		Me._Check2_28.Name = "_Check2_28"
		Me._Check2_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_28.Size = New System.Drawing.Size(185, 17)
		Me._Check2_28.TabIndex = 124
		Me._Check2_28.Text = "                                 za Nč-So"
		Me._Check2_28.UseVisualStyleBackColor = False
		Me._Check2_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_29.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_29, CType(29, Short))
		Me._Check2_29.Location = New System.Drawing.Point(16, 138)
		Me._Check2_29.Name = "_Check2_29"
		Me._Check2_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_29.Size = New System.Drawing.Size(185, 17)
		Me._Check2_29.TabIndex = 126
		Me._Check2_29.Text = "                                 za Nč-Ne"
		Me._Check2_29.UseVisualStyleBackColor = False
		Me._Check2_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_30.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_30, CType(30, Short))
		Me._Check2_30.Location = New System.Drawing.Point(16, 162)
		Me._Check2_30.Name = "_Check2_30"
		Me._Check2_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_30.Size = New System.Drawing.Size(185, 17)
		Me._Check2_30.TabIndex = 128
		Me._Check2_30.Text = "                                 za Nč-ŠS"
		Me._Check2_30.UseVisualStyleBackColor = False
		Me._Check2_31.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check2_31.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(_Check2_31, CType(31, Short))
		Me._Check2_31.Location = New System.Drawing.Point(16, 186)
		Me._Check2_31.Name = "_Check2_31"
		Me._Check2_31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_31.Size = New System.Drawing.Size(185, 17)
		Me._Check2_31.TabIndex = 130
		Me._Check2_31.Text = "                                 za Nč-DDPP"
		Me._Check2_31.UseVisualStyleBackColor = False
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.Color.Blue
		Me.Label11.Location = New System.Drawing.Point(48, 24)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(113, 17)
		Me.Label11.TabIndex = 215
		Me.Label11.Text = "Kód druhu príplatkov"
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.Color.Blue
		Me.Label10.Location = New System.Drawing.Point(8, 24)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(41, 17)
		Me.Label10.TabIndex = 214
		Me.Label10.Text = "Export"
		Me._SSTab1_TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._SSTab1_TabPage1.Controls.Add(Label25)
		Me._SSTab1_TabPage1.Controls.Add(Frame1)
		Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 25)
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		Me._SSTab1_TabPage1.Size = New System.Drawing.Size(825, 631)
		Me._SSTab1_TabPage1.TabIndex = 1
		Me._SSTab1_TabPage1.Text = "Formátu  exportu do PaM"
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(138, Byte), Integer))
		Me.Label25.Location = New System.Drawing.Point(37, 18)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(633, 17)
		Me.Label25.TabIndex = 203
		Me.Label25.Text = "Nastavte poradie exportovaných údajov podľa pokynov z účtovného programu spracuvá" & "vajúceho práce a mzdy."
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame1.Controls.Add(Check4)
		Me.Frame1.Controls.Add(Check3)
		Me.Frame1.Controls.Add(_Combo2_9)
		Me.Frame1.Controls.Add(_Combo2_8)
		Me.Frame1.Controls.Add(_Combo2_7)
		Me.Frame1.Controls.Add(_Combo2_6)
		Me.Frame1.Controls.Add(_Combo2_5)
		Me.Frame1.Controls.Add(_Combo2_4)
		Me.Frame1.Controls.Add(_Combo2_3)
		Me.Frame1.Controls.Add(_Combo2_2)
		Me.Frame1.Controls.Add(_Combo2_1)
		Me.Frame1.Controls.Add(_Text3_5)
		Me.Frame1.Controls.Add(_Text4_9)
		Me.Frame1.Controls.Add(_Text4_8)
		Me.Frame1.Controls.Add(_Text4_7)
		Me.Frame1.Controls.Add(_Text4_6)
		Me.Frame1.Controls.Add(_Text4_5)
		Me.Frame1.Controls.Add(_Text4_4)
		Me.Frame1.Controls.Add(_Text4_3)
		Me.Frame1.Controls.Add(_Text4_2)
		Me.Frame1.Controls.Add(_Text4_1)
		Me.Frame1.Controls.Add(_Text4_0)
		Me.Frame1.Controls.Add(_Text3_9)
		Me.Frame1.Controls.Add(_Text3_8)
		Me.Frame1.Controls.Add(_Text3_7)
		Me.Frame1.Controls.Add(_Text3_6)
	End Sub
#End Region 
End Class
