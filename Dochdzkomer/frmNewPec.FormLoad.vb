' Handles the form's start-up, its time-range field and its closing. Each time the form becomes
' visible it widens the layout if zobrazene_zakazky is set, clears the zaznamy and zaznamyP
' buffers and fills the combos. It then lists every day of one month in Combo5, taking the month
' from the current dochpecrs record or, if that record holds no date, from a frmPrez dialog. Next
' it selects the day of the row picked in frmMain.dbgDoch and loads that day's Peciatky rows
' through ShowDen and dbgDochView. Form_Load1 repeats the day lookup and then calls skuska, which
' positions the grid and runs cmdOK_Click. The TextFix1 handlers keep an "HH:MM  -  HH:MM" mask,
' using the teraz flag to avoid re-entry.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmNewPec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on VisibleChanged rather than Load, so the setup repeats every time the form is shown;
    ''' hiding the form exits at once.
    ''' </summary>
    Private Sub frmNewPec_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' Cleared again in frmNewPec_FormClosed.
        zobrazene_frmnewpec = Me

        '--- 30.10.2004 ---
        If moddennypraccas.zobrazene_zakazky Then
            ' Adds 3000 twips to the form width and shifts the buttons and Combo5 right by the
            ' same amount, so they keep their distance from the right edge while dbgDoch grows.
            Me.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) + 3000)

            Me.cmdCancel.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.cmdCancel.Left) + 3000)
            Me.cmdOk.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.cmdOk.Left) + 3000)
            Me.cmdNastav.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.cmdNastav.Left) + 3000)
            Me.cmdPridat.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.cmdPridat.Left) + 3000)

            Me.cmdHelp.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.cmdHelp.Left) + 3000)


            Me.Combo5.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Combo5.Left) + 3000)

            Me.dbgDoch.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.dbgDoch.Width) + 3000)

        End If
        '------------------

        Dim I, AExportCas, APrichodCas As Object 'Variant
        ' The loops run inclusively over 0..100 and 0..200, so the arrays need at least 101 and
        ' 201 elements.
        For I = 0 To 100
            zaznamy(I).vp100 = ""
        Next I
        For I = 0 To 200
            zaznamyP(I).vp100 = ""
        Next

        ' Grid row 1 maps to record position 0, so row 3 selects position 2; row 0 leaves the
        ' recordset where it is.
        If frmMain.dbgDoch.Row > 0 Then dochpecrs.AbsolutePosition = (frmMain.dbgDoch.Row - 1)

        Combo3.Items.Clear()
        For I = 1 To 3
            Combo3.Items.Add(I & tabsmena)
        Next I
        combo1.clear()
        Call uprav_combo1_combo2_combo4(combo1, combo2, combo4)

        FileDirty2 = False

        Dim rs As DAO.Recordset ' Open a new table for
        Dim zaciatok_mesiaca As Date
        Dim frm As frmPrez
        ' Sorted by Time1 and time2, so MoveLast lands on the latest stamp; its Fields(6) later
        ' caps the day list.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky  " & " ORDER BY Time1,time2")
        frm = New frmPrez

        If Not (rs.BOF And rs.EOF) Then

            rs.MoveLast()


            ' If dochpecrs.Fields(1) cannot convert to a date, control jumps to zaciatok_empty and
            ' asks frmPrez for a period instead.
            On Error GoTo zaciatok_empty
            zaciatok_mesiaca = CDate(dochpecrs.Fields(1).Value)
            On Error GoTo 0


            GoTo nieje_empty
