Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>
''' The terminal over a serial link (a COM port chosen in the menu, on one end of a socat pty pair
''' served by the fake terminal), and the upload without erasing.
''' </summary>
Public Class SerialTests
    Private Shared ReadOnly Base As New Date(2024, 3, 4)

    ''' <summary>
    ''' COM4 (menu), named by DOCHADZKOMER_COM4 as one end of a pty pair; the fake terminal serves
    ''' the other end. A download over it pairs the stamps in Peciatky and empties the terminal.
    ''' </summary>
    <Fact>
    Public Sub DownloadOverComPort()
        Dim dir = Harness.NewFolder()
        Dim socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & dir & "/com4 pty,raw,echo=0,link=" & dir & "/term") With {.UseShellExecute = False})
        Dim fake As New FakeTerminal.Terminal()
        Try
            Dim w = Stopwatch.StartNew()
            Do Until File.Exists(dir & "/com4") And File.Exists(dir & "/term") Or w.ElapsedMilliseconds > 5000
                Threading.Thread.Sleep(20)
            Loop
            fake.StartSerial(dir & "/term")
            Environment.SetEnvironmentVariable("DOCHADZKOMER_COM4", dir & "/com4")
            Harness.Run(Sub()
                            Dim f = Harness.NewDatabaseFile()
                            ' A fresh start has no port chosen yet and no connection.
                            f.mscserial.diconnect()
                            For Each i In {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 100}
                                f.mnuCom(i).Checked = False
                            Next
                            Try
                                f.mnuCom_Click(f.mnuCom(4), EventArgs.Empty)
                                Assert.Equal(4, CInt(f.mscserial.CommPort))
                                TerminalTests.AddPerson(0, "Novak Jan", "0000000000001234")
                                fake.AddRecord(0, 0, 0, Base.AddMinutes(478))
                                fake.AddRecord(0, 0, 1, Base.AddMinutes(990))
                                Harness.Answers.Enqueue(DialogResult.Yes)
                                f.mnuDataAdd1_Click(f.mnuDataAdd1, EventArgs.Empty)
                                Assert.Empty(fake.Banks(0).Records)
                                Assert.Equal({"0;" & CStr(Base.AddMinutes(478)) & ";" & CStr(Base.AddMinutes(990))},
                                             Rows("SELECT PIndex, Time1, Time2 FROM Peciatky"))
                                Assert.False(cakaj_Serialport)
                            Finally
                                f.mscserial.portopen = False
                            End Try
                        End Sub)
        Finally
            Environment.SetEnvironmentVariable("DOCHADZKOMER_COM4", Nothing)
            fake.Stop()
            socat.Kill()
            socat.WaitForExit()
        End Try
    End Sub

    ''' <summary>
    ''' Upload "Bez vymazania" (Command3, hidden in the designer): the employees are written to their
    ''' slots while the terminal's other persons and its stamps stay.
    ''' </summary>
    <Fact>
    Public Sub UploadWithoutErasingKeepsTerminalPersons()
        TerminalTests.OnTerminal(Sub(f, fake)
                                     TerminalTests.AddPerson(0, "Novak Jan", "0000000000001234")
                                     fake.SlotAt(0, 7).Name = System.Text.Encoding.ASCII.GetBytes("Stary Jozef     ")
                                     fake.AddRecord(0, 7, 0, Base)
                                     Harness.DialogHandlers("frmposielaniemena") = Sub(x) Harness.CallPrivate(x, "Command3_Click", DirectCast(x, frmposielaniemena).Command3, EventArgs.Empty)
                                     f.mnuprenos_Click(f.mnuPrenos, EventArgs.Empty)
                                     Assert.Equal({"Novak Jan", "0000000000001234", "Stary Jozef"},
                                                  {fake.SlotAt(0, 0).NameText, fake.SlotAt(0, 0).CodeText, fake.SlotAt(0, 7).NameText})
                                     Assert.Single(fake.Banks(0).Records)
                                     Assert.Empty(Harness.Messages)
                                 End Sub)
    End Sub
End Class
