' Enforces HH:MM entry on four single time boxes and on the mebPrestavkaOd control array, enforces
' dd.mm.yyyy entry on mebZmenyOd, and runs an incremental search of lstPersons from txtSearch. For
' each box, KeyPress lets only certain keys through, TextChanged rebuilds the separator layout
' after every edit, and Leave parses the parts, returning focus with a message when they are out
' of range. The form field teraz is shared state: Enter sets it, and each TextChanged clears it
' while rewriting Text so that the nested TextChanged returns at once, then sets it again. The
' Leave handlers declare a local teraz that shadows the field, so validation never touches the
' shared flag.
Option Strict Off
Option Explicit On
Partial Public Class frmNastav
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Declared WithEvents so the Handles clauses below can attach their TextChanged, KeyPress,
	''' Enter and Leave handlers.
	''' </summary>
	Public WithEvents mebNocnaDo As System.Windows.Forms.TextBox
	Public WithEvents mebNocnaOd As System.Windows.Forms.TextBox
	Public WithEvents mebPoobednajsiaDo As System.Windows.Forms.TextBox
	Public WithEvents mebPoobednajsiaOd As System.Windows.Forms.TextBox
	''' <summary>
	''' Rebuilds the text as two characters, a colon and two more, and keeps the caret in place.
	''' Example: typing "1230" with no colon gives "12:30"; a stray colon as in "123:0" is removed
	''' and reinserted after the second character, giving "12:30".
	''' </summary>
	Private Sub mebPrestavkaod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPrestavkaOd.TextChanged
		' GetIndex maps the sending control to its array position, so this one handler serves
		' every element of mebPrestavkaOd.
		Dim Index As Short = mebPrestavkaOd.GetIndex(eventSender)
		Dim Kurzor As Short
		Dim DvojBodka As Object
		' Set before the teraz test, so the form is marked changed even by the nested event that
		' the reformat below raises.
		zmena = True
		If teraz Then
			teraz = False
			Kurzor = mebPrestavkaOd(Index).SelectionStart
			DvojBodka = InStr(mebPrestavkaOd(Index).Text, ":")
			' Padding with six spaces ensures Left and Mid always have enough characters to slice,
			' even when the box is empty or short.
			mebPrestavkaOd(Index).Text = mebPrestavkaOd(Index).Text & "      "
			If DvojBodka = 0 Then
				mebPrestavkaOd(Index).Text = Strings.Left(mebPrestavkaOd(Index).Text, 2) & ":" & Mid(mebPrestavkaOd(Index).Text, 3, 2)
			ElseIf DvojBodka <> 3 Then
				Dim x As String
				' Drops the misplaced colon, keeping the digits before it and at most two after
				' it. With "1:230" the colon is second, so x is "1" & "23" = "123" and the text
				' becomes "12:3".
				x = Strings.Left(mebPrestavkaOd(Index).Text, DvojBodka - 1) & Mid(mebPrestavkaOd(Index).Text, DvojBodka + 1, 2)
				mebPrestavkaOd(Index).Text = Strings.Left(x, 2) & ":" & Mid(x, 3, 2)
			End If
			' Cuts the padding back to at most five characters; the result may end in a space, as
			' in "12:3 ".
			mebPrestavkaOd(Index).Text = Strings.Left(mebPrestavkaOd(Index).Text, 5)
			' Assigning Text moves the caret, so the position saved before the rewrite is
			' restored.
			mebPrestavkaOd(Index).SelectionStart = Kurzor
			teraz = True
		End If
	End Sub
	''' <summary>
	''' Codes 48 to 57 are the digits and 8 is backspace; any other key is turned into Chr(0) and
	''' marked Handled, so the box never receives it.
	''' </summary>
	Private Sub mebPrestavkaod_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebPrestavkaOd.KeyPress
		Dim Index As Short = mebPrestavkaOd.GetIndex(eventSender)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			If Not KeyAscii = 8 Then
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Arms reformatting for this box. Until some Enter has set teraz, TextChanged only records
	''' zmena.
	''' </summary>
	Private Sub mebPrestavkaod_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPrestavkaOd.Enter
		Dim Index As Short = mebPrestavkaOd.GetIndex(eventSender)
		teraz = True
	End Sub
	''' <summary>
	''' The local Short teraz takes the parsed hour and then the minute. With Option Strict Off the
	''' string slices convert implicitly, so a blank or non-numeric part raises an error and lands
	''' on Toto just as an out-of-range value does.
	''' </summary>
	Private Sub mebPrestavkaod_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPrestavkaOd.Leave
		Dim Index As Short = mebPrestavkaOd.GetIndex(eventSender)
		Dim teraz As Short
		On Error GoTo Toto
		teraz = Strings.Left(mebPrestavkaOd(Index).Text, 2)
		' Hours must lie from 0 to 23; "24:00" is rejected.
		If teraz < 0 Or teraz >= 24 Then GoTo Toto
		teraz = Mid(mebPrestavkaOd(Index).Text, 4, 2)
		' Minutes come from characters 4 and 5, after the colon, and must lie from 0 to 59.
		If teraz < 0 Or teraz >= 60 Then GoTo Toto
		Exit Sub
