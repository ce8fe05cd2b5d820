' Lets the user view and edit one day's time records for the entry selected by SelectedIndex in
' the dbgDoch flex grid, using small editor controls placed over the current cell. A double-click
' or Enter on a cell opens the editor chosen for its column through mshflexgridedit, and the
' combos send Enter, Escape and navigation keys back through editkeycode. Choosing a date in
' Combo5 reloads the day's rows from the Peciatky table through ShowDen and dbgDochView. Clicking
' or scrolling the grid hides every editor. The OK path saves, sets both dirty flags, reloads the
' day and then closes the form.
Option Strict Off
Option Explicit On
Imports stdole
Imports AxMSFlexGridLib
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class frmNewPec
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		On Error GoTo CmdHelp_Click_Error
		
		webstring = "\Help\Okna\Vloz_zaznam.htm"
		frmHelp.zobraz_help()
		frmHelp.Width = CInt(VB6.TwipsToPixelsX(5500))
		frmHelp.Height = CInt(VB6.TwipsToPixelsY(3500))
		frmHelp.ShowDialog()
		Exit Sub
		
CmdHelp_Click_Error: 
		msgbox1(text69, 0, "", Nothing, Nothing)
	End Sub
	
	Private Sub cmdNastav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNastav.Click
		Dim k As Object
		Dim V As Short
		Dim rs As DAO.Recordset
		
		If Combo5.Text = "" Then msgbox1("Chýba dátum", 0, "", Nothing, Nothing) : Exit Sub
		
		' Hides all overlay editors before the grid is read and saved, so no editor is left
		' showing over a row that gets reloaded.
		dbgDoch_ClickEvent(dbgDoch, New System.EventArgs())
		
		V = dbgDoch.Cols
		dbgDoch.Redraw = False
		For k = 1 To dbgDoch.Rows - 1
			If dbgDoch.TextArray(k * V + 1) <> "" And dbgDoch.TextArray(k * V + 4) = "" Then
				
			End If
		Next k
		' The delete step runs only when zmenilcas is set, and always before SaveData.
		If zmenilcas Then Del123456()
		SaveData()
		' Both flags are set on every save that gets this far; cmdOK_Click relies on FileDirty2 to
		' decide whether to close.
		FileDirty = True
		FileDirty2 = True
		rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex & " AND DateValue(date) = DateValue('" & DateValue(Combo5.Text) & "') ORDER BY Time1")
		ShowDen(rs)
		dbgDochView()
		rs.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		If Combo5.Text = "" Then msgbox1("Chýba dátum", 0, "", Nothing, Nothing) : Exit Sub
		cmdNastav_Click(cmdNastav, New System.EventArgs())
		' cmdNastav_Click sets FileDirty2 once it saves, so the form closes after a completed
		' save; the Visible check keeps Close from running on a form that is not shown.
		If FileDirty2 And Me.Visible Then Me.Close()
	End Sub
	
	Private Sub cmdPridat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPridat.Click
		dbgDoch.Rows = dbgDoch.Rows + 1
		' TextArray is indexed row * Cols + col, so this writes a marker string into column 2 of
		' the new last row, e.g. with 14 columns and a new row 5 the index is 5 * 14 + 2 = 72.
		dbgDoch.TextArray((dbgDoch.Rows - 1) * dbgDoch.Cols + 2) = "bdatnovy"
	End Sub
	
	Private Sub Combo1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles combo1.Click
		combo1.Locked = False
		' Enter (13) with Shift 1 is sent to editkeycode only when the picked value differs from
		' the cell, so a click that leaves the value unchanged writes nothing back.
		If combo1.Text <> dbgDoch.Text Then Call editkeycode(dbgDoch, combo1, 13, 1, 0)
	End Sub
	
	Private Sub Combo1_KeyDown(ByVal Sender As System.Object, ByVal e As UserControl1.KeyDownEventArgs) Handles combo1.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		' Only Enter, Escape and codes 35 to 40 (End, Home and the four arrow keys) are forwarded
		' to editkeycode for committing, cancelling or moving.
		If KeyCode = 13 Or KeyCode = 27 Or (KeyCode >= 35 And KeyCode <= 40) Then Call editkeycode(dbgDoch, combo1, KeyCode, Shift, 0) Else KeyCode = 0
		Exit Sub
	End Sub
	
	Private Sub Combo1_KeyPress(ByVal Sender As System.Object, ByVal e As UserControl1.KeyPressEventArgs) Handles combo1.KeyPress
		Dim KeyAscii As Short = e.KeyAscii
		If KeyAscii = 13 Then KeyAscii = 0
		e.KeyAscii = KeyAscii
		' Locked is set on each key press and cleared on KeyUp and Click, so it stays set only
		' while a key is held down.
		combo1.Locked = True
	End Sub
	
	Private Sub Combo1_KeyUp(ByVal Sender As System.Object, ByVal e As UserControl1.KeyUpEventArgs) Handles combo1.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		combo1.Locked = False
	End Sub
	
	
	Private Sub Combo2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles combo2.Click
		combo2.Locked = False
		' Unlike the other combos, this one forwards Enter on every click, even when the value
		' matches the cell.
		Call editkeycode(dbgDoch, combo2, 13, 1, 0)
	End Sub
	
	Private Sub Combo2_KeyDown(ByVal Sender As System.Object, ByVal e As UserControl1.KeyDownEventArgs) Handles combo2.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		If KeyCode = 13 Or KeyCode = 27 Or (KeyCode >= 35 And KeyCode <= 40) Then Call editkeycode(dbgDoch, combo2, KeyCode, Shift, 0) Else KeyCode = 0 : Exit Sub
	End Sub
	
	Private Sub Combo2_KeyPress(ByVal Sender As System.Object, ByVal e As UserControl1.KeyPressEventArgs) Handles combo2.KeyPress
		Dim KeyAscii As Short = e.KeyAscii
		If KeyAscii = 13 Then KeyAscii = 0
		e.KeyAscii = KeyAscii
		combo2.Locked = True
	End Sub
	
	Private Sub Combo2_KeyUp(ByVal Sender As System.Object, ByVal e As UserControl1.KeyUpEventArgs) Handles combo2.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		combo2.Locked = False
	End Sub
	
	
	Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
		If Combo3.Text <> dbgDoch.Text Then Call editkeycode(dbgDoch, Combo3, 13, 1, 0)
	End Sub
	
	Private Sub Combo3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo3.KeyDown
		Dim KeyCode As Short = CShort(eventArgs.KeyCode)
		' The modifier flags sit above bit 16 of KeyData, so integer division by &H10000 gives the
		' Shift, Control and Alt bits as 1, 2 and 4; e.g. Shift+Down, with KeyData &H10028, gives
		' 1.
		Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
		If KeyCode = 13 Or KeyCode = 27 Or (KeyCode >= 35 And KeyCode <= 40) Then Call editkeycode(dbgDoch, Combo3, KeyCode, Shift, 0) Else KeyCode = 0 : Exit Sub
		Exit Sub
	End Sub
	
	Private Sub Combo3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then KeyAscii = 0
		eventArgs.KeyChar = Chr(KeyAscii)
		' Enter is turned into character 0 and marked handled, so the standard ComboBox never
		' receives it.
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub Combo3_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Combo3.KeyUp
		Dim KeyCode As Short = CShort(eventArgs.KeyCode)
		Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
		
	End Sub
	
	Private Sub Combo4_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles combo4.Click
		combo4.Locked = False
		If combo4.Text <> dbgDoch.Text Then Call editkeycode(dbgDoch, combo4, 13, 1, 0)
		Exit Sub
	End Sub

	Private Sub Combo4_KeyDown(ByVal Sender As System.Object, ByVal e As UserControl1.KeyDownEventArgs) Handles combo4.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		If KeyCode = 13 Or KeyCode = 27 Or (KeyCode >= 35 And KeyCode <= 40) Then Call editkeycode(dbgDoch, combo4, KeyCode, Shift, 0) Else KeyCode = 0 : Exit Sub
	End Sub

	Private Sub Combo4_KeyPress(ByVal Sender As System.Object, ByVal e As UserControl1.KeyPressEventArgs) Handles combo4.KeyPress
		Dim KeyAscii As Short = e.KeyAscii
		If KeyAscii = 13 Then KeyAscii = 0
		e.KeyAscii = KeyAscii
		combo4.Locked = True

	End Sub

	Private Sub Combo4_KeyUp(ByVal Sender As System.Object, ByVal e As UserControl1.KeyUpEventArgs) Handles combo4.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		combo4.Locked = False
	End Sub

	Private Sub Combo5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo5.SelectedIndexChanged
		Dim rs As DAO.Recordset
		' The parsed date is put into the SQL as text and converted again by DateValue in the
		' query; DateValue raises an error if Combo5.Text is not a valid date.
		rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex & " AND DateValue(Time1) = DateValue('" & DateValue(Combo5.Text) & "') ORDER BY Time1")
		ShowDen(rs)
		dbgDochView()
		rs.Close()

	End Sub
	
	''' <summary>
	''' Each overlay editor is hidden here; cmdNastav_Click also calls this to end editing before it
	''' saves.
	''' </summary>
	Private Sub dbgDoch_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgDoch.ClickEvent
		combo1.Visible = False
		combo2.Visible = False
		Combo3.Visible = False
		combo4.Visible = False
		Textt1.Visible = False
		TextFix1.Visible = False
		Pocet1.Visible = False
	End Sub
	
	Private Sub dbgDoch_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgDoch.DblClick
		Dim i As Short
		Dim prazdny As Boolean
		
		' Grids with 10 or fewer columns are never edited.
		If dbgDoch.Cols <= 10 Then Exit Sub
		
		Select Case dbgDoch.Col
			Case 0
				Exit Sub
			Case 1
				' An empty cell gets a time-range template only for the duration of the
				' mshflexgridedit call and is emptied again afterwards, so the grid keeps no value
				' until the editor commits one.
				If dbgDoch.Text = "" Then dbgDoch.Text = "00:00  -  00:00" : mshflexgridedit(dbgDoch, TextFix1, 32) : dbgDoch.Text = "" Else mshflexgridedit(dbgDoch, TextFix1, 32)
			Case 2
				If dbgDoch.Text = "" Then dbgDoch.Text = "00:00" : mshflexgridedit(dbgDoch, TextFix1, 32) : dbgDoch.Text = "" Else mshflexgridedit(dbgDoch, TextFix1, 32)
			Case 3
				Call mshflexgridedit(dbgDoch, combo1, 32)
			Case 4
				Call mshflexgridedit(dbgDoch, Combo3, 32)
			Case 5
				Exit Sub
			Case 6
				Exit Sub
			Case 7
				dbgDoch.Redraw = False
				' With redraw off, the handler moves to column 1 of the same row to test it and
				' then moves back, so the choice between combo2 (column 1 empty) and combo4
				' (column 1 filled) causes no flicker.
				dbgDoch.Col = dbgDoch.Col - 6
				If dbgDoch.Text = "" Then dbgDoch.Col = dbgDoch.Col + 6 : dbgDoch.Redraw = True : Call mshflexgridedit(dbgDoch, combo2, 32) Else dbgDoch.Col = dbgDoch.Col + 6 : dbgDoch.Redraw = True : Call mshflexgridedit(dbgDoch, combo4, 32)
			Case 8
				If dbgDoch.Text = "" Then Exit Sub
				Call mshflexgridedit(dbgDoch, Pocet1, 32)
			Case 9
				dbgDoch.Redraw = False
				dbgDoch.Col = dbgDoch.Col - 2
				' Column 9 can be edited only when column 7 holds tabodchod(16); redraw is turned
				' back on in both branches.
				If dbgDoch.Text = tabodchod(16) Then dbgDoch.Col = dbgDoch.Col + 2 : dbgDoch.Redraw = True : Call mshflexgridedit(dbgDoch, Pocet1, 32) Else dbgDoch.Col = dbgDoch.Col + 2 : dbgDoch.Redraw = True
			Case 10
				Call mshflexgridedit(dbgDoch, Textt1, 32)
			Case 11
				' The flag ends up True when any of columns 1 and 3 to 9 holds text, despite its
				' name.
				prazdny = False
				For i = 1 To 9
					If i <> 2 And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + i) <> "" Then prazdny = True
				Next i
				' The note editor opens when all of columns 1 and 3 to 9 are empty, or when column
				' 6 is filled; e.g. a row with only column 3 filled and column 6 empty gets no
				' editor.
				If Not prazdny Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 6) <> "" Then Call mshflexgridedit(dbgDoch, Textt1, 32)
			Case 12
				' Columns 12 and 13 can be edited only once column 11 has a value.
				If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 11) = "" Then Exit Sub
				Call mshflexgridedit(dbgDoch, Pocet1, 32)
			Case 13
				If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 11) = "" Then Exit Sub
				Call mshflexgridedit(dbgDoch, Pocet1, 32)
		End Select
	End Sub
	
	
	Private Sub dbgDoch_KeyPressEvent(ByVal eventSender As Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles dbgDoch.KeyPressEvent
		' Only Enter opens an editor from the keyboard; it is passed as the key code where a
		' double-click passes 32.
		If eventArgs.keyAscii <> 13 Then Exit Sub
		If dbgDoch.Cols <= 10 Then Exit Sub
		
		Select Case dbgDoch.Col
			Case 0
				Exit Sub
			Case 1
				' The temporary template here is a single time, where a double-click on column 1
				' uses a time range.
				If dbgDoch.Text = "" Then dbgDoch.Text = "00:00" : Call mshflexgridedit(dbgDoch, TextFix1, eventArgs.keyAscii) : dbgDoch.Text = "" Else Call mshflexgridedit(dbgDoch, TextFix1, eventArgs.keyAscii)
			Case 2
				If dbgDoch.Text = "" Then dbgDoch.Text = "00:00" : Call mshflexgridedit(dbgDoch, TextFix1, eventArgs.keyAscii) : dbgDoch.Text = "" Else Call mshflexgridedit(dbgDoch, TextFix1, eventArgs.keyAscii)
			Case 3
				Call mshflexgridedit(dbgDoch, combo1, eventArgs.keyAscii)
			Case 4
				Call mshflexgridedit(dbgDoch, Combo3, eventArgs.keyAscii)
			Case 5
				Exit Sub
			Case 6
				Exit Sub
			Case 7
				dbgDoch.Redraw = False
				dbgDoch.Col = dbgDoch.Col - 6
				If dbgDoch.Text = "" Then dbgDoch.Col = dbgDoch.Col + 6 : dbgDoch.Redraw = True : Call mshflexgridedit(dbgDoch, combo2, eventArgs.keyAscii) Else dbgDoch.Col = dbgDoch.Col + 6 : dbgDoch.Redraw = True : Call mshflexgridedit(dbgDoch, combo4, eventArgs.keyAscii)
			Case 8
				If dbgDoch.Text = "" Then Exit Sub
				Call mshflexgridedit(dbgDoch, Pocet1, eventArgs.keyAscii)
			Case 9
				dbgDoch.Redraw = False
				dbgDoch.Col = dbgDoch.Col - 2
				If dbgDoch.Text = tabodchod(16) Then dbgDoch.Col = dbgDoch.Col + 2 : dbgDoch.Redraw = True : Call mshflexgridedit(dbgDoch, Pocet1, eventArgs.keyAscii) Else dbgDoch.Col = dbgDoch.Col + 2 : dbgDoch.Redraw = True
			' Enter has no case for columns 11 to 13, so those columns open only on a
			' double-click.
			Case 10
				Call mshflexgridedit(dbgDoch, Textt1, eventArgs.keyAscii)
		End Select
	End Sub
	
	Private Sub dbgDoch_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgDoch.Scroll
		' Scrolling moves the cells under the editors, so every editor is hidden, just as on a
		' grid click.
		combo1.Visible = False
		combo2.Visible = False
		Combo3.Visible = False
		combo4.Visible = False
		Textt1.Visible = False
		TextFix1.Visible = False
		Pocet1.Visible = False
	End Sub
End Class
