' Books the working-time gap that vypocitaj_medzeru returns for the day's first record as an
' absence, and picks the absence code from the employee's latest stamp on an earlier day.
' neskory_prichod first draws pending deductions and vacation top-ups from the gap; these live in
' module_denny_prac_cas_nova. It then turns the earlier stamp's absence code, or its shift, into a
' presun code, loads the gap into the matching VP variable and writes rows through
' zapis_do_databazy. For codes 41, 44 and 46, which have a yearly limit, it sums this year's usage
' and may move the gap, or the part above the limit, to the overflow codes 42, 45 or 47. The VP
' variables and running totals are shared module state, so after writing the routine clears the VP
' variables it loaded, which keeps them out of later writes.
Partial Module mod_ppt
    ''' <summary>
    ''' nastrs is the settings row. It is read at field 63 for the gap, 76/78/80 for the yearly
    ''' limits of codes 41/44/46, and 77/79/81 to choose between spoc and a direct SQL sum. Field
    ''' 110 gives the vacation rounding unit, and fields 8 plus a shift number give the time of day
    ''' that starts rows in the shift branch.
    ''' </summary>
    Private Sub neskory_prichod(ByRef nastrs As DAO.Recordset)
        ' Amount of the gap still to book. Pending deductions and vacation top-ups are subtracted
        ' from it before any row is written, and the routine returns as soon as it reaches 0.
        Dim zostavajuca_pracovna_doba As Single

        ' Passed unchanged to every write. It is read from field 58 of the earlier stamp in the
        ' absence-code branch and from field 57 in the shift branch, with Null read as 0.
        Dim noc_s As Short = 0
        ' This year's usage of code 46 plus the carry-over from personsrsw, compared against the
        ' limit in nastrs field 80.
        Dim dopl_sobota As Integer = 0

        ' This year's usage of code 44 plus the carry-over from personsrsw, compared against the
        ' limit in nastrs field 78.
        Dim pretekac_riadkov As Integer = 0

        ' Start time of the rows written in the absence-code branch: one minute before the first
        ' record's arrival.
        Dim naposledy_prichod As Date

        Dim peciatky As DAO.Recordset

        ' Declared as Object, so the overflow arithmetic on it is late-bound. It holds the part of
        ' the gap that lies above a yearly limit.
        Dim kolko_chce As Object
        ' Absence code that is finally booked. Each case may rewrite it before the cleanup Select
        ' reads it to decide which VP variable to clear.
        Dim presun As Byte
        ' Shift and departure type taken from the latest earlier stamp (fields 5 and 3). When no
        ' such stamp exists they are set to 10 and 1.
        Dim smena As Byte
        Dim typ_odchod As Byte

        ' This year's usage of code 41 plus the carry-over from personsrsw, compared against the
        ' limit in nastrs field 76.
        Dim pom_p As Integer = 0
        ' Nothing in this routine changes e, so every write passes the first record's typ_odchodu.
        Dim e As Integer = 0
        Dim rssch As DAO.Recordset = Nothing

        ' The module-level je_sviatok is saved here and restored after vypocitaj_medzeru. The
        ' holiday exit therefore depends on the value set before the call, whatever the call
        ' leaves in it.
        Dim nocosl As Boolean
        Dim cis_mes As Byte

        nocosl = je_sviatok

        naposledy_prichod = DateAdd(DateInterval.Minute, -1, module_denny_prac_cas_nova.zaznamy(0).prichod)
        ' The gap is measured from the date of the first arrival, the arrival itself, and that
        ' date joined with the time in nastrs field 63, under the first record's shift.
        zostavajuca_pracovna_doba = vypocitaj_medzeru(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod), _
                                module_denny_prac_cas_nova.zaznamy(0).prichod, DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(63).Value, _
                                module_denny_prac_cas_nova.zaznamy(0).smena, nastrs)
        je_sviatok = nocosl
        ' On a holiday, or when there is no gap, nothing is booked and the stamp table is never
        ' opened.
        If je_sviatok Then Exit Sub
        If zostavajuca_pracovna_doba = 0 Then Exit Sub

        ' Earlier-day stamps of the same person, excluding shift 4, sorted by Time1 so that
        ' MoveLast lands on the most recent one.
        peciatky = datadb.OpenRecordset("SELECT * FROM Peciatky where smena<>4 and pindex= " & _
            module_denny_prac_cas_nova.zaznamy(0).pindex & " and datevalue(time1) <datevalue('" & DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & "') ORDER BY Time1")
        ' With no earlier stamp, typ_odchod 1 sends control to the shift branch. Shift 10 matches
        ' no case there, so presun stays 0 and nothing is written, but the vacation top-up is
        ' still drawn down. kolko_odcitat is left untouched.
        If peciatky.EOF Then
            typ_odchod = 1
            smena = 10
        Else
            peciatky.MoveLast()
            ' Pending deduction is taken from the gap first. Gap 60 with 45 pending leaves a gap
            ' of 15 and clears the deduction. Gap 30 with 45 pending leaves 15 pending and a gap
            ' of 0, so the routine returns.
            If zostavajuca_pracovna_doba >= module_denny_prac_cas_nova.kolko_odcitat Then
                zostavajuca_pracovna_doba -= module_denny_prac_cas_nova.kolko_odcitat
                module_denny_prac_cas_nova.kolko_odcitat = 0
            Else
                module_denny_prac_cas_nova.kolko_odcitat -= zostavajuca_pracovna_doba
                zostavajuca_pracovna_doba = 0
            End If
            If zostavajuca_pracovna_doba = 0 Then peciatky.Close() : Exit Sub
            ' Field 3 is the departure type and field 5 the shift. Field 4, read below, is the
            ' absence code.
            typ_odchod = peciatky.Fields(3).Value
            smena = peciatky.Fields(5).Value
        End If

        ' A departure type of 3 or more books the gap under the earlier stamp's own absence code.
        ' A lower type lets the stamp's shift choose the code in the Else branch.
        If typ_odchod >= 3 Then

            ' The stamp's code is the starting point; the 6/34/48 handling below may replace it
            ' with 41 or 43.
            presun = peciatky.Fields(4).Value
            noc_s = IIf(IsDBNull(peciatky.Fields(58).Value), 0, peciatky.Fields(58).Value)

            ' Vacation (code 5) is exempt. For every other code, the pending leave top-up is
            ' consumed first, the same way as the deductions above. As in the shift branch, a gap
            ' that is used up completely returns without booking.
            If peciatky.Fields(4).Value <> 5 Then
                ' Gap 50 with a top-up of 20 leaves a gap of 30. Gap 50 with a top-up of 70 leaves
                ' a top-up of 20 and a gap of 0.
                If zostavajuca_pracovna_doba >= module_denny_prac_cas_nova.doplnit_dovolenku And zostavajuca_pracovna_doba > 0 Then
                    zostavajuca_pracovna_doba -= module_denny_prac_cas_nova.doplnit_dovolenku
                    module_denny_prac_cas_nova.doplnit_dovolenku = 0
                Else
                    module_denny_prac_cas_nova.doplnit_dovolenku = module_denny_prac_cas_nova.doplnit_dovolenku - zostavajuca_pracovna_doba
                    zostavajuca_pracovna_doba = 0
                End If
            End If
            If zostavajuca_pracovna_doba = 0 Then peciatky.Close() : Exit Sub
            ' Each listed code puts the whole remaining gap into its own VP variable. A code with
            ' no case here still reaches the write below with its presun value, but this Select
            ' loads no VP variable for it.
            Select Case peciatky.Fields(4).Value
                Case 3
                    VP10 = zostavajuca_pracovna_doba
                Case 4
                    VP11 = zostavajuca_pracovna_doba
                Case 5
                    VP12 = zostavajuca_pracovna_doba
                Case 7
                    VP14 = zostavajuca_pracovna_doba
                Case 8
                    VP15 = zostavajuca_pracovna_doba
                Case 9
                    VP16 = zostavajuca_pracovna_doba
                Case 10
                    VP17 = zostavajuca_pracovna_doba
                Case 11
                    VP18 = zostavajuca_pracovna_doba
                Case 12
                    VP19 = zostavajuca_pracovna_doba
                Case 13
                    VP20 = zostavajuca_pracovna_doba
                Case 14
                    VP21 = zostavajuca_pracovna_doba
                Case 32
                    VP39 = zostavajuca_pracovna_doba
                Case 33
                    VP40 = zostavajuca_pracovna_doba
                Case 58
                    vp_65 = zostavajuca_pracovna_doba
                ' Codes 6, 34 and 48 (not 41) walk back through the run of stamps with those
                ' codes. Field 4 is the code and field 5 the shift.
                Case 34, 41, 6, 48
                    If peciatky.Fields(4).Value = 6 Or peciatky.Fields(4).Value = 34 Or peciatky.Fields(4).Value = 48 Then
                        ' Position of the latest stamp, restored on both exits of the walk-back.
                        Dim index As Short = peciatky.AbsolutePosition
                        ' The loop starts on a stamp that is itself in the run, so it moves back
                        ' at least once. It stops on the first stamp outside the run, or at BOF
                        ' when the run reaches the oldest stamp.
                        While peciatky.BOF = False
                            If peciatky.Fields(4).Value <> 6 And peciatky.Fields(4).Value <> 34 And peciatky.Fields(4).Value <> 48 Then
                                Exit While
                            End If

                            peciatky.MovePrevious()
                        End While

                        If peciatky.BOF = False Then
                            ' And binds tighter than Or, so this reads as (code of 3 or less and
                            ' shift 17) or code 43. A predecessor matching it continues the gap as
                            ' code 43 instead of 41.
                            If (peciatky.Fields(4).Value <= 3 And peciatky.Fields(5).Value = 17 Or peciatky.Fields(4).Value = 43) Then
                                peciatky.AbsolutePosition = index
                                GoTo r_43_nadstavka
                            End If
                        End If
                        peciatky.AbsolutePosition = index
                    End If
                    ' Code 41 itself, and any 6/34/48 run without that predecessor, is booked as
                    ' 41 in vp48.
                    presun = 41

                    vp48 = zostavajuca_pracovna_doba

                    ' Field 77 chooses how the year's 41 usage is found. spoc fills rssch, and its
                    ' first field is used, or 0 when it is empty. personsrsw field 18 is added
                    ' when the arrival year equals personsrsw field 17.
                    If nastrs.Fields(77).Value Then
                        module_denny_prac_cas_nova.spoc(module_denny_prac_cas_nova.zaznamy(0).pindex, 41, module_denny_prac_cas_nova.zaznamy(0).prichod, rssch)
                        pom_p = (IIf(rssch.EOF, 0, rssch.Fields(0).Value)) _
                          + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(18).Value, 0))
                    Else
                        ' The direct sum covers code-41 rows of the arrival year up to and
                        ' including the arrival date, with a Null sum read as 0. Example: sum 300,
                        ' matching year, field 19 = 60 gives pom_p = 360.
                        rssch = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(module_denny_prac_cas_nova.zaznamy(0).prichod) & " and  pindex=" & module_denny_prac_cas_nova.zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & "')")
                        pom_p = (IIf(IsDBNull(rssch.Fields(0).Value), 0, rssch.Fields(0).Value)) _
                          + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(19).Value, "0"))
                    End If
                    rssch.Close()

                    ' Jumps over the 43 assignments below, which the walk-back reaches only
                    ' through its GoTo.
                    GoTo chod_do_prace_do
