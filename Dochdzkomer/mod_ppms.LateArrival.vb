' Charges a late arrival on the first entry of zaznamy to the kind of absence or leave carried by
' the employee's most recent earlier stamp, and writes the resulting records. The gap comes from
' vypocitaj_medzeru and is first reduced by the carried-over module amounts kolko_odcitat and
' doplnit_dovolenku. It is then placed in the module-level VP/vp variable that matches the chosen
' code, and zapis_do_databazy is called with no amount argument. For codes 41, 44 and 46 a
' year-to-date total is fetched first, and the gap is split between the base code and its overflow
' code (42, 45, 47) at a limit held in nastrs. After writing, the variables that were touched are
' zeroed so the next call starts clean, while the carried-over amounts persist between calls.
Imports Dochádzkomer.Modulespol
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports DAO

Partial Module mod_ppms

    ''' <summary>
    ''' nastrs is the settings row for the shift, and its fields are read by position (8 plus the
    ''' shift, 24, 76 to 81, 110), so their order must stay fixed. The sub reads zaznamy(0), updates
    ''' module-level totals and flags, and closes every recordset it opens before returning.
    ''' </summary>
    Friend Sub neskory_prichod(ByRef nastrs As Recordset)
        Dim Peciatky As Recordset
        ' Year-to-date totals for codes 41, 44 and 46; each stays 0 unless its code is reached.
        Dim nlpv, rprideny, zpdpv As Integer
        ' pindxe selects between the two main branches; druh_p is the last earlier stamp's field 5
        ' code and druh_nl is the code actually written.
        Dim pindxe, druh_p, druh_nl As Byte
        ' Reused for each year-to-date lookup; filled either by spoc or by a direct SUM query and
        ' closed right after its value is read.
        Dim Rodicka As Recordset = Nothing
        Dim typ_od As Short = 0
        Dim rozdiel As Single
        Dim suma_a As Decimal
        Dim cas_v_2 As Date
        ' Stays 0, so typ_odchodu always comes from the same entry as the arrival.
        Dim idx_z As Integer = 0


        ' Written records are stamped one minute before the entry's recorded time, e.g. 07:45
        ' becomes 07:44.
        cas_v_2 = DateAdd(DateInterval.Minute, -1, zaznamy(0).zapis_prichod)
        Dim den_p1 As Date = DateValue(CStr(zaznamy(0).prichod))

        ' The expected time is built by appending the value in field 8 plus the shift number to
        ' the arrival date (shift 2 reads field 10); the gap between that time and the actual
        ' arrival is what gets charged below.
        rozdiel = vypocitaj_medzeru(den_p1 _
         , zaznamy(0).prichod, DateValue(CStr(zaznamy(0).prichod)) & " " & nastrs.Fields(8 + zaznamy(0).smena).Value _
         , zaznamy(0).smena, nastrs, Nothing)


        ' Only this person's stamps dated before the arrival day, excluding shift 4, sorted by
        ' time so that MoveLast lands on the most recent one.
        Peciatky = datadb.OpenRecordset("SELECT * FROM Peciatky where smena<>4 and pindex= " & zaznamy(0).pindex & _
                " and datevalue(time1) <datevalue('" & DateValue(CStr(zaznamy(0).prichod)) & "') ORDER BY Time1")


        ' With no gap or no earlier stamp there is nothing to charge.
        If rozdiel = 0 Or Peciatky.EOF Then Peciatky.Close() : Exit Sub



        If Peciatky.EOF Then
            pindxe = 1 : druh_p = 10
        Else
            ' The most recent earlier stamp decides which kind the gap is charged to.
            Peciatky.MoveLast()

            If rozdiel = 0 And _
            Peciatky.Fields(4).Value <> 33 And _
            Peciatky.Fields(5).Value <> 23 And Peciatky.Fields(5).Value <> 25 Then
                Peciatky.Close()
                Exit Sub
            End If

            ' kolko_odcitat is a pending module-level deduction that is used up first. E.g. gap 30
            ' with 10 pending leaves a gap of 20 and nothing pending; gap 5 with 10 pending leaves
            ' a gap of 0 and 5 pending for a later call.
            If rozdiel >= kolko_odcitat Then
                rozdiel = rozdiel - kolko_odcitat
                kolko_odcitat = 0
            Else
                kolko_odcitat = kolko_odcitat - rozdiel
                rozdiel = 0
            End If
            ' A fully absorbed gap ends the call, except when field 4 is 33 or field 5 is 23 or
            ' 25; those cases continue past this check.
            If rozdiel = 0 And _
             Peciatky.Fields(4).Value <> 33 And _
             Peciatky.Fields(5).Value <> 23 And Peciatky.Fields(5).Value <> 25 Then
                Peciatky.Close()
                Exit Sub
            End If
            ' Field 3 selects the branch: 3 or more charges by the code in field 4, lower values
            ' translate the code in field 5.
            pindxe = Peciatky.Fields(3).Value
            druh_p = Peciatky.Fields(5).Value
        End If

        If pindxe >= 3 Then
            druh_nl = Peciatky.Fields(4).Value
            ' typ_od comes from field 58 in this branch and from field 57 in the other one; DBNull
            ' counts as 0.
            typ_od = IIf(IsDBNull(Peciatky.Fields(58).Value), 0, Peciatky.Fields(58).Value)

            ' doplnit_dovolenku is the leave top-up still owed from the code 5 rounding below, and
            ' any kind other than 5 pays it off from this gap first. E.g. gap 60 with 20 owed
            ' leaves a gap of 40; a gap of 15 with 20 owed leaves 5 owed and a gap of 0.
            If Peciatky.Fields(4).Value <> 5 Then

                If rozdiel >= doplnit_dovolenku And rozdiel > 0 Then

                    rozdiel = rozdiel - doplnit_dovolenku
                    doplnit_dovolenku = 0

                Else

                    doplnit_dovolenku = doplnit_dovolenku - rozdiel
                    rozdiel = 0

                End If

            End If
            '**********************************************************
            If rozdiel = 0 And _
            Peciatky.Fields(4).Value <> 33 And _
            Peciatky.Fields(5).Value <> 23 And Peciatky.Fields(5).Value <> 25 Then
                Peciatky.Close()
                Exit Sub
            End If

            ' Puts the gap in the variable that belongs to the field 4 code; unlisted codes set
            ' nothing but are still written below with druh_nl equal to field 4.
            Select Case Peciatky.Fields(4).Value  'assign value
                Case 3 : VP10 = rozdiel
                Case 4 : VP11 = rozdiel
                Case 5 : VP12 = rozdiel
                Case 7 : VP14 = rozdiel
                Case 8 : VP15 = rozdiel
                Case 9 : VP16 = rozdiel
                Case 10 : VP17 = rozdiel
                Case 11 : VP18 = rozdiel
                Case 12 : VP19 = rozdiel
                Case 13 : VP20 = rozdiel
                Case 14 : VP21 = rozdiel
                Case 32 : VP39 = rozdiel
                Case 33 : VP40 = rozdiel
                Case 58 : vp_65 = rozdiel
                Case 34, 41, 6, 48
                    ' For 6, 34 and 48, the run of such stamps is walked back to the first stamp
                    ' before it. If that stamp has field 4 up to 3 with field 5 equal to 17, or
                    ' field 4 equal to 43, the gap is charged as 43 instead of 41.
                    If Peciatky.Fields(4).Value = 6 Or Peciatky.Fields(4).Value = 34 Or Peciatky.Fields(4).Value = 48 Then
                        ' The position is saved and restored on both exits, so later reads of
                        ' field 4 and the date again use the most recent stamp.
                        Dim ppp1 As Short = Peciatky.AbsolutePosition
                        Do Until Peciatky.BOF
                            If Peciatky.Fields(4).Value <> 6 And Peciatky.Fields(4).Value <> 34 And Peciatky.Fields(4).Value <> 48 Then
                                Exit Do
                            End If
                            Peciatky.MovePrevious()
                        Loop
                        If Not Peciatky.BOF Then
                            If (Peciatky.Fields(4).Value <= 3 And Peciatky.Fields(5).Value = 17) Or Peciatky.Fields(4).Value = 43 Then

                                Peciatky.AbsolutePosition = ppp1
                                GoTo neprenes_do_zapis
                            End If
                        End If
                        Peciatky.AbsolutePosition = ppp1
                    End If

                    ' Codes 6, 34, 41 and 48 all end up charged as 41 unless the walk-back
                    ' diverted them.
                    druh_nl = 41 : vp48 = rozdiel

                    ' The field 77 flag chooses the source of the 41 year-to-date total: either
                    ' spoc or a SUM over this year's 41 stamps up to the arrival date. In both
                    ' cases an opening amount from personsrsw (field 18 or 19) is added only when
                    ' the arrival year equals personsrsw field 17.
                    If nastrs.Fields(77).Value Then

                        ' spoc's result is read from its first field, and an empty result counts
                        ' as 0; the SUM query below instead returns one row whose value is DBNull
                        ' when nothing matches.
                        spoc(zaznamy(0).pindex, 41, zaznamy(0).prichod, Rodicka)
                        nlpv = If(Rodicka.EOF, 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(18).Value, 0)

                    Else

                        Rodicka = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & _
                        " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        nlpv = IIf(IsDBNull(Rodicka.Fields(0).Value), 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0")


                    End If
                    Rodicka.Close()
                    ' Skips the 43 assignment that shares this Case block; that label is only
                    ' reached by the jump from the walk-back above.
                    GoTo neprenes_dov
neprenes_do_zapis:
                    druh_nl = 43 : vp50 = rozdiel
                Case 42 : vp49 = rozdiel
                Case 43 : vp50 = rozdiel
                Case 44 : vp51 = rozdiel
                    ' Same year-to-date lookup as for 41, using flag field 79 and opening amounts
                    ' 20 or 21.
                    If nastrs.Fields(79).Value Then


                        spoc(zaznamy(0).pindex, 44, zaznamy(0).prichod, Rodicka)
                        rprideny = IIf(Rodicka.EOF, 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0)

                    Else
                        Rodicka = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & _
                          " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        rprideny = IIf(IsDBNull(Rodicka.Fields(0).Value), 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0)

                    End If
                    Rodicka.Close()
                Case 45 : vp52 = rozdiel
                Case 46

                    vp53 = rozdiel
                    ' Same lookup for 46, using flag field 81 and opening amounts 22 or 23.
                    If nastrs.Fields(81).Value Then

                        spoc(zaznamy(0).pindex, 46, zaznamy(0).prichod, Rodicka)
                        zpdpv = IIf(Rodicka.EOF, 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0)

                    Else
                        Rodicka = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & _
                          " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        zpdpv = IIf(IsDBNull(Rodicka.Fields(0).Value), 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0)

                    End If
                    Rodicka.Close()
                Case 47 : vp54 = rozdiel
            End Select
neprenes_dov:

            ' Both running sums are updated before the writes; vp_65 counts toward both, and VP18
            ' only toward spolu_slu.
            spolu_slu = spolu_slu + VP18 + vp_65
            spolu_pra = spolu_pra + vp_65


            ' Writes the charge, and for the capped kinds may split the gap between the base code
            ' and its overflow code.
            Select Case druh_nl  ' first time pay lp
                Case 41
                    ' With the field 77 flag set, the whole gap goes to a single code: if the
                    ' year-to-date total has already reached the field 76 limit, it goes to 42
                    ' instead of 41.
                    If nastrs.Fields(77).Value Then

                        If nlpv >= nastrs.Fields(76).Value Then
                            druh_nl = 42 : vp48 = 0 : vp49 = rozdiel
                        End If
                        zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)

                    Else

                        ' Otherwise only the part over the limit moves to 42. E.g. limit 480,
                        ' total 450, gap 60: since 510 exceeds 480, 30 goes to 42 and 30 stays on
                        ' 41, while a total of 400 keeps all 60 on 41. The clamps keep the
                        ' overflow between 0 and the gap.
                        suma_a = rozdiel
                        If nlpv + suma_a <= nastrs.Fields(76).Value Then
                            suma_a = 0
                        Else
                            suma_a = suma_a + nlpv - nastrs.Fields(76).Value
                        End If
                        If suma_a < 0 Then suma_a = 0
                        If suma_a > rozdiel Then suma_a = rozdiel
                        vp48 = rozdiel - suma_a
                        ' Each part is written only when it is non-zero; the amount travels in
                        ' vp48 or vp49, because no amount argument is passed.
                        If vp48 > 0 Then zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)

                        vp48 = 0
                        vp49 = suma_a
                        If vp49 > 0 Then
                            druh_nl = 42
                            zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                        End If
                        vp49 = 0
                        ' Switching to 6 makes the clearing select below reset VP13; vp48 and vp49
                        ' are already reset here.
                        druh_nl = 6
                        VP13 = 0         'prikazuje zapocitat pred zapisom do db

                    End If
                Case 44

                    If nastrs.Fields(79).Value Then

                        If rprideny >= nastrs.Fields(78).Value Then
                            druh_nl = 45 : vp51 = 0 : vp52 = rozdiel
                        End If
                        zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                    Else

                        ' Same split between 44 and 45 at the field 78 limit.
                        suma_a = rozdiel
                        If rprideny + suma_a <= nastrs.Fields(78).Value Then
                            suma_a = 0
                        Else
                            suma_a = suma_a + rprideny - nastrs.Fields(78).Value
                        End If
                        If suma_a < 0 Then suma_a = 0
                        If suma_a > rozdiel Then suma_a = rozdiel
                        vp51 = rozdiel - suma_a
                        If vp51 > 0 Then zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)

                        vp51 = 0
                        vp52 = suma_a
                        If vp52 > 0 Then
                            druh_nl = 45
                            zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                        End If
                        vp52 = 0
                    End If

                Case 46


                    If nastrs.Fields(81).Value Then

                        If zpdpv >= nastrs.Fields(80).Value Then
                            druh_nl = 47 : vp53 = 0 : vp54 = rozdiel
                        End If
                        zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                    Else

                        suma_a = rozdiel
                        ' Same split between 46 and 47 at the field 80 limit; a DBNull limit
                        ' counts as 0, so a positive gap with a non-negative total goes entirely
                        ' to 47.
                        If zpdpv + suma_a <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                            suma_a = 0
                        Else
                            suma_a = suma_a + zpdpv - IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)
                        End If
                        If suma_a < 0 Then suma_a = 0
                        If suma_a > rozdiel Then suma_a = rozdiel
                        vp53 = rozdiel - suma_a
                        If vp53 > 0 Then zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                        vp53 = 0
                        vp54 = suma_a
                        If vp54 > 0 Then
                            druh_nl = 47
                            zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                        End If
                        vp54 = 0
                    End If

                Case 5
                    ' Code 5 adds the gap to dovolenka_sucet and rounds that sum up to the next
                    ' multiple of field 110. The missing part is added to VP12 and kept in
                    ' doplnit_dovolenku, to be paid off by later gaps. E.g. unit 240 and sum 300:
                    ' Fix(1.25) = 1, so 2 × 240 − 300 = 180. An exact multiple, or a unit of 0 or
                    ' DBNull, owes nothing.
                    dovolenka_sucet = dovolenka_sucet + rozdiel
                    If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
                        If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                            doplnit_dovolenku = ((Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * _
                            nastrs.Fields(110).Value) - dovolenka_sucet
                        Else
                            doplnit_dovolenku = 0
                        End If
                    Else
                        doplnit_dovolenku = 0
                    End If
                    VP12 = VP12 + doplnit_dovolenku
                    pridat_k_dovolenke = 0
                    zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                Case 33
                    ' Code 33 writes nothing and instead flags the stamp's day for recalculation.
                    prepocitaj_den = True : prepocitaj_den_ = Peciatky.Fields("date").Value
                Case Else
                    zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                    ' VP32 is set only after a code 10 write and is not cleared in this sub.
                    If druh_nl = 10 Then VP32 = 1

            End Select


            ' Clears the variable that matches the final druh_nl so the amount does not carry into
            ' the next call; 15 to 31, 35 to 40 and 49 to 57 own no variable here.
            Select Case druh_nl  'second time zero lps
                Case 3 : VP10 = 0
                Case 4 : VP11 = 0
                Case 5 : VP12 = 0
                Case 6 : VP13 = 0
                Case 7 : VP14 = 0
                Case 8 : VP15 = 0
                Case 9 : VP16 = 0
                Case 10 : VP17 = 0
                Case 11 : VP18 = 0
                Case 12 : VP19 = 0
                Case 13 : VP20 = 0
                Case 14 : VP21 = 0
                Case 32 : VP39 = 0
                Case 33 : VP40 = 0
                Case 34 : VP41 = 0
                Case 41 : vp48 = 0
                Case 42 : vp49 = 0
                Case 43 : vp50 = 0
                Case 44 : vp51 = 0
                Case 45 : vp52 = 0
                Case 46 : vp53 = 0
                Case 47 : vp54 = 0
                Case 48 : vp54 = 0
                Case 58 : vp_65 = 0
                Case 15 To 31, 35 To 40, 49 To 57

            End Select

        Else
            ' Lower field 3 values get the same leave-debt payoff, keyed on field 5, with code 5
            ' exempt.
            If druh_p <> 5 Then

                If rozdiel >= doplnit_dovolenku And rozdiel > 0 Then

                    rozdiel = rozdiel - doplnit_dovolenku
                    doplnit_dovolenku = 0

                Else

                    doplnit_dovolenku = doplnit_dovolenku - rozdiel
                    rozdiel = 0

                End If

            End If

            ' typ_od is read from field 57 in this branch.
            If Not Peciatky.EOF Then typ_od = IIf(IsDBNull(Peciatky.Fields(57).Value), 0, Peciatky.Fields(57).Value)

            ' Here a zero gap always ends the call, whatever the codes are.
            If rozdiel = 0 Then
                Peciatky.Close()
                Exit Sub
            End If

            ' druh_nl stays 0 when the field 24 setting is not 0, 1 or 2, and in that case nothing
            ' is written.
            druh_nl = 0
            ' Translates the field 5 code into the code to write and puts the gap in that code's
            ' variable, e.g. 3 becomes 41, 13 becomes 44 and 15 becomes 46, each with the same
            ' year-to-date lookup as in the other branch.
            Select Case druh_p
                Case 27 : druh_nl = 58 : vp_65 = rozdiel
                Case 5 : druh_nl = 8 : VP15 = rozdiel
                Case 7 : druh_nl = 5 : VP12 = rozdiel
                Case 9 : druh_nl = 11 : VP18 = rozdiel
                Case 13
                    druh_nl = 44 : vp51 = rozdiel
                    If nastrs.Fields(79).Value Then

                        spoc(zaznamy(0).pindex, 44, zaznamy(0).prichod, Rodicka)
                        rprideny = IIf(Rodicka.EOF, 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0)

                    Else
                        Rodicka = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & _
                          " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        rprideny = IIf(IsDBNull(Rodicka.Fields(0).Value), 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0)

                    End If
                    Rodicka.Close()
                Case 15
                    druh_nl = 46 : vp53 = rozdiel
                    If nastrs.Fields(81).Value Then

                        spoc(zaznamy(0).pindex, 46, zaznamy(0).prichod, Rodicka)
                        zpdpv = IIf(Rodicka.EOF, 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0)

                    Else
                        Rodicka = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & _
                          " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        zpdpv = IIf(IsDBNull(Rodicka.Fields(0).Value), 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0)

                    End If
                    Rodicka.Close()
                Case 3
                    druh_nl = 41 : vp48 = rozdiel
                    If nastrs.Fields(77).Value Then

                        spoc(zaznamy(0).pindex, 41, zaznamy(0).prichod, Rodicka)
                        nlpv = IIf(Rodicka.EOF, 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(18).Value, 0)

                    Else
                        Rodicka = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & _
                          " and datevalue(date)<=datevalue(' " & DateValue(CStr(zaznamy(0).prichod)) & "')")
                        nlpv = IIf(IsDBNull(Rodicka.Fields(0).Value), 0, Rodicka.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, 0)

                    End If
                    Rodicka.Close()
                Case 17 : vp50 = rozdiel : druh_nl = 43
                Case 19 : VP20 = rozdiel : druh_nl = 13
                Case 21 : VP16 = rozdiel : druh_nl = 9
                ' 23 and 25 keep their own code and only trigger the day recalculation below.
                Case 23, 25 : druh_nl = druh_p
                Case Else
                    ' Any other code is charged by the field 24 setting: 0 gives 9, 1 gives 10, 2
                    ' gives 8.
                    If nastrs.Fields(24).Value = 0 Then
                        VP16 = rozdiel : druh_nl = 9
                    End If
                    If nastrs.Fields(24).Value = 1 Then
                        VP17 = rozdiel : druh_nl = 10
                    End If
                    If nastrs.Fields(24).Value = 2 Then
                        VP15 = rozdiel : druh_nl = 8
                    End If
            End Select

            spolu_slu = spolu_slu + VP18 + vp_65
            spolu_pra = spolu_pra + vp_65

            If druh_nl <> 0 Then
                ' Same writing rules as the first-time select in the other branch.
                Select Case druh_nl  ' first time pay lp
                    Case 41
                        If nastrs.Fields(77).Value Then

                            If nlpv >= nastrs.Fields(76).Value Then
                                druh_nl = 42 : vp48 = 0 : vp49 = rozdiel
                            End If
                            zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)

                        Else

                            suma_a = rozdiel
                            If nlpv + suma_a <= nastrs.Fields(76).Value Then
                                suma_a = 0
                            Else
                                suma_a = suma_a + nlpv - nastrs.Fields(76).Value
                            End If
                            If suma_a < 0 Then suma_a = 0
                            If suma_a > rozdiel Then suma_a = rozdiel
                            vp48 = rozdiel - suma_a
                            If vp48 > 0 Then zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)

                            vp48 = 0
                            vp49 = suma_a
                            If vp49 > 0 Then
                                druh_nl = 42
                                zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                            End If
                            vp49 = 0
                            ' VP13 keeps the gap here, as do vp52 and vp54 in the next two cases;
                            ' the field 5 select at the end clears them for codes 3, 13 and 15.
                            druh_nl = 6
                            VP13 = rozdiel

                        End If
                    Case 44

                        If nastrs.Fields(79).Value Then

                            If rprideny >= nastrs.Fields(78).Value Then
                                druh_nl = 45 : vp51 = 0 : vp52 = rozdiel
                            End If
                            zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                        Else

                            suma_a = rozdiel
                            If rprideny + suma_a <= nastrs.Fields(78).Value Then
                                suma_a = 0
                            Else
                                suma_a = suma_a + rprideny - nastrs.Fields(78).Value
                            End If
                            If suma_a < 0 Then suma_a = 0
                            If suma_a > rozdiel Then suma_a = rozdiel
                            vp51 = rozdiel - suma_a
                            If vp51 > 0 Then zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)

                            vp51 = 0
                            vp52 = suma_a
                            If vp52 > 0 Then
                                druh_nl = 45
                                zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                            End If
                            vp52 = rozdiel
                        End If

                    Case 46

                        If nastrs.Fields(81).Value Then

                            If zpdpv >= nastrs.Fields(80).Value Then
                                druh_nl = 47 : vp53 = 0 : vp54 = rozdiel
                            End If
                            zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                        Else

                            suma_a = rozdiel
                            If zpdpv + suma_a <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                                suma_a = 0
                            Else
                                suma_a = suma_a + zpdpv - IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)
                            End If
                            If suma_a < 0 Then suma_a = 0
                            If suma_a > rozdiel Then suma_a = rozdiel
                            vp53 = rozdiel - suma_a
                            If vp53 > 0 Then zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                            vp53 = 0
                            vp54 = suma_a
                            If vp54 > 0 Then
                                druh_nl = 47
                                zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                            End If
                            vp54 = rozdiel
                        End If

                    Case 5
                        dovolenka_sucet = dovolenka_sucet + rozdiel
                        If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
                            If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                                doplnit_dovolenku = ((Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * _
                                nastrs.Fields(110).Value) - dovolenka_sucet
                            Else
                                doplnit_dovolenku = 0
                            End If
                        Else
                            doplnit_dovolenku = 0
                        End If
                        VP12 = VP12 + doplnit_dovolenku
                        pridat_k_dovolenke = 0
                        zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                    Case 23
                        ' 23 and 25 write nothing and only flag the stamp's day for recalculation.
                        prepocitaj_den = True : prepocitaj_den_ = Peciatky.Fields("date").Value
                    Case 25
                        prepocitaj_den = True : prepocitaj_den_ = Peciatky.Fields("date").Value
                    Case Else
                        zapis_do_databazy(cas_v_2, zaznamy(0).prichod, 3, zaznamy(idx_z).typ_odchodu, typ_od, druh_nl, oindex, Nothing)
                        If druh_nl = 10 Then VP32 = 1

                End Select
            End If

            ' Cleanup is keyed on field 5 rather than druh_nl, because the split may have changed
            ' druh_nl to 42, 45, 47 or 6; each case clears the variables its path could have set.
            Select Case druh_p
                Case 27 : druh_nl = 58 : vp_65 = 0
                Case 3 : druh_nl = 14 : VP21 = 0 : vp48 = 0 : vp49 = 0 : VP13 = 0
                Case 5 : druh_nl = 8 : VP15 = 0
                Case 7 : druh_nl = 5 : VP12 = 0
                Case 9 : druh_nl = 11 : VP18 = 0
                Case 13 : vp51 = 0 : vp52 = 0
                Case 15 : vp52 = 0 : vp53 = 0 : vp54 = 0
                Case 17 : vp50 = 0
                Case 19 : VP20 = 0
                Case 21 : VP16 = 0
                Case Else
                    If nastrs.Fields(24).Value = 0 Then
                        VP16 = 0 : druh_nl = 9
                    End If
                    If nastrs.Fields(24).Value = 1 Then
                        VP17 = 0 : druh_nl = 10
                    End If
                    If nastrs.Fields(24).Value = 2 Then
                        VP15 = 0 : druh_nl = 8
                    End If
            End Select

        End If

        ' Closed on this path; each early exit above closes it before leaving.
        Peciatky.Close()


    End Sub

End Module
