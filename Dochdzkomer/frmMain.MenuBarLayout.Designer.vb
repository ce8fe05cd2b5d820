Option Strict Off
Option Explicit On
Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._cmdControl_6 = New System.Windows.Forms.Button()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuclose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBar8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuulozitod = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuexport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuexport2003 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhromadne = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuimportdoch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubar2 = New System.Windows.Forms.ToolStripSeparator
        Me._mnuRecent_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRecent_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRecent_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRecent_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubar3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuServisDelPec = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuServisDelPerson = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrenos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuprepocet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVlož = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVymaz = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPresun_zam = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufind = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuzober = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudoplzalohy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCon_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCon_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCon_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewInperson = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCell_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCell_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCell_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCell_4 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCell_5 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCell_6 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuViewCell_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVPracOkne = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTyzden = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMesiac = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuObdobie = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufrmhodiny = New System.Windows.Forms.ToolStripMenuItem
        Me._frmhodiny_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._frmhodiny_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuzobraysumar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuinfofirme = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrevedenieOpravy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuyobraykody = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDBase_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDBase_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubar23 = New System.Windows.Forms.ToolStripSeparator
        Me._mnuBIO_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuBIO_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudata = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataAdd1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnunacitatdoyalohy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubar33 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuaktcas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBar11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDataNow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataLast = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataDay = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPritomny1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnunepritomnz = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataDoch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnustat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBar10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuspolsumar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuspolsumodd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubar18 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDataUp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataHist = New System.Windows.Forms.ToolStripMenuItem
        Me.mnustatistika = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBar13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuPn_spolu_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuPn_spolu_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuPn_spolu_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuPn_spolu_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_5 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuplatvo_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuplatvo_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_7 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuneplatvo_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuneplatvo_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_8 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_9 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_11 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnusluz_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnusluz_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_12 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_29 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow1_11 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow1_12 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow1_13 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow1_14 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_30 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow2_15 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow2_16 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow2_17 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow2_18 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow2_19 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow2_20 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuDataShow2_21 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_32 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnudatashow_33 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnupoh__1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnupoh__2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnupoh__3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBar15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOneskPrichod = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSkorydchodPrest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOneskPrichodPrest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubart = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufondodprac = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufondneodprac = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufondnaviac = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuzmeny = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuOptions_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSPort = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_4 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_5 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_6 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_7 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_8 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_9 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_10 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuCom_100 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnunastserver = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBar4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnunayovfirmy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnunast = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUdaje = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDovodOchodu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDisplej = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAlarm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFirmName = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusheslom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLastfile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuzobrazovat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudoplnpootvoreni = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuZviacerych = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTouch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAutom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrenos_odpr_casu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOnLine = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOffline = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOnLineOkno = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuJazyk = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuslov = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucesky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuanglicky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNemecký = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFrancúzsky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMaďarský = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTalianský = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuŠpanielsky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHolanský = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDánsky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuŠvédsky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFínsky = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuheslo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuzmenitheslo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnunazvycit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuexportpam = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpmain = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOprograme = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuverziapristroja = New System.Windows.Forms.ToolStripMenuItem
        Me.mnulicencia = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusysinfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuvypis = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuchyba = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubartt = New System.Windows.Forms.ToolStripSeparator
        Me.mnuclose1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Picture2 = New System.Windows.Forms.PictureBox
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.kontr_otvorenia = New System.Windows.Forms.Timer(Me.components)
        Me.Vzajomny_client = New AxSocketMasterOCX.AxSocket
        Me.Vzajomny_Server = New AxSocketMasterOCX.AxSocket
        Me.MSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Kontr = New System.Windows.Forms.Timer(Me.components)
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog1Font = New System.Windows.Forms.FontDialog
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog
        Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog
        Me.nastavja = New System.Windows.Forms.Button
        Me.fraDoch = New System.Windows.Forms.GroupBox
        Me.ScrollBoxX3 = New AxScrollBoxXControl1.AxScrollBoxX
        Me._cmdHore1_0 = New System.Windows.Forms.Button
        Me._cmdHore1_1 = New System.Windows.Forms.Button
        Me.dbgSumar = New AxMSFlexGridLib.AxMSFlexGrid
        Me.ScrollBoxX4 = New AxScrollBoxXControl1.AxScrollBoxX
        Me.TextFix1 = New System.Windows.Forms.TextBox
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Pocet1 = New System.Windows.Forms.TextBox
        Me.Textt1 = New System.Windows.Forms.TextBox
        Me.combo4 = New Dochádzkomer.UserControl1
        Me.combo1 = New Dochádzkomer.UserControl1
        Me.UserControl11 = New Dochádzkomer.UserControl1
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.dbgDoch = New AxMSFlexGridLib.AxMSFlexGrid
        Me._cmdFull_1 = New System.Windows.Forms.Button
        Me.Toolbar1 = New System.Windows.Forms.ToolStrip
        Me.imlPersons1 = New System.Windows.Forms.ImageList(Me.components)
        Me._Toolbar1_Button1 = New System.Windows.Forms.ToolStripSeparator
        Me._Toolbar1_Button2 = New System.Windows.Forms.ToolStripButton
        Me._Toolbar1_Button3 = New System.Windows.Forms.ToolStripSeparator
        Me._Toolbar1_Button4 = New System.Windows.Forms.ToolStripButton
        Me._Toolbar1_Button5 = New System.Windows.Forms.ToolStripSeparator
        Me._Toolbar1_Button6 = New System.Windows.Forms.ToolStripButton
        Me._cmdFull_0 = New System.Windows.Forms.Button
        Me.cmdCloseDoch = New System.Windows.Forms.Button
        Me.Toolbar2 = New System.Windows.Forms.ToolStrip
        Me._Toolbar2_Button1 = New System.Windows.Forms.ToolStripSeparator
        Me._Toolbar2_Button2 = New System.Windows.Forms.ToolStripButton
        Me._Toolbar2_Button3 = New System.Windows.Forms.ToolStripSeparator
        Me._Toolbar2_Button4 = New System.Windows.Forms.ToolStripButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblDoch = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.ScrollBoxX1 = New AxScrollBoxXControl1.AxScrollBoxX
        Me.dbgPersons = New AxMSFlexGridLib.AxMSFlexGrid
        Me.ScrollBoxX2 = New AxScrollBoxXControl1.AxScrollBoxX
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me._cmdHore_1 = New System.Windows.Forms.Button
        Me._cmdHore_0 = New System.Windows.Forms.Button
        Me.fraPersons = New System.Windows.Forms.GroupBox
        Me.tbPersons = New System.Windows.Forms.ToolStrip
        Me._tbPersons_Button1 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me._tbPersons_Button10 = New System.Windows.Forms.ToolStripButton
        Me.txtSearch = New System.Windows.Forms.MaskedTextBox
        Me.lblPersoncell = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.imlIcons1 = New System.Windows.Forms.ImageList(Me.components)
        Me.imlIcons2 = New System.Windows.Forms.ImageList(Me.components)
        Me.imlPersons2 = New System.Windows.Forms.ImageList(Me.components)
        Me._cmdControl_5 = New System.Windows.Forms.Button
        Me.dlgCommonDialogOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgCommonDialogPrint = New System.Windows.Forms.PrintDialog
        Me.stbStatus = New AxComctlLib.AxStatusBar
        Me.pcbViewpec = New System.Windows.Forms.Panel
        Me.lblViewpec = New System.Windows.Forms.Label
        Me.lblCitacka = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.timTime = New System.Windows.Forms.Timer(Me.components)
        Me.timDoch = New System.Windows.Forms.Timer(Me.components)
        Me._cmdControl_3 = New System.Windows.Forms.Button
        Me._cmdControl_4 = New System.Windows.Forms.Button
        Me._cmdControl_2 = New System.Windows.Forms.Button
        Me._cmdControl_1 = New System.Windows.Forms.Button
        Me._cmdControl_0 = New System.Windows.Forms.Button
        Me.tbToolbar = New System.Windows.Forms.ToolStrip
        Me._tbToolbar_Button1 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button2 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button3 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button4 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button7 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button8 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button9 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button10 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button11 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button12 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button13 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button14 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button15 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button16 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button17 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button18 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button19 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button20 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button21 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button22 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button23 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button24 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button25 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button26 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button27 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button28 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button29 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button30 = New System.Windows.Forms.ToolStripSplitButton
        Me._tbToolbar_Button30_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button30_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button30_ButtonMenu3 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button31 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button32 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button33 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button34 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button35 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button36 = New System.Windows.Forms.ToolStripSplitButton
        Me._tbToolbar_Button36_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button36_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button36_ButtonMenu3 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button36_ButtonMenu4 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button37 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button38 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button39 = New System.Windows.Forms.ToolStripSplitButton
        Me._tbToolbar_Button39_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button39_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button39_ButtonMenu3 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button40 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button41 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button42 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button43 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button44 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button45 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button46 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button47 = New System.Windows.Forms.ToolStripSplitButton
        Me._tbToolbar_Button47_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button47_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button47_ButtonMenu3 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button47_ButtonMenu4 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button48 = New System.Windows.Forms.ToolStripSplitButton
        Me._tbToolbar_Button48_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button48_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button48_ButtonMenu3 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button48_ButtonMenu4 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button48_ButtonMenu5 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button48_ButtonMenu6 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button48_ButtonMenu7 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button49 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button50 = New System.Windows.Forms.ToolStripSplitButton
        Me._tbToolbar_Button50_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button50_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button50_ButtonMenu3 = New System.Windows.Forms.ToolStripMenuItem
        Me._tbToolbar_Button51 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button52 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button53 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button54 = New System.Windows.Forms.ToolStripSeparator
        Me._tbToolbar_Button55 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button56 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button57 = New System.Windows.Forms.ToolStripButton
        Me._tbToolbar_Button58 = New System.Windows.Forms.ToolStripSeparator
        Me.CommonDialog2Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog2Save = New System.Windows.Forms.SaveFileDialog
        Me._cmdControl_7 = New System.Windows.Forms.Button
        Me.Hhopen1 = New AxHHOPENLib.AxHhopen
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.cmdControl = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdFull = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdHore = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdHore1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.frmhodiny = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuBIO = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuCom = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuDBase = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuDataShow1 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuDataShow2 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuOptions = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuPn_spolu = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuRecent = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuViewCell = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuViewCon = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnudatashow = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuneplatvo = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuplatvo = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnupoh_ = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnusluz = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.dlgCommonDialog = New System.Windows.Forms.OpenFileDialog
        Me.mnd8tum = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Mnuxxx = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintWin = New System.Windows.Forms.PrintDialog
        Me.dlgCommonDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.MainMenu1.SuspendLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vzajomny_client, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vzajomny_Server, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDoch.SuspendLayout()
        CType(Me.ScrollBoxX3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX3.SuspendLayout()
        CType(Me.dbgSumar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScrollBoxX4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX4.SuspendLayout()
        CType(Me.dbgDoch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Toolbar1.SuspendLayout()
        Me.Toolbar2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX1.SuspendLayout()
        CType(Me.dbgPersons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScrollBoxX2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX2.SuspendLayout()
        Me.tbPersons.SuspendLayout()
        CType(Me.stbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcbViewpec.SuspendLayout()
        Me.tbToolbar.SuspendLayout()
        CType(Me.Hhopen1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdHore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdHore1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.frmhodiny, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuBIO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuDBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuDataShow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuDataShow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuPn_spolu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuRecent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuViewCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuViewCon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnudatashow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuneplatvo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuplatvo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnupoh_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnusluz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnd8tum.SuspendLayout()
        Me.SuspendLayout()
        '
        '_cmdControl_6
        '
        Me._cmdControl_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(231, Byte), Integer))
        Me._cmdControl_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._cmdControl_6.ForeColor = System.Drawing.Color.CornflowerBlue
        Me._cmdControl_6.Image = CType(resources.GetObject("_cmdControl_6.Image"), System.Drawing.Image)
        Me.cmdControl.SetIndex(Me._cmdControl_6, CType(6, Short))
        Me._cmdControl_6.Location = New System.Drawing.Point(8, 56)
        Me._cmdControl_6.Name = "_cmdControl_6"
        Me._cmdControl_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdControl_6.Size = New System.Drawing.Size(114, 45)
        Me._cmdControl_6.TabIndex = 6
        Me._cmdControl_6.TabStop = False
        Me._cmdControl_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdControl_6, "Kontakt na výrobcu")
        Me._cmdControl_6.UseVisualStyleBackColor = False
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line4, Me.Line3})
        Me.ShapeContainer2.Size = New System.Drawing.Size(327, 190)
        Me.ShapeContainer2.TabIndex = 35
        Me.ShapeContainer2.TabStop = False
        '
        'Line4
        '
        Me.Line4.BorderColor = System.Drawing.Color.White
        Me.Line4.Name = "Line4"
        Me.Line4.X1 = 12
        Me.Line4.X2 = 320
        Me.Line4.Y1 = 43
        Me.Line4.Y2 = 43
        '
        'Line3
        '
        Me.Line3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line3.BorderWidth = 2
        Me.Line3.Name = "Line3"
        Me.Line3.X1 = 12
        Me.Line3.X2 = 320
        Me.Line3.Y1 = 43
        Me.Line3.Y2 = 43
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line6, Me.Line5})
        Me.ShapeContainer1.Size = New System.Drawing.Size(433, 196)
        Me.ShapeContainer1.TabIndex = 47
        Me.ShapeContainer1.TabStop = False
        '
        'Line6
        '
        Me.Line6.BorderColor = System.Drawing.Color.White
        Me.Line6.Name = "Line6"
        Me.Line6.X1 = 2
        Me.Line6.X2 = 304
        Me.Line6.Y1 = 35
        Me.Line6.Y2 = 35
        '
        'Line5
        '
        Me.Line5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line5.BorderWidth = 2
        Me.Line5.Name = "Line5"
        Me.Line5.X1 = 4
        Me.Line5.X2 = 304
        Me.Line5.Y1 = 35
        Me.Line5.Y2 = 35
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuDatabase, Me.mnudata, Me._mnuOptions_2, Me.mnuHelp, Me.mnuvypis})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1019, 24)
        Me.MainMenu1.TabIndex = 59
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuclose, Me.mnuBar8, Me.mnuSave, Me.mnuSaveas, Me.mnuulozitod, Me.mnuexport, Me.mnuexport2003, Me.mnuhromadne, Me.mnuimportdoch, Me.mnubar1, Me.mnuPreview, Me.mnuPrint1, Me.mnubar2, Me._mnuRecent_0, Me._mnuRecent_1, Me._mnuRecent_2, Me._mnuRecent_3, Me.mnubar3, Me.mnuQuit})
        Me.mnuFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(50, 20)
        Me.mnuFile.Text = "&Súbor"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew.Size = New System.Drawing.Size(238, 22)
        Me.mnuNew.Text = "&Nový"
        Me.mnuNew.Visible = False
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(238, 22)
        Me.mnuOpen.Text = "&Otvoriť..."
        '
        'mnuclose
        '
        Me.mnuclose.Enabled = False
        Me.mnuclose.Name = "mnuclose"
        Me.mnuclose.Size = New System.Drawing.Size(238, 22)
        Me.mnuclose.Text = "&Zatvoriť"
        '
        'mnuBar8
        '
        Me.mnuBar8.Name = "mnuBar8"
        Me.mnuBar8.Size = New System.Drawing.Size(235, 6)
        '
        'mnuSave
        '
        Me.mnuSave.Enabled = False
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(238, 22)
        Me.mnuSave.Text = "&Uložiť"
        Me.mnuSave.Visible = False
        '
        'mnuSaveas
        '
        Me.mnuSaveas.Enabled = False
        Me.mnuSaveas.Name = "mnuSaveas"
        Me.mnuSaveas.Size = New System.Drawing.Size(238, 22)
        Me.mnuSaveas.Text = "Uložiť &ako..."
        Me.mnuSaveas.Visible = False
        '
        'mnuulozitod
        '
        Me.mnuulozitod.Enabled = False
        Me.mnuulozitod.Name = "mnuulozitod"
        Me.mnuulozitod.Size = New System.Drawing.Size(238, 22)
        Me.mnuulozitod.Text = "Uložiť od..."
        '
        'mnuexport
        '
        Me.mnuexport.Enabled = False
        Me.mnuexport.Name = "mnuexport"
        Me.mnuexport.Size = New System.Drawing.Size(238, 22)
        Me.mnuexport.Text = "Export..."
        '
        'mnuexport2003
        '
        Me.mnuexport2003.Name = "mnuexport2003"
        Me.mnuexport2003.Size = New System.Drawing.Size(238, 22)
        Me.mnuexport2003.Text = "Export do verzie 2003, 2001..."
        Me.mnuexport2003.Visible = False
        '
        'mnuhromadne
        '
        Me.mnuhromadne.Enabled = False
        Me.mnuhromadne.Name = "mnuhromadne"
        Me.mnuhromadne.Size = New System.Drawing.Size(238, 22)
        Me.mnuhromadne.Text = "Import pracovníkov..."
        '
        'mnuimportdoch
        '
        Me.mnuimportdoch.Name = "mnuimportdoch"
        Me.mnuimportdoch.Size = New System.Drawing.Size(238, 22)
        Me.mnuimportdoch.Text = "Import ludi z dochadzkomera..."
        Me.mnuimportdoch.Visible = False
        '
        'mnubar1
        '
        Me.mnubar1.Name = "mnubar1"
        Me.mnubar1.Size = New System.Drawing.Size(235, 6)
        '
        'mnuPreview
        '
        Me.mnuPreview.Name = "mnuPreview"
        Me.mnuPreview.Size = New System.Drawing.Size(238, 22)
        Me.mnuPreview.Text = "Náhľad na tlač..."
        '
        'mnuPrint1
        '
        Me.mnuPrint1.Enabled = False
        Me.mnuPrint1.Name = "mnuPrint1"
        Me.mnuPrint1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint1.Size = New System.Drawing.Size(238, 22)
        Me.mnuPrint1.Text = "&Tlačiť..."
        '
        'mnubar2
        '
        Me.mnubar2.Name = "mnubar2"
        Me.mnubar2.Size = New System.Drawing.Size(235, 6)
        Me.mnubar2.Visible = False
        '
        '_mnuRecent_0
        '
        Me.mnuRecent.SetIndex(Me._mnuRecent_0, CType(0, Short))
        Me._mnuRecent_0.Name = "_mnuRecent_0"
        Me._mnuRecent_0.Size = New System.Drawing.Size(238, 22)
        Me._mnuRecent_0.Visible = False
        '
        '_mnuRecent_1
        '
        Me.mnuRecent.SetIndex(Me._mnuRecent_1, CType(1, Short))
        Me._mnuRecent_1.Name = "_mnuRecent_1"
        Me._mnuRecent_1.Size = New System.Drawing.Size(238, 22)
        Me._mnuRecent_1.Visible = False
        '
        '_mnuRecent_2
        '
        Me.mnuRecent.SetIndex(Me._mnuRecent_2, CType(2, Short))
        Me._mnuRecent_2.Name = "_mnuRecent_2"
        Me._mnuRecent_2.Size = New System.Drawing.Size(238, 22)
        Me._mnuRecent_2.Visible = False
        '
        '_mnuRecent_3
        '
        Me.mnuRecent.SetIndex(Me._mnuRecent_3, CType(3, Short))
        Me._mnuRecent_3.Name = "_mnuRecent_3"
        Me._mnuRecent_3.Size = New System.Drawing.Size(238, 22)
        Me._mnuRecent_3.Visible = False
        '
        'mnubar3
        '
        Me.mnubar3.Name = "mnubar3"
        Me.mnubar3.Size = New System.Drawing.Size(235, 6)
        '
        'mnuQuit
        '
        Me.mnuQuit.Name = "mnuQuit"
        Me.mnuQuit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuQuit.Size = New System.Drawing.Size(238, 22)
        Me.mnuQuit.Text = "&Koniec"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuServisDelPec, Me.mnuServisDelPerson, Me.mnuPrenos, Me.mnuprepocet, Me.mnuVlož, Me.mnuVymaz, Me.mnuPresun_zam, Me.mnufind, Me.mnuzober, Me.mnudoplzalohy})
        Me.mnuEdit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(56, 20)
        Me.mnuEdit.Text = "Ú&pravy"
        Me.mnuEdit.Visible = False
        '
        'mnuServisDelPec
        '
        Me.mnuServisDelPec.Name = "mnuServisDelPec"
        Me.mnuServisDelPec.Size = New System.Drawing.Size(312, 22)
        Me.mnuServisDelPec.Text = "Maž záznamy v doch. ..."
        '
        'mnuServisDelPerson
        '
        Me.mnuServisDelPerson.Name = "mnuServisDelPerson"
        Me.mnuServisDelPerson.Size = New System.Drawing.Size(312, 22)
        Me.mnuServisDelPerson.Text = "Maž osoby z doch. ..."
        '
        'mnuPrenos
        '
        Me.mnuPrenos.Name = "mnuPrenos"
        Me.mnuPrenos.Size = New System.Drawing.Size(312, 22)
        Me.mnuPrenos.Text = "Prenos databázy do doch. ..."
        '
        'mnuprepocet
        '
        Me.mnuprepocet.Enabled = False
        Me.mnuprepocet.Name = "mnuprepocet"
        Me.mnuprepocet.Size = New System.Drawing.Size(312, 22)
        Me.mnuprepocet.Text = "Prepočet ..."
        '
        'mnuVlož
        '
        Me.mnuVlož.Name = "mnuVlož"
        Me.mnuVlož.Size = New System.Drawing.Size(312, 22)
        Me.mnuVlož.Text = "&Vlož záznamy do databázy..."
        '
        'mnuVymaz
        '
        Me.mnuVymaz.Name = "mnuVymaz"
        Me.mnuVymaz.Size = New System.Drawing.Size(312, 22)
        Me.mnuVymaz.Text = "V&ymaž záznamy z databázy..."
        '
        'mnuPresun_zam
        '
        Me.mnuPresun_zam.Name = "mnuPresun_zam"
        Me.mnuPresun_zam.Size = New System.Drawing.Size(312, 22)
        Me.mnuPresun_zam.Text = "Presun zamestnanca do dat. zam. súčastných"
        '
        'mnufind
        '
        Me.mnufind.Name = "mnufind"
        Me.mnufind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnufind.Size = New System.Drawing.Size(312, 22)
        Me.mnufind.Text = "&Hľadaj..."
        Me.mnufind.Visible = False
        '
        'mnuzober
        '
        Me.mnuzober.Enabled = False
        Me.mnuzober.Name = "mnuzober"
        Me.mnuzober.Size = New System.Drawing.Size(312, 22)
        Me.mnuzober.Text = "Preber možnosť zapisovania do databázy"
        Me.mnuzober.Visible = False
        '
        'mnudoplzalohy
        '
        Me.mnudoplzalohy.Name = "mnudoplzalohy"
        Me.mnudoplzalohy.Size = New System.Drawing.Size(312, 22)
        Me.mnudoplzalohy.Text = "Doplň údaje zo zálohy..."
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuViewCon_0, Me._mnuViewCon_1, Me._mnuViewCon_2, Me.mnuViewInperson, Me.mnuVPracOkne, Me.mnufrmhodiny, Me.mnuzobraysumar, Me.mnuinfofirme, Me.mnuPrevedenieOpravy, Me.mnuyobraykody})
        Me.mnuView.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(63, 20)
        Me.mnuView.Text = "&Zobraziť"
        '
        '_mnuViewCon_0
        '
        Me.mnuViewCon.SetIndex(Me._mnuViewCon_0, CType(0, Short))
        Me._mnuViewCon_0.Name = "_mnuViewCon_0"
        Me._mnuViewCon_0.Size = New System.Drawing.Size(237, 22)
        Me._mnuViewCon_0.Text = "&Popis ikon"
        Me._mnuViewCon_0.Visible = False
        '
        '_mnuViewCon_1
        '
        Me._mnuViewCon_1.Checked = True
        Me._mnuViewCon_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCon.SetIndex(Me._mnuViewCon_1, CType(1, Short))
        Me._mnuViewCon_1.Name = "_mnuViewCon_1"
        Me._mnuViewCon_1.Size = New System.Drawing.Size(237, 22)
        Me._mnuViewCon_1.Text = "&Tlačidlá"
        '
        '_mnuViewCon_2
        '
        Me._mnuViewCon_2.Checked = True
        Me._mnuViewCon_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCon.SetIndex(Me._mnuViewCon_2, CType(2, Short))
        Me._mnuViewCon_2.Name = "_mnuViewCon_2"
        Me._mnuViewCon_2.Size = New System.Drawing.Size(237, 22)
        Me._mnuViewCon_2.Text = "&Stavový riadok"
        '
        'mnuViewInperson
        '
        Me.mnuViewInperson.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuViewCell_1, Me._mnuViewCell_2, Me._mnuViewCell_3, Me._mnuViewCell_4, Me._mnuViewCell_5, Me._mnuViewCell_6, Me._mnuViewCell_7})
        Me.mnuViewInperson.Enabled = False
        Me.mnuViewInperson.Name = "mnuViewInperson"
        Me.mnuViewInperson.Size = New System.Drawing.Size(237, 22)
        Me.mnuViewInperson.Text = "&V okne: ""zamestnanci"""
        Me.mnuViewInperson.Visible = False
        '
        '_mnuViewCell_1
        '
        Me._mnuViewCell_1.Checked = True
        Me._mnuViewCell_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCell.SetIndex(Me._mnuViewCell_1, CType(1, Short))
        Me._mnuViewCell_1.Name = "_mnuViewCell_1"
        Me._mnuViewCell_1.Size = New System.Drawing.Size(166, 22)
        Me._mnuViewCell_1.Text = "#"
        '
        '_mnuViewCell_2
        '
        Me._mnuViewCell_2.Checked = True
        Me._mnuViewCell_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCell.SetIndex(Me._mnuViewCell_2, CType(2, Short))
        Me._mnuViewCell_2.Name = "_mnuViewCell_2"
        Me._mnuViewCell_2.Size = New System.Drawing.Size(166, 22)
        Me._mnuViewCell_2.Text = "#"
        '
        '_mnuViewCell_3
        '
        Me._mnuViewCell_3.Checked = True
        Me._mnuViewCell_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCell.SetIndex(Me._mnuViewCell_3, CType(3, Short))
        Me._mnuViewCell_3.Name = "_mnuViewCell_3"
        Me._mnuViewCell_3.Size = New System.Drawing.Size(166, 22)
        Me._mnuViewCell_3.Text = "#"
        '
        '_mnuViewCell_4
        '
        Me._mnuViewCell_4.Checked = True
        Me._mnuViewCell_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCell.SetIndex(Me._mnuViewCell_4, CType(4, Short))
        Me._mnuViewCell_4.Name = "_mnuViewCell_4"
        Me._mnuViewCell_4.Size = New System.Drawing.Size(166, 22)
        Me._mnuViewCell_4.Text = "#"
        '
        '_mnuViewCell_5
        '
        Me._mnuViewCell_5.Checked = True
        Me._mnuViewCell_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCell.SetIndex(Me._mnuViewCell_5, CType(5, Short))
        Me._mnuViewCell_5.Name = "_mnuViewCell_5"
        Me._mnuViewCell_5.Size = New System.Drawing.Size(166, 22)
        Me._mnuViewCell_5.Text = "#"
        '
        '_mnuViewCell_6
        '
        Me._mnuViewCell_6.Checked = True
        Me._mnuViewCell_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCell.SetIndex(Me._mnuViewCell_6, CType(6, Short))
        Me._mnuViewCell_6.Name = "_mnuViewCell_6"
        Me._mnuViewCell_6.Size = New System.Drawing.Size(166, 22)
        Me._mnuViewCell_6.Text = "Dátum narodenia"
        '
        '_mnuViewCell_7
        '
        Me._mnuViewCell_7.Checked = True
        Me._mnuViewCell_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewCell.SetIndex(Me._mnuViewCell_7, CType(7, Short))
        Me._mnuViewCell_7.Name = "_mnuViewCell_7"
        Me._mnuViewCell_7.Size = New System.Drawing.Size(166, 22)
        Me._mnuViewCell_7.Text = "Dátum nástupu"
        '
        'mnuVPracOkne
        '
        Me.mnuVPracOkne.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTyzden, Me.mnuMesiac, Me.mnuObdobie})
        Me.mnuVPracOkne.Enabled = False
        Me.mnuVPracOkne.Name = "mnuVPracOkne"
        Me.mnuVPracOkne.Size = New System.Drawing.Size(237, 22)
        Me.mnuVPracOkne.Text = "V p&racovnom okne"
        '
        'mnuTyzden
        '
        Me.mnuTyzden.Name = "mnuTyzden"
        Me.mnuTyzden.Size = New System.Drawing.Size(195, 22)
        Me.mnuTyzden.Text = "&Posledný týždeň"
        '
        'mnuMesiac
        '
        Me.mnuMesiac.Checked = True
        Me.mnuMesiac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMesiac.Name = "mnuMesiac"
        Me.mnuMesiac.Size = New System.Drawing.Size(195, 22)
        Me.mnuMesiac.Text = "P&osledný mesiac"
        '
        'mnuObdobie
        '
        Me.mnuObdobie.Name = "mnuObdobie"
        Me.mnuObdobie.Size = New System.Drawing.Size(195, 22)
        Me.mnuObdobie.Text = "&Individuálne obdobie..."
        '
        'mnufrmhodiny
        '
        Me.mnufrmhodiny.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._frmhodiny_0, Me._frmhodiny_1})
        Me.mnufrmhodiny.Name = "mnufrmhodiny"
        Me.mnufrmhodiny.Size = New System.Drawing.Size(237, 22)
        Me.mnufrmhodiny.Text = "&Formát hodiny"
        '
        '_frmhodiny_0
        '
        Me._frmhodiny_0.Checked = True
        Me._frmhodiny_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.frmhodiny.SetIndex(Me._frmhodiny_0, CType(0, Short))
        Me._frmhodiny_0.Name = "_frmhodiny_0"
        Me._frmhodiny_0.Size = New System.Drawing.Size(163, 22)
        Me._frmhodiny_0.Text = "&Hodiny"
        '
        '_frmhodiny_1
        '
        Me.frmhodiny.SetIndex(Me._frmhodiny_1, CType(1, Short))
        Me._frmhodiny_1.Name = "_frmhodiny_1"
        Me._frmhodiny_1.Size = New System.Drawing.Size(163, 22)
        Me._frmhodiny_1.Text = "Hodiny a &minúty"
        '
        'mnuzobraysumar
        '
        Me.mnuzobraysumar.Name = "mnuzobraysumar"
        Me.mnuzobraysumar.Size = New System.Drawing.Size(237, 22)
        Me.mnuzobraysumar.Text = "V dochádzke..."
        '
        'mnuinfofirme
        '
        Me.mnuinfofirme.Name = "mnuinfofirme"
        Me.mnuinfofirme.Size = New System.Drawing.Size(237, 22)
        Me.mnuinfofirme.Text = "Informácie o firme..."
        '
        'mnuPrevedenieOpravy
        '
        Me.mnuPrevedenieOpravy.Name = "mnuPrevedenieOpravy"
        Me.mnuPrevedenieOpravy.Size = New System.Drawing.Size(237, 22)
        Me.mnuPrevedenieOpravy.Text = "Evidencia prevedených opráv..."
        '
        'mnuyobraykody
        '
        Me.mnuyobraykody.Name = "mnuyobraykody"
        Me.mnuyobraykody.Size = New System.Drawing.Size(237, 22)
        Me.mnuyobraykody.Text = "Mená a ID kódy kariet"
        '
        'mnuDatabase
        '
        Me.mnuDatabase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuDBase_2, Me._mnuDBase_3, Me.mnubar23, Me._mnuBIO_0, Me._mnuBIO_1})
        Me.mnuDatabase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.mnuDatabase.Name = "mnuDatabase"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
#End Region
End Class
