' Books one day of punch records for a person. zapis_den_ppt reads the records in zaznamy (0 to
' pocet_zaznamov) and a settings row read by column index. It trims the first arrival and last
' departure, works out a paid-break window and an unpaid deduction window, and tops vacation up to
' a configured unit. It then writes a main row for each record with its raw punch times, followed
' by rows for the gap after each departure, sorted by the code prehod_prestavku returns. Rows go
' through zapis_do_databazy to a shared writer that reads module fields, so each VP value is set
' just before a write and cleared right after it.
Imports DAO
Imports VB = Microsoft.VisualBasic
Partial Module mod_ppt
    ''' <summary>
    ''' Scratch minute offset: an hour value from zisti_interval, zisti_intervalh or a settings
    ''' column, times 60, set right before each DateAdd that uses it.
    ''' </summary>
    Public i45 As Integer
    ''' <summary>
    ''' Second scratch minute offset, filled from settings columns 59 and 60 while the deduction
    ''' window is built.
    ''' </summary>
    Private i46 As Integer

    ''' <summary>
    ''' Needs pocet_zaznamov of 0 or more, since the window set-up reads zaznamy(0) outside the
    ''' check that guards the minute shifts. Nothing is returned: results land in module fields and
    ''' in the rows written for each record.
    ''' </summary>
    Public Sub zapis_den_ppt(ByRef nastrs As DAO.Recordset)
        Dim pom1 As Decimal
        Dim x As Short
        Dim medzera As Single
        Dim pom2, vl3 As Object
        Dim pom4 As Date
        Dim rspp As DAO.Recordset
        Dim spolu_odprac As Single
        ' Stays 0.0 for the whole method and is what VP23 receives on weekend days.
        Dim oldodpr As Single = 0.0
        Dim priznak As Byte
        Dim pomdat As Date
        ' dopredny_prichod holds the first arrival's date joined to the column 15 time as text,
        ' and is converted with CDate wherever a Date is needed.
        Dim dopredny_prichod, pom As Object
        ' Keeps the punch times as recorded. Each record's main row is written from these copies,
        ' while every calculation below uses prichod and odchod after they are shifted.
        For x = 0 To pocet_zaznamov
            zaznamy(x).zapis_odchod = zaznamy(x).odchod
            zaznamy(x).zapis_prichod = zaznamy(x).prichod
        Next
        If pocet_zaznamov <> -1 Then
            ' Moves the first arrival later by column 106 minutes and the last departure earlier
            ' by column 107 minutes; a non-numeric value counts as 0. With an arrival at 06:52 and
            ' 5 in column 106, the arrival used from here on is 06:57.
            zaznamy(0).prichod = DateAdd(VB.DateInterval.Minute, CDbl(VB.IIf(IsNumeric(nastrs.Fields(106).Value) = True, Val(nastrs.Fields(106).Value), 0)), zaznamy(0).prichod)
            zaznamy(pocet_zaznamov).odchod = DateAdd(VB.DateInterval.Minute, CDbl(-VB.IIf(IsNumeric(nastrs.Fields(107).Value) = True, Val(nastrs.Fields(107).Value), 0)), zaznamy(pocet_zaznamov).odchod)

        End If

        ' The paid-break window runs from the column 15 time to the column 18 time, both placed on
        ' the first arrival's date.
        dopredny_prichod = DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(15).Value
        pom4 = CDate(DateValue(CStr(dopredny_prichod)) & " " & nastrs.Fields(18).Value)
        ' A zero or positive DateDiff1 from pom4 to the window start moves pom4 one day on. An end
        ' time that does not read later than the start therefore lands on the next day.
        If Modulespol.DateDiff1(VB.DateInterval.Minute, pom4, CDate(dopredny_prichod)) >= 0 Then
            pom4 = DateAdd(VB.DateInterval.Day, 1, pom4)
        End If
        priznak = 1

        ' spolu_slu restarts for the day and grows only in case 9 below.
        spolu_slu = 0
        spolu_pra = 0
        'ppt
        pocitaj_prestavky = 0
        ' Adds up the hours of the type 11 gaps. Each gap runs from the departure's hour of day
        ' (zisti_interval) to the next arrival's (zisti_intervalh), plus 24 for each day crossed;
        ' a type 11 on the last record counts the full column 3 hours. Departure 11:30 and next
        ' arrival 12:00 on the same day give 12.0 - 11.5 = 0.5. Every record's smena is also set
        ' to 0 here.
        For x = 0 To pocet_zaznamov
            If zaznamy(x).typ_odchodu = 11 Then
                If x = pocet_zaznamov Then
                    pocitaj_prestavky = pocitaj_prestavky + nastrs.Fields(3).Value
                Else
                    pocitaj_prestavky = pocitaj_prestavky + zisti_intervalh(zaznamy(x + 1).prichod, nastrs) - zisti_interval(zaznamy(x).odchod, nastrs) + Modulespol.DateDiff1(VB.DateInterval.Day, zaznamy(x).odchod, zaznamy(x + 1).prichod) * 24
                End If

            End If
            zaznamy(x).smena = 0
        Next

        ' Runs after every smena has been reset to 0, and its result is kept in the module field
        ' odprac.
        odprac = vypocet_riadnej_Smeny(nastrs)

        ' pomdat starts at the no-match sentinel that the check after the search relies on.
        posledny_koniec = "1.1.1900"
        pomdat = "1.1.1900"
        ' Looks for the first type 11 break that overlaps the paid-break window. pomdat is the
        ' break start on the departure's date. vl3 is the break end: the next arrival, or column 3
        ' hours after the start on the last record. A start inside the window is kept as it is. A
        ' break that starts before the window and ends after the window start is clipped to that
        ' start. Exit For skips the reset at the bottom of the loop, so pomdat keeps the match.
        For x = 0 To pocet_zaznamov
            If zaznamy(x).typ_odchodu = 11 Then
                i45 = 60 * zisti_interval(zaznamy(x).odchod, nastrs)
                pomdat = DateAdd(VB.DateInterval.Minute, i45, DateValue(CStr(zaznamy(x).odchod)))
                If x <> pocet_zaznamov Then
                    i45 = 60 * zisti_intervalh(zaznamy(x + 1).prichod, nastrs)
                    vl3 = DateAdd(VB.DateInterval.Minute, i45, DateValue(CStr(zaznamy(x + 1).prichod)))
                Else
                    i45 = 60 * nastrs.Fields(3).Value
                    vl3 = DateAdd(VB.DateInterval.Minute, i45, pomdat)
                End If
                If Modulespol.DateDiff1(VB.DateInterval.Minute, pomdat, CDate(dopredny_prichod)) <= 0 AndAlso Modulespol.DateDiff1(VB.DateInterval.Minute, pomdat, pom4) >= 0 Then
                    Exit For
                ElseIf Modulespol.DateDiff1(VB.DateInterval.Minute, pomdat, CDate(dopredny_prichod)) > 0 AndAlso Modulespol.DateDiff1(VB.DateInterval.Minute, CDate(vl3), CDate(dopredny_prichod)) < 0 Then
                    pomdat = dopredny_prichod
                    Exit For
                End If
            End If
            ' Every record that does not end the loop puts the no-match sentinel back, whatever
            ' its type.
            pomdat = "1.1.1900"
        Next

        ' With no overlapping break, the deduction window is placed relative to the first
        ' arrival's hour. It ends column 59 hours after that hour and starts column 60 hours
        ' before its end, with null columns read as 0. Arrival 06:00 with 6 and 0.5 gives a window
        ' from 11:30 to 12:00.
        If pomdat = "1.1.1900" Then
            i45 = 60 * zisti_intervalh(zaznamy(0).prichod, nastrs)
            i46 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            zaciatok_odc = DateAdd(VB.DateInterval.Minute, i46, DateAdd(VB.DateInterval.Minute, i45, DateValue(CStr(zaznamy(0).prichod))))
            i45 = 60 * zisti_intervalh(zaznamy(0).prichod, nastrs)
            i46 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value))
            koniec_odc = DateAdd(VB.DateInterval.Minute, i46, DateAdd(VB.DateInterval.Minute, i45, DateValue(CStr(zaznamy(0).prichod))))
        Else
            ' With a matched break, the deduction window starts at the break start, or at the
            ' window start when the break was clipped, and lasts column 60 hours.
            zaciatok_odc = pomdat
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            koniec_odc = DateAdd(VB.DateInterval.Minute, i45, pomdat)
        End If

        pocitaj_prestavky = IIf(pocitaj_prestavky > nastrs.Fields(3).Value, nastrs.Fields(3).Value, pocitaj_prestavky)
        ' The late-arrival debt kolko_odcitat and the vacation totals start from 0 here.
        ' neskory_prichod runs after these resets and before the booking loop, which draws
        ' kolko_odcitat down.
        kolko_odcitat = 0
        pocitaj_prestavky = 0
        kolko_odcitat = 0
        dovolenka_sucet = 0
        doplnit_dovolenku = 0
        medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), zaznamy(0).prichod, CDate(DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(63).Value), zaznamy(0).smena, nastrs)
        ' Sums the positive vacation gaps, meaning records whose raw typ_odchodu is 7.
        ' vypocitaj_medzeru is given the gap end before its start. The end is the next arrival, or
        ' for the last record the column 11 + smena time on the first arrival's date.
        For x = 0 To pocet_zaznamov
            medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), VB.IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
            If zaznamy(x).typ_odchodu = 7 Then
                If medzera > 0 Then
                    dovolenka_sucet = dovolenka_sucet + medzera
                End If
            End If
        Next

        ' Rounds vacation up to a whole multiple of the column 110 unit and keeps the shortfall. A
        ' sum of 3 with a unit of 4 gives Fix(0.75) = 0, so (0 + 1) * 4 - 3 = 1 hour. A sum of 8
        ' divides evenly and needs no top-up. A null, zero or negative unit also means no top-up.
        If IIf(IsDBNull(nastrs.Fields(110).Value) = True, 0, nastrs.Fields(110).Value) > 0 Then
            If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                doplnit_dovolenku = (Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * nastrs.Fields(110).Value - dovolenka_sucet
            Else
                doplnit_dovolenku = 0
            End If
        Else
            doplnit_dovolenku = 0
        End If

        ' The same shortfall is used twice. pridat_k_dovolenke is added to the first vacation row.
        ' doplnit_dovolenku is taken out of the gaps of types 5, 9, 13, 15, 17, 19, 21 and 27
        ' below until it is used up.
        pridat_k_dovolenke = doplnit_dovolenku

        posledny_koniec = "1.1.1900"
        neskory_prichod(nastrs)
        ' rspp is reopened in cases 3, 13 and 15 and closed at the end of each of them.
        rspp = Nothing
        For x = 0 To pocet_zaznamov
            ' Worked hours of this record: the departure's hour of day minus the arrival's, plus
            ' 24 for each day crossed. 06:00 to 14:30 gives 14.5 - 6 = 8.5, and 22:00 to 06:00 the
            ' next day gives 6 - 22 + 24 = 8.
            medzera = zisti_interval(zaznamy(x).odchod, nastrs) - zisti_intervalh(zaznamy(x).prichod, nastrs) + Modulespol.DateDiff1(VB.DateInterval.Day, zaznamy(x).prichod, zaznamy(x).odchod) * 24
            spolu_odprac = spolu_odprac + medzera
            If x = pocet_zaznamov Then
                ' Once all records are summed, column 60 hours come off when the total reaches
                ' column 59. With 6 and 0.5, a total of 8.5 becomes 8.0 while 5.5 stays as it is.
                ' Type 9 and 27 gaps on earlier records were already added, so they count toward
                ' this test; the last record's own gap is added afterwards.
                If spolu_odprac >= IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) Then
                    spolu_odprac = spolu_odprac - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
                End If
                ' Runs before the last record's main row is written, so anything it leaves in
                ' module fields is in place for that row.
                module_ppd.vypocitaj_priplatky(nastrs)
                ' Weekday is taken of the day before the first arrival, with Sunday as 1. A result
                ' of 6 (Friday) means the arrival is on Saturday, and 7 (Saturday) means it is on
                ' Sunday. These days get their own totals only when column 70 is set.
                If (Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1), vbSunday) = 6 Or Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1), vbSunday) = 7) And nastrs.Fields(70).Value = True Then
                    ' VP22 is worked time plus paid break. At this point platena_prestavka holds
                    ' what case 11 added for earlier records on top of its value on entry, because
                    ' this method never resets it. The last record's own break is added later.
                    VP22 = spolu_odprac + platena_prestavka
                    VP23 = oldodpr
                    VP19 = 0.0
                    VP28 = 0
                    ' Saturday arrivals fill VP29 and Sunday arrivals fill VP30.
                    If Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1), vbSunday) = 6 Then
                        VP29 = spolu_odprac + platena_prestavka
                    End If

                    If Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1), vbSunday) = 7 Then
                        VP30 = spolu_odprac + platena_prestavka
                    End If
                End If
            End If
            ' Main row for the record, written with the raw punch times saved at the start. type1
            ' is 0 for inner records; the last record gets 2 when its co is 2 and 1 otherwise. The
            ' shift is passed one-based, as smena + 1.
            zapis_do_databazy(zaznamy(x).zapis_prichod, zaznamy(x).zapis_odchod, IIf(x = pocet_zaznamov, IIf(zaznamy(x).co = 2, 2, 1), 0), zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, zaznamy(x).smena + 1, oindex, nastrs, zaznamy(x).vp100)
            If x = pocet_zaznamov Then
                ' Runs only after the last record's main row, so the day's values reach that row
                ' first.
                vynuluj()
            End If
            ' VP22 and VP23 are the same variables as vp22 and vp23, since VB ignores case.
            ' Clearing them keeps the gap rows and the following records from carrying them.
            vp22 = 0
            vp23 = 0
            ' Books the gap after each departure by the code prehod_prestavku derives from the two
            ' departure types; a code with no case gets only its main row. Most cases end the gap
            ' at the next arrival, or for the last record at the column 11 + smena time on the
            ' first arrival's date. Inner records write a gap row only when it is positive, but
            ' the last record always writes one.
            Select Case prehod_prestavku(zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1)
                Case 11
                    ' Case 11 books the paid part of a break, meaning the overlap of the gap with
                    ' the paid-break window. pom is the later of the departure and the window
                    ' start.
                    If zaznamy(x).odchod < dopredny_prichod Then
                        pom = dopredny_prichod
                    Else
                        pom = zaznamy(x).odchod
                    End If
                    ' pom2 is the earlier of the gap end and pom4. On the last record the gap end
                    ' is the shift end time, moved one day on when DateDiff1 from the column 8 +
                    ' smena start time to that end time is negative. A window of 11:00 to 11:30
                    ' and a break from 10:50 to 11:40 give a span from 11:00 to 11:30.
                    If IIf(x = pocet_zaznamov, DateValue(CStr(DateAdd(VB.DateInterval.Day, CDbl(IIf(Modulespol.DateDiff1(VB.DateInterval.Minute, CDate(nastrs.Fields(8 + zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + zaznamy(0).smena).Value)) < 0, 1, 0)), zaznamy(0).prichod))) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod) > pom4 Then
                        pom2 = pom4
                    Else
                        pom2 = IIf(x = pocet_zaznamov, DateValue(CStr(DateAdd(VB.DateInterval.Day, CDbl(IIf(Modulespol.DateDiff1(VB.DateInterval.Minute, CDate(nastrs.Fields(8 + zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + zaznamy(0).smena).Value)) < 0, 1, 0)), zaznamy(0).prichod))) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod)
                    End If
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), CDate(pom2), CDate(pom), zaznamy(0).smena, nastrs)
                    ' A negative result counts as 0, so a gap outside the window cannot lower the
                    ' running paid-break total.
                    If medzera < 0 Then
                        medzera = 0
                    End If
                    platena_prestavka = platena_prestavka + medzera
                Case 9
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs, True)
                    ' The late-arrival debt is paid out of this gap first. A gap of 2 with a debt
                    ' of 0.5 leaves 1.5 and no debt. A gap of 0.25 leaves 0 and passes a debt of
                    ' 0.25 on to the next absence. Cases 5, 3, 13, 15, 17, 19, 21 and 27 repeat
                    ' this step.
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera
                        medzera = 0
                    End If
                    ' The vacation top-up then comes out of what remains. A gap smaller than the
                    ' top-up is used up whole and only lowers it: a gap of 0.5 with a top-up of 1
                    ' gives 0 and leaves a top-up of 0.5. A zero gap leaves the top-up as it is.
                    If medzera >= doplnit_dovolenku And medzera > 0 Then
                        medzera = medzera - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        doplnit_dovolenku = doplnit_dovolenku - medzera
                        medzera = 0
                    End If
                    ' vp18 carries the hours into the code 11 row below and is cleared afterwards,
                    ' so it appears only on this gap's row.
                    vp18 = medzera
                    spolu_slu = spolu_slu + medzera
                    ' Also counted as worked time. On inner records this happens before the last
                    ' record's column 59 test and its VP22 total.
                    spolu_odprac = spolu_odprac + medzera
                    If x <> pocet_zaznamov And medzera > 0 Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 11, oindex, nastrs)
                    End If
                    If x = pocet_zaznamov Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 11, oindex, nastrs)
                    End If
                    vp18 = 0
                Case 7
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
                    ' Vacation is not reduced by the debt or the top-up. Instead the whole top-up
                    ' is added to the first vacation row and then cleared, so later vacation rows
                    ' carry only their own hours.
                    VP12 = medzera
                    VP12 = VP12 + pridat_k_dovolenke
                    pridat_k_dovolenke = 0
                    ' Vacation gaps are written under code 5.
                    If x <> pocet_zaznamov And medzera > 0 Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 5, oindex, nastrs)
                    End If
                    If x = pocet_zaznamov Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 5, oindex, nastrs)
                    End If
                    VP12 = 0
                Case 5
                    ' Takes the same steps as case 9, but without the True argument and without
                    ' adding to any worked-time total. The rest goes to VP15 and is written under
                    ' code 8.
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera

                        medzera = 0
                    End If
                    If medzera >= doplnit_dovolenku And medzera > 0 Then
                        medzera = medzera - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        doplnit_dovolenku = doplnit_dovolenku - medzera
                        medzera = 0
                    End If
                    VP15 = medzera
                    If x <> pocet_zaznamov And medzera > 0 Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 8, oindex, nastrs)
                    End If
                    If x = pocet_zaznamov Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 8, oindex, nastrs)
                    End If
                    VP15 = 0
                Case 3
                    ' Case 3 pays the debt but does not take from the vacation top-up. It then
                    ' splits the gap against the yearly limit in column 76, with hours under code
                    ' 41 up to the limit and under 42 beyond it.
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera
                        medzera = 0
                    End If
                    ' With column 77 set, the whole gap goes to one side. spoc, given code 41,
                    ' fills rspp, and its first field (0 at EOF) is added to a carry-over from
                    ' personsrsw column 18. That carry-over applies only when the arrival's year
                    ' equals personsrsw column 17. Below the limit the gap goes to vp48 under 41,
                    ' otherwise to vp49 under 42.
                    If nastrs.Fields(77).Value Then
                        spoc(zaznamy(0).pindex, 41, zaznamy(0).prichod, rspp)
                        If IIf(rspp.EOF = True, 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(18).Value, "0") < nastrs.Fields(76).Value Then
                            vp48 = medzera
                            If x <> pocet_zaznamov And medzera > 0 Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 41, oindex, nastrs)
                            End If
                            If x = pocet_zaznamov Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 41, oindex, nastrs)
                            End If
                            vp48 = 0
                        Else
                            vp49 = medzera
                            If x <> pocet_zaznamov And medzera > 0 Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 42, oindex, nastrs)
                            End If
                            If x = pocet_zaznamov Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 42, oindex, nastrs)
                            End If
                            vp49 = 0
                        End If
                    Else
                        ' Without column 77 the gap is split. The query sums nlpv over this
                        ' person's code 41 rows in the arrival's year up to that day, and the
                        ' carry-over comes from personsrsw column 19. pom1 is the part over the
                        ' limit, clamped to between 0 and the gap. Limit 40, booked 38, no
                        ' carry-over and a gap of 4 give 38 + 4 = 42, and 42 is over 40. So pom1 =
                        ' 4 + 38 - 40 = 2, which puts 2 hours under 41 and 2 under 42.
                        rspp = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        pom1 = medzera
                        If IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") + pom1 <= nastrs.Fields(76).Value Then
                            pom1 = 0
                        Else
                            pom1 = pom1 + IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") - nastrs.Fields(76).Value
                        End If
                        If pom1 < 0 Then pom1 = 0
                        If pom1 > medzera Then
                            pom1 = medzera
                        End If
                        vp48 = medzera - pom1
                        If vp48 > 0 Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 41, oindex, nastrs)
                        End If
                        ' On the last record a zero gap still writes one row: under 41 while the
                        ' booked total is below the limit, and under 42 once it has reached it. So
                        ' the last record always gets a row here.
                        If x = pocet_zaznamov And medzera = 0 And IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") < nastrs.Fields(76).Value Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 41, oindex, nastrs)
                        End If
                        vp48 = 0
                        vp49 = pom1
                        If vp49 > 0 Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 42, oindex, nastrs)
                        End If
                        If x = pocet_zaznamov And pom1 = 0 And IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0") >= nastrs.Fields(76).Value AndAlso x = pocet_zaznamov Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 42, oindex, nastrs)
                        End If
                        vp49 = 0
                    End If
                    ' Closes whichever recordset the branch left in rspp.
                    rspp.Close()
                Case 13
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
                    ' Follows case 3 with flag column 79, limit column 78, spoc code 44,
                    ' personsrsw columns 20 and 21, the rppv sum and codes 44 and 45. It also
                    ' keeps the same zero-gap rows on the last record. Unlike case 3 it also takes
                    ' from the vacation top-up.
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera
                        medzera = 0
                    End If
                    If medzera >= doplnit_dovolenku And medzera > 0 Then
                        medzera = medzera - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        doplnit_dovolenku = doplnit_dovolenku - medzera
                        medzera = 0
                    End If
                    If nastrs.Fields(79).Value Then
                        spoc(zaznamy(0).pindex, 44, zaznamy(0).prichod, rspp)
                        If IIf(rspp.EOF = True, 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0) < nastrs.Fields(78).Value Then
                            vp51 = medzera
                            If x <> pocet_zaznamov And medzera > 0 Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 44, oindex, nastrs)
                            End If
                            If x = pocet_zaznamov Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 44, oindex, nastrs)
                            End If
                            vp51 = 0
                        Else
                            vp52 = medzera
                            If x <> pocet_zaznamov And medzera > 0 Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 45, oindex, nastrs)
                            End If
                            If x = pocet_zaznamov Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 45, oindex, nastrs)
                            End If
                            vp52 = 0
                        End If
                    Else
                        rspp = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        pom1 = medzera
                        ' pom1 is the hours past the column 78 limit, clamped to between 0 and the
                        ' gap. What stays within the limit goes to vp51 under 44, and the excess
                        ' goes to vp52 under 45.
                        If IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) + pom1 <= nastrs.Fields(78).Value Then
                            pom1 = 0
                        Else
                            pom1 = pom1 + IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) - nastrs.Fields(78).Value
                        End If
                        If pom1 < 0 Then pom1 = 0
                        If pom1 > medzera Then
                            pom1 = medzera
                        End If

                        vp51 = medzera - pom1
                        If vp51 > 0 Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 44, oindex, nastrs)
                        End If
                        If medzera = 0 And IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) < nastrs.Fields(78).Value AndAlso x = pocet_zaznamov Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 44, oindex, nastrs)
                        End If
                        vp51 = 0
                        vp52 = pom1
                        If vp52 > 0 Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 45, oindex, nastrs)
                        End If
                        If pom1 = 0 And IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0) >= nastrs.Fields(78).Value AndAlso x = pocet_zaznamov Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 45, oindex, nastrs)
                        End If
                        vp52 = 0
                    End If
                    rspp.Close()

                Case 15
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
                    ' Same as case 13, with flag column 81, limit column 80, spoc code 46,
                    ' personsrsw columns 22 and 23, the zpdpv sum and codes 46 and 47. In the
                    ' query branch a null limit reads as 0.
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera
                        medzera = 0
                    End If
                    If medzera >= doplnit_dovolenku And medzera > 0 Then
                        medzera = medzera - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        doplnit_dovolenku = doplnit_dovolenku - medzera
                        medzera = 0
                    End If
                    If nastrs.Fields(81).Value Then
                        spoc(zaznamy(0).pindex, 46, zaznamy(0).prichod, rspp)
                        If IIf(rspp.EOF = True, 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0) < nastrs.Fields(80).Value Then
                            vp53 = medzera
                            If x <> pocet_zaznamov And medzera > 0 Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 46, oindex, nastrs)
                            End If
                            If x = pocet_zaznamov Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 46, oindex, nastrs)
                            End If
                            vp53 = 0
                        Else
                            vp54 = medzera
                            If x <> pocet_zaznamov And medzera > 0 Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 47, oindex, nastrs)
                            End If
                            If x = pocet_zaznamov Then
                                zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 47, oindex, nastrs)
                            End If
                            vp54 = 0
                        End If
                    Else
                        rspp = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        pom1 = medzera
                        ' With a limit of 0 (or null), any positive gap lands entirely in pom1 and
                        ' is written under 47.
                        If IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) + pom1 <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                            pom1 = 0
                        Else
                            pom1 = pom1 + IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) - IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)
                        End If
                        If pom1 < 0 Then pom1 = 0
                        If pom1 > medzera Then
                            pom1 = medzera
                        End If
                        vp53 = medzera - pom1
                        If vp53 > 0 Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 46, oindex, nastrs)
                        End If
                        If IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) < IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) And medzera = 0 AndAlso x = pocet_zaznamov Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 46, oindex, nastrs)
                        End If
                        vp53 = 0
                        vp54 = pom1
                        If vp54 > 0 Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 47, oindex, nastrs)
                        End If
                        If IIf(IsDBNull(rspp.Fields(0).Value), 0, rspp.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0) >= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) And pom1 = 0 AndAlso x = pocet_zaznamov Then
                            zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 47, oindex, nastrs)
                        End If
                        vp54 = 0
                    End If
                    rspp.Close()

                Case 17
                    ' The debt and the top-up come off first, and the rest goes to VP50 under code
                    ' 43.
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera
                        medzera = 0
                    End If
                    If medzera >= doplnit_dovolenku And medzera > 0 Then
                        medzera = medzera - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        doplnit_dovolenku = doplnit_dovolenku - medzera
                        medzera = 0
                    End If
                    VP50 = medzera
                    If x <> pocet_zaznamov And medzera > 0 Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 43, oindex, nastrs)
                    End If
                    If x = pocet_zaznamov Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 43, oindex, nastrs)
                    End If
                    VP50 = 0
                Case 19
                    ' The debt and the top-up come off first, and the rest goes to VP20 under code
                    ' 13.
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera
                        medzera = 0
                    End If
                    If medzera >= doplnit_dovolenku And medzera > 0 Then
                        medzera = medzera - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        doplnit_dovolenku = doplnit_dovolenku - medzera
                        medzera = 0
                    End If
                    VP20 = medzera
                    If x <> pocet_zaznamov And medzera > 0 Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 13, oindex, nastrs)
                    End If
                    If x = pocet_zaznamov Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 13, oindex, nastrs)
                    End If
                    VP20 = 0
                Case 21
                    ' The debt and the top-up come off first, and the rest goes to VP16 under code
                    ' 9.
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs)
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera
                        medzera = 0
                    End If
                    If medzera >= doplnit_dovolenku And medzera > 0 Then
                        medzera = medzera - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        doplnit_dovolenku = doplnit_dovolenku - medzera
                        medzera = 0
                    End If
                    VP16 = medzera
                    If x <> pocet_zaznamov And medzera > 0 Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 9, oindex, nastrs)
                    End If
                    If x = pocet_zaznamov Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 9, oindex, nastrs)
                    End If
                    VP16 = 0
                Case 27
                    ' Like case 9, the gap comes from vypocitaj_medzeru without the shift clamp and counts as worked
                    ' time. It is written under 58.
                    medzera = vypocitaj_medzeru(DateValue(CStr(zaznamy(0).prichod)), IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), zaznamy(x).odchod, zaznamy(0).smena, nastrs, True)
                    If medzera >= kolko_odcitat Then
                        medzera = medzera - kolko_odcitat
                        kolko_odcitat = 0
                    Else
                        kolko_odcitat = kolko_odcitat - medzera
                        medzera = 0
                    End If
                    If medzera >= doplnit_dovolenku And medzera > 0 Then
                        medzera = medzera - doplnit_dovolenku
                        doplnit_dovolenku = 0
                    Else
                        doplnit_dovolenku = doplnit_dovolenku - medzera
                        medzera = 0
                    End If
                    ' vp_65 carries the hours. They are added to spolu_odprac as in case 9, but
                    ' not to spolu_slu.
                    vp_65 = medzera
                    spolu_odprac = spolu_odprac + medzera
                    If x <> pocet_zaznamov And medzera > 0 Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 58, oindex, nastrs)
                    End If
                    If x = pocet_zaznamov Then
                        zapis_do_databazy(zaznamy(x).odchod, IIf(x = pocet_zaznamov, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(11 + zaznamy(0).smena).Value, zaznamy(x + 1).prichod), 3, zaznamy(x).typ_odchodu, zaznamy(x).typ_odchodu1, 58, oindex, nastrs)
                    End If
                    vp_65 = 0
            End Select
        Next
    End Sub

    ''' <summary>
    ''' The callers here pass the settings row after oindex. The row is written by the common
    ''' writer, which takes its values from the module fields, so nastrs is not needed there.
    ''' </summary>
    Private Sub zapis_do_databazy(ByVal od As Date, ByVal do1 As Date, ByVal type1 As Byte, ByVal odchod As Byte, ByVal odchod2 As Short, ByVal smena As Byte, ByVal oindex As Short, ByRef nastrs As DAO.Recordset, Optional ByRef vp100a As String = Nothing)
        ' Only the main row passes a vp100 value; every gap row leaves vp100a as Nothing.
        module_denny_prac_cas_nova.zapis_do_databazy(od, do1, type1, odchod, odchod2, smena, oindex, vp100a)
    End Sub
End Module
