' Builds the attendance statistics window from records of the peciatky table and shows the counts
' as tick boxes, totals, percentage labels and graphs. The public Frmstatistika_Load() does the
' first fill, and it has to be called explicitly because the Load event handler is empty. It works
' out the date span, takes a default period filter from frmhiststat1 and queries through
' zisti_vsetky. It then fills the totals, the table and the group tree, and sets the localized
' captions. Double-clicking a tree node or a row of dbgpersons narrows the query to those people's
' Pindex values, then refreshes the label, boxes and graph the same way. The teraz flag,
' SelPersRS, frmhiststat1.sqlprikaz/vypisat and moddennypraccas.query1/sLabel are the state these
' routines share.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class Frmstatistika
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Has no Handles clause, so it runs only if wired up elsewhere. It queries every person in
	''' SelPersRS at once. When dbgpersons has no rows, vynuluj replaces the query, but the label
	''' and boxes below are still refreshed from the current counts.
	''' </summary>
	Private Sub TreeView1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		Dim druhitext As Object
		dim vybzam as string = ""
		If dbgpersons.Rows = 0 Then
			vynuluj()
		
		'zo zamestnancov vytvor SELECT
		
		Else
			SelPersRS.MoveFirst()
			
			' Field 9 of each record supplies the Pindex. For Pindex 3 and 7 the text becomes
			' "(Pindex=3 OR Pindex=7". The closing parenthesis is added only in zamestnanci and
			' inside each query string.
			vybzam = "(Pindex=" & SelPersRS.Fields(9).Value
			
			SelPersRS.MoveNext()
			
			Do While Not SelPersRS.EOF
				vybzam = vybzam & " OR Pindex=" & SelPersRS.Fields(9).Value
				SelPersRS.MoveNext()
			Loop 
			
			zamestnanci = vybzam & ")"
			
			If frmhiststat1.sqlprikaz <> "" Then
				' Menu item mnuDBase(3) picks the Pindex range: checked keeps Pindex 5000 and
				' above, unchecked keeps values below 5000.
				If frmMain.mnuDBase(3).Checked = True Then
					
					zisti_vsetky("select * from peciatky where" & vybzam & ") and (type<>0) and (pindex>=5000) and" & frmhiststat1.sqlprikaz & " ORDER BY date,pindex")
				Else
					zisti_vsetky("select * from peciatky where" & vybzam & ") and (type<>0) and (pindex<5000) and" & frmhiststat1.sqlprikaz & " ORDER BY date,pindex")
				End If
			Else
				If frmMain.mnuDBase(3).Checked = True Then
					zisti_vsetky("select * from peciatky WHERE " & vybzam & ") and (type<>0) and (pindex>=5000) ORDER BY date,pindex")
				Else
					zisti_vsetky("select * from peciatky where " & vybzam & ") and (type<>0) and (pindex<5000) ORDER BY date,pindex")
				End If
			End If
			
			Call vypis_do_tabulky()
		End If
		' statvsetci may hold one % mark, which is cut out by joining the text before and after
		' it. For "All % staff" InStr gives 5, so Left takes "All " and Mid takes " staff". With
		' no %, the index becomes Len+1, so Left keeps the whole string and Mid returns "".
		druhitext = InStr(moddennypraccas.statvsetci, "%")
		If druhitext = 0 Then druhitext = Len(moddennypraccas.statvsetci) + 1
		' ak sa nenajde % v retazci premennej vsetci, prec. sa dlzka retazca, aby sa vzal retazec az do konca
		Label12.Text = Strings.Left(moddennypraccas.statvsetci, druhitext - 1) & Mid(moddennypraccas.statvsetci, druhitext + 1, Len(moddennypraccas.statvsetci)) & " " & TreeView1.SelectedNode.Text & IIf(frmhiststat1.vypisat = "", "", vbCr & frmhiststat1.vypisat)
		
		' While teraz is False, optdochachadzka_CheckStateChanged exits at once, so ticking boxes
		' here doesn't redraw the graph once per box.
		teraz = False
		
		' On reaching 12 the counter jumps to 16, so boxes 12 to 15 are skipped. Box i is ticked
		' when slot i+1 of pocetho is non-zero, for example box 16 from pocetho(17, 0).
		For druhitext = 0 To 24
			If druhitext = 12 Then druhitext = 16
			If pocetho(1 + druhitext, 0) Then
				optdochachadzka(druhitext).CheckState = System.Windows.Forms.CheckState.Checked
			Else
				optdochachadzka(druhitext).CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
		Next druhitext
		
		' Box 14 is filled separately, from the hours in pocetho(15, 0).
		druhitext = 14
		If pocetho(1 + druhitext, 0) Then
			optdochachadzka(druhitext).CheckState = System.Windows.Forms.CheckState.Checked
		Else
			optdochachadzka(druhitext).CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		' Check1 to Check3 follow slots 12 to 14 of pocetsm. Their CheckStateChanged handlers are
		' not gated by teraz, so changing them here also redraws graphs.
		If pocetsm(12, 0) Then
			Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		If pocetsm(13, 0) Then
			Check2.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		If pocetsm(14, 0) Then
			Check3.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		teraz = True
		
		If Optoppr.Checked = True Then
			Call show_oneskoreniepripr_graf()
		End If
		
		If Optoneskorenie.Checked = True Then
			Call show_oneskorenie_graf()
			Call show_oneskorenie_graf()
		End If
		
		If Optdochadzka.Checked = True Then
			Call show_doch_graf()
			Call show_doch_graf()
		End If
		
	End Sub
	
	''' <summary>
	''' Narrows the statistics to the single person on the double-clicked grid row.
	''' </summary>
	Private Sub dbgPersons_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgpersons.DblClick
		
		
		Dim druhy As Short
		
		' Moves to the record whose zero-based position equals dbgpersons.Row. For Row = 3, three
		' MoveNext calls land on the fourth record.
		SelPersRS.MoveFirst()
		For druhy = 1 To dbgpersons.Row
			SelPersRS.MoveNext()
		Next druhy
		
		' This filter holds only this person's Pindex, and the query below adds no 5000 range
		' condition.
		zamestnanci = "(Pindex=" & SelPersRS.Fields(9).Value & ")"
		' vybrany zamestnanec druhej tabulky, zrusim vybrany zo vsetkych
		' komponente hladaj vsetky peciatky jekto sú v zakladnej tabulke a podla
		' enablov,focal...
		zisti_vsetky("select * from peciatky WHERE (type<>0) and (Pindex=" & SelPersRS.Fields(9).Value & ")" & IIf(frmhiststat1.sqlprikaz <> "", " and " & frmhiststat1.sqlprikaz, "") & " ORDER BY date,pindex")
		' do staticej tabuli vypis data
		Call vypis_do_tabulky()
		
		
		' The handler of whichever graph option is checked is called directly, so that option's
		' graph is rebuilt from the new query.
		If Optdochadzka.Checked = True Then
			Optdochadzka_CheckedChanged(Optdochadzka, New System.EventArgs())
		End If
		
		If Optoneskorenie.Checked = True Then
			Optoneskorenie_CheckedChanged(Optoneskorenie, New System.EventArgs())
		End If
		
		If Optoppr.Checked = True Then
			Optoppr_CheckedChanged(Optoppr, New System.EventArgs())
		End If
		' Only the text before % is kept. The grid cell at Cols*Row follows it, which in a
		' row-major text array is column 0 of the selected row: with Cols = 5 and Row = 3, that is
		' index 15.
		druhy = InStr(moddennypraccas.statvsetci, "%")
		If druhy = 0 Then druhy = Len(moddennypraccas.statvsetci) + 1
		' ak sa nenajde % v retazci premennej vsetci, prec. sa dlzka retazca, aby sa vzal retazec az do konca
		
		Label12.Text = Strings.Left(moddennypraccas.statvsetci, druhy - 1) & dbgpersons.get_TextArray(dbgpersons.Cols * dbgpersons.Row) & IIf(frmhiststat1.vypisat = "", "", vbCr & frmhiststat1.vypisat)
		
		' The same gated refresh of the boxes as in TreeView1_DblClick.
		teraz = False
		
		For druhy = 0 To 24
			If druhy = 12 Then druhy = 16
			If pocetho(1 + druhy, 0) Then
				optdochachadzka(druhy).CheckState = System.Windows.Forms.CheckState.Checked
			Else
				optdochachadzka(druhy).CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
		Next druhy
		
		druhy = 14
		If pocetho(1 + druhy, 0) Then
			optdochachadzka(druhy).CheckState = System.Windows.Forms.CheckState.Checked
		Else
			optdochachadzka(druhy).CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		If pocetsm(12, 0) Then
			Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		If pocetsm(13, 0) Then
			Check2.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		If pocetsm(14, 0) Then
			Check3.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		teraz = True
		
		If Optoppr.Checked = True Then
			Call show_oneskoreniepripr_graf()
		End If
		
		If Optoneskorenie.Checked = True Then
			Call show_oneskorenie_graf()
			Call show_oneskorenie_graf()
		End If
		
		If Optdochadzka.Checked = True Then
			Call show_doch_graf()
			Call show_doch_graf()
		End If
		
	End Sub
	
	''' <summary>
	''' Left empty, so opening the form does not load data; the public overload below does.
	''' </summary>
	Private Sub Frmstatistika_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
	End Sub
	
	''' <summary>
	''' Must be called after the form exists. It enables the period controls, fills all data and
	''' then sets the localized captions.
	''' </summary>
	Public Sub Frmstatistika_Load()
		
		
		'treview is populated.
		
		Toolbar1.Enabled = True
		optceleobdpbie.Enabled = True
		Optpodnoch.Enabled = True
		optpotyzdnoch.Enabled = True
		optpomesiacoch.Enabled = True
		optpostvrtroku.Enabled = True
		Optpopolroku.Enabled = True
		Optporoku.Enabled = True
		
		' teraz must be True before Optdochadzka is checked, because its handler redraws through
		' nastav_jednotlive and show_doch_graf.
		teraz = True
		Optoppr.Checked = False
		Optdochadzka.Checked = True
		Optoneskorenie.Checked = False
		
		nastav_jednotlive()
		Dim intOstatne As Short
		Dim ddouble As Single
		Dim kvantor As Object
		
		'nastavi sa intervalu od - do - podla prveho a posledneho zaznamu
		'v databaze s peciatkami o dochádzke
		Dim rsdatum As DAO.Recordset = datadb.OpenRecordset("select datepart('d', time1), Datepart('m',time1),Year(time1)  from peciatky ORDER BY date,pindex ")
		Dim mdatum As String
		
		
		
		If Not rsdatum.EOF Then
			
			
			rsdatum.MoveFirst()
			' The text is built as day.month.year, and CDate reads it under the current culture.
			mdatum = rsdatum.Fields(0).Value & "." & rsdatum.Fields(1).Value & "." & rsdatum.Fields(2).Value
			frmhiststat1.Sdate = CDate(mdatum)
			
			rsdatum.movelast(0)
			frmhiststat1.edate = rsdatum.Fields(0).Value & "." & rsdatum.Fields(1).Value & "." & rsdatum.Fields(2).Value
				
				'FIX: these default cmd approach circumvent the last week index equals the first week of next year collision
				'and invites to do so.
				If moddennypraccas.query1 = "" Then
					' A default period is built only while query1 is empty. After that,
					' moddennypraccas keeps the first result for later openings. The weekly menu
					' gives "week.year" of edate; otherwise a month of 3 gives "03." followed by
					' the year.
					If frmMain.mnuTyzden.Checked = True Then
					frmhiststat1.option1value = True
					frmhiststat1.option2value = False
					frmhiststat1.txtyearText = DatePart(DateInterval.WeekOfYear,frmhiststat1.edate) & "." & DatePart(DateInterval.Year,frmhiststat1.edate)
				Else
					frmhiststat1.option1value = False
					frmhiststat1.option2value = True
					frmhiststat1.txtyearText = VB6.Format(frmhiststat1.edate, "mm") & "." & DatePart(DateInterval.Year,frmhiststat1.edate)
				End If	
				' These clicks arrive to wrong day in the last weeks of the preceding year
				'FIX: made direct calls of cmdok1 omitting messyobrazovka.cmddatum1_Click(ie. vkladaj.cmdok1_Click) approach 
				frmhiststat1.cmdok1(Nothing, Nothing)
				' cmdok1 has just rebuilt sqlprikaz and vypisat, and they are copied into the
				' module so later calls reuse them.
				moddennypraccas.query1 = frmhiststat1.sqlprikaz
				moddennypraccas.sLabel = frmhiststat1.vypisat

					
				End if
			
		Else
			' databaza je prazdna, vypnàt tlacidlá statistiky,zostávajú
			' zapnuté len Optoneskorieprip(?) a zrusenie
			Toolbar1.Enabled = False
			' With no records, the toolbar and every period option are switched off.
			Toolbar1.Enabled = False
			optceleobdpbie.Enabled = False
			Optpodnoch.Enabled = False
			optpotyzdnoch.Enabled = False
			optpomesiacoch.Enabled = False
			optpostvrtroku.Enabled = False
			Optpopolroku.Enabled = False
			Optporoku.Enabled = False
		End If
		rsdatum.CLOSE()
		
		
		
		'zo zamestnancov vytvor SELECT
		
		zisti_vsetky("select * from peciatky WHERE (type<>0) and " & IIf(frmMain.mnuDBase(3).Checked = True, "(Pindex>=5000)", "(PINDEX<5000)") & IIf(moddennypraccas.query1 <> "", " and " & moddennypraccas.query1, "") & "ORDER BY date,pindex")
		' Here textvsetky replaces the % mark: "X%Y" becomes "X textvsetky Y", with the period
		' text on a new line when sLabel is set.
		intOstatne = InStr(moddennypraccas.statvsetci, "%")
		If intOstatne = 0 Then intOstatne = Len(moddennypraccas.statvsetci) + 1
		' ak sa nenajde % v retazci premennej vsetci, prec. sa dlzka retazca, aby sa vzal retazec az do konca
		Label12.Text = Strings.Left(moddennypraccas.statvsetci, intOstatne - 1) & " " & moddennypraccas.textvsetky & " " & Mid(moddennypraccas.statvsetci, intOstatne + 1, Len(moddennypraccas.statvsetci)) & IIf(moddennypraccas.sLabel <> "", vbCr & moddennypraccas.sLabel, "")
		' frmhiststat1 is given the module's stored filter back, so both hold the same period.
		frmhiststat1.sqlprikaz = moddennypraccas.query1
		frmhiststat1.vypisat = moddennypraccas.sLabel
		
		
		' Slots 1 to 11 are summed: pocetsm gives the shift total and pocetho the hour total.
		' These two labels are the divisors used by Opthod_CheckedChanged.
		kvantor = 0
		ddouble = 0
		
		For intOstatne = 0 To 10
			kvantor = kvantor + pocetsm(1 + intOstatne, 0)
			ddouble = ddouble + pocetho(1 + intOstatne, 0)
		Next intOstatne
		lbldochspolusmien.Text = CStr(CShort(kvantor))
		Lbldochspoluhod.Text = CStr(ddouble)
		
		
		lbloppocet(0).Text = CStr(kvantor)
		lblopppocet(0).Text = CStr(kvantor)
		
		Call vypis_do_tabulky()
		
		
		
		For intOstatne = 0 To 24
			' Indices 12 to 15 are skipped and box 14 is set below from pocetsm(15, 0); boxes are
			' only ticked here, never cleared.
			If intOstatne = 12 Then intOstatne = 16
			If pocetho(1 + intOstatne, 0) Then
				optdochachadzka(intOstatne).CheckState = System.Windows.Forms.CheckState.Checked
			End If
		Next intOstatne
		intOstatne = 14
		If pocetsm(1 + intOstatne, 0) Then
			optdochachadzka(intOstatne).CheckState = System.Windows.Forms.CheckState.Checked
		End If
		
		If pocetsm(12, 0) Then
			Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		If pocetsm(13, 0) Then
			Check2.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		If pocetsm(14, 0) Then
			Check3.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		
		' ShowGroups fills TreeView1, and TreeView1_AfterSelect is run for Nodes(0), so the tree
		' needs at least one node.
		Call show_doch_graf()
		
		Call frmMain.ShowGroups(TreeView1, Nothing, Nothing, Nothing)
		TreeView1_AfterSelect(TreeView1.Nodes(0), Nothing)
		ShowPersons()
		Call show_doch_graf()
		
		'PRELOCALIZATION
		label1.Text = moddennypraccas.previewvyhl
		Frame1.Text = moddennypraccas.previewframecapt
		Cmdzrus.Text = moddennypraccas.novyzamzrus
		Text = moddennypraccas.statcaption
		Label14.Text = moddennypraccas.statlabel14
		Optdochadzka.Text = moddennypraccas.statOptdochadzka
		
		' langing frame in first tab
		
		
		For intOstatne = 0 To 10
			' Box 4 keeps its designer caption, and boxes 14, 16 and 17 get their captions
			' separately below.
			If intOstatne <> 4 Then optdochachadzka(intOstatne).Text = moddennypraccas.statOptdochachadzka(intOstatne)
		Next intOstatne
		
		Label8.Text = moddennypraccas.statlabel8
		Label11.Text = moddennypraccas.statlabel11
		
		Check1.Text = moddennypraccas.statcheck1
		Check2.Text = moddennypraccas.statcheck2
		Check3.Text = moddennypraccas.statcheck3
		
		Label4.Text = moddennypraccas.statlabel4
		Label5.Text = moddennypraccas.statlabel5
		Optoneskorenie.Text = moddennypraccas.statOptoneskorenie
		Optoppr.Text = moddennypraccas.statOptoppr
		Label3.Text = moddennypraccas.statlabel3
		' Label7 shows the same text as Label3.
		Label7.Text = moddennypraccas.statlabel3
		optceleobdpbie.Text = moddennypraccas.statoptceleobdpbie
		Optpodnoch.Text = moddennypraccas.statOptpodnoch
		optpotyzdnoch.Text = moddennypraccas.statoptpotyzdnoch
		optpomesiacoch.Text = moddennypraccas.statoptpomesiacoch
		optpostvrtroku.Text = moddennypraccas.statoptpostvrtroku
		Optpopolroku.Text = moddennypraccas.statOptpopolroku
		Optporoku.Text = moddennypraccas.statOptporoku
		Cmdvybergrafu.Text = moddennypraccas.statCmdvybergrafu
		
		Toolbar1.Items(1).ToolTipText = moddennypraccas.statpopis_2
		Toolbar1.Items(3).ToolTipText = moddennypraccas.statpopis_4
		
		optdochachadzka(14).Text = moddennypraccas.statoptdochachadzka_14
		optdochachadzka(16).Text = moddennypraccas.statoptdochachadzka_16
		optdochachadzka(17).Text = moddennypraccas.statoptdochachadzka_17
		
		Opthod(0).Text = moddennypraccas.statopthod_0
		Opthod(1).Text = moddennypraccas.statopthod_1
		
		SSTab1.TabPages(0).Text = moddennypraccas.statsstab1_1
		SSTab1.TabPages(1).Text = moddennypraccas.statsstab1_2
		SSTab1.TabPages(2).Text = moddennypraccas.statsstab1_3
		
		Label13.Text = moddennypraccas.statzmien
		SetWorkState("")
	End Sub
	
	''' <summary>
	''' This form closes frmhiststat1 and drops the reference to it.
	''' </summary>
	Private Sub Frmstatistika_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		frmhiststat1.Close()
		frmhiststat1 = Nothing
	End Sub
	
	''' <summary>
	''' Check1 redraws the delay graph, while Check2 and Check3 below redraw the graph shown by
	''' Optoppr.
	''' </summary>
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		
		Call show_oneskorenie_graf()
		Call show_oneskorenie_graf()
		
	End Sub
	
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		
		Call show_oneskoreniepripr_graf()
		Call show_oneskoreniepripr_graf()
		
	End Sub
	
	Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
		
		Call show_oneskoreniepripr_graf()
		Call show_oneskoreniepripr_graf()
		
	End Sub
	
	Private Sub MaskEdBox1_Change()
		
	End Sub
	
	Private Sub optceleobdpbie_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optceleobdpbie.CheckedChanged
		
		' The designer checks this option inside InitializeComponent, before the control arrays
		' pomoc uses are filled; Frmstatistika_Load does that first count, so only a shown form counts here.
		If eventSender.Checked And Visible Then
			' Any error raised inside pomoc returns here, and execution goes on after the call, so
			' the rest of pomoc is skipped silently.
			On Error Resume Next
			
			Call pomoc()
			
		End If
		
	End Sub
	
	Private Sub Optdochadzka_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optdochadzka.CheckedChanged
		
		' Only the newly checked option acts. It clears the other two graph options, recomputes
		' through nastav_jednotlive and draws the attendance graph.
		If eventSender.Checked Then
			Optoneskorenie.Checked = False
			Optoppr.Checked = False
			
			On Error Resume Next
			'trocha velkopane na vyhodnocovanie.
			Call nastav_jednotlive()
			Call show_doch_graf()
		End If
		
	End Sub
	
	Private Sub optdochachadzka_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optdochachadzka.CheckStateChanged
		Dim Index As Short = optdochachadzka.GetIndex(eventSender)
		' Box changes made while a refresh has teraz set to False are ignored.
		If Not teraz Then Exit Sub
				
				' trocha velkopane na vyhodnocovanie.
				
				Call show_doch_graf()
				
				' opat je problem s %
				
				If Opthod(0).Checked = True Then
					' The percentages are recomputed through the Opthod option that is checked. If
					' neither is checked, that handler does nothing.
					Opthod_CheckedChanged(Opthod(0), New System.EventArgs())
				Else
					Opthod_CheckedChanged(Opthod(1), New System.EventArgs())
				End If
		
	End Sub
	
	''' <summary>
	''' Fills lblperc with each row's share of the total: hours when Opthod(0) is checked, shifts
	''' when Opthod(1) is.
	''' </summary>
	Private Sub Opthod_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opthod.CheckedChanged
		
		If eventSender.Checked Then
			Dim I As Short
			Dim Index As Short = Opthod.GetIndex(eventSender)
			
			If Index = 0 Then
				For I = 0 To 24
					' This loop jumps from 11 to 16, so it skips rows 11 to 15, one more than the
					' tick-box loops skip. Row 14 is then handled on its own.
					If I = 11 Then I = 16
					If CSng(Lbldochspoluhod.Text) <> 0 Then
						' CShort rounds half to even. For 7.5 hours out of 60, 12.5 becomes 12.
						lblperc(I).Text = CStr(CShort(100 * CSng(lblhod(I).Text) / CSng(Lbldochspoluhod.Text)))
					Else
						' A total of zero gives 0 instead of dividing.
						lblperc(I).Text = CStr(0)
					End If
				Next I
				
				If CSng(Lbldochspoluhod.Text) <> 0 Then
					lblperc(14).Text = CStr(CShort(100 * CSng(lblhod(14).Text) / CSng(Lbldochspoluhod.Text)))
				Else
					lblperc(14).Text = CStr(0)
				End If
			Else
				
				For I = 0 To 24
					If I = 11 Then I = 16
					If CSng(lbldochspolusmien.Text) <> 0 Then
						lblperc(I).Text = CStr(CShort(100 * CSng(lblsmen(I).Text) / CSng(lbldochspolusmien.Text)))
					Else
						lblperc(I).Text = CStr(0)
					End If
				Next I
				
				If CSng(lbldochspolusmien.Text) <> 0 Then
					lblperc(14).Text = CStr(CShort(100 * CSng(lblsmen(14).Text) / CSng(lbldochspolusmien.Text)))
				Else
					lblperc(14).Text = CStr(0)
				End If
				
			End If
			Call show_doch_graf()
		End If
	End Sub
	''' <summary>
	''' Maps 0 to 11 and any other value to one less, for example 3 to 2.
	''' </summary>
	Public Function preved1(ByRef i1 As Short) As Object
		If i1 = 0 Then
			preved1 = 11
		Else
			preved1 = i1 - 1
		End If
	End Function
	''' <summary>
	''' Values 16 to 24 map to themselves, 0 maps to 11 and 1 to 14. Everything else drops by two,
	''' so 5 becomes 3.
	''' </summary>
	Public Function preved2(ByRef i1 As Short) As Object
		preved2 = i1 - 2
		If i1 = 0 Then preved2 = 11
		If i1 = 1 Then preved2 = 14
		If i1 = 16 Then preved2 = 16
		If i1 = 17 Then preved2 = 17
		If i1 = 18 Then preved2 = 18
		If i1 = 19 Then preved2 = 19
		If i1 = 20 Then preved2 = 20
		If i1 = 21 Then preved2 = 21
		If i1 = 22 Then preved2 = 22
		If i1 = 23 Then preved2 = 23
		If i1 = 24 Then preved2 = 24
	End Function
	
	
End Class
