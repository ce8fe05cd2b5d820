<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVloz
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
	Public WithEvents text4 As System.Windows.Forms.TextBox
	Public WithEvents text3 As System.Windows.Forms.TextBox
	Public WithEvents TreeView1 As System.Windows.Forms.TreeView
	Public WithEvents chkVsetci As System.Windows.Forms.CheckBox
	Public WithEvents lstPersons As System.Windows.Forms.CheckedListBox
	Public WithEvents txtSearch As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents fraPersons As System.Windows.Forms.GroupBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents chkDniDennyPracCas As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVloz))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.text4 = New System.Windows.Forms.TextBox
    Me.text3 = New System.Windows.Forms.TextBox
    Me.fraPersons = New System.Windows.Forms.GroupBox
    Me.TreeView1 = New System.Windows.Forms.TreeView
    Me.chkVsetci = New System.Windows.Forms.CheckBox
    Me.lstPersons = New System.Windows.Forms.CheckedListBox
    Me.txtSearch = New System.Windows.Forms.MaskedTextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.Text1 = New System.Windows.Forms.TextBox
    Me.Text2 = New System.Windows.Forms.TextBox
    Me.CancelButton_Renamed = New System.Windows.Forms.Button
    Me.OKButton = New System.Windows.Forms.Button
    Me.Label9 = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me._Label2_0 = New System.Windows.Forms.Label
    Me._Label2_1 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.chkDniDennyPracCas = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
    Me._chkDniDennyPracCas_6 = New System.Windows.Forms.CheckBox
    Me._chkDniDennyPracCas_5 = New System.Windows.Forms.CheckBox
    Me._chkDniDennyPracCas_4 = New System.Windows.Forms.CheckBox
    Me._chkDniDennyPracCas_3 = New System.Windows.Forms.CheckBox
    Me._chkDniDennyPracCas_2 = New System.Windows.Forms.CheckBox
    Me._chkDniDennyPracCas_1 = New System.Windows.Forms.CheckBox
    Me._chkDniDennyPracCas_0 = New System.Windows.Forms.CheckBox
    Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
    Me.Label29 = New System.Windows.Forms.Label
    Me.combo1 = New UserControl1
    Me.pocet1 = New System.Windows.Forms.TextBox
    Me.Label10 = New System.Windows.Forms.Label
    Me.fraPersons.SuspendLayout()
    CType(Me.chkDniDennyPracCas, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'text4
    '
    Me.text4.AcceptsReturn = True
    Me.text4.BackColor = System.Drawing.SystemColors.Window
    Me.text4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.text4.ForeColor = System.Drawing.SystemColors.WindowText
    Me.text4.Location = New System.Drawing.Point(483, 289)
    Me.text4.MaxLength = 0
    Me.text4.Name = "text4"
    Me.text4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.text4.Size = New System.Drawing.Size(41, 20)
    Me.text4.TabIndex = 3
    Me.text4.Text = "00:00  "
    '
    'text3
    '
    Me.text3.AcceptsReturn = True
    Me.text3.BackColor = System.Drawing.SystemColors.Window
    Me.text3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.text3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.text3.Location = New System.Drawing.Point(427, 289)
    Me.text3.MaxLength = 0
    Me.text3.Name = "text3"
    Me.text3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.text3.Size = New System.Drawing.Size(41, 20)
    Me.text3.TabIndex = 2
    Me.text3.Text = "00:00 "
    '
    'fraPersons
    '
    Me.fraPersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
    Me.fraPersons.Controls.Add(Me.TreeView1)
    Me.fraPersons.Controls.Add(Me.chkVsetci)
    Me.fraPersons.Controls.Add(Me.lstPersons)
    Me.fraPersons.Controls.Add(Me.txtSearch)
    Me.fraPersons.Controls.Add(Me.Label3)
    Me.fraPersons.ForeColor = System.Drawing.SystemColors.ControlDarkDark
    Me.fraPersons.Location = New System.Drawing.Point(8, 16)
    Me.fraPersons.Name = "fraPersons"
    Me.fraPersons.Padding = New System.Windows.Forms.Padding(0)
    Me.fraPersons.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fraPersons.Size = New System.Drawing.Size(401, 353)
    Me.fraPersons.TabIndex = 10
    Me.fraPersons.TabStop = False
    Me.fraPersons.Text = " Zamestnanci "
    '
    'TreeView1
    '
    Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.TreeView1.HideSelection = False
    Me.TreeView1.Location = New System.Drawing.Point(8, 40)
    Me.TreeView1.Name = "TreeView1"
    Me.TreeView1.Size = New System.Drawing.Size(209, 273)
    Me.TreeView1.TabIndex = 21
    '
    'chkVsetci
    '
    Me.chkVsetci.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
    Me.chkVsetci.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkVsetci.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkVsetci.Location = New System.Drawing.Point(224, 320)
    Me.chkVsetci.Name = "chkVsetci"
    Me.chkVsetci.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkVsetci.Size = New System.Drawing.Size(121, 21)
    Me.chkVsetci.TabIndex = 9
    Me.chkVsetci.Text = "Všetci zamestnanci"
    Me.chkVsetci.UseVisualStyleBackColor = False
    '
    'lstPersons
    '
    Me.lstPersons.BackColor = System.Drawing.SystemColors.Window
    Me.lstPersons.Cursor = System.Windows.Forms.Cursors.Default
    Me.lstPersons.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lstPersons.Location = New System.Drawing.Point(224, 40)
    Me.lstPersons.Name = "lstPersons"
    Me.lstPersons.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lstPersons.Size = New System.Drawing.Size(169, 274)
    Me.lstPersons.TabIndex = 8
    '
    'txtSearch
    '
    Me.txtSearch.AllowPromptAsInput = False
    Me.txtSearch.Location = New System.Drawing.Point(224, 17)
    Me.txtSearch.Name = "txtSearch"
    Me.txtSearch.Size = New System.Drawing.Size(169, 20)
    Me.txtSearch.TabIndex = 7
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
    Me.Label3.Location = New System.Drawing.Point(129, 20)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(89, 13)
    Me.Label3.TabIndex = 11
    Me.Label3.Text = "Vyhľadávanie mena:"
    '
    'Text1
    '
    Me.Text1.AcceptsReturn = True
    Me.Text1.BackColor = System.Drawing.SystemColors.Window
    Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text1.Location = New System.Drawing.Point(424, 80)
    Me.Text1.MaxLength = 0
    Me.Text1.Name = "Text1"
    Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text1.Size = New System.Drawing.Size(73, 20)
    Me.Text1.TabIndex = 0
    '
    'Text2
    '
    Me.Text2.AcceptsReturn = True
    Me.Text2.BackColor = System.Drawing.SystemColors.Window
    Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text2.Location = New System.Drawing.Point(512, 80)
    Me.Text2.MaxLength = 0
    Me.Text2.Name = "Text2"
    Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text2.Size = New System.Drawing.Size(73, 20)
    Me.Text2.TabIndex = 1
    '
    'CancelButton_Renamed
    '
    Me.CancelButton_Renamed.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
    Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
    Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CancelButton_Renamed.Location = New System.Drawing.Point(547, 336)
    Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
    Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
    Me.CancelButton_Renamed.TabIndex = 6
    Me.CancelButton_Renamed.Text = "Cancel"
    Me.CancelButton_Renamed.UseVisualStyleBackColor = False
    '
    'OKButton
    '
    Me.OKButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
    Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
    Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
    Me.OKButton.Location = New System.Drawing.Point(641, 336)
    Me.OKButton.Name = "OKButton"
    Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.OKButton.Size = New System.Drawing.Size(81, 25)
    Me.OKButton.TabIndex = 5
    Me.OKButton.Text = "OK"
    Me.OKButton.UseVisualStyleBackColor = False
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Location = New System.Drawing.Point(472, 289)
    Me.Label9.Name = "Label9"
    Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label9.Size = New System.Drawing.Size(9, 17)
    Me.Label9.TabIndex = 20
    Me.Label9.Text = ":"
    '
    'Label8
    '
    Me.Label8.BackColor = System.Drawing.Color.Transparent
    Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(544, 272)
    Me.Label8.Name = "Label8"
    Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label8.Size = New System.Drawing.Size(87, 17)
    Me.Label8.TabIndex = 19
    Me.Label8.Text = "Zmena"
    '
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(480, 273)
    Me.Label7.Name = "Label7"
    Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label7.Size = New System.Drawing.Size(81, 17)
    Me.Label7.TabIndex = 18
    Me.Label7.Text = "Odchod"
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(424, 272)
    Me.Label6.Name = "Label6"
    Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label6.Size = New System.Drawing.Size(57, 17)
    Me.Label6.TabIndex = 17
    Me.Label6.Text = "Príchod"
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label5.Location = New System.Drawing.Point(424, 235)
    Me.Label5.Name = "Label5"
    Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label5.Size = New System.Drawing.Size(298, 38)
    Me.Label5.TabIndex = 16
    Me.Label5.Text = "Napíš čas príchodu, odchodu a zmenu, ktoré má program doplniť."
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(436, 250)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(177, 65)
    Me.Label1.TabIndex = 15
    '
    '_Label2_0
    '
    Me._Label2_0.BackColor = System.Drawing.Color.Transparent
    Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlDarkDark
    Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
    Me._Label2_0.Location = New System.Drawing.Point(424, 64)
    Me._Label2_0.Name = "_Label2_0"
    Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label2_0.Size = New System.Drawing.Size(57, 17)
    Me._Label2_0.TabIndex = 14
    Me._Label2_0.Text = "Od:"
    '
    '_Label2_1
    '
    Me._Label2_1.BackColor = System.Drawing.Color.Transparent
    Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
    Me.Label2.SetIndex(Me._Label2_1, CType(1, Short))
    Me._Label2_1.Location = New System.Drawing.Point(512, 64)
    Me._Label2_1.Name = "_Label2_1"
    Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label2_1.Size = New System.Drawing.Size(57, 17)
    Me._Label2_1.TabIndex = 13
    Me._Label2_1.Text = "Do:"
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(424, 24)
    Me.Label4.Name = "Label4"
    Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label4.Size = New System.Drawing.Size(298, 42)
    Me.Label4.TabIndex = 12
    Me.Label4.Text = "Napíš dátum, od kedy do kedy má program vložiť záznamy o dochádzke u vybraných pr" & _
        "acovníkov."
    '
    '_chkDniDennyPracCas_6
    '
    Me._chkDniDennyPracCas_6.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDniDennyPracCas_6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_6, CType(6, Short))
    Me._chkDniDennyPracCas_6.Location = New System.Drawing.Point(608, 188)
    Me._chkDniDennyPracCas_6.Name = "_chkDniDennyPracCas_6"
    Me._chkDniDennyPracCas_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDniDennyPracCas_6.Size = New System.Drawing.Size(89, 19)
    Me._chkDniDennyPracCas_6.TabIndex = 38
    Me._chkDniDennyPracCas_6.Text = "Nedeľa"
    Me._chkDniDennyPracCas_6.UseVisualStyleBackColor = False
    '
    '_chkDniDennyPracCas_5
    '
    Me._chkDniDennyPracCas_5.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDniDennyPracCas_5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_5, CType(5, Short))
    Me._chkDniDennyPracCas_5.Location = New System.Drawing.Point(608, 170)
    Me._chkDniDennyPracCas_5.Name = "_chkDniDennyPracCas_5"
    Me._chkDniDennyPracCas_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDniDennyPracCas_5.Size = New System.Drawing.Size(89, 19)
    Me._chkDniDennyPracCas_5.TabIndex = 37
    Me._chkDniDennyPracCas_5.Text = "Sobota"
    Me._chkDniDennyPracCas_5.UseVisualStyleBackColor = False
    '
    '_chkDniDennyPracCas_4
    '
    Me._chkDniDennyPracCas_4.Checked = True
    Me._chkDniDennyPracCas_4.CheckState = System.Windows.Forms.CheckState.Checked
    Me._chkDniDennyPracCas_4.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDniDennyPracCas_4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_4, CType(4, Short))
    Me._chkDniDennyPracCas_4.Location = New System.Drawing.Point(608, 154)
    Me._chkDniDennyPracCas_4.Name = "_chkDniDennyPracCas_4"
    Me._chkDniDennyPracCas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDniDennyPracCas_4.Size = New System.Drawing.Size(89, 19)
    Me._chkDniDennyPracCas_4.TabIndex = 36
    Me._chkDniDennyPracCas_4.Text = "Piatok"
    Me._chkDniDennyPracCas_4.UseVisualStyleBackColor = False
    '
    '_chkDniDennyPracCas_3
    '
    Me._chkDniDennyPracCas_3.Checked = True
    Me._chkDniDennyPracCas_3.CheckState = System.Windows.Forms.CheckState.Checked
    Me._chkDniDennyPracCas_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDniDennyPracCas_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_3, CType(3, Short))
    Me._chkDniDennyPracCas_3.Location = New System.Drawing.Point(608, 136)
    Me._chkDniDennyPracCas_3.Name = "_chkDniDennyPracCas_3"
    Me._chkDniDennyPracCas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDniDennyPracCas_3.Size = New System.Drawing.Size(89, 19)
    Me._chkDniDennyPracCas_3.TabIndex = 35
    Me._chkDniDennyPracCas_3.Text = "Štvrtok"
    Me._chkDniDennyPracCas_3.UseVisualStyleBackColor = False
    '
    '_chkDniDennyPracCas_2
    '
    Me._chkDniDennyPracCas_2.Checked = True
    Me._chkDniDennyPracCas_2.CheckState = System.Windows.Forms.CheckState.Checked
    Me._chkDniDennyPracCas_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDniDennyPracCas_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_2, CType(2, Short))
    Me._chkDniDennyPracCas_2.Location = New System.Drawing.Point(608, 118)
    Me._chkDniDennyPracCas_2.Name = "_chkDniDennyPracCas_2"
    Me._chkDniDennyPracCas_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDniDennyPracCas_2.Size = New System.Drawing.Size(89, 19)
    Me._chkDniDennyPracCas_2.TabIndex = 34
    Me._chkDniDennyPracCas_2.Text = "Streda"
    Me._chkDniDennyPracCas_2.UseVisualStyleBackColor = False
    '
    '_chkDniDennyPracCas_1
    '
    Me._chkDniDennyPracCas_1.Checked = True
    Me._chkDniDennyPracCas_1.CheckState = System.Windows.Forms.CheckState.Checked
    Me._chkDniDennyPracCas_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDniDennyPracCas_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_1, CType(1, Short))
    Me._chkDniDennyPracCas_1.Location = New System.Drawing.Point(608, 100)
    Me._chkDniDennyPracCas_1.Name = "_chkDniDennyPracCas_1"
    Me._chkDniDennyPracCas_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDniDennyPracCas_1.Size = New System.Drawing.Size(89, 19)
    Me._chkDniDennyPracCas_1.TabIndex = 33
    Me._chkDniDennyPracCas_1.Text = "Utorok"
    Me._chkDniDennyPracCas_1.UseVisualStyleBackColor = False
    '
    '_chkDniDennyPracCas_0
    '
    Me._chkDniDennyPracCas_0.Checked = True
    Me._chkDniDennyPracCas_0.CheckState = System.Windows.Forms.CheckState.Checked
    Me._chkDniDennyPracCas_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDniDennyPracCas_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_0, CType(0, Short))
    Me._chkDniDennyPracCas_0.Location = New System.Drawing.Point(608, 84)
    Me._chkDniDennyPracCas_0.Name = "_chkDniDennyPracCas_0"
    Me._chkDniDennyPracCas_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDniDennyPracCas_0.Size = New System.Drawing.Size(89, 19)
    Me._chkDniDennyPracCas_0.TabIndex = 32
    Me._chkDniDennyPracCas_0.Text = "Pondelok"
    Me._chkDniDennyPracCas_0.UseVisualStyleBackColor = False
    '
    'Label29
    '
    Me.Label29.BackColor = System.Drawing.Color.Transparent
    Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label29.ForeColor = System.Drawing.SystemColors.ControlDarkDark
    Me.Label29.Location = New System.Drawing.Point(605, 64)
    Me.Label29.Name = "Label29"
    Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label29.Size = New System.Drawing.Size(73, 17)
    Me.Label29.TabIndex = 161
    Me.Label29.Text = "pracovné dni"
    '
    'combo1
    '
    Me.combo1.Location = New System.Drawing.Point(535, 289)
    Me.combo1.Name = "combo1"
    Me.combo1.Size = New System.Drawing.Size(131, 21)
    Me.combo1.TabIndex = 162
    Me.combo1.UserControl = ""
    '
    'pocet1
    '
    Me.pocet1.AcceptsReturn = True
    Me.pocet1.BackColor = System.Drawing.SystemColors.Window
    Me.pocet1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.pocet1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.pocet1.Location = New System.Drawing.Point(672, 290)
    Me.pocet1.MaxLength = 0
    Me.pocet1.Name = "pocet1"
    Me.pocet1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pocet1.Size = New System.Drawing.Size(41, 20)
    Me.pocet1.TabIndex = 163
    Me.pocet1.Text = "0"
    '
    'Label10
    '
    Me.Label10.BackColor = System.Drawing.Color.Transparent
    Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(680, 272)
    Me.Label10.Name = "Label10"
    Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label10.Size = New System.Drawing.Size(26, 18)
    Me.Label10.TabIndex = 164
    Me.Label10.Text = "h"
    '
    'frmVloz
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(745, 377)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.pocet1)
    Me.Controls.Add(Me.combo1)
    Me.Controls.Add(Me.Label29)
    Me.Controls.Add(Me._chkDniDennyPracCas_6)
    Me.Controls.Add(Me._chkDniDennyPracCas_5)
    Me.Controls.Add(Me._chkDniDennyPracCas_4)
    Me.Controls.Add(Me._chkDniDennyPracCas_3)
    Me.Controls.Add(Me._chkDniDennyPracCas_2)
    Me.Controls.Add(Me._chkDniDennyPracCas_1)
    Me.Controls.Add(Me._chkDniDennyPracCas_0)
    Me.Controls.Add(Me.text4)
    Me.Controls.Add(Me.text3)
    Me.Controls.Add(Me.fraPersons)
    Me.Controls.Add(Me.Text1)
    Me.Controls.Add(Me.Text2)
    Me.Controls.Add(Me.CancelButton_Renamed)
    Me.Controls.Add(Me.OKButton)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me._Label2_0)
    Me.Controls.Add(Me._Label2_1)
    Me.Controls.Add(Me.Label4)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(184, 250)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmVloz"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.Text = "Vlož záznamy"
    Me.fraPersons.ResumeLayout(False)
    Me.fraPersons.PerformLayout()
    CType(Me.chkDniDennyPracCas, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Public WithEvents _chkDniDennyPracCas_6 As System.Windows.Forms.CheckBox
  Public WithEvents _chkDniDennyPracCas_5 As System.Windows.Forms.CheckBox
  Public WithEvents _chkDniDennyPracCas_4 As System.Windows.Forms.CheckBox
  Public WithEvents _chkDniDennyPracCas_3 As System.Windows.Forms.CheckBox
  Public WithEvents _chkDniDennyPracCas_2 As System.Windows.Forms.CheckBox
  Public WithEvents _chkDniDennyPracCas_1 As System.Windows.Forms.CheckBox
  Public WithEvents _chkDniDennyPracCas_0 As System.Windows.Forms.CheckBox
  Public WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents combo1 As UserControl1
  Public WithEvents pocet1 As System.Windows.Forms.TextBox
  Public WithEvents Label10 As System.Windows.Forms.Label
#End Region 
End Class
