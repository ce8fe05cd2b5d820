Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Statistics and charts, names and card codes, a person's corrections, find stamps, reports, preview.</summary>
Public Class StatTests
    ''' <summary>Each series of the chart as "v1|v2|...".</summary>
    Private Shared Function Series(c As AxChartfxLib.AxChartfx) As String()
        ' Each series is made current through ThisSerie before its values are read, because
        ' get_Value reads from the current series. The inner Join runs inside the same lambda, so
        ' every series is read right after it is selected. Values use the invariant culture, so
        ' 14.5 appears with a point, and the chart is left on its last series.
        Return Enumerable.Range(0, c.NSeries).Select(Function(k)
                                                         c.ThisSerie = CShort(k)
                                                         Return String.Join("|", Enumerable.Range(0, c.NValues).Select(Function(i) c.get_Value(CShort(i)).ToString(CultureInfo.InvariantCulture)))
                                                     End Function).ToArray()
    End Function

    ''' <summary>
    ''' The shared test period and database are set up before the handler, and the handler must be
    ''' registered before the menu click that shows the form.
    ''' </summary>
    <Fact>
    Public Sub StatisticsChartsAndShapes()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        moddennypraccas.query1 = ""   ' as at start: no period chosen yet (another test's period would have no stamps here)
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)   ' 8.0 h: 7.5 in the shift, 0.5 over
                        ViewTests.Stamps(#3/5/2024 7:10#, #3/5/2024 15:00#)   ' 7.0 h in the shift
                        ' The handler is keyed by the form name and holds every check, so the
                        ' checks run against the live dialog. It is registered before
                        ' mnustatistika_Click opens the dialog.
                        Harness.DialogHandlers("Frmstatistika") = Sub(d)
                                                                      Dim s = CType(d, Frmstatistika)
                                                                      ' Whole period (the last month with stamps): fund 16 h, worked 15 h, 14.5 h in the shift, 0.5 h over.
                                                                      Assert.Contains("3.mesiac 2024", s.Label12.Text)
                                                                      ' The labels use a decimal comma (7.5 + 7.0 = 14,50
                                                                      ' in the shift, 8.0 + 7.0 = 15,00 worked), while
                                                                      ' Series below uses points.
                                                                      Assert.Equal({"14,50", "0,50", "15,00"}, {s.lblhod(0).Text, s.lblhod(6).Text, s.lblhod(14).Text})
                                                                      ' There are four series with one value each, in the
                                                                      ' order fund, worked, in the shift, over: 16 = 2
                                                                      ' days × 8 h and 15 = 8 + 7.
                                                                      Assert.Equal({"16", "15", "14.5", "0.5"}, Series(s.Chartfx1))
                                                                      ' Series left the last series current, so series 0
                                                                      ' is selected again before reading a colour.
                                                                      s.Chartfx1.ThisSerie = 0
                                                                      ' The third bar's colour must match the legend
                                                                      ' shape's fill, so chart and legend stay in step
                                                                      ' when either colour changes.
                                                                      Assert.Equal(s._Shpdochadzka_0.FillColor.ToArgb(), s.Chartfx1.get_Color(2).ToArgb())
                                                                      ' The share chart: what the ticked items leave, then 91 % and 3 %.
                                                                      Assert.Equal({"6|91|3"}, Series(s.Chartfx2))
                                                                      ' The legend rectangle is shown in its colour on the screen.
                                                                      Dim shp = s._Shpdochadzka_0
                                                                      ' The shape must sit in its parent's Shapes
                                                                      ' collection before its pixels are sampled.
                                                                      Assert.Contains(shp, shp.Parent.Shapes)
                                                                      ' A refresh plus ten rounds of DoEvents and 20 ms
                                                                      ' sleeps (about 200 ms) let pending paint messages
                                                                      ' run before the screen is read.
                                                                      s.Refresh()
                                                                      For k = 1 To 10
                                                                          Application.DoEvents()
                                                                          Threading.Thread.Sleep(20)
                                                                      Next
                                                                      ' This gives the shape's centre in screen
                                                                      ' coordinates, using integer halves. For example,
                                                                      ' location (10, 20) and size (15, 9) give client
                                                                      ' point (17, 24), which PointToScreen then maps.
                                                                      Dim p = shp.Parent.PointToScreen(New Point(shp.Location.X + shp.Size.Width \ 2, shp.Location.Y + shp.Size.Height \ 2))
                                                                      ' A 1×1 bitmap receives the single screen pixel at
                                                                      ' p, so the form must be visible and uncovered at
                                                                      ' that point.
                                                                      Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                                                                          g.CopyFromScreen(p, Point.Empty, bmp.Size)
                                                                          ' The colours are compared as ARGB values, so a
                                                                          ' named Color.Red and an equal unnamed fill colour
                                                                          ' still match.
                                                                          Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(0, 0).ToArgb())
                                                                      End Using
                                                                      ' By days: one point per stamped day.
                                                                      s.Optpodnoch.Checked = True
                                                                      ' Stamps exist on 4 and 5 March only, so the chart
                                                                      ' has two values.
                                                                      Assert.Equal(2, s.Chartfx1.NValues)
                                                                      ' This Assert.Contains checks for a whole series in
                                                                      ' the array: worked hours per day, 8 then 7.
                                                                      Assert.Contains("8|7", Series(s.Chartfx1))
                                                                      ' This is the in-shift series per day, 7.5 on the
                                                                      ' 4th and 7 on the 5th.
                                                                      Assert.Contains("7.5|7", Series(s.Chartfx1))
                                                                      ' By quarters: June to July is one step, July to September none; by half-years January to March none.
                                                                      s.optpostvrtroku.Checked = True
                                                                      ' zmena returns Short, so the expected array uses
                                                                      ' the S suffix. 30 June to 1 July crosses from the
                                                                      ' second quarter into the third, and 1 July to 30
                                                                      ' September stays in the third.
                                                                      Assert.Equal({1S, 0S}, {s.zmena(#6/30/2024#, #7/1/2024#), s.zmena(#7/1/2024#, #9/30/2024#)})
                                                                      s.Optpopolroku.Checked = True
                                                                      ' January and March fall in the same half-year (0),
                                                                      ' while 30 June to 1 July crosses into the second
                                                                      ' half (1).
                                                                      Assert.Equal({0S, 1S}, {s.zmena(#1/1/2024#, #3/1/2024#), s.zmena(#6/30/2024#, #7/1/2024#)})
                                                                      ' Lateness chart with Check2: the axis reaches the row 13 values too.
                                                                      s.Check2.Checked = True
                                                                      ' The value is written before Optoppr is checked, so
                                                                      ' the chart rebuilt by the option already includes
                                                                      ' it. The assertion then expects get_Adm(1) to be
                                                                      ' that same 1000.
                                                                      s.pocetho(13, 1) = 1000
                                                                      s.Optoppr.Checked = True
                                                                      Assert.Equal(1000.0, s.Chartfx1.get_Adm(1))
                                                                      ' Cmdzrus is clicked only after every check, so the
                                                                      ' dialog stays open while its state is read.
                                                                      s.Cmdzrus.PerformClick()
                                                                  End Sub
                        ' The handler above runs when the dialog opens, and this call returns
                        ' after it.
                        f.mnustatistika_Click(f.mnustatistika, EventArgs.Empty)
                        ' The whole run, including opening the dialog, must produce no message
                        ' box.
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub
    <Fact>
    Public Sub PrintingStatisticsKeepsTheFormsTree()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ' The period is cleared for the same reason as in the first test.
                        moddennypraccas.query1 = ""
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)
                        ' The flags are read inside the handler and asserted after the dialog
                        ' ends. If the handler never runs, the array stays Nothing and the Equal
                        ' fails.
                        Dim shown As Boolean() = Nothing
                        Harness.DialogHandlers("Frmstatistika") = Sub(d)
                                                                      Dim s = CType(d, Frmstatistika)
                                                                      ' Printed or not, the form's own tree stays and the print copy is hidden again.
                                                                      s.mnuPrint()
                                                                      ' The flags are taken straight after printing,
                                                                      ' before Cmdzrus, so they show the state mnuPrint
                                                                      ' left behind.
                                                                      shown = {s.TreeView1.Visible, s.TreeView4.Visible}
                                                                      s.Cmdzrus.PerformClick()
                                                                  End Sub
                        f.mnustatistika_Click(f.mnustatistika, EventArgs.Empty)
                        ' TreeView1 must still be visible and the print copy TreeView4 hidden.
                        Assert.Equal({True, False}, shown)
                    End Sub)
    End Sub
    <Fact>
    Public Sub StatisticsOfADatabaseWithoutStamps()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        moddennypraccas.query1 = ""
                        ' The fund stays Nothing if the handler never runs, which makes the final
                        ' assertion fail.
                        Dim fund As String = Nothing
                        Harness.DialogHandlers("Frmstatistika") = Sub(d)
                                                                      ' The label is read before Cmdzrus is clicked.
                                                                      fund = CType(d, Frmstatistika).lbldochspolusmien.Text
                                                                      CType(d, Frmstatistika).Cmdzrus.PerformClick()
                                                                  End Sub
                        f.mnustatistika_Click(f.mnustatistika, EventArgs.Empty)
                        ' With no stamps at all the fund is zero, still shown with two decimals
                        ' and a comma.
                        Assert.Equal("0,00", fund)
                    End Sub)
    End Sub
    ''' <summary>The test database with a second department "Sklad" (index 2) and employee 2 "Adam Peter" (code 2) in it; the tree shown.</summary>
    Private Shared Function TwoDepartments() As frmMain
        ' The base database holds one employee, listed with code 0000000000000001 in the test
        ' below.
        Dim f = ViewTests.NewDatabaseWithEmployee()
        ' With Parent -1, Sklad appears directly under the root node, which is where
        ' NamesAndCardCodesList looks for it.
        datadb.Execute("INSERT INTO Oddelenia (OIndex, Name, Parent) VALUES (2, 'Sklad', -1)")
        ' The insert fills every column explicitly. PIndex 2 and OIndex 2 tie the person to Sklad,
        ' and the card code has 16 characters, zero-padded.
        datadb.Execute("INSERT INTO Persons (Name, Kode, Birth, StartDate, Cell1, Cell2, Cell3, Timeup, PIndex, State, DovZost, OIndex, Cell4, Cell5, kodj, Name1) VALUES ('Adam Peter', '0000000000000002', #1/1/1990#, #1/1/2020#, ' ', ' ', ' ', 0, 2, 1, 0, 2, ' ', ' ', '7', 'Adam Peter')")
        ' Settings for the new person are created over the same 1900–2999 range that
        ' TerminalTests.AddPerson uses.
        default_settings(2, #1/1/1900#, #1/1/2999#)
        ' The tree is rebuilt so the new department gets its node.
        f.ShowGroups()
        Return f
    End Function

    <Fact>
    Public Sub NamesAndCardCodesList()
        Harness.Run(Sub()
                        Dim f = TwoDepartments()
                        f.mnuyobraykody_Click(f.mnuyobraykody, EventArgs.Empty)
                        Assert.Equal("Mená a ID kódy kariet všetkých zamestnancov", f.lblDoch.Text)
                        ' The expected text starts with a header row, then the employees in name
                        ' order (Adam before Novák), with cells joined by | and rows by line
                        ' feeds.
                        Assert.Equal("Meno|ID kód karty" & vbLf & "Adam Peter|0000000000000002" & vbLf & "Novák Ján|0000000000000001", ViewTests.AllRows(f.dbgDoch))
                        ' The second department (node index 1) lists only its own people.
                        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Sklad")
                        ' The same menu item now runs with the department node selected, so the
                        ' title and the rows narrow to Sklad.
                        f.mnuyobraykody_Click(f.mnuyobraykody, EventArgs.Empty)
                        Assert.Equal("Mená a ID kódy kariet - Sklad", f.lblDoch.Text)
                        Assert.Equal("Meno|ID kód karty" & vbLf & "Adam Peter|0000000000000002", ViewTests.AllRows(f.dbgDoch))
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub
    <Fact>
    Public Sub FindStampsFromAMoment()
        Harness.Run(Sub()
                        Dim f = TwoDepartments()
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)
                        ViewTests.Stamps(#3/5/2024 7:10#, #3/5/2024 15:00#)
                        ' The find form opens from the menu and is then driven through the
                        ' My.Forms default instance. It is closed in Finally so a failed assertion
                        ' does not leave it open.
                        f.mnufind_Click(f.mnufind, EventArgs.Empty)
                        Dim d = Global.Dochádzkomer.My.MyProject.Forms.frmfind
                        Try
                            ' From 4.3. 12:00: the departure of the 4th (its arrival before that moment stays blank) and the whole 5th.
                            d.Text1.Text = "4.3.2024 12:00:00"
                            d.Command1.PerformClick()
                            ' The blank middle cell on the 4th is the arrival before the moment.
                            ' Hours have no leading zero (7:10) while days and months are padded.
                            Assert.Equal("Deň|Príchod|Odchod|Meno" & vbLf &
                                         "04.03.2024||04.03.2024 15:30:00|Novák Ján" & vbLf &
                                         "05.03.2024|05.03.2024 7:10:00|05.03.2024 15:00:00|Novák Ján", ViewTests.AllRows(d.MSFlexGrid1))
                            Assert.Empty(Harness.Messages)
                            ' Text that is no date is refused.
                            d.Text1.Text = "zajtra"
                            d.Command1.PerformClick()
                            ' Each message reads as a title, a colon, then the text. The Substring
                            ' strips the title, so exactly one refusal text is compared.
                            Assert.Equal({": Chybny údaj"}, Harness.Messages.Select(Function(m) m.Substring(m.IndexOf(":"c))))
                        Finally
                            d.Close()
                        End Try
                    End Sub)
    End Sub
    <Fact>
    Public Sub PersonAttendanceAndCorrections()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ' On the 1st, the previous day would fall in last month, so the next day
                        ' is used. For example, the 1st gives the 2nd and the 15th gives the 14th.
                        Dim other = If(Today.Day = 1, Today.AddDays(1), Today.AddDays(-1))   ' another day of this month
                        ViewTests.Stamps(Today.AddHours(7), Today.AddHours(15.5))
                        ViewTests.Stamps(other.AddHours(6), other.AddHours(14))
                        f._mnuDBase_2.PerformClick()   ' Databáza → Zamestnanci súčasní
                        ' This is set before the double-click, so the attendance view covers the
                        ' current month.
                        frmprezakoe = True   ' the period kind last chosen in frmPrez: month
                        ' Double-click the employee: this month's attendance.
                        f.dbgPersons.Row = 0
                        f.dbgPersons_DblClick(f.dbgPersons, EventArgs.Empty)
                        ' The month is unpadded and the year follows "mesiac" directly. For
                        ' example, March 2024 gives "Dochádzka 3.mesiac2024 - Novák Ján".
                        Assert.Equal("Dochádzka " & Today.Month & ".mesiac" & Today.Year & " - Novák Ján", f.lblDoch.Text)
                        Dim rows = ViewTests.AllRows(f.dbgDoch)
                        Assert.Contains("|   06:00  -  14:00|||1. smena|6,5|7,5|", rows)
                        Assert.Contains("|   07:00  -  15:30|||1. smena|7,5|8|", rows)
                        ' Vymaž on the other day's row, confirmed: the row and its stamps are gone.
                        f.dbgDoch.Row = If(other < Today, 1, 2)
                        ' The queued Yes answers the delete confirmation below.
                        Harness.Answers.Enqueue(DialogResult.Yes)
                        f.Toolbar1.Items(5).PerformClick()
                        ' The only message is the confirmation question, so nothing else was
                        ' reported.
                        Assert.Equal({"Zmazať položku: Chcete skutočne zmazať tento záznam ?"}, Harness.Messages)
                        Assert.DoesNotContain("06:00", ViewTests.AllRows(f.dbgDoch))
                        Assert.Contains("07:00  -  15:30", ViewTests.AllRows(f.dbgDoch))
                        ' Only today's stamp remains among rows of Type 1.
                        Assert.Equal(1, datadb.OpenRecordset("SELECT count(*) FROM Peciatky WHERE Type = 1").Fields(0).Value)
                    End Sub)
    End Sub
End Class
