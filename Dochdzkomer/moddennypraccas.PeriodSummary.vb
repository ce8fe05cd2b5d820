' Sums up one person's attendance for the period from FirstSumDay to LastSumDay. Sumarize takes
' each day's records from dochpecrs and reads that day's settings row from the module-wide settrs.
' A whole-day absence record is counted on its own; otherwise the helpers total worked shift
' hours, breaks and partial absences, with times rounded to the interval in settings field 14.
' SumSmena2, SumPrest2 and the CheckPrest functions read settrs' current row, so that row must be
' positioned for the day before they run. GetDovZost reopens the same settrs for another person
' and subtracts a SumarizeCerp total from a field of the record it is given.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Partial Module moddennypraccas

    Function Sumarize() As Modulespol.TSumarize
        Dim i, la As Short
        Dim sum1, sum2, sum3 As Decimal
        Dim prest1, prest2, prest3 As Decimal
        Dim hRD, hN, hO, hNV, hNVO, hNVN, hSC, hON As Decimal
        Dim rst As DAO.Recordset
        Dim Boli_PD As Short
        Dim CurDate As Date
        Dim Plan_Denny As Decimal
        Dim Max_Smena As Decimal
        Dim Vsetky_Dni, Nadcasy, Zaokruhlovat As Boolean
        Dim Sum_VDS As Decimal
        Dim Sobota, Nedela As Decimal
        Dim DenTyp As Short
        Dim Out3 As Modulespol.TSumarize

        ' With no records at all, the function returns before settrs is opened and before any
        ' field of Out3 is set.
        If dochpecrs.EOF Then Exit Function

        ' settrs is a module-level recordset that the shift and break helpers also read, and it is
        ' closed again at the end of this function.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)


        ' The day count includes both ends: a period from the 1st to the 30th gives la = 30.
        la = DateDiff1(DateInterval.DayOfYear, FirstSumDay, LastSumDay) + 1
        For i = 0 To la - 1
            CurDate = DateAdd(DateInterval.DayOfYear, i, FirstSumDay)
            ' The filter matches only the date part of Time1, so rst is a snapshot of that day's
            ' records. Clearing the filter afterwards leaves dochpecrs unfiltered for the next
            ' day.
            dochpecrs.Filter = "DateValue(Time1) = DateValue('" & CurDate & "')"
            rst = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            dochpecrs.Filter = ""
            ' The field reads below and the helpers called later all use settrs' current row, so
            ' this call must come first each day.
            GetProperty2(settrs, SelectedIndex, CurDate, True)
            Plan_Denny = settrs.Fields(2).Value
            Max_Smena = settrs.Fields(3).Value
            Vsetky_Dni = settrs.Fields(4).Value
            Nadcasy = settrs.Fields(5).Value
            Zaokruhlovat = settrs.Fields(6).Value
            Boli_PD = settrs.Fields(14).Value

            DenTyp = SumAllDay(rst)
            ' A code above 1 marks a whole-day absence, and the shift sums are skipped for that
            ' day. Codes 7, 19, 17, 9 and 21 count days, while 5, 13, 15 and 3 add a full planned
            ' day in hours. A business trip (9) also adds its planned hours to Sum_VDS, which is
            ' later added to Sum.
            If DenTyp > 1 Then
                Select Case DenTyp
                    Case 7
                        Out3.RiadDov = Out3.RiadDov + 1
                    Case 19
                        Out3.Nemoc = Out3.Nemoc + 1
                    Case 17
                        Out3.Oset = Out3.Oset + 1
                    Case 5
                        Out3.NV_Hours = Out3.NV_Hours + Plan_Denny
                    Case 13
                        Out3.NVO_Hours = Out3.NVO_Hours + Plan_Denny
                    Case 15
                        Out3.NVN_Hours = Out3.NVN_Hours + Plan_Denny
                    Case 9
                        Out3.SluzCesta = Out3.SluzCesta + 1
                        Sum_VDS = Sum_VDS + Plan_Denny
                    Case 3
                        Out3.ON_Hours = Out3.ON_Hours + Plan_Denny
                    Case 21
                        Out3.Sviatok = Out3.Sviatok + 1
                End Select
            Else
                ' Zaokruhlovat chooses plain rounding of each record (SumSmena/SumPrest) or
                ' rounding against the shift bounds and break windows in settings
                ' (SumSmena2/SumPrest2).
                If Zaokruhlovat Then
                    sum1 = SumSmena(rst, 1, Boli_PD)
                Else
                    sum1 = SumSmena2(rst, 1, CurDate)
                End If
                If Zaokruhlovat Then
                    sum2 = SumSmena(rst, 2, Boli_PD)
                Else
                    sum2 = SumSmena2(rst, 2, CurDate)
                End If
                If Zaokruhlovat Then
                    sum3 = SumSmena(rst, 3, Boli_PD)
                Else
                    sum3 = SumSmena2(rst, 3, CurDate)
                End If

                ' These are hours from records that cover part of a day, each rounded outward to 6
                ' minutes by CalcHours2.
                hRD = SumHours(rst, 7)
                hN = SumHours(rst, 19)
                hO = SumHours(rst, 17)
                hNV = SumHours(rst, 5)
                hNVO = SumHours(rst, 13)
                hNVN = SumHours(rst, 15)
                hSC = SumHours(rst, 9)
                hON = SumHours(rst, 3)

                Sobota = 0
                Nedela = 0

                If Zaokruhlovat Then
                    prest1 = SumPrest(rst, 1, Boli_PD)
                Else
                    prest1 = SumPrest2(rst, 1, CurDate)
                End If
                If Zaokruhlovat Then
                    prest2 = SumPrest(rst, 2, Boli_PD)
                Else
                    prest2 = SumPrest2(rst, 2, CurDate)
                End If
                If Zaokruhlovat Then
                    prest3 = SumPrest(rst, 3, Boli_PD)
                Else
                    prest3 = SumPrest2(rst, 3, CurDate)
                End If

                ' Break time counts as worked time only up to Max_Smena per shift: with Max_Smena
                ' 0.5 and a break of 0.75, only 0.5 is added.
                sum1 = sum1 + IIf(prest1 > Max_Smena, Max_Smena, prest1)
                sum2 = sum2 + IIf(prest2 > Max_Smena, Max_Smena, prest2)
                sum3 = sum3 + IIf(prest3 > Max_Smena, Max_Smena, prest3)

                ' With Monday as the first day, 6 is Saturday and 7 is Sunday. Sobota and Nedela
                ' hold only this day's total and are added to Out3 below.
                If Weekday(CurDate, vbMonday) = 6 Then
                    Sobota = Sobota + sum1 + sum2 + sum3
                End If
                If Weekday(CurDate, vbMonday) = 7 Then
                    Nedela = Nedela + sum1 + sum2 + sum3
                End If

                ' Hours above the plan count as overtime on weekdays, or on every day when
                ' Vsetky_Dni is set. Otherwise the whole weekend total is overtime. For example,
                ' with a plan of 8 and shift sums of 9.5, 0 and 0: a weekday adds 1.5, a Saturday
                ' without Vsetky_Dni adds 9.5. In this branch the shift sums are not capped.
                If Nadcasy Then
                    If Vsetky_Dni Or Weekday(CurDate, vbMonday) <= 5 Then
                        If sum1 > Plan_Denny Then
                            Out3.Nadcas = Out3.Nadcas + (sum1 - Plan_Denny)
                        End If
                        If sum2 > Plan_Denny Then
                            Out3.Nadcas = Out3.Nadcas + (sum2 - Plan_Denny)
                        End If
                        If sum3 > Plan_Denny Then
                            Out3.Nadcas = Out3.Nadcas + (sum3 - Plan_Denny)
                        End If
                    End If
                    If Not Vsetky_Dni Then
                        Out3.Nadcas = Out3.Nadcas + Sobota + Nedela
                    End If
                Else
                    ' Without overtime, weekend hours are dropped unless Vsetky_Dni is set, and
                    ' each shift is capped at the plan.
                    If Not Vsetky_Dni Then
                        Sobota = 0
                        Nedela = 0
                    End If
                    If sum1 > Plan_Denny Then
                        sum1 = Plan_Denny
                    End If
                    If sum2 > Plan_Denny Then
                        sum2 = Plan_Denny
                    End If
                    If sum3 > Plan_Denny Then
                        sum3 = Plan_Denny
                    End If
                End If

                Out3.Sobota = Out3.Sobota + Sobota
                Out3.Nedela = Out3.Nedela + Nedela
                Out3.smena1 = Out3.smena1 + sum1
                Out3.Smena2 = Out3.Smena2 + sum2
                Out3.Smena3 = Out3.Smena3 + sum3

                ' Partial-day absences are turned into fractions of a day, so 4 hours with a plan
                ' of 8 adds 0.5. Plan_Denny must not be 0 here, because Decimal division by zero
                ' throws.
                Out3.RiadDov = Out3.RiadDov + hRD / Plan_Denny
                Out3.Nemoc = Out3.Nemoc + hN / Plan_Denny
                Out3.Oset = Out3.Oset + hO / Plan_Denny
                Out3.NV_Hours = Out3.NV_Hours + hNV
                Out3.NVO_Hours = Out3.NVO_Hours + hNVO
                Out3.NVN_Hours = Out3.NVN_Hours + hNVN
                Out3.SluzCesta = Out3.SluzCesta + hSC / Plan_Denny
                Sum_VDS = Sum_VDS + hSC
                Out3.ON_Hours = Out3.ON_Hours + hON
            End If

            rst.Close()
        Next i
        ' Sum adds business-trip hours to the three shifts. Absence days and the NV/ON hour totals
        ' are not part of it.
        Out3.Sum = Out3.smena1 + Out3.Smena2 + Out3.Smena3 + Sum_VDS
        ' The leftover fractions below are turned back into hours with the settings valid now, not
        ' those of the period.
        GetProperty2(settrs, SelectedIndex, Now, True)
        Plan_Denny = settrs.Fields(2).Value
        Boli_PD = settrs.Fields(14).Value

        ' Only the fraction of a day is converted, floored to Boli_PD minutes. For example, with
        ' 2.3 days, a plan of 8 and Boli_PD 15: 0.3 × 8 = 2.4 h = 144 min, 144 \ 15 = 9, and 9 ×
        ' 15 = 135 min gives 2.25 h. A whole number of days leaves RD_Hours unset.
        If Out3.RiadDov - Fix(Out3.RiadDov) > 0 Then
            Out3.RD_Hours = Plan_Denny * (Out3.RiadDov - Fix(Out3.RiadDov))
            Out3.RD_Hours = (Fix(Out3.RD_Hours * 60) \ Boli_PD) * Boli_PD / 60
        End If

        If Out3.Nemoc - Fix(Out3.Nemoc) > 0 Then
            Out3.N_Hours = Plan_Denny * (Out3.Nemoc - Fix(Out3.Nemoc))
            Out3.N_Hours = (Fix(Out3.N_Hours * 60) \ Boli_PD) * Boli_PD / 60
        End If

        If Out3.Oset - Fix(Out3.Oset) > 0 Then
            Out3.O_Hours = Plan_Denny * (Out3.Oset - Fix(Out3.Oset))
            Out3.O_Hours = (Fix(Out3.O_Hours * 60) \ Boli_PD) * Boli_PD / 60
        End If

        If Out3.SluzCesta - Fix(Out3.SluzCesta) > 0 Then
            Out3.SC_Hours = Plan_Denny * (Out3.SluzCesta - Fix(Out3.SluzCesta))
            Out3.SC_Hours = (Fix(Out3.SC_Hours * 60) \ Boli_PD) * Boli_PD / 60
        End If
        settrs.Close()
        Sumarize = Out3
    End Function

    ''' <summary>
    ''' Sums the type-1 records of one shift, each arrival rounded up and each departure rounded
    ''' down by CalcHours1. If the shift has no records, the result is 0.
    ''' </summary>
    Function SumSmena(ByRef rs As DAO.Recordset, ByRef smena As Short, ByRef pdint As Short) As Decimal
        rs.FindFirst("Type = 1 AND Smena = " & smena)
        Do While Not rs.NoMatch
            SumSmena = SumSmena + CalcHours1(rs.Fields(1).Value, rs.Fields(2).Value, pdint)
            rs.FindNext("Type = 1 AND Smena = " & smena)
        Loop

    End Function

    ''' <summary>
    ''' Breaks of a shift: the gaps between its consecutive worked records, the departure rounded
    ''' down and the return rounded up to pdint, which is the time SumSmena rounds away.
    ''' </summary>
    Function SumPrest(ByRef rs As DAO.Recordset, ByRef smena As Short, ByRef pdint As Short) As Decimal
        Dim odchod As Date
        Dim bol As Boolean
        rs.FindFirst("Type = 1 AND Smena = " & smena)
        Do While Not rs.NoMatch
            ' The first record only supplies a departure, so n records give at most n − 1 gaps,
            ' taken in the recordset's order.
            If bol Then SumPrest = SumPrest + CalcHours3(odchod, rs.Fields(1).Value, pdint)
            odchod = rs.Fields(2).Value
            bol = True
            rs.FindNext("Type = 1 AND Smena = " & smena)
        Loop
    End Function

    ''' <summary>
    ''' The same gaps with the break windows of SumSmena2: a departure inside a window counts from
    ''' its start, a return inside one up to its end, other times are rounded as in SumSmena2.
    ''' </summary>
    Function SumPrest2(ByRef rs As DAO.Recordset, ByRef smena As Short, ByVal dt As Date) As Decimal
        Dim rs_p As DAO.Recordset
        Dim pdint As Short
        Dim odchod, prichod As Date
        Dim bol As Boolean
        rs.Filter = "Type = 1 AND Smena = " & smena
        rs_p = rs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        rs.Filter = ""
        ' The rounding interval comes from settrs' current row, not from a parameter as in
        ' SumPrest.
        pdint = settrs.Fields(14).Value
        While Not (rs_p.EOF)
            If bol Then
                If Not (CheckPrestDo(prichod, rs_p, dt)) Then
                    ' Without a matching break window, the return is rounded up to pdint minutes
                    ' on its own date: 12:07 with pdint 15 becomes 12:15.
                    prichod = DateAdd(DateInterval.Minute, ((Hour(rs_p.Fields(1).Value) * 60 + Minute(rs_p.Fields(1).Value) + (pdint - 1)) \ pdint) * pdint, DateValue(rs_p.Fields(1).Value))
                End If
                SumPrest2 = SumPrest2 + DateDiff1(DateInterval.Minute, odchod, prichod) / 60
            End If
            If Not (CheckPrestOd(odchod, rs_p, dt)) Then
                odchod = DateAdd(DateInterval.Minute, ((Hour(rs_p.Fields(2).Value) * 60 + Minute(rs_p.Fields(2).Value)) \ pdint) * pdint, DateValue(rs_p.Fields(2).Value))
            End If
            bol = True
            rs_p.MoveNext()
        End While
        rs_p.Close()
    End Function

    ''' <summary>
    ''' Checks the three break windows of the day (fields 15–17 to 18–20) against the record's
    ''' departure. The first window that holds it sets Out to the window start and returns True;
    ''' otherwise Out is left unchanged.
    ''' </summary>
    Private Function CheckPrestOd(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        Dim i As Short
        Dim pd1, pd2 As Date
        For i = 0 To 2
            pd1 = dt + settrs.Fields(15 + i).Value
            pd2 = dt + settrs.Fields(18 + i).Value
            ' An end earlier than the start means the window runs past midnight, so it is moved to
            ' the next day.
            If pd2 < pd1 Then
                pd2 = DateAdd(DateInterval.DayOfYear, 1, pd2)
            End If
            ' A window with equal start and end is treated as unused and skipped.
            If (pd1 <> pd2) Then
                If (rs.Fields(2).Value >= pd1) And (rs.Fields(2).Value <= pd2) Then
                    Out = pd1
                    CheckPrestOd = True
                    Exit Function
                End If
            End If
        Next i
        CheckPrestOd = False

    End Function

    ''' <summary>
    ''' Works like CheckPrestOd, but tests the record's arrival and sets Out to the window end.
    ''' </summary>
    Private Function CheckPrestDo(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        Dim i As Short
        Dim pd1, pd2 As Date
        For i = 0 To 2
            pd1 = dt + settrs.Fields(15 + i).Value
            pd2 = dt + settrs.Fields(18 + i).Value
            If pd2 < pd1 Then
                pd2 = DateAdd(DateInterval.DayOfYear, 1, pd2)
            End If
            If (pd1 <> pd2) Then
                If (rs.Fields(1).Value >= pd1) And (rs.Fields(1).Value <= pd2) Then
                    Out = pd2
                    CheckPrestDo = True
                    Exit Function
                End If
            End If
        Next i
        CheckPrestDo = False
    End Function

    ''' <summary>
    ''' Totals one shift against its bounds from settings. The first arrival and the last departure
    ''' are replaced by the shift start and end, with the difference added as Boli. Inner arrivals
    ''' and departures snap to break windows or are rounded, so break gaps are left out. A single
    ''' record is both first and last.
    ''' </summary>
    Function SumSmena2(ByRef rs As DAO.Recordset, ByRef smena As Short, ByVal dt As Date) As Decimal
        Dim count As Short
        Dim rs_p As DAO.Recordset
        Dim time1, time2 As Date
        Dim pdint As Decimal

        rs.Filter = "Type = 1 AND Smena = " & smena

        rs_p = rs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        rs.Filter = ""

        If rs_p.EOF Then
            rs_p.Close()
            Return 0
        End If
        ' MoveLast makes RecordCount cover the whole snapshot, which the last-record test below
        ' depends on.
        rs_p.MoveLast(0)
        count = rs_p.RecordCount
        rs_p.MoveFirst()
        Dim newtime1, newtime2 As Date

        time1 = dt + settrs.Fields(7 + smena).Value
        time2 = dt + settrs.Fields(10 + smena).Value
        ' A shift whose end is earlier than its start runs past midnight, so its end is moved to
        ' the next day.
        If time2 < time1 Then
            time2 = DateAdd(DateInterval.DayOfYear, 1, time2)
        End If
        pdint = settrs.Fields(14).Value
        Dim Sum As Decimal
        While Not (rs_p.EOF)
            ' The explicit = 0 resets Boli each pass, because a VB variable declared inside a loop
            ' otherwise keeps its value from the previous pass.
            Dim Boli As Decimal = 0
            If rs_p.AbsolutePosition = 0 Then
                newtime1 = time1
                ' Arriving early adds the early minutes floored to pdint; arriving late subtracts
                ' the late minutes rounded up. With a 6:00 start and pdint 15, arriving at 5:50
                ' adds 0, and arriving at 6:07 subtracts 0.25.
                If rs_p.Fields(1).Value <= time1 Then
                    Boli += (DateDiff1(DateInterval.Minute, rs_p.Fields(1).Value, time1) \ pdint) * pdint / 60
                Else
                    Boli -= ((DateDiff1(DateInterval.Minute, time1, rs_p.Fields(1).Value) + (pdint - 1)) \ pdint) * pdint / 60
                End If
            Else
                If Not (CheckPrestDo(newtime1, rs_p, dt)) Then
                    newtime1 = DateAdd(DateInterval.Minute, ((Hour(rs_p.Fields(1).Value) * 60 + Minute(rs_p.Fields(1).Value) + (pdint - 1)) \ pdint) * pdint, DateValue(rs_p.Fields(1).Value))
                End If
            End If
            If rs_p.AbsolutePosition = (count - 1) Then
                newtime2 = time2
                ' Leaving after the shift end adds the extra minutes floored to pdint; leaving
                ' early subtracts rounded up. For a 6:00–14:00 shift, the record 5:50–14:20 gives
                ' 8 + 0 + 0.25 = 8.25.
                If time2 <= rs_p.Fields(2).Value Then
                    Boli += (DateDiff1(DateInterval.Minute, time2, rs_p.Fields(2).Value) \ pdint) * pdint / 60
                Else
                    Boli -= ((DateDiff1(DateInterval.Minute, rs_p.Fields(2).Value, time2) + (pdint - 1)) \ pdint) * pdint / 60
                End If

            Else
                If Not (CheckPrestOd(newtime2, rs_p, dt)) Then
                    newtime2 = DateAdd(DateInterval.Minute, ((Hour(rs_p.Fields(2).Value) * 60 + Minute(rs_p.Fields(2).Value)) \ pdint) * pdint, DateValue(rs_p.Fields(2).Value))
                End If
            End If
            Sum = Sum + DateDiff1(DateInterval.Minute, newtime1, newtime2) / 60 + Boli
            rs_p.MoveNext()
        End While
        rs_p.Close()
        SumSmena2 = Sum
    End Function

    ''' <summary>
    ''' Returns field 3 of the first whole-day record (Smena 4) whose Type is above 1. With none, it
    ''' returns 0 and Sumarize treats the day as worked.
    ''' </summary>
    Private Function SumAllDay(ByRef rs As DAO.Recordset) As Short
        rs.FindFirst("Type > 1 AND Smena = 4")
        If Not rs.NoMatch Then
            SumAllDay = rs.Fields(3).Value
        End If
    End Function

    ''' <summary>
    ''' Adds up records of the given type that are not whole-day records, each rounded outward by
    ''' CalcHours2.
    ''' </summary>
    Private Function SumHours(ByRef rs As DAO.Recordset, ByRef iType As Short) As Decimal
        rs.FindFirst("Type = " & iType & " AND Smena <> 4")
        Do While Not rs.NoMatch
            SumHours = SumHours + CalcHours2(rs.Fields(1).Value, rs.Fields(2).Value)
            rs.FindNext("Type = " & iType & " AND Smena <> 4")
        Loop
    End Function


    ''' <summary>
    ''' The start is rounded up and the end rounded down to pdint minutes, and the DateDiff1 day
    ''' count × 24 carries records past midnight. For example, 7:53–16:07 with pdint 15 gives 16.0 −
    ''' 8.0 = 8.0. pdint must be above 0.
    ''' </summary>
    Function CalcHours1(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        Dim dt1, dt2 As Decimal
        dt1 = ((Hour(time1) * 60 + Minute(time1) + (pdint - 1)) \ pdint) * pdint / 60
        dt2 = ((Hour(time2) * 60 + Minute(time2)) \ pdint) * pdint / 60
        CalcHours1 = dt2 + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - dt1
    End Function

    ''' <summary>
    ''' The start is floored and the end rounded up to 6 minutes, so results are multiples of 0.1 h:
    ''' 8:03–9:58 gives 10.0 − 8.0 = 2.0.
    ''' </summary>
    Function CalcHours2(ByVal time1 As Date, ByVal time2 As Date) As Decimal
        Dim dt1, dt2 As Decimal
        dt1 = ((Hour(time1) * 60 + Minute(time1)) \ 6) * 6 / 60
        dt2 = ((Hour(time2) * 60 + Minute(time2) + 5) \ 6) * 6 / 60
        CalcHours2 = dt2 + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - dt1
    End Function

    ''' <summary>
    ''' This rounds the opposite way from CalcHours1, start down and end up, which widens a break
    ''' gap by the same amount the worked time was trimmed.
    ''' </summary>
    Function CalcHours3(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        Dim dt1, dt2 As Decimal
        dt1 = ((Hour(time1) * 60 + Minute(time1)) \ pdint) * pdint / 60
        dt2 = ((Hour(time2) * 60 + Minute(time2) + (pdint - 1)) \ pdint) * pdint / 60
        CalcHours3 = dt2 + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - dt1
    End Function
    Function GetDovZost(ByRef rs As DAO.Recordset) As Decimal
        Dim LockOut As DAO.Recordset = Nothing

        ' Errors are skipped statement by statement, so if a step fails the result can stay 0 and
        ' the remaining statements still run.
        On Error Resume Next

        ' This replaces the module-wide settrs and closes it below, so it must not run while
        ' Sumarize is still using settrs.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & rs.Fields(9).Value & " ORDER BY Time1,time2")
        Dim rsp1 As DAO.Recordset = datadb.OpenRecordset(CreateDovZostSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        rsp1.Filter = "PIndex = " & rs.Fields(9).Value
        ' rspAll keeps the unfiltered dynaset so it can be closed, while rsp1 becomes the filtered
        ' copy for this person.
        Dim rspAll As DAO.Recordset = rsp1
        rsp1 = rsp1.OpenRecordset

        ' Type code 7 is the same code that Sumarize counts into RiadDov.
        GetDovZost = rs.Fields(11).Value - SumarizeCerp(rsp1, LockOut, 7, 7)
        settrs.Close()
        rsp1.Close()
        rspAll.Close()

    End Function

End Module
