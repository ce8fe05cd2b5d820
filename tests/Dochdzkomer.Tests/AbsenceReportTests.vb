Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Absence, lateness and work-fund reports (toolbar report buttons and drop-downs, ShowDataCerp).</summary>
Public Class AbsenceReportTests
    ''' <summary>Monday of this week: the reports run without a dialog over the current week.</summary>
    Private Shared Function Monday() As Date
        Return Today.AddDays(-((Today.DayOfWeek + 6) Mod 7))
    End Function

    ''' <summary>A day's absence row of employee 1 as Vlož záznamy stores it (type 4, the kind's code, its hours in the kind's column).</summary>
    Private Shared Sub Absence(day As Date, smena As Short, column As Integer, hours As Decimal)
        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky")
        rs.AddNew()
        rs.Fields(0).Value = 1 : rs.Fields(1).Value = day : rs.Fields(2).Value = day : rs.Fields(3).Value = 4
        rs.Fields(4).Value = smena : rs.Fields(5).Value = 0 : rs.Fields(6).Value = day : rs.Fields(7).Value = 1
        For i = 8 To 35 : rs.Fields(i).Value = 0 : Next
        rs.Fields(column).Value = hours : rs.Fields(24).Value = 1
        rs.Update()
        rs.Close()
    End Sub

    Private Shared Function Cells(f As frmMain, row As Integer) As String()
        Return ViewTests.RowText(f.dbgDoch, row).Split("|"c)
    End Function

    <Fact>
    Public Sub AbsenceReportsListDaysAndHours()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        Absence(Monday, 5, 12, 7.5D)   ' Dovolenka (RD)
                        Absence(Monday, 8, 15, 4D)     ' Náhradné voľno (NV)
                        f.mnuMesiac.Checked = False
                        ' Vacation: hours, days (hours / 8 h day) and the days as a list.
                        f._tbToolbar_Button35.PerformClick()   ' RDC
                        Assert.StartsWith("Čerpaní dovolenky  za ", f.lblDoch.Text)
                        Assert.Equal("Novák Ján|7,5|0|0,94|" & Monday.Day, ViewTests.RowText(f.dbgDoch, 1))
                        ' Time off in lieu: one day/hours pair per day.
                        f._tbToolbar_Button40.PerformClick()   ' NV
                        Assert.Equal("Novák Ján|4|0|0,5|" & Monday.Day & "|4", ViewTests.RowText(f.dbgDoch, 1))
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub LateArrivalIsFlaggedAndListed()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ' Plan 7:00-15:00 on working days. An arrival after 7:00 on a working day is late; the
                        ' row after a break carries the day's flag, and the report counts whole rows only.
                        ViewTests.Stamps(Monday.AddDays(-3).AddHours(6.75), Monday.AddDays(-3).AddHours(11.5), Monday.AddDays(-3).AddHours(12), Monday.AddDays(-3).AddHours(15))
                        ViewTests.Stamps(Monday.AddDays(-2).AddHours(8), Monday.AddDays(-2).AddHours(12))   ' Saturday
                        ViewTests.Stamps(Monday.AddHours(7.25), Monday.AddHours(11.5), Monday.AddHours(12), Monday.AddHours(15.5))
                        Dim rs = datadb.OpenRecordset("SELECT OnesPrichod FROM Peciatky ORDER BY Time1")
                        Dim flags As New List(Of Decimal)
                        Do While Not rs.EOF
                            flags.Add(rs.Fields(0).Value) : rs.MoveNext()
                        Loop
                        Assert.Equal({0D, 0D, 0D, 1D, 1D}, flags.ToArray())
                        f.mnuMesiac.Checked = False
                        f._tbToolbar_Button50_ButtonMenu1.PerformClick()   ' Oneskorený príchod → príchod
                        Assert.StartsWith("Oneskorených príchodoch  za ", f.lblDoch.Text)
                        Assert.StartsWith("Novák Ján|1|", ViewTests.RowText(f.dbgDoch, 1))
                        Assert.Equal(Monday.Day.ToString(), Cells(f, 1)(4))
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FundReportsSplitPeopleByFund()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(Monday.AddHours(7), Monday.AddHours(15.5))   ' 8 h worked, well under a week's fund
                        ' The fund rows of the summary, as chosen in Zobraziť → V dochádzke (kept in doch.ini).
                        frmzobrazsumar(6) = 1 : frmzobrazsumar(19) = 1 : frmzobrazsumar(20) = 1
                        Dim report = Sub(item As ToolStripItem)
                                         Harness.DialogHandlers("frmPrez") = Sub(d)
                                                                                 CType(d, frmPrez).optWeek.Checked = True
                                                                                 CType(d, frmPrez).cmdOk.PerformClick()
                                                                             End Sub
                                         item.PerformClick()
                                     End Sub
                        ' Not worked: listed with what is missing (fund less the hours worked).
                        report(f._tbToolbar_Button30_ButtonMenu2)
                        Dim c = Cells(f, 1)
                        Assert.Equal("Novák Ján", c(0))
                        Assert.Equal({"8 h", "8 h"}, {c(7), c(8)})
                        Assert.Equal(preved_hod(CStr(preved_pov(c(1).Replace(" h", "")) - 8)) & " h", c(6))
                        ' Worked and over the fund: nobody, only the totals row.
                        For Each item In {f._tbToolbar_Button30_ButtonMenu1, f._tbToolbar_Button30_ButtonMenu3}
                            report(item)
                            Assert.Equal(2, f.dbgDoch.Rows)
                            Assert.Equal(mnuspolsumar_15, Cells(f, 1)(0))
                        Next
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub MainGridLeavingTypeEditIsStored()
        Harness.Run(Sub()
                        Dim f = CorrectionTests.PersonView()
                        ' The grid edit of the leaving type of today's stamp (column 3): what editkeycode does
                        ' with the combo's choice on Enter (the hidden main window keeps its editors hidden).
                        f.dbgDoch.Col = 3
                        f.dbgDoch.Text = tabodchod(0)   ' Návšteva lekára
                        f.ReCalculate()
                        Dim rs = datadb.OpenRecordset("SELECT Odchod, Time1, Time2 FROM Peciatky WHERE PIndex = 1")
                        Assert.Equal(3, CInt(rs.Fields(0).Value))
                        Assert.Equal({Today.AddHours(7), Today.AddHours(15.5)}, {CDate(rs.Fields(1).Value), CDate(rs.Fields(2).Value)})
                        Assert.Equal(tabodchod(0), f.dbgDoch.get_TextArray(f.dbgDoch.Cols + 3))
                    End Sub)
    End Sub
End Class
