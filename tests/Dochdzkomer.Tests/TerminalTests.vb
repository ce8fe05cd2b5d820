Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Terminal jobs against the fake terminal, reached through the program's server mode.</summary>
Public Class TerminalTests
    Private Shared ReadOnly Base As New Date(2024, 3, 4)

    ''' <summary>
    ''' New database plus a fake terminal on a free loopback port; points the program's server mode
    ''' at it as doch.ini would (Server, Port1, then SerialPort = 100 through the Serialport property).
    ''' </summary>
    Private Shared Function Connect(ByRef fake As FakeTerminal.Terminal) As frmMain
        Dim f = Harness.NewDatabaseFile()
        fake = New FakeTerminal.Terminal()
        fake.Start(0)
        ' A fresh start has no port chosen yet and no connection.
        f.mscserial.diconnect()
        For Each i In {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 100}
            f.mnuCom(i).Checked = False
        Next
        server = "127.0.0.1"
        port1 = fake.Port
        f.Serialport = 100
        Return f
    End Function

    Private Shared Sub Disconnect(f As frmMain, fake As FakeTerminal.Terminal)
        f.mscserial.diconnect()
        fake.Stop()
    End Sub

    ''' <summary>An employee with default settings (DAO insert as the employee form stores it).</summary>
    Private Shared Sub AddPerson(pindex As Integer, name As String, code As String)
        Dim rs = datadb.OpenRecordset("SELECT * FROM Persons")
        rs.AddNew()
        rs.Fields("Name").Value = name
        rs.Fields("Kode").Value = code
        rs.Fields("PIndex").Value = pindex
        rs.Fields("State").Value = 1
        rs.Fields("OIndex").Value = 0
        rs.Fields("Name1").Value = name
        rs.Update()
        rs.Close()
        default_settings(pindex, #1/1/1900#, #1/1/2999#)
    End Sub

    Private Shared Function Rows(sql As String) As List(Of String)
        Dim r As New List(Of String)
        Dim rs = datadb.OpenRecordset(sql)
        Do While Not rs.EOF
            Dim s As New List(Of String)
            For i = 0 To rs.Fields.Count - 1
                s.Add(CStr(If(IsDBNull(rs.Fields(i).Value), "", rs.Fields(i).Value)))
            Next
            r.Add(String.Join(";", s))
            rs.MoveNext()
        Loop
        rs.Close()
        Return r
    End Function

    Private Shared Function T(minutes As Integer) As String
        Return CStr(Base.AddMinutes(minutes))
    End Function

    <Fact>
    Public Sub DownloadPairsStampsAndEmptiesBackup()
        Harness.Run(Sub()
                        Dim fake As FakeTerminal.Terminal = Nothing
                        Dim f = Connect(fake)
                        Try
                            AddPerson(0, "Novak Jan", "0000000000001234")
                            AddPerson(1, "Kovac Peter", "00000000000056AB")
                            fake.AddRecord(0, 0, 0, Base.AddMinutes(478))
                            fake.AddRecord(0, 1, 0, Base.AddMinutes(485))
                            fake.AddRecord(0, 0, 1, Base.AddMinutes(990))
                            Harness.Answers.Enqueue(DialogResult.Yes)
                            f.mnuDataAdd1_Click(f.mnuDataAdd1, EventArgs.Empty)
                            Assert.Equal(0, fake.Banks(0).Records.Count)
                            ' The empty hardware-key field got the program's own key.
                            Assert.Equal(heslo_hard, System.Text.Encoding.GetEncoding(1252).GetString(fake.Key))
                            Assert.Equal({"0;" & T(478) & ";" & T(990) & ";1;1", "1;" & T(485) & ";" & T(485) & ";2;1"},
                                         Rows("SELECT PIndex, Time1, Time2, Type, Odchod FROM Peciatky ORDER BY PIndex"))
                            Dim z = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
                            Assert.True(z.OpenRecordset("SELECT * FROM zaloha").EOF)
                            z.Close()
                        Finally
                            Disconnect(f, fake)
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub SetClockSendsPcTimeAndShowsTerminalTime()
        Harness.Run(Sub()
                        Dim fake As FakeTerminal.Terminal = Nothing
                        Dim f = Connect(fake)
                        Try
                            fake.ClockOffset = TimeSpan.FromDays(-40)
                            Harness.DialogHandlers("frmakt") = Sub(x) DirectCast(x, frmakt).Command3.PerformClick()
                            f.mnuaktcas_Click(f.mnuaktcas, EventArgs.Empty)
                            Assert.True(Math.Abs(fake.ClockOffset.TotalMinutes) < 2, String.Join(" | ", Harness.Messages) & " " & String.Join(" / ", fake.Log))
                            Assert.Equal(Format(fake.Clock, "H:mm dd.MM.yyyy"), f.lblTime.Text.Trim())
                        Finally
                            Disconnect(f, fake)
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub VersionShowsModelAndNumber()
        Harness.Run(Sub()
                        Dim fake As FakeTerminal.Terminal = Nothing
                        Dim f = Connect(fake)
                        Try
                            fake.Version = 302
                            f.mnuverziapristroja_Click(f.mnuverziapristroja, EventArgs.Empty)
                            Assert.Contains(Harness.Messages, Function(m) m.EndsWith(": Obtavio Dochádzkomer 2008 - verzia  3. 2"))
                        Finally
                            Disconnect(f, fake)
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub BellsAreReadAndWrittenInBcd()
        Harness.Run(Sub()
                        Dim fake As FakeTerminal.Terminal = Nothing
                        Dim f = Connect(fake)
                        Try
                            fake.Bells(2, 0) = &H12 : fake.Bells(2, 1) = &H45
                            Dim shown = ""
                            Harness.DialogHandlers("frmBudiky") = Sub(x)
                                                                      Dim b = DirectCast(x, frmBudiky)
                                                                      shown = b.mebTime(2).Text
                                                                      b.mebTime(1).Text = "17:59"
                                                                      b.cmdOk.PerformClick()
                                                                  End Sub
                            f.mnuAlarm_Click(f.mnuAlarm, EventArgs.Empty)
                            Assert.Equal("12:45", shown)
                            Assert.Equal({&H17, &H59, &H12, &H45}, {fake.Bells(1, 0), fake.Bells(1, 1), fake.Bells(2, 0), fake.Bells(2, 1)})
                            Assert.Equal({"17:59", "12:45"}, Rows("SELECT Time FROM Budiky").Take(2).Select(Function(r) Format(CDate(r), "HH:mm")))
                        Finally
                            Disconnect(f, fake)
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub DisplayWindowsAreReadAndWritten()
        Harness.Run(Sub()
                        Dim fake As FakeTerminal.Terminal = Nothing
                        Dim f = Connect(fake)
                        Try
                            fake.Display(26, 0) = &H6 : fake.Display(26, 1) = &H30 : fake.Display(26, 2) = &H14 : fake.Display(26, 3) = &H15
                            Dim shown = ""
                            Harness.DialogHandlers("frmDisplay") = Sub(x)
                                                                       Dim d = DirectCast(x, frmDisplay)
                                                                       shown = d.mebCasOd(126).Text & "-" & d.mebCasDo(126).Text
                                                                       d.mebCasOd(100).Text = "22:10"
                                                                       d.mebCasDo(100).Text = "23:50"
                                                                       d.cmdOk.PerformClick()
                                                                   End Sub
                            f.mnuDisplej_Click(f.mnuDisplej, EventArgs.Empty)
                            Assert.Equal("06:30-14:15", shown)
                            Assert.Equal(New Byte() {&H22, &H10, &H23, &H50}, Enumerable.Range(0, 4).Select(Function(i) fake.Display(0, i)).ToArray())
                            Assert.Equal(&H14, fake.Display(26, 2))
                        Finally
                            Disconnect(f, fake)
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub UploadEmployeesErasesTerminalFirst()
        Harness.Run(Sub()
                        Dim fake As FakeTerminal.Terminal = Nothing
                        Dim f = Connect(fake)
                        Try
                            AddPerson(0, "Nováková Jana", "0000000000001234")
                            AddPerson(1, "Kovac Peter", "00000000000056AB")
                            fake.SlotAt(0, 7).Name = System.Text.Encoding.ASCII.GetBytes("Stary Jozef     ")
                            Harness.DialogHandlers("frmposielaniemena") = Sub(x) DirectCast(x, frmposielaniemena).Command2.PerformClick()
                            f.mnuprenos_Click(f.mnuPrenos, EventArgs.Empty)
                            Assert.Equal({"Novakova Jana", "0000000000001234", "Kovac Peter", "00000000000056AB", ""},
                                         {fake.SlotAt(0, 0).NameText, fake.SlotAt(0, 0).CodeText, fake.SlotAt(0, 1).NameText, fake.SlotAt(0, 1).CodeText, fake.SlotAt(0, 7).NameText})
                            Assert.Equal(100, fake.Banks(0).UsedSlots)
                            Assert.Empty(Harness.Messages)
                        Finally
                            Disconnect(f, fake)
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub UploadRefusedAtEmployeeLimit()
        Harness.Run(Sub()
                        Dim fake As FakeTerminal.Terminal = Nothing
                        Dim f = Connect(fake)
                        Try
                            AddPerson(0, "Novak Jan", "0000000000001234")
                            AddPerson(1, "Kovac Peter", "00000000000056AB")
                            pocet_pindex = 2
                            f.mnuprenos_Click(f.mnuPrenos, EventArgs.Empty)
                            Assert.Equal(": " & error_1 & " 2 " & error_2, Harness.Messages.Single())
                            Assert.Empty(fake.Log)
                        Finally
                            Disconnect(f, fake)
                        End Try
                    End Sub)
    End Sub
End Class
