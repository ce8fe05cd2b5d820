' Works out, for one day's attendance records, how the time splits between the hours counted
' against the Field 26 quota and the time beyond it, then accumulates per-window and per-day
' amounts. vypocitaj_priplatky copies zaznamy into zaznamy1 with times rebuilt from
' zisti_intervalh and zisti_interval. It then cuts a break window out of zaznamy1, moves arrivals
' later by doplnit_dovolenku, and moves whatever exceeds the quota into zaznamyP. Totals land in
' shared values (VP19, VP22, VP23, Nadcas), and later loops add vypocet_prip and vypocet_prip2
' results into VP26 to VP31, VP38 and vp42 to vp47. The caller must fill zaznamy and
' pocet_zaznamov first; pocet_zaznamov changes along the way but is set back to its entry value
' before returning.
Partial Module module_ppd
    ''' <summary>
    ''' All four are Single, because in VB.NET a name list without its own As clause takes the type
    ''' of the last As.
    ''' </summary>
    Private hodiny_spolu, hodiny_prac, hodiny_odpr_spolu, odpracovane, Nadcas As Single
    Private znizil As Boolean
    ''' <summary>
    ''' A value of 1.1.1901 0:00 marks this as unset; it is later moved to the end of the last
    ''' zaznamy1 record, or to the point where the Field 26 quota runs out.
    ''' </summary>
    Private do_kedy_roby As Date
    ''' <summary>
    ''' Settings come from the current row of nastrs, read only by column position. The insert loops
    ''' write zaznamy1 and zaznamyP up to two slots past the record count, so both arrays need that
    ''' spare room.
    ''' </summary>
    Friend Sub vypocitaj_priplatky(ByRef nastrs As DAO.Recordset)

        Dim odd, dd As Date
        Dim dat1, dat2 As Date
        Dim VP12 As Object
        Dim maxhd As Single
        Dim cc As Object
        Dim px As Decimal
        Dim jjj As Integer
        Dim h As Object
        Dim maxcas As Object

        Dim i As Integer
        Dim maxh As Date
        Dim ii As Object
        Dim do_kedy As Date
        Dim sviatok, vvdd As Boolean
        Dim x As Int16

        i = 0
        maxhd = 0
        ' maxcas stays an Object holding the text of the first arrival's date joined with the
        ' Field 15 value; it is converted back to a date wherever it is compared.
        maxcas = DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(15).Value
        do_kedy = DateValue(maxcas) & " " & nastrs.Fields(18).Value
        ' When DateDiff1 from do_kedy to maxcas is zero or more, do_kedy moves one day later, so
        ' the window from maxcas to do_kedy can run past midnight.
        If DateDiff1(DateInterval.Minute, do_kedy, maxcas) >= 0 Then do_kedy = DateAdd(DateInterval.Day, 1, do_kedy)

        ' Only when the unset marker is present does do_kedy_roby take the last original record's
        ' departure.
        If do_kedy_roby = CDate("1.1.1901 0:00:00") Then do_kedy_roby = zaznamy(pocet_zaznamov).odchod

        ' Rebuilds each record in zaznamy1 as its date at midnight plus the hour values from
        ' zisti_intervalh (arrival) and zisti_interval (departure), converted to minutes;
        ' assigning 60 times a Single to the Integer jjj rounds to whole minutes.
        i = 0
        While i <= pocet_zaznamov
            ' A type 27 departure that is not the last record is joined to the next one: the
            ' merged record runs from this arrival to the next departure and takes the next
            ' record's types. The next slot becomes a zero-length entry at the merged end with
            ' types 0, so indexes still line up with zaznamy.
            If i < pocet_zaznamov And zaznamy(i).typ_odchodu = 27 Then
                jjj = 60 * zisti_intervalh(zaznamy(i).prichod, nastrs)
                zaznamy1(i).prichod = DateAdd(DateInterval.Minute, jjj, DateValue(zaznamy(i).prichod))
                jjj = 60 * zisti_interval(zaznamy(i + 1).odchod, nastrs)
                zaznamy1(i).odchod = DateAdd(DateInterval.Minute, jjj, DateValue(zaznamy(i + 1).odchod))
                zaznamy1(i).typ_odchodu = zaznamy(i + 1).typ_odchodu
                zaznamy1(i).typ_odchodu1 = zaznamy(i + 1).typ_odchodu1
                i = i + 1
                zaznamy1(i).prichod = zaznamy1(i - 1).odchod
                zaznamy1(i).odchod = zaznamy1(i).prichod
                zaznamy1(i).typ_odchodu = 0

                zaznamy1(i).typ_odchodu1 = 0
            Else
                jjj = 60 * zisti_intervalh(zaznamy(i).prichod, nastrs)
                zaznamy1(i).prichod = DateAdd(DateInterval.Minute, jjj, DateValue(zaznamy(i).prichod))
                jjj = 60 * zisti_interval(zaznamy(i).odchod, nastrs)
                zaznamy1(i).odchod = DateAdd(DateInterval.Minute, jjj, DateValue(zaznamy(i).odchod))
                zaznamy1(i).typ_odchodu = zaznamy(i).typ_odchodu
                zaznamy1(i).typ_odchodu1 = zaznamy(i).typ_odchodu1
            End If
            i = i + 1
        End While
        i = 0

        ' 1.1.1900 means no break start was found; each pass that does not exit resets maxh to it,
        ' so only a value set just before an Exit For survives the loop.
        maxh = CDate("1.1.1900")
        For i = 0 To pocet_zaznamov
            ' Only type 11 departures can set the break start. cc is when work resumes: the next
            ' record's rounded arrival, or, after the last record, Field 3 hours past the
            ' departure.
            If zaznamy(i).typ_odchodu = 11 Then
                i45 = 60 * zisti_interval(zaznamy(i).odchod, nastrs)
                maxh = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(i).odchod))


                If i <> pocet_zaznamov Then
                    i45 = 60 * zisti_intervalh(zaznamy(i + 1).prichod, nastrs)
                    cc = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(i + 1).prichod))
                Else
                    i45 = 60 * nastrs.Fields(3).Value
                    cc = DateAdd(DateInterval.Minute, i45, maxh)
                End If
                ' The departure is used as is when it falls between maxcas and do_kedy.
                If (DateDiff1(DateInterval.Minute, maxh, maxcas) <= 0) AndAlso (DateDiff1(DateInterval.Minute, maxh, do_kedy) >= 0) Then Exit For
                ' A departure before maxcas whose resumption cc lies after maxcas spans the window
                ' start, so the break is placed at maxcas.
                If (DateDiff1(DateInterval.Minute, maxh, maxcas) > 0) AndAlso (DateDiff1(DateInterval.Minute, cc, maxcas) < 0) Then
                    maxh = maxcas
                    Exit For
                End If
            End If
            maxh = CDate("1.1.1900")
        Next
        ' With no break start found, the break ends Field 59 hours after the first rounded arrival
        ' and starts Field 60 hours before that; e.g. Field 59 = 6, Field 60 = 0.5 and an arrival
        ' at 06:00 give 11:30 to 12:00. Otherwise the break runs for Field 60 hours from maxh.
        ' Empty fields count as 0.
        If maxh = CDate("1.1.1900") Then
            i45 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
            zaciatok_odc = DateAdd(DateInterval.Minute, i45, zaznamy1(0).prichod)
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value)
            koniec_odc = DateAdd(DateInterval.Minute, i45, zaznamy1(0).prichod)
        Else

            zaciatok_odc = maxh
            i45 = 60 * IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
            koniec_odc = DateAdd(DateInterval.Minute, i45, maxh)
        End If
        odd = koniec_odc
        dd = zaciatok_odc
        x = pocet_zaznamov
        i = 0

        ' Removes the break from dd to odd out of zaznamy1. When the scan stops at a record
        ' containing odd, i is left on it, and the doplnit_dovolenku loop below starts from that
        ' record.
        i = 0
        While i <= pocet_zaznamov
            ' The break starts inside this record, so the record is cut at dd and the remainder
            ' from odd to its old end is inserted after it. The shift moves only prichod and
            ' odchod; the typ fields stay in their slots.
            If (zaznamy1(i).prichod < dd) And (dd <= zaznamy1(i).odchod) Then
                VP12 = zaznamy1(i).odchod
                zaznamy1(i).odchod = dd

                For ii = pocet_zaznamov + 2 To i + 1 Step -1
                    zaznamy1(ii).prichod = zaznamy1(ii - 1).prichod
                    zaznamy1(ii).odchod = zaznamy1(ii - 1).odchod
                Next
                zaznamy1(i + 1).prichod = odd
                zaznamy1(i + 1).odchod = VP12
                pocet_zaznamov = pocet_zaznamov + 1
            ElseIf (zaznamy1(i).prichod >= odd) And (odd >= zaznamy1(i).odchod) Then
                For ii = i To pocet_zaznamov - 1
                    zaznamy1(ii).prichod = zaznamy1(ii + 1).prichod
                    zaznamy1(ii).odchod = zaznamy1(ii + 1).odchod
                Next
                i = i - 1
                pocet_zaznamov = pocet_zaznamov - 1
            ElseIf (zaznamy1(i).prichod <= odd) And (odd <= zaznamy1(i).odchod) Then
                zaznamy1(i).prichod = odd
                Exit While
            End If
            i = i + 1
        End While
        odprac = 0

        ' hodiny_spolu drops by the hours still to be placed before doplnit_dovolenku is used up
        ' below.
        hodiny_spolu = hodiny_spolu - doplnit_dovolenku

        ' Consumes doplnit_dovolenku hours by moving record arrivals later, until less than a
        ' minute remains or the records run out.
        While (i <= pocet_zaznamov) And (doplnit_dovolenku * 60 > 1)
            Dim toto As Single = zisti_interval(zaznamy1(i).odchod, nastrs)
            Dim toto1 As Single = zisti_intervalh(zaznamy1(i).prichod, nastrs)
            ' Length in hours from the zisti_interval values, plus 24 for each calendar day
            ' between the matching zaznamy record's arrival and departure, so a record crossing
            ' midnight keeps its full length.
            Dim toto2 As Single = toto - toto1 + (DateDiff1(DateInterval.Day, zaznamy(i).prichod, zaznamy(i).odchod) * 24)

            px = CDec(toto2)

            ' maxhd is 0 throughout, so this branch takes any record with a non-negative length
            ' whose arrival is before its departure; i is not advanced, so the same record is
            ' looked at again.
            If System.Convert.ToSingle(px) >= maxhd And zaznamy1(i).prichod < zaznamy1(i).odchod Then
                zaznamy1(i).prichod = DateAdd(DateInterval.Minute, 60 * doplnit_dovolenku, zaznamy1(i).prichod)
                Dim toto4 As Single = zisti_interval(zaznamy1(i).odchod, nastrs)
                Dim toto5 As Single = zisti_intervalh(zaznamy1(i).prichod, nastrs)
                Dim toto6 As Single = toto4 - toto5 + (DateDiff1(DateInterval.Day, zaznamy(i).prichod, zaznamy(i).odchod) * 24)
                h = toto6
                ' The remainder drops by what was actually taken, px minus the new length h. E.g.
                ' a 4-hour record with 1.5 hours left moves its arrival 90 minutes later, h is
                ' 2.5, and 1.5 - 4 + 2.5 = 0 ends the loop.
                doplnit_dovolenku = doplnit_dovolenku - (px) + h
            Else
                ' Otherwise the record's length is subtracted, the record collapses to zero length
                ' at its departure, and the scan moves on.
                doplnit_dovolenku = doplnit_dovolenku - (px)

                zaznamy1(i).prichod = zaznamy1(i).odchod
                i = i + 1
            End If
        End While
        ' VP19 keeps the last index after the cut; the quota split below replaces it with the
        ' index of the record that hits the quota.
        VP19 = pocet_zaznamov
        If pocet_zaznamov >= 0 Then
            do_kedy_roby = zaznamy1(VP19).odchod
        End If
        pocetzaznamyp = -1

        ' VP23 starts as the Field 26 quota in hours and is reduced by each record's minutes
        ' below.
        VP23 = nastrs.Fields(26).Value
        ' Taking Weekday of the day before the arrival makes Monday 1 through Sunday 7, so fields
        ' 51 to 57 are per-weekday flags. A holiday or a False flag sends all the time to zaznamyP
        ' instead of the quota.
        If je_sviatok Or nastrs.Fields(50 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then

            ' zaznamy1 is rebuilt from zaznamy with the original count, undoing the break cut and
            ' the doplnit_dovolenku moves; odprac = -1 makes pridaj_nadcas copy from slot 0.
            odprac = -1
            pocetzaznamyp = -1
            pocet_zaznamov = x
            i = 0
            While i <= pocet_zaznamov
                If (i < pocet_zaznamov) And zaznamy(i).typ_odchodu = 27 Then
                    i45 = 60 * zisti_intervalh(zaznamy(i).prichod, nastrs)
                    zaznamy1(i).prichod = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(i).prichod))
                    i45 = 60 * zisti_interval(zaznamy(i + 1).odchod, nastrs)
                    zaznamy1(i).odchod = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(i + 1).odchod))
                    zaznamy1(i).typ_odchodu = zaznamy(i + 1).typ_odchodu
                    zaznamy1(i).typ_odchodu1 = zaznamy(i + 1).typ_odchodu1
                    i = i + 1
                    zaznamy1(i).prichod = zaznamy1(i - 1).odchod
                    zaznamy1(i).odchod = zaznamy1(i).prichod
                    zaznamy1(i).typ_odchodu = 0

                    zaznamy1(i).typ_odchodu1 = 0
                Else
                    i45 = 60 * zisti_intervalh(zaznamy(i).prichod, nastrs)
                    zaznamy1(i).prichod = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(i).prichod))
                    i45 = 60 * zisti_interval(zaznamy(i).odchod, nastrs)
                    zaznamy1(i).odchod = DateAdd(DateInterval.Minute, i45, DateValue(zaznamy(i).odchod))
                    zaznamy1(i).typ_odchodu = zaznamy(i).typ_odchodu
                    zaznamy1(i).typ_odchodu1 = zaznamy(i).typ_odchodu1
                End If

                i = i + 1
            End While
            GoTo pridaj_nadcas
        Else
            ' The normal path restores the original record count and enters the quota loop at
            ' preskok.
            pocet_zaznamov = x
            GoTo preskok
        End If
' Each pass takes the zaznamy1 record at odprac, clamps a negative minute length to 0 and
' subtracts it from VP23.
backagain:
        jjj = DateDiff1(DateInterval.Minute, zaznamy1(odprac).prichod, zaznamy1(odprac).odchod)
        If jjj < 0 Then jjj = 0

        VP23 = VP23 - jjj / 60
        ' When VP23 reaches zero or below, the record overshoots the quota by -VP23 hours: its
        ' departure moves back by that much and the cut-off part becomes zaznamyP(0). E.g. a quota
        ' of 8 with records of 6 and 3.5 hours leaves VP23 at -1.5, so the second record ends 90
        ' minutes earlier.
        If VP23 <= 0 Then
            zaznamyP(0).odchod = zaznamy1(odprac).odchod
            i45 = 60 * (VP23)
            zaznamy1(odprac).odchod = DateAdd(DateInterval.Minute, i45, zaznamy1(odprac).odchod)
            zaznamyP(0).prichod = zaznamy1(odprac).odchod
            do_kedy_roby = zaznamy1(odprac).odchod
            VP19 = odprac
            pocetzaznamyp = 0
' Every later record is copied into zaznamyP and collapsed to zero length in zaznamy1. Because
' odprac is raised before copying, the last copy comes from slot pocet_zaznamov + 1, and
' pocetzaznamyp ends one past the entries the later loops read, which stop at pocetzaznamyp - 1.
pridaj_nadcas:
            While odprac <= pocet_zaznamov
                pocetzaznamyp = pocetzaznamyp + 1
                odprac = odprac + 1
                zaznamyP(pocetzaznamyp).prichod = zaznamy1(odprac).prichod
                zaznamyP(pocetzaznamyp).odchod = zaznamy1(odprac).odchod
                zaznamy1(odprac).odchod = zaznamy1(odprac).prichod
            End While
        End If
        odprac = odprac + 1

preskok:
        ' This While acts as a jump back to backagain while quota remains and records are left;
        ' its body never runs to the end.
        While (VP23 > 0) And (odprac <= pocet_zaznamov)
            GoTo backagain
        End While

        ' Tidies zaznamyP: zero-length entries are removed. An entry longer than Field 59 whole
        ' hours, as DateDiff1 counts them, is split into a first piece of Field 59 minus Field 60
        ' hours, a Field 60 gap, and the rest.
        i = 0
        While i <= pocetzaznamyp - 1
            If zaznamyP(i).prichod = zaznamyP(i).odchod Then
                For ii = i To pocetzaznamyp - 1
                    zaznamyP(ii).prichod = zaznamyP(ii + 1).prichod
                    zaznamyP(ii).odchod = zaznamyP(ii + 1).odchod
                Next
                i = i - 1
                pocetzaznamyp = pocetzaznamyp - 1
            ElseIf (DateDiff1(DateInterval.Hour, zaznamyP(i).prichod, zaznamyP(i).odchod) > IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value)) Then

                dat2 = zaznamyP(i).odchod
                ' E.g. Field 59 = 6, Field 60 = 0.5 and an entry from 14:00 to 22:00 become 14:00
                ' to 19:30 and 20:00 to 22:00.
                i45 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value))
                zaznamyP(i).odchod = DateAdd(DateInterval.Minute, i45, zaznamyP(i).prichod)

                ' Shifts the entries from i + 1 upward by one slot to make room for the remainder
                ' at i + 1.
                For ii = pocetzaznamyp + 2 To i + 2 Step -1
                    zaznamyP(ii).prichod = zaznamyP(ii - 1).prichod
                    zaznamyP(ii).odchod = zaznamyP(ii - 1).odchod
                Next
                i45 = 60 * (IIf(IsDBNull(nastrs.Fields(59).Value), 0, nastrs.Fields(59).Value))
                zaznamyP(i + 1).prichod = DateAdd(DateInterval.Minute, i45, zaznamyP(i).prichod)

                zaznamyP(i + 1).odchod = dat2
                pocetzaznamyp = pocetzaznamyp + 1
                ' Together with the increment below, i steps past the inserted remainder, so it is
                ' not checked again in this pass.
                i = i + 1
            End If
            i = i + 1
        End While
        odprac = 0
        Nadcas = 0
        While odprac <= (pocetzaznamyp - 1)


            ' Nadcas is the total length of the zaznamyP entries in hours.
            Nadcas = Nadcas + (DateDiff1(DateInterval.Minute, zaznamyP(odprac).prichod, zaznamyP(odprac).odchod) / 60)

            odprac = odprac + 1
        End While

        ' A non-negative remainder turns VP23 into the hours used, e.g. 8 - 2 = 6; a negative one
        ' means the quota was filled, so VP23 is the full Field 26 value.
        If VP23 >= 0 Then
            VP23 = nastrs.Fields(26).Value - VP23
        Else
            VP23 = nastrs.Fields(26).Value
        End If
        ' platena_prestavka is capped at Field 3 minus Field 60 hours before it is added.
        If platena_prestavka > (IIf(IsDBNull(nastrs.Fields(3).Value), 0, nastrs.Fields(3).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)) Then
            platena_prestavka = IIf(IsDBNull(nastrs.Fields(3).Value), 0, nastrs.Fields(3).Value) - IIf(IsDBNull(nastrs.Fields(60).Value), 0, nastrs.Fields(60).Value)
        End If
        VP23 = VP23 + platena_prestavka

        pocet_zaznamov = VP19
        ' Nadcas is kept only when Field 5 is True and its minutes reach Field 58; e.g. Field 58 =
        ' 30 drops a Nadcas of 0.25 hours (15 minutes).
        If nastrs.Fields(5).Value = False And nastrs.Fields(5).Value = False Then Nadcas = 0

        If nastrs.Fields(5).Value And nastrs.Fields(58).Value > (Nadcas * 60) Then
            Nadcas = 0
        End If

        ' With no Nadcas, zaznamyP is marked empty.
        If Nadcas = 0 Then
            pocetzaznamyp = -1
        End If
        VP19 = Nadcas

        If (VP23 = 0) And (VP19 > 0) Then
            VP19 = VP19 + pocitaj_prestavky
        End If

        ' For a last original record of type 27 (VP23) or type 9 (VP22), any amount by which Field
        ' 26 exceeds hodiny_spolu is added; e.g. Field 26 = 8 and hodiny_spolu = 5 add 3. VP22
        ' also includes the new VP23 and VP19.
        VP23 = spolu_pra + (IIf(zaznamy(x).typ_odchodu = 27, IIf(nastrs.Fields(26).Value - hodiny_spolu > 0, nastrs.Fields(26).Value - hodiny_spolu, 0), 0)) + VP23
        VP22 = spolu_slu + (IIf(zaznamy(x).typ_odchodu = 9, IIf(nastrs.Fields(26).Value - hodiny_spolu > 0, nastrs.Fields(26).Value - hodiny_spolu, 0), 0)) + VP23 + VP19

        ' On a holiday VP23 moves out of the total, and pocet_zaznamov is -1 until it is restored
        ' at the end.
        If je_sviatok Then
            VP22 = VP22 - VP23
            VP23 = 0
            pocet_zaznamov = -1
        End If
        ' On a day whose weekday flag is False, Field 5 decides between two outcomes: either all
        ' of VP22 goes to VP19, or VP23 is dropped from VP22 and VP19 is zeroed.
        If Not je_sviatok And nastrs.Fields(50 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            If nastrs.Fields(5).Value Then
                VP23 = 0
                VP19 = VP22
            Else
                VP22 = VP22 - VP23
                VP23 = 0
                VP19 = 0
            End If
        End If
        VP28 = VP19
        zaznamy(0).smena = 0

        ' je_sviatok and zisti_ci_je_ddpp are saved here and written back at the end of the Field
        ' 73 branch.
        sviatok = je_sviatok
        vvdd = zisti_ci_je_ddpp

        VP26 = 0
        VP27 = 0
        VP29 = 0
        VP31 = 0
        VP30 = 0
        VP38 = 0
        vp42 = New Decimal
        vp43 = New Decimal
        vp44 = New Decimal
        vp45 = New Decimal
        vp46 = New Decimal
        vp47 = New Decimal

        dat1 = DateValue(zaznamy(0).prichod)
        dat2 = DateValue(zaznamy(x).odchod)

        ' Without Field 73, the day's VP23 and VP28 go to the holiday, Saturday or Sunday values
        ' according to the first arrival's day. Unless Field 108 is True, VP28 is zeroed after the
        ' first match, so a later matching category gets 0 from it.
        If Not nastrs.Fields(73).Value Then
            If je_sviatok Then
                VP31 = VP23
                vp46 = VP28
                VP28 = IIf(nastrs.Fields(108).Value, VP28, 0)

            End If
            ' Weekday of the previous day maps 7 to Sunday and 6 to Saturday.
            If Weekday(Date.FromOADate(dat1.ToOADate - 1)) = 7 Then
                VP30 = VP23
                vp45 = VP28
                VP28 = IIf(nastrs.Fields(108).Value, VP28, 0)
            End If
            If Weekday(Date.FromOADate(dat1.ToOADate - 1)) = 6 Then
                VP29 = VP23
                vp44 = VP28
                VP28 = IIf(nastrs.Fields(108).Value, VP28, 0)
            End If
            ' For a holiday where zisti_ci_je_ddpp is True, the holiday values move from VP31 and
            ' vp46 to VP38 and vp47.
            If je_sviatok And zisti_ci_je_ddpp Then
                VP38 = VP31
                VP31 = 0
                vp47 = vp46
                vp46 = 0
            End If

            ' Walks each calendar day from the day before the first arrival to the day of the last
            ' departure, adding results for that day's Field 22 to Field 23 window. Starting a day
            ' early covers a window that opens the evening before and reaches into the first day.
            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(x).odchod)

            While dat1 <= dat2
                Dim tpr As Date
                Dim tdo As Date
                tdo = DateValue(dat1) & " " & nastrs.Fields(22).Value
                ' When the Field 23 value is below Field 22, the window ends on the next day, so
                ' it can run over midnight.
                tpr = DateValue(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, dat1), dat1)) & " " & nastrs.Fields(23).Value
                vp43 = vp43 + vypocet_prip2(tdo, tpr, nastrs)

                VP27 = VP27 + vypocet_prip(CDate(DateValue(dat1) & " " & nastrs.Fields(22).Value), CDate(DateValue(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, dat1), dat1)) & " " & nastrs.Fields(23).Value), nastrs, False)
                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While

            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(x).odchod)

            While dat1 <= dat2
                Dim tpr As Date
                Dim tdo As Date
                tpr = DateValue(dat1) & " " & nastrs.Fields(42).Value
                tdo = DateValue(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, dat1), dat1)) & " " & nastrs.Fields(43).Value
                vp42 = vp42 + vypocet_prip2(tpr, tdo, nastrs)

                VP26 = VP26 + vypocet_prip(DateValue(dat1) & " " & nastrs.Fields(42).Value, DateValue(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, dat1), dat1)) & " " & nastrs.Fields(43).Value, nastrs, False)
                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While

            ' vp42 and vp43 are kept only when VP28 is positive; in that case VP28 is recomputed
            ' as the sum of vypocet_prip2 over whole days from midnight to midnight.
            If VP28 = 0 Then
                vp42 = 0
                vp43 = 0
            End If

            If VP28 > 0 Then
                VP28 = 0
                dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
                dat2 = DateValue(zaznamy(x).odchod)

                While dat1 <= dat2
                    VP28 = VP28 + vypocet_prip2(DateValue(dat1) & " 00:00", DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 00:00", nastrs)
                    dat1 = DateAdd(DateInterval.Day, 1, dat1)
                End While
            End If


            ' VP26 and VP27 are capped at the VP22 total.
            If VP26 > VP22 Then VP26 = VP22
            If VP27 > VP22 Then VP27 = VP22
        Else
            ' With Field 73, every amount is summed day by day over the same span. Holidays are
            ' found per day by zisti_ci_je_sviatok, and the full-day calls pass Field 108 to
            ' vypocet_prip.
            pocet_zaznamov = x
            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(pocet_zaznamov).odchod)


            i = 0

            While dat1 <= dat2
                VP26 = VP26 + vypocet_prip(DateValue(dat1) & " " & nastrs.Fields(42).Value, DateValue(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, dat1), dat1)) & " " & nastrs.Fields(43).Value, nastrs, True)

                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While
            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(pocet_zaznamov).odchod)


            i = 0
            While dat1 <= dat2
                VP27 = VP27 + vypocet_prip(DateValue(dat1) & " " & nastrs.Fields(22).Value, DateValue(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, dat1), dat1)) & " " & nastrs.Fields(23).Value, nastrs, True)

                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While

            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(pocet_zaznamov).odchod)
            i = 0
            While dat1 <= dat2
                If zisti_ci_je_sviatok(dat1) Then

                    If zisti_ci_je_ddpp Then
                        VP38 = VP38 + vypocet_prip(CDate(DateValue(dat1) & " 0:00:00"), CDate(DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 0:00:00"), nastrs, nastrs.Fields(108).Value)
                        vp47 = vp47 + vypocet_prip2(CDate(DateValue(dat1) & " 0:00:00"), CDate(DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 0:00:00"), nastrs)
                    Else
                        VP31 = VP31 + vypocet_prip(CDate(DateValue(dat1) & " 0:00:00"), CDate(DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 0:00:00"), nastrs, nastrs.Fields(108).Value)
                        vp46 = vp46 + vypocet_prip2(CDate(DateValue(dat1) & " 0:00:00"), CDate(DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 0:00:00"), nastrs)
                    End If
                End If
                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While
            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(pocet_zaznamov).odchod)

            i = 0
            While dat1 <= dat2
                If Weekday(Date.FromOADate(dat1.ToOADate - 1)) = 6 Then
                    VP29 = VP29 + vypocet_prip(CDate(DateValue(dat1) & " 0:00:00"), CDate(DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 0:00:00"), nastrs, nastrs.Fields(108).Value)
                End If

                If Weekday(Date.FromOADate(dat1.ToOADate - 1)) = 7 Then
                    VP30 = VP30 + vypocet_prip(CDate(DateValue(dat1) & " 0:00:00"), CDate(DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 0:00:00"), nastrs, nastrs.Fields(108).Value)
                End If

                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While

            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(pocet_zaznamov).odchod)

            While dat1 <= dat2

                If Weekday(Date.FromOADate(dat1.ToOADate - 1)) = 7 Then
                    vp45 = vp45 + vypocet_prip2(CDate(DateValue(dat1) & " 0:00:00"), CDate(DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 0:00:00"), nastrs)
                End If

                If Weekday(Date.FromOADate(dat1.ToOADate - 1)) = 6 Then
                    vp44 = vp44 + vypocet_prip2(CDate(DateValue(dat1) & " 0:00:00"), CDate(DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 0:00:00"), nastrs)
                End If

                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While


            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(pocet_zaznamov).odchod)
            While dat1 <= dat2

                Dim tpr As Date
                Dim tdo As Date
                tpr = DateValue(dat1) & " " & nastrs.Fields(22).Value
                tdo = DateValue(IIf(nastrs.Fields(23).Value < nastrs.Fields(22).Value, DateAdd(DateInterval.Day, 1, dat1), dat1)) & " " & nastrs.Fields(23).Value
                vp43 = vp43 + vypocet_prip2(tpr, tdo, nastrs)

                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While
            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(pocet_zaznamov).odchod)
            While dat1 <= dat2
                Dim near, details As Date
                near = DateValue(dat1) & " " & nastrs.Fields(42).Value
                details = DateValue(IIf(nastrs.Fields(43).Value < nastrs.Fields(42).Value, DateAdd(DateInterval.Day, 1, dat1), dat1)) & " " & nastrs.Fields(43).Value
                vp42 = vp42 + vypocet_prip2(near, details, nastrs)

                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While

            VP28 = 0
            dat1 = DateAdd(DateInterval.Day, -1, DateValue(zaznamy(0).prichod))
            dat2 = DateValue(zaznamy(pocet_zaznamov).odchod)
            While dat1 <= dat2
                VP28 = VP28 + vypocet_prip2(DateValue(dat1) & " 00:00", DateValue(DateAdd(DateInterval.Day, 1, dat1)) & " 00:00", nastrs)

                dat1 = DateAdd(DateInterval.Day, 1, dat1)
            End While
            ' Whatever values the two flags hold after the per-day calls are replaced by the ones
            ' saved before this branch.
            je_sviatok = sviatok
            zisti_ci_je_ddpp = vvdd
        End If

        ' pocet_zaznamov returns to its value at entry, discarding the count changes from the
        ' break cut and the quota split.
        pocet_zaznamov = x
    End Sub


End Module
