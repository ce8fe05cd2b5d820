Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>
''' Tests of dismissing and reinstating employees, of users and their rights across a reopen, and of
''' paid holidays, reasons for leaving and logged recalculation. Most of them work through nested
''' dialog handlers that post their clicks with BeginInvoke, so Harness answers the program's
''' message boxes in between.
''' </summary>
Public Class EmployeeTests2
    ''' <summary>Fills frmPerson with a name (when given) and clicks OK; frmNastav then gets OK.</summary>
    Friend Shared Sub AnswerPerson(Optional name As String = Nothing)
        ' With no name, the card keeps the name it opened with, which reinstating an employee
        ' relies on.
        Harness.DialogHandlers("frmPerson") = Sub(f)
                                                  Dim p = DirectCast(f, frmPerson)
                                                  If name IsNot Nothing Then p.txtName.Text = name
                                                  p.BeginInvoke(New Action(Sub()
                                                                               p.cmdOK.PerformClick()
                                                                               ' If the form is still visible after OK, the entry
                                                                               ' was refused. Zrušiť closes it so the test does not
                                                                               ' stay on an open modal form.
                                                                               If p.Visible Then p.cmdCancel.PerformClick()
                                                                           End Sub))
                                              End Sub
        ' Left registered, so every later frmNastav opening also gets OK until a test replaces or
        ' removes the handler.
        Harness.DialogHandlers("frmNastav") = Sub(f) f.BeginInvoke(New Action(AddressOf DirectCast(f, frmNastav).cmdOK.PerformClick))
    End Sub

    ''' <summary>A BIO Touch-only file with these employees, added through tbPersons Nový.</summary>
    Friend Shared Function FileWith(ParamArray names As String()) As frmMain
        ' One department answer is given for all the names, before the first Nový.
        Dim f = EmployeeTests.BioTouchFile()
        AnswerInputBox("Výroba")
        For Each n In names
            ' Registered again on each pass, so the handler closes over this pass's name.
            AnswerPerson(n)
            f._tbPersons_Button2.PerformClick()
        Next
        Return f
    End Function

    ''' <summary>Selects the employee's row in the employee grid, as a click does.</summary>
    Friend Shared Sub SelectPerson(f As frmMain, name As String)
        For i = 0 To f.dbgPersons.Rows - 1
            ' The grid's cells sit in one flat array indexed as row times Cols plus column, and
            ' column 0 holds the name. Row 0 is searched too, since the grid has no header row:
            ' GridNames returns names alone.
            If Trim(f.dbgPersons.get_TextArray(i * f.dbgPersons.Cols)) = name Then f.dbgPersons.Row = i : f.dbgPersons.Col = 0 : Exit Sub
        Next
        ' Throws, so a test stops at a missing employee instead of acting on whatever row was
        ' selected.
        Throw New Exception(name & " is not in the grid")
    End Sub

    ''' <summary>
    ''' Every row's trimmed name in grid order. Which employees appear depends on the view that is
    ''' shown.
    ''' </summary>
    Friend Shared Function GridNames(f As frmMain) As List(Of String)
        Dim r As New List(Of String)
        For i = 0 To f.dbgPersons.Rows - 1
            r.Add(Trim(f.dbgPersons.get_TextArray(i * f.dbgPersons.Cols)))
        Next
        Return r
    End Function

    <Fact>
    Public Sub DismissShowFormerAndReinstate()
        Harness.Run(Sub()
                        ' Two employees, so the current view still lists one after the dismissal.
                        Dim f = FileWith("Novák Ján", "Kováč Peter")
                        SelectPerson(f, "Novák Ján")
                        ' The dismissal asks for a stop date, answered 15.3.2024, and for a
                        ' confirmation, answered Yes.
                        AnswerInputBox("15.3.2024")
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        ' _tbPersons_Button6 dismisses the selected employee.
                        f._tbPersons_Button6.PerformClick()
                        Assert.Equal({"Kováč Peter;1", "Novák Ján;0"}, Rows("SELECT TRIM(Name), State FROM Persons ORDER BY Name").ToArray())
                        ' A dismissed employee is stored with State 0, PIndex 5000 and the given
                        ' date as StopDate, and leaves the current view.
                        Assert.Equal({"5000;15.03.2024"}, Rows("SELECT PIndex, StopDate FROM Persons WHERE State = 0").ToArray())
                        Assert.Equal({"Kováč Peter"}, GridNames(f).ToArray())
                        ' The former employees' view.
                        f._mnuDBase_3.PerformClick()
                        Assert.True(f.mnuPresun_zam.Enabled)
                        Assert.Equal({"Novák Ján"}, GridNames(f).ToArray())
                        ' Back among the current ones, through the employee card.
                        SelectPerson(f, "Novák Ján")
                        ' The card keeps its name. OK on it, then OK on frmNastav, complete the
                        ' return.
                        AnswerPerson()
                        f.mnuPresun_zam_Click(f.mnuPresun_zam, EventArgs.Empty)
                        Assert.Equal({"Kováč Peter;1", "Novák Ján;1"}, Rows("SELECT TRIM(Name), State FROM Persons ORDER BY Name").ToArray())
                        ' After reinstatement, Novák Ján's PIndex is 0 again and his OIndex is 1,
                        ' Výroba.
                        Assert.Equal({"0;1"}, Rows("SELECT PIndex, OIndex FROM Persons WHERE TRIM(Name) = 'Novák Ján'").ToArray())
                        Assert.True(f._mnuDBase_2.Checked)
                        ' The view is back on current employees and both appear there; their order
                        ' in the grid is not checked.
                        Assert.Equal({"Kováč Peter", "Novák Ján"}.ToList(), GridNames(f).OrderBy(Function(x) x).ToList())
                    End Sub)
    End Sub
    ''' <summary>Closes the file and opens it again, logging in with these answers (a refused one first).</summary>
    Friend Shared Sub Reopen(f As frmMain, user As String, ParamArray passwords As String())
        ' Kept before closing, so the same file is opened again.
        Dim name = FileName
        f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
        ' The handler types every password in turn into the same frmheslo and presses _Command1_0
        ' after each one, so refused passwords must come before the accepted one.
        Harness.DialogHandlers("frmheslo") = Sub(h) h.BeginInvoke(New Action(Sub()
                                                                                 Dim l = DirectCast(h, frmheslo)
                                                                                 For Each p In passwords
                                                                                     l.Combo1.Text = user
                                                                                     l.edtheslo.Text = p
                                                                                     l._Command1_0.PerformClick()
                                                                                 Next
                                                                             End Sub))
        Harness.AnswerFileDialog(f.dlgCommonDialog, name)
        f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
    End Sub

    ''' <summary>Runs steps on frmjheslo once it is shown, outside the harness's tick so its messages are answered.</summary>
    Private Shared Sub OnUserForm(steps As Action(Of frmjheslo))
        ' The handler stays registered after use, so a later frmjheslo gets the same steps unless
        ' it is replaced.
        Harness.DialogHandlers("frmjheslo") = Sub(j) j.BeginInvoke(New Action(Sub() steps(DirectCast(j, frmjheslo))))
    End Sub

    <Fact>
    Public Sub UsersRightsAndPasswordRulesHoldAfterReopen()
        Harness.Run(Sub()
                        Dim f = FileWith("Novák Ján")
                        ' In Frmnastheslo, Text1 = "4" sets the minimum password length that the
                        ' later change must keep. OnUserForm is set up before cmdNovy, so the user
                        ' form that Nový opens gets filled.
                        Harness.DialogHandlers("Frmnastheslo") = Sub(n) n.BeginInvoke(New Action(Sub()
                                                                                                    Dim u = DirectCast(n, Frmnastheslo)
                                                                                                    u.Text1.Text = "4"
                                                                                                    u.Check1.Checked = False
                                                                                                    OnUserForm(Sub(d)
                                                                                                                   d.Text1.Text = "Jana"
                                                                                                                   d.txtPopis.Text = "abcd"
                                                                                                                   ' Clearing Check1 gives Jana no right to change,
                                                                                                                   ' which is stored as zmeny False.
                                                                                                                   d.Check1.Checked = False
                                                                                                                   d.cmdOK.PerformClick()
                                                                                                               End Sub)
                                                                                                    u.cmdNovy.PerformClick()
                                                                                                    u.cmdOK.PerformClick()
                                                                                                End Sub))
                        f.mnuheslo_Click(f.mnuheslo, EventArgs.Empty)
                        ' Row 1 is the new user; row 0 is the file's first user.
                        Assert.Equal("Jana;False", Rows("SELECT meno, zmeny FROM hesla")(1))
                        ' As at a new start of the program: the file's own settings must come back on open.
                        pouzpoc = 0 : pouzzmena = True
                        ' Slot 0 still holds the main user here. The name and password are kept
                        ' for logging in as that user later.
                        Dim mainUser = frmheslomena(0), mainPassword = frmheslohesla(0)
                        Harness.Messages.Clear()
                        ' "jana" in lower case is matched to Jana. "zle" is refused first, then
                        ' "abcd" is accepted.
                        Reopen(f, "jana", "zle", "abcd")
                        Assert.Contains(Harness.Messages, Function(m) m.Contains("Nesprávné heslo"))
                        ' frmhesloktory holds the logged-in user's slot, which is 1 for Jana.
                        Assert.Equal(1, frmhesloktory)
                        ' With zmeny False, changing her own password is off.
                        Assert.False(f.mnuzmenitheslo.Enabled)
                        ' No right to change: dismissing is refused and the employee stays.
                        Harness.Messages.Clear()
                        SelectPerson(f, "Novák Ján")
                        ' The dismissal is refused with a message ending in text76.
                        f._tbPersons_Button6.PerformClick()
                        Assert.Contains(Harness.Messages, Function(m) m.EndsWith(text76))
                        Assert.Equal({"1"}, Rows("SELECT State FROM Persons").ToArray())
                        ' The main user changes the password: the file's minimum length holds.
                        Reopen(f, mainUser, mainPassword)
                        Assert.True(f.mnuzmenitheslo.Enabled)
                        Harness.Messages.Clear()
                        ' "xyz" is one character short of the minimum of 4 and is refused. "wxyz"
                        ' is then accepted and becomes the main user's password in slot 0.
                        OnUserForm(Sub(d)
                                       d.txtPopis.Text = "xyz"
                                       d.cmdOK.PerformClick()
                                       d.txtPopis.Text = "wxyz"
                                       d.cmdOK.PerformClick()
                                   End Sub)
                        f.mnuzmenitheslo_Click(f.mnuzmenitheslo, EventArgs.Empty)
                        Assert.Contains(Harness.Messages, Function(m) m.Contains("minimálne 4 znakov"))
                        Assert.Equal("wxyz", frmheslohesla(0))
                    End Sub)
    End Sub
    <Fact>
    Public Sub PaidHolidaysOpenOnNewDatabase()
        Harness.Run(Sub()
                        Dim f = FileWith("Novák Ján")
                        Dim rowsBefore = ""
                        ' Replaces the frmNastav handler left by FileWith, so this opening goes to
                        ' the paid holidays list instead of only pressing OK.
                        Harness.DialogHandlers("frmNastav") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                 ' Registered inside the frmNastav step, so it exists
                                                                                                 ' only once cmdPlateneSviatky opens frmSviatky.
                                                                                                 Harness.DialogHandlers("frmSviatky") = Sub(s) s.BeginInvoke(New Action(Sub()
                                                                                                                                                                          Dim h = DirectCast(s, frmSviatky)
                                                                                                                                                                          ' Read before Nový adds a row.
                                                                                                                                                                          rowsBefore = CStr(h.grdSviatky.Rows)
                                                                                                                                                                          Harness.DialogHandlers("frmSviatok") = Sub(d)
                                                                                                                                                                                                                     ' The date is given as day and month only, and it is
                                                                                                                                                                                                                     ' stored with the year 2000, as asserted below.
                                                                                                                                                                                                                     DirectCast(d, frmSviatok).mebDatum.Text = "01.05."
                                                                                                                                                                                                                     DirectCast(d, frmSviatok).txtPopis.Text = "Sviatok práce"
                                                                                                                                                                                                                     DirectCast(d, frmSviatok).cmdOK.PerformClick()
                                                                                                                                                                                                                 End Sub
                                                                                                                                                                          ' Nový opens frmSviatok, which the handler above
                                                                                                                                                                          ' answers, and OK then saves the list.
                                                                                                                                                                          h.cmdNovy.PerformClick()
                                                                                                                                                                          h.cmdOK.PerformClick()
                                                                                                                                                                      End Sub))
                                                                                                 DirectCast(x, frmNastav).cmdPlateneSviatky.PerformClick()
                                                                                                 DirectCast(x, frmNastav).cmdOK.PerformClick()
                                                                                             End Sub))
                        f.mnuNast_Click(f.mnunast, EventArgs.Empty)
                        ' One row under the header on an empty table, then the new holiday.
                        Assert.Equal("2", rowsBefore)
                        ' Exactly one holiday row remains, since the new table held none.
                        Assert.Equal({"01.05.2000;Sviatok práce"}, Rows("SELECT datum, popis FROM Sviatky").ToArray())
                    End Sub)
    End Sub
    ''' <summary>Opens Nastavenie dôvodov odchodu, adds a reason to the second list and closes with OK or Zrušiť.</summary>
    Private Shared Sub AddReason(f As frmMain, text As String, ok As Boolean)
        ' cmbTyp index 1 picks the second list and Command1 adds the reason. Command6 is OK and
        ' Command7 is Zrušiť.
        Harness.DialogHandlers("frmDovod") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                Dim d = DirectCast(x, frmDovod)
                                                                                d.cmbTyp.SelectedIndex = 1
                                                                                d.txtPopis.Text = text
                                                                                d.txtPoznamka.Text = "x"
                                                                                d.Command1.PerformClick()
                                                                                If ok Then d.Command6.PerformClick() Else d.Command7.PerformClick()
                                                                            End Sub))
        f.mnuDovodOchodu_Click(f.mnuDovodOchodu, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ReasonsForLeavingSavedOnOkOnly()
        Harness.Run(Sub()
                        Dim f = EmployeeTests.BioTouchFile()
                        ' The reprezentovane codes of the reasons a new file already has.
                        Dim before = Rows("SELECT reprezentovane FROM dovod")
                        ' Lekár is confirmed with OK; Pošta is closed with Zrušiť.
                        AddReason(f, "Lekár", True)
                        AddReason(f, "Pošta", False)
                        Dim added = Rows("SELECT popis, poznamka, reprezentovane FROM dovod WHERE popis IN ('Lekár', 'Pošta')")
                        ' Only the reason confirmed with OK is stored.
                        Assert.Single(added)
                        ' Each row reads popis;poznamka;reprezentovane, so field 2 is the assigned
                        ' code.
                        Assert.StartsWith("Lekár;x;", added(0))
                        ' A free code: no other reason carries it.
                        Assert.DoesNotContain(added(0).Split(";"c)(2), before)
                        ' The program's lists are read back from the table.
                        Assert.Contains(typodchodovPV, Function(d) Trim(d.popis) = "Lekár")
                    End Sub)
    End Sub
    <Fact>
    Public Sub RecalculateIsLoggedWithItsDescription()
        Harness.Run(Sub()
                        Dim f = FileWith("Novák Ján")
                        ' The menu item is disabled in the designer and nothing enables it; its handler runs as the click would.
                        Assert.False(f.mnuprepocet.Enabled)
                        ' Zmenavtabulke_1 counts log entries, and the new entry lands at the index
                        ' equal to the old count.
                        Dim logged = Zmenavtabulke_1
                        Harness.DialogHandlers("Frmprepocet") = Sub(x)
                                                                    Dim p = DirectCast(x, Frmprepocet)
                                                                    ' The period runs from 1.3.2024 to 3.3.2024 for all
                                                                    ' employees.
                                                                    p.Text1.Text = "1.3.2024"
                                                                    p.Text2.Text = "3.3.2024"
                                                                    p.chkVsetci.Checked = True
                                                                    p.OKButton.PerformClick()
                                                                End Sub
                        f.mnuprepocet_Click(f.mnuprepocet, EventArgs.Empty)
                        Assert.Equal(logged + 1, Zmenavtabulke_1)
                        ' The log entry's description writes the period's dates as dd.MM.yyyy.
                        Assert.Equal("Prepocitane od 01.03.2024 do 03.03.2024", Zmenavtabulke_1_4(logged))
                        ' The entry also records the employee that was recalculated.
                        Assert.Equal("Novák Ján", Trim(Zmenavtabulke_1_2(logged)))
                    End Sub)
    End Sub

    ''' <summary>A new user with one of two departments unchecked keeps the other; Vymaž with no user marked leaves the main user.</summary>
    <Fact>
    Public Sub UserDepartmentsAndDeleteWithNoUserMarked()
        Harness.Run(Sub()
                        Dim f = FileWith("Novák Ján")
                        ' A second department, Sklad, with no parent, so the user form shows two
                        ' departments.
                        datadb.Execute("INSERT INTO Oddelenia (OIndex, Name, Name1, Parent) VALUES (2, 'Sklad', 'SKLAD', -1)")
                        Dim mainUser = frmheslomena(0)
                        Harness.DialogHandlers("Frmnastheslo") = Sub(n) n.BeginInvoke(New Action(Sub()
                                                                                                    Dim u = DirectCast(n, Frmnastheslo)
                                                                                                    u.Text1.Text = "4"
                                                                                                    OnUserForm(Sub(d)
                                                                                                                   d.Text1.Text = "Jana"
                                                                                                                   d.txtPopis.Text = "abcd"
                                                                                                                   ' Under the tree's first node, Sklad is unchecked
                                                                                                                   ' and Výroba stays checked.
                                                                                                                   d.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(x) x.Text = "Sklad").Checked = False
                                                                                                                   d.cmdOK.PerformClick()
                                                                                                               End Sub)
                                                                                                    u.cmdNovy.PerformClick()
                                                                                                    ' The main user is marked (Label3), so no list entry is.
                                                                                                    u.List1.SelectedIndex = -1
                                                                                                    ' Yes is queued for the Vymaž confirmation and then
                                                                                                    ' cleared, so an unused answer does not reach a
                                                                                                    ' later message box.
                                                                                                    Harness.Answers.Enqueue(DialogResult.Yes)
                                                                                                    u.cmdVymaz.PerformClick()
                                                                                                    Harness.Answers.Clear()
                                                                                                    u.cmdOK.PerformClick()
                                                                                                End Sub))
                        f.mnuheslo_Click(f.mnuheslo, EventArgs.Empty)
                        Dim users = Rows("SELECT meno, oddelenie FROM hesla")
                        ' Vymaž removed no one: the main user and Jana remain, in that order.
                        Assert.Equal({mainUser, "Jana"}, users.Select(Function(r) r.Split(";"c)(0)).ToArray())
                        ' One character per department number: 0 the root ("all"), 1 Výroba, 2 Sklad.
                        Assert.Equal("010", users(1).Split(";"c)(1).Substring(0, 3))
                    End Sub)
    End Sub

    ''' <summary>
    ''' The reasons of a new database are stored group by group, each row with its group's code:
    ''' 1 SC, 2 PV (with the added "PV 60%"), 3 NPV, 4 break, 5 work.
    ''' </summary>
    <Fact>
    Public Sub ReasonsAreStoredUnderTheirGroupCode()
        Harness.Run(Sub()
                        Harness.NewDatabaseFile()
                        ' Six reasons in all: group 2 appears twice and each other group once.
                        Assert.Equal({"1", "2", "2", "3", "4", "5"}, Rows("SELECT typ FROM dovod").ToArray())
                    End Sub)
    End Sub

    ''' <summary>A user without the rights to add stamps and to set the clock finds both menu items off.</summary>
    <Fact>
    Public Sub UserWithoutStampAndClockRightsHasThemOff()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ' As the login sets them for the second user of the file.
                        frmhesloktory = 1 : frmhesloodd(1) = "11" : frmheslodopln(1) = False : frmhesloakt(1) = False
                        ' ShowGroups is called to set the menus from these rights. With the
                        ' department string "11", the root and Výroba are allowed, yet both menu
                        ' items must be off.
                        f.ShowGroups()
                        Assert.False(f.mnuDataAdd1.Enabled)
                        Assert.False(f.mnuaktcas.Enabled)
                    End Sub)
    End Sub
End Class
