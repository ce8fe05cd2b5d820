Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Program and view options, language, correction log, reader names, help.</summary>
Public Class OptionTests
    ''' <summary>Koniec (doch.ini written), then a new start that reads it and stops at the licence.</summary>
    Private Shared Function QuitAndStart(f As frmMain) As String
        ' The ini text is read right after quitting and before Main runs, so it holds what Koniec
        ' wrote, not anything the new start writes.
        f.mnuQuit_Click(f.mnuQuit, EventArgs.Empty)
        Dim text = File.ReadAllText(StartTests.Ini)
        ' Messages are cleared so that only the new start's messages are left for the caller to
        ' check.
        Harness.Messages.Clear()
        ' Main runs the program's start again in the same process and reads doch.ini back into the
        ' shared settings the tests then check.
        Spustenie.Main()
        Return text
    End Function

    <Fact>
    Public Sub ViewOptionsShowInGridsAndComeBackAtNextStart()
        ' KeepIni wraps the test because quitting rewrites doch.ini.
        StartTests.KeepIni(Sub()
                               Harness.Run(Sub()
                                               Dim f = ViewTests.NewDatabaseWithEmployee()
                                               ' The stamps, 7:00 to 15:30 today, show in the
                                               ' current-data grid as 7,5 in decimal hours.
                                               ViewTests.Stamps(Today.AddHours(7), Today.AddHours(15.5))
                                               f.mnuDataNow_Click(f.mnuDataNow, EventArgs.Empty)
                                               Assert.Contains("|7,5|", ViewTests.RowText(f.dbgDoch, 1))
                                               ' Item 1 of frmhodiny switches the grid to hours and
                                               ' minutes, so the same value shows as 7:30. Checking
                                               ' item 1 unchecks item 0.
                                               f.frmhodiny_Click(f.frmhodiny(1), EventArgs.Empty)
                                               Assert.True(f.frmhodiny(1).Checked)
                                               Assert.False(f.frmhodiny(0).Checked)
                                               Assert.Contains("|7:30|", ViewTests.RowText(f.dbgDoch, 1))
                                               ' Columns of the employee grid.
                                               Dim cols = f.dbgPersons.Cols
                                               ' Unticking item 2 clears the shared ViewCell(2) and
                                               ' takes one column out of dbgPersons, checked
                                               ' against the count taken before.
                                               f.mnuViewCell_Click(f.mnuViewCell(2), EventArgs.Empty)
                                               Assert.False(ViewCell(2))
                                               Assert.Equal(cols - 1, f.dbgPersons.Cols)
                                               ' Week and month are exclusive: choosing Týždeň
                                               ' unchecks Mesiac.
                                               f.mnuTyzden_Click(f.mnuTyzden, EventArgs.Empty)
                                               Assert.True(f.mnuTyzden.Checked)
                                               Assert.False(f.mnuMesiac.Checked)
                                               ' V dochádzke…: untick "Nadčas" (frmzobrazsumar(8)) and tick "DDPP" (9).
                                               frmzobrazsumar(8) = 1 : frmzobrazsumar(9) = 0
                                               ' The handler defers its clicks with BeginInvoke, so
                                               ' they run inside the modal dialog's message loop
                                               ' rather than while the dialog is still opening; the
                                               ' later handlers in this file use the same pattern.
                                               Harness.DialogHandlers("Frmzobrazprip") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                                             Dim z = DirectCast(x, Frmzobrazprip)
                                                                                                                             z.List1.SetItemChecked(8, False)
                                                                                                                             z.List1.SetItemChecked(9, True)
                                                                                                                             z.cmdOK.PerformClick()
                                                                                                                         End Sub))
                                               f.mnuzobraysumar_Click(f.mnuzobraysumar, EventArgs.Empty)
                                               ' After OK an unticked box is stored as 0 and a
                                               ' ticked one as -1, whatever the value before (item
                                               ' 8 started as 1).
                                               Assert.Equal(0S, frmzobrazsumar(8))
                                               Assert.Equal(-1S, frmzobrazsumar(9))
                                               ' The ini lines are matched with their exact spacing
                                               ' and line ends. After the restart, ViewCell(2) and
                                               ' both frmzobrazsumar values hold what was chosen
                                               ' before quitting.
                                               Dim text = QuitAndStart(f)
                                               Assert.Contains("Hodiny         =1" & vbCrLf, text)
                                               Assert.Contains("VisControl3    = 0" & vbCrLf, text)
                                               Assert.Contains("ViewCell2      = 0" & vbCrLf, text)
                                               Assert.False(ViewCell(2))
                                               Assert.Equal(0S, frmzobrazsumar(8))
                                               Assert.Equal(-1S, frmzobrazsumar(9))
                                           End Sub)
                           End Sub)
    End Sub
    <Fact>
    Public Sub CorrectionLogListsSavedAndUnsavedRowsAndRightsStickInPristup()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' The database file name is kept so the same file can be opened again
                        ' further down.
                        Dim name = FileName
                        ' One correction is put into the shared arrays: the count is 1, and index
                        ' 0 of the five arrays holds user, time, name, day and note. Saving stores
                        ' it.
                        zmenavtabulke_1 = 1
                        Zmenavtabulke_1_0(0) = "OBTAVIO" : Zmenavtabulke_1_1(0) = Now : Zmenavtabulke_1_2(0) = "Novák"
                        Zmenavtabulke_1_3(0) = Today : Zmenavtabulke_1_4(0) = "oprava ulozena"
                        f.mnuSave_Click(f.mnuSave, EventArgs.Empty)
                        zmenavtabulke_1 = 1
                        ' The second correction is set after the save and stays unsaved; the log
                        ' lists it after the saved one.
                        Zmenavtabulke_1_0(0) = "JANA" : Zmenavtabulke_1_1(0) = Now : Zmenavtabulke_1_2(0) = "Kováč"
                        Zmenavtabulke_1_3(0) = Today : Zmenavtabulke_1_4(0) = "oprava neulozena"
                        Dim rows As New List(Of String)
                        f.mnuzmeny_Click(f.mnuzmeny, EventArgs.Empty)
                        ' The log window is looked up among the open forms after the click; Single
                        ' also asserts that exactly one is open.
                        Dim z = Application.OpenForms.OfType(Of Frmzmeny)().Single()
                        For Each it As ListViewItem In z.lstZmeny.Items
                            ' The item text and subitems 2 to 4 are read. Subitem 1 is left out
                            ' because it holds Now, which varies between runs.
                            rows.Add(it.Text & ";" & it.SubItems(2).Text & ";" & it.SubItems(3).Text & ";" & it.SubItems(4).Text)
                        Next
                        Dim d = Format(Today, "dd.MM.yyyy")
                        Assert.Equal({"OBTAVIO;Novák;" & d & ";oprava ulozena", "JANA;Kováč;" & d & ";oprava neulozena"}, rows.ToArray())
                        ' A day range without the corrections lists none; an unreadable date says so.
                        z.txtOd.Text = "1.1.2020" : z.txtDo.Text = "2.1.2020"
                        z.Command1.PerformClick()
                        Assert.Equal(0, z.lstZmeny.Items.Count)
                        ' Messages are cleared so that the message for the bad date is the only
                        ' one.
                        Harness.Messages.Clear()
                        z.txtOd.Text = "zle"
                        z.Command1.PerformClick()
                        Assert.Equal({": " & frmtext3}, Harness.Messages.ToArray())
                        z.Close()
                        ' Evidencia prevedených opráv: three rights in pristup rows 5-7, read at the next open.
                        Harness.DialogHandlers("PrevedenieOpravy") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                          Dim p = DirectCast(x, PrevedenieOpravy)
                                                                                                          ' Rights 1 and 3 are ticked and right 2 is unticked.
                                                                                                          p.Check1.Checked = True : p.Check2.Checked = False : p.Check3.Checked = True
                                                                                                          p.cmdOK.PerformClick()
                                                                                                      End Sub))
                        f.mnuPrevedenieOpravy_Click(f.mnuPrevedenieOpravy, EventArgs.Empty)
                        f.mnuSave_Click(f.mnuSave, EventArgs.Empty)
                        f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
                        ' After saving and closing, the shared rights are set to the opposite
                        ' values, so matching values after reopening can only come from the file.
                        propravy(0) = False : propravy(1) = True : propravy(2) = False
                        Harness.AnswerFileDialog(f.dlgCommonDialog, name)
                        f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
                        Assert.Equal({True, False, True}, {propravy(0), propravy(1), propravy(2)})
                        Dim shown As Boolean() = Nothing
                        ' This handler runs as the dialog opens, without BeginInvoke, so it reads
                        ' the boxes as loaded and then cancels, leaving the rights unchanged.
                        Harness.DialogHandlers("PrevedenieOpravy") = Sub(x)
                                                                         Dim p = DirectCast(x, PrevedenieOpravy)
                                                                         shown = {p.Check1.Checked, p.Check2.Checked, p.Check3.Checked}
                                                                         p.cmdZrus.PerformClick()
                                                                     End Sub
                        f.mnuPrevedenieOpravy_Click(f.mnuPrevedenieOpravy, EventArgs.Empty)
                        Assert.Equal({True, False, True}, shown)
                    End Sub)
    End Sub
    <Fact>
    Public Sub ProgramOptionsWrittenAtExitAndReadAtNextStart()
        StartTests.KeepIni(Sub()
                               Harness.Run(Sub()
                                               Dim f = Harness.NewDatabaseFile()
                                               ' Zobrazovať mená a kódy: pristup row 4 of the file.
                                               f.mnuzobrazovat_Click(f.mnuzobrazovat, EventArgs.Empty)
                                               Dim rs = datadb.OpenRecordset("SELECT * FROM pristup")
                                               ' Three MoveNext calls from the first record reach
                                               ' the fourth row of pristup.
                                               rs.MoveNext() : rs.MoveNext() : rs.MoveNext()
                                               Assert.Equal(If(f.mnuzobrazovat.Checked, "ano", "nie"), Trim(CStr(rs.Fields(0).Value)))
                                               rs.Close()
                                               Dim was = f.mnuLastfile.Checked
                                               f.mnuLastfile_Click(f.mnuLastfile, EventArgs.Empty)
                                               Assert.NotEqual(was, f.mnuLastfile.Checked)
                                               ' These values are set just before quitting. The ini
                                               ' stores them inverted: Trvale True is written as 0
                                               ' and zvuk False as 1, and the start reads them back
                                               ' to True and False.
                                               Trvale = True : zvuk = False
                                               Dim text = QuitAndStart(f)
                                               ' OpenLastFile is written as -1 when the menu ends
                                               ' unchecked (was True) and 0 when it ends checked.
                                               ' The restart gives back the toggled state, Not was.
                                               Assert.Contains("OpenLastFile   =" & If(was, "-1", "0") & vbCrLf, text)
                                               Assert.Contains("Trvale         =0" & vbCrLf, text)
                                               Assert.Contains("Zvuk           =1" & vbCrLf, text)
                                               Assert.True(Trvale)
                                               Assert.False(zvuk)
                                               ' This checks the main form My.MyProject.Forms holds
                                               ' after the restart, not f, the form that was quit.
                                               Assert.Equal(Not was, Global.Dochádzkomer.My.MyProject.Forms.m_frmMain.mnuLastfile.Checked)
                                           End Sub)
                           End Sub)
    End Sub

    <Fact>
    Public Sub ReaderNamesGoToDochIniAndBack()
        StartTests.KeepIni(Sub()
                               Harness.Run(Sub()
                                               Dim f = Harness.NewDatabaseFile()
                                               ' One reader exists, named Brána; the second name
                                               ' starts empty.
                                               frmcitackypocet = 1 : nazovcit(1) = "Brána" : nazovcit(2) = ""
                                               Harness.DialogHandlers("Frmcitacky") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                                         Dim c = DirectCast(x, Frmcitacky)
                                                                                                                         ' Command1 adds a reader, taking the count from 1 to
                                                                                                                         ' 2, and the new name box is found by name anywhere
                                                                                                                         ' in the form. Command3 saves the names.
                                                                                                                         c.Command1.PerformClick()
                                                                                                                         c.Controls.Find("text1obj2", True).Single().Text = "Vrátnica"
                                                                                                                         c.Command3.PerformClick()
                                                                                                                     End Sub))
                                               f.mnunazvycit_Click(f.mnunazvycit, EventArgs.Empty)
                                               Assert.Equal(2S, frmcitackypocet)
                                               Dim text = QuitAndStart(f)
                                               Assert.Contains("pocetcitaciek  =2" & vbCrLf, text)
                                               ' The shared values are cleared before a second
                                               ' Main, so the count and both names after it can
                                               ' only come from doch.ini.
                                               frmcitackypocet = 0 : nazovcit(1) = "" : nazovcit(2) = ""
                                               Harness.Messages.Clear()
                                               Spustenie.Main()
                                               Assert.Equal(2S, frmcitackypocet)
                                               Assert.Equal({"Brána", "Vrátnica"}, {nazovcit(1), nazovcit(2)})
                                           End Sub)
                           End Sub)
    End Sub

    <Fact>
    Public Sub HelpPagesReportMissingHelpAndPcInfoIsShown()
        Harness.Run(Sub()
                        Dim f = Harness.BehindLicence()
                        f.mnuOprograme_Click(f.mnuOprograme, EventArgs.Empty)
                        f.mnulicencia_Click(f.mnulicencia, EventArgs.Empty)
                        ' Each of the two items shows the same message, ": " & text69, once, in
                        ' call order.
                        Assert.Equal({": " & text69, ": " & text69}, Harness.Messages.ToArray())
                        Harness.Messages.Clear()
                        f.mnusysinfo_Click(f.mnusysinfo, EventArgs.Empty)
                        ' Single asserts exactly one message: the computer information, beginning
                        ' with the machine name and including the program folder.
                        Dim m = Assert.Single(Harness.Messages)
                        Assert.StartsWith("Informácia o počítači: Počítač: " & Environment.MachineName, m)
                        Assert.Contains("Priečinok programu: " & Harness.ProgramDir, m)
                    End Sub)
    End Sub

    ''' <summary>A reader name typed when the dialog is opened a second time is saved.</summary>
    <Fact>
    Public Sub ReaderNameTypedOnSecondOpeningIsSaved()
        Harness.Run(Sub()
                        Dim f = Harness.BehindLicence()
                        frmcitackypocet = 1 : nazovcit(1) = "Brána"
                        ' The first opening closes with Command4 without typing anything; the
                        ' second opening is the one that must save.
                        Harness.DialogHandlers("Frmcitacky") = Sub(x) x.BeginInvoke(New Action(Sub() DirectCast(x, Frmcitacky).Command4.PerformClick()))
                        f.mnunazvycit_Click(f.mnunazvycit, EventArgs.Empty)
                        ' The box the user sees is the first one on the tab (front of the z-order).
                        Harness.DialogHandlers("Frmcitacky") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                  Dim c = DirectCast(x, Frmcitacky)
                                                                                                  c.Controls.Find("text1obj1", True).First().Text = "Vrátnica"
                                                                                                  c.Command3.PerformClick()
                                                                                              End Sub))
                        f.mnunazvycit_Click(f.mnunazvycit, EventArgs.Empty)
                        ' Command3 saved the typed name in place of Brána.
                        Assert.Equal("Vrátnica", nazovcit(1))
                    End Sub)
    End Sub

    ''' <summary>With the seconds box emptied, the online window's other options are still saved.</summary>
    <Fact>
    Public Sub OnlineOptionsAreSavedWithAnEmptySecondsBox()
        Harness.Run(Sub()
                        Dim f = Harness.BehindLicence()
                        ' The seconds start at 7 and sound is off; the handler empties the seconds
                        ' box and ticks Check2.
                        OnLineSek = 7 : zvuk = False
                        Harness.DialogHandlers("frmOnLine") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                 Dim o = DirectCast(x, frmOnLine)
                                                                                                 o.Text1.Text = ""
                                                                                                 o.Check2.CheckState = CheckState.Checked
                                                                                                 ' If cmdOK leaves the window open, or throws,
                                                                                                 ' Finally closes it so the modal call returns; any
                                                                                                 ' exception still passes to the test.
                                                                                                 Try
                                                                                                     o.cmdOK.PerformClick()
                                                                                                 Finally
                                                                                                     If o.Visible Then o.Close()
                                                                                                 End Try
                                                                                             End Sub))
                        f.mnuOnLineOkno_Click(f.mnuOnLineOkno, EventArgs.Empty)
                        ' The ticked Check2 turned sound on, while the empty seconds box left
                        ' OnLineSek at 7.
                        Assert.True(zvuk)
                        Assert.Equal(7S, OnLineSek)
                    End Sub)
    End Sub
End Class
