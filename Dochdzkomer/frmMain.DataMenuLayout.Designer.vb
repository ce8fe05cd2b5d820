Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuDatabase.Size = New System.Drawing.Size(67, 20)
        Me.mnuDatabase.Text = "&Databáza"
        Me.mnuDatabase.Visible = False
        '
        'mnuDBase
        '
        '
        '_mnuDBase_2
        '
        Me.mnuDBase.SetIndex(Me._mnuDBase_2, CType(2, Short))
        Me._mnuDBase_2.Name = "_mnuDBase_2"
        Me._mnuDBase_2.Size = New System.Drawing.Size(184, 22)
        Me._mnuDBase_2.Text = "&Zamestnanci súčasní"
        '
        '_mnuDBase_3
        '
        Me.mnuDBase.SetIndex(Me._mnuDBase_3, CType(3, Short))
        Me._mnuDBase_3.Name = "_mnuDBase_3"
        Me._mnuDBase_3.Size = New System.Drawing.Size(184, 22)
        Me._mnuDBase_3.Text = "Zamestnanci &bývalí"
        '
        'mnubar23
        '
        Me.mnubar23.Name = "mnubar23"
        Me.mnubar23.Size = New System.Drawing.Size(181, 6)
        '
        'mnuBIO
        '
        '
        '_mnuBIO_0
        '
        Me.mnuBIO.SetIndex(Me._mnuBIO_0, CType(0, Short))
        Me._mnuBIO_0.Name = "_mnuBIO_0"
        Me._mnuBIO_0.Size = New System.Drawing.Size(184, 22)
        Me._mnuBIO_0.Text = "Databáza karty"
        '
        '_mnuBIO_1
        '
        Me.mnuBIO.SetIndex(Me._mnuBIO_1, CType(1, Short))
        Me._mnuBIO_1.Name = "_mnuBIO_1"
        Me._mnuBIO_1.Size = New System.Drawing.Size(184, 22)
        Me._mnuBIO_1.Text = "Databáza BIO"
        '
        'mnudata
        '
        Me.mnudata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataAdd1, Me.mnunacitatdoyalohy, Me.mnubar33, Me.mnuaktcas, Me.mnuBar11, Me.mnuDataNow, Me.mnuDataLast, Me.mnuDataDay, Me.mnuPritomny1, Me.mnunepritomnz, Me.mnuDataDoch, Me.mnustat, Me.mnuBar10, Me.mnuspolsumar, Me.mnuspolsumodd, Me.mnubar18, Me.mnuDataUp, Me.mnuDataHist, Me.mnustatistika, Me.mnuBar13, Me.ToolStripMenuItem3, Me.mnuBar15, Me.ToolStripMenuItem1, Me.mnubart, Me.ToolStripMenuItem2, Me.mnuzmeny})
        Me.mnudata.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.mnudata.Name = "mnudata"
        Me.mnudata.Size = New System.Drawing.Size(43, 20)
        Me.mnudata.Text = "Dá&ta"
        Me.mnudata.Visible = False
        '
        'mnuDataAdd1
        '
        Me.mnuDataAdd1.Name = "mnuDataAdd1"
        Me.mnuDataAdd1.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuDataAdd1.Size = New System.Drawing.Size(209, 22)
        Me.mnuDataAdd1.Text = "&Doplniť údaje..."
        '
        'mnunacitatdoyalohy
        '
        Me.mnunacitatdoyalohy.Name = "mnunacitatdoyalohy"
        Me.mnunacitatdoyalohy.Size = New System.Drawing.Size(209, 22)
        Me.mnunacitatdoyalohy.Text = "Doplniť údaje do zálohy..."
        '
        'mnubar33
        '
        Me.mnubar33.Name = "mnubar33"
        Me.mnubar33.Size = New System.Drawing.Size(206, 6)
        '
        'mnuaktcas
        '
        Me.mnuaktcas.Name = "mnuaktcas"
        Me.mnuaktcas.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuaktcas.Size = New System.Drawing.Size(209, 22)
        Me.mnuaktcas.Text = "Nastav čas..."
        '
        'mnuBar11
        '
        Me.mnuBar11.Name = "mnuBar11"
        Me.mnuBar11.Size = New System.Drawing.Size(206, 6)
        '
        'mnuDataNow
        '
        Me.mnuDataNow.Name = "mnuDataNow"
        Me.mnuDataNow.Size = New System.Drawing.Size(209, 22)
        Me.mnuDataNow.Text = "Dnes"
        '
        'mnuDataLast
        '
        Me.mnuDataLast.Name = "mnuDataLast"
        Me.mnuDataLast.Size = New System.Drawing.Size(209, 22)
        Me.mnuDataLast.Text = "Včera"
        '
        'mnuDataDay
        '
        Me.mnuDataDay.Name = "mnuDataDay"
        Me.mnuDataDay.Size = New System.Drawing.Size(209, 22)
        Me.mnuDataDay.Text = "Dňa..."
        '
        'mnuPritomny1
        '
        Me.mnuPritomny1.Name = "mnuPritomny1"
        Me.mnuPritomny1.Size = New System.Drawing.Size(209, 22)
        Me.mnuPritomny1.Text = "Prítomný..."
        '
        'mnunepritomnz
        '
        Me.mnunepritomnz.Name = "mnunepritomnz"
        Me.mnunepritomnz.Size = New System.Drawing.Size(209, 22)
        Me.mnunepritomnz.Text = "Neprítomný..."
        '
        'mnuDataDoch
        '
        Me.mnuDataDoch.Name = "mnuDataDoch"
        Me.mnuDataDoch.Size = New System.Drawing.Size(209, 22)
        Me.mnuDataDoch.Text = "Dochádzka"
        '
        'mnustat
        '
        Me.mnustat.Name = "mnustat"
        Me.mnustat.Size = New System.Drawing.Size(209, 22)
        Me.mnustat.Text = "Štatistika dochádzky"
        Me.mnustat.Visible = False
        '
        'mnuBar10
        '
        Me.mnuBar10.Name = "mnuBar10"
        Me.mnuBar10.Size = New System.Drawing.Size(206, 6)
        '
        'mnuspolsumar
        '
        Me.mnuspolsumar.Name = "mnuspolsumar"
        Me.mnuspolsumar.Size = New System.Drawing.Size(209, 22)
        Me.mnuspolsumar.Text = "Spoločný sumár"
        '
        'mnuspolsumodd
        '
        Me.mnuspolsumodd.Name = "mnuspolsumodd"
        Me.mnuspolsumodd.Size = New System.Drawing.Size(209, 22)
        Me.mnuspolsumodd.Text = "Spoločný sumár oddelení"
        '
        'mnubar18
        '
        Me.mnubar18.Name = "mnubar18"
        Me.mnubar18.Size = New System.Drawing.Size(206, 6)
        '
        'mnuDataUp
        '
        Me.mnuDataUp.Enabled = False
        Me.mnuDataUp.Name = "mnuDataUp"
        Me.mnuDataUp.Size = New System.Drawing.Size(209, 22)
        Me.mnuDataUp.Text = "Hore"
        '
        'mnuDataHist
        '
        Me.mnuDataHist.Enabled = False
        Me.mnuDataHist.Name = "mnuDataHist"
        Me.mnuDataHist.Size = New System.Drawing.Size(209, 22)
        Me.mnuDataHist.Text = "História..."
        '
        'mnustatistika
        '
        Me.mnustatistika.Name = "mnustatistika"
        Me.mnustatistika.Size = New System.Drawing.Size(209, 22)
        Me.mnustatistika.Text = "Štatistika..."
        '
        'mnuBar13
        '
        Me.mnuBar13.Name = "mnuBar13"
        Me.mnuBar13.Size = New System.Drawing.Size(206, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnudatashow_0, Me._mnudatashow_1, Me._mnudatashow_2, Me._mnudatashow_3, Me._mnudatashow_5, Me._mnudatashow_7, Me._mnudatashow_8, Me._mnudatashow_9, Me._mnudatashow_11, Me._mnudatashow_12, Me._mnudatashow_29, Me._mnudatashow_30, Me._mnudatashow_32, Me._mnudatashow_33})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem3.Text = "Prehľady"
        '
        'mnudatashow
        '
        '
        '_mnudatashow_0
        '
        Me.mnudatashow.SetIndex(Me._mnudatashow_0, CType(0, Short))
        Me._mnudatashow_0.Name = "_mnudatashow_0"
        Me._mnudatashow_0.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_0.Text = "Riadna dov. čerpanie"
        '
        '_mnudatashow_1
        '
        Me._mnudatashow_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuPn_spolu_0, Me._mnuPn_spolu_1, Me._mnuPn_spolu_2, Me._mnuPn_spolu_3})
        Me.mnudatashow.SetIndex(Me._mnudatashow_1, CType(1, Short))
        Me._mnudatashow_1.Name = "_mnudatashow_1"
        Me._mnudatashow_1.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_1.Text = "Práceneschopný"
        '
        'mnuPn_spolu
        '
        '
        '_mnuPn_spolu_0
        '
        Me.mnuPn_spolu.SetIndex(Me._mnuPn_spolu_0, CType(0, Short))
        Me._mnuPn_spolu_0.Name = "_mnuPn_spolu_0"
        Me._mnuPn_spolu_0.Size = New System.Drawing.Size(122, 22)
        Me._mnuPn_spolu_0.Text = "PN splou"
        '
        '_mnuPn_spolu_1
        '
        Me.mnuPn_spolu.SetIndex(Me._mnuPn_spolu_1, CType(1, Short))
        Me._mnuPn_spolu_1.Name = "_mnuPn_spolu_1"
        Me._mnuPn_spolu_1.Size = New System.Drawing.Size(122, 22)
        Me._mnuPn_spolu_1.Text = "PN"
        '
        '_mnuPn_spolu_2
        '
        Me.mnuPn_spolu.SetIndex(Me._mnuPn_spolu_2, CType(2, Short))
        Me._mnuPn_spolu_2.Name = "_mnuPn_spolu_2"
        Me._mnuPn_spolu_2.Size = New System.Drawing.Size(122, 22)
        Me._mnuPn_spolu_2.Text = "PN2"
        '
        '_mnuPn_spolu_3
        '
        Me.mnuPn_spolu.SetIndex(Me._mnuPn_spolu_3, CType(3, Short))
        Me._mnuPn_spolu_3.Name = "_mnuPn_spolu_3"
        Me._mnuPn_spolu_3.Size = New System.Drawing.Size(122, 22)
        Me._mnuPn_spolu_3.Text = "PN3"
        '
        '_mnudatashow_2
        '
        Me.mnudatashow.SetIndex(Me._mnudatashow_2, CType(2, Short))
        Me._mnudatashow_2.Name = "_mnudatashow_2"
        Me._mnudatashow_2.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_2.Text = "Ošetrenie člena rod."
        '
        '_mnudatashow_3
        '
        Me.mnudatashow.SetIndex(Me._mnudatashow_3, CType(3, Short))
        Me._mnudatashow_3.Name = "_mnudatashow_3"
        Me._mnudatashow_3.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_3.Text = "Náhradné voľno"
        '
        '_mnudatashow_5
        '
        Me._mnudatashow_5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuplatvo_0, Me._mnuplatvo_1})
        Me.mnudatashow.SetIndex(Me._mnudatashow_5, CType(5, Short))
        Me._mnudatashow_5.Name = "_mnudatashow_5"
        Me._mnudatashow_5.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_5.Text = "Platené voľná"
        '
        'mnuplatvo
        '
        '
        '_mnuplatvo_0
        '
        Me.mnuplatvo.SetIndex(Me._mnuplatvo_0, CType(0, Short))
        Me._mnuplatvo_0.Name = "_mnuplatvo_0"
        Me._mnuplatvo_0.Size = New System.Drawing.Size(216, 22)
        Me._mnuplatvo_0.Text = "Platené volno spolu"
        '
        '_mnuplatvo_1
        '
        Me.mnuplatvo.SetIndex(Me._mnuplatvo_1, CType(1, Short))
        Me._mnuplatvo_1.Name = "_mnuplatvo_1"
        Me._mnuplatvo_1.Size = New System.Drawing.Size(216, 22)
        Me._mnuplatvo_1.Text = "Platené volno -bez dôvodu"
        '
        '_mnudatashow_7
        '
        Me._mnudatashow_7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuneplatvo_0, Me._mnuneplatvo_1})
        Me.mnudatashow.SetIndex(Me._mnudatashow_7, CType(7, Short))
        Me._mnudatashow_7.Name = "_mnudatashow_7"
        Me._mnudatashow_7.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_7.Text = "Nepl. voľno ospr."
        '
        'mnuneplatvo
        '
        '
        '_mnuneplatvo_0
        '
        Me.mnuneplatvo.SetIndex(Me._mnuneplatvo_0, CType(0, Short))
        Me._mnuneplatvo_0.Name = "_mnuneplatvo_0"
        Me._mnuneplatvo_0.Size = New System.Drawing.Size(238, 22)
        Me._mnuneplatvo_0.Text = "Nepl. voľno ospr. spolu"
        '
        '_mnuneplatvo_1
        '
        Me.mnuneplatvo.SetIndex(Me._mnuneplatvo_1, CType(1, Short))
        Me._mnuneplatvo_1.Name = "_mnuneplatvo_1"
        Me._mnuneplatvo_1.Size = New System.Drawing.Size(238, 22)
        Me._mnuneplatvo_1.Text = "Nepl. voľno ospr.  -bez dôvodu"
        '
        '_mnudatashow_8
        '
        Me.mnudatashow.SetIndex(Me._mnudatashow_8, CType(8, Short))
        Me._mnudatashow_8.Name = "_mnudatashow_8"
        Me._mnudatashow_8.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_8.Text = "Nepl. voľno neospr."
        '
        '_mnudatashow_9
        '
        Me.mnudatashow.SetIndex(Me._mnudatashow_9, CType(9, Short))
        Me._mnudatashow_9.Name = "_mnudatashow_9"
        Me._mnudatashow_9.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_9.Text = "Pracovne"
        '
        '_mnudatashow_11
        '
        Me._mnudatashow_11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnusluz_0, Me._mnusluz_1})
        Me.mnudatashow.SetIndex(Me._mnudatashow_11, CType(11, Short))
        Me._mnudatashow_11.Name = "_mnudatashow_11"
        Me._mnudatashow_11.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_11.Text = "Služobná cesta"
        '
        'mnusluz
        '
        '
        '_mnusluz_0
        '
        Me.mnusluz.SetIndex(Me._mnusluz_0, CType(0, Short))
        Me._mnusluz_0.Name = "_mnusluz_0"
        Me._mnusluz_0.Size = New System.Drawing.Size(219, 22)
        Me._mnusluz_0.Text = "Služobná cesta spolu"
        '
        '_mnusluz_1
        '
        Me.mnusluz.SetIndex(Me._mnusluz_1, CType(1, Short))
        Me._mnusluz_1.Name = "_mnusluz_1"
        Me._mnusluz_1.Size = New System.Drawing.Size(219, 22)
        Me._mnusluz_1.Text = "Služobná cesta-bez dôvodu"
        '
        '_mnudatashow_12
        '
        Me.mnudatashow.SetIndex(Me._mnudatashow_12, CType(12, Short))
        Me._mnudatashow_12.Name = "_mnudatashow_12"
        Me._mnudatashow_12.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_12.Text = "Nadčasy"
        '
        '_mnudatashow_29
        '
        Me._mnudatashow_29.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuDataShow1_11, Me._mnuDataShow1_12, Me._mnuDataShow1_13, Me._mnuDataShow1_14})
        Me.mnudatashow.SetIndex(Me._mnudatashow_29, CType(29, Short))
        Me._mnudatashow_29.Name = "_mnudatashow_29"
        Me._mnudatashow_29.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_29.Text = "Návšteva lekára "
        '
        'mnuDataShow1
        '
        '
        '_mnuDataShow1_11
        '
        Me.mnuDataShow1.SetIndex(Me._mnuDataShow1_11, CType(11, Short))
        Me._mnuDataShow1_11.Name = "_mnuDataShow1_11"
        Me._mnuDataShow1_11.Size = New System.Drawing.Size(222, 22)
        Me._mnuDataShow1_11.Text = "Návšteva lekára spolu"
        '
        '_mnuDataShow1_12
        '
        Me.mnuDataShow1.SetIndex(Me._mnuDataShow1_12, CType(12, Short))
        Me._mnuDataShow1_12.Name = "_mnuDataShow1_12"
        Me._mnuDataShow1_12.Size = New System.Drawing.Size(222, 22)
        Me._mnuDataShow1_12.Text = "Návšteva lekára PV"
        '
        '_mnuDataShow1_13
        '
        Me.mnuDataShow1.SetIndex(Me._mnuDataShow1_13, CType(13, Short))
        Me._mnuDataShow1_13.Name = "_mnuDataShow1_13"
        Me._mnuDataShow1_13.Size = New System.Drawing.Size(222, 22)
        Me._mnuDataShow1_13.Text = "Návšteva lekára NpV"
        '
        '_mnuDataShow1_14
        '
        Me.mnuDataShow1.SetIndex(Me._mnuDataShow1_14, CType(14, Short))
        Me._mnuDataShow1_14.Name = "_mnuDataShow1_14"
        Me._mnuDataShow1_14.Size = New System.Drawing.Size(222, 22)
        Me._mnuDataShow1_14.Text = "Návšteva lekára tehotenstvo"
        '
        '_mnudatashow_30
        '
        Me._mnudatashow_30.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuDataShow2_15, Me._mnuDataShow2_16, Me._mnuDataShow2_17, Me._mnuDataShow2_18, Me._mnuDataShow2_19, Me._mnuDataShow2_20, Me._mnuDataShow2_21})
        Me.mnudatashow.SetIndex(Me._mnudatashow_30, CType(30, Short))
        Me._mnudatashow_30.Name = "_mnudatashow_30"
        Me._mnudatashow_30.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_30.Text = "Sprevádzanie"
        '
        'mnuDataShow2
        '
        '
        '_mnuDataShow2_15
        '
        Me.mnuDataShow2.SetIndex(Me._mnuDataShow2_15, CType(15, Short))
        Me._mnuDataShow2_15.Name = "_mnuDataShow2_15"
        Me._mnuDataShow2_15.Size = New System.Drawing.Size(200, 22)
        Me._mnuDataShow2_15.Text = "Sprevádzanie spolu"
        '
        '_mnuDataShow2_16
        '
        Me.mnuDataShow2.SetIndex(Me._mnuDataShow2_16, CType(16, Short))
        Me._mnuDataShow2_16.Name = "_mnuDataShow2_16"
        Me._mnuDataShow2_16.Size = New System.Drawing.Size(200, 22)
        Me._mnuDataShow2_16.Text = "Sprevádzanie RP spolu"
        '
        '_mnuDataShow2_17
        '
        Me.mnuDataShow2.SetIndex(Me._mnuDataShow2_17, CType(17, Short))
        Me._mnuDataShow2_17.Name = "_mnuDataShow2_17"
        Me._mnuDataShow2_17.Size = New System.Drawing.Size(200, 22)
        Me._mnuDataShow2_17.Text = "Sprevádzanie RP-PV"
        '
        '_mnuDataShow2_18
        '
        Me.mnuDataShow2.SetIndex(Me._mnuDataShow2_18, CType(18, Short))
        Me._mnuDataShow2_18.Name = "_mnuDataShow2_18"
        Me._mnuDataShow2_18.Size = New System.Drawing.Size(200, 22)
        Me._mnuDataShow2_18.Text = "Sprevádzanie RP-NpV"
        '
        '_mnuDataShow2_19
        '
        Me.mnuDataShow2.SetIndex(Me._mnuDataShow2_19, CType(19, Short))
        Me._mnuDataShow2_19.Name = "_mnuDataShow2_19"
        Me._mnuDataShow2_19.Size = New System.Drawing.Size(200, 22)
        Me._mnuDataShow2_19.Text = "Sprevádzanie ZPD spolu"
        '
        '_mnuDataShow2_20
        '
        Me.mnuDataShow2.SetIndex(Me._mnuDataShow2_20, CType(20, Short))
        Me._mnuDataShow2_20.Name = "_mnuDataShow2_20"
        Me._mnuDataShow2_20.Size = New System.Drawing.Size(200, 22)
        Me._mnuDataShow2_20.Text = "Sprevádzanie ZPD-PV"
        '
        '_mnuDataShow2_21
        '
        Me.mnuDataShow2.SetIndex(Me._mnuDataShow2_21, CType(21, Short))
        Me._mnuDataShow2_21.Name = "_mnuDataShow2_21"
        Me._mnuDataShow2_21.Size = New System.Drawing.Size(200, 22)
        Me._mnuDataShow2_21.Text = "Sprevádzanie ZPD-NpV"
        '
        '_mnudatashow_32
        '
        Me.mnudatashow.SetIndex(Me._mnudatashow_32, CType(32, Short))
        Me._mnudatashow_32.Name = "_mnudatashow_32"
        Me._mnudatashow_32.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_32.Text = "Materská dovolenka"
        '
        '_mnudatashow_33
        '
        Me._mnudatashow_33.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnupoh__1, Me._mnupoh__2, Me._mnupoh__3})
        Me.mnudatashow.SetIndex(Me._mnudatashow_33, CType(33, Short))
        Me._mnudatashow_33.Name = "_mnudatashow_33"
        Me._mnudatashow_33.Size = New System.Drawing.Size(184, 22)
        Me._mnudatashow_33.Text = "Pohotovosť"
        '
        'mnupoh_
        '
        '
        '_mnupoh__1
        '
        Me.mnupoh_.SetIndex(Me._mnupoh__1, CType(1, Short))
        Me._mnupoh__1.Name = "_mnupoh__1"
        Me._mnupoh__1.Size = New System.Drawing.Size(212, 22)
        Me._mnupoh__1.Text = "Pohotovosť spolu"
        '
        '_mnupoh__2
        '
        Me.mnupoh_.SetIndex(Me._mnupoh__2, CType(2, Short))
        Me._mnupoh__2.Name = "_mnupoh__2"
        Me._mnupoh__2.Size = New System.Drawing.Size(212, 22)
        Me._mnupoh__2.Text = "Pohotovosť na pracovisku"
        '
        '_mnupoh__3
        '
        Me.mnupoh_.SetIndex(Me._mnupoh__3, CType(3, Short))
        Me._mnupoh__3.Name = "_mnupoh__3"
        Me._mnupoh__3.Size = New System.Drawing.Size(212, 22)
        Me._mnupoh__3.Text = "Pohotovosť doma"
        '
        'mnuBar15
        '
        Me.mnuBar15.Name = "mnuBar15"
        Me.mnuBar15.Size = New System.Drawing.Size(206, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOneskPrichod, Me.mnuSkorydchodPrest, Me.mnuOneskPrichodPrest})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem1.Text = "Oneskorený príchod"
        '
        'mnuOneskPrichod
        '
        Me.mnuOneskPrichod.Name = "mnuOneskPrichod"
        Me.mnuOneskPrichod.Size = New System.Drawing.Size(242, 22)
        Me.mnuOneskPrichod.Text = "Oneskorený príchod do práce"
        '
        'mnuSkorydchodPrest
        '
        Me.mnuSkorydchodPrest.Name = "mnuSkorydchodPrest"
        Me.mnuSkorydchodPrest.Size = New System.Drawing.Size(242, 22)
        Me.mnuSkorydchodPrest.Text = "Skorý odchod na prestávku"
        '
        'mnuOneskPrichodPrest
        '
        Me.mnuOneskPrichodPrest.Name = "mnuOneskPrichodPrest"
        Me.mnuOneskPrichodPrest.Size = New System.Drawing.Size(242, 22)
        Me.mnuOneskPrichodPrest.Text = "Oneskorený príchod z prestávky"
        '
        'mnubart
        '
        Me.mnubart.Name = "mnubart"
        Me.mnubart.Size = New System.Drawing.Size(206, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufondodprac, Me.mnufondneodprac, Me.mnufondnaviac})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem2.Text = "Fond pracovného času "
        '
        'mnufondodprac
        '
        Me.mnufondodprac.Name = "mnufondodprac"
        Me.mnufondodprac.Size = New System.Drawing.Size(279, 22)
        Me.mnufondodprac.Text = "Pracovníci s odpracovaným fondom"
        '
        'mnufondneodprac
        '
        Me.mnufondneodprac.Name = "mnufondneodprac"
        Me.mnufondneodprac.Size = New System.Drawing.Size(279, 22)
        Me.mnufondneodprac.Text = "Pracovníci s neodpracovaným fondom"
        '
        'mnufondnaviac
        '
        Me.mnufondnaviac.Name = "mnufondnaviac"
        Me.mnufondnaviac.Size = New System.Drawing.Size(279, 22)
        Me.mnufondnaviac.Text = "Pracovníci s  fondom naviac"
        '
        'mnuzmeny
        '
        Me.mnuzmeny.Name = "mnuzmeny"
        Me.mnuzmeny.Size = New System.Drawing.Size(209, 22)
        Me.mnuzmeny.Text = "Prevedené opravy "
        '
        '_mnuOptions_2
        '
        Me._mnuOptions_2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSPort, Me.mnuBar4, Me.mnunayovfirmy, Me.mnunast, Me.mnuGroup, Me.mnuUdaje, Me.mnuDovodOchodu, Me.mnuDisplej, Me.mnuAlarm, Me.mnuFirmName, Me.mnusheslom, Me.mnuLastfile, Me.mnuzobrazovat, Me.mnudoplnpootvoreni, Me.mnuZviacerych, Me.mnuTouch, Me.mnuAutom, Me.mnuPrenos_odpr_casu, Me.mnuOnLine, Me.mnuOffline, Me.mnuOnLineOkno, Me.mnuJazyk, Me.mnuheslo, Me.mnuzmenitheslo, Me.mnunazvycit, Me.mnuexportpam})
        Me._mnuOptions_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.mnuOptions.SetIndex(Me._mnuOptions_2, CType(2, Short))
        Me._mnuOptions_2.Name = "_mnuOptions_2"
        Me._mnuOptions_2.Size = New System.Drawing.Size(77, 20)
        Me._mnuOptions_2.Text = "&Nastavenie"
        Me._mnuOptions_2.Visible = False
        '
        'mnuSPort
        '
        Me.mnuSPort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCom_1, Me._mnuCom_2, Me._mnuCom_3, Me._mnuCom_4, Me._mnuCom_5, Me._mnuCom_6, Me._mnuCom_7, Me._mnuCom_8, Me._mnuCom_9, Me._mnuCom_10, Me._mnuCom_100, Me.mnunastserver})
        Me.mnuSPort.Name = "mnuSPort"
        Me.mnuSPort.Size = New System.Drawing.Size(337, 22)
        Me.mnuSPort.Text = "Použitý port"
        '
        'mnuCom
        '
        '
        '_mnuCom_1
        '
        Me.mnuCom.SetIndex(Me._mnuCom_1, CType(1, Short))
        Me._mnuCom_1.Name = "_mnuCom_1"
        Me._mnuCom_1.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_1.Text = "COM &1"
        '
        '_mnuCom_2
        '
        Me.mnuCom.SetIndex(Me._mnuCom_2, CType(2, Short))
        Me._mnuCom_2.Name = "_mnuCom_2"
        Me._mnuCom_2.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_2.Text = "COM &2"
        '
        '_mnuCom_3
        '
        Me.mnuCom.SetIndex(Me._mnuCom_3, CType(3, Short))
        Me._mnuCom_3.Name = "_mnuCom_3"
        Me._mnuCom_3.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_3.Text = "COM &3"
        '
        '_mnuCom_4
        '
        Me.mnuCom.SetIndex(Me._mnuCom_4, CType(4, Short))
        Me._mnuCom_4.Name = "_mnuCom_4"
        Me._mnuCom_4.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_4.Text = "COM &4"
        '
        '_mnuCom_5
        '
        Me.mnuCom.SetIndex(Me._mnuCom_5, CType(5, Short))
        Me._mnuCom_5.Name = "_mnuCom_5"
        Me._mnuCom_5.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_5.Text = "COM &5"
        '
        '_mnuCom_6
        '
        Me.mnuCom.SetIndex(Me._mnuCom_6, CType(6, Short))
        Me._mnuCom_6.Name = "_mnuCom_6"
        Me._mnuCom_6.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_6.Text = "COM &6"
        '
        '_mnuCom_7
        '
        Me.mnuCom.SetIndex(Me._mnuCom_7, CType(7, Short))
        Me._mnuCom_7.Name = "_mnuCom_7"
        Me._mnuCom_7.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_7.Text = "COM &7"
        '
        '_mnuCom_8
        '
        Me.mnuCom.SetIndex(Me._mnuCom_8, CType(8, Short))
        Me._mnuCom_8.Name = "_mnuCom_8"
        Me._mnuCom_8.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_8.Text = "COM &8"
        '
        '_mnuCom_9
        '
        Me.mnuCom.SetIndex(Me._mnuCom_9, CType(9, Short))
        Me._mnuCom_9.Name = "_mnuCom_9"
        Me._mnuCom_9.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_9.Text = "COM &9"
        '
        '_mnuCom_10
        '
        Me.mnuCom.SetIndex(Me._mnuCom_10, CType(10, Short))
        Me._mnuCom_10.Name = "_mnuCom_10"
        Me._mnuCom_10.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_10.Text = "COM 1&0"
        '
        '_mnuCom_100
        '
        Me.mnuCom.SetIndex(Me._mnuCom_100, CType(100, Short))
        Me._mnuCom_100.Name = "_mnuCom_100"
        Me._mnuCom_100.Size = New System.Drawing.Size(181, 22)
        Me._mnuCom_100.Text = "ClientComm"
        '
        'mnunastserver
        '
        Me.mnunastserver.Name = "mnunastserver"
        Me.mnunastserver.Size = New System.Drawing.Size(181, 22)
        Me.mnunastserver.Text = "Nastavenie servera..."
        '
        'mnuBar4
        '
        Me.mnuBar4.Name = "mnuBar4"
        Me.mnuBar4.Size = New System.Drawing.Size(334, 6)
        '
        'mnunayovfirmy
        '
        Me.mnunayovfirmy.Name = "mnunayovfirmy"
        Me.mnunayovfirmy.Size = New System.Drawing.Size(337, 22)
        Me.mnunayovfirmy.Text = "Názov firmy..."
        '
        'mnunast
        '
        Me.mnunast.Name = "mnunast"
        Me.mnunast.Size = New System.Drawing.Size(337, 22)
        Me.mnunast.Text = "Nastavenie prac. úv."
        '
        'mnuGroup
        '
        Me.mnuGroup.Name = "mnuGroup"
        Me.mnuGroup.Size = New System.Drawing.Size(337, 22)
        Me.mnuGroup.Text = "Oddelenia..."
        '
        'mnuUdaje
        '
        Me.mnuUdaje.Name = "mnuUdaje"
        Me.mnuUdaje.Size = New System.Drawing.Size(337, 22)
        Me.mnuUdaje.Text = "&Osobné údaje..."
        '
        'mnuDovodOchodu
        '
        Me.mnuDovodOchodu.Name = "mnuDovodOchodu"
        Me.mnuDovodOchodu.Size = New System.Drawing.Size(337, 22)
        Me.mnuDovodOchodu.Text = "Nastavenie dôvodov odchodu..."
        '
        'mnuDisplej
        '
        Me.mnuDisplej.Name = "mnuDisplej"
        Me.mnuDisplej.Size = New System.Drawing.Size(337, 22)
        Me.mnuDisplej.Text = "D&isplej..."
        '
        'mnuAlarm
        '
        Me.mnuAlarm.Name = "mnuAlarm"
        Me.mnuAlarm.Size = New System.Drawing.Size(337, 22)
        Me.mnuAlarm.Text = "&Prístupy..."
        '
        'mnuFirmName
        '
        Me.mnuFirmName.Name = "mnuFirmName"
        Me.mnuFirmName.Size = New System.Drawing.Size(337, 22)
        Me.mnuFirmName.Text = "Meno firmy..."
        Me.mnuFirmName.Visible = False
        '
        'mnusheslom
        '
        Me.mnusheslom.Name = "mnusheslom"
        Me.mnusheslom.Size = New System.Drawing.Size(337, 22)
        Me.mnusheslom.Text = "Otvorit s heslom "
        '
        'mnuLastfile
        '
        Me.mnuLastfile.Name = "mnuLastfile"
        Me.mnuLastfile.Size = New System.Drawing.Size(337, 22)
        Me.mnuLastfile.Text = "Otvoriť posledný súbor"
        '
        'mnuzobrazovat
        '
        Me.mnuzobrazovat.Name = "mnuzobrazovat"
        Me.mnuzobrazovat.Size = New System.Drawing.Size(337, 22)
        Me.mnuzobrazovat.Text = "Zobrazovať mená a kódy"
        '
        'mnudoplnpootvoreni
        '
        Me.mnudoplnpootvoreni.Name = "mnudoplnpootvoreni"
        Me.mnudoplnpootvoreni.Size = New System.Drawing.Size(337, 22)
        Me.mnudoplnpootvoreni.Text = "Doplniť údaje po otvorení programu"
        Me.mnudoplnpootvoreni.Visible = False
        '
        'mnuZviacerych
        '
        Me.mnuZviacerych.Name = "mnuZviacerych"
        Me.mnuZviacerych.Size = New System.Drawing.Size(337, 22)
        Me.mnuZviacerych.Text = "Dopĺňať údaje z viacerých dochádzkomerov"
        Me.mnuZviacerych.Visible = False
        '
        'mnuTouch
        '
        Me.mnuTouch.Name = "mnuTouch"
        Me.mnuTouch.Size = New System.Drawing.Size(337, 22)
        Me.mnuTouch.Text = "Terminál TOUCH"
        '
        'mnuAutom
        '
        Me.mnuAutom.Name = "mnuAutom"
        Me.mnuAutom.Size = New System.Drawing.Size(337, 22)
        Me.mnuAutom.Text = "Automatické spustenie a dopĺňanie údajov..."
        Me.mnuAutom.Visible = False
        '
        'mnuPrenos_odpr_casu
        '
        Me.mnuPrenos_odpr_casu.Name = "mnuPrenos_odpr_casu"
        Me.mnuPrenos_odpr_casu.Size = New System.Drawing.Size(337, 22)
        Me.mnuPrenos_odpr_casu.Text = "&Prenos odpracovaného času do dochádzkomera..."
        '
        'mnuOnLine
        '
        Me.mnuOnLine.Name = "mnuOnLine"
        Me.mnuOnLine.Size = New System.Drawing.Size(337, 22)
        Me.mnuOnLine.Text = "P&ripojiť"
        '
        'mnuOffline
        '
        Me.mnuOffline.Name = "mnuOffline"
        Me.mnuOffline.Size = New System.Drawing.Size(337, 22)
        Me.mnuOffline.Text = "Odpojiť"
        Me.mnuOffline.Visible = False
        '
        'mnuOnLineOkno
        '
        Me.mnuOnLineOkno.Name = "mnuOnLineOkno"
        Me.mnuOnLineOkno.Size = New System.Drawing.Size(337, 22)
        Me.mnuOnLineOkno.Text = "OnLine okno..."
        '
        'mnuJazyk
        '
        Me.mnuJazyk.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuslov, Me.mnucesky, Me.mnuanglicky, Me.mnuNemecký, Me.mnuFrancúzsky, Me.mnuMaďarský, Me.mnuTalianský, Me.mnuŠpanielsky, Me.mnuHolanský, Me.mnuDánsky, Me.mnuŠvédsky, Me.mnuFínsky})
        Me.mnuJazyk.Name = "mnuJazyk"
        Me.mnuJazyk.Size = New System.Drawing.Size(337, 22)
        Me.mnuJazyk.Text = "Výber jazyka"
        '
        'mnuslov
        '
        Me.mnuslov.Name = "mnuslov"
        Me.mnuslov.Size = New System.Drawing.Size(132, 22)
        Me.mnuslov.Text = "Slovenský"
        '
        'mnucesky
        '
        Me.mnucesky.Name = "mnucesky"
        Me.mnucesky.Size = New System.Drawing.Size(132, 22)
        Me.mnucesky.Text = "Český"
        '
        'mnuanglicky
        '
        Me.mnuanglicky.Name = "mnuanglicky"
        Me.mnuanglicky.Size = New System.Drawing.Size(132, 22)
        Me.mnuanglicky.Text = "Anglický"
        '
        'mnuNemecký
        '
        Me.mnuNemecký.Name = "mnuNemecký"
        Me.mnuNemecký.Size = New System.Drawing.Size(132, 22)
        Me.mnuNemecký.Text = "Nemecký"
        '
        'mnuFrancúzsky
        '
        Me.mnuFrancúzsky.Name = "mnuFrancúzsky"
        Me.mnuFrancúzsky.Size = New System.Drawing.Size(132, 22)
        Me.mnuFrancúzsky.Text = "Francúzsky"
        '
        'mnuMaďarský
        '
        Me.mnuMaďarský.Name = "mnuMaďarský"
        Me.mnuMaďarský.Size = New System.Drawing.Size(132, 22)
        Me.mnuMaďarský.Text = "Maďarský"
        '
        'mnuTalianský
        '
        Me.mnuTalianský.Name = "mnuTalianský"
        Me.mnuTalianský.Size = New System.Drawing.Size(132, 22)
        Me.mnuTalianský.Text = "Talianský"
        '
        'mnuŠpanielsky
        '
        Me.mnuŠpanielsky.Name = "mnuŠpanielsky"
        Me.mnuŠpanielsky.Size = New System.Drawing.Size(132, 22)
        Me.mnuŠpanielsky.Text = "Španielsky"
        '
        'mnuHolanský
        '
        Me.mnuHolanský.Name = "mnuHolanský"
        Me.mnuHolanský.Size = New System.Drawing.Size(132, 22)
        Me.mnuHolanský.Text = "Holanský"
        '
        'mnuDánsky
        '
        Me.mnuDánsky.Name = "mnuDánsky"
        Me.mnuDánsky.Size = New System.Drawing.Size(132, 22)
        Me.mnuDánsky.Text = "Dánsky"
        '
        'mnuŠvédsky
        '
        Me.mnuŠvédsky.Name = "mnuŠvédsky"
        Me.mnuŠvédsky.Size = New System.Drawing.Size(132, 22)
        Me.mnuŠvédsky.Text = "Švédsky"
        '
        'mnuFínsky
        '
        Me.mnuFínsky.Name = "mnuFínsky"
        Me.mnuFínsky.Size = New System.Drawing.Size(132, 22)
        Me.mnuFínsky.Text = "Fínsky"
        '
        'mnuheslo
        '
        Me.mnuheslo.Name = "mnuheslo"
        Me.mnuheslo.Size = New System.Drawing.Size(337, 22)
        Me.mnuheslo.Text = "Použivatelia..."
        '
        'mnuzmenitheslo
        '
        Me.mnuzmenitheslo.Name = "mnuzmenitheslo"
        Me.mnuzmenitheslo.Size = New System.Drawing.Size(337, 22)
        Me.mnuzmenitheslo.Text = "Zmeniť heslo..."
        '
        'mnunazvycit
        '
        Me.mnunazvycit.Name = "mnunazvycit"
        Me.mnunazvycit.Size = New System.Drawing.Size(337, 22)
        Me.mnunazvycit.Text = "Názvy čítačiek"
        '
        'mnuexportpam
        '
        Me.mnuexportpam.Name = "mnuexportpam"
        Me.mnuexportpam.Size = New System.Drawing.Size(337, 22)
        Me.mnuexportpam.Text = "Pre export do PaM"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpmain, Me.mnuOprograme, Me.mnuverziapristroja, Me.mnulicencia, Me.mnusysinfo})
        Me.mnuHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(57, 20)
        Me.mnuHelp.Text = "&Pomoc"
        '
        'mnuHelpmain
        '
        Me.mnuHelpmain.Name = "mnuHelpmain"
        Me.mnuHelpmain.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpmain.Size = New System.Drawing.Size(193, 22)
        Me.mnuHelpmain.Text = "Návod k &programu"
        '
        'mnuOprograme
        '
        Me.mnuOprograme.Name = "mnuOprograme"
        Me.mnuOprograme.Size = New System.Drawing.Size(193, 22)
        Me.mnuOprograme.Text = "&O programe"
        '
        'mnuverziapristroja
        '
        Me.mnuverziapristroja.Name = "mnuverziapristroja"
        Me.mnuverziapristroja.Size = New System.Drawing.Size(193, 22)
        Me.mnuverziapristroja.Text = "Verzia prístroja"
        '
        'mnulicencia
        '
        Me.mnulicencia.Name = "mnulicencia"
        Me.mnulicencia.Size = New System.Drawing.Size(193, 22)
        Me.mnulicencia.Text = "Licenčné podmienky"
        '
        'mnusysinfo
        '
        Me.mnusysinfo.Name = "mnusysinfo"
        Me.mnusysinfo.Size = New System.Drawing.Size(193, 22)
        Me.mnusysinfo.Text = "Informácia o počitači"
        '
        'mnuvypis
        '
        Me.mnuvypis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuchyba, Me.mnubartt, Me.mnuclose1})
        Me.mnuvypis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.mnuvypis.Name = "mnuvypis"
        Me.mnuvypis.Size = New System.Drawing.Size(72, 20)
        Me.mnuvypis.Text = "mnuVypis"
        Me.mnuvypis.Visible = False
        '
        'mnuchyba
        '
        Me.mnuchyba.Name = "mnuchyba"
        Me.mnuchyba.Size = New System.Drawing.Size(127, 22)
        Me.mnuchyba.Text = "Bez chyby"
        '
        'mnubartt
        '
        Me.mnubartt.Name = "mnubartt"
        Me.mnubartt.Size = New System.Drawing.Size(124, 6)
        '
        'mnuclose1
        '
        Me.mnuclose1.Name = "mnuclose1"
        Me.mnuclose1.Size = New System.Drawing.Size(127, 22)
        Me.mnuclose1.Text = "zavriet"
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Info
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(-336, -20)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(798, 37)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture2.TabIndex = 54
        Me.Picture2.TabStop = False
        Me.Picture2.Visible = False
        '
        'File1
        '
        Me.File1.BackColor = System.Drawing.SystemColors.Window
        Me.File1.Cursor = System.Windows.Forms.Cursors.Default
        Me.File1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.File1.FormattingEnabled = True
        Me.File1.Location = New System.Drawing.Point(480, 368)
        Me.File1.Name = "File1"
        Me.File1.Pattern = "*.*"
        Me.File1.Size = New System.Drawing.Size(81, 56)
        Me.File1.TabIndex = 52
        Me.File1.Visible = False
        '
        'kontr_otvorenia
        '
        Me.kontr_otvorenia.Interval = 32000
        '
        'Vzajomny_client
        '
        Me.Vzajomny_client.Enabled = True
        Me.Vzajomny_client.Location = New System.Drawing.Point(384, 328)
        Me.Vzajomny_client.Name = "Vzajomny_client"
        Me.Vzajomny_client.OcxState = CType(resources.GetObject("Vzajomny_client.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Vzajomny_client.Size = New System.Drawing.Size(28, 28)
        Me.Vzajomny_client.TabIndex = 56
        '
        'Vzajomny_Server
        '
        Me.Vzajomny_Server.Enabled = True
        Me.Vzajomny_Server.Location = New System.Drawing.Point(384, 280)
        Me.Vzajomny_Server.Name = "Vzajomny_Server"
        Me.Vzajomny_Server.OcxState = CType(resources.GetObject("Vzajomny_Server.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Vzajomny_Server.Size = New System.Drawing.Size(28, 28)
        Me.Vzajomny_Server.TabIndex = 57
        '
        'MSFlexGrid1
        '
        Me.MSFlexGrid1.Location = New System.Drawing.Point(328, 320)
        Me.MSFlexGrid1.Name = "MSFlexGrid1"
        Me.MSFlexGrid1.OcxState = CType(resources.GetObject("MSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSFlexGrid1.Size = New System.Drawing.Size(17, 33)
        Me.MSFlexGrid1.TabIndex = 47
        Me.MSFlexGrid1.Visible = False
        '
        'Kontr
        '
        Me.Kontr.Enabled = True
        Me.Kontr.Interval = 30000
        '
        'CommonDialog1Open
        '
        Me.CommonDialog1Open.DefaultExt = "*.lng"
        Me.CommonDialog1Open.Filter = "Súbory s jazykmi (*.lng)|*.lng|Všetky súbory (*.*)|*.*"
        Me.CommonDialog1Open.Title = "Nastavenie jazykov"
        '
        'nastavja
        '
        Me.nastavja.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.nastavja.Cursor = System.Windows.Forms.Cursors.Default
        Me.nastavja.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nastavja.Location = New System.Drawing.Point(112, 152)
        Me.nastavja.Name = "nastavja"
        Me.nastavja.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nastavja.Size = New System.Drawing.Size(121, 17)
        Me.nastavja.TabIndex = 27
        Me.nastavja.Text = "Command1"
        Me.nastavja.UseVisualStyleBackColor = False
        Me.nastavja.Visible = False
        '
        'fraDoch
        '
        Me.fraDoch.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.fraDoch.Controls.Add(Me.ScrollBoxX3)
        Me.fraDoch.Controls.Add(Me.ScrollBoxX4)
        Me.fraDoch.Controls.Add(Me.Picture2)
        Me.fraDoch.Controls.Add(Me._cmdFull_1)
        Me.fraDoch.Controls.Add(Me.Toolbar1)
        Me.fraDoch.Controls.Add(Me._cmdFull_0)
        Me.fraDoch.Controls.Add(Me.cmdCloseDoch)
        Me.fraDoch.Controls.Add(Me.Toolbar2)
        Me.fraDoch.Controls.Add(Me.Label5)
        Me.fraDoch.Controls.Add(Me.lblDoch)
        Me.fraDoch.Controls.Add(Me.ShapeContainer1)
        Me.fraDoch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDoch.Location = New System.Drawing.Point(334, 52)
        Me.fraDoch.Name = "fraDoch"
        Me.fraDoch.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDoch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDoch.Size = New System.Drawing.Size(433, 209)
        Me.fraDoch.TabIndex = 7
        Me.fraDoch.TabStop = False
        '
        'ScrollBoxX3
        '
        Me.ScrollBoxX3.Controls.Add(Me._cmdHore1_0)
        Me.ScrollBoxX3.Controls.Add(Me._cmdHore1_1)
        Me.ScrollBoxX3.Controls.Add(Me.dbgSumar)
        Me.ScrollBoxX3.Location = New System.Drawing.Point(8, 144)
        Me.ScrollBoxX3.Name = "ScrollBoxX3"
        Me.ScrollBoxX3.OcxState = CType(resources.GetObject("ScrollBoxX3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX3.Size = New System.Drawing.Size(297, 57)
        Me.ScrollBoxX3.TabIndex = 35
        '
        '_cmdHore1_0
        '
        Me._cmdHore1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdHore1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHore1_0.Enabled = False
        Me._cmdHore1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHore1.SetIndex(Me._cmdHore1_0, CType(0, Short))
        Me._cmdHore1_0.Location = New System.Drawing.Point(3, 24)
        Me._cmdHore1_0.Name = "_cmdHore1_0"
        Me._cmdHore1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHore1_0.Size = New System.Drawing.Size(25, 16)
        Me._cmdHore1_0.TabIndex = 45
        Me._cmdHore1_0.Text = "v"
        Me._cmdHore1_0.UseVisualStyleBackColor = False
        '
        '_cmdHore1_1
        '
        Me._cmdHore1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdHore1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHore1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHore1.SetIndex(Me._cmdHore1_1, CType(1, Short))
        Me._cmdHore1_1.Location = New System.Drawing.Point(3, 7)
        Me._cmdHore1_1.Name = "_cmdHore1_1"
        Me._cmdHore1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHore1_1.Size = New System.Drawing.Size(25, 16)
        Me._cmdHore1_1.TabIndex = 44
        Me._cmdHore1_1.Text = "^"
        Me._cmdHore1_1.UseVisualStyleBackColor = False
        '
        'dbgSumar
        '
        Me.dbgSumar.Location = New System.Drawing.Point(0, 0)
        Me.dbgSumar.Name = "dbgSumar"
        Me.dbgSumar.OcxState = CType(resources.GetObject("dbgSumar.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dbgSumar.Size = New System.Drawing.Size(295, 55)
        Me.dbgSumar.TabIndex = 36
        '
        'ScrollBoxX4
        '
        Me.ScrollBoxX4.Controls.Add(Me.TextFix1)
        Me.ScrollBoxX4.Controls.Add(Me.Combo2)
        Me.ScrollBoxX4.Controls.Add(Me.Pocet1)
        Me.ScrollBoxX4.Controls.Add(Me.Textt1)
        Me.ScrollBoxX4.Controls.Add(Me.combo4)
        Me.ScrollBoxX4.Controls.Add(Me.combo1)
        Me.ScrollBoxX4.Controls.Add(Me.UserControl11)
        Me.ScrollBoxX4.Controls.Add(Me.Combo3)
        Me.ScrollBoxX4.Controls.Add(Me.dbgDoch)
        Me.ScrollBoxX4.Location = New System.Drawing.Point(10, 72)
        Me.ScrollBoxX4.Name = "ScrollBoxX4"
        Me.ScrollBoxX4.OcxState = CType(resources.GetObject("ScrollBoxX4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX4.Size = New System.Drawing.Size(289, 65)
        Me.ScrollBoxX4.TabIndex = 37
        '
        'TextFix1
        '
        Me.TextFix1.AcceptsReturn = True
        Me.TextFix1.BackColor = System.Drawing.SystemColors.Window
        Me.TextFix1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextFix1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextFix1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFix1.Location = New System.Drawing.Point(216, 24)
        Me.TextFix1.MaxLength = 0
        Me.TextFix1.Name = "TextFix1"
        Me.TextFix1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFix1.Size = New System.Drawing.Size(41, 13)
        Me.TextFix1.TabIndex = 43
        Me.TextFix1.Text = "  :  "
        Me.TextFix1.Visible = False
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.SystemColors.Window
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.Items.AddRange(New Object() {"Sviatok", "Dovolenka", "PN", "OČR", "NV", "NVO", "NVN", "SC", "Iné náhrady", "Návš. lek."})
        Me.Combo2.Location = New System.Drawing.Point(136, 0)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Size = New System.Drawing.Size(65, 21)
        Me.Combo2.TabIndex = 42
        Me.Combo2.Text = "Combo2"
        Me.Combo2.Visible = False
        '
        'Pocet1
        '
        Me.Pocet1.AcceptsReturn = True
        Me.Pocet1.BackColor = System.Drawing.SystemColors.Window
        Me.Pocet1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Pocet1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Pocet1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pocet1.Location = New System.Drawing.Point(0, 16)
        Me.Pocet1.MaxLength = 0
        Me.Pocet1.Name = "Pocet1"
        Me.Pocet1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pocet1.Size = New System.Drawing.Size(41, 13)
        Me.Pocet1.TabIndex = 40
        Me.Pocet1.Text = "Pocet1"
        Me.Pocet1.Visible = False
        '
        'Textt1
        '
        Me.Textt1.AcceptsReturn = True
        Me.Textt1.BackColor = System.Drawing.SystemColors.Window
        Me.Textt1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Textt1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textt1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textt1.Location = New System.Drawing.Point(208, 0)
        Me.Textt1.MaxLength = 0
        Me.Textt1.Name = "Textt1"
        Me.Textt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textt1.Size = New System.Drawing.Size(49, 13)
        Me.Textt1.TabIndex = 39
        Me.Textt1.Text = "Text1"
        Me.Textt1.Visible = False
        '
        'combo4
        '
        Me.combo4.Location = New System.Drawing.Point(200, 94)
        Me.combo4.Name = "combo4"
        Me.combo4.Size = New System.Drawing.Size(32, 21)
        Me.combo4.TabIndex = 50
        Me.combo4.UserControl = ""
        Me.combo4.Visible = False
        '
        'combo1
        '
        Me.combo1.Location = New System.Drawing.Point(58, 82)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(32, 21)
        Me.combo1.TabIndex = 48
        Me.combo1.UserControl = ""
        Me.combo1.Visible = False
        '
        'UserControl11
        '
        Me.UserControl11.Location = New System.Drawing.Point(16, 114)
        Me.UserControl11.Name = "UserControl11"
        Me.UserControl11.Size = New System.Drawing.Size(32, 21)
        Me.UserControl11.TabIndex = 49
        Me.UserControl11.UserControl = ""
        Me.UserControl11.Visible = False
    End Sub

End Class
