Partial Class Frmstatistika
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmstatistika))
		Me._Shpdochadzka_17.Size = New System.Drawing.Size(11, 11)
		Me._Shpdochadzka_18.BackColor = System.Drawing.SystemColors.Window
		Me._Shpdochadzka_18.BorderColor = System.Drawing.SystemColors.WindowText
		Me._Shpdochadzka_18.FillColor = System.Drawing.Color.FromArgb(0, 0, 128)
		Me._Shpdochadzka_18.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_18, 18)
		Me._Shpdochadzka_18.Location = New System.Drawing.Point(12, 320)
		Me._Shpdochadzka_18.Name = "_Shpdochadzka_18"
		Me._Shpdochadzka_18.Size = New System.Drawing.Size(11, 11)
		Me._Shpdochadzka_18.Visible = False
		'
		'ShapeContainer5
		'
		Me.ShapeContainer5.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer5.Name = "ShapeContainer5"
		Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Line12_0})
		Me.ShapeContainer5.Size = New System.Drawing.Size(329, 344)
		Me.ShapeContainer5.TabIndex = 195
		Me.ShapeContainer5.TabStop = False
		'
		'_Line12_0
		'
		Me._Line12_0.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me._Line12_0.Name = "_Line12_0"
		Me._Line12_0.X1 = 0
		Me._Line12_0.X2 = 0
		Me._Line12_0.Y1 = 0
		Me._Line12_0.Y2 = 288
		'
		'ShapeContainer4
		'
		Me.ShapeContainer4.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer4.Name = "ShapeContainer4"
		Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line20, Me.Line19})
		Me.ShapeContainer4.Size = New System.Drawing.Size(281, 220)
		Me.ShapeContainer4.TabIndex = 47
		Me.ShapeContainer4.TabStop = False
		'
		'Line20
		'
		Me.Line20.BorderColor = System.Drawing.SystemColors.Desktop
		Me.Line20.Name = "Line20"
		Me.Line20.X1 = 278
		Me.Line20.X2 = 0
		Me.Line20.Y1 = 194
		Me.Line20.Y2 = 194
		'
		'Line19
		'
		Me.Line19.BorderColor = System.Drawing.SystemColors.Window
		Me.Line19.Name = "Line19"
		Me.Line19.X1 = 278
		Me.Line19.X2 = 0
		Me.Line19.Y1 = 195
		Me.Line19.Y2 = 195
		'
		'ShapeContainer3
		'
		Me.ShapeContainer3.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer3.Name = "ShapeContainer3"
		Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line21, Me.Line22})
		Me.ShapeContainer3.Size = New System.Drawing.Size(281, 124)
		Me.ShapeContainer3.TabIndex = 54
		Me.ShapeContainer3.TabStop = False
		'
		'Line21
		'
		Me.Line21.BorderColor = System.Drawing.SystemColors.Desktop
		Me.Line21.Name = "Line21"
		Me.Line21.X1 = 279
		Me.Line21.X2 = 0
		Me.Line21.Y1 = 98
		Me.Line21.Y2 = 98
		'
		'Line22
		'
		Me.Line22.BorderColor = System.Drawing.SystemColors.Window
		Me.Line22.Name = "Line22"
		Me.Line22.X1 = 278
		Me.Line22.X2 = 0
		Me.Line22.Y1 = 99
		Me.Line22.Y2 = 99
		'
		'ShapeContainer2
		'
		Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer2.Name = "ShapeContainer2"
		Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line18, Me.Line17})
		Me.ShapeContainer2.Size = New System.Drawing.Size(281, 108)
		Me.ShapeContainer2.TabIndex = 60
		Me.ShapeContainer2.TabStop = False
		'
		'Line18
		'
		Me.Line18.BorderColor = System.Drawing.SystemColors.Desktop
		Me.Line18.Name = "Line18"
		Me.Line18.X1 = 279
		Me.Line18.X2 = 0
		Me.Line18.Y1 = 82
		Me.Line18.Y2 = 82
		'
		'Line17
		'
		Me.Line17.BorderColor = System.Drawing.SystemColors.Window
		Me.Line17.Name = "Line17"
		Me.Line17.X1 = 278
		Me.Line17.X2 = 0
		Me.Line17.Y1 = 83
		Me.Line17.Y2 = 83
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line23, Me.Line16})
		Me.ShapeContainer1.Size = New System.Drawing.Size(281, 156)
		Me.ShapeContainer1.TabIndex = 73
		Me.ShapeContainer1.TabStop = False
		'
		'Line23
		'
		Me.Line23.BorderColor = System.Drawing.SystemColors.Window
		Me.Line23.Name = "Line23"
		Me.Line23.X1 = 278
		Me.Line23.X2 = 0
		Me.Line23.Y1 = 130
		Me.Line23.Y2 = 130
		'
		'Line16
		'
		Me.Line16.BorderColor = System.Drawing.SystemColors.Desktop
		Me.Line16.Name = "Line16"
		Me.Line16.X1 = 278
		Me.Line16.X2 = 0
		Me.Line16.Y1 = 129
		Me.Line16.Y2 = 129
		'
		'Picture3
		'
		Me.Picture3.BackColor = System.Drawing.SystemColors.Window
		Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture3.Location = New System.Drawing.Point(-29, -64)
		Me.Picture3.Name = "Picture3"
		Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture3.Size = New System.Drawing.Size(180, 180)
		Me.Picture3.TabIndex = 23
		Me.Picture3.TabStop = False
		Me.Picture3.Visible = False
		'
		'Picture2
		'
		Me.Picture2.BackColor = System.Drawing.SystemColors.Window
		Me.Picture2.Controls.Add(Me.Picture3)
		Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture2.Location = New System.Drawing.Point(384, 416)
		Me.Picture2.Name = "Picture2"
		Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2.Size = New System.Drawing.Size(180, 180)
		Me.Picture2.TabIndex = 21
		Me.Picture2.TabStop = True
		Me.Picture2.Visible = False
		'
		'Picture4
		'
		Me.Picture4.BackColor = System.Drawing.SystemColors.Window
		Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture4.Location = New System.Drawing.Point(570, 427)
		Me.Picture4.Name = "Picture4"
		Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture4.Size = New System.Drawing.Size(180, 180)
		Me.Picture4.TabIndex = 96
		Me.Picture4.TabStop = False
		Me.Picture4.Visible = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Location = New System.Drawing.Point(463, 39)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(441, 297)
		Me.Picture1.TabIndex = 20
		Me.Picture1.TabStop = False
		Me.Picture1.Visible = False
		'
		'Chartfx1
		'
		Me.Chartfx1.Location = New System.Drawing.Point(416, 48)
		Me.Chartfx1.Name = "Chartfx1"
		Me.Chartfx1.OcxState = CType(resources.GetObject("Chartfx1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Chartfx1.Size = New System.Drawing.Size(433, 297)
		Me.Chartfx1.TabIndex = 19
		'
		'Frame1obdobie
		'
		Me.Frame1obdobie.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Frame1obdobie.Controls.Add(Me.Optpodnoch)
		Me.Frame1obdobie.Controls.Add(Me.optpotyzdnoch)
		Me.Frame1obdobie.Controls.Add(Me.optpomesiacoch)
		Me.Frame1obdobie.Controls.Add(Me.optpostvrtroku)
		Me.Frame1obdobie.Controls.Add(Me.Optpopolroku)
		Me.Frame1obdobie.Controls.Add(Me.Optporoku)
		Me.Frame1obdobie.Controls.Add(Me.optceleobdpbie)
		Me.Frame1obdobie.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame1obdobie.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1obdobie.Location = New System.Drawing.Point(700, 347)
		Me.Frame1obdobie.Name = "Frame1obdobie"
		Me.Frame1obdobie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1obdobie.Size = New System.Drawing.Size(89, 113)
		Me.Frame1obdobie.TabIndex = 11
		'
		'Optpodnoch
		'
		Me.Optpodnoch.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.Optpodnoch.Cursor = System.Windows.Forms.Cursors.Default
		Me.Optpodnoch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Optpodnoch.Location = New System.Drawing.Point(0, 16)
		Me.Optpodnoch.Name = "Optpodnoch"
		Me.Optpodnoch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Optpodnoch.Size = New System.Drawing.Size(121, 17)
		Me.Optpodnoch.TabIndex = 18
		Me.Optpodnoch.TabStop = True
		Me.Optpodnoch.Text = "Po dňoch"
		Me.Optpodnoch.UseVisualStyleBackColor = False
		'
		'optpotyzdnoch
		'
		Me.optpotyzdnoch.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.optpotyzdnoch.Cursor = System.Windows.Forms.Cursors.Default
		Me.optpotyzdnoch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optpotyzdnoch.Location = New System.Drawing.Point(0, 32)
		Me.optpotyzdnoch.Name = "optpotyzdnoch"
		Me.optpotyzdnoch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optpotyzdnoch.Size = New System.Drawing.Size(121, 17)
		Me.optpotyzdnoch.TabIndex = 17
		Me.optpotyzdnoch.TabStop = True
		Me.optpotyzdnoch.Text = "Po týždňoch"
		Me.optpotyzdnoch.UseVisualStyleBackColor = False
		'
		'optpomesiacoch
		'
		Me.optpomesiacoch.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.optpomesiacoch.Cursor = System.Windows.Forms.Cursors.Default
		Me.optpomesiacoch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optpomesiacoch.Location = New System.Drawing.Point(0, 48)
		Me.optpomesiacoch.Name = "optpomesiacoch"
		Me.optpomesiacoch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optpomesiacoch.Size = New System.Drawing.Size(121, 17)
		Me.optpomesiacoch.TabIndex = 16
		Me.optpomesiacoch.TabStop = True
		Me.optpomesiacoch.Text = "Po mesiacoch"
		Me.optpomesiacoch.UseVisualStyleBackColor = False
		'
		'optpostvrtroku
		'
		Me.optpostvrtroku.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.optpostvrtroku.Cursor = System.Windows.Forms.Cursors.Default
		Me.optpostvrtroku.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optpostvrtroku.Location = New System.Drawing.Point(0, 64)
		Me.optpostvrtroku.Name = "optpostvrtroku"
		Me.optpostvrtroku.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optpostvrtroku.Size = New System.Drawing.Size(121, 17)
		Me.optpostvrtroku.TabIndex = 15
		Me.optpostvrtroku.TabStop = True
		Me.optpostvrtroku.Text = "Po štvrťroku"
		Me.optpostvrtroku.UseVisualStyleBackColor = False
		'
		'Optpopolroku
		'
		Me.Optpopolroku.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.Optpopolroku.Cursor = System.Windows.Forms.Cursors.Default
		Me.Optpopolroku.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Optpopolroku.Location = New System.Drawing.Point(0, 80)
		Me.Optpopolroku.Name = "Optpopolroku"
		Me.Optpopolroku.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Optpopolroku.Size = New System.Drawing.Size(97, 17)
		Me.Optpopolroku.TabIndex = 14
		Me.Optpopolroku.TabStop = True
		Me.Optpopolroku.Text = "Po polroku"
		Me.Optpopolroku.UseVisualStyleBackColor = False
		'
		'Optporoku
		'
		Me.Optporoku.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.Optporoku.Cursor = System.Windows.Forms.Cursors.Default
		Me.Optporoku.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Optporoku.Location = New System.Drawing.Point(0, 96)
		Me.Optporoku.Name = "Optporoku"
		Me.Optporoku.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Optporoku.Size = New System.Drawing.Size(97, 17)
		Me.Optporoku.TabIndex = 13
		Me.Optporoku.TabStop = True
		Me.Optporoku.Text = "Po roku"
		Me.Optporoku.UseVisualStyleBackColor = False
		'
		'optceleobdpbie
		'
		Me.optceleobdpbie.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.optceleobdpbie.Checked = True
		Me.optceleobdpbie.Cursor = System.Windows.Forms.Cursors.Default
		Me.optceleobdpbie.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optceleobdpbie.Location = New System.Drawing.Point(0, 0)
		Me.optceleobdpbie.Name = "optceleobdpbie"
		Me.optceleobdpbie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optceleobdpbie.Size = New System.Drawing.Size(121, 17)
		Me.optceleobdpbie.TabIndex = 12
		Me.optceleobdpbie.TabStop = True
		Me.optceleobdpbie.Text = "Celé Obdobie"
		Me.optceleobdpbie.UseVisualStyleBackColor = False
		'
		'_Command3_1
		'
		Me._Command3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Command3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command3_1.Image = CType(resources.GetObject("_Command3_1.Image"), System.Drawing.Image)
		Me.Command3.SetIndex(Me._Command3_1, CShort(1))
		Me._Command3_1.Location = New System.Drawing.Point(11, 8)
		Me._Command3_1.Name = "_Command3_1"
		Me._Command3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command3_1.Size = New System.Drawing.Size(17, 17)
		Me._Command3_1.TabIndex = 10
		Me._Command3_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._Command3_1.UseVisualStyleBackColor = False
		Me._Command3_1.Visible = False
		'
		'_Command3_0
		'
		Me._Command3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Command3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command3_0.Image = CType(resources.GetObject("_Command3_0.Image"), System.Drawing.Image)
		Me.Command3.SetIndex(Me._Command3_0, CShort(0))
		Me._Command3_0.Location = New System.Drawing.Point(352, 8)
		Me._Command3_0.Name = "_Command3_0"
		Me._Command3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command3_0.Size = New System.Drawing.Size(17, 17)
		Me._Command3_0.TabIndex = 9
		Me._Command3_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._Command3_0.UseVisualStyleBackColor = False
		'
		'Cmdzrus
		'
		Me.Cmdzrus.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.Cmdzrus.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cmdzrus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cmdzrus.Location = New System.Drawing.Point(720, 504)
		Me.Cmdzrus.Name = "Cmdzrus"
		Me.Cmdzrus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmdzrus.Size = New System.Drawing.Size(72, 20)
		Me.Cmdzrus.TabIndex = 5
		Me.Cmdzrus.Text = "Zrušiť"
		Me.Cmdzrus.UseVisualStyleBackColor = False
		'
		'Cmdvybergrafu
		'
		Me.Cmdvybergrafu.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.Cmdvybergrafu.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cmdvybergrafu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cmdvybergrafu.Location = New System.Drawing.Point(720, 480)
		Me.Cmdvybergrafu.Name = "Cmdvybergrafu"
		Me.Cmdvybergrafu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmdvybergrafu.Size = New System.Drawing.Size(72, 20)
		Me.Cmdvybergrafu.TabIndex = 4
		Me.Cmdvybergrafu.Text = "Výber grafu"
		Me.Cmdvybergrafu.UseVisualStyleBackColor = False
		'
		'_Opthod_1
		'
		Me._Opthod_1.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me._Opthod_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Opthod_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Opthod.SetIndex(Me._Opthod_1, CShort(1))
		Me._Opthod_1.Location = New System.Drawing.Point(348, 72)
		Me._Opthod_1.Name = "_Opthod_1"
		Me._Opthod_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Opthod_1.Size = New System.Drawing.Size(65, 17)
		Me._Opthod_1.TabIndex = 3
		Me._Opthod_1.TabStop = True
		Me._Opthod_1.Text = "Zmeny"
		Me._Opthod_1.UseVisualStyleBackColor = False
		'
		'_Opthod_0
		'
		Me._Opthod_0.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me._Opthod_0.Checked = True
		Me._Opthod_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Opthod_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Opthod.SetIndex(Me._Opthod_0, CShort(0))
		Me._Opthod_0.Location = New System.Drawing.Point(348, 56)
		Me._Opthod_0.Name = "_Opthod_0"
		Me._Opthod_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Opthod_0.Size = New System.Drawing.Size(65, 17)
		Me._Opthod_0.TabIndex = 2
		Me._Opthod_0.TabStop = True
		Me._Opthod_0.Text = "Hodiny"
		Me._Opthod_0.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(162, 198, 238)
		Me.Frame1.Controls.Add(Me.TreeView1)
		Me.Frame1.Controls.Add(Me.ScrollBoxX1)
		Me.Frame1.Controls.Add(Me.ScrollBoxX2)
		Me.Frame1.Controls.Add(Me.txtSearch)
		Me.Frame1.Controls.Add(Me.MSFlexGrid2)
		Me.Frame1.Controls.Add(Me.TreeView4)
		Me.Frame1.Controls.Add(Me.label1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(337, 183)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Zamestnanci "
		'
		'TreeView1
		'
		Me.TreeView1.HideSelection = False
		Me.TreeView1.Location = New System.Drawing.Point(12, 37)
		Me.TreeView1.Name = "TreeView1"
		Me.TreeView1.Size = New System.Drawing.Size(164, 139)
		Me.TreeView1.TabIndex = 199
		'
		'ScrollBoxX1
		'
		Me.ScrollBoxX1.Controls.Add(Me.dbgpersons)
		Me.ScrollBoxX1.Location = New System.Drawing.Point(176, 32)
		Me.ScrollBoxX1.Name = "ScrollBoxX1"
		Me.ScrollBoxX1.OcxState = CType(resources.GetObject("ScrollBoxX1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ScrollBoxX1.Size = New System.Drawing.Size(153, 145)
		Me.ScrollBoxX1.TabIndex = 99
		'
		'dbgpersons
		'
		Me.dbgpersons.Location = New System.Drawing.Point(0, 0)
		Me.dbgpersons.Name = "dbgpersons"
		Me.dbgpersons.OcxState = CType(resources.GetObject("dbgpersons.OcxState"), System.Windows.Forms.AxHost.State)
		Me.dbgpersons.Size = New System.Drawing.Size(153, 145)
		Me.dbgpersons.TabIndex = 195
		'
		'ScrollBoxX2
		'
		Me.ScrollBoxX2.Location = New System.Drawing.Point(8, 32)
		Me.ScrollBoxX2.Name = "ScrollBoxX2"
		Me.ScrollBoxX2.OcxState = CType(resources.GetObject("ScrollBoxX2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ScrollBoxX2.Size = New System.Drawing.Size(169, 145)
		Me.ScrollBoxX2.TabIndex = 100
		'
		'txtSearch
		'
		Me.txtSearch.AllowPromptAsInput = False
		Me.txtSearch.Enabled = False
		Me.txtSearch.Location = New System.Drawing.Point(176, 11)
		Me.txtSearch.Name = "txtSearch"
		Me.txtSearch.Size = New System.Drawing.Size(151, 20)
		Me.txtSearch.TabIndex = 7
		'
		'MSFlexGrid2
		'
		Me.MSFlexGrid2.Location = New System.Drawing.Point(16, 32)
		Me.MSFlexGrid2.Name = "MSFlexGrid2"
		Me.MSFlexGrid2.OcxState = CType(resources.GetObject("MSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.MSFlexGrid2.Size = New System.Drawing.Size(161, 145)
		Me.MSFlexGrid2.TabIndex = 196
		Me.MSFlexGrid2.Visible = False
		'
		'TreeView4
		'
		Me.TreeView4.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.TreeView4.HideSelection = False
		Me.TreeView4.LabelEdit = True
		Me.TreeView4.Location = New System.Drawing.Point(16, 32)
		Me.TreeView4.Name = "TreeView4"
		Me.TreeView4.Size = New System.Drawing.Size(137, 145)
		Me.TreeView4.TabIndex = 198
		Me.TreeView4.Visible = False
		'
		'label1
		'
		Me.label1.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
		Me.label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.label1.Location = New System.Drawing.Point(88, 16)
		Me.label1.Name = "label1"
		Me.label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.label1.Size = New System.Drawing.Size(121, 17)
		Me.label1.TabIndex = 1
		Me.label1.Text = "Vyhľadávanie mena:"
		'
		'imlIcons2
		'
		Me.imlIcons2.ImageStream = CType(resources.GetObject("imlIcons2.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlIcons2.TransparentColor = System.Drawing.Color.FromArgb(192, 192, 192)
		Me.imlIcons2.Images.SetKeyName(0, "")
		Me.imlIcons2.Images.SetKeyName(1, "")
		Me.imlIcons2.Images.SetKeyName(2, "")
		Me.imlIcons2.Images.SetKeyName(3, "")
		Me.imlIcons2.Images.SetKeyName(4, "")
		Me.imlIcons2.Images.SetKeyName(5, "")
		Me.imlIcons2.Images.SetKeyName(6, "")
		Me.imlIcons2.Images.SetKeyName(7, "")
		Me.imlIcons2.Images.SetKeyName(8, "")
		Me.imlIcons2.Images.SetKeyName(9, "")
		Me.imlIcons2.Images.SetKeyName(10, "")
		Me.imlIcons2.Images.SetKeyName(11, "")
		Me.imlIcons2.Images.SetKeyName(12, "")
		Me.imlIcons2.Images.SetKeyName(13, "")
		Me.imlIcons2.Images.SetKeyName(14, "")
		Me.imlIcons2.Images.SetKeyName(15, "")
		Me.imlIcons2.Images.SetKeyName(16, "")
		Me.imlIcons2.Images.SetKeyName(17, "")
		Me.imlIcons2.Images.SetKeyName(18, "")
		Me.imlIcons2.Images.SetKeyName(19, "")
		Me.imlIcons2.Images.SetKeyName(20, "")
		Me.imlIcons2.Images.SetKeyName(21, "")
		Me.imlIcons2.Images.SetKeyName(22, "")
		Me.imlIcons2.Images.SetKeyName(23, "")
		Me.imlIcons2.Images.SetKeyName(24, "")
		Me.imlIcons2.Images.SetKeyName(25, "")
		Me.imlIcons2.Images.SetKeyName(26, "")
		Me.imlIcons2.Images.SetKeyName(27, "")
		Me.imlIcons2.Images.SetKeyName(28, "")
		Me.imlIcons2.Images.SetKeyName(29, "")
		Me.imlIcons2.Images.SetKeyName(30, "")
		Me.imlIcons2.Images.SetKeyName(31, "")
		Me.imlIcons2.Images.SetKeyName(32, "")
		'
		'Toolbar1
		'
		Me.Toolbar1.BackgroundImage = My.Resources.Resources.skuska
		Me.Toolbar1.Dock = System.Windows.Forms.DockStyle.None
		Me.Toolbar1.ImageList = Me.imlIcons2
		Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Toolbar1_Button1, Me._Toolbar1_Button2, Me._Toolbar1_Button3, Me._Toolbar1_Button4, Me._Toolbar1_Button5, Me._Toolbar1_Button6, Me._Toolbar1_Button7, Me._Toolbar1_Button8})
		Me.Toolbar1.Location = New System.Drawing.Point(372, 3)
		Me.Toolbar1.Name = "Toolbar1"
		Me.Toolbar1.Size = New System.Drawing.Size(60, 25)
		Me.Toolbar1.TabIndex = 8
		'
		'_Toolbar1_Button1
		'
		Me._Toolbar1_Button1.AutoSize = False
		Me._Toolbar1_Button1.Name = "_Toolbar1_Button1"
		Me._Toolbar1_Button1.Size = New System.Drawing.Size(0, 22)
		Me._Toolbar1_Button1.Visible = False
		'
		'_Toolbar1_Button2
		'
		Me._Toolbar1_Button2.AutoSize = False
		Me._Toolbar1_Button2.ImageIndex = 17
		Me._Toolbar1_Button2.Name = "_Toolbar1_Button2"
		Me._Toolbar1_Button2.Size = New System.Drawing.Size(24, 22)
		Me._Toolbar1_Button2.Tag = "Hytoria"
		Me._Toolbar1_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
		Me._Toolbar1_Button2.ToolTipText = "Hystória"
		'
		'_Toolbar1_Button3
		'
		Me._Toolbar1_Button3.AutoSize = False
		Me._Toolbar1_Button3.Name = "_Toolbar1_Button3"
		Me._Toolbar1_Button3.Size = New System.Drawing.Size(0, 22)
		'
		'_Toolbar1_Button4
		'
		Me._Toolbar1_Button4.AutoSize = False
		Me._Toolbar1_Button4.ImageIndex = 3
		Me._Toolbar1_Button4.Name = "_Toolbar1_Button4"
		Me._Toolbar1_Button4.Size = New System.Drawing.Size(24, 22)
		Me._Toolbar1_Button4.Tag = "Print"
		Me._Toolbar1_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me._Toolbar1_Button4.ToolTipText = "Tlačiť graf"
		'
		'_Toolbar1_Button5
		'
		Me._Toolbar1_Button5.AutoSize = False
		Me._Toolbar1_Button5.Name = "_Toolbar1_Button5"
		Me._Toolbar1_Button5.Size = New System.Drawing.Size(0, 22)
		'
		'_Toolbar1_Button6
		'
		Me._Toolbar1_Button6.AutoSize = False
		Me._Toolbar1_Button6.Enabled = False
		Me._Toolbar1_Button6.Name = "_Toolbar1_Button6"
		Me._Toolbar1_Button6.Size = New System.Drawing.Size(24, 22)
		Me._Toolbar1_Button6.Text = "Meno"
		Me._Toolbar1_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
		Me._Toolbar1_Button6.ToolTipText = "Editovať meno"
		Me._Toolbar1_Button6.Visible = False
		'
		'_Toolbar1_Button7
		'
		Me._Toolbar1_Button7.AutoSize = False
		Me._Toolbar1_Button7.Name = "_Toolbar1_Button7"
		Me._Toolbar1_Button7.Size = New System.Drawing.Size(0, 22)
		Me._Toolbar1_Button7.Visible = False
		'
		'_Toolbar1_Button8
		'
		Me._Toolbar1_Button8.AutoSize = False
		Me._Toolbar1_Button8.Enabled = False
		Me._Toolbar1_Button8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me._Toolbar1_Button8.Name = "_Toolbar1_Button8"
		Me._Toolbar1_Button8.Size = New System.Drawing.Size(24, 22)
		Me._Toolbar1_Button8.Text = "Kód"
		Me._Toolbar1_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me._Toolbar1_Button8.ToolTipText = "Editovať kód"
		Me._Toolbar1_Button8.Visible = False
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
		Me.SSTab1.ItemSize = New System.Drawing.Size(42, 24)
		Me.SSTab1.Location = New System.Drawing.Point(8, 208)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.Size = New System.Drawing.Size(337, 376)
		Me.SSTab1.TabIndex = 24
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.Controls.Add(Me.Label11)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label13)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label9)
		Me._SSTab1_TabPage0.Controls.Add(Me._optdochachadzka_11)
		Me._SSTab1_TabPage0.Controls.Add(Me.Optdochadzka)
		Me._SSTab1_TabPage0.Controls.Add(Me.Frame2)
		Me._SSTab1_TabPage0.Controls.Add(Me.ShapeContainer5)
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 28)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(329, 344)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "Dochádzka"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(280, 48)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(33, 15)
		Me.Label11.TabIndex = 192
		Me.Label11.Text = "Hodín"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(208, 48)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(33, 13)
		Me.Label13.TabIndex = 193
		Me.Label13.Text = "Zmien"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(160, 48)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(17, 15)
		Me.Label9.TabIndex = 194
		Me.Label9.Text = "%"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_optdochachadzka_11
		'
		Me._optdochachadzka_11.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me._optdochachadzka_11.Checked = True
		Me._optdochachadzka_11.CheckState = System.Windows.Forms.CheckState.Checked
		Me._optdochachadzka_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_11, CShort(11))
		Me._optdochachadzka_11.Location = New System.Drawing.Point(96, 40)
		Me._optdochachadzka_11.Name = "_optdochachadzka_11"
		Me._optdochachadzka_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_11.Size = New System.Drawing.Size(65, 17)
		Me._optdochachadzka_11.TabIndex = 73
		Me._optdochachadzka_11.Text = "Check4"
		Me._optdochachadzka_11.UseVisualStyleBackColor = False
		Me._optdochachadzka_11.Visible = False
		'
		'Optdochadzka
		'
		Me.Optdochadzka.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me.Optdochadzka.Checked = True
		Me.Optdochadzka.Cursor = System.Windows.Forms.Cursors.Default
		Me.Optdochadzka.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Optdochadzka.Location = New System.Drawing.Point(8, 40)
		Me.Optdochadzka.Name = "Optdochadzka"
		Me.Optdochadzka.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Optdochadzka.Size = New System.Drawing.Size(105, 13)
		Me.Optdochadzka.TabIndex = 74
		Me.Optdochadzka.TabStop = True
		Me.Optdochadzka.Text = "Dochádzka"
		Me.Optdochadzka.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Frame2.Controls.Add(Me.VScroll1)
		Me.Frame2.Controls.Add(Me.Frame3)
		Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 64)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(324, 307)
		Me.Frame2.TabIndex = 101
		Me.Frame2.Text = "Frame2"
		'
		'VScroll1
		'
		Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
		Me.VScroll1.LargeChange = 1
		Me.VScroll1.Location = New System.Drawing.Point(312, 0)
		Me.VScroll1.Maximum = 32767
		Me.VScroll1.Name = "VScroll1"
		Me.VScroll1.Size = New System.Drawing.Size(17, 313)
		Me.VScroll1.TabIndex = 167
		Me.VScroll1.TabStop = True
		Me.VScroll1.Visible = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me.Frame3.Controls.Add(Me._optdochachadzka_24)
		Me.Frame3.Controls.Add(Me._optdochachadzka_23)
		Me.Frame3.Controls.Add(Me._optdochachadzka_22)
		Me.Frame3.Controls.Add(Me._optdochachadzka_21)
		Me.Frame3.Controls.Add(Me._optdochachadzka_20)
		Me.Frame3.Controls.Add(Me._optdochachadzka_19)
		Me.Frame3.Controls.Add(Me._optdochachadzka_14)
		Me.Frame3.Controls.Add(Me._optdochachadzka_10)
		Me.Frame3.Controls.Add(Me._optdochachadzka_9)
		Me.Frame3.Controls.Add(Me._optdochachadzka_8)
		Me.Frame3.Controls.Add(Me._optdochachadzka_7)
		Me.Frame3.Controls.Add(Me._optdochachadzka_6)
		Me.Frame3.Controls.Add(Me._optdochachadzka_5)
		Me.Frame3.Controls.Add(Me._optdochachadzka_4)
		Me.Frame3.Controls.Add(Me._optdochachadzka_3)
		Me.Frame3.Controls.Add(Me._optdochachadzka_2)
		Me.Frame3.Controls.Add(Me._optdochachadzka_1)
		Me.Frame3.Controls.Add(Me._optdochachadzka_0)
		Me.Frame3.Controls.Add(Me._optdochachadzka_16)
		Me.Frame3.Controls.Add(Me._optdochachadzka_17)
		Me.Frame3.Controls.Add(Me._optdochachadzka_18)
		Me.Frame3.Controls.Add(Me._lblhod_24)
		Me.Frame3.Controls.Add(Me._lblperc_24)
		Me.Frame3.Controls.Add(Me._lblsmen_24)
		Me.Frame3.Controls.Add(Me._lblhod_23)
		Me.Frame3.Controls.Add(Me._lblperc_23)
		Me.Frame3.Controls.Add(Me._lblsmen_23)
		Me.Frame3.Controls.Add(Me._lblhod_22)
		Me.Frame3.Controls.Add(Me._lblperc_22)
		Me.Frame3.Controls.Add(Me._lblsmen_22)
		Me.Frame3.Controls.Add(Me._lblhod_21)
		Me.Frame3.Controls.Add(Me._lblperc_21)
		Me.Frame3.Controls.Add(Me._lblsmen_21)
		Me.Frame3.Controls.Add(Me._lblhod_20)
		Me.Frame3.Controls.Add(Me._lblperc_20)
		Me.Frame3.Controls.Add(Me._lblsmen_20)
		Me.Frame3.Controls.Add(Me._lblhod_19)
		Me.Frame3.Controls.Add(Me._lblperc_19)
		Me.Frame3.Controls.Add(Me._lblsmen_19)
		Me.Frame3.Controls.Add(Me.lbldochspolusmien)
		Me.Frame3.Controls.Add(Me.Lbldochspoluhod)
		Me.Frame3.Controls.Add(Me.label10)
		Me.Frame3.Controls.Add(Me.Label8)
		Me.Frame3.Controls.Add(Me._lblhod_10)
		Me.Frame3.Controls.Add(Me._lblhod_9)
		Me.Frame3.Controls.Add(Me._lblhod_8)
		Me.Frame3.Controls.Add(Me._lblhod_7)
		Me.Frame3.Controls.Add(Me._lblhod_6)
		Me.Frame3.Controls.Add(Me._lblhod_5)
		Me.Frame3.Controls.Add(Me._lblhod_4)
		Me.Frame3.Controls.Add(Me._lblhod_3)
		Me.Frame3.Controls.Add(Me._lblhod_2)
		Me.Frame3.Controls.Add(Me._lblhod_1)
		Me.Frame3.Controls.Add(Me._lblperc_10)
		Me.Frame3.Controls.Add(Me._lblperc_9)
		Me.Frame3.Controls.Add(Me._lblperc_8)
		Me.Frame3.Controls.Add(Me._lblperc_7)
		Me.Frame3.Controls.Add(Me._lblperc_6)
		Me.Frame3.Controls.Add(Me._lblperc_5)
		Me.Frame3.Controls.Add(Me._lblperc_4)
		Me.Frame3.Controls.Add(Me._lblperc_3)
		Me.Frame3.Controls.Add(Me._lblperc_2)
		Me.Frame3.Controls.Add(Me._lblperc_1)
		Me.Frame3.Controls.Add(Me._lblhod_0)
		Me.Frame3.Controls.Add(Me._lblperc_0)
		Me.Frame3.Controls.Add(Me._lblsmen_0)
		Me.Frame3.Controls.Add(Me._lblsmen_5)
		Me.Frame3.Controls.Add(Me._lblsmen_6)
		Me.Frame3.Controls.Add(Me._lblsmen_1)
		Me.Frame3.Controls.Add(Me._lblsmen_7)
		Me.Frame3.Controls.Add(Me._lblsmen_8)
		Me.Frame3.Controls.Add(Me._lblsmen_9)
		Me.Frame3.Controls.Add(Me._lblsmen_10)
		Me.Frame3.Controls.Add(Me._lblsmen_4)
		Me.Frame3.Controls.Add(Me._lblsmen_2)
		Me.Frame3.Controls.Add(Me._lblsmen_3)
		Me.Frame3.Controls.Add(Me._lblperc_14)
		Me.Frame3.Controls.Add(Me._lblsmen_14)
		Me.Frame3.Controls.Add(Me._lblhod_14)
		Me.Frame3.Controls.Add(Me._lblsmen_16)
		Me.Frame3.Controls.Add(Me._lblperc_16)
		Me.Frame3.Controls.Add(Me._lblhod_16)
		Me.Frame3.Controls.Add(Me._lblsmen_17)
		Me.Frame3.Controls.Add(Me._lblperc_17)
		Me.Frame3.Controls.Add(Me._lblhod_17)
		Me.Frame3.Controls.Add(Me._lblsmen_18)
		Me.Frame3.Controls.Add(Me._lblperc_18)
		Me.Frame3.Controls.Add(Me._lblhod_18)
		Me.Frame3.Controls.Add(Me.ShapeContainer6)
		Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(0, 0)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(308, 307)
		Me.Frame3.TabIndex = 102
		Me.Frame3.Text = "Frame3"
		'
		'_optdochachadzka_24
		'
		Me._optdochachadzka_24.BackColor = System.Drawing.SystemColors.Control
		Me._optdochachadzka_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_24, CShort(24))
		Me._optdochachadzka_24.Location = New System.Drawing.Point(12, 392)
		Me._optdochachadzka_24.Name = "_optdochachadzka_24"
		Me._optdochachadzka_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_24.Size = New System.Drawing.Size(121, 17)
		Me._optdochachadzka_24.TabIndex = 188
		Me._optdochachadzka_24.Text = "Sprev ZPD- NpV"
		Me._optdochachadzka_24.UseVisualStyleBackColor = False
		Me._optdochachadzka_24.Visible = False
		'
		'_optdochachadzka_23
		'
		Me._optdochachadzka_23.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me._optdochachadzka_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_23, CShort(23))
		Me._optdochachadzka_23.Location = New System.Drawing.Point(20, 287)
		Me._optdochachadzka_23.Name = "_optdochachadzka_23"
		Me._optdochachadzka_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_23.Size = New System.Drawing.Size(121, 17)
		Me._optdochachadzka_23.TabIndex = 184
		Me._optdochachadzka_23.Text = "Sprev ZPD"
		Me._optdochachadzka_23.UseVisualStyleBackColor = False
		'
		'_optdochachadzka_22
		'
		Me._optdochachadzka_22.BackColor = System.Drawing.SystemColors.Control
		Me._optdochachadzka_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_22, CShort(22))
		Me._optdochachadzka_22.Location = New System.Drawing.Point(12, 415)
		Me._optdochachadzka_22.Name = "_optdochachadzka_22"
		Me._optdochachadzka_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_22.Size = New System.Drawing.Size(121, 17)
		Me._optdochachadzka_22.TabIndex = 180
		Me._optdochachadzka_22.Text = "Sprev RP-NpV"
		Me._optdochachadzka_22.UseVisualStyleBackColor = False
		Me._optdochachadzka_22.Visible = False
		'
		'_optdochachadzka_21
		'
		Me._optdochachadzka_21.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me._optdochachadzka_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_21, CShort(21))
		Me._optdochachadzka_21.Location = New System.Drawing.Point(20, 271)
		Me._optdochachadzka_21.Name = "_optdochachadzka_21"
		Me._optdochachadzka_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_21.Size = New System.Drawing.Size(121, 17)
		Me._optdochachadzka_21.TabIndex = 176
		Me._optdochachadzka_21.Text = "Sprev RP"
		Me._optdochachadzka_21.UseVisualStyleBackColor = False
		'
		'_optdochachadzka_20
		'
		Me._optdochachadzka_20.BackColor = System.Drawing.SystemColors.Control
		Me._optdochachadzka_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_20, CShort(20))
		Me._optdochachadzka_20.Location = New System.Drawing.Point(36, 336)
		Me._optdochachadzka_20.Name = "_optdochachadzka_20"
		Me._optdochachadzka_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_20.Size = New System.Drawing.Size(121, 17)
		Me._optdochachadzka_20.TabIndex = 172
		Me._optdochachadzka_20.Text = "Návšteva lek NpV"
		Me._optdochachadzka_20.UseVisualStyleBackColor = False
		Me._optdochachadzka_20.Visible = False
		'
		'_optdochachadzka_19
		'
		Me._optdochachadzka_19.BackColor = System.Drawing.SystemColors.Control
		Me._optdochachadzka_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_19, CShort(19))
		Me._optdochachadzka_19.Location = New System.Drawing.Point(44, 344)
		Me._optdochachadzka_19.Name = "_optdochachadzka_19"
		Me._optdochachadzka_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_19.Size = New System.Drawing.Size(121, 17)
		Me._optdochachadzka_19.TabIndex = 168
		Me._optdochachadzka_19.Text = "Návšteva lek PV"
		Me._optdochachadzka_19.UseVisualStyleBackColor = False
		Me._optdochachadzka_19.Visible = False
		'
		'_optdochachadzka_14
		'
		Me._optdochachadzka_14.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me._optdochachadzka_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_14, CShort(14))
		Me._optdochachadzka_14.Location = New System.Drawing.Point(20, 24)
		Me._optdochachadzka_14.Name = "_optdochachadzka_14"
		Me._optdochachadzka_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_14.Size = New System.Drawing.Size(129, 17)
		Me._optdochachadzka_14.TabIndex = 117
		Me._optdochachadzka_14.Text = "Odpracované spolu"
		Me._optdochachadzka_14.UseVisualStyleBackColor = False
		'
		'_optdochachadzka_10
		'
		Me._optdochachadzka_10.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me._optdochachadzka_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_10, CShort(10))
		Me._optdochachadzka_10.Location = New System.Drawing.Point(20, 168)
		Me._optdochachadzka_10.Name = "_optdochachadzka_10"
		Me._optdochachadzka_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_10.Size = New System.Drawing.Size(129, 17)
		Me._optdochachadzka_10.TabIndex = 116
		Me._optdochachadzka_10.Text = "Iné náhrady"
		Me._optdochachadzka_10.UseVisualStyleBackColor = False
		'
		'_optdochachadzka_9
		'
		Me._optdochachadzka_9.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me._optdochachadzka_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_9, CShort(9))
		Me._optdochachadzka_9.Location = New System.Drawing.Point(20, 152)
		Me._optdochachadzka_9.Name = "_optdochachadzka_9"
		Me._optdochachadzka_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optdochachadzka_9.Size = New System.Drawing.Size(125, 17)
		Me._optdochachadzka_9.TabIndex = 115
		Me._optdochachadzka_9.Text = "Neplat. voľno neospr."
		Me._optdochachadzka_9.UseVisualStyleBackColor = False
		'
		'_optdochachadzka_8
		'
		Me._optdochachadzka_8.BackColor = System.Drawing.Color.FromArgb(217, 228, 236)
		Me._optdochachadzka_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._optdochachadzka_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optdochachadzka.SetIndex(Me._optdochachadzka_8, CShort(8))
		Me._optdochachadzka_8.Location = New System.Drawing.Point(20, 136)
	End Sub
#End Region 
End Class
