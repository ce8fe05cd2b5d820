Imports System.Windows.Forms
Imports Dochádzkomer

Public Class BulkTests
    ''' <summary>Stamps (type, time) of one employee, by name, in time order.</summary>
    Private Shared Function Stamps(name As String) As List(Of String)
        Dim l As New List(Of String)
        Dim rs = datadb.OpenRecordset("SELECT p.Type, p.Time1, p.Smena FROM Peciatky p, Persons o WHERE p.PIndex = o.PIndex AND TRIM(o.Name) = '" & name & "' ORDER BY p.Time1")
        Do While Not rs.EOF
            l.Add(rs.Fields(0).Value & " " & Format(rs.Fields(1).Value, "dd.MM.yyyy HH:mm"))
            rs.MoveNext()
        Loop
        Return l
    End Function

    ''' <summary>Runs Úpravy → Vlož záznamy: period, times, weekdays Mon..Sun as given, people checked by position.</summary>
    Private Shared Sub Insert(f As frmMain, od As String, doo As String, t1 As String, t2 As String, days As String, people As Integer())
        Harness.DialogHandlers("frmVloz") = Sub(x)
                                                 Dim v = DirectCast(x, frmVloz)
                                                 v.Text1.Text = od : v.Text2.Text = doo
                                                 v.text3.Text = t1 : v.text4.Text = t2
                                                 For i = 0 To 6
                                                     v.chkDniDennyPracCas(i).Checked = days(i) = "1"c
                                                 Next
                                                 For Each p In people
                                                     v.lstPersons.SetItemChecked(p, True)
                                                 Next
                                                 v.ActiveControl = v.OKButton
                                                 v.OKButton.PerformClick()
                                             End Sub
        f.mnuVlož_Click(f.mnuVlož, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub BulkInsertWritesShiftStampsOnChosenWeekdays()
        Harness.Run(Sub()
                        Dim f = ExportTests.TwoPeople()
                        ' 6.5.2024 is a Monday: Monday, Wednesday and Friday for Beata only.
                        Insert(f, "6.5.2024", "12.5.2024", "07:00", "15:30", "1010100", {1})
                        Assert.Contains("Údaje vložené", String.Join(" | ", Harness.Messages))
                        Assert.Empty(Stamps("Adam"))
                        Assert.Equal({"2 06.05.2024 07:00", "1 06.05.2024 15:30", "2 08.05.2024 07:00", "1 08.05.2024 15:30", "2 10.05.2024 07:00", "1 10.05.2024 15:30"}, Stamps("Beata"))
                    End Sub)
    End Sub
End Class
