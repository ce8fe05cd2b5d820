Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>
''' Settings dialogs are tested here: departments, paid holidays, and reasons that fail to load. The
''' two helpers are Friend Shared, so other test classes in the assembly can call them.
''' </summary>
Public Class SettingsTests
    ''' <summary>Answers the next Frmoddelenie: name, number and (optionally) the parent department.</summary>
    Friend Shared Sub AnswerDepartment(name As String, number As String, Optional parent As String = Nothing)
        ' The handler stays keyed by form name until replaced. When a parent is given, Option2
        ' marks a sub-department and the combo is set to that parent. If the parent is not listed,
        ' IndexOf returns -1, which leaves the combo with no selection.
        Harness.DialogHandlers("Frmoddelenie") = Sub(f)
                                                     Dim d = DirectCast(f, Frmoddelenie)
                                                     d.Text1.Text = name
                                                     d.Text2.Text = number
                                                     If parent IsNot Nothing Then
                                                         d.Option2.Checked = True
                                                         d.Combo1.SelectedIndex = d.Combo1.Items.IndexOf(parent)
                                                     End If
                                                     ' OK is pressed only after every field is filled,
                                                     ' because the dialog reads them when it closes.
                                                     d.cmdOK.PerformClick()
                                                 End Sub
    End Sub

    ''' <summary>Runs steps on frmGroup once it is shown, outside the harness's tick so its own dialogs are answered.</summary>
    Friend Shared Sub OnGroupForm(steps As Action(Of frmGroup))
        ' The cast and the steps both run inside the deferred call, after the handler has
        ' returned.
        Harness.DialogHandlers("frmGroup") = Sub(f) f.BeginInvoke(New Action(Sub() steps(DirectCast(f, frmGroup))))
    End Sub

    <Fact>
    Public Sub DepartmentsNewSubDepartmentAndDelete()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        Dim grid As New List(Of String)
                        OnGroupForm(Sub(g)
                                        ' The first department is top-level with number "10". The
                                        ' second has no number and is placed under "Výroba".
                                        AnswerDepartment("Výroba", "10")
                                        g.cmdNew.PerformClick()
                                        AnswerDepartment("Sklad", "", "Výroba")
                                        g.cmdNew.PerformClick()
                                        ' TextArray is indexed as row × Cols + column. Reading
                                        ' Rows × 2 cells therefore covers every cell only while
                                        ' the grid has two columns: here 2 rows × 2 gives the four
                                        ' values checked below.
                                        For i = 0 To g.MSFlexGrid1.Rows * 2 - 1
                                            grid.Add(g.MSFlexGrid1.get_TextArray(i))
                                        Next
                                        ' Sklad has no one in it: deleted after the question.
                                        g.MSFlexGrid1.Row = 1
                                        ' The queued Yes is taken by the confirmation asked before
                                        ' deleting the selected row 1, which is Sklad.
                                        Harness.Answers.Enqueue(DialogResult.Yes)
                                        g.cmdDelete.PerformClick()
                                        ' OK closes frmGroup, and the database then holds only
                                        ' what is left in the grid.
                                        g.cmdOK.PerformClick()
                                    End Sub)
                        f.mnuGroup_Click(f.mnuGroup, EventArgs.Empty)
                        Assert.Equal({"Výroba", "10", "    Sklad", ""}, grid.ToArray())
                        ' Only Výroba remains: index 1, number "10", and Parent -1 for a
                        ' department with no parent.
                        Assert.Equal({"1;Výroba;10;-1"}, Rows("SELECT OIndex, Name, kodj, Parent FROM Oddelenia").ToArray())
                    End Sub)
    End Sub

    <Fact>
    Public Sub PaidHolidayAddedFromWorkTimeRules()
        Harness.Run(Sub()
                        Dim f = EmployeeTests.BioTouchFile()
                        ' A new file has no holidays, and frmSviatky cannot list an empty table: one is there already.
                        Dim rs = datadb.OpenRecordset("SELECT * FROM Sviatky")
                        ' The holiday row is written straight through the recordset. Field 0 is
                        ' the date and field 1 is the description, matching datum and popis below.
                        rs.AddNew() : rs.Fields(0).Value = #1/1/2000# : rs.Fields(1).Value = "Nový rok" : rs.Update() : rs.Close()
                        Dim grid As New List(Of String)
                        ' Fills the first TextBox of the plain dialog named "Form" with the
                        ' department name and closes it with OK.
                        Harness.DialogHandlers("Form") = Sub(x)
                                                             x.Controls.OfType(Of TextBox)().First().Text = "Výroba"
                                                             x.DialogResult = DialogResult.OK
                                                         End Sub
                        Harness.DialogHandlers("frmPerson") = Sub(x)
                                                                  DirectCast(x, frmPerson).txtName.Text = "Novák Ján"
                                                                  ' OK is pressed through BeginInvoke, so it runs once
                                                                  ' frmPerson is actually showing.
                                                                  x.BeginInvoke(New Action(AddressOf DirectCast(x, frmPerson).cmdOK.PerformClick))
                                                              End Sub
                        ' Each nested dialog has its handler registered just before the click that
                        ' shows it: frmNastav, then frmSviatky through cmdPlateneSviatky, then
                        ' frmSviatok through cmdNovy. Each step is deferred with BeginInvoke, so
                        ' it runs after the previous dialog is up.
                        Harness.DialogHandlers("frmNastav") = Sub(x)
                                                                  x.BeginInvoke(New Action(Sub()
                                                                                               Harness.DialogHandlers("frmSviatky") = Sub(s) s.BeginInvoke(New Action(Sub()
                                                                                                   Harness.DialogHandlers("frmSviatok") = Sub(d)
                                                                                                                                              ' The date is given without a year. It is stored as
                                                                                                                                              ' 24.12.2000, the same year as the holiday already
                                                                                                                                              ' in the table.
                                                                                                                                              DirectCast(d, frmSviatok).mebDatum.Text = "24.12."
                                                                                                                                              DirectCast(d, frmSviatok).txtPopis.Text = "Štedrý deň"
                                                                                                                                              DirectCast(d, frmSviatok).cmdOK.PerformClick()
                                                                                                                                          End Sub
                                                                                                   DirectCast(s, frmSviatky).cmdNovy.PerformClick()
                                                                                                   Dim g = DirectCast(s, frmSviatky).grdSviatky
                                                                                                   ' Every cell of frmSviatky's grid is collected (Rows
                                                                                                   ' × Cols), so the new holiday must appear somewhere
                                                                                                   ' in it.
                                                                                                   For i = 0 To g.Rows * g.Cols - 1
                                                                                                       grid.Add(g.get_TextArray(i))
                                                                                                   Next
                                                                                                   DirectCast(s, frmSviatky).cmdOK.PerformClick()
                                                                                               End Sub))
                                                                                               DirectCast(x, frmNastav).cmdPlateneSviatky.PerformClick()
                                                                                               DirectCast(x, frmNastav).cmdOK.PerformClick()
                                                                                           End Sub))
                                                              End Sub
                        ' This one toolbar click drives every dialog handled above.
                        f._tbPersons_Button2.PerformClick()
                        Assert.Contains("Štedrý deň", grid)
                        Assert.Contains("24.12.2000;Štedrý deň", Rows("SELECT datum, popis FROM Sviatky"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ReasonsStayWhenTheirTableCannotBeRead()
        Harness.Run(Sub()
                        Harness.NewDatabaseFile()
                        ' The work group counts two reasons, but only "Montáž" follows its header.
                        datadb.Execute("UPDATE dovod SET pocet = 1 WHERE typ = 5")
                        datadb.Execute("INSERT INTO dovod (typ, pocet, reprezentovane, popis, poznamka, PV, export_option2, export_option1, export_check1, export_Text1) VALUES (5, 1, 77, 'Montáž', 'x', False, False, False, False, '')")
                        ' Reloading must report the unreadable entry once, as a single message,
                        ' and keep the row "Montáž" in the table.
                        pridajanacitajdatabazudovod(datadb)
                        Assert.Single(Harness.Messages)
                        Assert.Contains("Montáž", Rows("SELECT popis FROM dovod"))
                    End Sub)
    End Sub
End Class
