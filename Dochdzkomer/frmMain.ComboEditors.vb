' Handles keyboard and click events for two combo editors that edit cells of the dbgDoch grid, and
' runs serial-port jobs that clear the staff slots on the device, upload staff from the PERSONS
' table and send a slot count. Accepted keys and combo choices go to editkeycode along with the
' grid and the combo. The serial jobs share the cakaj_Serialport flag as a busy marker. Each job
' sets the flag before any port work and clears it on each exit path, and each checks VerifyOnLine
' before sending commands.
Option Strict Off
Option Explicit On
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	Private Sub Combo3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo3.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The modifier bits of KeyData sit above the low 16 bits, so dividing by &H10000 leaves
		' them as a small shift value.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Keys.End through Keys.Down covers End, Home and the four arrows. So only navigation
		' keys, Enter and Escape reach editkeycode, and any other key returns here.
		If (KeyCode = System.Windows.Forms.Keys.Enter) Or (KeyCode = System.Windows.Forms.Keys.Escape) Or (KeyCode >= System.Windows.Forms.Keys.End And KeyCode <= System.Windows.Forms.Keys.Down) Then
			'povolena klavesa
		Else
			KeyCode = 0
			Exit Sub
		End If
		Call editkeycode(dbgDoch, Combo3, KeyCode, Shift)
	End Sub
	
	Private Sub Combo3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Enter is swallowed here because KeyDown already passed it to editkeycode, and marking it
		' handled keeps it out of the combo's text.
		If KeyAscii = 13 Then KeyAscii = 0
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Combo3_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo3.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
	End Sub
	
	Private Sub Combo4_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles combo4.Click
		combo4.Locked = False
		' The chosen text is committed only when it differs from the grid cell. It is committed by
		' passing key code 13, the Enter code, with shift value 1 to editkeycode.
		If combo4.Text <> dbgDoch.Text Then
			Call editkeycode(dbgDoch, combo4, 13, 1)
		End If
	End Sub
	
	Private Sub combo4_DropDown1(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles combo4.DropDown
		' The drop list's screen position is the sum of the form, toolbar, scroll box, frame and
		' combo offsets, plus a 5-pixel margin. The top also adds the combo height, so the list
		' opens just under the combo.
		combo4.show_s((Me.Top + 5 + tbToolbar.Height + ScrollBoxX4.Top + fraDoch.Top + combo4.Top + combo4.Height), ScrollBoxX4.Left + fraDoch.Left + combo4.Left + Me.Left + 5, Nothing) 'Nastavi sa pozicia DropCombobox
	End Sub
	
	Private Sub Combo4_KeyDown(ByVal Sender As System.Object, ByVal e As Dochádzkomer.UserControl1.KeyDownEventArgs) Handles combo4.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		If (KeyCode = System.Windows.Forms.Keys.Enter) Or (KeyCode = System.Windows.Forms.Keys.Escape) Or (KeyCode >= System.Windows.Forms.Keys.End And KeyCode <= System.Windows.Forms.Keys.Down) Then
			'povolena klavesa
		Else
			KeyCode = 0
			Exit Sub
		End If
		Call editkeycode(dbgDoch, combo4, KeyCode, Shift)
	End Sub
	
	Private Sub Combo4_KeyPress(ByVal Sender As System.Object, ByVal e As Dochádzkomer.UserControl1.KeyPressEventArgs) Handles combo4.KeyPress
		Dim KeyAscii As Short = e.KeyAscii
		If KeyAscii = 13 Then KeyAscii = 0
		e.KeyAscii = KeyAscii
		' The combo stays locked from a key press until KeyUp or a click unlocks it.
		combo4.Locked = True
	End Sub
	
	Private Sub Combo4_KeyUp(ByVal Sender As System.Object, ByVal e As Dochádzkomer.UserControl1.KeyUpEventArgs) Handles combo4.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		combo4.Locked = False
	End Sub
	
	Private Sub Command1_Click()
		Dim sav As Boolean
		Dim memory As Object
		Dim i As Short
		Dim db As DAO.Recordset
		' A second run is refused while another serial job is marked busy, but only when zoserveru
		' is set.
		If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
		cakaj_Serialport = True
		If msgbox1("Naozaj chcete previesť RESET dochádzkomera?" & vbCrLf & "Trvá asi 2 minuty", vbYesNo + vbExclamation, "RESET dochadzkomera", Nothing, Nothing) = MsgBoxResult.No Then
			cakaj_Serialport = False
			Exit Sub
		End If
		Call SetWorkState("mazanie pracovníkov")
		' The caller's port state is kept so it can be restored on every exit below.
		sav = mscserial.portopen
		If sav = False Then mscserial.portopen = True
		If VerifyOnLine Then
			mscserial.portopen = sav
			Call SetWorkState("")
			cakaj_Serialport = False
			Exit Sub
		End If
		memory = ComReceiv(3, Chr(22) & Chr(0))
		' Each of the 100 staff slots is overwritten with command 14, its slot number and 16 zero
		' bytes. DoEvents lets the status panel repaint between slots.
		For i = 0 To 99
			stbStatus.Panels(1).Text = "Mazem pracovnika cislo " & i
			memory = ComReceiv(19, Chr(14) & Chr(i) & New String(Chr(0), 16))
			System.Windows.Forms.Application.DoEvents()
		Next i
		stbStatus.Panels(1).Text = ""
		memory = ComReceiv(3, Chr(20) & Chr(255))
		' After clearing, every person with an index under 5000 is sent back through NewPerson1 in
		' index order. The first row is handled before the loop, and the loop moves on before
		' handling each later row.
		db = datadb.OpenRecordset("SELECT PINDEX,NAME,KODE FROM PERSONS where pindex<5000 ORDER by PINDEX", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		With db
			If .EOF = False Then
				.MoveFirst()
				NewPerson1(.Fields(1), .Fields(2).Value)
				Do While .EOF = False
					.MoveNext()
					If .EOF Then Exit Do
					NewPerson1(.Fields(1), .Fields(2).Value)
				Loop 
			End If
			.Close()
		End With
		mscserial.portopen = sav
		cakaj_Serialport = False
		Call SetWorkState("")
	End Sub
	
	Private Sub Command2_Click()
		Dim sav As Boolean
		Dim buf As Object
		Dim db As DAO.Recordset
		Dim maxindex As Short
		If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
		cakaj_Serialport = True
		sav = mscserial.portopen
		mscserial.portopen = True
		maxindex = -1
		db = datadb.OpenRecordset("Select Name,kode,pindex from persons where pindex<5000 order by pindex", DAO.RecordsetTypeEnum.dbOpenDynaset)
		If db.EOF = False Then
			db.MoveFirst()
			If VerifyOnLine = False Then
				' The person index is split into a bank and a slot. For index 237, command 22
				' selects bank 2, then slot 37 receives the converted name with command 14 and the
				' code from MakeCode with command 13.
				buf = ComReceiv(2, Chr(22) & Chr((db.Fields(2).Value \ 100)))
				buf = ComReceiv(2, Chr(14) & Chr(db.Fields(2).Value Mod 100) + convert(db.Fields(0).Value))
				buf = ComReceiv(2, Chr(13) & Chr(db.Fields(2).Value Mod 100) & MakeCode(db.Fields(1).Value))
				' maxindex tracks the highest index sent. For 237 the count works out to 300 and
				' is then capped to 100.
				If maxindex < db.Fields(2).Value Then maxindex = db.Fields(2).Value
				Do While db.EOF = False
					db.MoveNext()
					If db.EOF Then Exit Do
					' Going online stops the upload partway, but the count below is still sent
					' rounded up from the highest index uploaded so far.
					If VerifyOnLine Then Exit Do
					buf = ComReceiv(2, Chr(22) & Chr((db.Fields(2).Value \ 100)))
					buf = ComReceiv(2, Chr(14) & Chr(db.Fields(2).Value Mod 100) + convert(db.Fields(0).Value))
					buf = ComReceiv(2, Chr(13) & Chr(db.Fields(2).Value Mod 100) & MakeCode(db.Fields(1).Value))
					If maxindex < db.Fields(2).Value Then maxindex = db.Fields(2).Value
				Loop
			End If
		End If
		db.Close()
		' With no staff rows maxindex is still -1, and -1 \ 100 truncates to 0, so the count
		' sent is 100, the same value Command3 sends. A bank holds 100 here, so no more than
		' 100 is sent.
		maxindex = (maxindex \ 100) * 100 + 100
		buf = ComReceiv(2, Chr(20) & Chr(Math.Min(maxindex, 100)))
		mscserial.portopen = sav
		cakaj_Serialport = False
	End Sub
	
	Private Sub Command3_Click()
		Dim buf As Object
		If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
		cakaj_Serialport = True
		mscserial.portopen = True
		If VerifyOnLine Then
			cakaj_Serialport = False
			Exit Sub
		End If
		buf = ComReceiv(2, Chr(20) & Chr(100))
		' The port is closed afterwards rather than returned to an earlier state.
		mscserial.portopen = False
		cakaj_Serialport = False
	End Sub
	
	Private Sub comm_Click()
		Frmexport.Show()
	End Sub
	
	Private Sub dbgDoch_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgDoch.ClickEvent
		' Grid clicks are forwarded to dbgDoch_Click.
		Call dbgDoch_Click()
	End Sub
End Class
