Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>
''' Tests of adding employees through the employee grid's Nový button, on files set up by
''' BioTouchFile or Harness.NewDatabaseFile. Refusals are checked through the messages Harness
''' records and through the Persons table.
''' </summary>
Public Class EmployeeTests
    ''' <summary>Fills frmPerson with a name (and a card code) and clicks OK; frmNastav then gets OK.</summary>
    Friend Shared Sub AnswerPerson(name As String, Optional code As String = "")
        ' The OK click is posted with BeginInvoke so it runs after this handler returns, which
        ' lets Harness answer the message boxes the save raises.
        Harness.DialogHandlers("frmPerson") = Sub(f)
                                                  Dim p = DirectCast(f, frmPerson)
                                                  p.txtName.Text = name
                                                  p.txtCode.Text = code
                                                  p.BeginInvoke(New Action(Sub()
                                                                               p.cmdOK.PerformClick()
                                                                               ' A refused entry leaves the form open: the user cancels.
                                                                               If p.Visible Then p.cmdCancel.PerformClick()
                                                                           End Sub))
                                              End Sub
        ' This stays registered after the call. Each test that uses it removes it at the end, so a
        ' later frmNastav does not get an automatic OK.
        Harness.DialogHandlers("frmNastav") = Sub(f) f.BeginInvoke(New Action(AddressOf DirectCast(f, frmNastav).cmdOK.PerformClick))
    End Sub

    ''' <summary>Turns on "Otvorit s heslom", closes the file and opens it again logged in as the file's first user.</summary>
    Friend Shared Sub OpenAsMainUser(f As frmMain)
        ' Taken before closing, so the same file can be given to the open dialog afterwards.
        Dim name = FileName
        ' Turns the password prompt on, so the reopen below goes through frmheslo.
        f.mnusheslom_Click(f.mnusheslom, EventArgs.Empty)
        f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
        Harness.DialogHandlers("frmheslo") = Sub(h)
                                                 Dim l = DirectCast(h, frmheslo)
                                                 ' Slot 0 of the login lists is the file's first
                                                 ' user, and its stored name and password are typed
                                                 ' in.
                                                 l.Combo1.Text = frmheslomena(0)
                                                 l.edtheslo.Text = frmheslohesla(0)
                                                 l._Command1_0.PerformClick()
                                             End Sub
        ' Answered before mnuOpen, so the file dialog that the open shows returns this file.
        Harness.AnswerFileDialog(f.dlgCommonDialog, name)
        f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
    End Sub

    ''' <summary>New file, logged in as its first user, BIO database, Touch terminals only (no serial traffic).</summary>
    Friend Shared Function BioTouchFile() As frmMain
        Dim f = Harness.NewDatabaseFile()
        OpenAsMainUser(f)
        f._mnuBIO_1.PerformClick()
        Harness.DialogHandlers("frmTouch") = Sub(t)
                                                 ' Check1 checked marks the file as Touch terminals
                                                 ' only, which the first test reads back as lentouch.
                                                 DirectCast(t, frmTouch).Check1.Checked = True
                                                 DirectCast(t, frmTouch).Command3.PerformClick()
                                             End Sub
        f.mnuTouch_Click(f.mnuTouch, EventArgs.Empty)
        ' _mnuDBase_2 is the current employees' view, and the tests add employees from it.
        f._mnuDBase_2.PerformClick()
        Return f
    End Function

    Private Shared Function Count(sql As String) As Integer
        ' Reads the first field of the first row and is meant for count(*) queries.
        Return CInt(datadb.OpenRecordset(sql).Fields(0).Value)
    End Function

    <Fact>
    Public Sub NewEmployeeFirstWithDepartment()
        Harness.Run(Sub()
                        Dim f = BioTouchFile()
                        Assert.True(databazaBIO And lentouch)
                        ' Answers the department question of the first employee. Výroba then
                        ' becomes the name of the new Oddelenia row joined below.
                        AnswerInputBox("Výroba")
                        AnswerPerson("Novák Ján")
                        ' _tbPersons_Button2 is Nový.
                        f._tbPersons_Button2.PerformClick()
                        Dim rs = datadb.OpenRecordset("SELECT p.Name, p.State, p.PIndex, o.Name FROM Persons p, Oddelenia o WHERE p.OIndex = o.OIndex")
                        ' On failure the recorded messages are shown, because they tell why the
                        ' employee was refused.
                        Assert.False(rs.EOF, String.Join(" | ", Harness.Messages))
                        Assert.Equal("Novák Ján", Trim(rs.Fields(0).Value))
                        ' State 1 marks a current employee; a dismissed one has 0.
                        Assert.Equal(1, CInt(rs.Fields(1).Value))
                        Assert.Equal("Výroba", rs.Fields(3).Value)
                        ' Adding an employee also creates a Settings row under its PIndex.
                        Assert.False(datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & rs.Fields(2).Value).EOF)
                    End Sub)
    End Sub

    <Fact>
    Public Sub NewEmployeeRefusedForNameLimitAndMissingTerminal()
        Harness.Run(Sub()
                        Dim f = BioTouchFile()
                        AnswerInputBox("Výroba")
                        AnswerPerson("Novák Ján")
                        f._tbPersons_Button2.PerformClick()
                        ' The same name again.
                        Harness.Messages.Clear()
                        AnswerPerson("Novák Ján")
                        f._tbPersons_Button2.PerformClick()
                        ' A second employee with the same name is refused with "už existuje".
                        Assert.Contains(Harness.Messages, Function(m) m.Contains("už existuje"))
                        ' The licensed employee count is reached.
                        pocet_pindex = 1
                        Harness.Messages.Clear()
                        AnswerPerson("Kováč Peter")
                        f._tbPersons_Button2.PerformClick()
                        Assert.Contains(Harness.Messages, Function(m) m.Contains(error_1))
                        pocet_pindex = 100
                        ' Not a Touch-only file any more: the terminal's key is asked for and no terminal answers.
                        Harness.DialogHandlers("frmTouch") = Sub(t)
                                                                 DirectCast(t, frmTouch).Check1.Checked = False
                                                                 DirectCast(t, frmTouch).Command3.PerformClick()
                                                             End Sub
                        ' Command3 confirms the Touch dialog with Check1 cleared, which leaves
                        ' Touch-only mode.
                        f.mnuTouch_Click(f.mnuTouch, EventArgs.Empty)
                        Harness.Messages.Clear()
                        AnswerPerson("Kováč Peter")
                        f._tbPersons_Button2.PerformClick()
                        Assert.Contains(Harness.Messages, Function(m) m.Contains(neplatnyharkluc))
                        ' Of the three attempts after the first employee, none stored a row.
                        Assert.Equal(1, Count("SELECT count(*) FROM Persons"))
                        Harness.DialogHandlers.Remove("frmNastav")
                    End Sub)
    End Sub

    <Fact>
    Public Sub NewEmployeeCardCodeRefusedWithoutCardList()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        f._mnuDBase_2.PerformClick()
                        AnswerInputBox("Výroba")
                        ' A 16-character card code is refused with frmperson_8 on a file that has
                        ' no card list, and nothing is stored.
                        AnswerPerson("Novák Ján", "0123456789ABCDEF")
                        f._tbPersons_Button2.PerformClick()
                        Assert.Contains(Harness.Messages, Function(m) m.Contains(frmperson_8))
                        Assert.Equal(0, Count("SELECT count(*) FROM Persons"))
                        Harness.DialogHandlers.Remove("frmNastav")
                    End Sub)
    End Sub

    <Fact>
    Public Sub Round1RoundsToAWholeNumber()
        Harness.Run(Sub()
                        Dim f = Harness.BehindLicence()
                        ' round1 takes a string and returns a Short rounded to the nearest whole
                        ' number: 23.4 gives 23, 29.7 gives 30 and 9.6 gives 10.
                        Assert.Equal({23S, 30S, 10S}, {f.round1((23.4).ToString()), f.round1((29.7).ToString()), f.round1((9.6).ToString())})
                    End Sub)
    End Sub

    <Fact>
    Public Sub NewEmployeeRefusedAtLicensedCount()
        Harness.Run(Sub()
                        Dim f = BioTouchFile()
                        ' The first array is the header row. The two data rows bring the file to
                        ' two employees.
                        ImportTests.Import(f, {({"meno", "kod", "oddelenie"}), ({"Adam", "0000000000000A01", "1"}), ({"Beata", "0000000000000B02", "1"})})
                        ' With two employees stored and two licensed, both Nový and the import
                        ' must be refused with a message naming the count 2.
                        pocet_pindex = 2
                        Harness.Messages.Clear()
                        AnswerPerson("Cyril")
                        f._tbPersons_Button2.PerformClick()
                        Assert.Contains(Harness.Messages, Function(m) m.Contains(error_1 & " 2 " & error_2))
                        Harness.Messages.Clear()
                        ImportTests.Import(f, {({"meno", "kod", "oddelenie"}), ({"Dusan", "0000000000000D04", "1"})})
                        Assert.Contains(Harness.Messages, Function(m) m.Contains(error_1 & " 2 " & error_2))
                        pocet_pindex = 100
                        Assert.Equal(2, Count("SELECT count(*) FROM Persons"))
                        Harness.DialogHandlers.Remove("frmNastav")
                    End Sub)
    End Sub

    ''' <summary>The code list of the attendance grid opens by its field also with the window far right (a second monitor).</summary>
    <Fact>
    Public Sub CodeListOpensWithTheWindowFarRight()
        Harness.Run(Sub()
                        Dim f = Harness.BehindLicence()
                        ' 3000 pixels puts the window's left edge where a second monitor would be.
                        f.Left = 3000
                        ' The drop-down is opened, closed and opened again before the list's
                        ' position is read.
                        Harness.CallPrivate(f, "combo4_DropDown", f.combo4, EventArgs.Empty)
                        f.combo4.UserControl_unvisible()
                        Harness.CallPrivate(f, "combo4_DropDown", f.combo4, EventArgs.Empty)
                        ' Exactly one frmcombo1 may be visible.
                        Dim list = Application.OpenForms.OfType(Of frmcombo1)().Single(Function(x) x.Visible)
                        f.combo4.UserControl_unvisible()
                        ' The list must lie between the window's left edge and its right edge.
                        Assert.InRange(list.Left, 3000, 3000 + f.Width)
                    End Sub)
    End Sub
End Class
