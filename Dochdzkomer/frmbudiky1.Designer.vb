<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmbudiky1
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
	Public WithEvents _mebTimedo_13 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_12 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_11 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_10 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_9 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_8 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_7 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_6 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_5 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_4 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_3 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_2 As System.Windows.Forms.TextBox
	Public WithEvents _mebTimedo_1 As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents _mebTime_1 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_2 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_3 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_4 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_5 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_6 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_7 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_8 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_9 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_10 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_11 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_12 As System.Windows.Forms.TextBox
	Public WithEvents _mebTime_13 As System.Windows.Forms.TextBox
	Public WithEvents _Label16_2 As System.Windows.Forms.Label
	Public WithEvents _Label16_0 As System.Windows.Forms.Label
	Public WithEvents _Label3_12 As System.Windows.Forms.Label
	Public WithEvents _Label3_11 As System.Windows.Forms.Label
	Public WithEvents _Label3_10 As System.Windows.Forms.Label
	Public WithEvents _Label3_9 As System.Windows.Forms.Label
	Public WithEvents _Label3_8 As System.Windows.Forms.Label
	Public WithEvents _Label3_7 As System.Windows.Forms.Label
	Public WithEvents _Label3_6 As System.Windows.Forms.Label
	Public WithEvents _Label3_5 As System.Windows.Forms.Label
	Public WithEvents _Label3_4 As System.Windows.Forms.Label
	Public WithEvents _Label3_3 As System.Windows.Forms.Label
	Public WithEvents _Label3_2 As System.Windows.Forms.Label
	Public WithEvents _Label3_1 As System.Windows.Forms.Label
	Public WithEvents _Label16_1 As System.Windows.Forms.Label
	Public WithEvents _Label3_0 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label16 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents mebTime As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents mebTimedo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmbudiky1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._mebTimedo_13 = New System.Windows.Forms.TextBox
        Me._mebTimedo_12 = New System.Windows.Forms.TextBox
        Me._mebTimedo_11 = New System.Windows.Forms.TextBox
        Me._mebTimedo_10 = New System.Windows.Forms.TextBox
        Me._mebTimedo_9 = New System.Windows.Forms.TextBox
        Me._mebTimedo_8 = New System.Windows.Forms.TextBox
        Me._mebTimedo_7 = New System.Windows.Forms.TextBox
        Me._mebTimedo_6 = New System.Windows.Forms.TextBox
        Me._mebTimedo_5 = New System.Windows.Forms.TextBox
        Me._mebTimedo_4 = New System.Windows.Forms.TextBox
        Me._mebTimedo_3 = New System.Windows.Forms.TextBox
        Me._mebTimedo_2 = New System.Windows.Forms.TextBox
        Me._mebTimedo_1 = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me._mebTime_1 = New System.Windows.Forms.TextBox
        Me._mebTime_2 = New System.Windows.Forms.TextBox
        Me._mebTime_3 = New System.Windows.Forms.TextBox
        Me._mebTime_4 = New System.Windows.Forms.TextBox
        Me._mebTime_5 = New System.Windows.Forms.TextBox
        Me._mebTime_6 = New System.Windows.Forms.TextBox
        Me._mebTime_7 = New System.Windows.Forms.TextBox
        Me._mebTime_8 = New System.Windows.Forms.TextBox
        Me._mebTime_9 = New System.Windows.Forms.TextBox
        Me._mebTime_10 = New System.Windows.Forms.TextBox
        Me._mebTime_11 = New System.Windows.Forms.TextBox
        Me._mebTime_12 = New System.Windows.Forms.TextBox
        Me._mebTime_13 = New System.Windows.Forms.TextBox
        Me._Label16_2 = New System.Windows.Forms.Label
        Me._Label16_0 = New System.Windows.Forms.Label
        Me._Label3_12 = New System.Windows.Forms.Label
        Me._Label3_11 = New System.Windows.Forms.Label
        Me._Label3_10 = New System.Windows.Forms.Label
        Me._Label3_9 = New System.Windows.Forms.Label
        Me._Label3_8 = New System.Windows.Forms.Label
        Me._Label3_7 = New System.Windows.Forms.Label
        Me._Label3_6 = New System.Windows.Forms.Label
        Me._Label3_5 = New System.Windows.Forms.Label
        Me._Label3_4 = New System.Windows.Forms.Label
        Me._Label3_3 = New System.Windows.Forms.Label
        Me._Label3_2 = New System.Windows.Forms.Label
        Me._Label3_1 = New System.Windows.Forms.Label
        Me._Label16_1 = New System.Windows.Forms.Label
        Me._Label3_0 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label16 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.mebTime = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.mebTimedo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mebTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mebTimedo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_mebTimedo_13
        '
        Me._mebTimedo_13.AcceptsReturn = True
        Me._mebTimedo_13.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_13, CType(13, Short))
        Me._mebTimedo_13.Location = New System.Drawing.Point(120, 288)
        Me._mebTimedo_13.MaxLength = 0
        Me._mebTimedo_13.Name = "_mebTimedo_13"
        Me._mebTimedo_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_13.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_13.TabIndex = 25
        Me._mebTimedo_13.Text = "  :  "
        '
        '_mebTimedo_12
        '
        Me._mebTimedo_12.AcceptsReturn = True
        Me._mebTimedo_12.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_12, CType(12, Short))
        Me._mebTimedo_12.Location = New System.Drawing.Point(120, 272)
        Me._mebTimedo_12.MaxLength = 0
        Me._mebTimedo_12.Name = "_mebTimedo_12"
        Me._mebTimedo_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_12.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_12.TabIndex = 23
        Me._mebTimedo_12.Text = "  :  "
        '
        '_mebTimedo_11
        '
        Me._mebTimedo_11.AcceptsReturn = True
        Me._mebTimedo_11.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_11, CType(11, Short))
        Me._mebTimedo_11.Location = New System.Drawing.Point(120, 256)
        Me._mebTimedo_11.MaxLength = 0
        Me._mebTimedo_11.Name = "_mebTimedo_11"
        Me._mebTimedo_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_11.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_11.TabIndex = 21
        Me._mebTimedo_11.Text = "  :  "
        '
        '_mebTimedo_10
        '
        Me._mebTimedo_10.AcceptsReturn = True
        Me._mebTimedo_10.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_10, CType(10, Short))
        Me._mebTimedo_10.Location = New System.Drawing.Point(120, 240)
        Me._mebTimedo_10.MaxLength = 0
        Me._mebTimedo_10.Name = "_mebTimedo_10"
        Me._mebTimedo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_10.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_10.TabIndex = 19
        Me._mebTimedo_10.Text = "  :  "
        '
        '_mebTimedo_9
        '
        Me._mebTimedo_9.AcceptsReturn = True
        Me._mebTimedo_9.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_9, CType(9, Short))
        Me._mebTimedo_9.Location = New System.Drawing.Point(120, 224)
        Me._mebTimedo_9.MaxLength = 0
        Me._mebTimedo_9.Name = "_mebTimedo_9"
        Me._mebTimedo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_9.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_9.TabIndex = 17
        Me._mebTimedo_9.Text = "  :  "
        '
        '_mebTimedo_8
        '
        Me._mebTimedo_8.AcceptsReturn = True
        Me._mebTimedo_8.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_8, CType(8, Short))
        Me._mebTimedo_8.Location = New System.Drawing.Point(120, 208)
        Me._mebTimedo_8.MaxLength = 0
        Me._mebTimedo_8.Name = "_mebTimedo_8"
        Me._mebTimedo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_8.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_8.TabIndex = 15
        Me._mebTimedo_8.Text = "  :  "
        '
        '_mebTimedo_7
        '
        Me._mebTimedo_7.AcceptsReturn = True
        Me._mebTimedo_7.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_7, CType(7, Short))
        Me._mebTimedo_7.Location = New System.Drawing.Point(120, 192)
        Me._mebTimedo_7.MaxLength = 0
        Me._mebTimedo_7.Name = "_mebTimedo_7"
        Me._mebTimedo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_7.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_7.TabIndex = 13
        Me._mebTimedo_7.Text = "  :  "
        '
        '_mebTimedo_6
        '
        Me._mebTimedo_6.AcceptsReturn = True
        Me._mebTimedo_6.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_6, CType(6, Short))
        Me._mebTimedo_6.Location = New System.Drawing.Point(120, 176)
        Me._mebTimedo_6.MaxLength = 0
        Me._mebTimedo_6.Name = "_mebTimedo_6"
        Me._mebTimedo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_6.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_6.TabIndex = 11
        Me._mebTimedo_6.Text = "  :  "
        '
        '_mebTimedo_5
        '
        Me._mebTimedo_5.AcceptsReturn = True
        Me._mebTimedo_5.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_5, CType(5, Short))
        Me._mebTimedo_5.Location = New System.Drawing.Point(120, 160)
        Me._mebTimedo_5.MaxLength = 0
        Me._mebTimedo_5.Name = "_mebTimedo_5"
        Me._mebTimedo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_5.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_5.TabIndex = 9
        Me._mebTimedo_5.Text = "  :  "
        '
        '_mebTimedo_4
        '
        Me._mebTimedo_4.AcceptsReturn = True
        Me._mebTimedo_4.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_4, CType(4, Short))
        Me._mebTimedo_4.Location = New System.Drawing.Point(120, 144)
        Me._mebTimedo_4.MaxLength = 0
        Me._mebTimedo_4.Name = "_mebTimedo_4"
        Me._mebTimedo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_4.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_4.TabIndex = 7
        Me._mebTimedo_4.Text = "  :  "
        '
        '_mebTimedo_3
        '
        Me._mebTimedo_3.AcceptsReturn = True
        Me._mebTimedo_3.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_3, CType(3, Short))
        Me._mebTimedo_3.Location = New System.Drawing.Point(120, 128)
        Me._mebTimedo_3.MaxLength = 0
        Me._mebTimedo_3.Name = "_mebTimedo_3"
        Me._mebTimedo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_3.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_3.TabIndex = 5
        Me._mebTimedo_3.Text = "  :  "
        '
        '_mebTimedo_2
        '
        Me._mebTimedo_2.AcceptsReturn = True
        Me._mebTimedo_2.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_2, CType(2, Short))
        Me._mebTimedo_2.Location = New System.Drawing.Point(120, 112)
        Me._mebTimedo_2.MaxLength = 0
        Me._mebTimedo_2.Name = "_mebTimedo_2"
        Me._mebTimedo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_2.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_2.TabIndex = 3
        Me._mebTimedo_2.Text = "  :  "
        '
        '_mebTimedo_1
        '
        Me._mebTimedo_1.AcceptsReturn = True
        Me._mebTimedo_1.BackColor = System.Drawing.SystemColors.Window
        Me._mebTimedo_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTimedo_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTimedo.SetIndex(Me._mebTimedo_1, CType(1, Short))
        Me._mebTimedo_1.Location = New System.Drawing.Point(120, 96)
        Me._mebTimedo_1.MaxLength = 0
        Me._mebTimedo_1.Name = "_mebTimedo_1"
        Me._mebTimedo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTimedo_1.Size = New System.Drawing.Size(65, 20)
        Me._mebTimedo_1.TabIndex = 1
        Me._mebTimedo_1.Text = "  :  "
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(208, 288)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 27
        Me.cmdCancel.Text = "Zrušiť"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(208, 248)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(81, 25)
        Me.cmdOk.TabIndex = 26
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        '_mebTime_1
        '
        Me._mebTime_1.AcceptsReturn = True
        Me._mebTime_1.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_1, CType(1, Short))
        Me._mebTime_1.Location = New System.Drawing.Point(48, 96)
        Me._mebTime_1.MaxLength = 0
        Me._mebTime_1.Name = "_mebTime_1"
        Me._mebTime_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_1.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_1.TabIndex = 0
        Me._mebTime_1.Text = "  :  "
        '
        '_mebTime_2
        '
        Me._mebTime_2.AcceptsReturn = True
        Me._mebTime_2.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_2, CType(2, Short))
        Me._mebTime_2.Location = New System.Drawing.Point(48, 112)
        Me._mebTime_2.MaxLength = 0
        Me._mebTime_2.Name = "_mebTime_2"
        Me._mebTime_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_2.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_2.TabIndex = 2
        Me._mebTime_2.Text = "  :  "
        '
        '_mebTime_3
        '
        Me._mebTime_3.AcceptsReturn = True
        Me._mebTime_3.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_3, CType(3, Short))
        Me._mebTime_3.Location = New System.Drawing.Point(48, 128)
        Me._mebTime_3.MaxLength = 0
        Me._mebTime_3.Name = "_mebTime_3"
        Me._mebTime_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_3.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_3.TabIndex = 4
        Me._mebTime_3.Text = "  :  "
        '
        '_mebTime_4
        '
        Me._mebTime_4.AcceptsReturn = True
        Me._mebTime_4.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_4, CType(4, Short))
        Me._mebTime_4.Location = New System.Drawing.Point(48, 144)
        Me._mebTime_4.MaxLength = 0
        Me._mebTime_4.Name = "_mebTime_4"
        Me._mebTime_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_4.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_4.TabIndex = 6
        Me._mebTime_4.Text = "  :  "
        '
        '_mebTime_5
        '
        Me._mebTime_5.AcceptsReturn = True
        Me._mebTime_5.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_5, CType(5, Short))
        Me._mebTime_5.Location = New System.Drawing.Point(48, 160)
        Me._mebTime_5.MaxLength = 0
        Me._mebTime_5.Name = "_mebTime_5"
        Me._mebTime_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_5.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_5.TabIndex = 8
        Me._mebTime_5.Text = "  :  "
        '
        '_mebTime_6
        '
        Me._mebTime_6.AcceptsReturn = True
        Me._mebTime_6.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_6, CType(6, Short))
        Me._mebTime_6.Location = New System.Drawing.Point(48, 176)
        Me._mebTime_6.MaxLength = 0
        Me._mebTime_6.Name = "_mebTime_6"
        Me._mebTime_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_6.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_6.TabIndex = 10
        Me._mebTime_6.Text = "  :  "
        '
        '_mebTime_7
        '
        Me._mebTime_7.AcceptsReturn = True
        Me._mebTime_7.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_7, CType(7, Short))
        Me._mebTime_7.Location = New System.Drawing.Point(48, 192)
        Me._mebTime_7.MaxLength = 0
        Me._mebTime_7.Name = "_mebTime_7"
        Me._mebTime_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_7.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_7.TabIndex = 12
        Me._mebTime_7.Text = "  :  "
        '
        '_mebTime_8
        '
        Me._mebTime_8.AcceptsReturn = True
        Me._mebTime_8.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_8, CType(8, Short))
        Me._mebTime_8.Location = New System.Drawing.Point(48, 208)
        Me._mebTime_8.MaxLength = 0
        Me._mebTime_8.Name = "_mebTime_8"
        Me._mebTime_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_8.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_8.TabIndex = 14
        Me._mebTime_8.Text = "  :  "
        '
        '_mebTime_9
        '
        Me._mebTime_9.AcceptsReturn = True
        Me._mebTime_9.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_9, CType(9, Short))
        Me._mebTime_9.Location = New System.Drawing.Point(48, 224)
        Me._mebTime_9.MaxLength = 0
        Me._mebTime_9.Name = "_mebTime_9"
        Me._mebTime_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_9.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_9.TabIndex = 16
        Me._mebTime_9.Text = "  :  "
        '
        '_mebTime_10
        '
        Me._mebTime_10.AcceptsReturn = True
        Me._mebTime_10.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_10, CType(10, Short))
        Me._mebTime_10.Location = New System.Drawing.Point(48, 240)
        Me._mebTime_10.MaxLength = 0
        Me._mebTime_10.Name = "_mebTime_10"
        Me._mebTime_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_10.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_10.TabIndex = 18
        Me._mebTime_10.Text = "  :  "
        '
        '_mebTime_11
        '
        Me._mebTime_11.AcceptsReturn = True
        Me._mebTime_11.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_11, CType(11, Short))
        Me._mebTime_11.Location = New System.Drawing.Point(48, 256)
        Me._mebTime_11.MaxLength = 0
        Me._mebTime_11.Name = "_mebTime_11"
        Me._mebTime_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_11.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_11.TabIndex = 20
        Me._mebTime_11.Text = "  :  "
        '
        '_mebTime_12
        '
        Me._mebTime_12.AcceptsReturn = True
        Me._mebTime_12.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_12, CType(12, Short))
        Me._mebTime_12.Location = New System.Drawing.Point(48, 272)
        Me._mebTime_12.MaxLength = 0
        Me._mebTime_12.Name = "_mebTime_12"
        Me._mebTime_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_12.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_12.TabIndex = 22
        Me._mebTime_12.Text = "  :  "
        '
        '_mebTime_13
        '
        Me._mebTime_13.AcceptsReturn = True
        Me._mebTime_13.BackColor = System.Drawing.SystemColors.Window
        Me._mebTime_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebTime_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebTime.SetIndex(Me._mebTime_13, CType(13, Short))
        Me._mebTime_13.Location = New System.Drawing.Point(48, 288)
        Me._mebTime_13.MaxLength = 0
        Me._mebTime_13.Name = "_mebTime_13"
        Me._mebTime_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebTime_13.Size = New System.Drawing.Size(65, 20)
        Me._mebTime_13.TabIndex = 24
        Me._mebTime_13.Text = "  :  "
        '
        '_Label16_2
        '
        Me._Label16_2.BackColor = System.Drawing.Color.Transparent
        Me._Label16_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label16_2.ForeColor = System.Drawing.Color.Blue
        Me.Label16.SetIndex(Me._Label16_2, CType(2, Short))
        Me._Label16_2.Location = New System.Drawing.Point(88, 64)
        Me._Label16_2.Name = "_Label16_2"
        Me._Label16_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label16_2.Size = New System.Drawing.Size(65, 17)
        Me._Label16_2.TabIndex = 45
        Me._Label16_2.Text = "Čas prístupu"
        Me._Label16_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label16_0
        '
        Me._Label16_0.BackColor = System.Drawing.Color.Transparent
        Me._Label16_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label16_0.ForeColor = System.Drawing.Color.Blue
        Me.Label16.SetIndex(Me._Label16_0, CType(0, Short))
        Me._Label16_0.Location = New System.Drawing.Point(120, 80)
        Me._Label16_0.Name = "_Label16_0"
        Me._Label16_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label16_0.Size = New System.Drawing.Size(65, 17)
        Me._Label16_0.TabIndex = 44
        Me._Label16_0.Text = "do"
        Me._Label16_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label3_12
        '
        Me._Label3_12.BackColor = System.Drawing.Color.Transparent
        Me._Label3_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_12.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_12, CType(12, Short))
        Me._Label3_12.Location = New System.Drawing.Point(8, 291)
        Me._Label3_12.Name = "_Label3_12"
        Me._Label3_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_12.Size = New System.Drawing.Size(37, 17)
        Me._Label3_12.TabIndex = 43
        Me._Label3_12.Text = "  13"
        '
        '_Label3_11
        '
        Me._Label3_11.BackColor = System.Drawing.Color.Transparent
        Me._Label3_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_11.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_11, CType(11, Short))
        Me._Label3_11.Location = New System.Drawing.Point(8, 275)
        Me._Label3_11.Name = "_Label3_11"
        Me._Label3_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_11.Size = New System.Drawing.Size(37, 16)
        Me._Label3_11.TabIndex = 42
        Me._Label3_11.Text = "  12"
        '
        '_Label3_10
        '
        Me._Label3_10.BackColor = System.Drawing.Color.Transparent
        Me._Label3_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_10.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_10, CType(10, Short))
        Me._Label3_10.Location = New System.Drawing.Point(8, 259)
        Me._Label3_10.Name = "_Label3_10"
        Me._Label3_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_10.Size = New System.Drawing.Size(37, 16)
        Me._Label3_10.TabIndex = 41
        Me._Label3_10.Text = "  11"
        '
        '_Label3_9
        '
        Me._Label3_9.BackColor = System.Drawing.Color.Transparent
        Me._Label3_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_9.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_9, CType(9, Short))
        Me._Label3_9.Location = New System.Drawing.Point(8, 243)
        Me._Label3_9.Name = "_Label3_9"
        Me._Label3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_9.Size = New System.Drawing.Size(37, 16)
        Me._Label3_9.TabIndex = 40
        Me._Label3_9.Text = "  10"
        '
        '_Label3_8
        '
        Me._Label3_8.BackColor = System.Drawing.Color.Transparent
        Me._Label3_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_8.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_8, CType(8, Short))
        Me._Label3_8.Location = New System.Drawing.Point(8, 227)
        Me._Label3_8.Name = "_Label3_8"
        Me._Label3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_8.Size = New System.Drawing.Size(37, 16)
        Me._Label3_8.TabIndex = 39
        Me._Label3_8.Text = "    9"
        '
        '_Label3_7
        '
        Me._Label3_7.BackColor = System.Drawing.Color.Transparent
        Me._Label3_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_7.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_7, CType(7, Short))
        Me._Label3_7.Location = New System.Drawing.Point(8, 212)
        Me._Label3_7.Name = "_Label3_7"
        Me._Label3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_7.Size = New System.Drawing.Size(37, 16)
        Me._Label3_7.TabIndex = 38
        Me._Label3_7.Text = "    8"
        '
        '_Label3_6
        '
        Me._Label3_6.BackColor = System.Drawing.Color.Transparent
        Me._Label3_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_6.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_6, CType(6, Short))
        Me._Label3_6.Location = New System.Drawing.Point(8, 196)
        Me._Label3_6.Name = "_Label3_6"
        Me._Label3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_6.Size = New System.Drawing.Size(37, 16)
        Me._Label3_6.TabIndex = 37
        Me._Label3_6.Text = "    7"
        '
        '_Label3_5
        '
        Me._Label3_5.BackColor = System.Drawing.Color.Transparent
        Me._Label3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_5.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_5, CType(5, Short))
        Me._Label3_5.Location = New System.Drawing.Point(8, 180)
        Me._Label3_5.Name = "_Label3_5"
        Me._Label3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_5.Size = New System.Drawing.Size(37, 16)
        Me._Label3_5.TabIndex = 36
        Me._Label3_5.Text = "    6"
        '
        '_Label3_4
        '
        Me._Label3_4.BackColor = System.Drawing.Color.Transparent
        Me._Label3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_4.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_4, CType(4, Short))
        Me._Label3_4.Location = New System.Drawing.Point(8, 164)
        Me._Label3_4.Name = "_Label3_4"
        Me._Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_4.Size = New System.Drawing.Size(37, 16)
        Me._Label3_4.TabIndex = 35
        Me._Label3_4.Text = "    5"
        '
        '_Label3_3
        '
        Me._Label3_3.BackColor = System.Drawing.Color.Transparent
        Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_3, CType(3, Short))
        Me._Label3_3.Location = New System.Drawing.Point(8, 148)
        Me._Label3_3.Name = "_Label3_3"
        Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_3.Size = New System.Drawing.Size(37, 16)
        Me._Label3_3.TabIndex = 34
        Me._Label3_3.Text = "    4"
        '
        '_Label3_2
        '
        Me._Label3_2.BackColor = System.Drawing.Color.Transparent
        Me._Label3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_2.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_2, CType(2, Short))
        Me._Label3_2.Location = New System.Drawing.Point(8, 132)
        Me._Label3_2.Name = "_Label3_2"
        Me._Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_2.Size = New System.Drawing.Size(37, 16)
        Me._Label3_2.TabIndex = 33
        Me._Label3_2.Text = "    3"
        '
        '_Label3_1
        '
        Me._Label3_1.BackColor = System.Drawing.Color.Transparent
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
        Me._Label3_1.Location = New System.Drawing.Point(8, 116)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(37, 16)
        Me._Label3_1.TabIndex = 32
        Me._Label3_1.Text = "    2"
        '
        '_Label16_1
        '
        Me._Label16_1.BackColor = System.Drawing.Color.Transparent
        Me._Label16_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label16_1.ForeColor = System.Drawing.Color.Blue
        Me.Label16.SetIndex(Me._Label16_1, CType(1, Short))
        Me._Label16_1.Location = New System.Drawing.Point(48, 80)
        Me._Label16_1.Name = "_Label16_1"
        Me._Label16_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label16_1.Size = New System.Drawing.Size(65, 17)
        Me._Label16_1.TabIndex = 31
        Me._Label16_1.Text = "od"
        Me._Label16_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label3_0
        '
        Me._Label3_0.BackColor = System.Drawing.Color.Transparent
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me._Label3_0.Location = New System.Drawing.Point(8, 99)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(37, 15)
        Me._Label3_0.TabIndex = 30
        Me._Label3_0.Text = "    1"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.Color.Transparent
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.ForeColor = System.Drawing.Color.Blue
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me._Label2_0.Location = New System.Drawing.Point(8, 64)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(37, 17)
        Me._Label2_0.TabIndex = 29
        Me._Label2_0.Text = "Por. č."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(241, 41)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Nastav čas zón, od kedy do kedy môže prístupový systém vpustiť pracovníka na prac" & _
            "ovisko"
        '
        'frmbudiky1
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(314, 326)
        Me.Controls.Add(Me._mebTimedo_13)
        Me.Controls.Add(Me._mebTimedo_12)
        Me.Controls.Add(Me._mebTimedo_11)
        Me.Controls.Add(Me._mebTimedo_10)
        Me.Controls.Add(Me._mebTimedo_9)
        Me.Controls.Add(Me._mebTimedo_8)
        Me.Controls.Add(Me._mebTimedo_7)
        Me.Controls.Add(Me._mebTimedo_6)
        Me.Controls.Add(Me._mebTimedo_5)
        Me.Controls.Add(Me._mebTimedo_4)
        Me.Controls.Add(Me._mebTimedo_3)
        Me.Controls.Add(Me._mebTimedo_2)
        Me.Controls.Add(Me._mebTimedo_1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me._mebTime_1)
        Me.Controls.Add(Me._mebTime_2)
        Me.Controls.Add(Me._mebTime_3)
        Me.Controls.Add(Me._mebTime_4)
        Me.Controls.Add(Me._mebTime_5)
        Me.Controls.Add(Me._mebTime_6)
        Me.Controls.Add(Me._mebTime_7)
        Me.Controls.Add(Me._mebTime_8)
        Me.Controls.Add(Me._mebTime_9)
        Me.Controls.Add(Me._mebTime_10)
        Me.Controls.Add(Me._mebTime_11)
        Me.Controls.Add(Me._mebTime_12)
        Me.Controls.Add(Me._mebTime_13)
        Me.Controls.Add(Me._Label16_2)
        Me.Controls.Add(Me._Label16_0)
        Me.Controls.Add(Me._Label3_12)
        Me.Controls.Add(Me._Label3_11)
        Me.Controls.Add(Me._Label3_10)
        Me.Controls.Add(Me._Label3_9)
        Me.Controls.Add(Me._Label3_8)
        Me.Controls.Add(Me._Label3_7)
        Me.Controls.Add(Me._Label3_6)
        Me.Controls.Add(Me._Label3_5)
        Me.Controls.Add(Me._Label3_4)
        Me.Controls.Add(Me._Label3_3)
        Me.Controls.Add(Me._Label3_2)
        Me.Controls.Add(Me._Label3_1)
        Me.Controls.Add(Me._Label16_1)
        Me.Controls.Add(Me._Label3_0)
        Me.Controls.Add(Me._Label2_0)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(176, 156)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbudiky1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Nastavenie prístupov"
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mebTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mebTimedo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
