Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Common and departmental summary, company headcount.</summary>
Public Class ReportTests
    ''' <summary>
    ''' Two workdays of stamps in one week are summed first for everyone together, then per
    ''' department. The same frmPrez answer is used for both reports.
    ''' </summary>
    <Fact>
    Public Sub CommonAndDepartmentalSummary()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)   ' 8.0 h, 7.5 h of it in the planned shift
                        ViewTests.Stamps(#3/5/2024 7:10#, #3/5/2024 15:00#)   ' 7.0 h, all in the shift
                        ' Picks the weekly period and the list item "10.2024", then confirms. 4
                        ' and 5 March 2024 fall in week 10, because 1 January 2024 is a Monday, so
                        ' week 10 runs from 4 to 10 March.
                        Dim week10 = Sub(d As Form)
                                         Dim p = CType(d, frmPrez)
                                         p.optWeek.Checked = True
                                         p.lstSelect.SelectedIndex = p.lstSelect.Items.IndexOf("10.2024")
                                         p.cmdOk.PerformClick()
                                     End Sub
                        ' Registered again before the departmental report, so each report's
                        ' frmPrez gets this answer.
                        Harness.DialogHandlers("frmPrez") = week10
                        f.mnuspolsumar_Click(f.mnuspolsumar, EventArgs.Empty)
                        Dim person = ViewTests.RowText(f.dbgDoch, 1)
                        Assert.Contains("Novák Ján", person)
                        ' The two days give 8.0 + 7.0 = 15 h in total and 7.5 + 7.0 = 14.5 h
                        ' inside the planned shift. The hours are written with a decimal comma and
                        ' joined by "|".
                        Assert.Contains("|15 h|15 h|14,5 h|14,5 h|", person)
                        Assert.Contains("Spoločný sumár", f.lblDoch.Text)
                        Harness.DialogHandlers("frmPrez") = week10
                        f.mnuspolsumodd_Click(f.mnuspolsumodd, EventArgs.Empty)
                        ' The rows of the whole grid are split on LF. Single fails the test unless
                        ' exactly one row starts with " Výroba", including its leading space.
                        Dim odd = ViewTests.AllRows(f.dbgDoch).Split(ChrW(10)).Single(Function(r) r.StartsWith(" Výroba"))
                        ' The department row holds the same 15 h and 14,5 h, with an empty cell
                        ' between them.
                        Assert.Contains("|15 h||14,5 h|", odd)
                        ' Neither report may show a message box.
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CompanyHeadcountPerDepartment()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        Dim grid = ""
                        Dim label = ""
                        Harness.DialogHandlers("Frminfo") = Sub(d)
                                                                grid = ViewTests.AllRows(CType(d, Frminfo).MSFlexGrid1)
                                                                label = CType(d, Frminfo).Label1.Text
                                                                CType(d, Frminfo).Command1.PerformClick()
                                                            End Sub
                        f.mnuinfofirme_Click(f.mnuinfofirme, EventArgs.Empty)
                        ' The grid holds one row: an empty first cell, the department, its share
                        ' in percent (one department with every employee gives 100,0) and its
                        ' headcount of 1.
                        Assert.Equal("|Výroba|100,0|1", grid)
                        ' The label ends with the company total, here the single employee.
                        Assert.EndsWith(":  1", label)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CompanyHeadcountChartHasASeriesPerDepartment()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        Dim chart = ""
                        Harness.DialogHandlers("Frminfo") = Sub(d)
                                                                Dim c = CType(d, Frminfo).Chartfx1
                                                                ' The first series is selected before its first
                                                                ' value is read.
                                                                c.ThisSerie = 0
                                                                chart = c.NSeries & "|" & c.get_Value(0)
                                                                CType(d, Frminfo).Command1.PerformClick()
                                                            End Sub
                        f.mnuinfofirme_Click(f.mnuinfofirme, EventArgs.Empty)
                        ' One department, "Výroba", with one employee: one series holding 1.
                        Assert.Equal("1|1", chart)
                    End Sub)
    End Sub
End Class
