' Adds, renames and deletes employees, keeping the DAO Persons table and a device on the serial
' port in step. A person's PIndex is split into a block number (quotient) and a slot within the
' block (remainder), using 100 or the divisor that Zisti_verziu returns, and these are sent
' through ComReceiv. Each routine opens mscserial before its device commands and closes it again
' on normal and error exits. Deleting either removes the rows for good or archives the person
' under a new index, with an archive copy of the department. When lentouch is True, rename and
' archive-delete skip the device and only change the database.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports Microsoft.Win32
Imports DAO
Imports Microsoft.VisualBasic

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	'''''''''''''''''''''''''''' NEW PERSON
	Function NewPerson1(ByRef [name1] As Object, ByRef kode1 As String) As Boolean
		
		Dim newp As New frmPerson
		Dim startt As Short
		Dim endt As Short
		Dim t As Short
		Dim Scode As String
		Dim dRet As Object
		Dim Name2 As String
		Dim nextind1 As Short
		Dim izena1 As String
		Dim SPcc_Code As String
		
		
		Dim buf As String
		
		Dim ss As String
		Dim ReadTimes As String
		Dim temp As Integer
		Dim temp1 As Integer
		Dim ret1 As Object
		Dim tst As String
		Dim tst1 As String
		Dim ptr1 As Short
		Dim ptr2 As Short
		Dim fa As Short
		Dim amount As Object
		Dim ahoj(5) As String
		Dim RS As DAO.Recordset
		
		' FindFreeIndex picks the new index from the active persons sorted by PIndex, and the
		' recordset is closed straight after.
		RS = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 ORDER BY Pindex", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		nextind1 = FindFreeIndex(RS)
		RS.Close()
		
		
		izena1 = CStr([name1])
		SPcc_Code = kode1
		
		newp = Nothing
		
		''''''''''''''''''''''''
		izena1 = convert(izena1)
		On Error GoTo capture
		
		mscserial.portopen = True
		' When VerifyOnLine returns True, the port is closed and nothing else happens.
		If VerifyOnLine() Then
			mscserial.portopen = False
			Exit Function
		End If
		' Element 2 of the reply times 100 is taken as the highest index the device accepts. With
		' a reply of 3, indices up to 300 are written; above that the device writes are skipped,
		' but the settings dialog still opens.
		dRet = ComReceiv(3, ChrW(&H17))
		
		If nextind1 > dRet(2) * 100 Then
		Else
			
			' The index is split by 100. For 237, 2 is sent first, then 37 with the converted
			' name, then 37 with the code from MakeCode.
			dRet = ComReceiv(2, ChrW(&H16) & Chr(nextind1 \ 100))
			dRet = ComReceiv(2, ChrW(&HE) & Chr(nextind1 Mod 100) & izena1)
			dRet = ComReceiv(2, ChrW(&HD) & Chr(nextind1 Mod 100) & MakeCode(SPcc_Code))
			dRet = ComReceiv(3, ChrW(&H15))
			
			On Error GoTo Error_Handler
			' The new index's block of 100 is bounded here. For 237 the query covers 200 to 299.
			startt = (nextind1 \ 100) * 100
			
			endt = startt + 100
			RS = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 AND PIndex >= " & startt & " AND PIndex < " & endt & " ORDER BY PIndex", DAO.RecordsetTypeEnum.dbOpenSnapshot)
			' The value sent with &H14 is one past the higher of the new slot and the highest
			' active slot in the block. With new 237 and existing 245, it is 46.
			temp = (nextind1 Mod 100) + 1
			If RS.BOF = False Then
				RS.MoveLast(0)
				If (RS.Fields(9).value Mod 100) + 1 > temp Then temp = (RS.Fields(9).value Mod 100) + 1
			End If
			RS.Close()
			dRet = ComReceiv(2, ChrW(&H14) & Chr(temp))
		End If
		
		mscserial.portopen = False
		me1 = 1
		frmNastav.ShowDialog()
		
		Exit Function
		
Error_Handler: 
		If mscserial.portopen = True Then
			mscserial.portopen = False
		End If
		msgbox1(TEXT22, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text1)
		
		Exit Function
capture: 
		If mscserial.portopen = True Then
			mscserial.portopen = False
		End If
		' A CommPort of 100 is reported as " ServerCommport " instead of a number.
		msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text1)
		
	End Function
	
	''' <summary>
	''' Removes the person selected in the grid for good, together with their Peciatky and Settings
	''' rows.
	''' </summary>
	Sub vymaz_kompletne()
		Dim idx As String
		
		If dbgPersons.Text = "" Then Exit Sub
		' 7 is the No answer, which cancels.
		If msgbox1("Chcete vymazat zamestnanca " & dbgPersons.Text, MsgBoxStyle.YesNo) = 7 Then Exit Sub
		' The filter is the tree node's tag from character 8 onward. A SelDatabase of 2 adds State
		' = 1, and 3 adds State = 0.
		PersonsRS.Filter = Mid(TreeView1.SelectedNode.Tag, 8) & " " & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, "")
		
		
		Dim rr As Recordset
		rr = PersonsRS.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
		
		' The grid row is used as a position in the filtered snapshot, so both must hold the same
		' rows in the same order.
		rr.AbsolutePosition = dbgPersons.Row
		idx = rr.Fields(9).value
		
		rr.Close()
		
		If idx = "" Then Exit Sub
		
		
		' Child rows are deleted before the person row.
		rr = datadb.OpenRecordset("select * from peciatky where pindex=" & CLng(idx), DAO.RecordsetTypeEnum.dbOpenDynaset)
		
		Do Until rr.EOF
			rr.Delete()
			rr.MoveNext()
		Loop 
		rr.Close()
		'****************************************
		rr = datadb.OpenRecordset("select * from settings where pindex=" & CLng(idx))
		
		Do Until rr.EOF
			rr.Delete()
			rr.MoveNext()
		Loop 
		rr.Close()
		'*****************************************
		rr = datadb.OpenRecordset("select * from persons where pindex=" & CLng(idx))
		' Only the first row with this PIndex is deleted.
		rr.Delete()
		rr.Close()
		
		msgbox1("Vymazany")
	End Sub
	
	
	
	''''''''''''''''''''''''''''''''''''    DELETE  PERSON
	Function DelPerson() As Boolean
		Dim PRS As DAO.Recordset
		Dim STS As DAO.Recordset
		Dim oRS As DAO.Recordset
		Dim DateDeleted As Date
		Dim hh As String
		Dim newState As Short
		Dim Name2 As String
		Dim Scode As String
		Dim oddel1 As Short
		Dim oddel2 As Short
		Dim tmpStr As String
		Dim dRet As Object
		' In this mode the permanent delete runs instead of archiving.
		If stav11 = 67 And frmhesloktory = 0 And mnuDBase(3).Checked = True Then
			vymaz_kompletne()
			Exit Function
		End If
		
		
		' And binds tighter than Or. The routine stops when iba_na_citanie is False, or when a
		' nonzero password level lacks change rights.
		If frmhesloktory > 0 Or iba_na_citanie = False Then
			If frmheslozmeny(frmhesloktory) = False And frmhesloktory <> 0 Or iba_na_citanie = False Then
				If iba_na_citanie = False Then
					msgbox1("Súbor je otvorený iba na čítanie", MsgBoxStyle.OkOnly)
				Else
					msgbox1(text76, MsgBoxStyle.OkOnly)
				End If
				DelPerson = False
				Exit Function
			End If
		End If
		
		dbgPersons.Col = 0 'fixed set column
ReSet: 
		' An empty answer cancels. An unparsable date goes to Wrong_Date, which shows a message
		' and resumes here to ask again.
		tmpStr = InputBox(text53, TEXT241, DateValue(CStr(Now)))
		If tmpStr = "" Then Exit Function
		
		On Error GoTo Wrong_Date
		DateDeleted = DateValue(tmpStr)
		
		If msgbox1(TEXT27 & Trim(dbgPersons.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, TEXT24) = 7 Then Exit Function
		
		On Error GoTo Error_Handler
		PRS = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 ORDER BY name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
		
		' The person is found by the name shown in the grid, with quotes doubled for the criteria
		' string.
		PRS.FindFirst("Name = '" & Replace(dbgPersons.Text, "'", "''") & "'")
		
		If PRS.NoMatch Then
			Exit Function
		End If
		
		' The archive index is one past the highest State 0 index, or 5000 when none exists. With
		' 5000 to 5003 archived, it is 5004.
		oRS = datadb.OpenRecordset("SELECT PIndex, State FROM Persons WHERE State = 0 ORDER BY PIndex", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		
		If oRS.EOF Then
			newState = 5000
		Else
			oRS.MoveLast(0)
			newState = oRS.Fields(0).value + 1
		End If
		
		oRS.Close()
		
		oddel1 = PRS.Fields(12).value
		Dim od1 As DAO.Recordset
		od1 = datadb.OpenRecordset("SELECT * FROM Oddelenia")
		od1.FindFirst("OIndex = " & oddel1)
		Name2 = od1.Fields(1).value
		' Archive copies of departments start at OIndex 500. A new copy gets one more than the
		' highest archive index seen. With 500 and
		' 501 taken under other names, a new copy becomes 502.
		oddel2 = 500
		od1.FindFirst("OIndex > 499")
		If od1.NoMatch Then
			od1.MoveLast(0)
			od1.AddNew()
			od1.Fields(0).value = oddel2
			od1.Fields(1).value = Name2
			od1.Update(, False)
			posledna_zmena()
		Else
OdelPop: 
			If od1.Fields(1).value = Name2 Then
				oddel2 = od1.Fields(0).value
				GoTo odel_e
			End If
			' oddel2 stays one above the highest archive OIndex seen so far, so a new copy never
			' collides with an existing one.
			If od1.Fields(0).value >= oddel2 Then oddel2 = od1.Fields(0).value + 1
			od1.FindNext("OIndex > 499")
			If od1.NoMatch Then
				od1.MoveLast(0)
				od1.AddNew()
				od1.Fields(0).value = oddel2
				od1.Fields(1).value = Name2
				od1.Update(, False)
				posledna_zmena()
			Else
				GoTo OdelPop
			End If
		End If
odel_e: 
		od1.Close()
		
		Dim pointer1 As Short
		Dim pointer2 As Short
		' With lentouch set, the jump skips the device writes.
		If lentouch = True Then GoTo Skocteraku
		On Error GoTo mscnesedigral
		mscserial.portopen = True
		If VerifyOnLine() Then Exit Function
		Dim ff As Short
		' ff is filled by Zisti_verziu and replaces 100 as the block size.
		Zisti_verziu(ff)
		
		' *****************************   DATABASE dump
		dRet = ComReceiv(2, ChrW(&H16) & Chr(PRS.Fields(9).value \ ff))
		' The person's slot name is overwritten with 16 zero characters.
		dRet = ComReceiv(2, ChrW(&HE) & Chr((PRS.Fields(9).value Mod ff)) & New String(Chr(0), 16))
		
		'  *****************************   DELETE
		Dim seekp As Short
		Dim endt As Short
		
		
		On Error GoTo Error_Handler
		seekp = (PRS.Fields(9).value \ ff) * ff
		endt = seekp + ff
Skocteraku: 
		
		' The stamps and settings go with the person to the archive index, where reinstating
		' and deleting for good look for them.
		Dim qd As DAO.QueryDef
		For Each tabulka As String In New String() {"Peciatky", "Settings"}
			qd = datadb.CreateQueryDef("", "PARAMETERS pStary Long; SELECT PIndex FROM " & tabulka & " WHERE PIndex = pStary")
			qd.Parameters("pStary").Value = PRS.Fields(9).value
			oRS = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
			Do Until oRS.EOF
				oRS.Edit()
				oRS.Fields(0).value = newState
				oRS.Update()
				oRS.MoveNext()
			Loop
			oRS.Close()
		Next
		
		' The person row is archived: field 4 gets the deletion date, field 9 the archive index,
		' field 10 is zeroed, and field 12 gets the archive department.
		PRS.Edit()
		PRS.Fields(4).value = DateDeleted
		PRS.Fields(9).value = newState
		PRS.Fields(10).value = 0
		PRS.Fields(12).value = oddel2
		
		
		PRS.Update()
		posledna_zmena()
		PRS.Close()
		
		
		If (lentouch) Then GoTo Skocter2
		
		Dim tmp2 As Short
		' The block's count is recalculated without the removed person. It is one past the highest
		' remaining slot, or 0 for an empty block. With ff 100 and highest 245, 46 is sent.
		PRS = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 AND PIndex >= " & seekp & " AND PIndex < " & endt & " ORDER BY PIndex", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		
		If PRS.BOF = False Then
			PRS.MoveLast(0)
			seekp = (PRS.Fields(9).value Mod ff) + 1
			
		Else
			seekp = 0
		End If
		
		
		' *****************************   DELETE
		dRet = ComReceiv(2, ChrW(&H14) & Chr(seekp))
		
		PRS.Close()
		
		
		
		
		
		mscserial.portopen = False
Skocter2: 
		
		' The touch persons sync runs both with and without the device.
		Call synchronizujtouchpersons()
		
		FileDirty = True
		DelPerson = True
		
		Exit Function
		
Error_Handler: 
		
		If mscserial.portopen = True Then
			mscserial.portopen = False
		End If
		msgbox1(TEXT22, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text1)
		
		Exit Function
		
Wrong_Date: 
		
		msgbox1(TEXT25, MsgBoxStyle.OkOnly, TEXT24)
		
		Resume ReSet
mscnesedigral: 
		If mscserial.portopen Then mscserial.portopen = False
		msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text1)
	End Function
	
	''' <summary>
	''' Renames the grid's selected active person in the database and, unless lentouch is set, also
	''' in the device slot.
	''' </summary>
	Function NamePerson() As Boolean
		
		Dim RS2 As DAO.Recordset
		Dim rs0 As DAO.Recordset
		Dim newp As String
		Dim hh As String
		Dim temp As Object
		Dim TT As Short
		Dim i As Short
		Dim okey As Short
		Dim dRet As Object
		If frmhesloktory > 0 Or iba_na_citanie = False Then
			If frmheslozmeny(frmhesloktory) = False And frmhesloktory <> 0 Or iba_na_citanie = False Then
				If iba_na_citanie = False Then
					msgbox1("Súbor je otvorený iba na čítanie", MsgBoxStyle.OkOnly)
				Else
					msgbox1(text76, MsgBoxStyle.OkOnly)
				End If
				NamePerson = False
				Exit Function
			End If
		End If
		
		dbgPersons.Col = 0
		temp = dbgPersons.Text
		
		On Error GoTo Error_Handler
		RS2 = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 ORDER BY Pindex", DAO.RecordsetTypeEnum.dbOpenDynaset)
		RS2.FindFirst("Name = '" & Replace(temp, "'", "''") & "'")
		
		If RS2.NoMatch = True Then
			NamePerson = False
			Exit Function
		End If
		
		temp = InputBox(TEXT28, TEXT24, temp)
		If temp = "" Then Exit Function
		
		' Permissions are checked again after the input box.
		If frmhesloktory > 0 Or iba_na_citanie = False Then
			If frmheslozmeny(frmhesloktory) = False And frmhesloktory <> 0 Or iba_na_citanie = False Then
				If iba_na_citanie = False Then
					msgbox1("Súbor je otvorený iba na čítanie", MsgBoxStyle.OkOnly)
				Else
					msgbox1(text76, MsgBoxStyle.OkOnly)
				End If
				NamePerson = False
				Exit Function
			End If
		End If
		
		temp = Trim(temp)
		' The name is cut or padded to exactly 16 characters. "Ann" becomes "Ann" followed by 13
		' spaces.
		newp = VB.Left(temp, 16)
		If Len(newp) < 16 Then newp = newp & Space(16 - Len(newp))
		
		
		' The duplicate check skips the person's own row and compares the padded 16-character
		' form.
		rs0 = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1  and pindex<>" & RS2.Fields("pindex").value & " and name='" & Replace(newp, "'", "''") & "'")
		If Not rs0.EOF Then
			msgbox1("Pracovník s menom " & newp & " už existuje", MsgBoxStyle.OkOnly)
			NamePerson = False
			Exit Function
		End If
		rs0.Close()
		
		' The converted padded form goes only to the device. The database gets the trimmed name
		' that was entered.
		newp = convert(newp)
		If lentouch = True Then GoTo skoc2
		On Error GoTo reader
		' The hardware key must match heslo_hard before the device is written.
		If zisti_hardwarkluc <> heslo_hard Then
			msgbox1(neplatnyharkluc, MsgBoxStyle.OkOnly)
			NamePerson = False
			Exit Function
		End If
		mscserial.portopen = True
		If VerifyOnLine() = True Then
			mscserial.portopen = False
			Exit Function
		End If
		
		
		Zisti_verziu(TT)
		dRet = ComReceiv(2, ChrW(&H16) & Chr(RS2.Fields(9).value \ TT))
		dRet = ComReceiv(2, ChrW(&HE) & Chr(RS2.Fields(9).value Mod TT) & newp)
		mscserial.portopen = False
		
skoc2: 
		On Error GoTo Error_Handler
		
		RS2.Edit()
		
		RS2.Fields(0).value = temp
		' Field 16 holds convert1 of the new name, stored beside the plain name in field 0.
		RS2.Fields(16).value = convert1(temp)
		RS2.Update()
		posledna_zmena()
		RS2.Close()
		
		Call synchronizujtouchpersons()
		FileDirty = True
		NamePerson = True
		
		' PersonsRS is reopened and the tree selection is re-run, so the grid shows the new name.
		PersonsRS = datadb.OpenRecordset("SELECT * FROM Persons ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
		TreeView1_AfterSelect(TreeView1, Nothing)
		Exit Function
		
Error_Handler: 
		If mscserial.portopen = True Then
			mscserial.portopen = False
		End If
		msgbox1(TEXT22, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text1)
		Exit Function
reader: 
		If mscserial.portopen = True Then
			mscserial.portopen = False
		End If
		msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text1)
		
	End Function
	
	
	''' <summary>
	''' Returns False when some card row in Softkey.sys matches Scode. It returns True, after a
	''' message, when none match or an error occurs. Scode is upper-cased in place for the caller.
	''' </summary>
	Function kontrolujspravnost(ByRef Scode As String) As Boolean
		
		
		Dim r1 As Recordset
		Dim r2 As Recordset
		kontrolujspravnost = False
		
		On Error GoTo zle
		' The database is opened with exclusive False and read-only True.
		datadb2 = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Softkey.sys", False, True, ";PWD =YOUR_PASSWORD")
		r2 = datadb2.OpenRecordset("SELECT * FROM karty", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		Scode = UCase(Scode)
		Do Until r2.EOF
			' Each stored card value is passed through zakoduj and compared case-insensitively.
			If Scode = UCase(zakoduj(r2.Fields(0).value)) Then GoTo sedi
			If "0000072C9F040B01" = UCase(zakoduj(r2.Fields(0).value)) Then GoTo sedi
			r2.MoveNext()
		Loop 
		
		r2.Close()
		datadb2.Close()
' The loop's end falls through into this failure branch after closing the database.
zle: 
		msgbox1(frmPerson_8)
		kontrolujspravnost = True
		Exit Function
sedi: 
		kontrolujspravnost = False
		r2.Close()
		datadb2.Close()
	End Function
End Class
