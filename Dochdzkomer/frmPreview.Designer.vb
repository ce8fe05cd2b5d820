Imports Microsoft.VisualBasic.PowerPacks
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreview
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdtlac As System.Windows.Forms.Button
	Public WithEvents cmdZtvor As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
	Public WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
	Public WithEvents HScroll1 As System.Windows.Forms.HScrollBar
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents cmbStrana As System.Windows.Forms.ComboBox
	Public WithEvents chkSumar As System.Windows.Forms.CheckBox
	Public WithEvents dbgPersons As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents ScrollBoxX1 As AxScrollBoxXControl1.AxScrollBoxX
	Public WithEvents TreeView1 As System.Windows.Forms.TreeView
	Public WithEvents ScrollBoxX2 As AxScrollBoxXControl1.AxScrollBoxX
	Public WithEvents txtSearch As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblPersoncell As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents fraPersons As System.Windows.Forms.GroupBox
	Public WithEvents _tbPersons_Button1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbPersons_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbPersons_Button4 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button5 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbPersons_Button6 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button7 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbPersons_Button8 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button9 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbPersons_Button10 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button11 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button12 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbPersons_Button13 As System.Windows.Forms.ToolStripButton
	Public WithEvents tbPersons As System.Windows.Forms.ToolStrip
	Public WithEvents _Toolbar1_Button1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _Toolbar1_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar1_Button3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _Toolbar1_Button4 As System.Windows.Forms.ToolStripButton
	Public WithEvents Toolbar1 As System.Windows.Forms.ToolStrip
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreview))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdtlac = New System.Windows.Forms.Button
        Me.cmdZtvor = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.VScroll1 = New System.Windows.Forms.VScrollBar
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.HScroll1 = New System.Windows.Forms.HScrollBar
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.cmbStrana = New System.Windows.Forms.ComboBox
        Me.chkSumar = New System.Windows.Forms.CheckBox
        Me.fraPersons = New System.Windows.Forms.GroupBox
        Me.ScrollBoxX1 = New AxScrollBoxXControl1.AxScrollBoxX
        Me.dbgPersons = New AxMSFlexGridLib.AxMSFlexGrid
        Me.ScrollBoxX2 = New AxScrollBoxXControl1.AxScrollBoxX
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.txtSearch = New System.Windows.Forms.MaskedTextBox
        Me.lblPersoncell = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbPersons = New System.Windows.Forms.ToolStrip
        Me._tbPersons_Button1 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button2 = New System.Windows.Forms.ToolStripButton
        Me._tbPersons_Button3 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button4 = New System.Windows.Forms.ToolStripButton
        Me._tbPersons_Button5 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button6 = New System.Windows.Forms.ToolStripButton
        Me._tbPersons_Button7 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button8 = New System.Windows.Forms.ToolStripButton
        Me._tbPersons_Button9 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button10 = New System.Windows.Forms.ToolStripButton
        Me._tbPersons_Button11 = New System.Windows.Forms.ToolStripButton
        Me._tbPersons_Button12 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button13 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar1 = New System.Windows.Forms.ToolStrip
        Me._Toolbar1_Button1 = New System.Windows.Forms.ToolStripSeparator
        Me._Toolbar1_Button2 = New System.Windows.Forms.ToolStripButton
        Me._Toolbar1_Button3 = New System.Windows.Forms.ToolStripSeparator
        Me._Toolbar1_Button4 = New System.Windows.Forms.ToolStripButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Line4 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Line3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.AxCommonDialog1 = New AxMSComDlg.AxCommonDialog
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Frame1.SuspendLayout()
        Me.fraPersons.SuspendLayout()
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX1.SuspendLayout()
        CType(Me.dbgPersons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScrollBoxX2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX2.SuspendLayout()
        Me.tbPersons.SuspendLayout()
        Me.Toolbar1.SuspendLayout()
        CType(Me.AxCommonDialog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdtlac
        '
        Me.cmdtlac.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdtlac.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdtlac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdtlac.Location = New System.Drawing.Point(711, 507)
        Me.cmdtlac.Name = "cmdtlac"
        Me.cmdtlac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdtlac.Size = New System.Drawing.Size(81, 25)
        Me.cmdtlac.TabIndex = 19
        Me.cmdtlac.Text = "Tlač"
        Me.cmdtlac.UseVisualStyleBackColor = False
        '
        'cmdZtvor
        '
        Me.cmdZtvor.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdZtvor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZtvor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZtvor.Location = New System.Drawing.Point(799, 507)
        Me.cmdZtvor.Name = "cmdZtvor"
        Me.cmdZtvor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZtvor.Size = New System.Drawing.Size(81, 25)
        Me.cmdZtvor.TabIndex = 16
        Me.cmdZtvor.Text = "Zatvoriť"
        Me.cmdZtvor.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(887, 507)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 15
        Me.cmdHelp.Text = "Pomoc"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'VScroll1
        '
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll1.Enabled = False
        Me.VScroll1.LargeChange = 1
        Me.VScroll1.Location = New System.Drawing.Point(398, 72)
        Me.VScroll1.Maximum = 32767
        Me.VScroll1.Name = "VScroll1"
        Me.VScroll1.Size = New System.Drawing.Size(9, 374)
        Me.VScroll1.TabIndex = 13
        Me.VScroll1.TabStop = True
        Me.VScroll1.Visible = False
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "KEY06a")
        Me.imlToolbarIcons.Images.SetKeyName(1, "KEY07")
        Me.imlToolbarIcons.Images.SetKeyName(2, "KEY07b")
        Me.imlToolbarIcons.Images.SetKeyName(3, "KEY06b")
        Me.imlToolbarIcons.Images.SetKeyName(4, "Print1")
        Me.imlToolbarIcons.Images.SetKeyName(5, "Plus16")
        Me.imlToolbarIcons.Images.SetKeyName(6, "Minus16")
        Me.imlToolbarIcons.Images.SetKeyName(7, "")
        Me.imlToolbarIcons.Images.SetKeyName(8, "")
        Me.imlToolbarIcons.Images.SetKeyName(9, "")
        Me.imlToolbarIcons.Images.SetKeyName(10, "")
        '
        'HScroll1
        '
        Me.HScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll1.Enabled = False
        Me.HScroll1.LargeChange = 1
        Me.HScroll1.Location = New System.Drawing.Point(131, 446)
        Me.HScroll1.Maximum = 32767
        Me.HScroll1.Name = "HScroll1"
        Me.HScroll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll1.Size = New System.Drawing.Size(267, 9)
        Me.HScroll1.TabIndex = 12
        Me.HScroll1.TabStop = True
        Me.HScroll1.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.cmbStrana)
        Me.Frame1.Controls.Add(Me.chkSumar)
        Me.Frame1.Controls.Add(Me.fraPersons)
        Me.Frame1.Controls.Add(Me.tbPersons)
        Me.Frame1.Controls.Add(Me.Toolbar1)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.ShapeContainer1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(511, 7)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(458, 485)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(381, 60)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(33, 20)
        Me.Text2.TabIndex = 25
        Me.Text2.Text = "9999"
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(314, 61)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(33, 20)
        Me.Text1.TabIndex = 24
        Me.Text1.Text = "1"
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Check1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(8, 64)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(87, 17)
        Me.Check1.TabIndex = 17
        Me.Check1.Text = "Dochádzka"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'cmbStrana
        '
        Me.cmbStrana.BackColor = System.Drawing.SystemColors.Window
        Me.cmbStrana.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbStrana.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbStrana.Location = New System.Drawing.Point(163, 61)
        Me.cmbStrana.Name = "cmbStrana"
        Me.cmbStrana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbStrana.Size = New System.Drawing.Size(49, 21)
        Me.cmbStrana.TabIndex = 8
        '
        'chkSumar
        '
        Me.chkSumar.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.chkSumar.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSumar.Checked = True
        Me.chkSumar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSumar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSumar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSumar.Location = New System.Drawing.Point(8, 83)
        Me.chkSumar.Name = "chkSumar"
        Me.chkSumar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSumar.Size = New System.Drawing.Size(87, 17)
        Me.chkSumar.TabIndex = 7
        Me.chkSumar.Text = "Sumár"
        Me.chkSumar.UseVisualStyleBackColor = False
        '
        'fraPersons
        '
        Me.fraPersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fraPersons.Controls.Add(Me.ScrollBoxX1)
        Me.fraPersons.Controls.Add(Me.ScrollBoxX2)
        Me.fraPersons.Controls.Add(Me.txtSearch)
        Me.fraPersons.Controls.Add(Me.lblPersoncell)
        Me.fraPersons.Controls.Add(Me.Label3)
        Me.fraPersons.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.fraPersons.Location = New System.Drawing.Point(8, 112)
        Me.fraPersons.Name = "fraPersons"
        Me.fraPersons.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPersons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPersons.Size = New System.Drawing.Size(443, 367)
        Me.fraPersons.TabIndex = 2
        Me.fraPersons.TabStop = False
        Me.fraPersons.Text = " Zamestnanci "
        '
        'ScrollBoxX1
        '
        Me.ScrollBoxX1.Controls.Add(Me.dbgPersons)
        Me.ScrollBoxX1.Location = New System.Drawing.Point(240, 56)
        Me.ScrollBoxX1.Name = "ScrollBoxX1"
        Me.ScrollBoxX1.OcxState = CType(resources.GetObject("ScrollBoxX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX1.Size = New System.Drawing.Size(196, 308)
        Me.ScrollBoxX1.TabIndex = 20
        '
        'dbgPersons
        '
        Me.dbgPersons.Location = New System.Drawing.Point(0, 0)
        Me.dbgPersons.Name = "dbgPersons"
        Me.dbgPersons.OcxState = CType(resources.GetObject("dbgPersons.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dbgPersons.Size = New System.Drawing.Size(194, 306)
        Me.dbgPersons.TabIndex = 21
        '
        'ScrollBoxX2
        '
        Me.ScrollBoxX2.Controls.Add(Me.TreeView1)
        Me.ScrollBoxX2.Location = New System.Drawing.Point(8, 56)
        Me.ScrollBoxX2.Name = "ScrollBoxX2"
        Me.ScrollBoxX2.OcxState = CType(resources.GetObject("ScrollBoxX2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX2.Size = New System.Drawing.Size(226, 308)
        Me.ScrollBoxX2.TabIndex = 22
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(224, 306)
        Me.TreeView1.TabIndex = 23
        '
        'txtSearch
        '
        Me.txtSearch.AllowPromptAsInput = False
        Me.txtSearch.Location = New System.Drawing.Point(241, 10)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(195, 20)
        Me.txtSearch.TabIndex = 3
        '
        'lblPersoncell
        '
        Me.lblPersoncell.BackColor = System.Drawing.Color.Transparent
        Me.lblPersoncell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPersoncell.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPersoncell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPersoncell.Location = New System.Drawing.Point(241, 31)
        Me.lblPersoncell.Name = "lblPersoncell"
        Me.lblPersoncell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPersoncell.Size = New System.Drawing.Size(195, 18)
        Me.lblPersoncell.TabIndex = 5
        Me.lblPersoncell.Text = "Meno pracovníka"
        Me.lblPersoncell.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(128, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(106, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Vyhľadávanie mena:"
        '
        'tbPersons
        '
        Me.tbPersons.BackgroundImage = My.Resources.Resources.skuska
        Me.tbPersons.Dock = System.Windows.Forms.DockStyle.None
        Me.tbPersons.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbPersons.ImageList = Me.imlToolbarIcons
        Me.tbPersons.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbPersons_Button1, Me._tbPersons_Button2, Me._tbPersons_Button3, Me._tbPersons_Button4, Me._tbPersons_Button5, Me._tbPersons_Button6, Me._tbPersons_Button7, Me._tbPersons_Button8, Me._tbPersons_Button9, Me._tbPersons_Button10, Me._tbPersons_Button11, Me._tbPersons_Button12, Me._tbPersons_Button13})
        Me.tbPersons.Location = New System.Drawing.Point(12, 13)
        Me.tbPersons.Name = "tbPersons"
        Me.tbPersons.Size = New System.Drawing.Size(169, 25)
        Me.tbPersons.TabIndex = 6
        '
        '_tbPersons_Button1
        '
        Me._tbPersons_Button1.AutoSize = False
        Me._tbPersons_Button1.Name = "_tbPersons_Button1"
        Me._tbPersons_Button1.Size = New System.Drawing.Size(0, 22)
        Me._tbPersons_Button1.Visible = False
        '
        '_tbPersons_Button2
        '
        Me._tbPersons_Button2.AutoSize = False
        Me._tbPersons_Button2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbPersons_Button2.ImageKey = "KEY06a"
        Me._tbPersons_Button2.Name = "_tbPersons_Button2"
        Me._tbPersons_Button2.Size = New System.Drawing.Size(24, 22)
        Me._tbPersons_Button2.Tag = "Prva"
        Me._tbPersons_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbPersons_Button2.ToolTipText = "Prvá strana"
        '
        '_tbPersons_Button3
        '
        Me._tbPersons_Button3.AutoSize = False
        Me._tbPersons_Button3.Name = "_tbPersons_Button3"
        Me._tbPersons_Button3.Size = New System.Drawing.Size(0, 22)
        Me._tbPersons_Button3.Visible = False
        '
        '_tbPersons_Button4
        '
        Me._tbPersons_Button4.AutoSize = False
        Me._tbPersons_Button4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbPersons_Button4.ImageKey = "KEY07"
        Me._tbPersons_Button4.Name = "_tbPersons_Button4"
        Me._tbPersons_Button4.Size = New System.Drawing.Size(24, 22)
        Me._tbPersons_Button4.Tag = "Pred"
        Me._tbPersons_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbPersons_Button4.ToolTipText = "Predchádzajúca strana"
        '
        '_tbPersons_Button5
        '
        Me._tbPersons_Button5.AutoSize = False
        Me._tbPersons_Button5.Name = "_tbPersons_Button5"
        Me._tbPersons_Button5.Size = New System.Drawing.Size(0, 22)
        Me._tbPersons_Button5.Visible = False
        '
        '_tbPersons_Button6
        '
        Me._tbPersons_Button6.AutoSize = False
        Me._tbPersons_Button6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbPersons_Button6.ImageKey = "KEY07b"
        Me._tbPersons_Button6.Name = "_tbPersons_Button6"
        Me._tbPersons_Button6.Size = New System.Drawing.Size(24, 22)
        Me._tbPersons_Button6.Tag = "Nasl"
        Me._tbPersons_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbPersons_Button6.ToolTipText = "Nasledujúca strana"
        '
        '_tbPersons_Button7
        '
        Me._tbPersons_Button7.AutoSize = False
        Me._tbPersons_Button7.Name = "_tbPersons_Button7"
        Me._tbPersons_Button7.Size = New System.Drawing.Size(0, 22)
        Me._tbPersons_Button7.Visible = False
        '
        '_tbPersons_Button8
        '
        Me._tbPersons_Button8.AutoSize = False
        Me._tbPersons_Button8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbPersons_Button8.ImageKey = "KEY06b"
        Me._tbPersons_Button8.Name = "_tbPersons_Button8"
        Me._tbPersons_Button8.Size = New System.Drawing.Size(24, 22)
        Me._tbPersons_Button8.Tag = "Posl"
        Me._tbPersons_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbPersons_Button8.ToolTipText = "Posledná strana"
        '
        '_tbPersons_Button9
        '
        Me._tbPersons_Button9.AutoSize = False
        Me._tbPersons_Button9.Name = "_tbPersons_Button9"
        Me._tbPersons_Button9.Size = New System.Drawing.Size(0, 22)
        '
        '_tbPersons_Button10
        '
        Me._tbPersons_Button10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbPersons_Button10.ImageKey = "Plus16"
        Me._tbPersons_Button10.Name = "_tbPersons_Button10"
        Me._tbPersons_Button10.Size = New System.Drawing.Size(23, 22)
        Me._tbPersons_Button10.Tag = "Plus"
        Me._tbPersons_Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbPersons_Button10.ToolTipText = "Plus"
        '
        '_tbPersons_Button11
        '
        Me._tbPersons_Button11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbPersons_Button11.ImageKey = "Minus16"
        Me._tbPersons_Button11.Name = "_tbPersons_Button11"
        Me._tbPersons_Button11.Size = New System.Drawing.Size(23, 22)
        Me._tbPersons_Button11.Tag = "Minus"
        Me._tbPersons_Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbPersons_Button11.ToolTipText = "Mínus"
        '
        '_tbPersons_Button12
        '
        Me._tbPersons_Button12.AutoSize = False
        Me._tbPersons_Button12.Name = "_tbPersons_Button12"
        Me._tbPersons_Button12.Size = New System.Drawing.Size(0, 22)
        '
        '_tbPersons_Button13
        '
        Me._tbPersons_Button13.AutoSize = False
        Me._tbPersons_Button13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbPersons_Button13.ImageKey = "Print1"
        Me._tbPersons_Button13.Name = "_tbPersons_Button13"
        Me._tbPersons_Button13.Size = New System.Drawing.Size(24, 22)
        Me._tbPersons_Button13.Tag = "Print"
        Me._tbPersons_Button13.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbPersons_Button13.ToolTipText = "Vytlačiť údaje"
        '
        'Toolbar1
        '
        Me.Toolbar1.BackgroundImage = My.Resources.Resources.skuska
        Me.Toolbar1.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar1.ImageList = Me.imlToolbarIcons
        Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Toolbar1_Button1, Me._Toolbar1_Button2, Me._Toolbar1_Button3, Me._Toolbar1_Button4})
        Me.Toolbar1.Location = New System.Drawing.Point(226, 13)
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.Size = New System.Drawing.Size(82, 25)
        Me.Toolbar1.TabIndex = 18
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
        Me._Toolbar1_Button2.Checked = True
        Me._Toolbar1_Button2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Toolbar1_Button2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Toolbar1_Button2.Image = CType(resources.GetObject("_Toolbar1_Button2.Image"), System.Drawing.Image)
        Me._Toolbar1_Button2.Name = "_Toolbar1_Button2"
        Me._Toolbar1_Button2.Size = New System.Drawing.Size(24, 22)
        Me._Toolbar1_Button2.Tag = "Portrait"
        Me._Toolbar1_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._Toolbar1_Button2.ToolTipText = "portriat"
        '
        '_Toolbar1_Button3
        '
        Me._Toolbar1_Button3.AutoSize = False
        Me._Toolbar1_Button3.Name = "_Toolbar1_Button3"
        Me._Toolbar1_Button3.Size = New System.Drawing.Size(0, 22)
        Me._Toolbar1_Button3.Visible = False
        '
        '_Toolbar1_Button4
        '
        Me._Toolbar1_Button4.AutoSize = False
        Me._Toolbar1_Button4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Toolbar1_Button4.Image = CType(resources.GetObject("_Toolbar1_Button4.Image"), System.Drawing.Image)
        Me._Toolbar1_Button4.Name = "_Toolbar1_Button4"
        Me._Toolbar1_Button4.Size = New System.Drawing.Size(24, 22)
        Me._Toolbar1_Button4.Tag = "landscape"
        Me._Toolbar1_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Toolbar1_Button4.ToolTipText = "landscape"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(245, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(63, 21)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Strana od"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(353, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 17)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "do"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(117, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Strana:"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line4, Me.Line3})
        Me.ShapeContainer1.Size = New System.Drawing.Size(458, 472)
        Me.ShapeContainer1.TabIndex = 28
        Me.ShapeContainer1.TabStop = False
        '
        'Line4
        '
        Me.Line4.BorderColor = System.Drawing.SystemColors.ControlLight
        Me.Line4.Name = "Line4"
        Me.Line4.X1 = 7
        Me.Line4.X2 = 367
        Me.Line4.Y1 = 32
        Me.Line4.Y2 = 32
        '
        'Line3
        '
        Me.Line3.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Line3.Name = "Line3"
        Me.Line3.X1 = 12
        Me.Line3.X2 = 438
        Me.Line3.Y1 = 33
        Me.Line3.Y2 = 33
        '
        'AxCommonDialog1
        '
        Me.AxCommonDialog1.Enabled = True
        Me.AxCommonDialog1.Location = New System.Drawing.Point(650, 495)
        Me.AxCommonDialog1.Name = "AxCommonDialog1"
        Me.AxCommonDialog1.OcxState = CType(resources.GetObject("AxCommonDialog1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxCommonDialog1.Size = New System.Drawing.Size(32, 32)
        Me.AxCommonDialog1.TabIndex = 20
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.Document = Me.PrintDocument1
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(12, 7)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(483, 525)
        Me.PrintPreviewControl1.TabIndex = 21
        Me.PrintPreviewControl1.Zoom = 0.3550042771599658
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(980, 544)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.AxCommonDialog1)
        Me.Controls.Add(Me.cmdtlac)
        Me.Controls.Add(Me.cmdZtvor)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.VScroll1)
        Me.Controls.Add(Me.HScroll1)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(278, 34)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreview"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Náhľad na tlač"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.fraPersons.ResumeLayout(False)
        Me.fraPersons.PerformLayout()
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX1.ResumeLayout(False)
        CType(Me.dbgPersons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScrollBoxX2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX2.ResumeLayout(False)
        Me.tbPersons.ResumeLayout(False)
        Me.tbPersons.PerformLayout()
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        CType(Me.AxCommonDialog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxCommonDialog1 As AxMSComDlg.AxCommonDialog
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents Line4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line3 As Microsoft.VisualBasic.PowerPacks.LineShape
#End Region
End Class