r_43_nadstavka:
                    presun = 43
                    vp50 = zostavajuca_pracovna_doba
                Case 42
                    vp49 = zostavajuca_pracovna_doba
                Case 43
                    vp50 = zostavajuca_pracovna_doba
                Case 44
                    vp51 = zostavajuca_pracovna_doba
                    ' Same year-to-date scheme for code 44: switch field 79, carry-over fields
                    ' 20/21, summed column rppv.
                    If nastrs.Fields(79).Value Then
                        module_denny_prac_cas_nova.spoc(module_denny_prac_cas_nova.zaznamy(0).pindex, 44, module_denny_prac_cas_nova.zaznamy(0).prichod, rssch)

                        pretekac_riadkov = (IIf(rssch.EOF, 0, rssch.Fields(0).Value)) _
                            + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(20).Value, 0))
                    Else
                        rssch = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(module_denny_prac_cas_nova.zaznamy(0).prichod) & " and  pindex=" & module_denny_prac_cas_nova.zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & "')")
                        pretekac_riadkov = (IIf(IsDBNull(rssch.Fields(0).Value), 0, rssch.Fields(0).Value)) _
                           + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(21).Value, 0))
                    End If

                    rssch.Close()
                Case 45
                    vp52 = zostavajuca_pracovna_doba
                Case 46
                    vp53 = zostavajuca_pracovna_doba

                    ' Same year-to-date scheme for code 46: switch field 81, carry-over fields
                    ' 22/23, summed column zpdpv.
                    If nastrs.Fields(81).Value Then
                        module_denny_prac_cas_nova.spoc(module_denny_prac_cas_nova.zaznamy(0).pindex, 46, module_denny_prac_cas_nova.zaznamy(0).prichod, rssch)

                        dopl_sobota = (IIf(rssch.EOF, 0, rssch.Fields(0).Value)) _
                            + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(22).Value, 0))
                    Else
                        rssch = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(module_denny_prac_cas_nova.zaznamy(0).prichod) & " and  pindex=" & module_denny_prac_cas_nova.zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & "')")
                        dopl_sobota = (IIf(IsDBNull(rssch.Fields(0).Value), 0, rssch.Fields(0).Value)) _
                           + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(23).Value, 0))
                    End If

                    rssch.Close()
                Case 47
                    vp54 = zostavajuca_pracovna_doba

            End Select
