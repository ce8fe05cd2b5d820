' Handles in-place editing of the dbgDoch grid, and the selection of rows in dbgPersons, for
' frmMain. A double-click or toolbar button on dbgDoch passes several mode guards, then picks an
' editor control by column position counted from the grid's right edge, and hands it to
' mshflexgridedit. TextFix1 holds a fixed-position pair of hh:mm times: its key handler keeps the
' caret off the separator and gap positions, and its leave handler checks both times. posldatum is
' cleared when a dbgPersons row is opened, and dbgDoch reads it to decide whether a column 0
' double-click starts a new record.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Upgrade Support "
    ''' <summary>
    ''' Each exit check runs before any editing, so none of these modes ever opens an editor. Unless
    ''' LastType is 99, the handler never edits; it reloads through ShowDataCerpList, except when
    ''' LastType is 98.
    ''' </summary>
    Private Sub dbgDoch_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgDoch.DblClick
        Dim xder As Object
        Dim cols As Short
        Dim xr As Object
        Dim skip As Boolean
        If PrintingType = 4 Then
            Exit Sub

        End If
        ' LastRow is recorded before the guards, so it changes even when the double-click goes on
        ' to do nothing.
        LastRow = dbgDoch.Row

        TextFix1.Visible = False

        ' A grid with one row holds only the header.
        If dbgDoch.Rows = 1 Then
            Exit Sub

        End If
        ' When PrintingType is 3, narrow grids are still allowed through.
        If dbgDoch.Cols - 4 <= 2 And PrintingType <> 3 Then
            Exit Sub
        End If

        If mnuDBase(3).Checked And dbgDoch.Cols - 4 > 2 Then
            Exit Sub
        End If
        If LastType = 99 Then
            If cmdB Then
                Exit Sub
            End If
            ' Select Case tests the cases from the top and takes the first match. Cells are read
            ' as TextArray(Row * Cols + column), a row-major flat index. For example, with Cols =
            ' 30 and Row 2, column 1 is index 61. Column Cols - 4 has no case, so double-clicking
            ' it does nothing.
            Select Case dbgDoch.Col
                Case 0
                    ' When posldatum is not empty, no editor opens, because the Select ends
                    ' without a match.
                    If posldatum = "" Then
                        NewDochPec()
                        Exit Sub
                    End If
                ' With Cols = 30, the cases that follow cover columns 5 to 25. They read columns
                ' 1, 5 and 6 of the same row as preconditions.
                Case dbgDoch.Cols - 4 - 21
                    If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 1) <> "" Then
                        mshflexgridedit(dbgDoch, Combo3, FILE_ATTRIBUTE_ARCHIVE)
                        Exit Sub
                    End If
                Case dbgDoch.Cols - 4 - 20
                    If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 5) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                        Exit Sub
                    End If
                Case dbgDoch.Cols - 4 - 19
                    If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 6) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                        Exit Sub
                    End If
                Case dbgDoch.Cols - 4 - 18
                    ' Reading another cell's text means moving the current cell. Redraw is turned
                    ' off so the jump is not drawn, and the column is restored before either call
                    ' so the clicked cell is current again. Whether the cell six columns to the
                    ' left is empty decides between UserControl11 and combo4.
                    dbgDoch.Redraw = False
                    dbgDoch.Col = dbgDoch.Col - 6
                    If dbgDoch.Text = "" Then
                        dbgDoch.Col = dbgDoch.Col + 6

                        dbgDoch.Redraw = True
                        mshflexgridedit(dbgDoch, UserControl11, FILE_ATTRIBUTE_ARCHIVE)
                    Else
                        dbgDoch.Col = dbgDoch.Col + 6

                        dbgDoch.Redraw = True
                        mshflexgridedit(dbgDoch, combo4, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                Case dbgDoch.Cols - 4 - 17
                    If dbgDoch.Text = "" Then Exit Sub
                    mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Exit Sub

                ' Pocet1 opens only when the cell two columns to the left equals tabodchod(16).
                ' Otherwise the column is restored and nothing opens.
                Case dbgDoch.Cols - 4 - 16
                    dbgDoch.Redraw = False
                    dbgDoch.Col = dbgDoch.Col - 2

                    If dbgDoch.Text = tabodchod(16) Then
                        dbgDoch.Col = dbgDoch.Col + 2

                        dbgDoch.Redraw = True
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Else
                        dbgDoch.Col = dbgDoch.Col + 2

                        dbgDoch.Redraw = True
                    End If
                    Exit Sub

                ' Row 0 is the header, so editing is refused there.
                Case dbgDoch.Cols - 4 - 1
                    If dbgDoch.Row = 0 Then
                        Exit Sub
                    End If
                    mshflexgridedit(dbgDoch, Textt1, FILE_ATTRIBUTE_ARCHIVE)
                    Exit Sub

                ' This case and the six after it open Pocet1 only when column Cols - 23 of the
                ' same row is filled.
                Case dbgDoch.Cols - 4 - 15
                    If dbgDoch.Row <> 0 And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 19) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                Case dbgDoch.Cols - 4 - 14
                    If dbgDoch.Row <> 0 And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 19) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                Case dbgDoch.Cols - 4 - 13
                    If dbgDoch.Row <> 0 And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 19) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                Case dbgDoch.Cols - 4 - 12
                    If dbgDoch.Row <> 0 And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 19) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                Case dbgDoch.Cols - 4 - 11
                    If dbgDoch.Row <> 0 And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 19) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                Case dbgDoch.Cols - 4 - 10
                    If dbgDoch.Row <> 0 And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 19) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                Case dbgDoch.Cols - 4 - 9
                    If dbgDoch.Row <> 0 And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 19) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                ' This case and the six after it open Pocet1 when column Cols - 12 is filled, or
                ' when column Cols - 22 equals tabodchod(16).
                Case dbgDoch.Cols - 4 - 8
                    If dbgDoch.Row <> 0 And (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub
                Case dbgDoch.Cols - 4 - 7
                    If dbgDoch.Row <> 0 And (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub
                Case dbgDoch.Cols - 4 - 6
                    If dbgDoch.Row <> 0 And (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub
                Case dbgDoch.Cols - 4 - 5
                    If dbgDoch.Row <> 0 And (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub
                Case dbgDoch.Cols - 4 - 4
                    If dbgDoch.Row <> 0 And (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub
                Case dbgDoch.Cols - 4 - 3
                    If dbgDoch.Row <> 0 And (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub
                Case dbgDoch.Cols - 4 - 2
                    If dbgDoch.Row <> 0 And (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub

                ' Textt1 opens when this cell already has text or when column 5 of the row is
                ' filled.
                Case dbgDoch.Cols - 3
                    If dbgDoch.Row <> 0 And (Trim(dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 3))) <> "" Or Trim(dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 5)) <> "") Then
                        mshflexgridedit(dbgDoch, Textt1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub


                ' This column and Cols - 2 are edited only when column Cols - 3 of the row holds
                ' non-blank text.
                Case dbgDoch.Cols - 1
                    If dbgDoch.Row <> 0 And Trim(dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 3))) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub
                Case dbgDoch.Cols - 2
                    If dbgDoch.Row <> 0 And Trim(dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 3))) <> "" Then
                        mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    Exit Sub
                ' Earlier cases already claim columns Cols - 25 and up, so this range only catches
                ' columns 1 to Cols - 26. With Cols = 30 that is columns 1 to 4. The column number
                ' mod 3 picks the editor: remainders 1 and 2 open TextFix1 on a non-empty cell,
                ' and remainder 0 opens combo1.
                Case 1 To dbgDoch.Cols - 4 - 15 - 0
                    If dbgDoch.Col Mod 3 = 1 Then
                        If dbgDoch.Text = "" Then Exit Sub
                        mshflexgridedit(dbgDoch, TextFix1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    If dbgDoch.Col Mod 3 = 2 Then
                        If dbgDoch.Text = "" Then Exit Sub
                        mshflexgridedit(dbgDoch, TextFix1, FILE_ATTRIBUTE_ARCHIVE)
                    End If
                    ' combo1 opens only when the cell two columns to the left is filled. Both Row
                    ' and Col are restored after the peek.
                    If dbgDoch.Col Mod 3 = 0 Then
                        xder = dbgDoch.Redraw
                        dbgDoch.Redraw = False
                        cols = dbgDoch.Col
                        xr = dbgDoch.Row
                        dbgDoch.Col = cols - 2
                        dbgDoch.Row = xr
                        skip = False
                        If dbgDoch.Text = "" Then
                            skip = True
                        End If
                        dbgDoch.Col = cols
                        dbgDoch.Row = xr
                        ' The earlier Redraw state is put back instead of forcing True, so a
                        ' caller that had drawing suspended keeps it suspended.
                        dbgDoch.Redraw = xder
                        If skip = True Then
                            Exit Sub
                        End If

                        mshflexgridedit(dbgDoch, combo1, FILE_ATTRIBUTE_ARCHIVE)
                    End If

            End Select
        ElseIf LastType <> 98 Then
            ' Any LastType other than 98 and 99 reloads the list instead of editing.
            ShowDataCerpList(LastType, Last_podmienka)
        End If
    End Sub

    ''' <summary>
    ''' A Row of -1 means no row is selected. Clearing posldatum makes the next column 0
    ''' double-click in dbgDoch call NewDochPec.
    ''' </summary>
    Sub dbgPersons_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgPersons.DblClick
        If dbgPersons.Row = -1 Then Exit Sub
        posldatum = ""

        If tbPersons_Items_Item_3_Enabled Then
            Prezeranie()
        End If

    End Sub
    Private Sub dbgPersons_KeyUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyUpEvent) Handles dbgPersons.KeyUpEvent
        If dbgPersons.Row = -1 Then Exit Sub

        ' The Enter key (code 13) opens the row only when spusti was already True. Because spusti
        ' is set True after the test, one key-up is ignored each time spusti is False.
        If spusti And eventArgs.keyCode = 13 And tbPersons_Items_Item_3_Enabled Then
            Prezeranie()
        End If
        spusti = True
    End Sub

    ''' <summary>
    ''' Only the Delete key (code 46) acts, and it is ignored on the header row. The guards match
    ''' those of the double-click handler.
    ''' </summary>
    Private Sub dbgDoch_KeyUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyUpEvent) Handles dbgDoch.KeyUpEvent
        If PrintingType = 4 Then
            Exit Sub

        End If
        If mnuDBase(3).Checked Then Exit Sub
        If cmdB Then Exit Sub

        If dbgDoch.Rows <= 1 Then Exit Sub

        'odstrani riadok
        If tbToolbar.Items.Item(5).Enabled = True Then

            If eventArgs.keyCode = 46 And dbgDoch.Row <> 0 Then
                DelDochPec()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when TextFix1 holds two valid hh:mm times: hours at characters 1–2 and
    ''' 11–12, minutes at 4–5 and 14–15. For example, "08" "30" … "16" "45" passes, while a first
    ''' hour of 24 fails.
    ''' </summary>
    Private Function LostFocus_Renamed() As Boolean

        Dim minut, hodina As Object

        LostFocus_Renamed = True

        On Error GoTo control

        ' Text that is too short gives Mid an empty string, and CShort then throws. On Error sends
        ' that, like any non-numeric text, to control, which returns False.
        hodina = CShort(VB.Left(TextFix1.Text, 2))

        minut = CShort(Mid(TextFix1.Text, 4, 2))


        ' The empty Then branch makes an out-of-range first time fall through to control.
        If hodina < 0 Or hodina > 23 _
        Or minut < 0 Or minut > 59 _
        Then
        Else
            hodina = CShort(Mid(TextFix1.Text, 11, 2))

            minut = CShort(Mid(TextFix1.Text, 14, 2))

            If hodina < 0 Or hodina > 23 _
            Or minut < 0 Or minut > 59 Then
            Else
                Exit Function
            End If

        End If


