Imports System.Reflection
Imports System.Windows.Forms
Imports Dochádzkomer

' The program's forms open, the small dialogs hand their values back and the
' job forms do their jobs from their menu items.
Public Class FormTests

    ''' <summary>
    ''' Runs the clicks of a dialog handler after the handler returns, inside the dialog's own
    ''' loop, so that the message boxes and dialogs those clicks open are answered in turn; an
    ''' error closes the dialog and joins the messages.
    ''' </summary>
    Friend Shared Sub Later(d As Form, clicks As Action)
        ' BeginInvoke only posts the clicks to the dialog's message queue. The handler is called
        ' from the harness timer inside the modal loop, so the clicks run after it returns, while
        ' that loop still pumps. Each message box or dialog the clicks open then has its own modal
        ' loop, where the timer answers it in turn.
        d.BeginInvoke(Sub()
                          Try
                              clicks()
                          Catch ex As Exception
                              ' The exception goes into Messages, so tests that count or read the
                              ' messages see it. The dialog is closed so its modal loop ends and
                              ' the test fails on its asserts rather than waiting out the harness
                              ' timeout.
                              Harness.Messages.Add(ex.ToString())
                              d.Close()
                          End Try
                      End Sub)
    End Sub

    ''' <summary>
    ''' Every Form of the program is made (InitializeComponent reads its resources), shown on an
    ''' open database and closed. frmMain is only made: shown, its Load runs the licence check.
    ''' </summary>
    <Fact>
    Public Sub EveryFormOpens()
        ' Failures are collected, not asserted at once, so one form that throws does not hide the
        ' others; all of them are reported together after the loop.
        Dim failures As New List(Of String)
        Harness.Run(Sub()
                        Harness.NewDatabaseFile()
                        ' The open file's name is kept so that a form that closes the database can
                        ' be followed by reopening the same file.
                        Dim subor = FileName
                        ' Every concrete Form type in the program's assembly is taken. Abstract
                        ' ones cannot be made, and sorting by name keeps the order the same from
                        ' run to run, so a failure that depends on a previous form repeats.
                        For Each t In GetType(frmMain).Assembly.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract).OrderBy(Function(x) x.Name)
                            ' The main window is the harness's own (made by NewDatabaseFile above).
                            If t Is GetType(frmMain) Then Continue For
                            Dim f As Form = Nothing
                            Try
                                ' The True argument lets Activator use a non-public parameterless
                                ' constructor as well as a public one.
                                f = DirectCast(Activator.CreateInstance(t, True), Form)
                                f.Show()
                                f.Close()
                            Catch ex As Exception
                                ' Only the innermost exception is kept, cut to its first four
                                ' lines (the message and the top frames) and joined, so each
                                ' failure stays one short entry.
                                failures.Add(t.Name & ": " & ex.GetBaseException().ToString().Split(CChar(vbLf)).Take(4).Aggregate(Function(a, b) a & b))
                            Finally
                                ' The form is disposed only if Close did not already do it, for
                                ' example when Show threw before Close was reached.
                                If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
                                ' What a closed form leaves in the queue would end the next modal loop.
                                Application.DoEvents()
                                ' A form closed without its choice (e.g. the login) may close the file: open it again.
                                Try
                                    ' Reading any property of datadb throws once the database is
                                    ' closed; the value itself is not used, only whether the read
                                    ' succeeds.
                                    Dim n = datadb.TableDefs.Count
                                Catch
                                    ' The file is reopened so the next form is again shown on an
                                    ' open database.
                                    OpenFile(subor)
                                End Try
                            End Try
                        Next
                    End Sub)
        ' Harness.Messages is added to the failure text so message boxes raised by the forms show
        ' up next to the exceptions.
        Assert.True(failures.Count = 0, String.Join(vbLf, failures) & vbLf & "messages: " & String.Join(" | ", Harness.Messages))
    End Sub

    ''' <summary>
    ''' The dialogs of frmMain's menus hand their values back: Nastserv the server and ports (a port
    ''' that is no number changes nothing), frmnazovfirmy the company into the database
    ''' properties, frmakt the choice that picks the clock job's branch (Zrušiť returns at once,
    ''' Nastaviť opens the link and reports a server that does not answer).
    ''' </summary>
    <Fact>
    Public Sub MenuDialogsHandBackTheirValues()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' Binding to port 0 makes the system pick a free port. Stopping the
                        ' listener straight away leaves a port on the loopback address with
                        ' nothing listening, which the clock job below uses as a server that does
                        ' not answer.
                        Dim zly = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                        zly.Start()
                        Dim volnyPort = CType(zly.LocalEndpoint, Net.IPEndPoint).Port
                        zly.Stop()
                        ' The text "x" runs first, then the free port: per the summary, the
                        ' non-numeric port must leave the settings unchanged, and the numeric one
                        ' must be stored.
                        For Each p In {"x", CStr(volnyPort)}
                            ' The current value is copied into a local that the handler below
                            ' closes over.
                            Dim port = p
                            ' AnswerDialogs removes a handler once it has used it, so the handler
                            ' is set again on every pass.
                            Harness.DialogHandlers("Nastserv") = Sub(d)
                                                                     Dim n = DirectCast(d, Nastserv)
                                                                     n.Text2.Text = "127.0.0.1"
                                                                     n.Text3.Text = port
                                                                     Later(d, Sub()
                                                                                  n.Command1.PerformClick()
                                                                                  ' If Command1 leaves the dialog open, as for a
                                                                                  ' refused port, Command2 is clicked as well. Without
                                                                                  ' it the modal loop would never end and Run would
                                                                                  ' time out.
                                                                                  If n.Visible Then n.Command2.PerformClick()
                                                                              End Sub)
                                                                 End Sub
                            f.mnunastserver_Click(f.mnunastserver, EventArgs.Empty)
                        Next
                        ' The two passes together may raise exactly one message box.
                        Assert.Equal(1, Harness.Messages.Count)
                        ' server and port1 are the program's shared settings, so after both passes
                        ' they must hold the values of the numeric pass.
                        Assert.Equal("127.0.0.1", server)
                        Assert.Equal(volnyPort, port1)

                        Harness.DialogHandlers("frmnazovfirmy") = Sub(d)
                                                                      Dim n = DirectCast(d, frmnazovfirmy)
                                                                      n.Text1.Text = "Píla s.r.o."
                                                                      n.Text2.Text = "12345678"
                                                                      n.Option2.Checked = True
                                                                      n.cmdOK.PerformClick()
                                                                  End Sub
                        f.mnunayovfirmy_Click(f.mnunayovfirmy, EventArgs.Empty)
                        ' The company name and ID land as named properties of the open database,
                        ' not in form fields.
                        Assert.Equal("Píla s.r.o.", datadb.Properties("firmanazov").Value)
                        Assert.Equal("12345678", datadb.Properties("firmaIco").Value)
                        ' Option2 being checked must store Firmaco as False.
                        Assert.False(CBool(datadb.Properties("Firmaco").Value))

                        ' The link window is the My.Forms default instance, which BehindLicence
                        ' reset to Nothing, so this is a fresh one for this test.
                        Dim link = Global.Dochádzkomer.My.MyProject.Forms.mscserial
                        link.nastavserver = True
                        link.nazovserveru = server
                        link.port1 = port1
                        ' Cleared so the next two asserts count only what the clock job reports.
                        Harness.Messages.Clear()
                        ' Command2 is Zrušiť: the job must return without any message box.
                        Harness.DialogHandlers("frmakt") = Sub(d) DirectCast(d, frmakt).Command2.PerformClick()
                        f.mnuaktcas_Click(f.mnuaktcas, EventArgs.Empty)
                        Assert.Empty(Harness.Messages)
                        ' Command3 is Nastaviť: the job opens the link to the silent port and must
                        ' report exactly one error naming ServerCommport.
                        Harness.DialogHandlers("frmakt") = Sub(d) DirectCast(d, frmakt).Command3.PerformClick()
                        f.mnuaktcas_Click(f.mnuaktcas, EventArgs.Empty)
                        Assert.Contains("ServerCommport", Assert.Single(Harness.Messages))
                        ' After the failure the program must not be left waiting on the serial
                        ' port.
                        Assert.False(cakaj_Serialport)
                        ' The flag set above is put back to False.
                        link.nastavserver = False
                    End Sub)
    End Sub

    ''' <summary>
    ''' Frmoddelenie gives frmGroup a new department under a parent; Frmnastgraf gives
    ''' Frmstatistika the chart kinds, and Zrušiť keeps them.
    ''' </summary>
    <Fact>
    Public Sub FormDialogsHandBackTheirValues()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' Výroba is created first so it already exists when Lakovňa chooses it as
                        ' its parent.
                        For Each d In {"Výroba", "Lakovňa"}
                            Dim nazov = d
                            ' Frmoddelenie only opens after cmdNew is clicked inside frmGroup's
                            ' loop, so its handler is installed when frmGroup itself appears.
                            Harness.DialogHandlers("frmGroup") = Sub(g)
                                                                     Harness.DialogHandlers("Frmoddelenie") = Sub(o)
                                                                                                                  Dim n = DirectCast(o, Frmoddelenie)
                                                                                                                  n.Text1.Text = nazov
                                                                                                                  n.Text2.Text = "7"
                                                                                                                  If nazov = "Lakovňa" Then
                                                                                                                      n.Option2.Checked = True
                                                                                                                      ' FindStringExact gives -1 when Výroba is missing.
                                                                                                                      ' The index then selects nothing, and the parent
                                                                                                                      ' check below fails.
                                                                                                                      n.Combo1.SelectedIndex = n.Combo1.FindStringExact("Výroba")
                                                                                                                  End If
                                                                                                                  n.cmdOK.PerformClick()
                                                                                                              End Sub
                                                                     ' Through Later the cmdNew click runs inside
                                                                     ' frmGroup's modal loop, where the timer can answer
                                                                     ' Frmoddelenie; cmdOK then closes frmGroup so the
                                                                     ' menu handler returns.
                                                                     Later(g, Sub()
                                                                                  DirectCast(g, frmGroup).cmdNew.PerformClick()
                                                                                  DirectCast(g, frmGroup).cmdOK.PerformClick()
                                                                              End Sub)
                                                                 End Sub
                            f.mnuGroup_Click(f.mnuGroup, EventArgs.Empty)
                        Next
                        ' Self-join on Oddelenia: o is the Lakovňa row and r the row whose OIndex
                        ' equals o.Parent, so the single column is the parent's name.
                        Dim rs = datadb.OpenRecordset("SELECT r.Name FROM Oddelenia o, Oddelenia r WHERE o.Name = 'Lakovňa' AND r.OIndex = o.Parent")
                        Assert.False(rs.EOF, String.Join(" | ", Harness.Messages))
                        Assert.Equal("Výroba", rs.Fields(0).Value)
                        rs.Close()

                        ' Frmstatistika is made directly and never shown; its private button
                        ' handler is called through reflection.
                        Dim s As New Frmstatistika()
                        ' Chart types 1 and 5, both flat. The dialog must open with List1 on index
                        ' 1, the first chart's type.
                        s.Chartfx1.ChartType = 1 : s.Chartfx1.Chart3D = False
                        s.Chartfx2.ChartType = 5 : s.Chartfx2.Chart3D = False
                        Harness.DialogHandlers("Frmnastgraf") = Sub(d)
                                                                    Dim n = DirectCast(d, Frmnastgraf)
                                                                    Assert.Equal(1, n.List1.SelectedIndex)
                                                                    ' Picking index 2 and List2 index 0 must give chart
                                                                    ' 1 type 2 and turn both charts to 3D.
                                                                    n.List1.SelectedIndex = 2
                                                                    n.List2.SelectedIndex = 0
                                                                    n.cmdOK.PerformClick()
                                                                End Sub
                        Harness.CallPrivate(s, "Cmdvybergrafu_Click", s.Cmdvybergrafu, EventArgs.Empty)
                        Assert.Equal(2, CInt(s.Chartfx1.ChartType))
                        Assert.True(s.Chartfx1.Chart3D)
                        Assert.True(s.Chartfx2.Chart3D)
                        ' cmdZrus must leave what the previous OK set: chart 1 stays at type 2.
                        Harness.DialogHandlers("Frmnastgraf") = Sub(d) DirectCast(d, Frmnastgraf).cmdZrus.PerformClick()
                        Harness.CallPrivate(s, "Cmdvybergrafu_Click", s.Cmdvybergrafu, EventArgs.Empty)
                        Assert.Equal(2, CInt(s.Chartfx1.ChartType))
                        ' The form was never shown, so it is disposed here.
                        s.Dispose()
                    End Sub)
    End Sub

    ''' <summary>
    ''' Automatický štart: frmAutom hands frmMain the file and the time lines it writes to
    ''' doch.ini; a time that is no time is refused.
    ''' </summary>
    <Fact>
    Public Sub AutomaticStartListReachesMain()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        Harness.DialogHandlers("frmAutom") = Sub(d)
                                                                 Dim n = DirectCast(d, frmAutom)
                                                                 ' The clicks run through Later because the refused
                                                                 ' time opens a message box that must be answered
                                                                 ' inside frmAutom's loop.
                                                                 Later(d, Sub()
                                                                              n.Text1.Text = FileName
                                                                              n.Text2.Text = "7:30"
                                                                              n._Check1_0.Checked = True
                                                                              n._Check1_7.Checked = True
                                                                              n.Command2.PerformClick()
                                                                              ' "nie" is not a time, so this second add must be
                                                                              ' refused with the one message box asserted below
                                                                              ' and must add no line.
                                                                              n.Text2.Text = "nie"
                                                                              n.Command2.PerformClick()
                                                                              ' The test relies on this click ending the dialog,
                                                                              ' since the menu handler has to return.
                                                                              n.Command4.PerformClick()
                                                                          End Sub)
                                                             End Sub
                        f.mnuAutom_Click(f.mnuAutom, EventArgs.Empty)
                        Assert.Single(Harness.Messages)
                        Assert.Equal(FileName, frmautom_ktory_subor)
                        ' One line only, because the refused time added none.
                        Assert.Equal(1, frmautom_pocet)
                        ' The lines are read from index 1.
                        Assert.Equal("07:30 10000001", frmautom_jednotlive(1))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Prenos odpracovaného času: frmprenos keeps its settings in the database properties and
    ''' shows them again next time.
    ''' </summary>
    <Fact>
    Public Sub WorkedTimeTransferSettingsAreKept()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        Harness.DialogHandlers("frmprenos") = Sub(d)
                                                                  Dim n = DirectCast(d, frmprenos)
                                                                  ' Check1, Option1 index 2 and Text1 must end up as
                                                                  ' the database properties prenostreba, prenosako and
                                                                  ' prenospoko.
                                                                  n.Check1.Checked = True
                                                                  n._Option1_2.Checked = True
                                                                  n.Text1.Text = "15"
                                                                  n.OKButton.PerformClick()
                                                              End Sub
                        f.mnuPrenos_odpr_casu_Click(f.mnuPrenos_odpr_casu, EventArgs.Empty)
                        Assert.True(CBool(datadb.Properties("prenostreba").Value))
                        Assert.Equal(2, CInt(datadb.Properties("prenosako").Value))
                        Assert.Equal(15, CInt(datadb.Properties("prenospoko").Value))
                        Dim videne = ""
                        ' On the second opening the form only reports what it shows and is
                        ' cancelled, so nothing is saved a second time.
                        Harness.DialogHandlers("frmprenos") = Sub(d)
                                                                  Dim n = DirectCast(d, frmprenos)
                                                                  ' Joining the Booleans with & turns them into True
                                                                  ' or False, so the expected text is "True True 15".
                                                                  videne = n.Check1.Checked & " " & n._Option1_2.Checked & " " & n.Text1.Text
                                                                  n.CancelButton_Renamed.PerformClick()
                                                              End Sub
                        f.mnuPrenos_odpr_casu_Click(f.mnuPrenos_odpr_casu, EventArgs.Empty)
                        Assert.Equal("True True 15", videne)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The other job forms (their jobs are tested with the jobs) open from their menu items.
    ''' </summary>
    <Fact>
    Public Sub JobFormsOpenFromTheirMenus()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        Dim otvorene As New List(Of String)
                        ' zavri records the dialog's type name, then clicks a button reached
                        ' through its non-public backing field, which VB names with a leading
                        ' underscore for each WithEvents control.
                        Dim zavri = Sub(d As Form, tlacidlo As String)
                                        otvorene.Add(d.GetType().Name)
                                        DirectCast(d.GetType().GetField("_" & tlacidlo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d), Button).PerformClick()
                                    End Sub
                        Harness.DialogHandlers("frmDovod") = Sub(d) zavri(d, "Command7")
                        f.mnuDovodOchodu_Click(f.mnuDovodOchodu, EventArgs.Empty)
                        Harness.DialogHandlers("Frmprepocet") = Sub(d) zavri(d, "CancelButton_Renamed")
                        f.mnuprepocet_Click(f.mnuprepocet, EventArgs.Empty)
                        Harness.DialogHandlers("Frmzobrazprip") = Sub(d) zavri(d, "cmdZrus")
                        f.mnuzobraysumar_Click(f.mnuzobraysumar, EventArgs.Empty)
                        Harness.DialogHandlers("PrevedenieOpravy") = Sub(d) zavri(d, "cmdZrus")
                        f.mnuPrevedenieOpravy_Click(f.mnuPrevedenieOpravy, EventArgs.Empty)
                        ' Frmzmeny has no handler because it is not a modal dialog. Its visibility
                        ' is checked after the menu handler returns, and it is closed directly.
                        f.mnuzmeny_Click(f.mnuzmeny, EventArgs.Empty)
                        Dim z = Global.Dochádzkomer.My.MyProject.Forms.Frmzmeny
                        If z.Visible Then otvorene.Add("Frmzmeny")
                        z.Command2.PerformClick()
                        ' The names must appear in the same order as the menu calls above.
                        Assert.Equal({"frmDovod", "Frmprepocet", "Frmzobrazprip", "PrevedenieOpravy", "Frmzmeny"}, otvorene)
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    ''' <summary>Set clock: an answer of the terminal that stays short (a line error) is reported, and the port is closed again.</summary>
    <Fact>
    Public Sub SetClockLineErrorClosesThePort()
        ' TerminalTests.OnTerminal runs the body with the main window f and fake.
        TerminalTests.OnTerminal(Sub(f, fake)
                                     ' As a 3.10 terminal sets it: the clock's answer then carries the weekday, which this one leaves out.
                                     obmedznia = True
                                     ' Command3 is Nastaviť, which starts setting the clock over
                                     ' the open terminal link.
                                     Harness.DialogHandlers("frmakt") = Sub(x) DirectCast(x, frmakt).Command3.PerformClick()
                                     f.mnuaktcas_Click(f.mnuaktcas, EventArgs.Empty)
                                     Assert.Contains("ServerCommport", Assert.Single(Harness.Messages))
                                     ' After the line error the serial port must be closed again.
                                     Assert.False(f.mscserial.portopen)
                                 End Sub)
    End Sub
End Class
