' Menu, grid and edit handlers on the main form that show a table of card codes, rewrite the
' password table, toggle a stored view flag, scroll grids by mouse wheel and keep a time-range
' text box formatted. mnuView_Click recomputes which View items are enabled; mnuyobraykody_Click
' reads the persons table into dbgDoch using one of two layouts chosen by databazaBIO.
' mnuzmenitheslo_Click shows a modal dialog and then writes the frmheslo* arrays back into the
' hesla table row by row. TextFix1's handlers share the teraz flag so that reformatting the text
' does not retrigger itself. Several handlers set the form-wide FileDirty, LastType and
' PrintingType values that other code reads.
Imports Microsoft.VisualBasic

Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form


	
	
	
	
	
	
	
	''' <summary>
	''' Runs when the View menu opens, so enabled states reflect the current settings each time the
	''' menu is shown.
	''' </summary>
	Public Sub mnuView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuView.Click
		
		
		mnuinfofirme.Enabled = mnuVPracOkne.Enabled
		If mnuinfofirme.Enabled = False Then mnuyobraykody.Enabled = False
        ' The codes item is enabled when frmhesloktory is 0 and mnusheslom is checked, or when
        ' mnuzobrazovat is checked, and in either case only while mnudata is visible.
        mnuyobraykody.Enabled = ((frmhesloktory = 0 And mnusheslom.Checked) Or mnuzobrazovat.Checked) And mnudata.Visible
        ' This can only keep or clear the flag, never set it, so the item is disabled whenever
        ' mnudata is hidden.
        mnuPrevedenieOpravy.Enabled = mnuPrevedenieOpravy.Enabled And mnudata.Visible
		
	End Sub
	
	''' <summary>
	''' Fills dbgDoch with one row per person from the persons table, restricted to the selected
	''' tree node and database state.
	''' </summary>
	Sub mnuyobraykody_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuyobraykody.Click
		
		Dim oDoch As DAO.Recordset
		Dim kk As Byte
		Dim riadok As Short
		Dim stlpec As Byte
		Dim i As Short
		
		Label5.Visible = False
		
		LastType = 98
        Toolbar1.Items(1).Enabled = False
        Toolbar1.Items(3).Enabled = False
        Toolbar1.Items(5).Enabled = False
        Toolbar2.Items(1).Enabled = False


		' The root node lists all persons; any other node supplies its own filter as the text of
		' its Tag from character 8 on. When SelDatabase is above 1 a State filter is added, e.g.
		' SelDatabase 2 gives State = 1 and 3 gives State = 0.
		If TreeView1.SelectedNode.Equals(TreeView1.Nodes.Item(0)) Then
			lblDoch.Text = mnuyobraykody_1
			oDoch = datadb.OpenRecordset("SELECT name,kode,Odtl1,PouzOdtl1,PoisOdtl1,Odtl2,PouzOdtl2,PoisOdtl2 FROM persons " & IIf(SelDatabase > 1, " WHERE State = " & 3 - SelDatabase, "") & " order by name1 ")
		Else 
			lblDoch.Text = mnuyobraykody_2 & TreeView1.SelectedNode.Text
			oDoch = datadb.OpenRecordset("SELECT name,kode,Odtl1,PouzOdtl1,PoisOdtl1,Odtl2,PouzOdtl2,PoisOdtl2 FROM persons where " & Mid(TreeView1.SelectedNode.Tag, 8) & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, "") & " order by name1 ")
		End If
		
		' TextArray is a flat index of row * Cols + column. In the BIO layout column 0 holds the
		' name and each kk from 1 to 10 gets a pair of columns, e.g. kk = 3 uses columns 5 and 6.
		With dbgDoch
			If databazaBIO Then
				.Cols = 21
                .set_TextArray(0, mnuyobraykody_3)
                .set_ColWidth(0, 2000)
				
				For kk = 1 To 10
                    .set_TextArray(kk * 2 - 1, mnuyobraykody_4 & CStr(kk))
                    .set_TextArray(kk * 2, mnuyobraykody_5 & CStr(kk))
                    .set_ColWidth(kk * 2 - 1, 900)
                    .set_ColWidth(kk * 2, 1400)
				Next kk
				
				' Old cell text is blanked before the grid is resized and refilled.
				For riadok = 1 To .Rows - 1
					For stlpec = 0 To .Cols - 1
                        .set_TextArray(riadok * .Cols + stlpec, "")
					Next stlpec
				Next riadok
			Else
				' The non-BIO layout has only a name column and a left-aligned code column, so the
				' flat index is row * 2 and row * 2 + 1.
				.Cols = 2
                .set_TextArray(0, mnuyobraykody_3)
                .set_TextArray(1, mnuyobraykody_6)
                .set_ColWidth(0, 2000)
                .set_ColWidth(1, 3000)
                .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)

				
				For riadok = 1 To .Rows - 1
                    .set_TextArray(riadok * 2, "")
                    .set_TextArray(riadok * 2 + 1, "")
				Next riadok
			End If
		End With
		
		' With no matching persons only the header row is kept.
		If oDoch.EOF Then
			oDoch.Close()
			dbgDoch.Rows = 1
			Exit Sub
		End If
		
		' Moving to the last record first lets DAO report the full RecordCount; one extra row is
		' added for the header.
		oDoch.MoveLast(0)
		dbgDoch.Rows = oDoch.RecordCount + 1
		riadok = 1
		
        oDoch.MoveFirst()
        Dim hodnota As String
        While Not oDoch.EOF
            With dbgDoch
                .set_TextArray(riadok * .Cols, oDoch.Fields(0).Value)
                If databazaBIO Then
                    ' When PouzOdtl1 is true, PoisOdtl1 is read as 5-character chunks: two digits
                    ' and then three characters of text. For example, "03abc" puts " 1\ abc " in
                    ' column 3 * 2 + 1 = 7. A Null field counts as an empty string.
                    hodnota = IIf(IsDBNull(oDoch.Fields(4).Value), "", oDoch.Fields(4).Value)
                    If oDoch.Fields(3).Value Then
                        While Len(hodnota) > 0
                            Dim hodina As Byte = VB.Left(hodnota, 2)
                            If hodina < 11 Then
                                .set_TextArray(riadok * .Cols + hodina * 2 + 1, " X ")
                                .set_TextArray(riadok * .Cols + hodina * 2 + 1, " 1\ " & Mid(hodnota, 3, 3) & " ")
                            End If
                            ' Drops the chunk just handled so the loop ends when the string is
                            ' used up.
                            hodnota = Mid(hodnota, 6)
                        End While
                    End If
                    ' The second set, PoisOdtl2 under PouzOdtl2, is appended to the same cells
                    ' with a " 2\ " prefix, so one cell can show entries from both sets.
                    hodnota = IIf(IsDBNull(oDoch.Fields(7).Value), "", oDoch.Fields(7).Value)
                    If oDoch.Fields(6).Value Then
                        While Len(hodnota) > 0
                            Dim hodina As Byte = VB.Left(hodnota, 2)
                            If hodina < 11 Then
                                .set_TextArray(riadok * .Cols + hodina * 2 + 1, .get_TextArray(riadok * .Cols + hodina * 2 + 1) & " 2\ " & Mid(hodnota, 3, 3) & " ")
                            End If

                            hodnota = Mid(hodnota, 6)
                        End While
                    End If
                Else
                    .set_TextArray(riadok * 2 + 1, oDoch.Fields(1).Value)
                End If
            End With
            oDoch.MoveNext()
            riadok = riadok + 1
        End While
		
		For i = 0 To dbgDoch.Rows - 1
			zrus_bold(dbgDoch, i)
		Next i
		' Column 1 is switched to the fixed-width Courier font on every row.
		dbgDoch.Col = 1
		For i = 0 To dbgDoch.Rows - 1
            dbgDoch.Row = i
            dbgDoch.CellFontName = "Courier"
		Next i
		
		oDoch.Close()
		ScrollBoxX3.Visible = False
		dbgSumar.Visible = False
		
		PrintingType = 0
		
		' Calling the resize handler directly re-lays out the form now that the summary grid and
		' its scroll box are hidden.
		Call frmMain_Resize(Me, New System.EventArgs())
		
	End Sub
	
	''' <summary>
	''' Shows the password dialog and then writes every entry of the frmheslo* arrays into the hesla
	''' table.
	''' </summary>
	Public Sub mnuzmenitheslo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuzmenitheslo.Click
		
		Dim stav As Short
		Dim kk As Short
		Dim oprava As DAO.Recordset
		
		stav = stav11
		' stav11 is changed only while the dialog runs and is restored from stav at the end.
		stav11 = 5 + frmhesloktory
		frmjheslo.ShowDialog()
		Frmnastheslo.Close()
		
		Dim s As DAO.Database = Nothing
		' Depending on this condition, the table is edited through a separately opened, writable
		' database or through the shared datadb.
		If frmheslozmeny(frmhesloktory) = False And frmhesloktory <> 0 Or Not iba_na_citanie Then
            Call DBEngineOpenDatabase_(s, FileName, False, False, ";PWD=YOUR_DB_PASSWORD")
            On Error GoTo 0
            oprava = s.OpenRecordset("SELECT meno,heslo,zmeny,oddelenie,spatny,doplnanie,aktualizuj FROM hesla")
        Else
            oprava = datadb.OpenRecordset("SELECT meno,heslo,zmeny,oddelenie,spatny,doplnanie,aktualizuj FROM hesla")
        End If
		
        oprava.MoveFirst()
        ' The loop runs from 0 to frmheslopocet inclusive, i.e. frmheslopocet + 1 entries.
        For kk = 0 To frmheslopocet
            ' Existing rows are overwritten in order. Once the recordset runs past its last row,
            ' Edit raises an error and control jumps to prvyraz, which appends the entry with
            ' AddNew instead.
            On Error GoTo prvyraz
            oprava.Edit()
            oprava.Fields(0).Value = frmheslomena(kk)
            oprava.Fields(1).Value = zakoduj(frmheslohesla(kk))
            oprava.Fields(2).Value = frmheslozmeny(kk)
            oprava.Fields(3).Value = frmhesloodd(kk)
            oprava.Fields(4).Value = frmheslospatny(kk)
            oprava.Fields(5).Value = frmheslodopln(kk)
            oprava.Fields(6).Value = frmhesloakt(kk)
            oprava.Update(1, False)
            Call posledna_zmena()
            oprava.MoveNext()
            Continue For
