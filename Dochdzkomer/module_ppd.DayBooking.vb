Partial Module module_ppd

    ''' <summary>
    ''' Expects zaznamy to hold the day's records in time order, with pocet_zaznamov as the last
    ''' index. It also expects je_sviatok, oindex, personsrsw and datadb to be set already. Every
    ''' gap is measured from a record's departure to the next record's arrival, so the order of the
    ''' records matters. nastrs is read for its fields only and is never reassigned.
    ''' </summary>
    Sub zapis_den_ppd(ByRef nastrs As DAO.Recordset)
        ' Scratch hours for the current segment or gap. Each step below overwrites it, so its
        ' value is only meaningful right after the assignment that precedes a use.
        Dim a As Single
        Dim q2 As DAO.Recordset
        ' ab holds the part of a gap that goes over an annual limit in the limit-splitting cases.
        Dim roz, ab As Object
        ' Budget for the gaps counted in case 11 of the second pass. It is filled from the capped
        ' typ 11 total and drawn down record by record.
        Dim vyr_sviatok_sob_ned As Single
        ' Declared at method level, so its value carries over between loop iterations. Case 27
        ' reads it even when the current iteration did not assign it.
        Dim tab1 As Single
        Dim typ_pr As Byte
        Dim c As Short
        spolu_pra = 0

        ' Keeps the raw times in zapis_prichod and zapis_odchod before the trimming below. The
        ' per-record rows are then written with the recorded times, while all hour arithmetic uses
        ' the trimmed ones.
        For c = 0 To pocet_zaznamov
            zaznamy(c).zapis_odchod = zaznamy(c).odchod
            zaznamy(c).zapis_prichod = zaznamy(c).prichod
        Next c
        platena_prestavka = 0
        ' A pocet_zaznamov of -1 means there are no records. Field 106 minutes are added to the
        ' first arrival and field 107 minutes are taken off the last departure. A non-numeric
        ' value counts as 0. Example: with field 106 = 5, an arrival at 6:58 becomes 7:03.
        If pocet_zaznamov <> -1 Then
            zaznamy(0).prichod = DateAdd(DateInterval.Minute, IIf(IsNumeric(nastrs.Fields(106).Value), Val(nastrs.Fields(106).Value), 0), zaznamy(0).prichod)
            zaznamy(pocet_zaznamov).odchod = DateAdd(DateInterval.Minute, -IIf(IsNumeric(nastrs.Fields(107).Value), Val(nastrs.Fields(107).Value), 0), zaznamy(pocet_zaznamov).odchod)
        End If

        If zaznamy(0).pindex = 2 And (DateValue(zaznamy(0).prichod) = DateValue("2011-10-21")) Then
            Debug.Print("zaza")
        End If

        ' Resets the running totals for the dry pass. do_kedy_roby uses 1.1.1901 0:00 as a
        ' not-yet-set marker, and every later check compares against it by equality.
        roz = 1
        odpracovane = 0
        hodiny_spolu = 0
        Nadcas = 0
        hodiny_odpr_spolu = 0
        spolu_slu = 0
        pocitaj_prestavky = 0
        hodiny_prac = 0
        znizil = True
        odprac = 0
        do_kedy_roby = CDate("1.1.1901 0:00:00")
        ' Totals the hours that follow each record whose typ_odchodu is 11. These hours become the
        ' ceiling for the paid gaps booked in case 11 of the second pass.
        For c = 0 To pocet_zaznamov
            If zaznamy(c).typ_odchodu = 11 Then
                If c = pocet_zaznamov Then
                    ' A typ 11 last record has no next arrival, so it contributes field 3 in full.
                    ' It also seeds odprac and hodiny_prac with field 3, and the dry pass then
                    ' accumulates on top of that seed.
                    pocitaj_prestavky = pocitaj_prestavky + nastrs.Fields(3).Value
                    odprac = nastrs.Fields(3).Value
                    hodiny_prac = nastrs.Fields(3).Value
                Else
                    ' The gap is the helper value for the next arrival minus the helper value for
                    ' this departure, plus 24 for each calendar day between them. Example: if the
                    ' helpers give 22 for the departure and 2 for an arrival the next day, the gap
                    ' is 2 - 22 + 24 = 4.
                    pocitaj_prestavky = pocitaj_prestavky + zisti_intervalh(zaznamy(c + 1).prichod, nastrs) - zisti_interval(zaznamy(c).odchod, nastrs) + DateDiff1(DateInterval.Day, zaznamy(c).odchod, zaznamy(c + 1).prichod) * 24
                End If
            End If
        Next
        ' Caps the total at field 3. Example: gaps of 0.5 and 0.75 with field 3 = 1 give 1.
        pocitaj_prestavky = IIf(pocitaj_prestavky > nastrs.Fields(3).Value, nastrs.Fields(3).Value, pocitaj_prestavky)
        ' Copies the capped total into the budget, so the case 11 gaps of the second pass together
        ' never exceed it.
        vyr_sviatok_sob_ned = pocitaj_prestavky 'ak bol sviatok v sobotu alebo nedelu
        kolko_odcitat = 0
        dovolenka_sucet = 0
        ' Dry pass. No rows are written and its totals are reset before the second pass. What it
        ' leaves behind is dovolenka_sucet, the sum of the capped gaps after typ 7 records.
        For c = 0 To pocet_zaznamov

            ' Hours of segment c, computed from arrival to departure with the same helper-and-days
            ' formula as the gaps.
            a = zisti_interval(zaznamy(c).odchod, nastrs) - zisti_intervalh(zaznamy(c).prichod, nastrs) + DateDiff1(DateInterval.Day, zaznamy(c).prichod, zaznamy(c).odchod) * 24

            ' A segment can come out negative after trimming, for example when the departure falls
            ' before the shifted arrival. Such a segment counts as 0.
            If a < 0 Then a = 0
            hodiny_spolu = hodiny_spolu + a
            hodiny_prac = hodiny_prac + a
            ' Once the running total reaches field 26 plus field 60 (null counts as 0), the
            ' overshoot beyond that threshold is taken off a. Example: field 26 = 8, field 60 =
            ' 0.5, and hodiny_spolu goes from 6 to 9.5 with a = 3.5. Then a becomes 3.5 - ((9.5 -
            ' 8) - 0.5) = 2.5.
            If hodiny_spolu >= nastrs.Fields(26).Value + IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value) Then
                a = a - ((hodiny_spolu - nastrs.Fields(26).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            If a < 0 Then a = 0
            odprac = odprac + a
            ' One-time deduction, guarded by znizil. The first time odprac reaches field 59, field
            ' 60 is taken off odprac, hodiny_prac and hodiny_spolu. Example: field 59 = 6, field
            ' 60 = 0.5, odprac reaches 6.5 and drops to 6. A null field 59 means a threshold of 0,
            ' so the deduction happens on the first record.
            If znizil And odprac >= IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) Then
                znizil = False
                odprac = odprac - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                hodiny_prac = hodiny_prac - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                hodiny_spolu = hodiny_spolu - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If


            ' hodiny_prac received the untrimmed hours and odprac the trimmed ones, and both took
            ' the same field 60 deduction. Their difference is therefore the hours trimmed above
            ' the threshold.
            Nadcas = hodiny_prac - odprac
            ' On the first record where hodiny_spolu reaches field 26, do_kedy_roby is set to that
            ' record's arrival plus a hours. The marker check stops any later record from
            ' overwriting it.
            If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                do_kedy_roby = zaznamy(c).prichod
                do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
            End If

            ' The last record has no next arrival, so it is offered the full field 26. Any other
            ' record is offered the gap that vypocitaj_medzeru returns between its departure and
            ' the next arrival.
            If c = pocet_zaznamov Then
                a = nastrs.Fields(26).Value
            Else
                a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)
            End If
            ' Limits the gap so that hodiny_spolu never goes past field 26. Example: field 26 = 8,
            ' hodiny_spolu = 7 and a = 2 give a = 1. If hodiny_spolu is already at 8 or more, a
            ' turns non-positive and nothing is added.
            If a > 0 Then
                If hodiny_spolu + a > nastrs.Fields(26).Value Then
                    a = nastrs.Fields(26).Value - hodiny_spolu
                End If
                If a > 0 Then
                    hodiny_spolu = hodiny_spolu + a
                    ' Only gaps after typ 7 records feed dovolenka_sucet, and only the part that
                    ' fit under the cap.
                    If zaznamy(c).typ_odchodu = 7 Then
                        dovolenka_sucet = dovolenka_sucet + a
                    End If
                End If
            End If
        Next

        ' Computes how much is missing to round dovolenka_sucet up to the next multiple of field
        ' 110. Example: field 110 = 4 and a sum of 5 give 5/4 = 1.25, Fix 1, and (1+1)*4 - 5 = 3.
        ' An exact multiple, a sum of 0, or a field 110 that is null or not positive all give 0.
        If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
            If (dovolenka_sucet / nastrs.Fields(110).Value) <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                doplnit_dovolenku = ((Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * nastrs.Fields(110).Value) - dovolenka_sucet
            Else
                doplnit_dovolenku = 0
            End If
        Else
            doplnit_dovolenku = 0
        End If
        ' The top-up moves to pridat_k_dovolenke, which case 7 adds to a single gap.
        ' doplnit_dovolenku starts the second pass at 0.
        pridat_k_dovolenke = doplnit_dovolenku
        doplnit_dovolenku = 0
        posledny_koniec = CDate("1.1.1900")

        ' Resets the totals for the second pass. The field 3 seed of odprac and hodiny_prac is not
        ' repeated, so here they start at 0.
        roz = 1
        odpracovane = 0
        hodiny_spolu = 0
        Nadcas = 0
        hodiny_odpr_spolu = 0
        spolu_slu = 0
        pocitaj_prestavky = 0
        hodiny_prac = 0
        znizil = True
        odprac = 0
        do_kedy_roby = CDate("1.1.1901 0:00:00")
        q2 = Nothing
        ' Second pass. It repeats the dry pass arithmetic for each segment, then writes the
        ' record's row and, when the conditions hold, a row for the gap that follows it.
        For c = 0 To pocet_zaznamov

            a = zisti_interval(zaznamy(c).odchod, nastrs) - zisti_intervalh(zaznamy(c).prichod, nastrs) + DateDiff1(DateInterval.Day, zaznamy(c).prichod, zaznamy(c).odchod) * 24

            If a < 0 Then a = 0
            hodiny_spolu = hodiny_spolu + a
            hodiny_prac = hodiny_prac + a
            If hodiny_spolu >= nastrs.Fields(26).Value + IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value) Then
                a = a - ((hodiny_spolu - nastrs.Fields(26).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            End If

            If a < 0 Then a = 0
            odprac = odprac + a
            If znizil And odprac >= IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) Then
                znizil = False
                odprac = odprac - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                hodiny_prac = hodiny_prac - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                hodiny_spolu = hodiny_spolu - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If


            Nadcas = hodiny_prac - odprac
            If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                do_kedy_roby = zaznamy(c).prichod
                do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
            End If

            ' On the last record, unless it is typ 7, any outstanding doplnit_dovolenku is
            ' absorbed into the hours still free under field 26 before the surcharges are
            ' computed.
            If c = pocet_zaznamov Then
                If zaznamy(pocet_zaznamov).typ_odchodu <> 7 And doplnit_dovolenku > 0 Then
                    a = nastrs.Fields(26).Value
                    If hodiny_spolu + a > nastrs.Fields(26).Value Then
                        a = nastrs.Fields(26).Value - hodiny_spolu
                    End If
                    If a < 0 Then a = 0
                    ' If the free hours cover the outstanding amount, all of it is added and the
                    ' rest of a is left. Otherwise every free hour is used and the remainder stays
                    ' outstanding. Example: a = 2 and doplnit_dovolenku = 3 leave 1 outstanding.
                    If a >= doplnit_dovolenku And a > 0 Then
                        hodiny_spolu = hodiny_spolu + doplnit_dovolenku
                        a = a - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        hodiny_spolu = hodiny_spolu + a
                        doplnit_dovolenku = doplnit_dovolenku - a
                        a = 0
                    End If
                End If
                ' Runs once, after every segment of the day has been counted into the totals and
                ' before the last record's row is written.
                vypocitaj_priplatky(nastrs)

                'ak bol vykon v sobotu
                If ((Weekday(DateAdd(DateInterval.Day, -1, CDate(zaznamy(0).prichod)), FirstDayOfWeek.Sunday) = 6 Or Weekday(DateAdd(DateInterval.Day, -1, CDate(zaznamy(0).prichod)), FirstDayOfWeek.Sunday) = 7) And (IIf(je_sviatok, False, nastrs.Fields(70).Value) = True)) Then
                    ' The weekday, counted from Sunday, of the day before the first arrival is 6
                    ' or 7, so the first arrival falls on a Saturday or a Sunday. When that holds,
                    ' field 70 is true and je_sviatok is false, hodiny_prac goes into VP22 and
                    ' VP23 and VP19 and VP28 are cleared.
                    VP22 = hodiny_prac
                    VP23 = VP22
                    VP19 = 0
                    VP28 = 0
                End If

            End If

            ' Writes the record's row with the raw times and smena plus one. The third argument is
            ' 0 for every record except the last. The last record gets 2 when its co is 2 and 1
            ' otherwise.
            zapis_do_databazy(zaznamy(c).zapis_prichod, zaznamy(c).zapis_odchod, IIf(c = pocet_zaznamov, IIf(zaznamy(c).co = 2, 2, 1), 0), zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, zaznamy(c).smena + 1, oindex, zaznamy(c).vp100)
            ' vynuluj runs only after the final row of the day has been written.
            If c = pocet_zaznamov Then
                vynuluj()
            End If
            ' Cleared right after the write, so the VP22 and VP23 values set for the last record
            ' reach no other row.
            VP22 = 0
            VP23 = 0

            'prehodene prestavky tu

            If ((IIf(je_sviatok, False, nastrs.Fields(70).Value) = False) Or (((Weekday(DateAdd(DateInterval.Day, -1, CDate(zaznamy(0).prichod)), FirstDayOfWeek.Sunday) <> 6) And (Weekday(DateAdd(DateInterval.Day, -1, CDate(zaznamy(0).prichod)), FirstDayOfWeek.Sunday) <> 7)) And (IIf(je_sviatok, False, nastrs.Fields(70).Value) = True)) Or (zaznamy(c).typ_odchodu = 9)) AndAlso ((je_sviatok And nastrs.Fields(69).Value) Or ((c < pocet_zaznamov Or (c = pocet_zaznamov And zaznamy(c).co <> 2)) And Not (je_sviatok Or (nastrs.Fields(50 + Weekday(DateAdd(DateInterval.Day, -1, CDate(zaznamy(0).prichod)), FirstDayOfWeek.Sunday)).Value = False)))) Then
                ' prehod_prestavku maps the pair of departure types to the case number. A value
                ' with no matching case books nothing for a record that is not last.
                Select Case prehod_prestavku(zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1)
                    ' Paid gap. No row is written here. The hours go straight into
                    ' platena_prestavka and the working totals, limited by the remaining budget.
                    Case 11
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(3).Value
                        Else
                            a = zisti_intervalh(zaznamy(c + 1).prichod, nastrs) - zisti_interval(zaznamy(c).odchod, nastrs) + DateDiff1(DateInterval.Day, zaznamy(c).odchod, zaznamy(c + 1).prichod) * 24
                        End If
                        ' Example: with a budget of 0.5 and a gap of 0.75, a becomes 0.5 and the
                        ' budget 0. A later gap then gets 0. With a budget of 2 and a gap of 0.75,
                        ' the budget drops to 1.25.
                        If vyr_sviatok_sob_ned <= a Then
                            a = vyr_sviatok_sob_ned
                            vyr_sviatok_sob_ned = 0
                        Else
                            vyr_sviatok_sob_ned = vyr_sviatok_sob_ned - a
                        End If
                        If a < 0 Then a = 0
                        platena_prestavka = platena_prestavka + a
                        odprac = odprac + a
                        hodiny_prac = hodiny_prac + a
                        hodiny_spolu = hodiny_spolu + a
                    ' Unlike the other cases, case 9 does not limit a to field 26 minus
                    ' hodiny_spolu. Its hours also go into spolu_slu.
                    Case 9
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)
                        End If
                        If a < 0 Then a = 0
                        ' Any outstanding doplnit_dovolenku is taken from this gap first. Example:
                        ' a = 3 and doplnit_dovolenku = 1 give a = 2, doplnit_dovolenku = 0. A gap
                        ' of 0.5 gives a = 0 and leaves 0.5 outstanding.
                        If a >= doplnit_dovolenku And a > 0 Then
                            a = a - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - a
                            a = 0
                        End If
                        If a < 0 Then a = 0
                        hodiny_spolu = hodiny_spolu + a
                        If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If
                        ' VP18 carries the hours into the row with code 11. That row ends at the
                        ' next arrival or, for the last record, at the first arrival's date joined
                        ' with the time text in field 11 plus smena.
                        VP18 = a
                        spolu_slu = spolu_slu + a
                        If a > 0 Then
                            zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 11, oindex, "")
                        End If
                        VP18 = 0
                    ' The first gap for a record that is not last takes the whole
                    ' pridat_k_dovolenke top-up, which is zeroed so that no other gap gets it. The
                    ' field 26 limit is applied after the top-up is added, so the limit can cut
                    ' the top-up too.
                    Case 7
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)
                            a = a + pridat_k_dovolenke
                            pridat_k_dovolenke = 0
                        End If
                        If hodiny_spolu + a > nastrs.Fields(26).Value Then
                            a = nastrs.Fields(26).Value - hodiny_spolu
                        End If
                        If a < 0 Then a = 0
                        hodiny_spolu = hodiny_spolu + a

                        If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If
                        ' VP12 carries the hours into the row with code 5, and the row is written
                        ' only for a positive a.
                        VP12 = a
                        If a > 0 Then
                            zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 5, oindex, "")
                        End If
                        VP12 = 0
                    ' Limited by field 26 and reduced by any outstanding doplnit_dovolenku, then
                    ' booked through VP15 with code 8.
                    Case 5
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)
                        End If

                        If hodiny_spolu + a > nastrs.Fields(26).Value Then
                            a = nastrs.Fields(26).Value - hodiny_spolu
                        End If
                        If a < 0 Then a = 0
                        If a >= doplnit_dovolenku And a > 0 Then
                            a = a - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - a
                            a = 0
                        End If
                        If a < 0 Then a = 0
                        hodiny_spolu = hodiny_spolu + a
                        If ((hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00"))) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If
                        VP15 = a
                        If a > 0 Then
                            zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 8, oindex, "")
                        End If
                        VP15 = 0
                    ' Splits the gap between code 41 and code 42 against the annual limit in field
                    ' 76.
                    Case 3
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)
                        End If
                        If hodiny_spolu + a > nastrs.Fields(26).Value Then
                            a = nastrs.Fields(26).Value - hodiny_spolu
                        End If

                        If a < 0 Then a = 0
                        If a >= doplnit_dovolenku And a > 0 Then
                            a = a - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - a
                            a = 0
                        End If
                        If a < 0 Then a = 0
                        hodiny_spolu = hodiny_spolu + a
                        If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If

                        ' When field 77 is true, the split is all or nothing. If the year-to-date
                        ' total that spoc leaves in q2 (0 at EOF), plus personsrsw field 18 when
                        ' the arrival year equals personsrsw field 17, is below field 76, the
                        ' whole gap goes to code 41. Otherwise the whole gap goes to code 42.
                        If nastrs.Fields(77).Value Then
                            spoc(zaznamy(0).pindex, 41, zaznamy(0).prichod, q2)

                            If IIf(q2.EOF, 0, q2.Fields(0).Value) + IIf((Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value), personsrsw.Fields(18).Value, "0") < (nastrs.Fields(76).Value) Then
                                vp48 = a
                                If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 41, oindex, "")
                                vp48 = 0
                            Else
                                vp49 = a
                                If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 42, oindex, "")
                                vp49 = 0
                            End If
                        Else

                            ' Otherwise q2 sums nlpv over smena 41 rows for the same pindex and
                            ' year, up to and including the arrival date. personsrsw field 19 is
                            ' added in the matching year.
                            q2 = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")


                            ' ab becomes the part of a that goes past field 76, kept between 0 and
                            ' a. Example: a limit of 80, 78 already used and a = 4 give 82 > 80,
                            ' so ab = 4 + 78 - 80 = 2. Then 2 hours go to code 41 and 2 to code
                            ' 42.
                            ab = a
                            If (IIf(IsDBNull(q2.Fields(0).Value), 0, q2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") + ab) <= nastrs.Fields(76).Value Then
                                ab = 0
                            Else
                                ab = ab + IIf(IsDBNull(q2.Fields(0).Value), 0, q2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") - nastrs.Fields(76).Value
                            End If
                            If ab < 0 Then ab = 0
                            If ab > a Then ab = a
                            vp48 = a - ab


                            If vp48 > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 41, oindex, "")


                            vp48 = 0
                            vp49 = ab
                            If vp49 > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 42, oindex, "")


                            vp49 = 0


                        End If
                        ' Closes q2 whichever branch opened it.
                        q2.Close()
                    ' Same scheme as case 3, using fields 79 and 78, codes 44 and 45, rppv, and
                    ' personsrsw fields 20 and 21.
                    Case 13
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)
                        End If
                        If hodiny_spolu + a > nastrs.Fields(26).Value Then
                            a = nastrs.Fields(26).Value - hodiny_spolu
                        End If
                        If a < 0 Then a = 0
                        If a >= doplnit_dovolenku And a > 0 Then
                            a = a - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - a
                            a = 0
                        End If
                        If a < 0 Then a = 0
                        hodiny_spolu = hodiny_spolu + a
                        If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If

                        If nastrs.Fields(79).Value Then
                            spoc(zaznamy(0).pindex, 44, zaznamy(0).prichod, q2)

                            If IIf(q2.EOF, 0, q2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0) < (nastrs.Fields(78).Value) Then
                                vp51 = a
                                If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 44, oindex, "")
                                vp51 = 0
                            Else
                                vp52 = a
                                If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 45, oindex, "")
                                vp52 = 0
                            End If
                        Else

                            q2 = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")


                            ab = a
                            ' Example: a limit of 10, 10 already used and a = 3 give ab = 3, so
                            ' the whole gap goes to code 45.
                            If (IIf(IsDBNull(q2.Fields(0).Value), 0, q2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) + ab) <= nastrs.Fields(78).Value Then
                                ab = 0
                            Else
                                ab = ab + IIf(IsDBNull(q2.Fields(0).Value), 0, q2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) - nastrs.Fields(78).Value
                            End If
                            If ab < 0 Then ab = 0
                            If ab > a Then ab = a
                            vp51 = a - ab

                            If vp51 > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 44, oindex, "")

                            vp51 = 0
                            vp52 = ab
                            If vp52 > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 45, oindex, "")

                            vp52 = 0
                        End If
                        q2.Close()
                    ' Same scheme, using fields 81 and 80, codes 46 and 47, zpdpv, and personsrsw
                    ' fields 22 and 23.
                    Case 15
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)
                        End If
                        If hodiny_spolu + a > nastrs.Fields(26).Value Then
                            a = nastrs.Fields(26).Value - hodiny_spolu
                        End If
                        If a < 0 Then a = 0
                        If a >= doplnit_dovolenku And a > 0 Then
                            a = a - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - a
                            a = 0
                        End If
                        If a < 0 Then a = 0
                        hodiny_spolu = hodiny_spolu + a
                        If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If

                        If nastrs.Fields(81).Value Then
                            spoc(zaznamy(0).pindex, 46, zaznamy(0).prichod, q2)

                            If IIf(q2.EOF, 0, q2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0) < (nastrs.Fields(80).Value) Then
                                vp53 = a
                                If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 46, oindex, "")
                                vp53 = 0
                            Else
                                vp54 = a
                                If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 47, oindex, "")
                                vp54 = 0
                            End If
                        Else


                            q2 = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")


                            ab = a
                            ' A null field 80 counts as a limit of 0, so in this branch the whole
                            ' gap goes to code 47.
                            If (IIf(IsDBNull(q2.Fields(0).Value), 0, q2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) + ab) <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                                ab = 0
                            Else
                                ab = ab + IIf(IsDBNull(q2.Fields(0).Value), 0, q2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) - IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)
                            End If
                            If ab < 0 Then ab = 0
                            If ab > a Then ab = a
                            vp53 = a - ab

                            If vp53 > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 46, oindex, "")

                            vp53 = 0
                            vp54 = ab
                            If vp54 > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 47, oindex, "")

                            vp54 = 0
                        End If
                        q2.Close()

                    ' No annual limit here. The hours are booked through vp50 with code 43.
                    Case 17
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)

                        End If
                        If hodiny_spolu + a > nastrs.Fields(26).Value Then
                            a = nastrs.Fields(26).Value - hodiny_spolu
                        End If
                        If a < 0 Then a = 0
                        If a >= doplnit_dovolenku And a > 0 Then
                            a = a - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - a
                            a = 0
                        End If
                        If a < 0 Then a = 0
                        hodiny_spolu = hodiny_spolu + a
                        If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If
                        vp50 = a
                        If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 43, oindex, "")
                        vp50 = 0
                    ' No annual limit here. The hours are booked through VP20 with code 13.
                    Case 19
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)

                        End If
                        If hodiny_spolu + a > nastrs.Fields(26).Value Then
                            a = nastrs.Fields(26).Value - hodiny_spolu
                        End If
                        If a < 0 Then a = 0
                        If a >= doplnit_dovolenku And a > 0 Then
                            a = a - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - a
                            a = 0
                        End If
                        If a < 0 Then a = 0
                        hodiny_spolu = hodiny_spolu + a
                        If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If
                        VP20 = a
                        If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 13, oindex, "")
                        VP20 = 0
                    ' For a record that is not last, tab1 keeps the gap before the field 26 limit
                    ' and the doplnit_dovolenku deduction. For the last record, tab1 takes the
                    ' value of a after both.
                    Case 27
                        If c = pocet_zaznamov Then
                            a = nastrs.Fields(26).Value
                        Else
                            a = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), zaznamy(c).odchod, zaznamy(0).smena, nastrs)
                            tab1 = a
                        End If
                        If hodiny_spolu + a > nastrs.Fields(26).Value Then
                            a = nastrs.Fields(26).Value - hodiny_spolu
                        End If

                        If a < 0 Then a = 0
                        If a >= doplnit_dovolenku And a > 0 Then
                            a = a - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else

                            doplnit_dovolenku = doplnit_dovolenku - a
                            a = 0
                        End If

                        If c = pocet_zaznamov Then
                            tab1 = a
                        End If
                        If a < 0 Then a = 0
                        ' hodiny_spolu and vp_65 take tab1, while hodiny_prac takes a, so a gap
                        ' that is not last is counted in full toward hodiny_spolu. The row with
                        ' code 58 is written only when the adjusted a is positive.
                        hodiny_spolu = hodiny_spolu + tab1
                        hodiny_prac = hodiny_prac + a
                        If (hodiny_spolu >= nastrs.Fields(26).Value) And (do_kedy_roby = CDate("1.1.1901 0:00:00")) Then
                            do_kedy_roby = zaznamy(c).prichod
                            do_kedy_roby = DateAdd(DateInterval.Hour, CDbl(a), do_kedy_roby)
                        End If

                        vp_65 = tab1
                        If a > 0 Then zapis_do_databazy(zaznamy(c).odchod, IIf(c = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(c + 1).prichod), 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, 58, oindex, "")

                        vp_65 = 0
                    ' Only the last record books anything here. It fills whatever remains under
                    ' field 26 after the outstanding doplnit_dovolenku has been taken off.
                    Case Else
                        If (c = pocet_zaznamov) Then
                            a = nastrs.Fields(26).Value


                            If hodiny_spolu + a > nastrs.Fields(26).Value Then
                                a = nastrs.Fields(26).Value - hodiny_spolu
                            End If
                            If a < 0 Then a = 0
                            If a >= doplnit_dovolenku And a > 0 Then
                                a = a - doplnit_dovolenku
                                doplnit_dovolenku = 0
                            Else
                                doplnit_dovolenku = doplnit_dovolenku - a
                                a = 0
                            End If
                            If a < 0 Then a = 0
                            hodiny_spolu = hodiny_spolu + a
                            ' Field 24 picks the amount and code. A value of 0 gives VP16 with
                            ' code 9, 1 gives VP17 with code 10, and 2 gives VP15 with code 8. For
                            ' any other value no VP is set and typ_pr keeps its earlier value,
                            ' which is 0 on first use.
                            If nastrs.Fields(24).Value = 0 Then
                                VP16 = a
                                typ_pr = 9
                            End If
                            If nastrs.Fields(24).Value = 1 Then
                                VP17 = a
                                typ_pr = 10
                            End If
                            If nastrs.Fields(24).Value = 2 Then
                                VP15 = a
                                typ_pr = 8
                            End If
                            ' This segment runs from the last departure to the end of the shift.
                            If a <> 0 Then zapis_do_databazy(zaznamy(c).odchod, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, 3, zaznamy(c).typ_odchodu, zaznamy(c).typ_odchodu1, typ_pr, oindex, "")
                            ' Clears the VP amount chosen by field 24, so it does not carry into
                            ' later writes.
                            If nastrs.Fields(24).Value = 0 Then
                                VP16 = 0
                            End If
                            If nastrs.Fields(24).Value = 1 Then
                                VP17 = 0
                            End If
                            If nastrs.Fields(24).Value = 2 Then
                                VP15 = 0
                            End If

                        End If
                End Select
            End If
        Next
    End Sub

End Module
