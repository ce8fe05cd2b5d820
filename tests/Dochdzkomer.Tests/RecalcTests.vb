Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Úpravy → Prepočet (Frmprepocet): days recalculated in the daily mode (Settings 47 and 109 off).</summary>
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

    ''' <summary>Prepočet of employee 1 from od to do_, as the user fills the form.</summary>
    Private Shared Sub Recalculate(f As frmMain, od As Date, do_ As Date)
        Harness.DialogHandlers("Frmprepocet") = Sub(d)
                                                    Dim p = CType(d, Frmprepocet)
                                                    p.Text1.Text = CStr(od) : p.Text2.Text = CStr(do_)
                                                    p.lstPersons.SetItemChecked(0, True)
                                                    p.OKButton.PerformClick()
                                                End Sub
        f.mnuprepocet_Click(f.mnuprepocet, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub RecalculationKeepsTheDownloadedHoursAndBooksLateness()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ' Overtime allowed (Nastavenia); Monday to Friday are working days by default.
                        datadb.Execute("UPDATE Settings SET Nadcas = True")
                        ViewTests.Stamps(#3/1/2024 7:00#, #3/1/2024 15:30#)   ' Fri: 8 h, 7.5 h of them in the plan 7:00-15:00
                        ViewTests.Stamps(#3/4/2024 7:25#, #3/4/2024 15:00#)   ' Mon: late, 7:30-15:00 = 7 h
                        f.dbgPersons.Row = 0
                        Dim before = Rows()
                        Assert.Equal("01.03.2024 7:00:00;01.03.2024 15:30:00;1;1;1;8;7,5;0,5;0;0", before(0))
                        Assert.Equal("04.03.2024 7:25:00;04.03.2024 15:00:00;1;1;1;7;7;0;1;0", before(1))
                        Recalculate(f, #3/1/2024#, #3/4/2024#)
                        ' Both days as the download wrote them (hours, department, the late flag on Monday), and for
                        ' the late arrival the time from the shift start booked as lateness (code 10, its hours in VP17).
                        Assert.Equal({before(0), "04.03.2024 7:24:00;04.03.2024 7:25:00;3;10;1;0;0;0;0;0,5", before(1)}, Rows())
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub
End Class
