' Generates attendance records for one employee, one day at a time across a date range. Each day
' continues the state of the employee's last stamp record. It picks the Settings row in force on
' the start day and seeds the state code (stav) and the module-level VP hour variables from the
' last Peciatky row at the label kekra. For each day, it checks weekday flags, holiday tests and
' the current state to decide whether zapis_do_databazy writes a record. When the Settings row
' changes, control goes to nasioo, which clears the seeded VP value, and then jumps back to kekra
' to seed again. Some states split a day's hours between an in-limit code and an over-limit code,
' using a running yearly total.
Imports DAO

Partial Module module_priadvanie
    ''' <summary>
    ''' od and do1 bound an inclusive range, and od is moved forward as days are processed. zam
    ''' selects the person in both the Settings and Peciatky queries. oindex is passed through to
    ''' every written record.
    ''' </summary>
    Sub dopln(ByVal od As Date, ByVal do1 As Date, ByVal zam As Short, ByVal oindex As Short)
        Dim smen_od As Short, an As Single, sm2 As Decimal, sm3 As Decimal, sm6 As Decimal, afterh As Decimal
        Dim sm As Byte, rsp As Recordset, rsps As Recordset, pocitac As Object
        Dim novasm As Byte
        Dim r As Recordset = Nothing, nd As Short
        Dim stav As Byte, novystav As Byte

        ' Sorting by Time1 lets FindLast return the latest row that starts on or before a given
        ' day, which is the row in force on that day.
        rsp = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & zam & " ORDER BY Time1,time2")
        'ak nema zaznam tak funkcia konci
        rsp.FindFirst("DateValue(Time1) <= DateValue('" & CDate(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 2, do1)) & "')")
        If rsp.NoMatch Then rsp.Close() : Exit Sub 'v rozsahu od_do sa nenašli žiaden zaznam tabulky nastavenia
        rsp.MoveFirst()
        ' Moves rsp to the Settings row in force on od. Its field 2 supplies the hours value an
        ' used for every written day.
        rsp.FindLast("DateValue(Time1) <= DateValue('" & od & "')")
        ' personsrsw is cached between calls. It is reopened only when it is missing, at its end,
        ' or belongs to another person. The lookup uses field 21 of the Settings row.
        If personsrsw Is Nothing OrElse personsrsw.EOF OrElse rsp.Fields("pindex").Value <> personsrsw.Fields("pindex").Value Then
            personsrsw = PersonsRS.OpenRecordset()
            personsrsw.FindFirst("pindex= " & rsp.Fields(21).Value)
        End If
        'personsrsw je zamestnanec zaznam v získanom zázname nastavení

        rsps = datadb.OpenRecordset("SELECT * FROM Peciatky where pindex= " & zam & " ORDER BY Time1")
        'ak nema zaznam v peciatkach smena 10
        If rsps.EOF Then
            novasm = 1
            novystav = 10 : rsps.Close() : rsp.Close() : Exit Sub
        End If
        ' The last stamp is needed so that filling never overlaps days that already have stamps.
        rsps.MoveLast(0)
        If DateDiff1(Microsoft.VisualBasic.DateInterval.Day, od, rsps.Fields(1).Value) >= 0 Then  'ak je vpredu otvorena smena tak zacni od otvoreneho dna
            ' If the latest stamp falls on or after od, the start moves to the day after it. For
            ' example, with od on the 3rd and the last stamp on the 5th, filling starts on the
            ' 6th.
            od = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, DateValue(rsps.Fields(1).Value)) '08.09.2009
        End If
        rsps.FindLast("smena<>4") 'hladáme prvú ešte neukončenú poslednú smenu pred dátumom OD
' Re-entered after each holiday and after each change of Settings row. It re-reads an from the
' current Settings row and re-seeds stav and the VP values from the same stamp row.
kekra:
        an = rsp.Fields(2).Value
        novasm = rsps.Fields(3).Value
        novystav = rsps.Fields(5).Value
        ' A stamp with field 3 of 3 or more carries its state directly in field 4. Otherwise, the
        ' code in field 5 is translated into a state below.
        Select Case novasm
            Case Is >= 3
                stav = rsps.Fields(4).Value
                smen_od = IIf(IsDBNull(rsps.Fields(58).Value), 0, rsps.Fields(58).Value)
                Select Case rsps.Fields(4).Value
                    Case 3
                        VP10 = an
                    Case 4
                        VP11 = an
                    Case 5
                        VP12 = an
                    Case 6
                        ' nd counts the person's earlier stamps before od, not counting smena 4.
                        ' It is computed only while nd is still 0. If the count already reaches
                        ' the limit in Settings field 72, the state starts as 34 instead of 6.
                        If nd = 0 Then nd = Frmprepocet_zisti_kolkaty("SELECT * FROM Peciatky where smena<>4 and pindex= " & zam & " and datevalue(time1) <datevalue('" & DateValue(CStr(od)) & "') ORDER BY Time1", rsp.Fields(72).Value)
                        If nd >= rsp.Fields(72).Value Then
                            VP13 = 0 : stav = 34 : VP41 = an
                        Else
                            VP13 = an
                        End If

                    Case 44, 45, 7
                        VP14 = an : stav = 7
                    Case 8
                        VP15 = an
                    Case 9
                        VP16 = an
                    Case 10
                        VP17 = an
                    Case 11
                        VP18 = an : VP22 = an
                    Case 12
                        VP19 = an
                    Case 13
                        VP20 = an
                    Case 14
                        stav = 6 : VP13 = an
                    Case 32
                        VP39 = an
                    Case 33
                        VP40 = an
                    Case 58
                        vp_65 = an
                    Case 34
                        If nd = 0 Then nd = Frmprepocet_zisti_kolkaty("SELECT * FROM Peciatky where smena<>4 and pindex= " & zam & " and datevalue(time1) <datevalue('" & DateValue(CStr(od)) & "') ORDER BY Time1", rsp.Fields(75).Value)
                        VP41 = an
                    Case 43, 41
                        stav = 6 : VP13 = an
                    Case 42
                        stav = 6 : VP13 = an
                    Case 144
                        vp51 = an
                        ' sm2 is the running yearly total for smena 44 up to the day of
                        ' zaznamy(0). It comes either from spoc or from a direct sum of rppv,
                        ' depending on Settings field 79. An opening amount from person field 20
                        ' or 21 is added when person field 17 equals that year.
                        If rsp.Fields(79).Value Then
                            spoc(zaznamy(0).pindex, 44, zaznamy(0).prichod, r)
                            sm2 = IIf(r.EOF, 0, r.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0)
                        Else
                            r = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                            sm2 = IIf(IsDBNull(r.Fields(0).Value), 0, r.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0)
                        End If
                        r.Close()
                    Case 145
                        vp52 = an
                    Case 46
                        vp53 = an
                        ' This does the same as the smena 44 total, for smena 46. It sums zpdpv,
                        ' switches on Settings field 81, and adds person field 22 or 23 as the
                        ' opening amount.
                        If rsp.Fields(81).Value Then
                            spoc(zaznamy(0).pindex, 46, zaznamy(0).prichod, r)
                            sm3 = IIf(r.EOF, 0, r.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0)
                        Else
                            r = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                            sm3 = IIf(IsDBNull(r.Fields(0).Value), 0, r.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0)
                        End If
                        r.Close()
                    Case 47
                        vp54 = an

                    Case 48
                        vp55 = an
                End Select


            Case Else
                ' Stamps with field 3 below 3 take their starting shift from field 57, not field
                ' 58.
                If Not rsps.EOF Then smen_od = IIf(IsDBNull(rsps.Fields(57).Value), 0, rsps.Fields(57).Value)

                Select Case novystav
                    Case 27
                        stav = 58 : vp_65 = an
                    Case 5
                        stav = 8 : VP15 = an
                    Case 7
                        stav = 5 : VP12 = an
                    Case 9
                        stav = 11 : VP18 = an : VP22 = an
                    Case 13
                        stav = 44 : vp51 = an
                        If rsp.Fields(79).Value Then
                            spoc(zaznamy(0).pindex, 44, zaznamy(0).prichod, r)
                            sm2 = IIf(r.EOF, 0, r.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0)
                        Else
                            r = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                            sm2 = IIf(IsDBNull(r.Fields(0).Value), 0, r.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0)
                        End If
                        r.Close()
                    Case 15
                        stav = 46 : vp53 = an
                        If rsp.Fields(81).Value Then
                            spoc(zaznamy(0).pindex, 46, zaznamy(0).prichod, r)
                            sm3 = IIf(r.EOF, 0, r.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0)
                        Else
                            r = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                            sm3 = IIf(IsDBNull(r.Fields(0).Value), 0, r.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0)
                        End If
                        r.Close()
                    Case 17, 3
                        stav = 6 : VP13 = an

                        ' Unlike sm2 and sm3, the smena 41 total uses the year and day of od, not
                        ' of zaznamy(0).
                        If rsp.Fields(77).Value Then
                            spoc(zaznamy(0).pindex, 41, (od), r)
                            sm6 = IIf(r.EOF, 0, r.Fields(0).Value)
                        Else
                            r = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(od) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CStr(od)) & "')")
                            sm6 = IIf(IsDBNull(r.Fields(0).Value), 0, r.Fields(0).Value)
                        End If
                        r.Close()

                    Case 19
                        VP20 = an : stav = 13
                    Case 21
                        VP16 = an : stav = 9
                    Case Else
                        ' Settings field 24 picks the default state: 0 gives 9, 1 gives 10, and 2
                        ' gives 8. Any other value leaves stav unchanged.
                        If rsp.Fields(24).Value = 0 Then VP16 = an : stav = 9
                        If rsp.Fields(24).Value = 1 Then VP17 = an : stav = 10
                        If rsp.Fields(24).Value = 2 Then VP15 = an : stav = 8
                End Select

        End Select
        Do While od <= do1
            ' States 7, 32, 6, 34 and 48 are not interrupted by holidays. Any other state gets a
            ' state 4 record on a holiday, unless zisti_ci_je_ddpp returns true.
            If stav <> 7 And stav <> 32 And stav <> 6 And stav <> 34 And stav <> 48 And zisti_ci_je_sviatok(od) Then

                If Not zisti_ci_je_ddpp Then
                    ' ulozvp and vratvp save and restore the VP values around the holiday record.
                    ' This keeps the ongoing state's values unchanged after the state 4 write.
                    ulozvp(ulvp)
                    sm = stav

                    stav = 4 : vynuluj() : VP11 = an
                    ' Weekday of the day before od, with Sunday as day 1, equals 6 or 7 exactly
                    ' when od is a Saturday or Sunday. So, when field 70 is set, weekend holidays
                    ' are not written. The flag index is 50 plus that number: Monday gives field
                    ' 51 and Sunday gives field 57. The base is 83 instead (fields 84 to 90) when
                    ' field 47 is off and field 109 is on.
                    If rsp.Fields(68).Value = True AndAlso (rsp.Fields(70).Value = False Or Weekday(Date.FromOADate(od.ToOADate - 1)) <> FirstDayOfWeek.Friday And Weekday(Date.FromOADate(od.ToOADate - 1)) <> FirstDayOfWeek.Saturday And rsp.Fields(70).Value = True) Then
                        If rsp.Fields(IIf(Not rsp.Fields(47).Value And rsp.Fields(109).Value, 83, 50) + Weekday(Date.FromOADate(od.ToOADate - 1))).Value Then
                            zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                        End If
                    End If
                    vratvp(ulvp)
                    VP11 = 0
                    stav = sm

                End If
                od = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, od)
                ' Jumping to kekra restores the state from the stamp row after the holiday. The
                ' loop then continues with the next day.
                GoTo kekra
            End If
            ' This is a three-way gate. The first branch lets weekend days through for states 6,
            ' 34 and 48 when field 83 is set. The second branch requires the weekend rule, the
            ' day's flag, and either moze or field 71 together with a continuing state. Every
            ' other day gets no record.
            If (stav = 6 Or stav = 34 Or stav = 48) And (Weekday(Date.FromOADate(od.ToOADate - 1)) = FirstDayOfWeek.Friday Or Weekday(Date.FromOADate(od.ToOADate - 1)) = FirstDayOfWeek.Saturday) And rsp.Fields(83).Value Then

            ElseIf (rsp.Fields(70).Value = False Or Weekday(Date.FromOADate(od.ToOADate - 1)) <> FirstDayOfWeek.Friday And Weekday(Date.FromOADate(od.ToOADate - 1)) <> FirstDayOfWeek.Saturday And rsp.Fields(70).Value = True) AndAlso rsp.Fields(IIf(Not rsp.Fields(47).Value And rsp.Fields(109).Value, 83, 50) + Weekday(Date.FromOADate(od.ToOADate - 1))).Value And (moze(rsp) Or rsp.Fields(71).Value And (stav = 6 Or stav = 5 Or stav = 7 Or stav = 34 Or stav = 32 Or stav = 48)) Then

            Else
                GoTo dalsidenx
            End If

            If stav = 6 Or stav = 34 Or stav = 48 Then
                ' Days not flagged as working days are not counted as long as nd is still 0.
                If Not rsp.Fields(IIf(Not rsp.Fields(47).Value And rsp.Fields(109).Value, 83, 50) + Weekday(Date.FromOADate(od.ToOADate - 1))).Value And nd = 0 Then GoTo prescase
                nd = nd + 1
                ' With field 72 = 3 and field 75 = 5, counted days 1 to 3 stay in state 6, and
                ' days 4 and 5 become 34 with VP41. From day 6 on, both tests pass and the second
                ' one wins, giving state 48 with vp55.
                If nd > rsp.Fields(72).Value Then vynuluj() : stav = 34 : VP41 = an : VP13 = 0
                If nd > rsp.Fields(75).Value Then vynuluj() : stav = 48 : VP41 = 0 : VP13 = 0 : vp55 = an

            End If

            ' A record is written unless field 47 is on while fields 28 and 66 are off. Even in
            ' that case, it is written when field 71 is set and the state is one of the continuing
            ' ones.
            If Not CBool(rsp.Fields(47).Value And Not rsp.Fields(28).Value And Not rsp.Fields(66).Value) OrElse rsp.Fields(71).Value And (stav = 6 Or stav = 5 Or stav = 7 Or stav = 34 Or stav = 32 Or stav = 48) Then

                Select Case stav
                    Case 43
                        ' State 43 switches to 6 and moves vp50 into VP13. It writes no record for
                        ' this day and restarts the day count.
                        stav = 6 : VP13 = vp50 : vp50 = 0 : nd = 0
                    Case 41
                        ' When field 77 is set, the limit is checked against the total as it stood
                        ' before the range starts. Once the total is over field 76, every day is
                        ' written as 42.
                        If rsp.Fields(77).Value Then
                            If sm6 > rsp.Fields(76).Value Then stav = 42 : vp48 = 0 : vp49 = an
                            zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                            GoTo prescase
                        End If
                        ' The hours are split at the limit in field 76. For example, with a limit
                        ' of 10, sm6 of 8 and an of 7.5, afterh = 7.5 + 8 - 10 = 5.5 and vp48 = 2.
                        ' This writes a code 41 record with 2 and a code 42 record with 5.5.
                        afterh = an

                        If sm6 + afterh <= rsp.Fields(76).Value Then
                            afterh = 0
                        Else
                            afterh = afterh + sm6 - rsp.Fields(76).Value
                        End If
                        If afterh < 0 Then afterh = 0
                        If afterh > an Then afterh = an
                        vp48 = an - afterh
                        If vp48 > 0 Then
                            zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, 41, oindex)
                        End If
                        vp48 = 0 : vp49 = afterh
                        If vp49 > 0 Then
                            stav = 42
                            zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                        End If
                        ' After the split, the state continues as 6 with the full hours in VP13.
                        vp49 = 0 : stav = 6 : VP13 = an
                    Case 44
                        ' This is the same split for state 44, using sm2 and the limit in field
                        ' 78, with state 45 as the over-limit code. Both variants then move to
                        ' state 7 with VP14.
                        If rsp.Fields(79).Value Then
                            If sm2 > rsp.Fields(78).Value Then stav = 45 : vp51 = 0 : vp52 = an
                            zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                        Else
                            afterh = an

                            If sm2 + afterh <= rsp.Fields(78).Value Then
                                afterh = 0
                            Else
                                afterh = afterh + sm2 - rsp.Fields(78).Value
                            End If
                            If afterh < 0 Then afterh = 0
                            If afterh > an Then afterh = an
                            vp51 = an - afterh
                            If vp51 > 0 Then
                                zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                            End If
                            vp51 = 0 : vp52 = afterh
                            If vp52 > 0 Then
                                stav = 45 : zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                            End If
                            vp52 = an
                        End If
                        vp51 = 0 : vp52 = 0 : VP14 = an : stav = 7
                    Case 46
                        ' In counting mode, sm3 grows by one for each day written in state 46. In
                        ' hours mode, it grows by the in-limit hours vp53, and a null limit in
                        ' field 80 is treated as 0. The state stays 46 or 47 for the next day.
                        If rsp.Fields(81).Value Then
                            If sm3 > rsp.Fields(80).Value Then stav = 47 : vp53 = 0 : vp54 = an
                            zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                            If stav = 46 Then sm3 = sm3 + 1
                        Else
                            afterh = an
                            If sm3 + afterh <= IIf(IsDBNull(rsp.Fields(80).Value), 0, rsp.Fields(80).Value) Then
                                afterh = 0
                            Else
                                afterh = afterh + sm3 - IIf(IsDBNull(rsp.Fields(80).Value), 0, rsp.Fields(80).Value)
                            End If
                            If afterh < 0 Then afterh = 0
                            If afterh > an Then afterh = an
                            vp53 = an - afterh
                            If vp53 > 0 Then
                                zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                            End If
                            sm3 = sm3 + vp53 : vp53 = 0 : vp54 = afterh
                            If vp54 > 0 Then
                                stav = 47 : zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                            End If
                            vp54 = an
                        End If
                    Case 45
                        ' State 45 is written once and then continues as state 7.
                        zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                        vp53 = 0 : vp54 = 0 : VP14 = an : stav = 7
                    Case Else
                        ' Every other state writes a single record using the VP values currently
                        ' set.
                        zapis_do_databazy(DateValue(CStr(od)) & " " & rsp.Fields(8).Value, DateValue(CStr(od)) & " " & rsp.Fields(11).Value, 3, 1, smen_od, stav, oindex)
                End Select

            End If
' Days that jump here still reach the Settings check below before the next day.
prescase:
            Debug.Print(od)
dalsidenx:
            od = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, od)
            ' After advancing, if field 1 of the current Settings row is on or before the new day,
            ' the row in force is found again. The loop is then left so that the state can be
            ' cleared and re-seeded under that row.
            If DateValue(rsp.Fields(1).Value) <= DateValue(od) Then Debug.Print(od) : rsp.FindLast("DateValue(Time1) <= DateValue('" & od & "')") : GoTo nasioo
        Loop
nasioo:
        ' Clears the VP variable that belongs to the current stav, so that the seeded hours do not
        ' carry over into the next pass from kekra.
        If novasm >= 3 Then
            Select Case stav
                Case 3 : VP10 = 0
                Case 4 : VP11 = 0
                Case 5 : VP12 = 0
                Case 6 : VP13 = 0
                Case 7, 44, 45 : VP14 = 0
                Case 8 : VP15 = 0
                Case 9 : VP16 = 0
                Case 10 : VP17 = 0
                Case 11 : VP18 = 0 : VP22 = 0
                Case 12 : VP19 = 0
                Case 13 : VP20 = 0
                Case 14 : VP21 = 0
                Case 32 : VP39 = 0
                Case 33 : VP40 = 0
                Case 34 : VP41 = 0
                Case 41, 42 : stav = 6 : VP13 = 0
                Case 43 : vp50 = 0
                Case 144 : vp51 = 0
                Case 145 : vp52 = 0
                Case 146 : vp53 = 0
                Case 147 : vp54 = 0
                Case 48 : vp55 = 0

                Case 58
                    pocitac = 0
                Case Else

            End Select
        Else
            ' Follows the code-to-state mapping used when seeding. For codes 15, 17 and 3, VP13 is
            ' set to an instead of being cleared.
            Select Case novystav
                Case 27 : stav = 8 : vp_65 = 0
                Case 5 : stav = 8 : VP15 = 0
                Case 7 : stav = 5 : VP12 = 0
                Case 9 : stav = 11 : VP18 = 0 : VP22 = 0
                Case 13 : stav = 44 : vp51 = 0 : vp52 = 0
                Case 15 : stav = 46 : vp53 = 0 : vp54 = 0 : VP13 = an
                Case 17, 3 : stav = 41 : vp48 = 0 : vp49 = 0 : VP13 = an
                Case 19 : VP20 = 0
                Case 21 : VP16 = 0
                Case Else
                    If rsp.Fields(24).Value = 0 Then VP16 = 0 : stav = 9
                    If rsp.Fields(24).Value = 1 Then VP17 = 0 : stav = 10
                    If rsp.Fields(24).Value = 2 Then VP15 = 0 : stav = 8
            End Select
        End If

        ' Processing resumes at kekra while days remain. Otherwise both recordsets are closed, as
        ' they also are on the early exits above.
        If od <= do1 Then GoTo kekra

        rsps.Close()

        rsp.Close()
    End Sub
End Module
