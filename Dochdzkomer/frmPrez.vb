' Lets the user pick a reporting period (a week, a month, a numbered week inside a month, or an
' explicit date range) and turns it into SQL text over Peciatky plus a display label. Callers read
' the results through CreatedQuery, CreatedQuerynom and CreatedLabel. On load the earliest and
' latest Time1 values bound the year list in Combo1 and the "nn.yyyy" entries in lstSelect.
' cmdOK_Click splits txtYear at the dot to get its numbers. It also runs while the form is hidden,
' restoring the last mode from the shared poslednykrattyzdne and kopiatxtyear so the query can be
' rebuilt without user input. The date-range limits persist between runs as the database
' properties datum1 and datum2.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Public Class frmPrez
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Full select with the period filter and ORDER BY, built by cmdOK_Click and read through
	''' CreatedQuery.
	''' </summary>
	Dim Query As String
	''' <summary>
	''' Base select captured before any period filter; at the end of cmdOK_Click it gets only a year
	''' filter (or none, in week mode) and its own ordering.
	''' </summary>
	Dim querynom As String
	''' <summary>
	''' Zero-based index of the checked optMWeek button, added to the week number of the month's
	''' first day; reset to 0 on load.
	''' </summary>
	Dim sWeek As Short
	Public syear As Short
	Public optweekvalue As Boolean
	Public optmonthvalue As Boolean
	Public txtyearText As String
	''' <summary>
	''' When False, FormClosing skips writing the date boxes back to datum1/datum2; the hidden
	''' default-range path in cmdOK_Click clears it.
	''' </summary>
	Public ulozit As Boolean
	''' <summary>
	''' Latest and earliest Time1 found on load; LoadWeeks and LoadMonths step fdate forward as a
	''' cursor and restore it afterwards.
	''' </summary>
	Private ldate As Date
	Private fdate As Date
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		teraz = False
		Me.Close()
	End Sub
	''' <summary>
	''' Builds query1 and sLabel from the public fields alone, without reading any control.
	''' txtyearText is split at its first dot: "07.2024" gives rok = 7 and tyzd = 2024.
	''' </summary>
	Public  Sub cmdok1_click()
		Dim FirstSumDay As Date
		Dim rok As Short
		Dim tyzd As Short
		rok = Microsoft.VisualBasic.Left(txtyearText, InStr(1, txtyearText, ".") - 1)
		tyzd = Microsoft.VisualBasic.Right(txtyearText, Len(txtyearText) - InStr(1, txtyearText, "."))
		If optweekvalue = True Then
			query1 = " DatePart('ww', Time1, 2) = " & rok
			FirstSumDay = Module3.zisti_pondelok(rok, tyzd)
			Modulespol.FirstSumDay = FirstSumDay
			' Seven-day window from FirstSumDay through six days later, inclusive; comparing
			' DateValue results ignores the time of day.
			query1 = " Datevalue(time1)>=datevalue('" & FirstSumDay & "') and Datevalue(time1)<=datevalue('" & DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, FirstSumDay) & "') "
			sLabel = VB6.Format(rok, "00") & "." & cotyzd & tyzd
		End If
		If optmonthvalue = True Then
			' DateSerial takes the year first, so tyzd is the year and rok the month here.
			Modulespol.FirstSumDay = DateSerial(tyzd, rok, 1)
			query1 = "DatePart('m', Time1) = " & rok
			sLabel = VB6.Format(rok, "00") & "." & comes & tyzd
		End If
		' Every non-week selection is also limited to the year held in tyzd.
		If optweekvalue = False Then
			query1 = query1 & " and DatePart('yyyy', Time1) = " & tyzd
		End If
		jezobrazenymesiac = optmonthvalue
	End Sub
	
	''' <summary>
	''' When visible, reads the controls and records the mode in poslednykrattyzdne (1 week, 2
	''' month, 3 to 7 week-of-month, 10 date range) plus the text in kopiatxtyear; when hidden, it
	''' restores the controls from those values. Both paths then build Query, querynom and sLabel,
	''' and the form hides.
	''' </summary>
	Public Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Dim lhen As Boolean
		Dim mes As Short
		Dim tyzd As Short
		Dim secondsumday As Date
		Dim i As Short
		Dim neupr As Date
		Dim soddatesk As String
		Dim iissrok As Short
		
		
		
		lhen = True
		' Until the handler is replaced at the date-range step, a failing line (for example
		' converting an empty txtYear) just continues with the next one.
		On Error Resume Next
		If Me.Visible = True Then
			If lstSelect.SelectedIndex >= 0 Then txtYear.Text = VB6.GetItemString(lstSelect, lstSelect.SelectedIndex)
			kopiatxtyear = txtYear.Text
			If optWeek.Checked = True Then poslednykrattyzdne = 1
			If optMounth.Checked = True Then poslednykrattyzdne = 2
			If Option4.Checked = True Then poslednykrattyzdne = 10
			
			
			If optWMounth.Checked = True Then
				' Stores 3 plus the checked button's index, so optMWeek(2) stores 5.
				For i = 0 To 4
					If optMWeek(i).Checked = True Then poslednykrattyzdne = 3 + i
				Next 
			End If
		Else
			txtYear.Text = kopiatxtyear
			If poslednykrattyzdne = 1 Then optWeek.Checked = True
			' No usable stored mode (for example 0 on first use) falls back to the main menu:
			' month, then date range, else week.
			If (poslednykrattyzdne < 1 Or poslednykrattyzdne > 7) And poslednykrattyzdne <> 10 And poslednykrattyzdne <> 10 Then
				If frmMain.mnuMesiac.Checked Then
					LoadMonths()
					optMounth.Checked = True
				Else
					If frmMain.mnuObdobie.Checked Then
						Option4.Checked = True
						' The computed default range must not overwrite the saved datum1/datum2 on
						' close.
						ulozit = False
						neupr = Now
						' Start date is day prvyden of this month, or of the previous month if
						' today is earlier: with prvyden 15 and today 10 March it is 15 February.
						If DatePart(Microsoft.VisualBasic.DateInterval.Day, neupr) < prvyden Then neupr = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -1, neupr)
						
						iissrok = prvyden
						soddatesk = DateValue(iissrok & ". " & DatePart(Microsoft.VisualBasic.DateInterval.Month, neupr) & "." & DatePart(Microsoft.VisualBasic.DateInterval.Year, neupr))
						' If that day does not exist in the month (31 in April), DateValue fails
						' under Resume Next, soddatesk stays non-date, and the day is lowered
						' until it parses.
						Do Until IsDate(soddatesk)
							iissrok = iissrok - 1
							soddatesk = DateValue(iissrok & ". " & DatePart(Microsoft.VisualBasic.DateInterval.Month, neupr) & "." & DatePart(Microsoft.VisualBasic.DateInterval.Year, neupr))
						Loop 
						
						MaskEdBox1.Text = soddatesk
						neupr = Now
						' End date is day prvyden of the next month when today has reached
						' prvyden, minus one day: prvyden 15 and today 20 March gives 15 March to
						' 14 April.
						If DatePart(Microsoft.VisualBasic.DateInterval.Day, neupr) >= prvyden Then
							neupr = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, neupr)
						End If
						iissrok = prvyden
						soddatesk = iissrok & ". " & DatePart(Microsoft.VisualBasic.DateInterval.Month, neupr) & "." & DatePart(Microsoft.VisualBasic.DateInterval.Year, neupr)
						If Not IsDate(soddatesk) Then
							' A day missing from that month becomes the month's last day (first
							' day, plus a month, minus a day) before the shared one-day step back
							' below.
							neupr = DateValue(1 & ". " & DatePart(Microsoft.VisualBasic.DateInterval.Month, neupr) & "." & DatePart(Microsoft.VisualBasic.DateInterval.Year, neupr))
							neupr = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, neupr)
							neupr = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, neupr)
						Else
							neupr = CDate(soddatesk)
						End If
						neupr = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, neupr)
						MaskEdBox2.Text = neupr
					Else
						LoadWeeks()
						optWeek.Checked = True
					End If
					
				End If
			End If
			
			If poslednykrattyzdne = 2 Then optMounth.Checked = True
			If poslednykrattyzdne = 10 Then Option4.Checked = True
			If poslednykrattyzdne >= 3 And poslednykrattyzdne <= 7 Then
				optWMounth.Checked = True
				optMWeek(poslednykrattyzdne - 3).Checked = True
			End If
		End If
		
		' txtYear holds "nn.yyyy": tyzd gets the week or month number before the dot, mes the year
		' after it.
		tyzd = Microsoft.VisualBasic.Left(txtYear.Text, InStr(1, txtYear.Text, ".") - 1)
		mes = Microsoft.VisualBasic.Right(txtYear.Text, Len(txtYear.Text) - InStr(1, txtYear.Text, "."))
		If SelDatabase > 1 Then
			' This variant reads Peciatky without joining Persons, fetches the name by subquery
			' and reports state as 3 - SelDatabase (SelDatabase 2 gives 1). Its WHERE stays empty
			' unless a person is chosen.
			Query = "SELECT  (select min(name) from persons where persons.pindex=peciatky.pindex) as name,Time1, Time2, Type, Smena, Odchod," & 3 - SelDatabase & " as state,Peciatky.* FROM Peciatky WHERE  "
			' 1000 means all persons, so no person filter is added; each later condition then
			' omits its leading AND via the IIf in the same case.
			If SelectedIndex <> 1000 Then Query = Query & " Peciatky.PIndex = " & SelectedIndex
		Else
			Query = "SELECT Name, Time1, Time2, Type, Smena, Odchod, State, Peciatky.* FROM Peciatky, Persons WHERE Persons.PIndex = Peciatky.PIndex"
			If SelectedIndex <> 1000 Then Query = Query & " AND Peciatky.PIndex = " & SelectedIndex
		End If
		querynom = Query
		If optWeek.Checked = True Then
			frmprezakoe = False
			' FirstSumDay is the module-level value, shared with other code, not a local.
			FirstSumDay = Module3.zisti_pondelok(tyzd, mes)
			query1 = " Datevalue(time1)>=datevalue('" & FirstSumDay & "') and Datevalue(time1)<=datevalue('" & DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, FirstSumDay) & "') "
			Query = Query & (IIf((SelectedIndex = 1000 And SelDatabase > 1), "", " AND ")) & query1
			sLabel = VB6.Format(tyzd, "00") & "." & cotyzd & mes
		End If
		If optMounth.Checked = True Then
			frmprezakoe = True
			' Month mode filters on month number here; the year is appended in the final Else
			' branch below.
			FirstSumDay = DateSerial(mes, tyzd, 1)
			query1 = "DatePart('m', Time1) = " & tyzd
			
			Query = Query & (IIf((SelectedIndex = 1000 And SelDatabase > 1), "", " AND ")) & query1
			sLabel = VB6.Format(tyzd, "00") & "." & comes & mes
		End If
		
		If optWMounth.Checked = True Then
			frmprezakoe = False
			FirstSumDay = DateSerial(mes, tyzd, 1)
			secondsumday = DateSerial(mes, tyzd, 1)
			
			Dim tydden As Short
			' Week-of-year (Monday first) of the month's first day plus sWeek: a month starting in
			' week 10 with the third button (index 2) selects week 12, still limited to that
			' month.
			tydden = DatePart(Microsoft.VisualBasic.DateInterval.WeekOfYear, secondsumday, Microsoft.VisualBasic.FirstDayOfWeek.Monday) + sWeek
			query1 = "DatePart('ww', Time1, 2) = " & tydden & " AND DatePart('m', Time1) = " & tyzd
			
			Query = Query & (IIf((SelectedIndex = 1000 And SelDatabase > 1), "", " AND ")) & query1
			sLabel = VB6.Format(tydden, "00") & "." & cotyzd
		End If
		
		
		' The date-range path validates both boxes and carries its own ORDER BY inside query1, so
		' it skips the ordering branches below.
		If Option4.Checked = True Then
			If Not IsDate(MaskEdBox1.Text) Then
				msgbox1("Nesprávný formát dátumu", 0, "", Nothing, Nothing)
				MaskEdBox1.Focus()
				Exit Sub
			Else
				If Not IsDate(MaskEdBox2.Text) Then
					msgbox1("Nesprávný formát dátumu", 0, "", Nothing, Nothing)
					MaskEdBox2.Focus()
					Exit Sub
				End If
				' From here an error jumps to chyba, which reports the bad date and then continues
				' into dalej with whatever Query holds.
				On Error GoTo chyba
				FirstSumDay = DateValue(MaskEdBox1.Text)
				secondsumday = DateValue(MaskEdBox1.Text)
				query1 = " date>=datevalue('" & DateValue(MaskEdBox1.Text) & "') and  date<=datevalue('" & DateValue(MaskEdBox2.Text) & "') " & " ORDER BY  Date,Smena,iif(isnull(spectyp),0,spectyp),time1, Type"
				Query = Query & (IIf((SelectedIndex = 1000 And SelDatabase > 1), "", " AND ")) & query1
				sLabel = "od " & DateValue(MaskEdBox1.Text) & " do " & DateValue(MaskEdBox2.Text)
				' lhen is always True here, so the chosen range is always saved to the database
				' properties.
				If Me.Visible = True Or lhen Then
					datadb.Properties("datum1").value = DateValue(MaskEdBox1.Text)
					datadb.Properties("datum2").value = DateValue(MaskEdBox2.Text)
				End If
				GoTo dalej
