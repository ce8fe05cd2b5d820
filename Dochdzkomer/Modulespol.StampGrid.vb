' Fills a flex grid with the selected person's records returned by a caller-given SQL query, one
' row per record of Type 0 to 5, grouped by day. It also tallies planned working days and their
' field-2 amounts into tsxdni. Control and data pass through module-level state: settrs
' (settings), dochpecrs (the query result), FirstSumDay/LastSumDay (the day range),
' tsxdni/tsxsum/tsxpre (totals) and LastRow/LastCol (cursor). The order is fixed: the controls are
' resolved first, then both recordsets are opened, then the planned days are counted. After that
' each calendar day is filtered and written row by row, TSxx receives the records whose field 10
' is above zero, columns are widened, and the summary is shown.
Option Strict Off
Option Explicit On

Imports AxMSFlexGridLib
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.PowerPacks
Imports scripting
Imports dao
Imports AxScrollBoxXControl1
Imports AxMSHierarchicalFlexGridLib
Partial Module Modulespol
	
	
	''' <summary>
	''' dbgDoch is optional; when omitted the main grid is fetched, so the rest of the code always
	''' has a grid to fill.
	''' </summary>
	Public Sub showpeciatky(ByRef sql As String, Optional ByRef dbgDoch As AxMSFlexGridLib.AxMSFlexGrid = Nothing)
		Dim tlacidlo As System.Windows.Forms.Button
		Dim datum As Date
		Dim pocet_dni As Short
		Dim dbgDoch1 As AxMSFlexGridLib.AxMSFlexGrid
		Dim den_txt As String
		Dim pomdatum As Date
		Dim pomcnt As Object = 0
		Dim hod_sviatky As Object
		Dim fi, sirka As Integer
		Dim k As Short
		Dim popis As System.Windows.Forms.Label
		Dim hranica As Integer
		Dim smena As Short
		Dim pomtxt, datum_zac As Object
		Dim riadok As Short
		Dim rsden As DAO.Recordset
		Dim pomstr As String
		Dim posuvnik As AxScrollBoxXControl1.AxScrollBoxX
		Dim pomsuma As Decimal
		Dim pom_prechod As Boolean
		
		Module1.SetWorkState(TEXT44 & " pre " & SelectedName)
		datum_zac = DateValue("1.1.1980")
		Module3.dbgDoch_Click()
		pomtxt = ""
		popis = Nothing
		tlacidlo = Nothing
		dbgDoch1 = Nothing
		posuvnik = Nothing
		' GetViewControls fills the four controls by reference and is told whether the caller
		' passed a grid. A True result skips all loading, but the work-state reset, control
		' showing and form resize at the end still run.
		If CBool(Module3.GetViewControls(popis, tlacidlo, dbgDoch1, posuvnik, sql, IsNothing(dbgDoch))) Then
		Else
			If IsNothing(dbgDoch) Then
				Module3.GetMainGrid(dbgDoch)
			End If
			rsden = Nothing
			den_txt = ""
			Module1.SetWorkState(TEXT44 & " pre " & SelectedName)
			' settrs is ordered by Time1 and time2 and is handed to GetProperty2 with each date in
			' the loops below.
			settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & CStr(SelectedIndex) & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
			dochpecrs = Nothing
			dochpecrs = datadb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
			Debug.Print(sql)
			' Fields 8 of the first and last records bound the day range, so the sql must return
			' records in date order for every day to be covered. On an empty result FirstSumDay
			' and LastSumDay keep their previous values.
			If Not dochpecrs.EOF Then
				dochpecrs.MoveFirst()
				FirstSumDay = CDate(dochpecrs.Fields(8).Value)
			End If
			If Not dochpecrs.EOF Then
				' Besides reading the last date, MoveLast makes DAO's RecordCount cover every
				' record, and that count sizes the grid rows below.
				dochpecrs.MoveLast()
				LastSumDay = CDate(dochpecrs.Fields(8).Value)
			End If
			nulujTSX(tsxdni)
			nulujTSX(tsxsum)
			nulujTSX(tsxpre)
			pomdatum = FirstSumDay
			' Moves back to the Monday of that week. The Sunday-based weekday gives the offset
			' (w+5) mod 7: Wednesday 4 gives 9 mod 7 = 2 days back, Sunday 1 gives 6, Monday 2
			' gives 0. hranica 6 then covers 7 days.
			pomdatum = DateAdd(DateInterval.Day, -((Weekday(pomdatum, FirstDayOfWeek.Sunday) + 5) Mod 7), pomdatum)
			hranica = 6
			' Month view: subtracting the day of month and adding 1 lands on the 1st, e.g. the
			' 15th minus 14 days. For a 31-day month the day difference to the next month is 31,
			' so hranica 30 gives days 0 to 30.
			If jezobrazenymesiac Then
				hranica = 30
				pomdatum = FirstSumDay
				pomdatum = DateAdd(DateInterval.Day, -DatePart(DateInterval.Day, pomdatum) + 1, pomdatum)
				datum = DateAdd(DateInterval.Month, 1, pomdatum)
				hranica = CInt(DateDiff1(DateInterval.Day, pomdatum, datum) - 1)
			End If
			hod_sviatky = 0
			' Mode 10 overrides both views: the range runs from database property datum1 to
			' datum2, inclusive because the loop goes from 0 to hranica.
			If moddennypraccas.poslednykrattyzdne = 10 Then
				pomdatum = CDate(datadb.Properties("datum1").Value)
				hranica = CInt(DateDiff1(DateInterval.Day, CDate(datadb.Properties("datum1").Value), CDate(datadb.Properties("datum2").Value)))
			End If
			For fi = 0 To hranica
				datum = DateAdd(DateInterval.DayOfYear, fi, pomdatum)
				GetProperty2(settrs, SelectedIndex, datum, True)
				' A day is planned if it is Monday–Friday (Sunday-based weekday 2 to 6) while
				' settings field 82 is off. If field 82 is on, the Monday-based weekday picks a
				' flag among fields 51 to 57 instead, e.g. Monday reads field 51 and Sunday field
				' 57.
				If ((Weekday(datum) >= 2 And Weekday(datum) <= 6) And Not settrs.Fields(82).Value) Or (settrs.Fields(82).Value And settrs.Fields(50 + Weekday(datum, FirstDayOfWeek.Monday)).Value) Then
					' With settings field 67 set, holidays count as working days and the holiday
					' check's result is ignored. Otherwise a holiday adds its field-2 amount to
					' hod_sviatky instead of the tsxdni totals.
					If settrs.Fields(67).Value Then
						zisti_ci_je_sviatok(datum)
						tsxdni.PNO = tsxdni.PNO + settrs.Fields(2).Value
						tsxdni.PSV = tsxdni.PSV + 1
					ElseIf Not zisti_ci_je_sviatok(datum) Then
						tsxdni.PNO = tsxdni.PNO + settrs.Fields(2).Value
						tsxdni.PSV = tsxdni.PSV + 1
					Else
						hod_sviatky = hod_sviatky + settrs.Fields(2).Value
					End If
				End If
			Next
			' From here hranica is the last column index. Every cell is addressed as
			' row*(hranica+1)+col, 29 cells per row, so the grid needs 29 columns after
			' dbgDochView; e.g. row 3, column 8 is 3*29+8 = 95.
			hranica = 28
			Try
			With dbgDoch
				.Clear()
				.Redraw = False
				' One row per record plus the header; the record loop adds rows if it runs past
				' them. With no records Rows is 1 and no fixed row is set.
				.Rows = dochpecrs.RecordCount + 1
				If .Rows >= 2 Then
					.FixedRows = 1
				End If
				frmNewPec.dbgDochView(dbgDoch)
				With dbgDoch
					' Column 2 is folded into column 1: its width is added to column 1, it is
					' hidden, and the header shows both captions joined by "-".
					.set_ColWidth(1, .get_ColWidth(1) + .get_ColWidth(2))
					.set_ColWidth(2, 0)
					.Row = 0
					.Col = 1
					.Text = .get_TextArray(1) & "-" & .get_TextArray(2)
				End With
				riadok = 1
				If .Rows > 1 Then
					' pocet_dni stays 0 when there are no records, so the day loop does not run.
					' Example: the 3rd to the 9th is 6+1 = 7 days.
					pocet_dni = CShort(DateDiff1(DateInterval.DayOfYear, FirstSumDay, LastSumDay) + 1)
				End If
				For fi = 0 To pocet_dni - 1
					datum = DateAdd(DateInterval.DayOfYear, fi, FirstSumDay)
					' DAO applies Filter only to recordsets opened from dochpecrs afterwards, so
					' rsden is reopened for every day and the previous one is closed first.
					dochpecrs.Filter = "DateValue(date) = DateValue('" & CStr(datum) & "')"
					If Not rsden Is Nothing Then
						rsden.Close()
						rsden = Nothing
					End If
					rsden = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
					Select Case Weekday(datum, FirstDayOfWeek.Sunday)
						Case 1
							den_txt = "Ne"
						Case 2
							den_txt = "Po"
						Case 3
							den_txt = "Ut"
						Case 4
							den_txt = "St"
						Case 5
							den_txt = "Št"
						Case 6
							den_txt = "Pi"
						Case 7
							den_txt = "So"
					End Select
					' The date label is written before any record is checked. A day with no Type
					' 0–5 record leaves riadok unchanged, so the next day overwrites that row.
					.set_TextArray(riadok * (hranica + 1) + 0, VB6.Format(datum, "dd.mm.  ") & den_txt)
					If Not rsden.NoMatch Then
						pomsuma = 0
						GetProperty2(settrs, SelectedIndex, datum, True)
						' Second tally, made only for days present in the data. PNE/PSO follow the
						' same working-day and holiday rules as PNO/PSV.
						If ((Weekday(datum) >= 2 And Weekday(datum) <= 6) And Not settrs.Fields(82).Value) Or (settrs.Fields(82).Value And settrs.Fields(50 + Weekday(datum, FirstDayOfWeek.Monday)).Value) Then
							If settrs.Fields(67).Value Then
								zisti_ci_je_sviatok(datum)
								tsxdni.PNE = tsxdni.PNE + settrs.Fields(2).Value
								tsxdni.PSO = tsxdni.PSO + 1
							ElseIf Not zisti_ci_je_sviatok(datum) Then
								tsxdni.PNE = tsxdni.PNE + settrs.Fields(2).Value
								tsxdni.PSO = tsxdni.PSO + 1
							End If
						End If
						smena = CShort(settrs.Fields(14).Value)
						pom_prechod = CBool(settrs.Fields(6).Value)
						rsden.FindFirst("(Type = 0 OR Type = 1 OR Type = 2 OR Type = 3 OR Type = 4 OR Type = 5)")
						Do While Not rsden.NoMatch
							' RecordCount rows may not be enough, so the grid grows by one row
							' whenever riadok reaches its end.
							If dbgDoch.Rows <= riadok Then
								dbgDoch.Rows = riadok + 1
							End If
							' If the previous row carries this same day label but is hidden
							' (height 0), the label is copied down so the day stays visible.
							' Otherwise later rows of a day keep the blank label set at the end of
							' the record loop.
							If riadok > 0 AndAlso (.get_TextArray((riadok - 1) * (hranica + 1) + 0) = VB6.Format(datum, "dd.mm.  ") & den_txt And .get_RowHeight(riadok - 1) = 0) Then
								.set_TextArray(riadok * (hranica + 1) + 0, .get_TextArray((riadok - 1) * (hranica + 1) + 0))
							End If
							If rsden.Fields(10).Value <> 2 Or True Then
								' spectyp 2 (a null spectyp counts as 0) shows no times, only
								' columns 24 to 28.
								If IIf(IsDBNull(rsden.Fields("spectyp").Value), 0, rsden.Fields("spectyp").Value) = 2 Then
									.set_TextArray(riadok * (hranica + 1) + 1, "")
									.set_TextArray(riadok * (hranica + 1) + 2, "")
									.set_TextArray(riadok * (hranica + 1) + 3, "")
									.set_TextArray(riadok * (hranica + 1) + 4, "")
									.set_TextArray(riadok * (hranica + 1) + 5, "")
									If Not IsDBNull(rsden.Fields(43).Value) Then
										.set_TextArray(riadok * (hranica + 1) + 24, CStr(rsden.Fields(43).Value))
									End If
									If Not IsDBNull(rsden.Fields(63).Value) Then
										.set_TextArray(riadok * (hranica + 1) + 25, CStr(rsden.Fields(63).Value))
									End If
									.set_TextArray(riadok * (hranica + 1) + 26, CStr(IIf(IsDBNull(rsden.Fields(67).Value), "", rsden.Fields(67).Value)))
									' Columns 27 and 28 get values only when field 67 is
									' non-blank, with "0" standing in for a null field 68 or 69.
									.set_TextArray(riadok * (hranica + 1) + 27, CStr(IIf(Trim(IIf(IsDBNull(rsden.Fields(67).Value), "", rsden.Fields(67).Value)) = "", "", IIf(IsDBNull(rsden.Fields(68).Value), "0", rsden.Fields(68).Value))))
									.set_TextArray(riadok * (hranica + 1) + 28, CStr(IIf(Trim(IIf(IsDBNull(rsden.Fields(67).Value), "", rsden.Fields(67).Value)) = "", "", IIf(IsDBNull(rsden.Fields(69).Value), "0", rsden.Fields(69).Value))))
									' These rows stay hidden unless
									' moddennypraccas.zobrazene_zakazky is set.
									If Not moddennypraccas.zobrazene_zakazky Then
										.set_RowHeight(riadok, 0)
									End If
								ElseIf rsden.Fields(11).Value > 3 Then
									.set_TextArray(riadok * (hranica + 1) + 1, "")
									.set_TextArray(riadok * (hranica + 1) + 2, "")
									.set_TextArray(riadok * (hranica + 1) + 3, "")
									.set_TextArray(riadok * (hranica + 1) + 4, "")
									.set_TextArray(riadok * (hranica + 1) + 5, "")
									If rsden.Fields(29).Value > 0 Then
										.set_TextArray(riadok * (hranica + 1) + 6, preved_hod(CStr(rsden.Fields(29).Value)))
									Else
										.set_TextArray(riadok * (hranica + 1) + 6, "")
									End If
									.set_TextArray(riadok * (hranica + 1) + 7, GetSmena(CShort(rsden.Fields(4).Value), CInt(IIf(IsDBNull(rsden.Fields(65).Value), 0, rsden.Fields(65).Value))))
									If IsDBNull(rsden.Fields(14 + rsden.Fields(4).Value).Value) Then
										.set_TextArray(riadok * (hranica + 1) + 8, "0")
									Else
										.set_TextArray(riadok * (hranica + 1) + 8, preved_hod(CStr(rsden.Fields(14 + rsden.Fields(4).Value).Value)))
									End If
									' A row whose column 8 is exactly "0" (the text written for a
									' null value) is hidden when frmzobrazdovolenkanulove_p allows
									' it for that field-4 value. Every other row has bold removed
									' by zrus_bold.
									If .get_TextArray(riadok * (hranica + 1) + 8) = "0" And frmzobrazdovolenkanulove_p(CShort(rsden.Fields(4).Value)) Then
										.set_RowHeight(riadok, 0)
									Else
										zrus_bold(dbgDoch, riadok)
									End If
									If rsden.Fields(42).Value = 0 Then
										.set_TextArray(riadok * (hranica + 1) + 9, "")
									Else
										.set_TextArray(riadok * (hranica + 1) + 9, preved_hod(CStr(rsden.Fields(42).Value)))
									End If
									If Not IsDBNull(rsden.Fields(43).Value) Then
										.set_TextArray(riadok * (hranica + 1) + 24, CStr(rsden.Fields(43).Value))
									End If
									If Not IsDBNull(rsden.Fields(63).Value) Then
										.set_TextArray(riadok * (hranica + 1) + 25, CStr(rsden.Fields(63).Value))
									End If
									.set_TextArray(riadok * (hranica + 1) + 26, CStr(IIf(IsDBNull(rsden.Fields(67).Value), "", rsden.Fields(67).Value)))
									.set_TextArray(riadok * (hranica + 1) + 27, CStr(IIf(Trim(IIf(IsDBNull(rsden.Fields(67).Value), "", rsden.Fields(67).Value)) = "", "", IIf(IsDBNull(rsden.Fields(68).Value), "0", rsden.Fields(68).Value))))
									.set_TextArray(riadok * (hranica + 1) + 28, CStr(IIf(Trim(IIf(IsDBNull(rsden.Fields(67).Value), "", rsden.Fields(67).Value)) = "", "", IIf(IsDBNull(rsden.Fields(69).Value), "0", rsden.Fields(69).Value))))
									' spectyp 1, 3, 4 or 5 (null counts as 0) also shows the time
									' span in column 1 and the departure type in column 3.
									If IIf(IsDBNull(rsden.Fields("spectyp").Value), 0, rsden.Fields("spectyp").Value) = 1 Or IIf(IsDBNull(rsden.Fields("spectyp").Value), 0, rsden.Fields("spectyp").Value) = 3 Or IIf(IsDBNull(rsden.Fields("spectyp").Value), 0, rsden.Fields("spectyp").Value) = 4 Or IIf(IsDBNull(rsden.Fields("spectyp").Value), 0, rsden.Fields("spectyp").Value) = 5 Then
										pomstr = VB6.Format(rsden.Fields(1).Value, "hh:nn")
										pomstr = CStr(New String(" "c, 8 - Len(pomstr)) & pomstr & IIf(rsden.Fields(10).Value <> 2, "  -  " & VB6.Format(rsden.Fields(2).Value, "hh:nn"), ""))
										.set_TextArray(riadok * (hranica + 1) + 1, pomstr)
										.set_TextArray(riadok * (hranica + 1) + 3, GetOdchodType(CShort(rsden.Fields(5).Value), CInt(IIf(IsDBNull(rsden.Fields(64).Value), 0, rsden.Fields(64).Value))))
									End If
								Else
									' Ordinary records: the start time is left-padded to 8
									' characters, so "07:30" gets 3 spaces. When field 10 is not
									' 2, "  -  " and the end time follow.
									pomstr = VB6.Format(rsden.Fields(1).Value, "hh:nn")
									If rsden.Fields(10).Value <> 2 Then
										pomstr = New String(" "c, 8 - Len(pomstr)) & pomstr & "  -  " & VB6.Format(rsden.Fields(2).Value, "hh:nn")
									Else
										pomstr = New String(" "c, 8 - Len(pomstr)) & pomstr
									End If
									zrus_bold(dbgDoch, riadok)
									.set_TextArray(riadok * (hranica + 1) + 1, pomstr)
									.set_TextArray(riadok * (hranica + 1) + 3, GetOdchodType(CShort(rsden.Fields(5).Value), CInt(IIf(IsDBNull(rsden.Fields(64).Value), 0, rsden.Fields(64).Value))))
									' Field-4 values below 4 go to column 4; higher values are
									' shown in column 7 further down.
									If rsden.Fields(4).Value < 4 Then
										.set_TextArray(riadok * (hranica + 1) + 4, GetSmena(CShort(rsden.Fields(4).Value), CInt(IIf(IsDBNull(rsden.Fields(65).Value), 0, rsden.Fields(65).Value))))
									Else
										.set_TextArray(riadok * (hranica + 1) + 4, "")
									End If
									.set_TextArray(riadok * (hranica + 1) + 18, CStr(riadok))
									' With hranica = 28, hranica-23 is column 5 and hranica-22 is
									' column 6, both filled only when field 10 is positive.
									If rsden.Fields(10).Value > 0 Then
										.set_TextArray(riadok * (hranica + 1) + (hranica - 23), preved_hod(CStr(rsden.Fields(30).Value)))
									Else
										.set_TextArray(riadok * (hranica + 1) + (hranica - 23), "")
									End If
									If rsden.Fields(10).Value > 0 Then
										.set_TextArray(riadok * (hranica + 1) + (hranica - 22), preved_hod(CStr(rsden.Fields(29).Value)))
										.set_ColWidth(8, 750)
										' A zero value becomes an empty string before preved_hod,
										' so zero cells show blank.
										.set_TextArray(riadok * (hranica + 1) + 10, preved_hod(CStr(IIf(rsden.Fields(33).Value = 0, "", rsden.Fields(33).Value))))
										.set_TextArray(riadok * (hranica + 1) + 11, preved_hod(CStr(IIf(rsden.Fields(34).Value = 0, "", rsden.Fields(34).Value))))
										.set_TextArray(riadok * (hranica + 1) + 12, preved_hod(CStr(IIf(rsden.Fields(36).Value = 0, "", rsden.Fields(36).Value))))
										.set_TextArray(riadok * (hranica + 1) + 13, preved_hod(CStr(IIf(rsden.Fields(37).Value = 0, "", rsden.Fields(37).Value))))
										.set_TextArray(riadok * (hranica + 1) + 14, preved_hod(CStr(IIf(rsden.Fields(38).Value = 0, "", rsden.Fields(38).Value))))
										.set_TextArray(riadok * (hranica + 1) + 15, preved_hod(CStr(If(IsDBNull(rsden.Fields(45).Value), "", IIf(rsden.Fields(45).Value = 0, "", rsden.Fields(45).Value)))))
										.set_TextArray(riadok * (hranica + 1) + 23, preved_hod(CStr(If(IsDBNull(rsden.Fields(54).Value), "", IIf(rsden.Fields(54).Value = 0, "", rsden.Fields(54).Value)))))
										.set_TextArray(riadok * (hranica + 1) + 22, preved_hod(CStr(If(IsDBNull(rsden.Fields(53).Value), "", IIf(rsden.Fields(53).Value = 0, "", rsden.Fields(53).Value)))))
										.set_TextArray(riadok * (hranica + 1) + 20, preved_hod(CStr(If(IsDBNull(rsden.Fields(51).Value), "", IIf(rsden.Fields(51).Value = 0, "", rsden.Fields(51).Value)))))
										.set_TextArray(riadok * (hranica + 1) + 19, preved_hod(CStr(If(IsDBNull(rsden.Fields(50).Value), "", IIf(rsden.Fields(50).Value = 0, "", rsden.Fields(50).Value)))))
										.set_TextArray(riadok * (hranica + 1) + 17, preved_hod(CStr(If(IsDBNull(rsden.Fields(49).Value), "", IIf(rsden.Fields(49).Value = 0, "", rsden.Fields(49).Value)))))
										.set_TextArray(riadok * (hranica + 1) + 16, preved_hod(CStr(If(IsDBNull(rsden.Fields(35).Value), "", IIf(rsden.Fields(35).Value = 0, "", rsden.Fields(35).Value)))))
										.set_TextArray(riadok * (hranica + 1) + 26, CStr(IIf(IsDBNull(rsden.Fields(67).Value), "", rsden.Fields(67).Value)))
										.set_TextArray(riadok * (hranica + 1) + 27, preved_hod(CStr(IIf(IsDBNull(rsden.Fields(68).Value), "0", rsden.Fields(68).Value))))
										.set_TextArray(riadok * (hranica + 1) + 28, preved_hod(CStr(IIf(IsDBNull(rsden.Fields(69).Value), "0", rsden.Fields(69).Value))))
									Else
										' hranica-16 is column 12.
										.set_TextArray(riadok * (hranica + 1) + (hranica - 16), "")
										.set_TextArray(riadok * (hranica + 1) + 10, "")
										.set_TextArray(riadok * (hranica + 1) + 11, "")
										.set_TextArray(riadok * (hranica + 1) + 12, "")
										.set_TextArray(riadok * (hranica + 1) + 13, "")
										.set_TextArray(riadok * (hranica + 1) + 14, "")
										.set_TextArray(riadok * (hranica + 1) + 15, "")
										.set_TextArray(riadok * (hranica + 1) + 16, "")
										.set_TextArray(riadok * (hranica + 1) + 23, "")
										.set_TextArray(riadok * (hranica + 1) + 22, "")
										.set_TextArray(riadok * (hranica + 1) + 21, "")
										.set_TextArray(riadok * (hranica + 1) + 20, "")
										.set_TextArray(riadok * (hranica + 1) + 19, "")
										.set_TextArray(riadok * (hranica + 1) + 17, "")
									End If
									If rsden.Fields(4).Value > 3 Then
										.set_TextArray(riadok * (hranica + 1) + 7, GetSmena(CShort(rsden.Fields(4).Value), CInt(IIf(IsDBNull(rsden.Fields(65).Value), 0, rsden.Fields(65).Value))))
									Else
										.set_TextArray(riadok * (hranica + 1) + 7, "")
									End If
									' A positive field 26 blanks columns 7 to 9; the
									' frmzobrazsumar(8) branch below may refill columns 7 and 8.
									If rsden.Fields(26).Value > 0 Then
										.set_TextArray(riadok * (hranica + 1) + 8, "")
										.set_TextArray(riadok * (hranica + 1) + 7, "")
										.set_TextArray(riadok * (hranica + 1) + 9, "")
									End If
									If rsden.Fields(18).Value <> 0 And False Then
										.set_TextArray(riadok * (hranica + 1) + 8, CStr(rsden.Fields(18).Value))
										.set_TextArray(riadok * (hranica + 1) + 7, tabodchod(6))
										.Rows = .Rows + 1
										riadok = riadok + 1
										For k = 0 To hranica
											.set_TextArray(riadok * (hranica + 1) + k, "")
										Next
									End If
									' When frmzobrazsumar(8) is not 1, columns 8 and 9 stay empty.
									' When it is 1, field 26 (if field 10 is positive) fills
									' column 8 with label tabodchod(16), and field 42 fills column
									' 9.
									If frmzobrazsumar(8) <> 1 Then
										.set_TextArray(riadok * (hranica + 1) + 8, "")
										.set_TextArray(riadok * (hranica + 1) + 9, "")
									Else
										If rsden.Fields(26).Value > 0 And rsden.Fields(10).Value > 0 Then
											.set_TextArray(riadok * (hranica + 1) + 8, preved_hod(CStr(rsden.Fields(26).Value)))
											.set_TextArray(riadok * (hranica + 1) + 7, tabodchod(16))
										Else
											.set_TextArray(riadok * (hranica + 1) + 8, "")
										End If
										If rsden.Fields(42).Value = 0 Then
											.set_TextArray(riadok * (hranica + 1) + 9, "")
										Else
											.set_TextArray(riadok * (hranica + 1) + 9, preved_hod(CStr(rsden.Fields(42).Value)))
										End If
									End If
									If Not IsDBNull(rsden.Fields(43).Value) Then
										.set_TextArray(riadok * (hranica + 1) + 24, CStr(rsden.Fields(43).Value))
									End If
									If Not IsDBNull(rsden.Fields(63).Value) Then
										.set_TextArray(riadok * (hranica + 1) + 25, CStr(rsden.Fields(63).Value))
									End If
									' Each of the three checks below overwrites columns 7 and 8.
									' When several of fields 25, 47 and 66 are positive, the last
									' one, field 66, is what shows.
									If rsden.Fields(25).Value > 0 And rsden.Fields(10).Value > 0 Then
										.set_TextArray(riadok * (hranica + 1) + 8, preved_hod(CStr(rsden.Fields(25).Value)))
										.set_TextArray(riadok * (hranica + 1) + 7, GetSmena(11, CInt(IIf(IsDBNull(rsden.Fields(65).Value), 0, rsden.Fields(65).Value))))
									End If
									If rsden.Fields(47).Value > 0 And rsden.Fields(10).Value > 0 Then
										.set_TextArray(riadok * (hranica + 1) + 8, preved_hod(CStr(rsden.Fields(47).Value)))
										.set_TextArray(riadok * (hranica + 1) + 7, GetSmena(33, 0))
									End If
									If IIf(IsDBNull(rsden.Fields(66).Value), 0, rsden.Fields(66).Value) > 0 And rsden.Fields(10).Value > 0 Then
										.set_TextArray(riadok * (hranica + 1) + 8, preved_hod(CStr(rsden.Fields(66).Value)))
										.set_TextArray(riadok * (hranica + 1) + 7, GetSmena(52, 0))
									End If
								End If
							Else
								.set_TextArray(riadok * (hranica + 1) + 1, VB6.Format(rsden.Fields(1).Value, "hh:nn"))
								.set_TextArray(riadok * (hranica + 1) + 2, "")
								.set_TextArray(riadok * (hranica + 1) + 3, "")
								.set_TextArray(riadok * (hranica + 1) + 4, "")
								.set_TextArray(riadok * (hranica + 1) + 5, "")
								.set_TextArray(riadok * (hranica + 1) + 6, "")
								.set_TextArray(riadok * (hranica + 1) + 7, "")
								.set_TextArray(riadok * (hranica + 1) + 8, "")
								.set_TextArray(riadok * (hranica + 1) + 9, "")
								.set_TextArray(riadok * (hranica + 1) + 17, "")
							End If
							' Only records with a positive field 10 are passed, together with the
							' current settings, to TSxx.
							If rsden.Fields(10).Value > 0 Then
								TSxx(rsden, True, settrs)
							End If
							' Moves to the next Type 0–5 record and the next row. A row that
							' already exists gets its column 0 cleared, so only the first row of a
							' day carries the date unless the hidden-row check above copies it
							' down.
							rsden.FindNext("(Type = 0 OR Type = 1 OR Type = 2 OR Type = 3 OR Type = 4 OR Type = 5)")
							riadok = riadok + 1
							If riadok < .Rows Then
								.set_TextArray(riadok * (hranica + 1) + 0, "")
							End If
						Loop
					End If
				Next
				' Restores the remembered cursor. LastRow is used if that row still exists,
				' otherwise it is reset to the last row; LastCol is clamped to the last column.
				If .Rows > 1 Then
					If .Rows > LastRow Then
						.Row = LastRow
						If LastCol >= .Cols Then
							.Col = .Cols - 1
						Else
							.Col = LastCol
						End If
					Else
						LastRow = .Rows - 1
						.Row = LastRow
						If LastCol >= .Cols Then
							.Col = .Cols - 1
						Else
							.Col = LastCol
						End If
					End If
				End If
				' If column Cols-4 is visible, it is widened to fit its longest cell. The AutoSize
				' label popis measures each text plus "AAA" as padding, the pixels are converted
				' to twips, and only a larger width replaces the current one, so columns never
				' shrink here.
				If dbgDoch.get_ColWidth(dbgDoch.Cols - 4) <> 0 Then
					sirka = dbgDoch.get_ColWidth(dbgDoch.Cols - 4)
					popis.AutoSize = True
					For fi = 1 To dbgDoch.Rows - 1
						' (fi+1)*Cols-4 addresses row fi, column Cols-4.
						popis.Text = .get_TextArray((fi + 1) * .Cols - 4) & "AAA"
						If VB6.PixelsToTwipsX(popis.Width) >= sirka Then
							sirka = CInt(VB6.PixelsToTwipsX(popis.Width))
						End If
					Next
					.set_ColWidth(.Cols - 4, sirka)
				End If
				popis.AutoSize = True
				sirka = dbgDoch.get_ColWidth(3)
				' Columns 3 and 7 are widened the same way, starting from their current widths.
				For fi = 1 To dbgDoch.Rows - 1
					popis.Text = .get_TextArray(fi * .Cols + 3) & "AAA"
					If VB6.PixelsToTwipsX(popis.Width) >= sirka Then
						sirka = CInt(VB6.PixelsToTwipsX(popis.Width))
					End If
				Next
				.set_ColWidth(3, sirka)
				sirka = dbgDoch.get_ColWidth(7)
				For fi = 1 To dbgDoch.Rows - 1
					popis.Text = .get_TextArray(fi * .Cols + 7) & "AAA"
					If VB6.PixelsToTwipsX(popis.Width) >= sirka Then
						sirka = CInt(VB6.PixelsToTwipsX(popis.Width))
					End If
				Next
				.set_ColWidth(7, sirka)
				' Redraw was switched off while filling, so the grid repaints once here.
				.Redraw = True
			End With
			Finally
				' Runs even when filling throws, so the day recordset is not left open.
				If Not rsden Is Nothing Then
					rsden.Close()
					rsden = Nothing
				End If
			End Try
			' Removes the day filter so later recordsets opened from dochpecrs see every record
			' again.
			dochpecrs.Filter = ""
			tlacidlo.Enabled = True
			PrintingType = 1
			Module3.ShowSumarIgnoringSettings()
		End If
		' Reached whether or not GetViewControls stopped loading. The scroll box and second grid
		' are shown only if GetViewControls supplied them.
		Module1.SetWorkState("")
		If Not IsNothing(posuvnik) Then
			posuvnik.Visible = True
		End If
		If Not IsNothing(dbgDoch1) Then
			dbgDoch1.Visible = True
		End If
		Module3.ResizeMainForm()
	End Sub
End Module
