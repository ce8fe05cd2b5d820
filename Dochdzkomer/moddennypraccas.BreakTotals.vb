' Rolls the stamp row that precedes a given row into the module's shared VP running totals, and
' computes the VP values of a single stamp row from scratch. PrestToltPec takes the row rs and the
' settings row nastrs. It reads the earlier Peciatky row of the same person and day and adds that
' row's stored hours to the VP values. When that earlier row is a type 11 break, it corrects the
' hours against the planned break window. With settings field 47 set, the work goes to one of four
' variant routines instead. VypocitajPeciatku clears the totals through vynuluj, then fills them
' for one row, using Prekryv for every time-window overlap.
Option Strict Off
Option Explicit On
Partial Module moddennypraccas
    ''' <summary>
    ''' Set to True whenever the error handler of PrestToltPec runs, and set back to False only when
    ''' that handler applies the field 60 deduction itself.
    ''' </summary>
    Private pitie As Boolean

    ''' <summary>
    ''' Expects rs to be positioned on the current stamp, with field 4 holding the shift number,
    ''' which offsets into the per-shift settings fields 10+, 14+ and 17+.
    ''' </summary>
    Public Sub PrestToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        ' Picks a variant from settings fields 28 and 66, and uses field 48 only when both are
        ' False; if both are True, no variant is called and the Sub still exits here.
        If nastrs.Fields(47).Value = True Then
            If nastrs.Fields(28).Value And nastrs.Fields(66).Value = False Then
                Call prpracdenPrestToltPec(PecDat, ToltPIndex, rs, nastrs)
            End If
            If nastrs.Fields(28).Value = False And nastrs.Fields(66).Value = True Then
                Call pruzpractyzdenPrestToltPec(PecDat, ToltPIndex, rs, nastrs)
            End If
            If nastrs.Fields(28).Value = False And nastrs.Fields(66).Value = False And nastrs.Fields(48).Value = True Then
                Call pruzpracmesiacsosmenouPrestToltPec(PecDat, ToltPIndex, rs, nastrs)
            End If
            If nastrs.Fields(28).Value = False And nastrs.Fields(66).Value = False And nastrs.Fields(48).Value = False Then
                Call pruzpracmesiacbezmenyPrestToltPec(PecDat, ToltPIndex, rs, nastrs)
            End If
            Exit Sub
        End If

        Dim string1 As Date
        Dim string2 As Date
        Dim Cas6 As Object
        Dim cas1 As Single
        Dim cas2 As Single
        Dim Cas7 As Object
        Dim strat8 As Short
        Dim pitieMin, pitieTam As Single
        Dim hodtarp, hodcaspolprac, hodceltyprac, hodprac, hodutar As Decimal
        Dim rs1 As DAO.Recordset
        Dim rs2 As DAO.Recordset
        Dim t8 As Object
        Dim hodpoctak As Decimal
        Dim bezzlomk As Date
        Dim hododpoc As Decimal
        Dim odpocitane, VP22znizene As Boolean

        ' Each value is the stamp's date in long format joined to a settings time as text, so
        ' CDate can parse it back into one date-time.
        string1 = CDate(FormatDateTime(CDate(rs.Fields(1).Value), 1) & " " & nastrs.Fields(17 + rs.Fields(4).Value).Value)
        string2 = CDate(FormatDateTime(CDate(rs.Fields(1).Value), 1) & " " & nastrs.Fields(10 + rs.Fields(4).Value).Value)

        ' From here on, any runtime error, including one from an empty query result, jumps to
        ' pitie_hen, which still applies the deduction.
        On Error GoTo pitie_hen
        ' PecDat is concatenated into the SQL as text; ordering by Time1 makes the last row the
        ' latest stamp of the day.
        rs1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "')AND Type < 3 ORDER BY Time1")
        rs1.MoveLast()
        ' If the latest row is the stamp being processed (same field 1 time), step back one, so
        ' rs1 becomes the stamp just before it.
        If rs1.Fields(1).Value = rs.Fields(1).Value And rs1.BOF = False Then rs1.MovePrevious()
        ' These extra hours stay zero unless rs1 is a break, so the additions further down then
        ' add only the stored fields.
        hodtarp = 0
        hodcaspolprac = 0
        hodceltyprac = 0
        hodprac = 0
        hodutar = 0
        ' Type 11 marks rs1 as a break start; rs field 1 is then the return from that break.
        If rs1.Fields(5).Value = 11 Then
            strat8 = DateDiff1(DateInterval.Minute, rs1.Fields(2).Value, rs.Fields(1).Value)
            If strat8 > nastrs.Fields(3).Value Then
                strat8 = strat8 - (nastrs.Fields(3).Value * 60)
                strat8 = (strat8 \ nastrs.Fields(14).Value + 1) * nastrs.Fields(14).Value \ 60
                ' The return minute is rounded up and the break start rounded down, so the break
                ' counts as whole intervals; Cas6 becomes the allowed intervals minus those taken.
                ' Example with field 14 = 15 and field 3 = 1: allowed is 60\15 = 4, a start of
                ' 12:07 gives 727\15 = 48, a return of 12:20 gives 740 rounded up to 50, so Cas6 =
                ' 4 - 50 + 48 = 2 and VP22 and VP23 each lose 0.5.
                Cas6 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                cas1 = Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)
                ' The test (x \ n) * n = x is true only when x is a whole multiple of the
                ' interval; otherwise the quotient is raised by one, which rounds up.
                If (Cas6 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = Cas6 Then
                    Cas6 = Cas6 \ nastrs.Fields(14).Value
                Else
                    Cas6 = Cas6 \ nastrs.Fields(14).Value + 1
                End If
                cas1 = cas1 \ nastrs.Fields(14).Value
                Cas6 = ((nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value - Cas6) + cas1
                If Cas6 > 0 Then
                    VP23 = VP23 - (Cas6 * nastrs.Fields(14).Value / 60)
                    VP22 = VP22 - (Cas6 * nastrs.Fields(14).Value / 60)
                End If
            End If
            ' t8 and bezzlomk are the shift's planned break times from settings fields 14+shift
            ' and 17+shift, compared below as times of day only.
            t8 = nastrs.Fields(14 + rs.Fields(4).Value).Value
            bezzlomk = nastrs.Fields(17 + rs.Fields(4).Value).Value
            string1 = TimeValue(rs1.Fields(2).Value)
            string2 = TimeValue(rs.Fields(1).Value)
            ' Break left before t8 and returned before bezzlomk. Since Cas6 + cas2 equals t8's
            ' interval count, the amount removed is t8's count plus the allowed count minus the
            ' return's rounded-up count, in hours.
            If t8 > string1 And t8 < string2 And string2 < bezzlomk Then
                Cas6 = Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)
                cas1 = Hour(CDate(t8)) * 60 + Minute(CDate(t8))
                cas2 = Hour(string2) * 60 + Minute(string2)
                If (cas1 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = cas1 Then
                    cas1 = cas1 \ nastrs.Fields(14).Value
                Else
                    cas1 = cas1 \ nastrs.Fields(14).Value + 1
                End If
                Cas6 = Cas6 \ nastrs.Fields(14).Value
                If (cas2 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = cas2 Then
                    cas2 = cas2 \ nastrs.Fields(14).Value
                Else
                    cas2 = cas2 \ nastrs.Fields(14).Value + 1
                End If
                Cas7 = cas2
                cas2 = CSng(Cas6)
                Cas6 = -Cas6 + cas1
                If Cas6 > 0 Then
                    VP23 = VP23 - ((Cas6 + cas2 + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value - Cas7) * nastrs.Fields(14).Value / 60)
                    VP22 = VP22 - ((Cas6 + cas2 + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value - Cas7) * nastrs.Fields(14).Value / 60)
                End If
            End If
            ' Break began inside the window but ended after bezzlomk. Since Cas6 - cas2 equals
            ' minus bezzlomk's count, the amount removed is the start's rounded-up count plus the
            ' allowed count, minus bezzlomk's count, minus one, in hours.
            If t8 < string1 And string1 < bezzlomk And string2 > string1 Then
                Cas6 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                cas1 = Hour(bezzlomk) * 60 + Minute(bezzlomk)
                cas2 = Hour(string1) * 60 + Minute(string1)
                If (Cas6 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = Cas6 Then
                    Cas6 = Cas6 \ nastrs.Fields(14).Value
                Else
                    Cas6 = Cas6 \ nastrs.Fields(14).Value + 1
                End If
                cas1 = cas1 \ nastrs.Fields(14).Value
                If (cas2 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = cas2 Then
                    cas2 = cas2 \ nastrs.Fields(14).Value
                Else
                    cas2 = cas2 \ nastrs.Fields(14).Value + 1
                End If
                Cas7 = cas2
                cas2 = CSng(Cas6)
                Cas6 = Cas6 - cas1
                If Cas6 > 0 Then
                    VP23 = VP23 - ((Cas6 - 1 - cas2 + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value + Cas7) * nastrs.Fields(14).Value / 60)
                    VP22 = VP22 - ((Cas6 - 1 - cas2 + (nastrs.Fields(3).Value * 60) \ nastrs.Fields(14).Value + Cas7) * nastrs.Fields(14).Value / 60)
                End If
            End If
            ' Break lies wholly after the planned window; the full allowance in field 3 is
            ' removed. A stored row spanning bezzlomk to the return then gets the rounded break
            ' length.
            If string2 > bezzlomk And string1 > bezzlomk Then
                rs2 = datadb.OpenRecordset("Select * from Peciatky where datevalue(time1)=datevalue('" & rs1.Fields(1).Value & "') and timevalue(time1)=timevalue('" & bezzlomk & "') and datevalue(time2)=datevalue('" & rs.Fields(1).Value & "') and timevalue(time2)=timevalue('" & string2 & "') and pindex=" & rs.Fields(0).Value)
                VP23 = VP23 - nastrs.Fields(3).Value
                VP22 = VP22 - nastrs.Fields(3).Value
                If Not rs2.EOF Then
                    rs2.MoveFirst()
                    rs2.Edit()
                    Cas6 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                    cas1 = Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)
                    If (Cas6 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = Cas6 Then
                        Cas6 = Cas6 \ nastrs.Fields(14).Value
                    Else
                        Cas6 = Cas6 \ nastrs.Fields(14).Value + 1
                    End If
                    cas1 = cas1 \ nastrs.Fields(14).Value
                    Cas6 = (Cas6 - cas1) * nastrs.Fields(14).Value / 60
                    pitieMin = DateDiff1(DateInterval.Minute, rs1.Fields(2).Value, rs.Fields(1).Value)
                    pitieMin = pitieMin \ nastrs.Fields(14).Value
                    pitieMin = pitieMin + 1
                    pitieMin = pitieMin * nastrs.Fields(14).Value / 60
                    ' For shift values 1 to 3, field 7 plus the row's own shift is that row's
                    ' per-shift hours field (8, 9 or 10), the same fields summed into VP8 to VP10.
                    rs2.Fields(7 + rs2.Fields(4).Value).Value = Cas6
                    rs2.Update()
                    Call posledna_zmena()
                End If
                rs2.Close()
            End If
            ' Mirror case: break wholly before t8, matched on a stored row from the break start to
            ' t8.
            If string2 < t8 And string1 < t8 Then
                rs2 = datadb.OpenRecordset("Select * from Peciatky where datevalue(time1)=datevalue('" & rs1.Fields(1).Value & "') and timevalue(time1)=timevalue('" & string1 & "') and datevalue(time2)=datevalue('" & rs.Fields(1).Value & "') and timevalue(time2)=timevalue('" & t8 & "') and pindex=" & rs.Fields(0).Value)
                VP23 = VP23 - nastrs.Fields(3).Value
                VP22 = VP22 - nastrs.Fields(3).Value
                If Not rs2.EOF Then
                    rs2.MoveFirst()
                    rs2.Edit()
                    Cas6 = Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)
                    cas1 = Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)
                    If (Cas6 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value = Cas6 Then
                        Cas6 = Cas6 \ nastrs.Fields(14).Value
                    Else
                        Cas6 = Cas6 \ nastrs.Fields(14).Value + 1
                    End If
                    cas1 = cas1 \ nastrs.Fields(14).Value
                    Cas6 = (Cas6 - cas1) * nastrs.Fields(14).Value / 60
                    pitieMin = DateDiff1(DateInterval.Minute, rs1.Fields(2).Value, rs.Fields(1).Value)
                    pitieMin = pitieMin \ nastrs.Fields(14).Value
                    pitieMin = pitieMin + 1
                    pitieMin = pitieMin * nastrs.Fields(14).Value / 60
                    rs2.Fields(7 + rs2.Fields(4).Value).Value = Cas6
                    rs2.Update()
                    Call posledna_zmena()
                End If
                rs2.Close()
            End If
            ' Adds the remainders of t8 and bezzlomk past the last interval boundary and keeps
            ' whole intervals only. Example with interval 15: 12:10 leaves 10 and 12:40 leaves 10;
            ' 20\15 = 1, giving 0.25 hours.
            pitieTam = ((((Hour(CDate(t8)) * 60 + Minute(CDate(t8))) - ((Hour(CDate(t8)) * 60 + Minute(CDate(t8))) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) + ((Hour(bezzlomk) * 60 + Minute(bezzlomk)) - ((Hour(bezzlomk) * 60 + Minute(bezzlomk)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
            If pitieTam < 0 Then pitieTam = 0
            ' The allowance plus pitieTam goes to each shift bucket already holding hours, and to
            ' the total (hodutar) and planned (hodprac) extras.
            If VP8 > 0 Then
                hodtarp = nastrs.Fields(3).Value + pitieTam
                hodprac = nastrs.Fields(3).Value + pitieTam
                hodutar = nastrs.Fields(3).Value + pitieTam
            End If
            If VP9 > 0 Then
                hodcaspolprac = nastrs.Fields(3).Value + pitieTam
                hodprac = nastrs.Fields(3).Value + pitieTam
                hodutar = nastrs.Fields(3).Value + pitieTam
            End If
            If VP10 > 0 Then
                hodceltyprac = nastrs.Fields(3).Value + pitieTam
                hodprac = nastrs.Fields(3).Value + pitieTam
                hodutar = nastrs.Fields(3).Value + pitieTam
            End If
            If VP22 > 0 Then
                hodutar = nastrs.Fields(3).Value + pitieTam
                hodprac = nastrs.Fields(3).Value + pitieTam
            End If
            If VP23 > 0 Then
                hodutar = nastrs.Fields(3).Value + pitieTam
                hodprac = nastrs.Fields(3).Value + pitieTam
            End If
        End If

        ' Adds the earlier row's stored hours to the running totals, together with any break
        ' extras computed above.
        VP8 = VP8 + rs1.Fields(8).Value + hodtarp
        VP9 = VP9 + rs1.Fields(9).Value + hodcaspolprac
        VP10 = VP10 + rs1.Fields(10).Value + hodceltyprac
        VP12 = VP12 + rs1.Fields(12).Value
        VP13 = VP13 + rs1.Fields(13).Value
        VP14 = VP14 + rs1.Fields(14).Value
        VP15 = VP15 + rs1.Fields(15).Value
        VP16 = VP16 + rs1.Fields(16).Value
        VP17 = VP17 + rs1.Fields(17).Value
        VP18 = VP18 + rs1.Fields(18).Value

        ' Field 11 is taken over rather than summed, then cleared in the row so the same value is
        ' not carried on a second time.
        If rs1.Fields(11).Value <> 0 Then
            VP11 = rs1.Fields(11).Value
            rs1.Edit()
            rs1.Fields(11).Value = 0
            rs1.Update()
            Call posledna_zmena()
        End If

        VP19 = VP19 + rs1.Fields(19).Value
        VP20 = VP20 + rs1.Fields(20).Value
        VP21 = VP21 + rs1.Fields(21).Value
        rs1.Edit()
        ' The pending reduction znizit is written into the row's field 22; znizit is reset to 0
        ' further down, so it reaches one row only.
        rs1.Fields(22).Value = rs1.Fields(22).Value - IIf(nastrs.Fields(47).Value, 0, znizit)
        rs1.Update()
        Call posledna_zmena()

        VP22 = VP22 + rs1.Fields(22).Value + hodutar
        ' Extra hours count as planned time only when VP23 already holds hours; otherwise they are
        ' booked as overtime in VP19 and VP28.
        If VP23 > 0 Then
            VP23 = VP23 + rs1.Fields(23).Value + hodprac
        Else
            VP19 = VP19 + hodprac
            VP28 = VP28 + hodprac
        End If

        ' Once the day total reaches the threshold in field 59, field 60 (0 when null) is
        ' subtracted once. The row's field 37 flag stops the same row from triggering it again.
        If VP22 >= nastrs.Fields(59).Value And Not rs1.Fields(37).Value Then
            odpocitane = True
            If VP8 > 0 Then VP8 = VP8 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP9 > 0 Then VP9 = VP9 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP10 > 0 Then VP10 = VP10 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP23 >= nastrs.Fields(59).Value Then
                ' VP19 is reduced only if it alone reaches the threshold; the surcharge totals
                ' below are clamped so they cannot go below zero.
                If VP19 >= nastrs.Fields(59).Value Then VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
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
            rs1.Update()
            Call posledna_zmena()
        End If


        ' The current row inherits the deduction flag, so the caller can see whether this pair was
        ' already reduced.
        rs.Fields(37).Value = rs1.Fields(37).Value

        znizit = 0

        VP26 = VP26 + rs1.Fields(26).Value
        VP27 = VP27 + rs1.Fields(27).Value
        VP28 = VP28 + rs1.Fields(28).Value
        VP29 = VP29 + rs1.Fields(29).Value
        VP30 = VP30 + rs1.Fields(30).Value
        VP31 = VP31 + rs1.Fields(31).Value
        ' VP32 to VP34 are overwritten, not summed, so they hold the earlier row's values.
        VP32 = rs1.Fields(32).Value
        VP33 = rs1.Fields(33).Value
        VP34 = rs1.Fields(34).Value
        ' Late from the break: the return in rs comes after the break end in the settings.
        If rs1.Fields(5).Value = 11 Then
            If TimeValue(rs.Fields(1).Value) > TimeValue(nastrs.Fields(17 + rs.Fields(4).Value).Value) Then VP34 = 1
        End If

        If nastrs.Fields(47).Value = True Then
6:          'pridaj pridane
            If rs1.Fields(5).Value = 3 Or rs1.Fields(5).Value = 5 Or rs1.Fields(5).Value = 7 Or rs1.Fields(5).Value = 9 Then
                hodpoctak = ((Hour(rs1.Fields(2).Value) * 60 + Minute(rs1.Fields(2).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
                hododpoc = ((Hour(rs.Fields(1).Value) * 60 + Minute(rs.Fields(1).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
                VP33 = hododpoc + (DateDiff1(DateInterval.DayOfYear, rs1.Fields(2).Value, rs.Fields(1).Value) * 24) - hodpoctak
                hodpoctak = VP31
                If nastrs.Fields(47).Value And 11 = GetDochType(rs1, nastrs, rs1.Fields(2).Value) AndAlso (DatePart(DateInterval.Minute, rs.Fields(1).Value) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value <> DatePart(DateInterval.Minute, rs.Fields(1).Value) Then
                    VP33 = VP33 + (nastrs.Fields(14).Value / 60)
                End If
                PridajPecPo(rs1, nastrs, rs1.Fields(2).Value, DateValue(rs.Fields(1).Value), rs1.Fields(2).Value)
                VP31 = hodpoctak
                If rs1.Fields(5).Value = 9 Then VP22 = VP22 + VP33
            End If
        End If

        ' With field 3 no longer 1, a later VypocitajPeciatku on this row clears the totals and
        ' returns without recomputing it.
        rs1.Edit()
        rs1.Fields(3).Value = 0
        rs1.Update()
        Call posledna_zmena()
        rs1.Requery()
        rs1.Close()

        ' VP28 ends equal to VP19, which replaces the field 28 amount added above.
        VP28 = VP19

        Exit Sub
pitie_hen:
        ' rs1 may be unset if the query itself failed.
        If Not rs1 Is Nothing Then rs1.Close()
        VP28 = VP19
        rs.Fields(37).Value = odpocitane
        pitie = True
        ' Below field 59, or when the deduction above has already run, pitie stays True on exit.
        ' Otherwise the deduction is applied, rs is flagged and pitie is reset.
        If VP22 >= nastrs.Fields(59).Value And Not odpocitane Then
            rs.Fields(37).Value = True

            If VP8 > 0 Then VP8 = VP8 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP9 > 0 Then VP9 = VP9 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP10 > 0 Then VP10 = VP10 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            ' This path subtracts from VP22 at most once, guarded by VP22znizene. Example with
            ' field 59 = 6, VP22 = 7, VP23 = 3 and VP19 = 4: neither VP23 nor VP19 reaches 6, so
            ' VP22 stays 7, while VP8 to VP10 and the surcharge totals are still reduced.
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
            pitie = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills the VP values of one closed Peciatky record rs (field 3 = 1) from the settings row
    ''' nastrs: worked hours rounded to the interval in field 14 (VP22, and VP8 to VP10 by shift),
    ''' the part inside the planned shift (VP23), the rest as overtime (VP19, VP28), and the hours
    ''' inside the afternoon (VP26) and night (VP27) windows, on Saturday (VP29), Sunday (VP30) and
    ''' holidays (VP31), and a late arrival (VP32). An open record gets zeros.
    ''' </summary>
    Public Sub VypocitajPeciatku(ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        ' t1 and t2 are the start and end stamps; dt is the day from field 6, the base for every
        ' window.
        Dim t1, t2, dt As Date
        Dim sm As Short
        ' Runs before both early exits, so an open row or a bad shift leaves the totals exactly as
        ' vynuluj sets them.
        vynuluj()
        If rs.Fields(3).Value <> 1 Then Exit Sub
        t1 = rs.Fields(1).Value
        t2 = rs.Fields(2).Value
        dt = DateValue(rs.Fields(6).Value)
        sm = rs.Fields(4).Value
        ' Only shifts 1 to 3 have settings fields at 7+sm and 10+sm.
        If sm < 1 Or sm > 3 Then Exit Sub
        ' Worked hours come from CalcHours1 with the rounding interval in field 14, and are
        ' floored at zero.
        VP22 = CalcHours1(t1, t2, nastrs.Fields(14).Value)
        If VP22 < 0 Then VP22 = 0
        Select Case sm
            Case 1 : VP8 = VP22
            Case 2 : VP9 = VP22
            Case 3 : VP10 = VP22
        End Select
        ' The planned shift runs from field 7+sm to 10+sm on dt; capping it at VP22 keeps the
        ' overtime below from going negative.
        VP23 = Prekryv(t1, t2, nastrs.Fields(7 + sm).Value, nastrs.Fields(10 + sm).Value, dt)
        If VP23 > VP22 Then VP23 = VP22
        ' An arrival after the start of the planned shift on a working day (the working-day test of
        ' Vypocitaj_sumar), not a holiday, is a late arrival (OnesPrichod); PrestToltPec carries the
        ' day's first one on to the rows after a break.
        If Not IsDBNull(nastrs.Fields(7 + sm).Value) AndAlso t1 > dt.Add(TimeValue(nastrs.Fields(7 + sm).Value).TimeOfDay) AndAlso (((Weekday(dt) >= 2 And Weekday(dt) <= 6) And Not nastrs.Fields(82).Value) Or (nastrs.Fields(82).Value And nastrs.Fields(50 + Weekday(dt, FirstDayOfWeek.Monday)).Value)) AndAlso Not zisti_ci_je_sviatok(dt) Then VP32 = 1
        VP19 = VP22 - VP23 ' Nadcas
        VP28 = VP19
        ' A night window opened the evening before also covers early-morning work.
        VP27 = Prekryv(t1, t2, nastrs.Fields(22).Value, nastrs.Fields(23).Value, DateAdd(DateInterval.Day, -1, dt)) + Prekryv(t1, t2, nastrs.Fields(22).Value, nastrs.Fields(23).Value, dt)
        ' Afternoon window from fields 42 to 43, counted on dt only.
        VP26 = Prekryv(t1, t2, nastrs.Fields(42).Value, nastrs.Fields(43).Value, dt)
        If Weekday(dt, FirstDayOfWeek.Monday) = 6 Then VP29 = VP22
        If Weekday(dt, FirstDayOfWeek.Monday) = 7 Then VP30 = VP22
        If zisti_ci_je_sviatok(dt) Then VP31 = VP22
    End Sub

    ''' <summary>
    ''' Hours of t1 to t2 inside the window od to do1 on day dt; a window that ends before it starts
    ''' ends the next day, and an empty or null window gives 0.
    ''' </summary>
    Private Function Prekryv(ByVal t1 As Date, ByVal t2 As Date, ByVal od As Object, ByVal do1 As Object, ByVal dt As Date) As Decimal
        Dim z, k As Date
        If IsDBNull(od) Or IsDBNull(do1) Then Exit Function
        ' Only the time-of-day part of each setting is used, placed on day dt.
        z = dt.Add(TimeValue(od).TimeOfDay)
        k = dt.Add(TimeValue(do1).TimeOfDay)
        ' Example: window 22:00 to 06:00 on day D becomes D 22:00 to D+1 06:00. Work from D 20:00
        ' to D+1 02:00 is clipped to 22:00 to 02:00, which is 240 minutes and gives 4 hours.
        If k < z Then k = DateAdd(DateInterval.Day, 1, k)
        If t1 > z Then z = t1
        If t2 < k Then k = t2
        ' Without overlap, k is not after z, and the function returns the Decimal default of 0.
        If k > z Then Prekryv = DateDiff1(DateInterval.Minute, z, k) / 60
    End Function
End Module