Toto:

		' Focus is returned before the message, so the user is kept in the box that failed.
		mebPrestavkaOd(Index).Focus()
		msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub
	''' <summary>
	''' Same reformatting as the break handler, bound to a single control instead of an array.
	''' </summary>
	Private Sub mebNocnaDo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebNocnaDo.TextChanged
		Dim Kurzor As Short
		Dim DvojBodka As Object
		zmena = True
		If teraz Then
			teraz = False
			Kurzor = mebNocnaDo.SelectionStart
			DvojBodka = InStr(mebNocnaDo.Text, ":")
			mebNocnaDo.Text = mebNocnaDo.Text & "      "
			If DvojBodka = 0 Then
				mebNocnaDo.Text = Strings.Left(mebNocnaDo.Text, 2) & ":" & Mid(mebNocnaDo.Text, 3, 2)
			ElseIf DvojBodka <> 3 Then
				Dim x As String
				x = Strings.Left(mebNocnaDo.Text, DvojBodka - 1) & Mid(mebNocnaDo.Text, DvojBodka + 1, 2)
				mebNocnaDo.Text = Strings.Left(x, 2) & ":" & Mid(x, 3, 2)
			End If
			mebNocnaDo.Text = Strings.Left(mebNocnaDo.Text, 5)
			mebNocnaDo.SelectionStart = Kurzor
			teraz = True
		End If
	End Sub
	Private Sub mebNocnaDo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebNocnaDo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			If Not KeyAscii = 8 Then
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub mebNocnaDo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebNocnaDo.Enter
		teraz = True
	End Sub
	''' <summary>
	''' Same hour and minute check as the break handler; the error path refocuses mebNocnaDo and
	''' shows text70.
	''' </summary>
	Private Sub mebNocnaDo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebNocnaDo.Leave
		Dim teraz As Short
		On Error GoTo Toto
		teraz = Strings.Left(mebNocnaDo.Text, 2)
		If teraz < 0 Or teraz >= 24 Then GoTo Toto
		teraz = Mid(mebNocnaDo.Text, 4, 2)
		If teraz < 0 Or teraz >= 60 Then GoTo Toto
		Exit Sub
Toto:
		mebNocnaDo.Focus()
		Call msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub
	''' <summary>
	''' Identical HH:MM reformatting for mebNocnaOd; it relies on its Enter handler having set
	''' teraz.
	''' </summary>
	Private Sub mebNocnaod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebNocnaOd.TextChanged
		Dim Kurzor As Short
		Dim DvojBodka As Object
		zmena = True
		If teraz Then
			teraz = False
			Kurzor = mebNocnaOd.SelectionStart
			DvojBodka = InStr(mebNocnaOd.Text, ":")
			mebNocnaOd.Text = mebNocnaOd.Text & "      "
			If DvojBodka = 0 Then
				mebNocnaOd.Text = Strings.Left(mebNocnaOd.Text, 2) & ":" & Mid(mebNocnaOd.Text, 3, 2)
			ElseIf DvojBodka <> 3 Then
				Dim x As String
				x = Strings.Left(mebNocnaOd.Text, DvojBodka - 1) & Mid(mebNocnaOd.Text, DvojBodka + 1, 2)
				mebNocnaOd.Text = Strings.Left(x, 2) & ":" & Mid(x, 3, 2)
			End If
			mebNocnaOd.Text = Strings.Left(mebNocnaOd.Text, 5)
			mebNocnaOd.SelectionStart = Kurzor
			teraz = True
		End If
	End Sub
	Private Sub mebNocnaod_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebNocnaOd.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			If Not KeyAscii = 8 Then
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub mebNocnaod_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebNocnaOd.Enter
		teraz = True
	End Sub
	''' <summary>
	''' Same range check; the local teraz leaves the form field untouched.
	''' </summary>
	Private Sub mebNocnaod_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebNocnaOd.Leave
		Dim teraz As Short
		On Error GoTo Toto
		teraz = Strings.Left(mebNocnaOd.Text, 2)
		If teraz < 0 Or teraz >= 24 Then GoTo Toto
		teraz = Mid(mebNocnaOd.Text, 4, 2)
		If teraz < 0 Or teraz >= 60 Then GoTo Toto
		Exit Sub
