Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Day view, a person's attendance and corrections, another period; the hours the calculation gives.</summary>
Public Class ViewTests
    ''' <summary>A new database with department "Výroba" and employee 1 "Novák Ján" with the default rules (7:00-15:00, break 11:30-12:00, rounding 30 min); the tree shown.</summary>
    Friend Shared Function NewDatabaseWithEmployee() As frmMain
        Dim f = Harness.NewDatabaseFile()
        datadb.Execute("INSERT INTO Oddelenia (OIndex, Name, Parent) VALUES (1, 'Výroba', -1)")
        datadb.Execute("INSERT INTO Persons (Name, Kode, Birth, StartDate, Cell1, Cell2, Cell3, Timeup, PIndex, State, DovZost, OIndex, Cell4, Cell5, kodj, Name1) VALUES ('Novák Ján', '0000000000000001', #1/1/1980#, #1/1/2020#, ' ', ' ', ' ', 0, 1, 1, 0, 1, ' ', ' ', '7', 'Novak Jan')")
        default_settings(1, #1/1/1900#, #1/1/2999#)
        f.ShowGroups()
        Return f
    End Function

    ''' <summary>Stamps of employee 1 as the download stores them (its ProcessData): arrival, departure, arrival, ...</summary>
    Friend Shared Sub Stamps(ParamArray times As Date())
        Dim p(times.Length - 1) As Modulespol.TPecs
        For i = 0 To times.Length - 1
            p(i).pindex = 1 : p(i).time = times(i) : p(i).Type = If(i Mod 2 = 0, 0, 1)
        Next
        sprav(times.Length - 1, p, True, "")
    End Sub

    ''' <summary>Stamps of employee 1 as the download stores them: pairs time, type.</summary>
    Friend Shared Sub TypedStamps(ParamArray st As Object())
        Dim p = TypedPecs(st)
        sprav(p.Length - 1, p, True, "")
    End Sub

    ''' <summary>Stamps of employee 1 from pairs time, type, as the pairing gets them.</summary>
    Friend Shared Function TypedPecs(st As Object()) As Modulespol.TPecs()
        Dim p(st.Length \ 2 - 1) As Modulespol.TPecs
        For i = 0 To p.Length - 1
            p(i).pindex = 1 : p(i).time = CDate(st(2 * i)) : p(i).Type = CInt(st(2 * i + 1))
        Next
        Return p
    End Function

    ''' <summary>Employee 1's rules: the Settings columns given as (index, value) pairs.</summary>
    Friend Shared Sub SetRules(ParamArray pairs As Object())
        Dim rs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = 1")
        rs.Edit()
        For i = 0 To pairs.Length - 1 Step 2
            rs.Fields(CInt(pairs(i))).Value = pairs(i + 1)
        Next
        rs.Update()
        rs.Close()
    End Sub

    ''' <summary>The cells of one grid row joined with "|".</summary>
    Friend Shared Function RowText(g As AxMSFlexGridLib.AxMSFlexGrid, r As Integer) As String
        Return String.Join("|", Enumerable.Range(0, g.Cols).Select(Function(c) g.get_TextArray(r * g.Cols + c)))
    End Function

    Friend Shared Function AllRows(g As AxMSFlexGridLib.AxMSFlexGrid) As String
        Return String.Join(vbLf, Enumerable.Range(0, g.Rows).Select(Function(r) RowText(g, r)))
    End Function

    <Fact>
    Public Sub DayViewTodayYesterdayAndChosenDay()
        Harness.Run(Sub()
                        Dim f = NewDatabaseWithEmployee()
                        Stamps(Today.AddDays(-1).AddHours(6), Today.AddDays(-1).AddHours(14))
                        Stamps(Today.AddHours(7), Today.AddHours(15.5))
                        Stamps(#3/5/2024 8:00#, #3/5/2024 11:00#)
                        ' Editable view (ShowPeciatky2): 7:00-15:30 is 8.5 h less the 0.5 h break, 7.5 h of it in the planned shift.
                        f.mnuDataNow_Click(f.mnuDataNow, EventArgs.Empty)
                        Assert.StartsWith("Novák Ján|   07:00  -  15:30|||1. smena|7,5|8|Nadčas|0,5|", RowText(f.dbgDoch, 1))
                        Assert.EndsWith(Format(Today, "d.M.yyyy"), f.lblDoch.Text)
                        ' Read-only view (Zakáž opravy → ShowVedladnes).
                        f.Toolbar2.Items(1).PerformClick()
                        f.mnuDataLast_Click(f.mnuDataLast, EventArgs.Empty)
                        Assert.Contains("06:00", AllRows(f.dbgDoch))
                        Assert.DoesNotContain("07:00", AllRows(f.dbgDoch))
                        ' Dňa… asks Frmdatum for the day.
                        Harness.DialogHandlers("Frmdatum") = Sub(d)
                                                                 CType(d, Frmdatum).Text1.Text = "5.3.2024"
                                                                 CType(d, Frmdatum).command1.PerformClick()
                                                             End Sub
                        f.mnuDataDay_Click(f.mnuDataDay, EventArgs.Empty)
                        Assert.Contains("08:00", AllRows(f.dbgDoch))
                        Assert.EndsWith("5.3.2024", f.lblDoch.Text)
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub DepartmentsFrom500ShowTheirSubDepartments()
        Harness.Run(Sub()
                        Dim f = NewDatabaseWithEmployee()
                        datadb.Execute("INSERT INTO Oddelenia (OIndex, Name, Parent) VALUES (500, 'Bývalí', -1)")
                        datadb.Execute("INSERT INTO Oddelenia (OIndex, Name, Parent) VALUES (501, 'Sklad', 500)")
                        f.ShowGroups(Nothing, 3)
                        Assert.Equal("Sklad", f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().Single().Nodes.Cast(Of TreeNode)().Single().Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub KnownWeekShowsCalculatedHours()
        Harness.Run(Sub()
                        Dim f = NewDatabaseWithEmployee()
                        ' Week 10 of 2024. Rules: plan 7:00-15:00, break 11:30-12:00 (0.5 h), arrival rounded up and departure down to 30 min.
                        Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)   ' Mon 7:00-15:30 = 8.5 - 0.5 = 8.0 h (0.5 h over the plan)
                        Stamps(#3/5/2024 7:10#, #3/5/2024 15:00#)   ' Tue 7:30-15:00 = 7.5 - 0.5 = 7.0 h
                        Stamps(#3/6/2024 6:45#, #3/6/2024 15:20#)   ' Wed 7:00-15:00 = 8.0 - 0.5 = 7.5 h
                        Stamps(#3/7/2024 7:00#, #3/7/2024 15:00#)   ' Thu 7.5 h
                        Stamps(#3/8/2024 7:00#, #3/8/2024 15:00#)   ' Fri 7.5 h; the week: 37.5 h
                        f.dbgPersons.Row = 0
                        LastType = 99
                        Harness.DialogHandlers("frmPrez") = Sub(d)
                                                                Dim p = CType(d, frmPrez)
                                                                p.optWeek.Checked = True
                                                                p.lstSelect.SelectedIndex = p.lstSelect.Items.IndexOf("10.2024")
                                                                p.cmdOk.PerformClick()
                                                            End Sub
                        f.mnuDataHist_Click(f.mnuDataHist, EventArgs.Empty)
                        Assert.Equal("Dochádzka 10.tyždeň2024 - Novák Ján", f.lblDoch.Text)
                        Dim days = Enumerable.Range(1, 5).Select(Function(r) f.dbgDoch.get_TextArray(r * f.dbgDoch.Cols + 0) & " " & f.dbgDoch.get_TextArray(r * f.dbgDoch.Cols + 6)).ToArray()
                        Assert.Equal({"04.03.  Po 8", "05.03.  Ut 7", "06.03.  St 7,5", "07.03.  Št 7,5", "08.03.  Pi 7,5"}, days)
                        Assert.StartsWith("Odpracovaných spolu:|37,5 h|", RowText(f.dbgSumar, 1))
                    End Sub)
    End Sub

    ''' <summary>
    ''' The read-only day view (ShowVedladnes) with the option that hides zero-hour vacation rows
    ''' (doch.ini dovolenkanulove = 32) still lists a vacation day that has its hours.
    ''' </summary>
    <Fact>
    Public Sub ReadOnlyDayViewKeepsAVacationWithHoursWhenZeroRowsAreHidden()
        Harness.Run(Sub()
                        Dim f = NewDatabaseWithEmployee()
                        frmzobrazdovolenkanulove = 32
                        ' A vacation day as Vlož záznamy stores it: type 4, code 5, 7.5 h in RD.
                        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky")
                        rs.AddNew()
                        rs.Fields(0).Value = 1 : rs.Fields(1).Value = Today : rs.Fields(2).Value = Today : rs.Fields(3).Value = 4
                        rs.Fields(4).Value = 5 : rs.Fields(5).Value = 0 : rs.Fields(6).Value = Today : rs.Fields(7).Value = 1
                        For i = 8 To 35 : rs.Fields(i).Value = 0 : Next
                        rs.Fields(12).Value = 7.5D : rs.Fields(24).Value = 1 : rs.Fields(36).Value = " "
                        rs.Update()
                        rs.Close()
                        f.Toolbar2.Items(1).PerformClick()
                        f.mnuDataNow_Click(f.mnuDataNow, EventArgs.Empty)
                        Assert.Contains("|7,5|", AllRows(f.dbgDoch))
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Flexible working time (Settings 47) by month with shifts (48), by month and by week (66), overtime
    ''' allowed: the hours the download stores for 7:00-20:00 lose the 0.5 h break (Settings 60, due after
    ''' 4.5 h, Settings 59) once, though both the time in the plan 7:00-15:00 and the overtime pass 4.5 h.
    ''' </summary>
    <Fact>
    Public Sub FlexibleTimeTakesTheBreakOffALongDayOnce()
        Harness.Run(Sub()
                        Dim hours As New List(Of String)
                        For Each mode In {48, 47, 66}
                            NewDatabaseWithEmployee()
                            datadb.Execute("UPDATE Settings SET Nadcas = True")
                            SetRules(47, True, mode, True)
                            Stamps(#3/5/2024 7:00#, #3/5/2024 20:00#)
                            Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = 1")
                            hours.Add(CStr(rs.Fields(22).Value))
                            rs.Close()
                        Next
                        Assert.Equal({"12,5", "12,5", "12,5"}, hours)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Daily mode, overtime allowed: the download takes the 0.5 h break (Settings 60, due after 4.5 h,
    ''' Settings 59) off the hours of a long day 7:00-20:00 once, though both the time in the plan
    ''' 7:00-15:00 and the overtime pass 4.5 h.
    ''' </summary>
    <Fact>
    Public Sub DailyModeTakesTheBreakOffALongDayOnce()
        Harness.Run(Sub()
                        NewDatabaseWithEmployee()
                        datadb.Execute("UPDATE Settings SET Nadcas = True")
                        Stamps(#3/5/2024 7:00#, #3/5/2024 20:00#)
                        Assert.Equal({"12,5"}, Harness.Rows("SELECT HodinySpolu FROM Peciatky WHERE PIndex = 1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Daily mode: after a departure for the break (type 11), a return before the break end 12:00
    ''' is not late from the break (OnesPrichodZPrest, Peciatky 34); a return after it is.
    ''' </summary>
    <Fact>
    Public Sub ReturnFromTheBreakIsLateOnlyAfterTheBreakEnd()
        Harness.Run(Sub()
                        NewDatabaseWithEmployee()
                        For Each back In {#3/5/2024 11:55#, #3/6/2024 12:10#}
                            Dim day = back.Date
                            TypedStamps(day.AddHours(7), 0, day.AddHours(11.5), 11, back, 0, day.AddHours(15.5), 1)
                        Next
                        Assert.Equal({"0", "0", "0", "1"}, Harness.Rows("SELECT OnesPrichodZPrest FROM Peciatky WHERE PIndex = 1 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Flexible time (Settings 47): the top-up to the day's fund (PridajPecPoIny, called by the download
    ''' for a day whose hours are under the fund) counts the absences already booked that day; when they
    ''' fill the day, nothing is added and the worked hours (VP22) it goes on with stay as they were.
    ''' </summary>
    <Fact>
    Public Sub TopUpOfAFullDayLeavesTheWorkedHours()
        Harness.Run(Sub()
                        NewDatabaseWithEmployee()
                        Stamps(#3/5/2024 7:00#, #3/5/2024 13:00#)   ' 7:00-13:00 = 6 - 0.5 = 5.5 h
                        ' 4 h of an absence (code 4, its hours in PS) booked on the same day.
                        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky")
                        rs.AddNew()
                        rs.Fields(0).Value = 1 : rs.Fields(1).Value = #3/5/2024# : rs.Fields(2).Value = #3/5/2024# : rs.Fields(3).Value = 4
                        rs.Fields(4).Value = 4 : rs.Fields(5).Value = 0 : rs.Fields(6).Value = #3/5/2024# : rs.Fields(7).Value = 1
                        For i = 8 To 35 : rs.Fields(i).Value = 0 : Next
                        rs.Fields(11).Value = 4D : rs.Fields(24).Value = 1 : rs.Fields(36).Value = " "
                        rs.Update()
                        rs.Close()
                        datadb.Execute("UPDATE Settings SET PripSviatky = True")   ' Settings 47
                        Dim pec = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = 1 AND Type = 1")
                        Dim nast = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = 1 ORDER BY Time1,time2")
                        nast.MoveLast()
                        ' The download hands over the row it is storing, open for edit.
                        pec.Edit()
                        VP22 = CSng(pec.Fields(22).Value)
                        PridajPecPoIny(pec, nast, #3/5/2024 0:00:01#)
                        ' 5.5 h worked and 4 h booked pass the 8 h day: no top-up, and 5.5 h stay worked.
                        Assert.Equal(5.5!, VP22)
                        Assert.Empty(Harness.Rows("SELECT * FROM Peciatky WHERE Type = 5"))
                        pec.CancelUpdate() : pec.Close() : nast.Close()
                    End Sub)
    End Sub

    ''' <summary>Daily mode: a departure downloaded later closes the arrival that an earlier download left open.</summary>
    <Fact>
    Public Sub LaterDownloadedDepartureClosesTheOpenArrival()
        Harness.Run(Sub()
                        NewDatabaseWithEmployee()
                        Stamps(#3/5/2024 7:00#)
                        TypedStamps(#3/5/2024 15:30#, 1)
                        Assert.Equal({"05.03.2024 7:00:00;05.03.2024 15:30:00;1;8"},
                                     Harness.Rows("SELECT Time1, Time2, Type, HodinySpolu FROM Peciatky WHERE PIndex = 1 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Daily mode: an arrival left open by an earlier download (a forgotten departure) stays open
    ''' when the next download brings a new arrival and its departure; that departure closes only
    ''' its own arrival.
    ''' </summary>
    <Fact>
    Public Sub OpenArrivalIsNotClosedByTheDepartureOfANewArrival()
        Harness.Run(Sub()
                        NewDatabaseWithEmployee()
                        Stamps(#3/4/2024 7:00#)
                        Stamps(#3/5/2024 7:00#, #3/5/2024 15:30#)
                        Assert.Equal({"04.03.2024 7:00:00;04.03.2024 7:00:00;2;0", "05.03.2024 7:00:00;05.03.2024 15:30:00;1;8"},
                                     Harness.Rows("SELECT Time1, Time2, Type, HodinySpolu FROM Peciatky WHERE PIndex = 1 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Flexible time by month without shifts (Settings 47 on, 28, 66 and 48 off): the download books
    ''' the gap after a call-centre departure (type 9) as a type 5 row holding the gap hours in SC.
    ''' </summary>
    <Fact>
    Public Sub FlexibleMonthAddsTheGapAfterACallCentreDepartureWithItsHours()
        Harness.Run(Sub()
                        NewDatabaseWithEmployee()
                        SetRules(47, True, 28, False, 66, False, 48, False)
                        TypedStamps(#3/5/2024 7:00#, 0, #3/5/2024 11:00#, 9, #3/5/2024 12:00#, 0, #3/5/2024 15:00#, 1)
                        Assert.Equal({"05.03.2024 11:00:00;05.03.2024;5;11;9;1"}, Harness.Rows("SELECT Time1, Time2, Type, Smena, Odchod, SC FROM Peciatky WHERE Type = 5"))
                    End Sub)
    End Sub

    ''' <summary>An employee with empty optional fields (shown columns) is listed with them empty.</summary>
    <Fact>
    Public Sub EmployeeWithEmptyShownFieldsIsListed()
        Harness.Run(Sub()
                        Dim f = NewDatabaseWithEmployee()
                        datadb.Execute("INSERT INTO Persons (Name, Kode, PIndex, State, OIndex, Name1) VALUES ('Kováč Peter', '0000000000000002', 2, 1, 1, 'Kovac Peter')")
                        f.ShowGroups()
                        Assert.Equal(2, f.dbgPersons.Rows)
                        Assert.Equal("Kováč Peter| |||||||", RowText(f.dbgPersons, 0))
                        ' The print preview and the statistics list the same empty fields.
                        Dim lists As New List(Of String)
                        Harness.DialogHandlers("frmPreview") = Sub(d)
                                                                   lists.Add(RowText(CType(d, frmPreview).dbgPersons, 0))
                                                                   CType(d, frmPreview).cmdZtvor.PerformClick()
                                                               End Sub
                        f.mnuPreview_Click(f.mnuPreview, EventArgs.Empty)
                        Harness.DialogHandlers("Frmstatistika") = Sub(d)
                                                                      lists.Add(RowText(CType(d, Frmstatistika).dbgpersons, 0))
                                                                      CType(d, Frmstatistika).Cmdzrus.PerformClick()
                                                                  End Sub
                        f.mnustatistika_Click(f.mnustatistika, EventArgs.Empty)
                        Assert.Equal({"Kováč Peter|||||||", "Kováč Peter|||||||"}, lists)
                    End Sub)
    End Sub
End Class
