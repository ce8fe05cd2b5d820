Partial Class frmNastav
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.Line13 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line9 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line7 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.Line4 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.Line32 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line31 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line30 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line29 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line26 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line25 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line24 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line23 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line16 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Line15 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me._Option1_2 = New System.Windows.Forms.RadioButton
		Me.Text6 = New System.Windows.Forms.TextBox
		Me.Text7 = New System.Windows.Forms.TextBox
		Me.cmdDDPP = New System.Windows.Forms.Button
		Me.Combo3 = New System.Windows.Forms.ComboBox
		Me._Option1_1 = New System.Windows.Forms.RadioButton
		Me._Option1_0 = New System.Windows.Forms.RadioButton
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdZrus = New System.Windows.Forms.Button
		Me.cmdNastavit = New System.Windows.Forms.Button
		Me.cmdPlateneSviatky = New System.Windows.Forms.Button
		Me.optDennyPracCas = New System.Windows.Forms.RadioButton
		Me.fraDennyPracCas = New System.Windows.Forms.GroupBox
		Me._Text6_1_0 = New System.Windows.Forms.TextBox
		Me._optSmena_2 = New System.Windows.Forms.RadioButton
		Me._optSmena_1 = New System.Windows.Forms.RadioButton
		Me._optSmena_0 = New System.Windows.Forms.RadioButton
		Me._chkDniDennyPracCas_6 = New System.Windows.Forms.CheckBox
		Me._chkDniDennyPracCas_5 = New System.Windows.Forms.CheckBox
		Me._chkDniDennyPracCas_4 = New System.Windows.Forms.CheckBox
		Me._chkDniDennyPracCas_3 = New System.Windows.Forms.CheckBox
		Me._chkDniDennyPracCas_2 = New System.Windows.Forms.CheckBox
		Me._chkDniDennyPracCas_1 = New System.Windows.Forms.CheckBox
		Me._chkDniDennyPracCas_0 = New System.Windows.Forms.CheckBox
		Me._chkMenit_0 = New System.Windows.Forms.CheckBox
		Me._mebCasOd_0 = New System.Windows.Forms.TextBox
		Me._mebCasDo_0 = New System.Windows.Forms.TextBox
		Me._mebCasOd_1 = New System.Windows.Forms.TextBox
		Me._mebCasOd_2 = New System.Windows.Forms.TextBox
		Me._mebCasDo_1 = New System.Windows.Forms.TextBox
		Me._mebCasDo_2 = New System.Windows.Forms.TextBox
		Me._Label43_0 = New System.Windows.Forms.Label
		Me._Label40_0 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.optInyPracCas = New System.Windows.Forms.RadioButton
		Me.fraInyPracCas = New System.Windows.Forms.GroupBox
		Me._PPT_3 = New System.Windows.Forms.TextBox
		Me._PPT_2 = New System.Windows.Forms.TextBox
		Me._PPT_1 = New System.Windows.Forms.TextBox
		Me._PPT_0 = New System.Windows.Forms.TextBox
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.CheckSmeny = New System.Windows.Forms.CheckBox
		Me._txtPruzPracCas_0 = New System.Windows.Forms.TextBox
		Me._chkMenit_2 = New System.Windows.Forms.CheckBox
		Me._optPruzPracCas_1 = New System.Windows.Forms.RadioButton
		Me._chkDniInyPracCas_6 = New System.Windows.Forms.CheckBox
		Me._chkDniInyPracCas_5 = New System.Windows.Forms.CheckBox
		Me._chkDniInyPracCas_4 = New System.Windows.Forms.CheckBox
		Me._chkDniInyPracCas_3 = New System.Windows.Forms.CheckBox
		Me._chkDniInyPracCas_2 = New System.Windows.Forms.CheckBox
		Me._chkDniInyPracCas_1 = New System.Windows.Forms.CheckBox
		Me._chkDniInyPracCas_0 = New System.Windows.Forms.CheckBox
		Me._optPruzPracCas_0 = New System.Windows.Forms.RadioButton
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me._optSmena_5 = New System.Windows.Forms.RadioButton
		Me._optSmena_4 = New System.Windows.Forms.RadioButton
		Me._optSmena_3 = New System.Windows.Forms.RadioButton
		Me._mebInyCasOd_0 = New System.Windows.Forms.TextBox
		Me._mebInyCasDo_0 = New System.Windows.Forms.TextBox
		Me._mebInyCasOd_1 = New System.Windows.Forms.TextBox
		Me._mebInyCasOd_2 = New System.Windows.Forms.TextBox
		Me._mebInyCasDo_1 = New System.Windows.Forms.TextBox
		Me._mebInyCasDo_2 = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me._Text6_1_1 = New System.Windows.Forms.TextBox
		Me._chkMenit_7 = New System.Windows.Forms.CheckBox
		Me._CasDo_6 = New System.Windows.Forms.TextBox
		Me._CasOd_6 = New System.Windows.Forms.TextBox
		Me._CasDo_5 = New System.Windows.Forms.TextBox
		Me._CasOd_5 = New System.Windows.Forms.TextBox
		Me._CasDo_4 = New System.Windows.Forms.TextBox
		Me._CasOd_4 = New System.Windows.Forms.TextBox
		Me._CasDo_3 = New System.Windows.Forms.TextBox
		Me._CasOd_3 = New System.Windows.Forms.TextBox
		Me._CasDo_2 = New System.Windows.Forms.TextBox
		Me._CasOd_2 = New System.Windows.Forms.TextBox
		Me._CasDo_1 = New System.Windows.Forms.TextBox
		Me._CasOd_1 = New System.Windows.Forms.TextBox
		Me._CasDo_0 = New System.Windows.Forms.TextBox
		Me._CasOd_0 = New System.Windows.Forms.TextBox
		Me._Check11_6 = New System.Windows.Forms.CheckBox
		Me._Check11_5 = New System.Windows.Forms.CheckBox
		Me._Check11_4 = New System.Windows.Forms.CheckBox
		Me._Check11_3 = New System.Windows.Forms.CheckBox
		Me._Check11_2 = New System.Windows.Forms.CheckBox
		Me._Check11_1 = New System.Windows.Forms.CheckBox
		Me._Check11_0 = New System.Windows.Forms.CheckBox
		Me.optTyzdeniPracCas = New System.Windows.Forms.RadioButton
		Me._Label40_1 = New System.Windows.Forms.Label
		Me._Label43_1 = New System.Windows.Forms.Label
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label44 = New System.Windows.Forms.Label
		Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me._chkMenit_8 = New System.Windows.Forms.CheckBox
		Me.Text10 = New System.Windows.Forms.TextBox
		Me.Text9 = New System.Windows.Forms.TextBox
		Me.Label49 = New System.Windows.Forms.Label
		Me.Label48 = New System.Windows.Forms.Label
		Me.Label47 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.txtPracUvazok = New System.Windows.Forms.TextBox
		Me.txtdpoodpr = New System.Windows.Forms.TextBox
		Me._IntervalPD_2 = New System.Windows.Forms.RadioButton
		Me._IntervalPD_1 = New System.Windows.Forms.RadioButton
		Me._IntervalPD_0 = New System.Windows.Forms.RadioButton
		Me.txtIntervalPracDoby = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Combo7 = New System.Windows.Forms.ComboBox
		Me.Text5 = New System.Windows.Forms.TextBox
		Me.Combo6 = New System.Windows.Forms.ComboBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Combo5 = New System.Windows.Forms.ComboBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me._chkMenit_4 = New System.Windows.Forms.CheckBox
		Me.Label39 = New System.Windows.Forms.Label
		Me.Label38 = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.Label30 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label32 = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me.Label36 = New System.Windows.Forms.Label
		Me.Label35 = New System.Windows.Forms.Label
		Me.Label34 = New System.Windows.Forms.Label
		Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.fraNastCasuPrestavok = New System.Windows.Forms.GroupBox
		Me.txtPlatenaPrestavka = New System.Windows.Forms.TextBox
		Me.txtneplatprest = New System.Windows.Forms.TextBox
		Me.Txtpoodracovani = New System.Windows.Forms.TextBox
		Me._optPrestavka_0 = New System.Windows.Forms.RadioButton
		Me._optPrestavka_1 = New System.Windows.Forms.RadioButton
		Me._optPrestavka_2 = New System.Windows.Forms.RadioButton
		Me._chkMenit_3 = New System.Windows.Forms.CheckBox
		Me._mebPrestavkaOd_0 = New System.Windows.Forms.TextBox
		Me._mebPrestavkaDo_0 = New System.Windows.Forms.TextBox
		Me._mebPrestavkaOd_1 = New System.Windows.Forms.TextBox
		Me._mebPrestavkaOd_2 = New System.Windows.Forms.TextBox
		Me._mebPrestavkaDo_1 = New System.Windows.Forms.TextBox
		Me._mebPrestavkaDo_2 = New System.Windows.Forms.TextBox
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Lblpoodpracovani = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.ShapeContainer7 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.fraPocitaniePriplatkov = New System.Windows.Forms.GroupBox
		Me.mebNocnaDo = New System.Windows.Forms.TextBox
		Me.mebNocnaOd = New System.Windows.Forms.TextBox
		Me.mebPoobednajsiaDo = New System.Windows.Forms.TextBox
		Me.mebPoobednajsiaOd = New System.Windows.Forms.TextBox
		Me._chkMenit_1 = New System.Windows.Forms.CheckBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Check6 = New System.Windows.Forms.CheckBox
		Me.Check7 = New System.Windows.Forms.CheckBox
		Me.Check8 = New System.Windows.Forms.CheckBox
		Me.Check10 = New System.Windows.Forms.CheckBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.chkPoobednajsia = New System.Windows.Forms.Label
		Me.chkNocna = New System.Windows.Forms.Label
		Me.ShapeContainer8 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape10 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me._chkMenit_5 = New System.Windows.Forms.CheckBox
		Me.chkPovolenyPred = New System.Windows.Forms.CheckBox
		Me.chkAutoSumar = New System.Windows.Forms.CheckBox
		Me.chkPovolenyNadcas = New System.Windows.Forms.CheckBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Combo4 = New System.Windows.Forms.ComboBox
		Me.ShapeContainer10 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape14 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.fraOstatne = New System.Windows.Forms.GroupBox
		Me._chkMenit_6 = New System.Windows.Forms.CheckBox
		Me._optPriNedodPracDoby_3 = New System.Windows.Forms.RadioButton
		Me._optPriNedodPracDoby_2 = New System.Windows.Forms.RadioButton
		Me._optPriNedodPracDoby_1 = New System.Windows.Forms.RadioButton
		Me._optPriNedodPracDoby_0 = New System.Windows.Forms.RadioButton
		Me.Check4 = New System.Windows.Forms.CheckBox
		Me.Check5 = New System.Windows.Forms.CheckBox
		Me.Check9 = New System.Windows.Forms.CheckBox
		Me.ShapeContainer11 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape16 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me.Text8 = New System.Windows.Forms.TextBox
		Me._chkMenit_9 = New System.Windows.Forms.CheckBox
		Me.Label51 = New System.Windows.Forms.Label
		Me.Label50 = New System.Windows.Forms.Label
		Me.ShapeContainer9 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.fraPersons = New System.Windows.Forms.GroupBox
		Me.TreeView1 = New System.Windows.Forms.TreeView
		Me.lstPersons = New System.Windows.Forms.CheckedListBox
		Me.chkVsetci = New System.Windows.Forms.CheckBox
		Me.txtSearch = New System.Windows.Forms.MaskedTextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.mebZmenyOd = New System.Windows.Forms.TextBox
		Me.Label41 = New System.Windows.Forms.Label
		Me.Label42 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.CasDo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.CasOd = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Check11 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.IntervalPD = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Label40 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label43 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.PPT = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Text6_1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.chkDniDennyPracCas = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.chkDniInyPracCas = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.chkMenit = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.mebCasDo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.mebCasOd = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.mebInyCasDo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.mebInyCasOd = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.mebPrestavkaDo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.mebPrestavkaOd = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.optPrestavka = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optPriNedodPracDoby = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optPruzPracCas = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optSmena = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.txtPruzPracCas = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.TabPage3 = New System.Windows.Forms.TabPage
		Me.TabPage4 = New System.Windows.Forms.TabPage
		Me.fraDennyPracCas.SuspendLayout()
		Me.fraInyPracCas.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.fraNastCasuPrestavok.SuspendLayout()
		Me.fraPocitaniePriplatkov.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.fraOstatne.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.fraPersons.SuspendLayout()
		CType(Me.CasDo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CasOd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Check11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.IntervalPD, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PPT, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text6_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkDniDennyPracCas, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkDniInyPracCas, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkMenit, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mebCasDo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mebCasOd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mebInyCasDo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mebInyCasOd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mebPrestavkaDo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mebPrestavkaOd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optPrestavka, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optPriNedodPracDoby, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optPruzPracCas, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optSmena, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPruzPracCas, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.TabPage3.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.SuspendLayout()
		'
		'ShapeContainer3
		'
		Me.ShapeContainer3.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer3.Name = "ShapeContainer3"
		Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line13, Me.Line9, Me.Line7})
		Me.ShapeContainer3.Size = New System.Drawing.Size(298, 294)
		Me.ShapeContainer3.TabIndex = 160
		Me.ShapeContainer3.TabStop = False
		'
		'Line13
		'
		Me.Line13.BorderColor = System.Drawing.SystemColors.Window
		Me.Line13.Name = "Line13"
		Me.Line13.X1 = 208
		Me.Line13.X2 = 0
		Me.Line13.Y1 = 134
		Me.Line13.Y2 = 134
		'
		'Line9
		'
		Me.Line9.BorderColor = System.Drawing.SystemColors.Window
		Me.Line9.Name = "Line9"
		Me.Line9.X1 = 208
		Me.Line9.X2 = 208
		Me.Line9.Y1 = 135
		Me.Line9.Y2 = 269
		'
		'Line7
		'
		Me.Line7.BorderColor = System.Drawing.SystemColors.Window
		Me.Line7.Name = "Line7"
		Me.Line7.X1 = 292
		Me.Line7.X2 = 4
		Me.Line7.Y1 = 271
		Me.Line7.Y2 = 271
		'
		'ShapeContainer2
		'
		Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer2.Name = "ShapeContainer2"
		Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line4, Me.Line2, Me.Line1})
		Me.ShapeContainer2.Size = New System.Drawing.Size(298, 165)
		Me.ShapeContainer2.TabIndex = 163
		Me.ShapeContainer2.TabStop = False
		'
		'Line4
		'
		Me.Line4.BorderColor = System.Drawing.SystemColors.Window
		Me.Line4.Name = "Line4"
		Me.Line4.X1 = 291
		Me.Line4.X2 = 5
		Me.Line4.Y1 = 140
		Me.Line4.Y2 = 140
		'
		'Line2
		'
		Me.Line2.BorderColor = System.Drawing.SystemColors.Window
		Me.Line2.Name = "Line2"
		Me.Line2.X1 = 193
		Me.Line2.X2 = 193
		Me.Line2.Y1 = -1
		Me.Line2.Y2 = 131
		'
		'Line1
		'
		Me.Line1.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.Line1.Name = "Line1"
		Me.Line1.X1 = 192
		Me.Line1.X2 = 192
		Me.Line1.Y1 = -5
		Me.Line1.Y2 = 127
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line32, Me.Line31, Me.Line30, Me.Line29, Me.Line26, Me.Line25, Me.Line24, Me.Line23, Me.Line16, Me.Line15})
		Me.ShapeContainer1.Size = New System.Drawing.Size(881, 573)
		Me.ShapeContainer1.TabIndex = 209
		Me.ShapeContainer1.TabStop = False
		'
		'Line32
		'
		Me.Line32.BorderColor = System.Drawing.SystemColors.Window
		Me.Line32.Name = "Line32"
		Me.Line32.X1 = 771
		Me.Line32.X2 = 859
		Me.Line32.Y1 = 169
		Me.Line32.Y2 = 169
		'
		'Line31
		'
		Me.Line31.BorderColor = System.Drawing.SystemColors.AppWorkspace
		Me.Line31.Name = "Line31"
		Me.Line31.X1 = 770
		Me.Line31.X2 = 858
		Me.Line31.Y1 = 168
		Me.Line31.Y2 = 168
		'
		'Line30
		'
		Me.Line30.BorderColor = System.Drawing.SystemColors.Window
		Me.Line30.Name = "Line30"
		Me.Line30.X1 = 408
		Me.Line30.X2 = 496
		Me.Line30.Y1 = 169
		Me.Line30.Y2 = 169
		'
		'Line29
		'
		Me.Line29.BorderColor = System.Drawing.SystemColors.AppWorkspace
		Me.Line29.Name = "Line29"
		Me.Line29.X1 = 408
		Me.Line29.X2 = 496
		Me.Line29.Y1 = 168
		Me.Line29.Y2 = 168
		'
		'Line26
		'
		Me.Line26.BorderColor = System.Drawing.SystemColors.AppWorkspace
		Me.Line26.Name = "Line26"
		Me.Line26.X1 = 767
		Me.Line26.X2 = 855
		Me.Line26.Y1 = 352
		Me.Line26.Y2 = 352
		'
		'Line25
		'
		Me.Line25.BorderColor = System.Drawing.SystemColors.Window
		Me.Line25.Name = "Line25"
		Me.Line25.X1 = 767
		Me.Line25.X2 = 855
		Me.Line25.Y1 = 353
		Me.Line25.Y2 = 353
		'
		'Line24
		'
		Me.Line24.BorderColor = System.Drawing.SystemColors.Window
		Me.Line24.Name = "Line24"
		Me.Line24.X1 = 769
		Me.Line24.X2 = 857
		Me.Line24.Y1 = 481
		Me.Line24.Y2 = 481
		'
		'Line23
		'
		Me.Line23.BorderColor = System.Drawing.SystemColors.AppWorkspace
		Me.Line23.Name = "Line23"
		Me.Line23.X1 = 769
		Me.Line23.X2 = 857
		Me.Line23.Y1 = 480
		Me.Line23.Y2 = 480
		'
		'Line16
		'
		Me.Line16.BorderColor = System.Drawing.SystemColors.AppWorkspace
		Me.Line16.Name = "Line16"
		Me.Line16.X1 = 769
		Me.Line16.X2 = 857
		Me.Line16.Y1 = 265
		Me.Line16.Y2 = 265
		'
		'Line15
		'
		Me.Line15.BorderColor = System.Drawing.SystemColors.Window
		Me.Line15.Name = "Line15"
		Me.Line15.X1 = 769
		Me.Line15.X2 = 857
		Me.Line15.Y1 = 266
		Me.Line15.Y2 = 266
		'
		'_Option1_2
		'
		Me._Option1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(Me._Option1_2, CType(2, Short))
		Me._Option1_2.Location = New System.Drawing.Point(770, 72)
		Me._Option1_2.Name = "_Option1_2"
		Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_2.Size = New System.Drawing.Size(89, 33)
		Me._Option1_2.TabIndex = 6
		Me._Option1_2.TabStop = True
		Me._Option1_2.Text = "Zmeniť staré nastavenie"
		Me._Option1_2.UseVisualStyleBackColor = False
		'
		'Text6
		'
		Me.Text6.AcceptsReturn = True
		Me.Text6.BackColor = System.Drawing.SystemColors.Window
		Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text6.Enabled = False
		Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text6.Location = New System.Drawing.Point(794, 111)
		Me.Text6.MaxLength = 0
		Me.Text6.Name = "Text6"
		Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text6.Size = New System.Drawing.Size(65, 20)
		Me.Text6.TabIndex = 7
		'
		'Text7
		'
		Me.Text7.AcceptsReturn = True
		Me.Text7.BackColor = System.Drawing.SystemColors.Window
		Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text7.Enabled = False
		Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.Location = New System.Drawing.Point(794, 135)
		Me.Text7.MaxLength = 0
		Me.Text7.Name = "Text7"
		Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text7.Size = New System.Drawing.Size(65, 20)
		Me.Text7.TabIndex = 8
		'
		'cmdDDPP
		'
		Me.cmdDDPP.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.cmdDDPP.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDDPP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDDPP.Location = New System.Drawing.Point(770, 311)
		Me.cmdDDPP.Name = "cmdDDPP"
		Me.cmdDDPP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDDPP.Size = New System.Drawing.Size(89, 25)
		Me.cmdDDPP.TabIndex = 12
		Me.cmdDDPP.Text = "DDPP"
		Me.cmdDDPP.UseVisualStyleBackColor = False
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.SystemColors.Window
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Location = New System.Drawing.Point(770, 519)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(89, 21)
		Me.Combo3.TabIndex = 152
		Me.Combo3.Text = "Combo3"
		Me.Combo3.Visible = False
		'
		'_Option1_1
		'
		Me._Option1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._Option1_1.Checked = True
		Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(Me._Option1_1, CType(1, Short))
		Me._Option1_1.Location = New System.Drawing.Point(770, 183)
		Me._Option1_1.Name = "_Option1_1"
		Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_1.Size = New System.Drawing.Size(89, 49)
		Me._Option1_1.TabIndex = 9
		Me._Option1_1.TabStop = True
		Me._Option1_1.Text = "Pridať nové nastavenie od dátumu:"
		Me._Option1_1.UseVisualStyleBackColor = False
		'
		'_Option1_0
		'
		Me._Option1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Option1_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.SetIndex(Me._Option1_0, CType(0, Short))
		Me._Option1_0.Location = New System.Drawing.Point(770, 39)
		Me._Option1_0.Name = "_Option1_0"
		Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_0.Size = New System.Drawing.Size(89, 17)
		Me._Option1_0.TabIndex = 4
		Me._Option1_0.TabStop = True
		Me._Option1_0.Text = "Editovať"
		Me._Option1_0.UseVisualStyleBackColor = False
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.SystemColors.Window
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.Enabled = False
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Location = New System.Drawing.Point(750, 16)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(125, 21)
		Me.Combo2.Sorted = True
		Me.Combo2.TabIndex = 5
		'
		'cmdHelp
		'
		Me.cmdHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHelp.Location = New System.Drawing.Point(770, 495)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHelp.Size = New System.Drawing.Size(89, 25)
		Me.cmdHelp.TabIndex = 13
		Me.cmdHelp.Text = "Pomoc"
		Me.cmdHelp.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(770, 367)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(89, 25)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdZrus
		'
		Me.cmdZrus.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.cmdZrus.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdZrus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdZrus.Location = New System.Drawing.Point(770, 439)
		Me.cmdZrus.Name = "cmdZrus"
		Me.cmdZrus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdZrus.Size = New System.Drawing.Size(89, 25)
		Me.cmdZrus.TabIndex = 3
		Me.cmdZrus.Text = "Zrušiť"
		Me.cmdZrus.UseVisualStyleBackColor = False
		'
		'cmdNastavit
		'
		Me.cmdNastavit.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.cmdNastavit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNastavit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNastavit.Location = New System.Drawing.Point(770, 399)
		Me.cmdNastavit.Name = "cmdNastavit"
		Me.cmdNastavit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNastavit.Size = New System.Drawing.Size(89, 25)
		Me.cmdNastavit.TabIndex = 2
		Me.cmdNastavit.Text = "Nastaviť"
		Me.cmdNastavit.UseVisualStyleBackColor = False
		'
		'cmdPlateneSviatky
		'
		Me.cmdPlateneSviatky.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.cmdPlateneSviatky.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPlateneSviatky.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlateneSviatky.Location = New System.Drawing.Point(770, 279)
		Me.cmdPlateneSviatky.Name = "cmdPlateneSviatky"
		Me.cmdPlateneSviatky.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPlateneSviatky.Size = New System.Drawing.Size(89, 25)
		Me.cmdPlateneSviatky.TabIndex = 11
		Me.cmdPlateneSviatky.Text = "Platené sviatky"
		Me.cmdPlateneSviatky.UseVisualStyleBackColor = False
		'
		'optDennyPracCas
		'
		Me.optDennyPracCas.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.optDennyPracCas.Checked = True
		Me.optDennyPracCas.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDennyPracCas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.optDennyPracCas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDennyPracCas.Location = New System.Drawing.Point(24, 18)
		Me.optDennyPracCas.Name = "optDennyPracCas"
		Me.optDennyPracCas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDennyPracCas.Size = New System.Drawing.Size(161, 23)
		Me.optDennyPracCas.TabIndex = 14
		Me.optDennyPracCas.TabStop = True
		Me.optDennyPracCas.Text = "Denný prac. čas pevný"
		Me.optDennyPracCas.UseVisualStyleBackColor = False
		'
		'fraDennyPracCas
		'
		Me.fraDennyPracCas.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.fraDennyPracCas.Controls.Add(Me._Text6_1_0)
		Me.fraDennyPracCas.Controls.Add(Me._optSmena_2)
		Me.fraDennyPracCas.Controls.Add(Me._optSmena_1)
		Me.fraDennyPracCas.Controls.Add(Me._optSmena_0)
		Me.fraDennyPracCas.Controls.Add(Me._chkDniDennyPracCas_6)
		Me.fraDennyPracCas.Controls.Add(Me._chkDniDennyPracCas_5)
		Me.fraDennyPracCas.Controls.Add(Me._chkDniDennyPracCas_4)
		Me.fraDennyPracCas.Controls.Add(Me._chkDniDennyPracCas_3)
		Me.fraDennyPracCas.Controls.Add(Me._chkDniDennyPracCas_2)
		Me.fraDennyPracCas.Controls.Add(Me._chkDniDennyPracCas_1)
		Me.fraDennyPracCas.Controls.Add(Me._chkDniDennyPracCas_0)
		Me.fraDennyPracCas.Controls.Add(Me._chkMenit_0)
		Me.fraDennyPracCas.Controls.Add(Me._mebCasOd_0)
		Me.fraDennyPracCas.Controls.Add(Me._mebCasDo_0)
		Me.fraDennyPracCas.Controls.Add(Me._mebCasOd_1)
		Me.fraDennyPracCas.Controls.Add(Me._mebCasOd_2)
		Me.fraDennyPracCas.Controls.Add(Me._mebCasDo_1)
		Me.fraDennyPracCas.Controls.Add(Me._mebCasDo_2)
		Me.fraDennyPracCas.Controls.Add(Me._Label43_0)
		Me.fraDennyPracCas.Controls.Add(Me._Label40_0)
		Me.fraDennyPracCas.Controls.Add(Me.Label29)
		Me.fraDennyPracCas.Controls.Add(Me.Label9)
		Me.fraDennyPracCas.Controls.Add(Me.Label8)
		Me.fraDennyPracCas.Controls.Add(Me.ShapeContainer2)
		Me.fraDennyPracCas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.fraDennyPracCas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDennyPracCas.Location = New System.Drawing.Point(16, 18)
		Me.fraDennyPracCas.Name = "fraDennyPracCas"
		Me.fraDennyPracCas.Padding = New System.Windows.Forms.Padding(0)
		Me.fraDennyPracCas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDennyPracCas.Size = New System.Drawing.Size(298, 178)
		Me.fraDennyPracCas.TabIndex = 142
		Me.fraDennyPracCas.TabStop = False
		Me.fraDennyPracCas.Text = "    "
		'
		'_Text6_1_0
		'
		Me._Text6_1_0.AcceptsReturn = True
		Me._Text6_1_0.BackColor = System.Drawing.SystemColors.Window
		Me._Text6_1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text6_1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text6_1.SetIndex(Me._Text6_1_0, CType(0, Short))
		Me._Text6_1_0.Location = New System.Drawing.Point(120, 121)
		Me._Text6_1_0.MaxLength = 0
		Me._Text6_1_0.Name = "_Text6_1_0"
		Me._Text6_1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text6_1_0.Size = New System.Drawing.Size(41, 20)
		Me._Text6_1_0.TabIndex = 24
		Me._Text6_1_0.Text = "Text6"
		'
		'_optSmena_2
		'
		Me._optSmena_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._optSmena_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSmena_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSmena.SetIndex(Me._optSmena_2, CType(2, Short))
		Me._optSmena_2.Location = New System.Drawing.Point(16, 91)
		Me._optSmena_2.Name = "_optSmena_2"
		Me._optSmena_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSmena_2.Size = New System.Drawing.Size(70, 19)
		Me._optSmena_2.TabIndex = 17
		Me._optSmena_2.Text = "3. smena"
		Me._optSmena_2.UseVisualStyleBackColor = False
		'
		'_optSmena_1
		'
		Me._optSmena_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._optSmena_1.Checked = True
		Me._optSmena_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSmena_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSmena.SetIndex(Me._optSmena_1, CType(1, Short))
		Me._optSmena_1.Location = New System.Drawing.Point(16, 67)
		Me._optSmena_1.Name = "_optSmena_1"
		Me._optSmena_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSmena_1.Size = New System.Drawing.Size(70, 18)
		Me._optSmena_1.TabIndex = 16
		Me._optSmena_1.TabStop = True
		Me._optSmena_1.Text = "2. smena"
		Me._optSmena_1.UseVisualStyleBackColor = False
		'
		'_optSmena_0
		'
		Me._optSmena_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._optSmena_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSmena_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSmena.SetIndex(Me._optSmena_0, CType(0, Short))
		Me._optSmena_0.Location = New System.Drawing.Point(16, 42)
		Me._optSmena_0.Name = "_optSmena_0"
		Me._optSmena_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSmena_0.Size = New System.Drawing.Size(70, 19)
		Me._optSmena_0.TabIndex = 15
		Me._optSmena_0.Text = "1. smena"
		Me._optSmena_0.UseVisualStyleBackColor = False
		'
		'_chkDniDennyPracCas_6
		'
		Me._chkDniDennyPracCas_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniDennyPracCas_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniDennyPracCas_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_6, CType(6, Short))
		Me._chkDniDennyPracCas_6.Location = New System.Drawing.Point(200, 129)
		Me._chkDniDennyPracCas_6.Name = "_chkDniDennyPracCas_6"
		Me._chkDniDennyPracCas_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniDennyPracCas_6.Size = New System.Drawing.Size(73, 16)
		Me._chkDniDennyPracCas_6.TabIndex = 31
		Me._chkDniDennyPracCas_6.Text = "Nedeľa"
		Me._chkDniDennyPracCas_6.UseVisualStyleBackColor = False
		'
		'_chkDniDennyPracCas_5
		'
		Me._chkDniDennyPracCas_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniDennyPracCas_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniDennyPracCas_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_5, CType(5, Short))
		Me._chkDniDennyPracCas_5.Location = New System.Drawing.Point(200, 113)
		Me._chkDniDennyPracCas_5.Name = "_chkDniDennyPracCas_5"
		Me._chkDniDennyPracCas_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniDennyPracCas_5.Size = New System.Drawing.Size(73, 16)
		Me._chkDniDennyPracCas_5.TabIndex = 30
		Me._chkDniDennyPracCas_5.Text = "Sobota"
		Me._chkDniDennyPracCas_5.UseVisualStyleBackColor = False
		'
		'_chkDniDennyPracCas_4
		'
		Me._chkDniDennyPracCas_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniDennyPracCas_4.Checked = True
		Me._chkDniDennyPracCas_4.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniDennyPracCas_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniDennyPracCas_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_4, CType(4, Short))
		Me._chkDniDennyPracCas_4.Location = New System.Drawing.Point(200, 97)
		Me._chkDniDennyPracCas_4.Name = "_chkDniDennyPracCas_4"
		Me._chkDniDennyPracCas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniDennyPracCas_4.Size = New System.Drawing.Size(73, 16)
		Me._chkDniDennyPracCas_4.TabIndex = 29
		Me._chkDniDennyPracCas_4.Text = "Piatok"
		Me._chkDniDennyPracCas_4.UseVisualStyleBackColor = False
		'
		'_chkDniDennyPracCas_3
		'
		Me._chkDniDennyPracCas_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniDennyPracCas_3.Checked = True
		Me._chkDniDennyPracCas_3.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniDennyPracCas_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniDennyPracCas_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_3, CType(3, Short))
		Me._chkDniDennyPracCas_3.Location = New System.Drawing.Point(200, 81)
		Me._chkDniDennyPracCas_3.Name = "_chkDniDennyPracCas_3"
		Me._chkDniDennyPracCas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniDennyPracCas_3.Size = New System.Drawing.Size(73, 16)
		Me._chkDniDennyPracCas_3.TabIndex = 28
		Me._chkDniDennyPracCas_3.Text = "Štvrtok"
		Me._chkDniDennyPracCas_3.UseVisualStyleBackColor = False
		'
		'_chkDniDennyPracCas_2
		'
		Me._chkDniDennyPracCas_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniDennyPracCas_2.Checked = True
		Me._chkDniDennyPracCas_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniDennyPracCas_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniDennyPracCas_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_2, CType(2, Short))
		Me._chkDniDennyPracCas_2.Location = New System.Drawing.Point(200, 65)
		Me._chkDniDennyPracCas_2.Name = "_chkDniDennyPracCas_2"
		Me._chkDniDennyPracCas_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniDennyPracCas_2.Size = New System.Drawing.Size(73, 16)
		Me._chkDniDennyPracCas_2.TabIndex = 27
		Me._chkDniDennyPracCas_2.Text = "Streda"
		Me._chkDniDennyPracCas_2.UseVisualStyleBackColor = False
		'
		'_chkDniDennyPracCas_1
		'
		Me._chkDniDennyPracCas_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniDennyPracCas_1.Checked = True
		Me._chkDniDennyPracCas_1.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniDennyPracCas_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniDennyPracCas_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_1, CType(1, Short))
		Me._chkDniDennyPracCas_1.Location = New System.Drawing.Point(200, 49)
		Me._chkDniDennyPracCas_1.Name = "_chkDniDennyPracCas_1"
		Me._chkDniDennyPracCas_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniDennyPracCas_1.Size = New System.Drawing.Size(73, 16)
		Me._chkDniDennyPracCas_1.TabIndex = 26
		Me._chkDniDennyPracCas_1.Text = "Utorok"
		Me._chkDniDennyPracCas_1.UseVisualStyleBackColor = False
		'
		'_chkDniDennyPracCas_0
		'
		Me._chkDniDennyPracCas_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkDniDennyPracCas_0.Checked = True
		Me._chkDniDennyPracCas_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkDniDennyPracCas_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkDniDennyPracCas_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDniDennyPracCas.SetIndex(Me._chkDniDennyPracCas_0, CType(0, Short))
		Me._chkDniDennyPracCas_0.Location = New System.Drawing.Point(200, 33)
		Me._chkDniDennyPracCas_0.Name = "_chkDniDennyPracCas_0"
		Me._chkDniDennyPracCas_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkDniDennyPracCas_0.Size = New System.Drawing.Size(89, 16)
		Me._chkDniDennyPracCas_0.TabIndex = 25
		Me._chkDniDennyPracCas_0.Text = "Pondelok"
		Me._chkDniDennyPracCas_0.UseVisualStyleBackColor = False
		'
		'_chkMenit_0
		'
		Me._chkMenit_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me._chkMenit_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._chkMenit_0.Checked = True
		Me._chkMenit_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkMenit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkMenit_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMenit.SetIndex(Me._chkMenit_0, CType(0, Short))
		Me._chkMenit_0.Location = New System.Drawing.Point(216, 158)
		Me._chkMenit_0.Name = "_chkMenit_0"
		Me._chkMenit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkMenit_0.Size = New System.Drawing.Size(73, 18)
		Me._chkMenit_0.TabIndex = 32
		Me._chkMenit_0.Text = "Meniť"
		Me._chkMenit_0.UseVisualStyleBackColor = False
		'
		'_mebCasOd_0
		'
		Me._mebCasOd_0.AcceptsReturn = True
		Me._mebCasOd_0.BackColor = System.Drawing.SystemColors.Window
		Me._mebCasOd_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebCasOd_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebCasOd.SetIndex(Me._mebCasOd_0, CType(0, Short))
		Me._mebCasOd_0.Location = New System.Drawing.Point(88, 41)
		Me._mebCasOd_0.MaxLength = 0
		Me._mebCasOd_0.Name = "_mebCasOd_0"
		Me._mebCasOd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebCasOd_0.Size = New System.Drawing.Size(41, 20)
		Me._mebCasOd_0.TabIndex = 18
		Me._mebCasOd_0.Text = "  :  "
		'
		'_mebCasDo_0
		'
		Me._mebCasDo_0.AcceptsReturn = True
		Me._mebCasDo_0.BackColor = System.Drawing.SystemColors.Window
		Me._mebCasDo_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebCasDo_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebCasDo.SetIndex(Me._mebCasDo_0, CType(0, Short))
		Me._mebCasDo_0.Location = New System.Drawing.Point(136, 41)
		Me._mebCasDo_0.MaxLength = 0
		Me._mebCasDo_0.Name = "_mebCasDo_0"
		Me._mebCasDo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebCasDo_0.Size = New System.Drawing.Size(41, 20)
		Me._mebCasDo_0.TabIndex = 19
		Me._mebCasDo_0.Text = "  :  "
		'
		'_mebCasOd_1
		'
		Me._mebCasOd_1.AcceptsReturn = True
		Me._mebCasOd_1.BackColor = System.Drawing.SystemColors.Window
		Me._mebCasOd_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebCasOd_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebCasOd.SetIndex(Me._mebCasOd_1, CType(1, Short))
		Me._mebCasOd_1.Location = New System.Drawing.Point(88, 65)
		Me._mebCasOd_1.MaxLength = 0
		Me._mebCasOd_1.Name = "_mebCasOd_1"
		Me._mebCasOd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebCasOd_1.Size = New System.Drawing.Size(41, 20)
		Me._mebCasOd_1.TabIndex = 20
		Me._mebCasOd_1.Text = "  :  "
		'
		'_mebCasOd_2
		'
		Me._mebCasOd_2.AcceptsReturn = True
		Me._mebCasOd_2.BackColor = System.Drawing.SystemColors.Window
		Me._mebCasOd_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebCasOd_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebCasOd.SetIndex(Me._mebCasOd_2, CType(2, Short))
		Me._mebCasOd_2.Location = New System.Drawing.Point(88, 89)
		Me._mebCasOd_2.MaxLength = 0
		Me._mebCasOd_2.Name = "_mebCasOd_2"
		Me._mebCasOd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebCasOd_2.Size = New System.Drawing.Size(41, 20)
		Me._mebCasOd_2.TabIndex = 22
		Me._mebCasOd_2.Text = "  :  "
		'
		'_mebCasDo_1
		'
		Me._mebCasDo_1.AcceptsReturn = True
		Me._mebCasDo_1.BackColor = System.Drawing.SystemColors.Window
		Me._mebCasDo_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebCasDo_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebCasDo.SetIndex(Me._mebCasDo_1, CType(1, Short))
		Me._mebCasDo_1.Location = New System.Drawing.Point(136, 65)
		Me._mebCasDo_1.MaxLength = 0
		Me._mebCasDo_1.Name = "_mebCasDo_1"
		Me._mebCasDo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebCasDo_1.Size = New System.Drawing.Size(41, 20)
		Me._mebCasDo_1.TabIndex = 21
		Me._mebCasDo_1.Text = "  :  "
		'
		'_mebCasDo_2
		'
		Me._mebCasDo_2.AcceptsReturn = True
		Me._mebCasDo_2.BackColor = System.Drawing.SystemColors.Window
		Me._mebCasDo_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mebCasDo_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebCasDo.SetIndex(Me._mebCasDo_2, CType(2, Short))
		Me._mebCasDo_2.Location = New System.Drawing.Point(136, 89)
		Me._mebCasDo_2.MaxLength = 0
		Me._mebCasDo_2.Name = "_mebCasDo_2"
		Me._mebCasDo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mebCasDo_2.Size = New System.Drawing.Size(41, 20)
		Me._mebCasDo_2.TabIndex = 23
		Me._mebCasDo_2.Text = "  :  "
		'
		'_Label43_0
		'
		Me._Label43_0.BackColor = System.Drawing.Color.Transparent
		Me._Label43_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label43_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label43.SetIndex(Me._Label43_0, CType(0, Short))
		Me._Label43_0.Location = New System.Drawing.Point(163, 124)
		Me._Label43_0.Name = "_Label43_0"
		Me._Label43_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label43_0.Size = New System.Drawing.Size(26, 18)
		Me._Label43_0.TabIndex = 162
		Me._Label43_0.Text = "min."
		'
		'_Label40_0
		'
		Me._Label40_0.BackColor = System.Drawing.Color.Transparent
		Me._Label40_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label40_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.SetIndex(Me._Label40_0, CType(0, Short))
		Me._Label40_0.Location = New System.Drawing.Point(16, 124)
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
		InitializeComponentPart5()
	End Sub
#End Region
End Class
