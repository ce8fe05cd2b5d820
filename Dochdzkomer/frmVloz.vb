' Bulk-inserts attendance records into the Peciatky table for the employees checked in lstPersons.
' It covers the inclusive date range in Text1–Text2, but only on the weekdays ticked in
' chkDniDennyPracCas. The code that GetSmenaInt gives for the combo1 text picks the path: codes
' below 4 become arrival/departure stamp pairs built from the times in text3 and text4 and sent to
' sprav in one batch, and any other code writes one hours row per day through savedata1 using
' pocet1. OK goes through the edt setter, which validates a time box being left before
' Command1_Click reads the fields and calls Prepocitaj. The module-level flag teraz is shared as a
' re-entry guard by the time-box formatters, the search box and the check-all box, and the
' employee list must stay in the same order as the Persons query that Prepocitaj runs again.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmVloz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control that last took focus, as recorded by the edt setter. The setter uses it to know
    ''' which time box is being left, and OKButton_Click compares it with OKButton.
    ''' </summary>
    Dim edt1 As System.Windows.Forms.Control
    ''' <summary>
    ''' Inclusive date range parsed from Text1 and Text2 by Command1_Click. Prepocitaj reads these
    ''' fields, so they must be set before it is called.
    ''' </summary>
    Dim d1, d2 As Date
    Dim volny As Short
    Dim s As Short

    ''' <summary>
    ''' Date part of the largest time2 in Peciatky, refreshed each time the form becomes visible, or
    ''' 1.1.2100 when the table has no rows.
    ''' </summary>
    Dim maxdatum As Date
    ''' <summary>
    ''' Set by any edit of text3 or text4 and cleared when the form is shown.
    ''' </summary>
    Dim zmena As Boolean

    ''' <summary>
    ''' Returns the control's Name, or the word nothing for a null reference, so a focus target can
    ''' be shown as text.
    ''' </summary>
    Public Function iiif(ByRef edet As Control) As String
        If edet Is Nothing Then
            iiif = "nothing"
        Else
            iiif = edet.Name
        End If
    End Function

    Public WriteOnly Property edt() As System.Windows.Forms.Control
        Set(ByVal Value As System.Windows.Forms.Control)
            ' Entering Cancel returns before the time checks, so the dialog can be closed while a
            ' time box holds invalid text.
            If Value Is CancelButton_Renamed Then Exit Property
            ' Leaving text3: the check may put focus back on text3, so the value is replaced by
            ' the control active afterwards. If it refocused, edt1 becomes text3 again,
            ' OKButton_Click no longer sees OKButton, and the save does not run.
            If edt1 Is text3 Then

                text3a_LostFocus()

                Value = Me.ActiveControl

            End If

            ' Same handling for the end-time box; text4a_LostFocus also accepts blank hours.
            If edt1 Is text4 Then
                text4a_LostFocus()
                Value = Me.ActiveControl
            End If

            edt1 = Value

        End Set
    End Property


    ''' <summary>
    ''' Appends one Peciatky row for the person in zaznamy(0). It holds the interval od–do1, the
    ''' type, shift and departure codes, and the date part of od in field 6. Fields 8–41, 59, 61, 62
    ''' and 65 are copied from the VP globals, with 61 repeating VP23 and 62 repeating VP19.
    ''' posledna_zmena runs after Update and before the recordset is closed.
    ''' </summary>
    Private Sub zapis_do_databazy(ByRef od As Date,
                                  ByRef do1 As Date,
                                  ByRef type1 As Byte,
                                  ByRef odchod As Byte,
                                  ByRef smena As Byte,
                                  ByRef oindex As Short)

        Dim peciatky As DAO.Recordset
        peciatky = datadb.OpenRecordset("SELECT * FROM Peciatky ")
        peciatky.MoveLast()
        peciatky.AddNew()
        peciatky.Fields(0).Value = zaznamy(0).pindex
        peciatky.Fields(1).Value = od
        peciatky.Fields(2).Value = do1
        peciatky.Fields(3).Value = type1
        peciatky.Fields(4).Value = smena
        peciatky.Fields(5).Value = odchod
        peciatky.Fields(6).Value = DateValue(od)
        peciatky.Fields(7).Value = oindex
        peciatky.Fields(8).Value = VP8
        peciatky.Fields(9).Value = VP9
        peciatky.Fields(10).Value = VP10
        peciatky.Fields(11).Value = VP11
        peciatky.Fields(12).Value = VP12
        peciatky.Fields(13).Value = VP13
        peciatky.Fields(14).Value = VP14
        peciatky.Fields(15).Value = VP15
        peciatky.Fields(16).Value = VP16
        peciatky.Fields(17).Value = VP17
        peciatky.Fields(18).Value = VP18
        peciatky.Fields(19).Value = VP19
        peciatky.Fields(20).Value = VP20
        peciatky.Fields(21).Value = VP21
        peciatky.Fields(22).Value = VP22
        peciatky.Fields(23).Value = VP23
        peciatky.Fields(24).Value = VP24
        peciatky.Fields(25).Value = VP25
        peciatky.Fields(26).Value = VP26
        peciatky.Fields(27).Value = VP27
        peciatky.Fields(28).Value = VP28
        peciatky.Fields(29).Value = VP29
        peciatky.Fields(30).Value = VP30
        peciatky.Fields(31).Value = VP31
        peciatky.Fields(32).Value = VP32
        peciatky.Fields(33).Value = VP33
        peciatky.Fields(34).Value = VP34
        peciatky.Fields(35).Value = VP35
        peciatky.Fields(36).Value = VP36.Value
        peciatky.Fields(38).Value = VP38
        peciatky.Fields(39).Value = VP39
        peciatky.Fields(40).Value = VP40
        peciatky.Fields(41).Value = VP41
        peciatky.Fields(59).Value = vp56
        peciatky.Fields(60).Value = " "
        peciatky.Fields(61).Value = VP23
        peciatky.Fields(62).Value = VP19
        peciatky.Fields(65).Value = vp_65
        peciatky.Update()
        posledna_zmena()
        peciatky.Close()
    End Sub

    ''' <summary>
    ''' Reads the form, runs the insert and closes the dialog. Any runtime error after the handler
    ''' is set, such as Text1 or Text2 holding no date, jumps to L0. L0 resets the status line and
    ''' cursor and shows frmtext3 while the dialog stays open.
    ''' </summary>
    Private Sub Command1_Click()
        Dim s As Integer
        Dim hval As String
        Dim smena1 As String

        hval = "Prebieha vloženie údajov"

        SetWorkState(hval)

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        On Error GoTo L0

        d1 = (Text1.Text)
        d2 = (Text2.Text)
        ' Joining the start date with the text of text3 or text4 raises an error for unreadable
        ' time text, which also lands in L0.
        Dim hodzac As Date = DateValue(d1 & " " & text3.Text)
        Dim hodkon As Date = DateValue(d1 & " " & text4.Text)

        ' A reversed range is dropped silently: the status line and cursor are restored and
        ' nothing is written or shown.
        If d1 > d2 Then
            hval = ""
            SetWorkState(hval)
            Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If


        ' The code of the combo text decides, inside Prepocitaj, between stamp pairs (below 4) and
        ' hour rows (4 and above).
        s = GetSmenaInt(combo1.Text)
        Prepocitaj(s)

        msgbox1("Údaje vložené", MsgBoxStyle.Information _
                                        + MsgBoxStyle.OkOnly, "")

        Cursor = System.Windows.Forms.Cursors.Default

        ' After closing, the main form's dbgPersons double-click handler is invoked directly with
        ' empty arguments and FileDirty is set.
        Call Me.Close()

        hval = ""
        SetWorkState(hval)
        Dochádzkomer.frmMain.dbgPersons_DblClick(Nothing, New EventArgs)
        FileDirty = True

        Exit Sub
