' Processes one time-clock stamp against the stamp just before it on the same day, folding that
' earlier row's stored values into the module's running VP totals. pruzpractyzdenPrestToltPec
' reads the earlier row from the Peciatky table. When that row is of type 11, it adjusts VP22 and
' VP23 using break times and a rounding step from the settings recordset. It then adds or copies
' the row's fields into the totals and writes several fields back. A once-per-row deduction of
' setting 60 is made when VP22 reaches setting 59 and is recorded in field 37 of both rows, and
' any error jumps to a handler that closes the row and applies that deduction if it has not run
' yet.
Partial Module Modulepruzpractyzden
    ''' <summary>
    ''' Written only by the error handler of pruzpractyzdenPrestToltPec; a run that ends normally
    ''' leaves it unchanged.
    ''' </summary>
    Private nerob_sa As Boolean
    ''' <summary>
    ''' rs is the current stamp and nastrs the settings row. rs field 4 is an offset that picks
    ''' which of several per-shift time columns in nastrs apply, e.g. offset 2 reads settings 12, 16
    ''' and 19 instead of 10, 14 and 17.
    ''' </summary>
    Sub pruzpractyzdenPrestToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        Dim minut As Short, hodins As Single, hodins2 As Single
        Dim hodins3 As Single, hodins4 As Object
        Dim hodins8 As Object
        Dim hodine As Decimal, hodine2 As Decimal, hodine3 As Decimal, hodine4 As Decimal, hodine5 As Decimal
        Dim rs2 As DAO.Recordset
        Dim perexc As Object
        Dim pTime1 As Decimal
        Dim pTimer As Decimal
        Dim CasPoz As Date
        Dim CasPred As Date, CasPoD As Date
        Dim hodist As Single
        Dim odpocitane As Boolean, VP22znizene As Boolean
        ' Both values join the date of the current stamp with a time-of-day setting. Outside the
        ' type-11 branch below they are not read again.
        CasPoD = CDate(FormatDateTime(CDate(rs.Fields(1).Value), vbLongDate) & " " & nastrs.Fields(17 + rs.Fields(4).Value).Value)
        CasPoz = CDate(FormatDateTime(CDate(rs.Fields(1).Value), vbLongDate) & " " & nastrs.Fields(10 + rs.Fields(4).Value).Value)
        On Error GoTo prestky
        Dim rs1 As DAO.Recordset
        ' Rows are sorted by Time1 so that MoveLast reaches the latest stamp of that day. If no
        ' row matches, MoveLast raises a DAO error and control jumps to prestky.
        rs1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & CStr(ToltPIndex) & " AND DateValue(Date) = DateValue('" & PecDat & "')AND Type < 3 ORDER BY Time1")
        rs1.MoveLast()
        ' If the latest row is the current stamp itself (same field 1), step back one so rs1 is
        ' the stamp before it.
        If rs1.Fields(1).Value = rs.Fields(1).Value And Not rs1.BOF Then rs1.MovePrevious()
        hodine = 0 : hodine2 = 0 : hodine3 = 0 : hodine4 = 0 : hodine5 = 0
        ' Only a type-11 earlier row gets the break adjustments and the hodine bonuses; for other
        ' types every hodine value stays 0 in the sums below.
        If rs1.Fields(5).Value = 11 Then
            minut = DateDiff1(DateInterval.Minute, CDate(rs1.Fields(2).Value), rs.Fields(1).Value)
            ' Setting 3 is read as hours, since it is multiplied by 60 to give minutes. Setting 14
            ' is the rounding step in minutes.
            If minut > nastrs.Fields(3).Value Then
                minut = minut - (nastrs.Fields(3).Value * 60)
                ' Rounds the remaining minutes up to the next whole step and converts them to
                ' whole hours by integer division.
                minut = (((minut \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value) \ 60
                hodins4 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                hodins = Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)
                If (hodins4 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = hodins4 Then
                    hodins4 = hodins4 \ nastrs.Fields(14).Value
                Else
                    hodins4 = (hodins4 \ nastrs.Fields(14).Value) + 1
                End If
                hodins = hodins \ nastrs.Fields(14).Value
                ' Gives the allowance in steps minus the steps between the earlier and current
                ' stamps. Example: step 15, allowance 0.5 h (2 steps), earlier 12:00 (48), current
                ' 12:10 (730 min, ceiling 49) gives 2 - 49 + 48 = 1, so 0.25 h is taken off VP23
                ' and VP22.
                hodins4 = (((nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value) - hodins4) + hodins
                If hodins4 > 0 Then
                VP23 = VP23 - ((hodins4 * nastrs.Fields(14).Value) / 60)
                VP22 = VP22 - ((hodins4 * nastrs.Fields(14).Value) / 60)
                End If
            End If
            ' perexc is the setting time at 14 plus the offset, and CasPred the one at 17 plus the
            ' offset. The four cases below place the two stamps relative to these times.
            perexc = nastrs.Fields(14 + rs.Fields(4).Value).Value
            CasPred = nastrs.Fields(17 + rs.Fields(4).Value).Value
            ' From here CasPoD and CasPoz hold only the time of day of the previous and current
            ' stamps, replacing the values built above. The comparisons below use these.
            CasPoD = TimeValue(rs1.Fields(2).Value)
            CasPoz = TimeValue(rs.Fields(1).Value)
            ' Case: perexc falls between the earlier and current stamps and the return is before
            ' CasPred.
            If perexc > CasPoD And perexc < CasPoz And CasPoz < CasPred Then
                hodins4 = Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)
                hodins = Hour(perexc) * 60 + Minute(perexc)
                hodins2 = Hour(CasPoz) * 60 + Minute(CasPoz)
                If (hodins \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = hodins Then
                    hodins = hodins \ nastrs.Fields(14).Value
                Else
                    hodins = (hodins \ nastrs.Fields(14).Value) + 1
                End If
                hodins4 = hodins4 \ nastrs.Fields(14).Value
                If (hodins2 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = hodins2 Then
                    hodins2 = hodins2 \ nastrs.Fields(14).Value
                Else
                    hodins2 = (hodins2 \ nastrs.Fields(14).Value) + 1
                End If
                hodins8 = hodins2
                hodins2 = hodins4
                ' Leaves ceil(perexc) - floor(earlier). The deduction then reduces to
                ' (ceil(perexc) + allowance - ceil(current)) steps. Example: step 15, allowance 2,
                ' earlier 11:50 (47), perexc 12:00 (48), current 12:10 (49) gives (48 + 2 - 49) *
                ' 15 / 60 = 0.25 h.
                hodins4 = (-hodins4) + hodins
                If hodins4 > 0 Then
                    VP23 = VP23 - ((((hodins4 + hodins2) + ((nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value)) - hodins8) * nastrs.Fields(14).Value) / 60
                    VP22 = VP22 - ((((hodins4 + hodins2) + ((nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value)) - hodins8) * nastrs.Fields(14).Value) / 60
                End If
            End If
            ' Case: the earlier stamp lies after perexc but before CasPred, and the current stamp
            ' is later than the earlier one.
            If perexc < CasPoD And CasPoD < CasPred And CasPoz > CasPoD Then
                hodins4 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                hodins = Hour(CasPred) * 60 + Minute(CasPred)
                hodins2 = Hour(CasPoD) * 60 + Minute(CasPoD)
                If (hodins4 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = hodins4 Then
                    hodins4 = hodins4 \ nastrs.Fields(14).Value
                Else
                    hodins4 = (hodins4 \ nastrs.Fields(14).Value) + 1
                End If
                hodins = hodins \ nastrs.Fields(14).Value
                If (hodins2 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = hodins2 Then
                    hodins2 = hodins2 \ nastrs.Fields(14).Value
                Else
                    hodins2 = (hodins2 \ nastrs.Fields(14).Value) + 1
                End If
                hodins8 = hodins2
                hodins2 = hodins4
                ' Positive only when the rounded-up return is past the floored CasPred step. The
                ' deduction then reduces to (allowance + ceil(earlier) - floor(CasPred) - 1)
                ' steps. Example: step 15, allowance 2, earlier 12:50 (52), CasPred 13:00 (52),
                ' current 13:10 (53) gives 1 step, 0.25 h.
                hodins4 = hodins4 - hodins
                If hodins4 > 0 Then
                    VP23 = VP23 - (((((hodins4 - 1) - hodins2) + ((nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value)) + hodins8) * nastrs.Fields(14).Value) / 60
                    VP22 = VP22 - (((((hodins4 - 1) - hodins2) + ((nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value)) + hodins8) * nastrs.Fields(14).Value) / 60
                End If
            End If
            ' Case: both stamps lie after CasPred, so the whole allowance in setting 3 is taken
            ' off. A matching row spanning CasPred to the current time, if any, gets the rounded
            ' hours written.
            If CasPoz > CasPred And CasPoD > CasPred Then
                rs2 = datadb.OpenRecordset("Select * from Peciatky where datevalue(time1)=datevalue('" & rs1.Fields(1).Value & "') and timevalue(time1)=timevalue('" & CasPred & "') and datevalue(time2)=datevalue('" & rs.Fields(1).Value & "') and timevalue(time2)=timevalue('" & CasPoz & "') and pindex=" & rs.Fields(0).Value)
                VP23 = VP23 - nastrs.Fields(3).Value
                VP22 = VP22 - nastrs.Fields(3).Value
                If Not rs2.EOF Then
                    rs2.MoveFirst()
                    rs2.Edit()
                    hodins4 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                    hodins = Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)
                    If (hodins4 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = hodins4 Then
                        hodins4 = hodins4 \ nastrs.Fields(14).Value
                    Else
                        hodins4 = (hodins4 \ nastrs.Fields(14).Value) + 1
                    End If
                    hodins = hodins \ nastrs.Fields(14).Value
                    ' Hours from the floored earlier stamp to the ceiled current stamp. Example:
                    ' step 15, 13:05 (floor 52) to 13:40 (ceiling 55) gives 3 steps = 0.75 h.
                    hodins4 = ((hodins4 - hodins) * nastrs.Fields(14).Value) / 60
                    hodins3 = DateDiff1(DateInterval.Minute, CDate(rs1.Fields(2).Value), rs.Fields(1).Value)
                    hodins3 = hodins3 \ nastrs.Fields(14).Value
                    hodins3 = hodins3 + 1
                    hodins3 = (hodins3 * nastrs.Fields(14).Value) / 60
                    ' The target column is 7 plus that row's own field 4 offset, so the value
                    ' lands in the column for its shift.
                    rs2.Fields(7 + rs2.Fields(4).Value).Value = hodins4
                    rs2.Update(1)
                    posledna_zmena()
                End If
                rs2.Close()
            End If
            ' Case: both stamps lie before perexc. This mirrors the previous case, looking up a
            ' row that spans from the earlier stamp to perexc.
            If CasPoz < perexc And CasPoD < perexc Then
                rs2 = datadb.OpenRecordset("Select * from Peciatky where datevalue(time1)=datevalue('" & rs1.Fields(1).Value & "') and timevalue(time1)=timevalue('" & CasPoD & "') and datevalue(time2)=datevalue('" & rs.Fields(1).Value & "') and timevalue(time2)=timevalue('" & perexc & "') and pindex=" & rs.Fields(0).Value)
                VP23 = VP23 - nastrs.Fields(3).Value
                VP22 = VP22 - nastrs.Fields(3).Value
                If Not rs2.EOF Then
                    rs2.MoveFirst()
                    rs2.Edit()
                    hodins4 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                    hodins = Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)
                    If (hodins4 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = hodins4 Then
                        hodins4 = hodins4 \ nastrs.Fields(14).Value
                    Else
                        hodins4 = (hodins4 \ nastrs.Fields(14).Value) + 1
                    End If
                    hodins = hodins \ nastrs.Fields(14).Value
                    hodins4 = ((hodins4 - hodins) * nastrs.Fields(14).Value) / 60
                    hodins3 = DateDiff1(DateInterval.Minute, CDate(rs1.Fields(2).Value), rs.Fields(1).Value)
                    hodins3 = hodins3 \ nastrs.Fields(14).Value
                    hodins3 = hodins3 + 1
                    hodins3 = (hodins3 * nastrs.Fields(14).Value) / 60
                    rs2.Fields(7 + rs2.Fields(4).Value).Value = hodins4
                    rs2.Update(1)
                    posledna_zmena()
                End If
                rs2.Close()
            End If
            ' Adds the minutes by which perexc and CasPred each overshoot a step boundary, then
            ' keeps whole steps in hours. Example: step 15, 12:10 and 12:40 each leave 10, total
            ' 20, 20\15 = 1 step = 0.25 h.
            hodist = ((((Hour(perexc) * 60 + Minute(perexc)) - ((Hour(perexc) * 60 + Minute(perexc)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) + ((Hour(CasPred) * 60 + Minute(CasPred)) - ((Hour(CasPred) * 60 + Minute(CasPred)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
            If hodist < 0 Then hodist = 0
            ' Each bonus is the allowance plus hodist. Which of hodine to hodine5 receive it
            ' depends on which totals are already positive; hodine4 and hodine5 are set whenever
            ' any of the five is positive.
            If VP8 > 0 Then hodine = nastrs.Fields(3).Value + hodist : hodine5 = nastrs.Fields(3).Value + hodist : hodine4 = nastrs.Fields(3).Value + hodist
            If VP9 > 0 Then hodine2 = nastrs.Fields(3).Value + hodist : hodine5 = nastrs.Fields(3).Value + hodist : hodine4 = nastrs.Fields(3).Value + hodist
            If VP10 > 0 Then hodine3 = nastrs.Fields(3).Value + hodist : hodine5 = nastrs.Fields(3).Value + hodist : hodine4 = nastrs.Fields(3).Value + hodist
            If VP22 > 0 Then hodine4 = nastrs.Fields(3).Value + hodist : hodine5 = nastrs.Fields(3).Value + hodist
            If VP23 > 0 Then hodine4 = nastrs.Fields(3).Value + hodist : hodine5 = nastrs.Fields(3).Value + hodist
        End If

        ' Totals 8 to 23 add the earlier row's column with the same number, so field n feeds VPn.
        VP8 = VP8 + rs1.Fields(8).Value + hodine
        VP9 = VP9 + rs1.Fields(9).Value + hodine2
        VP10 = VP10 + rs1.Fields(10).Value + hodine3
        VP12 = VP12 + rs1.Fields(12).Value
        VP13 = VP13 + rs1.Fields(13).Value
        VP14 = VP14 + rs1.Fields(14).Value
        VP15 = VP15 + rs1.Fields(15).Value
        VP16 = VP16 + rs1.Fields(16).Value
        VP17 = VP17 + rs1.Fields(17).Value
        VP18 = VP18 + rs1.Fields(18).Value
        ' VP11 takes the value rather than adding it. The row's field 11 is then zeroed, so a
        ' second pass over the same row contributes nothing.
        If rs1.Fields(11).Value <> 0 Then VP11 = rs1.Fields(11).Value : rs1.Edit() : rs1.Fields(11).Value = 0 : rs1.Update(1) : posledna_zmena()
        VP19 = VP19 + rs1.Fields(19).Value
        VP20 = VP20 + rs1.Fields(20).Value
        VP21 = VP21 + rs1.Fields(21).Value
        rs1.Edit()
        ' znizit is taken off the stored field 22 only when setting 47 is false. It is reset to 0
        ' further down, so it is applied once per call.
        rs1.Fields(22).Value = rs1.Fields(22).Value - IIf(nastrs.Fields(47).Value, 0, znizit)
        rs1.Update(1)
        posledna_zmena()
        VP22 = VP22 + rs1.Fields(22).Value + hodine4
        ' If VP23 is not positive, the hodine5 bonus goes to VP19 and VP28 instead.
        If VP23 > 0 Then
            VP23 = VP23 + rs1.Fields(23).Value + hodine5
        Else
            VP19 = VP19 + hodine5
            VP28 = VP28 + hodine5
        End If
        ' The setting-60 deduction, with null read as 0, happens at most once per earlier row:
        ' field 37 is set True afterwards, and a True field 37 skips this block.
        If VP22 >= nastrs.Fields(59).Value And Not rs1.Fields(37).Value Then
            odpocitane = True
            ' VP8 to VP10 are reduced only when positive and are not clamped. The totals from VP19
            ' onward are floored at 0 after subtracting.
            If VP8 > 0 Then VP8 = VP8 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP9 > 0 Then VP9 = VP9 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP10 > 0 Then VP10 = VP10 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP23 >= nastrs.Fields(59).Value Then
                If VP19 >= nastrs.Fields(59).Value Then
                    VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                End If
                VP23 = VP23 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            Else
                VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If
            If VP19 < 0 Then VP19 = 0
            VP28 = VP19
            VP26 = VP26 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP26 < 0 Then VP26 = 0
            VP27 = VP27 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP27 < 0 Then VP27 = 0
            VP29 = VP29 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP29 < 0 Then VP29 = 0
            VP30 = VP30 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP30 < 0 Then VP30 = 0
            VP31 = VP31 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP31 < 0 Then VP31 = 0
            rs1.Edit()
            rs1.Fields(37).Value = True
            rs1.Update(1)
            posledna_zmena()
        End If
        Dim pVP31 As Decimal

        ' Copies the deduction flag to the current stamp without calling Edit on rs, so the caller
        ' is expected to have rs in edit mode.
        rs.Fields(37).Value = rs1.Fields(37).Value
        znizit = 0

        VP26 = VP26 + rs1.Fields(26).Value
        VP27 = VP27 + rs1.Fields(27).Value
        VP28 = VP28 + rs1.Fields(28).Value
        VP29 = VP29 + rs1.Fields(29).Value
        VP30 = VP30 + rs1.Fields(30).Value
        VP31 = VP31 + rs1.Fields(31).Value
        ' VP32 to VP34 take the earlier row's values instead of adding them.
        VP32 = rs1.Fields(32).Value
        VP33 = rs1.Fields(33).Value
        VP34 = rs1.Fields(34).Value
        ' Late from the break: the return in rs comes after the break end in the settings.
        If rs1.Fields(5).Value = 11 Then
            ' Compares time of day only, with the break-end setting at 17 plus the offset.
            If TimeValue(rs.Fields(1).Value) > TimeValue(nastrs.Fields(17 + rs.Fields(4).Value).Value) Then
                VP34 = 1
            End If
        End If
        ' With setting 47 on and an earlier row of type 3, 5, 7 or 9, VP33 becomes the span
        ' between the two stamps, each rounded down to a step.
        If nastrs.Fields(47).Value Then
6:          If rs1.Fields(5).Value = 3 Or rs1.Fields(5).Value = 5 Or rs1.Fields(5).Value = 7 Or rs1.Fields(5).Value = 9 Then
                pTimer = (((Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60
                pTime1 = (((Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60
                ' The day difference times 24 handles spans past midnight. Example: step 15, 22:10
                ' to 06:20 the next day gives 6.25 + 24 - 22 = 8.25 h.
                VP33 = pTime1 + DateDiff1(DateInterval.DayOfYear, CDate(rs1.Fields(2).Value), rs.Fields(1).Value) * 24 - pTimer
                pVP31 = VP31
                ' If the earlier row's type is 11 and the current minute is not on a step
                ' boundary, one extra step is added.
                If nastrs.Fields(47).Value And 11 = GetDochType(rs1, nastrs, rs1.Fields(2).Value) Then
                    If (DatePart(DateInterval.Minute, rs.Fields(1).Value) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value <> DatePart(DateInterval.Minute, rs.Fields(1).Value) Then
                        VP33 = VP33 + (nastrs.Fields(14).Value / 60)
                    End If
                End If
                ' VP31 is saved before this call and restored after it, so whatever the call
                ' leaves in VP31 is discarded.
                PridajPecPo(rs1, nastrs, rs1.Fields(2).Value, rs.Fields(1).Value, rs1.Fields(2).Value)
                VP31 = pVP31
                If rs1.Fields(5).Value = 9 Then VP22 = VP22 + VP33
            End If
        End If

        ' Clears field 3 on the earlier row once it has been folded in.
        rs1.Edit()
        rs1.Fields(3).Value = 0
        rs1.Update(1)
        posledna_zmena()


        rs1.Requery()
        rs1.Close()
        ' Overwrites VP28 with VP19, replacing what was added to VP28 above.
        VP28 = VP19
        Exit Sub
' Reached on any error above. nerob_sa stays True unless VP22 reaches setting 59 and the deduction
' above has not run. In that case the deduction runs and rs field 37 is set.
prestky:
        ' rs1 is still Nothing if the error happened before OpenRecordset returned.
        If rs1 IsNot Nothing Then rs1.Close()
        VP28 = VP19
        ' odpocitane is True only if the normal path already made the deduction, so the handler
        ' does not make it twice.
        rs.Fields(37).Value = odpocitane
        nerob_sa = True
        ' Same deduction as the normal path but in a different order. VP22 is reduced through the
        ' VP23 branch or the VP19 branch, and VP22znizene keeps it from being reduced twice.
        If VP22 >= nastrs.Fields(59).Value And Not odpocitane Then
            rs.Fields(37).Value = True
            If VP8 > 0 Then VP8 = VP8 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP9 > 0 Then VP9 = VP9 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP10 > 0 Then VP10 = VP10 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP23 >= nastrs.Fields(59).Value Then
                VP23 = VP23 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                If VP22 >= nastrs.Fields(59).Value Then
                    VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                    VP22znizene = True
                End If
            Else
                If VP19 < 0 Then VP19 = 0
            End If
            If VP19 >= nastrs.Fields(59).Value Then
                VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                If Not VP22znizene Then VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If
            VP28 = VP19
            VP26 = VP26 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP26 < 0 Then VP26 = 0
            VP27 = VP27 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP27 < 0 Then VP27 = 0
            VP29 = VP29 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP29 < 0 Then VP29 = 0
            VP30 = VP30 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP30 < 0 Then VP30 = 0
            VP31 = VP31 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP31 < 0 Then VP31 = 0
            ' Reset only here, after the handler has made the deduction itself.
            nerob_sa = False

        Else
        End If
    End Sub

End Module
