' Maintains Type 5 rows in the Peciatky table for one person, keyed by PeciRS.Fields(0) and
' matched on the date, and sometimes the time, of Time1 or Time2. PridajPecPo and PridajPecPoIny
' follow one pattern: search for an existing Type 5 row, edit it in place if found, otherwise add
' a fully initialised row, then Update, call posledna_zmena, Requery and Close. The stored amount
' goes into a column chosen by the GetDochType value in field 4. That amount comes from module
' state: VP33 in PridajPecPo, and nastrs.Fields(26) minus VP22 in PridajPecPoIny. DelPecPoIny
' removes the first Type 5 row on a given date.
Option Strict Off
Option Explicit On
Partial Module moddennypraccas
	
	''' <summary>
	''' Looks for the person's Type 5 row whose Time2 falls on DajDen3's date; when
	''' nastrs.Fields(47) is true, Time1's time of day must also equal DajDen3's. A found row gets
	''' Time2 = DajDen2 and its amount column set again; otherwise a new row spanning DajDen1 to
	''' DajDen2 is added. A runtime error before L0 also leads to the insert path.
	''' </summary>
	Sub PridajPecPo(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByVal DajDen1 As Date, ByRef DajDen2 As Date, ByVal DajDen3 As Date)
		
		If VP23 = 0 Then VP33 = VP33
		On Error GoTo L0
		Dim RSPECIATKA As DAO.Recordset
		Dim prac As DAO.Recordset
		
		' Only Type 5 rows are searched, so a row added with Type 3 (when PeciRS.Fields(5) is 11)
		' is not found here, and a later call adds another row.
		RSPECIATKA = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & CLng(PeciRS.Fields(0).Value) & " AND Type = 5 ORDER BY Time1")
		' Because the set is ordered by Time1, FindLast picks the match with the latest Time1.
		RSPECIATKA.FindLast(("DateValue(Time2) = DateValue('" & DateValue(CStr(DajDen3)) & "')" & IIf(nastrs.Fields(47).Value, " and (timeValue(Time1) = timevalue('" & TimeValue(CStr(DajDen3)) & "'))", "")))
		' When no match is found, this branch closes the filtered recordset and falls through to
		' L0, which inserts a new Type 5 stamp.
		If RSPECIATKA.NoMatch Then ' pridaj peciatku
			RSPECIATKA.Close()
		Else
			RSPECIATKA.Edit()
			' Rows whose field 5 is 11 keep their values; the open Edit is still committed at L1.
			If RSPECIATKA.Fields(5).Value <> 11 Then
				
				RSPECIATKA.Fields(2).Value = DajDen2
				With RSPECIATKA
					' CalcHours10 gets the row's stored Time1 and the new Time2, together with
					' DajDen1 and DajDen3. A positive result stores VP33 in the column that
					' matches the field 4 value; otherwise that column is zeroed. The value 11
					' fills two columns, 18 and 22.
					If CalcHours10(CDate(.Fields(1).Value), CDate(.Fields(2).Value), DajDen1, DajDen3, .Fields(4).Value, nastrs, False) > 0 Then
						Select Case .Fields(4).Value
							Case 4
								.Fields(11).Value = VP33
							Case 5
								.Fields(12).Value = VP33
							Case 8
								.Fields(15).Value = VP33
							Case 9
								.Fields(16).Value = VP33
							Case 10
								.Fields(17).Value = VP33
							Case 14
								.Fields(21).Value = VP33
							Case 11
								.Fields(18).Value = VP33
								.Fields(22).Value = VP33
						End Select
					Else
						Select Case .Fields(4).Value
							Case 4
								.Fields(11).Value = 0
							Case 5
								.Fields(12).Value = 0
							Case 8
								.Fields(15).Value = 0
							Case 9
								.Fields(16).Value = 0
							Case 10
								.Fields(17).Value = 0
							Case 14
								.Fields(21).Value = 0
							Case 11
								.Fields(18).Value = 0
								.Fields(22).Value = 0
						End Select
					End If
				End With
				
			End If
			' Skips the insert block so the edited row goes straight to Update.
			GoTo L1
		End If
