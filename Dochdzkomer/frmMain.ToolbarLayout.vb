Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me._tbToolbar_Button17.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button17.Tag = "Dna"
        Me._tbToolbar_Button17.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button17.ToolTipText = "Dochádzka dňa"
        Me._tbToolbar_Button18.AutoSize = False
        Me._tbToolbar_Button18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button18.Enabled = False
        Me._tbToolbar_Button18.Image = CType(resources.GetObject("_tbToolbar_Button18.Image"), System.Drawing.Image)
        Me._tbToolbar_Button18.Name = "_tbToolbar_Button18"
        Me._tbToolbar_Button18.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button18.Tag = "Pritomny"
        Me._tbToolbar_Button18.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button18.ToolTipText = "Prítomný"
        Me._tbToolbar_Button19.AutoSize = False
        Me._tbToolbar_Button19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button19.Enabled = False
        Me._tbToolbar_Button19.Image = CType(resources.GetObject("_tbToolbar_Button19.Image"), System.Drawing.Image)
        Me._tbToolbar_Button19.Name = "_tbToolbar_Button19"
        Me._tbToolbar_Button19.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button19.Tag = "Nepritomny"
        Me._tbToolbar_Button19.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button19.ToolTipText = "Nepritomný"
        Me._tbToolbar_Button20.AutoSize = False
        Me._tbToolbar_Button20.Name = "_tbToolbar_Button20"
        Me._tbToolbar_Button20.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button21.AutoSize = False
        Me._tbToolbar_Button21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button21.Enabled = False
        Me._tbToolbar_Button21.Image = CType(resources.GetObject("_tbToolbar_Button21.Image"), System.Drawing.Image)
        Me._tbToolbar_Button21.Name = "_tbToolbar_Button21"
        Me._tbToolbar_Button21.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button21.Tag = "Odelenia"
        Me._tbToolbar_Button21.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button21.ToolTipText = "Oddelenia"
        Me._tbToolbar_Button22.AutoSize = False
        Me._tbToolbar_Button22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button22.Enabled = False
        Me._tbToolbar_Button22.Image = CType(resources.GetObject("_tbToolbar_Button22.Image"), System.Drawing.Image)
        Me._tbToolbar_Button22.Name = "_tbToolbar_Button22"
        Me._tbToolbar_Button22.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button22.Tag = "Udaje"
        Me._tbToolbar_Button22.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button22.ToolTipText = "Osobné údaje"
        Me._tbToolbar_Button23.AutoSize = False
        Me._tbToolbar_Button23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button23.Enabled = False
        Me._tbToolbar_Button23.Image = CType(resources.GetObject("_tbToolbar_Button23.Image"), System.Drawing.Image)
        Me._tbToolbar_Button23.Name = "_tbToolbar_Button23"
        Me._tbToolbar_Button23.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button23.Tag = "Nastavenia"
        Me._tbToolbar_Button23.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button23.ToolTipText = "Nastavenia pracovného úväzku"
        Me._tbToolbar_Button24.AutoSize = False
        Me._tbToolbar_Button24.Name = "_tbToolbar_Button24"
        Me._tbToolbar_Button24.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button25.AutoSize = False
        Me._tbToolbar_Button25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button25.Enabled = False
        Me._tbToolbar_Button25.Image = CType(resources.GetObject("_tbToolbar_Button25.Image"), System.Drawing.Image)
        Me._tbToolbar_Button25.Name = "_tbToolbar_Button25"
        Me._tbToolbar_Button25.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button25.Tag = "Historia"
        Me._tbToolbar_Button25.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button25.ToolTipText = "História"
        Me._tbToolbar_Button26.AutoSize = False
        Me._tbToolbar_Button26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button26.Enabled = False
        Me._tbToolbar_Button26.Image = CType(resources.GetObject("_tbToolbar_Button26.Image"), System.Drawing.Image)
        Me._tbToolbar_Button26.Name = "_tbToolbar_Button26"
        Me._tbToolbar_Button26.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button26.Tag = "statistika"
        Me._tbToolbar_Button26.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button26.ToolTipText = "Štatistika"
        Me._tbToolbar_Button27.AutoSize = False
        Me._tbToolbar_Button27.Name = "_tbToolbar_Button27"
        Me._tbToolbar_Button27.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button28.AutoSize = False
        Me._tbToolbar_Button28.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button28.Enabled = False
        Me._tbToolbar_Button28.Image = CType(resources.GetObject("_tbToolbar_Button28.Image"), System.Drawing.Image)
        Me._tbToolbar_Button28.Name = "_tbToolbar_Button28"
        Me._tbToolbar_Button28.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button28.Tag = "Sumar"
        Me._tbToolbar_Button28.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button28.ToolTipText = "Spoločný sumár"
        Me._tbToolbar_Button29.AutoSize = False
        Me._tbToolbar_Button29.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button29.Enabled = False
        Me._tbToolbar_Button29.Image = CType(resources.GetObject("_tbToolbar_Button29.Image"), System.Drawing.Image)
        Me._tbToolbar_Button29.Name = "_tbToolbar_Button29"
        Me._tbToolbar_Button29.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button29.Tag = "SumOdd"
        Me._tbToolbar_Button29.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button29.ToolTipText = "Sumár oddelení"
        Me._tbToolbar_Button30.AutoSize = False
        Me._tbToolbar_Button30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button30.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolbar_Button30_ButtonMenu1, Me._tbToolbar_Button30_ButtonMenu2, Me._tbToolbar_Button30_ButtonMenu3})
        Me._tbToolbar_Button30.Enabled = False
        Me._tbToolbar_Button30.Image = CType(resources.GetObject("_tbToolbar_Button30.Image"), System.Drawing.Image)
        Me._tbToolbar_Button30.Name = "_tbToolbar_Button30"
        Me._tbToolbar_Button30.Size = New System.Drawing.Size(37, 22)
        Me._tbToolbar_Button30.Tag = "SumarFond"
        Me._tbToolbar_Button30.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button30.ToolTipText = "Fond pracovného času"
        Me._tbToolbar_Button30_ButtonMenu1.Name = "_tbToolbar_Button30_ButtonMenu1"
        Me._tbToolbar_Button30_ButtonMenu1.Size = New System.Drawing.Size(186, 22)
        Me._tbToolbar_Button30_ButtonMenu1.Tag = "FONDODP"
        Me._tbToolbar_Button30_ButtonMenu1.Text = "Fond odpracovaný"
        Me._tbToolbar_Button30_ButtonMenu2.Name = "_tbToolbar_Button30_ButtonMenu2"
        Me._tbToolbar_Button30_ButtonMenu2.Size = New System.Drawing.Size(186, 22)
        Me._tbToolbar_Button30_ButtonMenu2.Tag = "FONDNEOPR"
        Me._tbToolbar_Button30_ButtonMenu2.Text = "Fond neodpracovaný"
        Me._tbToolbar_Button30_ButtonMenu3.Name = "_tbToolbar_Button30_ButtonMenu3"
        Me._tbToolbar_Button30_ButtonMenu3.Size = New System.Drawing.Size(186, 22)
        Me._tbToolbar_Button30_ButtonMenu3.Tag = "FOND NAVIAC"
        Me._tbToolbar_Button30_ButtonMenu3.Text = "Fond naviac"
        Me._tbToolbar_Button31.AutoSize = False
        Me._tbToolbar_Button31.Name = "_tbToolbar_Button31"
        Me._tbToolbar_Button31.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button32.AutoSize = False
        Me._tbToolbar_Button32.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button32.Enabled = False
        Me._tbToolbar_Button32.ImageKey = "IMG17"
        Me._tbToolbar_Button32.Name = "_tbToolbar_Button32"
        Me._tbToolbar_Button32.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button32.Tag = "Graf"
        Me._tbToolbar_Button32.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button32.Visible = False
        Me._tbToolbar_Button33.AutoSize = False
        Me._tbToolbar_Button33.Name = "_tbToolbar_Button33"
        Me._tbToolbar_Button33.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button33.Visible = False
        Me._tbToolbar_Button34.AutoSize = False
        Me._tbToolbar_Button34.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button34.Enabled = False
        Me._tbToolbar_Button34.Image = CType(resources.GetObject("_tbToolbar_Button34.Image"), System.Drawing.Image)
        Me._tbToolbar_Button34.Name = "_tbToolbar_Button34"
        Me._tbToolbar_Button34.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button34.Tag = "Hore"
        Me._tbToolbar_Button34.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button34.ToolTipText = "Hore"
        Me._tbToolbar_Button35.AutoSize = False
        Me._tbToolbar_Button35.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button35.Enabled = False
        Me._tbToolbar_Button35.Image = CType(resources.GetObject("_tbToolbar_Button35.Image"), System.Drawing.Image)
        Me._tbToolbar_Button35.Name = "_tbToolbar_Button35"
        Me._tbToolbar_Button35.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button35.Tag = "RDC"
        Me._tbToolbar_Button35.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button35.ToolTipText = "Prehľad o čerpaní riadnej dovolenky"
        Me._tbToolbar_Button36.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolbar_Button36_ButtonMenu1, Me._tbToolbar_Button36_ButtonMenu2, Me._tbToolbar_Button36_ButtonMenu3, Me._tbToolbar_Button36_ButtonMenu4})
        Me._tbToolbar_Button36.Enabled = False
        Me._tbToolbar_Button36.Image = CType(resources.GetObject("_tbToolbar_Button36.Image"), System.Drawing.Image)
        Me._tbToolbar_Button36.Name = "_tbToolbar_Button36"
        Me._tbToolbar_Button36.Size = New System.Drawing.Size(32, 22)
        Me._tbToolbar_Button36.Tag = "PN"
        Me._tbToolbar_Button36.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button36.ToolTipText = "Prehľad o práce neschopnosti"
        Me._tbToolbar_Button36_ButtonMenu1.Name = "_tbToolbar_Button36_ButtonMenu1"
        Me._tbToolbar_Button36_ButtonMenu1.Size = New System.Drawing.Size(122, 22)
        Me._tbToolbar_Button36_ButtonMenu1.Tag = "PNspolu"
        Me._tbToolbar_Button36_ButtonMenu1.Text = "PN spolu"
        Me._tbToolbar_Button36_ButtonMenu2.Name = "_tbToolbar_Button36_ButtonMenu2"
        Me._tbToolbar_Button36_ButtonMenu2.Size = New System.Drawing.Size(122, 22)
        Me._tbToolbar_Button36_ButtonMenu2.Tag = "PN_1"
        Me._tbToolbar_Button36_ButtonMenu2.Text = "PN"
        Me._tbToolbar_Button36_ButtonMenu3.Name = "_tbToolbar_Button36_ButtonMenu3"
        Me._tbToolbar_Button36_ButtonMenu3.Size = New System.Drawing.Size(122, 22)
        Me._tbToolbar_Button36_ButtonMenu3.Tag = "PN_2"
        Me._tbToolbar_Button36_ButtonMenu3.Text = "PN2"
        Me._tbToolbar_Button36_ButtonMenu4.Name = "_tbToolbar_Button36_ButtonMenu4"
        Me._tbToolbar_Button36_ButtonMenu4.Size = New System.Drawing.Size(122, 22)
        Me._tbToolbar_Button36_ButtonMenu4.Tag = "PN_3"
        Me._tbToolbar_Button36_ButtonMenu4.Text = "PN3"
        Me._tbToolbar_Button37.AutoSize = False
        Me._tbToolbar_Button37.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button37.Enabled = False
        Me._tbToolbar_Button37.Image = CType(resources.GetObject("_tbToolbar_Button37.Image"), System.Drawing.Image)
        Me._tbToolbar_Button37.Name = "_tbToolbar_Button37"
        Me._tbToolbar_Button37.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button37.Tag = "OCR"
        Me._tbToolbar_Button37.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button37.ToolTipText = "Prehľad o ošetrenia člena rodiny"
        Me._tbToolbar_Button38.AutoSize = False
        Me._tbToolbar_Button38.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button38.Enabled = False
        Me._tbToolbar_Button38.Image = CType(resources.GetObject("_tbToolbar_Button38.Image"), System.Drawing.Image)
        Me._tbToolbar_Button38.Name = "_tbToolbar_Button38"
        Me._tbToolbar_Button38.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button38.Tag = "md"
        Me._tbToolbar_Button38.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button38.ToolTipText = "Prehľad o rodičovských dovolenkách"
        Me._tbToolbar_Button39.AutoSize = False
        Me._tbToolbar_Button39.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button39.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolbar_Button39_ButtonMenu1, Me._tbToolbar_Button39_ButtonMenu2, Me._tbToolbar_Button39_ButtonMenu3})
        Me._tbToolbar_Button39.Enabled = False
        Me._tbToolbar_Button39.Image = CType(resources.GetObject("_tbToolbar_Button39.Image"), System.Drawing.Image)
        Me._tbToolbar_Button39.Name = "_tbToolbar_Button39"
        Me._tbToolbar_Button39.Size = New System.Drawing.Size(37, 22)
        Me._tbToolbar_Button39.Tag = "pohotovost"
        Me._tbToolbar_Button39.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button39.ToolTipText = "Prehľad o pohotovostiach"
        Me._tbToolbar_Button39_ButtonMenu1.Name = "_tbToolbar_Button39_ButtonMenu1"
        Me._tbToolbar_Button39_ButtonMenu1.Size = New System.Drawing.Size(212, 22)
        Me._tbToolbar_Button39_ButtonMenu1.Tag = "POH_1"
        Me._tbToolbar_Button39_ButtonMenu1.Text = "Pohotovosť spolu"
        Me._tbToolbar_Button39_ButtonMenu2.Name = "_tbToolbar_Button39_ButtonMenu2"
        Me._tbToolbar_Button39_ButtonMenu2.Size = New System.Drawing.Size(212, 22)
        Me._tbToolbar_Button39_ButtonMenu2.Tag = "POH_2"
        Me._tbToolbar_Button39_ButtonMenu2.Text = "Pohotovosť na pracovisku"
        Me._tbToolbar_Button39_ButtonMenu3.Name = "_tbToolbar_Button39_ButtonMenu3"
        Me._tbToolbar_Button39_ButtonMenu3.Size = New System.Drawing.Size(212, 22)
        Me._tbToolbar_Button39_ButtonMenu3.Tag = "POH_3"
        Me._tbToolbar_Button39_ButtonMenu3.Text = "Pohotovosť doma"
        Me._tbToolbar_Button40.AutoSize = False
        Me._tbToolbar_Button40.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button40.Enabled = False
        Me._tbToolbar_Button40.Image = CType(resources.GetObject("_tbToolbar_Button40.Image"), System.Drawing.Image)
        Me._tbToolbar_Button40.Name = "_tbToolbar_Button40"
        Me._tbToolbar_Button40.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button40.Tag = "NV"
        Me._tbToolbar_Button40.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button40.ToolTipText = "Prehľad o náhradných voľnách"
        Me._tbToolbar_Button41.AutoSize = False
        Me._tbToolbar_Button41.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button41.Enabled = False
        Me._tbToolbar_Button41.Image = CType(resources.GetObject("_tbToolbar_Button41.Image"), System.Drawing.Image)
        Me._tbToolbar_Button41.Name = "_tbToolbar_Button41"
        Me._tbToolbar_Button41.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button41.Tag = "IN"
        Me._tbToolbar_Button41.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button41.ToolTipText = "Prehľad o platených voľnách"
        Me._tbToolbar_Button42.AutoSize = False
        Me._tbToolbar_Button42.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button42.Enabled = False
        Me._tbToolbar_Button42.Image = CType(resources.GetObject("_tbToolbar_Button42.Image"), System.Drawing.Image)
        Me._tbToolbar_Button42.Name = "_tbToolbar_Button42"
        Me._tbToolbar_Button42.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button42.Tag = "NVO"
        Me._tbToolbar_Button42.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button42.ToolTipText = "Prehľad o neplatených voľnách ospr."
        Me._tbToolbar_Button43.AutoSize = False
        Me._tbToolbar_Button43.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button43.Enabled = False
        Me._tbToolbar_Button43.Image = CType(resources.GetObject("_tbToolbar_Button43.Image"), System.Drawing.Image)
        Me._tbToolbar_Button43.Name = "_tbToolbar_Button43"
        Me._tbToolbar_Button43.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button43.Tag = "NVN"
        Me._tbToolbar_Button43.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button43.ToolTipText = "Prehľad o neplatených voľnách neospr."
        Me._tbToolbar_Button44.AutoSize = False
        Me._tbToolbar_Button44.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button44.Enabled = False
        Me._tbToolbar_Button44.Image = CType(resources.GetObject("_tbToolbar_Button44.Image"), System.Drawing.Image)
        Me._tbToolbar_Button44.Name = "_tbToolbar_Button44"
        Me._tbToolbar_Button44.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button44.Tag = "Pracovne"
        Me._tbToolbar_Button44.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button45.AutoSize = False
        Me._tbToolbar_Button45.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button45.Enabled = False
        Me._tbToolbar_Button45.Image = CType(resources.GetObject("_tbToolbar_Button45.Image"), System.Drawing.Image)
        Me._tbToolbar_Button45.Name = "_tbToolbar_Button45"
        Me._tbToolbar_Button45.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button45.Tag = "SC"
        Me._tbToolbar_Button45.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button45.ToolTipText = "Prehľad o služobných cestách"
        Me._tbToolbar_Button46.AutoSize = False
        Me._tbToolbar_Button46.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button46.Enabled = False
        Me._tbToolbar_Button46.Image = CType(resources.GetObject("_tbToolbar_Button46.Image"), System.Drawing.Image)
        Me._tbToolbar_Button46.Name = "_tbToolbar_Button46"
        Me._tbToolbar_Button46.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button46.Tag = "NC"
        Me._tbToolbar_Button46.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button46.ToolTipText = "Prehľad o nadčasoch"
        Me._tbToolbar_Button47.AutoSize = False
        Me._tbToolbar_Button47.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button47.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolbar_Button47_ButtonMenu1, Me._tbToolbar_Button47_ButtonMenu2, Me._tbToolbar_Button47_ButtonMenu3, Me._tbToolbar_Button47_ButtonMenu4})
        Me._tbToolbar_Button47.Enabled = False
        Me._tbToolbar_Button47.Image = CType(resources.GetObject("_tbToolbar_Button47.Image"), System.Drawing.Image)
        Me._tbToolbar_Button47.Name = "_tbToolbar_Button47"
        Me._tbToolbar_Button47.Size = New System.Drawing.Size(37, 22)
        Me._tbToolbar_Button47.Tag = "NL"
        Me._tbToolbar_Button47.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button47.ToolTipText = "Prehľad o návštevách lekára"
        Me._tbToolbar_Button47_ButtonMenu1.Name = "_tbToolbar_Button47_ButtonMenu1"
        Me._tbToolbar_Button47_ButtonMenu1.Size = New System.Drawing.Size(222, 22)
        Me._tbToolbar_Button47_ButtonMenu1.Tag = "NLSPOLU"
        Me._tbToolbar_Button47_ButtonMenu1.Text = "Návštevy lekára spolu"
        Me._tbToolbar_Button47_ButtonMenu2.Name = "_tbToolbar_Button47_ButtonMenu2"
        Me._tbToolbar_Button47_ButtonMenu2.Size = New System.Drawing.Size(222, 22)
        Me._tbToolbar_Button47_ButtonMenu2.Tag = "NLPV"
        Me._tbToolbar_Button47_ButtonMenu2.Text = "Návšteva lekára PV"
        Me._tbToolbar_Button47_ButtonMenu3.Name = "_tbToolbar_Button47_ButtonMenu3"
        Me._tbToolbar_Button47_ButtonMenu3.Size = New System.Drawing.Size(222, 22)
        Me._tbToolbar_Button47_ButtonMenu3.Tag = "NLNPV"
        Me._tbToolbar_Button47_ButtonMenu3.Text = "Návšteva lekára NpV"
        Me._tbToolbar_Button47_ButtonMenu4.Name = "_tbToolbar_Button47_ButtonMenu4"
        Me._tbToolbar_Button47_ButtonMenu4.Size = New System.Drawing.Size(222, 22)
        Me._tbToolbar_Button47_ButtonMenu4.Tag = "NLMD"
        Me._tbToolbar_Button47_ButtonMenu4.Text = "Návšteva lekára tehotenstvo"
        Me._tbToolbar_Button48.AutoSize = False
        Me._tbToolbar_Button48.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button48.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolbar_Button48_ButtonMenu1, Me._tbToolbar_Button48_ButtonMenu2, Me._tbToolbar_Button48_ButtonMenu3, Me._tbToolbar_Button48_ButtonMenu4, Me._tbToolbar_Button48_ButtonMenu5, Me._tbToolbar_Button48_ButtonMenu6, Me._tbToolbar_Button48_ButtonMenu7})
        Me._tbToolbar_Button48.Enabled = False
        Me._tbToolbar_Button48.Image = CType(resources.GetObject("_tbToolbar_Button48.Image"), System.Drawing.Image)
        Me._tbToolbar_Button48.Name = "_tbToolbar_Button48"
        Me._tbToolbar_Button48.Size = New System.Drawing.Size(37, 22)
        Me._tbToolbar_Button48.Tag = "SPR"
        Me._tbToolbar_Button48.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button48.ToolTipText = "Sprevádzanie"
        Me._tbToolbar_Button48_ButtonMenu1.Name = "_tbToolbar_Button48_ButtonMenu1"
        Me._tbToolbar_Button48_ButtonMenu1.Size = New System.Drawing.Size(219, 22)
        Me._tbToolbar_Button48_ButtonMenu1.Tag = "SPRSPOLU"
        Me._tbToolbar_Button48_ButtonMenu1.Text = "Sprevádzanie spolu"
        Me._tbToolbar_Button48_ButtonMenu2.Name = "_tbToolbar_Button48_ButtonMenu2"
        Me._tbToolbar_Button48_ButtonMenu2.Size = New System.Drawing.Size(219, 22)
        Me._tbToolbar_Button48_ButtonMenu2.Tag = "RPPVSPOLU"
        Me._tbToolbar_Button48_ButtonMenu2.Text = "Sprevádzanie RP-PV spolu"
        Me._tbToolbar_Button48_ButtonMenu3.Name = "_tbToolbar_Button48_ButtonMenu3"
        Me._tbToolbar_Button48_ButtonMenu3.Size = New System.Drawing.Size(219, 22)
        Me._tbToolbar_Button48_ButtonMenu3.Tag = "RPPV"
        Me._tbToolbar_Button48_ButtonMenu3.Text = "Sprevádzanie RP-PV"
        Me._tbToolbar_Button48_ButtonMenu4.Name = "_tbToolbar_Button48_ButtonMenu4"
        Me._tbToolbar_Button48_ButtonMenu4.Size = New System.Drawing.Size(219, 22)
        Me._tbToolbar_Button48_ButtonMenu4.Tag = "RPNPV"
        Me._tbToolbar_Button48_ButtonMenu4.Text = "Sprevádzanie RP-NpV"
        Me._tbToolbar_Button48_ButtonMenu5.Name = "_tbToolbar_Button48_ButtonMenu5"
        Me._tbToolbar_Button48_ButtonMenu5.Size = New System.Drawing.Size(219, 22)
        Me._tbToolbar_Button48_ButtonMenu5.Tag = "ZPDPVspolu"
        Me._tbToolbar_Button48_ButtonMenu5.Text = "Sprevádzanie ZPD-PV spolu"
        Me._tbToolbar_Button48_ButtonMenu6.Name = "_tbToolbar_Button48_ButtonMenu6"
        Me._tbToolbar_Button48_ButtonMenu6.Size = New System.Drawing.Size(219, 22)
        Me._tbToolbar_Button48_ButtonMenu6.Tag = "ZPDPV"
        Me._tbToolbar_Button48_ButtonMenu6.Text = "Sprevádzanie ZPD-PV"
        Me._tbToolbar_Button48_ButtonMenu7.Name = "_tbToolbar_Button48_ButtonMenu7"
        Me._tbToolbar_Button48_ButtonMenu7.Size = New System.Drawing.Size(219, 22)
        Me._tbToolbar_Button48_ButtonMenu7.Tag = "ZPDNPV"
        Me._tbToolbar_Button48_ButtonMenu7.Text = "Sprevádzanie ZPD-NpV"
        Me._tbToolbar_Button49.AutoSize = False
        Me._tbToolbar_Button49.Name = "_tbToolbar_Button49"
        Me._tbToolbar_Button49.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button50.AutoSize = False
        Me._tbToolbar_Button50.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button50.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolbar_Button50_ButtonMenu1, Me._tbToolbar_Button50_ButtonMenu2, Me._tbToolbar_Button50_ButtonMenu3})
        Me._tbToolbar_Button50.Image = CType(resources.GetObject("_tbToolbar_Button50.Image"), System.Drawing.Image)
        Me._tbToolbar_Button50.Name = "_tbToolbar_Button50"
        Me._tbToolbar_Button50.Size = New System.Drawing.Size(37, 22)
        Me._tbToolbar_Button50.Tag = "OnesPrichod"
        Me._tbToolbar_Button50.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button50.ToolTipText = "Oneskorený príchod do práce"
        Me._tbToolbar_Button50_ButtonMenu1.Name = "_tbToolbar_Button50_ButtonMenu1"
        Me._tbToolbar_Button50_ButtonMenu1.Size = New System.Drawing.Size(242, 22)
        Me._tbToolbar_Button50_ButtonMenu1.Tag = "ONESPRICH"
        Me._tbToolbar_Button50_ButtonMenu1.Text = "Oneskorený príchod do práce"
        Me._tbToolbar_Button50_ButtonMenu2.Name = "_tbToolbar_Button50_ButtonMenu2"
        Me._tbToolbar_Button50_ButtonMenu2.Size = New System.Drawing.Size(242, 22)
        Me._tbToolbar_Button50_ButtonMenu2.Tag = "SKOROPREST"
        Me._tbToolbar_Button50_ButtonMenu2.Text = "Skorý odchod na prestávku"
        Me._tbToolbar_Button50_ButtonMenu3.Name = "_tbToolbar_Button50_ButtonMenu3"
        Me._tbToolbar_Button50_ButtonMenu3.Size = New System.Drawing.Size(242, 22)
        Me._tbToolbar_Button50_ButtonMenu3.Tag = "ONESPREST"
        Me._tbToolbar_Button50_ButtonMenu3.Text = "Oneskorený príchod z prestávky"
        Me._tbToolbar_Button51.AutoSize = False
        Me._tbToolbar_Button51.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button51.Image = CType(resources.GetObject("_tbToolbar_Button51.Image"), System.Drawing.Image)
        Me._tbToolbar_Button51.Name = "_tbToolbar_Button51"
        Me._tbToolbar_Button51.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button51.Tag = "SkoroPrest"
        Me._tbToolbar_Button51.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button51.ToolTipText = "Skorý odchod na prestávku"
        Me._tbToolbar_Button51.Visible = False
        Me._tbToolbar_Button52.AutoSize = False
        Me._tbToolbar_Button52.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button52.ImageIndex = 51
        Me._tbToolbar_Button52.Name = "_tbToolbar_Button52"
        Me._tbToolbar_Button52.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button52.Tag = "OnesPrest"
        Me._tbToolbar_Button52.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button52.ToolTipText = "Oneskorený príchod z prestávky"
        Me._tbToolbar_Button52.Visible = False
        Me._tbToolbar_Button53.AutoSize = False
        Me._tbToolbar_Button53.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button53.ImageKey = "IMG32"
        Me._tbToolbar_Button53.Name = "_tbToolbar_Button53"
        Me._tbToolbar_Button53.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button53.Tag = "Kalendar"
        Me._tbToolbar_Button53.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button53.ToolTipText = "Kalendár"
        Me._tbToolbar_Button53.Visible = False
        Me._tbToolbar_Button54.AutoSize = False
        Me._tbToolbar_Button54.Name = "_tbToolbar_Button54"
        Me._tbToolbar_Button54.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button55.AutoSize = False
        Me._tbToolbar_Button55.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button55.ImageKey = "IMG31"
        Me._tbToolbar_Button55.Name = "_tbToolbar_Button55"
        Me._tbToolbar_Button55.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button55.Tag = "Pomoc"
        Me._tbToolbar_Button55.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button55.ToolTipText = "Pomoc"
        Me._tbToolbar_Button55.Visible = False
        Me._tbToolbar_Button56.AutoSize = False
        Me._tbToolbar_Button56.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button56.Image = CType(resources.GetObject("_tbToolbar_Button56.Image"), System.Drawing.Image)
        Me._tbToolbar_Button56.Name = "_tbToolbar_Button56"
        Me._tbToolbar_Button56.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button56.Tag = "Help"
        Me._tbToolbar_Button56.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button56.ToolTipText = "Pomoc pre Dochádzkomer 2008  (F1)"
        Me._tbToolbar_Button57.AutoSize = False
        Me._tbToolbar_Button57.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolbar_Button57.ImageIndex = 78
        Me._tbToolbar_Button57.Name = "_tbToolbar_Button57"
        Me._tbToolbar_Button57.Size = New System.Drawing.Size(24, 22)
        Me._tbToolbar_Button57.Tag = "pomoc"
        Me._tbToolbar_Button57.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me._tbToolbar_Button57.ToolTipText = "Pomocník"
        Me._tbToolbar_Button57.Visible = False
        Me._tbToolbar_Button58.AutoSize = False
        Me._tbToolbar_Button58.Name = "_tbToolbar_Button58"
        Me._tbToolbar_Button58.Size = New System.Drawing.Size(5, 22)
        Me._tbToolbar_Button58.Visible = False
        Me.CommonDialog2Open.DefaultExt = "xls"
        Me.CommonDialog2Open.Filter = "Excel 5.0 súbory|*.xls| Všetky súbory |*.*"
        Me.CommonDialog2Open.Title = "Hromadné importovanie nových pracovníkov z xls súborov"
        Me.CommonDialog2Save.DefaultExt = "xls"
        Me.CommonDialog2Save.Filter = "Excel 5.0 súbory|*.xls| Všetky súbory |*.*"
        Me.CommonDialog2Save.Title = "Hromadné importovanie nových pracovníkov z xls súborov"
        Me._cmdControl_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._cmdControl_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdControl_7.Enabled = False
        Me._cmdControl_7.Font = New System.Drawing.Font("Segoe UI", 7.5!)
        Me._cmdControl_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cmdControl.SetIndex(Me._cmdControl_7, CType(7, Short))
        Me._cmdControl_7.Location = New System.Drawing.Point(8, 204)
        Me._cmdControl_7.Name = "_cmdControl_7"
        Me._cmdControl_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdControl_7.Size = New System.Drawing.Size(89, 21)
        Me._cmdControl_7.TabIndex = 53
        Me._cmdControl_7.TabStop = False
        Me._cmdControl_7.Text = "Neprítomný"
        Me._cmdControl_7.UseVisualStyleBackColor = False
        Me.Hhopen1.Enabled = True
        Me.Hhopen1.Location = New System.Drawing.Point(312, 280)
        Me.Hhopen1.Name = "Hhopen1"
        Me.Hhopen1.OcxState = CType(resources.GetObject("Hhopen1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Hhopen1.Size = New System.Drawing.Size(81, 71)
        Me.Hhopen1.TabIndex = 58
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(216, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 17)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(129, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 17)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Čas dochádzkomera:"
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTime.Location = New System.Drawing.Point(131, 200)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTime.Size = New System.Drawing.Size(169, 17)
        Me.lblTime.TabIndex = 9
        Me.lblTime.Visible = False
        Me.dlgCommonDialog.Filter = "Všetky súbory (*.*)|*.*|Databázové súbory (*.tin)|*.tin"
        Me.mnd8tum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnuxxx})
        Me.mnd8tum.Name = "mnd8tum"
        Me.mnd8tum.Size = New System.Drawing.Size(124, 26)
        Me.Mnuxxx.Name = "Mnuxxx"
        Me.Mnuxxx.Size = New System.Drawing.Size(123, 22)
        Me.Mnuxxx.Text = "mnuxxx"
        Me.PrintWin.UseEXDialog = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1019, 456)
        Me.Controls.Add(Me.fraDoch)
        Me.Controls.Add(Me._cmdControl_6)
        Me.Controls.Add(Me.File1)
        Me.Controls.Add(Me.Vzajomny_client)
        Me.Controls.Add(Me.Vzajomny_Server)
        Me.Controls.Add(Me.MSFlexGrid1)
        Me.Controls.Add(Me.nastavja)
        Me.Controls.Add(Me.stbStatus)
        Me.Controls.Add(Me._cmdControl_3)
        Me.Controls.Add(Me.pcbViewpec)
        Me.Controls.Add(Me._cmdControl_4)
        Me.Controls.Add(Me._cmdControl_2)
        Me.Controls.Add(Me._cmdControl_1)
        Me.Controls.Add(Me._cmdControl_0)
        Me.Controls.Add(Me.tbToolbar)
        Me.Controls.Add(Me.Hhopen1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me._cmdControl_5)
        Me.Controls.Add(Me._cmdControl_7)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(22, 90)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "#"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vzajomny_client, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vzajomny_Server, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDoch.ResumeLayout(False)
        Me.fraDoch.PerformLayout()
        CType(Me.ScrollBoxX3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX3.ResumeLayout(False)
        CType(Me.dbgSumar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScrollBoxX4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX4.ResumeLayout(False)
        Me.ScrollBoxX4.PerformLayout()
        CType(Me.dbgDoch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        Me.Toolbar2.ResumeLayout(False)
        Me.Toolbar2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX1.ResumeLayout(False)
        CType(Me.dbgPersons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScrollBoxX2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX2.ResumeLayout(False)
        Me.tbPersons.ResumeLayout(False)
        Me.tbPersons.PerformLayout()
        CType(Me.stbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcbViewpec.ResumeLayout(False)
        Me.tbToolbar.ResumeLayout(False)
        Me.tbToolbar.PerformLayout()
        CType(Me.Hhopen1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdHore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdHore1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.frmhodiny, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuBIO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuDBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuDataShow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuDataShow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuPn_spolu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuRecent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuViewCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuViewCon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnudatashow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuneplatvo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuplatvo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnupoh_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnusluz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnd8tum.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
