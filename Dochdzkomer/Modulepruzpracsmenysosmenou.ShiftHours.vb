' Computes hours between an arrival and a departure, rounding both ends to a step in minutes taken
' from field 14 of the settings recordset. Each variant turns both times into fractional hours of
' the day, adds 24 for each day DateDiff1 counts between them, and subtracts. The variants differ
' in whether times are clamped to the shift bounds t3 and t4, which way each end rounds, and
' whether a negative result becomes zero. CalcHours15 applies no rounding, and CalcHours10 and
' CalcHours10a use it to measure grace gaps against settings held in minutes.
Partial Module Modulepruzpracsmenysosmenou


    'muz preplat pred praci - aby sa na cas odchodu neprikazovali 4.5/5 hod
    Private Function CalcHours10(ByVal time1_ As Date, ByVal time2_ As Date, ByRef t3 As Date, ByRef t4 As Date, ByRef smena As Byte, ByRef nastrs As DAO.Recordset) As Decimal

        Dim x, y1, y_ As Decimal
        Dim t3n, z_ As Object, vseo As Decimal, t4_ As Date
        Dim time1, time2, x1 As Object

        time1 = time1_
        time2 = time2_
        t3n = t3
        t4_ = t4

        ' When field 66 is true, the shift start and end keep their dates but take the times of
        ' day stored in fields 63 and 64.
        If nastrs.Fields(66).Value Then t3n = DateValue(t3n) & " " & TimeValue(nastrs.Fields(63).Value)
        If nastrs.Fields(66).Value Then t4_ = CDate(DateValue(t4_) & " " & TimeValue(nastrs.Fields(64).Value))

        ' With field 46 false, an arrival earlier in the day than the shift start moves to the
        ' shift start; only times of day are compared.
        If nastrs.Fields(46).Value = False Then If TimeValue(time1) < TimeValue(t3n) Then time1 = t3n

        ' With field 46 true, an early arrival moves to the shift start only if the gap is under
        ' field 25 minutes; with 15 minutes, 7:50 against 8:00 gives 0.1667 < 0.25, so time1
        ' becomes 8:00.
        If nastrs.Fields(46).Value = True And CalcHours15(time1, t3n) < nastrs.Fields(25).Value / 60 And (TimeValue(time1) < TimeValue(t3n)) Then time1 = t3n
        ' Arrival rounds up to the next step: step 15 and 7:52 give (472 + 14) \ 15 = 32, and 32 *
        ' 15 / 60 = 8.0 hours.
        y1 = CDec(((Hour(time1) * 60 + Minute(time1) + (nastrs.Fields(14).Value - 1)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        ' A departure after the shift end but within field 58 minutes of it is pulled back to the
        ' shift end; a null field 58 gives no grace, and AndAlso skips reading field 58 when the
        ' recordset has fewer than 59 fields.
        If (nastrs.Fields.Count >= 59 And nastrs.Fields(5).Value = True) AndAlso (CalcHours15(t4_, time2) < IIf(IsDBNull(nastrs.Fields(58).Value), 0, nastrs.Fields(58).Value) / 60 And time2 > t4_) Then time2 = t4_
        If nastrs.Fields(5).Value = False Then If TimeValue(time2) > TimeValue(t4_) Then time2 = t4_
        ' Departure rounds down: 16:07 with step 15 gives 967 \ 15 = 64, and 64 * 15 / 60 = 16.0
        ' hours.
        y_ = CDec(((Hour(time2) * 60 + Minute(time2)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        ' Adding 24 per day lets a shift cross midnight: 22:00 to 06:00 the next day gives 6 + 24
        ' - 22 = 8 hours.
        vseo = y_ + DateDiff1(DateInterval.DayOfYear, CDate(time1), CDate(time2)) * 24 - y1
        ' The adjusted bounds go back to the caller only when field 66 is off, so the configured
        ' times from fields 63 and 64 never overwrite t3 and t4.
        If Not nastrs.Fields(66).Value Then
            t3 = t3n
            t4 = t4_
        End If
        CalcHours10 = CDec(vseo)

    End Function

    'muz preplat pred praci - aby sa na cas odchodu neprikazovali 4.5/5 hod
    Private Function CalcHours10a(ByVal time1_ As Date, ByVal time2_ As Date, ByRef t3 As Date, ByRef t4 As Date, ByRef smena As Byte, ByRef nastrs As DAO.Recordset) As Decimal

        Dim x, y1, y_ As Decimal
        Dim t3n, z_ As Object, vseo As Decimal, t4_ As Date
        Dim time1, time2, x1 As Object

        time1 = time1_
        time2 = time2_
        t3n = t3
        t4_ = t4

        ' Unlike CalcHours10, the arrival is never clamped to the shift start; only the rounding
        ' applies.
        y1 = CDec(((Hour(time1) * 60 + Minute(time1) + (nastrs.Fields(14).Value - 1)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        If (nastrs.Fields.Count >= 59 And nastrs.Fields(5).Value = True) AndAlso (CalcHours15(t4_, time2) < IIf(IsDBNull(nastrs.Fields(58).Value), 0, nastrs.Fields(58).Value) / 60 And time2 > t4_) Then time2 = t4_
        y_ = CDec(((Hour(time2) * 60 + Minute(time2)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        vseo = y_ + DateDiff1(DateInterval.DayOfYear, CDate(time1), CDate(time2)) * 24 - y1
        CalcHours10a = CDec(vseo)

    End Function

    Private Function CalcHours11(ByVal time1 As Date, ByVal time2 As Date, ByRef t3 As Date, ByRef t4 As Date, ByRef smena As Byte, ByRef nastrs As DAO.Recordset) As Decimal

        Dim x, y1, y_ As Decimal
        Dim t3n, t4n, z_ As Object, vseo As Decimal

        ' Clamping here compares full date values rather than times of day and does not consult
        ' fields 46 or 5.
        If time1 < t3 Then time1 = t3

        y1 = ((Hour(time1) * 60 + Minute(time1) + (nastrs.Fields(14).Value - 1)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60

        If time2 > t4 Then time2 = t4

        y_ = CDec(((Hour(time2) * 60 + Minute(time2)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        vseo = y_ + DateDiff1(DateInterval.DayOfYear, CDate(time1), CDate(time2)) * 24 - y1
        CalcHours11 = CDec(vseo)

    End Function

    ''' <summary>
    ''' Rounds arrival up and departure down with no clamping to any shift bounds.
    ''' </summary>
    Private Function CalcHours12(ByVal time1 As Date, ByVal time2 As Date, ByRef nastrs As DAO.Recordset) As Decimal

        Dim x, y1, y_ As Decimal
        Dim t3n, t4n, z_ As Object, vseo As Decimal

        y1 = CDec(((Hour(time1) * 60 + Minute(time1) + (nastrs.Fields(14).Value - 1)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)
        y_ = CDec(((Hour(time2) * 60 + Minute(time2)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)
        vseo = y_ + DateDiff1(DateInterval.DayOfYear, CDate(time1), CDate(time2)) * 24 - y1
        CalcHours12 = CDec(vseo)

    End Function

    Public Function CalcHours13(ByVal time1 As Date, ByVal time2 As Date, ByRef t3 As Date, ByRef t4 As Date, ByRef smena As Byte, ByRef nastrs As DAO.Recordset) As Decimal

        Dim x, y1, y_ As Decimal
        Dim t3n, t4n, z_ As Object, vseo As Decimal

        If nastrs.Fields(46).Value = False Then If time1 < t3 Then time1 = t3
        ' Arrival rounds down here, and departure rounds up below, the reverse of CalcHours10, so
        ' partial steps at both ends are counted.
        y1 = CDec(((Hour(time1) * 60 + Minute(time1)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        If nastrs.Fields(5).Value = False Then If time2 > t4 Then time2 = t4
        y_ = CDec(((Hour(time2) * 60 + Minute(time2) + (nastrs.Fields(14).Value - 1)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        vseo = y_ + DateDiff1(DateInterval.DayOfYear, CDate(time1), CDate(time2)) * 24 - y1
        ' A departure before the arrival would give a negative total, so the result is floored at
        ' zero.
        If vseo < 0 Then vseo = 0
        CalcHours13 = CDec(vseo)

    End Function

    Private Function CalcHours14(ByVal time1 As Date, ByVal time2 As Date, ByRef t3 As Date, ByRef t4 As Date, ByRef smena As Byte, ByRef nastrs As DAO.Recordset) As Decimal

        Dim x, y1, y_ As Decimal
        Dim t3n, t4n, z_ As Object, vseo As Decimal

        If time1 < t3 Then time1 = t3
        y1 = CDec(((Hour(time1) * 60 + Minute(time1)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        If nastrs.Fields(5).Value = False Then If time2 > t4 Then time2 = t4
        y_ = CDec(((Hour(time2) * 60 + Minute(time2)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)

        ' When VP22 is below field 59, half an hour is taken off the total before the zero floor.
        If VP22 >= nastrs.Fields(59).Value Then
            vseo = y_ + DateDiff1(DateInterval.DayOfYear, CDate(time1), CDate(time2)) * 24 - y1
        Else
            vseo = y_ + DateDiff1(DateInterval.DayOfYear, CDate(time1), CDate(time2)) * 24 - y1 - 0.5
        End If
        If vseo < 0 Then vseo = 0
        CalcHours14 = CDec(vseo)

    End Function

    'hodiny sa robia presne podla zaciatku prace a konca prace ~ ako v starej verzii
    Public Function CalcHours15(ByVal time1 As Date, ByVal time2 As Date) As Decimal

        Dim x, y1, y_ As Decimal
        Dim t3n, t4n, z_ As Object, vseo As Decimal

        ' A step of one minute means no rounding; seconds are dropped by Hour and Minute.
        y1 = ((Hour(time1) * 60 + Minute(time1)) \ 1) * 1 / 60
        y_ = ((Hour(time2) * 60 + Minute(time2)) \ 1) * 1 / 60
        vseo = y_ + DateDiff1(DateInterval.DayOfYear, CDate(time1), CDate(time2)) * 24 - y1
        If vseo < 0 Then vseo = 0
        CalcHours15 = CDec(vseo)

    End Function

End Module
