' LoadData fills the settings form for the person selected in lstPersons. It first finds that
' person's PIndex in Persons. When asked, it rebuilds the two date combos from every Settings row
' of that PIndex. It then opens the Settings rows for the day shown in Combo3 and copies one row's
' columns, by ordinal, into the form's option buttons, time masks, check boxes and text boxes. The
' flag teraz gates the load and is cleared briefly while Combo2's text is set. Afterwards
' chkMenit(5) and chkMenit(6) decide which overtime and shortfall controls stay editable.
Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class frmNastav
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With Last True the combos are rebuilt and the latest row of the latest day is shown; with
    ''' False the combos are kept and the row is picked from Combo2's current selection.
    ''' </summary>
    Public Sub LoadData(ByRef Last As Boolean)
        Dim i As Short
        Dim e As Short
        Dim p As Short
        Dim r As DAO.Recordset, Menit2 As Boolean
        Dim qd As DAO.QueryDef
        ' With teraz False or no person selected, the method returns before any control changes.
        If teraz = False Then Exit Sub
        If lstPersons.Text = "" Then Exit Sub
        ' The checked state of mnuDBase(3) chooses between the PIndex ranges at or above 5000 and
        ' below it. The name goes in as the pMeno parameter rather than being concatenated into
        ' the SQL text.
        If frmMain.mnuDBase(3).Checked Then
            qd = datadb.CreateQueryDef("", "PARAMETERS pMeno Text ( 255 ); SELECT * FROM Persons WHERE Name = [pMeno] AND PIndex >= 5000 ORDER BY Name1")
        Else
            qd = datadb.CreateQueryDef("", "PARAMETERS pMeno Text ( 255 ); SELECT * FROM Persons WHERE Name = [pMeno] AND PIndex < 5000 ORDER BY Name1")
        End If
        qd.Parameters("pMeno").Value = lstPersons.Text
        r = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' Column 9 of the first matching Persons row is the PIndex used by every later Settings
        ' query. This assumes the name matched at least one row.
        p = r.Fields(9).Value 'v r premennej ulozene aktualne: pindex
        r.Close()
        Check5.Enabled = True
        'naplnanie comba
        If Last = True Then
            ' These are all Settings rows of this PIndex, oldest first by Time1 and then time2.
            r = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & p & " ORDER BY Time1,time2")
            GetProperty2(r, p, Now(), False)

            Combo2.Items.Clear()
            Combo3.Items.Clear()

            ' Each row adds "first column - second column" to Combo2 and its first column to
            ' Combo3. Combo3.Text is overwritten on every pass, so it ends on the last, newest
            ' row.
            For i = 0 To r.RecordCount - 1 'naplnime listboxy, cely
                VB6.SetItemString(Combo2, i, r.Fields(0).Value & " - " & r.Fields(1).Value)
                VB6.SetItemString(Combo3, i, r.Fields(0).Value)
                Combo3.Text = r.Fields(0).Value
                r.MoveNext()
            Next i
            r.Close()
        End If
        'do r priradime tie prastarsie pod dany den z comba(na kt den je zarovnany) dan osoby pod danym pindexom
        r = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & p & " AND DateValue(Time1) = DateValue('" & DateValue(Combo3.Text) & "') ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' The snapshot opened above holds only the rows whose Time1 falls on the same calendar day
        ' as Combo3's text, in time order.
        GetProperty2(r, p, DateValue(Combo3.Text), True)
        ' The cursor is placed on the last row of that day before any stepping back.
        If r.NoMatch = False Then r.MoveLast()

        If Last = False Then
            ' For each Combo2 entry after the selected one that starts with the current row's
            ' first column, the cursor steps back one row. The comparison re-reads the first
            ' column after each step. For example, if two later entries match, the row shown is
            ' two before the day's last.
            For e = Combo2.SelectedIndex + 1 To Combo2.Items.Count - 1
                If Strings.Left(VB6.GetItemString(Combo2, e), Len(CStr(r.Fields(0).Value))) = CStr(r.Fields(0).Value) Then
                    r.MovePrevious()
                End If
            Next e
        End If

        Menit2 = teraz
        ' Setting Combo2.Text can raise its change events. While teraz is False, any path that
        ' reaches LoadData stops at the guard at the top.
        teraz = False
        If Last = True Then Combo2.Text = r.Fields(0).Value & " - " & r.Fields(1).Value
        teraz = True
        Menit2 = teraz
        ' Combo3 is set to the day of the row actually being shown.
        Combo3.Text = r.Fields(0).Value

        ' Column 7 holds a shift number 0 to 2, which checks the matching button in both optSmena
        ' and optPrestavka. Any other value checks neither.
        For i = 0 To 2
            If r.Fields(7).Value = i Then
                optSmena(i).Checked = True
                optPrestavka(i).Checked = True
            End If
        Next i
        ConfMaskEditPrestavka()
        ' Buttons 5, 4 and 3 mirror 0, 1 and 2 in reverse order.
        optSmena(5).Checked = optSmena(0).Checked : optSmena(4).Checked = optSmena(1).Checked : optSmena(3).Checked = optSmena(2).Checked

        ' Each shift i reads its start, end, break start and break end from columns 8+i, 11+i,
        ' 15+i and 18+i. For example, i = 1 reads 9, 12, 16 and 19. The mebIny boxes reuse the
        ' same start and end columns.
        For i = 0 To 2
            mebCasOd(i).Text = VB6.Format(r.Fields(8 + i).Value, "hh:nn")
            mebCasDo(i).Text = VB6.Format(r.Fields(11 + i).Value, "hh:nn")
            mebPrestavkaOd(i).Text = VB6.Format(r.Fields(15 + i).Value, "hh:nn")
            mebPrestavkaDo(i).Text = VB6.Format(r.Fields(18 + i).Value, "hh:nn")
            mebInyCasOd(i).Text = VB6.Format(r.Fields(8 + i).Value, "hh:nn")
            mebInyCasDo(i).Text = VB6.Format(r.Fields(11 + i).Value, "hh:nn")
        Next i

        txtPruzPracCas(0).Text = IIf(IsDBNull(r.Fields(26).Value), "", r.Fields(26).Value)
        ' Column 28 picks one of the two flexible-time options. Only the second option consults
        ' column 66.
        If r.Fields(28).Value = True Then optPruzPracCas(0).Checked = True
        If r.Fields(28).Value = False Then
            optPruzPracCas(1).Checked = True
            If r.Fields(66).Value = True Then Option2.Checked = True
        End If

        If r.Fields(48).Value = True Then
            CheckSmeny.CheckState = CheckState.Checked
        Else : CheckSmeny.CheckState = CheckState.Unchecked
        End If
        'nastavenie checkov dni v week
        chkDniInyPracCas(0).CheckState = IIf(r.Fields(35).Value, CheckState.Checked, CheckState.Unchecked)
        ' Columns 35 to 41 map in order onto the seven day boxes 0 to 6.
        chkDniInyPracCas(1).CheckState = IIf(r.Fields(36).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniInyPracCas(2).CheckState = IIf(r.Fields(37).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniInyPracCas(3).CheckState = IIf(r.Fields(38).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniInyPracCas(4).CheckState = IIf(r.Fields(39).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniInyPracCas(5).CheckState = IIf(r.Fields(40).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniInyPracCas(6).CheckState = IIf(r.Fields(41).Value, CheckState.Checked, CheckState.Unchecked)

        chkDniDennyPracCas(0).CheckState = IIf(r.Fields(51).Value, CheckState.Checked, CheckState.Unchecked)
        ' Columns 51 to 57 map in the same order onto the daily work-time day boxes.
        chkDniDennyPracCas(1).CheckState = IIf(r.Fields(52).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniDennyPracCas(2).CheckState = IIf(r.Fields(53).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniDennyPracCas(3).CheckState = IIf(r.Fields(54).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniDennyPracCas(4).CheckState = IIf(r.Fields(55).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniDennyPracCas(5).CheckState = IIf(r.Fields(56).Value, CheckState.Checked, CheckState.Unchecked)
        chkDniDennyPracCas(6).CheckState = IIf(r.Fields(57).Value, CheckState.Checked, CheckState.Unchecked)

        zobrazeny_pindex = r.Fields("pindex").Value
        ' Columns 47 and 109 choose the work-time mode: both False gives daily, only 47 gives the
        ' other mode, only 109 gives weekly. If both are True, no branch runs and the previous
        ' mode stays.
        If r.Fields(47).Value = False And r.Fields(109).Value = False Then
            optDennyPracCas.Checked = True
            optInyPracCas.Checked = False
            optTyzdeniPracCas.Checked = False
            PrepniPracovnyCas()
        End If
        If r.Fields(47).Value = True And r.Fields(109).Value = False Then
            optDennyPracCas.Checked = False
            optInyPracCas.Checked = True
            optTyzdeniPracCas.Checked = False
            PrepniPracovnyCas()
        End If
        If r.Fields(47).Value = False And r.Fields(109).Value = True Then
            optDennyPracCas.Checked = False
            optInyPracCas.Checked = False
            optTyzdeniPracCas.Checked = True
            PrepniPracovnyCas()
        End If
        ' The flexible-time switch is applied only in the "Iny" mode.
        If optInyPracCas.Checked = True Then PrepniPruznyCas()

        txtPracUvazok.Text = r.Fields(2).Value
        txtPlatenaPrestavka.Text = r.Fields(3).Value
        txtIntervalPracDoby.Text = r.Fields(14).Value
        ' Interval values 1, 15 and 30 select IntervalPD 0, 1 and 2. Any other value leaves those
        ' buttons untouched.
        If txtIntervalPracDoby.Text = CStr(1) Then IntervalPD(0).Checked = True
        If txtIntervalPracDoby.Text = CStr(15) Then IntervalPD(1).Checked = True
        If txtIntervalPracDoby.Text = CStr(30) Then IntervalPD(2).Checked = True

        For i = 0 To 3
            ' Columns 61 to 64 fill PPT 0 to 3; a Null is shown as 00:00.
            PPT(i).Text = VB6.Format(IIf(IsDBNull(r.Fields(61 + i).Value), "00:00", r.Fields(61 + i).Value), "hh:nn")
        Next i


        txtdpoodpr.Text = IIf(IsDBNull(r.Fields(65).Value), "0", r.Fields(65).Value)

        ' After hh, VB6.Format reads mm as minutes, so these boxes match the hh:nn ones above.
        mebNocnaOd.Text = VB6.Format(r.Fields(22).Value, "hh:mm")
        mebNocnaDo.Text = VB6.Format(r.Fields(23).Value, "hh:mm")

        mebPoobednajsiaOd.Text = VB6.Format(r.Fields(42).Value, "hh:mm")
        mebPoobednajsiaDo.Text = VB6.Format(r.Fields(43).Value, "hh:mm")

        chkPovolenyNadcas.CheckState = IIf(r.Fields(5).Value, CheckState.Checked, CheckState.Unchecked)
        chkPovolenyPred.CheckState = IIf(r.Fields(46).Value, CheckState.Checked, CheckState.Unchecked)

        ' These two enable states are overridden again after the row is closed.
        If chkPovolenyPred.CheckState = CheckState.Checked Then
            Combo1.Enabled = True
        Else
            Combo1.Enabled = False
        End If
        If chkPovolenyNadcas.CheckState = CheckState.Checked Then
            Combo4.Enabled = True
        Else
            Combo4.Enabled = False
        End If


        chkAutoSumar.CheckState = IIf(r.Fields(50).Value, CheckState.Checked, CheckState.Unchecked)
        Combo1.Text = r.Fields(25).Value
        Combo4.Text = IIf(IsDBNull(r.Fields(58).Value), 0, r.Fields(58).Value)

        Txtpoodracovani.Text = IIf(IsDBNull(r.Fields(59).Value), 0, r.Fields(59).Value)
        txtneplatprest.Text = IIf(IsDBNull(r.Fields(60).Value), 0, r.Fields(60).Value)

        ' Column 24 is used directly as an index into optPriNedodPracDoby, so it must lie within
        ' that array.
        optPriNedodPracDoby(r.Fields(24).Value).Checked = True
        Check1.CheckState = IIf(r.Fields(67).Value, CheckState.Checked, CheckState.Unchecked)
        Check2.CheckState = IIf(r.Fields(68).Value, CheckState.Checked, CheckState.Unchecked)
        Check3.CheckState = IIf(r.Fields(69).Value, CheckState.Checked, CheckState.Unchecked)
        Check4.CheckState = IIf(r.Fields(70).Value, CheckState.Checked, CheckState.Unchecked)

        Check5.CheckState = IIf(r.Fields(71).Value, CheckState.Checked, CheckState.Unchecked)
        Text1.Text = IIf(IsDBNull(r.Fields(72).Value), 0, r.Fields(72).Value)
        Check6.CheckState = IIf(r.Fields(73).Value, CheckState.Checked, CheckState.Unchecked)
        Check7.CheckState = IIf(r.Fields(74).Value, CheckState.Checked, CheckState.Unchecked)

        Text2.Text = r.Fields(75).Value
        Text3.Text = r.Fields(76).Value
        ' True in columns 77, 79 and 81 selects item 0, and False selects item 1.
        Combo5.SelectedIndex = IIf(r.Fields(77).Value, 0, 1)
        Text4.Text = r.Fields(78).Value
        Combo6.SelectedIndex = IIf(r.Fields(79).Value, 0, 1)
        Text5.Text = r.Fields(80).Value
        Combo7.SelectedIndex = IIf(r.Fields(81).Value, 0, 1)
        Check8.CheckState = IIf(r.Fields(82).Value, CheckState.Checked, CheckState.Unchecked)
        Check9.CheckState = IIf(r.Fields(83).Value, CheckState.Checked, CheckState.Unchecked)
        ' Each day i reads its flag, start and end from columns 84+i, 91+i and 98+i. For example,
        ' i = 6 reads 90, 97 and 104.
        For i = 0 To 6
            Check11(i).CheckState = IIf(r.Fields(84 + i).Value, CheckState.Checked, CheckState.Unchecked)
            CasOd(i).Text = VB6.Format(r.Fields(91 + i).Value, "hh:mm")
            CasDo(i).Text = VB6.Format(r.Fields(98 + i).Value, "hh:mm")
        Next i

        ' Both Text6_1 boxes show column 105 truncated by Int, with Null shown as 0.
        Text6_1(0).Text = IIf(IsDBNull(r.Fields(105).Value), 0, Int(r.Fields(105).Value))
        Text6_1(1).Text = IIf(IsDBNull(r.Fields(105).Value), 0, Int(r.Fields(105).Value))
        Text9.Text = IIf(IsDBNull(r.Fields(106).Value), 0, Int(r.Fields(106).Value))
        Text10.Text = IIf(IsDBNull(r.Fields(107).Value), 0, Int(r.Fields(107).Value))

        ' The inner IIf turns a Null in column 108 into False before choosing the check state.
        Check10.CheckState = IIf(IIf(IsDBNull(r.Fields(108).Value), False, r.Fields(108).Value), CheckState.Checked, CheckState.Unchecked)
        Text8.Text = IIf(IsDBNull(r.Fields(110).Value), 0, r.Fields(110).Value)

        ' Every column read happens before this Close.
        r.Close()
        ' An unchecked chkMenit(5) disables the overtime controls. The two check boxes can only
        ' keep or lose their enabled state, while Combo1, Combo4 and chkAutoSumar are set
        ' outright.
        chkPovolenyNadcas.Enabled = chkPovolenyNadcas.Enabled And IIf(chkMenit(5).CheckState = CheckState.Checked, True, False)
        chkPovolenyPred.Enabled = chkPovolenyPred.Enabled And IIf(chkMenit(5).CheckState = CheckState.Checked, True, False)
        Combo1.Enabled = IIf(chkMenit(5).CheckState = CheckState.Checked, True, False)
        Combo4.Enabled = IIf(chkMenit(5).CheckState = CheckState.Checked, True, False)
        chkAutoSumar.Enabled = IIf(chkMenit(5).CheckState = CheckState.Checked, True, False)
        ' The shortfall options follow chkMenit(6) unless the "Iny" mode is on with the second
        ' flexible option and shifts unchecked. In that case they are left as they were.
        If optInyPracCas.Checked = False Or optPruzPracCas(1).Checked = False Or CheckSmeny.CheckState = CheckState.Checked Then
            For i = 0 To 3
                optPriNedodPracDoby(i).Enabled = IIf(chkMenit(6).CheckState = CheckState.Checked, True, False)
            Next i
        End If
    End Sub

End Class