' Reached both at the end of the code Select and through the GoTo from the code-41 path.
chod_do_prace_do:
            ' VP18 and vp_65 are added to the module totals spolu_slu and spolu_pra. The gap is in
            ' VP18 only when code 11 was loaded, and in vp_65 only when code 58 was loaded.
            spolu_slu += VP18
            spolu_pra += vp_65
            ' Holiday path: vynuluj runs, the gap is written once under code 4 through VP11, and
            ' presun is put back afterwards so the cleanup below clears the original code's
            ' variable.
            If je_sviatok Then
                vynuluj()
                cis_mes = presun
                presun = 4
                VP11 = zostavajuca_pracovna_doba

                zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, _
                 noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                VP11 = Nothing
                presun = cis_mes
            ElseIf presun <> 0 Then
                Select Case presun
                    Case 41
                        ' In spoc mode there is no split: the whole gap moves to 42 only when
                        ' usage has already reached the limit. Otherwise the whole gap is written
                        ' as 41, even if that takes usage past the limit.
                        If nastrs.Fields(77).Value Then
                            If pom_p >= nastrs.Fields(76).Value Then
                                presun = 42
                                vp48 = Nothing

                                vp49 = zostavajuca_pracovna_doba
                            End If

                            zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                        Else
                            ' In SQL mode the gap is split at the limit. Usage 400, limit 480 and
                            ' gap 120 give 520 - 480 = 40 over the limit, so 80 is written as 41
                            ' and 40 as 42.
                            kolko_chce = zostavajuca_pracovna_doba
                            If pom_p + kolko_chce <= nastrs.Fields(76).Value Then
                                kolko_chce = 0
                            Else
                                kolko_chce = (kolko_chce + pom_p) - nastrs.Fields(76).Value
                            End If

                            ' Keeps the overflow between 0 and the gap, so neither part can turn
                            ' negative.
                            If kolko_chce < 0 Then kolko_chce = 0
                            If kolko_chce > zostavajuca_pracovna_doba Then kolko_chce = zostavajuca_pracovna_doba

                            ' Each part is written only when it is positive, each with its own
                            ' code and VP variable, and the variable is cleared right after its
                            ' write.
                            vp48 = zostavajuca_pracovna_doba - kolko_chce
                            If vp48 > 0 Then zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            vp48 = Nothing

                            vp49 = kolko_chce
                            If vp49 > 0 Then
                                presun = 42
                                zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            End If
                            vp49 = Nothing

                            ' With presun 6, the cleanup Select below clears VP13 again.
                            presun = 6
                            VP13 = zostavajuca_pracovna_doba
                        End If
                    Case 44
                        ' Code 44 follows the same all-or-nothing rule in spoc mode and the same
                        ' split in SQL mode, using limit field 78 and overflow code 45.
                        If nastrs.Fields(79).Value Then
                            If pretekac_riadkov >= nastrs.Fields(78).Value Then
                                presun = 45

                                vp51 = Nothing
                                vp52 = zostavajuca_pracovna_doba
                            End If

                            zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                        Else
                            kolko_chce = zostavajuca_pracovna_doba
                            If pretekac_riadkov + kolko_chce <= nastrs.Fields(78).Value Then
                                kolko_chce = 0
                            Else
                                kolko_chce = (kolko_chce + pretekac_riadkov) - nastrs.Fields(78).Value
                            End If

                            If kolko_chce < 0 Then kolko_chce = 0
                            If kolko_chce > zostavajuca_pracovna_doba Then kolko_chce = zostavajuca_pracovna_doba

                            vp51 = (zostavajuca_pracovna_doba - kolko_chce)
                            If vp51 > 0 Then zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            vp51 = Nothing
                            vp52 = kolko_chce
                            If vp52 > 0 Then
                                presun = 45

                                zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)

                            End If

                            vp52 = Nothing
                        End If
                    Case 46
                        ' Code 46 follows the same rules with limit field 80 and overflow code 47.
                        ' Only the SQL path treats a Null limit as 0.
                        If nastrs.Fields(81).Value Then
                            If dopl_sobota >= nastrs.Fields(80).Value Then
                                presun = 47

                                vp53 = Nothing
                                vp54 = zostavajuca_pracovna_doba
                            End If

                            zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                        Else
                            kolko_chce = zostavajuca_pracovna_doba
                            If dopl_sobota + kolko_chce <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                                kolko_chce = 0
                            Else
                                kolko_chce = (kolko_chce + dopl_sobota) - (IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value))
                            End If

                            If kolko_chce < 0 Then kolko_chce = 0
                            If kolko_chce > zostavajuca_pracovna_doba Then kolko_chce = zostavajuca_pracovna_doba

                            vp53 = (zostavajuca_pracovna_doba - kolko_chce)
                            If vp53 > 0 Then zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            vp53 = Nothing
                            vp54 = kolko_chce
                            If vp54 > 0 Then
                                presun = 47

                                zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            End If

                            vp54 = Nothing
                        End If
                    ' Vacation rounds the running vacation total up to a whole multiple of the
                    ' unit in nastrs field 110.
                    Case 5

                        dovolenka_sucet = dovolenka_sucet + zostavajuca_pracovna_doba
                        ' A Null or zero unit means no rounding, which also keeps the division
                        ' below from running with a zero divisor.
                        If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
                            If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then '---- casy o ktore moze chodit to zamestnanca skorej
                                ' Unit 240 and total 300 give 300/240 = 1.25, Fix 1, so (1+1)*240
                                ' - 300 = 180.
                                doplnit_dovolenku = (Fix((dovolenka_sucet / nastrs.Fields(110).Value)) + 1) * nastrs.Fields(110).Value - dovolenka_sucet
                            Else
                                doplnit_dovolenku = 0
                            End If
                        Else
                            doplnit_dovolenku = 0
                        End If


                        ' The booked vacation grows by that difference, so the row written below
                        ' carries the rounded-up amount.
                        VP12 = VP12 + doplnit_dovolenku

                        pridat_k_dovolenke = 0
                        zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)

                    ' Every other code is written as it stands. Code 10 also sets VP32 to 1 before
                    ' the cleanup.
                    Case Else
                        zapis_do_databazy(naposledy_prichod, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                        If presun = 10 Then VP32 = 1
                End Select 'presun
            End If 'je_sviatok
            ' Clears the VP variable that matches the final presun, so the amount just written
            ' does not carry into the next write that reads the shared VP variables.
            Select Case presun
                Case 3
                    VP10 = Nothing
                Case 4
                    VP11 = Nothing
                Case 5
                    VP12 = Nothing
                Case 6
                    VP13 = Nothing
                Case 7
                    VP14 = Nothing
                Case 8
                    VP15 = Nothing
                Case 9
                    VP16 = Nothing
                Case 10
                    VP17 = Nothing
                Case 11
                    VP18 = Nothing
                Case 12
                    VP19 = Nothing
                Case 13
                    VP20 = Nothing
                Case 14
                    VP21 = Nothing
                Case 32
                    VP39 = Nothing
                Case 33
                    VP40 = Nothing
                Case 34
                    VP41 = Nothing
                Case 41
                    vp48 = Nothing

                Case 42
                    vp49 = Nothing

                Case 43
                    vp50 = Nothing

                Case 44
                    vp51 = Nothing

                Case 45
                    vp52 = Nothing

                Case 46
                    vp53 = Nothing

                Case 47
                    vp54 = Nothing

                Case 48
                    vp54 = Nothing

                Case 58
                    vp_65 = Nothing
            End Select
            '------------------------------------------------------------------------------
        Else

            ' Shift branch. The top-up is drawn down the same way, but here shift 5 is exempt, not
            ' absence code 5.
            If smena <> 5 Then
                If zostavajuca_pracovna_doba >= module_denny_prac_cas_nova.doplnit_dovolenku And zostavajuca_pracovna_doba > 0 Then
                    zostavajuca_pracovna_doba -= module_denny_prac_cas_nova.doplnit_dovolenku
                    module_denny_prac_cas_nova.doplnit_dovolenku = 0
                Else
                    module_denny_prac_cas_nova.doplnit_dovolenku = module_denny_prac_cas_nova.doplnit_dovolenku - zostavajuca_pracovna_doba
                    zostavajuca_pracovna_doba = 0
                End If
            End If
            If zostavajuca_pracovna_doba = 0 Then peciatky.Close() : Exit Sub
            ' When there was no earlier stamp the recordset is at EOF, so noc_s stays 0.
            If peciatky.EOF = False Then
                noc_s = IIf(IsDBNull(peciatky.Fields(57).Value), 0, peciatky.Fields(57).Value)
            End If
            ' Shifts with no case below leave presun at 0, and then no row is written.
            presun = 0
            ' Maps the earlier shift to an absence code: 5→8, 7→5, 9→11, 13→44, 15→46, 3→41,
            ' 17→43, 19→13, 21→9, 27→58. Each case loads the gap into that code's VP variable.
            Select Case smena
                Case 5
                    presun = 8 '--- podvecerna smena
                    VP15 = zostavajuca_pracovna_doba
                Case 7
                    presun = 5 '--- dovolenka obyc
                    VP12 = zostavajuca_pracovna_doba
                Case 9
                    presun = 11 '--- siha na operaciu
                    VP18 = zostavajuca_pracovna_doba
                Case 13
                    ' Same year-to-date sum for code 44 as in the absence-code branch, with the
                    ' same fields and column.
                    presun = 44

                    vp51 = zostavajuca_pracovna_doba

                    If nastrs.Fields(79).Value Then
                        module_denny_prac_cas_nova.spoc(module_denny_prac_cas_nova.zaznamy(0).pindex, 44, module_denny_prac_cas_nova.zaznamy(0).prichod, rssch)
                        pretekac_riadkov = (IIf(rssch.EOF, 0, rssch.Fields(0).Value)) _
                             + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(20).Value, 0))
                    Else
                        rssch = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(module_denny_prac_cas_nova.zaznamy(0).prichod) & " and  pindex=" & module_denny_prac_cas_nova.zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & "')")
                        pretekac_riadkov = (IIf(IsDBNull(rssch.Fields(0).Value), 0, rssch.Fields(0).Value)) _
                           + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(21).Value, 0))
                    End If

                    rssch.Close()
                Case 15
                    ' Same year-to-date sum for code 46 as in the absence-code branch, with the
                    ' same fields and column.
                    presun = 46

                    vp53 = zostavajuca_pracovna_doba

                    If nastrs.Fields(81).Value Then
                        module_denny_prac_cas_nova.spoc(module_denny_prac_cas_nova.zaznamy(0).pindex, 46, module_denny_prac_cas_nova.zaznamy(0).prichod, rssch)
                        dopl_sobota = (IIf(rssch.EOF, 0, rssch.Fields(0).Value)) _
                             + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(22).Value, 0))
                    Else
                        rssch = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(module_denny_prac_cas_nova.zaznamy(0).prichod) & " and  pindex=" & module_denny_prac_cas_nova.zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & "')")
                        dopl_sobota = (IIf(IsDBNull(rssch.Fields(0).Value), 0, rssch.Fields(0).Value)) _
                           + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(23).Value, 0))
                    End If

                    rssch.Close()
                Case 3
                    ' Same year-to-date sum for code 41 as in the absence-code branch. A year
                    ' mismatch adds the string "0", which late binding converts to 0.
                    presun = 41

                    vp48 = zostavajuca_pracovna_doba

                    If nastrs.Fields(77).Value Then
                        module_denny_prac_cas_nova.spoc(module_denny_prac_cas_nova.zaznamy(0).pindex, 41, module_denny_prac_cas_nova.zaznamy(0).prichod, rssch)

                        pom_p = (IIf(rssch.EOF, 0, rssch.Fields(0).Value)) _
                             + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(18).Value, ("0")))
                    Else
                        rssch = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(module_denny_prac_cas_nova.zaznamy(0).prichod) & " and  pindex=" & module_denny_prac_cas_nova.zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & "')")
                        pom_p = (IIf(IsDBNull(rssch.Fields(0).Value), 0, rssch.Fields(0).Value)) _
                             + (IIf(Year(module_denny_prac_cas_nova.zaznamy(0).prichod) = module_denny_prac_cas_nova.personsrsw.Fields(17).Value, module_denny_prac_cas_nova.personsrsw.Fields(19).Value, ("0")))
                    End If
                    rssch.Close()
                Case 17
                    vp50 = zostavajuca_pracovna_doba
                    presun = 43
                Case 19
                    VP20 = zostavajuca_pracovna_doba
                    presun = 13
                Case 21
                    VP16 = zostavajuca_pracovna_doba
                    presun = 9
                Case 27
                    presun = 58

                    vp_65 = zostavajuca_pracovna_doba
            End Select 'smena
            spolu_slu += VP18
            spolu_pra += vp_65
            ' Holiday path of the shift branch. Unlike the other branch, its row starts at the
            ' arrival date joined with nastrs field 8 plus the first record's shift; shift 2, for
            ' example, reads field 10.
            If je_sviatok Then
                vynuluj()
                cis_mes = presun
                VP11 = zostavajuca_pracovna_doba
                presun = 4
                ' presun was just set to 4, so this test always passes.
                If presun <> 0 Then
                    zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, _
                         noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                End If
                VP11 = Nothing
                presun = cis_mes
            ElseIf presun <> 0 Then
                Select Case presun
                    Case 41
                        ' Same limit handling for code 41 as in the absence-code branch:
                        ' all-or-nothing in spoc mode, split at field 76 in SQL mode.
                        If nastrs.Fields(77).Value Then
                            If pom_p >= nastrs.Fields(76).Value Then
                                presun = 42
                                vp48 = Nothing

                                vp49 = zostavajuca_pracovna_doba
                            End If

                            zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                        Else
                            kolko_chce = zostavajuca_pracovna_doba
                            If pom_p + kolko_chce <= nastrs.Fields(76).Value Then
                                kolko_chce = 0
                            Else
                                kolko_chce = (kolko_chce + pom_p) - nastrs.Fields(76).Value
                            End If

                            If kolko_chce < 0 Then kolko_chce = 0
                            If kolko_chce > zostavajuca_pracovna_doba Then kolko_chce = zostavajuca_pracovna_doba

                            vp48 = zostavajuca_pracovna_doba - kolko_chce
                            If vp48 > 0 Then zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            vp48 = Nothing

                            vp49 = kolko_chce
                            If vp49 > 0 Then
                                presun = 42
                                zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            End If
                            vp49 = Nothing

                            presun = 6
                            VP13 = zostavajuca_pracovna_doba
                        End If
                    Case 44
                        If nastrs.Fields(79).Value Then
                            If pretekac_riadkov >= nastrs.Fields(78).Value Then
                                presun = 45

                                vp51 = Nothing
                                vp52 = zostavajuca_pracovna_doba
                            End If

                            zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                        Else
                            kolko_chce = zostavajuca_pracovna_doba
                            If pretekac_riadkov + kolko_chce <= nastrs.Fields(78).Value Then
                                kolko_chce = 0
                            Else
                                kolko_chce = (kolko_chce + pretekac_riadkov) - nastrs.Fields(78).Value
                            End If

                            If kolko_chce < 0 Then kolko_chce = 0
                            If kolko_chce > zostavajuca_pracovna_doba Then kolko_chce = zostavajuca_pracovna_doba

                            vp51 = (zostavajuca_pracovna_doba - kolko_chce)
                            If vp51 > 0 Then zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            vp51 = Nothing
                            vp52 = kolko_chce
                            If vp52 > 0 Then
                                presun = 45

                                zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)

                            End If

                            ' vp52 is left holding the gap here. The shift-13 case of the cleanup
                            ' below clears it, because presun 44 comes only from shift 13 in this
                            ' branch.
                            vp52 = zostavajuca_pracovna_doba
                        End If
                    Case 46
                        If nastrs.Fields(81).Value Then
                            If dopl_sobota >= nastrs.Fields(80).Value Then
                                presun = 47

                                vp53 = Nothing
                                vp54 = zostavajuca_pracovna_doba
                            End If

                            zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                        Else
                            kolko_chce = zostavajuca_pracovna_doba
                            If dopl_sobota + kolko_chce <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value) Then
                                kolko_chce = 0
                            Else
                                kolko_chce = (kolko_chce + dopl_sobota) - (IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value))
                            End If

                            If kolko_chce < 0 Then kolko_chce = 0
                            If kolko_chce > zostavajuca_pracovna_doba Then kolko_chce = zostavajuca_pracovna_doba

                            vp53 = (zostavajuca_pracovna_doba - kolko_chce)
                            If vp53 > 0 Then zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            vp53 = Nothing
                            vp54 = kolko_chce
                            If vp54 > 0 Then
                                presun = 47

                                zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                            End If

                            ' vp54 is likewise left holding the gap, and the shift-15 case of the
                            ' cleanup clears it.
                            vp54 = zostavajuca_pracovna_doba
                        End If
                    Case 5

                        dovolenka_sucet = dovolenka_sucet + zostavajuca_pracovna_doba
                        If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
                            If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then '---- casy o ktore moze chodit to zamestnanca skorej
                                doplnit_dovolenku = (Fix((dovolenka_sucet / nastrs.Fields(110).Value)) + 1) * nastrs.Fields(110).Value - dovolenka_sucet
                            Else
                                doplnit_dovolenku = 0
                            End If
                        Else
                            doplnit_dovolenku = 0
                        End If


                        VP12 = VP12 + doplnit_dovolenku

                        pridat_k_dovolenke = 0
                        zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)

                    Case Else
                        zapis_do_databazy(DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod) & " " & nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value, module_denny_prac_cas_nova.zaznamy(0).prichod, 3, module_denny_prac_cas_nova.zaznamy(e).typ_odchodu, noc_s, presun, module_denny_prac_cas_nova.oindex, nastrs, Nothing)
                        If presun = 10 Then VP32 = 1
                End Select 'presu
            End If 'je sviatok
            ' Cleanup is keyed on the shift, because presun may since have become 42, 45, 47 or 6.
            ' Each shift clears both its base and its overflow variable, and shift 3 also clears
            ' VP21 and the VP13 set by the split.
            Select Case smena
                Case 3
                    presun = 14
                    VP21 = Nothing
                    vp48 = Nothing
                    vp49 = Nothing
                    VP13 = Nothing
                Case 5
                    presun = 8
                    VP15 = Nothing
                Case 7
                    presun = 5
                    VP12 = Nothing
                Case 9
                    presun = 11
                    VP18 = Nothing
                Case 13
                    vp51 = Nothing
                    vp52 = Nothing
                Case 15
                    vp53 = Nothing
                    vp54 = Nothing
                Case 17
                    vp50 = Nothing
                Case 19
                    VP20 = Nothing
                Case 21
                    VP16 = Nothing
                Case 27
                    presun = 58
                    vp_65 = Nothing
            End Select
        End If
        ' Closes the stamp recordset on the normal exit; each early return after it was opened
        ' closes it too.
        peciatky.Close()

    End Sub
End Module
