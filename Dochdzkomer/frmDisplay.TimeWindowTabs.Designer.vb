Option Strict Off
Option Explicit On
Partial Class frmDisplay
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplay))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Line20 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Line19 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Line21 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Line22 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me._mebCasDo_106 = New System.Windows.Forms.TextBox
        Me._mebCasOd_102 = New System.Windows.Forms.TextBox
        Me._mebCasDo_105 = New System.Windows.Forms.TextBox
        Me._mebCasOd_105 = New System.Windows.Forms.TextBox
        Me._mebCasDo_102 = New System.Windows.Forms.TextBox
        Me._mebCasOd_106 = New System.Windows.Forms.TextBox
        Me._mebCasDo_101 = New System.Windows.Forms.TextBox
        Me._mebCasOd_101 = New System.Windows.Forms.TextBox
        Me._mebCasOd_100 = New System.Windows.Forms.TextBox
        Me._mebCasOd_104 = New System.Windows.Forms.TextBox
        Me._mebCasOd_107 = New System.Windows.Forms.TextBox
        Me._mebCasDo_100 = New System.Windows.Forms.TextBox
        Me._mebCasDo_104 = New System.Windows.Forms.TextBox
        Me._mebCasDo_107 = New System.Windows.Forms.TextBox
        Me._mebCasOd_108 = New System.Windows.Forms.TextBox
        Me._mebCasDo_108 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me._Label2_2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._Label8_8 = New System.Windows.Forms.Label
        Me._Label3_3 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._mebCasDo_117 = New System.Windows.Forms.TextBox
        Me._mebCasOd_117 = New System.Windows.Forms.TextBox
        Me._mebCasOd_115 = New System.Windows.Forms.TextBox
        Me._mebCasDo_115 = New System.Windows.Forms.TextBox
        Me._mebCasOd_114 = New System.Windows.Forms.TextBox
        Me._mebCasDo_114 = New System.Windows.Forms.TextBox
        Me._mebCasDo_111 = New System.Windows.Forms.TextBox
        Me._mebCasOd_111 = New System.Windows.Forms.TextBox
        Me._mebCasOd_110 = New System.Windows.Forms.TextBox
        Me._mebCasDo_110 = New System.Windows.Forms.TextBox
        Me._mebCasDo_116 = New System.Windows.Forms.TextBox
        Me._mebCasDo_113 = New System.Windows.Forms.TextBox
        Me._mebCasDo_109 = New System.Windows.Forms.TextBox
        Me._mebCasOd_116 = New System.Windows.Forms.TextBox
        Me._mebCasOd_113 = New System.Windows.Forms.TextBox
        Me._mebCasOd_109 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._Label3_0 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me._Label8_0 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me._mebCasDo_126 = New System.Windows.Forms.TextBox
        Me._mebCasOd_126 = New System.Windows.Forms.TextBox
        Me._mebCasDo_124 = New System.Windows.Forms.TextBox
        Me._mebCasOd_124 = New System.Windows.Forms.TextBox
        Me._mebCasDo_123 = New System.Windows.Forms.TextBox
        Me._mebCasOd_123 = New System.Windows.Forms.TextBox
        Me._mebCasDo_120 = New System.Windows.Forms.TextBox
        Me._mebCasOd_120 = New System.Windows.Forms.TextBox
        Me._mebCasOd_119 = New System.Windows.Forms.TextBox
        Me._mebCasDo_119 = New System.Windows.Forms.TextBox
        Me._mebCasDo_125 = New System.Windows.Forms.TextBox
        Me._mebCasDo_122 = New System.Windows.Forms.TextBox
        Me._mebCasDo_118 = New System.Windows.Forms.TextBox
        Me._mebCasOd_125 = New System.Windows.Forms.TextBox
        Me._mebCasOd_122 = New System.Windows.Forms.TextBox
        Me._mebCasOd_118 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me._Label3_1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._Label8_1 = New System.Windows.Forms.Label
        Me._Label2_1 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me._mebCasOd_112 = New System.Windows.Forms.TextBox
        Me._mebCasDo_112 = New System.Windows.Forms.TextBox
        Me._Label2_5 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me._mebCasDo_121 = New System.Windows.Forms.TextBox
        Me._mebCasOd_121 = New System.Windows.Forms.TextBox
        Me._Label2_6 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me._mebCasDo_103 = New System.Windows.Forms.TextBox
        Me._mebCasOd_103 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me._Label2_4 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me._chkMenit_5 = New System.Windows.Forms.CheckBox
        Me.chkPovolenyPred = New System.Windows.Forms.CheckBox
        Me.chkAutoSumar = New System.Windows.Forms.CheckBox
        Me.chkPovolenyNadcas = New System.Windows.Forms.CheckBox
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Combo4 = New System.Windows.Forms.ComboBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.txtIntervalPracDoby = New System.Windows.Forms.TextBox
        Me.txtPlatenaPrestavka = New System.Windows.Forms.TextBox
        Me.txtPracUvazok = New System.Windows.Forms.TextBox
        Me._chkMenit_4 = New System.Windows.Forms.CheckBox
        Me._IntervalPD_0 = New System.Windows.Forms.RadioButton
        Me._IntervalPD_1 = New System.Windows.Forms.RadioButton
        Me._IntervalPD_2 = New System.Windows.Forms.RadioButton
        Me.Txtpoodracovani = New System.Windows.Forms.TextBox
        Me.txtneplatprest = New System.Windows.Forms.TextBox
        Me.txtdpoodpr = New System.Windows.Forms.TextBox
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label2_3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Lblpoodpracovani = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.IntervalPD = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label8 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.chkMenit = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.mebCasDo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.mebCasOd = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.IntervalPD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMenit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mebCasDo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mebCasOd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line20, Me.Line19})
        Me.ShapeContainer2.Size = New System.Drawing.Size(281, 220)
        Me.ShapeContainer2.TabIndex = 74
        Me.ShapeContainer2.TabStop = False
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
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line21, Me.Line22})
        Me.ShapeContainer1.Size = New System.Drawing.Size(281, 124)
        Me.ShapeContainer1.TabIndex = 81
        Me.ShapeContainer1.TabStop = False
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
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(544, 408)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 49
        Me.cmdCancel.Text = "Zrušiť"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(456, 408)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(81, 25)
        Me.cmdOk.TabIndex = 48
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 24)
        Me.SSTab1.Location = New System.Drawing.Point(8, 40)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(617, 360)
        Me.SSTab1.TabIndex = 51
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 28)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(609, 328)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Čítačka 1 skupina"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame1.Controls.Add(Me._mebCasDo_106)
        Me.Frame1.Controls.Add(Me._mebCasOd_102)
        Me.Frame1.Controls.Add(Me._mebCasDo_105)
        Me.Frame1.Controls.Add(Me._mebCasOd_105)
        Me.Frame1.Controls.Add(Me._mebCasDo_102)
        Me.Frame1.Controls.Add(Me._mebCasOd_106)
        Me.Frame1.Controls.Add(Me._mebCasDo_101)
        Me.Frame1.Controls.Add(Me._mebCasOd_101)
        Me.Frame1.Controls.Add(Me._mebCasOd_100)
        Me.Frame1.Controls.Add(Me._mebCasOd_104)
        Me.Frame1.Controls.Add(Me._mebCasOd_107)
        Me.Frame1.Controls.Add(Me._mebCasDo_100)
        Me.Frame1.Controls.Add(Me._mebCasDo_104)
        Me.Frame1.Controls.Add(Me._mebCasDo_107)
        Me.Frame1.Controls.Add(Me._mebCasOd_108)
        Me.Frame1.Controls.Add(Me._mebCasDo_108)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me._Label2_2)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me._Label8_8)
        Me.Frame1.Controls.Add(Me._Label3_3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 22)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(193, 297)
        Me.Frame1.TabIndex = 81
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pre 1.smenu"
        '
        '_mebCasDo_106
        '
        Me._mebCasDo_106.AcceptsReturn = True
        Me._mebCasDo_106.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_106.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_106.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_106, CType(106, Short))
        Me._mebCasDo_106.Location = New System.Drawing.Point(136, 256)
        Me._mebCasDo_106.MaxLength = 0
        Me._mebCasDo_106.Name = "_mebCasDo_106"
        Me._mebCasDo_106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_106.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_106.TabIndex = 15
        Me._mebCasDo_106.Text = "  :  "
        '
        '_mebCasOd_102
        '
        Me._mebCasOd_102.AcceptsReturn = True
        Me._mebCasOd_102.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_102.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_102.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_102, CType(102, Short))
        Me._mebCasOd_102.Location = New System.Drawing.Point(88, 88)
        Me._mebCasOd_102.MaxLength = 0
        Me._mebCasOd_102.Name = "_mebCasOd_102"
        Me._mebCasOd_102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_102.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_102.TabIndex = 4
        Me._mebCasOd_102.Text = "  :  "
        '
        '_mebCasDo_105
        '
        Me._mebCasDo_105.AcceptsReturn = True
        Me._mebCasDo_105.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_105.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_105.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_105, CType(105, Short))
        Me._mebCasDo_105.Location = New System.Drawing.Point(136, 232)
        Me._mebCasDo_105.MaxLength = 0
        Me._mebCasDo_105.Name = "_mebCasDo_105"
        Me._mebCasDo_105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_105.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_105.TabIndex = 13
        Me._mebCasDo_105.Text = "  :  "
        '
        '_mebCasOd_105
        '
        Me._mebCasOd_105.AcceptsReturn = True
        Me._mebCasOd_105.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_105.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_105.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_105, CType(105, Short))
        Me._mebCasOd_105.Location = New System.Drawing.Point(88, 232)
        Me._mebCasOd_105.MaxLength = 0
        Me._mebCasOd_105.Name = "_mebCasOd_105"
        Me._mebCasOd_105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_105.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_105.TabIndex = 12
        Me._mebCasOd_105.Text = "  :  "
        '
        '_mebCasDo_102
        '
        Me._mebCasDo_102.AcceptsReturn = True
        Me._mebCasDo_102.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_102.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_102.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_102, CType(102, Short))
        Me._mebCasDo_102.Location = New System.Drawing.Point(136, 88)
        Me._mebCasDo_102.MaxLength = 0
        Me._mebCasDo_102.Name = "_mebCasDo_102"
        Me._mebCasDo_102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_102.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_102.TabIndex = 5
        Me._mebCasDo_102.Text = "  :  "
        '
        '_mebCasOd_106
        '
        Me._mebCasOd_106.AcceptsReturn = True
        Me._mebCasOd_106.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_106.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_106.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_106, CType(106, Short))
        Me._mebCasOd_106.Location = New System.Drawing.Point(88, 256)
        Me._mebCasOd_106.MaxLength = 0
        Me._mebCasOd_106.Name = "_mebCasOd_106"
        Me._mebCasOd_106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_106.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_106.TabIndex = 14
        Me._mebCasOd_106.Text = "  :  "
        '
        '_mebCasDo_101
        '
        Me._mebCasDo_101.AcceptsReturn = True
        Me._mebCasDo_101.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_101.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_101.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_101, CType(101, Short))
        Me._mebCasDo_101.Location = New System.Drawing.Point(136, 64)
        Me._mebCasDo_101.MaxLength = 0
        Me._mebCasDo_101.Name = "_mebCasDo_101"
        Me._mebCasDo_101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_101.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_101.TabIndex = 3
        Me._mebCasDo_101.Text = "  :  "
        '
        '_mebCasOd_101
        '
        Me._mebCasOd_101.AcceptsReturn = True
        Me._mebCasOd_101.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_101.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_101.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_101, CType(101, Short))
        Me._mebCasOd_101.Location = New System.Drawing.Point(88, 64)
        Me._mebCasOd_101.MaxLength = 0
        Me._mebCasOd_101.Name = "_mebCasOd_101"
        Me._mebCasOd_101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_101.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_101.TabIndex = 2
        Me._mebCasOd_101.Text = "  :  "
        '
        '_mebCasOd_100
        '
        Me._mebCasOd_100.AcceptsReturn = True
        Me._mebCasOd_100.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_100.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_100.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_100, CType(100, Short))
        Me._mebCasOd_100.Location = New System.Drawing.Point(88, 40)
        Me._mebCasOd_100.MaxLength = 0
        Me._mebCasOd_100.Name = "_mebCasOd_100"
        Me._mebCasOd_100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_100.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_100.TabIndex = 0
        Me._mebCasOd_100.Text = "  :  "
        '
        '_mebCasOd_104
        '
        Me._mebCasOd_104.AcceptsReturn = True
        Me._mebCasOd_104.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_104.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_104.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_104, CType(104, Short))
        Me._mebCasOd_104.Location = New System.Drawing.Point(88, 112)
        Me._mebCasOd_104.MaxLength = 0
        Me._mebCasOd_104.Name = "_mebCasOd_104"
        Me._mebCasOd_104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_104.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_104.TabIndex = 6
        Me._mebCasOd_104.Text = "  :  "
        '
        '_mebCasOd_107
        '
        Me._mebCasOd_107.AcceptsReturn = True
        Me._mebCasOd_107.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_107.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_107.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_107, CType(107, Short))
        Me._mebCasOd_107.Location = New System.Drawing.Point(88, 160)
        Me._mebCasOd_107.MaxLength = 0
        Me._mebCasOd_107.Name = "_mebCasOd_107"
        Me._mebCasOd_107.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_107.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_107.TabIndex = 8
        Me._mebCasOd_107.Text = "  :  "
        '
        '_mebCasDo_100
        '
        Me._mebCasDo_100.AcceptsReturn = True
        Me._mebCasDo_100.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_100.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_100.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_100, CType(100, Short))
        Me._mebCasDo_100.Location = New System.Drawing.Point(136, 40)
        Me._mebCasDo_100.MaxLength = 0
        Me._mebCasDo_100.Name = "_mebCasDo_100"
        Me._mebCasDo_100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_100.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_100.TabIndex = 1
        Me._mebCasDo_100.Text = "  :  "
        '
        '_mebCasDo_104
        '
        Me._mebCasDo_104.AcceptsReturn = True
        Me._mebCasDo_104.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_104.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_104.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_104, CType(104, Short))
        Me._mebCasDo_104.Location = New System.Drawing.Point(136, 112)
        Me._mebCasDo_104.MaxLength = 0
        Me._mebCasDo_104.Name = "_mebCasDo_104"
        Me._mebCasDo_104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_104.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_104.TabIndex = 7
        Me._mebCasDo_104.Text = "  :  "
        '
        '_mebCasDo_107
        '
        Me._mebCasDo_107.AcceptsReturn = True
        Me._mebCasDo_107.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_107.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_107.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_107, CType(107, Short))
        Me._mebCasDo_107.Location = New System.Drawing.Point(136, 160)
        Me._mebCasDo_107.MaxLength = 0
        Me._mebCasDo_107.Name = "_mebCasDo_107"
        Me._mebCasDo_107.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_107.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_107.TabIndex = 9
        Me._mebCasDo_107.Text = "  :  "
        '
        '_mebCasOd_108
        '
        Me._mebCasOd_108.AcceptsReturn = True
        Me._mebCasOd_108.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_108.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_108.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_108, CType(108, Short))
        Me._mebCasOd_108.Location = New System.Drawing.Point(88, 184)
        Me._mebCasOd_108.MaxLength = 0
        Me._mebCasOd_108.Name = "_mebCasOd_108"
        Me._mebCasOd_108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_108.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_108.TabIndex = 10
        Me._mebCasOd_108.Text = "  :  "
        '
        '_mebCasDo_108
        '
        Me._mebCasDo_108.AcceptsReturn = True
        Me._mebCasDo_108.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_108.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_108.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_108, CType(108, Short))
        Me._mebCasDo_108.Location = New System.Drawing.Point(136, 184)
        Me._mebCasDo_108.MaxLength = 0
        Me._mebCasDo_108.Name = "_mebCasDo_108"
        Me._mebCasDo_108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_108.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_108.TabIndex = 11
        Me._mebCasDo_108.Text = "  :  "
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(81, 17)
        Me.Label7.TabIndex = 97
        Me.Label7.Text = "Pre 1.smenu"
        '
        '_Label2_2
        '
        Me._Label2_2.BackColor = System.Drawing.Color.Transparent
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.SetIndex(Me._Label2_2, CType(2, Short))
        Me._Label2_2.Location = New System.Drawing.Point(8, 24)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(97, 20)
        Me._Label2_2.TabIndex = 85
        Me._Label2_2.Text = "Príchod  (1.zmena) "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(104, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(81, 17)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "od     -     do"
        '
        '_Label8_8
        '
        Me._Label8_8.BackColor = System.Drawing.Color.Transparent
        Me._Label8_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_8, CType(8, Short))
        Me._Label8_8.Location = New System.Drawing.Point(8, 144)
        Me._Label8_8.Name = "_Label8_8"
        Me._Label8_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_8.Size = New System.Drawing.Size(161, 22)
        Me._Label8_8.TabIndex = 83
        Me._Label8_8.Text = "Odchod  prestávka"
        '
        '_Label3_3
        '
        Me._Label3_3.BackColor = System.Drawing.Color.Transparent
        Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_3, CType(3, Short))
        Me._Label3_3.Location = New System.Drawing.Point(8, 216)
        Me._Label3_3.Name = "_Label3_3"
        Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_3.Size = New System.Drawing.Size(161, 20)
        Me._Label3_3.TabIndex = 82
        Me._Label3_3.Text = "Odchod  (1.zmena)"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame2.Controls.Add(Me._mebCasDo_117)
        Me.Frame2.Controls.Add(Me._mebCasOd_117)
        Me.Frame2.Controls.Add(Me._mebCasOd_115)
        Me.Frame2.Controls.Add(Me._mebCasDo_115)
        Me.Frame2.Controls.Add(Me._mebCasOd_114)
        Me.Frame2.Controls.Add(Me._mebCasDo_114)
        Me.Frame2.Controls.Add(Me._mebCasDo_111)
        Me.Frame2.Controls.Add(Me._mebCasOd_111)
        Me.Frame2.Controls.Add(Me._mebCasOd_110)
        Me.Frame2.Controls.Add(Me._mebCasDo_110)
        Me.Frame2.Controls.Add(Me._mebCasDo_116)
        Me.Frame2.Controls.Add(Me._mebCasDo_113)
        Me.Frame2.Controls.Add(Me._mebCasDo_109)
        Me.Frame2.Controls.Add(Me._mebCasOd_116)
        Me.Frame2.Controls.Add(Me._mebCasOd_113)
        Me.Frame2.Controls.Add(Me._mebCasOd_109)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me._Label3_0)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me._Label2_0)
        Me.Frame2.Controls.Add(Me._Label8_0)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(209, 22)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(193, 297)
        Me.Frame2.TabIndex = 86
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Pre 2.smenu"
        '
        '_mebCasDo_117
        '
        Me._mebCasDo_117.AcceptsReturn = True
        Me._mebCasDo_117.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_117.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_117.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_117, CType(117, Short))
        Me._mebCasDo_117.Location = New System.Drawing.Point(136, 184)
        Me._mebCasDo_117.MaxLength = 0
        Me._mebCasDo_117.Name = "_mebCasDo_117"
        Me._mebCasDo_117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_117.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_117.TabIndex = 27
        Me._mebCasDo_117.Text = "  :  "
        '
        '_mebCasOd_117
        '
        Me._mebCasOd_117.AcceptsReturn = True
        Me._mebCasOd_117.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_117.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_117.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_117, CType(117, Short))
        Me._mebCasOd_117.Location = New System.Drawing.Point(88, 184)
        Me._mebCasOd_117.MaxLength = 0
        Me._mebCasOd_117.Name = "_mebCasOd_117"
        Me._mebCasOd_117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_117.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_117.TabIndex = 26
        Me._mebCasOd_117.Text = "  :  "
        '
        '_mebCasOd_115
        '
        Me._mebCasOd_115.AcceptsReturn = True
        Me._mebCasOd_115.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_115.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_115.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_115, CType(115, Short))
        Me._mebCasOd_115.Location = New System.Drawing.Point(88, 256)
        Me._mebCasOd_115.MaxLength = 0
        Me._mebCasOd_115.Name = "_mebCasOd_115"
        Me._mebCasOd_115.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_115.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_115.TabIndex = 30
        Me._mebCasOd_115.Text = "  :  "
        '
        '_mebCasDo_115
        '
        Me._mebCasDo_115.AcceptsReturn = True
        Me._mebCasDo_115.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_115.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_115.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_115, CType(115, Short))
        Me._mebCasDo_115.Location = New System.Drawing.Point(136, 256)
        Me._mebCasDo_115.MaxLength = 0
        Me._mebCasDo_115.Name = "_mebCasDo_115"
        Me._mebCasDo_115.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_115.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_115.TabIndex = 31
        Me._mebCasDo_115.Text = "  :  "
        '
        '_mebCasOd_114
        '
        Me._mebCasOd_114.AcceptsReturn = True
        Me._mebCasOd_114.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_114.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_114.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_114, CType(114, Short))
        Me._mebCasOd_114.Location = New System.Drawing.Point(88, 232)
        Me._mebCasOd_114.MaxLength = 0
        Me._mebCasOd_114.Name = "_mebCasOd_114"
        Me._mebCasOd_114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_114.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_114.TabIndex = 28
        Me._mebCasOd_114.Text = "  :  "
        '
        '_mebCasDo_114
        '
        Me._mebCasDo_114.AcceptsReturn = True
        Me._mebCasDo_114.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_114.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_114.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_114, CType(114, Short))
        Me._mebCasDo_114.Location = New System.Drawing.Point(136, 232)
        Me._mebCasDo_114.MaxLength = 0
        Me._mebCasDo_114.Name = "_mebCasDo_114"
        Me._mebCasDo_114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_114.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_114.TabIndex = 29
        Me._mebCasDo_114.Text = "  :  "
        '
        '_mebCasDo_111
        '
        Me._mebCasDo_111.AcceptsReturn = True
        Me._mebCasDo_111.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_111.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_111.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_111, CType(111, Short))
        Me._mebCasDo_111.Location = New System.Drawing.Point(136, 88)
        Me._mebCasDo_111.MaxLength = 0
        Me._mebCasDo_111.Name = "_mebCasDo_111"
        Me._mebCasDo_111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_111.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_111.TabIndex = 21
        Me._mebCasDo_111.Text = "  :  "
        '
        '_mebCasOd_111
        '
        Me._mebCasOd_111.AcceptsReturn = True
        Me._mebCasOd_111.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_111.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_111.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_111, CType(111, Short))
        Me._mebCasOd_111.Location = New System.Drawing.Point(88, 88)
        Me._mebCasOd_111.MaxLength = 0
        Me._mebCasOd_111.Name = "_mebCasOd_111"
        Me._mebCasOd_111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_111.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_111.TabIndex = 20
        Me._mebCasOd_111.Text = "  :  "
        '
        '_mebCasOd_110
        '
        Me._mebCasOd_110.AcceptsReturn = True
        Me._mebCasOd_110.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_110.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_110.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_110, CType(110, Short))
        Me._mebCasOd_110.Location = New System.Drawing.Point(88, 64)
        Me._mebCasOd_110.MaxLength = 0
        Me._mebCasOd_110.Name = "_mebCasOd_110"
        Me._mebCasOd_110.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_110.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_110.TabIndex = 18
        Me._mebCasOd_110.Text = "  :  "
        '
        '_mebCasDo_110
        '
        Me._mebCasDo_110.AcceptsReturn = True
        Me._mebCasDo_110.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_110.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_110.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_110, CType(110, Short))
        Me._mebCasDo_110.Location = New System.Drawing.Point(136, 64)
        Me._mebCasDo_110.MaxLength = 0
        Me._mebCasDo_110.Name = "_mebCasDo_110"
        Me._mebCasDo_110.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_110.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_110.TabIndex = 19
        Me._mebCasDo_110.Text = "  :  "
        '
        '_mebCasDo_116
        '
        Me._mebCasDo_116.AcceptsReturn = True
        Me._mebCasDo_116.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_116.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_116.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_116, CType(116, Short))
        Me._mebCasDo_116.Location = New System.Drawing.Point(136, 160)
        Me._mebCasDo_116.MaxLength = 0
        Me._mebCasDo_116.Name = "_mebCasDo_116"
        Me._mebCasDo_116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_116.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_116.TabIndex = 25
        Me._mebCasDo_116.Text = "  :  "
        '
        '_mebCasDo_113
        '
        Me._mebCasDo_113.AcceptsReturn = True
        Me._mebCasDo_113.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_113.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_113.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_113, CType(113, Short))
        Me._mebCasDo_113.Location = New System.Drawing.Point(136, 112)
        Me._mebCasDo_113.MaxLength = 0
        Me._mebCasDo_113.Name = "_mebCasDo_113"
        Me._mebCasDo_113.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_113.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_113.TabIndex = 23
        Me._mebCasDo_113.Text = "  :  "
        '
        '_mebCasDo_109
        '
        Me._mebCasDo_109.AcceptsReturn = True
        Me._mebCasDo_109.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_109.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_109.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_109, CType(109, Short))
        Me._mebCasDo_109.Location = New System.Drawing.Point(136, 40)
        Me._mebCasDo_109.MaxLength = 0
        Me._mebCasDo_109.Name = "_mebCasDo_109"
        Me._mebCasDo_109.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_109.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_109.TabIndex = 17
        Me._mebCasDo_109.Text = "  :  "
        '
        '_mebCasOd_116
        '
        Me._mebCasOd_116.AcceptsReturn = True
        Me._mebCasOd_116.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_116.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_116.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_116, CType(116, Short))
        Me._mebCasOd_116.Location = New System.Drawing.Point(88, 160)
        Me._mebCasOd_116.MaxLength = 0
        Me._mebCasOd_116.Name = "_mebCasOd_116"
        Me._mebCasOd_116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_116.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_116.TabIndex = 24
        Me._mebCasOd_116.Text = "  :  "
        '
        '_mebCasOd_113
        '
        Me._mebCasOd_113.AcceptsReturn = True
        Me._mebCasOd_113.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_113.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_113.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_113, CType(113, Short))
        Me._mebCasOd_113.Location = New System.Drawing.Point(88, 112)
        Me._mebCasOd_113.MaxLength = 0
        Me._mebCasOd_113.Name = "_mebCasOd_113"
        Me._mebCasOd_113.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_113.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_113.TabIndex = 22
        Me._mebCasOd_113.Text = "  :  "
        '
        '_mebCasOd_109
        '
        Me._mebCasOd_109.AcceptsReturn = True
        Me._mebCasOd_109.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_109.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_109.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_109, CType(109, Short))
        Me._mebCasOd_109.Location = New System.Drawing.Point(88, 40)
        Me._mebCasOd_109.MaxLength = 0
        Me._mebCasOd_109.Name = "_mebCasOd_109"
        Me._mebCasOd_109.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_109.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_109.TabIndex = 16
        Me._mebCasOd_109.Text = "  :  "
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 17)
        Me.Label9.TabIndex = 96
        Me.Label9.Text = "Pre 2.smenu"
        '
        '_Label3_0
        '
        Me._Label3_0.BackColor = System.Drawing.Color.Transparent
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me._Label3_0.Location = New System.Drawing.Point(8, 216)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(161, 20)
        Me._Label3_0.TabIndex = 90
        Me._Label3_0.Text = "Odchod  (2.zmena)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(104, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 17)
        Me.Label5.TabIndex = 89
        Me.Label5.Text = "od     -     do"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.Color.Transparent
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.ForeColor = System.Drawing.Color.Blue
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me._Label2_0.Location = New System.Drawing.Point(8, 24)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(89, 20)
        Me._Label2_0.TabIndex = 88
        Me._Label2_0.Text = "Príchod  2.zmena "
        '
        '_Label8_0
        '
        Me._Label8_0.BackColor = System.Drawing.Color.Transparent
        Me._Label8_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_0.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_0, CType(0, Short))
        Me._Label8_0.Location = New System.Drawing.Point(8, 144)
        Me._Label8_0.Name = "_Label8_0"
        Me._Label8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_0.Size = New System.Drawing.Size(161, 19)
        Me._Label8_0.TabIndex = 87
        Me._Label8_0.Text = "Odchod  prestávka"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame3.Controls.Add(Me._mebCasDo_126)
        Me.Frame3.Controls.Add(Me._mebCasOd_126)
        Me.Frame3.Controls.Add(Me._mebCasDo_124)
        Me.Frame3.Controls.Add(Me._mebCasOd_124)
        Me.Frame3.Controls.Add(Me._mebCasDo_123)
        Me.Frame3.Controls.Add(Me._mebCasOd_123)
        Me.Frame3.Controls.Add(Me._mebCasDo_120)
        Me.Frame3.Controls.Add(Me._mebCasOd_120)
        Me.Frame3.Controls.Add(Me._mebCasOd_119)
        Me.Frame3.Controls.Add(Me._mebCasDo_119)
        Me.Frame3.Controls.Add(Me._mebCasDo_125)
        Me.Frame3.Controls.Add(Me._mebCasDo_122)
        Me.Frame3.Controls.Add(Me._mebCasDo_118)
        Me.Frame3.Controls.Add(Me._mebCasOd_125)
        Me.Frame3.Controls.Add(Me._mebCasOd_122)
        Me.Frame3.Controls.Add(Me._mebCasOd_118)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me._Label3_1)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me._Label8_1)
        Me.Frame3.Controls.Add(Me._Label2_1)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(408, 22)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(193, 297)
        Me.Frame3.TabIndex = 91
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Pre 3.smenu"
        '
        '_mebCasDo_126
        '
        Me._mebCasDo_126.AcceptsReturn = True
        Me._mebCasDo_126.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_126.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_126.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_126, CType(126, Short))
        Me._mebCasDo_126.Location = New System.Drawing.Point(136, 184)
        Me._mebCasDo_126.MaxLength = 0
        Me._mebCasDo_126.Name = "_mebCasDo_126"
        Me._mebCasDo_126.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_126.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_126.TabIndex = 43
        Me._mebCasDo_126.Text = "  :  "
        '
        '_mebCasOd_126
        '
        Me._mebCasOd_126.AcceptsReturn = True
        Me._mebCasOd_126.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_126.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_126.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_126, CType(126, Short))
        Me._mebCasOd_126.Location = New System.Drawing.Point(88, 184)
        Me._mebCasOd_126.MaxLength = 0
        Me._mebCasOd_126.Name = "_mebCasOd_126"
        Me._mebCasOd_126.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_126.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_126.TabIndex = 42
        Me._mebCasOd_126.Text = "  :  "
        '
        '_mebCasDo_124
        '
        Me._mebCasDo_124.AcceptsReturn = True
        Me._mebCasDo_124.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_124.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_124.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_124, CType(124, Short))
        Me._mebCasDo_124.Location = New System.Drawing.Point(136, 256)
        Me._mebCasDo_124.MaxLength = 0
        Me._mebCasDo_124.Name = "_mebCasDo_124"
        Me._mebCasDo_124.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_124.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_124.TabIndex = 47
        Me._mebCasDo_124.Text = "  :  "
        '
        '_mebCasOd_124
        '
        Me._mebCasOd_124.AcceptsReturn = True
        Me._mebCasOd_124.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_124.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_124.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_124, CType(124, Short))
        Me._mebCasOd_124.Location = New System.Drawing.Point(88, 256)
        Me._mebCasOd_124.MaxLength = 0
        Me._mebCasOd_124.Name = "_mebCasOd_124"
        Me._mebCasOd_124.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_124.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_124.TabIndex = 46
        Me._mebCasOd_124.Text = "  :  "
        '
        '_mebCasDo_123
        '
        Me._mebCasDo_123.AcceptsReturn = True
        Me._mebCasDo_123.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_123.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_123.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_123, CType(123, Short))
        Me._mebCasDo_123.Location = New System.Drawing.Point(136, 232)
        Me._mebCasDo_123.MaxLength = 0
        Me._mebCasDo_123.Name = "_mebCasDo_123"
        Me._mebCasDo_123.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_123.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_123.TabIndex = 45
        Me._mebCasDo_123.Text = "  :  "
        '
        '_mebCasOd_123
        '
        Me._mebCasOd_123.AcceptsReturn = True
        Me._mebCasOd_123.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_123.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_123.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_123, CType(123, Short))
        Me._mebCasOd_123.Location = New System.Drawing.Point(88, 232)
        Me._mebCasOd_123.MaxLength = 0
        Me._mebCasOd_123.Name = "_mebCasOd_123"
        Me._mebCasOd_123.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_123.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_123.TabIndex = 44
        Me._mebCasOd_123.Text = "  :  "
        '
        '_mebCasDo_120
        '
        Me._mebCasDo_120.AcceptsReturn = True
        Me._mebCasDo_120.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_120.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_120.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_120, CType(120, Short))
        Me._mebCasDo_120.Location = New System.Drawing.Point(136, 88)
        Me._mebCasDo_120.MaxLength = 0
        Me._mebCasDo_120.Name = "_mebCasDo_120"
        Me._mebCasDo_120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_120.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_120.TabIndex = 37
        Me._mebCasDo_120.Text = "  :  "
        '
        '_mebCasOd_120
        '
        Me._mebCasOd_120.AcceptsReturn = True
        Me._mebCasOd_120.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_120.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_120.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_120, CType(120, Short))
        Me._mebCasOd_120.Location = New System.Drawing.Point(88, 88)
        Me._mebCasOd_120.MaxLength = 0
        Me._mebCasOd_120.Name = "_mebCasOd_120"
        Me._mebCasOd_120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_120.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_120.TabIndex = 36
        Me._mebCasOd_120.Text = "  :  "
        '
        '_mebCasOd_119
        '
        Me._mebCasOd_119.AcceptsReturn = True
        Me._mebCasOd_119.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_119.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_119.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_119, CType(119, Short))
        Me._mebCasOd_119.Location = New System.Drawing.Point(88, 64)
        Me._mebCasOd_119.MaxLength = 0
        Me._mebCasOd_119.Name = "_mebCasOd_119"
        Me._mebCasOd_119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_119.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_119.TabIndex = 34
        Me._mebCasOd_119.Text = "  :  "
        '
        '_mebCasDo_119
        '
        Me._mebCasDo_119.AcceptsReturn = True
        Me._mebCasDo_119.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_119.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_119.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_119, CType(119, Short))
        Me._mebCasDo_119.Location = New System.Drawing.Point(136, 64)
        Me._mebCasDo_119.MaxLength = 0
        Me._mebCasDo_119.Name = "_mebCasDo_119"
        Me._mebCasDo_119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_119.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_119.TabIndex = 35
        Me._mebCasDo_119.Text = "  :  "
        '
        '_mebCasDo_125
        '
        Me._mebCasDo_125.AcceptsReturn = True
        Me._mebCasDo_125.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_125.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_125.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_125, CType(125, Short))
        Me._mebCasDo_125.Location = New System.Drawing.Point(136, 160)
        Me._mebCasDo_125.MaxLength = 0
        Me._mebCasDo_125.Name = "_mebCasDo_125"
        Me._mebCasDo_125.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_125.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_125.TabIndex = 41
        Me._mebCasDo_125.Text = "  :  "
        '
        '_mebCasDo_122
        '
        Me._mebCasDo_122.AcceptsReturn = True
        Me._mebCasDo_122.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_122.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_122.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_122, CType(122, Short))
        Me._mebCasDo_122.Location = New System.Drawing.Point(136, 112)
        Me._mebCasDo_122.MaxLength = 0
        Me._mebCasDo_122.Name = "_mebCasDo_122"
        Me._mebCasDo_122.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_122.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_122.TabIndex = 39
        Me._mebCasDo_122.Text = "  :  "
        '
        '_mebCasDo_118
        '
        Me._mebCasDo_118.AcceptsReturn = True
        Me._mebCasDo_118.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_118.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_118.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_118, CType(118, Short))
        Me._mebCasDo_118.Location = New System.Drawing.Point(136, 40)
        Me._mebCasDo_118.MaxLength = 0
        Me._mebCasDo_118.Name = "_mebCasDo_118"
        Me._mebCasDo_118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_118.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_118.TabIndex = 33
        Me._mebCasDo_118.Text = "  :  "
        '
        '_mebCasOd_125
        '
        Me._mebCasOd_125.AcceptsReturn = True
        Me._mebCasOd_125.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_125.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_125.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_125, CType(125, Short))
        Me._mebCasOd_125.Location = New System.Drawing.Point(88, 160)
        Me._mebCasOd_125.MaxLength = 0
        Me._mebCasOd_125.Name = "_mebCasOd_125"
        Me._mebCasOd_125.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_125.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_125.TabIndex = 40
        Me._mebCasOd_125.Text = "  :  "
        '
        '_mebCasOd_122
        '
        Me._mebCasOd_122.AcceptsReturn = True
        Me._mebCasOd_122.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_122.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_122.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_122, CType(122, Short))
        Me._mebCasOd_122.Location = New System.Drawing.Point(88, 112)
        Me._mebCasOd_122.MaxLength = 0
        Me._mebCasOd_122.Name = "_mebCasOd_122"
        Me._mebCasOd_122.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_122.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_122.TabIndex = 38
        Me._mebCasOd_122.Text = "  :  "
        '
        '_mebCasOd_118
        '
        Me._mebCasOd_118.AcceptsReturn = True
        Me._mebCasOd_118.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_118.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_118.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_118, CType(118, Short))
        Me._mebCasOd_118.Location = New System.Drawing.Point(88, 40)
        Me._mebCasOd_118.MaxLength = 0
        Me._mebCasOd_118.Name = "_mebCasOd_118"
        Me._mebCasOd_118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_118.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_118.TabIndex = 32
        Me._mebCasOd_118.Text = "  :  "
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(81, 17)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "Pre 3.smenu"
        '
        '_Label3_1
        '
        Me._Label3_1.BackColor = System.Drawing.Color.Transparent
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.ForeColor = System.Drawing.Color.Blue
        Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
        Me._Label3_1.Location = New System.Drawing.Point(8, 216)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(161, 20)
        Me._Label3_1.TabIndex = 95
        Me._Label3_1.Text = "Odchod  (3.zmena)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(104, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(81, 17)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "od     -     do"
        '
        '_Label8_1
        '
        Me._Label8_1.BackColor = System.Drawing.Color.Transparent
        Me._Label8_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label8_1.ForeColor = System.Drawing.Color.Blue
        Me.Label8.SetIndex(Me._Label8_1, CType(1, Short))
        Me._Label8_1.Location = New System.Drawing.Point(8, 144)
        Me._Label8_1.Name = "_Label8_1"
        Me._Label8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label8_1.Size = New System.Drawing.Size(105, 19)
        Me._Label8_1.TabIndex = 93
        Me._Label8_1.Text = "Odchod  prestávka"
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.Color.Transparent
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.ForeColor = System.Drawing.Color.Blue
        Me.Label2.SetIndex(Me._Label2_1, CType(1, Short))
        Me._Label2_1.Location = New System.Drawing.Point(8, 24)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(89, 20)
        Me._Label2_1.TabIndex = 92
        Me._Label2_1.Text = "Príchod  3.zmena "
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame7)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame8)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame6)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 28)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(609, 328)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Čítačka 2 skupina"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame7.Controls.Add(Me._mebCasOd_112)
        Me.Frame7.Controls.Add(Me._mebCasDo_112)
        Me.Frame7.Controls.Add(Me._Label2_5)
        Me.Frame7.Controls.Add(Me.Label17)
        Me.Frame7.Controls.Add(Me.Label16)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(209, 22)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(193, 113)
        Me.Frame7.TabIndex = 99
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Pre 2.smenu"
        '
        '_mebCasOd_112
        '
        Me._mebCasOd_112.AcceptsReturn = True
        Me._mebCasOd_112.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_112.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_112.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_112, CType(112, Short))
        Me._mebCasOd_112.Location = New System.Drawing.Point(88, 48)
        Me._mebCasOd_112.MaxLength = 0
        Me._mebCasOd_112.Name = "_mebCasOd_112"
        Me._mebCasOd_112.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_112.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_112.TabIndex = 113
        Me._mebCasOd_112.Text = "  :  "
        '
        '_mebCasDo_112
        '
        Me._mebCasDo_112.AcceptsReturn = True
        Me._mebCasDo_112.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_112.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_112.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_112, CType(112, Short))
        Me._mebCasDo_112.Location = New System.Drawing.Point(136, 48)
        Me._mebCasDo_112.MaxLength = 0
        Me._mebCasDo_112.Name = "_mebCasDo_112"
        Me._mebCasDo_112.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_112.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_112.TabIndex = 114
        Me._mebCasDo_112.Text = "  :  "
        '
        '_Label2_5
        '
        Me._Label2_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_5.ForeColor = System.Drawing.Color.Blue
        Me.Label2.SetIndex(Me._Label2_5, CType(5, Short))
        Me._Label2_5.Location = New System.Drawing.Point(8, 24)
        Me._Label2_5.Name = "_Label2_5"
        Me._Label2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_5.Size = New System.Drawing.Size(89, 20)
        Me._Label2_5.TabIndex = 102
        Me._Label2_5.Text = "Príchod  2.zmena "
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(104, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(81, 17)
        Me.Label17.TabIndex = 101
        Me.Label17.Text = "od     -     do"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(81, 17)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "Pre 2.zmenu"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame8.Controls.Add(Me._mebCasDo_121)
        Me.Frame8.Controls.Add(Me._mebCasOd_121)
        Me.Frame8.Controls.Add(Me._Label2_6)
        Me.Frame8.Controls.Add(Me.Label22)
        Me.Frame8.Controls.Add(Me.Label18)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(408, 22)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(193, 113)
        Me.Frame8.TabIndex = 103
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Pre 3.smenu"
        '
        '_mebCasDo_121
        '
        Me._mebCasDo_121.AcceptsReturn = True
        Me._mebCasDo_121.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_121.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_121.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_121, CType(121, Short))
        Me._mebCasDo_121.Location = New System.Drawing.Point(136, 48)
        Me._mebCasDo_121.MaxLength = 0
        Me._mebCasDo_121.Name = "_mebCasDo_121"
        Me._mebCasDo_121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_121.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_121.TabIndex = 116
        Me._mebCasDo_121.Text = "  :  "
        '
        '_mebCasOd_121
        '
        Me._mebCasOd_121.AcceptsReturn = True
        Me._mebCasOd_121.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_121.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_121.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_121, CType(121, Short))
        Me._mebCasOd_121.Location = New System.Drawing.Point(88, 48)
        Me._mebCasOd_121.MaxLength = 0
        Me._mebCasOd_121.Name = "_mebCasOd_121"
        Me._mebCasOd_121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_121.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_121.TabIndex = 115
        Me._mebCasOd_121.Text = "  :  "
        '
        '_Label2_6
        '
        Me._Label2_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label2_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_6.ForeColor = System.Drawing.Color.Blue
        Me.Label2.SetIndex(Me._Label2_6, CType(6, Short))
        Me._Label2_6.Location = New System.Drawing.Point(8, 24)
        Me._Label2_6.Name = "_Label2_6"
        Me._Label2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_6.Size = New System.Drawing.Size(89, 20)
        Me._Label2_6.TabIndex = 106
        Me._Label2_6.Text = "Príchod  3.zmena "
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(104, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(81, 17)
        Me.Label22.TabIndex = 105
        Me.Label22.Text = "od     -     do"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(81, 17)
        Me.Label18.TabIndex = 104
        Me.Label18.Text = "Pre 3.zmenu"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame6.Controls.Add(Me._mebCasDo_103)
        Me.Frame6.Controls.Add(Me._mebCasOd_103)
        Me.Frame6.Controls.Add(Me.Label15)
        Me.Frame6.Controls.Add(Me._Label2_4)
        Me.Frame6.Controls.Add(Me.Label14)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(10, 22)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(193, 113)
        Me.Frame6.TabIndex = 107
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Pre 1.smenu"
        '
        '_mebCasDo_103
        '
        Me._mebCasDo_103.AcceptsReturn = True
        Me._mebCasDo_103.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasDo_103.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasDo_103.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasDo.SetIndex(Me._mebCasDo_103, CType(103, Short))
        Me._mebCasDo_103.Location = New System.Drawing.Point(136, 48)
        Me._mebCasDo_103.MaxLength = 0
        Me._mebCasDo_103.Name = "_mebCasDo_103"
        Me._mebCasDo_103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasDo_103.Size = New System.Drawing.Size(41, 20)
        Me._mebCasDo_103.TabIndex = 112
        Me._mebCasDo_103.Text = "  :  "
        '
        '_mebCasOd_103
        '
        Me._mebCasOd_103.AcceptsReturn = True
        Me._mebCasOd_103.BackColor = System.Drawing.SystemColors.Window
        Me._mebCasOd_103.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._mebCasOd_103.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mebCasOd.SetIndex(Me._mebCasOd_103, CType(103, Short))
        Me._mebCasOd_103.Location = New System.Drawing.Point(88, 48)
        Me._mebCasOd_103.MaxLength = 0
        Me._mebCasOd_103.Name = "_mebCasOd_103"
        Me._mebCasOd_103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mebCasOd_103.Size = New System.Drawing.Size(41, 20)
        Me._mebCasOd_103.TabIndex = 111
        Me._mebCasOd_103.Text = "  :  "
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(104, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(81, 17)
        Me.Label15.TabIndex = 110
        Me.Label15.Text = "od     -     do"
        '
        '_Label2_4
        '
        Me._Label2_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_4.ForeColor = System.Drawing.Color.Blue
        Me.Label2.SetIndex(Me._Label2_4, CType(4, Short))
        Me._Label2_4.Location = New System.Drawing.Point(8, 24)
        Me._Label2_4.Name = "_Label2_4"
        Me._Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_4.Size = New System.Drawing.Size(97, 20)
        Me._Label2_4.TabIndex = 109
        Me._Label2_4.Text = "Príchod  (1.zmena) "
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(81, 17)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Pre 1.zmenu"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._chkMenit_5)
        Me.Frame5.Controls.Add(Me.chkPovolenyPred)
        Me.Frame5.Controls.Add(Me.chkAutoSumar)
        Me.Frame5.Controls.Add(Me.chkPovolenyNadcas)
        Me.Frame5.Controls.Add(Me.Combo1)
        Me.Frame5.Controls.Add(Me.Combo4)
        Me.Frame5.Controls.Add(Me.ShapeContainer1)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(-4992, 184)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(281, 137)
        Me.Frame5.TabIndex = 74
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Pre vyhodnotenie dochádzky"
        '
        '_chkMenit_5
        '
        Me._chkMenit_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkMenit_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_5.Checked = True
        Me._chkMenit_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(Me._chkMenit_5, CType(5, Short))
        Me._chkMenit_5.Location = New System.Drawing.Point(216, 116)
        Me._chkMenit_5.Name = "_chkMenit_5"
        Me._chkMenit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_5.Size = New System.Drawing.Size(57, 13)
        Me._chkMenit_5.TabIndex = 80
        Me._chkMenit_5.Text = "Meniť"
        Me._chkMenit_5.UseVisualStyleBackColor = False
        '
        'chkPovolenyPred
        '
        Me.chkPovolenyPred.BackColor = System.Drawing.SystemColors.Control
        Me.chkPovolenyPred.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPovolenyPred.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPovolenyPred.Location = New System.Drawing.Point(16, 24)
        Me.chkPovolenyPred.Name = "chkPovolenyPred"
        Me.chkPovolenyPred.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPovolenyPred.Size = New System.Drawing.Size(193, 17)
        Me.chkPovolenyPred.TabIndex = 79
        Me.chkPovolenyPred.Text = "Povolený nadčas pred smenou min."
        Me.chkPovolenyPred.UseVisualStyleBackColor = False
        '
        'chkAutoSumar
        '
        Me.chkAutoSumar.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoSumar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoSumar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoSumar.Location = New System.Drawing.Point(16, 88)
        Me.chkAutoSumar.Name = "chkAutoSumar"
        Me.chkAutoSumar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoSumar.Size = New System.Drawing.Size(249, 17)
        Me.chkAutoSumar.TabIndex = 78
        Me.chkAutoSumar.Text = "Automatický sumár nadčas-náhradné voľno"
        Me.chkAutoSumar.UseVisualStyleBackColor = False
        Me.chkAutoSumar.Visible = False
        '
        'chkPovolenyNadcas
        '
        Me.chkPovolenyNadcas.BackColor = System.Drawing.SystemColors.Control
        Me.chkPovolenyNadcas.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPovolenyNadcas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPovolenyNadcas.Location = New System.Drawing.Point(16, 50)
        Me.chkPovolenyNadcas.Name = "chkPovolenyNadcas"
        Me.chkPovolenyNadcas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPovolenyNadcas.Size = New System.Drawing.Size(185, 17)
        Me.chkPovolenyNadcas.TabIndex = 77
        Me.chkPovolenyNadcas.Text = "Povolený nadčas po smene min."
        Me.chkPovolenyNadcas.UseVisualStyleBackColor = False
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Items.AddRange(New Object() {"15", "30", "45", "60"})
        Me.Combo1.Location = New System.Drawing.Point(216, 20)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(41, 21)
        Me.Combo1.TabIndex = 76
        '
        'Combo4
        '
        Me.Combo4.BackColor = System.Drawing.SystemColors.Window
        Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo4.Items.AddRange(New Object() {"15", "30", "45", "60"})
        Me.Combo4.Location = New System.Drawing.Point(216, 46)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo4.Size = New System.Drawing.Size(41, 21)
        Me.Combo4.TabIndex = 75
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtIntervalPracDoby)
        Me.Frame4.Controls.Add(Me.txtPlatenaPrestavka)
        Me.Frame4.Controls.Add(Me.txtPracUvazok)
        Me.Frame4.Controls.Add(Me._chkMenit_4)
        Me.Frame4.Controls.Add(Me._IntervalPD_0)
        Me.Frame4.Controls.Add(Me._IntervalPD_1)
        Me.Frame4.Controls.Add(Me._IntervalPD_2)
        Me.Frame4.Controls.Add(Me.Txtpoodracovani)
        Me.Frame4.Controls.Add(Me.txtneplatprest)
        Me.Frame4.Controls.Add(Me.txtdpoodpr)
        Me.Frame4.Controls.Add(Me._Label1_1)
        Me.Frame4.Controls.Add(Me._Label2_3)
        Me.Frame4.Controls.Add(Me.Label13)
        Me.Frame4.Controls.Add(Me.Label12)
        Me.Frame4.Controls.Add(Me.Label11)
        Me.Frame4.Controls.Add(Me.Label19)
        Me.Frame4.Controls.Add(Me.Lblpoodpracovani)
        Me.Frame4.Controls.Add(Me.Label20)
        Me.Frame4.Controls.Add(Me.Label21)
        Me.Frame4.Controls.Add(Me.Label26)
        Me.Frame4.Controls.Add(Me.Label27)
        Me.Frame4.Controls.Add(Me.ShapeContainer2)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(-4992, 48)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(281, 233)
        Me.Frame4.TabIndex = 52
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Nastavenie úväzku"
        '
        'txtIntervalPracDoby
        '
        Me.txtIntervalPracDoby.AcceptsReturn = True
        Me.txtIntervalPracDoby.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntervalPracDoby.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntervalPracDoby.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntervalPracDoby.Location = New System.Drawing.Point(248, 8)
        Me.txtIntervalPracDoby.MaxLength = 0
        Me.txtIntervalPracDoby.Name = "txtIntervalPracDoby"
        Me.txtIntervalPracDoby.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntervalPracDoby.Size = New System.Drawing.Size(25, 20)
        Me.txtIntervalPracDoby.TabIndex = 62
        Me.txtIntervalPracDoby.Visible = False
        '
        'txtPlatenaPrestavka
        '
        Me.txtPlatenaPrestavka.AcceptsReturn = True
        Me.txtPlatenaPrestavka.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlatenaPrestavka.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlatenaPrestavka.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlatenaPrestavka.Location = New System.Drawing.Point(160, 88)
        Me.txtPlatenaPrestavka.MaxLength = 0
        Me.txtPlatenaPrestavka.Name = "txtPlatenaPrestavka"
        Me.txtPlatenaPrestavka.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlatenaPrestavka.Size = New System.Drawing.Size(33, 20)
        Me.txtPlatenaPrestavka.TabIndex = 61
        '
        'txtPracUvazok
        '
        Me.txtPracUvazok.AcceptsReturn = True
        Me.txtPracUvazok.BackColor = System.Drawing.SystemColors.Window
        Me.txtPracUvazok.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPracUvazok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPracUvazok.Location = New System.Drawing.Point(160, 24)
        Me.txtPracUvazok.MaxLength = 0
        Me.txtPracUvazok.Name = "txtPracUvazok"
        Me.txtPracUvazok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPracUvazok.Size = New System.Drawing.Size(33, 20)
        Me.txtPracUvazok.TabIndex = 60
        '
        '_chkMenit_4
        '
        Me._chkMenit_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkMenit_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkMenit_4.Checked = True
        Me._chkMenit_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkMenit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkMenit_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenit.SetIndex(Me._chkMenit_4, CType(4, Short))
        Me._chkMenit_4.Location = New System.Drawing.Point(216, 216)
        Me._chkMenit_4.Name = "_chkMenit_4"
        Me._chkMenit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkMenit_4.Size = New System.Drawing.Size(57, 14)
        Me._chkMenit_4.TabIndex = 59
        Me._chkMenit_4.Text = "Meniť"
        Me._chkMenit_4.UseVisualStyleBackColor = False
        '
        '_IntervalPD_0
        '
        Me._IntervalPD_0.BackColor = System.Drawing.SystemColors.Control
        Me._IntervalPD_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._IntervalPD_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IntervalPD.SetIndex(Me._IntervalPD_0, CType(0, Short))
        Me._IntervalPD_0.Location = New System.Drawing.Point(160, 176)
        Me._IntervalPD_0.Name = "_IntervalPD_0"
        Me._IntervalPD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IntervalPD_0.Size = New System.Drawing.Size(33, 17)
        Me._IntervalPD_0.TabIndex = 58
        Me._IntervalPD_0.TabStop = True
        Me._IntervalPD_0.Text = "1"
        Me._IntervalPD_0.UseVisualStyleBackColor = False
        '
        '_IntervalPD_1
        '
        Me._IntervalPD_1.BackColor = System.Drawing.SystemColors.Control
        Me._IntervalPD_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._IntervalPD_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IntervalPD.SetIndex(Me._IntervalPD_1, CType(1, Short))
        Me._IntervalPD_1.Location = New System.Drawing.Point(200, 176)
        Me._IntervalPD_1.Name = "_IntervalPD_1"
        Me._IntervalPD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IntervalPD_1.Size = New System.Drawing.Size(33, 17)
        Me._IntervalPD_1.TabIndex = 57
        Me._IntervalPD_1.TabStop = True
        Me._IntervalPD_1.Text = "15"
        Me._IntervalPD_1.UseVisualStyleBackColor = False
        '
        '_IntervalPD_2
        '
        Me._IntervalPD_2.BackColor = System.Drawing.SystemColors.Control
        Me._IntervalPD_2.Checked = True
        Me._IntervalPD_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._IntervalPD_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IntervalPD.SetIndex(Me._IntervalPD_2, CType(2, Short))
        Me._IntervalPD_2.Location = New System.Drawing.Point(240, 176)
        Me._IntervalPD_2.Name = "_IntervalPD_2"
        Me._IntervalPD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._IntervalPD_2.Size = New System.Drawing.Size(33, 17)
        Me._IntervalPD_2.TabIndex = 56
        Me._IntervalPD_2.TabStop = True
        Me._IntervalPD_2.Text = "30"
        Me._IntervalPD_2.UseVisualStyleBackColor = False
        '
        'Txtpoodracovani
        '
        Me.Txtpoodracovani.AcceptsReturn = True
        Me.Txtpoodracovani.BackColor = System.Drawing.SystemColors.Window
        Me.Txtpoodracovani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txtpoodracovani.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtpoodracovani.Location = New System.Drawing.Point(160, 136)
        Me.Txtpoodracovani.MaxLength = 0
        Me.Txtpoodracovani.Name = "Txtpoodracovani"
        Me.Txtpoodracovani.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txtpoodracovani.Size = New System.Drawing.Size(33, 20)
        Me.Txtpoodracovani.TabIndex = 55
        '
        'txtneplatprest
        '
        Me.txtneplatprest.AcceptsReturn = True
        Me.txtneplatprest.BackColor = System.Drawing.SystemColors.Window
        Me.txtneplatprest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtneplatprest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtneplatprest.Location = New System.Drawing.Point(160, 112)
        Me.txtneplatprest.MaxLength = 0
        Me.txtneplatprest.Name = "txtneplatprest"
        Me.txtneplatprest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtneplatprest.Size = New System.Drawing.Size(33, 20)
        Me.txtneplatprest.TabIndex = 54
        '
        'txtdpoodpr
        '
        Me.txtdpoodpr.AcceptsReturn = True
        Me.txtdpoodpr.BackColor = System.Drawing.SystemColors.Window
        Me.txtdpoodpr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdpoodpr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdpoodpr.Location = New System.Drawing.Point(160, 48)
        Me.txtdpoodpr.MaxLength = 0
        Me.txtdpoodpr.Name = "txtdpoodpr"
        Me.txtdpoodpr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdpoodpr.Size = New System.Drawing.Size(33, 20)
        Me.txtdpoodpr.TabIndex = 53
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(16, 24)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(90, 13)
        Me._Label1_1.TabIndex = 73
        Me._Label1_1.Text = "Pracovný úväzok"
        '
        '_Label2_3
        '
        Me._Label2_3.AutoSize = True
        Me._Label2_3.BackColor = System.Drawing.Color.Transparent
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.SetIndex(Me._Label2_3, CType(3, Short))
        Me._Label2_3.Location = New System.Drawing.Point(16, 88)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(55, 13)
        Me._Label2_3.TabIndex = 72
        Me._Label2_3.Text = "Prestávka"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(120, 13)
        Me.Label13.TabIndex = 71
        Me.Label13.Text = "Interval prac. doby (min)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(200, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 70
        Me.Label12.Text = "hod."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(200, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 69
        Me.Label11.Text = "hod."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(200, 144)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(28, 13)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "hod."
        '
        'Lblpoodpracovani
        '
        Me.Lblpoodpracovani.AutoSize = True
        Me.Lblpoodpracovani.BackColor = System.Drawing.Color.Transparent
        Me.Lblpoodpracovani.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblpoodpracovani.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblpoodpracovani.Location = New System.Drawing.Point(16, 136)
        Me.Lblpoodpracovani.Name = "Lblpoodpracovani"
        Me.Lblpoodpracovani.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblpoodpracovani.Size = New System.Drawing.Size(84, 13)
        Me.Lblpoodpracovani.TabIndex = 67
        Me.Lblpoodpracovani.Text = "Po odpracovaní"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(16, 112)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 66
        Me.Label20.Text = "Neplatená prestavka"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(200, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 65
        Me.Label21.Text = "hod."
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(200, 56)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(25, 17)
        Me.Label26.TabIndex = 64
        Me.Label26.Text = "hod."
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(16, 48)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(161, 17)
        Me.Label27.TabIndex = 63
        Me.Label27.Text = "Deň sa ráta po odpracovaní"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(8, 8)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(465, 25)
        Me._Label1_0.TabIndex = 50
        Me._Label1_0.Text = "Nastav čas, kedy sa má príslušný názov  vyobraziť na displeji čítačiek "
        '
        'frmDisplay
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(633, 439)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDisplay"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavenie displeja"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.IntervalPD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMenit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mebCasDo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mebCasOd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
