Partial Class frmPerson
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPerson))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Command3 = New System.Windows.Forms.Button
        Me._Text10_9 = New System.Windows.Forms.TextBox
        Me._Text9_9 = New System.Windows.Forms.TextBox
        Me._Check1_9 = New System.Windows.Forms.CheckBox
        Me._Text10_8 = New System.Windows.Forms.TextBox
        Me._Text9_8 = New System.Windows.Forms.TextBox
        Me._Check1_8 = New System.Windows.Forms.CheckBox
        Me._Text10_7 = New System.Windows.Forms.TextBox
        Me._Text9_7 = New System.Windows.Forms.TextBox
        Me._Check1_7 = New System.Windows.Forms.CheckBox
        Me._Text10_6 = New System.Windows.Forms.TextBox
        Me._Text9_6 = New System.Windows.Forms.TextBox
        Me._Check1_6 = New System.Windows.Forms.CheckBox
        Me._Text10_5 = New System.Windows.Forms.TextBox
        Me._Text9_5 = New System.Windows.Forms.TextBox
        Me._Check1_5 = New System.Windows.Forms.CheckBox
        Me._Text10_4 = New System.Windows.Forms.TextBox
        Me._Text9_4 = New System.Windows.Forms.TextBox
        Me._Check1_4 = New System.Windows.Forms.CheckBox
        Me._Text10_3 = New System.Windows.Forms.TextBox
        Me._Text9_3 = New System.Windows.Forms.TextBox
        Me._Check1_3 = New System.Windows.Forms.CheckBox
        Me._Text10_2 = New System.Windows.Forms.TextBox
        Me._Text9_2 = New System.Windows.Forms.TextBox
        Me._Check1_2 = New System.Windows.Forms.CheckBox
        Me._Text10_1 = New System.Windows.Forms.TextBox
        Me._Text9_1 = New System.Windows.Forms.TextBox
        Me._Check1_1 = New System.Windows.Forms.CheckBox
        Me._Text10_0 = New System.Windows.Forms.TextBox
        Me._Text9_0 = New System.Windows.Forms.TextBox
        Me._Check1_0 = New System.Windows.Forms.CheckBox
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me._Label12_11 = New System.Windows.Forms.Label
        Me._Label12_10 = New System.Windows.Forms.Label
        Me._Label12_9 = New System.Windows.Forms.Label
        Me._Label12_8 = New System.Windows.Forms.Label
        Me._Label12_7 = New System.Windows.Forms.Label
        Me._Label12_6 = New System.Windows.Forms.Label
        Me._Label12_5 = New System.Windows.Forms.Label
        Me._Label12_4 = New System.Windows.Forms.Label
        Me._Label12_3 = New System.Windows.Forms.Label
        Me._Label12_2 = New System.Windows.Forms.Label
        Me._Label12_1 = New System.Windows.Forms.Label
        Me._Label12_0 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chknedela = New System.Windows.Forms.CheckBox
        Me.Chksobota = New System.Windows.Forms.CheckBox
        Me.Chkpracdni = New System.Windows.Forms.CheckBox
        Me.Cmb_obmedzenia = New System.Windows.Forms.ComboBox
        Me.Text8 = New System.Windows.Forms.TextBox
        Me.Text7 = New System.Windows.Forms.TextBox
        Me.Text6 = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Text5 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me._txtKolonka_5 = New System.Windows.Forms.TextBox
        Me._txtKolonka_4 = New System.Windows.Forms.TextBox
        Me.txtDov = New System.Windows.Forms.TextBox
        Me._txtKolonka_3 = New System.Windows.Forms.TextBox
        Me._txtKolonka_2 = New System.Windows.Forms.TextBox
        Me._txtKolonka_1 = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.txtBirth = New System.Windows.Forms.TextBox
        Me.txtNastup = New System.Windows.Forms.TextBox
        Me.cmbOdd = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me._Label1_5 = New System.Windows.Forms.Label
        Me._lblKolonka_5 = New System.Windows.Forms.Label
        Me._lblKolonka_4 = New System.Windows.Forms.Label
        Me._lblKolonka_3 = New System.Windows.Forms.Label
        Me._lblKolonka_2 = New System.Windows.Forms.Label
        Me._lblKolonka_1 = New System.Windows.Forms.Label
        Me._Label1_4 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Check1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label12 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Text10 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text9 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.lblKolonka = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtKolonka = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblKolonka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKolonka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame2.Controls.Add(Me.Frame3)
        Me.Frame2.Controls.Add(Me.Command3)
        Me.Frame2.Controls.Add(Me._Text10_9)
        Me.Frame2.Controls.Add(Me._Text9_9)
        Me.Frame2.Controls.Add(Me._Check1_9)
        Me.Frame2.Controls.Add(Me._Text10_8)
        Me.Frame2.Controls.Add(Me._Text9_8)
        Me.Frame2.Controls.Add(Me._Check1_8)
        Me.Frame2.Controls.Add(Me._Text10_7)
        Me.Frame2.Controls.Add(Me._Text9_7)
        Me.Frame2.Controls.Add(Me._Check1_7)
        Me.Frame2.Controls.Add(Me._Text10_6)
        Me.Frame2.Controls.Add(Me._Text9_6)
        Me.Frame2.Controls.Add(Me._Check1_6)
        Me.Frame2.Controls.Add(Me._Text10_5)
        Me.Frame2.Controls.Add(Me._Text9_5)
        Me.Frame2.Controls.Add(Me._Check1_5)
        Me.Frame2.Controls.Add(Me._Text10_4)
        Me.Frame2.Controls.Add(Me._Text9_4)
        Me.Frame2.Controls.Add(Me._Check1_4)
        Me.Frame2.Controls.Add(Me._Text10_3)
        Me.Frame2.Controls.Add(Me._Text9_3)
        Me.Frame2.Controls.Add(Me._Check1_3)
        Me.Frame2.Controls.Add(Me._Text10_2)
        Me.Frame2.Controls.Add(Me._Text9_2)
        Me.Frame2.Controls.Add(Me._Check1_2)
        Me.Frame2.Controls.Add(Me._Text10_1)
        Me.Frame2.Controls.Add(Me._Text9_1)
        Me.Frame2.Controls.Add(Me._Check1_1)
        Me.Frame2.Controls.Add(Me._Text10_0)
        Me.Frame2.Controls.Add(Me._Text9_0)
        Me.Frame2.Controls.Add(Me._Check1_0)
        Me.Frame2.Controls.Add(Me.Command2)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me._Label12_11)
        Me.Frame2.Controls.Add(Me._Label12_10)
        Me.Frame2.Controls.Add(Me._Label12_9)
        Me.Frame2.Controls.Add(Me._Label12_8)
        Me.Frame2.Controls.Add(Me._Label12_7)
        Me.Frame2.Controls.Add(Me._Label12_6)
        Me.Frame2.Controls.Add(Me._Label12_5)
        Me.Frame2.Controls.Add(Me._Label12_4)
        Me.Frame2.Controls.Add(Me._Label12_3)
        Me.Frame2.Controls.Add(Me._Label12_2)
        Me.Frame2.Controls.Add(Me._Label12_1)
        Me.Frame2.Controls.Add(Me._Label12_0)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(320, 0)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(273, 449)
        Me.Frame2.TabIndex = 82
        Me.Frame2.TabStop = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(16, 80)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(185, 59)
        Me.Frame3.TabIndex = 95
        Me.Frame3.TabStop = False
        Me.Frame3.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(8, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(169, 17)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Label14"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(161, 17)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "Label13"
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(16, 152)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(121, 25)
        Me.Command3.TabIndex = 27
        Me.Command3.Text = "Nastav pozíciu"
        Me.Command3.UseVisualStyleBackColor = False
        '
        '_Text10_9
        '
        Me._Text10_9.AcceptsReturn = True
        Me._Text10_9.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_9, CType(9, Short))
        Me._Text10_9.Location = New System.Drawing.Point(224, 416)
        Me._Text10_9.MaxLength = 3
        Me._Text10_9.Name = "_Text10_9"
        Me._Text10_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_9.Size = New System.Drawing.Size(33, 20)
        Me._Text10_9.TabIndex = 57
        Me._Text10_9.Text = "0"
        '
        '_Text9_9
        '
        Me._Text9_9.AcceptsReturn = True
        Me._Text9_9.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_9, CType(9, Short))
        Me._Text9_9.Location = New System.Drawing.Point(160, 416)
        Me._Text9_9.MaxLength = 3
        Me._Text9_9.Name = "_Text9_9"
        Me._Text9_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_9.Size = New System.Drawing.Size(33, 20)
        Me._Text9_9.TabIndex = 56
        Me._Text9_9.Text = "0"
        '
        '_Check1_9
        '
        Me._Check1_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_9, CType(9, Short))
        Me._Check1_9.Location = New System.Drawing.Point(88, 416)
        Me._Check1_9.Name = "_Check1_9"
        Me._Check1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_9.Size = New System.Drawing.Size(57, 13)
        Me._Check1_9.TabIndex = 55
        Me._Check1_9.UseVisualStyleBackColor = False
        '
        '_Text10_8
        '
        Me._Text10_8.AcceptsReturn = True
        Me._Text10_8.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_8, CType(8, Short))
        Me._Text10_8.Location = New System.Drawing.Point(224, 392)
        Me._Text10_8.MaxLength = 3
        Me._Text10_8.Name = "_Text10_8"
        Me._Text10_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_8.Size = New System.Drawing.Size(33, 20)
        Me._Text10_8.TabIndex = 54
        Me._Text10_8.Text = "0"
        '
        '_Text9_8
        '
        Me._Text9_8.AcceptsReturn = True
        Me._Text9_8.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_8, CType(8, Short))
        Me._Text9_8.Location = New System.Drawing.Point(160, 392)
        Me._Text9_8.MaxLength = 3
        Me._Text9_8.Name = "_Text9_8"
        Me._Text9_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_8.Size = New System.Drawing.Size(33, 20)
        Me._Text9_8.TabIndex = 53
        Me._Text9_8.Text = "0"
        '
        '_Check1_8
        '
        Me._Check1_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_8, CType(8, Short))
        Me._Check1_8.Location = New System.Drawing.Point(88, 392)
        Me._Check1_8.Name = "_Check1_8"
        Me._Check1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_8.Size = New System.Drawing.Size(65, 13)
        Me._Check1_8.TabIndex = 52
        Me._Check1_8.UseVisualStyleBackColor = False
        '
        '_Text10_7
        '
        Me._Text10_7.AcceptsReturn = True
        Me._Text10_7.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_7, CType(7, Short))
        Me._Text10_7.Location = New System.Drawing.Point(224, 368)
        Me._Text10_7.MaxLength = 3
        Me._Text10_7.Name = "_Text10_7"
        Me._Text10_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_7.Size = New System.Drawing.Size(33, 20)
        Me._Text10_7.TabIndex = 51
        Me._Text10_7.Text = "0"
        '
        '_Text9_7
        '
        Me._Text9_7.AcceptsReturn = True
        Me._Text9_7.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_7, CType(7, Short))
        Me._Text9_7.Location = New System.Drawing.Point(160, 368)
        Me._Text9_7.MaxLength = 3
        Me._Text9_7.Name = "_Text9_7"
        Me._Text9_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_7.Size = New System.Drawing.Size(33, 20)
        Me._Text9_7.TabIndex = 50
        Me._Text9_7.Text = "0"
        '
        '_Check1_7
        '
        Me._Check1_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_7, CType(7, Short))
        Me._Check1_7.Location = New System.Drawing.Point(88, 368)
        Me._Check1_7.Name = "_Check1_7"
        Me._Check1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_7.Size = New System.Drawing.Size(65, 13)
        Me._Check1_7.TabIndex = 49
        Me._Check1_7.UseVisualStyleBackColor = False
        '
        '_Text10_6
        '
        Me._Text10_6.AcceptsReturn = True
        Me._Text10_6.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_6, CType(6, Short))
        Me._Text10_6.Location = New System.Drawing.Point(224, 344)
        Me._Text10_6.MaxLength = 3
        Me._Text10_6.Name = "_Text10_6"
        Me._Text10_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_6.Size = New System.Drawing.Size(33, 20)
        Me._Text10_6.TabIndex = 48
        Me._Text10_6.Text = "0"
        '
        '_Text9_6
        '
        Me._Text9_6.AcceptsReturn = True
        Me._Text9_6.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_6, CType(6, Short))
        Me._Text9_6.Location = New System.Drawing.Point(160, 344)
        Me._Text9_6.MaxLength = 3
        Me._Text9_6.Name = "_Text9_6"
        Me._Text9_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_6.Size = New System.Drawing.Size(33, 20)
        Me._Text9_6.TabIndex = 47
        Me._Text9_6.Text = "0"
        '
        '_Check1_6
        '
        Me._Check1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_6, CType(6, Short))
        Me._Check1_6.Location = New System.Drawing.Point(88, 344)
        Me._Check1_6.Name = "_Check1_6"
        Me._Check1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_6.Size = New System.Drawing.Size(65, 13)
        Me._Check1_6.TabIndex = 46
        Me._Check1_6.UseVisualStyleBackColor = False
        '
        '_Text10_5
        '
        Me._Text10_5.AcceptsReturn = True
        Me._Text10_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_5, CType(5, Short))
        Me._Text10_5.Location = New System.Drawing.Point(224, 320)
        Me._Text10_5.MaxLength = 3
        Me._Text10_5.Name = "_Text10_5"
        Me._Text10_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_5.Size = New System.Drawing.Size(33, 20)
        Me._Text10_5.TabIndex = 45
        Me._Text10_5.Text = "0"
        '
        '_Text9_5
        '
        Me._Text9_5.AcceptsReturn = True
        Me._Text9_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_5, CType(5, Short))
        Me._Text9_5.Location = New System.Drawing.Point(160, 320)
        Me._Text9_5.MaxLength = 3
        Me._Text9_5.Name = "_Text9_5"
        Me._Text9_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_5.Size = New System.Drawing.Size(33, 20)
        Me._Text9_5.TabIndex = 44
        Me._Text9_5.Text = "0"
        '
        '_Check1_5
        '
        Me._Check1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_5, CType(5, Short))
        Me._Check1_5.Location = New System.Drawing.Point(88, 320)
        Me._Check1_5.Name = "_Check1_5"
        Me._Check1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_5.Size = New System.Drawing.Size(57, 13)
        Me._Check1_5.TabIndex = 43
        Me._Check1_5.UseVisualStyleBackColor = False
        '
        '_Text10_4
        '
        Me._Text10_4.AcceptsReturn = True
        Me._Text10_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_4, CType(4, Short))
        Me._Text10_4.Location = New System.Drawing.Point(224, 296)
        Me._Text10_4.MaxLength = 3
        Me._Text10_4.Name = "_Text10_4"
        Me._Text10_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_4.Size = New System.Drawing.Size(33, 20)
        Me._Text10_4.TabIndex = 42
        Me._Text10_4.Text = "0"
        '
        '_Text9_4
        '
        Me._Text9_4.AcceptsReturn = True
        Me._Text9_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_4, CType(4, Short))
        Me._Text9_4.Location = New System.Drawing.Point(160, 296)
        Me._Text9_4.MaxLength = 3
        Me._Text9_4.Name = "_Text9_4"
        Me._Text9_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_4.Size = New System.Drawing.Size(33, 20)
        Me._Text9_4.TabIndex = 41
        Me._Text9_4.Text = "0"
        '
        '_Check1_4
        '
        Me._Check1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_4, CType(4, Short))
        Me._Check1_4.Location = New System.Drawing.Point(88, 296)
        Me._Check1_4.Name = "_Check1_4"
        Me._Check1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_4.Size = New System.Drawing.Size(41, 13)
        Me._Check1_4.TabIndex = 40
        Me._Check1_4.UseVisualStyleBackColor = False
        '
        '_Text10_3
        '
        Me._Text10_3.AcceptsReturn = True
        Me._Text10_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_3, CType(3, Short))
        Me._Text10_3.Location = New System.Drawing.Point(224, 272)
        Me._Text10_3.MaxLength = 3
        Me._Text10_3.Name = "_Text10_3"
        Me._Text10_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_3.Size = New System.Drawing.Size(33, 20)
        Me._Text10_3.TabIndex = 39
        Me._Text10_3.Text = "0"
        '
        '_Text9_3
        '
        Me._Text9_3.AcceptsReturn = True
        Me._Text9_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_3, CType(3, Short))
        Me._Text9_3.Location = New System.Drawing.Point(160, 272)
        Me._Text9_3.MaxLength = 3
        Me._Text9_3.Name = "_Text9_3"
        Me._Text9_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_3.Size = New System.Drawing.Size(33, 20)
        Me._Text9_3.TabIndex = 38
        Me._Text9_3.Text = "0"
        '
        '_Check1_3
        '
        Me._Check1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_3, CType(3, Short))
        Me._Check1_3.Location = New System.Drawing.Point(88, 272)
        Me._Check1_3.Name = "_Check1_3"
        Me._Check1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_3.Size = New System.Drawing.Size(49, 13)
        Me._Check1_3.TabIndex = 37
        Me._Check1_3.UseVisualStyleBackColor = False
        '
        '_Text10_2
        '
        Me._Text10_2.AcceptsReturn = True
        Me._Text10_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_2, CType(2, Short))
        Me._Text10_2.Location = New System.Drawing.Point(224, 248)
        Me._Text10_2.MaxLength = 3
        Me._Text10_2.Name = "_Text10_2"
        Me._Text10_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_2.Size = New System.Drawing.Size(33, 20)
        Me._Text10_2.TabIndex = 36
        Me._Text10_2.Text = "0"
        '
        '_Text9_2
        '
        Me._Text9_2.AcceptsReturn = True
        Me._Text9_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_2, CType(2, Short))
        Me._Text9_2.Location = New System.Drawing.Point(160, 248)
        Me._Text9_2.MaxLength = 3
        Me._Text9_2.Name = "_Text9_2"
        Me._Text9_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_2.Size = New System.Drawing.Size(33, 20)
        Me._Text9_2.TabIndex = 35
        Me._Text9_2.Text = "0"
        '
        '_Check1_2
        '
        Me._Check1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_2, CType(2, Short))
        Me._Check1_2.Location = New System.Drawing.Point(88, 248)
        Me._Check1_2.Name = "_Check1_2"
        Me._Check1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_2.Size = New System.Drawing.Size(49, 13)
        Me._Check1_2.TabIndex = 34
        Me._Check1_2.UseVisualStyleBackColor = False
        '
        '_Text10_1
        '
        Me._Text10_1.AcceptsReturn = True
        Me._Text10_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_1, CType(1, Short))
        Me._Text10_1.Location = New System.Drawing.Point(224, 224)
        Me._Text10_1.MaxLength = 3
        Me._Text10_1.Name = "_Text10_1"
        Me._Text10_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_1.Size = New System.Drawing.Size(33, 20)
        Me._Text10_1.TabIndex = 33
        Me._Text10_1.Text = "0"
        '
        '_Text9_1
        '
        Me._Text9_1.AcceptsReturn = True
        Me._Text9_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_1, CType(1, Short))
        Me._Text9_1.Location = New System.Drawing.Point(160, 224)
        Me._Text9_1.MaxLength = 3
        Me._Text9_1.Name = "_Text9_1"
        Me._Text9_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_1.Size = New System.Drawing.Size(33, 20)
        Me._Text9_1.TabIndex = 32
        Me._Text9_1.Text = "0"
        '
        '_Check1_1
        '
        Me._Check1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
        Me._Check1_1.Location = New System.Drawing.Point(88, 224)
        Me._Check1_1.Name = "_Check1_1"
        Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_1.Size = New System.Drawing.Size(57, 13)
        Me._Check1_1.TabIndex = 31
        Me._Check1_1.UseVisualStyleBackColor = False
        '
        '_Text10_0
        '
        Me._Text10_0.AcceptsReturn = True
        Me._Text10_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text10_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text10_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.SetIndex(Me._Text10_0, CType(0, Short))
        Me._Text10_0.Location = New System.Drawing.Point(224, 200)
        Me._Text10_0.MaxLength = 3
        Me._Text10_0.Name = "_Text10_0"
        Me._Text10_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text10_0.Size = New System.Drawing.Size(33, 20)
        Me._Text10_0.TabIndex = 30
        Me._Text10_0.Text = "0"
        '
        '_Text9_0
        '
        Me._Text9_0.AcceptsReturn = True
        Me._Text9_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text9_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text9_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.SetIndex(Me._Text9_0, CType(0, Short))
        Me._Text9_0.Location = New System.Drawing.Point(160, 200)
        Me._Text9_0.MaxLength = 3
        Me._Text9_0.Name = "_Text9_0"
        Me._Text9_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text9_0.Size = New System.Drawing.Size(33, 20)
        Me._Text9_0.TabIndex = 29
        Me._Text9_0.Text = "0"
        '
        '_Check1_0
        '
        Me._Check1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Check1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_0, CType(0, Short))
        Me._Check1_0.Location = New System.Drawing.Point(88, 200)
        Me._Check1_0.Name = "_Check1_0"
        Me._Check1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_0.Size = New System.Drawing.Size(25, 13)
        Me._Check1_0.TabIndex = 28
        Me._Check1_0.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(16, 48)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(121, 25)
        Me.Command2.TabIndex = 26
        Me.Command2.Text = "Snímanie odtlačku 2"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(16, 16)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(121, 25)
        Me.Command1.TabIndex = 25
        Me.Command1.Text = "Snímanie odtlačku 1"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_Label12_11
        '
        Me._Label12_11.BackColor = System.Drawing.Color.Transparent
        Me._Label12_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_11, CType(11, Short))
        Me._Label12_11.Location = New System.Drawing.Point(200, 184)
        Me._Label12_11.Name = "_Label12_11"
        Me._Label12_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_11.Size = New System.Drawing.Size(65, 17)
        Me._Label12_11.TabIndex = 100
        Me._Label12_11.Text = "Odplačok 2"
        '
        '_Label12_10
        '
        Me._Label12_10.BackColor = System.Drawing.Color.Transparent
        Me._Label12_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.SetIndex(Me._Label12_10, CType(10, Short))
        Me._Label12_10.Location = New System.Drawing.Point(136, 184)
        Me._Label12_10.Name = "_Label12_10"
        Me._Label12_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_10.Size = New System.Drawing.Size(65, 17)
        Me._Label12_10.TabIndex = 99
        Me._Label12_10.Text = "Odplačok 1"
        '
        '_Label12_9
        '
        Me._Label12_9.BackColor = System.Drawing.Color.Transparent
        Me._Label12_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_9, CType(9, Short))
        Me._Label12_9.Location = New System.Drawing.Point(16, 416)
        Me._Label12_9.Name = "_Label12_9"
        Me._Label12_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_9.Size = New System.Drawing.Size(73, 17)
        Me._Label12_9.TabIndex = 94
        Me._Label12_9.Text = "Čítačka 10"
        '
        '_Label12_8
        '
        Me._Label12_8.BackColor = System.Drawing.Color.Transparent
        Me._Label12_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_8, CType(8, Short))
        Me._Label12_8.Location = New System.Drawing.Point(16, 392)
        Me._Label12_8.Name = "_Label12_8"
        Me._Label12_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_8.Size = New System.Drawing.Size(73, 17)
        Me._Label12_8.TabIndex = 93
        Me._Label12_8.Text = "Čítačka 9"
        '
        '_Label12_7
        '
        Me._Label12_7.BackColor = System.Drawing.Color.Transparent
        Me._Label12_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_7, CType(7, Short))
        Me._Label12_7.Location = New System.Drawing.Point(16, 368)
        Me._Label12_7.Name = "_Label12_7"
        Me._Label12_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_7.Size = New System.Drawing.Size(73, 17)
        Me._Label12_7.TabIndex = 92
        Me._Label12_7.Text = "Čítačka 8"
        '
        '_Label12_6
        '
        Me._Label12_6.BackColor = System.Drawing.Color.Transparent
        Me._Label12_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_6, CType(6, Short))
        Me._Label12_6.Location = New System.Drawing.Point(16, 344)
        Me._Label12_6.Name = "_Label12_6"
        Me._Label12_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_6.Size = New System.Drawing.Size(73, 17)
        Me._Label12_6.TabIndex = 91
        Me._Label12_6.Text = "Čítačka 7"
        '
        '_Label12_5
        '
        Me._Label12_5.BackColor = System.Drawing.Color.Transparent
        Me._Label12_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_5, CType(5, Short))
        Me._Label12_5.Location = New System.Drawing.Point(16, 320)
        Me._Label12_5.Name = "_Label12_5"
        Me._Label12_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_5.Size = New System.Drawing.Size(73, 17)
        Me._Label12_5.TabIndex = 90
        Me._Label12_5.Text = "Čítačka 6"
        '
        '_Label12_4
        '
        Me._Label12_4.BackColor = System.Drawing.Color.Transparent
        Me._Label12_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_4, CType(4, Short))
        Me._Label12_4.Location = New System.Drawing.Point(16, 296)
        Me._Label12_4.Name = "_Label12_4"
        Me._Label12_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_4.Size = New System.Drawing.Size(73, 17)
        Me._Label12_4.TabIndex = 89
        Me._Label12_4.Text = "Čítačka 5"
        '
        '_Label12_3
        '
        Me._Label12_3.BackColor = System.Drawing.Color.Transparent
        Me._Label12_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_3, CType(3, Short))
        Me._Label12_3.Location = New System.Drawing.Point(16, 272)
        Me._Label12_3.Name = "_Label12_3"
        Me._Label12_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_3.Size = New System.Drawing.Size(73, 17)
        Me._Label12_3.TabIndex = 88
        Me._Label12_3.Text = "Čítačka 4"
        '
        '_Label12_2
        '
        Me._Label12_2.BackColor = System.Drawing.Color.Transparent
        Me._Label12_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_2, CType(2, Short))
        Me._Label12_2.Location = New System.Drawing.Point(16, 248)
        Me._Label12_2.Name = "_Label12_2"
        Me._Label12_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_2.Size = New System.Drawing.Size(73, 17)
        Me._Label12_2.TabIndex = 87
        Me._Label12_2.Text = "Čítačka 3"
        '
        '_Label12_1
        '
        Me._Label12_1.BackColor = System.Drawing.Color.Transparent
        Me._Label12_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_1, CType(1, Short))
        Me._Label12_1.Location = New System.Drawing.Point(16, 224)
        Me._Label12_1.Name = "_Label12_1"
        Me._Label12_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_1.Size = New System.Drawing.Size(73, 17)
        Me._Label12_1.TabIndex = 86
        Me._Label12_1.Text = "Čítačka 2"
        '
        '_Label12_0
        '
        Me._Label12_0.BackColor = System.Drawing.Color.Transparent
        Me._Label12_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.SetIndex(Me._Label12_0, CType(0, Short))
        Me._Label12_0.Location = New System.Drawing.Point(16, 200)
        Me._Label12_0.Name = "_Label12_0"
        Me._Label12_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_0.Size = New System.Drawing.Size(73, 17)
        Me._Label12_0.TabIndex = 85
        Me._Label12_0.Text = "Čítačka 1"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(152, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(111, 17)
        Me.Label11.TabIndex = 84
        Me.Label11.Text = "Stav 2"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(152, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(111, 17)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "Stav 1"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(232, 456)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 24
        Me.cmdHelp.Text = "Pomoc"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(8, 456)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 22
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame1.Controls.Add(Me.chknedela)
        Me.Frame1.Controls.Add(Me.Chksobota)
        Me.Frame1.Controls.Add(Me.Chkpracdni)
        Me.Frame1.Controls.Add(Me.Cmb_obmedzenia)
        Me.Frame1.Controls.Add(Me.Text8)
        Me.Frame1.Controls.Add(Me.Text7)
        Me.Frame1.Controls.Add(Me.Text6)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Text3)
        Me.Frame1.Controls.Add(Me.Text4)
        Me.Frame1.Controls.Add(Me.Text5)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me._txtKolonka_5)
        Me.Frame1.Controls.Add(Me._txtKolonka_4)
        Me.Frame1.Controls.Add(Me.txtDov)
        Me.Frame1.Controls.Add(Me._txtKolonka_3)
        Me.Frame1.Controls.Add(Me._txtKolonka_2)
        Me.Frame1.Controls.Add(Me._txtKolonka_1)
        Me.Frame1.Controls.Add(Me.txtName)
        Me.Frame1.Controls.Add(Me.txtCode)
        Me.Frame1.Controls.Add(Me.txtBirth)
        Me.Frame1.Controls.Add(Me.txtNastup)
        Me.Frame1.Controls.Add(Me.cmbOdd)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label34)
        Me.Frame1.Controls.Add(Me.Label35)
        Me.Frame1.Controls.Add(Me.Label36)
        Me.Frame1.Controls.Add(Me._Label1_5)
        Me.Frame1.Controls.Add(Me._lblKolonka_5)
        Me.Frame1.Controls.Add(Me._lblKolonka_4)
        Me.Frame1.Controls.Add(Me._lblKolonka_3)
        Me.Frame1.Controls.Add(Me._lblKolonka_2)
        Me.Frame1.Controls.Add(Me._lblKolonka_1)
        Me.Frame1.Controls.Add(Me._Label1_4)
        Me.Frame1.Controls.Add(Me._Label1_0)
        Me.Frame1.Controls.Add(Me._Label1_1)
        Me.Frame1.Controls.Add(Me._Label1_2)
        Me.Frame1.Controls.Add(Me._Label1_3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(313, 449)
        Me.Frame1.TabIndex = 58
        Me.Frame1.TabStop = False
        '
        'chknedela
        '
        Me.chknedela.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.chknedela.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chknedela.Cursor = System.Windows.Forms.Cursors.Default
        Me.chknedela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chknedela.Location = New System.Drawing.Point(240, 264)
        Me.chknedela.Name = "chknedela"
        Me.chknedela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chknedela.Size = New System.Drawing.Size(57, 17)
        Me.chknedela.TabIndex = 15
        Me.chknedela.Text = "Nedeľa"
        Me.chknedela.UseVisualStyleBackColor = False
        '
        'Chksobota
        '
        Me.Chksobota.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Chksobota.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chksobota.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chksobota.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chksobota.Location = New System.Drawing.Point(176, 264)
        Me.Chksobota.Name = "Chksobota"
        Me.Chksobota.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chksobota.Size = New System.Drawing.Size(57, 17)
        Me.Chksobota.TabIndex = 14
        Me.Chksobota.Text = "Sobota"
        Me.Chksobota.UseVisualStyleBackColor = False
        '
        'Chkpracdni
        '
        Me.Chkpracdni.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Chkpracdni.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chkpracdni.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chkpracdni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chkpracdni.Location = New System.Drawing.Point(80, 264)
        Me.Chkpracdni.Name = "Chkpracdni"
        Me.Chkpracdni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chkpracdni.Size = New System.Drawing.Size(89, 17)
        Me.Chkpracdni.TabIndex = 13
        Me.Chkpracdni.Text = "Pracovné dni"
        Me.Chkpracdni.UseVisualStyleBackColor = False
        '
        'Cmb_obmedzenia
        '
        Me.Cmb_obmedzenia.BackColor = System.Drawing.SystemColors.Window
        Me.Cmb_obmedzenia.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmb_obmedzenia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_obmedzenia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cmb_obmedzenia.Location = New System.Drawing.Point(120, 232)
        Me.Cmb_obmedzenia.Name = "Cmb_obmedzenia"
        Me.Cmb_obmedzenia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmb_obmedzenia.Size = New System.Drawing.Size(137, 21)
        Me.Cmb_obmedzenia.TabIndex = 12
        '
        'Text8
        '
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.SystemColors.Window
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.Location = New System.Drawing.Point(120, 208)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text8.Size = New System.Drawing.Size(41, 20)
        Me.Text8.TabIndex = 11
        Me.Text8.Text = "0"
        '
        'Text7
        '
        Me.Text7.AcceptsReturn = True
        Me.Text7.BackColor = System.Drawing.SystemColors.Window
        Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.Location = New System.Drawing.Point(200, 136)
        Me.Text7.MaxLength = 0
        Me.Text7.Name = "Text7"
        Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text7.Size = New System.Drawing.Size(33, 20)
        Me.Text7.TabIndex = 6
        Me.Text7.Text = "0"
        '
        'Text6
        '
        Me.Text6.AcceptsReturn = True
        Me.Text6.BackColor = System.Drawing.SystemColors.Window
        Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.Location = New System.Drawing.Point(200, 160)
        Me.Text6.MaxLength = 0
        Me.Text6.Name = "Text6"
        Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6.Size = New System.Drawing.Size(33, 20)
        Me.Text6.TabIndex = 8
        Me.Text6.Text = "0"
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(200, 184)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(33, 20)
        Me.Text2.TabIndex = 10
        Me.Text2.Text = "0"
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(120, 136)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(33, 20)
        Me.Text3.TabIndex = 5
        Me.Text3.Text = "0"
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(120, 160)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(33, 20)
        Me.Text4.TabIndex = 7
        Me.Text4.Text = "0"
        '
        'Text5
        '
        Me.Text5.AcceptsReturn = True
        Me.Text5.BackColor = System.Drawing.SystemColors.Window
        Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text5.Location = New System.Drawing.Point(120, 184)
        Me.Text5.MaxLength = 0
        Me.Text5.Name = "Text5"
        Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text5.Size = New System.Drawing.Size(33, 20)
        Me.Text5.TabIndex = 9
        Me.Text5.Text = "0"
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(120, 64)
        Me.Text1.MaxLength = 16
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(177, 20)
        Me.Text1.TabIndex = 2
        '
        '_txtKolonka_5
        '
        Me._txtKolonka_5.AcceptsReturn = True
        Me._txtKolonka_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtKolonka_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKolonka_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKolonka.SetIndex(Me._txtKolonka_5, CType(5, Short))
        Me._txtKolonka_5.Location = New System.Drawing.Point(120, 384)
        Me._txtKolonka_5.MaxLength = 0
        Me._txtKolonka_5.Name = "_txtKolonka_5"
        Me._txtKolonka_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKolonka_5.Size = New System.Drawing.Size(137, 20)
        Me._txtKolonka_5.TabIndex = 20
        '
        '_txtKolonka_4
        '
        Me._txtKolonka_4.AcceptsReturn = True
        Me._txtKolonka_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtKolonka_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKolonka_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKolonka.SetIndex(Me._txtKolonka_4, CType(4, Short))
        Me._txtKolonka_4.Location = New System.Drawing.Point(120, 360)
        Me._txtKolonka_4.MaxLength = 0
        Me._txtKolonka_4.Name = "_txtKolonka_4"
        Me._txtKolonka_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKolonka_4.Size = New System.Drawing.Size(137, 20)
        Me._txtKolonka_4.TabIndex = 19
        '
        'txtDov
        '
        Me.txtDov.AcceptsReturn = True
        Me.txtDov.BackColor = System.Drawing.SystemColors.Window
        Me.txtDov.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDov.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDov.Location = New System.Drawing.Point(240, 88)
        Me.txtDov.MaxLength = 5
        Me.txtDov.Name = "txtDov"
        Me.txtDov.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDov.Size = New System.Drawing.Size(49, 20)
        Me.txtDov.TabIndex = 70
        Me.txtDov.Visible = False
        '
        '_txtKolonka_3
        '
        Me._txtKolonka_3.AcceptsReturn = True
        Me._txtKolonka_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtKolonka_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKolonka_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKolonka.SetIndex(Me._txtKolonka_3, CType(3, Short))
        Me._txtKolonka_3.Location = New System.Drawing.Point(120, 336)
        Me._txtKolonka_3.MaxLength = 0
        Me._txtKolonka_3.Name = "_txtKolonka_3"
        Me._txtKolonka_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKolonka_3.Size = New System.Drawing.Size(137, 20)
        Me._txtKolonka_3.TabIndex = 18
        '
        '_txtKolonka_2
        '
        Me._txtKolonka_2.AcceptsReturn = True
        Me._txtKolonka_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtKolonka_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKolonka_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKolonka.SetIndex(Me._txtKolonka_2, CType(2, Short))
        Me._txtKolonka_2.Location = New System.Drawing.Point(120, 312)
        Me._txtKolonka_2.MaxLength = 0
        Me._txtKolonka_2.Name = "_txtKolonka_2"
        Me._txtKolonka_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKolonka_2.Size = New System.Drawing.Size(137, 20)
        Me._txtKolonka_2.TabIndex = 17
        '
        '_txtKolonka_1
        '
        Me._txtKolonka_1.AcceptsReturn = True
        Me._txtKolonka_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtKolonka_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtKolonka_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKolonka.SetIndex(Me._txtKolonka_1, CType(1, Short))
        Me._txtKolonka_1.Location = New System.Drawing.Point(120, 288)
        Me._txtKolonka_1.MaxLength = 0
        Me._txtKolonka_1.Name = "_txtKolonka_1"
        Me._txtKolonka_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtKolonka_1.Size = New System.Drawing.Size(137, 20)
        Me._txtKolonka_1.TabIndex = 16
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(120, 16)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(177, 20)
        Me.txtName.TabIndex = 0
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(120, 40)
        Me.txtCode.MaxLength = 16
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode.Size = New System.Drawing.Size(177, 20)
        Me.txtCode.TabIndex = 1
        '
        'txtBirth
        '
        Me.txtBirth.AcceptsReturn = True
        Me.txtBirth.BackColor = System.Drawing.SystemColors.Window
        Me.txtBirth.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBirth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBirth.Location = New System.Drawing.Point(120, 88)
        Me.txtBirth.MaxLength = 10
        Me.txtBirth.Name = "txtBirth"
        Me.txtBirth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBirth.Size = New System.Drawing.Size(113, 20)
        Me.txtBirth.TabIndex = 3
        '
        'txtNastup
        '
        Me.txtNastup.AcceptsReturn = True
        Me.txtNastup.BackColor = System.Drawing.SystemColors.Window
        Me.txtNastup.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNastup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNastup.Location = New System.Drawing.Point(120, 112)
        Me.txtNastup.MaxLength = 10
        Me.txtNastup.Name = "txtNastup"
        Me.txtNastup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNastup.Size = New System.Drawing.Size(113, 20)
        Me.txtNastup.TabIndex = 4
        '
        'cmbOdd
        '
        Me.cmbOdd.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOdd.DropDownWidth = 300
        Me.cmbOdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOdd.Location = New System.Drawing.Point(120, 408)
        Me.cmbOdd.Name = "cmbOdd"
        Me.cmbOdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOdd.Size = New System.Drawing.Size(137, 21)
        Me.cmbOdd.TabIndex = 21
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(16, 232)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(65, 17)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Prístup:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 209)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(97, 17)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "Rok:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(240, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 20)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "hodín"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(240, 161)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(49, 19)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "hodín"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(240, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(49, 19)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "hodín"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(160, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(33, 17)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "dní"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(160, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "dní"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(160, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "dní"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(16, 137)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(105, 17)
        Me.Label34.TabIndex = 74
        Me.Label34.Text = "Návšteva lekára:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(16, 161)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(105, 17)
        Me.Label35.TabIndex = 73
        Me.Label35.Text = "Sprevádzanie RP:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(16, 185)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(121, 17)
        Me.Label36.TabIndex = 72
        Me.Label36.Text = "Sprevádzanie ZPD:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.Transparent
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(16, 68)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(105, 17)
        Me._Label1_5.TabIndex = 71
        Me._Label1_5.Text = "Osobné číslo:"
        '
        '_lblKolonka_5
        '
        Me._lblKolonka_5.BackColor = System.Drawing.Color.Transparent
        Me._lblKolonka_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKolonka_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKolonka.SetIndex(Me._lblKolonka_5, CType(5, Short))
        Me._lblKolonka_5.Location = New System.Drawing.Point(16, 384)
        Me._lblKolonka_5.Name = "_lblKolonka_5"
        Me._lblKolonka_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKolonka_5.Size = New System.Drawing.Size(97, 17)
        Me._lblKolonka_5.TabIndex = 69
        Me._lblKolonka_5.Text = "5. stĺpec:"
        Me._lblKolonka_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblKolonka_4
        '
        Me._lblKolonka_4.BackColor = System.Drawing.Color.Transparent
        Me._lblKolonka_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKolonka_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKolonka.SetIndex(Me._lblKolonka_4, CType(4, Short))
        Me._lblKolonka_4.Location = New System.Drawing.Point(16, 360)
        Me._lblKolonka_4.Name = "_lblKolonka_4"
        Me._lblKolonka_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKolonka_4.Size = New System.Drawing.Size(97, 17)
        Me._lblKolonka_4.TabIndex = 68
        Me._lblKolonka_4.Text = "4. stĺpec:"
        Me._lblKolonka_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblKolonka_3
        '
        Me._lblKolonka_3.BackColor = System.Drawing.Color.Transparent
        Me._lblKolonka_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKolonka_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKolonka.SetIndex(Me._lblKolonka_3, CType(3, Short))
        Me._lblKolonka_3.Location = New System.Drawing.Point(16, 336)
        Me._lblKolonka_3.Name = "_lblKolonka_3"
        Me._lblKolonka_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKolonka_3.Size = New System.Drawing.Size(97, 17)
        Me._lblKolonka_3.TabIndex = 67
        Me._lblKolonka_3.Text = "3. stĺpec:"
        Me._lblKolonka_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblKolonka_2
        '
        Me._lblKolonka_2.BackColor = System.Drawing.Color.Transparent
        Me._lblKolonka_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKolonka_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKolonka.SetIndex(Me._lblKolonka_2, CType(2, Short))
        Me._lblKolonka_2.Location = New System.Drawing.Point(16, 312)
        Me._lblKolonka_2.Name = "_lblKolonka_2"
        Me._lblKolonka_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKolonka_2.Size = New System.Drawing.Size(97, 17)
        Me._lblKolonka_2.TabIndex = 66
        Me._lblKolonka_2.Text = "2. stĺpec:"
        Me._lblKolonka_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblKolonka_1
        '
        Me._lblKolonka_1.BackColor = System.Drawing.Color.Transparent
        Me._lblKolonka_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblKolonka_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKolonka.SetIndex(Me._lblKolonka_1, CType(1, Short))
        Me._lblKolonka_1.Location = New System.Drawing.Point(16, 288)
        Me._lblKolonka_1.Name = "_lblKolonka_1"
        Me._lblKolonka_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblKolonka_1.Size = New System.Drawing.Size(97, 17)
        Me._lblKolonka_1.TabIndex = 65
        Me._lblKolonka_1.Text = "1. stĺpec:"
        Me._lblKolonka_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Location = New System.Drawing.Point(240, 64)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(65, 17)
        Me._Label1_4.TabIndex = 64
        Me._Label1_4.Text = "Dovolenka:"
        Me._Label1_4.Visible = False
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(16, 21)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(105, 17)
        Me._Label1_0.TabIndex = 63
        Me._Label1_0.Text = "Meno:"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(16, 45)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(137, 17)
        Me._Label1_1.TabIndex = 62
        Me._Label1_1.Text = "Kód:"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(16, 91)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(113, 17)
        Me._Label1_2.TabIndex = 61
        Me._Label1_2.Text = "Dátum narodenia:"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.Transparent
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(16, 112)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(105, 17)
        Me._Label1_3.TabIndex = 60
        Me._Label1_3.Text = "Nástup:"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 408)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Oddelenie:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(96, 456)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 23
        Me.cmdCancel.Text = "Zrušiť"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'frmPerson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(600, 498)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPerson"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblKolonka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKolonka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
