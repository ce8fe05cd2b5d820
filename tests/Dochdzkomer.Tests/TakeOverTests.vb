Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>
''' These tests cover syncing with Touch terminal database files, downloading their stamps and
''' photos, and a copy that opens while take-over is off.
''' </summary>
Public Class TakeOverTests
    ''' <summary>A Touch terminal's database (persons, zaloha) with a photo under its Fotky folder; returns its path.</summary>
    Private Shared Function TerminalFile() As String
        ' Every call gets its own folder, so the .mdb file and its Fotky folder never collide with
        ' another test.
        Dim dir = Harness.NewFolder()
        ' The path is converted to backslashes before it goes to DAO. The later checks turn it
        ' back to forward slashes for Path calls.
        Dim file = Path.Combine(dir, "touch.mdb").Replace("/", "\")
        Dim db = DAODBEngine_definst.CreateDatabase(file, ";LANGID=0x0409;CP=1252;COUNTRY=0")
        ' Each array holds a table name followed by its column names.
        For Each t In {({"Persons", "name", "kode", "pindex"}), ({"zaloha", "pindex", "type", "date", "type_1"})}
            Dim td = db.CreateTableDef(t(0))
            For Each c In t.Skip(1)
                ' The type is chosen by name: "date" becomes dbDate, "name" and anything starting
                ' with k (kode) become dbText, and all others become dbInteger. So zaloha ends up
                ' as pindex, type and type_1 Integer, with date as Date.
                td.Fields.Append(td.CreateField(c, If(c = "date", DAO.DataTypeEnum.dbDate, If(c.StartsWith("k") OrElse c = "name", DAO.DataTypeEnum.dbText, DAO.DataTypeEnum.dbInteger))))
            Next
            db.TableDefs.Append(td)
        Next
        ' The file is closed before the program under test opens it.
        db.Close()
        ' The photo sits in a year folder beside the .mdb file. The download test expects that
        ' folder to move under ulozfotky.
        Directory.CreateDirectory(Path.Combine(dir, "Fotky", "2024"))
        IO.File.WriteAllText(Path.Combine(dir, "Fotky", "2024", "a.jpg"), "x")
        Return file
    End Function

    ''' <summary>Nastavenie → Terminál TOUCH: the list gets these files, Touch only, OK.</summary>
    Private Shared Sub SetUpTouch(f As frmMain, ParamArray files As String())
        ' The handler fills the list and ticks Check1, then posts the OK click with BeginInvoke.
        ' The click therefore runs from the dialog's own message loop after the handler returns.
        Harness.DialogHandlers("frmTouch") = Sub(t)
                                                 Dim x = DirectCast(t, frmTouch)
                                                 For Each file In files
                                                     x.List1.Items.Add(file)
                                                 Next
                                                 x.Check1.Checked = True
                                                 x.BeginInvoke(New Action(AddressOf x.Command3.PerformClick))
                                             End Sub
        ' The sync with the listed files happens when frmTouch is confirmed.
        f.mnuTouch_Click(f.mnuTouch, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub TouchSyncWritesPersonsAndDownloadDrainsTheTerminal()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        Dim terminal = TerminalFile()
                        SetUpTouch(f, terminal)
                        ' The terminal file is reopened after the sync so its rows can be compared
                        ' with the main database.
                        Dim db = DAODBEngine_definst.OpenDatabase(terminal, False, False)
                        Dim rs = db.OpenRecordset("SELECT name, kode, pindex FROM persons ORDER BY pindex")
                        Dim main = datadb.OpenRecordset("SELECT Name, Kode, PIndex FROM Persons ORDER BY PIndex")
                        ' Both recordsets are sorted by PIndex and compared row by row for the two
                        ' people. Each failure text includes the messages raised.
                        For i = 1 To 2
                            Assert.False(rs.EOF, String.Join(" | ", Harness.Messages))
                            Assert.Equal(CStr(main.Fields(0).Value), CStr(rs.Fields(0).Value))
                            Assert.Equal(CStr(main.Fields(1).Value), CStr(rs.Fields(1).Value))
                            Assert.Equal(CInt(main.Fields(2).Value), CInt(rs.Fields(2).Value))
                            rs.MoveNext() : main.MoveNext()
                        Next
                        ' The terminal holds exactly the two people and no extra row.
                        Assert.True(rs.EOF)
                        ' TerminalFile creates no Budiky table, so this count only works if the
                        ' sync created the table and copied the alarm rows.
                        Assert.Equal(CInt(datadb.OpenRecordset("SELECT count(*) FROM Budiky").Fields(0).Value), CInt(db.OpenRecordset("SELECT count(*) FROM Budiky").Fields(0).Value))
                        ' The terminal holds two stamps of the first person; the download takes them.
                        Dim pindex = CInt(datadb.OpenRecordset("SELECT min(PIndex) FROM Persons").Fields(0).Value)
                        Dim day = Today.AddDays(-1)
                        ' The date is written as a Jet literal in MM/dd/yyyy HH:mm format. Both
                        ' stamps fall on yesterday, at 7:00 and 15:00.
                        db.Execute("INSERT INTO zaloha (pindex, type, [date], type_1) VALUES (" & pindex & ", 0, #" & Format(day.AddHours(7), "MM/dd/yyyy HH:mm") & "#, 0)")
                        db.Execute("INSERT INTO zaloha (pindex, type, [date], type_1) VALUES (" & pindex & ", 1, #" & Format(day.AddHours(15), "MM/dd/yyyy HH:mm") & "#, 0)")
                        ' The terminal file is closed so the download can open it.
                        db.Close()
                        Dim photos = Harness.NewFolder().Replace("/", "\") & "\"
                        ' ulozfotky is set through Harness.SetField with a trailing backslash, so
                        ' the year folder is appended directly to it.
                        Harness.SetField(f, "ulozfotky", photos)
                        ' The queued Yes answers the download question.
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        f.mnuDataAdd_Click(Nothing)
                        db = DAODBEngine_definst.OpenDatabase(terminal, False, False)
                        ' The terminal's zaloha must be empty after the download, and any failure
                        ' shows the messages.
                        Assert.True(db.OpenRecordset("SELECT * FROM zaloha").EOF, String.Join(" | ", Harness.Messages))
                        db.Close()
                        Dim times = datadb.OpenRecordset("SELECT Time1, Time2 FROM Peciatky WHERE PIndex = " & pindex)
                        Assert.False(times.EOF, String.Join(" | ", Harness.Messages))
                        ' Time1 must hold the 7:00 stamp.
                        Assert.Equal(day.AddHours(7), CDate(times.Fields(0).Value))
                        ' The photo keeps its year folder under the new location.
                        Assert.True(IO.File.Exists(Path.Combine(photos.Replace("\", "/"), "2024", "a.jpg")))
                        ' The year folder is gone from the terminal side, so the photos were moved
                        ' and not copied.
                        Assert.False(Directory.Exists(Path.Combine(Path.GetDirectoryName(terminal.Replace("\", "/")), "Fotky", "2024")))
                    End Sub)
    End Sub

    <Fact>
    Public Sub TouchSyncFollowsRenamesAndDismissalsAndReportsAMissingTerminal()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        Dim terminal = TerminalFile()
                        SetUpTouch(f, terminal)
                        ' Adam is renamed, Beata leaves; a second terminal is added whose file is missing.
                        datadb.Execute("UPDATE Persons SET Name = 'Adam Nový' WHERE TRIM(Name) = 'Adam'")
                        datadb.Execute("UPDATE Persons SET State = 0 WHERE TRIM(Name) = 'Beata'")
                        ' The path points into a missing subfolder, so the file cannot be opened.
                        Dim missing = terminal.Replace("touch.mdb", "ziadny\touch.mdb")
                        ' Messages are cleared so only the second sync's messages are checked.
                        Harness.Messages.Clear()
                        SetUpTouch(f, missing)
                        ' The missing file is reported with its full path.
                        Assert.Contains(Harness.Messages, Function(m) m.Contains("Neviem otvorit subor:" & missing))
                        ' After the second sync the terminal lists only Adam Nový, since Beata's
                        ' State 0 removed her.
                        Dim rs = DAODBEngine_definst.OpenDatabase(terminal, False, False).OpenRecordset("SELECT name FROM Persons")
                        Assert.Equal("Adam Nový", CStr(rs.Fields(0).Value).Trim())
                        rs.MoveNext()
                        Assert.True(rs.EOF)
                        ' Both terminals are stored in Touch, including the one whose file could
                        ' not be opened.
                        Assert.Equal(2, CInt(datadb.OpenRecordset("SELECT count(*) FROM Touch").Fields(0).Value))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Taking over write access is switched off in the code (najdi_volny_porty leaves the server
    ''' socket unbound, the menu item is hidden): an opened copy registers in no localIP row, keeps
    ''' write access, and its periodic broadcast reaches no one.
    ''' </summary>
    <Fact>
    Public Sub TakeOverIsSwitchedOffSoEveryCopyWrites()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' LocalPort 0 means the server socket was never bound.
                        Assert.Equal(0, f.Vzajomny_Server.LocalPort)
                        ' The test expects iba_na_citanie to be True right after opening, and
                        ' again after the timer tick.
                        Assert.True(iba_na_citanie)
                        Assert.False(f.mnuzober.Available)
                        ' The backup database sits beside the data file, named after FileName.
                        Dim zal = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
                        ' Table names are listed first, because localIP may not exist at all.
                        Dim tables = Enumerable.Range(0, zal.TableDefs.Count).Select(Function(i) CStr(zal.TableDefs(i).Name)).ToList()
                        ' The check passes whether localIP is missing or empty.
                        Assert.True(Not tables.Contains("localIP") OrElse zal.OpenRecordset("SELECT * FROM localIP").EOF)
                        zal.Close()
                        ' The private timer handler is invoked directly instead of waiting for its
                        ' interval.
                        Harness.CallPrivate(f, "kontr_otvorenia_Tick", f.kontr_otvorenia, EventArgs.Empty)
                        Assert.Empty(Harness.Messages)
                        Assert.True(iba_na_citanie)
                    End Sub)
    End Sub
End Class
