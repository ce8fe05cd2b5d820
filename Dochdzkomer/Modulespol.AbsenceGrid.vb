' Fills an absence or attendance flex grid with one row per employee for the category chosen by
' typ, either for a single period (status -1) or as a yearly table split into months (status 0).
' It reads the period's data query, the employee list and each employee's Settings rows. For every
' employee it filters the data to that person, loads their settings through GetProperty2, and
' hands the records to SumarizeCerp or SumarizeCerppom for the totals. An optional "Spolu:" totals
' row is added, and in the period view the columns are then auto-sized. The caller's button is
' re-enabled and the work state cleared on every exit path.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module Modulespol
	
	''' <summary>
	''' podmienka_plus is pasted directly in front of further conditions in both the SQL WHERE
	''' clause and the recordset Filter. It must therefore be empty or end with "and".
	''' </summary>
	Public Sub ShowDataCerp(ByRef typ As Short, ByRef Sdate As String, Optional ByRef status As Short = 0, Optional ByRef podmienka_plus As String = "")
		Dim showSummary As Boolean
		Dim personSettings As DAO.Recordset
		Dim sumAux As Decimal
		Dim kind As Short
		Dim btn As Button
		Dim grid As AxMSFlexGridLib.AxMSFlexGrid
		Dim firstMonth, row, colWidth, c As Short
		Dim measureLabel As Label
		Dim lastMonth As Short
		Dim captionLabel As Label = Nothing
		grid = Nothing
		measureLabel = Nothing
		btn = Nothing
		Dim maxCols As Short
		Dim monthNames() As String
		Dim yearMinRs, personsRs, dataRs As DAO.Recordset
		Dim dayCol As Short
		Dim curRs, settingsAll As DAO.Recordset
		Dim caption, daysText, sql As String
		Dim totalHours, totalDays, sumValue, dayCount As Decimal
		Dim k, j As Short
		Dim colSum As Decimal

		' Gets the caption label, target grid, measuring label, button and showSummary flag that
		' every later step writes to.
		Module3.GetAbsenceViewControls(captionLabel, grid, measureLabel, btn, showSummary)
		If IsNothing(podmienka_plus) Then
			podmienka_plus = " true and "
		End If
		curRs = Nothing
		monthNames = New String(12) {}
		Module1.SetWorkState(TEXT44)
		DochSQL = ""
		monthNames(0) = "Január"
		monthNames(1) = "Február"
		monthNames(2) = "Marec"
		monthNames(3) = "Apríl"
		monthNames(4) = "Máj"
		monthNames(5) = "Jún"
		monthNames(6) = "Júl"
		monthNames(7) = "August"
		monthNames(8) = "September"
		monthNames(9) = "Oktober"
		monthNames(10) = "November"
		monthNames(11) = "December"
		If IsNothing(status) Then
			status = -1
		End If
		' Maps typ to the internal kind code. Kind drives the grid layout and is passed to the
		' summarizing routines. Kinds 26 to 30 count shifts, and every other kind gets an hours
		' column plus a days column.
		Select Case typ
			Case 19
				caption = "Práceneschopný "
				kind = 6
			Case 7
				caption = "Čerpanie riadnej dovolenky "
				kind = 5
			Case 17
				caption = "Ošetrenie člena rodiny "
				kind = 7
			Case 5
				caption = "Čerpanie náhradného voľna "
				kind = 8
			Case 13
				caption = "Neplatené voľno ospravedlnené "
				kind = 9
			Case 15
				caption = "Neplatené voľno neospravedlnené "
				kind = 10
			Case 9
				caption = "Služobná cesta "
				kind = 11
			Case 3
				caption = "Iné náhrady "
				kind = 13
			Case 23
				caption = "Návšteva lekára "
				kind = 14
			Case 25
				caption = "Nadčasy "
				kind = 12
			Case 10
				caption = "Oneskorený príchod "
				kind = 26
			Case 11
				caption = "Skorý odchod na prestávku "
				kind = 27
			Case 12
				caption = "Oneskorený príchod z prestávky "
				kind = 28
			Case 32
				caption = "Materská dovolenka"
				kind = 32
			Case 33
				caption = "Pohotovosť na prac"
				kind = 33
			Case 37
				caption = "Sprevádzanie Spolu"
				kind = 37
			Case 38
				caption = "Sprevádzanie RP spolu"
				kind = 38
			Case 39
				caption = "Sprevádzanie ZPDPB"
				kind = 39
			Case 40
				caption = "Návšteva lekára spolu"
				kind = 40
			Case 41
				caption = "Návšteva lekára PV"
				kind = 41
			Case 42
				caption = "Návšteva lekára NPV"
				kind = 42
			Case 43
				caption = "Návšteva lekára MD"
				kind = 43
			Case 44
				caption = "Sprevádzanie RPPV"
				kind = 44
			Case 45
				caption = "Sprevádzanie RPNPV"
				kind = 45
			Case 46
				caption = "Sprevádzanie ZPDPV"
				kind = 46
			Case 47
				caption = "Sprevádzanie ZPDPV"
				kind = 47
			Case 48
				caption = "Práceneschopný 1 "
				kind = 48
			Case 49
				caption = "Práceneschopný 2"
				kind = 49
			Case 50
				caption = "Práceneschopný 3"
				kind = 50
			Case 51
				caption = "Pohotovosť spolu"
				kind = 51
			Case 52
				caption = "Pohotovosť na prac"
				kind = 52
			Case 53
				caption = "Pohotovosť doma"
				kind = 53
			Case 58
				caption = "Pracovne "
				kind = 58
		End Select
		caption = GetPrezCaption(typ)
		' Capitalizes only the first letter. For example, "iné náhrady" becomes "Iné náhrady".
		caption = UCase(Left(caption, 1)) & Mid(caption, 2, Len(caption))
		If status = -1 Then
			captionLabel.Text = caption & Sdate
		Else
			captionLabel.Text = caption & " rok " & DatePart(DateInterval.Year, FirstSumDay)
		End If
		' Holds all settings ordered by time. It is filtered per employee inside the loop to build
		' settrs.
		settingsAll = datadb.OpenRecordset("SELECT * FROM Settings ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		Debug.Print(DataSQL)
		dataRs = datadb.OpenRecordset(DataSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
		personsRs = datadb.OpenRecordset(moddennypraccas.CreatePersonsSQL(), DAO.RecordsetTypeEnum.dbOpenSnapshot)
		row = 1
		yearMinRs = Nothing
		With grid
			.Redraw = False
			' In the period layout, column 0 is the name, 1 is hours or shifts, 2 is a hidden
			' record position, and 3 is days. Any column after that holds day detail.
			If status = -1 Then
				.MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
				.Rows = 2
				.FixedRows = 1
				.Cols = 4
				.set_ColWidth(0, 2600)
				.set_ColWidth(2, 0)
				.set_ColWidth(3, 0)
				If .Width > 2600 Then
					.set_ColWidth(1, .Width - 3000)
				Else
					.set_ColWidth(1, 1000)
				End If
				' For hour-based kinds the width of column 1 is split evenly between hours and
				' days. For shift kinds column 3 stays hidden.
				If kind < 25 Or kind >= 31 Then
					.set_ColWidth(3, .get_ColWidth(1) \ 2)
					.set_ColWidth(1, .get_ColWidth(1) \ 2)
					.set_ColWidth(2, 0)
				End If
				.set_ColAlignment(0, 1)
				.set_ColAlignment(1, 1)
				.set_ColAlignment(3, 1)
				' MoveLast makes the DAO snapshot's RecordCount reflect all employees before the
				' grid is sized. It is skipped when the recordset is empty.
				If Not personsRs.BOF Then
					personsRs.MoveLast()
				End If
				.Rows = personsRs.RecordCount + 1
				.Row = 0
				.Col = 0
				.Text = "Meno zamestnanca"
				If kind < 31 And kind > 25 Then
					.Col = 1
					.Text = "Počet smien"
				Else
					.Col = 1
					.Text = "Počet hodín"
					.Col = 3
					.Text = "Dní"
				End If
			End If
			' In the yearly layout, two fixed rows hold the month name and the Hod./Dní
			' subheaders. Columns 4 to 27 are hours/days pairs for January to December.
			If status = 0 Then
				dataRs.Filter = ""
				curRs = dataRs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
				' Stores the data query's field names in rsaq before the grid is built.
				For j = 0 To curRs.Fields.Count - 1
					rsaq(j) = curRs.Fields(j).Name
				Next
				curRs.Close()
				curRs = datadb.OpenRecordset("select date from peciatky order by date")
				' Without any stamp records there is nothing to show. The routine closes its
				' recordsets, restores the grid and button, and leaves.
				If curRs.EOF Then
					zrus_open_recordset(curRs)
					zrus_open_recordset(dataRs)
					zrus_open_recordset(personsRs)
					zrus_open_recordset(settingsAll)
					.Redraw = True
					btn.Enabled = True
					Module1.SetWorkState("")
					Exit Sub
				End If
				curRs.MoveFirst()
				' The earliest and latest stamp dates limit the visible months only when they fall
				' in the year of FirstSumDay. Otherwise the range opens to January or December.
				If DatePart(DateInterval.Year, FirstSumDay) = DatePart(DateInterval.Year, CDate(curRs.Fields("date").Value)) Then
					firstMonth = DatePart(DateInterval.Month, CDate(curRs.Fields("date").Value))
				Else
					firstMonth = 1
				End If
				curRs.MoveLast()
				If DatePart(DateInterval.Year, FirstSumDay) = DatePart(DateInterval.Year, CDate(curRs.Fields("date").Value)) Then
					lastMonth = DatePart(DateInterval.Month, CDate(curRs.Fields("date").Value))
				Else
					lastMonth = 12
				End If
				curRs.Close()
				curRs = Nothing
				dataRs.Filter = ""
				.Cols = 28
				.Rows = 2
				.set_ColWidth(0, 1800)
				.set_ColAlignment(0, 1)
				.set_ColWidth(1, 750)
				.set_ColWidth(3, IIf(kind < 31 And kind > 25, 0, 750))
				.set_ColWidth(2, 0)
				.Row = 0
				.Col = 1
				.Text = "Spolu"
				.Row = 0
				.Col = 2
				.Text = "Spolu"
				.Row = 0
				.Col = 3
				.Text = "Spolu"
				zrus_bold(grid, 0)
				If kind < 31 And kind > 25 Then
					.Row = 1
					.Col = 1
					.Text = "Smien"
				Else
					.Row = 1
					.Col = 1
					.Text = "Hod."
					.Col = 3
					.Text = "Dní"
				End If
				' Row 0 may merge. Both columns of a month carry the same name, so they show as
				' one heading.
				.MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictRows
				.set_MergeRow(0, True)
				.Rows = 3
				.FixedRows = 2
				' Column j belongs to month (j - 2) / 2. For example, j = 4 is January (1) and j =
				' 26 is December (12). Months outside firstMonth..lastMonth get width 0, and day
				' columns are also hidden for shift kinds.
				For j = 4 To 26 Step 2
					.set_TextArray(j, monthNames(CInt((j - 4) / 2)))
					.set_TextArray(j + 1, .get_TextArray(j))
					.set_ColWidth(j, IIf(firstMonth <= (j - 2) / 2 And lastMonth >= (j - 2) / 2, 650, 0))
					.set_ColWidth(j + 1, IIf(kind < 31 And kind > 25, 0, IIf(firstMonth <= (j - 2) / 2 And lastMonth >= (j - 2) / 2, 650, 0)))
					.set_ColAlignment(j, 1)
					.set_ColAlignment(j + 1, 1)
					If kind < 31 And kind > 25 Then
						.Row = 1
						.Col = j
						.Text = "Smien"
					Else
						.Row = 1
						.Col = j
						.Text = "Hod."
						.Col = j + 1
						.Text = "Dní"
					End If
				Next
				zrus_bold(grid, 1)
				If Not personsRs.BOF Then
					personsRs.MoveLast()
				End If
				' Two header rows plus one row per employee.
				.Rows = personsRs.RecordCount + 3
				.Row = 0
				.Col = 0
				.Text = ""
				.Row = 1
				.Col = 0
				.Text = "Meno zamestnanca"
				zrus_bold(grid, 1)
				row = 2
			End If
			If Not personsRs.BOF Then
				personsRs.MoveFirst()
			End If
			If status = 0 Then
				' Builds one row per employee with the earliest time1 in each month of the
				' FirstSumDay year. It is later positioned per employee with FindFirst and passed
				' to SumarizeCerppom.
				sql = "select pindex,min(iif(datepart(""m"",time1)=1,time1,null)) as min_01,"
				sql &= " min(iif(datepart(""m"",time1)=2,time1,null)) as min_02,"
				sql &= " min(iif(datepart(""m"",time1)=3,time1,null)) as min_03,"
				sql &= " min(iif(datepart(""m"",time1)=4,time1,null)) as min_04,"
				sql &= " min(iif(datepart(""m"",time1)=5,time1,null)) as min_05,"
				sql &= " min(iif(datepart(""m"",time1)=6,time1,null)) as min_06,"
				sql &= " min(iif(datepart(""m"",time1)=7,time1,null)) as min_07,"
				sql &= " min(iif(datepart(""m"",time1)=8,time1,null)) as min_08,"
				sql &= " min(iif(datepart(""m"",time1)=9,time1,null)) as min_09,"
				sql &= " min(iif(datepart(""m"",time1)=10,time1,null)) as min_10,"
				sql &= " min(iif(datepart(""m"",time1)=11,time1,null)) as min_11,"
				sql &= " min(iif(datepart(""m"",time1)=12,time1,null)) as min_12 from peciatky where "
				sql &= podmienka_plus
				sql = sql & " datepart(""yyyy"",date)=" & DatePart(DateInterval.Year, FirstSumDay)
				sql &= " group by pindex "
				yearMinRs = datadb.OpenRecordset(sql)
			End If
			' These kinds show their days as a compact range text in a single column 4. Other
			' kinds get 31 day/hours pairs in columns 4 to 65.
			If status = -1 And (kind = 5 Or kind = 6 Or kind = 48 Or kind = 49 Or kind = 50 Or kind = 7 Or kind = 26 Or kind = 27 Or kind = 28) Then
				.Cols = 5
				.set_TextArray(4, "V dňoch ")
				.set_ColAlignment(4, 1)
			ElseIf status = -1 Then
				.Cols = 66
				For k = 4 To 64 Step 2
					.set_TextArray(k, "Dňa")
					.set_ColAlignment(k, 1)
					.set_ColWidth(k, 600)
					.set_TextArray(k + 1, "Hod.")
					.set_ColAlignment(k + 1, 1)
					.set_ColWidth(k + 1, 600)
				Next
			End If
			' maxCols tracks the widest used day/hours column. The grid is trimmed to it when the
			' totals row is built.
			maxCols = 4
			' Fields(9) of the employee recordset is used as the person index and Fields(0) as the
			' displayed name.
			Do While Not personsRs.EOF
				dataRs.Filter = podmienka_plus & " pindex = " & personsRs.Fields(9).Value
				If curRs IsNot Nothing Then
					curRs.Close()
				End If
				' Reopening from the filtered dataRs gives only this employee's records. The
				' previous subset is closed first.
				curRs = dataRs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
				If curRs.EOF Then
				Else
					curRs.MoveLast()
					Debug.Print(CStr(curRs.Fields("name").Value))
					settingsAll.Filter = "PIndex = " & personsRs.Fields(9).Value
					zrus_open_recordset(settrs)
					settrs = settingsAll.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
					zrus_open_recordset(personSettings)
					personSettings = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & personsRs.Fields(9).Value & " ORDER BY Time1,time2")
					If Not curRs.EOF Then
						' Employee properties are loaded for the date of the employee's last data
						' record.
						GetProperty2(personSettings, CInt(personsRs.Fields(9).Value), CDate(curRs.Fields(1).Value), True)
					Else
						GetProperty2(personSettings, CInt(personsRs.Fields(9).Value), Now, True)
					End If
					dayCount = 0
					zrus_bold(grid, row)
					If status = -1 Then
						' SumarizeCerp returns the total, sets dayCount and fills
						' SumarizeCerp_dats per day of month. When showSummary is on, employees
						' with a zero total get no row.
						sumValue = SumarizeCerp(curRs, personSettings, kind, dayCount)
						If Not (sumValue = 0) Or Not showSummary Then
							' TextArray indexes cells as row * Cols + col.
							.set_TextArray(row * .Cols + 0, CStr(personsRs.Fields(0).Value))
							.set_TextArray(row * .Cols + 1, preved_hod(CStr(sumValue)))
							.set_TextArray(row * .Cols + 2, CStr(personsRs.AbsolutePosition))
							.set_TextArray(row * .Cols + 3, CStr(dayCount))
							daysText = ""
							If status = -1 And (kind = 5 Or kind = 6 Or kind = 48 Or kind = 49 Or kind = 50 Or kind = 7 Or kind = 26 Or kind = 27 Or kind = 28) Then
								' Collapses consecutive days into ranges, and a run of two days is
								' written as a pair. For example, days 3,4,5 and 8 give "3-5,8,",
								' while days 3 and 4 give "3,4,". The trailing comma is cut after
								' the loop.
								For k = 1 To 31
									If SumarizeCerp_dats(k) <> 0 AndAlso (k = 1 Or SumarizeCerp_dats(k - 1) = 0) Then
										daysText &= CStr(k)
									End If
									If Not (SumarizeCerp_dats(k) = 0) And SumarizeCerp_dats(k + 1) = 0 Then
										If SumarizeCerp_dats(k - 1) <> 0 Then
											If k <= 2 Or SumarizeCerp_dats(k - 2) = 0 Then
												daysText &= ","
											Else
												daysText &= "-"
											End If
										End If
										If Not (k = 1) And Not (SumarizeCerp_dats(k - 1) = 0) Then
											daysText &= CStr(k)
										End If
										daysText &= ","
									End If
								Next
								If Len(daysText) > 0 Then
									daysText = Left(daysText, Len(daysText) - 1)
									.set_TextArray(row * .Cols + 4, daysText)
								End If
							Else
								' Each day with a value fills the next free pair: day number, then
								' rounded hours.
								dayCol = 4
								For k = 1 To 31
									If SumarizeCerp_dats(k) <> 0 Then
										.set_TextArray(row * .Cols + dayCol, CStr(k))
										.set_TextArray(row * .Cols + dayCol + 1, preved_hod(CStr(Math.Round(SumarizeCerp_dats(k), 2))))
										dayCol = dayCol + 2
									End If
								Next
								If maxCols < dayCol Then
									maxCols = dayCol
								End If
							End If
							row = row + 1
						End If
					Else
						' Positions the monthly-minimum recordset on this employee before the
						' yearly summarizer reads it.
						yearMinRs.FindFirst("PIndex = " & personsRs.Fields(9).Value)
						PrintingType = 5
						sumValue = SumarizeCerppom(curRs, personSettings, kind, dayCount, row, sumAux, True, yearMinRs, podmienka_plus)
						If sumValue <> 0 Then
							' After SumarizeCerppom, the name and record position are written into
							' row - 1 rather than the current row.
							.set_TextArray((row - 1) * .Cols + 0, CStr(personsRs.Fields(0).Value))
							.set_TextArray((row - 1) * .Cols + 2, CStr(personsRs.AbsolutePosition))
						ElseIf Not showSummary Then
							.set_TextArray(row * .Cols + 0, CStr(personsRs.Fields(0).Value))
							.set_TextArray(row * .Cols + 2, CStr(personsRs.AbsolutePosition))
							grid.set_TextArray(row * grid.Cols + 1, preved_hod(CStr(0)))
							grid.set_TextArray(row * grid.Cols + 3, CStr(0))
							For j = 4 To 27 Step 2
								grid.set_TextArray(row * grid.Cols + j, preved_hod(CStr(0)))
								grid.set_TextArray(row * grid.Cols + j + 1, "0")
							Next
							row = row + 1
						End If
					End If
				End If
				personsRs.MoveNext()
			Loop
			totalHours = 0
			totalDays = 0
			If showSummary Then
				If status = -1 Then
					' Range-text kinds keep column 4. Otherwise unused day pairs beyond maxCols
					' are dropped.
					If kind = 5 Or kind = 6 Or kind = 48 Or kind = 49 Or kind = 50 Or kind = 7 Or kind = 26 Or kind = 27 Or kind = 28 Then
					Else
						.Cols = maxCols
					End If
					.Col = 0
					If .Rows < row + 1 Then
						.Rows = row + 1
					End If
					.Row = row
					.Text = "Spolu:"
					.CellFontBold = True
					For k = 1 To row - 1
						' Hours text is converted back to numbers with preved_pov before summing.
						' Non-numeric cells count as zero.
						totalHours = totalHours + IIf(IsNumeric(preved_pov(.get_TextArray(k * .Cols + 1))), CDec(preved_pov(.get_TextArray(k * .Cols + 1))), 0)
						totalDays = totalDays + IIf(IsNumeric(.get_TextArray(k * .Cols + 3)), CDec(.get_TextArray(k * .Cols + 3)), 0)
					Next
					.Col = 1
					.Text = preved_hod(CStr(totalHours))
					.CellFontBold = True
					.Col = 3
					.Text = CStr(totalDays)
					.CellFontBold = True
					row = row + 1
				Else
					If .Rows < row + 1 Then
						.Rows = row + 1
					End If
					.Row = row
					.Text = "Spolu:"
					.CellFontBold = True
					' Sums every data row below the two header rows. Hours columns (1 and even
					' columns from 4) go through preved_pov and preved_hod. Days columns (3 and
					' odd columns from 5) are summed as plain numbers, and the hidden column 2 is
					' skipped.
					For c = 1 To grid.Cols - 1
						colSum = 0
						For k = 2 To grid.Rows - 1
							If Len(Trim(grid.get_TextArray(k * grid.Cols + c))) And (c = 1 Or c > 3 And c Mod 2 = 0) Then
								colSum = colSum + preved_pov(grid.get_TextArray(k * grid.Cols + c))
							End If
							If Len(Trim(grid.get_TextArray(k * grid.Cols + c))) And (c = 3 Or c > 3 And c Mod 2 = 1) Then
								colSum = colSum + CDbl(grid.get_TextArray(k * grid.Cols + c))
							End If
						Next
						grid.Col = c
						grid.CellFontBold = True
						If c = 1 Or c > 3 And c Mod 2 = 0 Then
							grid.set_TextArray(row * grid.Cols + c, preved_hod(CStr(colSum)))
						End If
						If c = 3 Or c > 3 And c Mod 2 = 1 Then
							grid.set_TextArray(row * grid.Cols + c, CStr(colSum))
						End If
					Next
					row = row + 1
				End If
			End If
			' Cuts off rows that were preallocated but never filled.
			.Rows = row
			If status = -1 Then
				measureLabel.AutoSize = True
				' Sizes each visible column to its widest text plus "AAA" padding, measured with
				' an auto-sized label in twips. The floor is 2000 for the name column and 400 for
				' the others. Columns hidden with width 0 stay hidden.
				For k = 0 To .Cols - 1
					If grid.get_ColWidth(k) <> 0 Then
						If k = 0 Then
							colWidth = 2000
						Else
							colWidth = 400
						End If
						For row = IIf(k < 4, 0, 0) To .Rows - 1
							measureLabel.Text = .get_TextArray(row * .Cols + k) & "AAA"
							If VB6.PixelsToTwipsX(measureLabel.Width) >= colWidth Then
								colWidth = VB6.PixelsToTwipsX(measureLabel.Width)
							End If
							If k = 0 And .get_RowHeight(row) = 0 Then
								.set_RowHeight(row, 0)
							End If
						Next
						.set_ColWidth(k, colWidth)
					End If
				Next
			End If
			.Redraw = True
			' Selects the whole first row after drawing is re-enabled.
			If .Rows > 0 Then
				.Row = 0
				.ColSel = .Cols - 1
			End If
		End With
		zrus_open_recordset(curRs)
		zrus_open_recordset(yearMinRs)
		zrus_open_recordset(personSettings)
		zrus_open_recordset(dataRs)
		zrus_open_recordset(personsRs)
		' An error while closing the settings recordsets jumps to L0, so the button and work state
		' are still restored.
		On Error GoTo L0
		If settrs IsNot Nothing Then
			settrs.Close()
		End If
		zrus_open_recordset(settingsAll)
L0:
		btn.Enabled = True
		If status = -1 Then
			PrintingType = 3
		End If
		Module1.SetWorkState("")
	End Sub
	
End Module