chyba: 
				msgbox1("Nesprávný formát dátumu", 0, "", Nothing, Nothing)
				Debug.Print(Query)
			End If
		ElseIf optWeek.Checked = True Then 
			' The week filter is already a full date window, so no year condition is needed.
			Query = Query & " ORDER BY  date,iif(iif(isnull(spectyp),0,spectyp)=2,1,0),time1,smena,type"
		Else
			' query1 is wrapped with the year too, so it matches the filter used in Query.
			query1 = "(" & query1 & " And Year(Time1) = " & mes & ")"
			Query = Query & " AND Year(Time1) = " & mes & " ORDER BY  date,iif(iif(isnull(spectyp),0,spectyp)=2,1,0),time1,smena,type"
		End If
		
' querynom never gets the period filter; outside week mode it is limited only to the year in mes.
dalej: 
		If optWeek.Checked = True Then
			querynom = querynom & " ORDER BY  iif(isnull(spectyp),0,spectyp),time1, Type"
		Else
			querynom = querynom & (IIf((SelectedIndex = 1000 And SelDatabase > 1), "", " AND ")) & " Year(Time1) = " & mes & " ORDER BY  iif(isnull(spectyp),0,spectyp),time1, Type"
		End If
		jezobrazenymesiac = optMounth.Checked
		' Hiding rather than closing keeps the fields alive for the Created* properties.
		Me.Hide()
		Exit Sub
