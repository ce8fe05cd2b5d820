Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>Úpravy → Prepočet (Frmprepocet): days recalculated in the daily mode (Settings 47 and 109 off), the flexible modes (47 with 28, 48 or 66) and the weekly mode (109).</summary>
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

    ''' <summary>
    ''' Shift mode (Settings 47 + 48), night shift 22:00-6:00 with the break 2:00-2:30: the part after
    ''' midnight, stored on the next day, is taken back into the shift's day (7.5 h), not booked as a
    ''' day of its own.
    ''' </summary>
    <Fact>
    Public Sub ShiftModeKeepsTheNightShiftOnItsDay()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.TypedStamps(#3/5/2024 22:00#, 0, #3/6/2024 2:00#, 11, #3/6/2024 2:30#, 0, #3/6/2024 6:00#, 1)
                        ViewTests.SetRules(47, True, 48, True, 8, TimeValue("22:00"), 11, TimeValue("06:00"), 15, TimeValue("02:00"), 18, TimeValue("02:30"))
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/5/2024#, #3/6/2024#)
                        Assert.Equal({"05.03.2024 22:00:00;06.03.2024 2:00:00;05.03.2024;1;0;0", "06.03.2024 2:30:00;06.03.2024 6:00:00;05.03.2024;1;7,5;7,5"},
                                     Harness.Rows("SELECT Time1, Time2, Date, Smena, HodinySpolu, HodinyvRSmene FROM Peciatky WHERE PIndex = 1 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Daily mode, the day's last departure is for the break (10:00, type 11), before the break
    ''' 11:30-12:00: the time away is booked once, up to the break (10:00-11:30 less the 0.5 h due after 4 h
    ''' of work: 1 h) and from the break end to the shift end (3 h), each row ending at its own end.
    ''' </summary>
    <Fact>
    Public Sub LastDepartureForTheBreakIsBookedToTheShiftEnd()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.TypedStamps(#3/5/2024 7:00#, 0, #3/5/2024 10:00#, 11)
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/5/2024#, #3/5/2024#)
                        Assert.Equal({"05.03.2024 11:30:00;1", "05.03.2024 15:00:00;3"},
                                     Harness.Rows("SELECT Time2, NVN FROM Peciatky WHERE PIndex = 1 AND Smena = 10 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Flexible time by day (Settings 47 + 28): a short day 7:00-12:00 books the 3.5 h missing
    ''' from the 8 h as one row from the departure to the shift end 15:00.
    ''' </summary>
    <Fact>
    Public Sub FlexibleDayBooksTheShortfallToTheShiftEnd()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(#3/5/2024 7:00#, #3/5/2024 12:00#)
                        ViewTests.SetRules(47, True, 28, 1D)
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/5/2024#, #3/5/2024#)
                        Assert.Equal({"05.03.2024 12:00:00;05.03.2024 15:00:00;3,5"},
                                     Harness.Rows("SELECT Time1, Time2, NVN FROM Peciatky WHERE PIndex = 1 AND Smena = 10"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Flexible time by day, overtime allowed: 7:00-11:30 (break) and 12:00-22:00 fill the 8 h by
    ''' 15:30; the overtime 15:30-22:00 passes 4.5 h (Settings 59), so its own 0.5 h break (Settings 60)
    ''' comes off: 6 h.
    ''' </summary>
    <Fact>
    Public Sub FlexibleDayTakesTheBreakOffLongOvertime()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.TypedStamps(#3/5/2024 7:00#, 0, #3/5/2024 11:30#, 11, #3/5/2024 12:00#, 0, #3/5/2024 22:00#, 1)
                        ViewTests.SetRules(47, True, 28, 1D, 5, True)
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/5/2024#, #3/5/2024#)
                        Assert.Equal({"0", "6"}, Harness.Rows("SELECT NC FROM Peciatky WHERE PIndex = 1 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Flexible time by day, surcharges by the first arrival's day (Settings 73 off), overtime surcharge
    ''' kept on such days (Settings 108): 14:00-23:00, all of it overtime, on a Saturday and on a holiday
    ''' keeps its overtime and night-overtime surcharges (PRNa, PrNaNo), the holiday the same as the Saturday.
    ''' </summary>
    <Fact>
    Public Sub FlexibleDayKeepsTheOvertimeSurchargesOnSaturdayAndHoliday()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(#3/2/2024 14:00#, #3/2/2024 23:00#)
                        ViewTests.Stamps(#5/1/2024 14:00#, #5/1/2024 23:00#)
                        ViewTests.SetRules(47, True, 28, 1D, 5, True, 73, False, 108, True)
                        datadb.Execute("INSERT INTO Sviatky (Datum, Popis) VALUES (#5/1/2000#, 'Sviatok práce')")
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/2/2024#, #3/2/2024#)
                        Recalculate(f, #5/1/2024#, #5/1/2024#)
                        Dim r = Harness.Rows("SELECT PRNa, PrNaNo FROM Peciatky WHERE PIndex = 1 ORDER BY Time1")
                        Assert.NotEqual("0;0", r(0))
                        Assert.Equal(r(0), r(1))
                    End Sub)
    End Sub

    ''' <summary>A new database with employee 1 (the year's leave carry-overs at 0), Settings 47 and mode set, then the pairs field, value.</summary>
    Private Shared Function PptFlexible(mode As Integer, ParamArray sets As Object()) As frmMain
        Dim f = ViewTests.NewDatabaseWithEmployee()
        datadb.Execute("UPDATE Persons SET rok = 2024, NLPVdni = 0, NLPVhodin = 0, RPPVdni = 0, RPPVhodin = 0, ZPDPVdni = 0, ZPDPVhodin = 0")
        ViewTests.SetRules(47, True, mode, True)
        ViewTests.SetRules(sets)
        f.dbgPersons.Row = 0
        Return f
    End Function

    ''' <summary>A whole-day row of employee 1 on 4.3.2024 (type, code, departure type), the stamp before the late day.</summary>
    Private Shared Sub PptDayBefore(typ As Integer, code As Integer, odchod As Integer)
        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky")
        rs.AddNew()
        rs.Fields(0).Value = 1 : rs.Fields(1).Value = #3/4/2024 7:00# : rs.Fields(2).Value = #3/4/2024 15:00# : rs.Fields(3).Value = typ
        rs.Fields(4).Value = code : rs.Fields(5).Value = odchod : rs.Fields(6).Value = #3/4/2024# : rs.Fields(7).Value = 1
        For i = 8 To 35 : rs.Fields(i).Value = 0 : Next
        rs.Fields(36).Value = " "
        rs.Update()
        rs.Close()
    End Sub

    ''' <summary>
    ''' Month with shifts: a last departure for the break (type 11) at 10:00 books the time up to the
    ''' break (11:30) and from the break end to the shift end (12:00-15:00) as lateness, each entry
    ''' ending on that day, not at the empty record after the last one.
    ''' </summary>
    <Fact>
    Public Sub FlexibleShiftsLastBreakDepartureEndsItsEntriesThatDay()
        Harness.Run(Sub()
                        Dim f = PptFlexible(48)
                        ViewTests.TypedStamps(#3/5/2024 7:00#, 0, #3/5/2024 10:00#, 11)
                        Recalculate(f, #3/5/2024#, #3/5/2024#)
                        Assert.Equal({"05.03.2024 11:30:00;1", "05.03.2024 15:00:00;3"}, Harness.Rows("SELECT Time2, NVN FROM Peciatky WHERE PIndex = 1 AND Type = 3 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Overtime allowed, 15-minute rounding: a departure 20 minutes after the end of the window
    ''' (Settings 61-62) is moved to the window end (tolerance Settings 58 = 30), for a day window
    ''' 6:00-22:00 and a night window 22:00-6:00 alike.
    ''' </summary>
    <Fact>
    Public Sub FlexibleTimeDepartureJustAfterTheWindowEndCountsToTheEnd()
        Harness.Run(Sub()
                        Dim hours As New List(Of String)
                        For Each c In {New Date() {#6:00#, #22:00#, #3/5/2024 10:00#, #3/5/2024 22:20#}, New Date() {#22:00#, #6:00#, #3/5/2024 22:00#, #3/6/2024 6:20#}}
                            Dim f = PptFlexible(48, 5, True, 14, 15, 61, c(0), 62, c(1))
                            ViewTests.TypedStamps(c(2), 0, c(3), 1)
                            Recalculate(f, #3/5/2024#, #3/5/2024#)
                            hours.AddRange(Harness.Rows("SELECT HodinySpolu, NC FROM Peciatky WHERE PIndex = 1"))
                        Next
                        ' 10:00-22:00 less the break is 11 h, 6.5 h of it overtime; 22:00-6:00 is 7.5 h, all overtime.
                        Assert.Equal({"11;6,5", "7,5;7,5"}, hours)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Flexible time by the week (Settings 66): a late arrival (10:30, core time from 10:00) after a
    ''' day of code 44 or 46, or of departure type 15, is booked within the year's limit, and its
    ''' hours stay off the day's own row (RPNPV, ZPDNPV).
    ''' </summary>
    <Fact>
    Public Sub FlexibleTimeLateArrivalWithinTheYearsLimitLeavesNoOverflow()
        Harness.Run(Sub()
                        Dim rows As New List(Of String)
                        For Each d In {New Integer() {4, 44, 0}, New Integer() {4, 46, 0}, New Integer() {1, 1, 15}}
                            Dim f = PptFlexible(66, 79, False, 81, False)
                            ViewTests.TypedStamps(#3/5/2024 10:30#, 0, #3/5/2024 15:00#, 1)
                            PptDayBefore(d(0), d(1), d(2))
                            Recalculate(f, #3/5/2024#, #3/5/2024#)
                            rows.AddRange(Harness.Rows("SELECT Smena, RPPV + ZPDPV, RPNPV, ZPDNPV FROM Peciatky WHERE PIndex = 1 AND Type = 3"))
                            rows.AddRange(Harness.Rows("SELECT HodinySpolu, RPNPV, ZPDNPV FROM Peciatky WHERE PIndex = 1 AND Type = 1 AND DateValue(Date) = DateValue('05.03.2024')"))
                        Next
                        Assert.Equal({"44;0,5;0;0", "4;0;0", "46;0,5;0;0", "4;0;0", "46;0,5;0;0", "4;0;0"}, rows)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Flexible time by the week, vacation rounded up to 4 h (Settings 110): a late arrival taken up
    ''' by the vacation's top-up books no absence row of its own.
    ''' </summary>
    <Fact>
    Public Sub FlexibleTimeLateArrivalTakenByTheVacationTopUpBooksNoRow()
        Harness.Run(Sub()
                        Dim f = PptFlexible(66, 110, 4D)
                        ViewTests.TypedStamps(#3/5/2024 10:30#, 0, #3/5/2024 12:00#, 7)
                        PptDayBefore(4, 8, 0)
                        Recalculate(f, #3/5/2024#, #3/5/2024#)
                        ' The work 10:30-12:00 and the vacation 12:00-15:00, 3 h rounded up to 4 h.
                        Assert.Equal({"1;1;0", "3;5;4"}, Harness.Rows("SELECT Type, Smena, RD FROM Peciatky WHERE PIndex = 1 AND DateValue(Date) = DateValue('05.03.2024') ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>Employee 1 works by the week, 7:00-15:00 Monday to Friday (Settings 91-95 and 98-102); this year's opening balances 0.</summary>
    Private Shared Sub TyzdenWeekRules()
        Dim rs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = 1")
        rs.Edit()
        rs.Fields(109).Value = True
        For i = 91 To 95 : rs.Fields(i).Value = TimeValue("07:00") : Next
        For i = 98 To 102 : rs.Fields(i).Value = TimeValue("15:00") : Next
        rs.Update() : rs.Close()
        datadb.Execute("UPDATE Persons SET rok = 2024, NLPVdni = 0, NLPVhodin = 0, RPPVdni = 0, RPPVhodin = 0, ZPDPVdni = 0, ZPDPVhodin = 0")
    End Sub

    ''' <summary>
    ''' A day 7:00-16:00 runs across the break window 11:00-11:30; the hour over the plan still gets
    ''' its overtime surcharge (PRNa) besides the overtime (NC).
    ''' </summary>
    <Fact>
    Public Sub WeekModeKeepsTheOvertimeSurchargeOfADayAcrossTheBreak()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        TyzdenWeekRules()
                        datadb.Execute("UPDATE Settings SET Nadcas = True")
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 16:00#)
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/4/2024#, #3/4/2024#)
                        Assert.Equal({"1;1"}, Harness.Rows("SELECT NC, PRNa FROM Peciatky WHERE PIndex = 1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' With rounding to 5 minutes, a stint 11:05-11:25 lies wholly in the break window 11:00-11:30 and
    ''' is not worked time: the day 7:00-10:50, 11:05-11:25, 11:40-15:00 gives 3:50 + 3:20 = 7 h 10 min.
    ''' </summary>
    <Fact>
    Public Sub WeekModeLeavesOutWorkInsideTheBreakWindow()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        TyzdenWeekRules()
                        datadb.Execute("UPDATE Settings SET Pracdobaint = 5")
                        ViewTests.TypedStamps(#3/4/2024 7:00#, 0, #3/4/2024 10:50#, 1, #3/4/2024 11:05#, 0, #3/4/2024 11:25#, 1, #3/4/2024 11:40#, 0, #3/4/2024 15:00#, 1)
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/4/2024#, #3/4/2024#)
                        Assert.Equal({"7,1667"}, Harness.Rows("SELECT HodinySpolu FROM Peciatky WHERE PIndex = 1 AND Type = 1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Leaving by type 15 (ZPD, limit by hours: Settings 81 off) and coming late the next day books the
    ''' late time as ZPD (code 46); its amount stays in that row and not in the work rows (ZPDNPV 0),
    ''' whether the earlier record is the work row (Tuesday) or a ZPD row (Wednesday).
    ''' </summary>
    <Fact>
    Public Sub WeekModeKeepsZpdOutOfTheWorkRows()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        TyzdenWeekRules()
                        datadb.Execute("UPDATE Settings SET ZPDPVPOdnoch = False")
                        ViewTests.TypedStamps(#3/4/2024 7:00#, 0, #3/4/2024 15:00#, 15)
                        ViewTests.TypedStamps(#3/5/2024 7:40#, 0, #3/5/2024 14:00#, 15)
                        ViewTests.TypedStamps(#3/6/2024 7:40#, 0, #3/6/2024 15:00#, 1)
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/4/2024#, #3/6/2024#)
                        Assert.Equal({"0", "0", "0"}, Harness.Rows("SELECT ZPDNPV FROM Peciatky WHERE PIndex = 1 AND Type = 1 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Leaving on standby (stamp type 23) at the plan's end, a late arrival the next day is not booked
    ''' as lateness: Tuesday keeps its work row only.
    ''' </summary>
    <Fact>
    Public Sub WeekModeBooksNoLatenessAfterStandby()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        TyzdenWeekRules()
                        ViewTests.TypedStamps(#3/4/2024 7:00#, 0, #3/4/2024 15:00#, 23)
                        ViewTests.TypedStamps(#3/5/2024 7:40#, 0, #3/5/2024 15:00#, 1)
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/4/2024#, #3/5/2024#)
                        Assert.Equal({"05.03.2024 7:40:00;1"}, Harness.Rows("SELECT Time1, Smena FROM Peciatky WHERE PIndex = 1 AND DateValue(Date) = #3/5/2024# ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' The day's last stamp is a departure for the break (type 11) at 10:00 with no return: the absence
    ''' rows run to the break 11:30 (1 h, 10:00-11:00 less the break window) and from 12:00 to the plan's
    ''' end 15:00 (3 h).
    ''' </summary>
    <Fact>
    Public Sub WeekModeBooksABreakDepartureAtTheDaysEndUpToThePlan()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        TyzdenWeekRules()
                        ViewTests.TypedStamps(#3/4/2024 7:00#, 0, #3/4/2024 10:00#, 11)
                        f.dbgPersons.Row = 0
                        Recalculate(f, #3/4/2024#, #3/4/2024#)
                        Assert.Equal({"04.03.2024 11:30:00;1", "04.03.2024 15:00:00;3"}, Harness.Rows("SELECT Time2, NVN FROM Peciatky WHERE PIndex = 1 AND Type = 3 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' A break record (type 3) that already holds exactly the start and end being added, after a
    ''' departure for the break (type 11) on an earlier day, is saved as it is, not added a second time.
    ''' </summary>
    <Fact>
    Public Sub BreakRecordWithTheSameTimesIsNotAddedAgain()
        Harness.Run(Sub()
                        ViewTests.NewDatabaseWithEmployee()
                        ViewTests.TypedStamps(#3/1/2024 7:00#, 0, #3/1/2024 15:00#, 11)
                        PptDayBefore(3, 10, 0)
                        Dim pec = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE Date = #3/4/2024#")
                        Dim nastrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = 1")
                        moddennypraccas.PridajPecPred(pec, nastrs, #3/4/2024 7:00#, #3/4/2024 15:00#, #3/4/2024 15:00#)
                        Assert.Equal({"3;10"}, Harness.Rows("SELECT Type, Smena FROM Peciatky WHERE PIndex = 1 AND Type = 3"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Month without shifts, Settings 47: when the day's absence hours (2 h) take VP22 (7 h) over the
    ''' plan (Settings 26, 8 h), no top-up stamp is written and VP22 keeps its own value for later days.
    ''' </summary>
    <Fact>
    Public Sub MonthTopUpOverThePlanLeavesTheDaysHours()
        Harness.Run(Sub()
                        ViewTests.NewDatabaseWithEmployee()
                        ViewTests.SetRules(47, True, 26, 8D)
                        PptDayBefore(3, 10, 0)
                        datadb.Execute("UPDATE Peciatky SET NVN = 2")
                        Dim pec = datadb.OpenRecordset("SELECT * FROM Peciatky")
                        Dim nastrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = 1")
                        pec.Edit()
                        VP22 = 7
                        Harness.CallPrivate(GetType(frmMain).Assembly.GetType("Dochádzkomer.Modulepruzpracmesiacbezzmeny"), "PridajPecPoIny", pec, nastrs, #3/4/2024 0:00:01#)
                        Assert.Equal(7.0F, VP22)
                        Assert.Equal({"3"}, Harness.Rows("SELECT Type FROM Peciatky WHERE PIndex = 1"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' The download stores a pair that recalculates the later days, then a pair dated before the
    ''' employee's rules begin: that pair fails to the caller, as it does when stored alone, and is not
    ''' passed over in silence.
    ''' </summary>
    <Fact>
    Public Sub DownloadPassesOnTheFailureOfAPairAfterOneThatRecalculatedLaterDays()
        Harness.Run(Sub()
                        ViewTests.NewDatabaseWithEmployee()
                        datadb.Execute("UPDATE Settings SET Time1 = #3/2/2024#")
                        Assert.ThrowsAny(Of Exception)(Sub() ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:00#, #3/1/2024 7:00#, #3/1/2024 15:00#))
                    End Sub)
    End Sub

    ''' <summary>Stamps of employee 1 (pairs time, type) stored by the month mode's own pairing (Modulepruzpracmesiacbezzmeny.ProcessData).</summary>
    Private Shared Sub MonthStamps(ParamArray st As Object())
        Dim p = ViewTests.TypedPecs(st)
        Harness.CallPrivate(GetType(frmMain).Assembly.GetType("Dochádzkomer.Modulepruzpracmesiacbezzmeny"), "ProcessData", CShort(p.Length), p)
    End Sub

    ''' <summary>
    ''' Month without shifts, stamps paired: an arrival left open on 1.3. stays open when the batch starts with
    ''' an arrival, and of two arrivals (7:00, 8:00) before one departure (15:00) the first is stored without
    ''' an end, so the departure ends the 8:00 record only.
    ''' </summary>
    <Fact>
    Public Sub MonthPairingEndsOneRecordWithEachDeparture()
        Harness.Run(Sub()
                        ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(#3/1/2024 7:00#)
                        MonthStamps(#3/4/2024 7:00#, 0, #3/4/2024 8:00#, 0, #3/4/2024 15:00#, 1)
                        Assert.Equal({"01.03.2024 7:00:00;01.03.2024 7:00:00;2", "04.03.2024 7:00:00;04.03.2024 7:00:00;0", "04.03.2024 8:00:00;04.03.2024 15:00:00;1"},
                                     Harness.Rows("SELECT Time1, Time2, Type FROM Peciatky WHERE PIndex = 1 AND Type < 3 ORDER BY Time1"))
                    End Sub)
    End Sub

    ''' <summary>Month without shifts: a downloaded departure closes the arrival left open earlier that day.</summary>
    <Fact>
    Public Sub MonthPairingClosesTheOpenArrival()
        Harness.Run(Sub()
                        ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(#3/4/2024 7:00#)
                        MonthStamps(#3/4/2024 15:00#, 1)
                        Assert.Equal({"04.03.2024 7:00:00;04.03.2024 15:00:00;1"}, Harness.Rows("SELECT Time1, Time2, Type FROM Peciatky WHERE PIndex = 1 AND Type < 3"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' The download of a day that ends with a departure for time off in lieu (type 5) turns each of the
    ''' absent days already filled in after it (5.3. and 6.3.) into NV (code 8), not the first one only.
    ''' </summary>
    <Fact>
    Public Sub DownloadCarriesTheDeparturesAbsenceIntoEveryLaterAbsentDay()
        Harness.Run(Sub()
                        ViewTests.NewDatabaseWithEmployee()
                        Dim nastrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = 1")
                        For Each d In {#3/5/2024#, #3/6/2024#}
                            Harness.CallPrivate(GetType(frmMain).Assembly.GetType("Dochádzkomer.modpruzpracden"), "NovyPec", nastrs, d)
                        Next
                        ViewTests.TypedStamps(#3/4/2024 7:00#, 0, #3/4/2024 15:00#, 5)
                        Assert.Equal({"8", "8"}, Harness.Rows("SELECT Smena FROM Peciatky WHERE PIndex = 1 AND Date > #3/4/2024# ORDER BY Time1"))
                    End Sub)
    End Sub
End Class
