' Computes one period's worked-hour and surcharge totals from the module's time records and writes
' them into the shared Modulespol.VP* fields and the module-level vp42–vp47. It reads the original
' records in zaznamy and edits the working copies zaznamy1 and zaznamyP in place. The steps run in
' a fixed order: cut the zaciatok_odc–koniec_odc window out of zaznamy1, take the
' doplnit_dovolenku shortfall off the front of the remaining time, total the hours, split long
' zaznamyP records, then add up per-day surcharge windows. Field 73 of nastrs chooses between two
' ways of doing that per-day step. pocet_zaznamov grows and shrinks while the records are edited
' and is reset to its starting value at the end, and posledny_koniec is saved and restored around
' the calls that can change it.
Partial Module module_tyzden
    ''' <summary>
    ''' Every setting is read from the current row of nastrs by field index, with DBNull treated as
    ''' 0 where checked. t2_zal is only passed on to vypocitaj_medzeru; neither parameter is
    ''' assigned here.
    ''' </summary>
    Private Sub vypocitaj_priplatky(ByRef nastrs As DAO.Recordset, ByRef t2_zal As Date)
        Dim nadcas As Single = 0
        Dim cpp As Date
        Dim cpr As Date
        Dim pocet_zal As Short
        Dim zac_priplatky, kon_priplatky As Date
        Dim tt As Object
        ' Weekday of the day before the arrival, counted from Sunday, gives 1 for Monday through 7
        ' for Sunday. So a Monday arrival reads its start time from field 91, and a Sunday arrival
        ' from field 97.
        zac_priplatky = CDate(DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value)
        zac_priplatky = DateAdd(DateInterval.Minute, -tolerancia, zac_priplatky)
        ' The end time comes from field 98–104 for the same weekday. When that time is earlier
        ' than the start time, the window crosses midnight and the end is put on the next day.
        ' Example: 22:00 to 06:00 on the 5th gives an end of 06:00 on the 6th.
        kon_priplatky = CDate(DateValue(CStr(IIf(nastrs.Fields(97 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value < nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value, DateAdd(DateInterval.Day, 1, zaznamy(0).prichod), zaznamy(0).prichod))) & " " & nastrs.Fields(97 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value)
        kon_priplatky = DateAdd(DateInterval.Minute, -tolerancia, kon_priplatky)
        pocetzaznamyp = -1
        Modulespol.VP19 = vypocet_nadcasu(nastrs)

        cpp = koniec_odc
        cpr = zaciatok_odc
        Dim ii As Object
        Dim pom_odchod As Date
        ' pocet_zal keeps the original last index of zaznamy. The loop below changes
        ' pocet_zaznamov, but zaznamy(pocet_zal) must still point at the day's last original
        ' record.
        pocet_zal = pocet_zaznamov
        ii = 0
        ' Removes the window cpr (start) to cpp (end) from the zaznamy1 intervals, which the exit
        ' in the third case expects to be in time order. Example: 08:00–16:00 with a 12:00–12:30
        ' window becomes 08:00–12:00 and 12:30–16:00.
        Do While ii <= pocet_zaznamov
            ' Case 1: the record starts before the window and reaches into it. The record is cut
            ' at cpr, and its remainder from cpp onward is inserted as the next record. If the
            ' original end was inside the window, the inserted record ends before it starts, and
            ' the next pass removes it under case 2.
            If zaznamy1(ii).prichod < cpr And cpr <= zaznamy1(ii).odchod Then
                pom_odchod = zaznamy1(ii).odchod
                zaznamy1(ii).odchod = cpr
                ' Shifts records ii+1 through pocet_zaznamov+1 up by one slot, so zaznamy1 needs
                ' room up to index pocet_zaznamov+2.
                tt = pocet_zaznamov + 2
                Do While tt >= ii + 1
                    zaznamy1(tt).prichod = zaznamy1(tt - 1).prichod
                    zaznamy1(tt).odchod = zaznamy1(tt - 1).odchod
                    tt = tt - 1
                Loop
                zaznamy1(ii + 1).prichod = cpp
                zaznamy1(ii + 1).odchod = pom_odchod
                pocet_zaznamov = pocet_zaznamov + 1
            ElseIf zaznamy1(ii).prichod >= cpr And cpp >= zaznamy1(ii).odchod Then
                For tt = ii To pocet_zaznamov - 1
                    zaznamy1(tt).prichod = zaznamy1(tt + 1).prichod
                    zaznamy1(tt).odchod = zaznamy1(tt + 1).odchod
                Next
                ii = ii - 1
                pocet_zaznamov = pocet_zaznamov - 1
            ElseIf zaznamy1(ii).prichod <= cpp And cpp <= zaznamy1(ii).odchod Then

                ' Case 3: the record straddles the window end, so its start moves to cpp. No later
                ' record can overlap the window, so the loop stops.
                zaznamy1(ii).prichod = cpp
                Exit Do
            End If
            ii = ii + 1
        Loop
        'Nedoplatky
        Dim nedoplatok As Decimal
        Dim prvy_zaciatok As Date
        ' nedoplatok is the part of doplnit_dovolenku still to be taken off the worked time. It
        ' stays at the full amount when the last record's typ_odchodu is 7 or 11.
        nedoplatok = doplnit_dovolenku
        If zaznamy(pocet_zal).typ_odchodu <> 7 And zaznamy(pocet_zal).typ_odchodu <> 11 Then
            Dim konp As Date, medzera As Decimal
            ' posledny_koniec is restored after vypocitaj_medzeru, so later code sees the value it
            ' had before the call.
            konp = posledny_koniec
            prvy_zaciatok = DateValue(zaznamy(0).prichod)
            medzera = vypocitaj_medzeru(prvy_zaciatok, t2_zal, zaznamy(pocet_zal).odchod, zaznamy(0).smena, nastrs)
            posledny_koniec = konp
            ' The gap covers the amount first. Example: doplnit_dovolenku 2 and medzera 0.5 leave
            ' 1.5; a medzera of 3 leaves 0.
            If medzera >= doplnit_dovolenku Then
                nedoplatok = 0
            Else
                nedoplatok = doplnit_dovolenku - medzera
            End If

        End If

        ' Caps platena_prestavka at field 3 minus field 60.
        If platena_prestavka > IIf(IsDBNull(nastrs.Fields(3).Value), 0, nastrs.Fields(3).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value) Then
            platena_prestavka = IIf(IsDBNull(nastrs.Fields(3).Value), 0, nastrs.Fields(3).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
        End If
        odprac = 0
        Dim ddd As Object
        Dim koli As Decimal
        ii = 0
        ' Takes nedoplatok hours off the start of the zaznamy1 records. Example: 1.5 h owed and a
        ' first record worth 1 h: that record is emptied and 0.5 remains. Then the second record's
        ' start moves 30 minutes; if its value drops from 4 to 3.5, the remainder becomes 0.5 − 4
        ' + 3.5 = 0.
        Do While ii <= pocet_zaznamov And nedoplatok > 0
            koli = vypocet_prip_jeden_zaznam(zac_priplatky, kon_priplatky, zaznamy1(ii).prichod, zaznamy1(ii).odchod, zaznamy(0).smena, nastrs)
            If koli >= nedoplatok And zaznamy1(ii).prichod < zaznamy1(ii).odchod Then
                ' The shift is at least one minute, so even a tiny remainder moves the start.
                zaznamy1(ii).prichod = DateAdd(DateInterval.Minute, IIf(60 * nedoplatok < 1, 1, 60 * nedoplatok), zaznamy1(ii).prichod)
                ddd = vypocet_prip_jeden_zaznam(zac_priplatky, kon_priplatky, zaznamy1(ii).prichod, zaznamy1(ii).odchod, zaznamy(0).smena, nastrs)
                ' Only the value actually lost, koli − ddd, is subtracted. If a break made the
                ' loss smaller than owed, the loop stays on the same record and shifts it again.
                nedoplatok = nedoplatok - koli + ddd 'je kvoli prestavke
            Else
                nedoplatok = nedoplatok - koli
                ' The whole record is used up, so it is emptied rather than removed.
                zaznamy1(ii).prichod = zaznamy1(ii).odchod
                ii = ii + 1
            End If
        Loop
        odprac = vypocet_prip(zac_priplatky, kon_priplatky, nastrs)
        Modulespol.VP23 = odprac + platena_prestavka 'Prestávky
        If odprac <> 0 Then
            Modulespol.VP23 = Modulespol.VP23
        End If
        'Nedoplatok cez odchody domu (prestávky)
        If je_sviatok Then
            For ii = 0 To pocet_zaznamov
                zaznamy1(ii).prichod = zaznamy1(ii).odchod
            Next
            Modulespol.VP23 = Modulespol.VP23 - pocitaj_prestavky + platena_prestavka
            If nastrs.Fields(5).Value Or nastrs.Fields(46).Value Then
                Modulespol.VP22 = Modulespol.VP23 + Modulespol.VP22
                Modulespol.VP19 = Modulespol.VP19 + Modulespol.VP23
            End If
            If Modulespol.VP23 > IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) Then
                Modulespol.VP19 = Modulespol.VP19 + IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                Modulespol.VP22 = Modulespol.VP22 + IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            End If
            Modulespol.VP23 = 0
        End If

        If Modulespol.VP23 = 0 And Modulespol.VP19 > 0 Then
            Modulespol.VP19 = Modulespol.VP19 + pocitaj_prestavky
        End If

        Dim rs As DAO.Recordset
        Dim qd As DAO.QueryDef
        Dim pom As Object
        Dim interval1, interval2 As Single
        ' pom is extra time added to VP22 for last-record typ_odchodu 9, 23, 25 or 27, and is 0
        ' for every other type. posledny_koniec is saved in cpp and restored after the branch.
        If zaznamy(pocet_zal).typ_odchodu = 9 Or zaznamy(pocet_zal).typ_odchodu = 23 Or zaznamy(pocet_zal).typ_odchodu = 25 Or zaznamy(pocet_zal).typ_odchodu = 27 Then
            cpp = posledny_koniec
            If zaznamy(pocet_zal).typ_odchodu <> 9 And zaznamy(pocet_zal).typ_odchodu <> 27 Then

                ' Reads the first time1 stamp on a later day for the same pindex; the values are
                ' bound as query parameters. pom becomes the interval difference plus 24 h for
                ' each day between the last departure and that stamp.
                qd = datadb.CreateQueryDef("", "PARAMETERS pdatum DateTime, pcislo Long; select time1 from peciatky where datevalue(peciatky.date)>pdatum and pindex=pcislo order by date")
                qd.Parameters("pdatum").Value = DateValue(zaznamy(0).prichod)
                qd.Parameters("pcislo").Value = CInt(zaznamy(0).pindex)
                rs = qd.OpenRecordset()
                If Not rs.EOF Then
                    interval1 = zisti_intervalh(rs.Fields(0), nastrs)
                    interval2 = zisti_interval(zaznamy(pocet_zal).odchod, nastrs)
                    pom = interval1 - interval2 + Modulespol.DateDiff1(DateInterval.Day, zaznamy(pocet_zal).odchod, rs.Fields(0).Value) * 24
                    planovany_odchod_z_pohotovosti = rs.Fields(0).Value
                Else
                    ' With no later stamp, pom is 0 and planovany_odchod_z_pohotovosti is set to
                    ' midnight.
                    pom = 0
                    planovany_odchod_z_pohotovosti = CDate("0:00:00")
                End If
                rs.Close()

            Else

                prvy_zaciatok = DateValue(zaznamy(0).prichod)
                pom = vypocitaj_medzeru(prvy_zaciatok, kon_priplatky, zaznamy(pocet_zal).odchod, zaznamy(0).smena, nastrs)
                ' For type 27, the gap is also added to spolu_pra, which goes into VP23 further
                ' on.
                If zaznamy(pocet_zal).typ_odchodu = 27 Then spolu_pra = spolu_pra + pom
            End If
            posledny_koniec = cpp

            ' Takes doplnit_dovolenku off pom, and drops pom to 0 when it would not cover it.
            ' Example: 5 and 2 give 3; 1.5 and 2 give 0.
            If pom >= doplnit_dovolenku And pom > 0 Then
                pom = pom - doplnit_dovolenku

            Else
                pom = 0
            End If
        Else
            pom = 0
        End If
        cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
        cpr = DateValue(zaznamy(pocet_zal).odchod)
        ' Only the first zaznamyP record with typ_odchodu 10 has its end moved later, by
        ' pocitaj_prestavky hours converted to minutes. mod_ppt.i45 holds the minute count.
        For ii = 0 To pocetzaznamyp
            If zaznamyP(ii).typ_odchodu = 10 Then
                mod_ppt.i45 = 60 * pocitaj_prestavky
                zaznamyP(ii).odchod = DateAdd(DateInterval.Minute, mod_ppt.i45, zaznamyP(ii).odchod)
                Exit For
            End If
        Next


        ' Normalises zaznamyP. Empty records are deleted, and the slot is rechecked after the left
        ' shift, which reads one slot past pocetzaznamyp.
        ii = 0
        Do While ii <= pocetzaznamyp
            If zaznamyP(ii).prichod = zaznamyP(ii).odchod Then
                For tt = ii To pocetzaznamyp
                    zaznamyP(tt).prichod = zaznamyP(tt + 1).prichod
                    zaznamyP(tt).odchod = zaznamyP(tt + 1).odchod
                Next
                ii = ii - 1
                pocetzaznamyp = pocetzaznamyp - 1
            ElseIf DateDiff1(DateInterval.Hour, zaznamyP(ii).prichod, zaznamyP(ii).odchod) > IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) Then
                cpr = zaznamyP(ii).odchod
                mod_ppt.i45 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
                zaznamyP(ii).odchod = DateAdd(DateInterval.Minute, mod_ppt.i45, zaznamyP(ii).prichod)
                ' Shifts records ii+1 through pocetzaznamyp+1 up by one slot, making room for the
                ' remainder at ii+1.
                tt = pocetzaznamyp + 2
                Do While tt >= ii + 2
                    zaznamyP(tt).prichod = zaznamyP(tt - 1).prichod
                    zaznamyP(tt).odchod = zaznamyP(tt - 1).odchod
                    tt = tt - 1
                Loop
                mod_ppt.i45 = 60 * IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value)
                zaznamyP(ii + 1).prichod = DateAdd(DateInterval.Minute, mod_ppt.i45, zaznamyP(ii).prichod)
                zaznamyP(ii + 1).odchod = cpr
                pocetzaznamyp = pocetzaznamyp + 1
                ' Together with the step below, this skips past the inserted remainder, so it is
                ' not split again even when it is still longer than field 59 hours.
                ii = ii + 1
            End If
            ii = ii + 1
        Loop
        Modulespol.VP19 = 0
        ' VP19 spans from the first record's start to the last record's end, and stays 0 when
        ' every zaznamyP record was deleted.
        If pocetzaznamyp >= 0 Then
            Modulespol.VP19 = vypocet_prip3(zaznamyP(0).prichod, zaznamyP(pocetzaznamyp).odchod, nastrs)
        End If
        ' VP22 is the total: VP23 plus VP19, spolu_slu, pom and nadcas. spolu_pra is added to VP23
        ' only after this sum, so VP22 does not include it.
        Modulespol.VP22 = Modulespol.VP23 + Modulespol.VP19 + spolu_slu + pom + nadcas
        Modulespol.VP23 = Modulespol.VP23 + spolu_pra
        Modulespol.VP28 = Modulespol.VP19
        Dim je_sviatok_zal, je_ddpp_zal As Boolean
        Dim pomh As Single
        Dim pom2, pom3 As Date
        Dim iop As Object
        Dim io27, io28, io30 As Date
        ii = 0
        ' Both values are saved here, and the second branch puts them back at its end.
        je_sviatok_zal = je_sviatok
        je_ddpp_zal = zisti_ci_je_ddpp


        ' These totals are built up by += loops below, so they must start at 0.
        Modulespol.VP26 = 0
        Modulespol.VP27 = 0
        Modulespol.VP29 = 0
        Modulespol.VP31 = 0
        Modulespol.VP30 = 0
        Modulespol.VP38 = 0
        vp42 = 0
        vp43 = 0
        vp44 = 0
        vp45 = 0
        vp46 = 0
        vp47 = 0

        cpp = DateValue(zaznamy(0).prichod)
        cpr = DateValue(zaznamy(pocet_zal).odchod)

        ' When field 73 is false, weekend and holiday totals are taken from the first day only.
        ' Otherwise every day in the span is checked.
        If Not nastrs.Fields(73).Value Then

            'dni s prácou
            If je_sviatok Then
                Modulespol.VP31 = 0
                vp46 = Modulespol.VP28
                Modulespol.VP28 = IIf(nastrs.Fields(108).Value, Modulespol.VP28, 0)
            End If

            ' Only the first arrival's date is tested here. A Sunday start copies VP23 into VP30
            ' and VP28 into vp45, and a Saturday start fills VP29 and vp44 the same way.
            If Weekday(Date.FromOADate(cpp.ToOADate - 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 7 Then 'nedele
                Modulespol.VP30 = Modulespol.VP23 'ned
                vp45 = Modulespol.VP28
                Modulespol.VP28 = IIf(nastrs.Fields(108).Value, Modulespol.VP28, 0)
            End If
            If Weekday(Date.FromOADate(cpp.ToOADate - 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 6 Then 'sobota
                Modulespol.VP29 = Modulespol.VP23
                vp44 = Modulespol.VP28
                Modulespol.VP28 = IIf(nastrs.Fields(108).Value, Modulespol.VP28, 0)
            End If

            ' When the holiday is also ddpp, the holiday totals move from VP31/vp46 to VP38/vp47.
            If je_sviatok And zisti_ci_je_ddpp Then
                Modulespol.VP38 = Modulespol.VP31
                Modulespol.VP31 = 0
                vp47 = vp46
                vp46 = 0
            End If
            ' Walks each day from the day before the first arrival through the last departure's
            ' day. Starting a day early catches a field 22–23 window that begins the evening
            ' before and runs into the first day. Example: a 22:00–06:00 window counts Monday
            ' 22:00 to Tuesday 06:00 for a Tuesday 05:00 arrival.
            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)
            Do Until cpp > cpr
                pomh = vp43
                pom2 = DateValue(cpp) & " " & nastrs.Fields(22).Value
                pom3 = DateValue(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, cpp), cpp)) & " " & nastrs.Fields(23).Value
                vp43 = pomh + vypocet_prip2(pom2, pom3, nastrs)
                iop = Modulespol.VP27
                io27 = DateValue(cpp) & " " & nastrs.Fields(22).Value
                io28 = DateValue(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, cpp), cpp)) & " " & nastrs.Fields(23).Value
                Modulespol.VP27 = iop + vypocet_prip(io27, io28, nastrs)
                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop

            ' Does the same day walk with the field 42–43 window, adding to vp42 and VP26.
            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)
            Do Until cpp > cpr
                pomh = vp42
                pom2 = DateValue(cpp) & " " & nastrs.Fields(42).Value
                pom3 = DateValue(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, cpp), cpp)) & " " & nastrs.Fields(43).Value
                vp42 = pomh + vypocet_prip2(pom2, pom3, nastrs)
                iop = Modulespol.VP26
                io27 = DateValue(cpp) & " " & nastrs.Fields(42).Value
                io28 = DateValue(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, cpp), cpp)) & " " & nastrs.Fields(43).Value
                Modulespol.VP26 = iop + vypocet_prip(io27, io28, nastrs)
                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop
            ' The vp42/vp43 totals are kept only when VP28 is positive. In that case VP28 is
            ' rebuilt by summing vypocet_prip2 over whole calendar days.
            If Modulespol.VP28 = 0 Then
                vp42 = 0
                vp43 = 0
            End If
            If Modulespol.VP28 > 0 Then
                Modulespol.VP28 = 0
                cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
                cpr = DateValue(zaznamy(pocet_zal).odchod)
                Do Until cpp > cpr
                    pomh = Modulespol.VP28
                    pom2 = DateValue(cpp) & " 00:00"
                    pom3 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " 00:00"
                    Modulespol.VP28 = pomh + vypocet_prip2(pom2, pom3, nastrs)
                    cpp = DateAdd(DateInterval.Day, 1, cpp)
                Loop
            End If

            ' Neither window total may exceed the overall total VP22.
            If Modulespol.VP26 > Modulespol.VP22 Then Modulespol.VP26 = Modulespol.VP22
            If Modulespol.VP27 > Modulespol.VP22 Then Modulespol.VP27 = Modulespol.VP22
        Else
            'dni z priplatkami
            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            ' Every per-day total here is added with vypocet_prip, passing True or the field 108
            ' flag as its last argument.
            cpr = DateValue(zaznamy(pocet_zal).odchod)

            Do Until cpp > cpr
                iop = Modulespol.VP26
                io28 = DateValue(cpp) & " " & nastrs.Fields(42).Value
                io30 = DateValue(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, cpp), cpp)) & " " & nastrs.Fields(43).Value
                Modulespol.VP26 = iop + vypocet_prip(io28, io30, nastrs, True) 'True na vypocet priplatku
                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop
            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)
            Do Until cpp > cpr
                iop = Modulespol.VP27
                io28 = DateValue(cpp) & " " & nastrs.Fields(22).Value
                io30 = DateValue(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, cpp), cpp)) & " " & nastrs.Fields(23).Value
                Modulespol.VP27 = iop + vypocet_prip(io28, io30, nastrs, True) 'True na vypocet priplatku
                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop
            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)

            Do Until cpp > cpr
                ' Each holiday in the span goes to VP38/vp47 when zisti_ci_je_ddpp is true, and to
                ' VP31/vp46 otherwise.
                If zisti_ci_je_sviatok(cpp) = True Then
                    If zisti_ci_je_ddpp = True Then

                        iop = Modulespol.VP38
                        io28 = DateValue(cpp) & " " & "0:00:00"
                        io30 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " " & "0:00:00"
                        Modulespol.VP38 = iop + vypocet_prip(io28, io30, nastrs, nastrs.Fields(108).Value)
                        pomh = vp47
                        pom2 = DateValue(cpp) & " " & "0:00:00"
                        pom3 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " " & "0:00:00"
                        vp47 = pomh + vypocet_prip2(pom2, pom3, nastrs)
                    Else
                        iop = Modulespol.VP31
                        io28 = DateValue(cpp) & " " & "0:00:00"
                        io30 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " " & "0:00:00"
                        Modulespol.VP31 = iop + vypocet_prip(io28, io30, nastrs, nastrs.Fields(108).Value)
                        pomh = vp46
                        pom2 = DateValue(cpp) & " " & "0:00:00"
                        pom3 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " " & "0:00:00"
                        vp46 = pomh + vypocet_prip2(pom2, pom3, nastrs)
                    End If
                End If
                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop


            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)

            Do Until cpp > cpr
                ' Unlike the other branch, each Saturday and Sunday in the span adds a whole day
                ' to VP29 or VP30.
                If Weekday(Date.FromOADate(cpp.ToOADate - 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 6 Then 'sobota
                    iop = Modulespol.VP29
                    io28 = DateValue(cpp) & " " & "0:00:00"
                    io30 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " " & "0:00:00"
                    Modulespol.VP29 = iop + vypocet_prip(io28, io30, nastrs, nastrs.Fields(108).Value)
                End If
                If Weekday(Date.FromOADate(cpp.ToOADate - 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 7 Then 'nedele
                    iop = Modulespol.VP30
                    io28 = DateValue(cpp) & " " & "0:00:00"
                    io30 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " " & "0:00:00"
                    Modulespol.VP30 = iop + vypocet_prip(io28, io30, nastrs, nastrs.Fields(108).Value)
                End If
                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop
            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)
            Do Until cpp > cpr
                If Weekday(Date.FromOADate(cpp.ToOADate - 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 7 Then 'nedele
                    pomh = vp45
                    pom2 = DateValue(cpp) & " " & "0:00:00"
                    pom3 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " " & "0:00:00"
                    vp45 = pomh + vypocet_prip2(pom2, pom3, nastrs)

                End If
                If Weekday(Date.FromOADate(cpp.ToOADate - 1), Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 6 Then 'sobota
                    pomh = vp44
                    pom2 = DateValue(cpp) & " " & "0:00:00"
                    pom3 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " " & "0:00:00"
                    vp44 = pomh + vypocet_prip2(pom2, pom3, nastrs)
                End If
                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop

            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)
            Do Until cpp > cpr
                pomh = vp43
                pom2 = DateValue(cpp) & " " & nastrs.Fields(22).Value
                pom3 = DateValue(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, cpp), cpp)) & " " & nastrs.Fields(23).Value
                vp43 = pomh + vypocet_prip2(pom2, pom3, nastrs)

                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop

            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)
            Do Until cpp > cpr
                pomh = vp42
                pom2 = DateValue(cpp) & " " & nastrs.Fields(42).Value
                pom3 = DateValue(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, cpp), cpp)) & " " & nastrs.Fields(43).Value
                vp42 = pomh + vypocet_prip2(pom2, pom3, nastrs)

                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop
            ' VP28 is rebuilt here as the whole-day sum of vypocet_prip2 across the span.
            Modulespol.VP28 = 0

            cpp = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            cpr = DateValue(zaznamy(pocet_zal).odchod)
            Do Until cpp > cpr


                pomh = Modulespol.VP28
                pom2 = DateValue(cpp) & " 00:00"
                pom3 = DateValue(DateAdd(DateInterval.Day, 1, cpp)) & " 00:00"
                Modulespol.VP28 = pomh + vypocet_prip2(pom2, pom3, nastrs)


                cpp = DateAdd(DateInterval.Day, 1, cpp)
            Loop
            ' Puts back the values saved before this branch.
            je_sviatok = je_sviatok_zal
            zisti_ci_je_ddpp = je_ddpp_zal
        End If
        'doplnenie nastavenia hodnot na dany tyzden
        pocet_zaznamov = pocet_zal
        ' VP23 is copied to VP8, VP9 or VP10 for smena 0, 1 or 2. Any other smena leaves all three
        ' unchanged.
        If zaznamy(0).smena = 0 Then Modulespol.VP8 = Modulespol.VP23
        If zaznamy(0).smena = 1 Then Modulespol.VP9 = Modulespol.VP23
        If zaznamy(0).smena = 2 Then Modulespol.VP10 = Modulespol.VP23
    End Sub
End Module
