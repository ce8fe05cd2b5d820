' Event handlers for the work-time part of the frmNastav settings form. Option groups enable or
' disable their related inputs and may call other form routines such as PrepniPracovnyCas,
' LoadData or the ConfMaskEdit helpers. Nearly every edit sets the shared zmena flag to mark the
' settings as changed. The time boxes are control arrays that accept only digits and Backspace,
' rewrite their text into an HH:MM shape while typing, and check on Leave that hours are 0-23 and
' minutes 0-59. The shared teraz flag is set by each box's Enter handler and cleared while a
' TextChanged handler rewrites its own text, so the event that assignment raises does not reformat
' again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class frmNastav
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Makes this the only checked option of the three work-time modes, then calls
    ''' PrepniPracovnyCas and marks the form as changed; nothing happens on the uncheck event.
    ''' </summary>
    Private Sub optInyPracCas_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optInyPracCas.CheckedChanged
        ' Checked is read late-bound from the Object sender, which compiles only because Option
        ' Strict is Off.
        If eventSender.Checked Then

            optDennyPracCas.Checked = False
            optInyPracCas.Checked = True
            optTyzdeniPracCas.Checked = False
            PrepniPracovnyCas()
            zmena = True
        End If
    End Sub


    ''' <summary>
    ''' Three-way option array. Index 0 enables only Combo2, index 1 only mebZmenyOd, and index 2
    ''' only Text6 and Text7. Indexes 1 and 2 reload data through LoadData(True), and index 0 does
    ''' not. This handler does not set zmena.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = Option1.GetIndex(eventSender)
            If Index = 0 Then
                Text7.Enabled = False
                Text6.Enabled = False
                Combo2.Enabled = True
                mebZmenyOd.Enabled = False

                Dim a As Short
                ' Leaves at most the selected person checked. When nothing is selected,
                ' SelectedIndex is -1, so every item is unchecked.
                For a = 0 To lstPersons.Items.Count - 1
                    If a <> lstPersons.SelectedIndex Then
                        lstPersons.SetItemChecked(a, False)
                    End If
                Next

            End If
            If Index = 1 Then
                Text7.Enabled = False
                Text6.Enabled = False
                Combo2.Enabled = False
                mebZmenyOd.Enabled = True
                ' LoadData runs only when lstPersons has at least one item, so an empty list skips
                ' the reload.
                If lstPersons.Items.Count > 0 Then
                    LoadData(True)
                End If
            End If
            If Index = 2 Then
                Combo2.Enabled = False
                mebZmenyOd.Enabled = False
                Text7.Enabled = True
                Text6.Enabled = True
                If lstPersons.Items.Count > 0 Then
                    LoadData(True)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Any option in the break group reconfigures the break input masks through
    ''' ConfMaskEditPrestavka and marks the form as changed.
    ''' </summary>
    Private Sub optPrestavka_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPrestavka.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optPrestavka.GetIndex(eventSender)

            ConfMaskEditPrestavka()
            zmena = True
        End If
    End Sub


    ''' <summary>
    ''' Choosing how to handle unworked time only marks the form as changed; the choice is read
    ''' elsewhere.
    ''' </summary>
    Private Sub optPriNedodPracDoby_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPriNedodPracDoby.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optPriNedodPracDoby.GetIndex(eventSender)
            zmena = True
        End If
    End Sub


    Private Sub optPruzPracCas_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPruzPracCas.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optPruzPracCas.GetIndex(eventSender)
            ' Check5 is disabled first, so only index 1 leaves it enabled.
            Check5.Enabled = False
            If Index = 1 Then
                Check5.Enabled = True
                ' For index 1 the CheckSmeny handler is called directly with CheckSmeny as sender,
                ' instead of PrepniPracovnyCas. zmena is not set here, so any change marking for
                ' that path is left to that handler.
                CheckSmeny_CheckStateChanged(CheckSmeny, New System.EventArgs())
            Else
                PrepniPracovnyCas()
                zmena = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Indexes 0-2 use the daily mask setup and every other index uses the other-time setup; the
    ''' form is marked as changed in both cases.
    ''' </summary>
    Private Sub optSmena_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSmena.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optSmena.GetIndex(eventSender)
            Dim i As Object
            ' Indexes 0-2 keep their value, and 3, 4 and 5 map onto 2, 1 and 0, so index 4 gives i
            ' = 1. For an index above 5, i stays Nothing.
            If Index < 3 Then
                i = Index
            ElseIf Index = 5 Then
                i = 0
            End If
            If Index = 4 Then
                i = 1
            End If
            If Index = 3 Then
                i = 2
            End If
            If Index < 3 Then
                ConfMaskEditDenny()
            Else
                ConfMaskEditIny()
            End If

            zmena = True
        End If
    End Sub


    ''' <summary>
    ''' Lets through only the digits 0-9 (codes 48-57) and Backspace (8). For example 'a' (97) and
    ''' ':' (58) are both rejected, so the colon only ever comes from the TextChanged reformatting.
    ''' </summary>
    Private Sub PPT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles PPT.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = PPT.GetIndex(eventSender)
        'Je vstup alfanumerický, s výnimkou BackSpace
        If ((KeyAscii < Asc("0")) Or (KeyAscii > Asc("9"))) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        ' A rejected key becomes Chr(0) and is marked Handled, so the TextBox does not insert it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Keeps the caret off the colon at position 2 of "HH:MM". After Left it moves back to 1, and
    ''' after any other key it jumps past the colon to 3.
    ''' </summary>
    Private Sub PPT_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles PPT.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = PPT.GetIndex(eventSender)
        If PPT(Index).SelectionStart = 2 Then
            If (KeyCode = Keys.Left) And KeyCode <> 8 Then
                PPT(Index).SelectionStart = 1
            Else
                PPT(Index).SelectionStart = 3
            End If
        End If
    End Sub


    ''' <summary>
    ''' Any edit to this box marks the settings as changed.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        zmena = True
    End Sub


    Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged
        zmena = True
    End Sub


    ''' <summary>
    ''' Refills the people list for the newly selected tree node through ShowZamestnanci and clears
    ''' the all-people check box.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        ShowZamestnanci()
        chkVsetci.CheckState = System.Windows.Forms.CheckState.Unchecked
        If lstPersons.Items.Count > 0 Then
            ' Selecting the first person raises the list's SelectedIndexChanged event; an empty
            ' list is left with no selection.
            lstPersons.SelectedIndex = 0
        End If

    End Sub


    Private Sub txtdpoodpr_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdpoodpr.TextChanged
        zmena = True
    End Sub


    Private Sub txtPlatenaPrestavka_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlatenaPrestavka.TextChanged
        zmena = True
    End Sub


    Private Sub Txtpoodracovani_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txtpoodracovani.Leave
        ' A non-numeric or empty entry makes CSng raise an error, which jumps to L0 and is treated
        ' like a value below 1.
        On Error GoTo L0
        ' Any value of 1 or more is accepted, so "0.5" and "abc" both end at the message. CSng
        ' follows the current culture's decimal separator.
        If CSng(Txtpoodracovani.Text) >= 1 Then Exit Sub
L0:
        msgbox1("Chybný údaj. Prestávku po odpracovaní nie je možne nastaviť na menšiu než 1", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        ' Focus goes back to the box so the user must correct the value.
        Txtpoodracovani.Focus()
    End Sub


    Private Sub txtPracUvazok_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPracUvazok.Leave
        ' A disabled field is never validated, so it cannot pull focus back or show the message.
        If txtPracUvazok.Enabled = False Then Exit Sub
        On Error GoTo L0
        If CSng(txtPracUvazok.Text) >= 1 Then Exit Sub
L0:
        ' Label1's caption is used as the field's name in the error text.
        msgbox1("Chybný údaj.  " & Label1.Text & " nie je možne nastaviť na menšiu než 1", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        txtPracUvazok.Focus()
    End Sub


    Private Sub txtPracUvazok_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPracUvazok.TextChanged
        zmena = True
    End Sub


    Private Sub txtPruzPracCas_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPruzPracCas.TextChanged
        Dim Index As Short = txtPruzPracCas.GetIndex(eventSender)
        zmena = True
    End Sub


    ''' <summary>
    ''' Rewrites the text into an "HH:MM" shape after each change and keeps the caret where it was.
    ''' The same routine is used for mebCasOd, PPT, mebInyCasDo, mebInyCasOd and mebPrestavkaDo.
    ''' </summary>
    Private Sub mebCasdo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasDo.TextChanged
        Dim Index As Short = mebCasDo.GetIndex(eventSender)

        zmena = True
        ' The Text assignments below raise TextChanged again. Clearing teraz first makes that
        ' nested call only set zmena, and without it the handler would re-enter itself.
        If teraz Then
            teraz = False
            ' Assigning Text moves the caret, so its position is saved here and restored at the
            ' end.
            Dim MS As Short = mebCasDo(Index).SelectionStart
            Dim Dlzka = InStr(mebCasDo(Index).Text, ":") 'Dĺžka hodín

            ' Padding with spaces keeps Left and Mid working on short texts. Any leftover padding
            ' survives the 5-character cut, so "12:3" becomes "12:3 ".
            mebCasDo(Index).Text = mebCasDo(Index).Text & "      "

            ' With no colon, the first two characters become hours and the next two minutes. For
            ' example "1234" becomes "12:34" and "123" becomes "12:3 ".
            If Dlzka = 0 Then 'Nemá hodiny
                mebCasDo(Index).Text = VB.Left(mebCasDo(Index).Text, 2) & ":" & Mid(mebCasDo(Index).Text, 3, 2)
            Else
                ' A colon away from position 3 is removed and the digits are re-split as 2+2.
                ' Typing 5 after "12" in "12:34" gives "125:34"; the colon is at 4, so x = "125" &
                ' "34" = "12534" and the text becomes "12:53". The last digit is dropped.
                If Dlzka <> 3 Then
                    Dim x = VB.Left(mebCasDo(Index).Text, Dlzka - 1) & Mid(mebCasDo(Index).Text, Dlzka + 1, 2)
                    mebCasDo(Index).Text = VB.Left(x, 2) & ":" & Mid(x, 3, 2)
                End If
            End If
            ' Caps the box at five characters, so a well-placed colon with extra digits such as
            ' "12:345" becomes "12:34".
            mebCasDo(Index).Text = VB.Left(mebCasDo(Index).Text, 5) 'Max 5 značiek
            mebCasDo(Index).SelectionStart = MS 'Pre naspät
            teraz = True
        End If
    End Sub


    ''' <summary>
    ''' Same digit-and-Backspace filter as PPT_KeyPress.
    ''' </summary>
    Private Sub mebCasdo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebCasDo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = mebCasDo.GetIndex(eventSender)
        'Je vstup alfanumerický, s výnimkou BackSpace
        If ((KeyAscii < Asc("0")) Or (KeyAscii > Asc("9"))) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Focus arms the reformatting in the TextChanged handlers by setting the shared teraz flag.
    ''' </summary>
    Private Sub mebCasdo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasDo.Enter
        Dim Index As Short = mebCasDo.GetIndex(eventSender)
        teraz = True
    End Sub


    ''' <summary>
    ''' Hours are read from characters 1-2 and minutes from 4-5, which relies on the colon sitting
    ''' at position 3 as TextChanged arranges. A text that cannot convert to Short, such as "ab:cd",
    ''' jumps to L0 through On Error.
    ''' </summary>
    Private Sub mebCasdo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasDo.Leave
        Dim Index As Short = mebCasDo.GetIndex(eventSender)
        Dim i As Short
        On Error GoTo L0
        i = VB.Left(mebCasDo(Index).Text, 2)
        ' Hours must be 0-23, so "24:00" is rejected.
        If (i < 0) Or (i >= 24) Then GoTo L0
        i = Mid(mebCasDo(Index).Text, 4, 2)
        ' Minutes must be 0-59, so "10:75" is rejected while "07:05" passes.
        If (i < 0) Or (i >= 60) Then GoTo L0
        Exit Sub