L0: 
		
		RSPECIATKA = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
		RSPECIATKA.AddNew()
		RSPECIATKA.Fields(0).Value = PeciRS.Fields(0).Value ' sluzbar idx
		RSPECIATKA.Fields(1).Value = DajDen1 ' time1
		RSPECIATKA.Fields(2).Value = DajDen2 ' time2
		' The value 11 in PeciRS.Fields(5) switches the new row's Type from 5 to 3.
		If (PeciRS.Fields(5).Value <> 11) Then
			RSPECIATKA.Fields(3).Value = 5 ' Type
		Else
			RSPECIATKA.Fields(3).Value = 3 ' Type
		End If
		RSPECIATKA.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen1) ' dochodzkovy typ
		RSPECIATKA.Fields(5).Value = PeciRS.Fields(5).Value ' Index v plnom zazname
		RSPECIATKA.Fields(6).Value = DajDen1 ' date1 = date2
		' Field 7 comes from the person's first Persons row in OIndex order, which is the current
		' record right after the open.
		prac = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & CLng(PeciRS.Fields(0).Value) & " ORDER BY OIndex")
		RSPECIATKA.Fields(7).Value = prac.Fields(12).Value
		prac.Close()
		RSPECIATKA.Fields(8).Value = 0
		RSPECIATKA.Fields(9).Value = 0
		RSPECIATKA.Fields(10).Value = 0
		RSPECIATKA.Fields(11).Value = 0
		RSPECIATKA.Fields(12).Value = 0
		RSPECIATKA.Fields(13).Value = 0
		RSPECIATKA.Fields(14).Value = 0
		RSPECIATKA.Fields(15).Value = 0
		RSPECIATKA.Fields(16).Value = 0
		RSPECIATKA.Fields(17).Value = 0
		RSPECIATKA.Fields(18).Value = 0
		RSPECIATKA.Fields(19).Value = 0
		RSPECIATKA.Fields(20).Value = 0
		RSPECIATKA.Fields(21).Value = 0
		RSPECIATKA.Fields(22).Value = 0
		RSPECIATKA.Fields(23).Value = 0 ' normal
		
		RSPECIATKA.Fields(24).Value = 1 ' Vyber zv. u Type=5
		
		RSPECIATKA.Fields(25).Value = 0
		RSPECIATKA.Fields(26).Value = 0
		RSPECIATKA.Fields(27).Value = 0
		RSPECIATKA.Fields(28).Value = 0
		RSPECIATKA.Fields(29).Value = 0
		RSPECIATKA.Fields(30).Value = 0
		RSPECIATKA.Fields(31).Value = 0
		RSPECIATKA.Fields(32).Value = 0
		RSPECIATKA.Fields(33).Value = 0
		RSPECIATKA.Fields(34).Value = 0 ' Index kvoli integrite pre MultipleUpdate
		' On insert, the value 11 fills only column 18 and also copies VP33 into the module
		' variable VP31, whereas the edit path fills columns 18 and 22.
		Select Case RSPECIATKA.Fields(4).Value
			Case 4
				RSPECIATKA.Fields(11).Value = VP33
			Case 5
				RSPECIATKA.Fields(12).Value = VP33
			Case 8
				RSPECIATKA.Fields(15).Value = VP33
			Case 9
				RSPECIATKA.Fields(16).Value = VP33
			Case 10
				RSPECIATKA.Fields(17).Value = VP33
			Case 14
				RSPECIATKA.Fields(21).Value = VP33
			Case 11
				RSPECIATKA.Fields(18).Value = VP33
				VP31 = VP33
		End Select
		
		RSPECIATKA.Fields(35).Value = 0
		RSPECIATKA.Fields(36).Value = "                    " '20 spaces for user tileing input
		
