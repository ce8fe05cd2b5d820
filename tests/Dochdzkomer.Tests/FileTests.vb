Imports Dochádzkomer
Imports System.Windows.Forms

''' <summary>Open, new, close, save, save as, save from a date, export to 2003/2001.</summary>
Public Class FileTests
    <Fact>
    Public Sub NewDatabaseOpensWithEmptyEmployeeList()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' Messages recorded while the database was created serve as the failure
                        ' text.
                        Assert.True(File.Exists(FileName), String.Join(" | ", Harness.Messages))
                        ' The new database has the fixed name skuska.tin, which the backup check
                        ' further down relies on in its file pattern.
                        Assert.Equal(Path.GetFileName(FileName), "skuska.tin")
                        ' EOF on a fresh recordset means the Persons table holds no row.
                        Assert.True(datadb.OpenRecordset("SELECT * FROM Persons").EOF)
                    End Sub)
    End Sub

    ''' <summary>A new database with one stamp on each given day, saved and closed; returns its name.</summary>
    Private Shared Function SavedDatabase(ParamArray days As Date()) As String
        Dim f = Harness.NewDatabaseFile()
        ' The stamps go into the open database before saving so that the saved file holds them.
        AddStamps(days)
        f.mnuSave_Click(f.mnuSave, EventArgs.Empty)
        ' Taken before closing, because closing clears FileName, as the open test checks.
        Dim name = FileName
        f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
        Return name
    End Function

    ''' <summary>The program behind the licence with the given file opened through Súbor → Otvoriť.</summary>
    Private Shared Function OpenedBehindLicence(name As String) As frmMain
        Dim f = Harness.BehindLicence()
        ' The dialog's answer is queued before the click because the click itself shows the
        ' dialog.
        Harness.AnswerFileDialog(f.dlgCommonDialog, name)
        f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>Stamps of employee 1 on the given days, 7:00 to 15:00, into the open database.</summary>
    Private Shared Sub AddStamps(ParamArray days As Date())
        ' Each given day gets one stamp of employee 1, with Time1 at seven hours and Time2 at
        ' fifteen hours past that day's midnight; with no days, nothing is added.
        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky")
        For Each d In days
            rs.AddNew()
            rs.Fields("PIndex").Value = 1
            rs.Fields("Time1").Value = d.AddHours(7)
            rs.Fields("Time2").Value = d.AddHours(15)
            rs.Update()
        Next
        rs.Close()
    End Sub

    ''' <summary>
    ''' Opens the file through its own DAO database, apart from datadb, so it reads what is on disk;
    ''' the query must return a row whose first field converts to an Integer.
    ''' </summary>
    Private Shared Function Count(file1 As String, sql As String) As Integer
        Dim db As DAO.Database = Nothing
        DBEngineOpenDatabase_(db, file1, False, False, "")
        Dim rs = db.OpenRecordset(sql)
        Dim n = CInt(rs.Fields(0).Value)
        rs.Close()
        ' The recordset and database are closed so the file is not held open for the later steps.
        db.Close()
        Return n
    End Function

    <Fact>
    Public Sub OpenThroughDialogAndRecentFiles()
        Harness.Run(Sub()
                        Dim name = SavedDatabase(#1/5/2024#)
                        Dim f = Harness.BehindLicence()
                        ' Two passes show that opening works again after a close, both through the
                        ' dialog and through the recent list.
                        For k = 1 To 2
                            Harness.AnswerFileDialog(f.dlgCommonDialog, name)
                            f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
                            Assert.Equal(name, FileName)
                            ' The file just opened must head the recent list.
                            Assert.Equal(name, recentfiles(0))
                            Assert.Equal(1, CInt(datadb.OpenRecordset("SELECT Count(*) FROM Peciatky").Fields(0).Value))
                            f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
                            ' If(FileName, "") treats Nothing and an empty name alike once the
                            ' file is closed.
                            Assert.Equal("", If(FileName, ""))
                            f.mnuRecent_Click(f.mnuRecent(0), EventArgs.Empty)
                            Assert.Equal(name, FileName)
                            f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
                        Next
                        ' Otvoriť sends the bank size to the terminal; none is attached here.
                        Assert.All(Harness.Messages, Sub(m) Assert.Contains("COM1", m))
                    End Sub)
    End Sub

    <Fact>
    Public Sub RecentFileKeepsTheOtherEntriesInOrder()
        Harness.Run(Sub()
                        ' Two stampless databases are opened in turn, so the second heads the
                        ' recent list and the first comes next.
                        Dim first = SavedDatabase()
                        Dim second = SavedDatabase()
                        Dim f = Harness.BehindLicence()
                        For Each name In {first, second}
                            Harness.AnswerFileDialog(f.dlgCommonDialog, name)
                            f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
                        Next
                        ' Reopening the second entry gives {first, second, "", ""}: the reopened
                        ' file moves to the front, the other entries keep their order, and there
                        ' are four slots with the unused ones empty or Nothing.
                        f.mnuRecent_Click(f.mnuRecent(1), EventArgs.Empty)
                        Assert.Equal(first, FileName)
                        Assert.Equal({first, second, "", ""}, recentfiles.Select(Function(s) If(s, "")))
                    End Sub)
    End Sub

    <Fact>
    Public Sub CancelledNewLeavesNoFileOpen()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' First with a file open, then with none.
                        For k = 1 To 2
                            ' The handler is set anew on each pass and cancels the new-database
                            ' dialog.
                            Harness.DialogHandlers("DialogForm") = Sub(d) d.CancelButton.PerformClick()
                            f.mnuNew_Click(f.mnuNew, EventArgs.Empty)
                            Assert.Equal("", If(FileName, ""))
                            ' No bracket may remain in the caption once no file is open.
                            Assert.DoesNotContain("[", f.Text)
                        Next
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub OpenRefusedWhenEveryComputerSlotIsTaken()
        Harness.Run(Sub()
                        Dim name = SavedDatabase()
                        Dim db As DAO.Database = Nothing
                        DBEngineOpenDatabase_(db, name, False, False, "")
                        ' Each row of nast gets a different encoded name built from its position
                        ' (0, 1, 2 …), written through a separate connection that is closed before
                        ' the program opens the file.
                        Dim rs = db.OpenRecordset("SELECT * FROM nast")
                        Do While Not rs.EOF
                            rs.Edit()
                            rs.Fields(0).Value = zakoduj("INY-POCITAC-" & rs.AbsolutePosition)
                            rs.Update()
                            rs.MoveNext()
                        Loop
                        rs.Close()
                        db.Close()
                        Dim f = Harness.BehindLicence()
                        ' The open is refused twice in a row, each time with the licence message
                        ' and with no file left open.
                        For k = 1 To 2
                            Harness.Messages.Clear()
                            Harness.AnswerFileDialog(f.dlgCommonDialog, name)
                            f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
                            Assert.Contains(Harness.Messages, Function(m) m.Contains("licenciu len na toľkoto počítačov"))
                            Assert.Equal("", If(FileName, ""))
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesFileBackupAndChangeLog()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        Dim name = FileName
                        For k = 1 To 2
                            AddStamps(Today)
                            ' One pending change-log entry, count 1 with its fields in slot 0, and
                            ' a note that differs on each pass.
                            zmenavtabulke_1 = 1
                            Zmenavtabulke_1_0(0) = "OBTAVIO" : Zmenavtabulke_1_1(0) = Now : Zmenavtabulke_1_2(0) = "Novak"
                            Zmenavtabulke_1_3(0) = Today : Zmenavtabulke_1_4(0) = "oprava " & k
                            f.mnuSave_Click(f.mnuSave, EventArgs.Empty)
                            Assert.Equal(name, FileName)
                            ' Stamps and change-log rows both grow by one per save, so both are k
                            ' after pass k; the log lives in a second file named after the
                            ' database plus .doch_zaznam.zal.
                            Assert.Equal(k, Count(name, "SELECT Count(*) FROM Peciatky"))
                            Assert.Equal(k, Count(name & ".doch_zaznam.zal", "SELECT Count(*) FROM zmeny"))
                            ' There is still exactly one backup matching the pattern after two
                            ' saves.
                            Assert.Single(Directory.GetFiles(Path.GetDirectoryName(name), "skuska.tin Zaloha z *"))
                        Next
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesNewFileWithItsBackupFile()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        Dim first = FileName
                        For k = 1 To 2
                            ' Each pass saves under a new name in the same folder and FileName
                            ' moves to it, so the next pass adds its stamp to that copy and the
                            ' count reaches k.
                            Dim other = Path.Combine(Path.GetDirectoryName(first), "kopia" & k & ".tin")
                            AddStamps(Today)
                            Harness.AnswerFileDialog(f.dlgCommonDialog1, other)
                            f.mnuSaveas_Click(f.mnuSaveas, EventArgs.Empty)
                            Assert.Equal(other, FileName)
                            Assert.Equal(k, Count(other, "SELECT Count(*) FROM Peciatky"))
                            Assert.True(File.Exists(other & ".doch_zaznam.zal"))
                        Next
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SaveFromDateKeepsLaterStampsInCopy()
        Harness.Run(Sub()
                        Dim name = SavedDatabase(#1/5/2024#, #2/5/2024#, #3/5/2024#)
                        Dim f = OpenedBehindLicence(name)
                        For k = 1 To 2
                            Dim copy = Path.Combine(Path.GetDirectoryName(name), "od" & k & ".tin")
                            ' The "Form" handler types the date into the dialog's first text box
                            ' and accepts it, deferred with BeginInvoke so the dialog is up first.
                            Harness.DialogHandlers("Form") = Sub(d) d.BeginInvoke(Sub()
                                                                                         d.Controls.OfType(Of TextBox)().First().Text = "1.2.2024"
                                                                                         d.AcceptButton.PerformClick()
                                                                                     End Sub)
                            Harness.AnswerFileDialog(f.dlgCommonDialog1, copy)
                            f.mnuulozitod_Click(f.mnuulozitod, EventArgs.Empty)
                            Assert.Equal(name, FileName)
                            ' VB date literals are month/day, so the three stamps fall in three
                            ' consecutive months; the typed date is day.month and lies between the
                            ' first and second stamp, which leaves two in the copy, while the file
                            ' in work keeps all three and stays open.
                            Assert.Equal(2, Count(copy, "SELECT Count(*) FROM Peciatky"))
                            ' No _x work file may be left beside the copy.
                            Assert.False(File.Exists(copy & "_x"))
                            Assert.Equal(3, CInt(datadb.OpenRecordset("SELECT Count(*) FROM Peciatky").Fields(0).Value))
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExportTo2003AsksThenClosesTheProgram()
        Harness.Run(Sub()
                        Dim name = SavedDatabase(#1/5/2024#)
                        Dim f = OpenedBehindLicence(name)
                        ' First a No, which changes nothing and keeps the window; then a Yes,
                        ' which closes the file and disposes the window while the file keeps its
                        ' one stamp.
                        Harness.Answers.Enqueue(DialogResult.No)
                        f.mnuexport2003_Click(f.mnuexport2003, EventArgs.Empty)
                        Assert.Equal(name, FileName)
                        Assert.False(f.IsDisposed)
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        f.mnuexport2003_Click(f.mnuexport2003, EventArgs.Empty)
                        Assert.Equal("", If(FileName, ""))
                        Assert.True(f.IsDisposed)
                        Assert.Equal(1, Count(name, "SELECT Count(*) FROM Peciatky"))
                    End Sub)
    End Sub

    ''' <summary>Save as over an existing file that is no database (here a text file): it is overwritten with the database.</summary>
    <Fact>
    Public Sub SaveAsOverAFileThatIsNoDatabaseOverwritesIt()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        Dim other = Path.Combine(Path.GetDirectoryName(FileName), "poznamky.tin")
                        ' A text file stands in the target's place; after save as, the target
                        ' opens as a database holding the one stamp.
                        File.WriteAllText(other, "nie je to databaza")
                        AddStamps(Today)
                        ' The user's "replace it?" answer: Mono's own prompt inside the file dialog is not answered here.
                        f.dlgCommonDialog1.OverwritePrompt = False
                        Harness.AnswerFileDialog(f.dlgCommonDialog1, other)
                        f.mnuSaveas_Click(f.mnuSaveas, EventArgs.Empty)
                        Assert.Equal(other, FileName)
                        Assert.Equal(1, Count(other, "SELECT Count(*) FROM Peciatky"))
                    End Sub)
    End Sub

    ''' <summary>Export to 2003 of a file that no longer opens (here moved away meanwhile): reported, the file and window stay.</summary>
    <Fact>
    Public Sub ExportTo2003OfAFileThatDoesNotOpenIsReported()
        Harness.Run(Sub()
                        Dim name = SavedDatabase(#1/5/2024#)
                        Dim f = OpenedBehindLicence(name)
                        ' With the file moved away the export cannot open it, so the last message
                        ' must end with TEXT13, and both the window and FileName stay.
                        File.Move(name, name & ".old")
                        Harness.Messages.Clear()
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        f.mnuexport2003_Click(f.mnuexport2003, EventArgs.Empty)
                        Assert.Equal(name, FileName)
                        Assert.False(f.IsDisposed)
                        Assert.EndsWith(TEXT13, Harness.Messages.Last())
                    End Sub)
    End Sub

    ''' <summary>Save from a date of a file with no stamps fails: reported, the copy's work file removed and the file in work open again.</summary>
    <Fact>
    Public Sub SaveFromDateThatFailsKeepsTheFileInWork()
        Harness.Run(Sub()
                        Dim name = SavedDatabase()
                        Dim f = OpenedBehindLicence(name)
                        Dim copy = Path.Combine(Path.GetDirectoryName(name), "od.tin")
                        Harness.Messages.Clear()
                        ' The file has no stamps, so nothing lies on or after the date: a single
                        ' message ending with TEXT13 is expected, no _x file is left, and the file
                        ' in work still counts zero stamps.
                        Harness.AnswerInputBox("1.2.2024")
                        Harness.AnswerFileDialog(f.dlgCommonDialog1, copy)
                        f.mnuulozitod_Click(f.mnuulozitod, EventArgs.Empty)
                        Assert.EndsWith(TEXT13, Assert.Single(Harness.Messages))
                        Assert.False(File.Exists(copy & "_x"))
                        Assert.Equal(0, CInt(datadb.OpenRecordset("SELECT Count(*) FROM Peciatky").Fields(0).Value))
                    End Sub)
    End Sub

    ''' <summary>Save from a date twice to the same copy: the second replaces the first.</summary>
    <Fact>
    Public Sub SaveFromDateReplacesAnEarlierCopy()
        Harness.Run(Sub()
                        Dim name = SavedDatabase(#1/5/2024#, #2/5/2024#, #3/5/2024#)
                        Dim f = OpenedBehindLicence(name)
                        Dim copy = Path.Combine(Path.GetDirectoryName(name), "od.tin")
                        ' The user's "replace it?" answer: Mono's own prompt inside the file dialog is not answered here.
                        f.dlgCommonDialog1.OverwritePrompt = False
                        Harness.Messages.Clear()
                        ' The second run, from the first of the third month, replaces the copy:
                        ' only the third month's stamp lies on or after it, so the count is 1,
                        ' with no message.
                        For Each d In {"1.2.2024", "1.3.2024"}
                            Harness.AnswerInputBox(d)
                            Harness.AnswerFileDialog(f.dlgCommonDialog1, copy)
                            f.mnuulozitod_Click(f.mnuulozitod, EventArgs.Empty)
                        Next
                        Assert.Equal(1, Count(copy, "SELECT Count(*) FROM Peciatky"))
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    ''' <summary>Save from a date after a save: the stamps added since stay in the file in work.</summary>
    <Fact>
    Public Sub SaveFromDateAfterASaveKeepsLaterChanges()
        Harness.Run(Sub()
                        Dim name = SavedDatabase(#1/5/2024#)
                        Dim f = OpenedBehindLicence(name)
                        ' The file is saved, then one more stamp is added without saving; the save
                        ' from a date must not drop it from the file in work, which ends with two
                        ' stamps.
                        f.mnuSave_Click(f.mnuSave, EventArgs.Empty)
                        AddStamps(#2/5/2024#)
                        Harness.AnswerInputBox("1.1.2024")
                        Harness.AnswerFileDialog(f.dlgCommonDialog1, Path.Combine(Path.GetDirectoryName(name), "od.tin"))
                        f.mnuulozitod_Click(f.mnuulozitod, EventArgs.Empty)
                        Assert.Equal(2, CInt(datadb.OpenRecordset("SELECT Count(*) FROM Peciatky").Fields(0).Value))
                    End Sub)
    End Sub
End Class