L0:
        ' Focus is returned before the message text70 is shown, so the user stays in the bad box.
        mebCasDo(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Same HH:MM reformatting as mebCasdo_TextChanged, guarded by the shared teraz flag.
    ''' </summary>
    Private Sub mebcasod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasOd.TextChanged
        Dim Index As Short = mebCasOd.GetIndex(eventSender)

        zmena = True
        If teraz Then
            teraz = False

            Dim MS As Short = mebCasOd(Index).SelectionStart
            Dim Dlzka = InStr(mebCasOd(Index).Text, ":") 'Dĺžka hodín

            mebCasOd(Index).Text = mebCasOd(Index).Text & "      "

            If Dlzka = 0 Then 'Nemá hodiny
                mebCasOd(Index).Text = VB.Left(mebCasOd(Index).Text, 2) & ":" & Mid(mebCasOd(Index).Text, 3, 2)
            Else
                If Dlzka <> 3 Then
                    Dim x = VB.Left(mebCasOd(Index).Text, Dlzka - 1) & Mid(mebCasOd(Index).Text, Dlzka + 1, 2)
                    mebCasOd(Index).Text = VB.Left(x, 2) & ":" & Mid(x, 3, 2)
                End If
            End If
            mebCasOd(Index).Text = VB.Left(mebCasOd(Index).Text, 5) 'Max 5 značiek
            mebCasOd(Index).SelectionStart = MS 'Pre naspät
            teraz = True
        End If

    End Sub


    ''' <summary>
    ''' Same HH:MM reformatting for the PPT array. PPT_KeyUp additionally moves the caret off the
    ''' colon.
    ''' </summary>
    Private Sub PPT_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PPT.TextChanged
        Dim Index As Short = PPT.GetIndex(eventSender)


        zmena = True
        If teraz Then
            teraz = False


            Dim MS As Short = PPT(Index).SelectionStart
            Dim Dlzka = InStr(PPT(Index).Text, ":") 'Dĺžka hodín


            PPT(Index).Text = PPT(Index).Text & "      "


            If Dlzka = 0 Then 'Nemá hodiny
                PPT(Index).Text = VB.Left(PPT(Index).Text, 2) & ":" & Mid(PPT(Index).Text, 3, 2)
            Else
                If Dlzka <> 3 Then
                    Dim x = VB.Left(PPT(Index).Text, Dlzka - 1) & Mid(PPT(Index).Text, Dlzka + 1, 2)
                    PPT(Index).Text = VB.Left(x, 2) & ":" & Mid(x, 3, 2)
                End If
            End If
            PPT(Index).Text = VB.Left(PPT(Index).Text, 5) 'Max 5 značiek
            PPT(Index).SelectionStart = MS 'Pre naspät
            teraz = True
        End If
    End Sub


    ''' <summary>
    ''' Digit-and-Backspace filter for the start-time boxes.
    ''' </summary>
    Private Sub mebcasod_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebCasOd.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = mebCasOd.GetIndex(eventSender)
        'Je vstup alfanumerický, s výnimkou BackSpace
        If ((KeyAscii < Asc("0")) Or (KeyAscii > Asc("9"))) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Arms reformatting for the start-time boxes.
    ''' </summary>
    Private Sub mebcasod_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasOd.Enter
        Dim Index As Short = mebCasOd.GetIndex(eventSender)
        teraz = True
    End Sub


    ''' <summary>
    ''' Same 0-23 hours and 0-59 minutes check as mebCasdo_Leave, refocusing the start-time box on
    ''' failure.
    ''' </summary>
    Private Sub mebcasod_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasOd.Leave
        Dim Index As Short = mebCasOd.GetIndex(eventSender)
        Dim i As Short
        On Error GoTo L0
        i = VB.Left(mebCasOd(Index).Text, 2)
        If (i < 0) Or (i >= 24) Then GoTo L0
        i = Mid(mebCasOd(Index).Text, 4, 2)
        If (i < 0) Or (i >= 60) Then GoTo L0
        Exit Sub
L0:
        mebCasOd(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Arms reformatting for the PPT boxes.
    ''' </summary>
    Private Sub PPT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PPT.Enter
        Dim Index As Short = PPT.GetIndex(eventSender)
        teraz = True
    End Sub


    ''' <summary>
    ''' Same hour and minute range check for PPT, refocusing the box and showing text70 on failure.
    ''' </summary>
    Private Sub PPT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PPT.Leave
        Dim Index As Short = PPT.GetIndex(eventSender)
        Dim i As Short
        On Error GoTo L0
        i = VB.Left(PPT(Index).Text, 2)
        If (i < 0) Or (i >= 24) Then GoTo L0
        i = Mid(PPT(Index).Text, 4, 2)
        If (i < 0) Or (i >= 60) Then GoTo L0
        Exit Sub
L0:
        PPT(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Same HH:MM reformatting for the other-time end boxes.
    ''' </summary>
    Private Sub mebInyCasDo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebInyCasDo.TextChanged
        Dim Index As Short = mebInyCasDo.GetIndex(eventSender)

        zmena = True
        If teraz Then
            teraz = False
            Dim MS As Short = mebInyCasDo(Index).SelectionStart
            Dim Dlzka = InStr(mebInyCasDo(Index).Text, ":") 'Dĺžka hodín

            mebInyCasDo(Index).Text = mebInyCasDo(Index).Text & "      "

            If Dlzka = 0 Then 'Nemá hodiny
                mebInyCasDo(Index).Text = VB.Left(mebInyCasDo(Index).Text, 2) & ":" & Mid(mebInyCasDo(Index).Text, 3, 2)
            Else
                If Dlzka <> 3 Then
                    Dim x = VB.Left(mebInyCasDo(Index).Text, Dlzka - 1) & Mid(mebInyCasDo(Index).Text, Dlzka + 1, 2)
                    mebInyCasDo(Index).Text = VB.Left(x, 2) & ":" & Mid(x, 3, 2)
                End If
            End If
            mebInyCasDo(Index).Text = VB.Left(mebInyCasDo(Index).Text, 5) 'Max 5 značiek
            mebInyCasDo(Index).SelectionStart = MS 'Pre naspät
            teraz = True
        End If
    End Sub


    ''' <summary>
    ''' Digit-and-Backspace filter for the other-time end boxes.
    ''' </summary>
    Private Sub mebInyCasDo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebInyCasDo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = mebInyCasDo.GetIndex(eventSender)
        'Je vstup alfanumerický, s výnimkou BackSpace
        If ((KeyAscii < Asc("0")) Or (KeyAscii > Asc("9"))) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' CasDo boxes get only the digit-and-Backspace filter here and no HH:MM reformatting or Leave
    ''' check.
    ''' </summary>
    Private Sub CasDo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CasDo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = CasDo.GetIndex(eventSender)
        'Je vstup alfanumerický, s výnimkou BackSpace
        If ((KeyAscii < Asc("0")) Or (KeyAscii > Asc("9"))) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' CasOd boxes likewise get only the digit-and-Backspace filter here.
    ''' </summary>
    Private Sub Casod_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CasOd.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = CasOd.GetIndex(eventSender)
        'Je vstup alfanumerický, s výnimkou BackSpace
        If ((KeyAscii < Asc("0")) Or (KeyAscii > Asc("9"))) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Arms reformatting for the other-time end boxes.
    ''' </summary>
    Private Sub mebInyCasDo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebInyCasDo.Enter
        Dim Index As Short = mebInyCasDo.GetIndex(eventSender)
        teraz = True
    End Sub


    ''' <summary>
    ''' Hour and minute range check for the other-time end boxes.
    ''' </summary>
    Private Sub mebInyCasDo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebInyCasDo.Leave
        Dim Index As Short = mebInyCasDo.GetIndex(eventSender)
        Dim i As Short
        On Error GoTo L0
        i = VB.Left(mebInyCasDo(Index).Text, 2)
        If (i < 0) Or (i >= 24) Then GoTo L0
        i = Mid(mebInyCasDo(Index).Text, 4, 2)
        If (i < 0) Or (i >= 60) Then GoTo L0
        Exit Sub
L0:
        mebInyCasDo(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Same HH:MM reformatting for the other-time start boxes.
    ''' </summary>
    Private Sub mebInyCasOd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebInyCasOd.TextChanged
        Dim Index As Short = mebInyCasOd.GetIndex(eventSender)

        zmena = True
        If teraz Then
            teraz = False
            Dim MS As Short = mebInyCasOd(Index).SelectionStart
            Dim Dlzka = InStr(mebInyCasOd(Index).Text, ":") 'Dĺžka hodín

            mebInyCasOd(Index).Text = mebInyCasOd(Index).Text & "      "

            If Dlzka = 0 Then 'Nemá hodiny
                mebInyCasOd(Index).Text = VB.Left(mebInyCasOd(Index).Text, 2) & ":" & Mid(mebInyCasOd(Index).Text, 3, 2)
            Else
                If Dlzka <> 3 Then
                    Dim x = VB.Left(mebInyCasOd(Index).Text, Dlzka - 1) & Mid(mebInyCasOd(Index).Text, Dlzka + 1, 2)
                    mebInyCasOd(Index).Text = VB.Left(x, 2) & ":" & Mid(x, 3, 2)
                End If
            End If
            mebInyCasOd(Index).Text = VB.Left(mebInyCasOd(Index).Text, 5) 'Max 5 značiek
            mebInyCasOd(Index).SelectionStart = MS 'Pre naspät
            teraz = True
        End If

    End Sub


    ''' <summary>
    ''' Digit-and-Backspace filter for the other-time start boxes.
    ''' </summary>
    Private Sub mebInyCasOd_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebInyCasOd.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = mebInyCasOd.GetIndex(eventSender)
        'Je vstup alfanumerický, s výnimkou BackSpace
        If ((KeyAscii < Asc("0")) Or (KeyAscii > Asc("9"))) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Arms reformatting for the other-time start boxes.
    ''' </summary>
    Private Sub mebInyCasOd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebInyCasOd.Enter
        Dim Index As Short = mebInyCasOd.GetIndex(eventSender)
        teraz = True
    End Sub


    ''' <summary>
    ''' Hour and minute range check for the other-time start boxes.
    ''' </summary>
    Private Sub mebInyCasOd_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebInyCasOd.Leave
        Dim Index As Short = mebInyCasOd.GetIndex(eventSender)
        Dim i As Short
        On Error GoTo L0
        i = VB.Left(mebInyCasOd(Index).Text, 2)
        If (i < 0) Or (i >= 24) Then GoTo L0
        i = Mid(mebInyCasOd(Index).Text, 4, 2)
        If (i < 0) Or (i >= 60) Then GoTo L0
        Exit Sub
L0:
        mebInyCasOd(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Same HH:MM reformatting for the break-end boxes.
    ''' </summary>
    Private Sub mebPrestavkaDo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPrestavkaDo.TextChanged
        Dim Index As Short = mebPrestavkaDo.GetIndex(eventSender)


        zmena = True
        If teraz Then
            teraz = False


            Dim MS As Short = mebPrestavkaDo(Index).SelectionStart
            Dim Dlzka = InStr(mebPrestavkaDo(Index).Text, ":") 'Dĺžka hodín


            mebPrestavkaDo(Index).Text = mebPrestavkaDo(Index).Text & "      "


            If Dlzka = 0 Then 'Nemá hodiny
                mebPrestavkaDo(Index).Text = VB.Left(mebPrestavkaDo(Index).Text, 2) & ":" & Mid(mebPrestavkaDo(Index).Text, 3, 2)
            Else
                If Dlzka <> 3 Then
                    Dim x = VB.Left(mebPrestavkaDo(Index).Text, Dlzka - 1) & Mid(mebPrestavkaDo(Index).Text, Dlzka + 1, 2)
                    mebPrestavkaDo(Index).Text = VB.Left(x, 2) & ":" & Mid(x, 3, 2)
                End If
            End If
            mebPrestavkaDo(Index).Text = VB.Left(mebPrestavkaDo(Index).Text, 5) 'Max 5 značiek
            mebPrestavkaDo(Index).SelectionStart = MS 'Pre naspät
            teraz = True
        End If
    End Sub


    ''' <summary>
    ''' Digit-and-Backspace filter for the break-end boxes.
    ''' </summary>
    Private Sub mebPrestavkaDo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebPrestavkaDo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = mebPrestavkaDo.GetIndex(eventSender)
        'Je vstup alfanumerický, s výnimkou BackSpace
        If ((KeyAscii < Asc("0")) Or (KeyAscii > Asc("9"))) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Arms reformatting for the break-end boxes.
    ''' </summary>
    Private Sub mebPrestavkaDo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPrestavkaDo.Enter
        Dim Index As Short = mebPrestavkaDo.GetIndex(eventSender)
        teraz = True
    End Sub


    ''' <summary>
    ''' Hour and minute range check for the break-end boxes, refocusing the box and showing text70
    ''' on failure.
    ''' </summary>
    Private Sub mebPrestavkaDo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPrestavkaDo.Leave
        Dim Index As Short = mebPrestavkaDo.GetIndex(eventSender)
        Dim i As Short
        On Error GoTo L0
        i = VB.Left(mebPrestavkaDo(Index).Text, 2)
        If (i < 0) Or (i >= 24) Then GoTo L0
        i = Mid(mebPrestavkaDo(Index).Text, 4, 2)
        If (i < 0) Or (i >= 60) Then GoTo L0
        Exit Sub
L0:
        mebPrestavkaDo(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub

End Class