Toto:
		mebNocnaOd.Focus()
		Call msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub
	''' <summary>
	''' Identical HH:MM reformatting for mebPoobednajsiaDo.
	''' </summary>
	Private Sub mebPoobednajsiaDo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPoobednajsiaDo.TextChanged
		Dim Kurzor As Short
		Dim DvojBodka As Object
		zmena = True
		If teraz Then
			teraz = False
			Kurzor = mebPoobednajsiaDo.SelectionStart
			DvojBodka = InStr(mebPoobednajsiaDo.Text, ":")
			mebPoobednajsiaDo.Text = mebPoobednajsiaDo.Text & "      "
			If DvojBodka = 0 Then
				mebPoobednajsiaDo.Text = Strings.Left(mebPoobednajsiaDo.Text, 2) & ":" & Mid(mebPoobednajsiaDo.Text, 3, 2)
			ElseIf DvojBodka <> 3 Then
				Dim x As String
				x = Strings.Left(mebPoobednajsiaDo.Text, DvojBodka - 1) & Mid(mebPoobednajsiaDo.Text, DvojBodka + 1, 2)
				mebPoobednajsiaDo.Text = Strings.Left(x, 2) & ":" & Mid(x, 3, 2)
			End If
			mebPoobednajsiaDo.Text = Strings.Left(mebPoobednajsiaDo.Text, 5)
			mebPoobednajsiaDo.SelectionStart = Kurzor
			teraz = True
		End If
	End Sub
	Private Sub mebPoobednajsiaDo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebPoobednajsiaDo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			If Not KeyAscii = 8 Then
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub mebPoobednajsiaDo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPoobednajsiaDo.Enter
		teraz = True
	End Sub
	''' <summary>
	''' Same range check for mebPoobednajsiaDo.
	''' </summary>
	Private Sub mebPoobednajsiaDo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPoobednajsiaDo.Leave
		Dim teraz As Short
		On Error GoTo Toto
		teraz = Strings.Left(mebPoobednajsiaDo.Text, 2)
		If teraz < 0 Or teraz >= 24 Then GoTo Toto
		teraz = Mid(mebPoobednajsiaDo.Text, 4, 2)
		If teraz < 0 Or teraz >= 60 Then GoTo Toto
		Exit Sub