L0:
        hval = ""
        SetWorkState(hval)
        Cursor = System.Windows.Forms.Cursors.Default
        MsgBox1(frmtext3, MsgBoxStyle.OkOnly, "")

    End Sub

    ''' <summary>
    ''' Clears the Locked flag set by Combo1_KeyPress, then enables the inputs the chosen code uses:
    ''' the time boxes for codes 1–3 and pocet1 for codes 4 and above. Code 0 disables all three.
    ''' VisibleChanged also calls this with null arguments to set the initial state.
    ''' </summary>
    Private Sub Combo1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles combo1.Click
        Dim combo1_SelectedIndex As Short
        combo1.Locked = False
        combo1_SelectedIndex = GetSmenaInt(combo1.Text, Nothing)
        If combo1_SelectedIndex = 0 Then
            'all disabled
            pocet1.Enabled = False : text3.Enabled = False : text4.Enabled = False

        ElseIf combo1_SelectedIndex < 4 Then
            'absence
            pocet1.Enabled = False : text3.Enabled = True : text4.Enabled = True
        Else
            'work time
            pocet1.Enabled = True : text3.Enabled = False : text4.Enabled = False
        End If
    End Sub

    Private Sub combo1_DropDown1(ByVal Sender As Object, ByVal e As System.EventArgs) Handles combo1.DropDown
        ' The position passed is the form's Top/Left plus the combo's offsets: 25 units below the
        ' combo's bottom edge and 2 units to the right of its left edge.
        combo1.show_s(25 + Top + combo1.Top + combo1.Height, Left + combo1.Left + 2, Nothing)
    End Sub

    Private Sub Combo1_KeyDown(ByVal Sender As System.Object, _
        ByVal e As UserControl1.KeyDownEventArgs) Handles combo1.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.Shift
        If KeyCode = 13 Or KeyCode = 27 Or _
            (KeyCode >= 35 And KeyCode <= 40) Then
        Else
            KeyCode = 0
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Swallows Enter (13) and keeps the combo locked until Combo1_KeyUp clears it on key release.
    ''' </summary>
    Private Sub Combo1_KeyPress(ByVal Sender As System.Object, _
        ByVal e As UserControl1.KeyPressEventArgs) Handles combo1.KeyPress
        Dim KeyAscii As Short = e.KeyAscii
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        e.KeyAscii = KeyAscii
        combo1.Locked = True
    End Sub

    Private Sub Combo1_KeyUp(ByVal Sender As System.Object, _
        ByVal e As UserControl1.KeyUpEventArgs) Handles combo1.KeyUp
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.Shift

        combo1.Locked = False

    End Sub

    ''' <summary>
    ''' Walks the same Persons query that filled lstPersons, so index1 is the list index of the
    ''' current row, and that item's check state decides whether the person is processed. Codes
    ''' below 4 collect stamp pairs in zaznam and pass them to sprav in one call at the end. Other
    ''' codes write rows at once through savedata1.
    ''' </summary>
    Private Sub Prepocitaj(ByVal combo1_SelectedIndex As Short)
        Dim di As Date
        Dim index1 As Short
        Dim zindex As Short = 0
        ' 101 slots (0 to 100); maxzazn holds the current upper bound and grows by 100.
        Dim zaznam(100) As TPecs

        Dim maxzazn As Short = 100
        Dim peciatky As DAO.Recordset

        ' The selected tree node's Tag, from its eighth character on, is spliced in as the WHERE
        ' condition. The query and ordering must stay identical to ShowZamestnanci.
        peciatky = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 AND " + Mid(TreeView1.SelectedNode.Tag, 8) + " ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If peciatky.EOF Then Exit Sub

        While Not peciatky.EOF

            If lstPersons.GetItemChecked(index1) Then

                ' The change-log globals are filled before frmMain.zapiszmenu is called, once per
                ' checked person.
                zmenavtabulke = "Prepocitane od " & d1 & " do " & d2
                posldatum = ""
                zmenadatum = Now


                SelectedName = peciatky.Fields("name").Value


                frmMain.zapiszmenu()

                di = d1
                ' Inclusive loop: with d1 equal to d2, exactly one day is processed.
                While DateDiff1(DateInterval.Day, di, d2) >= 0

                    ' DatePart with Monday as first day gives 1 for Monday through 7 for Sunday,
                    ' so subtracting 1 picks checkbox 0 for Monday and 6 for Sunday. Unticked
                    ' weekdays are skipped for every code.
                    If chkDniDennyPracCas(DatePart(DateInterval.Weekday, di, FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1) - 1).CheckState = System.Windows.Forms.CheckState.Checked Then

                        ' Selections below 4 write two stamps per chosen day: an arrival of type
                        ' 2*(selection-1) at text3, then a departure of type 1 at text4.
                        If combo1_SelectedIndex < 4 Then
                            zaznam(zindex).pindex = peciatky.Fields(9).Value
                            zaznam(zindex).time = di & " " & text3.Text
                            ' Selection 1 gives type 0, selection 2 gives type 2 and selection 3
                            ' gives type 4.
                            zaznam(zindex).Type = 2 * (combo1_SelectedIndex - 1)
                            zindex = zindex + 1
                            zaznam(zindex).pindex = peciatky.Fields(9).Value
                            zaznam(zindex).time = di & " " & text4.Text
                            ' Overnight interval: with 22:00 in text3 and 06:00 in text4 the
                            ' departure stamp is moved to the next day.
                            If TimeValue(text3.Text) > TimeValue(text4.Text) Then
                                zaznam(zindex).time = DateAdd(DateInterval.Day, 1, zaznam(zindex).time)
                            End If
                            zaznam(zindex).Type = 1
                            zindex = zindex + 1
                            Debug.Print(CStr(zindex))
                            ' zindex rises by 2 per day and so only takes even values, which lets
                            ' it meet the even maxzazn exactly. At 100, slots 0–99 are full and
                            ' the array grows to 0–200 before slot 100 is written.
                            If zindex = maxzazn Then
                                maxzazn = maxzazn + 100
                                ReDim Preserve zaznam(maxzazn)
                            End If
                        Else
                            ' Persons field 9 goes in as the person index and field 12 as
                            ' oddrs_12.
                            savedata1(di, peciatky.Fields(9).Value, peciatky.Fields(12).Value)

                        End If
                    End If

                    di = DateAdd(DateInterval.Day, 1, di)
                End While

            End If
            ' Advanced for every row, checked or not, to stay in step with the lstPersons items.
            index1 = index1 + 1
            peciatky.MoveNext()

        End While
        peciatky.Close()

        ' sprav gets the last used index, not the count. Two persons on three ticked days give 12
        ' records, so 11 is passed. Nothing is sent when no pair was built.
        If zindex >= 1 Then sprav((zindex - 1), zaznam, False, "")
    End Sub

    ''' <summary>
    ''' Adds one type-4 row for a single day and employee. The hours from pocet1 go into the one
    ''' field that matches the absence text chosen in combo1.
    ''' </summary>
    ''' <summary>
    ''' The shift or absence name from the fixed list that GetSmenaInt gives the text; a reason from
    ''' a sub-list becomes the name of its group. Text with no code is returned as it is.
    ''' </summary>
    Private Function smena_nazov_oprava(ByVal GS As String) As String
        Dim k As Short = GetSmenaInt(GS)
        ' Code 5 gives tabodchod(7), 12 gives tabodchod(16), 32 gives tabodchod(17) and 41 gives
        ' tabodchod(20). These names are the Case labels savedata1 matches to choose its hours
        ' field.
        Select Case k
            Case 1 To 3 : smena_nazov_oprava = CStr(k) & tabsmena
            Case 4 To 11 : smena_nazov_oprava = tabodchod(k + 2)
            Case 12 : smena_nazov_oprava = tabodchod(16)
            Case 13, 14 : smena_nazov_oprava = tabodchod(k + 1)
            Case 32 To 34 : smena_nazov_oprava = tabodchod(k - 15)
            Case 41 To 48 : smena_nazov_oprava = tabodchod(k - 21)
            Case 52 : smena_nazov_oprava = tabodchod(35)
            Case 58 : smena_nazov_oprava = tabodchod(37)
            Case Else : smena_nazov_oprava = GS
        End Select
    End Function
    ''' <summary>
    ''' Called by Prepocitaj for codes 4 and above, once per ticked day of each checked person.
    ''' datum supplies both times and the date field, and oddrs_12 is written to field 7.
    ''' </summary>
    Sub savedata1(ByVal datum As Date, ByVal pindex As Short, ByVal oddrs_12 As Short)
        Dim index As Object
        Dim rs3 As DAO.Recordset
        Dim s As Single
        Dim ts As Single
        Dim rs4 As DAO.Recordset = Nothing
        ' s holds the hours as converted by preved_pov; when it is 0 the field-22 correction at
        ' the end is skipped.
        s = preved_pov(pocet1.Text)

        ' Reads that person's rows for the same day ordered by Time1, comparing date parts through
        ' DateValue on both sides.
        rs3 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & pindex & " AND DateValue(date) = DateValue('" & datum & "') ORDER BY Time1")
        If Not (rs3.EOF Or rs3.BOF) Then rs3.MoveFirst()


        rs3.AddNew()
        rs3.Fields(0).Value = pindex
        rs3.Fields(1).Value = datum
        rs3.Fields(2).Value = datum


        rs3.Fields(3).Value = 4

        rs3.Fields(4).Value = GetSmenaInt(combo1.Text)
        rs3.Fields(5).Value = 0
        rs3.Fields(6).Value = datum

        rs3.Fields(7).Value = oddrs_12

        rs3.Fields(8).Value = 0
        rs3.Fields(9).Value = 0
        rs3.Fields(10).Value = 0
        rs3.Fields(11).Value = 0
        rs3.Fields(12).Value = 0
        rs3.Fields(13).Value = 0
        rs3.Fields(14).Value = 0
        rs3.Fields(15).Value = 0
        rs3.Fields(16).Value = 0
        rs3.Fields(17).Value = 0
        rs3.Fields(18).Value = 0
        rs3.Fields(19).Value = 0
        rs3.Fields(20).Value = 0
        rs3.Fields(21).Value = 0
        rs3.Fields(22).Value = 0

        ' At most one branch fires; text matching no label leaves every hour field at zero.
        Select Case smena_nazov_oprava(combo1.Text)
            Case "1" & tabsmena : rs3.Fields(8).Value = preved_pov(s)
            Case "2" & tabsmena : rs3.Fields(9).Value = preved_pov(s)
            Case "3" & tabsmena : rs3.Fields(10).Value = preved_pov(s)
            Case tabodchod(6) : rs3.Fields(11).Value = preved_pov(s)
            Case tabodchod(7) : rs3.Fields(12).Value = preved_pov(s)
            Case tabodchod(8) : rs3.Fields(13).Value = preved_pov(s)
            Case tabodchod(9) : rs3.Fields(14).Value = preved_pov(s)
            Case tabodchod(10) : rs3.Fields(15).Value = preved_pov(s)
            Case tabodchod(11) : rs3.Fields(16).Value = preved_pov(s)
            Case tabodchod(12) : rs3.Fields(17).Value = preved_pov(s)
            Case tabodchod(13)
                rs3.Fields(18).Value = preved_pov(s)
                ' ts starts at 0, so only this branch changes it, to minus the hours. With 8
                ' hours, ts = -8, and if no worked shift exists that day, field 22 of the last row
                ' later becomes 0 - (-8) = 8. For every other choice ts stays 0 and that
                ' correction changes nothing.
                ts = ts - rs3.Fields(18).Value
            Case tabodchod(16) : rs3.Fields(19).Value = preved_pov(s)
            Case tabodchod(14) : rs3.Fields(20).Value = preved_pov(s)
            Case tabodchod(15) : rs3.Fields(21).Value = preved_pov(s)
            Case tabodchod(17) : rs3.Fields(39).Value = preved_pov(s)
            Case tabodchod(18) : rs3.Fields(40).Value = preved_pov(s)
            Case tabodchod(19) : rs3.Fields(41).Value = preved_pov(s)
            Case tabodchod(20) : rs3.Fields(48).Value = preved_pov(s)
            Case tabodchod(21) : rs3.Fields(49).Value = preved_pov(s)
            Case tabodchod(22) : rs3.Fields(50).Value = preved_pov(s)
            Case tabodchod(23) : rs3.Fields(51).Value = preved_pov(s)
            Case tabodchod(24) : rs3.Fields(52).Value = preved_pov(s)
            Case tabodchod(25) : rs3.Fields(53).Value = preved_pov(s)
            Case tabodchod(26) : rs3.Fields(54).Value = preved_pov(s)
            Case tabodchod(27) : rs3.Fields(55).Value = preved_pov(s)
            Case tabodchod(35) : rs3.Fields(59).Value = preved_pov(s)
            Case tabodchod(37) : rs3.Fields(65).Value = preved_pov(s)
        End Select
        rs3.Fields(23).Value = 0
        rs3.Fields(24).Value = 1
        rs3.Fields(25).Value = 0
        rs3.Fields(26).Value = 0
        rs3.Fields(27).Value = 0
        rs3.Fields(28).Value = 0
        rs3.Fields(29).Value = 0
        rs3.Fields(30).Value = 0
        rs3.Fields(31).Value = 0
        rs3.Fields(32).Value = 0
        rs3.Fields(33).Value = 0
        rs3.Fields(34).Value = 0
        rs3.Fields(35).Value = 0
        index = rs3.AbsolutePosition + 1

        ' Field 36 gets the marker text only when propravy(4) is set; otherwise it gets a single
        ' space.
        rs3.Fields(36).Value = IIf(propravy(4), "Prevedená oprava", " ")
        rs3.Fields(57).Value = IIf(0 < 0, DBNull.Value, 0)
        rs3.Fields(58).Value = IIf(0 < 0, DBNull.Value, 0)
        rs3.Fields(60).Value = " "
        rs3.Fields(61).Value = 0
        rs3.Fields(62).Value = 0
        rs3.Fields(63).Value = 0


        rs3.Update()
        posledna_zmena()
        rs4 = rs3.OpenRecordset

        ' rs4 opens on the first row of the same set, so stepping it as many times as rs3's
        ' zero-based AbsolutePosition lands it on the row at that position.
        For index = 1 To rs3.AbsolutePosition
            rs4.MoveNext()
        Next

        ' If a worked shift exists that day (nonzero Hodinyspolu, nonzero type, smena < 4) and
        ' rs4's row has smena 11, field 18 is copied into field 22. Otherwise field 22 of the new
        ' row (added rows stand last) is corrected by ts, but only when hours are nonzero.
        rs3.FindLast("Hodinyspolu<>0 and type<>0 and smena<4")
        If rs3.NoMatch = False And rs4 IsNot Nothing Then

            If rs4.Fields(4).Value = 11 Then
                rs4.Edit()
                rs4.Fields(22).Value = rs4.Fields(18).Value
                rs4.Update()
                posledna_zmena()
            End If
        Else
            If s <> 0 Then
                rs3.MoveLast()
                rs3.Edit()
                rs3.Fields(22).Value = rs3.Fields(22).Value - ts
                rs3.Update()
                posledna_zmena()
            End If
        End If
        rs3.Close()
    End Sub


    ''' <summary>
    ''' Counts back from the last row of the query. The last row counts as 1, plus each directly
    ''' preceding row whose field 4 is 6. Counting stops at the first other value, at the first row,
    ''' or at dokolko. With field 4 values 2, 6, 6 and then the last row, the result is 3. With
    ''' dokolko 2 it is 2, and with dokolko 0 or less it is 0.
    ''' </summary>
    Function zisti_kolkaty(ByRef sql As String, ByRef dokolko As Short) As Short
        Dim rs3 As DAO.Recordset

        rs3 = datadb.OpenRecordset(sql)
        rs3.MoveLast()
        zisti_kolkaty = 0
        While Not rs3.EOF And Not rs3.BOF And zisti_kolkaty < dokolko
            zisti_kolkaty = zisti_kolkaty + 1
            rs3.MovePrevious()
            If rs3.EOF = False And rs3.BOF = False Then
                If rs3.Fields(4).Value <> 6 Then
                    Exit While
                End If
            End If
        End While
        rs3.Close()
        rs3 = Nothing
    End Function


    Private Sub Command2_Click()

        Call Me.Close()

    End Sub

    ''' <summary>
    ''' Routing Cancel through edt first makes the setter return at once, so no time check can pull
    ''' focus back before the close.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        edt = Me.ActiveControl
        Command2_Click()
    End Sub

    Private Sub Combo1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        edt = Me.ActiveControl
    End Sub

    ''' <summary>
    ''' Saves only when edt1 ends up as OKButton; if a time check moved focus back to text3 or
    ''' text4, the click does nothing.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        edt = Me.ActiveControl
        If (edt1 Is Me.OKButton) Then
            Command1_Click()
        End If
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        edt = Me.ActiveControl
    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        edt = Me.ActiveControl
    End Sub

    ''' <summary>
    ''' Incremental search: selects the first item whose text starts with the search text, ignoring
    ''' case, and counts the matches. With exactly one match the box is completed to the full item
    ''' text. For items Abc, Abd and Xyz, typing a selects Abc with two matches and no completion,
    ''' while typing x selects Xyz and replaces the box text with Xyz.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
        Dim index As Short
        Dim k As Short
        Dim vybrane As Short

        If teraz = False Then Exit Sub

        ' Clearing teraz keeps the completion below, which assigns txtSearch.Text again, from
        ' re-entering this handler.
        teraz = False
        lstPersons.SelectedIndex = -1
        For index = 0 To lstPersons.Items.Count - 1
            If UCase(Strings.Left(VB6.GetItemString(lstPersons, index), Len(txtSearch.Text))) = UCase(txtSearch.Text) Then
                If lstPersons.SelectedIndex = -1 Then lstPersons.SelectedIndex = index
                vybrane = vybrane + 1
            End If
        Next


        ' With no match the first item is selected, since k keeps its default of 0.
        If lstPersons.SelectedIndex = -1 And lstPersons.Items.Count > 0 Then lstPersons.SelectedIndex = k


        If vybrane = 1 Then
            txtSearch.Text = VB6.GetItemString(lstPersons, lstPersons.SelectedIndex)
        End If
        teraz = True

    End Sub

    ''' <summary>
    ''' Sets every item's check to match chkVsetci, with teraz cleared during the loop, then
    ''' restores the selection saved in k.
    ''' </summary>
    Private Sub chkVsetci_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVsetci.CheckStateChanged
        Dim index As Short
        Dim k As Short

        edt = Me.ActiveControl
        k = lstPersons.SelectedIndex

        teraz = False

        For index = 0 To lstPersons.Items.Count - 1
            lstPersons.SetItemChecked(index, IIf(chkVsetci.CheckState = System.Windows.Forms.CheckState.Checked, True, False))

            lstPersons.SelectedIndex = -1
        Next index

        teraz = True
        lstPersons.SelectedIndex = k
    End Sub


    ''' <summary>
    ''' Fills TreeView1 through the main form, then loads the employees of the selected node.
    ''' </summary>
    Sub ShowSkupiny()

        frmMain.ShowGroups(TreeView1, Nothing, Nothing, Nothing)
        TreeView1_AfterSelect(TreeView1, Nothing)

    End Sub

    Sub ShowZamestnanci()
        Dim peciatky As DAO.Recordset

        lstPersons.Items.Clear()
        ' The list keeps field 0 of each row in query order, and Prepocitaj relies on that order
        ' to match list indexes to rows.
        peciatky = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 AND " + Mid(TreeView1.SelectedNode.Tag, 8) + " ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If peciatky.EOF Then Exit Sub

        While Not peciatky.EOF

            lstPersons.Items.Add(peciatky.Fields(0).Value)
            peciatky.MoveNext()
        End While
        peciatky.Close()
    End Sub

    Private Sub lstPersons_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstPersons.SelectedIndexChanged
        edt = Me.ActiveControl
    End Sub

    Private Sub frmVloz_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Call combo1.nastav_dlzku(450)
    End Sub

    ''' <summary>
    ''' Reformats the box to HH:MM after every change. teraz guards against the re-entry caused by
    ''' assigning Text here, and the caret is restored because the assignment moves it. For example,
    ''' 0830 becomes 08:30, while 8:30 has its colon at position 2, so it is joined to 830 and
    ''' rebuilt as 83:0, which text3a_LostFocus then rejects.
    ''' </summary>
    Private Sub text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text3.TextChanged
        Dim hvs As Object
        Dim pozicia As Short
        zmena = True

        If Not teraz Then Exit Sub

        teraz = False
        pozicia = text3.SelectionStart

        hvs = InStr(text3.Text, ":")

        ' Padding gives the rebuilt text enough characters for the fixed Left/Mid slices; the
        ' final cut trims it back to five characters, so 08 becomes "08:" followed by two spaces.
        text3.Text = text3.Text & "      "

        If hvs = 0 Then
            text3.Text = Strings.Left(text3.Text, 2) & ":" & Mid(text3.Text, 3, 2)
        ElseIf hvs <> 3 Then
            Dim vysl1 As String = Strings.Left(text3.Text, hvs - 1) & Mid(text3.Text, hvs + 1, 2)
            text3.Text = Strings.Left(vysl1, 2) & ":" & Mid(vysl1, 3, 2)
        End If

        text3.Text = Strings.Left(text3.Text, 5)
        text3.SelectionStart = pozicia

        teraz = True

    End Sub

    ''' <summary>
    ''' Only digits and Backspace get through; the colon cannot be typed and is inserted by
    ''' text3_TextChanged.
    ''' </summary>
    Private Sub text3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles text3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If ((KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii <> 8)) Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub text3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text3.Enter
        edt = Me.ActiveControl
        teraz = True
    End Sub

    ''' <summary>
    ''' The text is valid when the first two characters are hours 0–23 and characters 4–5 are
    ''' minutes 0–59. Text that does not convert to a number raises an error and is handled like an
    ''' out-of-range value. The message appears only if focus has already left text3, and focus is
    ''' put back in either case.
    ''' </summary>
    Private Sub text3a_LostFocus()
        Dim h As Short
        Dim m As Short
        On Error GoTo L0
        h = Strings.Left(text3.Text, 2)
        If h < 0 Or h >= 24 Then GoTo L0
        m = Mid(text3.Text, 4, 2)
        If m < 0 Or m >= 60 Then GoTo L0
        Exit Sub
