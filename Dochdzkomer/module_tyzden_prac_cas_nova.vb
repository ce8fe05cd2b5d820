' Turns a day's arrival and departure records, held in module_denny_prac_cas_nova.zaznamy, into
' worked hours as a Single. It uses a settings recordset whose fields hold per-weekday work flags,
' shift start and end times, and a rounding step in minutes (field 14). vypocitaj_medzeru clips
' one interval to the shift, to the previous interval's end and around the odcastovanie span, then
' measures it with zisti_interval rounding the start down and zisti_intervalh rounding the end up.
' vypocet_riadnej_Smeny instead sums, per record, nastav_koniec_pracovnej_doby_preriadnusmene
' minus nastav_zaciatok_pracovnej_doby_preriadnusmene, which apply tolerancia to the shift bounds.
' All weekday lookups key off the first record's arrival, and vypocitaj_medzeru updates
' posledny_koniec, so the order of its calls matters.
Partial Module module_tyzden

    'Premenne pre vypocet prac doby

    'Funkcia vypocita prac.dobu pre jeden zaznam
    Private Function vypocitaj_medzeru(ByRef dat As DateTime, ByVal Cas2 As DateTime, ByVal Cas1 As DateTime, ByRef smena As Byte, ByRef nastrs As DAO.Recordset, Optional ByRef jetopracovne As Object = Nothing) As Single

        Dim medza As Single
        Dim medza1 As Single
        Dim med As Single
        Dim med1 As Single
        Dim Cas As DateTime

        med = 0
        ' Weekday of the day before arrival, with the default Sunday-first numbering, gives
        ' Monday=1 through Sunday=7, so fields 84..90 are the weekday work flags (Monday arrival →
        ' 83+1 = field 84). A false flag leaves med at 0, so a non-working day returns zero hours.
        If nastrs.Fields(83 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            If nastrs.Fields(69).Value = False Then
            End If
        Else
            ' Unless jetopracovne is supplied, an arrival before the weekday's shift start (fields
            ' 91..97) is moved up to that start, so early arrival earns nothing.
            If IsNothing(jetopracovne) And Cas1 < CDate(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value) Then
                Cas1 = DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value
            End If
            ' The shift end comes from fields 98..104; when the end time is earlier than the start
            ' (an overnight shift, e.g. 22:00–06:00) DateDiff1 is negative and the end falls on
            ' the next day. A later departure is cut back to it.
            If IsNothing(jetopracovne) And Cas2 > CDate(DateValue(DateAdd(DateInterval.Day, IIf(Modulespol.DateDiff1(DateInterval.Minute, nastrs.Fields(90 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value, nastrs.Fields(97 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value) < 0, 1, 0), module_denny_prac_cas_nova.zaznamy(0).prichod)) & " " & nastrs.Fields(97 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value) Then
                Cas2 = DateValue(DateAdd(DateInterval.Day, IIf(Modulespol.DateDiff1(DateInterval.Minute, nastrs.Fields(90 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value, nastrs.Fields(97 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value) < 0, 1, 0), module_denny_prac_cas_nova.zaznamy(0).prichod)) & " " & nastrs.Fields(97 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value
            End If
            ' Starting no earlier than the previous interval's end keeps overlapping records from
            ' counting the same time twice.
            If Cas1 < module_denny_prac_cas_nova.posledny_koniec Then
                Cas1 = module_denny_prac_cas_nova.posledny_koniec
            End If

            Dim medzera As Single
            medzera = 60
            ' i45 is the departure rounded up to the step, in minutes from midnight of Cas2's
            ' date; e.g. step 15, 16:07 → 16.25 h → 975 min, so posledny_koniec becomes 16:15 that
            ' day.
            i45 = medzera * zisti_intervalh(Cas2, nastrs)

            module_denny_prac_cas_nova.posledny_koniec = DateAdd(DateInterval.Minute, i45, DateValue(Cas2))
            'test odcastovania
            If Modulespol.DateDiff1(DateInterval.Minute, module_denny_prac_cas_nova.zaciatok_odc, Cas1) <= 0 And module_denny_prac_cas_nova.zaciatok_odc < Cas2 Then 'ak pracovnik prichadza v case kedy by mal mat zaciatok odcasovania a medza a je nejake odcastovanie v dany den vsetko sa zmeni 
                ' Cas keeps the real departure for the second half.
                Cas = Cas2
                Cas2 = module_denny_prac_cas_nova.zaciatok_odc
                medza = zisti_intervalh(Cas2, nastrs)
                medza1 = zisti_interval(Cas1, nastrs)
                ' Hours are the rounded-up end minus the rounded-down start plus 24 per calendar
                ' day crossed; e.g. step 15, 8:07 to 12:00 → 12.0 − 8.0 = 4.0. A negative result
                ' is clipped to 0.
                med = medza - medza1 + Modulespol.DateDiff1(DateInterval.Day, Cas1, Cas2) * 24
                If med < 0 Then
                    med = 0
                End If

                Cas1 = module_denny_prac_cas_nova.koniec_odc
                Cas2 = Cas
                medza = zisti_intervalh(Cas2, nastrs)
                medza1 = zisti_interval(Cas1, nastrs)
                ' The second half runs from koniec_odc to the saved departure; it is clipped
                ' separately so an empty half cannot subtract from the first.
                med1 = medza - medza1 + Modulespol.DateDiff1(DateInterval.Day, Cas1, Cas2) * 24

                If med1 < 0 Then
                    med1 = 0
                End If

                med = med + med1
            Else

                ' Otherwise an arrival that falls inside the span, before koniec_odc, is moved to
                ' koniec_odc so the span is not counted.
                If Modulespol.DateDiff1(DateInterval.Minute, Cas1, module_denny_prac_cas_nova.koniec_odc) >= 0 And module_denny_prac_cas_nova.koniec_odc < Cas2 Then
                    Cas1 = module_denny_prac_cas_nova.koniec_odc
                End If
                medza = zisti_intervalh(Cas2, nastrs)
                medza1 = zisti_interval(Cas1, nastrs)
                med = medza - medza1 + Modulespol.DateDiff1(DateInterval.Day, Cas1, Cas2) * 24
                If med < 0 Then
                    med = 0
                End If
            End If
        End If

        vypocitaj_medzeru = med

    End Function


    ''' <summary>
    ''' Converts a time of day to decimal hours with minutes rounded down to the step in field 14;
    ''' e.g. step 15, 8:07 → 8 + (7\15)*15/60 = 8.0. The date part is ignored, so callers add whole
    ''' days themselves.
    ''' </summary>
    Private Function zisti_interval(ByRef Cas As Object, ByRef nastrs As DAO.Recordset) As Single
        Dim min As Single
        Dim hod As Single
        Dim hod1 As Single

        hod = DatePart(DateInterval.Hour, Cas)
        min = DatePart(DateInterval.Minute, Cas)

        If min Mod nastrs.Fields(14).Value = 0 Then
            hod1 = hod + min / 60
        Else
            hod1 = hod + ((min \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)
        End If
        zisti_interval = hod1
    End Function
    ''' <summary>
    ''' Same conversion but rounding minutes up to the next step; e.g. step 15, 16:07 → 16 +
    ''' (0+1)*15/60 = 16.25, while 16:15 stays 16.25.
    ''' </summary>
    Private Function zisti_intervalh(ByRef Cas As Object, ByRef nastrs As DAO.Recordset) As Single
        Dim min As Single
        Dim hod As Single
        Dim hod1 As Single

        hod = DatePart(DateInterval.Hour, Cas)
        min = DatePart(DateInterval.Minute, Cas)

        If min Mod nastrs.Fields(14).Value = 0 Then
            hod1 = hod + min / 60
        Else
            hod1 = hod + (((min \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value / 60)
        End If
        zisti_intervalh = hod1
    End Function

    'Fukcia vypocitava cas na ktory sa zariadne dochadzka a nastavuje zaciatky pracovnej doby     
    Private Function nastav_zaciatok_pracovnej_doby_preriadnusmene(ByVal cas_prichod As DateTime, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim hod As Single
        Dim min As Single
        Dim hod1 As Single

        ' An arrival at or before shift start minus tolerancia minutes is raised to that point;
        ' e.g. start 06:00, tolerance 5, arrival 05:40 → 05:55.
        If cas_prichod <= DateAdd(DateInterval.Minute, -tolerancia, DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value) Then
            cas_prichod = DateAdd(DateInterval.Minute, -tolerancia, DateValue(cas_prichod) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value)
        End If
        ' Hours count from midnight of the first record's day, adding 24 per later day, and
        ' minutes round up to the step: 05:55 with step 15 → 5 + 4*15/60 = 6.0.
        hod = DatePart(DateInterval.Hour, cas_prichod) + Modulespol.DateDiff1(DateInterval.Day, module_denny_prac_cas_nova.zaznamy(0).prichod, cas_prichod) * 24
        min = DatePart(DateInterval.Minute, cas_prichod)

        If min Mod nastrs.Fields(14).Value = 0 Then
            hod1 = hod + min / 60
        Else
            hod1 = hod + (((min \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value / 60)
        End If
        nastav_zaciatok_pracovnej_doby_preriadnusmene = hod1

    End Function

    'Funkcia vypocitava cas na ktory sa nastavuje odchod pri pracovnej dochadzky
    Private Function nastav_koniec_pracovnej_doby_preriadnusmene(ByVal cas_odchod As DateTime, ByRef dat As DateTime, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim hod As Single
        Dim min As Single
        Dim hod1 As Single
        Dim pom As DateTime

        ' pom is the shift end for the first record's weekday, on the next day when the end time
        ' precedes the start.
        pom = DateValue(DateAdd(DateInterval.Day, IIf(Modulespol.DateDiff1(DateInterval.Minute, nastrs.Fields(90 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value, nastrs.Fields(97 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value) < 0, 1, 0), module_denny_prac_cas_nova.zaznamy(0).prichod)) _
        & " " & nastrs.Fields(97 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value

        ' The cap is shift end minus tolerancia; e.g. end 14:00, tolerance 5, departure 14:20 →
        ' 13:55.
        pom = DateAdd(DateInterval.Minute, -tolerancia, pom)
        If cas_odchod > pom Then
            cas_odchod = pom
        End If
        ' dat is the first record's date, so a departure on a later day is shifted by 24 hours per
        ' day DateDiff1 reports. Minutes then round down: 13:55 with step 15 → 13.75.
        hod = DatePart(DateInterval.Hour, cas_odchod) - Modulespol.DateDiff1(DateInterval.Day, cas_odchod, dat) * 24 'odcitam datum, potom to musi byt o jeden den mensie
        min = DatePart(DateInterval.Minute, cas_odchod)

        If min Mod nastrs.Fields(14).Value = 0 Then
            hod1 = hod + min / 60
        Else
            hod1 = hod + ((min \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60)
        End If
        nastav_koniec_pracovnej_doby_preriadnusmene = hod1

    End Function
    'test vypocet smeny u cyklickych smien
    Private Function vypocet_riadnej_Smeny_jeden_zaznam(ByRef cas_prichod As DateTime, ByRef cas_odchod As DateTime, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim poef As DateTime
        Dim med1 As Single
        Dim typajeden As DateTime

        typajeden = cas_odchod
        poef = DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod)
        ' Record hours are the capped, rounded-down end minus the raised, rounded-up start,
        ' clipped to 0; with the examples above 13.75 − 6.0 = 7.75.
        med1 = nastav_koniec_pracovnej_doby_preriadnusmene(typajeden, poef, cislo_smeny, nastrs) - nastav_zaciatok_pracovnej_doby_preriadnusmene(cas_prichod, cislo_smeny, nastrs)
        If med1 < 0 Then
            med1 = 0
        End If
        vypocet_riadnej_Smeny_jeden_zaznam = med1
    End Function

    'Funkcia vypocita mzdove naroky pracovnyka preriadnej smeny
    Private Function vypocet_riadnej_Smeny(ByRef nastrs As DAO.Recordset)
        Dim suma As Single
        Dim p As Byte

        suma = 0

        ' Only a working weekday (flag fields 84..90, keyed off the first record) sums anything;
        ' otherwise 0 is returned.
        If nastrs.Fields(83 + Weekday(DateTime.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value = True Then 'prace ano
            ' The loop is inclusive, so pocet_zaznamov is taken as the last index in zaznamy, not
            ' a count.
            For p = 0 To module_denny_prac_cas_nova.pocet_zaznamov
                suma = suma + vypocet_riadnej_Smeny_jeden_zaznam(module_denny_prac_cas_nova.zaznamy(p).prichod, module_denny_prac_cas_nova.zaznamy(p).odchod, module_denny_prac_cas_nova.zaznamy(p).smena, nastrs)
            Next
        End If

        vypocet_riadnej_Smeny = suma
    End Function

End Module
