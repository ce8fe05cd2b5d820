Partial Class frmNastav
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		Me._Label40_0.Name = "_Label40_0"
		Me._Label40_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label40_0.Size = New System.Drawing.Size(105, 17)
		Me._Label40_0.TabIndex = 161
		Me._Label40_0.Text = "Tolerancia príchodu"
		Me.Label29.BackColor = System.Drawing.Color.Transparent
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label29.Location = New System.Drawing.Point(197, 17)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(73, 21)
		Me.Label29.TabIndex = 160
		Me.Label29.Text = "pracovné dni"
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label9.Location = New System.Drawing.Point(144, 25)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(24, 13)
		Me.Label9.TabIndex = 148
		Me.Label9.Text = "Do:"
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label8.Location = New System.Drawing.Point(96, 25)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(24, 13)
		Me.Label8.TabIndex = 147
		Me.Label8.Text = "Od:"
		Me.optInyPracCas.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.optInyPracCas.Cursor = System.Windows.Forms.Cursors.Default
		Me.optInyPracCas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optInyPracCas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInyPracCas.Location = New System.Drawing.Point(26, 198)
		Me.optInyPracCas.Name = "optInyPracCas"
		Me.optInyPracCas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optInyPracCas.Size = New System.Drawing.Size(135, 24)
		Me.optInyPracCas.TabIndex = 33
		Me.optInyPracCas.TabStop = True
		Me.optInyPracCas.Text = "Iný prac. čas"
		Me.optInyPracCas.UseVisualStyleBackColor = False
		Me.fraInyPracCas.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.fraInyPracCas.Controls.Add(_PPT_3)
		Me.fraInyPracCas.Controls.Add(_PPT_2)
		Me.fraInyPracCas.Controls.Add(_PPT_1)
		Me.fraInyPracCas.Controls.Add(_PPT_0)
		Me.fraInyPracCas.Controls.Add(Option2)
		Me.fraInyPracCas.Controls.Add(CheckSmeny)
		Me.fraInyPracCas.Controls.Add(_txtPruzPracCas_0)
		Me.fraInyPracCas.Controls.Add(_chkMenit_2)
		Me.fraInyPracCas.Controls.Add(_optPruzPracCas_1)
		Me.fraInyPracCas.Controls.Add(_chkDniInyPracCas_6)
		Me.fraInyPracCas.Controls.Add(_chkDniInyPracCas_5)
		Me.fraInyPracCas.Controls.Add(_chkDniInyPracCas_4)
		Me.fraInyPracCas.Controls.Add(_chkDniInyPracCas_3)
		Me.fraInyPracCas.Controls.Add(_chkDniInyPracCas_2)
		Me.fraInyPracCas.Controls.Add(_chkDniInyPracCas_1)
		Me.fraInyPracCas.Controls.Add(_chkDniInyPracCas_0)
		Me.fraInyPracCas.Controls.Add(_optPruzPracCas_0)
		Me.fraInyPracCas.Controls.Add(Frame1)
		Me.fraInyPracCas.Controls.Add(Label28)
		Me.fraInyPracCas.Controls.Add(Label25)
		Me.fraInyPracCas.Controls.Add(Label24)
		Me.fraInyPracCas.Controls.Add(Label23)
		Me.fraInyPracCas.Controls.Add(Label22)
		Me.fraInyPracCas.Controls.Add(Label11)
		Me.fraInyPracCas.Controls.Add(Label10)
		Me.fraInyPracCas.Controls.Add(ShapeContainer3)
		Me.fraInyPracCas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraInyPracCas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraInyPracCas.Location = New System.Drawing.Point(16, 202)
		Me.fraInyPracCas.Name = "fraInyPracCas"
		Me.fraInyPracCas.Padding = New System.Windows.Forms.Padding(0)
		Me.fraInyPracCas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraInyPracCas.Size = New System.Drawing.Size(298, 307)
		Me.fraInyPracCas.TabIndex = 143
		Me.fraInyPracCas.TabStop = False
		Me.fraInyPracCas.Text = "    "
		Me._PPT_3.AcceptsReturn = True
		Me._PPT_3.BackColor = System.Drawing.SystemColors.Window
		Me._PPT_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._PPT_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PPT.SetIndex(_PPT_3, CType(3, Short))
		Me._PPT_3.Location = New System.Drawing.Point(232, 72)
		Me._PPT_3.MaxLength = 0
		Me._PPT_3.Name = "_PPT_3"
		Me._PPT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PPT_3.Size = New System.Drawing.Size(41, 20)
		Me._PPT_3.TabIndex = 38
		Me._PPT_3.Text = "  :  "
		Me._PPT_2.AcceptsReturn = True
		Me._PPT_2.BackColor = System.Drawing.SystemColors.Window
		Me._PPT_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._PPT_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PPT.SetIndex(_PPT_2, CType(2, Short))
		Me._PPT_2.Location = New System.Drawing.Point(184, 72)
		Me._PPT_2.MaxLength = 0
		Me._PPT_2.Name = "_PPT_2"
		Me._PPT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PPT_2.Size = New System.Drawing.Size(41, 20)
		Me._PPT_2.TabIndex = 37
		Me._PPT_2.Text = "  :  "
		Me._PPT_1.AcceptsReturn = True
		Me._PPT_1.BackColor = System.Drawing.SystemColors.Window
		Me._PPT_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._PPT_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PPT.SetIndex(_PPT_1, CType(1, Short))
		Me._PPT_1.Location = New System.Drawing.Point(232, 96)
		Me._PPT_1.MaxLength = 0
		Me._PPT_1.Name = "_PPT_1"
		Me._PPT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PPT_1.Size = New System.Drawing.Size(41, 20)
		Me._PPT_1.TabIndex = 40
		Me._PPT_1.Text = "  :  "
		Me._PPT_0.AcceptsReturn = True
		Me._PPT_0.BackColor = System.Drawing.SystemColors.Window
		Me._PPT_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._PPT_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PPT.SetIndex(_PPT_0, CType(0, Short))
		Me._PPT_0.Location = New System.Drawing.Point(184, 96)
		Me._PPT_0.MaxLength = 0
		Me._PPT_0.Name = "_PPT_0"
		Me._PPT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PPT_0.Size = New System.Drawing.Size(41, 20)
		Me._PPT_0.TabIndex = 39
		Me._PPT_0.Text = "  :  "
		Me.Option2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(16, 68)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(129, 26)
		Me.Option2.TabIndex = 36
		Me.Option2.TabStop = True
		Me.Option2.Text = "Pružný prac. týždeň"
		Me.Option2.UseVisualStyleBackColor = False
		Me.CheckSmeny.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.CheckSmeny.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckSmeny.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckSmeny.Location = New System.Drawing.Point(18, 168)
		Me.CheckSmeny.Name = "CheckSmeny"
		Me.CheckSmeny.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckSmeny.Size = New System.Drawing.Size(176, 17)
		Me.CheckSmeny.TabIndex = 42
		Me.CheckSmeny.Text = "Smeny"
		Me.CheckSmeny.UseVisualStyleBackColor = False
		Me._txtPruzPracCas_0.AcceptsReturn = True
		Me._txtPruzPracCas_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtPruzPracCas_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPruzPracCas_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPruzPracCas.SetIndex(_txtPruzPracCas_0, CType(0, Short))
		Me._txtPruzPracCas_0.Location = New System.Drawing.Point(184, 30)
		Me._txtPruzPracCas_0.MaxLength = 0
		Me._txtPruzPracCas_0.Name = "_txtPruzPracCas_0"
		Me._txtPruzPracCas_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPruzPracCas_0.Size = New System.Drawing.Size(38, 20)
		Me._txtPruzPracCas_0.TabIndex = 35
		Me._chkMenit_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkMenit_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkMenit_2.Checked = True
		Me._chkMenit_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkMenit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkMenit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMenit.SetIndex(_chkMenit_2, CType(2, Short))
		Me._chkMenit_2.Location = New System.Drawing.Point(216, 288)
		Me._chkMenit_2.Name = "_chkMenit_2"
		Me._chkMenit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkMenit_2.Size = New System.Drawing.Size(73, 18)
		Me._chkMenit_2.TabIndex = 59
		Me._chkMenit_2.Text = "Meniť"
		Me._chkMenit_2.UseVisualStyleBackColor = False
		Me._optPruzPracCas_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._optPruzPracCas_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPruzPracCas_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPruzPracCas.SetIndex(_optPruzPracCas_1, CType(1, Short))
		Me._optPruzPracCas_1.Location = New System.Drawing.Point(19, 138)
		Me._optPruzPracCas_1.Name = "_optPruzPracCas_1"
		Me._optPruzPracCas_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPruzPracCas_1.Size = New System.Drawing.Size(129, 17)
		Me._optPruzPracCas_1.TabIndex = 41
		Me._optPruzPracCas_1.TabStop = True
		Me._optPruzPracCas_1.Text = "Pružný prac. mesiac"
		Me._optPruzPracCas_1.UseVisualStyleBackColor = False
		Me._chkDniInyPracCas_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniInyPracCas_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniInyPracCas_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniInyPracCas.SetIndex(_chkDniInyPracCas_6, CType(6, Short))
		Me._chkDniInyPracCas_6.Location = New System.Drawing.Point(216, 256)
		Me._chkDniInyPracCas_6.Name = "_chkDniInyPracCas_6"
		Me._chkDniInyPracCas_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniInyPracCas_6.Size = New System.Drawing.Size(65, 16)
		Me._chkDniInyPracCas_6.TabIndex = 58
		Me._chkDniInyPracCas_6.Text = "Nedeľa"
		Me._chkDniInyPracCas_6.UseVisualStyleBackColor = False
		Me._chkDniInyPracCas_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniInyPracCas_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniInyPracCas_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniInyPracCas.SetIndex(_chkDniInyPracCas_5, CType(5, Short))
		Me._chkDniInyPracCas_5.Location = New System.Drawing.Point(216, 240)
		Me._chkDniInyPracCas_5.Name = "_chkDniInyPracCas_5"
		Me._chkDniInyPracCas_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniInyPracCas_5.Size = New System.Drawing.Size(65, 16)
		Me._chkDniInyPracCas_5.TabIndex = 57
		Me._chkDniInyPracCas_5.Text = "Sobota"
		Me._chkDniInyPracCas_5.UseVisualStyleBackColor = False
		Me._chkDniInyPracCas_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniInyPracCas_4.Checked = True
		Me._chkDniInyPracCas_4.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniInyPracCas_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniInyPracCas_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniInyPracCas.SetIndex(_chkDniInyPracCas_4, CType(4, Short))
		Me._chkDniInyPracCas_4.Location = New System.Drawing.Point(216, 224)
		Me._chkDniInyPracCas_4.Name = "_chkDniInyPracCas_4"
		Me._chkDniInyPracCas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniInyPracCas_4.Size = New System.Drawing.Size(65, 16)
		Me._chkDniInyPracCas_4.TabIndex = 56
		Me._chkDniInyPracCas_4.Text = "Piatok"
		Me._chkDniInyPracCas_4.UseVisualStyleBackColor = False
		Me._chkDniInyPracCas_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniInyPracCas_3.Checked = True
		Me._chkDniInyPracCas_3.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniInyPracCas_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniInyPracCas_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniInyPracCas.SetIndex(_chkDniInyPracCas_3, CType(3, Short))
		Me._chkDniInyPracCas_3.Location = New System.Drawing.Point(216, 208)
		Me._chkDniInyPracCas_3.Name = "_chkDniInyPracCas_3"
		Me._chkDniInyPracCas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniInyPracCas_3.Size = New System.Drawing.Size(65, 16)
		Me._chkDniInyPracCas_3.TabIndex = 55
		Me._chkDniInyPracCas_3.Text = "Štvrtok"
		Me._chkDniInyPracCas_3.UseVisualStyleBackColor = False
		Me._chkDniInyPracCas_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniInyPracCas_2.Checked = True
		Me._chkDniInyPracCas_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniInyPracCas_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniInyPracCas_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniInyPracCas.SetIndex(_chkDniInyPracCas_2, CType(2, Short))
		Me._chkDniInyPracCas_2.Location = New System.Drawing.Point(216, 192)
		Me._chkDniInyPracCas_2.Name = "_chkDniInyPracCas_2"
		Me._chkDniInyPracCas_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniInyPracCas_2.Size = New System.Drawing.Size(65, 16)
		Me._chkDniInyPracCas_2.TabIndex = 54
		Me._chkDniInyPracCas_2.Text = "Streda"
		Me._chkDniInyPracCas_2.UseVisualStyleBackColor = False
		Me._chkDniInyPracCas_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniInyPracCas_1.Checked = True
		Me._chkDniInyPracCas_1.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniInyPracCas_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniInyPracCas_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniInyPracCas.SetIndex(_chkDniInyPracCas_1, CType(1, Short))
		Me._chkDniInyPracCas_1.Location = New System.Drawing.Point(216, 176)
		Me._chkDniInyPracCas_1.Name = "_chkDniInyPracCas_1"
		Me._chkDniInyPracCas_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniInyPracCas_1.Size = New System.Drawing.Size(65, 16)
		Me._chkDniInyPracCas_1.TabIndex = 53
		Me._chkDniInyPracCas_1.Text = "Utorok"
		Me._chkDniInyPracCas_1.UseVisualStyleBackColor = False
		Me._chkDniInyPracCas_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniInyPracCas_0.Checked = True
		Me._chkDniInyPracCas_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniInyPracCas_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniInyPracCas_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniInyPracCas.SetIndex(_chkDniInyPracCas_0, CType(0, Short))
		Me._chkDniInyPracCas_0.Location = New System.Drawing.Point(216, 160)
		Me._chkDniInyPracCas_0.Name = "_chkDniInyPracCas_0"
		Me._chkDniInyPracCas_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniInyPracCas_0.Size = New System.Drawing.Size(73, 16)
		Me._chkDniInyPracCas_0.TabIndex = 52
		Me._chkDniInyPracCas_0.Text = "Pondelok"
		Me._chkDniInyPracCas_0.UseVisualStyleBackColor = False
		Me._optPruzPracCas_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._optPruzPracCas_0.Checked = True
		Me._optPruzPracCas_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optPruzPracCas_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPruzPracCas.SetIndex(_optPruzPracCas_0, CType(0, Short))
		Me._optPruzPracCas_0.Location = New System.Drawing.Point(16, 32)
		Me._optPruzPracCas_0.Name = "_optPruzPracCas_0"
		Me._optPruzPracCas_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optPruzPracCas_0.Size = New System.Drawing.Size(152, 18)
		Me._optPruzPracCas_0.TabIndex = 34
		Me._optPruzPracCas_0.TabStop = True
		Me._optPruzPracCas_0.Text = "Pružný prac. deň"
		Me._optPruzPracCas_0.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.Frame1.Controls.Add(_optSmena_5)
		Me.Frame1.Controls.Add(_optSmena_4)
		Me.Frame1.Controls.Add(_optSmena_3)
		Me.Frame1.Controls.Add(_mebInyCasOd_0)
		Me.Frame1.Controls.Add(_mebInyCasDo_0)
		Me.Frame1.Controls.Add(_mebInyCasOd_1)
		Me.Frame1.Controls.Add(_mebInyCasOd_2)
		Me.Frame1.Controls.Add(_mebInyCasDo_1)
		Me.Frame1.Controls.Add(_mebInyCasDo_2)
		Me.Frame1.Controls.Add(Label7)
		Me.Frame1.Controls.Add(Label12)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 168)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(193, 105)
		Me.Frame1.TabIndex = 144
		Me.Frame1.TabStop = False
		Me._optSmena_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._optSmena_5.Checked = True
		Me._optSmena_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSmena_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSmena.SetIndex(_optSmena_5, CType(5, Short))
		Me._optSmena_5.Location = New System.Drawing.Point(8, 34)
		Me._optSmena_5.Name = "_optSmena_5"
		Me._optSmena_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSmena_5.Size = New System.Drawing.Size(70, 19)
		Me._optSmena_5.TabIndex = 43
		Me._optSmena_5.TabStop = True
		Me._optSmena_5.Text = "1. smena"
		Me._optSmena_5.UseVisualStyleBackColor = False
		Me._optSmena_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._optSmena_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSmena_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSmena.SetIndex(_optSmena_4, CType(4, Short))
		Me._optSmena_4.Location = New System.Drawing.Point(8, 58)
		Me._optSmena_4.Name = "_optSmena_4"
		Me._optSmena_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSmena_4.Size = New System.Drawing.Size(70, 18)
		Me._optSmena_4.TabIndex = 44
		Me._optSmena_4.TabStop = True
		Me._optSmena_4.Text = "2. smena"
		Me._optSmena_4.UseVisualStyleBackColor = False
		Me._optSmena_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._optSmena_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSmena_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSmena.SetIndex(_optSmena_3, CType(3, Short))
		Me._optSmena_3.Location = New System.Drawing.Point(8, 82)
		Me._optSmena_3.Name = "_optSmena_3"
		Me._optSmena_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSmena_3.Size = New System.Drawing.Size(70, 18)
		Me._optSmena_3.TabIndex = 45
		Me._optSmena_3.TabStop = True
		Me._optSmena_3.Text = "3. smena"
		Me._optSmena_3.UseVisualStyleBackColor = False
		Me._mebInyCasOd_0.AcceptsReturn = True
		Me._mebInyCasOd_0.BackColor = System.Drawing.SystemColors.Window
		Me._mebInyCasOd_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebInyCasOd_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebInyCasOd.SetIndex(_mebInyCasOd_0, CType(0, Short))
		Me._mebInyCasOd_0.Location = New System.Drawing.Point(80, 32)
		Me._mebInyCasOd_0.MaxLength = 0
		Me._mebInyCasOd_0.Name = "_mebInyCasOd_0"
		Me._mebInyCasOd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebInyCasOd_0.Size = New System.Drawing.Size(41, 20)
		Me._mebInyCasOd_0.TabIndex = 46
		Me._mebInyCasOd_0.Text = "  :  "
		Me._mebInyCasDo_0.AcceptsReturn = True
		Me._mebInyCasDo_0.BackColor = System.Drawing.SystemColors.Window
		Me._mebInyCasDo_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebInyCasDo_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebInyCasDo.SetIndex(_mebInyCasDo_0, CType(0, Short))
		Me._mebInyCasDo_0.Location = New System.Drawing.Point(128, 32)
		Me._mebInyCasDo_0.MaxLength = 0
		Me._mebInyCasDo_0.Name = "_mebInyCasDo_0"
		Me._mebInyCasDo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebInyCasDo_0.Size = New System.Drawing.Size(41, 20)
		Me._mebInyCasDo_0.TabIndex = 47
		Me._mebInyCasDo_0.Text = "  :  "
		Me._mebInyCasOd_1.AcceptsReturn = True
		Me._mebInyCasOd_1.BackColor = System.Drawing.SystemColors.Window
		Me._mebInyCasOd_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebInyCasOd_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebInyCasOd.SetIndex(_mebInyCasOd_1, CType(1, Short))
		Me._mebInyCasOd_1.Location = New System.Drawing.Point(80, 56)
		Me._mebInyCasOd_1.MaxLength = 0
		Me._mebInyCasOd_1.Name = "_mebInyCasOd_1"
		Me._mebInyCasOd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebInyCasOd_1.Size = New System.Drawing.Size(41, 20)
		Me._mebInyCasOd_1.TabIndex = 48
		Me._mebInyCasOd_1.Text = "  :  "
		Me._mebInyCasOd_2.AcceptsReturn = True
		Me._mebInyCasOd_2.BackColor = System.Drawing.SystemColors.Window
		Me._mebInyCasOd_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebInyCasOd_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebInyCasOd.SetIndex(_mebInyCasOd_2, CType(2, Short))
		Me._mebInyCasOd_2.Location = New System.Drawing.Point(80, 80)
		Me._mebInyCasOd_2.MaxLength = 0
		Me._mebInyCasOd_2.Name = "_mebInyCasOd_2"
		Me._mebInyCasOd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebInyCasOd_2.Size = New System.Drawing.Size(41, 20)
		Me._mebInyCasOd_2.TabIndex = 50
		Me._mebInyCasOd_2.Text = "  :  "
		Me._mebInyCasDo_1.AcceptsReturn = True
		Me._mebInyCasDo_1.BackColor = System.Drawing.SystemColors.Window
		Me._mebInyCasDo_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebInyCasDo_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebInyCasDo.SetIndex(_mebInyCasDo_1, CType(1, Short))
		Me._mebInyCasDo_1.Location = New System.Drawing.Point(128, 56)
		Me._mebInyCasDo_1.MaxLength = 0
		Me._mebInyCasDo_1.Name = "_mebInyCasDo_1"
		Me._mebInyCasDo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebInyCasDo_1.Size = New System.Drawing.Size(41, 20)
		Me._mebInyCasDo_1.TabIndex = 49
		Me._mebInyCasDo_1.Text = "  :  "
		Me._mebInyCasDo_2.AcceptsReturn = True
		Me._mebInyCasDo_2.BackColor = System.Drawing.SystemColors.Window
		Me._mebInyCasDo_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebInyCasDo_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebInyCasDo.SetIndex(_mebInyCasDo_2, CType(2, Short))
		Me._mebInyCasDo_2.Location = New System.Drawing.Point(128, 80)
		Me._mebInyCasDo_2.MaxLength = 0
		Me._mebInyCasDo_2.Name = "_mebInyCasDo_2"
		Me._mebInyCasDo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebInyCasDo_2.Size = New System.Drawing.Size(41, 20)
		Me._mebInyCasDo_2.TabIndex = 51
		Me._mebInyCasDo_2.Text = "  :  "
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label7.Location = New System.Drawing.Point(136, 18)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(24, 13)
		Me.Label7.TabIndex = 151
		Me.Label7.Text = "Do:"
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label12.Location = New System.Drawing.Point(88, 18)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(24, 13)
		Me.Label12.TabIndex = 150
		Me.Label12.Text = "Od:"
		Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label28.Location = New System.Drawing.Point(211, 144)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(70, 13)
		Me.Label28.TabIndex = 159
		Me.Label28.Text = "pracovné dni"
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(112, 101)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(89, 21)
		Me.Label25.TabIndex = 158
		Me.Label25.Text = "pracovný čas"
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(144, 75)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(73, 23)
		Me.Label24.TabIndex = 157
		Me.Label24.Text = "v práci"
		Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label23.Location = New System.Drawing.Point(240, 56)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(25, 17)
		Me.Label23.TabIndex = 156
		Me.Label23.Text = "Do:"
		Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label22.Location = New System.Drawing.Point(192, 56)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(42, 19)
		Me.Label22.TabIndex = 155
		Me.Label22.Text = "Od:"
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label11.Location = New System.Drawing.Point(224, 32)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(35, 13)
		Me.Label11.TabIndex = 146
		Me.Label11.Text = "hodín"
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label10.Location = New System.Drawing.Point(181, 14)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(42, 13)
		Me.Label10.TabIndex = 145
		Me.Label10.Text = "úväzok"
		Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.Frame4.Controls.Add(_Text6_1_1)
		Me.Frame4.Controls.Add(_chkMenit_7)
		Me.Frame4.Controls.Add(_CasDo_6)
		Me.Frame4.Controls.Add(_CasOd_6)
		Me.Frame4.Controls.Add(_CasDo_5)
		Me.Frame4.Controls.Add(_CasOd_5)
		Me.Frame4.Controls.Add(_CasDo_4)
		Me.Frame4.Controls.Add(_CasOd_4)
		Me.Frame4.Controls.Add(_CasDo_3)
		Me.Frame4.Controls.Add(_CasOd_3)
		Me.Frame4.Controls.Add(_CasDo_2)
		Me.Frame4.Controls.Add(_CasOd_2)
		Me.Frame4.Controls.Add(_CasDo_1)
		Me.Frame4.Controls.Add(_CasOd_1)
		Me.Frame4.Controls.Add(_CasDo_0)
		Me.Frame4.Controls.Add(_CasOd_0)
		Me.Frame4.Controls.Add(_Check11_6)
		Me.Frame4.Controls.Add(_Check11_5)
		Me.Frame4.Controls.Add(_Check11_4)
		Me.Frame4.Controls.Add(_Check11_3)
		Me.Frame4.Controls.Add(_Check11_2)
		Me.Frame4.Controls.Add(_Check11_1)
		Me.Frame4.Controls.Add(_Check11_0)
		Me.Frame4.Controls.Add(optTyzdeniPracCas)
		Me.Frame4.Controls.Add(_Label40_1)
		Me.Frame4.Controls.Add(_Label43_1)
		Me.Frame4.Controls.Add(Label45)
		Me.Frame4.Controls.Add(Label44)
		Me.Frame4.Controls.Add(ShapeContainer4)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(16, 23)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(298, 283)
		Me.Frame4.TabIndex = 199
		Me.Frame4.TabStop = False
		Me._Text6_1_1.AcceptsReturn = True
		Me._Text6_1_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text6_1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text6_1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text6_1.SetIndex(_Text6_1_1, CType(1, Short))
		Me._Text6_1_1.Location = New System.Drawing.Point(127, 224)
		Me._Text6_1_1.MaxLength = 0
		Me._Text6_1_1.Name = "_Text6_1_1"
		Me._Text6_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text6_1_1.Size = New System.Drawing.Size(41, 20)
		Me._Text6_1_1.TabIndex = 213
		Me._Text6_1_1.Text = "Text6"
		Me._chkMenit_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkMenit_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkMenit_7.Checked = True
		Me._chkMenit_7.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkMenit_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkMenit_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMenit.SetIndex(_chkMenit_7, CType(7, Short))
		Me._chkMenit_7.Location = New System.Drawing.Point(225, 264)
		Me._chkMenit_7.Name = "_chkMenit_7"
		Me._chkMenit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkMenit_7.Size = New System.Drawing.Size(67, 18)
		Me._chkMenit_7.TabIndex = 82
		Me._chkMenit_7.Text = "Meniť"
		Me._chkMenit_7.UseVisualStyleBackColor = False
		Me._CasDo_6.AcceptsReturn = True
		Me._CasDo_6.BackColor = System.Drawing.SystemColors.Window
		Me._CasDo_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasDo_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasDo.SetIndex(_CasDo_6, CType(6, Short))
		Me._CasDo_6.Location = New System.Drawing.Point(148, 184)
		Me._CasDo_6.MaxLength = 0
		Me._CasDo_6.Name = "_CasDo_6"
		Me._CasDo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasDo_6.Size = New System.Drawing.Size(41, 20)
		Me._CasDo_6.TabIndex = 81
		Me._CasDo_6.Text = "  :  "
		Me._CasOd_6.AcceptsReturn = True
		Me._CasOd_6.BackColor = System.Drawing.SystemColors.Window
		Me._CasOd_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasOd_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasOd.SetIndex(_CasOd_6, CType(6, Short))
		Me._CasOd_6.Location = New System.Drawing.Point(100, 184)
		Me._CasOd_6.MaxLength = 0
		Me._CasOd_6.Name = "_CasOd_6"
		Me._CasOd_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasOd_6.Size = New System.Drawing.Size(41, 20)
		Me._CasOd_6.TabIndex = 80
		Me._CasOd_6.Text = "  :  "
		Me._CasDo_5.AcceptsReturn = True
		Me._CasDo_5.BackColor = System.Drawing.SystemColors.Window
		Me._CasDo_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasDo_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasDo.SetIndex(_CasDo_5, CType(5, Short))
		Me._CasDo_5.Location = New System.Drawing.Point(148, 160)
		Me._CasDo_5.MaxLength = 0
		Me._CasDo_5.Name = "_CasDo_5"
		Me._CasDo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasDo_5.Size = New System.Drawing.Size(41, 20)
		Me._CasDo_5.TabIndex = 79
		Me._CasDo_5.Text = "  :  "
		Me._CasOd_5.AcceptsReturn = True
		Me._CasOd_5.BackColor = System.Drawing.SystemColors.Window
		Me._CasOd_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasOd_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasOd.SetIndex(_CasOd_5, CType(5, Short))
		Me._CasOd_5.Location = New System.Drawing.Point(100, 160)
		Me._CasOd_5.MaxLength = 0
		Me._CasOd_5.Name = "_CasOd_5"
		Me._CasOd_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasOd_5.Size = New System.Drawing.Size(41, 20)
		Me._CasOd_5.TabIndex = 78
		Me._CasOd_5.Text = "  :  "
		Me._CasDo_4.AcceptsReturn = True
		Me._CasDo_4.BackColor = System.Drawing.SystemColors.Window
		Me._CasDo_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasDo_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasDo.SetIndex(_CasDo_4, CType(4, Short))
		Me._CasDo_4.Location = New System.Drawing.Point(148, 136)
		Me._CasDo_4.MaxLength = 0
		Me._CasDo_4.Name = "_CasDo_4"
		Me._CasDo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasDo_4.Size = New System.Drawing.Size(41, 20)
		Me._CasDo_4.TabIndex = 77
		Me._CasDo_4.Text = "  :  "
		Me._CasOd_4.AcceptsReturn = True
		Me._CasOd_4.BackColor = System.Drawing.SystemColors.Window
		Me._CasOd_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasOd_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasOd.SetIndex(_CasOd_4, CType(4, Short))
		Me._CasOd_4.Location = New System.Drawing.Point(100, 136)
		Me._CasOd_4.MaxLength = 0
		Me._CasOd_4.Name = "_CasOd_4"
		Me._CasOd_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasOd_4.Size = New System.Drawing.Size(41, 20)
		Me._CasOd_4.TabIndex = 76
		Me._CasOd_4.Text = "  :  "
		Me._CasDo_3.AcceptsReturn = True
		Me._CasDo_3.BackColor = System.Drawing.SystemColors.Window
		Me._CasDo_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasDo_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasDo.SetIndex(_CasDo_3, CType(3, Short))
		Me._CasDo_3.Location = New System.Drawing.Point(148, 112)
		Me._CasDo_3.MaxLength = 0
		Me._CasDo_3.Name = "_CasDo_3"
		Me._CasDo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasDo_3.Size = New System.Drawing.Size(41, 20)
		Me._CasDo_3.TabIndex = 75
		Me._CasDo_3.Text = "  :  "
		Me._CasOd_3.AcceptsReturn = True
		Me._CasOd_3.BackColor = System.Drawing.SystemColors.Window
		Me._CasOd_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasOd_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasOd.SetIndex(_CasOd_3, CType(3, Short))
		Me._CasOd_3.Location = New System.Drawing.Point(100, 112)
		Me._CasOd_3.MaxLength = 0
		Me._CasOd_3.Name = "_CasOd_3"
		Me._CasOd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasOd_3.Size = New System.Drawing.Size(41, 20)
		Me._CasOd_3.TabIndex = 74
		Me._CasOd_3.Text = "  :  "
		Me._CasDo_2.AcceptsReturn = True
		Me._CasDo_2.BackColor = System.Drawing.SystemColors.Window
		Me._CasDo_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasDo_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasDo.SetIndex(_CasDo_2, CType(2, Short))
		Me._CasDo_2.Location = New System.Drawing.Point(148, 88)
		Me._CasDo_2.MaxLength = 0
		Me._CasDo_2.Name = "_CasDo_2"
		Me._CasDo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasDo_2.Size = New System.Drawing.Size(41, 20)
		Me._CasDo_2.TabIndex = 73
		Me._CasDo_2.Text = "  :  "
		Me._CasOd_2.AcceptsReturn = True
		Me._CasOd_2.BackColor = System.Drawing.SystemColors.Window
		Me._CasOd_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasOd_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasOd.SetIndex(_CasOd_2, CType(2, Short))
		Me._CasOd_2.Location = New System.Drawing.Point(100, 88)
		Me._CasOd_2.MaxLength = 0
		Me._CasOd_2.Name = "_CasOd_2"
		Me._CasOd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasOd_2.Size = New System.Drawing.Size(41, 20)
		Me._CasOd_2.TabIndex = 72
		Me._CasOd_2.Text = "  :  "
		Me._CasDo_1.AcceptsReturn = True
		Me._CasDo_1.BackColor = System.Drawing.SystemColors.Window
		Me._CasDo_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasDo_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasDo.SetIndex(_CasDo_1, CType(1, Short))
		Me._CasDo_1.Location = New System.Drawing.Point(148, 64)
		Me._CasDo_1.MaxLength = 0
		Me._CasDo_1.Name = "_CasDo_1"
		Me._CasDo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasDo_1.Size = New System.Drawing.Size(41, 20)
		Me._CasDo_1.TabIndex = 71
		Me._CasDo_1.Text = "  :  "
		Me._CasOd_1.AcceptsReturn = True
		Me._CasOd_1.BackColor = System.Drawing.SystemColors.Window
		Me._CasOd_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasOd_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasOd.SetIndex(_CasOd_1, CType(1, Short))
		Me._CasOd_1.Location = New System.Drawing.Point(100, 64)
		Me._CasOd_1.MaxLength = 0
		Me._CasOd_1.Name = "_CasOd_1"
		Me._CasOd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasOd_1.Size = New System.Drawing.Size(41, 20)
		Me._CasOd_1.TabIndex = 70
		Me._CasOd_1.Text = "  :  "
		Me._CasDo_0.AcceptsReturn = True
		Me._CasDo_0.BackColor = System.Drawing.SystemColors.Window
		Me._CasDo_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasDo_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasDo.SetIndex(_CasDo_0, CType(0, Short))
		Me._CasDo_0.Location = New System.Drawing.Point(148, 40)
		Me._CasDo_0.MaxLength = 0
		Me._CasDo_0.Name = "_CasDo_0"
		Me._CasDo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasDo_0.Size = New System.Drawing.Size(41, 20)
		Me._CasDo_0.TabIndex = 69
		Me._CasDo_0.Text = "  :  "
		Me._CasOd_0.AcceptsReturn = True
		Me._CasOd_0.BackColor = System.Drawing.SystemColors.Window
		Me._CasOd_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._CasOd_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CasOd.SetIndex(_CasOd_0, CType(0, Short))
		Me._CasOd_0.Location = New System.Drawing.Point(100, 40)
		Me._CasOd_0.MaxLength = 0
		Me._CasOd_0.Name = "_CasOd_0"
		Me._CasOd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CasOd_0.Size = New System.Drawing.Size(41, 20)
		Me._CasOd_0.TabIndex = 68
		Me._CasOd_0.Text = "  :  "
		Me._Check11_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Check11_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check11_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check11.SetIndex(_Check11_6, CType(6, Short))
		Me._Check11_6.Location = New System.Drawing.Point(16, 187)
		Me._Check11_6.Name = "_Check11_6"
		Me._Check11_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check11_6.Size = New System.Drawing.Size(80, 16)
		Me._Check11_6.TabIndex = 67
		Me._Check11_6.Text = "Nedeľa"
		Me._Check11_6.UseVisualStyleBackColor = False
		Me._Check11_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Check11_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check11_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check11.SetIndex(_Check11_5, CType(5, Short))
		Me._Check11_5.Location = New System.Drawing.Point(16, 163)
		Me._Check11_5.Name = "_Check11_5"
		Me._Check11_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check11_5.Size = New System.Drawing.Size(80, 16)
		Me._Check11_5.TabIndex = 66
		Me._Check11_5.Text = "Sobota"
		Me._Check11_5.UseVisualStyleBackColor = False
		Me._Check11_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Check11_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check11_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check11.SetIndex(_Check11_4, CType(4, Short))
		Me._Check11_4.Location = New System.Drawing.Point(16, 139)
		Me._Check11_4.Name = "_Check11_4"
		Me._Check11_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check11_4.Size = New System.Drawing.Size(80, 16)
		Me._Check11_4.TabIndex = 65
		Me._Check11_4.Text = "Piatok"
		Me._Check11_4.UseVisualStyleBackColor = False
		Me._Check11_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Check11_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check11_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check11.SetIndex(_Check11_3, CType(3, Short))
		Me._Check11_3.Location = New System.Drawing.Point(16, 115)
		Me._Check11_3.Name = "_Check11_3"
		Me._Check11_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check11_3.Size = New System.Drawing.Size(80, 16)
		Me._Check11_3.TabIndex = 64
		Me._Check11_3.Text = "Štvrtok"
		Me._Check11_3.UseVisualStyleBackColor = False
		Me._Check11_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Check11_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check11_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check11.SetIndex(_Check11_2, CType(2, Short))
		Me._Check11_2.Location = New System.Drawing.Point(16, 91)
		Me._Check11_2.Name = "_Check11_2"
		Me._Check11_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check11_2.Size = New System.Drawing.Size(80, 16)
		Me._Check11_2.TabIndex = 63
		Me._Check11_2.Text = "Streda"
		Me._Check11_2.UseVisualStyleBackColor = False
		Me._Check11_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Check11_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check11_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check11.SetIndex(_Check11_1, CType(1, Short))
		Me._Check11_1.Location = New System.Drawing.Point(16, 66)
		Me._Check11_1.Name = "_Check11_1"
		Me._Check11_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check11_1.Size = New System.Drawing.Size(80, 18)
		Me._Check11_1.TabIndex = 62
		Me._Check11_1.Text = "Utorok"
		Me._Check11_1.UseVisualStyleBackColor = False
		Me._Check11_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Check11_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check11_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check11.SetIndex(_Check11_0, CType(0, Short))
		Me._Check11_0.Location = New System.Drawing.Point(16, 43)
		Me._Check11_0.Name = "_Check11_0"
		Me._Check11_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check11_0.Size = New System.Drawing.Size(80, 18)
		Me._Check11_0.TabIndex = 61
		Me._Check11_0.Text = "Pondelok"
		Me._Check11_0.UseVisualStyleBackColor = False
		Me.optTyzdeniPracCas.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.optTyzdeniPracCas.Checked = True
		Me.optTyzdeniPracCas.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTyzdeniPracCas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optTyzdeniPracCas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTyzdeniPracCas.Location = New System.Drawing.Point(9, -2)
		Me.optTyzdeniPracCas.Name = "optTyzdeniPracCas"
		Me.optTyzdeniPracCas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTyzdeniPracCas.Size = New System.Drawing.Size(161, 20)
		Me.optTyzdeniPracCas.TabIndex = 60
		Me.optTyzdeniPracCas.TabStop = True
		Me.optTyzdeniPracCas.Text = "Týždenný pracovný čas"
		Me.optTyzdeniPracCas.UseVisualStyleBackColor = False
		Me._Label40_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Label40_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label40_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.SetIndex(_Label40_1, CType(1, Short))
		Me._Label40_1.Location = New System.Drawing.Point(16, 227)
		Me._Label40_1.Name = "_Label40_1"
		Me._Label40_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label40_1.Size = New System.Drawing.Size(105, 17)
		Me._Label40_1.TabIndex = 215
		Me._Label40_1.Text = "Tolerancia príchodu"
		Me._Label43_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._Label43_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label43_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label43.SetIndex(_Label43_1, CType(1, Short))
		Me._Label43_1.Location = New System.Drawing.Point(175, 227)
		Me._Label43_1.Name = "_Label43_1"
		Me._Label43_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label43_1.Size = New System.Drawing.Size(33, 17)
		Me._Label43_1.TabIndex = 214
		Me._Label43_1.Text = "min."
	End Sub
#End Region
End Class