L1: 
		' Both the edit and the insert paths end here; posledna_zmena runs after Update returns.
		RSPECIATKA.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
		posledna_zmena()
		
		RSPECIATKA.Requery()
		RSPECIATKA.Close()
	End Sub
	
	''' <summary>
	''' Deletes the first Type 5 row of the person, in Time1 order, whose Time1 falls on PecDat's
	''' date; any other rows on that date remain. Any error jumps to L0 at the end of the sub, so
	''' the caller gets no error.
	''' </summary>
	Sub DelPecPoIny(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef PecDat As Date)
		On Error GoTo L0
		Dim PeciatkaRS2 As DAO.Recordset
		
		PeciatkaRS2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & CLng(PeciRS.Fields(0).Value) & " AND Type = 5 ORDER BY Time1")
		PeciatkaRS2.FindFirst("DateValue(Time1) = DateValue('" & DateValue(CStr(PecDat)) & "')")
		If PeciatkaRS2.NoMatch Then
			PeciatkaRS2.Close()
			Exit Sub
		End If
		PeciatkaRS2.Delete()
		PeciatkaRS2.Close()
L0: 
	End Sub
	
	''' <summary>
	''' Adds or updates a Type 5 row for PecDat holding the remainder nastrs.Fields(26) minus VP22.
	''' Nothing is written when GetDochType returns 4 or when the remainder would be negative.
	''' </summary>
	Sub PridajPecPoIny(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef PecDat As Date)
		Dim Typik As Single
		Typik = GetDochType(PeciRS, nastrs, PecDat) ' dochodzkovy typ
		If Typik = 4 Then Exit Sub
		' Typik is reused here to hold VP22's value so the total can be put back; from this point
		' it no longer holds a type.
		Typik = VP22
		If nastrs.Fields(47).Value Then
			VP22 = VP22 + Spocitaj2(DateValue(CStr(PecDat)), PeciRS.Fields(0).Value)
		End If
		' Example: Fields(26) = 8, VP22 = 3 and Spocitaj2 returning 2 give VP22 = 5 and a stored
		' remainder of 3. If Spocitaj2 returned 6, then 8 - 9 < 0 and the sub exits with VP22 back
		' at 3.
		If nastrs.Fields(26).Value - VP22 < 0 Then
			VP22 = Typik
			Exit Sub
		End If
		Dim DajDen1 As Date
		Dim PeciatkaRS2, prac As DAO.Recordset
		
		' Adding zero minutes turns the field value into a Date; only its time of day is used
		' later, as Time1's clock time.
		DajDen1 = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, 0, PeciRS.Fields(2).Value)
		' The handler is set after the early exits, so errors from GetDochType or Spocitaj2 reach
		' the caller, while errors from here on lead to the insert path.
		On Error GoTo L0
		PeciatkaRS2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & CLng(PeciRS.Fields(0).Value) & " AND Type = 5 ORDER BY Time1")
		' Unlike PridajPecPo, the match is on Time1's date and its time of day, with the time
		' taken from PeciRS.Fields(2). Field 5 is not checked before editing.
		PeciatkaRS2.FindFirst("DateValue(Time1) = DateValue('" & DateValue(CStr(PecDat)) & "')" & " AND TimeValue(Time1) = TimeValue('" & PeciRS.Fields(2).Value & "')")
		If PeciatkaRS2.NoMatch Then ' pridaj peciatku
			PeciatkaRS2.Close()
		Else
			PeciatkaRS2.Edit()
			PeciatkaRS2.Fields(2).Value = PecDat
			Select Case PeciatkaRS2.Fields(4).Value
				Case 4
					PeciatkaRS2.Fields(11).Value = nastrs.Fields(26).Value - VP22
				Case 5
					PeciatkaRS2.Fields(12).Value = nastrs.Fields(26).Value - VP22
				Case 8
					PeciatkaRS2.Fields(15).Value = nastrs.Fields(26).Value - VP22
				Case 9
					PeciatkaRS2.Fields(16).Value = nastrs.Fields(26).Value - VP22
				Case 10
					PeciatkaRS2.Fields(17).Value = nastrs.Fields(26).Value - VP22
				Case 14
					PeciatkaRS2.Fields(21).Value = nastrs.Fields(26).Value - VP22
				Case 11
					PeciatkaRS2.Fields(18).Value = nastrs.Fields(26).Value - VP22
					PeciatkaRS2.Fields(22).Value = nastrs.Fields(26).Value - VP22
			End Select
			GoTo L1
		End If
L0: 
		
		PeciatkaRS2 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
		PeciatkaRS2.AddNew()
		PeciatkaRS2.Fields(0).Value = PeciRS.Fields(0).Value ' sluzbar idx
		' Time1 joins PecDat's date with DajDen1's time of day as text. Time2 is PecDat's date
		' alone, which is midnight.
		PeciatkaRS2.Fields(1).Value = DateValue(CStr(PecDat)) & " " & TimeValue(CStr(DajDen1)) ' time1
		PeciatkaRS2.Fields(2).Value = DateValue(CStr(PecDat)) ' time2
		If (PeciRS.Fields(5).Value <> 11) Then
			PeciatkaRS2.Fields(3).Value = 5 ' Type
		Else
			PeciatkaRS2.Fields(3).Value = 3 ' Type
		End If
		PeciatkaRS2.Fields(4).Value = GetDochType(PeciRS, nastrs, PecDat) ' dochodzkovy typ
		PeciatkaRS2.Fields(5).Value = PeciRS.Fields(5).Value ' Index v plnom zazname
		PeciatkaRS2.Fields(6).Value = DateValue(CStr(PecDat)) ' date1 = date2
		prac = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & CLng(PeciRS.Fields(0).Value) & " ORDER BY OIndex")
		PeciatkaRS2.Fields(7).Value = prac.Fields(12).Value
		prac.Close()
		PeciatkaRS2.Fields(8).Value = 0
		PeciatkaRS2.Fields(9).Value = 0
		PeciatkaRS2.Fields(10).Value = 0
		PeciatkaRS2.Fields(11).Value = 0
		PeciatkaRS2.Fields(12).Value = 0
		PeciatkaRS2.Fields(13).Value = 0
		PeciatkaRS2.Fields(14).Value = 0
		PeciatkaRS2.Fields(15).Value = 0
		PeciatkaRS2.Fields(16).Value = 0
		PeciatkaRS2.Fields(17).Value = 0
		PeciatkaRS2.Fields(18).Value = 0
		PeciatkaRS2.Fields(19).Value = 0
		PeciatkaRS2.Fields(20).Value = 0
		PeciatkaRS2.Fields(21).Value = 0
		PeciatkaRS2.Fields(22).Value = 0
		PeciatkaRS2.Fields(23).Value = 0 ' normal
		PeciatkaRS2.Fields(24).Value = 1 ' Vyber zv. u Type=5
		PeciatkaRS2.Fields(25).Value = 0
		PeciatkaRS2.Fields(26).Value = 0
		PeciatkaRS2.Fields(27).Value = 0
		PeciatkaRS2.Fields(28).Value = 0
		PeciatkaRS2.Fields(29).Value = 0
		PeciatkaRS2.Fields(30).Value = 0
		PeciatkaRS2.Fields(31).Value = 0
		PeciatkaRS2.Fields(32).Value = 0
		PeciatkaRS2.Fields(33).Value = 0
		PeciatkaRS2.Fields(34).Value = 0 ' Index kvoli integrite pre MultipleUpdate
		Select Case PeciatkaRS2.Fields(4).Value
			Case 4
				PeciatkaRS2.Fields(11).Value = nastrs.Fields(26).Value - VP22
			Case 5
				PeciatkaRS2.Fields(12).Value = nastrs.Fields(26).Value - VP22
			Case 8
				PeciatkaRS2.Fields(15).Value = nastrs.Fields(26).Value - VP22
			Case 9
				PeciatkaRS2.Fields(16).Value = nastrs.Fields(26).Value - VP22
			Case 10
				PeciatkaRS2.Fields(17).Value = nastrs.Fields(26).Value - VP22
			Case 14
				PeciatkaRS2.Fields(21).Value = nastrs.Fields(26).Value - VP22
			Case 11
				PeciatkaRS2.Fields(18).Value = nastrs.Fields(26).Value - VP22
				' The value 11 also copies the remainder into VP31, as PridajPecPo does with VP33.
				VP31 = nastrs.Fields(26).Value - VP22
		End Select
		PeciatkaRS2.Fields(35).Value = 0
		PeciatkaRS2.Fields(36).Value = "                    " '20 spaces for user tileing input
L1: 
		PeciatkaRS2.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
		posledna_zmena()
		
		PeciatkaRS2.Requery()
		PeciatkaRS2.Close()
		' Restores VP22 so that the Spocitaj2 addition does not carry over to the next call.
		VP22 = Typik
		
	End Sub
	
End Module