chyba1: 
'UPGRADE_WARNING: Couldn't resolve default property of object Text1. Kliknite tu, čím sa získa pomoc.
		msgbox1(TEXT48, 48, Text1, Nothing, Nothing)
	End Sub
	
	''' <summary>
	''' Changing the year re-runs the checked mode's handler so lstSelect is refilled for that year.
	''' </summary>
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		If optMounth.Checked = True Then
			optMounth_CheckedChanged(optMounth, New System.EventArgs())
		End If
		If optWMounth.Checked = True Then
			optWMounth_CheckedChanged(optWMounth, New System.EventArgs())
		End If
		If optWeek.Checked = True Then
			optWeek_CheckedChanged(optWeek, New System.EventArgs())
		End If
	End Sub
	Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
		
	End Sub
	
	Private Sub frmPrez_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		Me.txtYear.Focus()
	End Sub
	
	
	
	Private Sub frmPrez_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		frmPrez_Load()
		
	End Sub
	''' <summary>
	''' Public so it can be run without the Load event; it sets up ranges, lists and captions.
	''' </summary>
	Public Sub frmPrez_Load()
		ulozit = True
		On Error GoTo L100
		
		Module1.SetWorkState("prebieha zistenie obdobia")
		
		
		' Snapshot of the newest and oldest Time1 over persons with pindex at or above 5000, or
		' below it, depending on mnuDBase item 3.
		Dim rsTemp As DAO.Recordset = datadb.OpenRecordset("select max(time1),min(time1) from peciatky where pindex" & IIf(frmMain.mnuDBase.Item(3).Checked, ">=", "<") & "5000", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		
		
		
		
		' An empty result, or any error while reading, reaches L100, which falls back to the
		' current time for both bounds.
		If rsTemp.EOF Then
		Else
			rsTemp.MoveFirst()
			fdate = rsTemp.Fields(1).value
			ldate = rsTemp.Fields(0).value
			rsTemp.Close()
			GoTo L101
			
		End If
		
L100: 
		
		If Not rsTemp Is Nothing Then rsTemp.Close()
		fdate = Now
		ldate = Now
L101: 
		sWeek = 0
		' vymazcombo1 forces the year list to be rebuilt once.
		If vymazcombo1 Then Combo1.Items.Clear()
		vymazcombo1 = False
		' Fills Combo1 with every year from fdate's to ldate's (2021 to 2024 gives four entries)
		' and selects the last.
		If Combo1.Items.Count = 0 Then
			txtYear.Text = VB6.GetItemString(lstSelect, lstSelect.Items.Count - 1)
			
			Dim mbcount As Short
			Dim fyears, lyears As Short
			fyears = VB6.Format(fdate, "yyyy")
			lyears = VB6.Format(ldate, "yyyy")
			For mbcount = fyears To lyears
				Combo1.Items.Add(CStr(mbcount))
			Next mbcount
			Combo1.Text = VB6.GetItemString(Combo1, Combo1.Items.Count - 1)
		End If
		LoadMonths()
		Label1.Text = histlabel1 ''Obdobie
		Label2.Text = histlabel2 ''Nastavte Rok
		optWMounth.Text = histwmount 'Mesiac týždňov
		
		Dim prechagen As String
		' comes is borrowed to capitalize both captions and restored afterwards, so other code
		' sees its original value.
		prechagen = comes
		comes = Trim(comes)
		optMounth.Text = UCase(Microsoft.VisualBasic.Left(comes, 1)) & Mid(comes, 2, Len(comes)) ''Mesiac
		comes = Trim(cotyzd)
		optWeek.Text = UCase(Microsoft.VisualBasic.Left(comes, 1)) & Mid(comes, 2, Len(comes)) ''Týždeň
		comes = prechagen
		cmdOk.Text = novyzamok
		cmdCancel.Text = novyzamzrus 'Zrušiť
		prepis_jazyk(Option4.Text, frmPrez_option4) ''Obdobie
		Module1.SetWorkState("")
		nastav_obd()
		MaskEdBox1.Enabled = Option4.Checked
		MaskEdBox2.Enabled = Option4.Checked
	End Sub
	''' <summary>
	''' Loads the saved range; an invalid value is replaced by a single space. If the properties are
	''' absent, the error path creates both as text holding a space.
	''' </summary>
	Private Sub nastav_obd()
		On Error GoTo chyba
		
		MaskEdBox1.Text = datadb.Properties("datum1").value
		If Not IsDate(MaskEdBox1.Text) Then datadb.Properties("datum1").value = " " : MaskEdBox1.Text = " "
		MaskEdBox2.Text = datadb.Properties("datum2").value
		If Not IsDate(MaskEdBox2.Text) Then datadb.Properties("datum2").value = " " : MaskEdBox2.Text = " "
		Exit Sub
chyba: 
		datadb.Properties.Append(datadb.CreateProperty("datum1", DAO.DataTypeEnum.dbText, " "))
		datadb.Properties.Append(datadb.CreateProperty("datum2", DAO.DataTypeEnum.dbText, " "))
		
	End Sub
	Private Sub List1_Click()
		
	End Sub
	
	''' <summary>
	''' Saves only the boxes that hold valid dates; closing is never cancelled.
	''' </summary>
	Private Sub frmPrez_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		Dim i As Short
		If ulozit = False Then Exit Sub
		
		On Error Resume Next
		If IsDate(MaskEdBox1.Text) Then datadb.Properties("datum1").value = DateValue(MaskEdBox1.Text)
		If IsDate(MaskEdBox2.Text) Then datadb.Properties("datum2").value = DateValue(MaskEdBox2.Text)
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Double-click selects the period and confirms it at once.
	''' </summary>
	Private Sub lstSelect_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSelect.DoubleClick
		txtYear.Text = VB6.GetItemString(lstSelect, lstSelect.SelectedIndex)
		cmdOK_Click(cmdOk, New System.EventArgs())
	End Sub
	
	
	''' <summary>
	''' The date range uses only the two date boxes, so the list, year and week buttons are
	''' disabled.
	''' </summary>
	Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
		If eventSender.Checked Then
			Dim i As Short
			For i = 0 To 4
				optMWeek(i).Enabled = False
			Next i
			lstSelect.Enabled = False
			Combo1.Enabled = False
			MaskEdBox1.Enabled = True
			MaskEdBox2.Enabled = True
			txtYear.Enabled = False
		End If
	End Sub
	
	''' <summary>
	''' OK stays disabled while no period text is present.
	''' </summary>
	Private Sub txtYear_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYear.TextChanged
		cmdOk.Enabled = Not (txtYear.Text = "")
	End Sub
	
	Private Sub txtYear_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYear.Enter
		
	End Sub
	
	Private Sub lstSelect_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSelect.SelectedIndexChanged
		txtYear.Text = VB6.GetItemString(lstSelect, lstSelect.SelectedIndex)
	End Sub
	
	Private Sub optWMounth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWMounth.CheckedChanged
		Dim i As Short
		If (eventSender.Checked) Then
			lstSelect.Enabled = True
			MaskEdBox1.Enabled = False
			MaskEdBox2.Enabled = False
			txtYear.Enabled = True
			For i = 0 To 4
				optMWeek(i).Enabled = True
			Next i
			LoadMonths()
			If Me.Visible Then txtYear.Focus()
		End If
	End Sub
	
	''' <summary>
	''' GetIndex gives the button's position in the optMWeek array, which becomes the offset used in
	''' week-of-month mode.
	''' </summary>
	Private Sub optMWeek_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMWeek.CheckedChanged
		
		If eventSender.Checked Then
			Dim Index As Short = optMWeek.GetIndex(eventSender)
			sWeek = Index
		End If
	End Sub
	
	Private Sub optMounth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMounth.CheckedChanged
		Dim i As Short
		If eventSender.Checked Then
			On Error Resume Next
			For i = 0 To 4
				optMWeek(i).Enabled = False
			Next i
			lstSelect.Enabled = True
			MaskEdBox1.Enabled = False
			MaskEdBox2.Enabled = False
			txtYear.Enabled = True
			LoadMonths()
			txtYear.Focus()
		End If
	End Sub
	
	Private Sub optWeek_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWeek.CheckedChanged
		Dim i As Short
		If eventSender.Checked Then
			On Error Resume Next
			lstSelect.Enabled = True
			MaskEdBox1.Enabled = False
			MaskEdBox2.Enabled = False
			txtYear.Enabled = True
			For i = 0 To 4
				optMWeek(i).Enabled = False
			Next i
			LoadWeeks()
			txtYear.Focus()
		End If
	End Sub
	
	''' <summary>
	''' Reading this property also prints the query to debug output.
	''' </summary>
	Public ReadOnly Property CreatedQuery() As String
		Get
			CreatedQuery = Query
			Debug.Print(Query)
		End Get
	End Property
	Public ReadOnly Property CreatedQuerynom() As String
		Get
			CreatedQuerynom = querynom
		End Get
	End Property
	
	Public ReadOnly Property CreatedLabel() As String
		Get
			CreatedLabel = sLabel
		End Get
	End Property
	
	''' <summary>
	''' Steps fdate a week at a time from the earliest to the latest record, listing "ww.yyyy" for
	''' weeks whose year (as set in rok by ISOWeekNum) matches Combo1. After the loop, the week
	''' containing ldate is added if the last step passed ldate but landed in the same week.
	''' </summary>
	Private Sub LoadWeeks()
		Dim actdate As Date
		Dim aWeek As Short
		Dim tyzdzac As Short
		Dim rok, rok1 As Short
		actdate = fdate
		With lstSelect
			.Items.Clear()
			Do
				aWeek = Module3.ISOWeekNum(fdate, rok)
				If rok = CShort(Combo1.Text) Then .Items.Add(VB6.Format(aWeek, "00") & "." & rok)
				fdate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, fdate)
			Loop Until fdate > ldate
			
			aWeek = Module3.ISOWeekNum(fdate, rok)
			tyzdzac = Module3.ISOWeekNum(ldate, rok1)
			
			If aWeek = tyzdzac And fdate > ldate And rok = CShort(Combo1.Text) Then
				.Items.Add(VB6.Format(aWeek, "00") & "." & rok)
			End If
			' While hidden, the newest item is preselected so a hidden cmdOK_Click picks the
			' latest period.
			If Me.Visible Then
				.SelectedIndex = -1
			Else
				.SelectedIndex = .Items.Count - 1
			End If
		End With
		fdate = actdate
	End Sub
	''' <summary>
	''' Lists "mm.yyyy" for each month from the first to the last record within the Combo1 year.
	''' Comparing month + 12 * year avoids year-boundary errors: November 2023 to February 2024 with
	''' 2024 selected gives 01.2024 and 02.2024.
	''' </summary>
	Private Sub LoadMonths()
		Dim cc As Integer
		Dim discar As Integer
		Dim actdate As Date
		
		actdate = fdate
		With lstSelect
			.Items.Clear()
			Do
				If VB6.Format(fdate, "yyyy") = Me.Combo1.Text Then
					.Items.Add(VB6.Format(fdate, "mm.yyyy"))
				End If
				fdate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, fdate)
			Loop Until DatePart(Microsoft.VisualBasic.DateInterval.Month, fdate) + 12 * DatePart(Microsoft.VisualBasic.DateInterval.Year, fdate) > DatePart(Microsoft.VisualBasic.DateInterval.Month, ldate) + 12 * DatePart(Microsoft.VisualBasic.DateInterval.Year, ldate)
			If Me.Visible = True Then
				.SelectedIndex = -1
			Else
				.SelectedIndex = .Items.Count - 1
			End If
		End With
		fdate = actdate
	End Sub
	
	''' <summary>
	''' Type-ahead: selects the first list item starting with the typed text. An exact single match
	''' fills in the whole item, no match clears the selection, and Enter takes the selected item.
	''' </summary>
	Private Sub txtYear_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtYear.KeyUp
		Dim i As Short
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim repase As String
		Dim pocpism
		Dim ukaz As Boolean
		Dim vyhovujuceh
		
		pocpism = Len(txtYear.Text)
		i = 0
		vyhovujuceh = 0
		ukaz = False
		repase = txtYear.Text
		Do While i <= lstSelect.Items.Count - 1
			If Microsoft.VisualBasic.Left(VB6.GetItemString(lstSelect, i), pocpism) = txtYear.Text Then
				' Setting SelectedIndex fires SelectedIndexChanged, which overwrites txtYear, so
				' the typed text and caret position are put back.
				If Not ukaz Then lstSelect.SelectedIndex = i : txtYear.Text = repase : txtYear.SelectionStart = Len(repase)
				ukaz = True
				vyhovujuceh = vyhovujuceh + 1
			End If
			i = i + 1
		Loop 
		If Not ukaz Then
			repase = txtYear.Text
			lstSelect.SelectedIndex = -1
			txtYear.Text = repase
		End If
		If (vyhovujuceh = 1) Then txtYear.Text = VB6.GetItemString(lstSelect, lstSelect.SelectedIndex)
		If KeyCode = System.Windows.Forms.Keys.Enter And lstSelect.SelectedIndex >= 0 Then
			txtYear.Text = VB6.GetItemString(lstSelect, lstSelect.SelectedIndex)
		End If
		
	End Sub
	
	Private Sub frmPrez_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
		' Each time the form is shown, the newest period is preselected.
		If Me.Visible Then lstSelect.SelectedIndex = lstSelect.Items.Count - 1
	End Sub
	
End Class
