Partial Class Nastavenie_kodov
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Check4 = New System.Windows.Forms.CheckBox
		Me.Cmdzrus = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me.Dochádzka = New System.Windows.Forms.GroupBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Frame3a = New System.Windows.Forms.Panel
		Me.Frame4 = New System.Windows.Forms.Panel
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Príplatky = New System.Windows.Forms.GroupBox
		Me.SSTab1 = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.VScroll1 = New System.Windows.Forms.VScrollBar
		Me._Check1_0 = New System.Windows.Forms.CheckBox
		Me._Check1_1 = New System.Windows.Forms.CheckBox
		Me._Check1_2 = New System.Windows.Forms.CheckBox
		Me._Check1_3 = New System.Windows.Forms.CheckBox
		Me._Check1_4 = New System.Windows.Forms.CheckBox
		Me._Check1_5 = New System.Windows.Forms.CheckBox
		Me._Check1_6 = New System.Windows.Forms.CheckBox
		Me._Check1_7 = New System.Windows.Forms.CheckBox
		Me._Check1_8 = New System.Windows.Forms.CheckBox
		Me._Check1_9 = New System.Windows.Forms.CheckBox
		Me._Check2_0 = New System.Windows.Forms.CheckBox
		Me._Check2_1 = New System.Windows.Forms.CheckBox
		Me._Check2_10 = New System.Windows.Forms.CheckBox
		Me._Check2_11 = New System.Windows.Forms.CheckBox
		Me._Check2_12 = New System.Windows.Forms.CheckBox
		Me._Check2_13 = New System.Windows.Forms.CheckBox
		Me._Check2_14 = New System.Windows.Forms.CheckBox
		Me._Check2_15 = New System.Windows.Forms.CheckBox
		Me._Check2_16 = New System.Windows.Forms.CheckBox
		Me._Check2_17 = New System.Windows.Forms.CheckBox
		Me._Check2_18 = New System.Windows.Forms.CheckBox
		Me._Check2_19 = New System.Windows.Forms.CheckBox
		Me._Check2_2 = New System.Windows.Forms.CheckBox
		Me._Check2_20 = New System.Windows.Forms.CheckBox
		Me._Check2_21 = New System.Windows.Forms.CheckBox
		Me._Check2_22 = New System.Windows.Forms.CheckBox
		Me._Check2_23 = New System.Windows.Forms.CheckBox
		Me._Check2_24 = New System.Windows.Forms.CheckBox
		Me._Check2_25 = New System.Windows.Forms.CheckBox
		Me._Check2_26 = New System.Windows.Forms.CheckBox
		Me._Check2_27 = New System.Windows.Forms.CheckBox
		Me._Check2_28 = New System.Windows.Forms.CheckBox
		Me._Check2_29 = New System.Windows.Forms.CheckBox
		Me._Check2_3 = New System.Windows.Forms.CheckBox
		Me._Check2_30 = New System.Windows.Forms.CheckBox
		Me._Check2_31 = New System.Windows.Forms.CheckBox
		Me._Check2_32 = New System.Windows.Forms.CheckBox
		Me._Check2_33 = New System.Windows.Forms.CheckBox
		Me._Check2_34 = New System.Windows.Forms.CheckBox
		Me._Check2_35 = New System.Windows.Forms.CheckBox
		Me._Check2_36 = New System.Windows.Forms.CheckBox
		Me._Check2_37 = New System.Windows.Forms.CheckBox
		Me._Check2_38 = New System.Windows.Forms.CheckBox
		Me._Check2_39 = New System.Windows.Forms.CheckBox
		Me._Check2_4 = New System.Windows.Forms.CheckBox
		Me._Check2_40 = New System.Windows.Forms.CheckBox
		Me._Check2_41 = New System.Windows.Forms.CheckBox
		Me._Check2_5 = New System.Windows.Forms.CheckBox
		Me._Check2_6 = New System.Windows.Forms.CheckBox
		Me._Check2_7 = New System.Windows.Forms.CheckBox
		Me._Check2_8 = New System.Windows.Forms.CheckBox
		Me._Check2_9 = New System.Windows.Forms.CheckBox
		Me._Combo1_0 = New System.Windows.Forms.ComboBox
		Me._Combo1_1 = New System.Windows.Forms.ComboBox
		Me._Combo1_2 = New System.Windows.Forms.ComboBox
		Me._Combo1_3 = New System.Windows.Forms.ComboBox
		Me._Combo1_4 = New System.Windows.Forms.ComboBox
		Me._Combo1_5 = New System.Windows.Forms.ComboBox
		Me._Combo1_6 = New System.Windows.Forms.ComboBox
		Me._Combo1_7 = New System.Windows.Forms.ComboBox
		Me._Combo1_8 = New System.Windows.Forms.ComboBox
		Me._Combo1_9 = New System.Windows.Forms.ComboBox
		Me._Combo2_0 = New System.Windows.Forms.ComboBox
		Me._Combo2_1 = New System.Windows.Forms.ComboBox
		Me._Combo2_2 = New System.Windows.Forms.ComboBox
		Me._Combo2_3 = New System.Windows.Forms.ComboBox
		Me._Combo2_4 = New System.Windows.Forms.ComboBox
		Me._Combo2_5 = New System.Windows.Forms.ComboBox
		Me._Combo2_6 = New System.Windows.Forms.ComboBox
		Me._Combo2_7 = New System.Windows.Forms.ComboBox
		Me._Combo2_8 = New System.Windows.Forms.ComboBox
		Me._Combo2_9 = New System.Windows.Forms.ComboBox
		Me._Frame3_0 = New System.Windows.Forms.Panel
		Me._Frame3_1 = New System.Windows.Forms.Panel
		Me._Frame3_10 = New System.Windows.Forms.Panel
		Me._Frame3_11 = New System.Windows.Forms.Panel
		Me._Frame3_12 = New System.Windows.Forms.Panel
		Me._Frame3_13 = New System.Windows.Forms.Panel
		Me._Frame3_14 = New System.Windows.Forms.Panel
		Me._Frame3_15 = New System.Windows.Forms.Panel
		Me._Frame3_16 = New System.Windows.Forms.Panel
		Me._Frame3_17 = New System.Windows.Forms.Panel
		Me._Frame3_18 = New System.Windows.Forms.Panel
		Me._Frame3_19 = New System.Windows.Forms.Panel
		Me._Frame3_2 = New System.Windows.Forms.Panel
		Me._Frame3_20 = New System.Windows.Forms.Panel
		Me._Frame3_21 = New System.Windows.Forms.Panel
		Me._Frame3_22 = New System.Windows.Forms.Panel
		Me._Frame3_23 = New System.Windows.Forms.Panel
		Me._Frame3_24 = New System.Windows.Forms.Panel
		Me._Frame3_25 = New System.Windows.Forms.Panel
		Me._Frame3_26 = New System.Windows.Forms.Panel
		Me._Frame3_27 = New System.Windows.Forms.Panel
		Me._Frame3_28 = New System.Windows.Forms.Panel
		Me._Frame3_3 = New System.Windows.Forms.Panel
		Me._Frame3_4 = New System.Windows.Forms.Panel
		Me._Frame3_5 = New System.Windows.Forms.Panel
		Me._Frame3_6 = New System.Windows.Forms.Panel
		Me._Frame3_7 = New System.Windows.Forms.Panel
		Me._Frame3_8 = New System.Windows.Forms.Panel
		Me._Frame3_9 = New System.Windows.Forms.Panel
		Me._Frame5_0 = New System.Windows.Forms.Panel
		Me._Frame5_1 = New System.Windows.Forms.Panel
		Me._Frame5_2 = New System.Windows.Forms.Panel
		Me._Frame5_3 = New System.Windows.Forms.Panel
		Me._Label17_0 = New System.Windows.Forms.Label
		Me._Label17_1 = New System.Windows.Forms.Label
		Me._Label17_2 = New System.Windows.Forms.Label
		Me._Label17_3 = New System.Windows.Forms.Label
		Me._Label17_4 = New System.Windows.Forms.Label
		Me._Label17_5 = New System.Windows.Forms.Label
		Me._Label17_6 = New System.Windows.Forms.Label
		Me._Label17_7 = New System.Windows.Forms.Label
		Me._Label26_0 = New System.Windows.Forms.Label
		Me._Label26_1 = New System.Windows.Forms.Label
		Me._Label26_2 = New System.Windows.Forms.Label
		Me._Label26_3 = New System.Windows.Forms.Label
		Me._Label26_4 = New System.Windows.Forms.Label
		Me._Label26_5 = New System.Windows.Forms.Label
		Me._Label26_6 = New System.Windows.Forms.Label
		Me._Label26_7 = New System.Windows.Forms.Label
		Me._Label8_0 = New System.Windows.Forms.Label
		Me._Label8_1 = New System.Windows.Forms.Label
		Me._Label8_2 = New System.Windows.Forms.Label
		Me._Label8_3 = New System.Windows.Forms.Label
		Me._Label8_4 = New System.Windows.Forms.Label
		Me._Label8_5 = New System.Windows.Forms.Label
		Me._Label8_6 = New System.Windows.Forms.Label
		Me._Label8_7 = New System.Windows.Forms.Label
		Me._Label9_0 = New System.Windows.Forms.Label
		Me._Label9_1 = New System.Windows.Forms.Label
		Me._Label9_2 = New System.Windows.Forms.Label
		Me._Label9_3 = New System.Windows.Forms.Label
		Me._Label9_4 = New System.Windows.Forms.Label
		Me._Label9_5 = New System.Windows.Forms.Label
		Me._Label9_6 = New System.Windows.Forms.Label
		Me._Label9_7 = New System.Windows.Forms.Label
		Me._Option1_0 = New System.Windows.Forms.CheckBox
		Me._Option1_1 = New System.Windows.Forms.CheckBox
		Me._Option1_10 = New System.Windows.Forms.CheckBox
		Me._Option1_11 = New System.Windows.Forms.CheckBox
		Me._Option1_12 = New System.Windows.Forms.CheckBox
		Me._Option1_13 = New System.Windows.Forms.CheckBox
		Me._Option1_14 = New System.Windows.Forms.CheckBox
		Me._Option1_15 = New System.Windows.Forms.CheckBox
		Me._Option1_16 = New System.Windows.Forms.CheckBox
		Me._Option1_17 = New System.Windows.Forms.CheckBox
		Me._Option1_18 = New System.Windows.Forms.CheckBox
		Me._Option1_19 = New System.Windows.Forms.CheckBox
		Me._Option1_2 = New System.Windows.Forms.CheckBox
		Me._Option1_20 = New System.Windows.Forms.CheckBox
		Me._Option1_21 = New System.Windows.Forms.CheckBox
		Me._Option1_22 = New System.Windows.Forms.CheckBox
		Me._Option1_23 = New System.Windows.Forms.CheckBox
		Me._Option1_24 = New System.Windows.Forms.CheckBox
		Me._Option1_25 = New System.Windows.Forms.CheckBox
		Me._Option1_26 = New System.Windows.Forms.CheckBox
		Me._Option1_27 = New System.Windows.Forms.CheckBox
		Me._Option1_28 = New System.Windows.Forms.CheckBox
		Me._Option1_3 = New System.Windows.Forms.CheckBox
		Me._Option1_4 = New System.Windows.Forms.CheckBox
		Me._Option1_5 = New System.Windows.Forms.CheckBox
		Me._Option1_6 = New System.Windows.Forms.CheckBox
		Me._Option1_7 = New System.Windows.Forms.CheckBox
		Me._Option1_8 = New System.Windows.Forms.CheckBox
		Me._Option1_9 = New System.Windows.Forms.CheckBox
		Me._Option2_0 = New System.Windows.Forms.CheckBox
		Me._Option2_1 = New System.Windows.Forms.CheckBox
		Me._Option2_10 = New System.Windows.Forms.CheckBox
		Me._Option2_11 = New System.Windows.Forms.CheckBox
		Me._Option2_12 = New System.Windows.Forms.CheckBox
		Me._Option2_13 = New System.Windows.Forms.CheckBox
		Me._Option2_14 = New System.Windows.Forms.CheckBox
		Me._Option2_15 = New System.Windows.Forms.CheckBox
		Me._Option2_16 = New System.Windows.Forms.CheckBox
		Me._Option2_17 = New System.Windows.Forms.CheckBox
		Me._Option2_18 = New System.Windows.Forms.CheckBox
		Me._Option2_19 = New System.Windows.Forms.CheckBox
		Me._Option2_2 = New System.Windows.Forms.CheckBox
		Me._Option2_20 = New System.Windows.Forms.CheckBox
		Me._Option2_21 = New System.Windows.Forms.CheckBox
		Me._Option2_22 = New System.Windows.Forms.CheckBox
		Me._Option2_23 = New System.Windows.Forms.CheckBox
		Me._Option2_24 = New System.Windows.Forms.CheckBox
		Me._Option2_25 = New System.Windows.Forms.CheckBox
		Me._Option2_26 = New System.Windows.Forms.CheckBox
		Me._Option2_27 = New System.Windows.Forms.CheckBox
		Me._Option2_28 = New System.Windows.Forms.CheckBox
		Me._Option2_3 = New System.Windows.Forms.CheckBox
		Me._Option2_4 = New System.Windows.Forms.CheckBox
		Me._Option2_5 = New System.Windows.Forms.CheckBox
		Me._Option2_6 = New System.Windows.Forms.CheckBox
		Me._Option2_7 = New System.Windows.Forms.CheckBox
		Me._Option2_8 = New System.Windows.Forms.CheckBox
		Me._Option2_9 = New System.Windows.Forms.CheckBox
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage
		Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage
		Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage
		Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage
		Me._Text1_0 = New System.Windows.Forms.TextBox
		Me._Text1_1 = New System.Windows.Forms.TextBox
		Me._Text1_10 = New System.Windows.Forms.TextBox
		Me._Text1_11 = New System.Windows.Forms.TextBox
		Me._Text1_12 = New System.Windows.Forms.TextBox
		Me._Text1_13 = New System.Windows.Forms.TextBox
		Me._Text1_14 = New System.Windows.Forms.TextBox
		Me._Text1_15 = New System.Windows.Forms.TextBox
		Me._Text1_16 = New System.Windows.Forms.TextBox
		Me._Text1_17 = New System.Windows.Forms.TextBox
		Me._Text1_18 = New System.Windows.Forms.TextBox
		Me._Text1_19 = New System.Windows.Forms.TextBox
		Me._Text1_2 = New System.Windows.Forms.TextBox
		Me._Text1_20 = New System.Windows.Forms.TextBox
		Me._Text1_21 = New System.Windows.Forms.TextBox
		Me._Text1_22 = New System.Windows.Forms.TextBox
		Me._Text1_23 = New System.Windows.Forms.TextBox
		Me._Text1_24 = New System.Windows.Forms.TextBox
		Me._Text1_25 = New System.Windows.Forms.TextBox
		Me._Text1_26 = New System.Windows.Forms.TextBox
		Me._Text1_27 = New System.Windows.Forms.TextBox
		Me._Text1_28 = New System.Windows.Forms.TextBox
		Me._Text1_29 = New System.Windows.Forms.TextBox
		Me._Text1_3 = New System.Windows.Forms.TextBox
		Me._Text1_30 = New System.Windows.Forms.TextBox
		Me._Text1_31 = New System.Windows.Forms.TextBox
		Me._Text1_32 = New System.Windows.Forms.TextBox
		Me._Text1_33 = New System.Windows.Forms.TextBox
		Me._Text1_34 = New System.Windows.Forms.TextBox
		Me._Text1_35 = New System.Windows.Forms.TextBox
		Me._Text1_36 = New System.Windows.Forms.TextBox
		Me._Text1_37 = New System.Windows.Forms.TextBox
		Me._Text1_38 = New System.Windows.Forms.TextBox
		Me._Text1_39 = New System.Windows.Forms.TextBox
		Me._Text1_4 = New System.Windows.Forms.TextBox
		Me._Text1_40 = New System.Windows.Forms.TextBox
		Me._Text1_41 = New System.Windows.Forms.TextBox
		Me._Text1_5 = New System.Windows.Forms.TextBox
		Me._Text1_6 = New System.Windows.Forms.TextBox
		Me._Text1_7 = New System.Windows.Forms.TextBox
		Me._Text1_8 = New System.Windows.Forms.TextBox
		Me._Text1_9 = New System.Windows.Forms.TextBox
		Me._Text2_0 = New System.Windows.Forms.TextBox
		Me._Text2_1 = New System.Windows.Forms.TextBox
		Me._Text2_2 = New System.Windows.Forms.TextBox
		Me._Text2_3 = New System.Windows.Forms.TextBox
		Me._Text2_4 = New System.Windows.Forms.TextBox
		Me._Text2_5 = New System.Windows.Forms.TextBox
		Me._Text2_6 = New System.Windows.Forms.TextBox
		Me._Text2_7 = New System.Windows.Forms.TextBox
		Me._Text2_8 = New System.Windows.Forms.TextBox
		Me._Text2_9 = New System.Windows.Forms.TextBox
		Me._Text3_0 = New System.Windows.Forms.TextBox
		Me._Text3_1 = New System.Windows.Forms.TextBox
		Me._Text3_2 = New System.Windows.Forms.TextBox
		Me._Text3_3 = New System.Windows.Forms.TextBox
		Me._Text3_4 = New System.Windows.Forms.TextBox
		Me._Text3_5 = New System.Windows.Forms.TextBox
		Me._Text3_6 = New System.Windows.Forms.TextBox
		Me._Text3_7 = New System.Windows.Forms.TextBox
		Me._Text3_8 = New System.Windows.Forms.TextBox
		Me._Text3_9 = New System.Windows.Forms.TextBox
		Me._Text4_0 = New System.Windows.Forms.TextBox
		Me._Text4_1 = New System.Windows.Forms.TextBox
		Me._Text4_2 = New System.Windows.Forms.TextBox
		Me._Text4_3 = New System.Windows.Forms.TextBox
		Me._Text4_4 = New System.Windows.Forms.TextBox
		Me._Text4_5 = New System.Windows.Forms.TextBox
		Me._Text4_6 = New System.Windows.Forms.TextBox
		Me._Text4_7 = New System.Windows.Forms.TextBox
		Me._Text4_8 = New System.Windows.Forms.TextBox
		Me._Text4_9 = New System.Windows.Forms.TextBox
		Me._frame5_4 = New System.Windows.Forms.Panel
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.Frame3 = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
		Me.Frame5 = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
		Me.Combo1 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.Combo2 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Text3 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Text4 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Check1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.Check2 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.Option2 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.Label8 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label9 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label17 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label26 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		Me.Dochádzka.SuspendLayout()
		Me.Frame3a.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me._Frame3_28.SuspendLayout()
		Me._Frame3_27.SuspendLayout()
		Me._Frame3_26.SuspendLayout()
		Me._Frame3_25.SuspendLayout()
		Me._Frame3_24.SuspendLayout()
		Me._Frame3_23.SuspendLayout()
		Me._Frame3_22.SuspendLayout()
		Me._Frame3_21.SuspendLayout()
		Me._Frame3_20.SuspendLayout()
		Me._Frame3_0.SuspendLayout()
		Me._Frame3_19.SuspendLayout()
		Me._Frame3_1.SuspendLayout()
		Me._Frame3_3.SuspendLayout()
		Me._Frame3_4.SuspendLayout()
		Me._Frame3_5.SuspendLayout()
		Me._Frame3_7.SuspendLayout()
		Me._Frame3_8.SuspendLayout()
		Me._Frame3_9.SuspendLayout()
		Me._Frame3_10.SuspendLayout()
		Me._Frame3_11.SuspendLayout()
		Me._Frame3_12.SuspendLayout()
		Me._Frame3_13.SuspendLayout()
		Me._Frame3_14.SuspendLayout()
		Me._Frame3_15.SuspendLayout()
		Me._Frame3_16.SuspendLayout()
		Me._Frame3_17.SuspendLayout()
		Me._Frame3_18.SuspendLayout()
		Me._Frame3_6.SuspendLayout()
		Me._Frame3_2.SuspendLayout()
		Me.Príplatky.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me._SSTab1_TabPage2.SuspendLayout()
		Me._Frame5_0.SuspendLayout()
		Me._SSTab1_TabPage3.SuspendLayout()
		Me._Frame5_1.SuspendLayout()
		Me._SSTab1_TabPage4.SuspendLayout()
		Me._Frame5_2.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me._frame5_4.SuspendLayout()
		Me._SSTab1_TabPage5.SuspendLayout()
		Me._Frame5_3.SuspendLayout()
		CType(Me.Frame3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Frame5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Combo1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Combo2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Check2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
		Me.SSTab1.Controls.Add(Me.TabPage1)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage5)
		Me.SSTab1.Location = New System.Drawing.Point(8, 8)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.Size = New System.Drawing.Size(833, 660)
		Me.SSTab1.TabIndex = 0
		Me._SSTab1_TabPage0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._SSTab1_TabPage0.Controls.Add(Me.Dochádzka)
		Me._SSTab1_TabPage0.Controls.Add(Me.Príplatky)
		Me._SSTab1_TabPage0.Controls.Add(Me.Frame2)
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 25)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(825, 631)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "Dochádzka"
		Me.Dochádzka.Controls.Add(Me.Label18)
		Me.Dochádzka.Controls.Add(Me.Frame3a)
		Me.Dochádzka.Controls.Add(Me.VScroll1)
		Me.Dochádzka.Location = New System.Drawing.Point(8, 8)
		Me.Dochádzka.Name = "Dochádzka"
		Me.Dochádzka.Size = New System.Drawing.Size(537, 617)
		Me.Dochádzka.Text = "Dochádzka"
		Me.Label18.Location = New System.Drawing.Point(8, 18)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(505, 17)
		Me.Frame3a.Controls.Add(Me.Frame4)
		Me.Frame3a.Location = New System.Drawing.Point(8, 40)
		Me.Frame3a.Name = "Frame3a"
		Me.Frame3a.Size = New System.Drawing.Size(505, 570)
		Me.VScroll1.LargeChange = 10
		Me.VScroll1.Location = New System.Drawing.Point(515, 40)
		Me.VScroll1.Maximum = 109
		Me.VScroll1.Name = "VScroll1"
		Me.VScroll1.Size = New System.Drawing.Size(17, 570)
		Me.Frame4.Controls.Add(Me._Label9_0)
		Me.Frame4.Controls.Add(Me._Label8_0)
		Me.Frame4.Controls.Add(Me._Label26_0)
		Me.Frame4.Controls.Add(Me._Label17_0)
		Me.Frame4.Controls.Add(Me._Check2_0)
		Me.Frame4.Controls.Add(Me._Text1_0)
		Me.Frame4.Controls.Add(Me._Check2_1)
		Me.Frame4.Controls.Add(Me._Text1_1)
		Me.Frame4.Controls.Add(Me._Check2_2)
		Me.Frame4.Controls.Add(Me._Text1_2)
		Me.Frame4.Controls.Add(Me._Check2_3)
		Me.Frame4.Controls.Add(Me._Text1_3)
		Me.Frame4.Controls.Add(Me._Check2_4)
		Me.Frame4.Controls.Add(Me._Text1_4)
		Me.Frame4.Controls.Add(Me._Check2_5)
		Me.Frame4.Controls.Add(Me._Text1_5)
		Me.Frame4.Controls.Add(Me._Check2_6)
		Me.Frame4.Controls.Add(Me._Text1_6)
		Me.Frame4.Controls.Add(Me._Check2_7)
		Me.Frame4.Controls.Add(Me._Text1_7)
		Me.Frame4.Controls.Add(Me._Check2_8)
		Me.Frame4.Controls.Add(Me._Text1_8)
		Me.Frame4.Controls.Add(Me._Check2_9)
		Me.Frame4.Controls.Add(Me._Text1_9)
		Me.Frame4.Controls.Add(Me._Check2_10)
		Me.Frame4.Controls.Add(Me._Text1_10)
		Me.Frame4.Controls.Add(Me._Check2_11)
		Me.Frame4.Controls.Add(Me._Text1_11)
		Me.Frame4.Controls.Add(Me._Check2_12)
		Me.Frame4.Controls.Add(Me._Text1_12)
		Me.Frame4.Controls.Add(Me._Check2_14)
		Me.Frame4.Controls.Add(Me._Text1_14)
		Me.Frame4.Controls.Add(Me._Check2_21)
		Me.Frame4.Controls.Add(Me._Text1_21)
		Me.Frame4.Controls.Add(Me._Check2_23)
		Me.Frame4.Controls.Add(Me._Text1_23)
		Me.Frame4.Controls.Add(Me._Check2_24)
		Me.Frame4.Controls.Add(Me._Text1_24)
		Me.Frame4.Controls.Add(Me._Check2_25)
		Me.Frame4.Controls.Add(Me._Text1_25)
		Me.Frame4.Controls.Add(Me._Check2_32)
		Me.Frame4.Controls.Add(Me._Text1_32)
		Me.Frame4.Controls.Add(Me._Check2_33)
		Me.Frame4.Controls.Add(Me._Text1_33)
		Me.Frame4.Controls.Add(Me._Check2_34)
		Me.Frame4.Controls.Add(Me._Text1_34)
		Me.Frame4.Controls.Add(Me._Check2_35)
		Me.Frame4.Controls.Add(Me._Text1_35)
		Me.Frame4.Controls.Add(Me._Check2_36)
		Me.Frame4.Controls.Add(Me._Text1_36)
		Me.Frame4.Controls.Add(Me._Check2_37)
		Me.Frame4.Controls.Add(Me._Text1_37)
		Me.Frame4.Controls.Add(Me._Check2_38)
		Me.Frame4.Controls.Add(Me._Text1_38)
		Me.Frame4.Controls.Add(Me._Check2_39)
		Me.Frame4.Controls.Add(Me._Text1_39)
		Me.Frame4.Controls.Add(Me._Check2_40)
		Me.Frame4.Controls.Add(Me._Text1_40)
		Me.Frame4.Controls.Add(Me._Check2_41)
		Me.Frame4.Controls.Add(Me._Text1_41)
		Me.Frame4.Controls.Add(Me._Check2_13)
		Me.Frame4.Controls.Add(Me._Text1_13)
		Me.Frame4.Controls.Add(Me._Frame3_0)
		Me.Frame4.Controls.Add(Me._Frame3_1)
		Me.Frame4.Controls.Add(Me._Frame3_2)
		Me.Frame4.Controls.Add(Me._Frame3_3)
		Me.Frame4.Controls.Add(Me._Frame3_4)
		Me.Frame4.Controls.Add(Me._Frame3_5)
		Me.Frame4.Controls.Add(Me._Frame3_6)
		Me.Frame4.Controls.Add(Me._Frame3_7)
		Me.Frame4.Controls.Add(Me._Frame3_8)
		Me.Frame4.Controls.Add(Me._Frame3_9)
		Me.Frame4.Controls.Add(Me._Frame3_10)
		Me.Frame4.Controls.Add(Me._Frame3_11)
		Me.Frame4.Controls.Add(Me._Frame3_12)
		Me.Frame4.Controls.Add(Me._Frame3_13)
		Me.Frame4.Controls.Add(Me._Frame3_14)
		Me.Frame4.Controls.Add(Me._Frame3_15)
		Me.Frame4.Controls.Add(Me._Frame3_16)
		Me.Frame4.Controls.Add(Me._Frame3_17)
		Me.Frame4.Controls.Add(Me._Frame3_18)
		Me.Frame4.Controls.Add(Me._Frame3_19)
		Me.Frame4.Controls.Add(Me._Frame3_20)
		Me.Frame4.Controls.Add(Me._Frame3_21)
		Me.Frame4.Controls.Add(Me._Frame3_22)
		Me.Frame4.Controls.Add(Me._Frame3_23)
		Me.Frame4.Controls.Add(Me._Frame3_24)
		Me.Frame4.Controls.Add(Me._Frame3_25)
		Me.Frame4.Controls.Add(Me._Frame3_26)
		Me.Frame4.Controls.Add(Me._Frame3_27)
		Me.Frame4.Controls.Add(Me._Frame3_28)
		Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame4.Location = New System.Drawing.Point(0, 0)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(489, 600)
		Check2.SetIndex(_Check2_39, CType(39, Short))
		_Check2_39.Location = New System.Drawing.Point(88, 260)
		_Check2_39.Name = "_Check2_39"
		_Check2_39.Size = New System.Drawing.Size(297, 17)
		Check2.SetIndex(_Check2_40, CType(40, Short))
		_Check2_40.Location = New System.Drawing.Point(88, 420)
		_Check2_40.Name = "_Check2_40"
		_Check2_40.Size = New System.Drawing.Size(297, 17)
		_Frame3_26.Controls.Add(_Option1_26)
		_Frame3_26.Controls.Add(_Option2_26)
		Frame3.SetIndex(_Frame3_26, CType(26, Short))
		_Frame3_26.Location = New System.Drawing.Point(8, 260)
		_Frame3_26.Name = "_Frame3_26"
		_Frame3_26.Size = New System.Drawing.Size(57, 21)
		Option1.SetIndex(_Option1_26, CType(26, Short))
		_Option1_26.Location = New System.Drawing.Point(40, 0)
		_Option1_26.Name = "_Option1_26"
		_Option1_26.Size = New System.Drawing.Size(17, 17)
		Option2.SetIndex(_Option2_26, CType(26, Short))
		_Option2_26.Location = New System.Drawing.Point(8, 0)
		_Option2_26.Name = "_Option2_26"
		_Option2_26.Size = New System.Drawing.Size(17, 17)
		_Frame3_27.Controls.Add(_Option1_27)
		_Frame3_27.Controls.Add(_Option2_27)
		Frame3.SetIndex(_Frame3_27, CType(27, Short))
		_Frame3_27.Location = New System.Drawing.Point(8, 420)
		_Frame3_27.Name = "_Frame3_27"
		_Frame3_27.Size = New System.Drawing.Size(57, 21)
		Option1.SetIndex(_Option1_27, CType(27, Short))
		_Option1_27.Location = New System.Drawing.Point(40, 0)
		_Option1_27.Name = "_Option1_27"
		_Option1_27.Size = New System.Drawing.Size(17, 17)
		Option2.SetIndex(_Option2_27, CType(27, Short))
		_Option2_27.Location = New System.Drawing.Point(8, 0)
		_Option2_27.Name = "_Option2_27"
		_Option2_27.Size = New System.Drawing.Size(17, 17)
		_Frame3_28.Controls.Add(_Option1_28)
		_Frame3_28.Controls.Add(_Option2_28)
		Frame3.SetIndex(_Frame3_28, CType(28, Short))
		_Frame3_28.Location = New System.Drawing.Point(8, 120)
		_Frame3_28.Name = "_Frame3_28"
		_Frame3_28.Size = New System.Drawing.Size(57, 21)
		Option1.SetIndex(_Option1_28, CType(28, Short))
		_Option1_28.Location = New System.Drawing.Point(40, 0)
		_Option1_28.Name = "_Option1_28"
		_Option1_28.Size = New System.Drawing.Size(17, 17)
		Option2.SetIndex(_Option2_28, CType(28, Short))
		_Option2_28.Location = New System.Drawing.Point(8, 0)
		_Option2_28.Name = "_Option2_28"
		_Option2_28.Size = New System.Drawing.Size(17, 17)
		Me.cmdOk.Location = New System.Drawing.Point(848, 40)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(81, 33)
		Me.Cmdzrus.Location = New System.Drawing.Point(848, 80)
		Me.Cmdzrus.Name = "Cmdzrus"
		Me.Cmdzrus.Size = New System.Drawing.Size(81, 33)
		Me.cmdHelp.Location = New System.Drawing.Point(848, 120)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.Size = New System.Drawing.Size(81, 33)
		Text1.SetIndex(_Text1_0, CType(0, Short))
		_Text1_0.Location = New System.Drawing.Point(120, 18)
		_Text1_0.Name = "_Text1_0"
		_Text1_0.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_1, CType(1, Short))
		_Text1_1.Location = New System.Drawing.Point(120, 38)
		_Text1_1.Name = "_Text1_1"
		_Text1_1.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_2, CType(2, Short))
		_Text1_2.Location = New System.Drawing.Point(120, 58)
		_Text1_2.Name = "_Text1_2"
		_Text1_2.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_3, CType(3, Short))
		_Text1_3.Location = New System.Drawing.Point(120, 78)
		_Text1_3.Name = "_Text1_3"
		_Text1_3.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_4, CType(4, Short))
		_Text1_4.Location = New System.Drawing.Point(120, 98)
		_Text1_4.Name = "_Text1_4"
		_Text1_4.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_5, CType(5, Short))
		_Text1_5.Location = New System.Drawing.Point(120, 138)
		_Text1_5.Name = "_Text1_5"
		_Text1_5.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_6, CType(6, Short))
		_Text1_6.Location = New System.Drawing.Point(120, 158)
		_Text1_6.Name = "_Text1_6"
		_Text1_6.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_7, CType(7, Short))
		_Text1_7.Location = New System.Drawing.Point(120, 178)
		_Text1_7.Name = "_Text1_7"
		_Text1_7.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_8, CType(8, Short))
		_Text1_8.Location = New System.Drawing.Point(120, 198)
		_Text1_8.Name = "_Text1_8"
		_Text1_8.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_9, CType(9, Short))
		_Text1_9.Location = New System.Drawing.Point(120, 218)
		_Text1_9.Name = "_Text1_9"
		_Text1_9.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_10, CType(10, Short))
		_Text1_10.Location = New System.Drawing.Point(120, 278)
		_Text1_10.Name = "_Text1_10"
		_Text1_10.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_11, CType(11, Short))
		_Text1_11.Location = New System.Drawing.Point(120, 318)
		_Text1_11.Name = "_Text1_11"
		_Text1_11.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_12, CType(12, Short))
		_Text1_12.Location = New System.Drawing.Point(120, 338)
		_Text1_12.Name = "_Text1_12"
		_Text1_12.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_13, CType(13, Short))
		_Text1_13.Location = New System.Drawing.Point(200, 203)
		_Text1_13.Name = "_Text1_13"
		_Text1_13.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_14, CType(14, Short))
		_Text1_14.Location = New System.Drawing.Point(120, 358)
		_Text1_14.Name = "_Text1_14"
		_Text1_14.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_21, CType(21, Short))
		_Text1_21.Location = New System.Drawing.Point(120, 298)
		_Text1_21.Name = "_Text1_21"
		_Text1_21.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_23, CType(23, Short))
		_Text1_23.Location = New System.Drawing.Point(120, 378)
		_Text1_23.Name = "_Text1_23"
		Text1.SetIndex(_Text1_25, CType(25, Short))
		_Text1_25.Location = New System.Drawing.Point(120, 238)
		_Text1_25.Name = "_Text1_25"
		_Text1_25.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_39, CType(39, Short))
		_Text1_39.Location = New System.Drawing.Point(120, 258)
		_Text1_39.Name = "_Text1_39"
		_Text1_39.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_40, CType(40, Short))
		_Text1_40.Location = New System.Drawing.Point(120, 418)
		_Text1_40.Name = "_Text1_40"
		_Text1_40.Size = New System.Drawing.Size(81, 20)
		Text1.SetIndex(_Text1_41, CType(41, Short))
		_Text1_41.Location = New System.Drawing.Point(120, 118)
		_Text1_41.Name = "_Text1_41"
		_Text1_41.Size = New System.Drawing.Size(81, 20)
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
		InitializeComponentPart5()
	End Sub
#End Region
End Class
