Imports System.Windows.Forms
Imports Dochádzkomer

Public Class EmployeeTests3
    ''' <summary>Fills the next frmPerson with a name and the first own column, then clicks OK.</summary>
    Private Shared Sub AnswerPerson(name As String, column1 As String)
        ' The handler receives the frmPerson being shown, fills the name and own column 1, and
        ' leaves the click to the posted call below.
        Harness.DialogHandlers("frmPerson") = Sub(p)
                                                  Dim e = DirectCast(p, frmPerson)
                                                  e.txtName.Text = name
                                                  e.txtKolonka(1).Text = column1
                                                  ' PerformClick is posted through BeginInvoke, so OK
                                                  ' is clicked from the form's message queue after
                                                  ' this handler has returned, not while the form is
                                                  ' still being set up.
                                                  e.BeginInvoke(New Action(AddressOf e.cmdOK.PerformClick))
                                              End Sub
    End Sub

    ''' <summary>Os. ú. → Editovať opens the employee card; the change is saved and listed, and OK closes the list.</summary>
    <Fact>
    Public Sub PersonalDataEditedThroughOsobneUdaje()
        ' Harness.Run wraps the whole scenario; asserts below only read what the handlers stored
        ' in captured locals and what the database holds afterwards.
        Harness.Run(Sub()
                        ' EmployeeTests2.FileWith gives a file whose main form f already lists the
                        ' named employees.
                        Dim f = EmployeeTests2.FileWith("Novák Ján")
                        ' Captures the edited row from inside the dialog so it can be asserted
                        ' after the dialog has closed.
                        Dim grid = ""
                        ' The whole body is posted because it opens a second dialog (frmPerson via
                        ' cmdEdit) and then reads the list; doing that directly in the handler
                        ' would run before frmOsobne is up.
                        Harness.DialogHandlers("frmOsobne") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                 Dim o = DirectCast(x, frmOsobne)
                                                                                                 ' Registered before cmdEdit is clicked so the
                                                                                                 ' employee card that Editovať opens is answered at
                                                                                                 ' once.
                                                                                                 AnswerPerson("Nováková Jana", "Skladníčka")
                                                                                                 o.cmdEdit.PerformClick()
                                                                                                 ' MSFlexGrid TextArray is indexed row * Cols + col,
                                                                                                 ' so index Cols is row 1 column 0 (the name) and
                                                                                                 ' Cols + 5 is row 1 column 5, the first own column
                                                                                                 ' as stored in Persons field 5.
                                                                                                 grid = Trim(o.dbgOsobne.get_TextArray(o.dbgOsobne.Cols)) & ";" & o.dbgOsobne.get_TextArray(o.dbgOsobne.Cols + 5)
                                                                                                 ' Back in the list, its OK button closes it.
                                                                                                 o.cmdOk.PerformClick()
                                                                                             End Sub))
                        ' ToolStripButton2 is the Os. ú. button; the handler above drives the list
                        ' it opens.
                        f.ToolStripButton2.PerformClick()
                        Assert.Equal("Nováková Jana;Skladníčka", grid)
                        Dim rs = datadb.OpenRecordset("SELECT * FROM Persons")
                        ' Checks the name, the first own column and field 10 straight from the
                        ' Persons table, with the name trimmed as elsewhere in these tests.
                        Assert.Equal({"Nováková Jana", "Skladníčka", "1"}, {Trim(rs.Fields(0).Value), CStr(rs.Fields(5).Value), CStr(rs.Fields(10).Value)})
                        ' The main grid must show only the new name, so the edit replaced the old
                        ' row rather than adding one.
                        Assert.Equal({"Nováková Jana"}, EmployeeTests2.GridNames(f).ToArray())
                    End Sub)
    End Sub

    ''' <summary>On a Touch-only file, Meno renames without a terminal; a name another employee has is refused.</summary>
    <Fact>
    Public Sub RenameWithoutTerminalRefusesTakenName()
        Harness.Run(Sub()
                        ' Two employees, so the first rename can collide with the other one's
                        ' name.
                        Dim f = EmployeeTests2.FileWith("Novák Ján", "Kováč Peter")
                        EmployeeTests2.SelectPerson(f, "Kováč Peter")
                        ' Answers the name prompt of the rename with a name Novák Ján already has.
                        AnswerInputBox("Novák Ján")
                        ' _tbPersons_Button8 is Meno; no terminal is involved on this file.
                        f._tbPersons_Button8.PerformClick()
                        ' The refusal is matched by its start and its ending, so the text between
                        ' them is not pinned.
                        Assert.Contains(Harness.Messages, Function(m) m.Contains("Pracovník s menom Novák Ján") AndAlso m.EndsWith("už existuje"))
                        ' Kováč Peter is selected again so the second rename acts on him as well.
                        EmployeeTests2.SelectPerson(f, "Kováč Peter")
                        AnswerInputBox("Kováčová Eva")
                        f._tbPersons_Button8.PerformClick()
                        ' Exactly two rows: the refused rename left Novák Ján as he was and the
                        ' second one replaced Kováč Peter.
                        Assert.Equal({"Kováčová Eva", "Novák Ján"}, Rows("SELECT TRIM(Name) FROM Persons ORDER BY Name").ToArray())
                        ' The main grid shows the new name, not just the table.
                        Assert.Contains("Kováčová Eva", EmployeeTests2.GridNames(f))
                    End Sub)
    End Sub

    ''' <summary>The main user, logged in, deletes a former employee for good from the former view: the person, stamps and settings go.</summary>
    <Fact>
    Public Sub FormerEmployeeDeletedForGoodWithStamps()
        Harness.Run(Sub()
                        Dim f = EmployeeTests2.FileWith("Novák Ján", "Kováč Peter")
                        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky")
                        ' One stamp per PIndex 0 and 1, so deleting one employee must leave
                        ' exactly the other's.
                        For Each p In {0, 1}
                            rs.AddNew()
                            rs.Fields("PIndex").Value = p
                            rs.Fields("Time1").Value = #3/1/2024 7:00:00 AM#
                            rs.Fields("Time2").Value = #3/1/2024 3:00:00 PM#
                            rs.Update()
                        Next
                        rs.Close()
                        ' The first Button6 click, in the current view, dismisses Novák Ján: the
                        ' input answers the dismissal date and the queued Yes confirms.
                        EmployeeTests2.SelectPerson(f, "Novák Ján")
                        AnswerInputBox("15.3.2024")
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        f._tbPersons_Button6.PerformClick()
                        ' _mnuDBase_3 switches the main form to the former employees, where the
                        ' same Button6 deletes for good.
                        f._mnuDBase_3.PerformClick()
                        ' In the former view Os. ú. lists the former employees (frmOsobne2, view only).
                        Dim former = ""
                        ' Handled directly, not posted, because it only reads the grid and posts
                        ' the close.
                        Harness.DialogHandlers("frmOsobne2") = Sub(x)
                                                                   Dim o = DirectCast(x, frmOsobne2)
                                                                   former = o.dbgOsobne.Rows & ";" & Trim(o.dbgOsobne.get_TextArray(o.dbgOsobne.Cols))
                                                                   o.BeginInvoke(New Action(AddressOf o.cmdOk.PerformClick))
                                                               End Sub
                        f.ToolStripButton2.PerformClick()
                        ' Rows is 2: the header plus Novák Ján as the only former employee.
                        Assert.Equal("2;Novák Ján", former)
                        EmployeeTests2.SelectPerson(f, "Novák Ján")
                        ' Cleared so the check below sees only messages from the deletion, not
                        ' from the dismissal.
                        Harness.Messages.Clear()
                        ' Confirms the delete-for-good question.
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        f._tbPersons_Button6.PerformClick()
                        Assert.Contains(Harness.Messages, Function(m) m.EndsWith("Vymazany"))
                        ' Kováč Peter keeps PIndex 1; no other person row is left.
                        Assert.Equal({"Kováč Peter;1"}, Rows("SELECT TRIM(Name), PIndex FROM Persons").ToArray())
                        ' Novák Ján's stamp went with him, the other employee's stamp stays.
                        Assert.Equal({"1"}, Rows("SELECT PIndex FROM Peciatky").ToArray())
                        ' DISTINCT: the deleted employee's settings rows are gone, only PIndex 1
                        ' owns any.
                        Assert.Equal({"1"}, Rows("SELECT DISTINCT PIndex FROM Settings").ToArray())
                        ' Blank rows may stay in the former grid, so only non-empty names are
                        ' checked.
                        Assert.Empty(EmployeeTests2.GridNames(f).Where(Function(n) n <> ""))
                    End Sub)
    End Sub

    ''' <summary>The card / BIO mode is the logged-in main user's choice, kept in the file; card mode checks codes against the card list.</summary>
    <Fact>
    Public Sub CardOrBioModeKeptInFileAndGatesTheCardList()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' Without a log-in the mode cannot be switched.
                        Assert.False(f._mnuBIO_1.Enabled)
                        f = EmployeeTests.BioTouchFile()
                        ' Reopened with the first entries of frmheslomena and frmheslohesla, i.e.
                        ' logged in as that user.
                        EmployeeTests2.Reopen(f, frmheslomena(0), frmheslohesla(0))
                        ' The file starts in BIO mode: the global flag and the checked menu item
                        ' agree.
                        Assert.True(databazaBIO And f._mnuBIO_1.Checked And Not f._mnuBIO_0.Checked)
                        f._mnuBIO_0.PerformClick()
                        ' The choice is written to the database's databazaBIO property, so it
                        ' stays with the file.
                        Assert.False(datadb.Properties("databazaBIO").Value)
                        ' Answers the department prompt of the new-employee command on Button2.
                        AnswerInputBox("Výroba")
                        EmployeeTests.AnswerPerson("Novák Ján", "0123456789ABCDEF")
                        f._tbPersons_Button2.PerformClick()
                        ' In card mode a code that is not on the card list is refused with the
                        ' frmperson_8 message, and no person row is written.
                        Assert.Contains(Harness.Messages, Function(m) m.Contains(frmperson_8))
                        Assert.Empty(Rows("SELECT Name FROM Persons"))
                        ' Back in BIO mode the code is no card and needs no card list.
                        f._mnuBIO_1.PerformClick()
                        AnswerInputBox("Výroba")
                        ' Same name and code as before; only the mode differs.
                        EmployeeTests.AnswerPerson("Novák Ján", "0123456789ABCDEF")
                        f._tbPersons_Button2.PerformClick()
                        ' In BIO mode the same code is accepted and the employee is stored.
                        Assert.Equal({"Novák Ján"}, Rows("SELECT TRIM(Name) FROM Persons").ToArray())
                    End Sub)
    End Sub

    ''' <summary>Oddelenia → Presun moves a marked employee to a sub-department; the others stay.</summary>
    <Fact>
    Public Sub MoveEmployeeToAnotherDepartment()
        Harness.Run(Sub()
                        Dim f = EmployeeTests2.FileWith("Novák Ján", "Kováč Peter")
                        ' Receives the header cells of the move grid so the test can find Sklad's
                        ' column and check the order.
                        Dim columns As New List(Of String)
                        ' OnGroupForm handles the department form that Button4 opens.
                        SettingsTests.OnGroupForm(Sub(g)
                                                      ' Sklad is created under Výroba; the "20" is passed
                                                      ' through as given.
                                                      SettingsTests.AnswerDepartment("Sklad", "20", "Výroba")
                                                      g.cmdNew.PerformClick()
                                                      ' Výroba with its sub-department, which lists in the grid below it.
                                                      g.MSFlexGrid1.Row = 0
                                                      ' Posted so the grid is filled before it is read and
                                                      ' clicked.
                                                      Harness.DialogHandlers("frmPresuny") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                                               Dim p = DirectCast(x, frmPresuny)
                                                                                                                               For c = 0 To p.presGrid.Cols - 1
                                                                                                                                   columns.Add(p.presGrid.get_TextArray(c))
                                                                                                                               Next
                                                                                                                               ' Novák's row (names in order), Sklad's column: as a click on the cell.
                                                                                                                               p.presGrid.Row = 2
                                                                                                                               ' The column is looked up by header text rather than
                                                                                                                               ' fixed, since the first cell is empty.
                                                                                                                               p.presGrid.Col = columns.IndexOf("Sklad")
                                                                                                                               ' The grid's private click handler is called
                                                                                                                               ' directly, with the Row and Col set above standing
                                                                                                                               ' for the clicked cell.
                                                                                                                               Harness.CallPrivate(p, "presGrid_ClickEvent", p.presGrid, EventArgs.Empty)
                                                                                                                               p.cmdOK.PerformClick()
                                                                                                                           End Sub))
                                                      ' Opens frmPresuny on the selected department; cmdOK
                                                      ' then closes the department form.
                                                      g.cmdPresun.PerformClick()
                                                      g.cmdOK.PerformClick()
                                                  End Sub)
                        f._tbPersons_Button4.PerformClick()
                        ' The header: an empty corner cell, then the departments as asserted.
                        Assert.Equal({"", "Sklad", "Výroba"}, columns.ToArray())
                        ' Joins each person to his department: only Novák Ján moved, Kováč Peter
                        ' stayed in Výroba.
                        Assert.Equal({"Kováč Peter;Výroba", "Novák Ján;Sklad"}, Rows("SELECT TRIM(p.Name), o.Name FROM Persons p, Oddelenia o WHERE p.OIndex = o.OIndex ORDER BY p.Name").ToArray())
                    End Sub)
    End Sub

    ''' <summary>Answers the next frmddpdok with a day and its description.</summary>
    Private Shared Sub AnswerPaidDay(day As String, text As String)
        ' Handled directly; mebDatum takes the day as typed, for example "24.12.".
        Harness.DialogHandlers("frmddpdok") = Sub(x)
                                                  Dim d = DirectCast(x, frmddpdok)
                                                  d.mebDatum.Text = day
                                                  d.txtPopis.Text = text
                                                  d.cmdOK.PerformClick()
                                              End Sub
    End Sub

    ''' <summary>Other paid days (Nastavenie prac. úv. → DDPP): a new day is stored, then edited from the list.</summary>
    <Fact>
    Public Sub OtherPaidDayAddedAndEdited()
        Harness.Run(Sub()
                        Dim f = EmployeeTests2.FileWith("Novák Ján")
                        Dim listed = ""
                        ' frmNastav is answered from its message queue because it opens frmDDPP,
                        ' which needs its own handler registered first.
                        Harness.DialogHandlers("frmNastav") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                 ' frmDDPP adds a day, selects row 1 and edits it,
                                                                                                 ' then reads the list back.
                                                                                                 Harness.DialogHandlers("frmDDPP") = Sub(s) s.BeginInvoke(New Action(Sub()
                                                                                                                                                                    Dim d = DirectCast(s, frmDDPP)
                                                                                                                                                                    AnswerPaidDay("24.12.", "Štedrý deň")
                                                                                                                                                                    d.cmdNovy.PerformClick()
                                                                                                                                                                    ' Row 1 is the first data row, the day just added,
                                                                                                                                                                    ' so Oprav edits it rather than adding another.
                                                                                                                                                                    d.grdSviatky.Row = 1
                                                                                                                                                                    AnswerPaidDay("31.12.", "Silvester")
                                                                                                                                                                    d.cmdOprav.PerformClick()
                                                                                                                                                                    ' With two columns, flat indexes 2 and 3 are row 1's
                                                                                                                                                                    ' day and description.
                                                                                                                                                                    listed = d.grdSviatky.get_TextArray(2) & " " & d.grdSviatky.get_TextArray(3)
                                                                                                                                                                    d.cmdOK.PerformClick()
                                                                                                                                                                End Sub))
                                                                                                 ' The frmDDPP handler is registered before this
                                                                                                 ' click opens the dialog.
                                                                                                 DirectCast(x, frmNastav).cmdDDPP.PerformClick()
                                                                                                 DirectCast(x, frmNastav).cmdOK.PerformClick()
                                                                                             End Sub))
                        ' The settings menu handler is called directly with its own menu item as
                        ' sender.
                        f.mnuNast_Click(f.mnunast, EventArgs.Empty)
                        Assert.Equal("31.12. Silvester", listed)
                        ' Only one row is stored, so the edit replaced the day; a day given as
                        ' "31.12." is stored with year 2000.
                        Assert.Equal({"31.12.2000;Silvester"}, Rows("SELECT den, popis FROM ddpd").ToArray())
                    End Sub)
    End Sub

    ''' <summary>A dismissed employee's stamps go with him to the archive, not to the next one given his slot, and come back on reinstating.</summary>
    <Fact>
    Public Sub DismissedEmployeesStampsStayWithHim()
        Harness.Run(Sub()
                        Dim f = EmployeeTests2.FileWith("Novák Ján")
                        ' One stamp for PIndex 0, the only employee, with Time1 only.
                        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky")
                        rs.AddNew()
                        rs.Fields("PIndex").Value = 0
                        rs.Fields("Time1").Value = #3/1/2024 7:00:00 AM#
                        rs.Update()
                        rs.Close()
                        EmployeeTests2.SelectPerson(f, "Novák Ján")
                        ' Dismisses Novák Ján on 15.3.2024 after the confirmation is answered with
                        ' Yes.
                        AnswerInputBox("15.3.2024")
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        f._tbPersons_Button6.PerformClick()
                        ' A new employee is added after the dismissal, so PIndex 0 is free to be
                        ' reused.
                        EmployeeTests2.AnswerPerson("Kováč Peter")
                        f._tbPersons_Button2.PerformClick()
                        ' The dismissed employee has moved to PIndex 5000 and the new one took 0.
                        Assert.Equal({"Kováč Peter;0", "Novák Ján;5000"}, Rows("SELECT TRIM(Name), PIndex FROM Persons ORDER BY Name").ToArray())
                        ' The stamp moved to 5000 with him, so the new employee at 0 has none.
                        Assert.Equal({"5000"}, Rows("SELECT PIndex FROM Peciatky").ToArray())
                        ' Switches to the former view, where mnuPresun_zam reinstates the selected
                        ' employee; AnswerPerson with no arguments accepts the card it shows.
                        f._mnuDBase_3.PerformClick()
                        EmployeeTests2.SelectPerson(f, "Novák Ján")
                        EmployeeTests2.AnswerPerson()
                        f.mnuPresun_zam_Click(f.mnuPresun_zam, EventArgs.Empty)
                        ' Compared with whatever PIndex the reinstated employee now has, so the
                        ' stamp followed him back without the test fixing the number.
                        Assert.Equal(Rows("SELECT PIndex FROM Persons WHERE TRIM(Name) = 'Novák Ján'"), Rows("SELECT PIndex FROM Peciatky"))
                    End Sub)
    End Sub

    ''' <summary>A rule changed for a range with no start (up to 1.6.2024) gives one period up to that date, then the old ones.</summary>
    <Fact>
    Public Sub RuleChangedUpToADateGivesOnePeriodBeforeIt()
        Harness.Run(Sub()
                        Dim f = EmployeeTests2.FileWith("Novák Ján")
                        ' A new employee has 1.1.1900 - day of entry and day of entry - 1.1.2999.
                        Dim before = Rows("SELECT Time1, Time2 FROM Settings WHERE PIndex = 0 ORDER BY Time1, Time2")
                        Harness.DialogHandlers("frmNastav") = Sub(x) x.BeginInvoke(New Action(Sub()
                                                                                                 Dim n = DirectCast(x, frmNastav)
                                                                                                 ' The employee is both selected and checked in the
                                                                                                 ' list, so the change applies to him.
                                                                                                 n.lstPersons.SelectedIndex = 0
                                                                                                 n.lstPersons.SetItemChecked(0, True)
                                                                                                 ' _Option1_2 with Text7 set gives a range with only
                                                                                                 ' an end date, 1.6.2024.
                                                                                                 n._Option1_2.Checked = True
                                                                                                 n.Text7.Text = "1.6.2024"
                                                                                                 ' Work fraction typed with a decimal comma, 7,5.
                                                                                                 n.txtPracUvazok.Text = "7,5"
                                                                                                 ' Queued before OK so it answers the confirmation
                                                                                                 ' that OK raises.
                                                                                                 Harness.Answers.Enqueue(DialogResult.Yes)
                                                                                                 n.cmdOK.PerformClick()
                                                                                             End Sub))
                        f.mnuNast_Click(f.mnunast, EventArgs.Empty)
                        ' Row 0 is "Time1;Time2", so field 1 is the day of entry.
                        Dim entry = before(0).Split(";"c)(1)
                        ' Expected: 1.1.1900 to 1.6.2024, then 1.6.2024 to the day of entry, then
                        ' the old period from the day of entry untouched; dates go through CStr so
                        ' they match how Rows formats them.
                        Assert.Equal({CStr(#1/1/1900#) & ";" & CStr(#6/1/2024#), CStr(#6/1/2024#) & ";" & entry, before(1)},
                                     Rows("SELECT Time1, Time2 FROM Settings WHERE PIndex = 0 ORDER BY Time1, Time2").ToArray())
                    End Sub)
    End Sub

    ''' <summary>Os. ú. in the former view opens once the only former employee is back: only the header row.</summary>
    <Fact>
    Public Sub FormerPersonalDataOpenWithNoFormerEmployee()
        Harness.Run(Sub()
                        Dim f = EmployeeTests2.FileWith("Novák Ján", "Kováč Peter")
                        EmployeeTests2.SelectPerson(f, "Novák Ján")
                        AnswerInputBox("15.3.2024")
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        ' Novák Ján is dismissed on 15.3.2024, making him the only former
                        ' employee.
                        f._tbPersons_Button6.PerformClick()
                        f._mnuDBase_3.PerformClick()
                        EmployeeTests2.SelectPerson(f, "Novák Ján")
                        EmployeeTests2.AnswerPerson()
                        ' Reinstating him leaves no former employee.
                        f.mnuPresun_zam_Click(f.mnuPresun_zam, EventArgs.Empty)
                        ' The former view is chosen again before Os. ú. is opened.
                        f._mnuDBase_3.PerformClick()
                        ' -1 makes the assertion fail if frmOsobne2 never opens.
                        Dim gridRows = -1
                        Harness.DialogHandlers("frmOsobne2") = Sub(x)
                                                                   Dim o = DirectCast(x, frmOsobne2)
                                                                   gridRows = o.dbgOsobne.Rows
                                                                   o.BeginInvoke(New Action(AddressOf o.cmdOk.PerformClick))
                                                               End Sub
                        f.ToolStripButton2.PerformClick()
                        ' One row is the header alone: the list opens empty instead of failing.
                        Assert.Equal(1, gridRows)
                    End Sub)
    End Sub
End Class
