Partial Class Frmstatistika
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
		_lblsmen_17.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lblperc_17.BackColor = System.Drawing.Color.Transparent
		_lblperc_17.Cursor = System.Windows.Forms.Cursors.Default
		_lblperc_17.ForeColor = System.Drawing.SystemColors.ControlText
		lblperc.SetIndex(_lblperc_17, CType(17, Short))
		_lblperc_17.Location = New System.Drawing.Point(151, 256)
		_lblperc_17.Name = "_lblperc_17"
		_lblperc_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblperc_17.Size = New System.Drawing.Size(17, 15)
		_lblperc_17.TabIndex = 122
		_lblperc_17.Text = "100"
		_lblperc_17.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lblhod_17.BackColor = System.Drawing.Color.Transparent
		_lblhod_17.Cursor = System.Windows.Forms.Cursors.Default
		_lblhod_17.ForeColor = System.Drawing.SystemColors.ControlText
		lblhod.SetIndex(_lblhod_17, CType(17, Short))
		_lblhod_17.Location = New System.Drawing.Point(239, 256)
		_lblhod_17.Name = "_lblhod_17"
		_lblhod_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblhod_17.Size = New System.Drawing.Size(67, 15)
		_lblhod_17.TabIndex = 121
		_lblhod_17.Text = "555,5"
		_lblhod_17.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lblsmen_18.BackColor = System.Drawing.SystemColors.Control
		_lblsmen_18.Cursor = System.Windows.Forms.Cursors.Default
		_lblsmen_18.ForeColor = System.Drawing.SystemColors.ControlText
		lblsmen.SetIndex(_lblsmen_18, CType(18, Short))
		_lblsmen_18.Location = New System.Drawing.Point(176, 320)
		_lblsmen_18.Name = "_lblsmen_18"
		_lblsmen_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblsmen_18.Size = New System.Drawing.Size(65, 15)
		_lblsmen_18.TabIndex = 120
		_lblsmen_18.Text = "555,5"
		_lblsmen_18.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lblsmen_18.Visible = False
		_lblperc_18.BackColor = System.Drawing.SystemColors.Control
		_lblperc_18.Cursor = System.Windows.Forms.Cursors.Default
		_lblperc_18.ForeColor = System.Drawing.SystemColors.ControlText
		lblperc.SetIndex(_lblperc_18, CType(18, Short))
		_lblperc_18.Location = New System.Drawing.Point(168, 368)
		_lblperc_18.Name = "_lblperc_18"
		_lblperc_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblperc_18.Size = New System.Drawing.Size(17, 15)
		_lblperc_18.TabIndex = 119
		_lblperc_18.Text = "100"
		_lblperc_18.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lblperc_18.Visible = False
		_lblhod_18.BackColor = System.Drawing.SystemColors.Control
		_lblhod_18.Cursor = System.Windows.Forms.Cursors.Default
		_lblhod_18.ForeColor = System.Drawing.SystemColors.ControlText
		lblhod.SetIndex(_lblhod_18, CType(18, Short))
		_lblhod_18.Location = New System.Drawing.Point(247, 320)
		_lblhod_18.Name = "_lblhod_18"
		_lblhod_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblhod_18.Size = New System.Drawing.Size(67, 15)
		_lblhod_18.TabIndex = 118
		_lblhod_18.Text = "555,5"
		_lblhod_18.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lblhod_18.Visible = False
		_SSTab1_TabPage1.Controls.Add(_lbloppocet_0)
		_SSTab1_TabPage1.Controls.Add(_lbloppocet_1)
		_SSTab1_TabPage1.Controls.Add(_lblopperc_1)
		_SSTab1_TabPage1.Controls.Add(_lblopperc_0)
		_SSTab1_TabPage1.Controls.Add(Label4)
		_SSTab1_TabPage1.Controls.Add(Label3)
		_SSTab1_TabPage1.Controls.Add(Label2)
		_SSTab1_TabPage1.Controls.Add(Check1)
		_SSTab1_TabPage1.Controls.Add(Optoneskorenie)
		_SSTab1_TabPage1.Controls.Add(ShapeContainer7)
		_SSTab1_TabPage1.Location = New System.Drawing.Point(4, 28)
		_SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		_SSTab1_TabPage1.Size = New System.Drawing.Size(329, 344)
		_SSTab1_TabPage1.TabIndex = 1
		_SSTab1_TabPage1.Text = "Oneskorenia do práce"
		_lbloppocet_0.BackColor = System.Drawing.Color.Transparent
		_lbloppocet_0.Cursor = System.Windows.Forms.Cursors.Default
		_lbloppocet_0.ForeColor = System.Drawing.SystemColors.ControlText
		lbloppocet.SetIndex(_lbloppocet_0, CType(0, Short))
		_lbloppocet_0.Location = New System.Drawing.Point(228, 67)
		_lbloppocet_0.Name = "_lbloppocet_0"
		_lbloppocet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lbloppocet_0.Size = New System.Drawing.Size(49, 15)
		_lbloppocet_0.TabIndex = 77
		_lbloppocet_0.Text = "20"
		_lbloppocet_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		_lbloppocet_1.BackColor = System.Drawing.Color.Transparent
		_lbloppocet_1.Cursor = System.Windows.Forms.Cursors.Default
		_lbloppocet_1.ForeColor = System.Drawing.SystemColors.ControlText
		lbloppocet.SetIndex(_lbloppocet_1, CType(1, Short))
		_lbloppocet_1.Location = New System.Drawing.Point(228, 80)
		_lbloppocet_1.Name = "_lbloppocet_1"
		_lbloppocet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lbloppocet_1.Size = New System.Drawing.Size(49, 15)
		_lbloppocet_1.TabIndex = 78
		_lbloppocet_1.Text = "100"
		_lbloppocet_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		_lblopperc_1.BackColor = System.Drawing.Color.Transparent
		_lblopperc_1.Cursor = System.Windows.Forms.Cursors.Default
		_lblopperc_1.ForeColor = System.Drawing.SystemColors.ControlText
		lblopperc.SetIndex(_lblopperc_1, CType(1, Short))
		_lblopperc_1.Location = New System.Drawing.Point(184, 80)
		_lblopperc_1.Name = "_lblopperc_1"
		_lblopperc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblopperc_1.Size = New System.Drawing.Size(25, 15)
		_lblopperc_1.TabIndex = 79
		_lblopperc_1.Text = "100"
		_lblopperc_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lblopperc_0.BackColor = System.Drawing.Color.Transparent
		_lblopperc_0.Cursor = System.Windows.Forms.Cursors.Default
		_lblopperc_0.ForeColor = System.Drawing.SystemColors.ControlText
		lblopperc.SetIndex(_lblopperc_0, CType(0, Short))
		_lblopperc_0.Location = New System.Drawing.Point(184, 67)
		_lblopperc_0.Name = "_lblopperc_0"
		_lblopperc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblopperc_0.Size = New System.Drawing.Size(25, 15)
		_lblopperc_0.TabIndex = 80
		_lblopperc_0.Text = "100"
		_lblopperc_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Label4.BackColor = System.Drawing.Color.Transparent
		Label4.Cursor = System.Windows.Forms.Cursors.Default
		Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Label4.Location = New System.Drawing.Point(43, 67)
		Label4.Name = "Label4"
		Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label4.Size = New System.Drawing.Size(121, 17)
		Label4.TabIndex = 81
		Label4.Text = "Príchodov do práce "
		Label3.BackColor = System.Drawing.Color.Transparent
		Label3.Cursor = System.Windows.Forms.Cursors.Default
		Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Label3.Location = New System.Drawing.Point(240, 48)
		Label3.Name = "Label3"
		Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label3.Size = New System.Drawing.Size(41, 17)
		Label3.TabIndex = 82
		Label3.Text = "Počet"
		Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Label2.BackColor = System.Drawing.Color.Transparent
		Label2.Cursor = System.Windows.Forms.Cursors.Default
		Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Label2.Location = New System.Drawing.Point(192, 48)
		Label2.Name = "Label2"
		Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label2.Size = New System.Drawing.Size(17, 17)
		Label2.TabIndex = 83
		Label2.Text = "%"
		Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Check1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Check1.Cursor = System.Windows.Forms.Cursors.Default
		Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Check1.Location = New System.Drawing.Point(24, 80)
		Check1.Name = "Check1"
		Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Check1.Size = New System.Drawing.Size(145, 17)
		Check1.TabIndex = 75
		Check1.Text = "Oneskor. pr. do práce"
		Check1.UseVisualStyleBackColor = False
		Optoneskorenie.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Optoneskorenie.Cursor = System.Windows.Forms.Cursors.Default
		Optoneskorenie.ForeColor = System.Drawing.SystemColors.ControlText
		Optoneskorenie.Location = New System.Drawing.Point(8, 40)
		Optoneskorenie.Name = "Optoneskorenie"
		Optoneskorenie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Optoneskorenie.Size = New System.Drawing.Size(161, 17)
		Optoneskorenie.TabIndex = 76
		Optoneskorenie.TabStop = True
		Optoneskorenie.Text = "Oneskorenie do práce"
		Optoneskorenie.UseVisualStyleBackColor = False
		_SSTab1_TabPage2.Controls.Add(_lblopppocet_0)
		_SSTab1_TabPage2.Controls.Add(_lblopppocet_1)
		_SSTab1_TabPage2.Controls.Add(_lblopppocet_2)
		_SSTab1_TabPage2.Controls.Add(_lbloppperc_2)
		_SSTab1_TabPage2.Controls.Add(_lbloppperc_1)
		_SSTab1_TabPage2.Controls.Add(_lbloppperc_0)
		_SSTab1_TabPage2.Controls.Add(Label7)
		_SSTab1_TabPage2.Controls.Add(Label6)
		_SSTab1_TabPage2.Controls.Add(Label5)
		_SSTab1_TabPage2.Controls.Add(Optoppr)
		_SSTab1_TabPage2.Controls.Add(Check3)
		_SSTab1_TabPage2.Controls.Add(Check2)
		_SSTab1_TabPage2.Controls.Add(ShapeContainer8)
		_SSTab1_TabPage2.Location = New System.Drawing.Point(4, 28)
		_SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
		_SSTab1_TabPage2.Size = New System.Drawing.Size(329, 344)
		_SSTab1_TabPage2.TabIndex = 2
		_SSTab1_TabPage2.Text = "Oneskorenia pri prestávke"
		_lblopppocet_0.BackColor = System.Drawing.Color.Transparent
		_lblopppocet_0.Cursor = System.Windows.Forms.Cursors.Default
		_lblopppocet_0.ForeColor = System.Drawing.SystemColors.ControlText
		lblopppocet.SetIndex(_lblopppocet_0, CType(0, Short))
		_lblopppocet_0.Location = New System.Drawing.Point(232, 64)
		_lblopppocet_0.Name = "_lblopppocet_0"
		_lblopppocet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblopppocet_0.Size = New System.Drawing.Size(49, 15)
		_lblopppocet_0.TabIndex = 87
		_lblopppocet_0.Text = "20"
		_lblopppocet_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		_lblopppocet_1.BackColor = System.Drawing.Color.Transparent
		_lblopppocet_1.Cursor = System.Windows.Forms.Cursors.Default
		_lblopppocet_1.ForeColor = System.Drawing.SystemColors.ControlText
		lblopppocet.SetIndex(_lblopppocet_1, CType(1, Short))
		_lblopppocet_1.Location = New System.Drawing.Point(232, 80)
		_lblopppocet_1.Name = "_lblopppocet_1"
		_lblopppocet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblopppocet_1.Size = New System.Drawing.Size(49, 15)
		_lblopppocet_1.TabIndex = 88
		_lblopppocet_1.Text = "10"
		_lblopppocet_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		_lblopppocet_2.BackColor = System.Drawing.Color.Transparent
		_lblopppocet_2.Cursor = System.Windows.Forms.Cursors.Default
		_lblopppocet_2.ForeColor = System.Drawing.SystemColors.ControlText
		lblopppocet.SetIndex(_lblopppocet_2, CType(2, Short))
		_lblopppocet_2.Location = New System.Drawing.Point(232, 96)
		_lblopppocet_2.Name = "_lblopppocet_2"
		_lblopppocet_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lblopppocet_2.Size = New System.Drawing.Size(49, 15)
		_lblopppocet_2.TabIndex = 89
		_lblopppocet_2.Text = "30"
		_lblopppocet_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		_lbloppperc_2.BackColor = System.Drawing.Color.Transparent
		_lbloppperc_2.Cursor = System.Windows.Forms.Cursors.Default
		_lbloppperc_2.ForeColor = System.Drawing.SystemColors.ControlText
		lbloppperc.SetIndex(_lbloppperc_2, CType(2, Short))
		_lbloppperc_2.Location = New System.Drawing.Point(184, 96)
		_lbloppperc_2.Name = "_lbloppperc_2"
		_lbloppperc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lbloppperc_2.Size = New System.Drawing.Size(25, 15)
		_lbloppperc_2.TabIndex = 90
		_lbloppperc_2.Text = "100"
		_lbloppperc_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lbloppperc_1.BackColor = System.Drawing.Color.Transparent
		_lbloppperc_1.Cursor = System.Windows.Forms.Cursors.Default
		_lbloppperc_1.ForeColor = System.Drawing.SystemColors.ControlText
		lbloppperc.SetIndex(_lbloppperc_1, CType(1, Short))
		_lbloppperc_1.Location = New System.Drawing.Point(184, 80)
		_lbloppperc_1.Name = "_lbloppperc_1"
		_lbloppperc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lbloppperc_1.Size = New System.Drawing.Size(25, 15)
		_lbloppperc_1.TabIndex = 91
		_lbloppperc_1.Text = "100"
		_lbloppperc_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		_lbloppperc_0.BackColor = System.Drawing.Color.Transparent
		_lbloppperc_0.Cursor = System.Windows.Forms.Cursors.Default
		_lbloppperc_0.ForeColor = System.Drawing.SystemColors.ControlText
		lbloppperc.SetIndex(_lbloppperc_0, CType(0, Short))
		_lbloppperc_0.Location = New System.Drawing.Point(184, 64)
		_lbloppperc_0.Name = "_lbloppperc_0"
		_lbloppperc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_lbloppperc_0.Size = New System.Drawing.Size(25, 15)
		_lbloppperc_0.TabIndex = 92
		_lbloppperc_0.Text = "100"
		_lbloppperc_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Label7.BackColor = System.Drawing.Color.Transparent
		Label7.Cursor = System.Windows.Forms.Cursors.Default
		Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Label7.Location = New System.Drawing.Point(224, 45)
		Label7.Name = "Label7"
		Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label7.Size = New System.Drawing.Size(57, 15)
		Label7.TabIndex = 93
		Label7.Text = "Počet"
		Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Label6.BackColor = System.Drawing.Color.Transparent
		Label6.Cursor = System.Windows.Forms.Cursors.Default
		Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Label6.Location = New System.Drawing.Point(184, 45)
		Label6.Name = "Label6"
		Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label6.Size = New System.Drawing.Size(41, 17)
		Label6.TabIndex = 94
		Label6.Text = "%"
		Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Label5.BackColor = System.Drawing.Color.Transparent
		Label5.Cursor = System.Windows.Forms.Cursors.Default
		Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Label5.Location = New System.Drawing.Point(40, 64)
		Label5.Name = "Label5"
		Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label5.Size = New System.Drawing.Size(153, 17)
		Label5.TabIndex = 95
		Label5.Text = "Odchodov na prestávku"
		Optoppr.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Optoppr.Cursor = System.Windows.Forms.Cursors.Default
		Optoppr.ForeColor = System.Drawing.SystemColors.ControlText
		Optoppr.Location = New System.Drawing.Point(8, 40)
		Optoppr.Name = "Optoppr"
		Optoppr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Optoppr.Size = New System.Drawing.Size(177, 17)
		Optoppr.TabIndex = 84
		Optoppr.TabStop = True
		Optoppr.Text = "Oneskorenie  pri prestávke"
		Optoppr.UseVisualStyleBackColor = False
		Check3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Check3.Cursor = System.Windows.Forms.Cursors.Default
		Check3.ForeColor = System.Drawing.SystemColors.ControlText
		Check3.Location = New System.Drawing.Point(24, 96)
		Check3.Name = "Check3"
		Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Check3.Size = New System.Drawing.Size(137, 17)
		Check3.TabIndex = 85
		Check3.Text = "Oneskor. prích. z prest."
		Check3.UseVisualStyleBackColor = False
		Check2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Check2.Cursor = System.Windows.Forms.Cursors.Default
		Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Check2.Location = New System.Drawing.Point(24, 80)
		Check2.Name = "Check2"
		Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Check2.Size = New System.Drawing.Size(137, 17)
		Check2.TabIndex = 86
		Check2.Text = "Skorý odch. na prest."
		Check2.UseVisualStyleBackColor = False
		fraNastCasuPrestavok.BackColor = System.Drawing.SystemColors.Control
		fraNastCasuPrestavok.Controls.Add(_mebPrestavkaDo_2)
		fraNastCasuPrestavok.Controls.Add(_mebPrestavkaDo_1)
		fraNastCasuPrestavok.Controls.Add(_mebPrestavkaOd_2)
		fraNastCasuPrestavok.Controls.Add(_mebPrestavkaOd_1)
		fraNastCasuPrestavok.Controls.Add(_mebPrestavkaDo_0)
		fraNastCasuPrestavok.Controls.Add(_mebPrestavkaOd_0)
		fraNastCasuPrestavok.Controls.Add(_chkMenit_3)
		fraNastCasuPrestavok.Controls.Add(_optPrestavka_2)
		fraNastCasuPrestavok.Controls.Add(_optPrestavka_1)
		fraNastCasuPrestavok.Controls.Add(_optPrestavka_0)
		fraNastCasuPrestavok.Controls.Add(Label28)
		fraNastCasuPrestavok.Controls.Add(Label25)
		fraNastCasuPrestavok.Controls.Add(ShapeContainer1)
		fraNastCasuPrestavok.ForeColor = System.Drawing.SystemColors.ControlText
		fraNastCasuPrestavok.Location = New System.Drawing.Point(-4992, 304)
		fraNastCasuPrestavok.Name = "fraNastCasuPrestavok"
		fraNastCasuPrestavok.Padding = New System.Windows.Forms.Padding(0)
		fraNastCasuPrestavok.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraNastCasuPrestavok.Size = New System.Drawing.Size(281, 169)
		fraNastCasuPrestavok.TabIndex = 60
		fraNastCasuPrestavok.TabStop = False
		fraNastCasuPrestavok.Text = " Nastavenie času prestávok "
		_mebPrestavkaDo_2.AcceptsReturn = True
		_mebPrestavkaDo_2.BackColor = System.Drawing.SystemColors.Window
		_mebPrestavkaDo_2.Cursor = System.Windows.Forms.Cursors.IBeam
		_mebPrestavkaDo_2.ForeColor = System.Drawing.SystemColors.WindowText
		mebPrestavkaDo.SetIndex(_mebPrestavkaDo_2, CType(2, Short))
		_mebPrestavkaDo_2.Location = New System.Drawing.Point(216, 104)
		_mebPrestavkaDo_2.MaxLength = 0
		_mebPrestavkaDo_2.Name = "_mebPrestavkaDo_2"
		_mebPrestavkaDo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_mebPrestavkaDo_2.Size = New System.Drawing.Size(41, 20)
		_mebPrestavkaDo_2.TabIndex = 70
		_mebPrestavkaDo_2.Text = "  :  "
		_mebPrestavkaDo_1.AcceptsReturn = True
		_mebPrestavkaDo_1.BackColor = System.Drawing.SystemColors.Window
		_mebPrestavkaDo_1.Cursor = System.Windows.Forms.Cursors.IBeam
		_mebPrestavkaDo_1.ForeColor = System.Drawing.SystemColors.WindowText
		mebPrestavkaDo.SetIndex(_mebPrestavkaDo_1, CType(1, Short))
		_mebPrestavkaDo_1.Location = New System.Drawing.Point(216, 72)
		_mebPrestavkaDo_1.MaxLength = 0
		_mebPrestavkaDo_1.Name = "_mebPrestavkaDo_1"
		_mebPrestavkaDo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_mebPrestavkaDo_1.Size = New System.Drawing.Size(41, 20)
		_mebPrestavkaDo_1.TabIndex = 69
		_mebPrestavkaDo_1.Text = "  :  "
		_mebPrestavkaOd_2.AcceptsReturn = True
		_mebPrestavkaOd_2.BackColor = System.Drawing.SystemColors.Window
		_mebPrestavkaOd_2.Cursor = System.Windows.Forms.Cursors.IBeam
		_mebPrestavkaOd_2.ForeColor = System.Drawing.SystemColors.WindowText
		mebPrestavkaOd.SetIndex(_mebPrestavkaOd_2, CType(2, Short))
		_mebPrestavkaOd_2.Location = New System.Drawing.Point(160, 104)
		_mebPrestavkaOd_2.MaxLength = 0
		_mebPrestavkaOd_2.Name = "_mebPrestavkaOd_2"
		_mebPrestavkaOd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_mebPrestavkaOd_2.Size = New System.Drawing.Size(41, 20)
		_mebPrestavkaOd_2.TabIndex = 68
		_mebPrestavkaOd_2.Text = "  :  "
		_mebPrestavkaOd_1.AcceptsReturn = True
		_mebPrestavkaOd_1.BackColor = System.Drawing.SystemColors.Window
		_mebPrestavkaOd_1.Cursor = System.Windows.Forms.Cursors.IBeam
		_mebPrestavkaOd_1.ForeColor = System.Drawing.SystemColors.WindowText
		mebPrestavkaOd.SetIndex(_mebPrestavkaOd_1, CType(1, Short))
		_mebPrestavkaOd_1.Location = New System.Drawing.Point(160, 72)
		_mebPrestavkaOd_1.MaxLength = 0
		_mebPrestavkaOd_1.Name = "_mebPrestavkaOd_1"
		_mebPrestavkaOd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_mebPrestavkaOd_1.Size = New System.Drawing.Size(41, 20)
		_mebPrestavkaOd_1.TabIndex = 67
		_mebPrestavkaOd_1.Text = "  :  "
		_mebPrestavkaDo_0.AcceptsReturn = True
		_mebPrestavkaDo_0.BackColor = System.Drawing.SystemColors.Window
		_mebPrestavkaDo_0.Cursor = System.Windows.Forms.Cursors.IBeam
		_mebPrestavkaDo_0.ForeColor = System.Drawing.SystemColors.WindowText
		mebPrestavkaDo.SetIndex(_mebPrestavkaDo_0, CType(0, Short))
		_mebPrestavkaDo_0.Location = New System.Drawing.Point(216, 40)
		_mebPrestavkaDo_0.MaxLength = 0
		_mebPrestavkaDo_0.Name = "_mebPrestavkaDo_0"
		_mebPrestavkaDo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_mebPrestavkaDo_0.Size = New System.Drawing.Size(41, 20)
		_mebPrestavkaDo_0.TabIndex = 66
		_mebPrestavkaDo_0.Text = "  :  "
		_mebPrestavkaOd_0.AcceptsReturn = True
		_mebPrestavkaOd_0.BackColor = System.Drawing.SystemColors.Window
		_mebPrestavkaOd_0.Cursor = System.Windows.Forms.Cursors.IBeam
		_mebPrestavkaOd_0.ForeColor = System.Drawing.SystemColors.WindowText
		mebPrestavkaOd.SetIndex(_mebPrestavkaOd_0, CType(0, Short))
		_mebPrestavkaOd_0.Location = New System.Drawing.Point(160, 40)
		_mebPrestavkaOd_0.MaxLength = 0
		_mebPrestavkaOd_0.Name = "_mebPrestavkaOd_0"
		_mebPrestavkaOd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_mebPrestavkaOd_0.Size = New System.Drawing.Size(41, 20)
		_mebPrestavkaOd_0.TabIndex = 65
		_mebPrestavkaOd_0.Text = "  :  "
		_chkMenit_3.BackColor = System.Drawing.SystemColors.Control
		_chkMenit_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		_chkMenit_3.Checked = True
		_chkMenit_3.CheckState = System.Windows.Forms.CheckState.Checked
		_chkMenit_3.Cursor = System.Windows.Forms.Cursors.Default
		_chkMenit_3.ForeColor = System.Drawing.SystemColors.ControlText
		chkMenit.SetIndex(_chkMenit_3, CType(3, Short))
		_chkMenit_3.Location = New System.Drawing.Point(216, 150)
		_chkMenit_3.Name = "_chkMenit_3"
		_chkMenit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkMenit_3.Size = New System.Drawing.Size(57, 13)
		_chkMenit_3.TabIndex = 64
		_chkMenit_3.Text = "Meniť"
		_chkMenit_3.UseVisualStyleBackColor = False
		_optPrestavka_2.BackColor = System.Drawing.SystemColors.Control
		_optPrestavka_2.Cursor = System.Windows.Forms.Cursors.Default
		_optPrestavka_2.ForeColor = System.Drawing.SystemColors.ControlText
		optPrestavka.SetIndex(_optPrestavka_2, CType(2, Short))
		_optPrestavka_2.Location = New System.Drawing.Point(16, 104)
		_optPrestavka_2.Name = "_optPrestavka_2"
		_optPrestavka_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optPrestavka_2.Size = New System.Drawing.Size(137, 17)
		_optPrestavka_2.TabIndex = 63
		_optPrestavka_2.TabStop = True
		_optPrestavka_2.Text = "Prestávka pre 3. smenu"
		_optPrestavka_2.UseVisualStyleBackColor = False
		_optPrestavka_1.BackColor = System.Drawing.SystemColors.Control
		_optPrestavka_1.Cursor = System.Windows.Forms.Cursors.Default
		_optPrestavka_1.ForeColor = System.Drawing.SystemColors.ControlText
		optPrestavka.SetIndex(_optPrestavka_1, CType(1, Short))
		_optPrestavka_1.Location = New System.Drawing.Point(16, 72)
		_optPrestavka_1.Name = "_optPrestavka_1"
		_optPrestavka_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optPrestavka_1.Size = New System.Drawing.Size(137, 17)
		_optPrestavka_1.TabIndex = 62
		_optPrestavka_1.TabStop = True
		_optPrestavka_1.Text = "Prestávka pre 2. smenu"
		_optPrestavka_1.UseVisualStyleBackColor = False
		_optPrestavka_0.BackColor = System.Drawing.SystemColors.Control
		_optPrestavka_0.Checked = True
		_optPrestavka_0.Cursor = System.Windows.Forms.Cursors.Default
		_optPrestavka_0.ForeColor = System.Drawing.SystemColors.ControlText
		optPrestavka.SetIndex(_optPrestavka_0, CType(0, Short))
		_optPrestavka_0.Location = New System.Drawing.Point(16, 40)
		_optPrestavka_0.Name = "_optPrestavka_0"
		_optPrestavka_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optPrestavka_0.Size = New System.Drawing.Size(137, 17)
		_optPrestavka_0.TabIndex = 61
		_optPrestavka_0.TabStop = True
		_optPrestavka_0.Text = "Prestávka pre 1. smenu"
		_optPrestavka_0.UseVisualStyleBackColor = False
		Label28.AutoSize = True
		Label28.BackColor = System.Drawing.SystemColors.Control
		Label28.Cursor = System.Windows.Forms.Cursors.Default
		Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Label28.Location = New System.Drawing.Point(168, 24)
		Label28.Name = "Label28"
		Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label28.Size = New System.Drawing.Size(24, 13)
		Label28.TabIndex = 72
		Label28.Text = "Od:"
		Label25.AutoSize = True
		Label25.BackColor = System.Drawing.SystemColors.Control
		Label25.Cursor = System.Windows.Forms.Cursors.Default
		Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Label25.Location = New System.Drawing.Point(224, 24)
		Label25.Name = "Label25"
		Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label25.Size = New System.Drawing.Size(24, 13)
		Label25.TabIndex = 71
		Label25.Text = "Do:"
		fraOstatne.BackColor = System.Drawing.SystemColors.Control
		fraOstatne.Controls.Add(_chkMenit_6)
		fraOstatne.Controls.Add(_optPriNedodPracDoby_3)
		fraOstatne.Controls.Add(_optPriNedodPracDoby_2)
		fraOstatne.Controls.Add(_optPriNedodPracDoby_1)
		fraOstatne.Controls.Add(_optPriNedodPracDoby_0)
		fraOstatne.Controls.Add(ShapeContainer2)
		fraOstatne.ForeColor = System.Drawing.SystemColors.ControlText
		fraOstatne.Location = New System.Drawing.Point(-4992, 344)
		fraOstatne.Name = "fraOstatne"
		fraOstatne.Padding = New System.Windows.Forms.Padding(0)
		fraOstatne.RightToLeft = System.Windows.Forms.RightToLeft.No
		fraOstatne.Size = New System.Drawing.Size(281, 121)
		fraOstatne.TabIndex = 54
		fraOstatne.TabStop = False
		fraOstatne.Text = " Pri nedodržaní pracovnej doby automaticky prideliť: "
		_chkMenit_6.BackColor = System.Drawing.SystemColors.Control
		_chkMenit_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		_chkMenit_6.Checked = True
		_chkMenit_6.CheckState = System.Windows.Forms.CheckState.Checked
		_chkMenit_6.Cursor = System.Windows.Forms.Cursors.Default
		_chkMenit_6.ForeColor = System.Drawing.SystemColors.ControlText
		chkMenit.SetIndex(_chkMenit_6, CType(6, Short))
		_chkMenit_6.Location = New System.Drawing.Point(216, 102)
		_chkMenit_6.Name = "_chkMenit_6"
		_chkMenit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkMenit_6.Size = New System.Drawing.Size(57, 13)
		_chkMenit_6.TabIndex = 59
		_chkMenit_6.Text = "Meniť"
		_chkMenit_6.UseVisualStyleBackColor = False
		_optPriNedodPracDoby_3.BackColor = System.Drawing.SystemColors.Control
		_optPriNedodPracDoby_3.Checked = True
		_optPriNedodPracDoby_3.Cursor = System.Windows.Forms.Cursors.Default
		_optPriNedodPracDoby_3.ForeColor = System.Drawing.SystemColors.ControlText
		optPriNedodPracDoby.SetIndex(_optPriNedodPracDoby_3, CType(3, Short))
		_optPriNedodPracDoby_3.Location = New System.Drawing.Point(48, 72)
		_optPriNedodPracDoby_3.Name = "_optPriNedodPracDoby_3"
		_optPriNedodPracDoby_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optPriNedodPracDoby_3.Size = New System.Drawing.Size(145, 17)
		_optPriNedodPracDoby_3.TabIndex = 58
		_optPriNedodPracDoby_3.TabStop = True
		_optPriNedodPracDoby_3.Text = "Nič"
		_optPriNedodPracDoby_3.UseVisualStyleBackColor = False
		_optPriNedodPracDoby_2.BackColor = System.Drawing.SystemColors.Control
		_optPriNedodPracDoby_2.Cursor = System.Windows.Forms.Cursors.Default
		_optPriNedodPracDoby_2.ForeColor = System.Drawing.SystemColors.ControlText
		optPriNedodPracDoby.SetIndex(_optPriNedodPracDoby_2, CType(2, Short))
		_optPriNedodPracDoby_2.Location = New System.Drawing.Point(48, 56)
		_optPriNedodPracDoby_2.Name = "_optPriNedodPracDoby_2"
		_optPriNedodPracDoby_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optPriNedodPracDoby_2.Size = New System.Drawing.Size(145, 17)
		_optPriNedodPracDoby_2.TabIndex = 57
		_optPriNedodPracDoby_2.TabStop = True
		_optPriNedodPracDoby_2.Text = "Náhradné voľno"
		_optPriNedodPracDoby_2.UseVisualStyleBackColor = False
		_optPriNedodPracDoby_1.BackColor = System.Drawing.SystemColors.Control
		_optPriNedodPracDoby_1.Cursor = System.Windows.Forms.Cursors.Default
		_optPriNedodPracDoby_1.ForeColor = System.Drawing.SystemColors.ControlText
		optPriNedodPracDoby.SetIndex(_optPriNedodPracDoby_1, CType(1, Short))
		_optPriNedodPracDoby_1.Location = New System.Drawing.Point(48, 40)
		_optPriNedodPracDoby_1.Name = "_optPriNedodPracDoby_1"
		_optPriNedodPracDoby_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optPriNedodPracDoby_1.Size = New System.Drawing.Size(201, 17)
		_optPriNedodPracDoby_1.TabIndex = 56
		_optPriNedodPracDoby_1.TabStop = True
		_optPriNedodPracDoby_1.Text = "Neplatené voľno neospravedlnené"
		_optPriNedodPracDoby_1.UseVisualStyleBackColor = False
		_optPriNedodPracDoby_0.BackColor = System.Drawing.SystemColors.Control
		_optPriNedodPracDoby_0.Cursor = System.Windows.Forms.Cursors.Default
		_optPriNedodPracDoby_0.ForeColor = System.Drawing.SystemColors.ControlText
		optPriNedodPracDoby.SetIndex(_optPriNedodPracDoby_0, CType(0, Short))
		_optPriNedodPracDoby_0.Location = New System.Drawing.Point(48, 24)
		_optPriNedodPracDoby_0.Name = "_optPriNedodPracDoby_0"
		_optPriNedodPracDoby_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optPriNedodPracDoby_0.Size = New System.Drawing.Size(201, 17)
		_optPriNedodPracDoby_0.TabIndex = 55
		_optPriNedodPracDoby_0.TabStop = True
		_optPriNedodPracDoby_0.Text = "Neplatené voľno ospravedlnené"
		_optPriNedodPracDoby_0.UseVisualStyleBackColor = False
		Frame6.BackColor = System.Drawing.SystemColors.Control
		Frame6.Controls.Add(_chkMenit_5)
		Frame6.Controls.Add(chkPovolenyPred)
		Frame6.Controls.Add(chkAutoSumar)
		Frame6.Controls.Add(chkPovolenyNadcas)
		Frame6.Controls.Add(Combo1)
		Frame6.Controls.Add(Combo4)
		Frame6.Controls.Add(ShapeContainer3)
		Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Frame6.Location = New System.Drawing.Point(-4992, 184)
		Frame6.Name = "Frame6"
		Frame6.Padding = New System.Windows.Forms.Padding(0)
		Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Frame6.Size = New System.Drawing.Size(281, 137)
		Frame6.TabIndex = 47
		Frame6.TabStop = False
		Frame6.Text = "Pre vyhodnotenie dochádzky"
		_chkMenit_5.BackColor = System.Drawing.SystemColors.Control
		_chkMenit_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		_chkMenit_5.Checked = True
		_chkMenit_5.CheckState = System.Windows.Forms.CheckState.Checked
		_chkMenit_5.Cursor = System.Windows.Forms.Cursors.Default
		_chkMenit_5.ForeColor = System.Drawing.SystemColors.ControlText
		chkMenit.SetIndex(_chkMenit_5, CType(5, Short))
		_chkMenit_5.Location = New System.Drawing.Point(216, 116)
		_chkMenit_5.Name = "_chkMenit_5"
		_chkMenit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkMenit_5.Size = New System.Drawing.Size(57, 13)
		_chkMenit_5.TabIndex = 53
		_chkMenit_5.Text = "Meniť"
		_chkMenit_5.UseVisualStyleBackColor = False
		chkPovolenyPred.BackColor = System.Drawing.SystemColors.Control
		chkPovolenyPred.Cursor = System.Windows.Forms.Cursors.Default
		chkPovolenyPred.ForeColor = System.Drawing.SystemColors.ControlText
		chkPovolenyPred.Location = New System.Drawing.Point(16, 24)
		chkPovolenyPred.Name = "chkPovolenyPred"
		chkPovolenyPred.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkPovolenyPred.Size = New System.Drawing.Size(193, 17)
		chkPovolenyPred.TabIndex = 52
		chkPovolenyPred.Text = "Povolený nadčas pred smenou min."
		chkPovolenyPred.UseVisualStyleBackColor = False
		chkAutoSumar.BackColor = System.Drawing.SystemColors.Control
		chkAutoSumar.Cursor = System.Windows.Forms.Cursors.Default
		chkAutoSumar.ForeColor = System.Drawing.SystemColors.ControlText
		chkAutoSumar.Location = New System.Drawing.Point(16, 88)
		chkAutoSumar.Name = "chkAutoSumar"
		chkAutoSumar.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkAutoSumar.Size = New System.Drawing.Size(249, 17)
		chkAutoSumar.TabIndex = 51
		chkAutoSumar.Text = "Automatický sumár nadčas-náhradné voľno"
		chkAutoSumar.UseVisualStyleBackColor = False
		chkAutoSumar.Visible = False
		chkPovolenyNadcas.BackColor = System.Drawing.SystemColors.Control
		chkPovolenyNadcas.Cursor = System.Windows.Forms.Cursors.Default
		chkPovolenyNadcas.ForeColor = System.Drawing.SystemColors.ControlText
		chkPovolenyNadcas.Location = New System.Drawing.Point(16, 50)
		chkPovolenyNadcas.Name = "chkPovolenyNadcas"
		chkPovolenyNadcas.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkPovolenyNadcas.Size = New System.Drawing.Size(185, 17)
		chkPovolenyNadcas.TabIndex = 50
		chkPovolenyNadcas.Text = "Povolený nadčas po smene min."
		chkPovolenyNadcas.UseVisualStyleBackColor = False
		Combo1.BackColor = System.Drawing.SystemColors.Window
		Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Combo1.Items.AddRange(New Object(){"15", "30", "45", "60"})
		Combo1.Location = New System.Drawing.Point(216, 20)
		Combo1.Name = "Combo1"
		Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Combo1.Size = New System.Drawing.Size(41, 21)
		Combo1.TabIndex = 49
		Combo4.BackColor = System.Drawing.SystemColors.Window
		Combo4.Cursor = System.Windows.Forms.Cursors.Default
		Combo4.ForeColor = System.Drawing.SystemColors.WindowText
		Combo4.Items.AddRange(New Object(){"15", "30", "45", "60"})
		Combo4.Location = New System.Drawing.Point(216, 46)
		Combo4.Name = "Combo4"
		Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Combo4.Size = New System.Drawing.Size(41, 21)
		Combo4.TabIndex = 48
		Frame5.BackColor = System.Drawing.SystemColors.Control
		Frame5.Controls.Add(txtIntervalPracDoby)
		Frame5.Controls.Add(txtPlatenaPrestavka)
		Frame5.Controls.Add(txtPracUvazok)
		Frame5.Controls.Add(_chkMenit_4)
		Frame5.Controls.Add(_IntervalPD_0)
		Frame5.Controls.Add(_IntervalPD_1)
		Frame5.Controls.Add(_IntervalPD_2)
		Frame5.Controls.Add(Txtpoodracovani)
		Frame5.Controls.Add(txtneplatprest)
		Frame5.Controls.Add(txtdpoodpr)
		Frame5.Controls.Add(Label24)
		Frame5.Controls.Add(Label23)
		Frame5.Controls.Add(Label22)
		Frame5.Controls.Add(Label18)
		Frame5.Controls.Add(Label17)
		Frame5.Controls.Add(Label19)
		Frame5.Controls.Add(Lblpoodpracovani)
		Frame5.Controls.Add(Label20)
		Frame5.Controls.Add(Label21)
		Frame5.Controls.Add(Label26)
		Frame5.Controls.Add(Label27)
		Frame5.Controls.Add(ShapeContainer4)
		Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Frame5.Location = New System.Drawing.Point(-4992, 48)
		Frame5.Name = "Frame5"
		Frame5.Padding = New System.Windows.Forms.Padding(0)
		Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Frame5.Size = New System.Drawing.Size(281, 233)
		Frame5.TabIndex = 25
		Frame5.TabStop = False
		Frame5.Text = "Nastavenie úväzku"
		txtIntervalPracDoby.AcceptsReturn = True
		txtIntervalPracDoby.BackColor = System.Drawing.SystemColors.Window
		txtIntervalPracDoby.Cursor = System.Windows.Forms.Cursors.IBeam
		txtIntervalPracDoby.ForeColor = System.Drawing.SystemColors.WindowText
		txtIntervalPracDoby.Location = New System.Drawing.Point(248, 8)
		txtIntervalPracDoby.MaxLength = 0
		txtIntervalPracDoby.Name = "txtIntervalPracDoby"
		txtIntervalPracDoby.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtIntervalPracDoby.Size = New System.Drawing.Size(25, 20)
		txtIntervalPracDoby.TabIndex = 35
		txtIntervalPracDoby.Visible = False
		txtPlatenaPrestavka.AcceptsReturn = True
		txtPlatenaPrestavka.BackColor = System.Drawing.SystemColors.Window
		txtPlatenaPrestavka.Cursor = System.Windows.Forms.Cursors.IBeam
		txtPlatenaPrestavka.ForeColor = System.Drawing.SystemColors.WindowText
		txtPlatenaPrestavka.Location = New System.Drawing.Point(160, 88)
		txtPlatenaPrestavka.MaxLength = 0
		txtPlatenaPrestavka.Name = "txtPlatenaPrestavka"
		txtPlatenaPrestavka.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtPlatenaPrestavka.Size = New System.Drawing.Size(33, 20)
		txtPlatenaPrestavka.TabIndex = 34
		txtPracUvazok.AcceptsReturn = True
		txtPracUvazok.BackColor = System.Drawing.SystemColors.Window
		txtPracUvazok.Cursor = System.Windows.Forms.Cursors.IBeam
		txtPracUvazok.ForeColor = System.Drawing.SystemColors.WindowText
		txtPracUvazok.Location = New System.Drawing.Point(160, 24)
		txtPracUvazok.MaxLength = 0
		txtPracUvazok.Name = "txtPracUvazok"
		txtPracUvazok.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtPracUvazok.Size = New System.Drawing.Size(33, 20)
		txtPracUvazok.TabIndex = 33
		_chkMenit_4.BackColor = System.Drawing.SystemColors.Control
		_chkMenit_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		_chkMenit_4.Checked = True
		_chkMenit_4.CheckState = System.Windows.Forms.CheckState.Checked
		_chkMenit_4.Cursor = System.Windows.Forms.Cursors.Default
		_chkMenit_4.ForeColor = System.Drawing.SystemColors.ControlText
		chkMenit.SetIndex(_chkMenit_4, CType(4, Short))
		_chkMenit_4.Location = New System.Drawing.Point(216, 216)
		_chkMenit_4.Name = "_chkMenit_4"
		_chkMenit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkMenit_4.Size = New System.Drawing.Size(57, 14)
		_chkMenit_4.TabIndex = 32
		_chkMenit_4.Text = "Meniť"
		_chkMenit_4.UseVisualStyleBackColor = False
		_IntervalPD_0.BackColor = System.Drawing.SystemColors.Control
		_IntervalPD_0.Cursor = System.Windows.Forms.Cursors.Default
		_IntervalPD_0.ForeColor = System.Drawing.SystemColors.ControlText
		IntervalPD.SetIndex(_IntervalPD_0, CType(0, Short))
		_IntervalPD_0.Location = New System.Drawing.Point(160, 176)
		_IntervalPD_0.Name = "_IntervalPD_0"
		_IntervalPD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_IntervalPD_0.Size = New System.Drawing.Size(33, 17)
		_IntervalPD_0.TabIndex = 31
		_IntervalPD_0.TabStop = True
		_IntervalPD_0.Text = "1"
		_IntervalPD_0.UseVisualStyleBackColor = False
		_IntervalPD_1.BackColor = System.Drawing.SystemColors.Control
		_IntervalPD_1.Cursor = System.Windows.Forms.Cursors.Default
		_IntervalPD_1.ForeColor = System.Drawing.SystemColors.ControlText
		IntervalPD.SetIndex(_IntervalPD_1, CType(1, Short))
		_IntervalPD_1.Location = New System.Drawing.Point(200, 176)
		_IntervalPD_1.Name = "_IntervalPD_1"
		_IntervalPD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_IntervalPD_1.Size = New System.Drawing.Size(33, 17)
		_IntervalPD_1.TabIndex = 30
		_IntervalPD_1.TabStop = True
		_IntervalPD_1.Text = "15"
		_IntervalPD_1.UseVisualStyleBackColor = False
		_IntervalPD_2.BackColor = System.Drawing.SystemColors.Control
		_IntervalPD_2.Checked = True
		_IntervalPD_2.Cursor = System.Windows.Forms.Cursors.Default
		_IntervalPD_2.ForeColor = System.Drawing.SystemColors.ControlText
		IntervalPD.SetIndex(_IntervalPD_2, CType(2, Short))
		_IntervalPD_2.Location = New System.Drawing.Point(240, 176)
		_IntervalPD_2.Name = "_IntervalPD_2"
		_IntervalPD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_IntervalPD_2.Size = New System.Drawing.Size(33, 17)
		_IntervalPD_2.TabIndex = 29
		_IntervalPD_2.TabStop = True
		_IntervalPD_2.Text = "30"
		_IntervalPD_2.UseVisualStyleBackColor = False
		Txtpoodracovani.AcceptsReturn = True
		Txtpoodracovani.BackColor = System.Drawing.SystemColors.Window
		Txtpoodracovani.Cursor = System.Windows.Forms.Cursors.IBeam
		Txtpoodracovani.ForeColor = System.Drawing.SystemColors.WindowText
		Txtpoodracovani.Location = New System.Drawing.Point(160, 136)
		Txtpoodracovani.MaxLength = 0
		Txtpoodracovani.Name = "Txtpoodracovani"
		Txtpoodracovani.RightToLeft = System.Windows.Forms.RightToLeft.No
		Txtpoodracovani.Size = New System.Drawing.Size(33, 20)
		Txtpoodracovani.TabIndex = 28
		txtneplatprest.AcceptsReturn = True
		txtneplatprest.BackColor = System.Drawing.SystemColors.Window
		txtneplatprest.Cursor = System.Windows.Forms.Cursors.IBeam
		txtneplatprest.ForeColor = System.Drawing.SystemColors.WindowText
		txtneplatprest.Location = New System.Drawing.Point(160, 112)
		txtneplatprest.MaxLength = 0
		txtneplatprest.Name = "txtneplatprest"
		txtneplatprest.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtneplatprest.Size = New System.Drawing.Size(33, 20)
		txtneplatprest.TabIndex = 27
		txtdpoodpr.AcceptsReturn = True
		txtdpoodpr.BackColor = System.Drawing.SystemColors.Window
		txtdpoodpr.Cursor = System.Windows.Forms.Cursors.IBeam
		txtdpoodpr.ForeColor = System.Drawing.SystemColors.WindowText
		txtdpoodpr.Location = New System.Drawing.Point(160, 48)
		txtdpoodpr.MaxLength = 0
		txtdpoodpr.Name = "txtdpoodpr"
		txtdpoodpr.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtdpoodpr.Size = New System.Drawing.Size(33, 20)
		txtdpoodpr.TabIndex = 26
		Label24.AutoSize = True
		Label24.BackColor = System.Drawing.Color.Transparent
		Label24.Cursor = System.Windows.Forms.Cursors.Default
		Label24.ForeColor = System.Drawing.SystemColors.ControlText
	End Sub
#End Region 
End Class