zaciatok_empty:
            ' After the modal dialog, the option matching mnuMesiac is set and cmdOK_Click is
            ' called; only then are CreatedQuery and CreatedLabel read.
            frm.ShowDialog()

            If frmMain.mnuMesiac.Checked Then
                frm.optMounth.Checked = True
                frm.cmdOK_Click(Nothing, New System.EventArgs())

            Else
                frm.optWeek.Checked = True
                frm.cmdOK_Click(Nothing, New System.EventArgs())
            End If

            If frm.CreatedQuery <> "" Then

                AExportCas = frm.CreatedLabel
                ' The text before the first "." (a week or month number) collects in APrichodCas;
                ' the rest, minus the dot, stays in AExportCas.
                Do While Mid(AExportCas, 1, 1) <> "."
                    APrichodCas = APrichodCas & Mid(AExportCas, 1, 1)
                    AExportCas = Mid(AExportCas, 2, Len(AExportCas))
                Loop
                AExportCas = Mid(AExportCas, 2, Len(AExportCas))
                ' A remainder starting with cotyzd is a week label: the year follows, and the
                ' start is 1 January plus Weekday of the previous day plus 7 × the number. For
                ' example, Weekday 3 and number 2 give 3 + 14 days after 1 January.
                If cotyzd = Mid(AExportCas, 1, Len(cotyzd)) Then
                    AExportCas = Mid(AExportCas, Len(cotyzd) + 1, Len(AExportCas))
                    zaciatok_mesiaca = CDate("01.01." & AExportCas)
                    zaciatok_mesiaca = DateAdd(Microsoft.VisualBasic.DateInterval.Day, Weekday(System.DateTime.FromOADate(zaciatok_mesiaca.ToOADate() - 1)), zaciatok_mesiaca)
                    zaciatok_mesiaca = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 7 * APrichodCas, zaciatok_mesiaca)

                Else

                    ' Otherwise it is a month label: Len(comes) characters are skipped, and the
                    ' date "01.month.year" is parsed by CDate under the current culture.
                    AExportCas = Mid(AExportCas, Len(comes) + 1, Len(AExportCas))
                    zaciatok_mesiaca = CDate("01." & APrichodCas & "." & AExportCas)


                End If

            End If
            ' If CreatedQuery is empty, zaciatok_mesiaca keeps the default Date value.
            frm.Close()
            frm = Nothing

