' Imports attendance stamps into the open attendance file from several sources, and shows the
' stamps of one chosen day. When zViacerych is set, the import handler first reads each sibling
' *.doch_zaznam.zal backup from a per-file bookmark onward. It then drains every database listed
' in the Touch table. Finally it either runs ProcessData for touch-only setups or queries the
' device over mscserial, reading stamps in blocks of up to 4. Before and after the device step,
' any stamps that kolko_je_peciatok finds in the own .doch_zaznam.zal backup are reloaded with
' nacitaj_pecitaky and passed through ProcessData. The run ends by saving and calling
' vymaz_pecitaky. The shared flag posledna_zmen_nacit is set near the start, cakaj_Serialport is
' set once the device step begins, and both are set back to False on the early device exits and in
' each closing label.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' The method stops with a message when frmhesloktory is positive and frmheslodopln for that
	''' value is False. A caller that passes Nothing for vypis is asked for Yes/No confirmation
	''' first; any other value skips the question. Each source hands its stamps to uloz_pecitaky.
	''' </summary>
	Public Sub mnuDataAdd_Click(Optional ByRef vypis As Object = vbNullString)
        '08-20-02
        Dim polsubory() As String
        '*******************************PRACA S HESLAMI
140:    If frmhesloktory > 0 And Not frmheslodopln(frmhesloktory) Then
150:        msgbox1("Nemáte právo  natiahnúť", MsgBoxStyle.Critical, "", Nothing, Nothing)
160:        Exit Sub
170:    End If
        '*************************************************************
180:    Dim po As Short
190:    Dim po2 As Short

200:    Dim prdoch As DAO.Database

210:    Dim rs As DAO.Recordset
        ' Stamp buffer shared by every source. Each source ReDims it without Preserve before
        ' filling it: 0 To poc for file sources and 0 To poc - 1 for a device index. When a device
        ' index reports zero stamps, no ReDim happens and the later calls get a count of 0.
        Dim peciat() As TPecs

220:    Dim i As Short 'index pecitaku ktore su od posledneho
250:    Dim doplnili As Boolean
        ' 1-based index into polsubory as filled by FileSearch. The own backup FileName &
        ' ".doch_zaznam.zal" is skipped, so only the other backups in the same directory are
        ' merged.
        Dim p1 As Integer
        Dim pocsub As Integer
        ' Count of stamps for the current source. For a bookmarked sibling backup it starts at
        ' RecordCount after MoveLast, because DAO counts only visited rows before that. It is then
        ' lowered once for each leading row skipped. For a device index it is bytes 2 and 3 of the
        ' Chr(7) reply taken as a 16-bit value; for example, bytes 1 and 44 give 1*256+44 = 300.
        Dim poc As Short
        ' Running number written into the poradie column when zaloha1 lacks it. Rows get 1, 2, 3,
        ' … in the order the recordset returns them. Later the query orders by datum,poradie, so
        ' rows with an equal datum keep that stored order.
        Dim cislo As Short
        ' Block index for the device read. poc = 10 gives (10+3)\4 = 3 blocks, passed to LoadData
        ' with counts 4, 4 and 2 at offsets 0, 4 and 8. poc = 0 gives an upper bound of -1, so no
        ' Chr(8) request is sent.
        Dim blok As Short
        ' Last reply from ComReceiv, read by element index. Of the two Chr(23) replies taken
        ' before the index loop, only element 2 of the second is used, as the loop bound po2.
        Dim spravdopln As Object
        ' Sibling backup being merged. It is opened writable because poradie may be appended to
        ' its zaloha1 table and numbered, and it is closed at the end of each iteration.
        Dim db_tempdata As DAO.Database
        ' Holds in turn the Doch_zaznam_pos bookmarks of the own backup, the Touch list and the
        ' Persons with State = 1. The NoMatch left by FindFirst on Subor decides both which query
        ' is used and whether the bookmark is written back with AddNew or Edit. The bookmark takes
        ' PIndex and datum from the last row read.
        Dim rvse As DAO.Recordset
        ' Directory part of a path, found by dropping characters from the end until a backslash is
        ' last. For a Touch entry, "Fotky\" is appended and Kopiruj_adresar_fotky is called only
        ' when some backslash was found.
        Dim adresar As String
        ' Stamp count kolko_je_peciatok reports in the own backup. A positive value means stamps
        ' are waiting; they are reloaded, run through ProcessData and then cleared. Before the
        ' first reload, a message is shown if doplnili came back False.
        Dim polie As Short
        ' Stays True until the backward scan of a Touch path reaches a backslash.
        Dim treba As Boolean
        ' Device date and time, read with Chr(28) only when verzia_nova is set; otherwise it keeps
        ' its earlier value for the LoadData calls.
        Dim datumcas As Date
        ' Set once by Zisti_verziu before the index loop and passed unchanged to every LoadData
        ' call.
        Dim oznaczverziu As Short
        '------------
270:    If IsNothing(vypis) Then
272:        If msgbox1(mnudataadd_text, MsgBoxStyle.YesNo, "", Nothing, Nothing) = MsgBoxResult.No Then Exit Sub
274:    End If
        '------------
278:    posledna_zmen_nacit = True
280:    If zViacerych Then
            'najprv ulozenie nacitanych udajov
            '-------------------------natiahnutie zaloh
292:        prdoch = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
306:        rvse = prdoch.OpenRecordset("select * from Doch_zaznam_pos")

308:        adresar = FileName
310:        po = Len(adresar)
312:        Do While Not (Mid(adresar, Len(adresar)) = "\") And Len(adresar) > 1
314:            adresar = Microsoft.VisualBasic.Left(adresar, Len(adresar) - 1)
316:        Loop
340:        pocsub = FileSearch(polsubory, adresar, "*.doch_zaznam.zal", False)
342:        For p1 = 1 To pocsub
344:            If polsubory(p1) <> FileName & ".doch_zaznam.zal" Then
345:                rvse.FindFirst("Subor=" & Chr(34) & polsubory(p1) & Chr(34))
350:                db_tempdata = DAODBEngine_definst.OpenDatabase(polsubory(p1), False, False)
355:                If Not rvse.NoMatch Then
358:                    doplnili = False
360:                    rs = db_tempdata.OpenRecordset("select * from zaloha1 where pindex>=0 and ( datevalue(datum)>datevalue('" & rvse.Fields("datum").Value & "') or (datevalue(datum)=datevalue('" & rvse.Fields("datum").Value & "') and timevalue(datum)>timevalue('" & rvse.Fields("datum").Value & "'))) order by datum")
400:                    For po = 0 To rs.Fields.Count - 1
402:                        If rs.Fields(po).Name = "poradie" Then doplnili = True : Exit For
410:                    Next po
412:                    If Not doplnili Then
414:                        rs.Close()
418:                        db_tempdata.TableDefs("zaloha1").Fields.Append(db_tempdata.TableDefs("zaloha1").CreateField("poradie", DAO.DataTypeEnum.dbLong))
420:                        rs = db_tempdata.OpenRecordset("SELECT * FROM zaloha1 ")
425:                        If Not rs.EOF Then
427:                            cislo = 1 : rs.MoveFirst()
428:                            While Not rs.EOF
430:                                rs.Edit()
432:                                rs.Fields("poradie").Value = cislo : cislo = cislo + 1
434:                                rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
435:                                rs.MoveNext()
436:                            End While
438:                            rs.Close()
440:                        End If
450:                    End If

452:                    rs = db_tempdata.OpenRecordset("select * from zaloha1 where pindex>=0 and ( datevalue(datum)>datevalue('" & rvse.Fields("datum").Value & "') or (datevalue(datum)=datevalue('" & rvse.Fields("datum").Value & "') and timevalue(datum)>timevalue('" & rvse.Fields("datum").Value & "'))) order by datum,poradie")
455:                    If Not rs.EOF Then
456:                        rs.MoveLast()
457:                        poc = rs.RecordCount
459:                        rs.MoveFirst()
460:                        i = 0
462:                        Do While rs.Fields("datum").Value = rvse.Fields("datum").Value
464:                            poc = poc - 1
466:                            i = i + 1
468:                            If rs.Fields("pindex").Value = rvse.Fields("PIndex").Value Then rs.MoveNext() : Exit Do
470:                            rs.MoveNext()
472:                            If rs.EOF Then Exit Do
474:                        Loop
475:                    Else
476:                        poc = 1
477:                    End If
                Else
480:                    i = 0

482:                    rs = db_tempdata.OpenRecordset("select * from zaloha1 where pindex>=0 ")
484:                    If Not rs.EOF Then
486:                        rs.MoveLast() : poc = rs.RecordCount
490:                    Else
492:                        poc = 1
494:                    End If
                End If

498:                For po = 0 To rs.Fields.Count - 1
500:                    If rs.Fields(po).Name = "poradie" Then doplnili = True : Exit For
502:                Next
504:                If Not doplnili Then
506:                    rs.Close()
508:                    db_tempdata.TableDefs("zaloha1").Fields.Append(db_tempdata.TableDefs("zaloha1").CreateField("poradie", DAO.DataTypeEnum.dbLong))

510:                    rs = db_tempdata.OpenRecordset("select * from zaloha1 ")
512:                    If Not rs.EOF Then
514:                        cislo = 1 : rs.MoveFirst()
516:                        While Not rs.EOF
518:                            rs.Edit()
520:                            rs.Fields("poradie").Value = cislo : cislo = cislo + 1
522:                            rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
523:                            rs.MoveNext()
524:                        End While
526:                        rs.Close()
528:                        rs = db_tempdata.OpenRecordset("select * from zaloha1 where pindex>=0 ")
529:                    End If
530:                End If


532:                ReDim peciat(0 To poc)

536:                If Not rs.EOF Then rs.MoveFirst()
540:                If Not rs.EOF And i > 0 Then
542:                    For po = 1 To i
544:                        rs.MoveNext()
546:                    Next po
548:                End If
550:                If Not rs.EOF Then
552:                    po = 0
554:                    Do While Not rs.EOF
556:                        peciat(po).pindex = rs.Fields(0).Value
558:                        peciat(po).Type = rs.Fields(1).Value
560:                        peciat(po).time = rs.Fields(2).Value
562:                        po = po + 1
564:                        rs.MoveNext()
566:                    Loop
567:                    rs.MoveLast()
570:                    uloz_pecitaky(po, poc, peciat, True)
584:                    If rvse.NoMatch Then
586:                        rvse.AddNew()
588:                        rvse.Fields("Subor").Value = polsubory(p1)
590:                    Else
592:                        rvse.Edit()
594:                    End If
596:                    rvse.Fields("PIndex").Value = rs.Fields("PIndex").Value 'tym som si isty ze ma udaj z minuleho dna
598:                    rvse.Fields("datum").Value = rs.Fields("datum").Value
599:                    rvse.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
600:                End If
602:                rs.Close()
604:                rs = Nothing
606:                db_tempdata.Close()
608:                db_tempdata = Nothing
610:                Debug.Print(polsubory(p1))
614:            End If
616:        Next p1
620:        rvse.Close()
622:        prdoch.Close()
624:        prdoch = Nothing
628:    End If
710:    On Error Resume Next
720:    SetWorkState("Prebieha nacitanie z touch")
730:    rvse = datadb.OpenRecordset("SELECT * FROM Touch", DAO.RecordsetTypeEnum.dbOpenDynaset)
740:    Do While Not rvse.EOF
750:        On Error GoTo errortouch
        ' po counts stamps copied from the current Touch database. It is zeroed before the open so
        ' that errortouch saves only stamps this entry has already copied. Each copied row is
        ' deleted from zaloha at once, so an entry that was read fully is empty on the next run.
        po = 0
770:        prdoch = DAODBEngine_definst.OpenDatabase(rvse.Fields("Subor").Value, False, False)
800:        rs = prdoch.OpenRecordset("select pindex,type,date,type_1 from zaloha where pindex>=0 ")
805:        If Not rs.EOF Then
808:            rs.MoveLast()
810:            rs.MoveFirst()
812:        End If
814:        poc = rs.RecordCount
818:        ReDim peciat(0 To poc)
820:        po = 0
822:        Do While Not rs.EOF
824:            peciat(po).pindex = rs.Fields(0).Value
826:            peciat(po).Type = rs.Fields(1).Value
828:            peciat(po).time = rs.Fields(2).Value
830:            peciat(po).Type_1 = rs.Fields(3).Value
834:            po = po + 1
836:            rs.Delete()
838:            rs.MoveNext()
840:        Loop
841:        uloz_pecitaky(po, poc, peciat, True) : po = 0

842:        rs.Close()
844:        prdoch.Close()
846:        prdoch = Nothing

858:        adresar = rvse.Fields("Subor").Value
860:        treba = True
862:        Do While Len(adresar) > 0 And treba = True
864:            If Mid(adresar, Len(adresar), 1) = "\" Then treba = False Else adresar = Mid(adresar, 1, Len(adresar) - 1)
868:        Loop
869:        If Len(adresar) > 0 Then
870:            adresar = adresar & "Fotky\"
872:            Kopiruj_adresar_fotky(adresar, ulozfotky)
874:        End If
        ' Reached both after a normal pass and on any error within one Touch entry. After a normal
        ' pass po is already 0, so nothing is saved twice. After an error, the rows copied so far,
        ' which are already deleted from the source, are still handed to uloz_pecitaky.
        errortouch:
        ' Clears the error being handled. Otherwise the handler would stay active, and a later
        ' error in the next entries could not be trapped by errortouch.
        On Error GoTo -1
        On Error Resume Next
        If po > 0 Then uloz_pecitaky(po, poc, peciat, True) : po = 0
        ' On the normal path prdoch is already Nothing, so this closes only a database left open
        ' by an error.
        If Not prdoch Is Nothing Then prdoch.Close() : prdoch = Nothing
876:        rvse.MoveNext()
880:    Loop
890:    rvse.Close()
900:    SetWorkState("")
912:    On Error GoTo errordoplnenie

        '-------------------------aby mohlo nacitat pecitaky znova
950:    datadb3 = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
1000:   polie = kolko_je_peciatok(doplnili, Nothing)
1006:   datadb3.Close()
1010:   If polie > 0 Then 'naslo posledne data
1015:       If Not doplnili Then msgbox1("Pri poslednnom načítaní operacia zlyhala, načítavam staré udaje", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
1020:       datadb3 = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
1030:       nacitaj_pecitaky(polie, peciat, Nothing)
1045:       SetWorkState("prebieha výpočet dochádzky")
1050:       ProcessData(polie, peciat)
1055:       SetWorkState("")
1060:       zdopln = False
1070:       mnuSave_Click(mnuSave, New System.EventArgs())
1080:       vymaz_pecitaky()
1090:       SetWorkState("")
1094:   End If

1095:   If lentouch Then
1100:       ProcessData(0, peciat)
1140:   Else
1150:       datadb3 = Nothing
1160:       On Error GoTo errornacitaniedat
1170:       If cakaj_Serialport And mscserial.zoserveru Then posledna_zmen_nacit = False : Exit Sub
1180:       cakaj_Serialport = True
1190:       If zisti_hardwarkluc() <> heslo_hard Then
1200:           msgbox1(neplatnyharkluc, MsgBoxStyle.Critical, "", Nothing, Nothing) : posledna_zmen_nacit = False : cakaj_Serialport = False
1210:           Exit Sub
1220:       End If
1240:       mscserial.portopen = True
1250:       If VerifyOnLine() Then cakaj_Serialport = False : posledna_zmen_nacit = False : Exit Sub
1260:       spravdopln = ComReceiv(3, Chr(23))
1270:       SetWorkState("Prebieha doplnenie údajov")
1272:       po = 0

1280:       On Error GoTo errornacitaniedat
1290:       SetWorkState(TEXT21)
1300:       spravdopln = ComReceiv(3, Chr(23))
1302:       po2 = spravdopln(2)
1310:       rvse = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 ORDER BY name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
            'ak vobec
1320:       If rvse.BOF Then GoTo endprerob
1340:       For po = 0 To 899
1350:           PecChanged(po) = False
1360:       Next po
'------------
1370:       If lentouch Then
1380:           ProcessData(0, peciat)
1400:       Else
                'kontrola on-line je tu mozna neaktualizovana
1410:           On Error GoTo endprerob
1420:           If VerifyOnLine() Then cakaj_Serialport = False : posledna_zmen_nacit = False : Exit Sub

1430:           Zisti_verziu(oznaczverziu)
1440:           For po = 0 To po2 - 1
1450:               On Error GoTo endprerob

1455:               spravdopln = ComReceiv(2, Chr(22) & Chr(po)) 'vzdy sa pýta
1456:               If verzia_nova Then spravdopln = ComReceiv(7, Chr(28)) : datumcas = GetDateTime(spravdopln)
1457:               spravdopln = ComReceiv(4, Chr(7))

1458:               poc = spravdopln(2) * 256 + spravdopln(3)
1470:               If poc > 0 Then
1480:                   ReDim peciat(0 To poc - 1)
1500:               End If
1510:               For blok = 0 To (poc + 3) \ 4 - 1
1520:                   spravdopln = ComReceiv(18, Chr(8))

1530:                   Call LoadData(peciat, po, spravdopln, IIf(poc - blok * 4 > 4, 4, poc - blok * 4), blok * 4, datumcas, oznaczverziu)
1540:               Next blok
1545:               SetWorkState("prebieha výpočet dochádzky")

1550:               On Error GoTo errordoplnenie
1560:               prerob_peciatky(poc, peciat)
1562:               If poc > 0 Then
1563:                   SetWorkState("Prebieha uloženie pečiatok")
1564:                   uloz_pecitaky(polie, poc, peciat, False)
1565:               End If
1566:               spravdopln = ComReceiv(2, Chr(18))
1568:               SetWorkState("Prebieha doplnenie dochadzky")
1570:           Next po
            End If
        End If
1571:   datadb3 = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
1572:   polie = kolko_je_peciatok(doplnili, Nothing)
1574:   datadb3.Close() : datadb3 = Nothing
1576:   If polie > 0 Then
1578:       datadb3 = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
1580:       nacitaj_pecitaky(polie, peciat, Nothing)
1582:       SetWorkState("Prebieha výpočet dochádzky")
1584:       ProcessData(polie, peciat)
1610:   End If
1620:   SetWorkState("")
1630:   FileDirty = True
1632:   bDataAdded = True
1640:   TreeView1_AfterSelect(TreeView1, Nothing)

1650:   If DochSQL <> "" Then Call showpeciatky(DochSQL, Nothing) : Call ShowSumar(False)
1660:   GoTo endprerob

' Reached on an error while reloading or processing leftover backup stamps, or in a device index
' once prerob_peciatky is reached. It clears FileName and sets ukonciprogram. It neither saves nor
' calls vymaz_pecitaky, so whatever the backup holds is left for kolko_je_peciatok on the next
' run.
errordoplnenie:
1670:   If Not datadb3 Is Nothing Then datadb3.Close() : datadb3 = Nothing
1672:   msgbox1(TEXT22 & " Vypnite program a spustite doplnenie údajov", MsgBoxStyle.Critical, Text1, Nothing, Nothing)
1680:   SetWorkState("")
1690:   FileName = ""
1700:   ukonciprogram = True
1710:   If Me.Visible = True Then Me.dbgDoch.Focus()
1720:   cakaj_Serialport = False : posledna_zmen_nacit = False
1730:   Exit Sub
' Common end of an import. It is reached after the final reload, when no Persons have State = 1,
' or on an error in a device index before prerob_peciatky. If the port is open, it is closed while
' Vypocitaj_sumar runs and then reopened. The file is then saved with zdopln False, and
' vymaz_pecitaky clears the backup.
endprerob:
1740:       rvse = Nothing
1750:       SetWorkState("")
1752:       If mscserial.portopen Then
1753:           mscserial.portopen = False
1755:           Vypocitaj_sumar()
1756:           mscserial.portopen = True
1757:       Else
1758:           Vypocitaj_sumar()
            End If
1765:       zdopln = False : mnuSave_Click(mnuSave, New System.EventArgs())

1780:       vymaz_pecitaky()
1790:       SetWorkState("")
1800:       If Me.Visible = True Then Me.dbgDoch.Focus()
1810:       cakaj_Serialport = False : posledna_zmen_nacit = False
1820:   Exit Sub
' Reached on an error from the hardware-key check up to the Persons query, while the port is
' opened and the first replies are read. It does not save. A CommPort of 100 is reported as
' ServerCommport instead of a number.
errornacitaniedat:
1830:   If mscserial.portopen Then mscserial.portopen = False
1840:   SetWorkState("")
1850:   cakaj_Serialport = False
1860:   posledna_zmen_nacit = False
1870:   msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical, Text1, Nothing, Nothing)
1880:   Me.dbgDoch.Focus()

End Sub

	''' <summary>
	''' Shows the stamps of one day chosen in Frmdatum, whose result arrives through vysl; an empty
	''' vysl shows nothing. cmdB selects the view. ShowVedladnes gets createpeciatkysql22 and the
	''' date is also stored in posldatum. ShowPeciatky2 gets both a stamp query and a names query
	''' for the same date.
	''' </summary>
	Public Sub mnuDataDay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataDay.Click

        ' Date text taken from vysl. DateValue parses it, and text it cannot parse raises an error
        ' that errorchyby reports.
        Dim Skup As String

10:     Call dbgDoch_ClickEvent(dbgDoch, New System.EventArgs())
20:     Frmdatum.ShowDialog()
30:     Dim datum2 As String
40:     Skup = vysl
50:     spusti = False
60:     datum2 = "true"
70:     If TreeView1.SelectedNode Is Nothing Then TreeView1.SelectedNode = TreeView1.Nodes.Item(1) 'toto by malo urcit ze je vybrany uzol
80:     datum2 = Mid(CStr(TreeView1.SelectedNode.Tag), 8)

        ' datum2 is the selected node's Tag from its eighth character on, so a Tag of 10
        ' characters gives its last 3. With no selection, Nodes.Item(1), the second root node, is
        ' selected first.
        On Error GoTo errorchyby
90:     If Skup <> "" Then
100:        Me.Refresh()
110:        If cmdB Then
120:            posldatum = DateValue(Skup)
130:            Call ShowVedladnes(createpeciatkysql22(DateValue(Skup), datum2))
140:        Else
150:            Call ShowPeciatky2(CreatePeciatkySQL2(DateValue(Skup), datum2), CreateNamesSQL(DateValue(Skup)), DateValue(Skup))
            End If
162:        lblDoch.Text = Dochazka_2 & VB6.Format(DateValue(Skup), "d.m.yyyy")
        End If
170: Exit Sub
' Any error once the handler is set ends here with the TEXT25 message, and nothing is retried.
errorchyby:
180:    msgbox1(TEXT25, MsgBoxStyle.Exclamation, TEXT23, Nothing, Nothing)
    End Sub


End Class
