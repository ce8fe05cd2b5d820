' Computes worked hours for a regular shift and the hours of a gap between two times, as decimal
' hours rounded to the minute step held in field 14 of nastrs. vypocet_riadnej_Smeny adds one
' value per record in zaznamy, each being the rounded-down departure hour minus the rounded-up
' arrival hour from the two nastav_*_preriadnusmene helpers. vypocitaj_medzeru clamps its times to
' the shift and to the module-level posledny_koniec, cuts out the zaciatok_odc–koniec_odc span,
' and measures what is left with zisti_interval and zisti_intervalh. All of these read the
' module-level zaznamy(0).prichod as the day's reference date and tolerancia as a minute margin.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Module module_denny_prac_cas_nova


    '----------------------------------------------------------------------------------------18.09.2020 boliMedzera
    Public Function vypocitaj_medzeru(ByRef dat As Date, ByVal Cas2 As Date, ByVal Cas1 As Date, ByRef smena As Byte, ByRef nastrs As DAO.Recordset, Optional ByRef jetopracovne As Object = Nothing) As Single
        Dim hodinyNaspat As Single
        Dim hodiny As Single
        Dim vypocet_medzera As Single

        ' Weekday of the day before the first arrival (1–7) selects one of fields 51–57; when that
        ' field is False, the gap is 0.
        If nastrs.Fields(50 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            vypocitaj_medzeru = 0
            If nastrs.Fields(69).Value = False Then


            End If
        Else

            ' Unless jetopracovne is passed, Cas1 is raised to the shift start (field 8 + smena)
            ' on the arrival date.
            If IsNothing(jetopracovne) And (Cas1 < CDate(DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + smena).Value)) Then
                Cas1 = DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + smena).Value
            End If
            ' The shift end (field 11 + smena) goes on the arrival date, or one day later when the
            ' minute difference from the first record's start to its end is negative; Cas2 is cut
            ' back to that end.
            If IsNothing(jetopracovne) And (Cas2 > CDate(DateValue(DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0)), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + smena).Value)) Then
                Cas2 = DateValue(DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0)), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + smena).Value
            End If

            ' Moving Cas1 up to the previous gap's end keeps an overlapping stretch from being
            ' counted twice.
            If Cas1 < posledny_koniec Then
                Cas1 = posledny_koniec
            End If
            Dim q As Single

            ' posledny_koniec becomes Cas2 rounded up to the step, e.g. step 15 and Cas2 10:07
            ' give 10.25 h, 615 min, 10:15 that day.
            q = zisti_intervalh(Cas2, nastrs) * 60
            i45 = q
            posledny_koniec = DateAdd(DateInterval.Minute, i45, DateValue(Cas2))

            ' When zaciatok_odc lies between Cas1 and Cas2, the gap is measured as two parts, Cas1
            ' to zaciatok_odc and koniec_odc to Cas2, each floored at 0 and then summed.
            If DateDiff1(DateInterval.Minute, zaciatok_odc, Cas1) <= 0 And zaciatok_odc < Cas2 Then
                Dim pr As Date
                pr = Cas2
                Cas2 = zaciatok_odc
                hodinyNaspat = zisti_intervalh(Cas2, nastrs)
                hodiny = zisti_interval(Cas1, nastrs)
                ' End hour rounded up minus start hour rounded down, plus 24 per day crossed, e.g.
                ' step 15, 23:50 to 00:20 next day gives 0.5 − 23.75 + 24 = 0.75.
                vypocitaj_medzeru = hodinyNaspat - hodiny + DateDiff1(DateInterval.Day, DateValue(Cas1), DateValue(Cas2)) * 24
                If vypocitaj_medzeru < 0 Then vypocitaj_medzeru = 0
                Cas1 = koniec_odc
                Cas2 = pr
                hodinyNaspat = zisti_intervalh(Cas2, nastrs)
                hodiny = zisti_interval(Cas1, nastrs)
                vypocet_medzera = hodinyNaspat - hodiny + DateDiff1(DateInterval.Day, DateValue(Cas1), DateValue(Cas2)) * 24
                If vypocet_medzera < 0 Then vypocet_medzera = 0
                vypocitaj_medzeru = vypocitaj_medzeru + vypocet_medzera
            Else
                ' Otherwise, a koniec_odc that falls inside the gap only moves the start up to it.
                If DateDiff1(DateInterval.Minute, Cas1, koniec_odc) >= 0 And koniec_odc < Cas2 Then
                    Cas1 = koniec_odc
                End If

                hodinyNaspat = zisti_intervalh(Cas2, nastrs)
                hodiny = zisti_interval(Cas1, nastrs)

                vypocitaj_medzeru = hodinyNaspat - hodiny + DateDiff1(DateInterval.Day, DateValue(Cas1), DateValue(Cas2)) * 24

                If vypocitaj_medzeru < 0 Then
                    vypocitaj_medzeru = 0
                End If



            End If
        End If


    End Function

    ''' <summary>
    ''' Hour plus minutes rounded down to a multiple of field 14, in decimal hours, e.g. step 15 and
    ''' 9:37 give 9 + 30/60 = 9.5.
    ''' </summary>
    Public Function zisti_interval(ByRef Cas As Object, ByRef nastrs As DAO.Recordset) As Single
        Dim hod, min As Single
        hod = DatePart(DateInterval.Hour, Cas)
        min = DatePart(DateInterval.Minute, Cas)
        If (min Mod nastrs.Fields(14).Value) = 0 Then
            zisti_interval = hod + min / 60

        Else
            zisti_interval = hod + ((min \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60

        End If
        Return zisti_interval
    End Function

    ''' <summary>
    ''' Same as zisti_interval but rounding minutes up, e.g. step 15: 9:37 gives 9.75 and 9:50 gives
    ''' 10.0, so the result can reach the next hour.
    ''' </summary>
    Public Function zisti_intervalh(ByRef Cas As Object, ByRef nastrs As DAO.Recordset) As Single
        Dim hod, min As Single
        hod = DatePart(DateInterval.Hour, Cas)
        min = DatePart(DateInterval.Minute, Cas)
        If (min Mod nastrs.Fields(14).Value) = 0 Then
            zisti_intervalh = hod + min / 60
        Else

            zisti_intervalh = hod + ((min \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value / 60 'aj tento feb 2014

        End If
    End Function
    ''' <summary>
    ''' Resets the VP and vp counters before the next employee's calculation; VP24 is set to 1, all
    ''' others to 0.
    ''' </summary>
    Public Sub vynuluj() 'na vynulovanie vypoctov v ramci aktualneho pracovniaka
        VP8 = 0 : VP9 = 0
        VP10 = 0 : VP11 = 0 : VP12 = 0 : VP13 = 0 : VP14 = 0 : VP15 = 0 : VP16 = 0
        VP17 = 0 : VP18 = 0 : VP19 = 0
        VP20 = 0 : VP21 = 0 : VP22 = 0 : VP23 = 0 : VP24 = 1 : VP25 = 0
        VP26 = 0 : VP27 = 0 : VP28 = 0
        VP38 = 0 : VP39 = 0 : VP40 = 0 : VP41 = 0
        VP29 = 0
        VP30 = 0 : VP31 = 0 : VP32 = 0 : VP33 = 0 : VP34 = 0 : VP35 = 0
        VP38 = 0 : VP39 = 0 : VP40 = 0 : VP41 = 0
        vp42 = 0
        vp43 = 0
        vp44 = 0
        vp45 = 0
        vp46 = 0
        vp47 = 0
        vp48 = 0
        vp49 = 0
        vp50 = 0
        vp51 = 0
        vp52 = 0
        vp53 = 0
        vp54 = 0
        vp55 = 0
        vp56 = 0
        vp_65 = 0
    End Sub
    '------------------------------------------------------------------------------------------------

    Private Function nastav_zaciatok_pracovnej_doby_preriadnusmene(ByVal cas_prichod As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        ' Arrival as decimal hours from midnight of the first record's arrival date, with minutes
        ' rounded up to the step.
        Dim cas_prichoduInt As Single, min As Single

        ' An arrival at or before shift start minus tolerancia is moved to exactly that time, so
        ' earlier arrival earns nothing.
        If cas_prichod <= DateAdd(DateInterval.Minute, -tolerancia, DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(8 + cislo_smeny).Value) Then
            cas_prichod = DateAdd(DateInterval.Minute, -tolerancia, DateValue(cas_prichod) & " " & nastrs.Fields(8 + cislo_smeny).Value)
        End If

        ' Adds 24 per day after the first arrival's date, so an after-midnight arrival stays above
        ' the same day's times.
        cas_prichoduInt = DatePart(DateInterval.Hour, cas_prichod) + (DateDiff1(DateInterval.Day, DateValue(zaznamy(0).prichod), DateValue(cas_prichod)) * 24)
        min = DatePart(DateInterval.Minute, cas_prichod)
        If (min Mod nastrs.Fields(14).Value) = 0 Then
            cas_prichoduInt = cas_prichoduInt + min / 60
        Else

            cas_prichoduInt = cas_prichoduInt + ((min \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value / 60
        End If

        Return cas_prichoduInt
    End Function

    ''' <summary>
    ''' Departure as decimal hours, capped at shift end minus tolerancia and rounded down; a
    ''' departure on the day after dat gains 24, e.g. step 15, 06:10 next day gives 30.0.
    ''' </summary>
    Private Function nastav_koniec_pracovnej_doby_preriadnusmene(ByVal cas_odchod As Date, ByRef dat As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim cas_odchoduInt As Single, min As Single
        Dim cas1 As Date

        cas1 = DateValue(DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + zaznamy(0).smena).Value, nastrs.Fields(11 + zaznamy(0).smena).Value) < 0, 1, 0)), zaznamy(0).prichod)) & " " & nastrs.Fields(11 + cislo_smeny).Value
        cas1 = DateAdd(DateInterval.Minute,
                       -tolerancia, cas1)
        If cas_odchod > cas1 Then
            cas_odchod = cas1
        End If
        cas_odchoduInt = DatePart(DateInterval.Hour, cas_odchod) - 24 * DateDiff1(DateInterval.Day, DateValue(cas_odchod), DateValue(dat))
        min = DatePart(DateInterval.Minute, cas_odchod)
        If (min Mod nastrs.Fields(14).Value) = 0 Then
            cas_odchoduInt = cas_odchoduInt + min / 60
        Else
            cas_odchoduInt = cas_odchoduInt + ((min \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60
        End If
        Return cas_odchoduInt
    End Function
    '------------------------------------------------------------------------------------------------
    Private Function vypocet_riadnej_Smeny_jeden_zaznam(ByRef cas_prichod As Date, ByRef cas_odchod As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single

        ' Example with step 15 and tolerancia 5: arrival 7:52 before an 8:00 start becomes 7:55,
        ' rounded up to 8.0; departure 16:07 past a 16:00 end becomes 15:55, rounded down to
        ' 15.75; result 7.75, floored at 0.
        vypocet_riadnej_Smeny_jeden_zaznam = nastav_koniec_pracovnej_doby_preriadnusmene(cas_odchod, DateValue(zaznamy(0).prichod), cislo_smeny, nastrs) - nastav_zaciatok_pracovnej_doby_preriadnusmene(cas_prichod, cislo_smeny, nastrs)
        If vypocet_riadnej_Smeny_jeden_zaznam < 0 Then vypocet_riadnej_Smeny_jeden_zaznam = 0

    End Function

    Private Function vypocet_prip_jeden_zaznam_n(ByRef zac As Date, ByRef kon As Date, ByRef od1 As Date, ByRef do1 As Date, ByRef smena As Byte, ByRef nastrs As DAO.Recordset, ByRef ie As Int16) As Single
        Dim np1, np2, k As Date
        Dim jj As Int32
        Dim h As Integer

vypocet_prip_jeden_zaznam_n = 0
        ' An empty record is removed by shifting later ones down; ie is ByRef and is decremented
        ' so the caller's loop revisits the same index.
        If zaznamy1(ie).prichod = zaznamy1(ie).odchod Then
            ' Reading h + 1 up to pocet_zaznamov + 1 needs zaznamy1 to have a slot beyond the last
            ' record.
            For h = ie To pocet_zaznamov
                zaznamy1(h).prichod = zaznamy1(h + 1).prichod
                zaznamy1(h).odchod = zaznamy1(h + 1).odchod
            Next h
            ie = ie - 1
            pocet_zaznamov = pocet_zaznamov - 1
        Else

            ' The result and both split points come from the same two priplatky helpers, taken as
            ' hours after midnight of the first arrival's date.
            vypocet_prip_jeden_zaznam_n = nastav_koniec_pracovnej_doby_priplatky(od1, do1, kon, smena, nastrs) - nastav_zaciatok_pracovnej_doby_priplatky(od1, smena, zac, nastrs)
            jj = 60 * nastav_koniec_pracovnej_doby_priplatky(od1, do1, kon, smena, nastrs)
            np1 = DateAdd(DateInterval.Minute, jj, DateValue(zaznamy(0).prichod))
            jj = 60 * nastav_zaciatok_pracovnej_doby_priplatky(od1, smena, zac, nastrs)
            np2 = DateAdd(DateInterval.Minute, jj, DateValue(zaznamy(0).prichod))
            If True Or nastrs.Fields(78).Value = 0 Then
                ' When np1 is later than np2, record ie is split: it now ends at np2, and a new
                ' record from np1 to its old end is inserted at ie + 1.
                If np1 > np2 Then
                    k = zaznamy1(ie).odchod
                    zaznamy1(ie).odchod = np2
                    ' Later records move up one slot from the top down so none is overwritten
                    ' before it is copied.
                    For h = pocet_zaznamov + 2 To ie + 2 Step -1
                        zaznamy1(h).prichod = zaznamy1(h - 1).prichod
                        zaznamy1(h).odchod = zaznamy1(h - 1).odchod
                    Next
                    zaznamy1(ie + 1).prichod = np1
                    zaznamy1(ie + 1).odchod = k
                    pocet_zaznamov = pocet_zaznamov + 1
                End If
            End If
            If vypocet_prip_jeden_zaznam_n < 0 Then vypocet_prip_jeden_zaznam_n = 0
        End If

    End Function
    '----------------------------------------------------------------------------
    Public Function vypocet_riadnej_Smeny(ByRef nastrs As DAO.Recordset)
        ' Adds the regular-shift hours of records 0 to pocet_zaznamov; when the weekday field for
        ' the day is not True, the sum stays 0.
        Dim i As Byte
        Dim suma As Single

        suma = 0
        If nastrs.Fields(50 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = True Then

            For i = 0 To pocet_zaznamov
                suma = suma + vypocet_riadnej_Smeny_jeden_zaznam(zaznamy(i).prichod, zaznamy(i).odchod, zaznamy(i).smena, nastrs)
            Next
        End If

        Return suma

    End Function

End Module
