' Totals one person's attendance records over the range FirstSumDay to LastSumDay into a
' TSumarize. Sumarize walks the range day by day, takes that day's rows from dochpecrs, and reads
' that day's settings row from the shared settrs recordset. It then either counts the day's
' all-day code or adds up three shift totals, breaks, overtime, weekend hours and partial-day
' absences. The helpers SumSmena, SumSmena2, SumHours and the CalcHours functions turn time pairs
' into hours rounded to minute grids. SumSmena2, CheckPrestOd and CheckPrestDo read settrs
' directly, so they rely on GetProperty2 having positioned it for the current day. GetDovZost
' reopens settrs for itself and closes it again.
Partial Module Modulepruzpracsmenysosmenou
    Private Function Sumarize() As TSumarize
        Dim Sum As New TSumarize
        ' With no attendance rows, the empty Sum is returned before settrs is opened, so the jump
        ' also skips settrs.Close.
        If dochpecrs.EOF Then GoTo labelout
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim i As Short
        Dim d As Date
        Dim d2 As Short
        Dim s1 As Decimal
        Dim s2 As Decimal
        Dim s3 As Decimal
        Dim iFtyp As Decimal
        Dim iFsmena As Decimal
        Dim iFrd As Decimal
        Dim iFneml As Decimal
        Dim iFos As Decimal
        Dim iFnv As Decimal
        Dim iFadk As Decimal
        Dim iFpov As Decimal
        Dim iFcesta As Decimal
        Dim iFsob As Decimal
        Dim iFned As Decimal
        Dim pdint As Short
        Dim bIsDovZost As Boolean
        Dim od As Decimal
        Dim iDovZostav As Decimal
        Dim bTyzvAkt As Boolean
        Dim bvp As Boolean
        For i = 0 To DateDiff1(DateInterval.DayOfYear, FirstSumDay, LastSumDay)
            d = DateAdd(DateInterval.DayOfYear, i, FirstSumDay)
            ' The filter only affects the recordset opened from dochpecrs, so it is cleared right
            ' away to leave dochpecrs unfiltered for the next day.
            dochpecrs.Filter = "DateValue(Time1) = DateValue('" & d & "')"
            Dim locpecrs As DAO.Recordset = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            dochpecrs.Filter = ""
            ' Every settings field read below, and the ones SumSmena2 and the break checks read,
            ' come from the row GetProperty2 leaves current for day d.
            GetProperty2(settrs, SelectedIndex, d, True)
            od = CType(settrs.Fields(2).Value, Decimal)
            iDovZostav = CType(settrs.Fields(3).Value, Decimal)
            bTyzvAkt = CType(settrs.Fields(4).Value, Boolean)
            bIsDovZost = CType(settrs.Fields(5).Value, Boolean)
            bvp = CType(settrs.Fields(6).Value, Boolean)
            pdint = CType(settrs.Fields(14).Value, Short)
            d2 = SumAllDay(locpecrs)
            ' A value above 1 means a Smena 4 all-day row exists, and its code decides what the
            ' day counts as. Codes not listed add nothing, and shift hours are then not computed
            ' for that day.
            Select Case d2
                Case Is > 1
                    Select Case d2
                        Case 7
                            Sum.RiadDov += 1
                        Case 19
                            Sum.Nemoc += 1
                        Case 17
                            Sum.Oset += 1
                        Case 5
                            ' These codes count the day as od hours rather than as one day. Code 9
                            ' counts a day and also adds od hours to iFadk, which ends up in
                            ' Sum.Sum.
                            Sum.NV_Hours += od
                        Case 13
                            Sum.NVO_Hours += od
                        Case 15
                            Sum.NVN_Hours += od
                        Case 9
                            Sum.SluzCesta += 1
                            iFadk += od
                        Case 3
                            Sum.ON_Hours += od
                        Case 21
                            Sum.Sviatok += 1
                    End Select
                Case Else
                    ' ts1 is reused as the ByRef shift number and type code for each helper call
                    ' below.
                    Dim ts1 As Short = 1
                    If bvp Then
                        s1 = SumSmena(locpecrs, ts1, pdint)
                    Else
                        s1 = SumSmena2(locpecrs, ts1, d)
                    End If
                    ts1 = 2
                    If bvp Then
                        s2 = SumSmena(locpecrs, ts1, pdint)
                    Else
                        s2 = SumSmena2(locpecrs, ts1, d)
                    End If
                    ts1 = 3
                    If bvp Then
                        s3 = SumSmena(locpecrs, ts1, pdint)
                    Else
                        s3 = SumSmena2(locpecrs, ts1, d)
                    End If
                    ts1 = 7
                    iFrd = SumHours(locpecrs, ts1)
                    ts1 = 19
                    iFneml = SumHours(locpecrs, ts1)
                    ts1 = 17
                    iFos = SumHours(locpecrs, ts1)
                    ts1 = 5
                    iFnv = SumHours(locpecrs, ts1)
                    ts1 = 13
                    iFpov = SumHours(locpecrs, ts1)
                    ts1 = 15
                    iFcesta = SumHours(locpecrs, ts1)
                    ts1 = 9
                    iFsob = SumHours(locpecrs, ts1)
                    ts1 = 3
                    iFned = SumHours(locpecrs, ts1)

                    ' Weekend totals are reset each day, so they only ever hold the current day's
                    ' hours.
                    iFtyp = 0
                    iFsmena = 0
                    Dim lprestu As Decimal
                    Dim lprestz As Decimal
                    Dim lprestn As Decimal
                    If bvp Then
                        lprestu = SumPrest(locpecrs, 1, pdint)
                    Else
                        lprestu = SumPrest2(locpecrs, 1, d)
                    End If
                    If bvp Then
                        lprestz = SumPrest(locpecrs, 2, pdint)
                    Else
                        lprestz = SumPrest2(locpecrs, 2, d)
                    End If
                    If bvp Then
                        lprestn = SumPrest(locpecrs, 3, pdint)
                    Else
                        lprestn = SumPrest2(locpecrs, 3, d)
                    End If
                    ' Each shift's break time is capped at iDovZostav before it is added. For
                    ' example, a break of 0.5 with a cap of 0.25 adds 0.25.
                    s1 += IIf(lprestu > iDovZostav, iDovZostav, lprestu)
                    s2 += IIf(lprestz > iDovZostav, iDovZostav, lprestz)
                    s3 += IIf(lprestn > iDovZostav, iDovZostav, lprestn)

                    ' With a Monday-based week, 6 is Saturday and 7 is Sunday, so all of a weekend
                    ' day's shift hours also go into iFtyp or iFsmena.
                    If Weekday(d, FirstDayOfWeek.Monday) = 6 Then
                        iFtyp = iFtyp + s1 + s2 + s3
                    End If
                    If Weekday(d, FirstDayOfWeek.Monday) = 7 Then
                        iFsmena = iFsmena + s1 + s2 + s3
                    End If

                    If bIsDovZost Then
                        ' Excess over od counts as overtime on weekdays, or on any day when
                        ' bTyzvAkt is set. Otherwise all weekend hours become overtime in the next
                        ' line, and the shift totals keep their uncapped values.
                        If bTyzvAkt Or Weekday(d, FirstDayOfWeek.Monday) <= 5 Then
                            If s1 > od Then Sum.Nadcas += s1 - od
                            If s2 > od Then Sum.Nadcas += s2 - od
                            If s3 > od Then Sum.Nadcas += s3 - od
                        End If
                        If Not bTyzvAkt Then Sum.Nadcas = Sum.Nadcas + iFtyp + iFsmena
                    Else
                        ' Without bIsDovZost there is no overtime: weekend hours are dropped
                        ' unless bTyzvAkt is set, and each shift is capped at od.
                        If Not bTyzvAkt Then
                            iFtyp = 0
                            iFsmena = 0
                        End If
                        If s1 > od Then s1 = od
                        If s2 > od Then s2 = od
                        If s3 > od Then s3 = od
                    End If

                    Sum.Sobota += iFtyp
                    Sum.Nedela += iFsmena
                    Sum.smena1 += s1
                    Sum.Smena2 += s2
                    Sum.Smena3 += s3

                    ' Partial absences turn into fractions of a day, so od must be nonzero,
                    ' because Decimal division by zero throws. For example, 4 hours with od = 8
                    ' adds 0.5 day.
                    Sum.RiadDov += iFrd / od
                    Sum.Nemoc += iFneml / od
                    Sum.Oset += iFos / od
                    Sum.NV_Hours += iFnv
                    Sum.NVO_Hours += iFpov
                    Sum.NVN_Hours += iFcesta
                    Sum.SluzCesta += iFsob / od
                    iFadk += iFsob
                    Sum.ON_Hours += iFned
            End Select
            locpecrs.Close()
        Next
        ' The grand total is the three shift sums plus the business-trip hours gathered in iFadk.
        Sum.Sum = Sum.smena1 + Sum.Smena2 + Sum.Smena3 + iFadk

        ' Fractional day counts are turned back into hours using the settings valid today, not the
        ' settings of the day they came from.
        GetProperty2(settrs, SelectedIndex, Now, True)
        od = CType(settrs.Fields(2).Value, Decimal)
        pdint = CType(settrs.Fields(14).Value, Short)
        ' The fraction times od is floored to a multiple of pdint minutes. For example, 0.3 day ×
        ' 7.5 gives 2.25 h = 135 min, and with pdint 10 that becomes 130 min ≈ 2.1667 h.
        If Sum.RiadDov - Fix(Sum.RiadDov) > 0 Then
            Sum.RD_Hours = od * (Sum.RiadDov - Fix(Sum.RiadDov))
            Sum.RD_Hours = CType(((Fix(Sum.RD_Hours * 60) \ pdint) * pdint) / 60, Decimal)
        End If
        If Sum.Nemoc - Fix(Sum.Nemoc) > 0 Then
            Sum.N_Hours = od * (Sum.Nemoc - Fix(Sum.Nemoc))
            Sum.N_Hours = CType(((Fix(Sum.N_Hours * 60) \ pdint) * pdint) / 60, Decimal)
        End If
        If Sum.Oset - Fix(Sum.Oset) > 0 Then
            Sum.O_Hours = od * (Sum.Oset - Fix(Sum.Oset))
            Sum.O_Hours = CType(((Fix(Sum.O_Hours * 60) \ pdint) * pdint) / 60, Decimal)
        End If
        If Sum.SluzCesta - Fix(Sum.SluzCesta) > 0 Then
            Sum.SC_Hours = od * (Sum.SluzCesta - Fix(Sum.SluzCesta))
            Sum.SC_Hours = CType(((Fix(Sum.SC_Hours * 60) \ pdint) * pdint) / 60, Decimal)
        End If
        settrs.Close()
