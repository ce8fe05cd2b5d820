' Processes one day's clock records in zaznamy(0) to zaznamy(pocet_zaznamov) against the settings
' row in nastrs, and writes one presence row per record plus extra rows for the gaps between
' records through zapis_do_databazy. It first derives shared time points from the first arrival:
' the adjusted planned end hpk, the shift window datum0 to datum1_prac_den, and the module-level
' interval zaciatok_odc to koniec_odc. It then sizes a top-up for type-7 gaps and walks the
' records. Before each zapis_do_databazy call it sets a VP or vp module value and zeroes it right
' after, so each write carries only its own amount. Gap hours pass through the running deductions
' kolko_odcitat and doplnit_dovolenku in record order, so earlier gaps absorb them first. A final
' row fills a holiday shortfall.
Partial Module module_tyzden

    ''' <summary>
    ''' Expects zaznamy to be filled up to index pocet_zaznamov, with zaznamy(0) holding the day's
    ''' first arrival and each next record's arrival closing the previous gap, and nastrs to be
    ''' positioned on the settings row. Cases 3, 13 and 15 also read personsrsw, whose field 17 is
    ''' compared with the arrival year. The expression Weekday(Date.FromOADate(x.ToOADate - 1),
    ''' FirstDayOfWeek.Sunday) shifts the date back one day, so Monday returns 1 and Sunday 7. A
    ''' test for 6 or 7 therefore means Saturday or Sunday, and fields 91 to 97 and 98 to 104 are
    ''' read per weekday.
    ''' </summary>
    Public Sub zapis_tyzden1(ByRef nastrs As DAO.Recordset)

        ' Module-level state is reset first because later steps add to platena_prestavka, compare
        ' against posledny_koniec and subtract tolerancia. The date 1.1.1900 serves as the "no
        ' value" marker throughout.
        platena_prestavka = 0
        posledny_koniec = "1.1.1900"
        tolerancia = 0

        Dim hod As Single
        Dim e As Short
        Dim nl As Decimal
        Dim sl As Object
        Dim minuty As Short
        Dim datum1 As Object
        Dim pkoniec As Object
        Dim datum1_prac_den As Date
        Dim m2 As Date
        Dim rs2 As DAO.Recordset
        Dim spolu_slu1 As Single
        Dim weekend As Object
        Dim hpk As Date
        Dim prvy As Byte
        Dim prestavka_koniec_n As Date
        Dim prestavka_zaciatok As Date
        Dim datum0 As Object
        Dim cislo2 As Object

        ' zisti_intervalh returns hours for the first arrival. Multiplied by 60 they become
        ' minutes, which are added to that day's midnight, so hpk briefly holds the arrival as a
        ' clock time before it is reused as the planned end.
        minuty = 60 * zisti_intervalh(zaznamy(0).prichod, nastrs)

        hpk = DateAdd(DateInterval.Minute, minuty, DateValue(zaznamy(0).prichod))
        ' weekend holds the weekday's scheduled start: the arrival date joined with the time in
        ' field 90 + weekday, converted implicitly when it is used as a date.
        weekend = DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value

        ' A negative difference means the arrival lies before the scheduled start, and the early
        ' time becomes tolerancia, capped at field 105 minutes. Example: start 06:00, field 105 =
        ' 15, arrival 05:50; weekend moves to 05:45, e = 5, so tolerancia = 15 - 5 = 10. An
        ' arrival at 05:30 gives e = -15, so tolerancia stays 15.
        If DateDiff1(DateInterval.Minute, weekend, hpk) < 0 Then

            tolerancia = nastrs.Fields(105).Value
            weekend = DateAdd(DateInterval.Minute, -(nastrs.Fields(105).Value), weekend)
            e = DateDiff1(DateInterval.Minute, weekend, hpk)
            If e > 0 Then tolerancia = tolerancia - e

        End If

        ' hpk becomes the planned end: the arrival date plus the time in field 97 + weekday. It
        ' moves to the next day when that end time is earlier than the start in field 90 +
        ' weekday, so with a start of 22:00 and an end of 06:00 on Tuesday the end is Wednesday
        ' 06:00.
        hpk = DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value, nastrs.Fields(97 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(97 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value
        ' The end is pulled forward by the early-arrival credit, so an end of 14:00 with
        ' tolerancia 10 becomes 13:50. Every gap after the last record runs to this value.
        hpk = DateAdd(DateInterval.Minute, -tolerancia, hpk)

        ' datum0 opens a shift-specific window, using the time in field 15 + smena of the first
        ' record. When that time is at or before the weekday's scheduled start it moves to the
        ' next day, so datum0 always lies after the start.
        datum0 = DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(15 + zaznamy(0).smena).Value
        If DateDiff1(DateInterval.Minute, datum0, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value) >= 0 Then datum0 = DateAdd(DateInterval.Day, 1, datum0)

        ' datum1_prac_den closes the window with field 18 + smena on datum0's date, and rolls to
        ' the next day when it would not come after datum0. Case 11 below pays the part of a
        ' type-11 gap that falls inside this window and books the parts outside it separately.
        datum1_prac_den = DateValue(datum0) & " " & nastrs.Fields(18 + zaznamy(0).smena).Value
        If DateDiff1(DateInterval.Minute, datum1_prac_den, datum0) >= 0 Then datum1_prac_den = DateAdd(DateInterval.Day, 1, datum1_prac_den)

        For e = 0 To pocet_zaznamov
        Next

        prvy = 1
        spolu_slu = 0
        spolu_pra = 0
        pocitaj_prestavky = 0

        ' The loop looks for the first type-11 departure whose rounded start falls inside the
        ' window. A gap that starts before datum0 but still runs past it also matches, and its
        ' start is clamped to datum0. Exit For skips the reset at the bottom of the loop, so only
        ' a match leaves prestavka_zaciatok off the 1.1.1900 marker.
        prestavka_zaciatok = "1.1.1900"

        For e = 0 To pocet_zaznamov

            If zaznamy(e).typ_odchodu = 11 Then

                i45 = 60 * zisti_interval(zaznamy(e).odchod, nastrs)
                prestavka_zaciatok = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(e).odchod))

                ' The gap ends at the next record's rounded arrival. After the last record there
                ' is no next arrival, so the gap end is the gap start plus field 3 hours.
                If e <> pocet_zaznamov Then
                    i45 = 60 * zisti_intervalh(zaznamy(e + 1).prichod, nastrs)
                    pkoniec = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(e + 1).prichod))
                Else
                    i45 = 60 * nastrs.Fields(3).Value
                    pkoniec = DateAdd(DateInterval.Minute, i45, prestavka_zaciatok)
                End If

                ' A difference from the gap start to datum0 at or below zero, and to
                ' datum1_prac_den at or above zero, places the start inside the window with both
                ' bounds included.
                If DateDiff1(DateInterval.Minute, prestavka_zaciatok, datum0) <= 0 AndAlso DateDiff1(DateInterval.Minute, prestavka_zaciatok, datum1_prac_den) >= 0 Then
                    Exit For
                End If

                If DateDiff1(DateInterval.Minute, prestavka_zaciatok, datum0) > 0 AndAlso DateDiff1(DateInterval.Minute, pkoniec, datum0) < 0 Then
                    prestavka_zaciatok = datum0
                    Exit For
                End If

            End If

            ' Reached for every non-type-11 record and for every type-11 gap that misses the
            ' window, so a rejected candidate never survives to the check after the loop.
            prestavka_zaciatok = "1.1.1900"

        Next

        ' Without a matching gap, the interval is placed relative to the weekday start: it ends
        ' field 59 hours after the start and lasts field 60 hours, with null fields counted as 0.
        ' Example: start 06:00, field 59 = 6 and field 60 = 0.5 give 11:30 to 12:00. With a match,
        ' the interval starts at the gap start and lasts field 60 hours.
        If prestavka_zaciatok = "1.1.1900" Then
            i45 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            zaciatok_odc = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value)
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value)
            koniec_odc = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value)
        Else
            zaciatok_odc = prestavka_zaciatok
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            koniec_odc = DateAdd(DateInterval.Minute, i45, prestavka_zaciatok)
        End If

        pocitaj_prestavky = 0

        kolko_odcitat = 0
        dovolenka_sucet = 0
        doplnit_dovolenku = 0

        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), zaznamy(0).prichod, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value, zaznamy(0).smena, nastrs)

        ' Sums the positive type-7 gaps, each running from a record's departure to the next
        ' arrival, or to hpk after the last record. IIf evaluates both of its arguments, so
        ' zaznamy must hold an element at index pocet_zaznamov + 1 even though the last record
        ' uses hpk. The same holds for every IIf below that mentions zaznamy(e + 1).
        For e = 0 To pocet_zaznamov

            hod = vypocitaj_medzeru(DateValue(zaznamy(e).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)
            If zaznamy(e).typ_odchodu = 7 Then If hod > 0 Then dovolenka_sucet = dovolenka_sucet + hod

        Next

        ' The sum is capped at field 2. The same hour amount caps VP12 in Case 7 and is the target
        ' of the final fill row.
        If dovolenka_sucet > IIf(IsDBNull(nastrs.Fields(2).Value), 0, nastrs.Fields(2).Value) Then dovolenka_sucet = IIf(IsDBNull(nastrs.Fields(2).Value), 0, nastrs.Fields(2).Value)

        ' doplnit_dovolenku is how far the capped sum falls short of the next multiple of field
        ' 110. An exact multiple, a zero sum, or a null or non-positive field 110 gives 0.
        ' Example: a sum of 3 with field 110 = 4 gives Fix(0.75) = 0, so (0 + 1) * 4 - 3 = 1; a
        ' sum of 8 gives 0.
        If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
            If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                doplnit_dovolenku = (Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * nastrs.Fields(110).Value - dovolenka_sucet
            Else
                doplnit_dovolenku = 0
            End If

        Else
            doplnit_dovolenku = 0
        End If

        ' The same shortfall is kept twice. pridat_k_dovolenke is added once to the type-7 amount
        ' in Case 7, while doplnit_dovolenku is taken from the other gap types in record order, so
        ' hours move between types rather than being created.
        pridat_k_dovolenke = doplnit_dovolenku

        posledny_koniec = "1.1.1900"

        ' neskory_prichod runs on every day except when field 70 is True and the day is a Saturday
        ' or Sunday. The same test later decides whether gaps are booked.
        If nastrs.Fields(70).Value = False Or (Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) <> 6 And Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) <> 7 And nastrs.Fields(70).Value = True) Then neskory_prichod(nastrs)

        For e = 0 To pocet_zaznamov

            sl = nastav_koniec_pracovnej_doby_preriadnusmene(zaznamy(e).odchod, DateValue(zaznamy(0).prichod), zaznamy(0).smena, nastrs) - nastav_zaciatok_pracovnej_doby_preriadnusmene(zaznamy(e).prichod, zaznamy(e).smena, nastrs)

            If sl < 0 Then

                kolko_odcitat = kolko_odcitat + 0.5

            End If

        Next

        kolko_odcitat = 0

        ' rs2 starts as Nothing; only Cases 3, 13 and 15 fill and close it.
        rs2 = Nothing

        For e = 0 To pocet_zaznamov

            ' A record's presence hours are its rounded departure hour minus its rounded arrival
            ' hour, plus 24 for each calendar day crossed. Example: in at 22:00 and out the next
            ' day at 06:00 gives 6 - 22 + 24 = 8. spolu_slu1 is a local Single that starts at 0
            ' and adds these hours across records.
            hod = zisti_interval(zaznamy(e).odchod, nastrs) - zisti_intervalh(zaznamy(e).prichod, nastrs) + DateDiff1(DateInterval.Day, zaznamy(e).prichod, zaznamy(e).odchod) * 24

            spolu_slu1 = spolu_slu1 + hod

            If e = pocet_zaznamov Then

                ' On the last record the total loses field 60 hours once it reaches field 59, so 8
                ' hours with field 59 = 6 and field 60 = 0.5 leaves 7.5. This reduced total feeds
                ' the weekend values and the final fill row.
                If spolu_slu1 >= IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) Then

                    spolu_slu1 = spolu_slu1 - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)

                End If

                ' vypocitaj_priplatky receives the adjusted planned end and runs before the last
                ' presence row is written.
                vypocitaj_priplatky(nastrs, hpk)

                ' On a Saturday or Sunday with field 70 True, the day's total goes to VP22 and
                ' VP23, and also to VP29 for Saturday or VP30 for Sunday. These are set before the
                ' write below, so only the last presence row carries them.
                If ((Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) = 6) Or (Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) = 7)) And nastrs.Fields(70).Value = True Then
                    VP22 = spolu_slu1
                    VP23 = spolu_slu1
                    VP19 = 0

                    VP28 = 0
                    If Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) = 6 Then VP29 = spolu_slu1
                    If Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) = 7 Then VP30 = spolu_slu1

                End If

            End If

            ' Writes the presence row for this record. The third argument is 0 for every record
            ' except the last, which gets 2 when its co is 2 and 1 otherwise; the shift is passed
            ' as smena + 1.
            zapis_do_databazy(zaznamy(e).zapis_prichod, zaznamy(e).zapis_odchod, IIf(e = pocet_zaznamov, IIf(zaznamy(e).co = 2, 2, 1), 0), zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, zaznamy(e).smena + 1, oindex, zaznamy(e).vp100)

            ' vynuluj runs only after the last presence row is written, while VP22 and VP23 are
            ' cleared after every row.
            If e = pocet_zaznamov Then vynuluj()

            VP22 = 0
            VP23 = 0

            ' A gap is booked when the day is not a field-70 weekend or the departure type is 9.
            ' It must also either lie between two records or, after the last record, start before
            ' hpk with co not equal to 2. A last departure at or after hpk leaves no gap.
            If (nastrs.Fields(70).Value = False Or (Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) <> 6 _
    And Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) <> 7 And nastrs.Fields(70).Value = True) Or zaznamy(e).typ_odchodu = 9) _
    AndAlso ((e <> pocet_zaznamov) Or (e = pocet_zaznamov And zaznamy(e).odchod < hpk And zaznamy(e).co <> 2)) Then

                ' prehod_prestavku maps the two departure types to a case code. Each branch
                ' measures the gap, sets a module value just before zapis_do_databazy and zeroes
                ' it right after.
                Select Case prehod_prestavku(zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1)
                    Case 11

                        ' cislo2 and datum1 clip the gap to the window: the start is the later of
                        ' the departure and datum0, and the end is the earlier of the gap end and
                        ' datum1_prac_den. Example with a window of 12:00 to 12:30, out at 11:45
                        ' and back at 12:45: 11:45 to 12:00 is booked before the window, 12:00 to
                        ' 12:30 is paid, and 12:30 to 12:45 is booked after it.
                        If zaznamy(e).odchod < datum0 Then
                            cislo2 = datum0
                        Else
                            cislo2 = zaznamy(e).odchod

                        End If

                        If IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod) > datum1_prac_den Then
                            datum1 = datum1_prac_den
                        Else
                            datum1 = IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod)
                        End If

                        ' The part before the window is measured from the departure and ends at
                        ' the gap end or at datum0, whichever comes first.
                        If zaznamy(e).odchod < datum0 Then
                            If IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod) < datum0 Then
                                m2 = IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod)
                                hod = vypocitaj_medzeru(DateValue(zaznamy(e).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                            Else
                                m2 = datum0
                                hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), datum0, zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                            End If


                            ' doplnit_dovolenku is consumed here. With 1 hour owed and 3 hours
                            ' measured, 2 remain and nothing is owed. With 1 owed and 0.5
                            ' measured, nothing is booked and 0.5 stays owed for later gaps. A
                            ' zero or negative hod adds its size to the amount owed.
                            If hod >= doplnit_dovolenku And hod > 0 Then
                                hod = hod - doplnit_dovolenku
                                doplnit_dovolenku = 0
                            Else
                                doplnit_dovolenku = doplnit_dovolenku - hod
                                hod = 0

                            End If


                            If hod > 0 Then

                                ' Field 24 selects the target: 0 gives VP16 with code 9, 1 gives
                                ' VP17 with code 10, and 2 gives VP15 with code 8; any other value
                                ' writes nothing. The row runs from one minute after this record's
                                ' arrival to m2. VP33 is set to 1 whenever this part is positive,
                                ' whatever field 24 holds.
                                If nastrs.Fields(24).Value = 0 Then
                                    VP16 = hod
                                    zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(e).prichod), m2, 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 9, oindex)
                                    VP16 = 0

                                End If

                                If nastrs.Fields(24).Value = 1 Then
                                    VP17 = hod
                                    zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(e).prichod), m2, 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 10, oindex)
                                    VP17 = 0

                                End If

                                If nastrs.Fields(24).Value = 2 Then
                                    VP15 = hod
                                    zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(e).prichod), m2, 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 8, oindex)
                                    VP15 = 0

                                End If

                                VP33 = 1

                            End If

                        End If

                        ' The in-window part is measured from cislo2 to datum1, floored at 0 and
                        ' added to platena_prestavka. It gets no row of its own and does not touch
                        ' doplnit_dovolenku.
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), datum1, cislo2, zaznamy(0).smena, nastrs)

                        If hod < 0 Then hod = 0
                        platena_prestavka = platena_prestavka + hod


                        ' A gap that ends after datum1_prac_den also has an after-window part,
                        ' measured from the later of the departure and datum1_prac_den to the gap
                        ' end. It is booked with the same field-24 choice as above, and VP34 flags
                        ' it.
                        If IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod) > datum1_prac_den Then

                            If zaznamy(e).odchod > datum1_prac_den Then
                                m2 = zaznamy(e).odchod
                                hod = vypocitaj_medzeru(DateValue(zaznamy(e).odchod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                            Else
                                m2 = datum1_prac_den
                                hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), datum1_prac_den, zaznamy(0).smena, nastrs)

                            End If

                            If hod >= doplnit_dovolenku And hod > 0 Then
                                hod = hod - doplnit_dovolenku
                                doplnit_dovolenku = 0
                            Else
                                doplnit_dovolenku = doplnit_dovolenku - hod
                                hod = 0

                            End If


                            If hod > 0 Then

                                If nastrs.Fields(24).Value = 0 Then
                                    VP16 = hod
                                    ' Here the row runs from m2 to the gap end.
                                    zapis_do_databazy(m2, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 9, oindex)
                                    VP16 = 0

                                End If

                                If nastrs.Fields(24).Value = 1 Then
                                    VP17 = hod
                                    zapis_do_databazy(m2, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 10, oindex)
                                    VP17 = 0

                                End If

                                If nastrs.Fields(24).Value = 2 Then
                                    VP15 = hod
                                    zapis_do_databazy(m2, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 8, oindex)
                                    VP15 = 0

                                End If


                                VP34 = 1

                            End If
                        End If

                    Case 9

                        ' Type-9 gaps are measured with the extra True argument to
                        ' vypocitaj_medzeru. kolko_odcitat is set to 0 before the booking loop, so
                        ' this step leaves a non-negative hod unchanged. A negative hod becomes 0,
                        ' and its size is carried in kolko_odcitat against later gaps.
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs, True)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        VP18 = hod

                        ' Type-9 hours, like type-23 and type-25 hours, add to spolu_slu, and a
                        ' code-11 row is written only when they are positive.
                        spolu_slu = spolu_slu + hod

                        If hod > 0 Then

                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 11, oindex)

                        End If
                        VP18 = 0

                    Case 7

                        ' Type-7 gaps skip the doplnit_dovolenku deduction and instead receive the
                        ' whole top-up once, capped at field 2, so hod 3 plus a top-up of 1 gives
                        ' VP12 = 4. pridat_k_dovolenke is zeroed here whether or not a row is
                        ' written. The write depends on hod, not on VP12, so a gap with hod 0
                        ' writes nothing even after a top-up.
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        VP12 = hod

                        VP12 = VP12 + pridat_k_dovolenke
                        pridat_k_dovolenke = 0


                        If VP12 > IIf(IsDBNull(nastrs.Fields(2).Value), 0, nastrs.Fields(2).Value) Then VP12 = IIf(IsDBNull(nastrs.Fields(2).Value), 0, nastrs.Fields(2).Value)

                        If hod > 0 Then
                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 5, oindex)
                        End If
                        VP12 = 0

                    Case 5

                        ' Type-5 gaps pass through both deductions and go to VP15 with code 8.
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        VP15 = hod

                        If hod > 0 Then

                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 8, oindex)

                        End If

                        VP15 = 0

                    Case 3

                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        ' Type-3 hours are split between code 41 (vp48) and code 42 (vp49) against
                        ' the yearly limit in field 76. With field 77 True the whole gap goes to
                        ' one code: 41 while the total from spoc plus the personsrsw field 18
                        ' carry-over is still below the limit, and 42 otherwise. The carry-over
                        ' counts only when the year in personsrsw field 17 matches the arrival
                        ' year.
                        If nastrs.Fields(77).Value Then

                            spoc(zaznamy(0).pindex, 41, (zaznamy(0).prichod), rs2)

                            If IIf(rs2.EOF, 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(18).Value, 0) < nastrs.Fields(76).Value Then

                                vp48 = hod
                                If hod > 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 41, oindex)
                                vp48 = 0

                            Else

                                vp49 = hod
                                If hod > 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 42, oindex)
                                vp49 = 0

                            End If

                        Else

                            ' Otherwise the running total is summed from the peciatky rows with
                            ' smena 41 for this person and year, up to the arrival date, and only
                            ' the part above the limit goes to code 42. Example: limit 40, 38
                            ' already used, carry-over 0 and hod 4 give 38 + 0 + 4 = 42, which
                            ' exceeds 40, so nl = 2. That leaves 2 hours under code 41 and 2 under
                            ' code 42.
                            rs2 = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41" & " and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")

                            nl = CDec(hod)

                            If IIf(IsDBNull(rs2.Fields(0).Value), 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") + nl <= nastrs.Fields(76).Value Then

                                nl = 0
                            Else
                                nl = nl + IIf(IsDBNull(rs2.Fields(0).Value), 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") - nastrs.Fields(76).Value
                            End If

                            ' nl is clamped to the range 0 to hod, so vp48 and vp49 add up to hod.
                            If nl < 0 Then nl = 0

                            If CSng(nl) > hod Then nl = CDec(hod)

                            vp48 = CDec(hod - CSng(nl))

                            If vp48 > 0 Then
                                zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 41, oindex)
                            End If
                            vp48 = 0

                            vp49 = nl
                            If vp49 > 0 Then
                                zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 42, oindex)
                            End If
                            vp49 = 0

                        End If

                        ' Closes the recordset that either branch above placed in rs2.
                        rs2.Close()


                    Case 13

                        ' Type-13 gaps use the same split as type 3. Field 79 chooses the mode,
                        ' field 78 is the limit, and personsrsw fields 20 and 21 are the
                        ' carry-overs. The running total is the rppv sum over smena 44, and the
                        ' codes are 44 (vp51) and 45 (vp52).
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        If nastrs.Fields(79).Value Then

                            spoc(zaznamy(0).pindex, 44, (zaznamy(0).prichod), rs2)

                            If IIf(rs2.EOF, 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0) < nastrs.Fields(78).Value Then
                                vp51 = hod
                                If hod > 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 44, oindex)
                                vp51 = 0
                            Else
                                vp52 = hod
                                If hod > 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 45, oindex)
                                vp52 = 0
                            End If

                        Else

                            rs2 = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44" & " and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")

                            nl = CDec(hod)


                            If IIf(IsDBNull(rs2.Fields(0).Value), 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) + nl <= nastrs.Fields(78).Value Then

                                nl = 0
                            Else
                                nl = nl + IIf(IsDBNull(rs2.Fields(0).Value), 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) - nastrs.Fields(78).Value
                            End If

                            If nl < 0 Then nl = 0

                            If CSng(nl) > hod Then nl = CDec(hod)

                            vp51 = CDec(hod - CSng(nl))

                            If vp51 > 0 Then
                                zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 44, oindex)
                            End If
                            vp51 = 0

                            vp52 = nl
                            If vp52 > 0 Then
                                zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 45, oindex)
                            End If
                            vp52 = 0

                        End If

                        rs2.Close()

                    'ZPD
                    Case 15
                        ' The same split again: field 81 chooses the mode and field 80 is the
                        ' limit, counted as 0 when null in the summing branch. personsrsw fields
                        ' 22 and 23 are the carry-overs, the running total is the zpdpv sum over
                        ' smena 46, and the codes are 46 (vp53) and 47 (vp54).
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)
                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If
                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If
                        If nastrs.Fields(81).Value Then
                            spoc(zaznamy(0).pindex, 46, (zaznamy(0).prichod), rs2)
                            If IIf(rs2.EOF, 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0) < nastrs.Fields(80).Value Then
                                vp53 = hod
                                If hod > 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 46, oindex)
                                vp53 = 0
                            Else
                                vp54 = hod
                                If hod > 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 47, oindex)
                                vp54 = 0
                            End If
                        Else
                            rs2 = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46" & " and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")
                            nl = CDec(hod)
                            If IIf(IsDBNull(rs2.Fields(0).Value), 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) + nl <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                                nl = 0
                            Else
                                nl = nl + IIf(IsDBNull(rs2.Fields(0).Value), 0, rs2.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) - IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)
                            End If
                            If nl < 0 Then nl = 0
                            If CSng(nl) > hod Then nl = CDec(hod)
                            vp53 = CDec(hod - CSng(nl))
                            If vp53 > 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 46, oindex)
                            vp53 = 0
                            vp54 = nl
                            If vp54 > 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 47, oindex)
                            vp54 = 0
                        End If
                        rs2.Close()

                    Case 17

                        ' Type-17 gaps pass through both deductions and go to vp50 with code 43.
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        vp50 = hod

                        If hod > 0 Then
                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 43, oindex)
                        End If

                        vp50 = 0

                    Case 19

                        ' Type-19 gaps pass through both deductions and go to VP20 with code 13.
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        VP20 = hod

                        If hod > 0 Then
                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 13, oindex)
                        End If

                        VP20 = 0


                    Case 21

                        ' Type-21 gaps pass through both deductions and go to VP16 with code 9,
                        ' the same target that field 24 = 0 selects elsewhere.
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        VP16 = hod

                        If hod > 0 Then
                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 9, oindex)
                        End If

                        VP16 = 0

                    Case 23

                        If True Or e = pocet_zaznamov Then
                            ' Type-23 hours use the rounded-hour difference from the presence rows
                            ' plus 24 for each day crossed. After the last record the gap runs to
                            ' planovany_odchod_z_pohotovosti instead of hpk, and the row written
                            ' below ends there too. Both deductions apply, and the result goes to
                            ' VP40 with code 33 and is added to spolu_slu.
                            hod = zisti_intervalh(IIf(e = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(e + 1).prichod), nastrs) - zisti_interval(zaznamy(e).odchod, nastrs) _
                                + DateDiff1(DateInterval.Day, zaznamy(e).odchod, IIf(e = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(e + 1).prichod)) * 24

                        Else
                            hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)
                        End If


                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        VP40 = hod
                        spolu_slu = spolu_slu + hod

                        If hod > 0 Then
                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 33, oindex)
                        End If

                        VP40 = 0

                    Case 25

                        If True Or e = pocet_zaznamov Then
                            ' Type-25 gaps are measured like type 23, pass through both
                            ' deductions, go to vp56 with code 52 and are added to spolu_slu.
                            hod = zisti_intervalh(IIf(e = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(e + 1).prichod), nastrs) - zisti_interval(zaznamy(e).odchod, nastrs) _
                                + DateDiff1(DateInterval.Day, zaznamy(e).odchod, IIf(e = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(e + 1).prichod)) * 24
                        Else
                            hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)
                        End If

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        vp56 = hod
                        spolu_slu = spolu_slu + hod


                        If hod > 0 Then
                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 52, oindex)
                        End If

                        vp56 = 0

                    Case 27
                        ' posledny_koniec is saved before the first measurement and restored
                        ' before the second, so whatever the first vypocitaj_medzeru call leaves
                        ' in it cannot affect the second. The first measurement only drives the
                        ' two deductions. hod is then remeasured with the extra True argument, and
                        ' that value goes to vp_65 with code 58 and a second departure type of 0.
                        prestavka_koniec_n = posledny_koniec

                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        posledny_koniec = prestavka_koniec_n

                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs, True)

                        vp_65 = hod

                        If hod > 0 Then
                            zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, 0, 58, oindex)

                        End If

                        vp_65 = 0

                    Case Else

                        ' Any other case code passes through both deductions and is booked by
                        ' field 24 the same way as the out-of-window parts of type-11 gaps,
                        ' writing whenever hod is not 0.
                        hod = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), zaznamy(e).odchod, zaznamy(0).smena, nastrs)

                        If hod >= kolko_odcitat Then
                            hod = hod - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - hod
                            hod = 0
                        End If

                        If hod >= doplnit_dovolenku And hod > 0 Then
                            hod = hod - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - hod
                            hod = 0
                        End If

                        If nastrs.Fields(24).Value = 0 Then
                            VP16 = hod

                            If Not hod = 0 Then zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 9, oindex)

                            VP16 = 0

                        End If

                        If nastrs.Fields(24).Value = 1 Then
                            VP17 = hod

                            If Not hod = 0 Then

                                zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 10, oindex)
                            End If

                            VP17 = 0

                        End If

                        If nastrs.Fields(24).Value = 2 Then

                            VP15 = hod

                            If Not hod = 0 Then
                                zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, hpk, zaznamy(e + 1).prichod), 3, zaznamy(e).typ_odchodu, zaznamy(e).typ_odchodu1, 8, oindex)
                            End If

                            VP15 = 0

                        End If
                End Select
            End If


        Next
        'nahradne volno k sviatkom a pracovnemu pokoju
        e = pocet_zaznamov

        ' The fill row is written when je_sviatok holds, zisti_ci_je_ddpp does not, and field 69
        ' is set. The hours short of field 2 become VP11 and are written with codes 4, 4, 0 and 4.
        ' Example: field 2 = 8 and a total of 5 after the field-60 deduction give VP11 = 3. The
        ' row runs from the last departure to the field 97 + weekday end time on the first
        ' arrival's date, without the next-day roll used for hpk.
        If Not zisti_ci_je_ddpp And je_sviatok And nastrs.Fields(69).Value Then

            hod = spolu_slu1

            If hod < nastrs.Fields(2).Value Then

                VP11 = nastrs.Fields(2).Value - hod

                zapis_do_databazy(zaznamy(e).odchod, IIf(e = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(97 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value, zaznamy(e + 1).prichod), 4, 4, 0, 4, oindex)

                VP11 = 0

            End If

        End If
    End Sub

End Module
