Imports System.Windows.Forms
Imports Dochádzkomer

Public Class EmployeeTests
    ''' <summary>Answers the next InputBox (a plain Form) with this text.</summary>
    Private Shared Sub AnswerInputBox(text As String)
        Harness.DialogHandlers("Form") = Sub(f)
                                             f.Controls.OfType(Of TextBox)().First().Text = text
                                             f.DialogResult = DialogResult.OK
                                         End Sub
    End Sub

    ''' <summary>Fills frmPerson with a name (and a card code) and clicks OK; frmNastav then gets OK.</summary>
    Private Shared Sub AnswerPerson(name As String, Optional code As String = "")
        Harness.DialogHandlers("frmPerson") = Sub(f)
                                                  Dim p = DirectCast(f, frmPerson)
                                                  p.txtName.Text = name
                                                  p.txtCode.Text = code
                                                  Try
                                                      p.cmdOK.PerformClick()
                                                  Catch ex As Exception
                                                      File.AppendAllText("/tmp/areaD/probe2.txt", ex.ToString())
                                                  End Try
                                                  File.AppendAllText("/tmp/areaD/probe2.txt", "after ok: " & p.Visible & " " & p.Cancel & " " & p.cmdOK.Enabled & " odd=" & p.cmbOdd.SelectedIndex)
                                              End Sub
        Harness.DialogHandlers("frmNastav") = Sub(f) DirectCast(f, frmNastav).cmdOK.PerformClick()
    End Sub

    ''' <summary>Turns on "Otvorit s heslom", closes the file and opens it again logged in as the file's first user.</summary>
    Friend Shared Sub OpenAsMainUser(f As frmMain)
        Dim name = FileName
        f.mnusheslom_Click(f.mnusheslom, EventArgs.Empty)
        f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
        Harness.DialogHandlers("frmheslo") = Sub(h)
                                                 Dim l = DirectCast(h, frmheslo)
                                                 l.Combo1.Text = frmheslomena(0)
                                                 l.edtheslo.Text = frmheslohesla(0)
                                                 l._Command1_0.PerformClick()
                                             End Sub
        Harness.AnswerFileDialog(f.dlgCommonDialog, name)
        f.mnuOpen_Click(f.mnuOpen, EventArgs.Empty)
    End Sub

    ''' <summary>New file, logged in as its first user, BIO database, Touch terminals only (no serial traffic).</summary>
    Friend Shared Function BioTouchFile() As frmMain
        Dim f = Harness.NewDatabaseFile()
        OpenAsMainUser(f)
        f._mnuBIO_1.PerformClick()
        Harness.DialogHandlers("frmTouch") = Sub(t)
                                                 DirectCast(t, frmTouch).Check1.Checked = True
                                                 DirectCast(t, frmTouch).Command3.PerformClick()
                                             End Sub
        f.mnuTouch_Click(f.mnuTouch, EventArgs.Empty)
        f._mnuDBase_2.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub NewEmployeeFirstWithDepartment()
        Harness.Run(Sub()
                        Dim f = BioTouchFile()
                        Assert.True(databazaBIO And lentouch)
                        AnswerInputBox("Výroba")
                        AnswerPerson("Novák Ján")
                        File.WriteAllText("/tmp/areaD/probe.txt", f._tbPersons_Button2.Enabled & " " & f._mnuDBase_2.Enabled & " " & f.mnuDBase(2).Checked & " " & f.TreeView1.Nodes.Count)
                        f._tbPersons_Button2.PerformClick()
                        File.AppendAllText("/tmp/areaD/probe.txt", " odd=" & datadb.OpenRecordset("SELECT count(*) FROM Oddelenia").Fields(0).Value & " pers=" & datadb.OpenRecordset("SELECT count(*) FROM Persons").Fields(0).Value & " handlers=" & String.Join(",", Harness.DialogHandlers.Keys) & " cancel=" & CType(GetType(frmMain).GetField("frmNewPerson", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), frmPerson).Cancel)
                        Dim rs = datadb.OpenRecordset("SELECT p.Name, p.State, p.PIndex, o.Name FROM Persons p, Oddelenia o WHERE p.OIndex = o.OIndex")
                        Assert.False(rs.EOF, String.Join(" | ", Harness.Messages))
                        Assert.Equal("Novák Ján", Trim(rs.Fields(0).Value))
                        Assert.Equal(1, CInt(rs.Fields(1).Value))
                        Assert.Equal("Výroba", rs.Fields(3).Value)
                        Assert.False(datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & rs.Fields(2).Value).EOF)
                    End Sub)
    End Sub
End Class