labelout:
        Return Sum
    End Function
    Private Function SumarizeCerp(ByRef rs As DAO.Recordset, ByRef TypSmeny As Short) As Decimal
        Dim d As Decimal
        d = 0
        ' On an empty recordset this returns the function's default value of 0.
        If rs.EOF Then Return SumarizeCerp
        ' Codes above 25 sum field 13+TypSmeny over rows whose field 10 is 1. Code 12 sums field
        ' 26 over all rows. Any other code sums field 14+TypSmeny over the rows of shift TypSmeny.
        If TypSmeny > 25 Then
            rs.MoveFirst()
            Do While Not rs.EOF
                If rs.Fields(10).Value = 1 Then d += rs.Fields(13 + TypSmeny).Value
                rs.MoveNext()
            Loop
            Return d
        End If
        If TypSmeny = 12 Then
            rs.MoveFirst()
            Do While Not rs.EOF
                d += rs.Fields(14 + TypSmeny).Value
                rs.MoveNext()
            Loop
        Else
            rs.FindFirst("Smena = " & TypSmeny)
            Do While Not rs.NoMatch
                d += rs.Fields(14 + TypSmeny).Value
                rs.FindNext("Smena = " & TypSmeny)
            Loop
        End If
        Return d

    End Function
    Private Function SumSmena(ByRef rs As DAO.Recordset, ByRef smena As Short, ByRef pdint As Short) As Decimal
        ' Each Type 1 row of the shift is measured on its own by CalcHours1, so rounding is
        ' applied per row.
        rs.FindFirst("Type = 1 AND Smena = " & smena)
        Dim d As Decimal
        Do While Not rs.NoMatch
            d += CalcHours1(CType(rs.Fields(1).Value, Date), CType(rs.Fields(2).Value, Date), pdint)
            rs.FindNext("Type = 1 AND Smena = " & smena)
        Loop
        Return d
    End Function
    Private Function CheckPrestOd(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        Dim prestod As Short
        Dim dt1 As Date
        Dim dt2 As Date

        For prestod = 0 To 2
            ' Break windows come from settrs fields 15–17 (start) and 18–20 (end) as offsets from
            ' dt. An end earlier than the start means the break crosses midnight, and zero-length
            ' windows are skipped.
            dt1 = dt + settrs.Fields(15 + prestod).Value
            dt2 = dt + settrs.Fields(18 + prestod).Value
            If dt2 < dt1 Then dt2 = DateAdd(DateInterval.DayOfYear, 1, dt2)
            If dt1 <> dt2 Then
                ' A segment ending inside a break is counted only up to the break start, and the
                ' first matching window wins.
                If rs.Fields(2).Value >= dt1 And rs.Fields(2).Value <= dt2 Then
                    Out = dt1
                    Return True
                End If
            End If
        Next
        Return False
    End Function
    Private Function CheckPrestDo(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        Dim prestod As Short
        Dim dt1 As Date
        Dim dt2 As Date

        For prestod = 0 To 2
            dt1 = dt + settrs.Fields(15 + prestod).Value
            dt2 = dt + settrs.Fields(18 + prestod).Value
            If dt2 < dt1 Then dt2 = DateAdd(DateInterval.DayOfYear, 1, dt2)
            If dt1 <> dt2 Then
                ' A segment starting inside a break is counted from the break end instead.
                If rs.Fields(1).Value >= dt1 And rs.Fields(1).Value <= dt2 Then
                    Out = dt2
                    Return True
                End If
            End If
        Next
        Return False
    End Function
    Private Function SumSmena2(ByRef rs As DAO.Recordset, ByRef smena As Short, ByVal dt As Date) As Decimal
        Dim count As Short
        Dim d As Decimal
        Dim dt1 As Date
        Dim dt2 As Date
        Dim DovZost As Decimal
        Dim dtsp1 As Date
        Dim dtsp2 As Date

        rs.Filter = "Type = 1 AND Smena = " & smena
        ' Rows are copied into a filtered snapshot so that AbsolutePosition and RecordCount apply
        ' to this shift only.
        Dim newrs As DAO.Recordset = rs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        rs.Filter = ""
        If newrs.EOF Then newrs.Close() : Return SumSmena2
        ' A DAO snapshot's RecordCount is only complete after MoveLast, and the last-row test
        ' below needs the full count.
        newrs.MoveLast()
        count = CShort(newrs.RecordCount)
        newrs.MoveFirst()
        '////////////////////POKIAL ZAČIATOK SMENY
        dtsp1 = CType(dt + settrs.Fields(7 + smena).Value, Date)
        ' The scheduled shift window comes from fields 8–10 (start) and 11–13 (end) for shifts
        ' 1–3. The end moves to the next day for a shift that crosses midnight.
        dtsp2 = CType(dt + settrs.Fields(10 + smena).Value, Date)
        If dtsp2 < dtsp1 Then dtsp2 = DateAdd(DateInterval.DayOfYear, 1, dtsp2)
        DovZost = CDec(settrs.Fields(14).Value)
        Do While Not newrs.EOF
            Dim iFrd As Decimal = 0
            ' The first row is measured from the scheduled start. Arriving early adds the early
            ' minutes floored to DovZost, and arriving late subtracts the late minutes rounded up.
            ' For example, 06:07 against 06:00 with DovZost 15 subtracts 15 minutes, or 0.25 h.
            If newrs.AbsolutePosition = 0 Then
                dt1 = dtsp1
                If newrs.Fields(1).Value <= dtsp1 Then
                    iFrd += (DateDiff1(DateInterval.Minute, CType(newrs.Fields(1).Value, Date), dtsp1) \ CLng(DovZost)) * DovZost / 60
                Else
                    iFrd -= ((CLng(DateDiff1(DateInterval.Minute, dtsp1, CType(newrs.Fields(1).Value, Date)) + (DovZost - 1)) \ CLng(DovZost)) * DovZost) / 60
                End If
            Else
                ' Later rows start at the break end if they begin inside a break. Otherwise they
                ' start at their own start time rounded up to the DovZost grid on that calendar
                ' day.
                If Not CheckPrestDo(dt1, newrs, dt) Then dt1 = DateAdd(DateInterval.Minute, ((Hour(CType(newrs.Fields(1).Value, Date)) * 60 + Minute(CType(newrs.Fields(1).Value, Date)) + (DovZost - 1)) \ CLng(DovZost)) * DovZost, DateValue(newrs.Fields(1).Value))
            End If
            ' The last row ends at the scheduled end, with overtime floored and early leaving
            ' rounded up. For example, shift 06:00–14:00 worked 05:50–14:20 with DovZost 15 gives
            ' 8 + 0 + 0.25 = 8.25 h.
            If newrs.AbsolutePosition = count - 1 Then
                dt2 = dtsp2
                If dtsp2 <= newrs.Fields(2).Value Then
                    iFrd += (DateDiff1(DateInterval.Minute, dtsp2, CType(newrs.Fields(2).Value, Date)) \ CLng(DovZost)) * DovZost / 60
                Else
                    iFrd -= ((CLng(DateDiff1(DateInterval.Minute, CType(newrs.Fields(2).Value, Date), dtsp2) + (DovZost - 1)) \ CLng(DovZost)) * DovZost) / 60
                End If
            Else
                ' Earlier rows end at the break start if they end inside a break. Otherwise they
                ' end at their own end time rounded down to the grid.
                If Not CheckPrestOd(dt2, newrs, dt) Then dt2 = DateAdd(DateInterval.Minute, ((Hour(CType(newrs.Fields(2).Value, Date)) * 60 + Minute(CType(newrs.Fields(2).Value, Date))) \ CLng(DovZost)) * DovZost, DateValue(newrs.Fields(2).Value))
            End If
            d = d + DateDiff1(DateInterval.Minute, dt1, dt2) / 60 + iFrd
            newrs.MoveNext()
        Loop
        newrs.Close()

        Return d
    End Function
    Private Function SumAllDay(ByRef rs As DAO.Recordset) As Short
        ' Only the first Smena 4 row is used, and its fourth field is returned as the day's code.
        ' With no such row the result is 0.
        rs.FindFirst("Type > 1 AND Smena = 4")
        If Not rs.NoMatch Then Return CType(rs.Fields(3).Value, Short)
        Return 0
    End Function
    Private Function SumHours(ByRef rs As DAO.Recordset, ByRef iType As Short) As Decimal
        Dim d As Decimal
        ' Smena 4 rows are skipped because Sumarize handles them as whole days through SumAllDay.
        rs.FindFirst("Type = " & iType & " AND Smena <> 4")
        Do While Not rs.NoMatch
            d += CalcHours2(CType(rs.Fields(1).Value, Date), CType(rs.Fields(2).Value, Date))
            rs.FindNext("Type = " & iType & " AND Smena <> 4")
        Loop
        Return d
    End Function
    Private Function CalcHours1(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        ' The start rounds up and the end rounds down to pdint minutes, and 24 hours are added per
        ' day between the two dates. For example, 07:03–15:29 with pdint 15 gives 7.25 to 15.25,
        ' which is 8.0 h.
        Dim dt1 As Decimal = ((((Hour(time1) * 60 + Minute(time1)) + (pdint - 1)) \ pdint) * pdint) / 60
        Dim dt2 As Decimal = (((Hour(time2) * 60 + Minute(time2)) \ pdint) * pdint) / 60
        Return dt2 + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - dt1
    End Function
    Private Function CalcHours2(ByVal time1 As Date, ByVal time2 As Date) As Decimal
        ' The start floors and the end rounds up to 6 minutes. For example, 08:04–12:01 gives 8.0
        ' to 12.1, which is 4.1 h.
        Dim dt1 As Decimal = (((Hour(time1) * 60 + Minute(time1)) \ 6) * 6) / 60
        Dim dt2 As Decimal = ((Hour(time2) * 60 + Minute(time2) + 5) \ 6) * 6 / 60
        Return dt2 + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - dt1
    End Function
    Private Function CalcHours3(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        ' This mirrors CalcHours1 with the opposite rounding: the start floors and the end rounds
        ' up to pdint minutes.
        Dim dt1 As Decimal = (((Hour(time1) * 60 + Minute(time1)) \ pdint) * pdint) / 60
        Dim dt2 As Decimal = ((Hour(time2) * 60 + Minute(time2) + (pdint - 1)) \ pdint) * pdint / 60
        Return dt2 + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - dt1
    End Function
    Private Function GetDovZost(ByRef rs As DAO.Recordset) As Decimal
        ' Any failing step is silently skipped, so the result may stay 0.
        On Error Resume Next
        ' This replaces the shared settrs and closes it at the end, so a caller relying on settrs'
        ' position must reopen it afterwards.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & rs.Fields(9).Value & " ORDER BY Time1,time2")
        Dim newrs As DAO.Recordset = datadb.OpenRecordset(CreateDovZostSQL)
        newrs.Filter = "PIndex = " & rs.Fields(9).Value
        ' The unfiltered recordset is kept so it can be closed after newrs is reopened with the
        ' PIndex filter applied.
        Dim firstrs As DAO.Recordset = newrs
        newrs = newrs.OpenRecordset
        ' The result is field 11 of rs minus the sum of field 15 over this person's Smena 1 rows.
        GetDovZost = CDec(rs.Fields(11).Value) - SumarizeCerp(newrs, 1I)
        newrs.Close()
        firstrs.Close()
        settrs.Close()

    End Function

End Module
