Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Úpravy → Prepočet (Frmprepocet): a day recalculated in the default daily mode.</summary>
Public Class RecalcTests
    ''' <summary>Employee 1's rows: type, kind, OIndex, hours (VP22), in plan (VP23), overtime (VP19), late flag (VP32), booked lateness (VP17).</summary>
    Private Shared Function Rows() As String()
        Dim r As New List(Of String)
        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = 1 ORDER BY Time1")
        Do While Not rs.EOF
            r.Add(String.Join(";", {1, 2, 3, 4, 7, 22, 23, 19, 32, 17}.Select(Function(i) CStr(rs.Fields(i).Value))))
            rs.MoveNext()
        Loop
        rs.Close()
        Return r.ToArray()
    End Function

    ''' <summary>Prepočet of employee 1 over one day, as the user fills the form.</summary>
    Private Shared Sub Recalculate(f As frmMain, day As Date)
        Harness.DialogHandlers("Frmprepocet") = Sub(d)
                                                    Dim p = CType(d, Frmprepocet)
                                                    p.Text1.Text = CStr(day) : p.Text2.Text = CStr(day)
                                                    p.lstPersons.SetItemChecked(0, True)
                                                    p.OKButton.PerformClick()
                                                End Sub
        f.mnuprepocet_Click(f.mnuprepocet, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub RecalculationKeepsTheDownloadedHours()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)
                        f.dbgPersons.Row = 0
                        Dim before = Rows()
                        Recalculate(f, #3/4/2024#)
                        Assert.Equal(before, Rows())
                    End Sub)
    End Sub
End Class