control:
        LostFocus_Renamed = False

    End Function


    ''' <summary>
    ''' The caret positions are zero-based. Positions 2 and 12 sit before the separators, and 5 to 9
    ''' are the gap between the two times. Left arrow (37) and Backspace (8) move the caret back
    ''' past them, and any other key moves it forward.
    ''' </summary>
    Private Sub TextFix1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextFix1.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If TextFix1.SelectionStart = 2 Then
            If KeyCode = 37 Or KeyCode = 8 Then
                TextFix1.SelectionStart = 1
            Else
                TextFix1.SelectionStart = 3
            End If
        End If
        If TextFix1.SelectionStart = 12 Then
            If KeyCode = 37 Or KeyCode = 8 Then
                TextFix1.SelectionStart = 11
            Else
                TextFix1.SelectionStart = 13
            End If
        End If

        ' The checks run in sequence, so a caret already moved to 3 or 13 is not moved again here.
        If TextFix1.SelectionStart >= 5 And TextFix1.SelectionStart < 10 Then
            If KeyCode = 37 Or KeyCode = 8 Then
                TextFix1.SelectionStart = 4
            Else
                TextFix1.SelectionStart = 10
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same two-time validation as LostFocus_Renamed, but reports a failure with
    ''' msgbox1 and TEXT55 instead of returning it. The Leave event cannot cancel, so focus still
    ''' moves away.
    ''' </summary>
    Private Sub TextFix1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextFix1.Leave
        Dim minut, hodina As Object

        On Error GoTo control

        hodina = CShort(VB.Left(TextFix1.Text, 2))
        minut = CShort(Mid(TextFix1.Text, 4, 2))

        If hodina < 0 Or hodina > 23 _
        Or minut < 0 Or minut > 59 _
        Then
        Else
            hodina = CShort(Mid(TextFix1.Text, 11, 2))

            minut = CShort(Mid(TextFix1.Text, 14, 2))

            If hodina < 0 Or hodina > 23 _
            Or minut < 0 Or minut > 59 Then
            Else
                Exit Sub
            End If

        End If


