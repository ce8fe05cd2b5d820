' Folds the person's preceding punch of the given day into the module-level running totals while
' the current punch in rs is processed. It takes the latest matching Peciatky row by Time1 that is
' not the current punch. When that row is type 11, it corrects VP22 and VP23 for how the break was
' taken against the settings in nastrs, and may write a rounded length into a matching row. The
' row's stored amounts are then added to the VP totals, a threshold deduction is applied, and the
' row is saved and closed. Any error, including having no earlier punch, ends in the handler,
' which can still apply the deduction.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports DAO
Partial Module modpruzpracden
	''' <summary>
	''' Set to True on entering the error handler. Reset to False only when the handler's deduction
	''' branch completes, so it stays True after an error that needs no deduction.
	''' </summary>
	Private KontrolujDoch As Boolean

	''' <summary>
	''' rs is the current punch (fields 0, 1, 4 and 37 are used) and nastrs the settings row. Field
	''' 37 of rs is assigned without Edit or Update, so the caller must hold rs in an edit state and
	''' save it. Results go into the shared VP totals, not a return value.
	''' </summary>
	Public Sub prpracdenPrestToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        ' These are Object under Option Strict Off and are late-bound. predchOd holds minutes of
        ' day, then counts of rounding steps, then hours.
        Dim predch_vod2, predchOd, prest As Object
        Dim predchDo, pomocny_cas, kvf, chpredchod As Single
        Dim rozch, surrozch, predch, VN, rozPoc, rozPor, rozp As Decimal
        Dim rs3 As DAO.Recordset
        Dim dnes_PecOd As Date
        Dim intervalROV As Short
        Dim rs4 As DAO.Recordset
        Dim odpocitane, VP22znizene As Boolean

        ' Both values are built before On Error is armed, so a bad date or settings value here
        ' raises to the caller instead of reaching the handler. The type-11 branch overwrites both
        ' before reading them.
        Dim dnes_PecOd2 As Date = CDate(FormatDateTime(rs.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + rs.Fields(4).Value).Value)
        Dim dnes_PecDo2 As Date = CDate(FormatDateTime(rs.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(10 + rs.Fields(4).Value).Value)

        On Error GoTo prpracden_Err1
        ' MoveLast on an empty result raises an error and jumps to the handler. This is the "no
        ' earlier punch" case.
        rs4 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "')AND Type < 3 ORDER BY Time1")
        rs4.MoveLast()

        ' The latest row may be the current punch itself, matched on field 1. Stepping back once
        ' then selects the one before it. Reaching BOF makes the next field read fail into the
        ' handler.
        If rs4.Fields(1).Value = rs.Fields(1).Value Then
            rs4.MovePrevious()

        End If

        ' The extras stay zero unless the type-11 branch sets them, so other row types just add
        ' their stored fields below.
        rozch = 0 : surrozch = 0 : predch = 0 : rozp = 0 : VN = 0

        If rs4.Fields(5).Value = 11 Then
            intervalROV = DateDiff1(DateInterval.Minute, rs4.Fields(2).Value, rs.Fields(1).Value)
            If intervalROV > nastrs.Fields(3).Value Then
                intervalROV = intervalROV - (nastrs.Fields(3).Value * 60)
                intervalROV = ((intervalROV \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value \ 60

                ' Settings field 14 is a rounding step in minutes. The return is rounded up to
                ' whole steps and the leave is rounded down, giving the allowance steps minus the
                ' rounded break length. Example with step 15 and field 3 = 0.5 (2 steps): leave
                ' 12:00 gives 48 and return 12:10 gives 49. The result is 2-49+48 = 1, so 0.25 h
                ' is subtracted.
                predchOd = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                predchDo = Hour(rs4.Fields(2).Value) * 60 + Minute(rs4.Fields(2).Value)
                ' The round-up idiom: an exact multiple divides evenly, otherwise one step is
                ' added to the truncated quotient.
                If (predchOd \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = predchOd Then
                    predchOd = predchOd \ (nastrs.Fields(14).Value)
                Else
                    predchOd = predchOd \ (nastrs.Fields(14).Value) + 1
                End If
                predchDo = predchDo \ (nastrs.Fields(14).Value)
                predchOd = (nastrs.Fields(3).Value * 60) \ (nastrs.Fields(14).Value) - predchOd + predchDo
                If predchOd > 0 Then
                    VP23 = VP23 - (predchOd * nastrs.Fields(14).Value) / 60
                    VP22 = VP22 - (predchOd * nastrs.Fields(14).Value) / 60
                End If
            End If

            ' rs field 4 offsets into per-shift settings columns. dnes_PecOd is the break end per
            ' the comment further down.
            prest = nastrs.Fields(14 + rs.Fields(4).Value).Value
            dnes_PecOd = nastrs.Fields(17 + rs.Fields(4).Value).Value

            ' Only the time of day is kept, so the comparisons below ignore dates.
            dnes_PecOd2 = TimeValue(rs4.Fields(2).Value)
            dnes_PecDo2 = TimeValue(rs.Fields(1).Value)

            ' prest falls strictly between leave and return, and the return is before the break
            ' end. The leave steps cancel out, so the subtracted hours equal (prest steps up +
            ' allowance steps - return steps up) * step / 60. Example: step 15, allowance 2, prest
            ' 12:00, leave 11:50, return 12:10. This gives (48+2-49)*0.25 = 0.25 h.
            If prest > dnes_PecOd2 And prest < dnes_PecDo2 And dnes_PecDo2 < dnes_PecOd Then
                predchOd = Hour(rs4.Fields(2).Value) * 60 + Minute(rs4.Fields(2).Value)
                predchDo = Hour(prest) * 60 + Minute(prest)
                pomocny_cas = Hour(dnes_PecDo2) * 60 + Minute(dnes_PecDo2)
                If (predchDo \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = predchDo Then
                    predchDo = predchDo \ (nastrs.Fields(14).Value)
                Else
                    predchDo = predchDo \ (nastrs.Fields(14).Value) + 1
                End If
                predchOd = predchOd \ (nastrs.Fields(14).Value)
                If (pomocny_cas \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = pomocny_cas Then
                    pomocny_cas = pomocny_cas \ (nastrs.Fields(14).Value)
                Else
                    pomocny_cas = pomocny_cas \ (nastrs.Fields(14).Value) + 1
                End If
                predch_vod2 = pomocny_cas
                pomocny_cas = predchOd
                predchOd = -predchOd + predchDo
                If predchOd > 0 Then
                    VP23 = VP23 - (predchOd + pomocny_cas + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value - predch_vod2) * nastrs.Fields(14).Value / 60
                    VP22 = VP22 - (predchOd + pomocny_cas + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value - predch_vod2) * nastrs.Fields(14).Value / 60
                End If
            End If

            ' The leave is after prest and before the break end, and the return comes later. This
            ' fires only when the return, rounded up, passes the break end in steps. The amount
            ' reduces to (allowance + leave steps up - break-end steps - 1) * step / 60. Example:
            ' break end 12:30, leave 12:20, return 12:40, step 15, allowance 2. This gives
            ' (2+50-50-1)*0.25 = 0.25 h. A negative amount raises both totals.
            If prest < dnes_PecOd2 And dnes_PecOd2 < dnes_PecOd And dnes_PecDo2 > dnes_PecOd2 Then
                predchOd = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                predchDo = Hour(dnes_PecOd) * 60 + Minute(dnes_PecOd)
                pomocny_cas = Hour(dnes_PecOd2) * 60 + Minute(dnes_PecOd2)
                If (predchOd \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = predchOd Then
                    predchOd = predchOd \ (nastrs.Fields(14).Value)
                Else
                    predchOd = predchOd \ (nastrs.Fields(14).Value) + 1
                End If
                predchDo = predchDo \ (nastrs.Fields(14).Value)
                If (pomocny_cas \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = pomocny_cas Then
                    pomocny_cas = pomocny_cas \ (nastrs.Fields(14).Value)
                Else
                    pomocny_cas = pomocny_cas \ (nastrs.Fields(14).Value) + 1
                End If
                predch_vod2 = pomocny_cas
                pomocny_cas = predchOd
                predchOd = predchOd - predchDo
                If predchOd > 0 Then
                    VP23 = VP23 - (predchOd - 1 - pomocny_cas + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value + predch_vod2) * nastrs.Fields(14).Value / _
                      60
                    VP22 = VP22 - (predchOd - 1 - pomocny_cas + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value + predch_vod2) * nastrs.Fields(14).Value / _
                        60
                End If

            End If

            ' Both leave and return are after the break end. The whole field 3 value is subtracted
            ' unconditionally. If a row spans exactly break end to return for this person, it
            ' receives the rounded break length in hours, in field 7 plus its own field 4.
            If dnes_PecDo2 > dnes_PecOd And dnes_PecOd2 > dnes_PecOd Then
                rs3 = datadb.OpenRecordset("Select * from Peciatky where datevalue(time1)=datevalue('" & rs4.Fields(1).Value & "') and timevalue(time1)=timevalue('" & dnes_PecOd & "') and datevalue(time2)=datevalue('" & rs.Fields(1).Value & "') and timevalue(time2)=timevalue('" & dnes_PecDo2 & "') and pindex=" & rs.Fields(0).Value)
                VP23 = VP23 - nastrs.Fields(3).Value
                VP22 = VP22 - nastrs.Fields(3).Value
                If Not rs3.EOF Then
                    rs3.MoveFirst()
                    rs3.Edit()
                    predchOd = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                    predchDo = Hour(rs4.Fields(2).Value) * 60 + Minute(rs4.Fields(2).Value)
                    If (predchOd \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = predchOd Then
                        predchOd = predchOd \ (nastrs.Fields(14).Value)
                    Else
                        predchOd = predchOd \ (nastrs.Fields(14).Value) + 1
                    End If
                    predchDo = predchDo \ (nastrs.Fields(14).Value)
                    predchOd = (predchOd - predchDo) * nastrs.Fields(14).Value / 60
                    chpredchod = DateDiff1(DateInterval.Minute, rs4.Fields(2).Value, rs.Fields(1).Value)
                    chpredchod = chpredchod \ (nastrs.Fields(14).Value)
                    chpredchod = chpredchod + 1
                    chpredchod = chpredchod * nastrs.Fields(14).Value / 60

                    rs3.Fields(7 + rs3.Fields(4).Value).Value = predchOd
                    rs3.Update()
                    posledna_zmena()
                End If
                rs3.Close()
            End If

            ' Same as the previous case, but both times are before prest, and the row searched
            ' spans leave to prest.
            If dnes_PecDo2 < prest And dnes_PecOd2 < prest Then
                rs3 = datadb.OpenRecordset("Select * from Peciatky where datevalue(time1)=datevalue('" & rs4.Fields(1).Value & "') and timevalue(time1)=timevalue('" & dnes_PecOd2 & "') and datevalue(time2)=datevalue('" & rs.Fields(1).Value & "') and timevalue(time2)=timevalue('" & prest & "') and pindex=" & rs.Fields(0).Value)
                VP23 = VP23 - nastrs.Fields(3).Value
                VP22 = VP22 - nastrs.Fields(3).Value
                If Not rs3.EOF Then
                    rs3.MoveFirst()
                    rs3.Edit()
                    predchOd = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                    predchDo = Hour(rs4.Fields(2).Value) * 60 + Minute(rs4.Fields(2).Value)
                    If (predchOd \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = predchOd Then
                        predchOd = predchOd \ (nastrs.Fields(14).Value)
                    Else
                        predchOd = predchOd \ (nastrs.Fields(14).Value) + 1
                    End If
                    predchDo = predchDo \ (nastrs.Fields(14).Value)
                    predchOd = (predchOd - predchDo) * nastrs.Fields(14).Value / 60
                    chpredchod = DateDiff1(DateInterval.Minute, rs4.Fields(2).Value, rs.Fields(1).Value)
                    chpredchod = chpredchod \ (nastrs.Fields(14).Value)
                    chpredchod = chpredchod + 1
                    chpredchod = chpredchod * nastrs.Fields(14).Value / 60

                    rs3.Fields(7 + rs3.Fields(4).Value).Value = predchOd
                    rs3.Update()
                    posledna_zmena()
                End If
                rs3.Close()
            End If

            ' Adds the leftover minutes past a step boundary for prest and the break end. Each
            ' remainder is below one step, so kvf is either 0 or exactly one step in hours.
            ' Example with step 15: 12:10 and 12:40 leave 10+10 = 20, so kvf = 0.25.
            kvf = ((((Hour(prest) * 60 + Minute(prest)) - ((Hour(prest) * 60 + Minute(prest)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value + ((Hour(dnes_PecOd) * 60 + Minute(dnes_PecOd)) - ((Hour(dnes_PecOd) * 60 + Minute(dnes_PecOd)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)
            If kvf < 0 Then
                kvf = 0
            End If
            ' Each of VP8, VP9 and VP10 that is positive gets field 3 + kvf as its own extra. rozp
            ' and VN receive that same value if any of the five totals checked here is positive.
            If VP8 > 0 Then
                rozch = nastrs.Fields(3).Value + kvf
                VN = nastrs.Fields(3).Value + kvf
                rozp = nastrs.Fields(3).Value + kvf

            End If
            If VP9 > 0 Then
                surrozch = nastrs.Fields(3).Value + kvf
                VN = nastrs.Fields(3).Value + kvf
                rozp = nastrs.Fields(3).Value + kvf

            End If
            If VP10 > 0 Then
                predch = nastrs.Fields(3).Value + kvf
                VN = nastrs.Fields(3).Value + kvf
                rozp = nastrs.Fields(3).Value + kvf

            End If
            If VP22 > 0 Then
                rozp = nastrs.Fields(3).Value + kvf
                VN = nastrs.Fields(3).Value + kvf

            End If
            If VP23 > 0 Then
                rozp = nastrs.Fields(3).Value + kvf
                VN = nastrs.Fields(3).Value + kvf

            End If
        End If

        ' Fields 8 to 21 of the earlier row are summed into their totals for every row type, not
        ' only type 11.
        VP8 = VP8 + rs4.Fields(8).Value + rozch
        VP9 = VP9 + rs4.Fields(9).Value + surrozch
        VP10 = VP10 + rs4.Fields(10).Value + predch
        VP12 = VP12 + rs4.Fields(12).Value
        VP13 = VP13 + rs4.Fields(13).Value
        VP14 = VP14 + rs4.Fields(14).Value
        VP15 = VP15 + rs4.Fields(15).Value
        VP16 = VP16 + rs4.Fields(16).Value
        VP17 = VP17 + rs4.Fields(17).Value
        VP18 = VP18 + rs4.Fields(18).Value

        ' Field 11 is carried over rather than summed, then cleared in the row so it is taken only
        ' once. A zero leaves VP11 unchanged.
        If rs4.Fields(11).Value <> 0 Then
            VP11 = rs4.Fields(11).Value
            rs4.Edit()
            rs4.Fields(11).Value = 0
            rs4.Update()
            posledna_zmena()
        End If

        VP19 = VP19 + rs4.Fields(19).Value
        VP20 = VP20 + rs4.Fields(20).Value
        VP21 = VP21 + rs4.Fields(21).Value
        rs4.Edit()
        ' The pending znizit reduction is written into the row unless settings field 47 is set.
        ' znizit is cleared further down, so it applies to one row only.
        rs4.Fields(22).Value = rs4.Fields(22).Value - (IIf(nastrs.Fields(47).Value, 0, znizit))
        rs4.Update()
        posledna_zmena()
        VP22 = VP22 + rs4.Fields(22).Value + rozp
        ' When VP23 is not positive, field 23 is not added at all, and VN goes to VP19 and VP28
        ' instead.
        If VP23 > 0 Then
            VP23 = VP23 + rs4.Fields(23).Value + VN
        Else
            VP19 = VP19 + VN
            VP28 = VP28 + VN
        End If

        ' The deduction in settings field 60 (Null counts as 0) applies once VP22 reaches the
        ' threshold in field 59, and only if the row's field 37 flag is not set. VP8 to VP10 are
        ' reduced only when positive and are not clamped. VP19 and VP26 to VP31 are clamped at
        ' zero. Example: threshold 6, amount 0.5, VP22 6.25 becomes 5.75.
        If VP22 >= nastrs.Fields(59).Value And Not rs4.Fields(37).Value Then
            odpocitane = True

            If VP8 > 0 Then

                VP8 = VP8 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If

            If VP9 > 0 Then

                VP9 = VP9 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If

            If VP10 > 0 Then

                VP10 = VP10 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If

            VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            ' VP23 takes the deduction when it is at or above the threshold, and VP19 then only if
            ' it is too. Otherwise VP19 takes it alone.
            If VP23 >= nastrs.Fields(59).Value Then

                If VP19 >= nastrs.Fields(59).Value Then
                    VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                End If
                VP23 = VP23 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            Else
                VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If

            If VP19 < 0 Then
                VP19 = 0
            End If

            VP28 = VP19

            VP26 = VP26 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP26 < 0 Then
                VP26 = 0
            End If
            VP27 = VP27 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP27 < 0 Then
                VP27 = 0
            End If
            VP29 = VP29 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP29 < 0 Then
                VP29 = 0
            End If
            VP30 = VP30 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP30 < 0 Then
                VP30 = 0
            End If
            VP31 = VP31 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP31 < 0 Then
                VP31 = 0
            End If

            ' Persisting the flag keeps a later pass over this row from deducting again.
            rs4.Edit()
            rs4.Fields(37).Value = True
            rs4.Update()
            posledna_zmena()

        End If

        ' This passes the flag on to the current punch so later rows see that the deduction has
        ' happened.
        rs.Fields(37).Value = rs4.Fields(37).Value
        znizit = 0

        ' Fields 26 to 31 are added after the deduction, so the deduction never touches this row's
        ' own share. VP32 to VP34 are overwritten, not summed.
        VP26 = VP26 + rs4.Fields(26).Value
        VP27 = VP27 + rs4.Fields(27).Value
        VP28 = VP28 + rs4.Fields(28).Value
        VP29 = VP29 + rs4.Fields(29).Value
        VP30 = VP30 + rs4.Fields(30).Value
        VP31 = VP31 + rs4.Fields(31).Value
        VP32 = rs4.Fields(32).Value
        VP33 = rs4.Fields(33).Value
        VP34 = rs4.Fields(34).Value
        ' Late from the break: the return in rs comes after the break end in the settings.
        If (rs4.Fields(5).Value = 11) Then
            If (TimeValue(rs.Fields(1).Value) > TimeValue(nastrs.Fields(17 + rs.Fields(4).Value).Value)) Then
                VP34 = 1
            End If
        End If

        ' For row types 3, 5, 7 and 9, VP33 becomes the span from leave to return. Both times are
        ' rounded down to the step and given in hours, plus 24 for each unit DateDiff1 reports
        ' between them. Example on one day with step 15: 08:10 to 16:20 gives 16.25 - 8.0 = 8.25.
        If nastrs.Fields(47).Value Then
6:
            If (rs4.Fields(5).Value = 3 Or rs4.Fields(5).Value = 5 Or rs4.Fields(5).Value = 7 Or rs4.Fields(5).Value = 9) Then
                rozPoc = ((Hour(rs4.Fields(2).Value) * 60 + Minute(rs4.Fields(2).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
                rozPor = ((Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
                VP33 = rozPor + DateDiff1(DateInterval.DayOfYear, rs4.Fields(2).Value, rs.Fields(1).Value) * 24 - rozPoc
                ' VP31 is saved and restored around PridajPecPo, so any change the call makes to
                ' it is discarded.
                rozPoc = VP31
                ' And binds tighter than AndAlso, and And does not short-circuit, so GetDochType
                ' is always called. The boundary test uses only the minute within the hour.
                If nastrs.Fields(47).Value And 11 = GetDochType(rs4, nastrs, rs4.Fields(2).Value) AndAlso (DatePart(DateInterval.Minute, rs.Fields(1).Value) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value <> DatePart(DateInterval.Minute, rs.Fields(1).Value) Then

                    VP33 = VP33 + (nastrs.Fields(14).Value / 60)
                End If
                PridajPecPo(rs4, nastrs, rs4.Fields(2).Value, DateValue(rs.Fields(1).Value), rs4.Fields(2).Value)
                VP31 = rozPoc
                ' Only type 9 adds the span into VP22.
                If rs4.Fields(5).Value = 9 Then
                    VP22 = VP22 + VP33
                End If
            End If
        End If

        ' Field 3 of the earlier row is cleared and saved before the recordset is requeried and
        ' closed.
        rs4.Edit()
        rs4.Fields(3).Value = 0
        rs4.Update()

        posledna_zmena()
        rs4.Requery()

        rs4.Close()

        VP28 = VP19
        ' Keeps the normal path out of the handler.
        Exit Sub
' Reached on any error, including having no earlier punch. With no stored record flag, the
' threshold deduction is applied here against the running totals, unless it already ran above,
' and recorded only on rs.
prpracden_Err1:

        ' rs4 is Nothing when the query itself failed.
        If Not rs4 Is Nothing Then rs4.Close()
        VP28 = VP19
        ' This records whether the normal path had already deducted before the error.
        rs.Fields(37).Value = odpocitane
        KontrolujDoch = True
        ' The handler deducts from VP23 first. VP22 is reduced there or in the VP19 step, but
        ' never twice, which VP22znizene tracks. If neither VP23 nor VP19 reaches the threshold,
        ' VP22 keeps its value.
        If VP22 >= nastrs.Fields(59).Value And Not odpocitane Then
            rs.Fields(37).Value = True
            If VP8 > 0 Then

                VP8 = VP8 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            End If
            If VP9 > 0 Then

                VP9 = VP9 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            End If
            If VP10 > 0 Then

                VP10 = VP10 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            End If

            If VP23 >= nastrs.Fields(59).Value Then

                VP23 = VP23 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)


                If VP22 >= nastrs.Fields(59).Value Then
                    VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                    VP22znizene = True
                End If
            ElseIf VP19 < 0 Then
                VP19 = 0
            End If


            If VP19 >= nastrs.Fields(59).Value Then
                VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                If Not VP22znizene Then VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If
            VP28 = VP19
            VP26 = VP26 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP26 < 0 Then
                VP26 = 0
            End If
            VP27 = VP27 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP27 < 0 Then
                VP27 = 0
            End If
            VP29 = VP29 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP29 < 0 Then
                VP29 = 0
            End If
            VP30 = VP30 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP30 < 0 Then
                VP30 = 0
            End If
            VP31 = VP31 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

            If VP31 < 0 Then
                VP31 = 0
            End If
            ' This is reached only when the handler performed the deduction.
            KontrolujDoch = False
        Else
        End If
	End Sub

End Module
