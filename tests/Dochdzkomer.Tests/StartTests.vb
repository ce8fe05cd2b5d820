Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Start, log in and exit (doch.ini written back).</summary>
Public Class StartTests
    ''' <summary>
    ''' doch.ini lives in the program folder, so tests that change it must restore it with KeepIni.
    ''' </summary>
    Friend Shared ReadOnly Property Ini As String
        Get
            Return Path.Combine(Harness.ProgramDir, "doch.ini")
        End Get
    End Property

    ''' <summary>Runs the test with the program folder's doch.ini put back as it was afterwards.</summary>
    Friend Shared Sub KeepIni(test As Action)
        ' When doch.ini does not exist, before stays Nothing, and the Finally block deletes any
        ' doch.ini the test created instead of restoring one.
        Dim before = If(File.Exists(Ini), File.ReadAllBytes(Ini), Nothing)
        Try
            test()
        Finally
            If before Is Nothing Then File.Delete(Ini) Else File.WriteAllBytes(Ini, before)
        End Try
    End Sub

    <Fact>
    Public Sub StartReadsDochIniThenStopsAtLicenceMessage()
        KeepIni(Sub()
                    ' Two runs in one process check that a second start gives the same result.
                    For k = 1 To 2
                        ' Keys are padded with spaces before "=". The unknown key must be skipped
                        ' without stopping the start.
                        File.WriteAllText(Ini, "Server         =skuska-server" & vbCrLf & "Neznamy kluc   =1" & vbCrLf & "LastFile       =" & Path.Combine(Path.GetTempPath(), "posledny.tin") & vbCrLf)
                        Harness.Run(Sub()
                                        Harness.Messages.Clear()
                                        ' The globals are cleared first, so the asserts prove the
                                        ' values came from doch.ini.
                                        server = "" : LastFile = ""
                                        Spustenie.Main()
                                        Assert.Contains(Harness.Messages, Function(m) m.Contains("Neoprávnená licencia"))
                                        Assert.Equal("skuska-server", server)
                                        Assert.Equal(Path.Combine(Path.GetTempPath(), "posledny.tin"), LastFile)
                                        ' The licence stop must leave neither frmMain nor frmLoad
                                        ' open.
                                        Assert.Empty(Application.OpenForms.Cast(Of Form)().Where(Function(x) Not x.IsDisposed AndAlso (TypeOf x Is frmMain OrElse TypeOf x Is frmLoad)))
                                    End Sub)
                    Next
                End Sub)
    End Sub

    ''' <summary>Makes the new database ask for a password (Otvorit s heslom), saves and closes it.</summary>
    Private Shared Function PasswordDatabase() As String
        Dim f = Harness.NewDatabaseFile()
        f.mnusheslom_Click(f.mnusheslom, EventArgs.Empty)
        f.mnuSave_Click(f.mnuSave, EventArgs.Empty)
        ' The file name is read before closing, because after a close FileName is empty.
        Dim name = FileName
        f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
        Return name
    End Function

    ''' <summary>Opens the file through Otvoriť…, logging in with this user name and password.</summary>
    Private Shared Sub OpenWithLogin(f As frmMain, file1 As String, user As String, password As String)
        Harness.AnswerFileDialog(f.dlgCommonDialog, file1)
        ' The clicks are deferred until frmheslo is shown. If a wrong password leaves it visible
        ' after Command1(0), Command1(1) dismisses it, so the open call returns.
        Harness.DialogHandlers("frmheslo") = Sub(h)
                                                 h.BeginInvoke(Sub()
                                                                   Dim d = DirectCast(h, frmheslo)
                                                                   d.Combo1.Text = user
                                                                   d.edtheslo.Text = password
                                                                   d.Command1(0).PerformClick()
                                                                   If Not d.IsDisposed AndAlso d.Visible Then d.Command1(1).PerformClick()
                                                               End Sub)
                                             End Sub
        f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub LogInOpensWithRightPasswordAndRefusesWrongOne()
        Harness.Run(Sub()
                        Dim name = PasswordDatabase()
                        ' BehindLicence supplies the main form.
                        Dim f = Harness.BehindLicence()
                        For k = 1 To 2
                            Harness.Messages.Clear()
                            ' With a wrong password, the "Nesprávné heslo" message appears and no
                            ' file is left open.
                            OpenWithLogin(f, name, "obtavio", "zle heslo")
                            Assert.Contains(Harness.Messages, Function(m) m.Contains("Nesprávné heslo"))
                            Assert.Equal("", If(FileName, ""))
                            Harness.Messages.Clear()
                            ' The user name in capitals still logs in, and frmhesloktory is then
                            ' 0.
                            OpenWithLogin(f, name, "OBTAVIO", "obtavio")
                            Assert.Equal(name, FileName)
                            Assert.Equal(0, frmhesloktory)
                            Assert.DoesNotContain(Harness.Messages, Function(m) m.Contains("Nesprávné heslo"))
                            f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExitWritesDochIniThatTheNextStartReads()
        KeepIni(Sub()
                    Dim written As String = Nothing
                    For k = 1 To 2
                        Harness.Run(Sub()
                                        Dim f = Harness.NewDatabaseFile()
                                        f.mnuSave_Click(f.mnuSave, EventArgs.Empty)
                                        Dim name = FileName
                                        server = "skuska-server"
                                        ' frmzobrazsumar(9) is set to -1 so that Quit writes it.
                                        ' After the reset to 0 below, the start must read it back
                                        ' as -1S.
                                        frmzobrazsumar(9) = -1
                                        ' Quit disposes the form, clears FileName and writes
                                        ' doch.ini with the saved file as RecenFile1 and LastFile.
                                        f.mnuQuit_Click(f.mnuQuit, EventArgs.Empty)
                                        Assert.True(f.IsDisposed)
                                        Assert.Equal("", If(FileName, ""))
                                        Dim text = File.ReadAllText(Ini)
                                        Assert.Contains("RecenFile1     =" & name & vbCrLf, text)
                                        Assert.Contains("LastFile       =" & name & vbCrLf, text)
                                        ' The globals are cleared again, so the values must come
                                        ' from the doch.ini just written.
                                        server = "" : recentfiles(0) = "" : frmzobrazsumar(9) = 0
                                        Harness.Messages.Clear()
                                        Spustenie.Main()
                                        Assert.Equal("skuska-server", server)
                                        Assert.Equal(name, recentfiles(0))
                                        Assert.Equal(-1S, frmzobrazsumar(9))
                                        ' The only message is the licence stop.
                                        Assert.Equal(1, Harness.Messages.Count)
                                        ' The start stopped at the licence and wrote nothing back.
                                        Assert.Equal(text, File.ReadAllText(Ini))
                                        ' A second run gives the same settings (the recent list then also holds the first file).
                                        Dim settings = text.Substring(text.IndexOf("[Dochadzkomer-Controls]"))
                                        ' The settings are taken from "[Dochadzkomer-Controls]"
                                        ' on, cutting out the text from LastFile up to
                                        ' frmautom_pocet. That text holds LastFile, which names a
                                        ' different saved file in each run.
                                        settings = settings.Substring(0, settings.IndexOf("LastFile")) & settings.Substring(settings.IndexOf("frmautom_pocet"))
                                        ' The first run only stores its settings. The second must
                                        ' match them exactly.
                                        If written IsNot Nothing Then Assert.Equal(written, settings)
                                        written = settings
                                    End Sub)
                    Next
                End Sub)
    End Sub
End Class
