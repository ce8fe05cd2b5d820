' Turns one day's list of arrival and departure records in zaznamy (indices 0 to pocet_zaznamov)
' for one person into booked database rows, using the shift times and limits in the nastrs
' settings row. It first derives a cutoff time (neskoro) and a night-shift end from the first
' record's shift, fixes the window kept in zaciatok_odc and koniec_odc, and sums the vacation gaps
' to work out a top-up that rounds vacation up to a multiple of column 110. The main loop then
' writes each attended interval through zapis_do_databazy and classifies the gap up to the next
' arrival, or up to the planned shift end after the last record, by the code prehod_prestavku
' returns. Each gap's hours are placed in a module-level VP or vp amount only around the write
' that needs them. Two balances, kolko_odcitat and doplnit_dovolenku, are drawn down gap by gap
' across the whole day, so the order of the records decides which gap absorbs them.
Partial Module mod_ppms
    ''' <summary>
    ''' nastrs is read by column index throughout and passed on to every helper. Every IIf here
    ''' evaluates both of its branches, so zaznamy(pocet_zaznamov + 1) is read even on the last
    ''' record, and the array must hold an element beyond pocet_zaznamov.
    ''' </summary>
    Sub zapis_den_ppms1(ByRef nastrs As DAO.Recordset)
        ' Lokalne premenne
        Dim j As Int16
        ' odpocitaj holds the hours of whatever segment is being measured and is reused for every
        ' calculation. dlhospv adds up the attended hours of all records and, as a local Single,
        ' starts at zero.
        Dim odpocitaj, dlhospv As Single
        ' Declared as Object, so neskoro can hold either the concatenated date-and-time string or
        ' the Date that DateAdd returns, and i and koniec_tr can hold either form of a gap end.
        Dim i, datumodp, koniec_tr, neskoro As Object
        Dim datumpri As Date
        ' The part of a limited leave gap that goes past the yearly allowance.
        Dim nad_limit As Decimal
        Dim smena1 As Byte
        Dim koniec_smeny_nocnej, uplat_do As Date
        ' Filled by spoc or by a direct query in the limited leave cases, and closed at the end of
        ' each of those cases.
        Dim j_rekord As DAO.Recordset
        ' The cutoff is built from the calendar date of the first arrival plus the time in column
        ' 15 + smena. zaznamy(0).smena chooses the column for every shift-based lookup in this
        ' routine, so all records are judged by the first record's shift.
        neskoro = DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(15 + zaznamy(0).smena).Value
        ' When DateDiff1 from the cutoff to the shift start (column 8 + smena) is zero or more,
        ' the cutoff moves one day forward. For example, if DateDiff1 gives 960 minutes from 06:00
        ' to a 22:00 start, neskoro becomes 06:00 on the following day.
        If DateDiff1(DateInterval.Minute, neskoro, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value) >= 0 Then neskoro = DateAdd(DateInterval.Day, 1, neskoro)
        ' The night-shift end takes the time in column 18 + smena on the cutoff's own date, so it
        ' follows neskoro when the cutoff was moved.
        koniec_smeny_nocnej = DateValue(neskoro) & " " & nastrs.Fields(18 + zaznamy(0).smena).Value
        ' The same one-day push as for the cutoff: a DateDiff1 of zero or more from this end to
        ' neskoro moves the end forward a day.
        If DateDiff1(DateInterval.Minute, koniec_smeny_nocnej, neskoro) >= 0 Then koniec_smeny_nocnej = DateAdd(DateInterval.Day, 1, koniec_smeny_nocnej)
        ' '1.1.1900' serves as the "not set" sentinel for dates throughout this routine.
        posledny_koniec = "1.1.1900"
        smena1 = 1
        ' Module-level totals. Later cases add to spolu_slu (cases 9, 23 and 25).
        spolu_slu = 0
        spolu_pra = 0
        ' uplat_do stays at the sentinel unless the search below finds a qualifying late
        ' departure.
        uplat_do = "1.1.1900"
        ' Looks for the first late departure (typ_odchodu 11) that falls in the cutoff window. The
        ' last statement of each pass resets uplat_do, so it keeps a value after the loop only
        ' when an Exit For fired.
        For j = 0 To pocet_zaznamov
            If zaznamy(j).typ_odchodu = 11 Then 'Ak je zaznam odchodu neskoro
                ' The helper's result is multiplied by 60 and added as minutes to midnight of the
                ' departure date, so it is used as an hour-of-day value. i45 is a module-level
                ' scratch variable reused for every such conversion.
                i45 = 60 * zisti_interval(zaznamy(j).odchod, nastrs)
                uplat_do = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(j).odchod))
                ' koniec_tr is the end of the gap after this departure. It is the next record's
                ' arrival rebuilt the same way, or, for the last record, uplat_do plus the hours
                ' in column 3.
                If j <> pocet_zaznamov Then
                    i45 = 60 * zisti_intervalh(zaznamy(j + 1).prichod, nastrs)
                    koniec_tr = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(j + 1).prichod))
                Else
                    i45 = 60 * nastrs.Fields(3).Value
                    koniec_tr = DateAdd(DateInterval.Minute, i45, uplat_do)
                End If
                ' First match: DateDiff1 from the departure to neskoro is zero or less, and to the
                ' night-shift end is zero or more. In that case the departure time itself starts
                ' the window.
                If DateDiff1(DateInterval.Minute, uplat_do, neskoro) <= 0 AndAlso DateDiff1(DateInterval.Minute, uplat_do, koniec_smeny_nocnej) >= 0 Then
                    Exit For
                ElseIf DateDiff1(DateInterval.Minute, uplat_do, neskoro) > 0 AndAlso DateDiff1(DateInterval.Minute, koniec_tr, neskoro) < 0 Then
                    uplat_do = neskoro
                    Exit For
                End If
            End If
            ' Reached by every record that did not exit, including late departures that matched
            ' neither test. Their time therefore never carries into the next pass or past the
            ' loop.
            uplat_do = "1.1.1900"
        Next

        ' With no qualifying late departure, the window is anchored to the shift start. It ends
        ' column 59 hours after the start and begins column 60 hours before that end, with DBNull
        ' read as 0. For example, a 06:00 start with 6 and 0.5 gives 11:30 to 12:00.
        If uplat_do = "1.1.1900" Then
            i45 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            zaciatok_odc = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value)
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value)
            koniec_odc = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value)
        Else
            ' Otherwise the window opens at the late departure, or at the cutoff it was clamped
            ' to, and lasts column 60 hours.
            zaciatok_odc = uplat_do
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            koniec_odc = DateAdd(DateInterval.Minute, i45, uplat_do)
        End If

        ' These are cleared before the passes below. kolko_odcitat and doplnit_dovolenku are
        ' afterwards consumed gap by gap in the main loop.
        pocitaj_prestavky = 0 : kolko_odcitat = 0 : dovolenka_sucet = 0 : doplnit_dovolenku = 0
        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), zaznamy(0).prichod, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value, zaznamy(0).smena, nastrs)
        ' Vacation pass: measures each record's following gap with vypocitaj_medzeru, which takes
        ' the end before the start. It sums only positive results of gaps whose raw typ_odchodu is
        ' 7, whereas the main loop classifies by prehod_prestavku.
        For j = 0 To pocet_zaznamov
            ' The gap end is the next arrival. For the last record it is the planned shift end:
            ' the column 11 + smena time on the first arrival's date, one day later when DateDiff1
            ' from the column 8 + smena time to that end time is negative.
            odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(j).odchod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
            If zaznamy(j).typ_odchodu = 7 Then
                If odpocitaj > 0 Then dovolenka_sucet = dovolenka_sucet + odpocitaj
            End If
        Next

        ' Column 110 is the step that vacation is rounded up to. A null or non-positive step gives
        ' no top-up.
        If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
            ' When the total is not a whole multiple of the step, the top-up is the distance to
            ' the next multiple. For example, step 4 and total 6 give 6 / 4 = 1.5, so the top-up
            ' is (1 + 1) * 4 - 6 = 2 hours.
            If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                doplnit_dovolenku = (Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * nastrs.Fields(110).Value - dovolenka_sucet
            Else
                doplnit_dovolenku = 0
            End If
        Else
            doplnit_dovolenku = 0
        End If
        ' The same amount is held twice. pridat_k_dovolenke is added to the first vacation
        ' booking, while doplnit_dovolenku is subtracted from the non-vacation gaps that follow,
        ' until they have absorbed all of it.
        pridat_k_dovolenke = doplnit_dovolenku

        ' Set back to the sentinel so that neskory_prichod starts from it, whatever the vacation
        ' pass left there.
        posledny_koniec = "1.1.1900"
        neskory_prichod(nastrs)

        ' Hlavný cyklus.
        For j = 0 To pocet_zaznamov
            ' Attended length in hours: the departure hour minus the arrival hour, plus 24 for
            ' each day crossed. For example, helpers giving 22 and 6 with a DateDiff1 of one day
            ' yield 6 - 22 + 24 = 8.
            odpocitaj = zisti_interval(zaznamy(j).odchod, nastrs) - zisti_intervalh(zaznamy(j).prichod, nastrs) + DateDiff1(DateInterval.Day, zaznamy(j).prichod, zaznamy(j).odchod) * 24
            dlhospv = dlhospv + odpocitaj
            If j = pocet_zaznamov Then
                ' Once the last record is added, the day total loses column 60 hours if it has
                ' reached column 59 hours. These are the same two columns that size the window
                ' above.
                If dlhospv >= IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) Then dlhospv = dlhospv - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                ' vypocitaj_priplatky receives the planned shift end and runs before the final
                ' record's write, and vynuluj runs right after that write. The two calls therefore
                ' bracket the last zapis_do_databazy of the attended intervals.
                vypocitaj_priplatky(nastrs, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value)
            End If
            ' Each record's attended interval is written before its gap is handled. The third
            ' argument is 0 for inner records and 1 or 2 for the last one (2 when its co is 2).
            ' The shift index is passed one-based.
            zapis_do_databazy(zaznamy(j).zapis_prichod, zaznamy(j).zapis_odchod, IIf(j = pocet_zaznamov, IIf(zaznamy(j).co = 2, 2, 1), 0), zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, zaznamy(j).smena + 1, oindex, zaznamy(j).vp100)
            If j = pocet_zaznamov Then vynuluj()
            ' Cleared on every pass, before any gap booking.
            VP22 = 0 : VP23 = 0
            ' In the part after AndAlso, And binds tighter than Or. Inner records therefore pass
            ' it, while the last record passes only when its departure is before the planned shift
            ' end and its co is not 2.
            If (True Or nastrs.Fields(70).Value = False Or (Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) <> 6 And Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday) <> 7) And nastrs.Fields(70).Value = True Or zaznamy(j).typ_odchodu = 9) AndAlso (Not (j = pocet_zaznamov) Or j = pocet_zaznamov And zaznamy(j).odchod < CDate(IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod)) And zaznamy(j).co <> 2) Then
                ' The booking type comes from prehod_prestavku applied to both departure codes,
                ' not from typ_odchodu alone. Each case measures the gap, draws it down against
                ' the pending balances, and places the rest in one module-level amount. That
                ' amount is set just for the write and cleared afterwards, so it never leaks into
                ' a later row.
                Select Case prehod_prestavku(zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1)
                    Case 11 'Typ odchodu -> Neskoro
                        ' datumodp becomes the later of the departure and the cutoff.
                        If zaznamy(j).odchod < neskoro Then
                            datumodp = neskoro
                        Else
                            datumodp = zaznamy(j).odchod
                        End If
                        ' i becomes the earlier of the gap end and the night-shift end. The span
                        ' from datumodp to i thus lies between the two limits.
                        If IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod) > koniec_smeny_nocnej Then
                            i = koniec_smeny_nocnej
                        Else
                            i = IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod)
                        End If
                        ' Only when the departure is before the cutoff is there a part of the gap
                        ' to book as an absence before it.
                        If zaznamy(j).odchod < neskoro Then
                            ' That part ends at the gap end or at the cutoff, whichever comes
                            ' first. Its length is measured from the departure to that point.
                            If CDate(IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod)) < neskoro Then
                                datumpri = CDate(IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod))
                                odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(j).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                            Else
                                datumpri = neskoro
                                odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), neskoro, zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                            End If
                            ' Draws the pending vacation top-up from this amount. For example, 3
                            ' hours against a top-up of 2 books 1 hour and clears the top-up,
                            ' while 1.5 against 2 books nothing and leaves 0.5 for later gaps.
                            If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                                odpocitaj = odpocitaj - doplnit_dovolenku
                                doplnit_dovolenku = 0
                            Else
                                doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                                odpocitaj = 0
                            End If
                            If odpocitaj > 0 Then
                                ' Column 24 chooses the absence kind: 0 writes VP16 under code 9,
                                ' 1 writes VP17 under code 10, and 2 writes VP15 under code 8. Any
                                ' other value writes nothing. The row starts one minute after the
                                ' record's arrival and ends at datumpri.
                                If nastrs.Fields(24).Value = 0 Then
                                    VP16 = odpocitaj
                                    zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(j).prichod), datumpri, 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 9, oindex)
                                    VP16 = 0
                                End If
                                If nastrs.Fields(24).Value = 1 Then
                                    VP17 = odpocitaj
                                    zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(j).prichod), datumpri, 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 10, oindex)
                                    VP17 = 0
                                End If
                                If nastrs.Fields(24).Value = 2 Then
                                    VP15 = odpocitaj
                                    zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(j).prichod), datumpri, 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 8, oindex)
                                    VP15 = 0
                                End If
                                ' Raised once a before-cutoff absence row has been written for
                                ' this record.
                                VP33 = 1
                            End If
                        End If
                        ' The span between the cutoff and the night-shift end is clamped at zero
                        ' and added to platena_prestavka, not written as a row of its own.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), i, datumodp, zaznamy(0).smena, nastrs)
                        If odpocitaj < 0 Then odpocitaj = 0
                        platena_prestavka = platena_prestavka + odpocitaj

                        ' Only when the gap runs past the night-shift end is the part after it
                        ' booked as an absence. It starts at the departure if that is already past
                        ' the end, otherwise at the end itself.
                        If IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod) > koniec_smeny_nocnej Then
                            If zaznamy(j).odchod > koniec_smeny_nocnej Then
                                datumpri = zaznamy(j).odchod
                                odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(j).odchod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                            Else
                                datumpri = koniec_smeny_nocnej
                                odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), koniec_smeny_nocnej, zaznamy(0).smena, nastrs)
                            End If
                            ' The same top-up draw-down as for the part before the cutoff, so
                            ' whatever that part did not absorb is taken here.
                            If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                                odpocitaj = odpocitaj - doplnit_dovolenku
                                doplnit_dovolenku = 0
                            Else
                                doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                                odpocitaj = 0
                            End If
                            If odpocitaj > 0 Then
                                ' The same column 24 mapping as above, but this row runs from
                                ' datumpri to the gap end.
                                If nastrs.Fields(24).Value = 0 Then
                                    VP16 = odpocitaj
                                    zapis_do_databazy(datumpri, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 9, oindex)
                                    VP16 = 0
                                End If
                                If nastrs.Fields(24).Value = 1 Then
                                    VP17 = odpocitaj
                                    zapis_do_databazy(datumpri, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 10, oindex)
                                    VP17 = 0
                                End If
                                If nastrs.Fields(24).Value = 2 Then
                                    VP15 = odpocitaj
                                    zapis_do_databazy(datumpri, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 8, oindex)
                                    VP15 = 0
                                End If
                                ' Raised once an after-end absence row has been written.
                                VP34 = 1
                            End If
                        End If
                    Case 9 'Typ odchodu -> Sluzobna cesta
                        ' Business trip. Only this case and case 27 pass the extra True to
                        ' vypocitaj_medzeru. From here on, the planned shift end gains a day when
                        ' the column 8 + smena time is at or after the column 11 + smena time, for
                        ' example a 22:00 start with a 06:00 end.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs, True)
                        ' kolko_odcitat is taken first. For example, 2 hours against 0.5 pending
                        ' books 1.5 and clears it, while 0.3 against 0.5 books nothing and carries
                        ' 0.2 on to the next gap.
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        ' The vacation top-up is drawn second, so a gap has to outlast both
                        ' balances before anything is booked.
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        VP18 = odpocitaj
                        ' Trip hours are also added to spolu_slu, even when they are zero.
                        spolu_slu = spolu_slu + odpocitaj
                        If odpocitaj > 0 Then
                            ' Code 11 row from the departure to the gap end, written only for a
                            ' positive amount.
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 11, oindex)
                        End If
                        VP18 = 0
                    Case 7 'Typ odchodu -> Dovolenka
                        ' Vacation draws down kolko_odcitat but not the top-up, because the top-up
                        ' is added to it instead.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        ' VP12 carries this gap plus the whole pending top-up. pridat_k_dovolenke
                        ' is then zeroed, so only the first vacation gap receives it. The row is
                        ' still written only when the gap itself is positive.
                        VP12 = odpocitaj
                        VP12 = VP12 + pridat_k_dovolenke
                        pridat_k_dovolenke = 0
                        If odpocitaj > 0 Then
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 5, oindex)
                        End If
                        VP12 = 0
                    Case 5 'Typ odchodu -> Pracovne volno
                        ' Leave of this kind is written as a code 8 row through VP15, after both
                        ' draw-downs.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        VP15 = odpocitaj
                        If odpocitaj > 0 Then
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 8, oindex)
                        End If
                        VP15 = 0
                    Case 3 'Typ odchodu -> Platene volno
                        ' Limited paid leave: the yearly allowance in column 76 decides whether
                        ' the gap is booked as code 41, as code 42, or split between the two.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        ' When column 77 is set, the test is all or nothing. spoc fills j_rekord
                        ' with the amount already used for code 41 (0 on an empty result).
                        ' personsrsw column 18 is added when the arrival year equals its column
                        ' 17. If that sum is below column 76, the whole gap goes to code 41
                        ' through vp48; otherwise it all goes to code 42 through vp49.
                        If nastrs.Fields(77).Value Then
                            spoc(zaznamy(0).pindex, 41, zaznamy(0).prichod, j_rekord)
                            If IIf(j_rekord.EOF, 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(18).Value, "0") < nastrs.Fields(76).Value Then
                                vp48 = odpocitaj
                                If odpocitaj > 0 Then
                                    zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 41, oindex)
                                End If
                                vp48 = 0
                            Else
                                vp49 = odpocitaj
                                If odpocitaj > 0 Then
                                    zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 42, oindex)
                                End If
                                vp49 = 0
                            End If
                        Else
                            ' Otherwise the gap is split at the limit. The query sums nlpv over
                            ' this person's code 41 rows of the same year, up to and including
                            ' this date. A SUM over no rows returns Null, which is read as 0.
                            j_rekord = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & CStr(Year(zaznamy(0).prichod)) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")
                            nad_limit = odpocitaj
                            ' nad_limit is the part that goes past the allowance once earlier use
                            ' and personsrsw column 19 are counted. For example, limit 40, used 36
                            ' and a gap of 8 give 36 + 8 = 44 > 40, so nad_limit = 8 + 36 - 40 =
                            ' 4.
                            If IIf(IsDBNull(j_rekord.Fields(0).Value), 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") + nad_limit <= nastrs.Fields(76).Value Then
                                nad_limit = 0
                            Else
                                nad_limit = nad_limit + IIf(IsDBNull(j_rekord.Fields(0).Value), 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") - nastrs.Fields(76).Value
                            End If
                            ' Clamped to between 0 and the gap, so the two rows always add up to
                            ' the gap. In the example above, 4 hours go under code 41 and 4 under
                            ' code 42.
                            If nad_limit < 0 Then nad_limit = 0
                            If nad_limit > odpocitaj Then nad_limit = odpocitaj
                            vp48 = odpocitaj - nad_limit
                            If vp48 > 0 Then
                                zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 41, oindex)
                            End If
                            vp48 = 0
                            vp49 = nad_limit
                            If vp49 > 0 Then zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 42, oindex)
                            vp49 = 0
                        End If
                        ' Reached after either branch; each limited case opens j_rekord again
                        ' before using it.
                        j_rekord.Close()
                    Case 13 'Typ odchodu -> Ocr. volno pracovne
                        ' The same scheme as case 3, with flag column 79, limit column 78,
                        ' personsrsw columns 20 and 21, codes 44 and 45 through vp51 and vp52, and
                        ' the rppv column summed for code 44.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        If nastrs.Fields(79).Value Then
                            spoc(zaznamy(0).pindex, 44, zaznamy(0).prichod, j_rekord)
                            ' All-or-nothing branch: the whole gap goes to code 44 while the used
                            ' amount plus personsrsw column 20 is below column 78, and otherwise
                            ' to code 45.
                            If IIf(j_rekord.EOF, 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0) < nastrs.Fields(78).Value Then
                                vp51 = odpocitaj
                                If odpocitaj > 0 Then
                                    zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 44, oindex)
                                End If
                                vp51 = 0
                            Else
                                vp52 = odpocitaj
                                If odpocitaj > 0 Then
                                    zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 45, oindex)
                                End If
                                vp52 = 0
                            End If
                        Else
                            j_rekord = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & CStr(Year(zaznamy(0).prichod)) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")
                            nad_limit = odpocitaj
                            ' Split branch: the part beyond column 78 goes to code 45 and the rest
                            ' to code 44, clamped so that the two rows add up to the gap.
                            If IIf(IsDBNull(j_rekord.Fields(0).Value), 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) + nad_limit <= nastrs.Fields(78).Value Then
                                nad_limit = 0
                            Else
                                nad_limit = nad_limit + IIf(IsDBNull(j_rekord.Fields(0).Value), 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) - nastrs.Fields(78).Value
                            End If
                            If nad_limit < 0 Then nad_limit = 0
                            If nad_limit > odpocitaj Then nad_limit = odpocitaj
                            vp51 = odpocitaj - nad_limit
                            If vp51 > 0 Then
                                zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 44, oindex)
                            End If
                            vp51 = 0
                            vp52 = nad_limit
                            If vp52 > 0 Then zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 45, oindex)
                            vp52 = 0
                        End If
                        j_rekord.Close()
                    Case 15 'Typ odchodu -> Zakladne prikazne dni letecky personal
                        ' The same scheme again, with flag column 81, limit column 80, personsrsw
                        ' columns 22 and 23, codes 46 and 47 through vp53 and vp54, and zpdpv
                        ' summed for code 46. Only the split branch reads a null limit as 0.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        If nastrs.Fields(81).Value Then
                            spoc(zaznamy(0).pindex, 46, zaznamy(0).prichod, j_rekord)
                            ' All-or-nothing branch: code 46 while the used amount plus personsrsw
                            ' column 22 is below column 80, and code 47 otherwise.
                            If IIf(j_rekord.EOF, 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0) < nastrs.Fields(80).Value Then
                                vp53 = odpocitaj
                                If odpocitaj > 0 Then
                                    zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 46, oindex)
                                End If
                                vp53 = 0
                            Else
                                vp54 = odpocitaj
                                If odpocitaj > 0 Then
                                    zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 47, oindex)
                                End If
                                vp54 = 0
                            End If
                        Else
                            j_rekord = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & CStr(Year(zaznamy(0).prichod)) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")
                            nad_limit = odpocitaj
                            ' Split branch: the overflow beyond the limit goes to code 47 and the
                            ' remainder to code 46.
                            If IIf(IsDBNull(j_rekord.Fields(0).Value), 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) + nad_limit <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                                nad_limit = 0
                            Else
                                nad_limit = nad_limit + IIf(IsDBNull(j_rekord.Fields(0).Value), 0, j_rekord.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) - IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)
                            End If
                            If nad_limit < 0 Then nad_limit = 0
                            If nad_limit > odpocitaj Then nad_limit = odpocitaj
                            vp53 = odpocitaj - nad_limit
                            If vp53 > 0 Then
                                zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 46, oindex)
                            End If
                            vp53 = 0
                            vp54 = nad_limit
                            If vp54 > 0 Then zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 47, oindex)
                            vp54 = 0
                        End If
                        j_rekord.Close()
                    Case 17 'Typ odchodu -> Svatok vo sviatok
                        ' Booked as code 43 through vp50 after both draw-downs.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        vp50 = odpocitaj
                        If odpocitaj > 0 Then
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 43, oindex)
                        End If
                        vp50 = 0
                    Case 19 'Typ odchodu -> Dopravna nehoda
                        ' Booked as code 13 through VP20 after both draw-downs.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        VP20 = odpocitaj
                        If odpocitaj > 0 Then
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 13, oindex)
                        End If
                        VP20 = 0
                    Case 21 'Typ odchodu -> Skolenie
                        ' Booked as code 9 through VP16, the same code that column 24 value 0 uses
                        ' elsewhere.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        VP16 = odpocitaj
                        If odpocitaj > 0 Then
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 9, oindex)
                        End If
                        VP16 = 0
                    Case 23 'Typ odchodu -> Pohotovost
                        If True Or j = pocet_zaznamov Then
                            ' Standby length comes from the clock helpers, like the attended
                            ' length: the hour of the gap end minus the departure hour, plus 24
                            ' per day crossed. For the last record the gap ends at
                            ' planovany_odchod_z_pohotovosti rather than at the planned shift end.
                            ' For example, 16 to 22 on the same day gives 6.
                            odpocitaj = zisti_intervalh(IIf(j = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(j + 1).prichod), nastrs) - zisti_interval(zaznamy(j).odchod, nastrs) + DateDiff1(DateInterval.Day, zaznamy(j).odchod, IIf(j = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(j + 1).prichod)) * 24
                        Else
                            odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        End If
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        ' Standby hours go to VP40 and also into spolu_slu. The code 33 row ends
                        ' at planovany_odchod_z_pohotovosti for the last record.
                        VP40 = odpocitaj
                        spolu_slu = spolu_slu + odpocitaj
                        If odpocitaj > 0 Then
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 33, oindex)
                        End If
                        VP40 = 0
                    Case 25 'Typ odchodu -> Ocr.volnopracovne -> ZAP
                        If True Or j = pocet_zaznamov Then
                            ' Measured the same way as standby, then booked as code 52 through
                            ' vp56 and added to spolu_slu.
                            odpocitaj = zisti_intervalh(IIf(j = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(j + 1).prichod), nastrs) - zisti_interval(zaznamy(j).odchod, nastrs) + DateDiff1(DateInterval.Day, zaznamy(j).odchod, IIf(j = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(j + 1).prichod)) * 24
                        Else
                            odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        End If
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        vp56 = odpocitaj
                        spolu_slu = spolu_slu + odpocitaj
                        If odpocitaj > 0 Then
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 52, oindex)
                        End If
                        vp56 = 0
                    Case 27 'Typ odchodu -> Cestovne nahrada
                        ' Measured with vypocitaj_medzeru and the extra True, as in case 9. The
                        ' code 58 row still ends at planovany_odchod_z_pohotovosti for the last
                        ' record.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs, True)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        vp_65 = odpocitaj
                        If odpocitaj > 0 Then
                            zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 58, oindex)
                        End If
                        vp_65 = 0
                    Case Else
                        ' Any other code is booked as the absence kind that column 24 chooses,
                        ' with the same mapping as the late-departure parts.
                        odpocitaj = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), zaznamy(j).odchod, zaznamy(0).smena, nastrs)
                        If odpocitaj >= kolko_odcitat Then
                            odpocitaj = odpocitaj - kolko_odcitat
                            kolko_odcitat = 0
                        Else
                            kolko_odcitat = kolko_odcitat - odpocitaj
                            odpocitaj = 0
                        End If
                        If odpocitaj >= doplnit_dovolenku And odpocitaj > 0 Then
                            odpocitaj = odpocitaj - doplnit_dovolenku
                            doplnit_dovolenku = 0
                        Else
                            doplnit_dovolenku = doplnit_dovolenku - odpocitaj
                            odpocitaj = 0
                        End If
                        If nastrs.Fields(24).Value = 0 Then
                            VP16 = odpocitaj
                            ' A nonzero Single converts to True. After the top-up draw-down the
                            ' amount is either 0 or the gap minus a smaller top-up, so it cannot
                            ' be negative and only positive amounts are written.
                            If odpocitaj Then
                                zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 9, oindex)
                            End If
                            VP16 = 0
                        End If
                        If nastrs.Fields(24).Value = 1 Then
                            VP17 = odpocitaj
                            If odpocitaj Then
                                zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 10, oindex)
                            End If
                            VP17 = 0
                        End If
                        If nastrs.Fields(24).Value = 2 Then
                            VP15 = odpocitaj
                            If odpocitaj Then
                                zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 3, zaznamy(j).typ_odchodu, zaznamy(j).typ_odchodu1, 8, oindex)
                            End If
                            VP15 = 0
                        End If
                End Select
            End If
        Next
        ' When the loop ends, the counter is one past pocet_zaznamov. It is set back because the
        ' expression below picks the planned shift end through j = pocet_zaznamov and also reads
        ' zaznamy(j + 1).
        j = pocet_zaznamov
        ' Applies only when zisti_ci_je_ddpp is false, je_sviatok is true and column 69 is set.
        If Not zisti_ci_je_ddpp And je_sviatok And nastrs.Fields(69).Value Then
            odpocitaj = vypocet_nadcasu(nastrs)
            ' Any shortfall of vypocet_nadcasu below column 2 is written as a code 4 row ending at
            ' the planned shift end. For example, a column 2 of 8 and a result of 5 give VP11 = 3.
            If odpocitaj < nastrs.Fields(2).Value Then
                VP11 = nastrs.Fields(2).Value - odpocitaj
                zapis_do_databazy(zaznamy(j).odchod, IIf(j = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(nastrs.Fields(8 + zaznamy(0).smena).Value >= nastrs.Fields(11 + zaznamy(0).smena).Value, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(j + 1).prichod), 4, 4, 0, 4, oindex)
            End If
        End If
    End Sub

End Module