control:
        msgbox1(TEXT55, MsgBoxStyle.OkOnly, "", Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' KeyData \ &amp;H10000 turns the Shift, Control and Alt flags into 1, 2 and 4. This is the
    ''' shift mask that editkeycode receives along with the grid and the editor.
    ''' </summary>
    Private Sub Textt1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Textt1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Call editkeycode(dbgDoch, Textt1, KeyCode, Shift)


    End Sub

    ''' <summary>
    ''' Enter is swallowed by turning it into character 0 and marking the event handled, so the text
    ''' box never receives it as a character.
    ''' </summary>
    Private Sub Textt1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Textt1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = System.Windows.Forms.Keys.Return Then
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    ''' <summary>
    ''' The button's 1-based position among its owner's items selects the action. Positions 2 and 6
    ''' refuse the header row. Position 2 reuses dbgDoch_DblClick, so all of that handler's guards
    ''' and its current-column choice still apply.
    ''' </summary>
    Private Sub Toolbar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar1_Button1.Click, _Toolbar1_Button2.Click, _Toolbar1_Button3.Click, _Toolbar1_Button4.Click, _Toolbar1_Button5.Click, _Toolbar1_Button6.Click

        Dim btn As System.Windows.Forms.ToolStripItem
        btn = CType(eventSender, System.Windows.Forms.ToolStripItem)


        ' Positions 1, 3 and 5 fall through without any action.
        Select Case btn.Owner.Items.IndexOf(btn) + 1

            Case 2
                If dbgDoch.Row = 0 Then Exit Sub
                dbgDoch_DblClick(dbgDoch, New System.EventArgs())
            Case 4
                NewDochPec()
            Case 6
                If dbgDoch.Row = 0 Then Exit Sub
                DelDochPec()

        End Select
    End Sub
#End Region
End Class