Toto:
		mebPoobednajsiaDo.Focus()
		Call msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub
	''' <summary>
	''' Identical HH:MM reformatting for mebPoobednajsiaOd.
	''' </summary>
	Private Sub mebPoobednajsiaoD_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPoobednajsiaOd.TextChanged
		Dim Kurzor As Short
		Dim DvojBodka As Object
		zmena = True
		If teraz Then
			teraz = False
			Kurzor = mebPoobednajsiaOd.SelectionStart
			DvojBodka = InStr(mebPoobednajsiaOd.Text, ":")
			mebPoobednajsiaOd.Text = mebPoobednajsiaOd.Text & "      "
			If DvojBodka = 0 Then
				mebPoobednajsiaOd.Text = Strings.Left(mebPoobednajsiaOd.Text, 2) & ":" & Mid(mebPoobednajsiaOd.Text, 3, 2)
			ElseIf DvojBodka <> 3 Then
				Dim x As String
				x = Strings.Left(mebPoobednajsiaOd.Text, DvojBodka - 1) & Mid(mebPoobednajsiaOd.Text, DvojBodka + 1, 2)
				mebPoobednajsiaOd.Text = Strings.Left(x, 2) & ":" & Mid(x, 3, 2)
			End If
			mebPoobednajsiaOd.Text = Strings.Left(mebPoobednajsiaOd.Text, 5)
			mebPoobednajsiaOd.SelectionStart = Kurzor
			teraz = True
		End If
	End Sub
	Private Sub mebPoobednajsiaoD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebPoobednajsiaOd.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			If Not KeyAscii = 8 Then
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub mebPoobednajsiaoD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPoobednajsiaOd.Enter
		teraz = True
	End Sub
	''' <summary>
	''' Same range check for mebPoobednajsiaOd.
	''' </summary>
	Private Sub mebPoobednajsiaoD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPoobednajsiaOd.Leave
		Dim teraz As Short
		On Error GoTo Toto
		teraz = Strings.Left(mebPoobednajsiaOd.Text, 2)
		If teraz < 0 Or teraz >= 24 Then GoTo Toto
		teraz = Mid(mebPoobednajsiaOd.Text, 4, 2)
		If teraz < 0 Or teraz >= 60 Then GoTo Toto
		Exit Sub
