' Adds one day's time-stamp record into the module-level VP totals while processing a month with
' shifts. The routine looks up the last earlier stamp of that day in Peciatky. It adds that
' stamp's stored values to the totals and, for type 11 stamps, an extra amount. Once VP22 reaches
' the threshold in settings column 59, it subtracts the amount in column 60 from several totals,
' and the per-record flag in field 37 stops that from happening twice. The records it changes are
' saved one at a time, each followed by posledna_zmena.
Partial Module Modulepruzpracsmenysosmenou
    ''' <summary>
    ''' nastrs is read as one settings row. rs.Fields(4) picks the offset into its per-shift time
    ''' columns, and the VP totals and znizit are shared with the rest of the module.
    ''' </summary>
    Public Sub pruzpracmesiacsosmenouPrestToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        Dim PecDatDo As Date, PecDatOd As Date, pomcas As Object, PecDatKoniec As Date, Minuty As Single, MinutyPrest As Short, rs1 As DAO.Recordset, VP22zvysene As Decimal, VP23zvysene As Decimal, AtTime As Object
        Dim VP_nap8zvysene As Decimal, VP_nap9zvysene As Decimal, VP_nap10zvysene As Decimal, qd As DAO.QueryDef, VP22znizene As Boolean, odpocitane As Boolean
        ' Joins the date part of the current stamp with a shift time from settings. For example,
        ' rs.Fields(4) = 1 reads column 18. PecDatOd is used only by the VP34 test near the end.
        PecDatOd = CDate(FormatDateTime(CDate(rs.Fields(1).Value), DateFormat.LongDate) & " " & nastrs.Fields(17 + rs.Fields(4).Value).Value)
        PecDatDo = CDate(FormatDateTime(CDate(rs.Fields(1).Value), DateFormat.LongDate) & " " & nastrs.Fields(10 + rs.Fields(4).Value).Value)

        On Error GoTo ChybaOsetruj
        ' Selects that day's stamps for ToltPIndex with Type below 3, ordered by Time1. If nothing
        ' matches, MoveLast raises an error and control goes to ChybaOsetruj.
        qd = datadb.CreateQueryDef("", "PARAMETERS prmIndex Short, prmDatum DateTime; SELECT * FROM Peciatky WHERE PIndex = prmIndex AND DateValue(Date) = DateValue(prmDatum) AND Type < 3 ORDER BY Time1")
        qd.Parameters("prmIndex").Value = ToltPIndex
        qd.Parameters("prmDatum").Value = PecDat
        rs1 = qd.OpenRecordset()
        rs1.MoveLast()
        ' When the newest stamp is the current one itself, the step back picks the stamp before
        ' it, so rs1 is the latest other stamp of the day.
        If rs1.Fields(1).Value = rs.Fields(1).Value Then rs1.MovePrevious()

        VP_nap8zvysene = 0
        VP_nap9zvysene = 0
        VP_nap10zvysene = 0
        VP22zvysene = 0
        VP23zvysene = 0
        ' Only type 11 stamps earn the extra amount worked out below.
        If rs1.Fields(5).Value = 11 Then
            MinutyPrest = CShort(DateDiff1(DateInterval.Minute, CDate(rs1.Fields(2).Value), CDate(rs.Fields(1).Value)))
            If (MinutyPrest > nastrs.Fields(3).Value) Then
                MinutyPrest = MinutyPrest - (nastrs.Fields(3).Value * 60)
                MinutyPrest = ((MinutyPrest \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value \ 60
            End If

            pomcas = nastrs.Fields(14 + rs.Fields(4).Value).Value
            PecDatKoniec = nastrs.Fields(17 + rs.Fields(4).Value).Value

            ' Takes each shift time's minutes past a whole step (column 14), adds the two
            ' leftovers, rounds down to whole steps and converts to hours. For example, with a
            ' step of 15, 07:10 leaves 10 and 15:50 leaves 5, so 15 gives 0.25.
            Minuty = (((Hour(CDate(pomcas)) * 60 + Minute(CDate(pomcas))) - ((Hour(CDate(pomcas)) * 60 + Minute(CDate(pomcas))) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value + ((Hour(PecDatKoniec) * 60 + Minute(PecDatKoniec)) - ((Hour(PecDatKoniec) * 60 + Minute(PecDatKoniec)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
            If Minuty < 0 Then Minuty = 0

            ' These tests read the totals before this stamp is added, so the extra only applies
            ' once earlier stamps have put something there. Each block assigns rather than adds,
            ' so VP22zvysene ends as column 3 plus Minuty at most once.
            If VP8 > 0 Then
                VP_nap8zvysene = nastrs.Fields(3).Value + Minuty
                VP23zvysene = nastrs.Fields(3).Value + Minuty
                VP22zvysene = nastrs.Fields(3).Value + Minuty
            End If
            If VP9 > 0 Then
                VP_nap9zvysene = nastrs.Fields(3).Value + Minuty
                VP23zvysene = nastrs.Fields(3).Value + Minuty
                VP22zvysene = nastrs.Fields(3).Value + Minuty
            End If
            If VP10 > 0 Then
                VP_nap10zvysene = nastrs.Fields(3).Value + Minuty
                VP23zvysene = nastrs.Fields(3).Value + Minuty
                VP22zvysene = nastrs.Fields(3).Value + Minuty
            End If
            If VP22 > 0 Then
                VP22zvysene = nastrs.Fields(3).Value + Minuty
                VP23zvysene = nastrs.Fields(3).Value + Minuty
            End If

            If VP23 > 0 Then
                VP22zvysene = nastrs.Fields(3).Value + Minuty
                VP23zvysene = nastrs.Fields(3).Value + Minuty
            End If
        End If

        ' Adds the previous stamp's stored fields 8–21 into the matching totals. Fields 8–10 also
        ' get the extra worked out above.
        VP8 = VP8 + rs1.Fields(8).Value + VP_nap8zvysene
        VP9 = VP9 + rs1.Fields(9).Value + VP_nap9zvysene
        VP10 = VP10 + rs1.Fields(10).Value + VP_nap10zvysene
        VP11 = VP11 + rs1.Fields(11).Value
        VP12 = VP12 + rs1.Fields(12).Value
        VP13 = VP13 + rs1.Fields(13).Value
        VP14 = VP14 + rs1.Fields(14).Value
        VP15 = VP15 + rs1.Fields(15).Value
        VP16 = VP16 + rs1.Fields(16).Value
        VP17 = VP17 + rs1.Fields(17).Value
        VP18 = VP18 + rs1.Fields(18).Value
        VP19 = VP19 + rs1.Fields(19).Value
        VP20 = VP20 + rs1.Fields(20).Value
        VP21 = VP21 + rs1.Fields(21).Value

        ' The pending reduction znizit is written into the stamp's own field 22 and saved, and it
        ' is reset right after so it is applied only once.
        rs1.Edit()
        rs1.Fields(22).Value = rs1.Fields(22).Value - znizit
        rs1.Update(, False)
        posledna_zmena()

        VP22 = VP22 + rs1.Fields(22).Value + VP22zvysene
        VP23 = VP23 + rs1.Fields(23).Value + VP23zvysene
        znizit = 0
        'ak je prekroceny koniec rozvrhu tento den
        If VP22 >= nastrs.Fields(59).Value And Not rs1.Fields(37).Value Then
            odpocitane = True
            'ak je PP
            If VP8 > 0 Then VP8 = VP8 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP9 > 0 Then VP9 = VP9 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP10 > 0 Then VP10 = VP10 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            ' VP19 always loses the deduction when VP23 is below the threshold. Otherwise it loses
            ' it only when VP19 itself has reached the threshold.
            If VP23 >= nastrs.Fields(59).Value Then
                If VP19 >= nastrs.Fields(59).Value Then VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                VP23 = VP23 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            Else
                VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If
            If VP19 < 0 Then VP19 = 0
            ' VP28 copies VP19 here, and the stamp's field 28 is still added to it afterwards.
            VP28 = VP19 'dosledok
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
            rs1.Update(, False)
            posledna_zmena()
        End If

        ' The flag is copied into rs without Edit or Update, so saving it is left to the code that
        ' owns rs.
        rs.Fields(37).Value = rs1.Fields(37).Value
        znizit = 0
        VP26 = VP26 + rs1.Fields(26).Value
        VP27 = VP27 + rs1.Fields(27).Value
        VP28 = VP28 + rs1.Fields(28).Value
        VP29 = VP29 + rs1.Fields(29).Value
        VP30 = VP30 + rs1.Fields(30).Value
        VP31 = VP31 + rs1.Fields(31).Value
        ' VP32–VP34 are overwritten, not summed, so they hold the values of the last stamp
        ' processed.
        VP32 = CSng(rs1.Fields(32).Value)
        VP33 = CSng(rs1.Fields(33).Value)
        VP34 = CSng(rs1.Fields(34).Value)
        If rs1.Fields(5).Value = 11 Then
            ' A type 11 stamp whose current time is later than the shift time from column 17 plus
            ' the offset forces VP34 to 1.
            If rs.Fields(1).Value > PecDatOd Then VP34 = 1
        End If
        rs1.Edit()
        ' Clears the previous stamp's field 3 and saves it after its values have been counted.
        rs1.Fields(3).Value = 0
        rs1.Update(, False)
        posledna_zmena()

        rs1.Requery()
        rs1.Close()
        ' Leaving here keeps a successful run out of the handler, which would otherwise deduct a
        ' second time.
        Exit Sub
ChybaOsetruj:
        If Not rs1 Is Nothing Then rs1.Close()
        ' The handler runs after any error, including an empty day at MoveLast, so the totals may
        ' be partly updated at this point.
        VP28 = VP19 'dosledok

        ' Records on rs whether the main path had already deducted before the error.
        rs.Fields(37).Value = odpocitane
        AtTime = True
        ' No per-record flag exists here, so the deduction depends only on the totals reaching the
        ' threshold, unless it already ran above before the error.
        If VP22 >= nastrs.Fields(59).Value And Not odpocitane Then
            rs.Fields(37).Value = True
            If VP8 > 0 Then VP8 = VP8 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP9 > 0 Then VP9 = VP9 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            If VP10 > 0 Then VP10 = VP10 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            ' VP22znizene makes sure VP22 loses the deduction at most once across this branch and
            ' the VP19 branch below.
            If VP23 >= nastrs.Fields(59).Value Then
                VP23 = VP23 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                If VP22 >= nastrs.Fields(59).Value Then
                    VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                    VP22znizene = True
                End If
            Else
                ' With VP23 below the threshold, VP19 is only clamped here. It can still be
                ' reduced by the test that follows.
                If VP19 < 0 Then VP19 = 0
            End If
            If VP19 >= nastrs.Fields(59).Value Then
                VP19 = VP19 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                If Not VP22znizene Then VP22 = VP22 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If
            ' VP28 follows VP19 again after the handler's deduction. The other totals are then
            ' reduced and clamped at zero as on the main path.
            VP28 = VP19 'dosledok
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
            AtTime = False
        Else

        End If
    End Sub
End Module
