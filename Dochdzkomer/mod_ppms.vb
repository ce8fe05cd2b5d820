' Computes hours for one day's attendance records in module_denny_prac_cas_nova.zaznamy. It reads
' settings from a DAO recordset whose fields give per-weekday flags, shift start and end times,
' and a rounding step in minutes. Each time becomes fractional hours since midnight, with minutes
' snapped to that step: zisti_interval rounds down and zisti_intervalh rounds up. Regular shift
' hours are summed per record after clamping each record to its shift. vypocitaj_medzeru measures
' a gap while skipping the zaciatok_odc–koniec_odc window, and it advances the shared
' posledny_koniec, so its calls must come in time order.
Imports DAO
Imports VB = Microsoft.VisualBasic
Partial Module mod_ppms
    ''' <summary>
    ''' Public array of 102 Tzaznam records, indexed 0 to 101.
    ''' </summary>
    Public zaznamy1(101) As module_denny_prac_cas_nova.Tzaznam

    ''' <summary>
    ''' Returns the hours between Cas1 and Cas2, with the start rounded down and the end rounded up.
    ''' Time inside the zaciatok_odc–koniec_odc window is left out, and no part is ever negative.
    ''' </summary>
    Private Function vypocitaj_medzeru( _
            ByRef dat As Date, _
            ByVal Cas2 As Date, _
            ByVal Cas1 As Date, _
            ByRef smena As Byte, _
            ByRef nastrs As DAO.Recordset, Optional ByRef jetopracovne As Object = Nothing _
        ) As Single

        ' The flag is read from field 50 plus the weekday of the day before the first arrival, so
        ' WeekDay 1–7 selects fields 51–57. A False flag means the whole gap counts as zero.
        If nastrs.Fields(50 + VB.WeekDay(Date.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            vypocitaj_medzeru = 0.0
            If nastrs.Fields(69).Value = False Then
            End If
            Exit Function
        End If

        ' When jetopracovne is omitted, Cas1 is raised to the shift start, which is field 8 plus
        ' smena, on the first arrival's date.
        If VB.IsNothing(jetopracovne) And Cas1 < CDate(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + smena).Value) Then Cas1 = DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + smena).Value
        ' Cas2 is lowered to the shift end, which is field 11 plus smena. That end falls on the
        ' next day when the first record's shift ends earlier in the clock than it starts, as in
        ' an overnight shift.
        If VB.IsNothing(jetopracovne) And Cas2 > CDate(DateValue(DateAdd(DateInterval.Day, VB.IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value) < 0, 1, 0), module_denny_prac_cas_nova.zaznamy(0).prichod)) & " " & nastrs.Fields(11 + smena).Value) Then _
            Cas2 = DateValue(DateAdd(DateInterval.Day, VB.IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value) < 0, 1, 0), module_denny_prac_cas_nova.zaznamy(0).prichod)) & " " & nastrs.Fields(11 + smena).Value
        ' Keeps this gap from overlapping time that an earlier call already counted.
        If Cas1 < module_denny_prac_cas_nova.posledny_koniec Then Cas1 = module_denny_prac_cas_nova.posledny_koniec
        i45 = 60 * zisti_intervalh(Cas2, nastrs)
        ' Stores Cas2's date plus Cas2 rounded up in minutes, so the next call starts no earlier
        ' than this rounded end.
        module_denny_prac_cas_nova.posledny_koniec = DateAdd(DateInterval.Minute, i45, DateValue(Cas2))
        ' If the gap spans the start of the window, it is split into two pieces: Cas1 to
        ' zaciatok_odc, and koniec_odc to the original Cas2. Each piece is clamped at zero and
        ' then added.
        If (DateDiff1(DateInterval.Minute, module_denny_prac_cas_nova.zaciatok_odc, Cas1) <= 0) = True And Cas2 > module_denny_prac_cas_nova.zaciatok_odc Then
            Dim Cas00 As Date = Cas2
            Cas2 = module_denny_prac_cas_nova.zaciatok_odc
            vypocitaj_medzeru = zisti_intervalh(Cas2, nastrs) - zisti_interval(Cas1, nastrs) + DateDiff1(DateInterval.Day, Cas1, Cas2) * 24
            If vypocitaj_medzeru < 0 Then vypocitaj_medzeru = 0
            Cas1 = module_denny_prac_cas_nova.koniec_odc
            Cas2 = Cas00
            Dim interval3 As Single = zisti_intervalh(Cas2, nastrs) - zisti_interval(Cas1, nastrs) + DateDiff1(DateInterval.Day, Cas1, Cas2) * 24
            If interval3 < 0 Then interval3 = 0
            vypocitaj_medzeru = vypocitaj_medzeru + interval3
        Else
            ' A start that falls before or at koniec_odc is moved to koniec_odc when Cas2 is
            ' later, so time inside the window is not counted.
            If (DateDiff1(DateInterval.Minute, Cas1, module_denny_prac_cas_nova.koniec_odc) >= 0) = True And Cas2 > module_denny_prac_cas_nova.koniec_odc Then Cas1 = module_denny_prac_cas_nova.koniec_odc
            Dim interval1 As Single = zisti_intervalh(Cas2, nastrs)
            ' Example with field 14 equal to 15: Cas1 at 08:07 floors to 8.0 and Cas2 at 09:52
            ' ceils to 10.0. On the same day the gap is 2.0 hours.
            vypocitaj_medzeru = interval1 - zisti_interval(Cas1, nastrs) + DateDiff1(DateInterval.Day, Cas1, Cas2) * 24
            If vypocitaj_medzeru < 0 Then vypocitaj_medzeru = 0
        End If
    End Function
    ''' <summary>
    ''' Hour plus minutes rounded down to a multiple of field 14. For example, 13:40 with a step of
    ''' 15 gives 13.5.
    ''' </summary>
    Private Function zisti_interval(ByRef Cas As Date, ByRef nastrs As DAO.Recordset) As Single

        Dim pomer As Single

        zisti_interval = DatePart(DateInterval.Hour, Cas)
        pomer = (DatePart(DateInterval.Minute, Cas))
        If (pomer) Mod nastrs.Fields(14).Value = 0 Then zisti_interval = zisti_interval + ((pomer) / 60) Else zisti_interval = zisti_interval + ((((pomer) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60)
    End Function
    ''' <summary>
    ''' Same as zisti_interval but rounds up. For example, 13:40 gives 13.75, and 13:50 gives 14.0
    ''' because 4×15 minutes carries to a full hour.
    ''' </summary>
    Private Function zisti_intervalh(ByRef Cas As Object, ByRef nastrs As DAO.Recordset) As Single

        Dim pomer As Single
        Dim zisti_interval As Single

        zisti_interval = DatePart(DateInterval.Hour, Cas)
        pomer = (DatePart(DateInterval.Minute, Cas))
        If (pomer) Mod nastrs.Fields(14).Value = 0 Then zisti_interval = zisti_interval + ((pomer) / 60) Else zisti_interval = zisti_interval + ((((pomer \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value) / 60)
        zisti_intervalh = zisti_interval
    End Function
    ''' <summary>
    ''' Start of regular work for one record, in hours from midnight of the first arrival's day,
    ''' with minutes rounded up to the field 14 step.
    ''' </summary>
    Private Function nastav_zaciatok_pracovnej_doby_preriadnusmene( _
    ByVal cas_prichod As Date, _
    ByRef cislo_smeny As Byte, _
    ByRef nastrs As DAO.Recordset _
    ) As Single
        Dim pomer As Single
        ' An arrival at or before the shift start counts from the shift start, so arriving early
        ' earns nothing here.
        If cas_prichod <= CDate(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + cislo_smeny).Value) Then cas_prichod = DateValue(cas_prichod) & " " & nastrs.Fields(8 + cislo_smeny).Value
        ' Adds 24 hours for each day the arrival lies after the first record's day, as counted by
        ' DateDiff1. For example, 00:20 on the next day with a step of 15 gives 24.5.
        nastav_zaciatok_pracovnej_doby_preriadnusmene = DatePart(DateInterval.Hour, cas_prichod) + DateDiff1(DateInterval.Day, module_denny_prac_cas_nova.zaznamy(0).prichod, cas_prichod) * 24
        pomer = (DatePart(DateInterval.Minute, cas_prichod))
        If (pomer) Mod nastrs.Fields(14).Value = 0 Then nastav_zaciatok_pracovnej_doby_preriadnusmene = nastav_zaciatok_pracovnej_doby_preriadnusmene + ((pomer) / 60) Else nastav_zaciatok_pracovnej_doby_preriadnusmene = nastav_zaciatok_pracovnej_doby_preriadnusmene + ((((pomer \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value) / 60)
    End Function
    ''' <summary>
    ''' End of regular work for one record, with the departure clamped to the shift end and minutes
    ''' rounded down.
    ''' </summary>
    Private Function nastav_koniec_pracovnej_doby_preriadnusmene( _
    ByVal cas_odchod As Date, _
    ByRef dat As Date, _
    ByRef cislo_smeny As Byte, _
    ByRef nastrs As DAO.Recordset _
    ) As Single
        Dim pomer As Single
        ' The shift end is placed on the next day when the shift wraps past midnight, so a later
        ' departure is cut back to that end.
        If cas_odchod > CDate(VB.DateValue(DateAdd(DateInterval.Day, VB.IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value) < 0, 1, 0), module_denny_prac_cas_nova.zaznamy(0).prichod)) & " " & nastrs.Fields(11 + cislo_smeny).Value) Then cas_odchod = VB.DateValue(DateAdd(DateInterval.Day, VB.IIf(DateDiff1(DateInterval.Minute, nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value) < 0, 1, 0), module_denny_prac_cas_nova.zaznamy(0).prichod)) & " " & nastrs.Fields(11 + cislo_smeny).Value
        ' The day-difference term adds 24 hours for each day the departure falls after dat. For a
        ' 22:00–06:00 shift, leaving at 06:20 clamps to 06:00 and gives 30.
        nastav_koniec_pracovnej_doby_preriadnusmene = DatePart(DateInterval.Hour, cas_odchod) - 24 * DateDiff1(DateInterval.Day, cas_odchod, dat)
        pomer = (DatePart(DateInterval.Minute, cas_odchod))
        If (pomer) Mod nastrs.Fields(14).Value = 0 Then nastav_koniec_pracovnej_doby_preriadnusmene = nastav_koniec_pracovnej_doby_preriadnusmene + ((pomer) / 60) Else nastav_koniec_pracovnej_doby_preriadnusmene = nastav_koniec_pracovnej_doby_preriadnusmene + ((((pomer \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60))
    End Function
    ''' <summary>
    ''' Regular hours for one record are its end minus its start. A result below zero becomes zero.
    ''' </summary>
    Private Function vypocet_riadnej_Smeny_jeden_zaznam(ByRef cas_prichod As Date, ByRef cas_odchod As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim pomer As Single
        pomer = nastav_koniec_pracovnej_doby_preriadnusmene(cas_odchod, VB.DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod), cislo_smeny, nastrs) - nastav_zaciatok_pracovnej_doby_preriadnusmene(cas_prichod, cislo_smeny, nastrs)
        If pomer < 0 Then pomer = 0
        vypocet_riadnej_Smeny_jeden_zaznam = pomer
    End Function
    ''' <summary>
    ''' Returns a Single sum as an Object, because no return type is declared. The sum is zero
    ''' unless the weekday flag in fields 51–57 is True.
    ''' </summary>
    Private Function vypocet_riadnej_Smeny(ByRef nastrs As DAO.Recordset)
        Dim suma As Single = 0
        If nastrs.Fields(50 + VB.WeekDay(Date.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value = True Then
            Dim i As Byte
            ' Covers records 0 through pocet_zaznamov inclusive.
            For i = 0 To module_denny_prac_cas_nova.pocet_zaznamov
                suma = suma + vypocet_riadnej_Smeny_jeden_zaznam(module_denny_prac_cas_nova.zaznamy(i).prichod, module_denny_prac_cas_nova.zaznamy(i).odchod, module_denny_prac_cas_nova.zaznamy(i).smena, nastrs)
            Next
        End If
        vypocet_riadnej_Smeny = suma
    End Function
    ''' <summary>
    ''' Start of counted work, as hours from the first arrival's day, with minutes rounded up. The
    ''' settings decide whether an early arrival is counted.
    ''' </summary>
    Private Function nastav_zaciatok_pracovnej_doby( _
        ByVal cas_prichod_nadcas As Date, _
        ByRef cislo_smeny As Byte, _
        ByRef nastrs As DAO.Recordset _
        ) As Single

        ' On a day whose weekday flag is False, the result is 0 unless field 46 or field 5 is
        ' True. If either is True, the raw arrival is used without clamping.
        If nastrs.Fields(50 + VB.WeekDay(Date.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            If nastrs.Fields(46).Value = False And nastrs.Fields(5).Value = False Then
                nastav_zaciatok_pracovnej_doby = 0.0
                Exit Function
            End If
        Else

            ' With field 46 set, an early arrival is kept only if adding field 25 minutes still
            ' leaves it before or at the shift start. For example, with a 06:00 start and 30
            ' minutes, 05:20 stays but 05:45 becomes 06:00.
            If nastrs.Fields(46).Value Then
                If cas_prichod_nadcas <= CDate(DateValue(cas_prichod_nadcas) & " " & nastrs.Fields(8 + cislo_smeny).Value) Then
                    Dim cas As Date = DateAdd(DateInterval.Minute, nastrs.Fields(25).Value, cas_prichod_nadcas)
                    cas = DateValue(cas) & " " & TimeValue(cas)
                    If cas > CDate(DateValue(cas_prichod_nadcas) & " " & nastrs.Fields(8 + cislo_smeny).Value) Then cas_prichod_nadcas = DateValue(cas_prichod_nadcas) & " " & nastrs.Fields(8 + cislo_smeny).Value
                End If
            Else
                ' Without field 46, any arrival at or before the shift start becomes the shift
                ' start, as in the regular-shift version.
                If cas_prichod_nadcas <= CDate(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + cislo_smeny).Value) Then cas_prichod_nadcas = DateValue(cas_prichod_nadcas) & " " & nastrs.Fields(8 + cislo_smeny).Value
            End If
        End If
        Dim pomer As Single
        nastav_zaciatok_pracovnej_doby = DatePart(DateInterval.Hour, cas_prichod_nadcas) + DateDiff1(DateInterval.Day, module_denny_prac_cas_nova.zaznamy(0).prichod, cas_prichod_nadcas) * 24
        pomer = (DatePart(DateInterval.Minute, cas_prichod_nadcas))
        If (pomer Mod nastrs.Fields(14).Value = 0) Then nastav_zaciatok_pracovnej_doby = nastav_zaciatok_pracovnej_doby + ((pomer) / 60) Else nastav_zaciatok_pracovnej_doby = nastav_zaciatok_pracovnej_doby + ((((pomer \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value) / 60)
    End Function

End Module
