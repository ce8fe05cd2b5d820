' Writes the work-time settings entered on this form into the Settings table, once for each person
' checked in lstPersons. SaveData first validates the numeric and date inputs and stops with a
' message at the first bad one. It then asks for confirmation once and sets FileDirty. For each
' checked person it looks up the person's key in Persons and chooses a Settings row according to
' the selected Option1 mode (0: an existing row picked by Combo3 and Combo2; 1: a new period from
' mebZmenyOd; 2: a From–To range). It then copies in only the field groups whose chkMenit box is
' checked. Each DAO Update is followed by posledna_zmena, and runtime errors inside the loop go to
' ErrH.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Class frmNastav
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works entirely through DAO recordsets on datadb and returns nothing. Problems are reported
    ''' only through msgbox1, and most early exits clear the work state and restore the default
    ''' cursor before returning.
    ''' </summary>
    Public Sub SaveData()
        Dim otvoreny_posledny_zaznam As Boolean = False
        Dim i, p_in, Ii, p_subor As Short
        Dim Db As DAO.Recordset
        Dim qdOsoba As DAO.QueryDef
        ' Late-bound snapshot of the newest Settings row dated on or before the Combo3 date. In
        ' mode 1 it supplies fields 2 onward for the row that starts the new period.
        Dim Cas2 As Object
        ' Buffer for the Settings row being split in mode 2, so its original end date and values
        ' survive after the row is edited or deleted. With 201 slots, a row with more fields would
        ' overflow it.
        Dim zaznam() As Object
        Dim p_count As Short
        SetWorkState("Prebieha uloženie nastavenia")
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ReDim zaznam(200)
        ' Each check in this chain shows a message, focuses the offending control and restores the
        ' UI state. Only the first failing check is reported. Text6_1(0) and Text6_1(1) are
        ' checked only while they are enabled.
        If Text6_1(0).Enabled And Not IsNumeric(Text6_1(0).Text) Then
            msgbox1("Chybné číslo", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Text6_1(0).Focus()
            SetWorkState("")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        ElseIf Text6_1(1).Enabled And Not IsNumeric(Text6_1(1).Text) Then
            msgbox1("Chybné číslo", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Text6_1(1).Focus()
            SetWorkState("")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        ElseIf Not IsNumeric(Text9.Text) Then
            msgbox1("Chybné číslo", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Text9.Focus()
            SetWorkState("")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        ElseIf Not IsNumeric(Text10.Text) Then
            msgbox1("Chybné číslo", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Text10.Focus()
            SetWorkState("")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        ElseIf optDennyPracCas.Checked And Val(Text6_1(0).Text) <> 0 And (Val(Text9.Text) <> 0 Or Val(Text10.Text)) Then
            msgbox1("Súčastne nemúže byť vyplnené Tolerancia prichodu a Nutný nástup pred alebo po práci", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Text6_1(0).Focus()
            SetWorkState("")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        ElseIf optTyzdeniPracCas.Checked And Val(Text6_1(1).Text) <> 0 And (Val(Text9.Text) <> 0 Or Val(Text10.Text)) Then
            msgbox1("Súčastne nemúže byť vyplnené Tolerancia prichodu a Nutný nástup pred alebo po práci", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Text6_1(1).Focus()
            SetWorkState("")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Range mode allows either date to be blank. When both are given, the To date may not be
        ' earlier than the From date, so a To date one day before From is rejected with Text7
        ' focused.
        If Option1(2).Checked Then
            If Len(Trim(Text6.Text)) > 0 AndAlso Not IsDate(Text6.Text) Then
                msgbox1("Chybný dátum", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                Text6.Focus()
                SetWorkState("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            ElseIf Len(Trim(Text7.Text)) > 0 AndAlso Not IsDate(Text7.Text) Then
                msgbox1("Chybný dátum", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                Text7.Focus()
                SetWorkState("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            ElseIf Len(Trim(Text6.Text)) > 0 And Len(Trim(Text7.Text)) > 0 Then
                If DateValue(Text7.Text) < DateValue(Text6.Text) Then
                    msgbox1("Musí platiť,že " & Text6.Text & "<=" & Text7.Text, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                    Text7.Focus()
                    SetWorkState("")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End If
        End If

        ' Counts the checked persons for the no-change test below.
        p_count = 0
        For i = 0 To lstPersons.Items.Count() - 1
            If lstPersons.GetItemChecked(i) Then p_count = p_count + 1
        Next
        ' Nothing is saved when zmena is False and at most one person is checked. Unedited
        ' settings are written only when they are being copied to two or more persons.
        If Not zmena And p_count <= 1 Then
            SetWorkState("")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' The confirmation is asked only once, at the first checked person, because of the Exit
        ' For. Its wording depends on the mode: text72 plus the change date, text72 plus the
        ' range, or text73 plus the Combo2 text. Answering No leaves the database untouched.
        For i = 0 To lstPersons.Items.Count() - 1
            If lstPersons.GetItemChecked(i) Then
                If msgbox1(IIf(Option1(1).Checked, text72 & VB6.Format(mebZmenyOd.Text, "d.m.yyyy"), IIf(Option1(2).Checked, text72 & " " & VB6.Format(Text6.Text, "d.m.yyyy") & " - " & VB6.Format(Text7.Text, "d.m.yyyy"), text73 & Combo2.Text)), MsgBoxStyle.ApplicationModal + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nastavenia", Nothing, Nothing) = MsgBoxResult.No Then
                    SetWorkState("")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                Exit For
            End If
        Next
        ' FileDirty is set before any write, so it stays set even if the loop later fails at ErrH.
        FileDirty = True

        For p_in = 0 To lstPersons.Items.Count() - 1
            ' Re-arming the handler on each pass sends any runtime error in the per-person work to
            ' ErrH. That abandons the remaining persons but keeps the rows already written for
            ' earlier ones.
            On Error GoTo ErrH
            If lstPersons.GetItemChecked(p_in) Then
                ' The name is passed as a query parameter rather than spliced into the SQL. Which
                ' PIndex range of Persons is searched depends on mnuDBase(3) together with
                ' otvoreny_posledny_zaznam.
                If frmMain.mnuDBase(3).Checked And otvoreny_posledny_zaznam Then
                    qdOsoba = datadb.CreateQueryDef("", "PARAMETERS pMeno Text ( 255 ); SELECT * FROM Persons WHERE Name = [pMeno] AND PIndex >=5000 ORDER BY Name1")
                Else
                    qdOsoba = datadb.CreateQueryDef("", "PARAMETERS pMeno Text ( 255 ); SELECT * FROM Persons WHERE Name = [pMeno] AND PIndex < 5000 ORDER BY Name1")
                End If
                qdOsoba.Parameters("pMeno").Value = VB6.GetItemString(lstPersons, p_in)
                Db = qdOsoba.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)

                ' Field 9 of the first matching Persons row is the key used as Settings.PIndex. If
                ' no person matches, reading the field raises an error that lands in ErrH.
                p_subor = Db.Fields(9).Value
                Db.Close()
                Db = Nothing
                ' Rows ordered by Time1, time2 up to the Combo3 date. MoveLast leaves Cas2 on the
                ' latest of them, and on an empty result it stays at EOF so no values are copied
                ' later.
                Cas2 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & CStr(p_subor) & " AND DateValue(Time1) <= DateValue('" & DateValue(Combo3.Text) & "') ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If Not Cas2.EOF Then Cas2.MoveLast()
                If Option1(1).Checked Then
                    ' In mode 1 the change date must not precede the start of the person's newest
                    ' period. If the newest row starts later than mebZmenyOd, text71 is shown and
                    ' the whole save stops.
                    Db = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & CStr(p_subor) & " ORDER BY Time1,time2")
                    Db.MoveLast()
                    If DateValue(mebZmenyOd.Text) < Db.Fields(0).Value Then
                        msgbox1(text71, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Nastavenia", Nothing, Nothing)
                        Db.Close()
                        Cas2.Close()
                        SetWorkState("")
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                End If

                If Option1(0).Checked Then
                    ' Mode 0 selects rows that start on the Combo3 date. For each Combo2 entry
                    ' before the selected one whose text begins with the current row's start date,
                    ' the cursor advances one row. With SelectedIndex 2 and two earlier matching
                    ' entries, Db ends on the third row.
                    Db = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & CStr(p_subor) & " AND DateValue(Time1) = DateValue('" & DateValue(Combo3.Text) & "') ORDER BY Time1,time2")
                    If Db.NoMatch Then Exit Sub
                    Db.MoveFirst()
                    For Ii = 0 To Combo2.SelectedIndex - 1
                        If VB.Left(VB6.GetItemString(Combo2, Ii), Len(CStr(Db.Fields(0).Value))) = CStr(Db.Fields(0).Value) Then Db.MoveNext()
                    Next
                End If

                If Option1(2).Checked Then
                    Db = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & CStr(p_subor) & " Order by time1,time2")
                    If Not Db.EOF Then
                        ' Skips rows whose start and end both lie on or before the From date. It
                        ' stops at the first row that extends past From, which is the row the new
                        ' range cuts into.
                        If Len(Trim(Text6.Text)) > 0 Then
                            Do While DateValue(Db.Fields(0).Value) <= DateValue(Text6.Text) And DateValue(Db.Fields(1).Value) <= DateValue(Text6.Text)
                                Db.MoveNext()
                            Loop
                        End If

                        ' Snapshot of the row before it is changed. zaznam(1) keeps its original
                        ' end date and zaznam(2..) its settings.
                        For i = 0 To Db.Fields.Count - 1
                            zaznam(i) = Db.Fields(i).Value
                        Next

                        ' With a From date, the cut row is shortened to end at From. Without one,
                        ' the row is rewritten to run from 1.1.1900 to the To date, or to 1.1.2999
                        ' when To is blank.
                        Db.Edit()
                        If Len(Trim(Text6.Text)) > 0 Then
                            Db.Fields(1).Value = Text6.Text
                        Else
                            Db.Fields(0).Value = "1.1.1900"
                            Db.Fields(1).Value = IIf(Len(Trim(Text7.Text)) > 0, Text7.Text, "1.1.2999")
                        End If
                        Db.Update()
                        posledna_zmena()

                        ' The new range ends inside the original row, so a tail row from To to the
                        ' original end is added with the original settings. When From is blank,
                        ' the rewritten row is deleted first because the new range replaces it
                        ' completely.
                        If Len(Trim(Text7.Text)) <> 0 AndAlso DateValue(Text7.Text) < zaznam(1) Then
                            If Len(Trim(Text6.Text)) = 0 Then Db.Delete()
                            Db.AddNew()
                            Db.Fields(0).Value = Text7.Text
                            Db.Fields(1).Value = zaznam(1)
                            For i = 2 To Db.Fields.Count - 1
                                Db.Fields(i).Value = zaznam(i)
                            Next
                            Db.Update()
                            posledna_zmena()
                        Else
                            ' Otherwise, rows covered by the range are deleted. With From given,
                            ' deletion starts after the shortened row; without it, deletion starts
                            ' at the rewritten row itself. It stops at the first row reaching past
                            ' To, or runs to the end when To is blank.
                            If Len(Trim(Text6.Text)) > 0 Then Db.MoveNext()
                            Do While Not Db.EOF
                                If Len(Trim(Text7.Text)) Then
                                    If Not (DateValue(Db.Fields(0).Value) <= DateValue(Text7.Text) And DateValue(Db.Fields(1).Value) <= DateValue(Text7.Text)) Then Exit Do
                                End If
                                Db.Delete()
                                Db.MoveNext()
                            Loop
                            ' The first row surviving after the range is moved to start at the To
                            ' date, or at 1.1.2999 when To is blank.
                            If Not Db.EOF Then
                                Db.Edit()
                                Db.Fields(0).Value = IIf(Len(Trim(Text7.Text)) > 0, Text7.Text, "1.1.2999")
                                Db.Update()
                                posledna_zmena()
                            End If
                        End If

                        ' Adds the row for the range itself, seeded with the original settings
                        ' from zaznam. The groups selected by chkMenit overwrite those values
                        ' further down.
                        If Not (Db.BOF And Db.EOF) Then Db.MoveLast()
                        Db.AddNew()
                        Db.Fields(0).Value = IIf(Len(Trim(Text6.Text)) > 0, Text6.Text, "1.1.1900")
                        Db.Fields(1).Value = IIf(Len(Trim(Text7.Text)) > 0, Text7.Text, "1.1.2999")
                        For i = 2 To Db.Fields.Count - 1
                            Db.Fields(i).Value = zaznam(i)
                        Next
                        Db.Update()
                        posledna_zmena()

                        ' After AddNew and Update, DAO does not leave the cursor on the new
                        ' record. The new row is therefore found again by its exact start and end
                        ' dates so that the shared Edit below applies to it. If no row matches,
                        ' the loop runs past EOF and errors into ErrH.
                        Db.MoveFirst()
                        Do While DateValue(Db.Fields(0).Value) <> DateValue(IIf(Len(Trim(Text6.Text)) > 0, Text6.Text, "1.1.1900")) Or DateValue(Db.Fields(1).Value) <> DateValue(IIf(Len(Trim(Text7.Text)) > 0, Text7.Text, "1.1.2999"))
                            Db.MoveNext()
                        Loop
                    End If
                End If

                ' One Edit is shared by all modes. It is committed by the Update at the end of the
                ' pass, or by the Update inside the mode 1 split.
                Db.Edit()
                ' If the newest row already starts on the change date, it is edited in place.
                ' Otherwise it is closed at the change date and a new row is added from that date
                ' to 1.1.2999, carrying Cas2's values from field 2 onward. That AddNew stays open
                ' for the field copies below.
                If Option1(1).Checked Then
                    If Db.Fields(0).Value = DateValue(mebZmenyOd.Text) Then
                        If pomi Then
                            ' text74 holds a % placeholder. The text before it, the formatted
                            ' change date and the text after it are joined to build the prompt.
                            If msgbox1(VB.Left(text74, InStr(text74, "%") - 1) & VB6.Format(mebZmenyOd.Text, "d.m.yyyy") & Mid(text74, InStr(text74, "%") + 1, Len(text74)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "", Nothing, Nothing) = MsgBoxResult.No Then
                                Db.CancelUpdate()
                                posledna_zmena()
                                SetWorkState("")
                                Me.Cursor = System.Windows.Forms.Cursors.Default
                                Db.Close()
                                Cas2.Close()
                                Exit Sub
                            End If
                        End If
                        ' Clearing pomi means later persons in the same save are not asked this
                        ' question again.
                        pomi = False
                    Else
                        Db.Fields(1).Value = DateValue(mebZmenyOd.Text)
                        Db.Update()
                        posledna_zmena()

                        Db.AddNew()
                        Db.Fields(0).Value = DateValue(mebZmenyOd.Text)
                        Db.Fields(1).Value = "1.1.2999"
                        If Not Cas2.EOF Then
                            For i = 2 To Db.Fields.Count - 1
                                Db.Fields(i).Value = Cas2(i)
                            Next
                        End If
                    End If
                End If

                ' In mode 0 the same one-time confirmation, built from text75 with Combo2's text
                ' in place of %, is asked when the selected row starts on the Combo3 date.
                If Option1(0).Checked Then
                    If Db.Fields(0).Value = DateValue(Combo3.Text) Then
                        If pomi Then
                            If msgbox1(VB.Left(text75, InStr(text75, "%") - 1) & Combo2.Text & Mid(text75, InStr(text75, "%") + 1, Len(text75)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "", Nothing, Nothing) = MsgBoxResult.No Then
                                Db.CancelUpdate()
                                posledna_zmena()
                                Db.Close()
                                Cas2.Close()
                                SetWorkState("")
                                Me.Cursor = System.Windows.Forms.Cursors.Default
                                Exit Sub
                            End If
                        End If
                        pomi = False
                    End If
                End If

                Cas2.Close()
                Cas2 = Nothing
                ' From here, each chkMenit(n) box gates one group of fields. Only groups whose box
                ' is checked overwrite the row's existing or copied values. Fields 4, 6, 21, 44,
                ' 45 and 49 are written on every pass.
                If chkMenit(4).CheckState = CheckState.Checked Then Db.Fields(2).Value = txtPracUvazok.Text
                If chkMenit(3).CheckState = CheckState.Checked Then Db.Fields(3).Value = txtPlatenaPrestavka.Text
                If chkMenit(3).CheckState = CheckState.Checked Then Db.Fields(59).Value = Txtpoodracovani.Text
                If chkMenit(3).CheckState = CheckState.Checked Then Db.Fields(60).Value = txtneplatprest.Text
                If chkMenit(4).CheckState = CheckState.Checked Then Db.Fields(65).Value = txtdpoodpr.Text
                Db.Fields(4).Value = False
                If chkMenit(5).CheckState = CheckState.Checked Then Db.Fields(5).Value = chkPovolenyNadcas.CheckState
                Db.Fields(6).Value = True
                ' Daily mode stores the index of the checked optSmena(0..2) box. The other mode
                ' maps optSmena(3..5) to 2..0, so optSmena(3) stores 2 and optSmena(5) stores 0.
                If chkMenit(2).CheckState = CheckState.Checked And optDennyPracCas.Checked Then
                    For i = 0 To 2
                        If optSmena(i).Checked Then Db.Fields(7).Value = i
                    Next
                End If

                If chkMenit(2).CheckState = CheckState.Checked And optInyPracCas.Checked Then
                    For i = 3 To 5
                        If optSmena(i).Checked Then Db.Fields(7).Value = 5 - i
                    Next
                End If

                For i = 0 To 2
                    If chkMenit(2).CheckState = CheckState.Checked And optDennyPracCas.Checked Then
                        Db.Fields(8 + i).Value = VB6.Format(mebCasOd(i).Text, "hh:nn")
                        Db.Fields(11 + i).Value = VB6.Format(mebCasDo(i).Text, "hh:nn")
                    End If

                    If chkMenit(3).CheckState = CheckState.Checked Then
                        Db.Fields(15 + i).Value = VB6.Format(mebPrestavkaOd(i).Text, "hh:nn")
                        Db.Fields(18 + i).Value = VB6.Format(mebPrestavkaDo(i).Text, "hh:nn")
                    End If

                    ' In the other mode, the mebIny times overwrite fields 8–13 that may have been
                    ' filled by the daily branch above.
                    If optInyPracCas.Checked Then
                        If chkMenit(2).CheckState = CheckState.Checked And optInyPracCas.Checked Then
                            Db.Fields(8 + i).Value = VB6.Format(mebInyCasOd(i).Text, "hh:nn")
                            Db.Fields(11 + i).Value = VB6.Format(mebInyCasDo(i).Text, "hh:nn")
                        End If
                    End If
                Next

                If chkMenit(4).CheckState = CheckState.Checked Then Db.Fields(14).Value = VB6.Format(txtIntervalPracDoby.Text, "0.00")

                ' Field 21 is always set to the person's key, so rows seeded from Cas2 or zaznam
                ' belong to the person being saved.
                Db.Fields(21).Value = p_subor

                If chkMenit(1).CheckState = CheckState.Checked Then Db.Fields(22).Value = VB6.Format(mebNocnaOd.Text, "hh:mm")
                If chkMenit(1).CheckState = CheckState.Checked Then Db.Fields(23).Value = VB6.Format(mebNocnaDo.Text, "hh:mm")
                If chkMenit(6).CheckState = CheckState.Checked Then
                    ' Field 24 stores the index of the checked optPriNedodPracDoby button. If none
                    ' is checked, the previous value is kept.
                    If optPriNedodPracDoby(0).Checked Then Db.Fields(24).Value = 0
                    If optPriNedodPracDoby(1).Checked Then Db.Fields(24).Value = 1
                    If optPriNedodPracDoby(2).Checked Then Db.Fields(24).Value = 2
                    If optPriNedodPracDoby(3).Checked Then Db.Fields(24).Value = 3
                End If
                If chkMenit(5).CheckState = CheckState.Checked Then Db.Fields(25).Value = Combo1.Text
                ' A blank Combo4 is stored as 0.
                If Combo4.Visible And chkMenit(5).CheckState = CheckState.Checked Then Db.Fields(58).Value = IIf(Combo4.Text = "", 0, Combo4.Text)

                If chkMenit(2).CheckState = CheckState.Checked And optInyPracCas.Checked Then Db.Fields(48).Value = CheckSmeny.CheckState
                If chkMenit(2).CheckState = CheckState.Checked And optInyPracCas.Checked Then
                    Db.Fields(26).Value = IIf(IsDBNull(txtPruzPracCas(0).Text), "0.0", VB6.Format(txtPruzPracCas(0).Text, "0.00"))
                    Db.Fields(27).Value = 0
                    ' Fields 28 and 66 record the choice among optPruzPracCas(0),
                    ' optPruzPracCas(1) and Option2. Option2 also stores the PPT(2)/PPT(3) times
                    ' over fields 8 and 11 and clears field 48.
                    If optPruzPracCas(0).Checked Then
                        Db.Fields(28).Value = 1
                        Db.Fields(66).Value = 0
                    End If
                    If optPruzPracCas(1).Checked Then
                        Db.Fields(28).Value = 0
                        Db.Fields(66).Value = 0
                    End If
                    If Option2.Checked Then
                        Db.Fields(66).Value = 1
                        Db.Fields(28).Value = 0
                        Db.Fields(8).Value = VB6.Format(PPT(2).Text, "hh:nn")
                        Db.Fields(11).Value = VB6.Format(PPT(3).Text, "hh:nn")
                        Db.Fields(48).Value = False
                    Else
                        Db.Fields(66).Value = 0
                    End If
                End If
                If chkMenit(1).CheckState = CheckState.Checked Then Db.Fields(42).Value = VB6.Format(mebPoobednajsiaOd.Text, "hh:mm")
                If chkMenit(1).CheckState = CheckState.Checked Then Db.Fields(43).Value = VB6.Format(mebPoobednajsiaDo.Text, "hh:mm")
                Db.Fields(44).Value = False
                Db.Fields(45).Value = False
                If chkMenit(5).CheckState = CheckState.Checked Then Db.Fields(46).Value = chkPovolenyPred.CheckState
                ' Fields 47 and 109 together record the schedule type: other mode sets True/False,
                ' daily sets False/False and weekly sets False/True. Each pair is gated by its own
                ' chkMenit box (2, 0 and 7).
                If chkMenit(2).CheckState = CheckState.Checked And optInyPracCas.Checked Then
                    Db.Fields(47).Value = optInyPracCas.Checked
                    Db.Fields(109).Value = False
                End If
                If chkMenit(0).CheckState = CheckState.Checked And optDennyPracCas.Checked Then
                    Db.Fields(47).Value = False
                    Db.Fields(109).Value = False
                End If
                If chkMenit(7).CheckState = CheckState.Checked And optTyzdeniPracCas.Checked Then
                    Db.Fields(47).Value = False
                    Db.Fields(109).Value = True
                End If
                Db.Fields(49).Value = False
                If chkMenit(5).CheckState = CheckState.Checked Then Db.Fields(50).Value = chkAutoSumar.CheckState
                If chkMenit(2).CheckState = CheckState.Checked And optInyPracCas.Checked Then
                    Db.Fields(35).Value = chkDniInyPracCas(0).CheckState
                    Db.Fields(36).Value = chkDniInyPracCas(1).CheckState
                    Db.Fields(37).Value = chkDniInyPracCas(2).CheckState
                    Db.Fields(38).Value = chkDniInyPracCas(3).CheckState
                    Db.Fields(39).Value = chkDniInyPracCas(4).CheckState
                    Db.Fields(40).Value = chkDniInyPracCas(5).CheckState
                    Db.Fields(41).Value = chkDniInyPracCas(6).CheckState
                End If
                If chkMenit(2).CheckState = CheckState.Checked And optDennyPracCas.Checked Then
                    Db.Fields(51).Value = chkDniDennyPracCas(0).CheckState
                    Db.Fields(52).Value = chkDniDennyPracCas(1).CheckState
                    Db.Fields(53).Value = chkDniDennyPracCas(2).CheckState
                    Db.Fields(54).Value = chkDniDennyPracCas(3).CheckState
                    Db.Fields(55).Value = chkDniDennyPracCas(4).CheckState
                    Db.Fields(56).Value = chkDniDennyPracCas(5).CheckState
                    Db.Fields(57).Value = chkDniDennyPracCas(6).CheckState
                End If

                ' In the other mode, the day flags 35–41 are mirrored into 51–57 and the PPT times
                ' go into 61–64, whatever chkMenit says.
                If optInyPracCas.Checked Then
                    For i = 0 To 6
                        Db.Fields(51 + i).Value = Db.Fields(35 + i).Value
                    Next
                    For i = 0 To 3
                        Db.Fields(61 + i).Value = VB6.Format(PPT(i).Text, "hh:nn")
                    Next
                End If

                If chkMenit(1).CheckState = CheckState.Checked Then
                    Db.Fields(67).Value = Check1.CheckState
                    Db.Fields(68).Value = Check2.CheckState
                    Db.Fields(69).Value = Check3.CheckState
                    Db.Fields(73).Value = Check6.CheckState
                    Db.Fields(74).Value = Check7.CheckState
                    Db.Fields(82).Value = Check8.CheckState
                End If
                If chkMenit(6).CheckState = CheckState.Checked Then
                    Db.Fields(70).Value = Check4.CheckState
                    Db.Fields(71).Value = Check5.CheckState
                End If
                If chkMenit(4).CheckState = CheckState.Checked Then
                    Db.Fields(72).Value = Text1.Text
                    Db.Fields(75).Value = Text2.Text
                    Db.Fields(76).Value = Text3.Text
                    Db.Fields(77).Value = Combo5.SelectedIndex = 0
                    Db.Fields(78).Value = Text4.Text
                    Db.Fields(79).Value = Combo6.SelectedIndex = 0
                    Db.Fields(80).Value = Text5.Text
                    Db.Fields(81).Value = Combo7.SelectedIndex = 0
                End If
                ' CheckState is used directly as the condition here. Unchecked (0) is False, while
                ' Checked and Indeterminate both count as True.
                If chkMenit(6).CheckState Then Db.Fields(83).Value = Check9.CheckState
                ' Weekly day flags go to fields 84–90 and times to 91–104. When the row is in
                ' weekly mode (47 False, 109 True), the day flags are also mirrored into 51–57.
                If chkMenit(7).CheckState Then
                    For i = 0 To 6
                        Db.Fields(84 + i).Value = Check11.Item(i).CheckState
                        If Not Db.Fields(47).Value And Db.Fields(109).Value Then
                            Db.Fields(51 + i).Value = Db.Fields(84 + i).Value
                        End If
                        Db.Fields(91 + i).Value = VB6.Format(CasOd.Item(i).Text, "hh:mm")
                        Db.Fields(98 + i).Value = VB6.Format(CasDo.Item(i).Text, "hh:mm")
                    Next
                End If
                ' Field 105 takes the tolerance from the box belonging to the selected mode,
                ' matching the validation at the top.
                If optTyzdeniPracCas.Checked Then
                    If chkMenit(1).CheckState = CheckState.Checked Then Db.Fields(105).Value = Text6_1(1).Text
                Else
                    If chkMenit(1).CheckState = CheckState.Checked Then Db.Fields(105).Value = Text6_1(0).Text
                End If
                If chkMenit(8).CheckState Then
                    Db.Fields(106).Value = Text9.Text
                    Db.Fields(107).Value = Text10.Text
                End If
                If chkMenit(8).CheckState Then Db.Fields(108).Value = Check10.CheckState
                If chkMenit(9).CheckState Then Db.Fields(110).Value = Text8.Text
                ' Commits either the shared Edit or the mode 1 AddNew.
                Db.Update()
                posledna_zmena()
                Db.Close()
                Db = Nothing
            End If
        Next
        ' zmena is cleared only after every checked person is saved. A later save with no new
        ' edits and one person then does nothing.
        zmena = False

        SetWorkState("")
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub

' Closes whichever recordsets were opened and reports a generic error. zmena is left set, and rows
' already written for earlier persons remain.
ErrH:
        If Not Db Is Nothing Then Db.Close()
        If Not Cas2 Is Nothing Then Cas2.Close()
        msgbox1("Chybné údaje", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        SetWorkState("")
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
