Partial Class Nastavenie_kodov
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Nastavenie_kodov))
        
        Me._SSTab1_TabPage2.Controls.Add(Me._Label17_1)
        Me._SSTab1_TabPage2.Controls.Add(Me._Label26_1)
        Me._SSTab1_TabPage2.Controls.Add(Me._Label8_1)
        Me._SSTab1_TabPage2.Controls.Add(Me._Frame5_0)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 25)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(825, 631)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "Neplatené voľno"
        Me._Label9_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label9_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_1.ForeColor = System.Drawing.Color.Blue
        Me.Label9.SetIndex(Me._Label9_1, CType(1, Short))
        Me._Label9_1.Location = New System.Drawing.Point(8, 32)
        Me._Label9_1.Name = "_Label9_1"
        Me._Label9_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_1.Size = New System.Drawing.Size(33, 17)
        Me._Label9_1.TabIndex = 257
        Me._Label17_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label17_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label17_1.ForeColor = System.Drawing.Color.Blue
        Me.Label17.SetIndex(Me._Label17_1, CType(1, Short))
        Me._Label17_1.Location = New System.Drawing.Point(124, 32)
        Me._Label17_1.Name = "_Label17_1"
        Me._Label17_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label17_1.Size = New System.Drawing.Size(169, 17)
        Me._Label17_1.TabIndex = 258
        Me._Label26_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label26_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label26_1.ForeColor = System.Drawing.Color.Blue
        Me.Label26.SetIndex(Me._Label26_1, CType(1, Short))
        Me._Label26_1.Location = New System.Drawing.Point(84, 32)
        Me._Label26_1.Name = "_Label26_1"
        Me._Label26_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label26_1.Size = New System.Drawing.Size(33, 17)
        Me._Label26_1.TabIndex = 259
        Me._Label8_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_1.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_1, CType(1, Short))
        Me._Label8_1.Location = New System.Drawing.Point(51, 32)
        Me._Label8_1.Name = "_Label8_1"
        Me._Label8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_1.Size = New System.Drawing.Size(25, 17)
        Me._Label8_1.TabIndex = 260
        Me._Frame5_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Frame5_0.Controls.Add(Me._Label8_5)
        Me._Frame5_0.Controls.Add(Me._Label26_5)
        Me._Frame5_0.Controls.Add(Me._Label17_5)
        Me._Frame5_0.Controls.Add(Me._Label9_5)
        Me._Frame5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_0, CType(0, Short))
        Me._Frame5_0.Location = New System.Drawing.Point(40, 32)
        Me._Frame5_0.Name = "_Frame5_0"
        Me._Frame5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_0.Size = New System.Drawing.Size(409, 609)
        Me._Frame5_0.TabIndex = 274
        Me._Label8_5.BackColor = System.Drawing.Color.Transparent
        Me._Label8_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_5.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_5, CType(5, Short))
        Me._Label8_5.Location = New System.Drawing.Point(51, 16)
        Me._Label8_5.Name = "_Label8_5"
        Me._Label8_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_5.Size = New System.Drawing.Size(25, 17)
        Me._Label8_5.TabIndex = 278
        Me._Label8_5.Text = "Dni"
        Me._Label26_5.BackColor = System.Drawing.Color.Transparent
        Me._Label26_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label26_5.ForeColor = System.Drawing.Color.Blue
        Me.Label26.SetIndex(Me._Label26_5, CType(5, Short))
        Me._Label26_5.Location = New System.Drawing.Point(80, 16)
        Me._Label26_5.Name = "_Label26_5"
        Me._Label26_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label26_5.Size = New System.Drawing.Size(33, 17)
        Me._Label26_5.TabIndex = 277
        Me._Label26_5.Text = "Export"
        Me._Label17_5.BackColor = System.Drawing.Color.Transparent
        Me._Label17_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label17_5.ForeColor = System.Drawing.Color.Blue
        Me.Label17.SetIndex(Me._Label17_5, CType(5, Short))
        Me._Label17_5.Location = New System.Drawing.Point(124, 16)
        Me._Label17_5.Name = "_Label17_5"
        Me._Label17_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label17_5.Size = New System.Drawing.Size(169, 17)
        Me._Label17_5.TabIndex = 276
        Me._Label17_5.Text = "Kód druhu práce a neprítomnosti"
        Me._Label9_5.BackColor = System.Drawing.Color.Transparent
        Me._Label9_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_5.ForeColor = System.Drawing.Color.Blue
        Me.Label9.SetIndex(Me._Label9_5, CType(5, Short))
        Me._Label9_5.Location = New System.Drawing.Point(8, 16)
        Me._Label9_5.Name = "_Label9_5"
        Me._Label9_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_5.Size = New System.Drawing.Size(33, 17)
        Me._Label9_5.TabIndex = 275
        Me._Label9_5.Text = "Hodiny"
        Me._SSTab1_TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._SSTab1_TabPage3.Controls.Add(Me._Frame5_1)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 25)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(825, 631)
        Me._SSTab1_TabPage3.TabIndex = 3
        Me._SSTab1_TabPage3.Text = "Platené voľno"
        Me._Frame5_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Frame5_1.Controls.Add(Me._Label9_2)
        Me._Frame5_1.Controls.Add(Me._Label17_2)
        Me._Frame5_1.Controls.Add(Me._Label26_2)
        Me._Frame5_1.Controls.Add(Me._Label8_2)
        Me._Frame5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_1, CType(1, Short))
        Me._Frame5_1.Location = New System.Drawing.Point(40, 32)
        Me._Frame5_1.Name = "_Frame5_1"
        Me._Frame5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_1.Size = New System.Drawing.Size(409, 609)
        Me._Frame5_1.TabIndex = 269
        Me._Label9_2.BackColor = System.Drawing.Color.Transparent
        Me._Label9_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_2.ForeColor = System.Drawing.Color.Blue
        Me.Label9.SetIndex(Me._Label9_2, CType(2, Short))
        Me._Label9_2.Location = New System.Drawing.Point(8, 16)
        Me._Label9_2.Name = "_Label9_2"
        Me._Label9_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_2.Size = New System.Drawing.Size(33, 17)
        Me._Label9_2.TabIndex = 273
        Me._Label9_2.Text = "Hodiny"
        Me._Label17_2.BackColor = System.Drawing.Color.Transparent
        Me._Label17_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label17_2.ForeColor = System.Drawing.Color.Blue
        Me.Label17.SetIndex(Me._Label17_2, CType(2, Short))
        Me._Label17_2.Location = New System.Drawing.Point(124, 16)
        Me._Label17_2.Name = "_Label17_2"
        Me._Label17_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label17_2.Size = New System.Drawing.Size(169, 17)
        Me._Label17_2.TabIndex = 272
        Me._Label17_2.Text = "Kód druhu práce a neprítomnosti"
        Me._Label26_2.BackColor = System.Drawing.Color.Transparent
        Me._Label26_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label26_2.ForeColor = System.Drawing.Color.Blue
        Me.Label26.SetIndex(Me._Label26_2, CType(2, Short))
        Me._Label26_2.Location = New System.Drawing.Point(84, 16)
        Me._Label26_2.Name = "_Label26_2"
        Me._Label26_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label26_2.Size = New System.Drawing.Size(33, 17)
        Me._Label26_2.TabIndex = 271
        Me._Label26_2.Text = "Export"
        Me._Label8_2.BackColor = System.Drawing.Color.Transparent
        Me._Label8_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_2.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_2, CType(2, Short))
        Me._Label8_2.Location = New System.Drawing.Point(51, 16)
        Me._Label8_2.Name = "_Label8_2"
        Me._Label8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_2.Size = New System.Drawing.Size(25, 17)
        Me._Label8_2.TabIndex = 270
        Me._Label8_2.Text = "Dni"
        Me._SSTab1_TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._SSTab1_TabPage4.Controls.Add(Me._Label9_3)
        Me._SSTab1_TabPage4.Controls.Add(Me._Label17_3)
        Me._SSTab1_TabPage4.Controls.Add(Me._Label26_3)
        Me._SSTab1_TabPage4.Controls.Add(Me._Label8_3)
        Me._SSTab1_TabPage4.Controls.Add(Me._Frame5_2)
        Me._SSTab1_TabPage4.Location = New System.Drawing.Point(4, 25)
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me._SSTab1_TabPage4.Size = New System.Drawing.Size(825, 631)
        Me._SSTab1_TabPage4.TabIndex = 4
        Me._SSTab1_TabPage4.Text = "Služobná cesta"
        Me._Label9_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label9_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_3.ForeColor = System.Drawing.Color.Blue
        Me.Label9.SetIndex(Me._Label9_3, CType(3, Short))
        Me._Label9_3.Location = New System.Drawing.Point(8, 32)
        Me._Label9_3.Name = "_Label9_3"
        Me._Label9_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_3.Size = New System.Drawing.Size(33, 17)
        Me._Label9_3.TabIndex = 261
        Me._Label17_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label17_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label17_3.ForeColor = System.Drawing.Color.Blue
        Me.Label17.SetIndex(Me._Label17_3, CType(3, Short))
        Me._Label17_3.Location = New System.Drawing.Point(124, 32)
        Me._Label17_3.Name = "_Label17_3"
        Me._Label17_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label17_3.Size = New System.Drawing.Size(169, 17)
        Me._Label17_3.TabIndex = 262
        Me._Label26_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label26_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label26_3.ForeColor = System.Drawing.Color.Blue
        Me.Label26.SetIndex(Me._Label26_3, CType(3, Short))
        Me._Label26_3.Location = New System.Drawing.Point(84, 32)
        Me._Label26_3.Name = "_Label26_3"
        Me._Label26_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label26_3.Size = New System.Drawing.Size(33, 17)
        Me._Label26_3.TabIndex = 263
        Me._Label8_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_3.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_3, CType(3, Short))
        Me._Label8_3.Location = New System.Drawing.Point(51, 32)
        Me._Label8_3.Name = "_Label8_3"
        Me._Label8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_3.Size = New System.Drawing.Size(25, 17)
        Me._Label8_3.TabIndex = 264
        Me._Frame5_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Frame5_2.Controls.Add(Me._Label8_6)
        Me._Frame5_2.Controls.Add(Me._Label26_6)
        Me._Frame5_2.Controls.Add(Me._Label17_6)
        Me._Frame5_2.Controls.Add(Me._Label9_6)
        Me._Frame5_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame5_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_2, CType(2, Short))
        Me._Frame5_2.Location = New System.Drawing.Point(48, 32)
        Me._Frame5_2.Name = "_Frame5_2"
        Me._Frame5_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_2.Size = New System.Drawing.Size(409, 609)
        Me._Frame5_2.TabIndex = 279
        Me._Label8_6.BackColor = System.Drawing.Color.Transparent
        Me._Label8_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_6.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_6, CType(6, Short))
        Me._Label8_6.Location = New System.Drawing.Point(51, 16)
        Me._Label8_6.Name = "_Label8_6"
        Me._Label8_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_6.Size = New System.Drawing.Size(25, 17)
        Me._Label8_6.TabIndex = 283
        Me._Label8_6.Text = "Dni"
        Me._Label26_6.BackColor = System.Drawing.Color.Transparent
        Me._Label26_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label26_6.ForeColor = System.Drawing.Color.Blue
        Me.Label26.SetIndex(Me._Label26_6, CType(6, Short))
        Me._Label26_6.Location = New System.Drawing.Point(84, 16)
        Me._Label26_6.Name = "_Label26_6"
        Me._Label26_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label26_6.Size = New System.Drawing.Size(33, 17)
        Me._Label26_6.TabIndex = 282
        Me._Label26_6.Text = "Export"
        Me._Label17_6.BackColor = System.Drawing.Color.Transparent
        Me._Label17_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label17_6.ForeColor = System.Drawing.Color.Blue
        Me.Label17.SetIndex(Me._Label17_6, CType(6, Short))
        Me._Label17_6.Location = New System.Drawing.Point(124, 16)
        Me._Label17_6.Name = "_Label17_6"
        Me._Label17_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label17_6.Size = New System.Drawing.Size(169, 17)
        Me._Label17_6.TabIndex = 281
        Me._Label17_6.Text = "Kód druhu práce a neprítomnosti"
        Me._Label9_6.BackColor = System.Drawing.Color.Transparent
        Me._Label9_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_6.ForeColor = System.Drawing.Color.Blue
        Me.Label9.SetIndex(Me._Label9_6, CType(6, Short))
        Me._Label9_6.Location = New System.Drawing.Point(8, 16)
        Me._Label9_6.Name = "_Label9_6"
        Me._Label9_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_6.Size = New System.Drawing.Size(33, 17)
        Me._Label9_6.TabIndex = 280
        Me._Label9_6.Text = "Hodiny"
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me._frame5_4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(825, 631)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Pracovne"
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(8, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(33, 17)
        Me.Label12.TabIndex = 261
        Me.Label12.Visible = False
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(124, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(169, 17)
        Me.Label13.TabIndex = 262
        Me.Label13.Visible = False
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(84, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(33, 17)
        Me.Label14.TabIndex = 263
        Me.Label14.Visible = False
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(51, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(25, 17)
        Me.Label15.TabIndex = 264
        Me.Label15.Visible = False
        Me._frame5_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._frame5_4.Controls.Add(Me.Label16)
        Me._frame5_4.Controls.Add(Me.Label19)
        Me._frame5_4.Controls.Add(Me.Label20)
        Me._frame5_4.Controls.Add(Me.Label21)
        Me._frame5_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame5.SetIndex(Me._frame5_4, CType(4, Short))
        Me._frame5_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frame5_4.Location = New System.Drawing.Point(48, 32)
        Me._frame5_4.Name = "_frame5_4"
        Me._frame5_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frame5_4.Size = New System.Drawing.Size(411, 609)
        Me._frame5_4.TabIndex = 279
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(51, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(25, 17)
        Me.Label16.TabIndex = 283
        Me.Label16.Text = "Dni"
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(84, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(33, 17)
        Me.Label19.TabIndex = 282
        Me.Label19.Text = "Export"
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(124, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(169, 17)
        Me.Label20.TabIndex = 281
        Me.Label20.Text = "Kód druhu práce a neprítomnosti"
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(8, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(33, 17)
        Me.Label21.TabIndex = 280
        Me.Label21.Text = "Hodiny"
        Me._SSTab1_TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._SSTab1_TabPage5.Controls.Add(Me._Frame5_3)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label8_4)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label26_4)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label17_4)
        Me._SSTab1_TabPage5.Controls.Add(Me._Label9_4)
        Me._SSTab1_TabPage5.Location = New System.Drawing.Point(4, 25)
        Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
        Me._SSTab1_TabPage5.Size = New System.Drawing.Size(825, 631)
        Me._SSTab1_TabPage5.TabIndex = 6
        Me._SSTab1_TabPage5.Text = "Prestávka"
        Me._Frame5_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Frame5_3.Controls.Add(Me._Label8_7)
        Me._Frame5_3.Controls.Add(Me._Label26_7)
        Me._Frame5_3.Controls.Add(Me._Label17_7)
        Me._Frame5_3.Controls.Add(Me._Label9_7)
        Me._Frame5_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame5_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_3, CType(3, Short))
        Me._Frame5_3.Location = New System.Drawing.Point(56, 32)
        Me._Frame5_3.Name = "_Frame5_3"
        Me._Frame5_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_3.Size = New System.Drawing.Size(409, 609)
        Me._Frame5_3.TabIndex = 284
        Me._Label8_7.BackColor = System.Drawing.Color.Transparent
        Me._Label8_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_7.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_7, CType(7, Short))
        Me._Label8_7.Location = New System.Drawing.Point(51, 16)
        Me._Label8_7.Name = "_Label8_7"
        Me._Label8_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_7.Size = New System.Drawing.Size(25, 17)
        Me._Label8_7.TabIndex = 288
        Me._Label8_7.Text = "Dni"
        Me._Label26_7.BackColor = System.Drawing.Color.Transparent
        Me._Label26_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label26_7.ForeColor = System.Drawing.Color.Blue
        Me.Label26.SetIndex(Me._Label26_7, CType(7, Short))
        Me._Label26_7.Location = New System.Drawing.Point(84, 16)
        Me._Label26_7.Name = "_Label26_7"
        Me._Label26_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label26_7.Size = New System.Drawing.Size(33, 17)
        Me._Label26_7.TabIndex = 287
        Me._Label26_7.Text = "Export"
        Me._Label17_7.BackColor = System.Drawing.Color.Transparent
        Me._Label17_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label17_7.ForeColor = System.Drawing.Color.Blue
        Me.Label17.SetIndex(Me._Label17_7, CType(7, Short))
        Me._Label17_7.Location = New System.Drawing.Point(124, 16)
        Me._Label17_7.Name = "_Label17_7"
        Me._Label17_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label17_7.Size = New System.Drawing.Size(169, 17)
        Me._Label17_7.TabIndex = 286
        Me._Label17_7.Text = "Kód druhu práce a neprítomnosti"
        Me._Label9_7.BackColor = System.Drawing.Color.Transparent
        Me._Label9_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_7.ForeColor = System.Drawing.Color.Blue
        Me.Label9.SetIndex(Me._Label9_7, CType(7, Short))
        Me._Label9_7.Location = New System.Drawing.Point(8, 16)
        Me._Label9_7.Name = "_Label9_7"
        Me._Label9_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_7.Size = New System.Drawing.Size(33, 17)
        Me._Label9_7.TabIndex = 285
        Me._Label9_7.Text = "Hodiny"
        Me._Label8_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label8_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_4.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_4, CType(4, Short))
        Me._Label8_4.Location = New System.Drawing.Point(51, 32)
        Me._Label8_4.Name = "_Label8_4"
        Me._Label8_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_4.Size = New System.Drawing.Size(25, 17)
        Me._Label8_4.TabIndex = 268
        Me._Label8_4.Visible = False
        Me._Label26_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label26_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label26_4.ForeColor = System.Drawing.Color.Blue
        Me.Label26.SetIndex(Me._Label26_4, CType(4, Short))
        Me._Label26_4.Location = New System.Drawing.Point(84, 32)
        Me._Label26_4.Name = "_Label26_4"
        Me._Label26_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label26_4.Size = New System.Drawing.Size(33, 17)
        Me._Label26_4.TabIndex = 267
        Me._Label17_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label17_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label17_4.ForeColor = System.Drawing.Color.Blue
        Me.Label17.SetIndex(Me._Label17_4, CType(4, Short))
        Me._Label17_4.Location = New System.Drawing.Point(124, 32)
        Me._Label17_4.Name = "_Label17_4"
        Me._Label17_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label17_4.Size = New System.Drawing.Size(169, 17)
        Me._Label17_4.TabIndex = 266
        Me._Label9_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label9_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label9_4.ForeColor = System.Drawing.Color.Blue
        Me.Label9.SetIndex(Me._Label9_4, CType(4, Short))
        Me._Label9_4.Location = New System.Drawing.Point(8, 32)
        Me._Label9_4.Name = "_Label9_4"
        Me._Label9_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label9_4.Size = New System.Drawing.Size(33, 17)
        Me._Label9_4.TabIndex = 265
        Me._Label9_4.Visible = False
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(40, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(33, 17)
        Me.Label7.TabIndex = 212
        Me.Label7.Text = "Export"
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(938, 672)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.Cmdzrus)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Label7)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Nastavenie_kodov"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavenie pre export do PaM"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Dochádzka.ResumeLayout(False)
        Me.Frame3a.ResumeLayout(False)
        Me.Frame3a.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me._Frame3_28.ResumeLayout(False)
        Me._Frame3_27.ResumeLayout(False)
        Me._Frame3_26.ResumeLayout(False)
        Me._Frame3_25.ResumeLayout(False)
        Me._Frame3_24.ResumeLayout(False)
        Me._Frame3_23.ResumeLayout(False)
        Me._Frame3_22.ResumeLayout(False)
        Me._Frame3_21.ResumeLayout(False)
        Me._Frame3_20.ResumeLayout(False)
        Me._Frame3_0.ResumeLayout(False)
        Me._Frame3_19.ResumeLayout(False)
        Me._Frame3_1.ResumeLayout(False)
        Me._Frame3_3.ResumeLayout(False)
        Me._Frame3_4.ResumeLayout(False)
        Me._Frame3_5.ResumeLayout(False)
        Me._Frame3_7.ResumeLayout(False)
        Me._Frame3_8.ResumeLayout(False)
        Me._Frame3_9.ResumeLayout(False)
        Me._Frame3_10.ResumeLayout(False)
        Me._Frame3_11.ResumeLayout(False)
        Me._Frame3_12.ResumeLayout(False)
        Me._Frame3_13.ResumeLayout(False)
        Me._Frame3_14.ResumeLayout(False)
        Me._Frame3_15.ResumeLayout(False)
        Me._Frame3_16.ResumeLayout(False)
        Me._Frame3_17.ResumeLayout(False)
        Me._Frame3_18.ResumeLayout(False)
        Me._Frame3_6.ResumeLayout(False)
        Me._Frame3_2.ResumeLayout(False)
        Me.Príplatky.ResumeLayout(False)
        Me.Príplatky.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me._Frame5_0.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me._Frame5_1.ResumeLayout(False)
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me._Frame5_2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me._frame5_4.ResumeLayout(False)
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me._Frame5_3.ResumeLayout(False)
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Combo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Combo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
