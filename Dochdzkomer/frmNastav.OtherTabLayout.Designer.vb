Partial Class frmNastav
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(16, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 197
        Me.Label20.Text = "Neplatená prestavka"
        Me.Lblpoodpracovani.AutoSize = True
        Me.Lblpoodpracovani.BackColor = System.Drawing.Color.Transparent
        Me.Lblpoodpracovani.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblpoodpracovani.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lblpoodpracovani.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblpoodpracovani.Location = New System.Drawing.Point(16, 69)
        Me.Lblpoodpracovani.Name = "Lblpoodpracovani"
        Me.Lblpoodpracovani.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblpoodpracovani.Size = New System.Drawing.Size(171, 13)
        Me.Lblpoodpracovani.TabIndex = 196
        Me.Lblpoodpracovani.Text = "Prestávku odrátať po odpracovaní"
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(231, 69)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(28, 13)
        Me.Label19.TabIndex = 195
        Me.Label19.Text = "hod."
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(231, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 194
        Me.Label6.Text = "hod."
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 193
        Me.Label2.Text = "Prestávka"
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label17.Location = New System.Drawing.Point(224, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 192
        Me.Label17.Text = "Do:"
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label16.Location = New System.Drawing.Point(168, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 191
        Me.Label16.Text = "Od:"
        Me.ShapeContainer7.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer7.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer7.Name = "ShapeContainer7"
        Me.ShapeContainer7.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape8})
        Me.ShapeContainer7.Size = New System.Drawing.Size(298, 200)
        Me.ShapeContainer7.TabIndex = 199
        Me.ShapeContainer7.TabStop = False
        Me.LineShape8.BorderColor = System.Drawing.SystemColors.Window
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.X1 = 291
        Me.LineShape8.X2 = 5
        Me.LineShape8.Y1 = 173
        Me.LineShape8.Y2 = 173
        Me.fraPocitaniePriplatkov.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.fraPocitaniePriplatkov.Controls.Add(Me.mebNocnaDo)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.mebNocnaOd)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.mebPoobednajsiaDo)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.mebPoobednajsiaOd)
        Me.fraPocitaniePriplatkov.Controls.Add(Me._chkMenit_1)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Check1)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Check2)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Check3)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Check6)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Check7)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Check8)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Check10)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Label15)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.Label14)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.chkPoobednajsia)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.chkNocna)
        Me.fraPocitaniePriplatkov.Controls.Add(Me.ShapeContainer8)
        Me.fraPocitaniePriplatkov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPocitaniePriplatkov.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPocitaniePriplatkov.Location = New System.Drawing.Point(16, 5)
        Me.fraPocitaniePriplatkov.Name = "fraPocitaniePriplatkov"
        Me.fraPocitaniePriplatkov.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPocitaniePriplatkov.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPocitaniePriplatkov.Size = New System.Drawing.Size(298, 197)
        Me.fraPocitaniePriplatkov.TabIndex = 163
        Me.fraPocitaniePriplatkov.TabStop = False
        Me.fraPocitaniePriplatkov.Text = " Počítanie príplatkov "
        Me.mebNocnaDo.AcceptsReturn = True
        Me.mebNocnaDo.BackColor = System.Drawing.SystemColors.Window
        Me.mebNocnaDo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.mebNocnaDo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mebNocnaDo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebNocnaDo.Location = New System.Drawing.Point(200, 48)
        Me.mebNocnaDo.MaxLength = 0
        Me.mebNocnaDo.Name = "mebNocnaDo"
        Me.mebNocnaDo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mebNocnaDo.Size = New System.Drawing.Size(41, 20)
        Me.mebNocnaDo.TabIndex = 116
        Me.mebNocnaDo.Text = "  :  "
        Me.mebNocnaOd.AcceptsReturn = True
        Me.mebNocnaOd.BackColor = System.Drawing.SystemColors.Window
        Me.mebNocnaOd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.mebNocnaOd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mebNocnaOd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebNocnaOd.Location = New System.Drawing.Point(152, 48)
        Me.mebNocnaOd.MaxLength = 0
        Me.mebNocnaOd.Name = "mebNocnaOd"
        Me.mebNocnaOd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mebNocnaOd.Size = New System.Drawing.Size(41, 20)
        Me.mebNocnaOd.TabIndex = 115
        Me.mebNocnaOd.Text = "  :  "
        Me.mebPoobednajsiaDo.AcceptsReturn = True
        Me.mebPoobednajsiaDo.BackColor = System.Drawing.SystemColors.Window
        Me.mebPoobednajsiaDo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.mebPoobednajsiaDo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mebPoobednajsiaDo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebPoobednajsiaDo.Location = New System.Drawing.Point(200, 24)
        Me.mebPoobednajsiaDo.MaxLength = 0
        Me.mebPoobednajsiaDo.Name = "mebPoobednajsiaDo"
        Me.mebPoobednajsiaDo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mebPoobednajsiaDo.Size = New System.Drawing.Size(41, 20)
        Me.mebPoobednajsiaDo.TabIndex = 114
        Me.mebPoobednajsiaDo.Text = "  :  "
        Me.mebPoobednajsiaOd.AcceptsReturn = True
        Me.mebPoobednajsiaOd.BackColor = System.Drawing.SystemColors.Window
        Me.mebPoobednajsiaOd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.mebPoobednajsiaOd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mebPoobednajsiaOd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebPoobednajsiaOd.Location = New System.Drawing.Point(152, 24)
        Me.mebPoobednajsiaOd.MaxLength = 0
        Me.mebPoobednajsiaOd.Name = "mebPoobednajsiaOd"
        Me.mebPoobednajsiaOd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mebPoobednajsiaOd.Size = New System.Drawing.Size(41, 20)
        Me.mebPoobednajsiaOd.TabIndex = 113
        Me.mebPoobednajsiaOd.Text = "  :  "
        Me._chkMenit_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._chkMenit_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_1.Checked = True
        Me._chkMenit_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._chkMenit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(_chkMenit_1, CType(1, Short))
        Me._chkMenit_1.Location = New System.Drawing.Point(226, 177)
        Me._chkMenit_1.Name = "_chkMenit_1"
        Me._chkMenit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_1.Size = New System.Drawing.Size(66, 18)
        Me._chkMenit_1.TabIndex = 123
        Me._chkMenit_1.Text = "Meniť"
        Me._chkMenit_1.UseVisualStyleBackColor = False
        Me.Check1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(16, 88)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(257, 17)
        Me.Check1.TabIndex = 118
        Me.Check1.Text = "Počítať štátny sviatok do fondu prac. času "
        Me.Check1.UseVisualStyleBackColor = False
        Me.Check2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(16, 104)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(249, 17)
        Me.Check2.TabIndex = 119
        Me.Check2.Text = "Preplatiť neodpracovaný platený sviatok"
        Me.Check2.UseVisualStyleBackColor = False
        Me.Check3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(16, 120)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(257, 17)
        Me.Check3.TabIndex = 120
        Me.Check3.Text = "Ak je práca v ŠS  menej ako fond doplniť ŠS"
        Me.Check3.UseVisualStyleBackColor = False
        Me.Check6.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check6.Location = New System.Drawing.Point(16, 136)
        Me.Check6.Name = "Check6"
        Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check6.Size = New System.Drawing.Size(257, 17)
        Me.Check6.TabIndex = 121
        Me.Check6.Text = "Príplatky za So, Ne, DDPP, ŠS rátať reálne"
        Me.Check6.UseVisualStyleBackColor = False
        Me.Check7.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check7.Location = New System.Drawing.Point(16, 168)
        Me.Check7.Name = "Check7"
        Me.Check7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check7.Size = New System.Drawing.Size(169, 17)
        Me.Check7.TabIndex = 164
        Me.Check7.Text = "Zarátať NV do odpracovaného"
        Me.Check7.UseVisualStyleBackColor = False
        Me.Check7.Visible = False
        Me.Check8.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check8.Location = New System.Drawing.Point(16, 150)
        Me.Check8.Name = "Check8"
        Me.Check8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check8.Size = New System.Drawing.Size(276, 22)
        Me.Check8.TabIndex = 122
        Me.Check8.Text = "Rátať fond prac.času podľa nastavenia prac. dní"
        Me.Check8.UseVisualStyleBackColor = False
        Me.Check10.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check10.Location = New System.Drawing.Point(16, 72)
        Me.Check10.Name = "Check10"
        Me.Check10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check10.Size = New System.Drawing.Size(257, 17)
        Me.Check10.TabIndex = 117
        Me.Check10.Text = "Príplatky za prácu  rátať individuálne"
        Me.Check10.UseVisualStyleBackColor = False
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label15.Location = New System.Drawing.Point(208, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 168
        Me.Label15.Text = "Do:"
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label14.Location = New System.Drawing.Point(160, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 167
        Me.Label14.Text = "Od:"
        Me.chkPoobednajsia.BackColor = System.Drawing.Color.Transparent
        Me.chkPoobednajsia.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPoobednajsia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPoobednajsia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPoobednajsia.Location = New System.Drawing.Point(72, 26)
        Me.chkPoobednajsia.Name = "chkPoobednajsia"
        Me.chkPoobednajsia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPoobednajsia.Size = New System.Drawing.Size(73, 17)
        Me.chkPoobednajsia.TabIndex = 166
        Me.chkPoobednajsia.Text = "Poobedňajšia"
        Me.chkNocna.BackColor = System.Drawing.Color.Transparent
        Me.chkNocna.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNocna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkNocna.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNocna.Location = New System.Drawing.Point(72, 50)
        Me.chkNocna.Name = "chkNocna"
        Me.chkNocna.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNocna.Size = New System.Drawing.Size(73, 17)
        Me.chkNocna.TabIndex = 165
        Me.chkNocna.Text = "Nočná"
        Me.ShapeContainer8.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer8.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer8.Name = "ShapeContainer8"
        Me.ShapeContainer8.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape10})
        Me.ShapeContainer8.Size = New System.Drawing.Size(298, 184)
        Me.ShapeContainer8.TabIndex = 169
        Me.ShapeContainer8.TabStop = False
        Me.LineShape10.BorderColor = System.Drawing.SystemColors.Window
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.X1 = 293
        Me.LineShape10.X2 = 7
        Me.LineShape10.Y1 = 161
        Me.LineShape10.Y2 = 162
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Frame3.Controls.Add(Me._chkMenit_5)
        Me.Frame3.Controls.Add(Me.chkPovolenyPred)
        Me.Frame3.Controls.Add(Me.chkAutoSumar)
        Me.Frame3.Controls.Add(Me.chkPovolenyNadcas)
        Me.Frame3.Controls.Add(Me.Combo1)
        Me.Frame3.Controls.Add(Me.Combo4)
        Me.Frame3.Controls.Add(Me.ShapeContainer10)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(16, 271)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(298, 92)
        Me.Frame3.TabIndex = 169
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Pre vyhodnotenie dochádzky"
        Me._chkMenit_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._chkMenit_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_5.Checked = True
        Me._chkMenit_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._chkMenit_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(_chkMenit_5, CType(5, Short))
        Me._chkMenit_5.Location = New System.Drawing.Point(226, 73)
        Me._chkMenit_5.Name = "_chkMenit_5"
        Me._chkMenit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_5.Size = New System.Drawing.Size(66, 18)
        Me._chkMenit_5.TabIndex = 130
        Me._chkMenit_5.Text = "Meniť"
        Me._chkMenit_5.UseVisualStyleBackColor = False
        Me.chkPovolenyPred.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.chkPovolenyPred.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPovolenyPred.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPovolenyPred.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPovolenyPred.Location = New System.Drawing.Point(16, 24)
        Me.chkPovolenyPred.Name = "chkPovolenyPred"
        Me.chkPovolenyPred.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPovolenyPred.Size = New System.Drawing.Size(201, 20)
        Me.chkPovolenyPred.TabIndex = 126
        Me.chkPovolenyPred.Text = "Povolený nadčas pred smenou min."
        Me.chkPovolenyPred.UseVisualStyleBackColor = False
        Me.chkAutoSumar.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.chkAutoSumar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoSumar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkAutoSumar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoSumar.Location = New System.Drawing.Point(16, 72)
        Me.chkAutoSumar.Name = "chkAutoSumar"
        Me.chkAutoSumar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoSumar.Size = New System.Drawing.Size(185, 17)
        Me.chkAutoSumar.TabIndex = 170
        Me.chkAutoSumar.Text = "Automatický sumár nadčas-náhradné voľno"
        Me.chkAutoSumar.UseVisualStyleBackColor = False
        Me.chkAutoSumar.Visible = False
        Me.chkPovolenyNadcas.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.chkPovolenyNadcas.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPovolenyNadcas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPovolenyNadcas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPovolenyNadcas.Location = New System.Drawing.Point(16, 48)
        Me.chkPovolenyNadcas.Name = "chkPovolenyNadcas"
        Me.chkPovolenyNadcas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPovolenyNadcas.Size = New System.Drawing.Size(201, 18)
        Me.chkPovolenyNadcas.TabIndex = 128
        Me.chkPovolenyNadcas.Text = "Povolený nadčas po smene min."
        Me.chkPovolenyNadcas.UseVisualStyleBackColor = False
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Items.AddRange(New Object() {"15", "30", "45", "60"})
        Me.Combo1.Location = New System.Drawing.Point(216, 20)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(41, 21)
        Me.Combo1.TabIndex = 127
        Me.Combo4.BackColor = System.Drawing.SystemColors.Window
        Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo4.Items.AddRange(New Object() {"15", "30", "45", "60"})
        Me.Combo4.Location = New System.Drawing.Point(216, 45)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo4.Size = New System.Drawing.Size(41, 21)
        Me.Combo4.TabIndex = 129
        Me.ShapeContainer10.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer10.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer10.Name = "ShapeContainer10"
        Me.ShapeContainer10.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape14})
        Me.ShapeContainer10.Size = New System.Drawing.Size(298, 79)
        Me.ShapeContainer10.TabIndex = 171
        Me.ShapeContainer10.TabStop = False
        Me.LineShape14.BorderColor = System.Drawing.SystemColors.Window
        Me.LineShape14.Name = "LineShape14"
        Me.LineShape14.X1 = 291
        Me.LineShape14.X2 = 5
        Me.LineShape14.Y1 = 58
        Me.LineShape14.Y2 = 59
        Me.fraOstatne.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.fraOstatne.Controls.Add(Me._chkMenit_6)
        Me.fraOstatne.Controls.Add(Me._optPriNedodPracDoby_3)
        Me.fraOstatne.Controls.Add(Me._optPriNedodPracDoby_2)
        Me.fraOstatne.Controls.Add(Me._optPriNedodPracDoby_1)
        Me.fraOstatne.Controls.Add(Me._optPriNedodPracDoby_0)
        Me.fraOstatne.Controls.Add(Me.Check4)
        Me.fraOstatne.Controls.Add(Me.Check5)
        Me.fraOstatne.Controls.Add(Me.Check9)
        Me.fraOstatne.Controls.Add(Me.ShapeContainer11)
        Me.fraOstatne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraOstatne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOstatne.Location = New System.Drawing.Point(16, 366)
        Me.fraOstatne.Name = "fraOstatne"
        Me.fraOstatne.Padding = New System.Windows.Forms.Padding(0)
        Me.fraOstatne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOstatne.Size = New System.Drawing.Size(298, 147)
        Me.fraOstatne.TabIndex = 171
        Me.fraOstatne.TabStop = False
        Me.fraOstatne.Text = " Pri nedodržaní pracovnej doby prideliť: "
        Me._chkMenit_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._chkMenit_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_6.Checked = True
        Me._chkMenit_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._chkMenit_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(_chkMenit_6, CType(6, Short))
        Me._chkMenit_6.Location = New System.Drawing.Point(226, 128)
        Me._chkMenit_6.Name = "_chkMenit_6"
        Me._chkMenit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_6.Size = New System.Drawing.Size(66, 18)
        Me._chkMenit_6.TabIndex = 137
        Me._chkMenit_6.Text = "Meniť"
        Me._chkMenit_6.UseVisualStyleBackColor = False
        Me._optPriNedodPracDoby_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._optPriNedodPracDoby_3.Checked = True
        Me._optPriNedodPracDoby_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPriNedodPracDoby_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._optPriNedodPracDoby_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPriNedodPracDoby.SetIndex(_optPriNedodPracDoby_3, CType(3, Short))
        Me._optPriNedodPracDoby_3.Location = New System.Drawing.Point(16, 16)
        Me._optPriNedodPracDoby_3.Name = "_optPriNedodPracDoby_3"
        Me._optPriNedodPracDoby_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPriNedodPracDoby_3.Size = New System.Drawing.Size(145, 17)
        Me._optPriNedodPracDoby_3.TabIndex = 131
        Me._optPriNedodPracDoby_3.TabStop = True
        Me._optPriNedodPracDoby_3.Text = "Nič"
        Me._optPriNedodPracDoby_3.UseVisualStyleBackColor = False
        Me._optPriNedodPracDoby_3.Visible = False
        Me._optPriNedodPracDoby_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._optPriNedodPracDoby_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPriNedodPracDoby_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._optPriNedodPracDoby_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPriNedodPracDoby.SetIndex(_optPriNedodPracDoby_2, CType(2, Short))
        Me._optPriNedodPracDoby_2.Location = New System.Drawing.Point(16, 56)
        Me._optPriNedodPracDoby_2.Name = "_optPriNedodPracDoby_2"
        Me._optPriNedodPracDoby_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPriNedodPracDoby_2.Size = New System.Drawing.Size(145, 17)
        Me._optPriNedodPracDoby_2.TabIndex = 133
        Me._optPriNedodPracDoby_2.TabStop = True
        Me._optPriNedodPracDoby_2.Text = "Náhradné voľno"
        Me._optPriNedodPracDoby_2.UseVisualStyleBackColor = False
        Me._optPriNedodPracDoby_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._optPriNedodPracDoby_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPriNedodPracDoby_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._optPriNedodPracDoby_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPriNedodPracDoby.SetIndex(_optPriNedodPracDoby_1, CType(1, Short))
        Me._optPriNedodPracDoby_1.Location = New System.Drawing.Point(16, 40)
        Me._optPriNedodPracDoby_1.Name = "_optPriNedodPracDoby_1"
        Me._optPriNedodPracDoby_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPriNedodPracDoby_1.Size = New System.Drawing.Size(201, 17)
        Me._optPriNedodPracDoby_1.TabIndex = 132
        Me._optPriNedodPracDoby_1.TabStop = True
        Me._optPriNedodPracDoby_1.Text = "Absencia"
        Me._optPriNedodPracDoby_1.UseVisualStyleBackColor = False
        Me._optPriNedodPracDoby_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._optPriNedodPracDoby_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPriNedodPracDoby_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._optPriNedodPracDoby_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPriNedodPracDoby.SetIndex(_optPriNedodPracDoby_0, CType(0, Short))
        Me._optPriNedodPracDoby_0.Location = New System.Drawing.Point(16, 24)
        Me._optPriNedodPracDoby_0.Name = "_optPriNedodPracDoby_0"
        Me._optPriNedodPracDoby_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPriNedodPracDoby_0.Size = New System.Drawing.Size(201, 17)
        Me._optPriNedodPracDoby_0.TabIndex = 172
        Me._optPriNedodPracDoby_0.TabStop = True
        Me._optPriNedodPracDoby_0.Text = "Neplatené voľno "
        Me._optPriNedodPracDoby_0.UseVisualStyleBackColor = False
        Me.Check4.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check4.Location = New System.Drawing.Point(16, 88)
        Me.Check4.Name = "Check4"
        Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check4.Size = New System.Drawing.Size(257, 17)
        Me.Check4.TabIndex = 135
        Me.Check4.Text = "Ignorovať deň pracovného pokoja"
        Me.Check4.UseVisualStyleBackColor = False
        Me.Check5.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check5.Location = New System.Drawing.Point(16, 104)
        Me.Check5.Name = "Check5"
        Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check5.Size = New System.Drawing.Size(257, 17)
        Me.Check5.TabIndex = 136
        Me.Check5.Text = "Dopĺňať PN, OČR, Dov."
        Me.Check5.UseVisualStyleBackColor = False
        Me.Check9.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Check9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check9.Location = New System.Drawing.Point(16, 72)
        Me.Check9.Name = "Check9"
        Me.Check9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check9.Size = New System.Drawing.Size(257, 17)
        Me.Check9.TabIndex = 134
        Me.Check9.Text = "Dopĺňať PN, PN 2, PN 3 podľa kalendár. dní"
        Me.Check9.UseVisualStyleBackColor = False
        Me.ShapeContainer11.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer11.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer11.Name = "ShapeContainer11"
        Me.ShapeContainer11.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape16})
        Me.ShapeContainer11.Size = New System.Drawing.Size(298, 134)
        Me.ShapeContainer11.TabIndex = 173
        Me.ShapeContainer11.TabStop = False
        Me.LineShape16.BorderColor = System.Drawing.SystemColors.Window
        Me.LineShape16.Name = "LineShape16"
        Me.LineShape16.X1 = 293
        Me.LineShape16.X2 = 7
        Me.LineShape16.Y1 = 111
        Me.LineShape16.Y2 = 111
        Me.Frame6.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Frame6.Controls.Add(Me.Text8)
        Me.Frame6.Controls.Add(Me._chkMenit_9)
        Me.Frame6.Controls.Add(Me.Label51)
        Me.Frame6.Controls.Add(Me.Label50)
        Me.Frame6.Controls.Add(Me.ShapeContainer9)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(16, 208)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(298, 60)
        Me.Frame6.TabIndex = 210
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Pre vyhodnotenie dovolenky"
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.SystemColors.Window
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.Location = New System.Drawing.Point(192, 16)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text8.Size = New System.Drawing.Size(33, 20)
        Me.Text8.TabIndex = 124
        Me._chkMenit_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me._chkMenit_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_9.Checked = True
        Me._chkMenit_9.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._chkMenit_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(_chkMenit_9, CType(9, Short))
        Me._chkMenit_9.Location = New System.Drawing.Point(226, 41)
        Me._chkMenit_9.Name = "_chkMenit_9"
        Me._chkMenit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_9.Size = New System.Drawing.Size(66, 18)
        Me._chkMenit_9.TabIndex = 125
        Me._chkMenit_9.Text = "Meniť"
        Me._chkMenit_9.UseVisualStyleBackColor = False
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(40, 20)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(108, 13)
        Me.Label51.TabIndex = 212
        Me.Label51.Text = "Dovolenka minimálne"
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(232, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(28, 13)
        Me.Label50.TabIndex = 211
        Me.Label50.Text = "hod."
        Me.ShapeContainer9.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer9.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer9.Name = "ShapeContainer9"
        Me.ShapeContainer9.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape12})
        Me.ShapeContainer9.Size = New System.Drawing.Size(298, 47)
        Me.ShapeContainer9.TabIndex = 213
        Me.ShapeContainer9.TabStop = False
        Me.LineShape12.BorderColor = System.Drawing.SystemColors.Window
        Me.LineShape12.Name = "LineShape12"
        Me.LineShape12.X1 = 292
        Me.LineShape12.X2 = 6
        Me.LineShape12.Y1 = 26
        Me.LineShape12.Y2 = 28
        Me.fraPersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fraPersons.Controls.Add(Me.TreeView1)
        Me.fraPersons.Controls.Add(Me.lstPersons)
        Me.fraPersons.Controls.Add(Me.chkVsetci)
        Me.fraPersons.Controls.Add(Me.txtSearch)
        Me.fraPersons.Controls.Add(Me.Label3)
        Me.fraPersons.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.fraPersons.Location = New System.Drawing.Point(16, 8)
        Me.fraPersons.Name = "fraPersons"
        Me.fraPersons.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPersons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPersons.Size = New System.Drawing.Size(369, 556)
        Me.fraPersons.TabIndex = 0
        Me.fraPersons.TabStop = False
        Me.fraPersons.Text = " Zamestnanci "
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(8, 40)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(193, 484)
        Me.TreeView1.TabIndex = 209
        Me.lstPersons.BackColor = System.Drawing.SystemColors.Window
        Me.lstPersons.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstPersons.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstPersons.Location = New System.Drawing.Point(208, 40)
        Me.lstPersons.Name = "lstPersons"
        Me.lstPersons.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
#End Region
End Class
