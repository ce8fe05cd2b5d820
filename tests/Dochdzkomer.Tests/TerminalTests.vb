Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Terminal jobs against the fake terminal, reached through the program's server mode.</summary>
Public Class TerminalTests
    ''' <summary>
    ''' Base is midnight on 4 March 2024. Minute offsets become times, for example 478 = 7:58, 485 =
    ''' 8:05 and 990 = 16:30.
    ''' </summary>
    Private Shared ReadOnly Base As New Date(2024, 3, 4)

    ''' <summary>
    ''' New database plus a fake terminal on a free loopback port; points the program's server mode
    ''' at it as doch.ini would (Server, Port1, then SerialPort = 100 through the Serialport property).
    ''' </summary>
    Friend Shared Function Connect(ByRef fake As FakeTerminal.Terminal) As frmMain
        Dim f = Harness.NewDatabaseFile()
        fake = New FakeTerminal.Terminal()
        ' The fake is started on port 0, and the chosen port is read back through fake.Port.
        fake.Start(0)
        ' A fresh start has no port chosen yet and no connection.
        f.mscserial.diconnect()
        ' Every port menu item, 1–10 and 100, is unticked.
        For Each i In {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 100}
            f.mnuCom(i).Checked = False
        Next
        ' server and port1 are assigned before Serialport, in the order doch.ini would supply
        ' them.
        server = "127.0.0.1"
        port1 = fake.Port
        f.Serialport = 100
        Return f
    End Function

    Friend Shared Sub Disconnect(f As frmMain, fake As FakeTerminal.Terminal)
        ' The program disconnects first, then the fake terminal stops.
        f.mscserial.diconnect()
        fake.Stop()
        ' Every job releases the port for the next one.
        Assert.False(cakaj_Serialport)
    End Sub

    ''' <summary>Runs the job on a new database connected to a fresh fake terminal, and disconnects after it.</summary>
    Friend Shared Sub OnTerminal(job As Action(Of frmMain, FakeTerminal.Terminal))
        ' Connect fills fake through ByRef, so the job receives the same instance it configured.
        Harness.Run(Sub()
                        Dim fake As FakeTerminal.Terminal = Nothing
                        Dim f = Connect(fake)
                        ' The Finally block disconnects even when the job fails, so the port check
                        ' and the fake's shutdown always run.
                        Try
                            job(f, fake)
                        Finally
                            Disconnect(f, fake)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>An employee of the department (0 unless given) with default settings (DAO insert as the employee form stores it).</summary>
    Friend Shared Sub AddPerson(pindex As Integer, name As String, code As String, Optional department As Integer = 0)
        ' The whole table is opened so that AddNew sees every column.
        Dim rs = datadb.OpenRecordset("SELECT * FROM Persons")
        rs.AddNew()
        rs.Fields("Name").Value = name
        rs.Fields("Kode").Value = code
        rs.Fields("PIndex").Value = pindex
        rs.Fields("State").Value = 1
        rs.Fields("OIndex").Value = department
        rs.Fields("Name1").Value = name
        rs.Fields("Birth").Value = #1/1/1980#
        rs.Fields("StartDate").Value = #1/1/2020#
        ' The remaining columns as the employee form fills them: text " ", numbers 0, flags False.
        For i = 0 To rs.Fields.Count - 1
            If IsDBNull(rs.Fields(i).Value) Then
                Select Case rs.Fields(i).Type
                    Case DAO.DataTypeEnum.dbText : rs.Fields(i).Value = " "
                    Case DAO.DataTypeEnum.dbBoolean : rs.Fields(i).Value = False
                    ' The empty Case leaves date and memo columns Null.
                    Case DAO.DataTypeEnum.dbDate, DAO.DataTypeEnum.dbMemo
                    ' All remaining types are numeric and get 0.
                    Case Else : rs.Fields(i).Value = 0
                End Select
            End If
        Next
        rs.Update()
        rs.Close()
        ' Settings are created over the same 1900–2999 range as in StatTests.TwoDepartments.
        default_settings(pindex, #1/1/1900#, #1/1/2999#)
    End Sub

    Private Shared Function T(minutes As Integer) As String
        ' CStr formats the date in the current culture, the same conversion the Rows comparisons
        ' are written against.
        Return CStr(Base.AddMinutes(minutes))
    End Function

    <Fact>
    Public Sub DownloadPairsStampsAndEmptiesBackup()
        OnTerminal(Sub(f, fake)
                       AddPerson(0, "Novak Jan", "0000000000001234")
                       AddPerson(1, "Kovac Peter", "00000000000056AB")
                       ' The fake holds three records: two for person 0 (7:58 and 16:30) and one
                       ' for person 1 (8:05).
                       fake.AddRecord(0, 0, 0, Base.AddMinutes(478))
                       fake.AddRecord(0, 1, 0, Base.AddMinutes(485))
                       fake.AddRecord(0, 0, 1, Base.AddMinutes(990))
                       ' The queued Yes answers the download confirmation.
                       Harness.Answers.Enqueue(DialogResult.Yes)
                       f.mnuDataAdd1_Click(f.mnuDataAdd1, EventArgs.Empty)
                       ' The download empties bank 0 on the terminal.
                       Assert.Equal(0, fake.Banks(0).Records.Count)
                       ' The empty hardware-key field got the program's own key.
                       Assert.Equal(heslo_hard, System.Text.Encoding.GetEncoding(1252).GetString(fake.Key))
                       ' Person 0's 7:58 and 16:30 pair up into one row. Person 1's lone 8:05
                       ' gives a row with Time1 equal to Time2 and a different Type.
                       Assert.Equal({"0;" & T(478) & ";" & T(990) & ";1;1", "1;" & T(485) & ";" & T(485) & ";2;1"},
                                    Rows("SELECT PIndex, Time1, Time2, Type, Odchod FROM Peciatky ORDER BY PIndex"))
                       ' The zaloha backup table must be empty after the download.
                       Dim z = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
                       Assert.True(z.OpenRecordset("SELECT * FROM zaloha").EOF)
                       z.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub SetClockSendsPcTimeAndShowsTerminalTime()
        OnTerminal(Sub(f, fake)
                       ' The fake's clock starts 40 days behind the PC.
                       fake.ClockOffset = TimeSpan.FromDays(-40)
                       ' frmakt is confirmed as soon as it opens.
                       Harness.DialogHandlers("frmakt") = Sub(x) DirectCast(x, frmakt).Command3.PerformClick()
                       f.mnuaktcas_Click(f.mnuaktcas, EventArgs.Empty)
                       ' A 2-minute tolerance absorbs the time elapsed during the exchange. The
                       ' failure text adds the messages and the fake's log.
                       Assert.True(Math.Abs(fake.ClockOffset.TotalMinutes) < 2, String.Join(" | ", Harness.Messages) & " " & String.Join(" / ", fake.Log))
                       ' lblTime shows the terminal's clock as read back, in H:mm dd.MM.yyyy
                       ' format.
                       Assert.Equal(Format(fake.Clock, "H:mm dd.MM.yyyy"), f.lblTime.Text.Trim())
                   End Sub)
    End Sub

    <Fact>
    Public Sub VersionShowsModelAndNumber()
        OnTerminal(Sub(f, fake)
                       ' Version 302 is expected to appear as "3. 2": the major number after two
                       ' spaces and the minor number without a leading zero.
                       fake.Version = 302
                       f.mnuverziapristroja_Click(f.mnuverziapristroja, EventArgs.Empty)
                       Assert.Contains(Harness.Messages, Function(m) m.EndsWith(": Obtavio Dochádzkomer 2008 - verzia  3. 2"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub BellsAreReadAndWrittenInBcd()
        OnTerminal(Sub(f, fake)
                       ' Bell 2 is set in BCD, one decimal digit per nibble, so &H12, &H45 reads
                       ' as 12:45.
                       fake.Bells(2, 0) = &H12 : fake.Bells(2, 1) = &H45
                       Dim shown = ""
                       Harness.DialogHandlers("frmBudiky") = Sub(x)
                                                                 Dim b = DirectCast(x, frmBudiky)
                                                                 shown = b.mebTime(2).Text
                                                                 ' Bell 1 is set to 17:59, which must be written back
                                                                 ' as &H17, &H59.
                                                                 b.mebTime(1).Text = "17:59"
                                                                 b.cmdOk.PerformClick()
                                                             End Sub
                       f.mnuAlarm_Click(f.mnuAlarm, EventArgs.Empty)
                       Assert.Equal("12:45", shown)
                       ' Bell 2 is written back unchanged next to the new bell 1.
                       Assert.Equal({&H17, &H59, &H12, &H45}, {fake.Bells(1, 0), fake.Bells(1, 1), fake.Bells(2, 0), fake.Bells(2, 1)})
                       ' The first two Budiky rows mirror bells 1 and 2.
                       Assert.Equal({"17:59", "12:45"}, Rows("SELECT Time FROM Budiky").Take(2).Select(Function(r) Format(CDate(r), "HH:mm")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub DisplayWindowsAreReadAndWritten()
        OnTerminal(Sub(f, fake)
                       ' Window 26 holds 06:30–14:15 in BCD.
                       fake.Display(26, 0) = &H6 : fake.Display(26, 1) = &H30 : fake.Display(26, 2) = &H14 : fake.Display(26, 3) = &H15
                       Dim shown = ""
                       Harness.DialogHandlers("frmDisplay") = Sub(x)
                                                                  Dim d = DirectCast(x, frmDisplay)
                                                                  ' Window n is edited through controls n + 100, so
                                                                  ' window 26 shows in control 126.
                                                                  shown = d.mebCasOd(126).Text & "-" & d.mebCasDo(126).Text
                                                                  d.mebCasOd(100).Text = "22:10"
                                                                  d.mebCasDo(100).Text = "23:50"
                                                                  d.cmdOk.PerformClick()
                                                              End Sub
                       f.mnuDisplej_Click(f.mnuDisplej, EventArgs.Empty)
                       Assert.Equal("06:30-14:15", shown)
                       ' Window 0 (controls 100) receives 22:10–23:50 as BCD bytes.
                       Assert.Equal(New Byte() {&H22, &H10, &H23, &H50}, Enumerable.Range(0, 4).Select(Function(i) fake.Display(0, i)).ToArray())
                       ' Window 26 keeps its value.
                       Assert.Equal(&H14, fake.Display(26, 2))
                   End Sub)
    End Sub

    <Fact>
    Public Sub UploadEmployeesErasesTerminalFirst()
        OnTerminal(Sub(f, fake)
                       AddPerson(0, "Nováková Jana", "0000000000001234")
                       AddPerson(1, "Kovac Peter", "00000000000056AB")
                       ' Slot 7 is preloaded. It is empty after the upload, which shows the
                       ' terminal was erased before writing.
                       fake.SlotAt(0, 7).Name = System.Text.Encoding.ASCII.GetBytes("Stary Jozef     ")
                       Harness.DialogHandlers("frmposielaniemena") = Sub(x) DirectCast(x, frmposielaniemena).Command2.PerformClick()
                       f.mnuprenos_Click(f.mnuPrenos, EventArgs.Empty)
                       ' The terminal receives the name without diacritics: Nováková becomes
                       ' Novakova.
                       Assert.Equal({"Novakova Jana", "0000000000001234", "Kovac Peter", "00000000000056AB", ""},
                                    {fake.SlotAt(0, 0).NameText, fake.SlotAt(0, 0).CodeText, fake.SlotAt(0, 1).NameText, fake.SlotAt(0, 1).CodeText, fake.SlotAt(0, 7).NameText})
                       ' With two employees, the default version still marks 100 slots as used in
                       ' bank 0.
                       Assert.Equal(100, fake.Banks(0).UsedSlots)
                       ' No message means the upload ran without an error.
                       Assert.Empty(Harness.Messages)
                   End Sub)
    End Sub

    ''' <summary>Version 3.10: every employee's limit and day flags go to its slot, not only the first one's.</summary>
    <Fact>
    Public Sub UploadSendsRestrictionsOfEveryEmployee()
        OnTerminal(Sub(f, fake)
                       fake.Version = 310
                       AddPerson(0, "Novak Jan", "0000000000001234")
                       AddPerson(1, "Kovac Peter", "00000000000056AB")
                       ' Every person gets the same limit and day flag.
                       datadb.Execute("UPDATE Persons SET Obmedzovac = 5, Pracden = True")
                       ' The private Command3_Click handler is called directly through
                       ' Harness.CallPrivate.
                       Harness.DialogHandlers("frmposielaniemena") = Sub(x) Harness.CallPrivate(x, "Command3_Click", DirectCast(x, frmposielaniemena).Command3, EventArgs.Empty)
                       f.mnuprenos_Click(f.mnuPrenos, EventArgs.Empty)
                       ' Both slots receive 21, so the second employee is not skipped.
                       Assert.Equal({21, 21}, {CInt(fake.SlotAt(0, 0).Restriction), CInt(fake.SlotAt(0, 1).Restriction)})
                   End Sub)
    End Sub

    ''' <summary>Opening a file with an employee at index 250 sets the bank's slot count within the bank.</summary>
    <Fact>
    Public Sub OpenWithHighIndexSetsSlotCount()
        OnTerminal(Sub(f, fake)
                       AddPerson(250, "Novak Jan", "0000000000001234")
                       Dim name = FileName
                       ' The file is closed and reopened through the file dialog, answered by the
                       ' harness with the same name.
                       f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
                       Harness.AnswerFileDialog(f.dlgCommonDialog, name)
                       f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
                       Assert.Empty(Harness.Messages)
                       ' The slot count stays at the bank size of 100 instead of following index
                       ' 250.
                       Assert.Equal(100, fake.Banks(0).UsedSlots)
                   End Sub)
    End Sub

    ''' <summary>Version 3.01 (200 per bank): one employee rounds up to 200, so only bank 0 is marked as used.</summary>
    <Fact>
    Public Sub UploadMarksBanksByBankSize()
        OnTerminal(Sub(f, fake)
                       fake.Version = 301
                       ' A second bank is added so the test can show it stays unmarked.
                       fake.Banks.Add(New FakeTerminal.Bank())
                       AddPerson(0, "Novak Jan", "0000000000001234")
                       Harness.DialogHandlers("frmposielaniemena") = Sub(x) Harness.CallPrivate(x, "Command3_Click", DirectCast(x, frmposielaniemena).Command3, EventArgs.Empty)
                       f.mnuprenos_Click(f.mnuPrenos, EventArgs.Empty)
                       ' Bank 0 is rounded up to 200 slots, and bank 1 stays at 0.
                       Assert.Equal({200, 0}, {fake.Banks(0).UsedSlots, fake.Banks(1).UsedSlots})
                   End Sub)
    End Sub

    <Fact>
    Public Sub UploadRefusedAtEmployeeLimit()
        OnTerminal(Sub(f, fake)
                       AddPerson(0, "Novak Jan", "0000000000001234")
                       AddPerson(1, "Kovac Peter", "00000000000056AB")
                       ' The limit is 2, with two employees already present.
                       pocet_pindex = 2
                       f.mnuprenos_Click(f.mnuPrenos, EventArgs.Empty)
                       ' The single message embeds the limit between error_1 and error_2.
                       Assert.Equal(": " & error_1 & " 2 " & error_2, Harness.Messages.Single())
                       ' An empty log means nothing was sent to the terminal.
                       Assert.Empty(fake.Log)
                       ' The work state is reset, as after any other end of the upload.
                       Assert.Equal("", f.stbStatus.Panels.Item(1).Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DownloadIntoBackupOnlyKeepsPeciatkyEmpty()
        OnTerminal(Sub(f, fake)
                       AddPerson(0, "Novak Jan", "0000000000001234")
                       fake.AddRecord(0, 0, 0, Base.AddMinutes(478))
                       ' The second record uses code 27, which the backup stores differently.
                       fake.AddRecord(0, 0, 27, Base.AddMinutes(990))
                       Harness.Answers.Enqueue(DialogResult.Yes)
                       f.mnunacitatdoyalohy_Click(f.mnunacitatdoyalohy, EventArgs.Empty)
                       Assert.Empty(fake.Banks(0).Records)
                       ' The records leave the terminal but never reach Peciatky.
                       Assert.Empty(Rows("SELECT * FROM Peciatky"))
                       Dim z = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
                       Dim saved = datadb
                       ' Rows reads from datadb, so datadb points at the backup only for the query
                       ' and is then restored.
                       datadb = z
                       ' Code 27 (PV 60 %) is stored as 19 with type_1 = PV60_reprezentovane.
                       Dim backup = Rows("SELECT pindex, type, date, zonline, type_1 FROM zaloha ORDER BY date")
                       datadb = saved
                       z.Close()
                       ' Both rows are marked zonline True, and the second carries 19 with
                       ' PV60_reprezentovane.
                       Assert.Equal({"0;0;" & T(478) & ";True;0", "0;19;" & T(990) & ";True;" & PV60_reprezentovane}, backup)
                       ' The only message comes from the confirmation.
                       Assert.Single(Harness.Messages)
                   End Sub)
    End Sub

    <Fact>
    Public Sub EraseStampsAndPersonsInTerminal()
        OnTerminal(Sub(f, fake)
                       fake.AddRecord(0, 3, 0, Base)
                       fake.SlotAt(0, 3).Name = System.Text.Encoding.ASCII.GetBytes("Stary Jozef     ")
                       Harness.Answers.Enqueue(DialogResult.Yes)
                       ' Deleting stamps clears the records but keeps slot names.
                       f.mnuServisDelPec_Click(f.mnuServisDelPec, EventArgs.Empty)
                       Assert.Empty(fake.Banks(0).Records)
                       Assert.Equal("Stary Jozef", fake.SlotAt(0, 3).NameText)
                       Harness.Answers.Enqueue(DialogResult.Yes)
                       ' Deleting persons clears the slot names.
                       f.mnuServisDelPerson_Click(f.mnuServisDelPerson, EventArgs.Empty)
                       Assert.Equal("", fake.SlotAt(0, 3).NameText)
                       ' Each of the two operations produced one message.
                       Assert.Equal(2, Harness.Messages.Count)
                       ' A terminal that stops answering is reported, and the port is closed again.
                       fake.Stop()
                       Harness.Answers.Enqueue(DialogResult.Yes)
                       f.mnuServisDelPec_Click(f.mnuServisDelPec, EventArgs.Empty)
                       ' The port is closed after the failed job.
                       Assert.False(f.mscserial.portopen)
                       ' The failed job adds two messages: its confirmation and the failure
                       ' report.
                       Assert.Equal(4, Harness.Messages.Count)
                   End Sub)
    End Sub

    ''' <summary>
    ''' The download's hardware-key gate: a foreign key stops it with neplatnyharkluc and leaves the
    ''' stamps in the terminal; the program's own key and the "------" marker let it through.
    ''' </summary>
    <Fact>
    Public Sub HardwareKeyGate()
        ' There are three cases: a foreign key, the program's own key, and the "------" marker
        ' padded with x to 16 characters.
        For Each c In {New With {.Key = "JINYKLUC".PadRight(16), .Passes = False},
                       New With {.Key = "TESTKEY".PadRight(16), .Passes = True},
                       New With {.Key = "------".PadRight(16, "x"c), .Passes = True}}
            OnTerminal(Sub(f, fake)
                           AddPerson(0, "Novak Jan", "0000000000001234")
                           fake.Key = System.Text.Encoding.ASCII.GetBytes(c.Key)
                           fake.AddRecord(0, 0, 0, Base)
                           Harness.Answers.Enqueue(DialogResult.Yes)
                           f.mnuDataAdd1_Click(f.mnuDataAdd1, EventArgs.Empty)
                           ' A refused download leaves the record in bank 0.
                           Assert.Equal(If(c.Passes, 0, 1), fake.Banks(0).Records.Count)
                           Assert.Equal(c.Passes, Harness.Messages.All(Function(m) Not m.Contains(neplatnyharkluc)))
                           ' The key is never rewritten here, unlike the empty key in the download
                           ' test.
                           Assert.Equal(c.Key, System.Text.Encoding.ASCII.GetString(fake.Key))
                       End Sub)
        Next
    End Sub

    ''' <summary>Present now, with and without downloading first (the Yes/No of the question).</summary>
    <Fact>
    Public Sub PresentNowWithOptionalDownload()
        ' The same job runs once with Yes and once with No to the download question.
        For Each download In {True, False}
            OnTerminal(Sub(f, fake)
                           AddPerson(0, "Novak Jan", "0000000000001234")
                           AddPerson(1, "Kovac Peter", "00000000000056AB")
                           ' The record is stamped one minute after midnight today.
                           fake.AddRecord(0, 1, 0, Date.Today.AddMinutes(1))
                           ' The department the view filters on, and the tree built from it.
                           Dim o = datadb.OpenRecordset("SELECT * FROM Oddelenia")
                           ' The fields are filled by position. The last field is -1, like Parent
                           ' in StatTests.TwoDepartments.
                           o.AddNew() : o.Fields(0).Value = 0 : o.Fields(1).Value = "Vyroba" : o.Fields(2).Value = " " : o.Fields(3).Value = "Vyroba" : o.Fields(4).Value = -1 : o.Update() : o.Close()
                           f.ShowGroups()
                           ' The queued answer decides whether the download runs first.
                           Harness.Answers.Enqueue(If(download, DialogResult.Yes, DialogResult.No))
                           f.mnuPritomny1_Click(f.mnuPritomny1, EventArgs.Empty)
                           ' A download empties the terminal, while No leaves the record there.
                           Assert.Equal(If(download, 0, 1), fake.Banks(0).Records.Count)
                           ' The present count after Pritomny_1 is 1 with the download and 0
                           ' without it.
                           Assert.Equal(Pritomny_1 & If(download, "1", "0"), f.Label5.Text)
                           ' The only message is the question itself.
                           Assert.Single(Harness.Messages)
                       End Sub)
        Next
    End Sub
End Class
