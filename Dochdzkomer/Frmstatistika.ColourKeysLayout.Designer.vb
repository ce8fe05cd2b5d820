Partial Class Frmstatistika
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmstatistika))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.ShapeContainer8 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._shpopp_2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpopp_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpopp_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Line6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line13 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer7 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Shape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Shape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Line3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._Line12_2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line10 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._Shpdochadzka_24 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_23 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_22 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_21 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_20 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_19 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Line9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line11 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._Shpdochadzka_11 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_9 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_6 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_7 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_8 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_10 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_12 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_14 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_16 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_17 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shpdochadzka_18 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._Line12_0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line20 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line19 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line21 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line22 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line18 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line17 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line23 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line16 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me.Picture4 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Chartfx1 = New AxChartfxLib.AxChartfx()
        Me.Frame1obdobie = New System.Windows.Forms.Panel()
        Me.Optpodnoch = New System.Windows.Forms.RadioButton()
        Me.optpotyzdnoch = New System.Windows.Forms.RadioButton()
        Me.optpomesiacoch = New System.Windows.Forms.RadioButton()
        Me.optpostvrtroku = New System.Windows.Forms.RadioButton()
        Me.Optpopolroku = New System.Windows.Forms.RadioButton()
        Me.Optporoku = New System.Windows.Forms.RadioButton()
        Me.optceleobdpbie = New System.Windows.Forms.RadioButton()
        Me._Command3_1 = New System.Windows.Forms.Button()
        Me._Command3_0 = New System.Windows.Forms.Button()
        Me.Cmdzrus = New System.Windows.Forms.Button()
        Me.Cmdvybergrafu = New System.Windows.Forms.Button()
        Me._Opthod_1 = New System.Windows.Forms.RadioButton()
        Me._Opthod_0 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ScrollBoxX1 = New AxScrollBoxXControl1.AxScrollBoxX()
        Me.dbgpersons = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.ScrollBoxX2 = New AxScrollBoxXControl1.AxScrollBoxX()
        Me.txtSearch = New System.Windows.Forms.MaskedTextBox()
        Me.MSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.label1 = New System.Windows.Forms.Label()
        Me.imlIcons2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Toolbar1 = New System.Windows.Forms.ToolStrip()
        Me._Toolbar1_Button1 = New System.Windows.Forms.ToolStripSeparator()
        Me._Toolbar1_Button2 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Toolbar1_Button4 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button5 = New System.Windows.Forms.ToolStripSeparator()
        Me._Toolbar1_Button6 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button7 = New System.Windows.Forms.ToolStripSeparator()
        Me._Toolbar1_Button8 = New System.Windows.Forms.ToolStripButton()
        Me.SSTab1 = New TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._optdochachadzka_11 = New System.Windows.Forms.CheckBox()
        Me.Optdochadzka = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.VScroll1 = New System.Windows.Forms.VScrollBar()
        Me.Frame3 = New System.Windows.Forms.Panel()
        Me._optdochachadzka_24 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_23 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_22 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_21 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_20 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_19 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_14 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_10 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_9 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_8 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_7 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_6 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_5 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_4 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_3 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_2 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_1 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_0 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_16 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_17 = New System.Windows.Forms.CheckBox()
        Me._optdochachadzka_18 = New System.Windows.Forms.CheckBox()
        Me._lblhod_24 = New System.Windows.Forms.Label()
        Me._lblperc_24 = New System.Windows.Forms.Label()
        Me._lblsmen_24 = New System.Windows.Forms.Label()
        Me._lblhod_23 = New System.Windows.Forms.Label()
        Me._lblperc_23 = New System.Windows.Forms.Label()
        Me._lblsmen_23 = New System.Windows.Forms.Label()
        Me._lblhod_22 = New System.Windows.Forms.Label()
        Me._lblperc_22 = New System.Windows.Forms.Label()
        Me._lblsmen_22 = New System.Windows.Forms.Label()
        Me._lblhod_21 = New System.Windows.Forms.Label()
        Me._lblperc_21 = New System.Windows.Forms.Label()
        Me._lblsmen_21 = New System.Windows.Forms.Label()
        Me._lblhod_20 = New System.Windows.Forms.Label()
        Me._lblperc_20 = New System.Windows.Forms.Label()
        Me._lblsmen_20 = New System.Windows.Forms.Label()
        Me._lblhod_19 = New System.Windows.Forms.Label()
        Me._lblperc_19 = New System.Windows.Forms.Label()
        Me._lblsmen_19 = New System.Windows.Forms.Label()
        Me.lbldochspolusmien = New System.Windows.Forms.Label()
        Me.Lbldochspoluhod = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._lblhod_10 = New System.Windows.Forms.Label()
        Me._lblhod_9 = New System.Windows.Forms.Label()
        Me._lblhod_8 = New System.Windows.Forms.Label()
        Me._lblhod_7 = New System.Windows.Forms.Label()
        Me._lblhod_6 = New System.Windows.Forms.Label()
        Me._lblhod_5 = New System.Windows.Forms.Label()
        Me._lblhod_4 = New System.Windows.Forms.Label()
        Me._lblhod_3 = New System.Windows.Forms.Label()
        Me._lblhod_2 = New System.Windows.Forms.Label()
        Me._lblhod_1 = New System.Windows.Forms.Label()
        Me._lblperc_10 = New System.Windows.Forms.Label()
        Me._lblperc_9 = New System.Windows.Forms.Label()
        Me._lblperc_8 = New System.Windows.Forms.Label()
        Me._lblperc_7 = New System.Windows.Forms.Label()
        Me._lblperc_6 = New System.Windows.Forms.Label()
        Me._lblperc_5 = New System.Windows.Forms.Label()
        Me._lblperc_4 = New System.Windows.Forms.Label()
        Me._lblperc_3 = New System.Windows.Forms.Label()
        Me._lblperc_2 = New System.Windows.Forms.Label()
        Me._lblperc_1 = New System.Windows.Forms.Label()
        Me._lblhod_0 = New System.Windows.Forms.Label()
        Me._lblperc_0 = New System.Windows.Forms.Label()
        Me._lblsmen_0 = New System.Windows.Forms.Label()
        Me._lblsmen_5 = New System.Windows.Forms.Label()
        Me._lblsmen_6 = New System.Windows.Forms.Label()
        Me._lblsmen_1 = New System.Windows.Forms.Label()
        Me._lblsmen_7 = New System.Windows.Forms.Label()
        Me._lblsmen_8 = New System.Windows.Forms.Label()
        Me._lblsmen_9 = New System.Windows.Forms.Label()
        Me._lblsmen_10 = New System.Windows.Forms.Label()
        Me._lblsmen_4 = New System.Windows.Forms.Label()
        Me._lblsmen_2 = New System.Windows.Forms.Label()
        Me._lblsmen_3 = New System.Windows.Forms.Label()
        Me._lblperc_14 = New System.Windows.Forms.Label()
        Me._lblsmen_14 = New System.Windows.Forms.Label()
        Me._lblhod_14 = New System.Windows.Forms.Label()
        Me._lblsmen_16 = New System.Windows.Forms.Label()
        Me._lblperc_16 = New System.Windows.Forms.Label()
        Me._lblhod_16 = New System.Windows.Forms.Label()
        Me._lblsmen_17 = New System.Windows.Forms.Label()
        Me._lblperc_17 = New System.Windows.Forms.Label()
        Me._lblhod_17 = New System.Windows.Forms.Label()
        Me._lblsmen_18 = New System.Windows.Forms.Label()
        Me._lblperc_18 = New System.Windows.Forms.Label()
        Me._lblhod_18 = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me._lbloppocet_0 = New System.Windows.Forms.Label()
        Me._lbloppocet_1 = New System.Windows.Forms.Label()
        Me._lblopperc_1 = New System.Windows.Forms.Label()
        Me._lblopperc_0 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Optoneskorenie = New System.Windows.Forms.RadioButton()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me._lblopppocet_0 = New System.Windows.Forms.Label()
        Me._lblopppocet_1 = New System.Windows.Forms.Label()
        Me._lblopppocet_2 = New System.Windows.Forms.Label()
        Me._lbloppperc_2 = New System.Windows.Forms.Label()
        Me._lbloppperc_1 = New System.Windows.Forms.Label()
        Me._lbloppperc_0 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Optoppr = New System.Windows.Forms.RadioButton()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.fraNastCasuPrestavok = New System.Windows.Forms.GroupBox()
        Me._mebPrestavkaDo_2 = New System.Windows.Forms.TextBox()
        Me._mebPrestavkaDo_1 = New System.Windows.Forms.TextBox()
        Me._mebPrestavkaOd_2 = New System.Windows.Forms.TextBox()
        Me._mebPrestavkaOd_1 = New System.Windows.Forms.TextBox()
        Me._mebPrestavkaDo_0 = New System.Windows.Forms.TextBox()
        Me._mebPrestavkaOd_0 = New System.Windows.Forms.TextBox()
        Me._chkMenit_3 = New System.Windows.Forms.CheckBox()
        Me._optPrestavka_2 = New System.Windows.Forms.RadioButton()
        Me._optPrestavka_1 = New System.Windows.Forms.RadioButton()
        Me._optPrestavka_0 = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.fraOstatne = New System.Windows.Forms.GroupBox()
        Me._chkMenit_6 = New System.Windows.Forms.CheckBox()
        Me._optPriNedodPracDoby_3 = New System.Windows.Forms.RadioButton()
        Me._optPriNedodPracDoby_2 = New System.Windows.Forms.RadioButton()
        Me._optPriNedodPracDoby_1 = New System.Windows.Forms.RadioButton()
        Me._optPriNedodPracDoby_0 = New System.Windows.Forms.RadioButton()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me._chkMenit_5 = New System.Windows.Forms.CheckBox()
        Me.chkPovolenyPred = New System.Windows.Forms.CheckBox()
        Me.chkAutoSumar = New System.Windows.Forms.CheckBox()
        Me.chkPovolenyNadcas = New System.Windows.Forms.CheckBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.txtIntervalPracDoby = New System.Windows.Forms.TextBox()
        Me.txtPlatenaPrestavka = New System.Windows.Forms.TextBox()
        Me.txtPracUvazok = New System.Windows.Forms.TextBox()
        Me._chkMenit_4 = New System.Windows.Forms.CheckBox()
        Me._IntervalPD_0 = New System.Windows.Forms.RadioButton()
        Me._IntervalPD_1 = New System.Windows.Forms.RadioButton()
        Me._IntervalPD_2 = New System.Windows.Forms.RadioButton()
        Me.Txtpoodracovani = New System.Windows.Forms.TextBox()
        Me.txtneplatprest = New System.Windows.Forms.TextBox()
        Me.txtdpoodpr = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Lblpoodpracovani = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Chartfx2 = New AxChartfxLib.AxChartfx()
        Me.Chartfx3 = New AxChartfxLib.AxChartfx()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Command3 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.IntervalPD = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Opthod = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.chkMenit = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.lblhod = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblopperc = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lbloppocet = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lbloppperc = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblopppocet = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblperc = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblsmen = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.mebPrestavkaDo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.mebPrestavkaOd = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.optPrestavka = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optPriNedodPracDoby = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optdochachadzka = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.Shpdochadzka = New Dochádzkomer.RectangleShapeArray(Me.components)
        Me.shpopp = New Dochádzkomer.RectangleShapeArray(Me.components)
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chartfx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1obdobie.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX1.SuspendLayout()
        CType(Me.dbgpersons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScrollBoxX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Toolbar1.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.fraNastCasuPrestavok.SuspendLayout()
        Me.fraOstatne.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me.Chartfx2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chartfx3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntervalPD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Opthod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMenit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblhod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblopperc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbloppocet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbloppperc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblopppocet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblperc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblsmen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mebPrestavkaDo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mebPrestavkaOd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optPrestavka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optPriNedodPracDoby, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optdochachadzka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shpdochadzka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpopp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'ShapeContainer8
        '
        Me.ShapeContainer8.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer8.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer8.Name = "ShapeContainer8"
        Me.ShapeContainer8.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line8, Me._shpopp_2, Me._shpopp_0, Me._shpopp_1, Me.Line6, Me.Line7, Me.Line5, Me.Line13})
        Me.ShapeContainer8.Size = New System.Drawing.Size(329, 344)
        Me.ShapeContainer8.TabIndex = 96
        Me.ShapeContainer8.TabStop = False
        '
        'Line8
        '
        Me.Line8.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line8.Name = "Line8"
        Me.Line8.X1 = -4717
        Me.Line8.X2 = -4717
        Me.Line8.Y1 = 48
        Me.Line8.Y2 = 112
        '
        '_shpopp_2
        '
        Me._shpopp_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpopp_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpopp_2.FillColor = System.Drawing.Color.FromArgb((CType(CType(128, Byte), Integer)), (CType(CType(255, Byte), Integer)), (CType(CType(128, Byte), Integer)))
        Me._shpopp_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpopp.SetIndex(Me._shpopp_2, CType(2, Short))
        Me._shpopp_2.Location = New System.Drawing.Point(8, 99)
        Me._shpopp_2.Name = "_shpopp_2"
        Me._shpopp_2.Size = New System.Drawing.Size(11, 11)
        '
        '_shpopp_0
        '
        Me._shpopp_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpopp_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpopp_0.FillColor = System.Drawing.Color.White
        Me._shpopp_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpopp.SetIndex(Me._shpopp_0, CType(0, Short))
        Me._shpopp_0.Location = New System.Drawing.Point(8, 64)
        Me._shpopp_0.Name = "_shpopp_0"
        Me._shpopp_0.Size = New System.Drawing.Size(11, 11)
        '
        '_shpopp_1
        '
        Me._shpopp_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpopp_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpopp_1.FillColor = System.Drawing.Color.Red
        Me._shpopp_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpopp.SetIndex(Me._shpopp_1, CType(1, Short))
        Me._shpopp_1.Location = New System.Drawing.Point(8, 83)
        Me._shpopp_1.Name = "_shpopp_1"
        Me._shpopp_1.Size = New System.Drawing.Size(11, 11)
        '
        'Line6
        '
        Me.Line6.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line6.Name = "Line6"
        Me.Line6.X1 = -4816
        Me.Line6.X2 = -4816
        Me.Line6.Y1 = 48
        Me.Line6.Y2 = 112
        '
        'Line7
        '
        Me.Line7.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line7.Name = "Line7"
        Me.Line7.X1 = -4776
        Me.Line7.X2 = -4776
        Me.Line7.Y1 = 48
        Me.Line7.Y2 = 112
        '
        'Line5
        '
        Me.Line5.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line5.Name = "Line5"
        Me.Line5.X1 = -5000
        Me.Line5.X2 = -4881
        Me.Line5.Y1 = 0
        Me.Line5.Y2 = 0
        '
        'Line13
        '
        Me.Line13.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line13.Name = "Line13"
        Me.Line13.X1 = -4992
        Me.Line13.X2 = -4717
        Me.Line13.Y1 = 60
        Me.Line13.Y2 = 60
        '
        'ShapeContainer7
        '
        Me.ShapeContainer7.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer7.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer7.Name = "ShapeContainer7"
        Me.ShapeContainer7.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line2, Me.Line4, Me.Shape2, Me.Shape1, Me.Line3, Me.Line1})
        Me.ShapeContainer7.Size = New System.Drawing.Size(329, 344)
        Me.ShapeContainer7.TabIndex = 84
        Me.ShapeContainer7.TabStop = False
        '
        'Line2
        '
        Me.Line2.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = -4784
        Me.Line2.X2 = -4784
        Me.Line2.Y1 = 56
        Me.Line2.Y2 = 96
        '
        'Line4
        '
        Me.Line4.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line4.Name = "Line4"
        Me.Line4.X1 = -4820
        Me.Line4.X2 = -4820
        Me.Line4.Y1 = 56
        Me.Line4.Y2 = 96
        '
        'Shape2
        '
        Me.Shape2.BackColor = System.Drawing.SystemColors.Window
        Me.Shape2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Shape2.FillColor = System.Drawing.Color.Red
        Me.Shape2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shape2.Location = New System.Drawing.Point(8, 83)
        Me.Shape2.Name = "Shape2"
        Me.Shape2.Size = New System.Drawing.Size(11, 11)
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.SystemColors.Window
        Me.Shape1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Shape1.FillColor = System.Drawing.Color.White
        Me.Shape1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shape1.Location = New System.Drawing.Point(8, 68)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(11, 11)
        '
        'Line3
        '
        Me.Line3.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line3.Name = "Line3"
        Me.Line3.X1 = -4717
        Me.Line3.X2 = -4717
        Me.Line3.Y1 = 56
        Me.Line3.Y2 = 96
        '
        'Line1
        '
        Me.Line1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = -4992
        Me.Line1.X2 = -4717
        Me.Line1.Y1 = 64
        Me.Line1.Y2 = 64
        '
        'ShapeContainer6
        '
        Me.ShapeContainer6.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Line12_2, Me.Line10, Me._Shpdochadzka_24, Me._Shpdochadzka_23, Me._Shpdochadzka_22, Me._Shpdochadzka_21, Me._Shpdochadzka_20, Me._Shpdochadzka_19, Me.Line9, Me.Line11, Me._Shpdochadzka_11, Me._Shpdochadzka_9, Me._Shpdochadzka_1, Me._Shpdochadzka_2, Me._Shpdochadzka_4, Me._Shpdochadzka_5, Me._Shpdochadzka_6, Me._Shpdochadzka_7, Me._Shpdochadzka_8, Me._Shpdochadzka_10, Me._Shpdochadzka_0, Me._Shpdochadzka_3, Me._Shpdochadzka_12, Me._Shpdochadzka_14, Me._Shpdochadzka_16, Me._Shpdochadzka_17, Me._Shpdochadzka_18})
        Me.ShapeContainer6.Size = New System.Drawing.Size(308, 307)
        Me.ShapeContainer6.TabIndex = 192
        Me.ShapeContainer6.TabStop = False
        '
        '_Line12_2
        '
        Me._Line12_2.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me._Line12_2.Name = "_Line12_2"
        Me._Line12_2.X1 = 176
        Me._Line12_2.X2 = 176
        Me._Line12_2.Y1 = -8
        Me._Line12_2.Y2 = 304
        '
        'Line10
        '
        Me.Line10.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line10.Name = "Line10"
        Me.Line10.X1 = 240
        Me.Line10.X2 = 240
        Me.Line10.Y1 = 0
        Me.Line10.Y2 = 312
        '
        '_Shpdochadzka_24
        '
        Me._Shpdochadzka_24.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_24.FillColor = System.Drawing.Color.FromArgb((CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)))
        Me._Shpdochadzka_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_24, CType(24, Short))
        Me._Shpdochadzka_24.Location = New System.Drawing.Point(-4, 392)
        Me._Shpdochadzka_24.Name = "_Shpdochadzka_24"
        Me._Shpdochadzka_24.Size = New System.Drawing.Size(11, 11)
        Me._Shpdochadzka_24.Visible = False
        '
        '_Shpdochadzka_23
        '
        Me._Shpdochadzka_23.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_23.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_23.FillColor = System.Drawing.Color.FromArgb((CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)))
        Me._Shpdochadzka_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_23, CType(23, Short))
        Me._Shpdochadzka_23.Location = New System.Drawing.Point(4, 287)
        Me._Shpdochadzka_23.Name = "_Shpdochadzka_23"
        Me._Shpdochadzka_23.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_22
        '
        Me._Shpdochadzka_22.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_22.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_22.FillColor = System.Drawing.Color.FromArgb((CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)))
        Me._Shpdochadzka_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_22, CType(22, Short))
        Me._Shpdochadzka_22.Location = New System.Drawing.Point(-4, 415)
        Me._Shpdochadzka_22.Name = "_Shpdochadzka_22"
        Me._Shpdochadzka_22.Size = New System.Drawing.Size(11, 11)
        Me._Shpdochadzka_22.Visible = False
        '
        '_Shpdochadzka_21
        '
        Me._Shpdochadzka_21.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_21.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_21.FillColor = System.Drawing.Color.FromArgb((CType(CType(128, Byte), Integer)), 0, (CType(CType(128, Byte), Integer)))
        Me._Shpdochadzka_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_21, CType(21, Short))
        Me._Shpdochadzka_21.Location = New System.Drawing.Point(4, 271)
        Me._Shpdochadzka_21.Name = "_Shpdochadzka_21"
        Me._Shpdochadzka_21.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_20
        '
        Me._Shpdochadzka_20.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_20.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_20.FillColor = System.Drawing.Color.FromArgb((CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)))
        Me._Shpdochadzka_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_20, CType(20, Short))
        Me._Shpdochadzka_20.Location = New System.Drawing.Point(20, 339)
        Me._Shpdochadzka_20.Name = "_Shpdochadzka_20"
        Me._Shpdochadzka_20.Size = New System.Drawing.Size(11, 11)
        Me._Shpdochadzka_20.Visible = False
        '
        '_Shpdochadzka_19
        '
        Me._Shpdochadzka_19.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_19.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_19.FillColor = System.Drawing.Color.FromArgb((CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)))
        Me._Shpdochadzka_19.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_19, CType(19, Short))
        Me._Shpdochadzka_19.Location = New System.Drawing.Point(20, 323)
        Me._Shpdochadzka_19.Name = "_Shpdochadzka_19"
        Me._Shpdochadzka_19.Size = New System.Drawing.Size(11, 11)
        Me._Shpdochadzka_19.Visible = False
        '
        'Line9
        '
        Me.Line9.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line9.Name = "Line9"
        Me.Line9.X1 = 0
        Me.Line9.X2 = 324
        Me.Line9.Y1 = 22
        Me.Line9.Y2 = 22
        '
        'Line11
        '
        Me.Line11.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line11.Name = "Line11"
        Me.Line11.X1 = 149
        Me.Line11.X2 = 149
        Me.Line11.Y1 = -8
        Me.Line11.Y2 = 304
        '
        '_Shpdochadzka_11
        '
        Me._Shpdochadzka_11.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_11.FillColor = System.Drawing.Color.White
        Me._Shpdochadzka_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_11, CType(11, Short))
        Me._Shpdochadzka_11.Location = New System.Drawing.Point(4, 8)
        Me._Shpdochadzka_11.Name = "_Shpdochadzka_11"
        Me._Shpdochadzka_11.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_9
        '
        Me._Shpdochadzka_9.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_9.FillColor = System.Drawing.Color.FromArgb((CType(CType(0, Byte), Integer)), (CType(CType(0, Byte), Integer)), (CType(CType(128, Byte), Integer)))
        Me._Shpdochadzka_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_9, CType(9, Short))
        Me._Shpdochadzka_9.Location = New System.Drawing.Point(4, 155)
        Me._Shpdochadzka_9.Name = "_Shpdochadzka_9"
        Me._Shpdochadzka_9.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_1
        '
        Me._Shpdochadzka_1.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_1.FillColor = System.Drawing.Color.Green
        Me._Shpdochadzka_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_1, CType(1, Short))
        Me._Shpdochadzka_1.Location = New System.Drawing.Point(4, 107)
        Me._Shpdochadzka_1.Name = "_Shpdochadzka_1"
        Me._Shpdochadzka_1.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_2
        '
        Me._Shpdochadzka_2.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_2.FillColor = System.Drawing.Color.Blue
        Me._Shpdochadzka_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_2, CType(2, Short))
        Me._Shpdochadzka_2.Location = New System.Drawing.Point(4, 211)
        Me._Shpdochadzka_2.Name = "_Shpdochadzka_2"
        Me._Shpdochadzka_2.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_4
        '
        Me._Shpdochadzka_4.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_4.FillColor = System.Drawing.Color.FromArgb((CType(CType(255, Byte), Integer)), (CType(CType(128, Byte), Integer)), (CType(CType(255, Byte), Integer)))
        Me._Shpdochadzka_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_4, CType(4, Short))
        Me._Shpdochadzka_4.Location = New System.Drawing.Point(4, 195)
        Me._Shpdochadzka_4.Name = "_Shpdochadzka_4"
        Me._Shpdochadzka_4.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_5
        '
        Me._Shpdochadzka_5.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_5.FillColor = System.Drawing.Color.FromArgb((CType(CType(128, Byte), Integer)), (CType(CType(255, Byte), Integer)), (CType(CType(255, Byte), Integer)))
        Me._Shpdochadzka_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_5, CType(5, Short))
        Me._Shpdochadzka_5.Location = New System.Drawing.Point(4, 67)
        Me._Shpdochadzka_5.Name = "_Shpdochadzka_5"
        Me._Shpdochadzka_5.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_6
        '
        Me._Shpdochadzka_6.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_6.FillColor = System.Drawing.Color.FromArgb((CType(CType(64, Byte), Integer)), (CType(CType(64, Byte), Integer)), (CType(CType(64, Byte), Integer)))
        Me._Shpdochadzka_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_6, CType(6, Short))
        Me._Shpdochadzka_6.Location = New System.Drawing.Point(4, 83)
        Me._Shpdochadzka_6.Name = "_Shpdochadzka_6"
        Me._Shpdochadzka_6.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_7
        '
        Me._Shpdochadzka_7.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_7.FillColor = System.Drawing.Color.FromArgb((CType(CType(128, Byte), Integer)), 0, 0)
        Me._Shpdochadzka_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_7, CType(7, Short))
        Me._Shpdochadzka_7.Location = New System.Drawing.Point(4, 123)
        Me._Shpdochadzka_7.Name = "_Shpdochadzka_7"
        Me._Shpdochadzka_7.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_8
        '
        Me._Shpdochadzka_8.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_8.FillColor = System.Drawing.Color.FromArgb(0, (CType(CType(128, Byte), Integer)), 0)
        Me._Shpdochadzka_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_8, CType(8, Short))
        Me._Shpdochadzka_8.Location = New System.Drawing.Point(4, 139)
        Me._Shpdochadzka_8.Name = "_Shpdochadzka_8"
        Me._Shpdochadzka_8.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_10
        '
        Me._Shpdochadzka_10.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_10.FillColor = System.Drawing.Color.FromArgb((CType(CType(128, Byte), Integer)), (CType(CType(128, Byte), Integer)), 0)
        Me._Shpdochadzka_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_10, CType(10, Short))
        Me._Shpdochadzka_10.Location = New System.Drawing.Point(4, 171)
        Me._Shpdochadzka_10.Name = "_Shpdochadzka_10"
        Me._Shpdochadzka_10.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_0
        '
        Me._Shpdochadzka_0.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_0.FillColor = System.Drawing.Color.Red
        Me._Shpdochadzka_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_0, CType(0, Short))
        Me._Shpdochadzka_0.Location = New System.Drawing.Point(4, 51)
        Me._Shpdochadzka_0.Name = "_Shpdochadzka_0"
        Me._Shpdochadzka_0.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_3
        '
        Me._Shpdochadzka_3.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_3.FillColor = System.Drawing.Color.Yellow
        Me._Shpdochadzka_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_3, CType(3, Short))
        Me._Shpdochadzka_3.Location = New System.Drawing.Point(100, 136)
        Me._Shpdochadzka_3.Name = "_Shpdochadzka_3"
        Me._Shpdochadzka_3.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_12
        '
        Me._Shpdochadzka_12.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_12.FillColor = System.Drawing.Color.Yellow
        Me._Shpdochadzka_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_12, CType(12, Short))
        Me._Shpdochadzka_12.Location = New System.Drawing.Point(4, 227)
        Me._Shpdochadzka_12.Name = "_Shpdochadzka_12"
        Me._Shpdochadzka_12.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_14
        '
        Me._Shpdochadzka_14.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_14.FillColor = System.Drawing.Color.FromArgb((CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)), (CType(CType(255, Byte), Integer)))
        Me._Shpdochadzka_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_14, CType(14, Short))
        Me._Shpdochadzka_14.Location = New System.Drawing.Point(4, 27)
        Me._Shpdochadzka_14.Name = "_Shpdochadzka_14"
        Me._Shpdochadzka_14.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_16
        '
        Me._Shpdochadzka_16.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_16.FillColor = System.Drawing.Color.FromArgb((CType(CType(255, Byte), Integer)), (CType(CType(192, Byte), Integer)), (CType(CType(192, Byte), Integer)))
        Me._Shpdochadzka_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_16, CType(16, Short))
        Me._Shpdochadzka_16.Location = New System.Drawing.Point(4, 243)
        Me._Shpdochadzka_16.Name = "_Shpdochadzka_16"
        Me._Shpdochadzka_16.Size = New System.Drawing.Size(11, 11)
        '
        '_Shpdochadzka_17
        '
        Me._Shpdochadzka_17.BackColor = System.Drawing.SystemColors.Window
        Me._Shpdochadzka_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shpdochadzka_17.FillColor = System.Drawing.Color.FromArgb((CType(CType(224, Byte), Integer)), (CType(CType(224, Byte), Integer)), (CType(CType(224, Byte), Integer)))
        Me._Shpdochadzka_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Shpdochadzka.SetIndex(Me._Shpdochadzka_17, CType(17, Short))
        Me._Shpdochadzka_17.Location = New System.Drawing.Point(4, 259)
        Me._Shpdochadzka_17.Name = "_Shpdochadzka_17"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
