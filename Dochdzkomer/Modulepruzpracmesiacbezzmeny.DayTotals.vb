' Folds one earlier stamp of a person's day into the module's running VP totals, correcting for
' breaks and applying a threshold-based deduction. The procedure takes the last Peciatky row of
' type below 3 for ToltPIndex on PecDat, stepping back past rs when rs is that last row. It adds
' that row's stored fields into VP8 to VP31 and replaces VP11 and VP32 to VP34. For a type 11
' stamp it first corrects VP22 and VP23 from the gap between the stamp's Time2 and the Time1 of
' rs, measured against a per-shift window and an hour allowance from nastrs, and it may rewrite a
' matching Peciatky row. A deduction from nastrs field 60 is then taken once when VP22 reaches
' field 59, each record change is followed by posledna_zmena(), and the error path still applies
' the deduction to the totals as they stand.
Partial Module Modulepruzpracmesiacbezzmeny
    ''' <summary>
    ''' Set True when the error path starts and set back to False only after that path has applied
    ''' the deduction, so it stays True when the error path finds nothing to deduct.
    ''' </summary>
    Private j As Boolean

    ''' <summary>
    ''' rs is the row being processed: field 0 is used as the person index, field 1 is compared with
    ''' the stamp's Time1, and field 4 shifts the per-shift column index in nastrs. nastrs field 14
    ''' is the minute granule and field 3 an allowance in hours, as the arithmetic below uses them.
    ''' </summary>
    Public Sub pruzpracmesiacbezmenyPrestToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)

        'Docasne nastavenia
        Dim CasZaciatkuRana2 As Date = FormatDateTime(rs.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + rs.Fields(4).Value).Value
        Dim CasZaciatkuObed As Date = FormatDateTime(rs.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(10 + rs.Fields(4).Value).Value

        On Error GoTo err_

        Dim rs2 As DAO.Recordset
        Dim odpocitane As Boolean = False
        Dim VP22znizene As Boolean = False
        ' Ordered by Time1 so that MoveLast reaches the day's latest stamp. PecDat is inserted as
        ' text, so its string form must be one that DateValue in the query can read.
        rs2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "')AND Type < 3 ORDER BY Time1")
        rs2.MoveLast()

        ' A last row with the same Time1 as rs is the row being processed, so the row before it is
        ' used instead; And evaluates both sides.
        If rs2.Fields(1).Value = rs.Fields(1).Value And rs2.BOF = False Then
            rs2.MovePrevious()
        End If

        ' Night add-ons are set only in the type 11 branch and are added into the totals after it;
        ' for other types they stay 0.
        Dim VP8Nocne As Decimal = 0
        Dim VP9Nocne As Decimal = 0
        Dim VP10Nocne As Decimal = 0
        Dim VP1314 As Decimal = 0
        Dim VP23Nocne As Decimal = 0

        ' Type 11 on the earlier stamp: the gap runs from its Time2 (field 2) to the Time1 of rs,
        ' and VP22 and VP23 are corrected by how that gap compares with the allowance.
        If rs2.Fields(5).Value = 11 Then
            Dim tmp1 As Object
            Dim tmp2, tmp3 As Single
            Dim tmp4 As Object
            Dim tm As Short = DateDiff1(DateInterval.Minute, rs2.Fields(2).Value, rs.Fields(1).Value) 'čas v min

            If tm > nastrs.Fields(3).Value Then
                tm = tm - (nastrs.Fields(3).Value * 60) 'odpocitaj hodiny intervalu
                tm = ((tm \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value \ 60 'granulacia

                ' The return minute is rounded up to whole granules and the leave minute rounded
                ' down, so tmp1 becomes allowed granules minus taken granules. Example, granule 15
                ' and allowance 1 h: leave 12:07 gives 48, return 12:40 gives 51, tmp1 = 4 - 51 +
                ' 48 = 1, so 0.25 h comes off VP23 and VP22.
                tmp1 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                tmp2 = Hour(rs2.Fields(2).Value) * 60 + Minute(rs2.Fields(2).Value)

                If (tmp1 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = tmp1 Then
                    tmp1 = tmp1 \ nastrs.Fields(14).Value
                Else
                    tmp1 = (tmp1 \ nastrs.Fields(14).Value) + 1
                End If

                tmp2 = tmp2 \ nastrs.Fields(14).Value

                tmp1 = (((nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value) - tmp1) + tmp2
                If tmp1 > 0 Then
                    VP23 = VP23 - ((tmp1 * nastrs.Fields(14).Value) / 60)
                    VP22 = VP22 - ((tmp1 * nastrs.Fields(14).Value) / 60)
                End If
            End If

            ' rs field 4 selects the window running from CasovePrekrytie to Cas_1415O. The four
            ' cases below place the leave time (CasZaciatkuRana2) and the return time
            ' (CasZaciatkuObed) relative to that window.
            Dim CasovePrekrytie As Object = nastrs.Fields(14 + rs.Fields(4).Value).Value
            Dim Cas_1415O As Date = nastrs.Fields(17 + rs.Fields(4).Value).Value
            CasZaciatkuRana2 = TimeValue(rs2.Fields(2).Value)
            CasZaciatkuObed = TimeValue(rs.Fields(1).Value)

            ' Leave before the window start, return inside the window: removes the allowance minus
            ' the in-window part, in granules start + allowance - return. Example, granule 15,
            ' window 12:00-13:00, allowance 1 h: leave 11:50 floors to 47, start is 48, return
            ' 12:20 ceils to 50, giving (1+47)+4-50 = 2 granules, 0.5 h.
            If CasovePrekrytie > CasZaciatkuRana2 And CasovePrekrytie < CasZaciatkuObed And CasZaciatkuObed < Cas_1415O Then

                tmp1 = Hour(rs2.Fields(2).Value) * 60 + Minute(rs2.Fields(2).Value)
                tmp2 = Hour(CasovePrekrytie) * 60 + Minute(CasovePrekrytie)
                tmp3 = Hour(CasZaciatkuObed) * 60 + Minute(CasZaciatkuObed)

                If (tmp2 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = tmp2 Then
                    tmp2 = tmp2 \ nastrs.Fields(14).Value
                Else
                    tmp2 = (tmp2 \ nastrs.Fields(14).Value) + 1
                End If

                tmp1 = tmp1 \ nastrs.Fields(14).Value

                If (tmp3 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = tmp3 Then
                    tmp3 = tmp3 \ nastrs.Fields(14).Value
                Else
                    tmp3 = (tmp3 \ nastrs.Fields(14).Value) + 1
                End If

                tmp4 = tmp3

                ' tmp4 keeps the return granule and tmp3 the leave granule, so tmp1 + tmp3 below
                ' is the start granule again.
                tmp3 = tmp1
                tmp1 = (-tmp1 + tmp2)
                If tmp1 > 0 Then
                    VP23 = VP23 - ((((tmp1 + tmp3) + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value) - tmp4) * nastrs.Fields(14).Value) / 60
                    VP22 = VP22 - ((((tmp1 + tmp3) + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value) - tmp4) * nastrs.Fields(14).Value) / 60
                End If
            End If

            ' Leave inside the window, return later: the amount removed reduces to allowance -
            ' (end - leave) - 1 granules and applies only when the return passes the end. Example,
            ' granule 15: leave 12:30 ceils to 50, return 13:20 ceils to 54, end 13:00 is 52, so
            ' tmp1 = 2 and (2-1-54)+4+50 = 1 granule, 0.25 h.
            If CasovePrekrytie < CasZaciatkuRana2 And CasZaciatkuRana2 < Cas_1415O And CasZaciatkuObed > CasZaciatkuRana2 Then

                tmp1 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                tmp2 = Hour(Cas_1415O) * 60 + Minute(Cas_1415O)
                tmp3 = Hour(CasZaciatkuRana2) * 60 + Minute(CasZaciatkuRana2)

                If (tmp1 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = tmp1 Then
                    tmp1 = tmp1 \ nastrs.Fields(14).Value
                Else
                    tmp1 = (tmp1 \ nastrs.Fields(14).Value) + 1
                End If

                tmp2 = tmp2 \ nastrs.Fields(14).Value

                If (tmp3 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = tmp3 Then
                    tmp3 = tmp3 \ nastrs.Fields(14).Value
                Else
                    tmp3 = (tmp3 \ nastrs.Fields(14).Value) + 1
                End If

                tmp4 = tmp3
                tmp3 = tmp1
                tmp1 = tmp1 - tmp2
                If tmp1 > 0 Then
                    VP23 = VP23 - (((((tmp1 - 1) - tmp3) + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value) + tmp4) * nastrs.Fields(14).Value) / 60
                    VP22 = VP22 - (((((tmp1 - 1) - tmp3) + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value) + tmp4) * nastrs.Fields(14).Value) / 60
                End If
            End If

            ' Whole gap after the window end: the full allowance comes off VP23 and VP22 whether
            ' or not a row is found. The Peciatky row running from the window end to the return
            ' time is given the gap in hours.
            If CasZaciatkuObed > Cas_1415O And CasZaciatkuRana2 > Cas_1415O Then
                Dim rs3 As DAO.Recordset
                Dim vbTmp4 As Single

                ' Rows are matched on the date and time of Time1 and Time2 separately and on the
                ' person index of rs; only the first match is edited.
                rs3 = datadb.OpenRecordset("Select * from Peciatky where datevalue(time1)=datevalue('" & rs2.Fields(1).Value & "') and timevalue(time1)=timevalue('" & Cas_1415O & "') and datevalue(time2)=datevalue('" & rs.Fields(1).Value & "') and timevalue(time2)=timevalue('" & CasZaciatkuObed & "') and pindex=" & rs.Fields(0).Value)
                VP23 = VP23 - nastrs.Fields(3).Value
                VP22 = VP22 - nastrs.Fields(3).Value
                If rs3.EOF = False Then
                    rs3.MoveFirst()
                    rs3.Edit()

                    tmp1 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                    tmp2 = Hour(rs2.Fields(2).Value) * 60 + Minute(rs2.Fields(2).Value)

                    If (tmp1 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = tmp1 Then
                        tmp1 = tmp1 \ nastrs.Fields(14).Value
                    Else
                        tmp1 = (tmp1 \ nastrs.Fields(14).Value) + 1
                    End If

                    tmp2 = tmp2 \ nastrs.Fields(14).Value

                    ' The gap runs from the leave time floored to the return time ceiled, in
                    ' hours; leave 13:10 and return 13:40 with granule 15 give (55-52)*15/60 =
                    ' 0.75. The column written is 7 plus that row's own field 4.
                    tmp1 = ((tmp1 - tmp2) * nastrs.Fields(14).Value) / 60
                    vbTmp4 = DateDiff1(DateInterval.Minute, rs2.Fields(2).Value, rs.Fields(1).Value)
                    vbTmp4 = vbTmp4 \ nastrs.Fields(14).Value
                    vbTmp4 = vbTmp4 + 1
                    vbTmp4 = (vbTmp4 * nastrs.Fields(14).Value) / 60
                    rs3.Fields(7 + rs3.Fields(4).Value).Value = tmp1
                    rs3.Update()

                    posledna_zmena()
                End If
                rs3.Close()
            End If

            ' Whole gap before the window start: handled like the case above, but the matched row
            ' runs from the leave time to the window start.
            If CasZaciatkuObed < CasovePrekrytie And CasZaciatkuRana2 < CasovePrekrytie Then
                Dim rs3 As DAO.Recordset
                Dim vbTmp4 As Single

                rs3 = datadb.OpenRecordset("Select * from Peciatky where datevalue(time1)=datevalue('" & rs2.Fields(1).Value & "') and timevalue(time1)=timevalue('" & CasZaciatkuRana2 & "') and datevalue(time2)=datevalue('" & rs.Fields(1).Value & "') and timevalue(time2)=timevalue('" & CasovePrekrytie & "') and pindex=" & rs.Fields(0).Value)
                VP23 = VP23 - nastrs.Fields(3).Value
                VP22 = VP22 - nastrs.Fields(3).Value
                If rs3.EOF = False Then
                    rs3.MoveFirst()
                    rs3.Edit()

                    tmp1 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                    tmp2 = Hour(rs2.Fields(2).Value) * 60 + Minute(rs2.Fields(2).Value)

                    If (tmp1 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = tmp1 Then
                        tmp1 = tmp1 \ nastrs.Fields(14).Value
                    Else
                        tmp1 = (tmp1 \ nastrs.Fields(14).Value) + 1
                    End If

                    tmp2 = tmp2 \ nastrs.Fields(14).Value

                    tmp1 = ((tmp1 - tmp2) * nastrs.Fields(14).Value) / 60
                    vbTmp4 = DateDiff1(DateInterval.Minute, rs2.Fields(2).Value, rs.Fields(1).Value)
                    vbTmp4 = vbTmp4 \ nastrs.Fields(14).Value
                    vbTmp4 = vbTmp4 + 1
                    vbTmp4 = (vbTmp4 * nastrs.Fields(14).Value) / 60
                    rs3.Fields(7 + rs3.Fields(4).Value).Value = tmp1
                    rs3.Update()

                    posledna_zmena()
                End If
                rs3.Close()
            End If

            Dim tmpNocne As Single
            ' The remainders of the window start and end within a granule are summed, floored to
            ' whole granules and given in hours. Each remainder is below one granule, so the
            ' result is 0 or one granule. Example, granule 15, start 12:10, end 13:10: 10+10 = 20
            ' gives 0.25.
            tmpNocne = ((((((Hour(CasovePrekrytie) * 60 + Minute(CasovePrekrytie)) - ((Hour(CasovePrekrytie) * 60 + Minute(CasovePrekrytie)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) + ((Hour(Cas_1415O) * 60 + Minute(Cas_1415O)) - ((Hour(Cas_1415O) * 60 + Minute(Cas_1415O)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60)
            If tmpNocne < 0 Then tmpNocne = 0
            ' Each positive total sets its add-ons to the same allowance plus tmpNocne; later
            ' checks overwrite rather than add.
            If VP8 > 0 Then
                VP8Nocne = nastrs.Fields(3).Value + tmpNocne
                VP23Nocne = nastrs.Fields(3).Value + tmpNocne
                VP1314 = nastrs.Fields(3).Value + tmpNocne
            End If
            If VP9 > 0 Then
                VP9Nocne = nastrs.Fields(3).Value + tmpNocne
                VP23Nocne = nastrs.Fields(3).Value + tmpNocne
                VP1314 = nastrs.Fields(3).Value + tmpNocne
            End If
            If VP10 > 0 Then
                VP10Nocne = nastrs.Fields(3).Value + tmpNocne
                VP23Nocne = nastrs.Fields(3).Value + tmpNocne
                VP1314 = nastrs.Fields(3).Value + tmpNocne
            End If
            If VP22 > 0 Then
                VP1314 = nastrs.Fields(3).Value + tmpNocne
                VP23Nocne = nastrs.Fields(3).Value + tmpNocne
            End If
            If VP23 > 0 Then
                VP1314 = nastrs.Fields(3).Value + tmpNocne
                VP23Nocne = nastrs.Fields(3).Value + tmpNocne
            End If

        End If

        ' Day values from the earlier stamp are added here, and fields 8 to 10 also take their
        ' night add-ons.
        VP8 = VP8 + rs2.Fields(8).Value + VP8Nocne
        VP9 = VP9 + rs2.Fields(9).Value + VP9Nocne
        VP10 = VP10 + rs2.Fields(10).Value + VP10Nocne
        VP12 = VP12 + rs2.Fields(12).Value
        VP13 = VP13 + rs2.Fields(13).Value
        VP14 = VP14 + rs2.Fields(14).Value
        VP15 = VP15 + rs2.Fields(15).Value
        VP16 = VP16 + rs2.Fields(16).Value
        VP17 = VP17 + rs2.Fields(17).Value
        VP18 = VP18 + rs2.Fields(18).Value

        ' VP11 is replaced, not added, and the field is zeroed so the value is taken only once.
        If rs2.Fields(11).Value <> 0 Then
            VP11 = CSng(rs2.Fields(11).Value)
            rs2.Edit()
            rs2.Fields(11).Value = 0
            rs2.Update()
            posledna_zmena()
        End If

        VP19 = VP19 + rs2.Fields(19).Value
        VP20 = VP20 + rs2.Fields(20).Value
        VP21 = VP21 + rs2.Fields(21).Value

        rs2.Edit()
        ' znizit is subtracted from the stored field 22 unless nastrs field 47 is set; it is
        ' cleared below, so a pending reduction reaches one stamp only.
        rs2.Fields(22).Value = rs2.Fields(22).Value - IIf(nastrs.Fields(47).Value, 0, znizit)
        rs2.Update()
        posledna_zmena()

        VP22 = VP22 + rs2.Fields(22).Value + VP1314

        ' VP23 takes the stamp's field 23 only while it is already positive; otherwise the night
        ' add-on goes to VP19 and VP28 instead.
        If VP23 > 0 Then
            VP23 = VP23 + rs2.Fields(23).Value + VP23Nocne
        Else
            VP19 = VP19 + VP23Nocne
            VP28 = VP28 + VP23Nocne
        End If

        ' When VP22 reaches the nastrs field 59 threshold and the stamp's field 37 flag is not
        ' set, field 60 (0 when null) comes off the totals, and the flag is then saved so a later
        ' pass skips it. Example, threshold 6 and deduction 0.5: VP22 of 6.25 becomes 5.75. VP8 to
        ' VP10 are not clamped, but VP19 and VP26 to VP31 are clamped at 0.
        If VP22 >= nastrs.Fields(59).Value And Not rs2.Fields(37).Value Then
            odpocitane = True

            If (VP8 > 0) Then
                VP8 = VP8 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            If (VP9 > 0) Then
                VP9 = VP9 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            If (VP10 > 0) Then
                VP10 = VP10 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            VP22 = VP22 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))

            ' VP19 is reduced together with VP23 only when VP19 also reaches the threshold; when
            ' VP23 is below it, VP19 is reduced regardless.
            If VP23 >= nastrs.Fields(59).Value Then

                If VP19 >= nastrs.Fields(59).Value Then
                    VP19 = VP19 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
                End If

                VP23 = VP23 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            Else
                VP19 = VP19 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            If VP19 < 0 Then VP19 = 0

            VP28 = VP19

            ' These reductions run before this stamp's fields 26 to 31 are added below, so they
            ' are taken from the totals so far.
            VP26 = VP26 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP26 < 0 Then
                VP26 = 0
            End If

            VP27 = VP27 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP27 < 0 Then
                VP27 = 0
            End If

            VP29 = VP29 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP29 < 0 Then
                VP29 = 0
            End If

            VP30 = VP30 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP30 < 0 Then
                VP30 = 0
            End If

            VP31 = VP31 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP31 < 0 Then
                VP31 = 0
            End If

            rs2.Edit()
            rs2.Fields(37).Value = True
            rs2.Update()
            posledna_zmena()
        End If

        ' rs is not put into edit mode here, so the caller must have it in Edit or AddNew; DAO
        ' rejects the assignment otherwise, and control would jump to err_.
        rs.Fields(37).Value = rs2.Fields(37).Value
        znizit = 0

        VP26 = VP26 + rs2.Fields(26).Value
        VP27 = VP27 + rs2.Fields(27).Value
        VP28 = VP28 + rs2.Fields(28).Value
        VP29 = VP29 + rs2.Fields(29).Value
        VP30 = VP30 + rs2.Fields(30).Value
        VP31 = VP31 + rs2.Fields(31).Value

        ' VP32 to VP34 take the stamp's values instead of adding them, and VP34 may be forced to 1
        ' below.
        VP32 = rs2.Fields(32).Value
        VP33 = rs2.Fields(33).Value
        VP34 = rs2.Fields(34).Value
        ' Late from the break: the return in rs comes after the break end in the settings.
        If rs2.Fields(5).Value = 11 Then
            If TimeValue(rs.Fields(1).Value) > TimeValue(nastrs.Fields(17 + rs.Fields(4).Value).Value) Then
                VP34 = 1
            End If
        End If

        If nastrs.Fields(47).Value Then
6:
            ' For types 3, 5, 7 and 9 with nastrs field 47 set, VP33 becomes the span from leave
            ' to return, both floored to granules, plus 24 h per DateDiff1 step. Example, granule
            ' 15 and a day term of 0: 08:07 gives 8.0, 16:20 gives 16.25, so VP33 = 8.25.
            If (rs2.Fields(5).Value = 3 Or rs2.Fields(5).Value = 5 Or rs2.Fields(5).Value = 7 Or rs2.Fields(5).Value = 9) Then
                Dim tmp1d As Decimal
                Dim tmp2d As Decimal

                tmp1d = ((((Hour(rs2.Fields(2).Value) * 60 + Minute(rs2.Fields(2).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60)

                tmp2d = ((((Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60)
                VP33 = tmp2d + (DateDiff1(DateInterval.DayOfYear, rs2.Fields(2).Value, rs.Fields(1).Value) * 24) - tmp1d

                ' VP31 is saved and restored around PridajPecPo, so whatever that call leaves in
                ' VP31 is discarded.
                tmp1d = VP31

                ' When GetDochType gives 11, one granule is added if the return minute is off the
                ' granule grid; for example 16:20 with granule 15 adds 0.25. DatePart gives the
                ' minute within the hour, so only that part is checked.
                If nastrs.Fields(47).Value And GetDochType(rs2, nastrs, rs2.Fields(2).Value) = 11 AndAlso (DatePart(DateInterval.Minute, rs.Fields(1).Value) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value <> DatePart(DateInterval.Minute, rs.Fields(1).Value) Then
                    VP33 = VP33 + (nastrs.Fields(14).Value / 60)
                End If

                PridajPecPo(rs2, nastrs, rs2.Fields(2).Value, DateValue(rs.Fields(1).Value), rs2.Fields(2).Value)
                VP31 = tmp1d
                ' Only type 9 adds VP33 into VP22.
                If rs2.Fields(5).Value = 9 Then
                    VP22 = VP22 + VP33
                End If
            End If

        End If

        ' Field 3 of the stamp is cleared on every pass that reaches this point.
        rs2.Edit()
        rs2.Fields(3).Value = 0
        rs2.Update()
        posledna_zmena()

        rs2.Requery()
        rs2.Close()
        ' VP28 ends equal to VP19, which replaces the additions made to it above.
        VP28 = VP19

        Exit Sub

' Any runtime error above lands here, including an empty day. The day's stored values are not
' added. Only the break deduction is applied to the current totals, if it has not run above, and
' rs.Fields(37) shows whether it ran.
err_:

        ' VP28 is aligned with VP19, and rs receives the flag from the main path before any
        ' deduction here.
        VP28 = VP19
        rs.Fields(37).Value = odpocitane
        j = True
        ' Uses the same threshold rule as the main path, but the stamp's field 37 is not
        ' consulted, only whether the main path already deducted.
        If VP22 >= nastrs.Fields(59).Value And Not odpocitane Then
            rs.Fields(37).Value = True
            If VP8 > 0 Then
                VP8 = VP8 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            If VP9 > 0 Then
                VP9 = VP9 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            If VP10 > 0 Then
                VP10 = VP10 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            ' VP22 is reduced at most once here: with VP23 when both reach the threshold,
            ' otherwise through the VP19 check below, which VP22znizene guards.
            If VP23 >= nastrs.Fields(59).Value Then
                VP23 = VP23 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))

                If VP22 >= nastrs.Fields(59).Value Then
                    VP22 = VP22 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
                    VP22znizene = True
                End If
            Else
                ' When VP23 is below the threshold, VP19 is only clamped here before its own
                ' threshold check.
                If VP19 < 0 Then VP19 = 0
            End If

            If VP19 >= nastrs.Fields(59).Value Then
                VP19 = VP19 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
                If Not VP22znizene Then VP22 = VP22 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            VP28 = VP19

            VP26 = VP26 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP26 < 0 Then
                VP26 = 0
            End If

            VP27 = VP27 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP27 < 0 Then
                VP27 = 0
            End If

            VP29 = VP29 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP29 < 0 Then
                VP29 = 0
            End If

            VP30 = VP30 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP30 < 0 Then
                VP30 = 0
            End If

            VP31 = VP31 - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            If VP31 < 0 Then
                VP31 = 0
            End If
            j = False
        Else

        End If

        ' rs2 is Nothing when the error came before the query assigned it, so it is closed only if
        ' it was opened.
        If rs2 IsNot Nothing Then rs2.Close()

    End Sub
End Module
