' Handles Save As, reopening a recent file, the serial-port check made before the display and
' alarm dialogs, and the filling of gaps in each person's Peciatky stamps over a period. Save As
' asks skontroluj_subor to accept each chosen target. It then closes datadb, copies through
' SaveFileAs, clears prop_cis in the previous file and reopens the temporary database
' TMPDB002.TIN. The display and alarm handlers share SErr and the mscserial port, and SErr ends
' True when the device answers or opening the port fails. doplnvolno1 pairs each person from its
' query with od(j) and fills stamps through PridajPec, DoplnVolno2 and NovyPec.
Imports DAO
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether strName may be used as a Save As target. It returns False only when the file
    ''' exists, opens, and its prop_cis property is nonzero. On acceptance it also clears prop_cis
    ''' in the currently open datadb.
    ''' </summary>
    Private Function skontroluj_subor(ByRef strName As String) As Boolean

        On Error GoTo Err1 'nie je

        Dim db As DAO.Database = Nothing
        Dim td As DAO.TableDef
        Dim x As Object
        Dim kontrola As String = ""

        skontroluj_subor = True
        On Error GoTo Err1
        If FSys.fileexists(strName) Then

            ' Any failure here jumps to Err1 with the result still True, so a file that cannot be
            ' opened is accepted.
            DBEngineOpenDatabase_(db, strName, False, False, ";PWD=DB_PASSWORD")

Err2:
            If db.Properties(prop_cis).Value <> 0 Then
                skontroluj_subor = False
            End If
            db.Close()
            ' Setting db to Nothing stops the cleanup at Err1 from closing the same database a
            ' second time.
            db = Nothing


        End If
Err1:
        If Not db Is Nothing Then db.Close()
        ' The check passes when the file is absent, cannot be read or its prop_cis is 0. Only
        ' then is the open database's prop_cis reset.
        If skontroluj_subor = True Then
            ' Runs only on acceptance, so a rejected target leaves the open database's prop_cis
            ' untouched.
            datadb.Properties(prop_cis).Value = 0
            datadb.Properties.Refresh()
            kontrola_otvorenia(kontrola, 0)
            Exit Function
        End If

        ' Only a rejected target reaches this message. The caller's loop then asks for another
        ' name.
        msgbox1(pouz(4), 0, "", Nothing, Nothing)


        Exit Function
    End Function
    Public Sub mnuSaveas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveas.Click
        Dim PredchadzajuciSubor As String
        Dim noveMeno As String
        Dim tmp As Object
        Dim ZmenaMena As Boolean
        Dim t As Object

        ' With iba_na_citanie False, both halves hold and the read-only message is shown. With it
        ' True, the save is blocked only when frmhesloktory > 0 and frmheslozmeny(frmhesloktory)
        ' is False; index 0 is never blocked.
        If ((frmhesloktory > 0) Or (Not iba_na_citanie)) AndAlso (((frmheslozmeny(frmhesloktory) = False) And (Not (frmhesloktory = 0))) Or (Not iba_na_citanie)) Then
            If Not iba_na_citanie Then
                msgbox1("Súbor je otvorený iba na čítanie", 0, "", Nothing, Nothing)
            Else
                msgbox1(text76, 0, "", Nothing, Nothing)
            End If
            Exit Sub
        End If

        noveMeno = ""
        ' FileNew is read before SaveFileAs, so the branches below see the state from before the
        ' copy.
        ZmenaMena = FileNew

        ' The loop repeats until skontroluj_subor accepts the name or the name equals the current
        ' FileName. If an empty name passes, the save block below is skipped.
        Do
            noveMeno = GetFileName(True)
            If skontroluj_subor(noveMeno) Or noveMeno = FileName Then
                Exit Do
            End If

        Loop
        If Not noveMeno = "" Then
            ' datadb is closed before the copy and reopened at the end from the temporary file.
            datadb.Close()
            PredchadzajuciSubor = FileName
            SaveFileAs(noveMeno)
            ' A file that was new gets no backup name. Otherwise the previous file's name plus
            ' ".doch_zaznam.zal" is passed along.
            If ZmenaMena Then
                prav_kopiu_doch_zazanam_sys(noveMeno, Nothing)
            Else
                prav_kopiu_doch_zazanam_sys(noveMeno, PredchadzajuciSubor & ".doch_zaznam.zal")
            End If

            ' When saving under a different name from an existing file and otetvorene is False,
            ' the old file is reopened only to reset its prop_cis to 0.
            If (Not ZmenaMena) And (Not otvorene) And (Not PredchadzajuciSubor = noveMeno) Then
                DBEngineOpenDatabase(PredchadzajuciSubor, False, False, ";PWD =DB_PASSWORD_2")
                datadb.Properties(prop_cis).Value = 0
                datadb.Properties.Refresh()
                datadb.Close()

            End If
            ' From here on, any failure skips the remaining refresh and the title update.
            On Error GoTo Chyba2
            DBEngineOpenDatabase(TempPath & "TMPDB002.TIN", False, False, ";PWD =DB_PASSWORD_2")
            ' The dochPecrs recordset is rebuilt from DochSQL because it belonged to the closed
            ' database.
            If Not DochSQL = "" Then dochPecrs = datadb.OpenRecordset(DochSQL, RecordsetTypeEnum.dbOpenDynaset)
            ShowGroups(Nothing, Nothing, Nothing, Nothing)
            TreeView1_AfterSelect(TreeView1, Nothing)
            updateFileMenu(noveMeno)
        End If
        LastFile = FileName
        ' The " (iba na čítanie)" suffix is shown when iba_na_citanie is False, matching the
        ' read-only test at the top.
        Text = Text1 & " 2012 " & VB.IIf(databazaBIO, " BIO ", "") & " - [" & FileName & "]" & VB.IIf(iba_na_citanie, "", " (iba na čítanie)")
        Exit Sub
Chyba2:
        msgbox1(TEXT13, 16, Text1, Nothing, Nothing)
        ' FileDirty is set after the failure message, and the title keeps its old text.
        FileDirty = True
    End Sub

    Public Sub mnuRecent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRecent.Click
        Dim Index As Short = mnuRecent.GetIndex(eventSender)
        ' An open file is closed first. If FileName is still set afterwards, the click does
        ' nothing further.
        If Not FileName = "" Then
            mnuClose_Click(mnuclose, New System.EventArgs)
        End If
        If FileName = "" Then

            ' On failure, toolbar item 1 is disabled and none of the recent-file state below
            ' changes.
            If OpenFile(recentfiles(Index), False) = False Then
                tbPersons.Items.Item(1).Enabled = False
                Exit Sub
            Else
                tbPersons.Items.Item(1).Enabled = True
                uprav_combo1_combo2_combo4(combo1, UserControl11, combo4)
                updateFileMenu(recentfiles(Index))
                FileControls = True
                LastFile = recentfiles(Index)
                Text = Text1 + " 2012 " & VB.IIf(databazaBIO, " BIO ", "") & " - [" & FileName & "]" & VB.IIf(iba_na_citanie, "", " (iba na čítanie)")
                ShowGroups(Nothing, Nothing, Nothing, Nothing)
                TreeView1_AfterSelect(TreeView1, Nothing)

                MenuCells()
                ' Rows is used as a condition, so any nonzero row count enables toolbar items 9
                ' and 10, unless lentouch is set.
                If dbgPersons.Rows Then
                    Dim a As Short
                    For a = 9 To 10
                        tbToolbar.Items.Item(a).Enabled = Not lentouch
                    Next
                End If
                cmdB = True
                CType(Toolbar2.Items(1), ToolStripButton).Checked = True
                CType(Toolbar2.Items(3), ToolStripButton).Checked = False
            End If

        End If

    End Sub

    Public Sub mnuQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQuit.Click
        Close()
    End Sub

    Public Sub mnuCom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCom.Click
        Dim Index As Short = mnuCom.GetIndex(eventSender)
        ' The index of the clicked mnuCom item becomes the port number.
        Serialport = Index
    End Sub

    Public Sub mnuDisplej_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDisplej.Click
        SErr = False
        On Error GoTo Chyba
        My.Forms.mscserial.portopen = True
        ' If the device answers, the port stays open, SErr becomes True and the display form
        ' opens. Otherwise the port is closed and the form opens with SErr False.
        If VerifyOnLine() Then GoTo Online
        My.Forms.mscserial.portopen = False
        My.Forms.frmDisplay.ShowDialog()
        Exit Sub
Chyba:
        ' Port 100 is named " ServerCommport " in the message. Execution then falls into Online,
        ' so the form still opens with SErr True.
        msgbox1(TEXT23 & VB.IIf(My.Forms.mscserial.CommPort = 100, " ServerCommport ", My.Forms.mscserial.CommPort) & TEXT18, 16, Text1, Nothing, Nothing)
Online:
        SErr = True
        My.Forms.frmDisplay.ShowDialog()
    End Sub

    Public Sub mnuAlarm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAlarm.Click
        Dim verzia As Short
        Dim budiky As frmBudiky
        SetWorkState("Zistenie verzie dochadzkomera")
        Zisti_verziu(verzia)
        SetWorkState("")
        budiky = New frmBudiky()
        ' With obmedznia or lentouch, frmbudiky1 opens without touching the serial port, and the
        ' new budiky instance goes unused.
        If obmedznia Or lentouch Then
            My.Forms.frmbudiky1.ShowDialog()
            Exit Sub
        End If
        SErr = False
        On Error GoTo Chyba
        SetWorkState("Prebieha nacitanie z dochadzkomera ")
        My.Forms.mscserial.portopen = True
        If VerifyOnLine() Then GoTo Online
        My.Forms.mscserial.portopen = False
        SetWorkState("")
        ' The locally created instance is shown only on the path where the device did not answer.
        budiky.ShowDialog()
        budiky.Close()
        budiky = Nothing
        SetWorkState("")
        Exit Sub
Chyba:
        SetWorkState("")
        msgbox1(TEXT23 & VB.IIf(My.Forms.mscserial.CommPort = 100, " ServerCommport ", My.Forms.mscserial.CommPort) & TEXT18, 16, Text1, Nothing, Nothing)
Online:
        SErr = True
        SetWorkState("")
        ' The error and online paths show the default frmBudiky instance, not budiky.
        My.Forms.frmBudiky.ShowDialog()
    End Sub

    ''' <summary>
    ''' For each person with pindex &lt; 5000, in query order, od(j) is that person's period start
    ''' and do1 the common end. od must therefore have an entry for every such person. Errors before
    ''' the fill section are not caught here.
    ''' </summary>
    Private Sub doplnvolno1(ByRef od() As Date, ByRef do1 As Date)
        Dim a As Date
        Dim tmpdate, dod, player1, sql() As Object
        Dim c As Object
        Dim tmpmiestnost As Object
        Dim tmpdatum1 As Date
        Dim tmpdatum2 As Date
        Dim tmpdatum22 As Date
        Dim tmpdo3 As Object
        Dim qq As Object
        Dim zobrdod As Object
        Dim zobrdo As Object
        Dim pcnt As Object
        Dim som As Object
        Dim tmpmesiac1, tmpmesiac2, tmpmesiac3 As Object

        Dim rows1 As Object
        Dim typ1 As Object
        Dim vypocet As Object
        Dim vypocet2 As Object
        Dim vypocet3 As Object
        Dim ind As Object
        Dim tmpdo1 As Object
        Dim row As Object
        Dim rows2 As Object
        Dim kodd As Object
        Dim kodo As Object
        Dim moss As Object
        Dim samedatum As Boolean
        Dim rs As Recordset
        Dim rs1 As Recordset
        Dim rs2 As Recordset
        Dim parovo As Boolean
        Dim sz As Object
        Dim pindex As Object

        Dim zost As Short
        Dim lastdate As Object

        Dim dytaj2 As Date

        Dim dytaj1 As Date
        Dim j As Object
        Dim p As Short

        Dim rs21 As Recordset
        Dim rs23 As Recordset
        Dim rs0 As Recordset
        Dim ll As Boolean
        Dim rs25 As Recordset

        SetWorkState("Prebieha doplnenie udajov")
        j = 0
        rs25 = datadb.OpenRecordset("select pindex from persons where pindex<5000")
        Do While Not (rs25.EOF)
            p = rs25.Fields(0).Value
            rs21 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & p & " ORDER BY Time1,time2")

            ' Only the last Settings row, by Time1 and time2, is used.
            rs21.MoveLast()
            If (rs21.Fields(47).Value = True) AndAlso (rs21.Fields(28).Value = False) Then
                ' Sviatky dates are compared by month and day only. For example, with od(j) = 20.3
                ' and do1 = 5.4, the query matches month 3 from day 20 and month 4 up to day 5.
                rs23 = datadb.OpenRecordset("SELECT datum FROM Sviatky WHERE ((datepart('m',datum)>" & DatePart(DateInterval.Month, od(j)) & ") or  ((datepart('m',datum)=" & DatePart(DateInterval.Month, od(j)) & ") and (datepart('d',datum)>=" & DatePart(DateInterval.Day, od(j)) & ") ))  and ((datepart('m',datum)<" & DatePart(DateInterval.Month, do1) & ") or  ((datepart('m',datum)=" & DatePart(DateInterval.Month, do1) & ") and (datepart('d',datum)<=" & DatePart(DateInterval.Day, do1) & ") ))")

                Do While Not (rs23.EOF)

                    ' The date is rebuilt as "day.month.year" with od(j)'s year and parsed by
                    ' CDate under the current culture.
                    dytaj1 = CDate(DatePart(DateInterval.Day, CDate(rs23.Fields(0).Value)) & "." & DatePart(DateInterval.Month, CDate(rs23.Fields(0).Value)) & "." & Year(od(j)))

                    rs0 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE date= datevalue('" & CStr(dytaj1) & "') and  PIndex = " & p & " and type<>0 and type<>2 and smena<4 ORDER BY Time1", RecordsetTypeEnum.dbOpenDynaset)
                    ' A date is stamped only if it has no qualifying stamp. If field 48 is set,
                    ' the Monday-based weekday flag in fields 35 to 41 must also be True.
                    If (rs0.EOF) And (((rs21.Fields(48).Value) And (rs21.Fields(34 + Weekday(dytaj1, FirstDayOfWeek.Monday)).Value)) Or (rs21.Fields(48).Value = False)) Then
                        'ak je otvorena periouda a niesu naplnene peciatky pre sviatky
                        DelToltPec2(dytaj1, p, True)
                        PridajPec(rs0, p, 1, rs21, dytaj1)
                    End If
                    rs0.Close()
                    rs0 = Nothing

                    rs23.MoveNext()

                Loop
                rs23.Close()
                ' When the Sviatky branch ran and field 66 is False, the gap filling is skipped.
                If Not rs21.Fields(66).Value Then GoTo Dalsi1
            End If
            ' From here, any error skips the rest of this person.
            On Error GoTo Dalsi1

            rs0 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & p & " and type<>0 and type<>2 and smena<4 ORDER BY Time1", RecordsetTypeEnum.dbOpenDynaset)
            rs2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & p & " and type<>0 and type<>2 and smena<4 ORDER BY Time1", RecordsetTypeEnum.dbOpenDynaset)
            If rs0.EOF = True Then GoTo Dalsi1
            ' Both copies find the last stamp on or before od(j). rs2 keeps that position for
            ' DoplnVolno2, while rs0 is narrowed to later stamps.
            rs0.FindLast("DateValue(Date) <= DateValue('" & od(j) & "')")
            rs2.FindLast("DateValue(Date) <= DateValue('" & od(j) & "')")
            ll = rs0.NoMatch
            If ll = False Then
                dytaj2 = rs0.Fields(6).Value
            End If
            If rs0.EOF = True Then GoTo Dalsi1
            rs0.Filter = "DateValue(Date) > DateValue('" & od(j) & "')"
            rs1 = rs0.OpenRecordset()
            rs0.Close()
            rs0 = rs1
            ' When there is no stamp before or after od(j), the person gets the broader query at
            ' el_alebo_vstup.
            If (ll = True) And (rs0.EOF = True) Then GoTo el_alebo_vstup
            If ll = True Then dytaj2 = od(j)

            qq = ll
            ' With no stamp after od(j), the gap runs up to do1.
            If rs0.EOF Then dytaj1 = do1 Else rs0.MoveFirst() : dytaj1 = rs0.Fields(6).Value
            ' The fill loop visits c = 0 to zost and stamps dytaj2 + c + 1. With zost = 2, that
            ' covers dytaj2+1 to dytaj2+3. A negative zost fills nothing.
            zost = DateDiff1(DateInterval.Day, dytaj2, dytaj1) - 2
            If Not (zost < 0) Then
                If ll = False Then
                    DoplnVolno2(dytaj2, zost, rs2, rs21)
                Else
                    For c = 0 To zost
                        If rs21.Fields(50 + Weekday(CDate(dytaj2 + c), FirstDayOfWeek.Sunday)).Value = True Then NovyPec(rs21, dytaj2 + c + 1)
                    Next c
                End If
            End If
            rs2.Close()
            rs2 = Nothing
            If rs0.EOF Then GoTo Dalsi1

            ' On the first pass, dytaj2 equals dytaj1 and the stamp is compared with itself,
            ' giving zost = -2. Later passes measure the gap from the previous stamp.
            Do While rs0.EOF = False
                dytaj2 = dytaj1
                dytaj1 = rs0.Fields(6).Value 'vystupny cas dana
                zost = DateDiff1(DateInterval.Day, dytaj2, dytaj1) - 2
                ' The step back hands DoplnVolno2 the stamp that opens the gap. The two MoveNext
                ' calls then advance past the current stamp.
                rs0.MovePrevious()
                If zost >= 0 Then
                    DoplnVolno2(dytaj2, zost, rs0, rs21)
                End If
                rs0.MoveNext()
                rs0.MoveNext()
            Loop
            ' The last stamp is compared with do1, and rs0 is moved to that stamp first.
            dytaj2 = dytaj1
            dytaj1 = do1
            zost = DateDiff1(DateInterval.Day, dytaj2, dytaj1) - 2
            rs0.MoveLast()

            If zost >= 0 Then DoplnVolno2(dytaj2, zost, rs0, rs21)
            rs0.Close()
            rs0 = Nothing


            GoTo Dalsi1

