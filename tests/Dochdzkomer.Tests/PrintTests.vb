Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>A Prehľady report (overtime) and the printed pages of a view (across and down).</summary>
Public Class PrintTests
    <Fact>
    Public Sub OvertimeReportShowsOvertime()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        Dim monday = Today.AddDays(-((Today.DayOfWeek + 6) Mod 7))
                        ViewTests.Stamps(monday.AddHours(7), monday.AddHours(15.5))   ' 0.5 h over the plan 7:00-15:00
                        f.mnuMesiac.Checked = False   ' the report period: this week
                        f._mnudatashow_12.PerformClick()   ' Prehľady → Nadčasy
                        Assert.StartsWith("Nadčasoch  za ", f.lblDoch.Text)
                        Assert.Equal("Novák Ján|0,5|0|0|" & monday.Day & "|0,5", ViewTests.RowText(f.dbgDoch, 1))
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub
    ''' <summary>Prints the main window's view through its own PrintDocument1 and PrintPage handler into preview pages on a page of this size (hundredths of an inch).</summary>
    Private Shared Function PrintPages(f As frmMain, width As Integer, height As Integer) As List(Of Bitmap)
        ' No printer is installed, so the pages go through the program's own PrintPage handler onto bitmaps.
        zacni = 0 : zacni1 = 0 : PrewI = 0 : PrewS = 0
        psyrka = width : Pvyska = height
        Harness.SetField(f, "strana_2", CShort(0))
        Dim pages As New List(Of Bitmap)
        Dim more = True
        Do While more AndAlso pages.Count < 20
            Dim b As New Bitmap(width, height)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.White)
                Dim e As New PrintPageEventArgs(g, New Rectangle(0, 0, width, height), New Rectangle(0, 0, width, height), New PageSettings())
                Harness.CallPrivate(f, "PrintDocument1_PrintPage", f.PrintDocument1, e)
                more = e.HasMorePages
            End Using
            pages.Add(b)
        Loop
        Return pages
    End Function

    <Fact>
    Public Sub PrintPagesAcrossAndDown()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        Dim monday = Today.AddDays(-((Today.DayOfWeek + 6) Mod 7))
                        ViewTests.Stamps(monday.AddHours(7), monday.AddHours(15.5))
                        f.mnuMesiac.Checked = False   ' the report period: this week
                        f._mnudatashow_12.PerformClick()
                        ' A whole page holds the report; a narrow page splits it across, a short one down.
                        For Each c In {(2000, 2000, 1), (300, 2000, 2), (2000, 140, 3)}
                            Dim pages = PrintPages(f, c.Item1, c.Item2)
                            Assert.Equal(c.Item3, pages.Count)
                            Using b = pages(0)
                                Dim dark = 0
                                For x = 0 To b.Width - 1 Step 2
                                    For y = 0 To b.Height - 1 Step 2
                                        If b.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
                                    Next
                                Next
                                Assert.True(dark > 100, "nothing drawn on page 1")
                            End Using
                        Next
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

End Class
