Imports System.Reflection
Imports System.Windows.Forms
Imports Dochádzkomer

' Issues 17, 14, 15: the program's forms open, the small dialogs hand their values back and the
' job forms do their jobs from their menu items.
Public Class FormTests

    ''' <summary>
    ''' Runs the clicks of a dialog handler after the handler returns, inside the dialog's own
    ''' loop, so that the message boxes and dialogs those clicks open are answered in turn; an
    ''' error closes the dialog and joins the messages.
    ''' </summary>
    Friend Shared Sub Later(d As Form, clicks As Action)
        d.BeginInvoke(Sub()
                          Try
                              clicks()
                          Catch ex As Exception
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
        Dim failures As New List(Of String)
        Harness.Run(Sub()
                        Harness.NewDatabaseFile()
                        For Each t In GetType(frmMain).Assembly.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract).OrderBy(Function(x) x.Name)
                            Dim f As Form = Nothing
                            Try
                                f = DirectCast(Activator.CreateInstance(t, True), Form)
                                If t IsNot GetType(frmMain) Then
                                    f.Show()
                                    f.Close()
                                End If
                            Catch ex As Exception
                                failures.Add(t.Name & ": " & ex.GetBaseException().ToString().Split(CChar(vbLf)).Take(4).Aggregate(Function(a, b) a & b))
                            Finally
                                If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
                                ' What a closed form leaves in the queue would end the next modal loop.
                                Application.DoEvents()
                            End Try
                        Next
                    End Sub)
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
                        Dim zly = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                        zly.Start()
                        Dim volnyPort = CType(zly.LocalEndpoint, Net.IPEndPoint).Port
                        zly.Stop()
                        For Each p In {"x", CStr(volnyPort)}
                            Dim port = p
                            Harness.DialogHandlers("Nastserv") = Sub(d)
                                                                     Dim n = DirectCast(d, Nastserv)
                                                                     n.Text2.Text = "127.0.0.1"
                                                                     n.Text3.Text = port
                                                                     Later(d, Sub()
                                                                                  n.Command1.PerformClick()
                                                                                  If n.Visible Then n.Command2.PerformClick()
                                                                              End Sub)
                                                                 End Sub
                            f.mnunastserver_Click(f.mnunastserver, EventArgs.Empty)
                        Next
                        Assert.Equal(1, Harness.Messages.Count)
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
                        Assert.Equal("Píla s.r.o.", datadb.Properties("firmanazov").Value)
                        Assert.Equal("12345678", datadb.Properties("firmaIco").Value)
                        Assert.False(CBool(datadb.Properties("Firmaco").Value))

                        Dim link = Global.Dochádzkomer.My.MyProject.Forms.mscserial
                        link.nastavserver = True
                        link.nazovserveru = server
                        link.port1 = port1
                        Harness.Messages.Clear()
                        Harness.DialogHandlers("frmakt") = Sub(d) DirectCast(d, frmakt).Command2.PerformClick()
                        f.mnuaktcas_Click(f.mnuaktcas, EventArgs.Empty)
                        Assert.Empty(Harness.Messages)
                        Harness.DialogHandlers("frmakt") = Sub(d) DirectCast(d, frmakt).Command3.PerformClick()
                        f.mnuaktcas_Click(f.mnuaktcas, EventArgs.Empty)
                        Assert.Contains("ServerCommport", Assert.Single(Harness.Messages))
                        Assert.False(cakaj_Serialport)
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
                        For Each d In {"Výroba", "Lakovňa"}
                            Dim nazov = d
                            Harness.DialogHandlers("frmGroup") = Sub(g)
                                                                     Harness.DialogHandlers("Frmoddelenie") = Sub(o)
                                                                                                                  Dim n = DirectCast(o, Frmoddelenie)
                                                                                                                  n.Text1.Text = nazov
                                                                                                                  n.Text2.Text = "7"
                                                                                                                  If nazov = "Lakovňa" Then
                                                                                                                      n.Option2.Checked = True
                                                                                                                      n.Combo1.SelectedIndex = n.Combo1.FindStringExact("Výroba")
                                                                                                                  End If
                                                                                                                  n.cmdOK.PerformClick()
                                                                                                              End Sub
                                                                     Later(g, Sub()
                                                                                  DirectCast(g, frmGroup).cmdNew.PerformClick()
                                                                                  DirectCast(g, frmGroup).cmdOK.PerformClick()
                                                                              End Sub)
                                                                 End Sub
                            f.mnuGroup_Click(f.mnuGroup, EventArgs.Empty)
                        Next
                        Dim rs = datadb.OpenRecordset("SELECT r.Name FROM Oddelenia o, Oddelenia r WHERE o.Name = 'Lakovňa' AND r.OIndex = o.Parent")
                        Assert.False(rs.EOF, String.Join(" | ", Harness.Messages))
                        Assert.Equal("Výroba", rs.Fields(0).Value)
                        rs.Close()

                        Dim s As New Frmstatistika()
                        s.Chartfx1.ChartType = 1 : s.Chartfx1.Chart3D = False
                        s.Chartfx2.ChartType = 5 : s.Chartfx2.Chart3D = False
                        Harness.DialogHandlers("Frmnastgraf") = Sub(d)
                                                                    Dim n = DirectCast(d, Frmnastgraf)
                                                                    Assert.Equal(1, n.List1.SelectedIndex)
                                                                    n.List1.SelectedIndex = 2
                                                                    n.List2.SelectedIndex = 0
                                                                    n.cmdOK.PerformClick()
                                                                End Sub
                        Harness.CallPrivate(s, "Cmdvybergrafu_Click", s.Cmdvybergrafu, EventArgs.Empty)
                        Assert.Equal(2, CInt(s.Chartfx1.ChartType))
                        Assert.True(s.Chartfx1.Chart3D)
                        Assert.True(s.Chartfx2.Chart3D)
                        Harness.DialogHandlers("Frmnastgraf") = Sub(d) DirectCast(d, Frmnastgraf).cmdZrus.PerformClick()
                        Harness.CallPrivate(s, "Cmdvybergrafu_Click", s.Cmdvybergrafu, EventArgs.Empty)
                        Assert.Equal(2, CInt(s.Chartfx1.ChartType))
                        s.Dispose()
                    End Sub)
    End Sub
End Class