L0:
        If Me.ActiveControl Is text3 = False Then MsgBox1(text70, MsgBoxStyle.OkOnly)
        text3.Focus()
    End Sub

    ''' <summary>
    ''' Same HH:MM formatting and re-entry guard as text3_TextChanged.
    ''' </summary>
    Private Sub text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text4.TextChanged
        Dim hvs As Object
        Dim pozicia As Short
        zmena = True

        If Not teraz Then Exit Sub
        teraz = False
        pozicia = text4.SelectionStart

        hvs = InStr(text4.Text, ":")
        text4.Text = text4.Text & "      "

        If hvs = 0 Then
            text4.Text = Strings.Left(text4.Text, 2) & ":" & Mid(text4.Text, 3, 2)
        ElseIf hvs <> 3 Then
            Dim vysl2 As String = Strings.Left(text4.Text, hvs - 1) & Mid(text4.Text, hvs + 1, 2)
            text4.Text = Strings.Left(vysl2, 2) & ":" & Mid(vysl2, 3, 2)
        End If


        text4.Text = Strings.Left(text4.Text, 5)
        text4.SelectionStart = pozicia
        teraz = True

    End Sub

    Private Sub text4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles text4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ((KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii <> 8)) Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text4.Enter
        edt = Me.ActiveControl
        teraz = True
    End Sub

    Private Sub text4a_LostFocus()
        Dim h As Short
        Dim m As Short
        On Error GoTo L1
        ' Unlike the start box, blank hours count as valid, so the end time may stay empty.
        If Trim(Strings.Left(text4.Text, 2)) = "" Then Exit Sub
        h = Strings.Left(text4.Text, 2)
        If h < 0 Or h >= 24 Then GoTo L1
        m = Mid(text4.Text, 4, 2)
        If m < 0 Or m >= 60 Then GoTo L1
        Exit Sub
L1:
        If Me.ActiveControl Is text4 = False Then MsgBox1(text70, MsgBoxStyle.OkOnly)
        text4.Focus()
    End Sub


    ''' <summary>
    ''' When the caret stops just before the colon it is moved across it: Left arrow puts it at 1,
    ''' any other key at 3, so typing continues into the minutes.
    ''' </summary>
    Private Sub text4_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles text4.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If text4.SelectionStart = 2 Then
            If KeyCode = System.Windows.Forms.Keys.Left And Not KeyCode = 8 Then
                text4.SelectionStart = 1
            Else
                text4.SelectionStart = 3
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same colon skipping as text4_KeyUp.
    ''' </summary>
    Private Sub text3_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles text3.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If text3.SelectionStart = 2 Then
            If KeyCode = System.Windows.Forms.Keys.Left And Not KeyCode = 8 Then
                text3.SelectionStart = 1
            Else
                text3.SelectionStart = 3
            End If
        End If

    End Sub


    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ShowZamestnanci()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds the dialog each time it becomes visible. It fills the combo entries in a fixed
    ''' order (three shifts, then the tabodchod names), sets the translated captions and the default
    ''' selection, computes maxdatum, and loads the group tree and employee list.
    ''' </summary>
    Private Sub frmVloz_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i As Short
        Dim rs As DAO.Recordset

        If Not Visible Then Exit Sub

        combo1.clear()

        For i = 1 To 3
            combo1.Additem(CStr(i) & tabsmena, Nothing)
        Next i
        combo1.Additem(tabodchod(6), Nothing)
        combo1.Additem(tabodchod(7), Nothing)
        combo1.Additem(tabodchod(8), Nothing)
        combo1.Additem(tabodchod(19), Nothing)
        combo1.Additem(tabodchod(27), Nothing)
        combo1.Additem(tabodchod(9), Nothing)
        combo1.Additem(tabodchod(10), Nothing)
        ' The second Additem argument is passed only when the first entry of the matching
        ' typodchodov array has pocet of 0 or more; otherwise Nothing is passed.
        If typodchodovPV(0).pocet >= 0 Then
            combo1.Additem(tabodchod(14), 1)
        Else
            combo1.Additem(tabodchod(14), Nothing)
        End If

        If typodchodovNPV(0).pocet >= 0 Then
            combo1.Additem(tabodchod(11), 2)
        Else
            combo1.Additem(tabodchod(11), Nothing)
        End If
        combo1.Additem(tabodchod(12), Nothing)


        If typodchodovPracovne(0).pocet >= 0 Then
            combo1.Additem(tabodchod(37), 5)
        Else
            combo1.Additem(tabodchod(37), Nothing)
        End If

        If typodchodovSC(0).pocet >= 0 Then
            combo1.Additem(tabodchod(13), 3)
        Else
            combo1.Additem(tabodchod(13), Nothing)
        End If


        combo1.Additem(tabodchod(17), Nothing)
        combo1.Additem(tabodchod(20), Nothing)
        combo1.Additem(tabodchod(21), Nothing)
        combo1.Additem(tabodchod(22), Nothing)
        combo1.Additem(tabodchod(23), Nothing)
        combo1.Additem(tabodchod(24), Nothing)
        combo1.Additem(tabodchod(25), Nothing)
        combo1.Additem(tabodchod(26), Nothing)
        combo1.Additem(tabodchod(35), Nothing)
        combo1.Additem(tabodchod(18), Nothing)
        combo1.Additem(tabodchod(5), Nothing)

        fraPersons.Text = previewframecapt
        Label3.Text = previewvyhl
        chkVsetci.Text = nastavvsetci
        OKButton.Text = novyzamok
        CancelButton_Renamed.Text = novyzamzrus

        Label2(0).Text = frmpreplabel2_0
        Label2(1).Text = frmpreplabel2_1

        prepis_jazyk(Text, frmvloz_caption)
        prepis_jazyk(Label4.Text, frmVloz_Label4)
        prepis_jazyk(Label5.Text, frmVloz_Label5)
        prepis_jazyk(Label6.Text, frmVloz_Label6)
        prepis_jazyk(Label7.Text, frmVloz_Label7)
        prepis_jazyk(Label8.Text, frmVloz_Label8)

        ' Checkbox i is the one Prepocitaj reads for weekday i, counted from Monday as 0.
        For i = 0 To 6
            chkDniDennyPracCas(i).Text = nastavdni(i)
        Next
        combo1.Text = "1" + tabsmena

        ' time2 is sorted ascending, so the last row carries the largest value.
        rs = datadb.OpenRecordset("select time2 from peciatky order by time2")
        If rs.EOF Then
            maxdatum = "1.1.2100"
        Else
            rs.MoveLast()
            maxdatum = DateValue(rs.Fields(0).Value)
            rs.Close()
            rs = Nothing
        End If

        ' Turns on the teraz-guarded handlers and clears zmena only once the form is filled.
        teraz = True
        zmena = False


        ' ShowSkupiny already reloads the employee list; the AfterSelect call that follows reloads
        ' it once more.
        Call ShowSkupiny()
        Call TreeView1_AfterSelect(TreeView1, Nothing)

        ' Applies the enabled states for the default first-shift selection.
        Call Combo1_Click(Nothing, Nothing)

    End Sub

    Private Sub _chkDniDennyPracCas_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkDniDennyPracCas_0.CheckedChanged

    End Sub

    Private Sub Pocet1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
