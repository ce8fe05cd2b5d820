Partial Class frmNastav
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label45.Location = New System.Drawing.Point(108, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(24, 13)
        Me.Label45.TabIndex = 201
        Me.Label45.Text = "Od:"
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label44.Location = New System.Drawing.Point(156, 24)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(24, 13)
        Me.Label44.TabIndex = 200
        Me.Label44.Text = "Do:"
        Me.ShapeContainer4.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
        Me.ShapeContainer4.Size = New System.Drawing.Size(298, 270)
        Me.ShapeContainer4.TabIndex = 216
        Me.ShapeContainer4.TabStop = False
        Me.LineShape2.BorderColor = System.Drawing.SystemColors.Window
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 291
        Me.LineShape2.X2 = 5
        Me.LineShape2.Y1 = 245
        Me.LineShape2.Y2 = 245
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Frame5.Controls.Add(Me._chkMenit_8)
        Me.Frame5.Controls.Add(Me.Text10)
        Me.Frame5.Controls.Add(Me.Text9)
        Me.Frame5.Controls.Add(Me.Label49)
        Me.Frame5.Controls.Add(Me.Label48)
        Me.Frame5.Controls.Add(Me.Label47)
        Me.Frame5.Controls.Add(Me.Label46)
        Me.Frame5.Controls.Add(Me.ShapeContainer5)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(16, 336)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(298, 131)
        Me.Frame5.TabIndex = 202
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Priority príchodu a odchodu "
        Me._chkMenit_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._chkMenit_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_8.Checked = True
        Me._chkMenit_8.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._chkMenit_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(Me._chkMenit_8, CType(8, Short))
        Me._chkMenit_8.Location = New System.Drawing.Point(225, 112)
        Me._chkMenit_8.Name = "_chkMenit_8"
        Me._chkMenit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_8.Size = New System.Drawing.Size(67, 18)
        Me._chkMenit_8.TabIndex = 85
        Me._chkMenit_8.Text = "Meniť"
        Me._chkMenit_8.UseVisualStyleBackColor = False
        Me.Text10.AcceptsReturn = True
        Me.Text10.BackColor = System.Drawing.SystemColors.Window
        Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.Location = New System.Drawing.Point(200, 70)
        Me.Text10.MaxLength = 0
        Me.Text10.Name = "Text10"
        Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text10.Size = New System.Drawing.Size(33, 20)
        Me.Text10.TabIndex = 84
        Me.Text9.AcceptsReturn = True
        Me.Text9.BackColor = System.Drawing.SystemColors.Window
        Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.Location = New System.Drawing.Point(200, 30)
        Me.Text9.MaxLength = 0
        Me.Text9.Name = "Text9"
        Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text9.Size = New System.Drawing.Size(33, 20)
        Me.Text9.TabIndex = 83
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(240, 72)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(33, 18)
        Me.Label49.TabIndex = 206
        Me.Label49.Text = "minút"
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(240, 32)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(33, 18)
        Me.Label48.TabIndex = 205
        Me.Label48.Text = "minút"
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(8, 72)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(186, 25)
        Me.Label47.TabIndex = 204
        Me.Label47.Text = "Nutný odchod z práce po skončení pracovnej doby neskôr o"
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(8, 32)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(186, 33)
        Me.Label46.TabIndex = 203
        Me.Label46.Text = "Nutný príchod do práce pred začiatkom pracovnej doby skôr o"
        Me.ShapeContainer5.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer5.Name = "ShapeContainer5"
        Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4})
        Me.ShapeContainer5.Size = New System.Drawing.Size(298, 118)
        Me.ShapeContainer5.TabIndex = 207
        Me.ShapeContainer5.TabStop = False
        Me.LineShape4.BorderColor = System.Drawing.SystemColors.Window
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 292
        Me.LineShape4.X2 = 6
        Me.LineShape4.Y1 = 93
        Me.LineShape4.Y2 = 93
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Frame2.Controls.Add(Me.Text1)
        Me.Frame2.Controls.Add(Me.txtPracUvazok)
        Me.Frame2.Controls.Add(Me.txtdpoodpr)
        Me.Frame2.Controls.Add(Me._IntervalPD_2)
        Me.Frame2.Controls.Add(Me._IntervalPD_1)
        Me.Frame2.Controls.Add(Me._IntervalPD_0)
        Me.Frame2.Controls.Add(Me.txtIntervalPracDoby)
        Me.Frame2.Controls.Add(Me.Text2)
        Me.Frame2.Controls.Add(Me.Combo7)
        Me.Frame2.Controls.Add(Me.Text5)
        Me.Frame2.Controls.Add(Me.Combo6)
        Me.Frame2.Controls.Add(Me.Text4)
        Me.Frame2.Controls.Add(Me.Combo5)
        Me.Frame2.Controls.Add(Me.Text3)
        Me.Frame2.Controls.Add(Me._chkMenit_4)
        Me.Frame2.Controls.Add(Me.Label39)
        Me.Frame2.Controls.Add(Me.Label38)
        Me.Frame2.Controls.Add(Me.Label37)
        Me.Frame2.Controls.Add(Me.Label31)
        Me.Frame2.Controls.Add(Me.Label30)
        Me.Frame2.Controls.Add(Me.Label27)
        Me.Frame2.Controls.Add(Me.Label26)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label32)
        Me.Frame2.Controls.Add(Me.Label33)
        Me.Frame2.Controls.Add(Me.Label36)
        Me.Frame2.Controls.Add(Me.Label35)
        Me.Frame2.Controls.Add(Me.Label34)
        Me.Frame2.Controls.Add(Me.ShapeContainer6)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(16, 22)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(298, 243)
        Me.Frame2.TabIndex = 173
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "  Nastavenie úväzku  "
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(168, 88)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(33, 20)
        Me.Text1.TabIndex = 91
        Me.txtPracUvazok.AcceptsReturn = True
        Me.txtPracUvazok.BackColor = System.Drawing.SystemColors.Window
        Me.txtPracUvazok.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPracUvazok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPracUvazok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPracUvazok.Location = New System.Drawing.Point(168, 16)
        Me.txtPracUvazok.MaxLength = 0
        Me.txtPracUvazok.Name = "txtPracUvazok"
        Me.txtPracUvazok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPracUvazok.Size = New System.Drawing.Size(33, 20)
        Me.txtPracUvazok.TabIndex = 86
        Me.txtdpoodpr.AcceptsReturn = True
        Me.txtdpoodpr.BackColor = System.Drawing.SystemColors.Window
        Me.txtdpoodpr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdpoodpr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtdpoodpr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdpoodpr.Location = New System.Drawing.Point(168, 37)
        Me.txtdpoodpr.MaxLength = 0
        Me.txtdpoodpr.Name = "txtdpoodpr"
        Me.txtdpoodpr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdpoodpr.Size = New System.Drawing.Size(33, 20)
        Me.txtdpoodpr.TabIndex = 87
        Me._IntervalPD_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._IntervalPD_2.Checked = True
        Me._IntervalPD_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._IntervalPD_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._IntervalPD_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IntervalPD.SetIndex(Me._IntervalPD_2, CType(2, Short))
        Me._IntervalPD_2.Location = New System.Drawing.Point(234, 59)
        Me._IntervalPD_2.Name = "_IntervalPD_2"
        Me._IntervalPD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IntervalPD_2.Size = New System.Drawing.Size(44, 17)
        Me._IntervalPD_2.TabIndex = 90
        Me._IntervalPD_2.TabStop = True
        Me._IntervalPD_2.Text = "30"
        Me._IntervalPD_2.UseVisualStyleBackColor = False
        Me._IntervalPD_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._IntervalPD_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._IntervalPD_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._IntervalPD_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IntervalPD.SetIndex(Me._IntervalPD_1, CType(1, Short))
        Me._IntervalPD_1.Location = New System.Drawing.Point(184, 59)
        Me._IntervalPD_1.Name = "_IntervalPD_1"
        Me._IntervalPD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IntervalPD_1.Size = New System.Drawing.Size(41, 17)
        Me._IntervalPD_1.TabIndex = 89
        Me._IntervalPD_1.TabStop = True
        Me._IntervalPD_1.Text = "15"
        Me._IntervalPD_1.UseVisualStyleBackColor = False
        Me._IntervalPD_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._IntervalPD_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._IntervalPD_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._IntervalPD_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IntervalPD.SetIndex(Me._IntervalPD_0, CType(0, Short))
        Me._IntervalPD_0.Location = New System.Drawing.Point(152, 59)
        Me._IntervalPD_0.Name = "_IntervalPD_0"
        Me._IntervalPD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IntervalPD_0.Size = New System.Drawing.Size(33, 17)
        Me._IntervalPD_0.TabIndex = 88
        Me._IntervalPD_0.TabStop = True
        Me._IntervalPD_0.Text = "1"
        Me._IntervalPD_0.UseVisualStyleBackColor = False
        Me.txtIntervalPracDoby.AcceptsReturn = True
        Me.txtIntervalPracDoby.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntervalPracDoby.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntervalPracDoby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIntervalPracDoby.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntervalPracDoby.Location = New System.Drawing.Point(240, 8)
        Me.txtIntervalPracDoby.MaxLength = 0
        Me.txtIntervalPracDoby.Name = "txtIntervalPracDoby"
        Me.txtIntervalPracDoby.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntervalPracDoby.Size = New System.Drawing.Size(25, 20)
        Me.txtIntervalPracDoby.TabIndex = 174
        Me.txtIntervalPracDoby.Visible = False
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(168, 109)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(33, 20)
        Me.Text2.TabIndex = 92
        Me.Combo7.BackColor = System.Drawing.SystemColors.Window
        Me.Combo7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Combo7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo7.Items.AddRange(New Object() {"dňoch", "hodinách"})
        Me.Combo7.Location = New System.Drawing.Point(168, 183)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo7.Size = New System.Drawing.Size(67, 21)
        Me.Combo7.TabIndex = 98
        Me.Text5.AcceptsReturn = True
        Me.Text5.BackColor = System.Drawing.SystemColors.Window
        Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text5.Location = New System.Drawing.Point(133, 184)
        Me.Text5.MaxLength = 0
        Me.Text5.Name = "Text5"
        Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text5.Size = New System.Drawing.Size(33, 20)
        Me.Text5.TabIndex = 97
        Me.Text5.Text = "Text3"
        Me.Combo6.BackColor = System.Drawing.SystemColors.Window
        Me.Combo6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Combo6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo6.Items.AddRange(New Object() {"dňoch", "hodinách"})
        Me.Combo6.Location = New System.Drawing.Point(168, 159)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo6.Size = New System.Drawing.Size(67, 21)
        Me.Combo6.TabIndex = 96
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(133, 160)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(33, 20)
        Me.Text4.TabIndex = 95
        Me.Text4.Text = "Text3"
        Me.Combo5.BackColor = System.Drawing.SystemColors.Window
        Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Combo5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo5.Items.AddRange(New Object() {"dňoch", "hodinách"})
        Me.Combo5.Location = New System.Drawing.Point(168, 135)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo5.Size = New System.Drawing.Size(67, 21)
        Me.Combo5.TabIndex = 94
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(133, 136)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(33, 20)
        Me.Text3.TabIndex = 93
        Me.Text3.Text = "Text3"
        Me._chkMenit_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._chkMenit_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_4.Checked = True
        Me._chkMenit_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._chkMenit_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(Me._chkMenit_4, CType(4, Short))
        Me._chkMenit_4.Location = New System.Drawing.Point(227, 223)
        Me._chkMenit_4.Name = "_chkMenit_4"
        Me._chkMenit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_4.Size = New System.Drawing.Size(64, 18)
        Me._chkMenit_4.TabIndex = 99
        Me._chkMenit_4.Text = "Meniť"
        Me._chkMenit_4.UseVisualStyleBackColor = False
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(235, 185)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(41, 19)
        Me.Label39.TabIndex = 189
        Me.Label39.Text = "za rok"
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(235, 161)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(38, 19)
        Me.Label38.TabIndex = 188
        Me.Label38.Text = "za rok"
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(237, 137)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(41, 19)
        Me.Label37.TabIndex = 187
        Me.Label37.Text = "za rok"
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(208, 91)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(37, 13)
        Me.Label31.TabIndex = 186
        Me.Label31.Text = "dňoch"
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(8, 91)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(77, 13)
        Me.Label30.TabIndex = 185
        Me.Label30.Text = "PN 2 - rátať po"
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(153, 14)
        Me.Label27.TabIndex = 184
        Me.Label27.Text = "Deň sa ráta po odpracovaní"
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(208, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(28, 17)
        Me.Label26.TabIndex = 183
        Me.Label26.Text = "hod."
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(208, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "hod."
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.Label4.TabIndex = 181
        Me.Label4.Text = "Interval prac. doby (min)"
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 180
        Me.Label1.Text = "Pracovný úväzok"
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(208, 112)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(37, 13)
        Me.Label32.TabIndex = 179
        Me.Label32.Text = "dňoch"
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(8, 112)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(77, 13)
        Me.Label33.TabIndex = 178
        Me.Label33.Text = "PN 3 - rátať po"
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(8, 185)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(121, 17)
        Me.Label36.TabIndex = 177
        Me.Label36.Text = "SZPD-NpV počítať po "
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(8, 161)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(105, 17)
        Me.Label35.TabIndex = 176
        Me.Label35.Text = "SRP-NpV počítať po"
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(8, 137)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(105, 17)
        Me.Label34.TabIndex = 175
        Me.Label34.Text = "NL-NpV počítať po "
        Me.ShapeContainer6.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape6})
        Me.ShapeContainer6.Size = New System.Drawing.Size(298, 230)
        Me.ShapeContainer6.TabIndex = 190
        Me.ShapeContainer6.TabStop = False
        Me.LineShape6.BorderColor = System.Drawing.SystemColors.Window
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 292
        Me.LineShape6.X2 = 6
        Me.LineShape6.Y1 = 205
        Me.LineShape6.Y2 = 205
        Me.fraNastCasuPrestavok.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.fraNastCasuPrestavok.Controls.Add(Me.txtPlatenaPrestavka)
        Me.fraNastCasuPrestavok.Controls.Add(Me.txtneplatprest)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Txtpoodracovani)
        Me.fraNastCasuPrestavok.Controls.Add(Me._optPrestavka_0)
        Me.fraNastCasuPrestavok.Controls.Add(Me._optPrestavka_1)
        Me.fraNastCasuPrestavok.Controls.Add(Me._optPrestavka_2)
        Me.fraNastCasuPrestavok.Controls.Add(Me._chkMenit_3)
        Me.fraNastCasuPrestavok.Controls.Add(Me._mebPrestavkaOd_0)
        Me.fraNastCasuPrestavok.Controls.Add(Me._mebPrestavkaDo_0)
        Me.fraNastCasuPrestavok.Controls.Add(Me._mebPrestavkaOd_1)
        Me.fraNastCasuPrestavok.Controls.Add(Me._mebPrestavkaOd_2)
        Me.fraNastCasuPrestavok.Controls.Add(Me._mebPrestavkaDo_1)
        Me.fraNastCasuPrestavok.Controls.Add(Me._mebPrestavkaDo_2)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Label21)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Label20)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Lblpoodpracovani)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Label19)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Label6)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Label2)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Label17)
        Me.fraNastCasuPrestavok.Controls.Add(Me.Label16)
        Me.fraNastCasuPrestavok.Controls.Add(Me.ShapeContainer7)
        Me.fraNastCasuPrestavok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraNastCasuPrestavok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNastCasuPrestavok.Location = New System.Drawing.Point(16, 281)
        Me.fraNastCasuPrestavok.Name = "fraNastCasuPrestavok"
        Me.fraNastCasuPrestavok.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNastCasuPrestavok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNastCasuPrestavok.Size = New System.Drawing.Size(298, 213)
        Me.fraNastCasuPrestavok.TabIndex = 190
        Me.fraNastCasuPrestavok.TabStop = False
        Me.fraNastCasuPrestavok.Text = "Nastavenie času prestávok "
        Me.txtPlatenaPrestavka.AcceptsReturn = True
        Me.txtPlatenaPrestavka.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlatenaPrestavka.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlatenaPrestavka.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPlatenaPrestavka.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlatenaPrestavka.Location = New System.Drawing.Point(192, 24)
        Me.txtPlatenaPrestavka.MaxLength = 0
        Me.txtPlatenaPrestavka.Name = "txtPlatenaPrestavka"
        Me.txtPlatenaPrestavka.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlatenaPrestavka.Size = New System.Drawing.Size(33, 20)
        Me.txtPlatenaPrestavka.TabIndex = 100
        Me.txtneplatprest.AcceptsReturn = True
        Me.txtneplatprest.BackColor = System.Drawing.SystemColors.Window
        Me.txtneplatprest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtneplatprest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtneplatprest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtneplatprest.Location = New System.Drawing.Point(192, 44)
        Me.txtneplatprest.MaxLength = 0
        Me.txtneplatprest.Name = "txtneplatprest"
        Me.txtneplatprest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtneplatprest.Size = New System.Drawing.Size(33, 20)
        Me.txtneplatprest.TabIndex = 101
        Me.Txtpoodracovani.AcceptsReturn = True
        Me.Txtpoodracovani.BackColor = System.Drawing.SystemColors.Window
        Me.Txtpoodracovani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txtpoodracovani.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txtpoodracovani.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtpoodracovani.Location = New System.Drawing.Point(192, 64)
        Me.Txtpoodracovani.MaxLength = 0
        Me.Txtpoodracovani.Name = "Txtpoodracovani"
        Me.Txtpoodracovani.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txtpoodracovani.Size = New System.Drawing.Size(33, 20)
        Me.Txtpoodracovani.TabIndex = 102
        Me._optPrestavka_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._optPrestavka_0.Checked = True
        Me._optPrestavka_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPrestavka_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._optPrestavka_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPrestavka.SetIndex(Me._optPrestavka_0, CType(0, Short))
        Me._optPrestavka_0.Location = New System.Drawing.Point(16, 104)
        Me._optPrestavka_0.Name = "_optPrestavka_0"
        Me._optPrestavka_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPrestavka_0.Size = New System.Drawing.Size(138, 18)
        Me._optPrestavka_0.TabIndex = 103
        Me._optPrestavka_0.TabStop = True
        Me._optPrestavka_0.Text = "Prestávka pre 1. smenu"
        Me._optPrestavka_0.UseVisualStyleBackColor = False
        Me._optPrestavka_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._optPrestavka_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPrestavka_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._optPrestavka_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPrestavka.SetIndex(Me._optPrestavka_1, CType(1, Short))
        Me._optPrestavka_1.Location = New System.Drawing.Point(16, 128)
        Me._optPrestavka_1.Name = "_optPrestavka_1"
        Me._optPrestavka_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPrestavka_1.Size = New System.Drawing.Size(138, 20)
        Me._optPrestavka_1.TabIndex = 104
        Me._optPrestavka_1.TabStop = True
        Me._optPrestavka_1.Text = "Prestávka pre 2. smenu"
        Me._optPrestavka_1.UseVisualStyleBackColor = False
        Me._optPrestavka_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._optPrestavka_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPrestavka_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._optPrestavka_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPrestavka.SetIndex(Me._optPrestavka_2, CType(2, Short))
        Me._optPrestavka_2.Location = New System.Drawing.Point(16, 154)
        Me._optPrestavka_2.Name = "_optPrestavka_2"
        Me._optPrestavka_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPrestavka_2.Size = New System.Drawing.Size(138, 18)
        Me._optPrestavka_2.TabIndex = 105
        Me._optPrestavka_2.TabStop = True
        Me._optPrestavka_2.Text = "Prestávka pre 3. smenu"
        Me._optPrestavka_2.UseVisualStyleBackColor = False
        Me._chkMenit_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._chkMenit_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_3.Checked = True
        Me._chkMenit_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._chkMenit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(Me._chkMenit_3, CType(3, Short))
        Me._chkMenit_3.Location = New System.Drawing.Point(227, 193)
        Me._chkMenit_3.Name = "_chkMenit_3"
        Me._chkMenit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_3.Size = New System.Drawing.Size(64, 18)
        Me._chkMenit_3.TabIndex = 112
        Me._chkMenit_3.Text = "Meniť"
        Me._chkMenit_3.UseVisualStyleBackColor = False
        Me._mebPrestavkaOd_0.AcceptsReturn = True
        Me._mebPrestavkaOd_0.BackColor = System.Drawing.SystemColors.Window
        Me._mebPrestavkaOd_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebPrestavkaOd_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._mebPrestavkaOd_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebPrestavkaOd.SetIndex(Me._mebPrestavkaOd_0, CType(0, Short))
        Me._mebPrestavkaOd_0.Location = New System.Drawing.Point(160, 104)
        Me._mebPrestavkaOd_0.MaxLength = 0
        Me._mebPrestavkaOd_0.Name = "_mebPrestavkaOd_0"
        Me._mebPrestavkaOd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebPrestavkaOd_0.Size = New System.Drawing.Size(41, 20)
        Me._mebPrestavkaOd_0.TabIndex = 106
        Me._mebPrestavkaOd_0.Text = "  :  "
        Me._mebPrestavkaDo_0.AcceptsReturn = True
        Me._mebPrestavkaDo_0.BackColor = System.Drawing.SystemColors.Window
        Me._mebPrestavkaDo_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebPrestavkaDo_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._mebPrestavkaDo_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebPrestavkaDo.SetIndex(Me._mebPrestavkaDo_0, CType(0, Short))
        Me._mebPrestavkaDo_0.Location = New System.Drawing.Point(216, 104)
        Me._mebPrestavkaDo_0.MaxLength = 0
        Me._mebPrestavkaDo_0.Name = "_mebPrestavkaDo_0"
        Me._mebPrestavkaDo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebPrestavkaDo_0.Size = New System.Drawing.Size(41, 20)
        Me._mebPrestavkaDo_0.TabIndex = 107
        Me._mebPrestavkaDo_0.Text = "  :  "
        Me._mebPrestavkaOd_1.AcceptsReturn = True
        Me._mebPrestavkaOd_1.BackColor = System.Drawing.SystemColors.Window
        Me._mebPrestavkaOd_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebPrestavkaOd_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._mebPrestavkaOd_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebPrestavkaOd.SetIndex(Me._mebPrestavkaOd_1, CType(1, Short))
        Me._mebPrestavkaOd_1.Location = New System.Drawing.Point(160, 128)
        Me._mebPrestavkaOd_1.MaxLength = 0
        Me._mebPrestavkaOd_1.Name = "_mebPrestavkaOd_1"
        Me._mebPrestavkaOd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebPrestavkaOd_1.Size = New System.Drawing.Size(41, 20)
        Me._mebPrestavkaOd_1.TabIndex = 108
        Me._mebPrestavkaOd_1.Text = "  :  "
        Me._mebPrestavkaOd_2.AcceptsReturn = True
        Me._mebPrestavkaOd_2.BackColor = System.Drawing.SystemColors.Window
        Me._mebPrestavkaOd_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebPrestavkaOd_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._mebPrestavkaOd_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebPrestavkaOd.SetIndex(Me._mebPrestavkaOd_2, CType(2, Short))
        Me._mebPrestavkaOd_2.Location = New System.Drawing.Point(160, 152)
        Me._mebPrestavkaOd_2.MaxLength = 0
        Me._mebPrestavkaOd_2.Name = "_mebPrestavkaOd_2"
        Me._mebPrestavkaOd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebPrestavkaOd_2.Size = New System.Drawing.Size(41, 20)
        Me._mebPrestavkaOd_2.TabIndex = 110
        Me._mebPrestavkaOd_2.Text = "  :  "
        Me._mebPrestavkaDo_1.AcceptsReturn = True
        Me._mebPrestavkaDo_1.BackColor = System.Drawing.SystemColors.Window
        Me._mebPrestavkaDo_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebPrestavkaDo_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._mebPrestavkaDo_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebPrestavkaDo.SetIndex(Me._mebPrestavkaDo_1, CType(1, Short))
        Me._mebPrestavkaDo_1.Location = New System.Drawing.Point(216, 128)
        Me._mebPrestavkaDo_1.MaxLength = 0
        Me._mebPrestavkaDo_1.Name = "_mebPrestavkaDo_1"
        Me._mebPrestavkaDo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebPrestavkaDo_1.Size = New System.Drawing.Size(41, 20)
        Me._mebPrestavkaDo_1.TabIndex = 109
        Me._mebPrestavkaDo_1.Text = "  :  "
        Me._mebPrestavkaDo_2.AcceptsReturn = True
        Me._mebPrestavkaDo_2.BackColor = System.Drawing.SystemColors.Window
        Me._mebPrestavkaDo_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebPrestavkaDo_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._mebPrestavkaDo_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebPrestavkaDo.SetIndex(Me._mebPrestavkaDo_2, CType(2, Short))
        Me._mebPrestavkaDo_2.Location = New System.Drawing.Point(216, 152)
        Me._mebPrestavkaDo_2.MaxLength = 0
        Me._mebPrestavkaDo_2.Name = "_mebPrestavkaDo_2"
        Me._mebPrestavkaDo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebPrestavkaDo_2.Size = New System.Drawing.Size(41, 20)
        Me._mebPrestavkaDo_2.TabIndex = 111
        Me._mebPrestavkaDo_2.Text = "  :  "
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(231, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 198
        Me.Label21.Text = "hod."
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
    End Sub
#End Region 
End Class
