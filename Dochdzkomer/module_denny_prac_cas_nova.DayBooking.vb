' Computes and stores one attendance day, held in zaznamy(0) to zaznamy(pocet_zaznamov), using the
' settings row nastrs, which is read only by column index. zapis_den1 first works out reference
' times from the first record's date and shift: the shift end t2 (adjusted by any early-arrival
' tolerance) and the planned break window. It then writes every record through zapis_do_databazy.
' For each gap between two non-standby records, it uses prehod_prestavku to pick the kind of gap
' and books its hours. Amounts are passed through module-level value variables, each set just
' before a zapis_do_databazy call and zeroed right after it, while the shared counters
' kolko_odcitat and doplnit_dovolenku are drawn down across all the gaps of the day.
Partial Module module_denny_prac_cas_nova
    ''' <summary>
    ''' All loops run from 0 to pocet_zaznamov inclusive, so pocet_zaznamov is the last valid index
    ''' rather than a count. zaznamy(0) fixes the calendar date and the shift (smena) used for every
    ''' column lookup in the day.
    ''' </summary>
    Public Sub zapis_den1(ByRef nastrs As DAO.Recordset)
        ' Module-level state is reset here so that values left over from the previous day do not
        ' carry into this one.
        platena_prestavka = 0
        musi_dopisat = 0
        vp_63 = 0
        cislo_posledn = -1
        ' The date "1.1.1900" is used throughout this routine as the marker for "no value"; t1 is
        ' later compared against the same string.
        posledny_koniec = "1.1.1900"
        tolerancia = 0
        Dim i_hod As Single = 60.0
        ' preveod hodiny na minuty
        Dim ii As Short
        Dim i3 As Short
        Dim tol As Short
        ' zisti_intervalh returns a time of day in hours, which is turned into minutes and added
        ' to midnight of the arrival date. For example, 7.5 becomes 450 minutes, so t2 is 07:30;
        ' assigning to the Short i3 rounds any fractional minute.
        i3 = i_hod * zisti_intervalh(zaznamy(0).prichod, nastrs)
        t2 = DateAdd(DateInterval.Minute, i3, DateValue(zaznamy(0).prichod))
        Dim zaciatok_pp As Date   'pociatocny zaciatok pracovnej doby alebo koniec pohotovosti ak bol posunuty
        ' smena offsets the column index, so each shift reads its own start time from field 8 +
        ' smena, joined to the arrival date.
        zaciatok_pp = CDate(DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value)
        ' On early arrival, the shift start is moved back by the field 105 allowance, and
        ' tolerancia becomes the number of early minutes, capped at that allowance. Reading
        ' DateDiff1 as second minus first: with start 06:00, allowance 15 and arrival 05:50, the
        ' moved start is 05:45, tol is 5 and tolerancia is 10. With arrival 05:30, tol is negative
        ' and tolerancia stays at 15.
        If DateDiff1(DateInterval.Minute, zaciatok_pp, t2) < 0 Then
            tolerancia = nastrs.Fields(105).Value
            zaciatok_pp = DateAdd(DateInterval.Minute, -nastrs.Fields(105).Value, zaciatok_pp)
            tol = DateDiff1(DateInterval.Minute, zaciatok_pp, t2)
            If tol > 0 Then tolerancia = tolerancia - tol
        End If
        'koniec zaciat posunutej pracovnej doby
        'zaciatok prest posunutej pracovnej doby
        t2 = CDate((DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(8 + zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + zaznamy(0).smena).Value)) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value))
        ' The expected end is pulled earlier by the tolerance earned through early arrival. With
        ' tolerancia 10 and end 14:00, t2 becomes 13:50, which is the end point used for the gap
        ' after the last record.
        t2 = DateAdd(DateInterval.Minute, -tolerancia, t2)
        Dim zaciatok_prestavky_posunutej_prac_doby As Object
        ' Start of the planned break, taken from field 15 + smena and placed on the arrival date
        ' first.
        zaciatok_prestavky_posunutej_prac_doby = DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(15 + zaznamy(0).smena).Value
        ' zaciatok prestavky podla pracovnej doby. ak je za polnocou
        ' treba datumu pripocitat uplynuty den
        If DateDiff1(DateInterval.Minute, zaciatok_prestavky_posunutej_prac_doby, CDate(DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value)) >= 0 Then
            zaciatok_prestavky_posunutej_prac_doby = DateAdd(DateInterval.Day, 1, zaciatok_prestavky_posunutej_prac_doby)
        End If
        Dim koniec_prestavky_posunutej_prac As Date
        ' koniec prestavky podla pracovnej doby. ak je za polnocou 
        ' treba datumu pripocitat uplynuty den
        koniec_prestavky_posunutej_prac = CDate(DateValue(zaciatok_prestavky_posunutej_prac_doby) & " " & nastrs.Fields(18 + zaznamy(0).smena).Value)
        If DateDiff1(DateInterval.Minute, koniec_prestavky_posunutej_prac, zaciatok_prestavky_posunutej_prac_doby) >= 0 Then
            koniec_prestavky_posunutej_prac = DateAdd(DateInterval.Day, 1, koniec_prestavky_posunutej_prac)
        End If

        For ii = 0 To pocet_zaznamov
        Next ii
        Dim vynuc_smena As Byte = 1

        spolu_slu = 0
        spolu_pra = 0
        pocitaj_prestavky = 0
        Dim t1 As DateTime 'zaciatok prestavky
        t1 = "1.1.1900"
        Dim koniec As Object
        ' Looks for the first departure of type 11 whose absence overlaps the planned break
        ' window. Because t1 is reset to the marker at the end of every iteration that does not
        ' leave by Exit For, t1 keeps a real time only when a match was found.
        For ii = 0 To pocet_zaznamov
            If zaznamy(ii).typ_odchodu = 11 Then
                ' The departure time is rebuilt from hours. The absence ends at the next record's
                ' arrival, or, for the last record, field 3 hours after the departure.
                i45 = i_hod * (zisti_interval(zaznamy(ii).odchod, nastrs))
                t1 = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(ii).odchod))
                If ii <> pocet_zaznamov Then
                    i45 = i_hod * (zisti_intervalh(zaznamy(ii + 1).prichod, nastrs))
                    koniec = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(ii + 1).prichod))
                Else
                    ' For the last record there is no next arrival, so field 3 (in hours) supplies
                    ' the assumed length of the absence.
                    i45 = 60 * nastrs.Fields(3).Value
                    koniec = DateAdd(DateInterval.Minute, i45, t1)
                End If
                ' A departure that lies inside the break window, reading DateDiff1 as second minus
                ' first, is kept as the break start.
                If DateDiff1(DateInterval.Minute, t1, zaciatok_prestavky_posunutej_prac_doby) <= 0 AndAlso _
                        DateDiff1(DateInterval.Minute, t1, koniec_prestavky_posunutej_prac) >= 0 Then Exit For
                ' A departure before the window, with a return after the window has begun, makes
                ' the window start the break start. With window 11:00–11:30, leaving at 10:50 and
                ' returning at 11:20 gives t1 = 11:00.
                If DateDiff1(DateInterval.Minute, t1, zaciatok_prestavky_posunutej_prac_doby) > 0 AndAlso DateDiff1(DateInterval.Minute, koniec, zaciatok_prestavky_posunutej_prac_doby) < 0 Then
                    t1 = zaciatok_prestavky_posunutej_prac_doby
                    Exit For
                End If
            End If
            t1 = "1.1.1900"
        Next ii
        'zistenie typickeho case zaciatku a konca odvdykov
        If t1 = "1.1.1900" Then
            'ak je kratka sobota alebo sviatok
            i45 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            zaciatok_odc = DateAdd(DateInterval.Minute, i45, CDate(DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value))
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value)
            koniec_odc = DateAdd(DateInterval.Minute, i45, CDate(DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value))
        Else
            'odvodky sa pocitaju zo standartnej prestavky ak nejde o absolvovanie menej casu ako potrebnym 
            zaciatok_odc = t1
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            koniec_odc = DateAdd(DateInterval.Minute, i45, t1)
        End If

        pocitaj_prestavky = 0
        kolko_odcitat = 0 : dovolenka_sucet = 0 : doplnit_dovolenku = 0
        Dim pred As Single 'premenna na porovnavanie
        pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), zaznamy(0).prichod, CDate(DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value), zaznamy(0).smena, nastrs)

        ' Adds up the gap hours that follow every record whose departure type is 7. Each gap ends
        ' at the next arrival, or at t2 for the last record, and only positive gaps are counted.
        For ii = 0 To pocet_zaznamov
            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
            If zaznamy(ii).typ_odchodu = 7 AndAlso pred > 0 Then dovolenka_sucet = dovolenka_sucet + pred

        Next ii

        ' Rounds the type 7 total up to a multiple of field 110, and the missing part becomes
        ' doplnit_dovolenku. With field 110 = 0.5 and a total of 1.2: 1.2 / 0.5 = 2.4, so (2 + 1)
        ' × 0.5 − 1.2 = 0.3. An exact multiple, a null field or a field that is not positive gives
        ' 0.
        If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
            If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                doplnit_dovolenku = ((Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * nastrs.Fields(110).Value) - dovolenka_sucet
            Else
                doplnit_dovolenku = 0
            End If
        Else
            doplnit_dovolenku = 0
        End If
        ' The same rounding amount is kept twice. doplnit_dovolenku is later taken out of other
        ' gap hours, while pridat_k_dovolenke is added once to VP12 in the first type 7 gap and
        ' then cleared.
        pridat_k_dovolenke = doplnit_dovolenku

        'dopise do navraznych smien pokial v nich neni prichod co bolo vykonane v neskorsom prichode z pohotovosti.        
        posledny_koniec = "1.1.1900"
        ' A holiday turns the IIf into False, so neskory_prichod runs. Otherwise it is skipped
        ' only when field 70 is set and the arrival falls on a Saturday or Sunday: with Weekday's
        ' default Sunday = 1, the day before a Saturday returns 6, and the day before a Sunday
        ' returns 7.
        If IIf(je_sviatok, False, nastrs.Fields(70).Value) = False _
            Or (Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1)) <> 6 And Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1)) <> 7 _
            And IIf(je_sviatok, False, nastrs.Fields(70).Value) = True) Then
            mod_ppms.neskory_prichod(nastrs)
        End If

        Dim rozdiel As Object
        For ii = 0 To pocet_zaznamov
            rozdiel = nastav_koniec_pracovnej_doby_preriadnusmene((zaznamy(ii).odchod), DateValue(zaznamy(0).prichod), zaznamy(0).smena, nastrs) - nastav_zaciatok_pracovnej_doby_preriadnusmene(zaznamy(ii).prichod, zaznamy(ii).smena, nastrs)
            If rozdiel < 0 Then kolko_odcitat = kolko_odcitat + 0.5
        Next ii
        kolko_odcitat = 0
        ii = pocet_zaznamov
        Dim predposl_praca As Short = -1
        Dim spinde As Integer = -1
        ' Scans backwards for the last record with pohotovost = 0. predposl_praca stays at −1 when
        ' every record is standby.
        For ii = pocet_zaznamov To 0 Step -1
            If zaznamy(ii).pohotovost = 0 Then
                predposl_praca = ii
                Exit For
            End If
        Next ii
        Dim rs As DAO.Recordset = Nothing
        Dim sucet_hodin_v_priebehu_dna As Single
        For ii = 0 To pocet_zaznamov
            ' Hours for one record: departure hour minus arrival hour, plus 24 for each calendar
            ' day crossed. For 22.0 to 6.0 on the next day, that is 6 − 22 + 24 = 8.
            pred = (zisti_interval(zaznamy(ii).odchod, nastrs)) - (zisti_intervalh(zaznamy(ii).prichod, nastrs)) + (DateDiff1(DateInterval.Day, zaznamy(ii).prichod, zaznamy(ii).odchod) * 24)
            sucet_hodin_v_priebehu_dna = sucet_hodin_v_priebehu_dna + pred
            If ii = pocet_zaznamov Then
                ' At the last record, field 60 hours are taken off the day total once it reaches
                ' field 59 hours. With a total of 8.5, field 59 = 6 and field 60 = 0.5, the total
                ' becomes 8.0.
                If sucet_hodin_v_priebehu_dna >= (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value)) Then
                    sucet_hodin_v_priebehu_dna = sucet_hodin_v_priebehu_dna - (IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
                End If
                ' Runs once, at the last record, before that record is written, with t2 as the
                ' expected end.
                mod_ppms.vypocitaj_priplatky(nastrs, t2)
                ' On a Saturday or Sunday with field 70 set (and not a holiday), the whole day
                ' total goes into VP22 and VP23, and into VP29 for Saturday or VP30 for Sunday.
                ' VP19 and VP28 are set to 0. VP22 and VP23 are cleared again at the end of this
                ' iteration.
                If (Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1)) = 6 Or Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1)) = 7) And _
                    IIf(je_sviatok, False, nastrs.Fields(70).Value) = True Then
                    VP22 = sucet_hodin_v_priebehu_dna
                    VP23 = sucet_hodin_v_priebehu_dna
                    VP19 = 0
                    VP28 = 0
                    If Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1)) = 6 Then VP29 = sucet_hodin_v_priebehu_dna
                    If Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1)) = 7 Then VP30 = sucet_hodin_v_priebehu_dna
                End If
                ' When the day ends on standby, the last work record is written again with its
                ' final flag. It passes spinde, the cislo_posledn value captured right after that
                ' record's own write in an earlier iteration, instead of −1.
                If (pocet_zaznamov <> predposl_praca) And predposl_praca >= 0 Then
                    zapis_do_databazy(zaznamy(predposl_praca).zapis_prichod, zaznamy(predposl_praca).zapis_odchod, IIf(zaznamy(predposl_praca).co = 2, 2, 1), zaznamy(predposl_praca).typ_odchodu, zaznamy(predposl_praca).typ_odchodu1, zaznamy(predposl_praca).smena + 1, oindex, zaznamy(predposl_praca).vp100, spinde, zaznamy(predposl_praca).zakazka)
                    vynuluj()
                End If
            End If
            If zaznamy(ii).pohotovost = 0 Then
                ' The third argument is 0 for every record but the last. For the last record it is
                ' 2 when co = 2, and 1 otherwise.
                zapis_do_databazy(zaznamy(ii).zapis_prichod, zaznamy(ii).zapis_odchod, IIf(ii = pocet_zaznamov, IIf(zaznamy(ii).co = 2, 2, 1), 0), zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, zaznamy(ii).smena + 1, oindex, zaznamy(ii).vp100, -1, zaznamy(ii).zakazka)
                ' Kept for the rewrite at the last record, which can only happen after this index
                ' has been written.
                If ii = predposl_praca Then spinde = cislo_posledn
            ElseIf zaznamy(ii).pohotovost = 23 Then
                ' The start is read with zisti_interval when the record is the first one, or when
                ' it continues the previous record at the same instant with co = 1. Otherwise
                ' zisti_intervalh is used.
                If ii > 0 Then
                    If zaznamy(ii - 1).odchod = zaznamy(ii).prichod And zaznamy(ii).co = 1 Then
                        pred = -zisti_interval(zaznamy(ii).prichod, nastrs)
                    Else
                        pred = -zisti_intervalh(zaznamy(ii).prichod, nastrs)
                    End If
                Else
                    pred = -zisti_interval(zaznamy(ii).prichod, nastrs)
                End If
                pred = pred + zisti_interval(zaznamy(ii).odchod, nastrs) + (DateDiff1(DateInterval.Day, zaznamy(ii).prichod, zaznamy(ii).odchod) * 24)
                ' Takes the shared kolko_odcitat off this amount. If the amount is smaller, the
                ' rest carries forward: with kolko_odcitat 0.5 and pred 0.3, kolko_odcitat becomes
                ' 0.2 and pred becomes 0.
                If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                ' Same draw-down for doplnit_dovolenku, but only when pred is positive. A negative
                ' pred falls into the Else branch, which adds its size to doplnit_dovolenku and
                ' sets pred to 0.
                If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                VP40 = pred : spolu_slu = spolu_slu + pred
                ' Shifts 0 and 1 both give vp_63 = 1; any other shift gives shift + 1.
                If zaznamy(ii).smena = 1 Then vp_63 = 1 Else vp_63 = zaznamy(ii).smena + 1
                ' Standby type 23 is written with the raw arrival and departure times and code 33,
                ' carrying the hours in VP40.
                zapis_do_databazy(zaznamy(ii).prichod, zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, IIf(zaznamy(ii).co = 2, 2, 1), 0), zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 33, oindex)
                VP40 = 0 : vp_63 = 0
            Else
                ' Any other non-zero pohotovost uses the same hour rule, but carries the hours in
                ' vp56 and is written with code 52.
                If ii > 0 Then
                    If zaznamy(ii - 1).odchod = zaznamy(ii).prichod And zaznamy(ii).co = 1 Then
                        pred = -zisti_interval(zaznamy(ii).prichod, nastrs)
                    Else
                        pred = -zisti_intervalh(zaznamy(ii).prichod, nastrs)
                    End If
                Else
                    pred = -zisti_interval(zaznamy(ii).prichod, nastrs)
                End If
                pred = pred + zisti_interval(zaznamy(ii).odchod, nastrs) + (DateDiff1(DateInterval.Day, zaznamy(ii).prichod, zaznamy(ii).odchod) * 24)
                If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                If zaznamy(ii).smena = 1 Then vp_63 = 1 Else vp_63 = zaznamy(ii).smena + 1
                vp56 = pred : spolu_slu = spolu_slu + pred
                zapis_do_databazy(zaznamy(ii).prichod, zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, IIf(zaznamy(ii).co = 2, 2, 1), 0), zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 52, oindex)
                vp56 = 0 : vp_63 = 0
            End If
            If ii = pocet_zaznamov Then vynuluj()
            VP22 = 0 : VP23 = 0

            '****************
            'ociste som prestavky dokedy nebola pohotovost
            'pokial dal 11-patkovu prestavku
            '****************
            If IIf(je_sviatok, False, nastrs.Fields(70).Value) = False Or _
                (Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1)) <> 6 And Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1)) <> 7 And _
                IIf(je_sviatok, False, nastrs.Fields(70).Value) = True) Or _
                zaznamy(ii).typ_odchodu = 9 Then

                ' The last record has a gap only when musi_dopisat is pending, or when it left
                ' before t2 and co is not 2. moze_pohotovost_medzera also requires that neither
                ' this record nor the next one is standby.
                If ((ii <> pocet_zaznamov) _
                            Or (ii = pocet_zaznamov And _
                            (musi_dopisat > 0 Or (zaznamy(ii).odchod < t2 And zaznamy(ii).co <> 2)))) _
                       And moze_pohotovost_medzera(ii) Then

                    ' Every branch measures the gap from this departure to the next arrival (t2
                    ' after the last record, or planovany_odchod_z_pohotovosti in cases 23 and
                    ' 25), sets one value variable, writes with mode 3 and a branch-specific code,
                    ' and clears the variable again.
                    Select Case prehod_prestavku(zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1)
                        Case 11 'prestavka
                            Dim tm As Object
                            Dim zaciatok_vynuteny As Date
                            ' The paid part of the break cannot start before the planned window,
                            ' so tm is the later of the departure and the window start.
                            If zaznamy(ii).odchod < zaciatok_prestavky_posunutej_prac_doby Then
                                tm = zaciatok_prestavky_posunutej_prac_doby
                            Else
                                tm = zaznamy(ii).odchod
                            End If
                            'ak je zaciatok prest pred TP ten je urcujuci inak zaciatok prest posunutej prac doby
                            Dim koniec_prestavky_skutocny As Object
                            ' The real end of the break is the next arrival, capped at the window
                            ' end. For the last record, the planned shift end is recomputed here
                            ' without the tolerance shift applied to t2.
                            If IIf(ii = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(8 + zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + zaznamy(0).smena).Value)) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(ii + 1).prichod) > koniec_prestavky_posunutej_prac Then
                                koniec_prestavky_skutocny = koniec_prestavky_posunutej_prac
                            Else
                                koniec_prestavky_skutocny = IIf(ii = pocet_zaznamov, DateValue(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(8 + zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + zaznamy(0).smena).Value)) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(ii + 1).prichod)
                            End If
                            ' ak koniec prestavky je pred zaciatkom prestavky posunutej prac doby, zapise etu cast.
                            '       ale ak je koniec prestavky po zaciatku preastvky posunutej prac doby
                            'ak je na pohotovosti a zacina po zaciatku vynutena prest a koniec po zaciatku prestavky posunutej prac doby musi 
                            'rozdielit prestavku v tajme prest posunutej prac doby 
                            If zaznamy(ii).odchod < zaciatok_prestavky_posunutej_prac_doby Then
                                ' The early part ends at the next arrival when the worker returned
                                ' before the window, and otherwise at the window start.
                                If IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod) < zaciatok_prestavky_posunutej_prac_doby Then
                                    zaciatok_vynuteny = IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod)
                                    pred = vypocitaj_medzeru(DateValue(zaznamy(ii).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                                Else
                                    zaciatok_vynuteny = zaciatok_prestavky_posunutej_prac_doby
                                    pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), zaciatok_prestavky_posunutej_prac_doby, zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                                End If
                                If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                                If pred > 0 Then 'VOL vypocet
                                    If nastrs.Fields(24).Value = 0 Then
                                        VP16 = pred
                                        ' This interval starts one minute after the record's
                                        ' arrival, not at its departure.
                                        zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(ii).prichod), zaciatok_vynuteny, 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 9, oindex)
                                        VP16 = 0
                                    End If
                                    If nastrs.Fields(24).Value = 1 Then
                                        VP17 = pred
                                        zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(ii).prichod), zaciatok_vynuteny, 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 10, oindex)
                                        VP17 = 0
                                    End If
                                    If nastrs.Fields(24).Value = 2 Then
                                        VP15 = pred
                                        zapis_do_databazy(DateAdd(DateInterval.Minute, 1, zaznamy(ii).prichod), zaciatok_vynuteny, 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 8, oindex)
                                        VP15 = 0
                                    End If
                                    VP33 = 1
                                End If
                            End If
                            ' The paid break runs from tm to the capped end. A negative result,
                            ' when the return came before the window, counts as 0 and is added to
                            ' platena_prestavka.
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), koniec_prestavky_skutocny, tm, zaznamy(0).smena, nastrs)
                            If pred < 0 Then pred = 0
                            platena_prestavka = platena_prestavka + pred

                            ' A return after the window end means the part after the window is
                            ' booked the same way as the early part. It starts at the departure if
                            ' that is already past the window, and otherwise at the window end.
                            ' VP34 = 1 records that this part was written.
                            If (IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod) > koniec_prestavky_posunutej_prac) Then
                                If zaznamy(ii).odchod > koniec_prestavky_posunutej_prac Then
                                    zaciatok_vynuteny = zaznamy(ii).odchod
                                    pred = vypocitaj_medzeru(DateValue(zaznamy(ii).odchod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                                Else
                                    zaciatok_vynuteny = koniec_prestavky_posunutej_prac
                                    pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), koniec_prestavky_posunutej_prac, zaznamy(0).smena, nastrs)
                                End If
                                If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                                If pred > 0 Then 'VOL vypocet
                                    If nastrs.Fields(24).Value = 0 Then
                                        VP16 = pred
                                        zapis_do_databazy(zaciatok_vynuteny, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 9, oindex)
                                        VP16 = 0
                                    End If
                                    If nastrs.Fields(24).Value = 1 Then
                                        VP17 = pred
                                        zapis_do_databazy(zaciatok_vynuteny, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 10, oindex)
                                        VP17 = 0
                                    End If
                                    If nastrs.Fields(24).Value = 2 Then
                                        VP15 = pred
                                        zapis_do_databazy(zaciatok_vynuteny, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 8, oindex)
                                        VP15 = 0
                                    End If
                                    VP34 = 1
                                End If
                            End If
                        Case 9 'pohotovost
                            'odcitam dovolenku pocas pohotovosti lebo to dnes nechcu plne prepocitavat a tak aspon ziadna odpoved nie je dobra
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs, True)
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            VP18 = pred : spolu_slu = spolu_slu + pred
                            If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 11, oindex)
                            VP18 = 0
                        ' Only kolko_odcitat is deducted here. The rounding amount is added to
                        ' VP12 through pridat_k_dovolenke instead of being taken out through
                        ' doplnit_dovolenku.
                        Case 7 'dovolenka
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            VP12 = pred : VP12 = VP12 + pridat_k_dovolenke : pridat_k_dovolenke = 0
                            'skratky pocas dovolenky
                            If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 5, oindex)
                            VP12 = 0
                        Case 5 'neplateno
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            ' The hours go into VP15 and are written with code 8 when positive.
                            VP15 = pred : If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 8, oindex)
                            VP15 = 0
                        Case 3 'zdravotna prekazka
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            ' With field 77 set, the whole gap goes to code 41 (vp48) while the
                            ' year's earlier code 41 total from spoc, plus personsrsw field 18
                            ' when the arrival year equals personsrsw field 17, is below the field
                            ' 76 limit. Otherwise it all goes to code 42 (vp49).
                            If nastrs.Fields(77).Value Then
                                ' rs starts as Nothing, and rs.Close runs after both branches, so
                                ' spoc has to leave an open recordset in rs.
                                spoc(zaznamy(0).pindex, 41, zaznamy(0).prichod, rs)

                                If IIf(rs.EOF, 0, rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(18).Value, 0) < nastrs.Fields(76).Value Then
                                    vp48 = pred
                                    If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 41, oindex)
                                    vp48 = 0
                                Else
                                    vp49 = pred
                                    If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 42, oindex)
                                    vp49 = 0
                                End If
                            Else
                                ' Splits the gap at the limit instead. Over-limit = used + carried
                                ' + pred − limit, clamped to between 0 and pred. With limit 40,
                                ' used 38, carried 0 and pred 4, the over-limit part is 2, so vp48
                                ' = 2 is written with code 41 and vp49 = 2 with code 42.
                                rs = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")
                                Dim pridaj_NV As Decimal = pred
                                If IIf(IsDBNull(rs.Fields(0).Value), 0, rs.Fields(0).Value) + (IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0")) + pridaj_NV <= nastrs.Fields(76).Value Then
                                    pridaj_NV = 0
                                Else
                                    pridaj_NV = pridaj_NV + IIf(IsDBNull(rs.Fields(0).Value), 0, rs.Fields(0).Value) + (IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0")) - (nastrs.Fields(76).Value)
                                End If
                                If pridaj_NV < 0 Then pridaj_NV = 0
                                If pridaj_NV > pred Then pridaj_NV = pred
                                vp48 = pred - pridaj_NV
                                If vp48 > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 41, oindex)
                                vp48 = 0
                                vp49 = pridaj_NV
                                If vp49 > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 42, oindex)
                                vp49 = 0
                            End If
                            rs.Close()

                        Case 13 'zdravotna prekazka
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            ' Same limit logic as case 3, using fields 78 and 79, personsrsw
                            ' fields 20 and 21, the rppv sum, and codes 44 and 45.
                            If nastrs.Fields(79).Value Then
                                spoc(zaznamy(0).pindex, 44, zaznamy(0).prichod, rs)
                                If IIf(rs.EOF, 0, rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0) < nastrs.Fields(78).Value Then
                                    vp51 = pred
                                    If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 44, oindex)
                                    vp51 = 0
                                Else
                                    vp52 = pred
                                    If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 45, oindex)
                                    vp52 = 0
                                End If
                            Else
                                rs = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")
                                Dim pridaj_NV_1 As Decimal = pred
                                If IIf(IsDBNull(rs.Fields(0).Value), 0, rs.Fields(0).Value) + (IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0)) + pridaj_NV_1 <= nastrs.Fields(78).Value Then
                                    pridaj_NV_1 = 0
                                Else
                                    pridaj_NV_1 = pridaj_NV_1 + IIf(IsDBNull(rs.Fields(0).Value), 0, rs.Fields(0).Value) + (IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0)) - nastrs.Fields(78).Value
                                End If
                                If pridaj_NV_1 < 0 Then pridaj_NV_1 = 0
                                If pridaj_NV_1 > pred Then pridaj_NV_1 = pred
                                vp51 = pred - pridaj_NV_1
                                If vp51 > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 44, oindex)
                                vp51 = 0
                                vp52 = pridaj_NV_1
                                If vp52 > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 45, oindex)
                                vp52 = 0
                            End If
                            rs.Close()
                        Case 15 'zapis pre doprovod
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            ' Same limit logic again, using fields 80 and 81, personsrsw fields 22
                            ' and 23, the zpdpv sum, and codes 46 and 47. In the split branch a
                            ' null field 80 counts as a limit of 0.
                            If nastrs.Fields(81).Value Then
                                spoc(zaznamy(0).pindex, 46, zaznamy(0).prichod, rs)
                                If IIf(rs.EOF, 0, rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0) < nastrs.Fields(80).Value Then
                                    vp53 = pred
                                    If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 46, oindex)
                                    vp53 = 0
                                Else
                                    vp54 = pred
                                    If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 47, oindex)
                                    vp54 = 0
                                End If
                            Else
                                rs = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(zaznamy(0).prichod) & "')")
                                Dim pridaj_NV_2 As Decimal = pred
                                If IIf(IsDBNull(rs.Fields(0).Value), 0, rs.Fields(0).Value) + (IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0)) + pridaj_NV_2 <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                                    pridaj_NV_2 = 0
                                Else
                                    pridaj_NV_2 = pridaj_NV_2 + IIf(IsDBNull(rs.Fields(0).Value), 0, rs.Fields(0).Value) + (IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0)) - (IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value))
                                End If
                                If pridaj_NV_2 < 0 Then pridaj_NV_2 = 0
                                If pridaj_NV_2 > pred Then pridaj_NV_2 = pred
                                vp53 = pred - pridaj_NV_2
                                If vp53 > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 46, oindex)
                                vp53 = 0
                                vp54 = pridaj_NV_2
                                If vp54 > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 47, oindex)
                                vp54 = 0
                            End If
                            rs.Close()
                        Case 17
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            ' The hours are carried in vp50 and written with code 43.
                            vp50 = pred
                            If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 43, oindex)
                            vp50 = 0
                        Case 19 'zrazka z mzdy
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            ' The hours are carried in VP20 and written with code 13.
                            VP20 = pred
                            If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 13, oindex)
                            VP20 = 0
                        Case 21 'kratka sobota
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            ' The hours are carried in VP16 and written with code 9, the same code
                            ' field 24 mode 0 uses for other absences.
                            VP16 = pred
                            If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 9, oindex)
                            VP16 = 0
                        Case 23 'VOL
                            'dokonci sa VOL
                            If musi_dopisat > 0 Then
                                pred = musi_dopisat : musi_dopisat = 0
                            Else
                                If 1 Or ii = pocet_zaznamov Then
                                    ' Raw hours from departure to the next arrival, or to
                                    ' planovany_odchod_z_pohotovosti after the last record, plus
                                    ' 24 for each day crossed.
                                    pred = (zisti_intervalh(IIf(ii = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(ii + 1).prichod), nastrs)) - (zisti_interval(zaznamy(ii).odchod, nastrs)) + (DateDiff1(DateInterval.Day, zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(ii + 1).prichod)) * 24)
                                Else
                                    pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                                End If
                                If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                                If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            End If
                            ' Written with code 33 and VP40, the same pair used for a standby
                            ' record of type 23, and added to spolu_slu.
                            VP40 = pred
                            spolu_slu = spolu_slu + pred
                            If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 33, oindex)
                            VP40 = 0
                        Case 25 'doplnkova praca
                            ' Same hour logic as case 23, but written with vp56 and code 52, and
                            ' not added to spolu_slu.
                            If musi_dopisat > 0 Then
                                pred = musi_dopisat : musi_dopisat = 0
                            Else
                                If 1 Or ii = pocet_zaznamov Then
                                    pred = (zisti_intervalh(IIf(ii = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(ii + 1).prichod), nastrs)) - (zisti_interval(zaznamy(ii).odchod, nastrs)) + (DateDiff1(DateInterval.Day, zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(ii + 1).prichod)) * 24)
                                Else
                                    pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                                End If
                                If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                                If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            End If
                            vp56 = pred
                            If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, planovany_odchod_z_pohotovosti, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 52, oindex)
                            vp56 = 0
                        Case 27 'vyrovnanie dochadzky vyrovnavka
                            ' posledny_koniec is saved before the first vypocitaj_medzeru call and
                            ' restored after it, so whatever that call leaves in posledny_koniec
                            ' does not reach the second call.
                            Dim koniec_musiposunut As Date : koniec_musiposunut = posledny_koniec

                            ' This first result only draws down kolko_odcitat and
                            ' doplnit_dovolenku. The value actually written comes from the second
                            ' call, with True, and is not reduced by those deductions.
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            posledny_koniec = koniec_musiposunut
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs, True)

                            vp_65 = pred
                            ' Written with code 58, with typ_odchodu1 passed as 0.
                            If pred > 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, 0, 58, oindex)
                            vp_65 = 0
                        Case Else
                            ' Unlisted gap kinds are booked by the field 24 mode, like the parts
                            ' of a break outside the window. Here a write happens for any non-zero
                            ' pred, rather than only a positive one.
                            pred = vypocitaj_medzeru(DateValue(zaznamy(0).prichod), IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), zaznamy(ii).odchod, zaznamy(0).smena, nastrs)
                            If pred >= kolko_odcitat Then pred = pred - kolko_odcitat : kolko_odcitat = 0 Else kolko_odcitat = kolko_odcitat - pred : pred = 0
                            If pred >= doplnit_dovolenku And pred > 0 Then pred = pred - doplnit_dovolenku : doplnit_dovolenku = 0 Else doplnit_dovolenku = doplnit_dovolenku - pred : pred = 0
                            If nastrs.Fields(24).Value = 0 Then
                                VP16 = pred
                                If pred <> 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 9, oindex)
                                VP16 = 0
                            End If
                            If nastrs.Fields(24).Value = 1 Then
                                VP17 = pred
                                If pred <> 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 10, oindex)
                                VP17 = 0
                            End If
                            If nastrs.Fields(24).Value = 2 Then
                                VP15 = pred
                                If pred <> 0 Then zapis_do_databazy(zaznamy(ii).odchod, IIf(ii = pocet_zaznamov, t2, zaznamy(ii + 1).prichod), 3, zaznamy(ii).typ_odchodu, zaznamy(ii).typ_odchodu1, 8, oindex)
                                VP15 = 0
                            End If
                    End Select
                End If
            End If
        Next ii
        ii = pocet_zaznamov
        'doplninie platene spanie ak pracoval a ma nastavene to na standartke
        If zisti_ci_je_ddpp = False And je_sviatok = True And nastrs.Fields(69).Value Then
            pred = sucet_hodin_v_priebehu_dna
            If pred < nastrs.Fields(2).Value Then
                VP11 = nastrs.Fields(2).Value - pred
                zapis_do_databazy(zaznamy(ii).odchod, CDate(IIf(ii = pocet_zaznamov, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(ii + 1).prichod)), 4, 4, 0, 4, oindex)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The gap after record ii is booked only between two records that are not standby.
    ''' </summary>
    Private Function moze_pohotovost_medzera(ByVal ii As Short) As Boolean
        ' A standby record never opens a gap.
        If zaznamy(ii).pohotovost <> 0 Then Return False
        ' OrElse stops zaznamy(ii + 1) from being read when ii is the last index.
        Return ii = pocet_zaznamov OrElse zaznamy(ii + 1).pohotovost = 0
    End Function
End Module
