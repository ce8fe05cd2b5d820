' Computes the hour totals for one attendance day and stores them in variables outside the method:
' worked time inside a configured window, overtime, a remainder added for certain departure types,
' and the hours that fall in two time-of-day windows, on Saturdays, Sundays and holidays. It first
' cuts the span zaciatok_odc to koniec_odc out of the zaznamy1 intervals. It then removes the
' doplnit_dovolenku hours from the start of what remains, before vypocet_prip measures the worked
' time. The zaznamyP list is normalised separately and feeds vypocet_prip3 for vp19. Field 73 of
' nastrs chooses between classifying the whole day by its first date and measuring each calendar
' day on its own.
Partial Module mod_ppms
    ''' <summary>
    ''' nastrs is the settings row, read only by field index; t2_zal is used only as an argument to
    ''' vypocitaj_medzeru. zaznamy, zaznamy1 and pocet_zaznamov must already hold the day, with
    ''' zaznamy1 in time order, because the clipping loop stops at the first interval that crosses
    ''' koniec.
    ''' </summary>
    Friend Sub vypocitaj_priplatky(ByRef nastrs As DAO.Recordset, ByRef t2_zal As Date)
        Dim nulovat_sviatok As Boolean
        Dim t As Integer = 0
        Dim ss As Date
        Dim c As Date
        Dim zac As Date
        Dim dd As Date
        Dim DVOH_1 As Object
        Dim DVOH2 As Decimal
        Dim ND As Object

        Dim sviatok_ As Boolean
        Dim ddpp_ As Boolean


        Dim dovolenka_ktora_sa_doplna As Decimal
        Dim doma_z_pohotovosti_do_prace As Decimal

        ' pocetzaznamyp is the last used index of zaznamyP, so 0 means one entry; the zaznamyP
        ' loops below run up to this index.
        pocetzaznamyp = 0


        vp19 = vypocet_nadcasu(nastrs)

        Dim zaciatok As Date
        Dim koniec As Date

        Dim posledna_hodnota_pre_zaloh As Date

        koniec = koniec_odc
        zaciatok = zaciatok_odc


        Dim i As Object
        Dim pzz As Object


        ' The original last index is kept here because clipping changes pocet_zaznamov. It selects
        ' the last departure type in zaznamy and is written back to pocet_zaznamov at the end.
        Dim posledny_zaznam As Short = pocet_zaznamov

        i = 0
        ' Removes the span zaciatok..koniec from the zaznamy1 intervals. Example: a span of
        ' 10:00-11:00 and an interval of 08:00-12:00 become 08:00-10:00 and 11:00-12:00. Intervals
        ' wholly before or after the span match no branch and stay as they are.
        Do While i <= pocet_zaznamov
            ' The interval starts before the span and reaches into it, so it is cut at zaciatok
            ' and a piece from koniec to its old end is inserted after it. If the old end lay
            ' inside the span, that piece ends before koniec and the next pass deletes it in the
            ' second branch; otherwise the third branch meets it and ends the loop.
            If zaznamy1(i).prichod < zaciatok And zaznamy1(i).odchod >= zaciatok Then
                zac = zaznamy1(i).odchod
                zaznamy1(i).odchod = zaciatok
                ' Shifts entries i+1 through pocet_zaznamov+1 up one slot, so the array needs room
                ' up to index pocet_zaznamov+2; only prichod and odchod are copied.
                For pzz = pocet_zaznamov + 2 To (i + 1) Step -1
                    zaznamy1(pzz).prichod = zaznamy1(pzz - 1).prichod
                    zaznamy1(pzz).odchod = zaznamy1(pzz - 1).odchod

                Next

                zaznamy1(i + 1).prichod = koniec
                zaznamy1(i + 1).odchod = zac
                pocet_zaznamov += 1


            ElseIf zaznamy1(i).prichod >= zaciatok And zaznamy1(i).odchod <= koniec Then
                ' The interval lies wholly inside the span, so it is deleted by shifting later
                ' entries down. i is stepped back so that the entry now in this slot is checked
                ' too.
                For pzz = i To pocet_zaznamov - 1
                    zaznamy1(pzz).prichod = zaznamy1(pzz + 1).prichod
                    zaznamy1(pzz).odchod = zaznamy1(pzz + 1).odchod
                Next
                i -= 1
                pocet_zaznamov -= 1

            ElseIf zaznamy1(i).prichod <= koniec And zaznamy1(i).odchod >= koniec Then
                ' The interval crosses koniec, so its start moves to koniec and the loop stops
                ' without looking at later intervals.
                zaznamy1(i).prichod = koniec

                Exit Do
            End If
            i = i + 1
        Loop

        ' These are the hours still to remove from the start of the work, before the gap below
        ' reduces them.
        dovolenka_ktora_sa_doplna = CDec(doplnit_dovolenku)


        ' For departure types other than 7 and 11, the gap from vypocitaj_medzeru counts against
        ' those hours. Example: doplnit_dovolenku 3 and a gap of 1.5 leave 1.5, while a gap of 3
        ' or more leaves 0.
        If zaznamy(posledny_zaznam).typ_odchodu <> 7 And zaznamy(posledny_zaznam).typ_odchodu <> 11 Then

            ' posledny_koniec is saved here and written back after the call, so after this block
            ' it holds its value from before the call.
            posledna_hodnota_pre_zaloh = posledny_koniec


            doma_z_pohotovosti_do_prace = CDec(vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), t2_zal, zaznamy(posledny_zaznam).odchod, zaznamy(0).smena, nastrs))

            posledny_koniec = posledna_hodnota_pre_zaloh

            If System.Convert.ToSingle(doma_z_pohotovosti_do_prace) >= doplnit_dovolenku Then
                dovolenka_ktora_sa_doplna = 0
            Else
                dovolenka_ktora_sa_doplna = CDec(doplnit_dovolenku - System.Convert.ToSingle(doma_z_pohotovosti_do_prace))
            End If


        End If

        odprac = 0
        ' Caps the paid break at field 3 minus field 60, each read as 0 when null; for example, 8
        ' and 0.5 cap it at 7.5.
        If platena_prestavka > (IIf(IsDBNull(nastrs.Fields(3).Value) = True, 0, nastrs.Fields(3).Value) - (IIf(IsDBNull(nastrs.Fields(60).Value) = True, 0, nastrs.Fields(60).Value))) Then
            platena_prestavka = (IIf(IsDBNull(nastrs.Fields(3).Value) = True, 0, nastrs.Fields(3).Value) - (IIf(IsDBNull(nastrs.Fields(60).Value) = True, 0, nastrs.Fields(60).Value)))
        End If


        i = 0
        ' Consumes the remaining hours from the first clipped interval onward. Each pass measures
        ' interval i with vypocet_prip_jeden_zaznam inside the window from field 8+smena to field
        ' 11+smena on the first arrival day. The end moves to the next day when its time is
        ' earlier than the start.
        Do While i <= pocet_zaznamov And dovolenka_ktora_sa_doplna > 0

            dd = CDate(DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value)
            zac = CDate(DateValue(CStr(IIf(nastrs.Fields(11 + zaznamy(0).smena).Value < nastrs.Fields(8 + zaznamy(0).smena).Value, DateAdd(DateInterval.Day, 1, zaznamy(0).prichod), zaznamy(0).prichod))) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value)
            DVOH2 = vypocet_prip_jeden_zaznam(dd, zac, zaznamy1(i).prichod, zaznamy1(i).odchod, zaznamy(0).smena, nastrs)
            ' If this interval holds enough hours, its start moves forward by the remaining hours
            ' in minutes, at least one minute. The hours actually removed (before minus after) are
            ' then subtracted, and the same i is measured again. Example: 0.5 h left and
            ' 06:00-10:00 counted as 4 h, so the start moves to 06:30 and 3.5 h remain counted,
            ' giving 0.5 - 4 + 3.5 = 0.
            If DVOH2 >= dovolenka_ktora_sa_doplna And zaznamy1(i).prichod < zaznamy1(i).odchod Then


                zaznamy1(i).prichod = DateAdd(DateInterval.Minute, IIf(60 * dovolenka_ktora_sa_doplna < 1, 1, 60 * dovolenka_ktora_sa_doplna), zaznamy1(i).prichod)
                dd = CDate(DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value)
                zac = CDate(DateValue(CStr(IIf(nastrs.Fields(11 + zaznamy(0).smena).Value < nastrs.Fields(8 + zaznamy(0).smena).Value, DateAdd(DateInterval.Day, 1, zaznamy(0).prichod), zaznamy(0).prichod))) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value)

                DVOH_1 = vypocet_prip_jeden_zaznam(dd, zac, zaznamy1(i).prichod, zaznamy1(i).odchod, zaznamy(0).smena, nastrs)
                dovolenka_ktora_sa_doplna = dovolenka_ktora_sa_doplna - DVOH2 + DVOH_1
            Else
                ' The interval holds less than what is left, so all of it is consumed by making it
                ' empty, and the next interval is tried.
                dovolenka_ktora_sa_doplna = dovolenka_ktora_sa_doplna - DVOH2
                zaznamy1(i).prichod = zaznamy1(i).odchod
                i = i + 1
            End If
        Loop


        ' Worked hours from vypocet_prip, measured over the same window as the loop above.
        odprac = vypocet_prip(CDate(DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value), CDate(DateValue(CStr(IIf(nastrs.Fields(11 + zaznamy(0).smena).Value < nastrs.Fields(8 + zaznamy(0).smena).Value, DateAdd(DateInterval.Day, 1, zaznamy(0).prichod), zaznamy(0).prichod))) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value), nastrs, True)


        ' vp23 is worked time plus the capped paid break; pocitaj_prestavky is added only when
        ' some work was found.
        vp23 = odprac + platena_prestavka
        If odprac <> 0 Then vp23 = vp23 + pocitaj_prestavky
        If vp23 = 0 And vp19 > 0 Then vp19 = vp19 + pocitaj_prestavky

        ' Departure types 9, 23, 25 and 27 add a remainder ND; any other type leaves it at 0.
        If zaznamy(posledny_zaznam).typ_odchodu = 9 Or zaznamy(posledny_zaznam).typ_odchodu = 23 Or zaznamy(posledny_zaznam).typ_odchodu = 25 Or zaznamy(posledny_zaznam).typ_odchodu = 27 Then

            posledna_hodnota_pre_zaloh = posledny_koniec
            ' For types 23 and 25, the remainder runs from the last departure to the first stamp
            ' in peciatky for the same pindex on a later calendar day. Query parameters keep the
            ' date and index out of the SQL text.
            If zaznamy(posledny_zaznam).typ_odchodu <> 9 And zaznamy(posledny_zaznam).typ_odchodu <> 27 Then
                Dim fardato As DAO.Recordset
                Dim dotaz As DAO.QueryDef
                dotaz = datadb.CreateQueryDef("", "PARAMETERS pdatum DateTime, ppindex Long; select time1 from peciatky where " & _
                "datevalue(peciatky.date)>pdatum and pindex=ppindex order by date")
                dotaz.Parameters("pdatum").Value = DateValue(CStr(zaznamy(0).prichod))
                dotaz.Parameters("ppindex").Value = zaznamy(0).pindex
                fardato = dotaz.OpenRecordset()

                If fardato.EOF = False Then

                    ' The remainder is the difference of the two positions from zisti_intervalh
                    ' and zisti_interval, plus 24 for each calendar day between them.
                    ND = (zisti_intervalh(fardato.Fields(0), nastrs) - zisti_interval(zaznamy(posledny_zaznam).odchod, nastrs)) + (DateDiff1(DateInterval.Day, zaznamy(posledny_zaznam).odchod, CDate(fardato.Fields(0).Value)) * 24)

                    planovany_odchod_z_pohotovosti = fardato.Fields(0).Value

                Else
                    ND = 0
                    ' No later stamp exists, so the remainder is 0 and the stored time is
                    ' midnight.
                    planovany_odchod_z_pohotovosti = "0:00:00"
                End If

                fardato.Close()


            Else

                ' For types 9 and 27, the remainder is the gap vypocitaj_medzeru finds between the
                ' last departure and the window end (field 11+smena) on the first arrival day.
                ' Type 27 also adds it to spolu_pra, which later joins vp23.
                dd = DateValue(CStr(zaznamy(0).prichod))
                ND = vypocitaj_medzeru(dd, CDate(DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value), zaznamy(posledny_zaznam).odchod, zaznamy(0).smena, nastrs)

                If zaznamy(posledny_zaznam).typ_odchodu = 27 Then
                    spolu_pra = spolu_pra + ND
                End If

            End If

            ' Restores posledny_koniec after the gap calls, as in the earlier block.
            posledny_koniec = posledna_hodnota_pre_zaloh


            ' doplnit_dovolenku is taken off the remainder, which becomes 0 instead of going
            ' negative: 5 and 2 give 3, while 1.5 and 2 give 0.
            If ND >= doplnit_dovolenku And ND > 0 Then
                ND = ND - doplnit_dovolenku
            Else
                ND = 0
            End If

        Else
            ND = 0
        End If


        dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
        ss = DateValue(CStr(zaznamy(t).odchod))

        ' Only the first zaznamyP entry with departure type 10 has its end pushed out by the
        ' break, pocitaj_prestavky hours converted to minutes.
        For i = 0 To pocetzaznamyp
            If zaznamyP(i).typ_odchodu = 10 Then
                i45 = 60 * pocitaj_prestavky
                zaznamyP(i).odchod = DateAdd(DateInterval.Minute, i45, zaznamyP(i).odchod)
                Exit For
            End If


        Next

        ' Normalises zaznamyP: empty entries are deleted, and any entry longer than field 59 hours
        ' is split in two.
        i = 0
        Do While i <= pocetzaznamyp
            ' Stepping i back rechecks the entry moved into this slot. pocetzaznamyp ends at -1
            ' when every entry is empty.
            If zaznamyP(i).prichod = zaznamyP(i).odchod Then
                For pzz = i To pocetzaznamyp - 1
                    zaznamyP(pzz).prichod = zaznamyP(pzz + 1).prichod
                    zaznamyP(pzz).odchod = zaznamyP(pzz + 1).odchod
                Next
                i -= 1
                pocetzaznamyp -= 1
            ElseIf DateDiff1(DateInterval.Hour, zaznamyP(i).prichod, zaznamyP(i).odchod) > IIf(IsDBNull(nastrs.Fields(59).Value) = True, 0, nastrs.Fields(59).Value) Then
                c = zaznamyP(i).odchod
                i45 = (60 * (IIf(IsDBNull(nastrs.Fields(59).Value) = True, 0, nastrs.Fields(59).Value) - IIf(IsDBNull(nastrs.Fields(60).Value) = True, 0, nastrs.Fields(60).Value)))
                zaznamyP(i).odchod = DateAdd(DateInterval.Minute, i45, zaznamyP(i).prichod)
                For pzz = pocetzaznamyp + 2 To (i + 2) Step -1
                    zaznamyP(pzz).prichod = zaznamyP(pzz - 1).prichod
                    zaznamyP(pzz).odchod = zaznamyP(pzz - 1).odchod
                Next
                i45 = (60 * (IIf(IsDBNull(nastrs.Fields(59).Value) = True, 0, nastrs.Fields(59).Value)))
                zaznamyP(i + 1).prichod = DateAdd(DateInterval.Minute, i45, zaznamyP(i).prichod)
                zaznamyP(i + 1).odchod = c
                pocetzaznamyp += 1
                ' Together with the step below, this passes over the new piece, so it is not
                ' itself split or removed in this pass.
                i += 1
            End If
            i = i + 1
        Loop

        vp19 = 0
        ' Overtime from vypocet_prip3, measured from the first start to the last end in zaznamyP;
        ' it stays 0 when the list was emptied.
        If pocetzaznamyp >= 0 Then
            vp19 = vypocet_prip3(zaznamyP(0).prichod, zaznamyP(pocetzaznamyp).odchod, nastrs)
        End If


        ' vp22 adds worked, overtime, spolu_slu and remainder hours. It is built before spolu_pra
        ' joins vp23 and later caps vp26 and vp27.
        vp22 = vp23 + vp19 + spolu_slu + ND


        vp23 = vp23 + spolu_pra
        ' vp28 starts as the overtime; the day rules below then zero it, keep it or recompute it.
        vp28 = vp19

        i = 0
        ' These are the entry values, written back at the end of the day-by-day branch.
        sviatok_ = je_sviatok
        ddpp_ = zisti_ci_je_ddpp


        ' Every day-dependent total starts at 0, so any total a branch does not set stays 0.
        vp26 = 0
        vp27 = 0
        vp29 = 0
        vp31 = 0
        vp30 = 0
        vp38 = 0
        vp42 = 0
        vp43 = 0
        vp44 = 0
        vp45 = 0
        vp46 = 0
        vp47 = 0

        dd = DateValue(CStr(zaznamy(0).prichod))
        ss = DateValue(CStr(zaznamy(t).odchod))

        If je_sviatok = True And nulovat_sviatok = True Then
            For i = 0 To pocet_zaznamov
                zaznamy1(i).prichod = zaznamy1(i).odchod
            Next

        End If


        ' When field 73 is false, the whole day is classed by its first arrival date, and vp23 and
        ' vp28 are copied into the holiday, Sunday and Saturday totals.
        If Not nastrs.Fields(73).Value Then

            ' On a holiday, worked hours go to vp31 and overtime to vp46, and field 108 decides
            ' whether vp28 keeps the overtime. Because this rule runs first, the weekend copies
            ' below take vp28 as this rule leaves it.
            If je_sviatok = True Then
                vp31 = vp23
                vp46 = CDec(vp28)

                vp28 = IIf(nastrs.Fields(108).Value, vp28, 0)

            End If

            ''''''''''''''''''' sunday
            If Weekday(Date.FromOADate(dd.ToOADate - 1), 1) = 7 Then
                ' This is the weekday of the day before, with Sunday as day 1; a value of 7 means
                ' that day was Saturday, so dd is a Sunday. On a holiday that falls on a Sunday,
                ' vp30 stays 0.
                vp30 = IIf(je_sviatok = True, 0, vp23)
                vp45 = CDec(vp28)
                vp28 = IIf(nastrs.Fields(108).Value, vp28, 0)

            End If

            ''''''''''''' saturday
            If Weekday(Date.FromOADate(dd.ToOADate - 1), 1) = 6 Then
                ' A value of 6 means the day before was a Friday, so dd is a Saturday.
                vp29 = IIf(je_sviatok = True, 0, vp23)
                vp44 = CDec(vp28)
                vp28 = IIf(nastrs.Fields(108).Value, vp28, 0)

            End If

            ' When zisti_ci_je_ddpp also holds, the holiday totals move to vp38 and vp47.
            If je_sviatok = True And zisti_ci_je_ddpp = True Then
                vp38 = vp31
                vp31 = 0
                vp47 = vp46
                vp46 = 0
            End If

            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))

            ' Days run from the day before the first arrival to the day of zaznamy(0).odchod, so a
            ' window that opens the previous evening is counted. Example: a window of 22:00-06:00
            ' and an arrival at 02:00 on day D; the pass for D-1 measures D-1 22:00 to D 06:00.
            Do Until dd > ss
                vp43 = CSng(vp43) + vypocet_prip2(DateValue(CStr(dd)) & " " & nastrs.Fields(22).Value, DateValue(CStr(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, dd), dd))) & " " & nastrs.Fields(23).Value, nastrs)


                vp27 = vp27 + vypocet_prip(CDate(DateValue(CStr(dd)) & " " & nastrs.Fields(22).Value), CDate(DateValue(CStr(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, dd), dd))) & " " & nastrs.Fields(23).Value), nastrs)

                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop
            '
            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))
            Do Until dd > ss
                ' Same day range for the window in fields 42 and 43, feeding vp42 and vp26.
                vp42 = CSng(vp42) + vypocet_prip2(DateValue(CStr(dd)) & " " & nastrs.Fields(42).Value, DateValue(CStr(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, dd), dd))) & " " & nastrs.Fields(43).Value, nastrs)


                vp26 = vp26 + vypocet_prip(CDate(DateValue(CStr(dd)) & " " & nastrs.Fields(42).Value), CDate(DateValue(CStr(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, dd), dd))) & " " & nastrs.Fields(43).Value), nastrs)

                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop

            ' Without overtime, the window overtime totals are cleared. With overtime, vp28 is
            ' recomputed as the vypocet_prip2 sum over whole calendar days in the same range.
            If vp28 = 0 Then
                vp42 = 0
                vp43 = 0
            End If

            '
            If vp28 > 0 Then

                vp28 = 0
                dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
                ss = DateValue(CStr(zaznamy(t).odchod))
                Do Until dd > ss
                    vp28 = vp28 + vypocet_prip2(DateValue(CStr(dd)) & " 00:00", DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 00:00", nastrs)
                    dd = DateAdd(DateInterval.Day, 1, dd)
                Loop
            End If
            '
            If vp26 > vp22 Then vp26 = vp22
            ' Neither window total may exceed vp22.
            If vp27 > vp22 Then vp27 = vp22
        Else
            ' In day-by-day mode, vypocet_prip is called with True for both windows over the same
            ' range of days.
            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))
            Do Until dd > ss
                vp26 = vp26 + vypocet_prip(CDate(DateValue(CStr(dd)) & " " & nastrs.Fields(42).Value), CDate(DateValue(CStr(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, dd), dd))) & " " & nastrs.Fields(43).Value), nastrs, True)
                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop
            '
            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))
            Do Until dd > ss
                vp27 = vp27 + vypocet_prip(CDate(DateValue(CStr(dd)) & " " & nastrs.Fields(22).Value), CDate(DateValue(CStr(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, dd), dd))) & " " & nastrs.Fields(23).Value), nastrs, True)
                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop


            '
            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))
            Do Until dd > ss
                ' zisti_ci_je_sviatok decides for each day. zisti_ci_je_ddpp then sends the
                ' whole-day hours to vp38 and vp47, or else to vp31 and vp46.
                If zisti_ci_je_sviatok(dd) Then
                    If zisti_ci_je_ddpp Then
                        vp38 = vp38 + vypocet_prip(CDate(DateValue(CStr(dd)) & " 0:00:00"), CDate(DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 0:00:00"), nastrs)
                        vp47 = CSng(vp47) + vypocet_prip2(DateValue(CStr(dd)) & " 0:00:00", DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 0:00:00", nastrs)

                    Else
                        vp31 = vp31 + vypocet_prip(CDate(DateValue(CStr(dd)) & " 0:00:00"), CDate(DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 0:00:00"), nastrs)
                        vp46 = CSng(vp46) + vypocet_prip2(DateValue(CStr(dd)) & " 0:00:00", DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 0:00:00", nastrs)

                    End If
                End If
                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop
            '''''''''''''''''''''''''''''''''''''saturday, sunday
            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))
            Do Until dd > ss
                If Weekday(Date.FromOADate(dd.ToOADate - 1), 1) = 6 Then
                    ' The fourth argument here is field 108, the same field that decides vp28 on
                    ' weekends in the other mode.
                    vp29 = vp29 + vypocet_prip(CDate(DateValue(CStr(dd)) & " 0:00:00"), CDate(DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 0:00:00"), nastrs, nastrs.Fields(108).Value)
                End If
                If Weekday(Date.FromOADate(dd.ToOADate - 1), 1) = 7 Then
                    vp30 = vp30 + vypocet_prip(CDate(DateValue(CStr(dd)) & " 0:00:00"), CDate(DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 0:00:00"), nastrs, nastrs.Fields(108).Value)
                End If

                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop


            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))

            Do Until dd > ss


                If Weekday(Date.FromOADate(dd.ToOADate - 1), 1) = 7 Then
                    vp45 = CSng(vp45) + vypocet_prip2(DateValue(CStr(dd)) & " 0:00:00", DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 0:00:00", nastrs)

                End If
                If Weekday(Date.FromOADate(dd.ToOADate - 1), 1) = 6 Then
                    vp44 = CSng(vp44) + vypocet_prip2(DateValue(CStr(dd)) & " 0:00:00", DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 0:00:00", nastrs)

                End If

                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop
            '
            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))
            Do Until dd > ss
                vp43 = CSng(vp43) + vypocet_prip2(DateValue(CStr(dd)) & " " & nastrs.Fields(22).Value, DateValue(CStr(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, dd), dd))) & " " & nastrs.Fields(23).Value, nastrs)

                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop
            '
            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))
            Do Until dd > ss
                vp42 = CSng(vp42) + vypocet_prip2(DateValue(CStr(dd)) & " " & nastrs.Fields(42).Value, DateValue(CStr(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, dd), dd))) & " " & nastrs.Fields(43).Value, nastrs)

                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop
            ' Overtime is recomputed over whole calendar days, as in the other mode.
            vp28 = 0
            dd = DateAdd(DateInterval.Day, -1, DateValue(CStr(zaznamy(0).prichod)))
            ss = DateValue(CStr(zaznamy(t).odchod))
            Do Until dd > ss
                vp28 = vp28 + vypocet_prip2(DateValue(CStr(dd)) & " 00:00", DateValue(CStr(DateAdd(DateInterval.Day, 1, dd))) & " 00:00", nastrs)
                dd = DateAdd(DateInterval.Day, 1, dd)
            Loop



            ' Restores the flags captured before the branch; the other mode does not reach this
            ' line.
            je_sviatok = sviatok_
            zisti_ci_je_ddpp = ddpp_
        End If
        ' Puts back the count saved before clipping, which the inserts and deletions above had
        ' changed.
        pocet_zaznamov = posledny_zaznam

        ' The worked total is also stored by smena value 0, 1 or 2; any other value stores nothing
        ' here.
        If zaznamy(0).smena = 0 Then vp8 = vp23
        If zaznamy(0).smena = 1 Then vp9 = vp23
        If zaznamy(0).smena = 2 Then vp10 = vp23


    End Sub
End Module