el_alebo_vstup:
            rs0.Close()
            ' The fallback accepts every type except 0, with any smena, and takes the date in
            ' field 1 of the last one.
            rs0 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & p & " and type<>0  ORDER BY Time1", RecordsetTypeEnum.dbOpenDynaset)
            If rs0.EOF = True Then GoTo Dalsi1
            rs0.MoveLast()
            dytaj2 = DateValue(CStr(rs0.Fields(1).Value))
            ' The test is do1 - dytaj2 > 1 day. With dytaj2 = 1st and do1 = 4th, c runs 0 to 1,
            ' stamping the 2nd and 3rd.
            If System.DateTime.FromOADate(do1.ToOADate - dytaj2.ToOADate) > System.DateTime.FromOADate(1) Then
                For c = 0 To do1.ToOADate - dytaj2.ToOADate - 2
                    If rs21.Fields(50 + Weekday(CDate(dytaj2 + c), FirstDayOfWeek.Sunday)).Value = True Then NovyPec(rs21, dytaj2 + c + 1)
                Next c
            End If
Dalsi1:
            ' Clearing the error state lets the handler catch the next person's errors. The
            ' cleanup below closes any recordsets still open.
            On Error GoTo -1
            If Not rs0 Is Nothing Then rs0.Close()
            If Not rs2 Is Nothing Then rs2.Close()
            rs0 = Nothing
            rs2 = Nothing
            rs21.Close()
            rs25.MoveNext()
            j = j + 1
        Loop
        rs25.Close()

    End Sub


End Class