Toto:
		mebPoobednajsiaOd.Focus()
		Call msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub

	''' <summary>
	''' Moves the caret past the dots of dd.mm.yyyy. At position 2 or 5 the caret sits just before a
	''' dot; Left steps it back one place, and any other key steps it forward past the dot. Example:
	''' after typing the second day digit the caret is at 2 and jumps to 3, the first month
	''' position.
	''' </summary>
	Private Sub mebZmenyOd_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mebZmenyOd.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.KeyData \ &H10000

		If mebZmenyOd.SelectionStart = 2 Then
			If KeyCode = System.Windows.Forms.Keys.Left And Not KeyCode = 8 Then
				mebZmenyOd.SelectionStart = 1
			Else
				mebZmenyOd.SelectionStart = 3
			End If
		End If
		If mebZmenyOd.SelectionStart = 5 Then
			If KeyCode = System.Windows.Forms.Keys.Left And Not KeyCode = 8 Then
				mebZmenyOd.SelectionStart = 4
			Else
				mebZmenyOd.SelectionStart = 6
			End If
		End If

	End Sub
	''' <summary>
	''' Unlike the time boxes, this handler does not set zmena.
	''' </summary>
	Private Sub mebZmenyOd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebZmenyOd.TextChanged
		Dim Kurzor, Bodka As Object
		Dim x As String
		If teraz Then
			teraz = False
			' Seventeen spaces of padding make every Mid below return full-width slices.
			x = mebZmenyOd.Text & "                 "
			Kurzor = mebZmenyOd.SelectionStart
			' Up to two dots are removed, one per search, so a typed dot cannot push digits out of
			' place.
			Bodka = InStr(x, ".")
			If Not Bodka = 0 Then
				x = Strings.Left(x, Bodka - 1) & Mid(x, Bodka + 1, 255)
			End If
			Bodka = InStr(x, ".")
			If Not Bodka = 0 Then
				x = Strings.Left(x, Bodka - 1) & Mid(x, Bodka + 1, 255)
			End If
			' The result is always ten characters. Example: "1205.2023" loses its dot to become
			' "12052023" and is rebuilt as "12.05.2023".
			x = Strings.Left(x, 2) & "." & Mid(x, 3, 2) & "." & Mid(x, 5, 4)
			mebZmenyOd.Text = x
			mebZmenyOd.SelectionStart = Kurzor
			teraz = True
		End If
	End Sub
	''' <summary>
	''' Besides digits and backspace, a space is also let through here.
	''' </summary>
	Private Sub mebZmenyOd_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebZmenyOd.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii < 48 Or KeyAscii > 57 Then
			If KeyAscii <> 8 Then
				If KeyAscii <> 32 Then KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	Private Sub mebZmenyOd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebZmenyOd.Enter
		teraz = True
	End Sub
	''' <summary>
	''' Parses day, month and year into Shorts, then passes the rebuilt string through Format and
	''' CDate. Any conversion failure jumps to DateError. On that path the message appears before
	''' focus returns, the reverse of the time boxes.
	''' </summary>
	Private Sub mebZmenyOd_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebZmenyOd.Leave
		Dim den, mesiac, rok As Short
		Dim x As String
		Dim y As Date
		On Error GoTo DateError
		den = Strings.Left(mebZmenyOd.Text, 2)
		mesiac = Mid(mebZmenyOd.Text, 4, 2)
		rok = Mid(mebZmenyOd.Text, 7, 4)
		x = Microsoft.VisualBasic.Compatibility.VB6.Format(den & "." & mesiac & "." & rok, "dd.mm.yyyy")
		y = CDate(x)
		Exit Sub

DateError:
		Call msgbox1("Nesprávny formát dátumu", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
		mebZmenyOd.Focus()
	End Sub
	''' <summary>
	''' Selects the first list item whose text starts with the typed text, ignoring case, and counts
	''' how many items match.
	''' </summary>
	Private Sub txtSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
		Dim i As Object
		Dim ii, x, Kurzor As Short

		' The previous selection is captured before the teraz test, so it is known even when the
		' handler exits early.
		x = lstPersons.SelectedIndex
		If Not teraz Then Exit Sub
		teraz = False
		lstPersons.SelectedIndex = -1
		' With an empty search box Len is 0, so every item matches and the first item is selected.
		For i = 0 To lstPersons.Items.Count - 1
			If UCase(Strings.Left(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstPersons, i), Len(txtSearch.Text))) = UCase(txtSearch.Text) Then
				If lstPersons.SelectedIndex = -1 Then lstPersons.SelectedIndex = i
				ii = ii + 1
			End If
		Next i
		' When nothing matches, the earlier selection comes back, so a typo does not clear the
		' current person.
		If lstPersons.SelectedIndex = -1 Then lstPersons.SelectedIndex = x
		' With exactly one match, the box is filled with the full item text. teraz is still False
		' here, so the TextChanged this assignment raises exits at once. The caret stays after the
		' typed part and the added rest is selected, so further typing replaces it.
		If ii = 1 Then Kurzor = txtSearch.SelectionStart : txtSearch.Text = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstPersons, lstPersons.SelectedIndex) : txtSearch.SelectionStart = Kurzor : txtSearch.SelectionLength = Len(txtSearch.Text) - Kurzor
		' Reformatting and searching are re-enabled only after the autocomplete assignment above
		' has raised its own event.
		teraz = True
		' Data is reloaded only when the search actually moved the selection; typing that keeps
		' the same person selected does not reload.
		If Not x = lstPersons.SelectedIndex Then
			Call LoadData(True)
		End If
	End Sub

	Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub
End Class