nieje_empty:
            APrichodCas = zaciatok_mesiaca

            ' Finds the month's last day: step back to day 1, add a month, then subtract a day.
            ' For example, day 17 of a 30-day month ends on day 30.
            APrichodCas = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1 - Microsoft.VisualBasic.DateAndTime.Day(APrichodCas), APrichodCas)
            APrichodCas = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, APrichodCas)
            APrichodCas = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, APrichodCas)

            ' The list ends earlier when the latest stamp's Fields(6) falls before the month's
            ' end.
            If rs.Fields(6).Value < APrichodCas Then
                APrichodCas = rs.Fields(6).Value
            End If

            For I = 1 To Microsoft.VisualBasic.DateAndTime.Day(APrichodCas)
                ' Item I-1 gets the unpadded text "day.month.year".
                VB6.SetItemString(Combo5, I - 1, I & "." & Month(zaciatok_mesiaca) & "." & Year(zaciatok_mesiaca))
            Next


        End If
        Combo5.SelectedIndex = 0
        rs.Close()


        ' Re-selects the Combo5 day matching the grid's current row, using the date part of Time1
        ' against dochpecrs.Fields(1).
        If frmMain.dbgDoch.Row > 0 Then
            dochpecrs.AbsolutePosition = (frmMain.dbgDoch.Row - 1)
            rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex)
            rs.FindFirst("DateValue(Time1) = DateValue('" & dochpecrs.Fields(1).Value & "')")
            If Not rs.NoMatch Then Combo5.SelectedIndex = Microsoft.VisualBasic.DateAndTime.Day(CDate(rs.Fields(6).Value)) - 1
            rs.Close()
        End If

        ' Loads the chosen person's stamps whose date field equals zaciatok_mesiaca.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex & " AND DateValue(date) = DateValue('" & zaciatok_mesiaca & "') ORDER BY Time1")
        ShowDen(rs)
        rs.Close()
        dbgDochView()
        cmdNastav.Enabled = True
        cmdOk.Enabled = True
        ' The buttons stay enabled only when frmheslozmeny for frmhesloktory is True and
        ' iba_na_citanie is False; a frmhesloktory of 0 or less skips the check.
        If frmhesloktory > 0 Then
            If frmheslozmeny(CInt(frmhesloktory)) = True And iba_na_citanie = False Then
            Else
                cmdNastav.Enabled = False
                cmdOk.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the Combo5 day list from the SelectedIndex stamps in the month of
    ''' dochpecrs.Fields(1), shows the selected day and then runs skuska.
    ''' </summary>
    Public Sub Form_Load1()

        Dim rs As DAO.Recordset ' Open a new table for
        Dim APrichodCas As Date
        Dim I As Short
        Dim AExportCas As String
        FileDirty2 = False
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex & " AND Year(Time1) = " & Year(CDate(dochpecrs.Fields(1).Value)) & " AND Month(Time1) = " & Month(CDate(dochpecrs.Fields(1).Value)) & " ORDER BY Time1")
        If Not (rs.BOF And rs.EOF) Then
            rs.MoveLast()
            For I = 1 To CShort(Microsoft.VisualBasic.DateAndTime.Day(CDate(rs.Fields(6).Value)))
                VB6.SetItemString(Combo5, I - 1, I & "." & Month(CDate(rs.Fields(6).Value)) & "." & Year(CDate(rs.Fields(6).Value)))
            Next I
        End If
        rs.Close()


        If frmMain.dbgDoch.Row > 0 Then
            dochpecrs.AbsolutePosition = (frmMain.dbgDoch.Row - 1)
            AExportCas = frmMain.dbgDoch.TextArray(frmMain.dbgDoch.Row * frmMain.dbgDoch.Cols)
            I = CShort(frmMain.dbgDoch.Row)
            ' TextArray is indexed as row × Cols + column. This walks upward from the selected row
            ' to the nearest row whose first column holds a label.
            Do While frmMain.dbgDoch.TextArray(I * frmMain.dbgDoch.Cols) = ""
                I = (I - 1)
            Loop
            AExportCas = frmMain.dbgDoch.TextArray(I * frmMain.dbgDoch.Cols)

            ' The label's first six characters (a "dd.mm." prefix) plus the year of
            ' dochpecrs.Fields(1) give the day to show.
            APrichodCas = CDate(Microsoft.VisualBasic.Left(AExportCas, 6) & Microsoft.VisualBasic.DatePart(Microsoft.VisualBasic.DateInterval.Year, CDate(dochpecrs.Fields(1).Value)))

            rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex)
            rs.FindFirst("DateValue(Time1) = DateValue('" & APrichodCas & "')")
            If Not rs.NoMatch Then Combo5.Text = CStr(Microsoft.VisualBasic.DateAndTime.DateValue(CStr(rs.Fields(6).Value)))
            rs.Close()
        End If

        ' If frmMain's grid row is 0, APrichodCas keeps the default Date value.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex & " AND DateValue(Time1) = DateValue('" & APrichodCas & "') ORDER BY Time1")
        ShowDen(rs)
        rs.Close()
        dbgDochView()
        skuska()
    End Sub
    ''' <summary>
    ''' Returns True only if TextFix1 holds hours 0–23 and minutes 0–59 at characters 1–2, 4–5,
    ''' 11–12 and 14–15. So "08:30  -  16:45" passes, while "24:00" or a non-numeric part ends at
    ''' LostFocus_Error and returns False.
    ''' </summary>
    Private Function LostFocus_Renamed() As Boolean

        Dim a1, a2, b1, b2 As Object
        LostFocus_Renamed = True

        On Error GoTo LostFocus_Error
        a1 = CShort(Microsoft.VisualBasic.Left(TextFix1.Text, 2))
        a2 = CShort(Mid(TextFix1.Text, 4, 2))
        If a1 < 0 Or a1 > 23 Or a2 < 0 Or a2 > 59 Then

        Else

            b1 = CShort(Mid(TextFix1.Text, 11, 2))
            b2 = CShort(Mid(TextFix1.Text, 14, 2))
            If Not (b1 < 0 Or b1 > 23 Or b2 < 0 Or b2 > 59) Then

                Exit Function

            End If
        End If
LostFocus_Error:

        LostFocus_Renamed = False

    End Function
    Sub skuska()
        Dim a As Short
        Dim b As Object

        ' CShort rounds frmMain's column divided by 3; column 6 gives 2, so the loop stops after
        ' the second row, from row 1, with text in column 1. A result of 0 leaves the row at 0.
        a = CShort(frmMain.dbgDoch.Col / 3)
        b = 1
        Do While Not a = 0
            If dbgDoch.TextArray(dbgDoch.Cols * b + 1) <> "" Then a = a - 1
            b = b + 1
        Loop
        dbgDoch.Row = CInt(b - 1)
        dbgDoch.Col = 3
        ' Sends Enter (13) through editkeycode with combo1 shown before confirming with
        ' cmdOK_Click.
        combo1.Visible = True
        editkeycode(dbgDoch, combo1, 13, 0, 1)
        Call cmdOK_Click(cmdOk, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Unloads the three combo controls, re-enables and refreshes frmMain, reloads its stamps and
    ''' summary, and releases zobrazene_frmnewpec.
    ''' </summary>
    Private Sub frmNewPec_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        combo1.UserControl_unload()
        combo2.UserControl_unload()
        combo4.UserControl_unload()

        frmMain.Enabled = True

        frmMain.Refresh()

        showpeciatky(DochSQL, Nothing)


        ShowSumar(False)
        zobrazene_frmnewpec = Nothing
    End Sub

    Private Sub Pocet1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Pocet1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the modifier flags down, giving Shift=1, Control=2 and
        ' Alt=4 for editkeycode.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        editkeycode(dbgDoch, Pocet1, KeyCode, Shift, 0)
    End Sub

    Private Sub Pocet1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Pocet1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter is swallowed here; KeyDown already passed it to editkeycode.
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub TextFix1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextFix1.Click
        ' Moves a click off the separators: index 2 (first colon) goes to 3, indexes 5–10 (the "
        ' -  " gap) go to 10, and index 12 goes to 13.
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
        ' Arms TextChanged; it sets teraz to False while it rewrites Text itself, so the nested
        ' TextChanged is ignored.
        teraz = True
    End Sub

    Private Sub TextFix1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextFix1.TextChanged
        If teraz Then
            teraz = False

            Dim sText As String
            Dim Text0, Text1 As String
            Dim nIndex As Short
            Dim Col As Short
            ' Padding keeps Mid and Left in range. The text splits at the first "-", or at 8 if
            ' there is none, and the second half starts three characters after the dash, past its
            ' two spaces.
            sText = LTrim(TextFix1.Text) & "                       "
            Col = CShort(TextFix1.SelectionStart)
            nIndex = CShort(InStr(sText, "-"))

            If nIndex = 0 Then nIndex = 8
            Text0 = Microsoft.VisualBasic.Left(sText, nIndex - 1)
            Text1 = Mid(sText, nIndex + 3, 255)

            Text0 = Text0 & "     "
            Text1 = Text1 & "      "

            ' Removing one colon from each half lets typed digits shift into HHMM before
            ' reassembly. For example, "0830  -  1645" becomes "08:30  -  16:45".
            nIndex = CShort(InStr(Text0, ":"))
            If nIndex Then Text0 = Microsoft.VisualBasic.Left(Text0, nIndex - 1) & Mid(Text0, nIndex + 1, 255)

            nIndex = CShort(InStr(Text1, ":"))
            If nIndex Then Text1 = Microsoft.VisualBasic.Left(Text1, nIndex - 1) & Mid(Text1, nIndex + 1, 255)

            '** Put it together.
            sText = Microsoft.VisualBasic.Left(Text0, 2) & ":" & Mid(Text0, 3, 2) & "  -  " & Microsoft.VisualBasic.Left(Text1, 2) & ":" & Mid(Text1, 3, 2)

            '** Now restore the visible text.
            TextFix1.Text = sText

            ' Mid at Col reads the character just before the caret; if that is a colon, the caret
            ' moves past it.
            If Col > 0 Then
                If Mid(sText, Col, 1) = ":" Then Col = CShort(Col + 1)
            End If

            TextFix1.SelectionStart = Col

            teraz = True

        End If
    End Sub

    Private Sub TextFix1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextFix1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' And binds tighter than Or: anything except digits, backspace and space is dropped, and
        ' so is every key while the caret sits in the gap at 5–9.
        If (KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8 And KeyAscii <> 32 Or (TextFix1.SelectionStart >= 5 And TextFix1.SelectionStart < 10) Then
            KeyAscii = 0
        End If


        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub TextFix1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextFix1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Navigation keys go to editkeycode with the grid and this text box.
        editkeycode(dbgDoch, TextFix1, KeyCode, Shift, 0)
    End Sub
End Class
