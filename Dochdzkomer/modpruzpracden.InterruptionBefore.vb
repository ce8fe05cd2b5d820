Option Strict Off
Option Explicit On
Imports DAO
Partial Module modpruzpracden

	Private Sub PridajPecPred(ByRef PeciRS As Recordset, ByRef nastrs As Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)
		Dim RS1 As Recordset
		Dim RS2 As Recordset
		' The date is spliced into the SQL as text, so Jet's DateValue must parse DajDen1 in its
		' current string form. Type 4 opens a snapshot, which is read-only.
		RS1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) < DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Date", 4)
		If RS1.RecordCount < 1 Then
			' With no earlier stamp of type below 3, PrvyDenPred handles the day instead.
			RS1.Close()
			PrvyDenPred(PeciRS, nastrs, DajDen1, DajDen2, DajDen3)
			Exit Sub
		End If
		' A failure while positioning or reading RS1 goes to LabChyba.
		On Error GoTo LabChyba
		RS1.Close()
		RS1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Time2", 4)
		Call RS1.MoveLast()
		' If the latest row's field 1 equals DajDen2 exactly, the row before it is used as the
		' earlier stamp.
		If RS1.Fields(1).Value = DajDen2 Then Call RS1.MovePrevious()
		'UPGRADE_WARNING: Couldn't resolve default property of object DajDen2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If DateValue(RS1.Fields(1).Value) = DateValue(DajDen2) Then
			'UPGRADE_WARNING: Couldn't resolve default property of object DajDen2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If RS1.Fields(5).Value = 11 Then
				' When the earlier row is type 11 on DajDen2's date, DajDen1 is moved to that date
				' plus the time in nastrs field 17 + PeciRS field 4 (field 4 = 2 reads field 19).
				' DajDen1 is ByRef, so the caller sees the change. If DajDen2 is not later than
				' that time, nothing is written and only RS1 is closed.
				If DajDen2 > CDate(FormatDateTime(RS1.Fields(1).Value, vbLongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then DajDen1 = CDate(FormatDateTime(RS1.Fields(1).Value, vbLongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Else GoTo KoniecP
			End If
		End If
		' From here on, an error skips editing and inserts a new row. RS1 keeps its current
		' position for GetDochType.
		On Error GoTo LabPridaj
		RS2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND (Type = 3 OR Type = 5) ORDER BY Time2")
		' The day record is matched by the calendar date of DajDen3, not by DajDen1.
		RS2.FindLast("DateValue(Time2) = DateValue('" & DateValue(DajDen3) & "')")
		If RS2.NoMatch Then GoTo KoniecDP
		If RS1.Fields(5).Value = 11 Then
			'UPGRADE_WARNING: Couldn't resolve default property of object DajDen2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object DajDen2 and RS2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			' After a type 11 stamp, a found row whose fields 1 and 2 match DajDen1 and DajDen2 is
			' saved as it is. Otherwise a new row is added.
			If RS2.Fields(1).Value = DajDen1 And RS2.Fields(2).Value = DajDen2 Then RS2.Edit() : GoTo KoniecDP
			If RS2.Fields(1).Value <> DajDen1 Or RS2.Fields(2).Value <> DajDen2 Then GoTo LabPridaj
		End If
		RS2.Edit()
		RS2.Fields(2).Value = DajDen2
		'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs) > 0 Then
			RS2.Fields(3).Value = 3
			Select Case RS2.Fields(4).Value
				Case 4
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					RS2.Fields(11).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
				Case 5
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					RS2.Fields(12).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
				Case 6
					RS2.Fields(13).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
				Case 8
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					RS2.Fields(15).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
				Case 9
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					RS2.Fields(16).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
				Case 10
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					RS2.Fields(17).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
				Case 14
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					RS2.Fields(21).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
				' For type 11, VP31 receives the drop in field 18 (old 8, new 6.5 gives VP31 =
				' 1.5).
				Case 11
					'UPGRADE_WARNING: Couldn't resolve default property of object znizit. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					znizit = RS2.Fields(18).Value
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					RS2.Fields(18).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
					znizit = znizit - RS2.Fields(18).Value
					VP31 = znizit
			End Select
		Else
			' With no positive hours, the type's column is cleared; type 11 also clears field 22.
			' Field 3 is left as it was.
			Select Case RS2.Fields(4).Value
				Case 4
					RS2.Fields(11).Value = 0
				Case 5
					RS2.Fields(12).Value = 0
				Case 6
					RS2.Fields(13).Value = 0
				Case 8
					RS2.Fields(15).Value = 0
				Case 9
					RS2.Fields(16).Value = 0
				Case 10
					RS2.Fields(17).Value = 0
				Case 14
					RS2.Fields(21).Value = 0
				Case 11
					RS2.Fields(18).Value = 0
					RS2.Fields(22).Value = 0
			End Select
		End If
		GoTo KoniecDP
' Any error after the earlier-stamp lookup lands here. RS1 is reopened over all of the person's
' rows and set to the latest by Time2, so GetDochType below has a current record. Control then
' falls through into the insert.
LabChyba: 
		RS1.Close()
		RS1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY Time2", 4)
		Call RS1.MoveLast()
		'* pridaj
LabPridaj: 
		If Not RS2 Is Nothing Then RS2.Close()
		RS2 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
		RS2.AddNew()
		RS2.Fields(0).Value = PeciRS.Fields(0).Value
		RS2.Fields(1).Value = DajDen1
		RS2.Fields(2).Value = DajDen2
		RS2.Fields(3).Value = 3
		RS2.Fields(4).Value = GetDochType(RS1, nastrs, DajDen1)
		' Type 14 is stored as 6, so a new row of that kind has its hours written to field 13 by
		' Case 6.
		If RS2.Fields(4).Value = 14 Then RS2.Fields(4).Value = 6
		RS2.Fields(5).Value = PeciRS.Fields(5).Value
		RS2.Fields(6).Value = DajDen1
		Dim RS4 As Recordset
		' Field 7 is copied from field 12 of the first Persons row for this PIndex in OIndex
		' order.
		RS4 = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
		RS2.Fields(7).Value = RS4.Fields(12).Value
		RS4.Close()
		' A new row starts with every total at zero. Only the matching type's column is filled
		' below.
		RS2.Fields(8).Value = 0
		RS2.Fields(9).Value = 0
		RS2.Fields(10).Value = 0
		RS2.Fields(11).Value = 0
		RS2.Fields(12).Value = 0
		RS2.Fields(13).Value = 0
		RS2.Fields(14).Value = 0
		RS2.Fields(15).Value = 0
		RS2.Fields(16).Value = 0
		RS2.Fields(17).Value = 0
		RS2.Fields(18).Value = 0
		RS2.Fields(19).Value = 0
		RS2.Fields(20).Value = 0
		RS2.Fields(21).Value = 0
		RS2.Fields(22).Value = 0
		RS2.Fields(23).Value = 0
		' Field 24 is the only counter set to 1 on a new row.
		RS2.Fields(24).Value = 1
		RS2.Fields(25).Value = 0
		RS2.Fields(26).Value = 0
		RS2.Fields(27).Value = 0
		RS2.Fields(28).Value = 0
		RS2.Fields(29).Value = 0
		RS2.Fields(30).Value = 0
		RS2.Fields(31).Value = 0
		RS2.Fields(32).Value = 0
		RS2.Fields(33).Value = 0
		RS2.Fields(34).Value = 0
		Select Case RS2.Fields(4).Value
			Case 4
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				RS2.Fields(11).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
			Case 5
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				RS2.Fields(12).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
			Case 6
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				RS2.Fields(13).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
			Case 8
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				RS2.Fields(15).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
			Case 9
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				RS2.Fields(16).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
			Case 10
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				RS2.Fields(17).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
			Case 14
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				RS2.Fields(21).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
			Case 11
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object DajDen3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				RS2.Fields(18).Value = CalcHours13(RS2.Fields(1).Value, RS2.Fields(2).Value, DajDen1, DajDen3, RS2.Fields(4).Value, nastrs)
				' A new type 11 row has no earlier value, so VP31 receives the full hours.
				VP31 = RS2.Fields(18).Value
		End Select
		RS2.Fields(35).Value = 0
		' Field 36 gets twenty spaces rather than an empty value.
		RS2.Fields(36).Value = "                    "
KoniecDP: 
		' This saves whichever row is pending, either the edited day or the new one.
		' posledna_zmena runs after each save.
		RS2.Update()
		posledna_zmena()
		RS2.Requery()
		RS2.Close()
' The path from the type 11 check reaches here before RS2 is opened, so only RS1 is closed.
KoniecP: 
		RS1.Close()
	End Sub
End Module