prvyraz:
            ' Clears the active error so the handler can be armed again on the next pass.
            On Error GoTo -1
            oprava.AddNew()
            oprava.Fields(0).Value = frmheslomena(kk)
            oprava.Fields(1).Value = zakoduj(frmheslohesla(kk))
            oprava.Fields(2).Value = frmheslozmeny(kk)
            oprava.Fields(3).Value = frmhesloodd(kk)
            oprava.Fields(4).Value = frmheslospatny(kk)
            oprava.Fields(5).Value = frmheslodopln(kk)
            oprava.Fields(6).Value = frmhesloakt(kk)
            oprava.Update(1, False)
            Call posledna_zmena()
        Next kk
        ' Rows left over beyond the list are deleted. Any error, such as reaching the end, jumps
        ' straight to the closing code.
        On Error GoTo koniec
        While Not oprava.EOF
            oprava.Delete()
            oprava.MoveNext()
        End While
koniec:
        oprava.Close()
        ' Only the database opened here is closed; datadb stays open.
        If Not s Is Nothing Then
            s.Close()
            s = Nothing
        End If
        FileDirty = True
        
		stav11 = stav
		
	End Sub
	
	Public Sub mnuzmeny_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuzmeny.Click
		
        Frmzmeny.Visible = True
		
	End Sub
	
	Public Sub mnuzobraysumar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuzobraysumar.Click
		
		Frmzobrazprip.ShowDialog()
        
	End Sub
	
	''' <summary>
	''' Toggles mnuzobrazovat and saves the new state as "ano" or "nie".
	''' </summary>
	Public Sub mnuzobrazovat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuzobrazovat.Click
		Dim oPristup As DAO.Recordset
		' The right side is a comparison, so this inverts Checked.
		mnuzobrazovat.Checked = mnuzobrazovat.Checked = False
		oPristup = datadb.OpenRecordset("Select * from pristup", DAO.RecordsetTypeEnum.dbOpenDynaset)
		' The flag lives in field 0 of the fourth record of pristup, reached by MoveFirst and
		' three MoveNext calls, so it depends on record order.
		oPristup.MoveFirst()
		oPristup.MoveNext()
		oPristup.MoveNext()
		oPristup.MoveNext()
		oPristup.Edit()
		If mnuzobrazovat.Checked Then
			oPristup.Fields(0).Value = "ano"
		Else 
			oPristup.Fields(0).Value = "nie"
		End If
		oPristup.Update(1, False)
		
		Call posledna_zmena()
		oPristup.Close()
		FileDirty = True
		
	End Sub
	
	Private Sub nastavja_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nastavja.Click
        stbStatus.Panels(1).Text = "aaa"
	End Sub
	
	Private Sub Pocet1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Pocet1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Dividing KeyData by &H10000 moves the Shift, Control and Alt bits into the 1, 2 and 4
		' mask that editkeycode takes.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		
        Call editkeycode(dbgDoch, Pocet1, KeyCode, Shift)
		
	End Sub
	
	Private Sub Pocet1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Pocet1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Enter is swallowed by replacing it with character 0 and marking the key as handled.
		If KeyAscii = 13 Then KeyAscii = 0
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
		
	End Sub
	
	Private Sub Text1_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
        
        
		
		
	End Sub
	
	Private Sub Text1_KeyPress(ByRef KeyAscii As Short)
		
		
	End Sub
	
	Private Sub ScrollBoxX1_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX1.onmousewheel
		' A negative wheel delta scrolls down one row. TopRow stays between FixedRows and Rows -
		' 1.
		If eventArgs.wheeldelta < 0 Then
			If dbgPersons.TopRow < dbgPersons.Rows - 1 Then dbgPersons.TopRow = dbgPersons.TopRow + 1
		Else 
			If dbgPersons.TopRow > dbgPersons.FixedRows Then dbgPersons.TopRow = dbgPersons.TopRow - 1
		End If
	End Sub
	
	Private Sub ScrollBoxX2_OnCanResize(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_OnCanResizeEvent) Handles ScrollBoxX2.OnCanResize
		
	End Sub
	
	Private Sub ScrollBoxX2_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX2.onmousewheel
	End Sub
	
	Private Sub ScrollBoxX3_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX3.onmousewheel
		If eventArgs.wheeldelta < 0 Then
			' Scrolls down only while the rows from TopRow to the end, plus two, at CellHeight
			' each, still fill the grid's height in twips. For example, CellHeight 240, Rows 20
			' and TopRow 15 give 240 * 7 = 1680. The current row and a selection out to the last
			' column move along.
			If dbgSumar.TopRow < dbgSumar.Rows And (dbgSumar.CellHeight * (2 + dbgSumar.Rows - dbgSumar.TopRow)) >= VB6.PixelsToTwipsY(dbgSumar.Height) Then
				dbgSumar.Row = dbgSumar.TopRow + 1
				dbgSumar.ColSel = dbgSumar.Cols - 1
				dbgSumar.TopRow = dbgSumar.TopRow + 1
			End If
		Else 
			If dbgSumar.TopRow > dbgSumar.FixedRows Then dbgSumar.TopRow = dbgSumar.TopRow - 1
		End If
	End Sub
	
	Private Sub ScrollBoxX4_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX4.onmousewheel
		If eventArgs.wheeldelta < 0 Then
			If dbgDoch.TopRow < dbgDoch.Rows - 1 Then dbgDoch.TopRow = dbgDoch.TopRow + 1
		Else 
			If dbgDoch.TopRow > dbgDoch.FixedRows Then dbgDoch.TopRow = dbgDoch.TopRow - 1
		End If
		
	End Sub
	
	Private Sub TextFix1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextFix1.Click
		
		' The text has the layout "hh:mm  -  hh:mm". A click on the colon at 2 moves the caret to
		' 3, a click in the separator range 5 to 10 moves it to 10, and a click on the colon at 12
		' moves it to 13.
		Select Case TextFix1.SelectionStart
			Case 2
				TextFix1.SelectionStart = 3
			Case 5, 6, 7, 8, 9, 10
				TextFix1.SelectionStart = 10
			Case 12
				TextFix1.SelectionStart = 13
		End Select
        TextFix1.Visible = True
		
	End Sub
	
	Private Sub TextFix1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextFix1.DoubleClick
        TextFix1.Focus()
	End Sub
	
	Private Sub TextFix1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextFix1.Enter
		' teraz allows TextChanged to reformat; it is cleared while the text is rewritten, because
		' setting Text raises TextChanged again.
		teraz = True
	End Sub
	
	Private Sub TextFix1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextFix1.TextChanged
		Dim hh As String
		Dim stl As Short
		Dim pos As Short
		Dim mm As String
		
		If teraz Then
			teraz = False
			' Padding with spaces keeps Left and Mid supplied with characters even for short
			' input.
			mm = LTrim(TextFix1.Text) & "                       "
			stl = TextFix1.SelectionStart
			
			' The text is split at the dash. Without a dash the first 7 characters form the start
			' time, so typing "0830" gives "08:30  -    :  ".
			pos = InStr(mm, "-")
            If pos = 0 Then pos = 8
            hh = VB.Left(mm, pos - 1)
            mm = Mid(mm, pos + 3, 255)
			
			hh = hh & "     "
			mm = mm & "      "
			
			' Removing one colon from each half compacts the digits before they are regrouped as
			' two digits, a colon and two digits.
			pos = InStr(hh, ":")
			If pos Then hh = VB.Left(hh, pos - 1) & Mid(hh, pos + 1, 255)
			pos = InStr(mm, ":")
			If pos Then mm = VB.Left(mm, pos - 1) & Mid(mm, pos + 1, 255)
			
            mm = VB.Left(hh, 2) & ":" & Mid(hh, 3, 2) & "  -  " & VB.Left(mm, 2) & ":" & Mid(mm, 3, 2)
            TextFix1.Text = mm
			' Typing "123" leaves the caret at 3, and the reformatted "12:3" has a colon before
			' it, so the caret moves to 4, after the digit.
			If stl > 0 Then
                If Mid(mm, stl, 1) = ":" Then stl = stl + 1
			End If
            TextFix1.SelectionStart = stl
			teraz = True
			
		End If
		
	End Sub
	
	Private Sub TextFix1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextFix1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
        Call editkeycode(dbgDoch, TextFix1, KeyCode, Shift)

	End Sub
	
    Private Sub TextFix1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextFix1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Accepts only digits, backspace (8) and the key code FILE_ATTRIBUTE_ARCHIVE. Any key is
        ' rejected while the caret is at positions 5 to 9 inside the separator.
        If (KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8 And KeyAscii <> FILE_ATTRIBUTE_ARCHIVE Or (TextFix1.SelectionStart >= 5 And TextFix1.SelectionStart < 10) Then KeyAscii = 0
        If KeyAscii = 13 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub


	''' <summary>
	''' Deletes every record in rs. An error, such as MoveFirst on an empty recordset, skips to
	''' closing it, and rs is closed on both paths.
	''' </summary>
	Sub Del356(ByRef rs As DAO.Recordset)
		On Error GoTo nemazat
		rs.MoveFirst()
		While Not rs.EOF
			rs.Delete()
			rs.MoveNext()
		End While
nemazat: 
		rs.Close()
	End Sub
	
	''' <summary>
	''' Puts the trimmed field 58 of dochpecrs into stx, with Null read as an empty string, and
	''' returns True. On any error stx becomes empty and the result is False.
	''' </summary>
	Private Function prejdi_deleted(ByRef x1 As DAO.Recordset, ByRef stx As String) As Boolean
		On Error GoTo ChybaModPrecs_Renamed
		stx = Trim((IIf(IsDBNull(dochpecrs.Fields(58).Value), "", dochpecrs.Fields(58).Value)))
		Return True
ChybaModPrecs_Renamed:
        stx = ""
        Return False
	End Function
End Class
