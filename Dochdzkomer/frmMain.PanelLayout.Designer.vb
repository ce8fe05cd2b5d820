Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Combo3.BackColor = System.Drawing.SystemColors.Window
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Items.AddRange(New Object() {"1. Smena", "2. Smena", "3. Smena"})
        Me.Combo3.Location = New System.Drawing.Point(132, 105)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Size = New System.Drawing.Size(65, 21)
        Me.Combo3.TabIndex = 41
        Me.Combo3.Text = "Combo3"
        Me.Combo3.Visible = False
        Me.dbgDoch.Location = New System.Drawing.Point(0, 0)
        Me.dbgDoch.Name = "dbgDoch"
        Me.dbgDoch.OcxState = CType(resources.GetObject("dbgDoch.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dbgDoch.Size = New System.Drawing.Size(289, 57)
        Me.dbgDoch.TabIndex = 38
        Me._cmdFull_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdFull_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFull_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFull.SetIndex(Me._cmdFull_1, CType(1, Short))
        Me._cmdFull_1.Location = New System.Drawing.Point(8, 13)
        Me._cmdFull_1.Name = "_cmdFull_1"
        Me._cmdFull_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFull_1.Size = New System.Drawing.Size(17, 25)
        Me._cmdFull_1.TabIndex = 25
        Me._cmdFull_1.Text = ">"
        Me._cmdFull_1.UseVisualStyleBackColor = False
        Me._cmdFull_1.Visible = False
        Me.Toolbar1.BackgroundImage = My.Resources.Resources.skuska
        Me.Toolbar1.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar1.ImageList = Me.imlPersons1
        Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Toolbar1_Button1, Me._Toolbar1_Button2, Me._Toolbar1_Button3, Me._Toolbar1_Button4, Me._Toolbar1_Button5, Me._Toolbar1_Button6})
        Me.Toolbar1.Location = New System.Drawing.Point(39, 13)
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.Size = New System.Drawing.Size(189, 25)
        Me.Toolbar1.TabIndex = 24
        Me.imlPersons1.ImageStream = CType(resources.GetObject("imlPersons1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlPersons1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlPersons1.Images.SetKeyName(0, "IMG1")
        Me.imlPersons1.Images.SetKeyName(1, "IMG2")
        Me.imlPersons1.Images.SetKeyName(2, "IMG3")
        Me.imlPersons1.Images.SetKeyName(3, "IMG4")
        Me.imlPersons1.Images.SetKeyName(4, "IMG5")
        Me.imlPersons1.Images.SetKeyName(5, "")
        Me.imlPersons1.Images.SetKeyName(6, "")
        Me.imlPersons1.Images.SetKeyName(7, "IMG8")
        Me.imlPersons1.Images.SetKeyName(8, "IMG9")
        Me.imlPersons1.Images.SetKeyName(9, "")
        Me.imlPersons1.Images.SetKeyName(10, "")
        Me.imlPersons1.Images.SetKeyName(11, "")
        Me.imlPersons1.Images.SetKeyName(12, "")
        Me.imlPersons1.Images.SetKeyName(13, "")
        Me.imlPersons1.Images.SetKeyName(14, "")
        Me._Toolbar1_Button1.AutoSize = False
        Me._Toolbar1_Button1.Name = "_Toolbar1_Button1"
        Me._Toolbar1_Button1.Size = New System.Drawing.Size(0, 22)
        Me._Toolbar1_Button1.Visible = False
        Me._Toolbar1_Button2.AutoSize = False
        Me._Toolbar1_Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me._Toolbar1_Button2.Image = CType(resources.GetObject("_Toolbar1_Button2.Image"), System.Drawing.Image)
        Me._Toolbar1_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar1_Button2.Name = "_Toolbar1_Button2"
        Me._Toolbar1_Button2.Size = New System.Drawing.Size(62, 22)
        Me._Toolbar1_Button2.Text = "Oprav "
        Me._Toolbar1_Button2.ToolTipText = "Oprav záznam"
        Me._Toolbar1_Button3.AutoSize = False
        Me._Toolbar1_Button3.Name = "_Toolbar1_Button3"
        Me._Toolbar1_Button3.Size = New System.Drawing.Size(0, 22)
        Me._Toolbar1_Button4.AutoSize = False
        Me._Toolbar1_Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me._Toolbar1_Button4.Image = CType(resources.GetObject("_Toolbar1_Button4.Image"), System.Drawing.Image)
        Me._Toolbar1_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar1_Button4.Name = "_Toolbar1_Button4"
        Me._Toolbar1_Button4.Size = New System.Drawing.Size(62, 22)
        Me._Toolbar1_Button4.Text = "Vlož "
        Me._Toolbar1_Button4.ToolTipText = "Vlož záznam "
        Me._Toolbar1_Button5.AutoSize = False
        Me._Toolbar1_Button5.Name = "_Toolbar1_Button5"
        Me._Toolbar1_Button5.Size = New System.Drawing.Size(0, 22)
        Me._Toolbar1_Button6.AutoSize = False
        Me._Toolbar1_Button6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me._Toolbar1_Button6.Image = CType(resources.GetObject("_Toolbar1_Button6.Image"), System.Drawing.Image)
        Me._Toolbar1_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar1_Button6.Name = "_Toolbar1_Button6"
        Me._Toolbar1_Button6.Size = New System.Drawing.Size(62, 22)
        Me._Toolbar1_Button6.Text = "Vymaž "
        Me._Toolbar1_Button6.ToolTipText = "Vymaž riadok"
        Me._cmdFull_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdFull_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFull_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFull.SetIndex(Me._cmdFull_0, CType(0, Short))
        Me._cmdFull_0.Location = New System.Drawing.Point(8, 13)
        Me._cmdFull_0.Name = "_cmdFull_0"
        Me._cmdFull_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFull_0.Size = New System.Drawing.Size(17, 25)
        Me._cmdFull_0.TabIndex = 20
        Me._cmdFull_0.Text = "<"
        Me._cmdFull_0.UseVisualStyleBackColor = False
        Me.cmdCloseDoch.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.cmdCloseDoch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCloseDoch.Enabled = False
        Me.cmdCloseDoch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCloseDoch.Image = CType(resources.GetObject("cmdCloseDoch.Image"), System.Drawing.Image)
        Me.cmdCloseDoch.Location = New System.Drawing.Point(280, 56)
        Me.cmdCloseDoch.Name = "cmdCloseDoch"
        Me.cmdCloseDoch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCloseDoch.Size = New System.Drawing.Size(16, 16)
        Me.cmdCloseDoch.TabIndex = 14
        Me.cmdCloseDoch.TabStop = False
        Me.cmdCloseDoch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCloseDoch.UseVisualStyleBackColor = False
        Me.Toolbar2.BackgroundImage = My.Resources.Resources.skuska
        Me.Toolbar2.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar2.ImageList = Me.imlPersons1
        Me.Toolbar2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Toolbar2_Button1, Me._Toolbar2_Button2, Me._Toolbar2_Button3, Me._Toolbar2_Button4})
        Me.Toolbar2.Location = New System.Drawing.Point(199, 13)
        Me.Toolbar2.Name = "Toolbar2"
        Me.Toolbar2.Size = New System.Drawing.Size(203, 25)
        Me.Toolbar2.TabIndex = 26
        Me._Toolbar2_Button1.AutoSize = False
        Me._Toolbar2_Button1.Name = "_Toolbar2_Button1"
        Me._Toolbar2_Button1.Size = New System.Drawing.Size(0, 22)
        Me._Toolbar2_Button1.Visible = False
        Me._Toolbar2_Button2.AutoSize = False
        Me._Toolbar2_Button2.CheckOnClick = True
        Me._Toolbar2_Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me._Toolbar2_Button2.Image = CType(resources.GetObject("_Toolbar2_Button2.Image"), System.Drawing.Image)
        Me._Toolbar2_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar2_Button2.Name = "_Toolbar2_Button2"
        Me._Toolbar2_Button2.Size = New System.Drawing.Size(100, 22)
        Me._Toolbar2_Button2.Text = "Zakáž opravy"
        Me._Toolbar2_Button2.ToolTipText = "Zobraziť vedľa seba"
        Me._Toolbar2_Button3.AutoSize = False
        Me._Toolbar2_Button3.Name = "_Toolbar2_Button3"
        Me._Toolbar2_Button3.Size = New System.Drawing.Size(0, 22)
        Me._Toolbar2_Button4.AutoSize = False
        Me._Toolbar2_Button4.CheckOnClick = True
        Me._Toolbar2_Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me._Toolbar2_Button4.Image = CType(resources.GetObject("_Toolbar2_Button4.Image"), System.Drawing.Image)
        Me._Toolbar2_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar2_Button4.Name = "_Toolbar2_Button4"
        Me._Toolbar2_Button4.Size = New System.Drawing.Size(100, 22)
        Me._Toolbar2_Button4.Text = "Povoľ  opravy"
        Me._Toolbar2_Button4.ToolTipText = "Zobraziť pod sebou"
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label5.Location = New System.Drawing.Point(13, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(284, 19)
        Me.Label5.TabIndex = 46
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        Me.lblDoch.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblDoch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDoch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDoch.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblDoch.Location = New System.Drawing.Point(10, 54)
        Me.lblDoch.Name = "lblDoch"
        Me.lblDoch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDoch.Size = New System.Drawing.Size(287, 19)
        Me.lblDoch.TabIndex = 8
        Me.lblDoch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame1.Controls.Add(Me.ScrollBoxX1)
        Me.Frame1.Controls.Add(Me.ScrollBoxX2)
        Me.Frame1.Controls.Add(Me._cmdHore_1)
        Me.Frame1.Controls.Add(Me._cmdHore_0)
        Me.Frame1.Controls.Add(Me.fraPersons)
        Me.Frame1.Controls.Add(Me.tbPersons)
        Me.Frame1.Controls.Add(Me.txtSearch)
        Me.Frame1.Controls.Add(Me.lblPersoncell)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.ShapeContainer2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 232)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(327, 203)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        Me.ScrollBoxX1.Controls.Add(Me.dbgPersons)
        Me.ScrollBoxX1.Location = New System.Drawing.Point(167, 107)
        Me.ScrollBoxX1.Name = "ScrollBoxX1"
        Me.ScrollBoxX1.OcxState = CType(resources.GetObject("ScrollBoxX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX1.Size = New System.Drawing.Size(152, 115)
        Me.ScrollBoxX1.TabIndex = 32
        Me.dbgPersons.Location = New System.Drawing.Point(0, 0)
        Me.dbgPersons.Name = "dbgPersons"
        Me.dbgPersons.OcxState = CType(resources.GetObject("dbgPersons.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dbgPersons.Size = New System.Drawing.Size(149, 94)
        Me.dbgPersons.TabIndex = 33
        Me.ScrollBoxX2.Controls.Add(Me.TreeView1)
        Me.ScrollBoxX2.Location = New System.Drawing.Point(4, 107)
        Me.ScrollBoxX2.Name = "ScrollBoxX2"
        Me.ScrollBoxX2.OcxState = CType(resources.GetObject("ScrollBoxX2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX2.Size = New System.Drawing.Size(158, 113)
        Me.ScrollBoxX2.TabIndex = 34
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Indent = 15
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(153, 92)
        Me.TreeView1.TabIndex = 49
        Me._cmdHore_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdHore_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHore_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHore.SetIndex(Me._cmdHore_1, CType(1, Short))
        Me._cmdHore_1.Location = New System.Drawing.Point(293, 36)
        Me._cmdHore_1.Name = "_cmdHore_1"
        Me._cmdHore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHore_1.Size = New System.Drawing.Size(25, 17)
        Me._cmdHore_1.TabIndex = 23
        Me._cmdHore_1.Text = "v"
        Me._cmdHore_1.UseVisualStyleBackColor = False
        Me._cmdHore_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdHore_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHore_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHore.SetIndex(Me._cmdHore_0, CType(0, Short))
        Me._cmdHore_0.Location = New System.Drawing.Point(294, 13)
        Me._cmdHore_0.Name = "_cmdHore_0"
        Me._cmdHore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHore_0.Size = New System.Drawing.Size(25, 17)
        Me._cmdHore_0.TabIndex = 21
        Me._cmdHore_0.Text = "^"
        Me._cmdHore_0.UseVisualStyleBackColor = False
        Me.fraPersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.fraPersons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPersons.Location = New System.Drawing.Point(40, 120)
        Me.fraPersons.Name = "fraPersons"
        Me.fraPersons.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPersons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPersons.Size = New System.Drawing.Size(65, 81)
        Me.fraPersons.TabIndex = 19
        Me.fraPersons.TabStop = False
        Me.fraPersons.Text = " Zamestnanci "
        Me.fraPersons.Visible = False
        Me.tbPersons.BackgroundImage = My.Resources.Resources.skuska
        Me.tbPersons.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tbPersons.CanOverflow = False
        Me.tbPersons.Dock = System.Windows.Forms.DockStyle.None
        Me.tbPersons.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbPersons.ImageList = Me.imlPersons1
        Me.tbPersons.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbPersons_Button1, Me._tbPersons_Button2, Me.ToolStripSeparator1, Me._tbPersons_Button4, Me.ToolStripSeparator2, Me.ToolStripButton2, Me.ToolStripSeparator6, Me.ToolStripButton1, Me.ToolStripSeparator5, Me._tbPersons_Button6, Me.ToolStripSeparator3, Me._tbPersons_Button8, Me.ToolStripSeparator4, Me._tbPersons_Button10})
        Me.tbPersons.Location = New System.Drawing.Point(6, 13)
        Me.tbPersons.Name = "tbPersons"
        Me.tbPersons.Size = New System.Drawing.Size(284, 40)
        Me.tbPersons.TabIndex = 18
        Me._tbPersons_Button1.AutoSize = False
        Me._tbPersons_Button1.Name = "_tbPersons_Button1"
        Me._tbPersons_Button1.Size = New System.Drawing.Size(0, 37)
        Me._tbPersons_Button1.Visible = False
        Me._tbPersons_Button2.AutoSize = False
        Me._tbPersons_Button2.Enabled = False
        Me._tbPersons_Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me._tbPersons_Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._tbPersons_Button2.Image = CType(resources.GetObject("_tbPersons_Button2.Image"), System.Drawing.Image)
        Me._tbPersons_Button2.Name = "_tbPersons_Button2"
        Me._tbPersons_Button2.Size = New System.Drawing.Size(35, 37)
        Me._tbPersons_Button2.Text = "Nový"
        Me._tbPersons_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbPersons_Button2.ToolTipText = "Nový pracovník"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        Me._tbPersons_Button4.AutoSize = False
        Me._tbPersons_Button4.Enabled = False
        Me._tbPersons_Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me._tbPersons_Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._tbPersons_Button4.Image = CType(resources.GetObject("_tbPersons_Button4.Image"), System.Drawing.Image)
        Me._tbPersons_Button4.Name = "_tbPersons_Button4"
        Me._tbPersons_Button4.Size = New System.Drawing.Size(35, 37)
        Me._tbPersons_Button4.Text = "Odd."
        Me._tbPersons_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbPersons_Button4.ToolTipText = "Dochádzka"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.Enabled = False
        Me.ToolStripButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(35, 37)
        Me.ToolStripButton2.Text = "Os.ú."
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = "Dochádzka"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 40)
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(35, 37)
        Me.ToolStripButton1.Text = "Nast."
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "Dochádzka"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 40)
        Me._tbPersons_Button6.AutoSize = False
        Me._tbPersons_Button6.Enabled = False
        Me._tbPersons_Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me._tbPersons_Button6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._tbPersons_Button6.Image = CType(resources.GetObject("_tbPersons_Button6.Image"), System.Drawing.Image)
        Me._tbPersons_Button6.Name = "_tbPersons_Button6"
        Me._tbPersons_Button6.Size = New System.Drawing.Size(35, 37)
        Me._tbPersons_Button6.Text = "Zrušiť "
        Me._tbPersons_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbPersons_Button6.ToolTipText = "Zmazať pracovníka"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
        Me._tbPersons_Button8.AutoSize = False
        Me._tbPersons_Button8.Enabled = False
        Me._tbPersons_Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me._tbPersons_Button8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._tbPersons_Button8.Image = CType(resources.GetObject("_tbPersons_Button8.Image"), System.Drawing.Image)
        Me._tbPersons_Button8.Name = "_tbPersons_Button8"
        Me._tbPersons_Button8.Size = New System.Drawing.Size(35, 37)
        Me._tbPersons_Button8.Text = "Meno"
        Me._tbPersons_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbPersons_Button8.ToolTipText = "Editovať meno"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
        Me._tbPersons_Button10.AutoSize = False
        Me._tbPersons_Button10.Enabled = False
        Me._tbPersons_Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me._tbPersons_Button10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._tbPersons_Button10.Image = CType(resources.GetObject("_tbPersons_Button10.Image"), System.Drawing.Image)
        Me._tbPersons_Button10.Name = "_tbPersons_Button10"
        Me._tbPersons_Button10.Size = New System.Drawing.Size(35, 37)
        Me._tbPersons_Button10.Text = "Kód"
        Me._tbPersons_Button10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._tbPersons_Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbPersons_Button10.ToolTipText = "Editovať kód"
        Me.txtSearch.AllowPromptAsInput = False
        Me.txtSearch.Enabled = False
        Me.txtSearch.Location = New System.Drawing.Point(170, 64)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(151, 20)
        Me.txtSearch.TabIndex = 29
        Me.lblPersoncell.BackColor = System.Drawing.Color.Transparent
        Me.lblPersoncell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPersoncell.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPersoncell.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblPersoncell.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.lblPersoncell.Location = New System.Drawing.Point(170, 85)
        Me.lblPersoncell.Name = "lblPersoncell"
        Me.lblPersoncell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPersoncell.Size = New System.Drawing.Size(151, 18)
        Me.lblPersoncell.TabIndex = 31
        Me.lblPersoncell.Text = "Meno pracovníka"
        Me.lblPersoncell.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(55, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(114, 17)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Vyhľadávanie mena:"
        Me.imlIcons1.ImageStream = CType(resources.GetObject("imlIcons1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIcons1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlIcons1.Images.SetKeyName(0, "IMG1")
        Me.imlIcons1.Images.SetKeyName(1, "IMG2")
        Me.imlIcons1.Images.SetKeyName(2, "IMG3")
        Me.imlIcons1.Images.SetKeyName(3, "IMG4")
        Me.imlIcons1.Images.SetKeyName(4, "IMG5")
        Me.imlIcons1.Images.SetKeyName(5, "IMG6")
        Me.imlIcons1.Images.SetKeyName(6, "IMG7")
        Me.imlIcons1.Images.SetKeyName(7, "IMG8")
        Me.imlIcons1.Images.SetKeyName(8, "IMG9")
        Me.imlIcons1.Images.SetKeyName(9, "IMG10")
        Me.imlIcons1.Images.SetKeyName(10, "IMG11")
        Me.imlIcons1.Images.SetKeyName(11, "IMG12")
        Me.imlIcons1.Images.SetKeyName(12, "IMG13")
        Me.imlIcons1.Images.SetKeyName(13, "IMG14")
        Me.imlIcons1.Images.SetKeyName(14, "IMG15")
        Me.imlIcons1.Images.SetKeyName(15, "IMG16")
        Me.imlIcons1.Images.SetKeyName(16, "IMG17")
        Me.imlIcons1.Images.SetKeyName(17, "IMG18")
        Me.imlIcons1.Images.SetKeyName(18, "IMG19")
        Me.imlIcons1.Images.SetKeyName(19, "IMG20")
        Me.imlIcons1.Images.SetKeyName(20, "IMG21")
        Me.imlIcons1.Images.SetKeyName(21, "IMG22")
        Me.imlIcons1.Images.SetKeyName(22, "IMG23")
        Me.imlIcons1.Images.SetKeyName(23, "IMG24")
        Me.imlIcons1.Images.SetKeyName(24, "IMG25")
        Me.imlIcons1.Images.SetKeyName(25, "IMG26")
        Me.imlIcons1.Images.SetKeyName(26, "IMG27")
        Me.imlIcons1.Images.SetKeyName(27, "IMG28")
        Me.imlIcons1.Images.SetKeyName(28, "IMG29")
        Me.imlIcons1.Images.SetKeyName(29, "IMG30")
        Me.imlIcons1.Images.SetKeyName(30, "IMG31")
        Me.imlIcons1.Images.SetKeyName(31, "IMG32")
        Me.imlIcons1.Images.SetKeyName(32, "IMG33")
        Me.imlIcons1.Images.SetKeyName(33, "IMG34")
        Me.imlIcons1.Images.SetKeyName(34, "IMG35")
        Me.imlIcons1.Images.SetKeyName(35, "IMG36")
        Me.imlIcons1.Images.SetKeyName(36, "IMG37")
        Me.imlIcons1.Images.SetKeyName(37, "")
        Me.imlIcons1.Images.SetKeyName(38, "")
        Me.imlIcons1.Images.SetKeyName(39, "")
        Me.imlIcons1.Images.SetKeyName(40, "")
        Me.imlIcons1.Images.SetKeyName(41, "")
        Me.imlIcons1.Images.SetKeyName(42, "")
        Me.imlIcons1.Images.SetKeyName(43, "")
        Me.imlIcons1.Images.SetKeyName(44, "")
        Me.imlIcons1.Images.SetKeyName(45, "")
        Me.imlIcons1.Images.SetKeyName(46, "")
        Me.imlIcons1.Images.SetKeyName(47, "")
        Me.imlIcons1.Images.SetKeyName(48, "")
        Me.imlIcons1.Images.SetKeyName(49, "")
        Me.imlIcons1.Images.SetKeyName(50, "")
        Me.imlIcons1.Images.SetKeyName(51, "")
        Me.imlIcons1.Images.SetKeyName(52, "")
        Me.imlIcons1.Images.SetKeyName(53, "")
        Me.imlIcons1.Images.SetKeyName(54, "")
        Me.imlIcons1.Images.SetKeyName(55, "")
        Me.imlIcons1.Images.SetKeyName(56, "")
        Me.imlIcons1.Images.SetKeyName(57, "")
        Me.imlIcons1.Images.SetKeyName(58, "")
        Me.imlIcons1.Images.SetKeyName(59, "")
        Me.imlIcons1.Images.SetKeyName(60, "")
        Me.imlIcons1.Images.SetKeyName(61, "")
        Me.imlIcons1.Images.SetKeyName(62, "")
        Me.imlIcons1.Images.SetKeyName(63, "")
        Me.imlIcons1.Images.SetKeyName(64, "")
        Me.imlIcons1.Images.SetKeyName(65, "")
        Me.imlIcons1.Images.SetKeyName(66, "")
        Me.imlIcons1.Images.SetKeyName(67, "")
        Me.imlIcons1.Images.SetKeyName(68, "")
        Me.imlIcons1.Images.SetKeyName(69, "")
        Me.imlIcons1.Images.SetKeyName(70, "")
        Me.imlIcons1.Images.SetKeyName(71, "")
        Me.imlIcons1.Images.SetKeyName(72, "")
        Me.imlIcons1.Images.SetKeyName(73, "")
        Me.imlIcons1.Images.SetKeyName(74, "")
        Me.imlIcons1.Images.SetKeyName(75, "")
        Me.imlIcons1.Images.SetKeyName(76, "")
        Me.imlIcons1.Images.SetKeyName(77, "")
        Me.imlIcons1.Images.SetKeyName(78, "")
        Me.imlIcons1.Images.SetKeyName(79, "")
        Me.imlIcons1.Images.SetKeyName(80, "")
        Me.imlIcons1.Images.SetKeyName(81, "")
        Me.imlIcons1.Images.SetKeyName(82, "")
        Me.imlIcons1.Images.SetKeyName(83, "")
        Me.imlIcons1.Images.SetKeyName(84, "")
        Me.imlIcons1.Images.SetKeyName(85, "")
        Me.imlIcons1.Images.SetKeyName(86, "")
        Me.imlIcons1.Images.SetKeyName(87, "")
        Me.imlIcons1.Images.SetKeyName(88, "")
        Me.imlIcons1.Images.SetKeyName(89, "")
        Me.imlIcons1.Images.SetKeyName(90, "")
        Me.imlIcons1.Images.SetKeyName(91, "7_Pracovná cesta.ico")
        Me.imlIcons1.Images.SetKeyName(92, "7_Platené voľno.ico")
        Me.imlIcons1.Images.SetKeyName(93, "7_Neplatené voľno.ico")
        Me.imlIcons1.Images.SetKeyName(94, "7_Pracovne.ico")
        Me.imlIcons2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlIcons2.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlIcons2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlPersons2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlPersons2.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlPersons2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmdControl_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdControl_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdControl_5.Enabled = False
        Me._cmdControl_5.Font = New System.Drawing.Font("Segoe UI", 7.5!)
        Me._cmdControl_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cmdControl.SetIndex(Me._cmdControl_5, CType(5, Short))
        Me._cmdControl_5.Location = New System.Drawing.Point(8, 184)
        Me._cmdControl_5.Name = "_cmdControl_5"
        Me._cmdControl_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdControl_5.Size = New System.Drawing.Size(89, 21)
        Me._cmdControl_5.TabIndex = 15
        Me._cmdControl_5.TabStop = False
        Me._cmdControl_5.Text = "Prítomný"
        Me._cmdControl_5.UseVisualStyleBackColor = False
        Me.dlgCommonDialogOpen.DefaultExt = "*.tin"
        Me.dlgCommonDialogOpen.Filter = "Všetky súbory (*.*)|*.*|Databázové súbory (*.tin)|*.tin"
        Me.dlgCommonDialogOpen.FilterIndex = 2
        Me.stbStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.stbStatus.Location = New System.Drawing.Point(0, 439)
        Me.stbStatus.Name = "stbStatus"
        Me.stbStatus.OcxState = CType(resources.GetObject("stbStatus.OcxState"), System.Windows.Forms.AxHost.State)
        Me.stbStatus.Size = New System.Drawing.Size(1019, 17)
        Me.stbStatus.TabIndex = 10
        Me.pcbViewpec.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pcbViewpec.Controls.Add(Me.lblViewpec)
        Me.pcbViewpec.Controls.Add(Me.lblCitacka)
        Me.pcbViewpec.Controls.Add(Me.Label2)
        Me.pcbViewpec.Cursor = System.Windows.Forms.Cursors.Default
        Me.pcbViewpec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pcbViewpec.Location = New System.Drawing.Point(128, 56)
        Me.pcbViewpec.Name = "pcbViewpec"
        Me.pcbViewpec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pcbViewpec.Size = New System.Drawing.Size(185, 65)
        Me.pcbViewpec.TabIndex = 5
        Me.pcbViewpec.TabStop = True
        Me.pcbViewpec.Visible = False
        Me.lblViewpec.BackColor = System.Drawing.Color.White
        Me.lblViewpec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblViewpec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblViewpec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblViewpec.Location = New System.Drawing.Point(8, 16)
        Me.lblViewpec.Name = "lblViewpec"
        Me.lblViewpec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblViewpec.Size = New System.Drawing.Size(169, 41)
        Me.lblViewpec.TabIndex = 13
        Me.lblViewpec.Text = "#"
        Me.lblCitacka.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCitacka.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCitacka.ForeColor = System.Drawing.Color.White
        Me.lblCitacka.Location = New System.Drawing.Point(96, 0)
        Me.lblCitacka.Name = "lblCitacka"
        Me.lblCitacka.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCitacka.Size = New System.Drawing.Size(81, 17)
        Me.lblCitacka.TabIndex = 12
        Me.lblCitacka.Text = "#"
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Dochádzkomer"
        Me.timTime.Interval = 30000
        Me.timDoch.Interval = 1000
        Me._cmdControl_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdControl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdControl_3.Enabled = False
        Me._cmdControl_3.Font = New System.Drawing.Font("Segoe UI", 7.5!)
        Me._cmdControl_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cmdControl.SetIndex(Me._cmdControl_3, CType(3, Short))
        Me._cmdControl_3.Location = New System.Drawing.Point(8, 164)
        Me._cmdControl_3.Name = "_cmdControl_3"
        Me._cmdControl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdControl_3.Size = New System.Drawing.Size(89, 21)
        Me._cmdControl_3.TabIndex = 4
        Me._cmdControl_3.TabStop = False
        Me._cmdControl_3.Text = "Dňa"
        Me._cmdControl_3.UseVisualStyleBackColor = False
        Me._cmdControl_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdControl_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdControl_4.Enabled = False
        Me._cmdControl_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdControl.SetIndex(Me._cmdControl_4, CType(4, Short))
        Me._cmdControl_4.Location = New System.Drawing.Point(112, 128)
        Me._cmdControl_4.Name = "_cmdControl_4"
        Me._cmdControl_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdControl_4.Size = New System.Drawing.Size(89, 20)
        Me._cmdControl_4.TabIndex = 3
        Me._cmdControl_4.TabStop = False
        Me._cmdControl_4.Text = "Aktualizuj čas"
        Me._cmdControl_4.UseVisualStyleBackColor = False
        Me._cmdControl_4.Visible = False
        Me._cmdControl_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdControl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdControl_2.Enabled = False
        Me._cmdControl_2.Font = New System.Drawing.Font("Segoe UI", 7.5!)
        Me._cmdControl_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cmdControl.SetIndex(Me._cmdControl_2, CType(2, Short))
        Me._cmdControl_2.Location = New System.Drawing.Point(8, 144)
        Me._cmdControl_2.Name = "_cmdControl_2"
        Me._cmdControl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdControl_2.Size = New System.Drawing.Size(89, 21)
        Me._cmdControl_2.TabIndex = 2
        Me._cmdControl_2.TabStop = False
        Me._cmdControl_2.Text = "Včera"
        Me._cmdControl_2.UseVisualStyleBackColor = False
        Me._cmdControl_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdControl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdControl_1.Enabled = False
        Me._cmdControl_1.Font = New System.Drawing.Font("Segoe UI", 7.5!)
        Me._cmdControl_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cmdControl.SetIndex(Me._cmdControl_1, CType(1, Short))
        Me._cmdControl_1.Location = New System.Drawing.Point(8, 124)
        Me._cmdControl_1.Name = "_cmdControl_1"
        Me._cmdControl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdControl_1.Size = New System.Drawing.Size(89, 21)
        Me._cmdControl_1.TabIndex = 1
        Me._cmdControl_1.TabStop = False
        Me._cmdControl_1.Text = "Dnes"
        Me._cmdControl_1.UseVisualStyleBackColor = False
        Me._cmdControl_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdControl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdControl_0.Enabled = False
        Me._cmdControl_0.Font = New System.Drawing.Font("Segoe UI", 7.5!)
        Me._cmdControl_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cmdControl.SetIndex(Me._cmdControl_0, CType(0, Short))
        Me._cmdControl_0.Location = New System.Drawing.Point(8, 104)
        Me._cmdControl_0.Name = "_cmdControl_0"
        Me._cmdControl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdControl_0.Size = New System.Drawing.Size(89, 21)
        Me._cmdControl_0.TabIndex = 0
        Me._cmdControl_0.TabStop = False
        Me._cmdControl_0.Text = "Doplniť údaje"
        Me._cmdControl_0.UseVisualStyleBackColor = False
        Me.tbToolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.tbToolbar.BackgroundImage = My.Resources.Resources.skuska
        Me.tbToolbar.CanOverflow = False
        Me.tbToolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbToolbar.ImageList = Me.imlIcons1
        Me.tbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolbar_Button1, Me._tbToolbar_Button2, Me._tbToolbar_Button3, Me._tbToolbar_Button4, Me._tbToolbar_Button5, Me.ToolStripButton3, Me._tbToolbar_Button7, Me._tbToolbar_Button8, Me._tbToolbar_Button9, Me._tbToolbar_Button10, Me._tbToolbar_Button11, Me._tbToolbar_Button12, Me._tbToolbar_Button13, Me._tbToolbar_Button14, Me._tbToolbar_Button15, Me._tbToolbar_Button16, Me._tbToolbar_Button17, Me._tbToolbar_Button18, Me._tbToolbar_Button19, Me._tbToolbar_Button20, Me._tbToolbar_Button21, Me._tbToolbar_Button22, Me._tbToolbar_Button23, Me._tbToolbar_Button24, Me._tbToolbar_Button25, Me._tbToolbar_Button26, Me._tbToolbar_Button27, Me._tbToolbar_Button28, Me._tbToolbar_Button29, Me._tbToolbar_Button30, Me._tbToolbar_Button31, Me._tbToolbar_Button32, Me._tbToolbar_Button33, Me._tbToolbar_Button34, Me._tbToolbar_Button35, Me._tbToolbar_Button36, Me._tbToolbar_Button37, Me._tbToolbar_Button38, Me._tbToolbar_Button39, Me._tbToolbar_Button40, Me._tbToolbar_Button41, Me._tbToolbar_Button42, Me._tbToolbar_Button43, Me._tbToolbar_Button44, Me._tbToolbar_Button45, Me._tbToolbar_Button46, Me._tbToolbar_Button47, Me._tbToolbar_Button48, Me._tbToolbar_Button49, Me._tbToolbar_Button50, Me._tbToolbar_Button51, Me._tbToolbar_Button52, Me._tbToolbar_Button53, Me._tbToolbar_Button54, Me._tbToolbar_Button55, Me._tbToolbar_Button56, Me._tbToolbar_Button57, Me._tbToolbar_Button58})
        Me.tbToolbar.Location = New System.Drawing.Point(0, 24)
        Me.tbToolbar.Name = "tbToolbar"
        Me.tbToolbar.Size = New System.Drawing.Size(1019, 25)
        Me.tbToolbar.TabIndex = 16
        Me._tbToolbar_Button1.AutoSize = False
        Me._tbToolbar_Button1.Name = "_tbToolbar_Button1"
        Me._tbToolbar_Button1.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button2.AutoSize = False
        Me._tbToolbar_Button2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button2.ImageIndex = 40
        Me._tbToolbar_Button2.Margin = New System.Windows.Forms.Padding(0)
        Me._tbToolbar_Button2.Name = "_tbToolbar_Button2"
        Me._tbToolbar_Button2.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button2.Tag = "New"
        Me._tbToolbar_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button2.ToolTipText = "Vytvoriť nový súbor  (CTRL+N)"
        Me._tbToolbar_Button2.Visible = False
        Me._tbToolbar_Button3.AutoSize = False
        Me._tbToolbar_Button3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button3.ImageIndex = 41
        Me._tbToolbar_Button3.Name = "_tbToolbar_Button3"
        Me._tbToolbar_Button3.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button3.Tag = "Open"
        Me._tbToolbar_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button3.ToolTipText = "Otvoriť súbor  (CTRL+O)"
        Me._tbToolbar_Button3.Visible = False
        Me._tbToolbar_Button4.AutoSize = False
        Me._tbToolbar_Button4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button4.Enabled = False
        Me._tbToolbar_Button4.Image = CType(resources.GetObject("_tbToolbar_Button4.Image"), System.Drawing.Image)
        Me._tbToolbar_Button4.Name = "_tbToolbar_Button4"
        Me._tbToolbar_Button4.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button4.Tag = "Save"
        Me._tbToolbar_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button4.ToolTipText = "Vytlačiť údaje  (CTRL+P)"
        Me._tbToolbar_Button4.Visible = False
        Me._tbToolbar_Button5.AutoSize = False
        Me._tbToolbar_Button5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button5.Enabled = False
        Me._tbToolbar_Button5.Image = CType(resources.GetObject("_tbToolbar_Button5.Image"), System.Drawing.Image)
        Me._tbToolbar_Button5.Name = "_tbToolbar_Button5"
        Me._tbToolbar_Button5.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button5.Tag = "Preview"
        Me._tbToolbar_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button5.ToolTipText = "Náhľad na tlač"
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Enabled = False
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(24, 22)
        Me.ToolStripButton3.Tag = "Print"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.ToolStripButton3.ToolTipText = "Vytlačiť údaje  (CTRL+P)"
        Me._tbToolbar_Button7.AutoSize = False
        Me._tbToolbar_Button7.Name = "_tbToolbar_Button7"
        Me._tbToolbar_Button7.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button8.AutoSize = False
        Me._tbToolbar_Button8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Button8.Name = "_tbToolbar_Button8"
        Me._tbToolbar_Button8.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button8.Text = "xx"
        Me._tbToolbar_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolbar_Button8.Visible = False
        Me._tbToolbar_Button9.AutoSize = False
        Me._tbToolbar_Button9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button9.Enabled = False
        Me._tbToolbar_Button9.Image = CType(resources.GetObject("_tbToolbar_Button9.Image"), System.Drawing.Image)
        Me._tbToolbar_Button9.Name = "_tbToolbar_Button9"
        Me._tbToolbar_Button9.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button9.Tag = "DoplnUdaje"
        Me._tbToolbar_Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button9.ToolTipText = "Doplniť údaje  (F2)"
        Me._tbToolbar_Button10.AutoSize = False
        Me._tbToolbar_Button10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button10.Enabled = False
        Me._tbToolbar_Button10.ImageKey = "IMG34"
        Me._tbToolbar_Button10.Name = "_tbToolbar_Button10"
        Me._tbToolbar_Button10.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button10.Tag = "AktCas"
        Me._tbToolbar_Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button10.ToolTipText = "Aktualizovať čas"
        Me._tbToolbar_Button10.Visible = False
        Me._tbToolbar_Button11.AutoSize = False
        Me._tbToolbar_Button11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button11.Enabled = False
        Me._tbToolbar_Button11.ImageKey = "IMG9"
        Me._tbToolbar_Button11.Name = "_tbToolbar_Button11"
        Me._tbToolbar_Button11.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button11.Tag = "Online"
        Me._tbToolbar_Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button11.ToolTipText = "Pripojť"
        Me._tbToolbar_Button12.AutoSize = False
        Me._tbToolbar_Button12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button12.Enabled = False
        Me._tbToolbar_Button12.ImageKey = "IMG10"
        Me._tbToolbar_Button12.Name = "_tbToolbar_Button12"
        Me._tbToolbar_Button12.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button12.Tag = "Offline"
        Me._tbToolbar_Button12.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button12.ToolTipText = "Odpojiť"
        Me._tbToolbar_Button12.Visible = False
        Me._tbToolbar_Button13.AutoSize = False
        Me._tbToolbar_Button13.Name = "_tbToolbar_Button13"
        Me._tbToolbar_Button13.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button14.AutoSize = False
        Me._tbToolbar_Button14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._tbToolbar_Button14.Name = "_tbToolbar_Button14"
        Me._tbToolbar_Button14.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._tbToolbar_Button14.Visible = False
        Me._tbToolbar_Button15.AutoSize = False
        Me._tbToolbar_Button15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button15.Enabled = False
        Me._tbToolbar_Button15.Image = CType(resources.GetObject("_tbToolbar_Button15.Image"), System.Drawing.Image)
        Me._tbToolbar_Button15.Name = "_tbToolbar_Button15"
        Me._tbToolbar_Button15.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button15.Tag = "Dnes"
        Me._tbToolbar_Button15.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button15.ToolTipText = "Dochádzka dnes"
        Me._tbToolbar_Button16.AutoSize = False
        Me._tbToolbar_Button16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button16.Enabled = False
        Me._tbToolbar_Button16.Image = CType(resources.GetObject("_tbToolbar_Button16.Image"), System.Drawing.Image)
        Me._tbToolbar_Button16.Name = "_tbToolbar_Button16"
        Me._tbToolbar_Button16.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button16.Tag = "Vcera"
        Me._tbToolbar_Button16.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button16.ToolTipText = "Dochádzka včera"
        Me._tbToolbar_Button17.AutoSize = False
        Me._tbToolbar_Button17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button17.Enabled = False
        Me._tbToolbar_Button17.Image = CType(resources.GetObject("_tbToolbar_Button17.Image"), System.Drawing.Image)
        Me._tbToolbar_Button17.Name = "_tbToolbar_Button17"
    End Sub
#End Region
End Class
