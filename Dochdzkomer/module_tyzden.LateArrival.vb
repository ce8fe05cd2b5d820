' Books the gap between the first pending record's arrival (zaznamy(0).prichod) and that weekday's
' scheduled time as an extra entry, in the category of the person's latest stamp from an earlier
' day. The gap comes from vypocitaj_medzeru and is first netted against the shared counters
' kolko_odcitat and doplnit_dovolenku. The remainder goes into one module-level VP/vp field picked
' by a category code (oindex), and zapis_do_databazy writes it starting one minute before the
' arrival. After the write the field is zeroed so later writes do not pick it up again. For codes
' 41, 44 and 46 a year-to-date total is compared with a limit from nastrs, and any overflow is
' written under the next code (42, 45, 47).
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Module module_tyzden
	''' <summary>
	''' nastrs is read only by field position: 90+weekday gives the scheduled time, 24 the default
	''' code, 76/78/80 the yearly limits, 77/79/81 how the year total is fetched, and 110 the
	''' rounding unit for code 5.
	''' </summary>
	Private Sub neskory_prichod(ByRef nastrs As DAO.Recordset)
		Dim nrset As DAO.Recordset
		Dim stvrtok As Short
		Dim pi As Decimal
		Dim nas_pi As Decimal
		' ii is never assigned, so it stays 0 and every zaznamy(ii).typ_odchodu below reads the
		' first record.
		Dim ii As Integer
		' Amount returned by vypocitaj_medzeru; it is reduced in place by the netting steps, and
		' what is left is what gets booked.
		Dim pridaj_k_priplatkom As Single
		Dim oindex As Byte
		Dim ind As Byte
		Dim odchadzka_porusena As System.DateTime
		Dim pom_sm, pom_typ As Byte
		' Starts as Nothing and is filled either by spoc or by the local SUM query before its
		' first field is read.
		Dim pom_rs As DAO.Recordset = Nothing
		Dim oindx As Short
        ' vypocitaj_medzeru may change the module-level je_sviatok, so the value on entry is saved
        ' here and put back right after the call.
        Dim ulozene_sviatok As Boolean = je_sviatok
		' Every entry written by this routine starts one minute before the arrival and ends at the
		' arrival.
		odchadzka_porusena = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, -1, zaznamy(0).prichod)
        ' Weekday of the day before the arrival, counted from Sunday, gives 1..7, so the field
        ' index is 91..97; for a Wednesday arrival the previous day is Tuesday, Weekday returns 3
        ' and field 93 holds the scheduled time, which is joined to the arrival's date.
        pridaj_k_priplatkom = vypocitaj_medzeru(DateValue(CType(zaznamy(0).prichod, String)), zaznamy(0).prichod, CType(DateValue(CType(zaznamy(0).prichod, String)) & " " & nastrs.Fields(90 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1), FirstDayOfWeek.Sunday)).Value, Date), zaznamy(0).smena, nastrs, Nothing)
        je_sviatok = ulozene_sviatok

        ' Exits before nrset is opened, which is why this leaves with Exit Sub instead of jumping
        ' to vystup, where nrset.Close would fail on Nothing.
        If je_sviatok = True Then Exit Sub

        ' Only stamps from strictly earlier days with smena other than 4 are read, ordered by
        ' Time1, so MoveLast lands on the most recent one; the date goes into the SQL as text
        ' produced by DateValue.
        nrset = datadb.OpenRecordset("SELECT * FROM Peciatky where smena<>4 and pindex= " & zaznamy(0).pindex & " and datevalue(time1) <datevalue('" & DateValue(CType(zaznamy(0).prichod, String)) & "') ORDER BY Time1")

		'NEZACINAJUCI ZAZNAM ALEBO OBED,SKOLENIE -> vrati sa (bez vstavania)
		If CBool(pridaj_k_priplatkom = 0) Or nrset.EOF Then
			GoTo vystup
		End If

		'BEZ VYSTAVANIA
		If nrset.EOF Then
			GoTo zapisuj
		Else
			' From here nrset points at the latest earlier stamp, and fields 3, 4 and 5 of that
			' row drive every later decision.
			nrset.MoveLast()
		End If

		'ODCHADZKA PORUSENA 
		If CBool(pridaj_k_priplatkom = 0) And CBool(nrset.Fields(4).Value <> 33) And CBool(nrset.Fields(5).Value <> 23) And CBool(nrset.Fields(5).Value <> 25) Then
			GoTo vystup
		ElseIf pridaj_k_priplatkom >= kolko_odcitat Then
			pridaj_k_priplatkom = pridaj_k_priplatkom - kolko_odcitat
			kolko_odcitat = 0
		Else
			kolko_odcitat = kolko_odcitat - pridaj_k_priplatkom
			pridaj_k_priplatkom = 0
		End If
		' A zero remainder ends the routine unless the stamp's field 4 is 33 or field 5 is 23 or
		' 25; those continue only so that prepocitaj_den can be set further down.
		If CBool(pridaj_k_priplatkom = 0) And CBool(nrset.Fields(4).Value <> 33) And CBool(nrset.Fields(5).Value <> 23) And CBool(nrset.Fields(5).Value <> 25) Then
			GoTo vystup
		End If
zapisuj:
		' An EOF row falls back to smena 1 and typ 10, which sends it to the Else branch and to
		' the default code from nastrs field 24.
		If CBool(nrset.EOF) Then
			pom_sm = 1
			pom_typ = 10
		Else
			pom_sm = nrset.Fields(3).Value
			pom_typ = nrset.Fields(5).Value
		End If

		' Stamps with smena 3 or more take their category code straight from field 4; lower smena
		' values go to the Else branch, which maps field 5 (pom_typ) to a code.
		If pom_sm >= 3 Then
			oindex = nrset.Fields(4).Value
            ' This branch reads stvrtok from field 58, while the Else branch reads field 57; a
            ' null value becomes 0.
            stvrtok = CType(IIf(IsDBNull(nrset.Fields(58).Value), 0, nrset.Fields(58).Value), Short)
			' For code 5 the doplnit_dovolenku netting is skipped, because code 5 is where that
			' counter gets refilled (see Case 5 below).
			If nrset.Fields(4).Value = 5 Then
			Else
				' Same netting pattern as kolko_odcitat: with doplnit_dovolenku 10 and a remainder
				' of 25, 15 is left to book; with a remainder of 4, nothing is booked and 6 is
				' still owed.
				If CBool(pridaj_k_priplatkom >= doplnit_dovolenku) And CBool(pridaj_k_priplatkom > 0) Then
					pridaj_k_priplatkom = pridaj_k_priplatkom - doplnit_dovolenku
					doplnit_dovolenku = 0
				Else
					doplnit_dovolenku = doplnit_dovolenku - pridaj_k_priplatkom
					pridaj_k_priplatkom = 0
				End If
			End If
			If CBool(pridaj_k_priplatkom = 0) And CBool(nrset.Fields(4).Value <> 33) And CBool(nrset.Fields(5).Value <> 23) And CBool(nrset.Fields(5).Value <> 25) Then
				GoTo vystup
			End If
			' Loads the remainder into the one module field that zapis_do_databazy uses for this
			' code; unlisted codes load nothing but still reach the write further down.
			Select Case nrset.Fields(4).Value
				Case 3
					VP10 = pridaj_k_priplatkom
				Case 4
					VP11 = pridaj_k_priplatkom
				Case 5
					VP12 = pridaj_k_priplatkom
				Case 7
					VP14 = pridaj_k_priplatkom
				Case 8
					VP15 = pridaj_k_priplatkom
				Case 9
					VP16 = pridaj_k_priplatkom
				Case 10
					VP17 = pridaj_k_priplatkom
				Case 11
					VP18 = pridaj_k_priplatkom
				Case 12
					VP19 = pridaj_k_priplatkom
				Case 13
					VP20 = pridaj_k_priplatkom
				Case 14
					VP21 = pridaj_k_priplatkom
				Case 32
					VP39 = pridaj_k_priplatkom
				Case 33
					VP40 = pridaj_k_priplatkom
				Case 58
					vp_65 = pridaj_k_priplatkom
				Case 34, 41, 6, 48
                    ' Codes 6, 34 and 48 look back past any run of consecutive 6/34/48 stamps to
                    ' the first stamp of another kind; And binds tighter than Or, so the test at
                    ' the end is (code <= 3 and typ 17) or code 43.
                    If (nrset.Fields(4).Value = 6 Or nrset.Fields(4).Value = 34 Or nrset.Fields(4).Value = 48) Then
                        ' The cursor position is saved so it can be restored after the backward
                        ' walk, whichever way the test turns out.
                        oindx = nrset.AbsolutePosition
                        ' Stops at BOF if every earlier stamp is also 6, 34 or 48, and in that
                        ' case the booking falls through to code 41.
                        Do Until nrset.BOF
                            If (nrset.Fields(4).Value <> 6 And nrset.Fields(4).Value <> 34 And nrset.Fields(4).Value <> 48) Then
                                Exit Do
                            End If
                            nrset.MovePrevious()
                        Loop
                        If Not (nrset.BOF) Then
                            If (nrset.Fields(4).Value <= 3 And nrset.Fields(5).Value = 17 Or nrset.Fields(4).Value = 43) Then nrset.AbsolutePosition = oindx : GoTo vynulovane
                        End If
                        nrset.AbsolutePosition = oindx
                    End If
                    ' Everything that does not jump to vynulovane is booked as code 41, and its
                    ' year-to-date total is loaded into nas_pi for the limit check further down.
                    oindex = 41
                    vp48 = CDec(pridaj_k_priplatkom)

                    ' When nastrs field 77 is set, spoc supplies the year total. Otherwise it is
                    ' summed directly from Peciatky up to the arrival's date. In both cases the
                    ' personsrsw carry-over (fields 18/19) is added only when the arrival's year
                    ' equals personsrsw field 17.
                    If CBool(nastrs.Fields(77).Value) = True Then
                        Call spoc(zaznamy(0).pindex, 41, (zaznamy(0).prichod), pom_rs)
                        nas_pi = CType(IIf(pom_rs.EOF, 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(18).Value, 0), Decimal)
                    Else
                        pom_rs = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CType(zaznamy(0).prichod, String)) & "')")
                        ' A null SUM (no rows) counts as 0.
                        nas_pi = CType(IIf(IsDBNull(pom_rs.Fields(0).Value), 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0"), Decimal)
                    End If
                    pom_rs.Close()
                    ' Jumps over the vynulovane block, which is entered only through the GoTo from
                    ' the backward walk above.
                    GoTo vproce
vynulovane:
                    ' Reached only from the backward walk: the amount is booked under code 43 with
                    ' no year-limit check.
                    oindex = 43
                    vp50 = CDec(pridaj_k_priplatkom)
                Case 42
                    vp49 = CDec(pridaj_k_priplatkom)
                Case 43
					vp50 = CDec(pridaj_k_priplatkom)
				Case 44
					vp51 = CDec(pridaj_k_priplatkom)

                    ' Same year-total lookup as code 41, using flag field 79, column rppv and
                    ' personsrsw fields 20/21.
                    If CBool(nastrs.Fields(79).Value) = True Then
                        Call spoc(zaznamy(0).pindex, 44, (zaznamy(0).prichod), pom_rs)
                        nas_pi = CType(IIf(pom_rs.EOF, 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0), Decimal)
                    Else
                        pom_rs = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CType(zaznamy(0).prichod, String)) & "')")
                        nas_pi = CType(IIf(IsDBNull(pom_rs.Fields(0).Value), 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0), Decimal)
                    End If
                    pom_rs.Close()
                Case 45
					vp52 = CDec(pridaj_k_priplatkom)
				Case 46
					vp53 = CDec(pridaj_k_priplatkom)

                    ' Same year-total lookup again, using flag field 81, column zpdpv and
                    ' personsrsw fields 22/23.
                    If CBool(nastrs.Fields(81).Value) = True Then
                        Call spoc(zaznamy(0).pindex, 46, (zaznamy(0).prichod), pom_rs)
                        nas_pi = CType(IIf(pom_rs.EOF, 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0), Decimal)
                    Else
                        pom_rs = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CType(zaznamy(0).prichod, String)) & "')")
                        nas_pi = CType(IIf(IsDBNull(pom_rs.Fields(0).Value), 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0), Decimal)
                    End If
                    pom_rs.Close()
                Case 47
					vp54 = CDec(pridaj_k_priplatkom)
				Case Else
			End Select
vproce:
			' Running totals are updated before the write; VP18 is nonzero only when code 11 was
			' loaded, and vp_65 only for code 58.
			spolu_slu = spolu_slu + VP18 + vp_65
			spolu_pra = spolu_pra + vp_65
            ' On a holiday the routine clears the fields with vynuluj, books the amount under code
            ' 4 through VP11, and then restores oindex so the clearing step below still targets
            ' the original code.
            If je_sviatok = True Then
                vynuluj()
                ind = oindex
                oindex = 4
                VP11 = pridaj_k_priplatkom
                Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                VP11 = 0
                oindex = ind
            Else
                Select Case oindex
                    Case 41
                        ' With flag 77 set, a year total already at or over the limit in field 76
                        ' moves the whole amount to code 42; otherwise the whole amount stays
                        ' under 41, so there is no partial split in this mode.
                        If CBool(nastrs.Fields(77).Value) = True Then
                            If CBool(nas_pi >= nastrs.Fields(76).Value) Then
                                oindex = 42
                                vp48 = 0
                                vp49 = CDec(pridaj_k_priplatkom)
                            End If
                            Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                        Else
                            ' Without the flag the amount is split at the limit: limit 480, nas_pi
                            ' 450, gap 60 gives pi = 60 + 450 - 480 = 30, so 30 is written under
                            ' 41 and 30 under 42.
                            pi = CType(pridaj_k_priplatkom, Decimal)
                            If CBool(nas_pi + pi <= nastrs.Fields(76).Value) Then
                                pi = 0
                            Else
                                pi = pi + nas_pi - nastrs.Fields(76).Value
                            End If
                            ' pi is clamped to the range 0..gap; with nas_pi 600 already past the
                            ' limit of 480 and a gap of 60, pi would be 180, so it is capped at 60
                            ' and everything goes to 42.
                            If pi < Decimal.Zero Then pi = 0
                            If CSng(pi) > pridaj_k_priplatkom Then pi = CType(pridaj_k_priplatkom, Decimal)
                            vp48 = CDec(pridaj_k_priplatkom - CSng(pi))
                            ' Each half is written only if it is positive and is zeroed right
                            ' after, so the second write does not carry the first amount along.
                            If vp48 > Decimal.Zero Then Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            vp48 = Decimal.Zero
                            vp49 = pi
                            If vp49 > Decimal.Zero Then
                                oindex = 42
                                Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            End If
                            vp49 = Decimal.Zero
                        End If
                    Case 44
                        ' Same limit handling as code 41, using flag field 79, limit field 78 and
                        ' overflow code 45.
                        If CBool(nastrs.Fields(79).Value) = True Then
                            If CBool(nas_pi >= nastrs.Fields(78).Value) Then
                                oindex = 45
                                vp51 = 0
                                vp52 = CDec(pridaj_k_priplatkom)
                            End If
                            Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                        Else
                            pi = CType(pridaj_k_priplatkom, Decimal)
                            If CBool(nas_pi + pi <= nastrs.Fields(78).Value) Then
                                pi = 0
                            Else
                                pi = pi + nas_pi - nastrs.Fields(78).Value
                            End If
                            If pi < Decimal.Zero Then pi = 0
                            If CSng(pi) > pridaj_k_priplatkom Then pi = CType(pridaj_k_priplatkom, Decimal)
                            vp51 = CDec(pridaj_k_priplatkom - CSng(pi))
                            If vp51 > Decimal.Zero Then Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            vp51 = Decimal.Zero
                            vp52 = pi
                            If vp52 > Decimal.Zero Then
                                oindex = 45
                                Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            End If
                            vp52 = 0
                        End If
                    Case 46
                        ' Same limit handling, using flag field 81, limit field 80 and overflow
                        ' code 47; here a null limit counts as 0, so the whole amount overflows.
                        If CBool(nastrs.Fields(81).Value) = True Then
                            If CBool(nas_pi >= nastrs.Fields(80).Value) Then
                                oindex = 47
                                vp53 = 0
                                vp54 = CDec(pridaj_k_priplatkom)
                            End If
                            Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                        Else
                            pi = CType(pridaj_k_priplatkom, Decimal)

                            If CBool(nas_pi + pi <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)) Then
                                pi = 0
                            Else
                                pi = pi + nas_pi - IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)
                            End If

                            If pi < Decimal.Zero Then pi = 0
                            If CSng(pi) > pridaj_k_priplatkom Then pi = CType(pridaj_k_priplatkom, Decimal)
                            vp53 = CDec(pridaj_k_priplatkom - CSng(pi))
                            If vp53 > Decimal.Zero Then Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            vp53 = Decimal.Zero
                            vp54 = pi
                            If vp54 > Decimal.Zero Then
                                oindex = 47
                                Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            End If
                            vp54 = Decimal.Zero
                        End If
                    Case 5

                        ' dovolenka_sucet accumulates the booked amount, and doplnit_dovolenku
                        ' becomes the distance up to the next multiple of nastrs field 110. With a
                        ' unit of 240 and a sum of 300, 300/240 = 1.25 and Fix gives 1, so (2*240)
                        ' - 300 = 180.
                        dovolenka_sucet = dovolenka_sucet + pridaj_k_priplatkom

                        If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
                            If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                                doplnit_dovolenku = CType(((Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * nastrs.Fields(110).Value) - dovolenka_sucet, Single)
                            Else
                                doplnit_dovolenku = 0
                            End If
                        Else
                            doplnit_dovolenku = 0
                        End If

                        ' The top-up is added to VP12 now, and the same amount is recovered from
                        ' later gaps by the doplnit_dovolenku netting above.
                        VP12 = VP12 + doplnit_dovolenku
                        pridat_k_dovolenke = 0
                        Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                    ' Code 33 writes nothing; it only asks for the stamp's day to be recalculated
                    ' by setting prepocitaj_den and storing that day's date.
                    Case 33
                        prepocitaj_den = True
                        prepocitaj_den_ = CType(nrset.Fields("date").Value, Date)
                    Case Else
                        Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                        ' Writing under code 10 also raises VP32.
                        If oindex = 10 Then VP32 = 1
                End Select
            End If

            ' Clears the field that belongs to the final oindex; after a split oindex is already
            ' the overflow code, and the first half was zeroed right after its own write.
            Select Case oindex
				Case 3
					VP10 = 0
				Case 4
					VP11 = 0
				Case 5
					VP12 = 0
				Case 6
					VP13 = 0
				Case 7
					VP14 = 0
				Case 8
					VP15 = 0
				Case 9
					VP16 = 0
				Case 10
					VP17 = 0
				Case 11
					VP18 = 0
				Case 12
					VP19 = 0
				Case 13
					VP20 = 0
				Case 14
					VP21 = 0
				Case 32
					VP39 = 0
				Case 33
					VP40 = 0
				Case 34
					VP41 = 0
				Case 41
					vp48 = Decimal.Zero
				Case 42
					vp49 = Decimal.Zero
				Case 43
					vp50 = Decimal.Zero
				Case 44
					vp51 = Decimal.Zero
				Case 45
					vp52 = Decimal.Zero
				Case 46
					vp53 = Decimal.Zero
				Case 47
					vp54 = Decimal.Zero
				Case 48
					vp54 = Decimal.Zero
                Case 15 To 31, 35 To 40, 49 To 57
				Case 58
                    vp_65 = Decimal.Zero
				Case Else
			End Select
		Else
            ' Low-smena stamps net the remainder against doplnit_dovolenku, except typ 5.
            If pom_typ <> 5 Then
                If CBool(pridaj_k_priplatkom >= doplnit_dovolenku) And CBool(pridaj_k_priplatkom > 0) Then
                    pridaj_k_priplatkom = pridaj_k_priplatkom - doplnit_dovolenku
                    doplnit_dovolenku = 0
                Else
                    doplnit_dovolenku = doplnit_dovolenku - pridaj_k_priplatkom
                    pridaj_k_priplatkom = 0
                End If
            End If
            If CBool(pridaj_k_priplatkom = 0) Then GoTo vystup
			' oindex 0 means nothing is written; the mapping below must set a code for a write to
			' happen.
			oindex = 0
            ' stvrtok is taken only from a real row; after EOF it keeps its default of 0.
            If nrset.EOF = False Then stvrtok = CType(IIf(IsDBNull(nrset.Fields(57).Value), 0, nrset.Fields(57).Value), Short)
            ' Maps the stamp's typ to a category code and loads the matching field. Types 13, 15
            ' and 3 map to 44, 46 and 41, which use the year-limit split below.
            Select Case pom_typ
				Case 27
					oindex = 58
					vp_65 = pridaj_k_priplatkom
				Case 5
					oindex = 8
					VP15 = pridaj_k_priplatkom
				Case 7
					oindex = 5
					VP12 = pridaj_k_priplatkom
				Case 9
					oindex = 11
					VP18 = pridaj_k_priplatkom
				Case 13
					oindex = 44
					vp51 = CDec(pridaj_k_priplatkom)

                    If CBool(nastrs.Fields(79).Value) = True Then
                        Call spoc(zaznamy(0).pindex, 44, (zaznamy(0).prichod), pom_rs)
                        nas_pi = CType(IIf(pom_rs.EOF, 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(20).Value, 0), Decimal)
                    Else
                        pom_rs = datadb.OpenRecordset("Select sum(rppv) from peciatky where smena=44 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CType(zaznamy(0).prichod, String)) & "')")
                        nas_pi = CType(IIf(IsDBNull(pom_rs.Fields(0).Value), 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(21).Value, 0), Decimal)
                    End If
                    pom_rs.Close()
                Case 15
					oindex = 46
					vp53 = CDec(pridaj_k_priplatkom)

                    If CBool(nastrs.Fields(81).Value) = True Then
                        Call spoc(zaznamy(0).pindex, 46, (zaznamy(0).prichod), pom_rs)
                        nas_pi = CType(IIf(pom_rs.EOF, 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(22).Value, 0), Decimal)
                    Else
                        pom_rs = datadb.OpenRecordset("Select sum(zpdpv) from peciatky where smena=46 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CType(zaznamy(0).prichod, String)) & "')")
                        nas_pi = CType(IIf(IsDBNull(pom_rs.Fields(0).Value), 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(23).Value, 0), Decimal)
                    End If
                    pom_rs.Close()
                Case 3
					oindex = 41
					vp48 = CDec(pridaj_k_priplatkom)

                    If CBool(nastrs.Fields(77).Value) = True Then
                        Call spoc(zaznamy(0).pindex, 41, (zaznamy(0).prichod), pom_rs)
                        nas_pi = CType(IIf(pom_rs.EOF, 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(18).Value, "0"), Decimal)
                    Else
                        pom_rs = datadb.OpenRecordset("Select sum(nlpv) from peciatky where smena=41 and year(date)=" & Year(zaznamy(0).prichod) & " and  pindex=" & zaznamy(0).pindex & " and datevalue(date)<=datevalue(' " & DateValue(CType(zaznamy(0).prichod, String)) & "')")
                        nas_pi = CType(IIf(IsDBNull(pom_rs.Fields(0).Value), 0, pom_rs.Fields(0).Value) + IIf(Year(zaznamy(0).prichod) = personsrsw.Fields(17).Value, personsrsw.Fields(19).Value, "0"), Decimal)
                    End If
                    pom_rs.Close()
                Case 17
					vp50 = CDec(pridaj_k_priplatkom)
					oindex = 43
				Case 19
					VP20 = pridaj_k_priplatkom
					oindex = 13
				Case 21
					VP16 = pridaj_k_priplatkom
					oindex = 9
				' Types 23 and 25 keep their own number as the code; they only set prepocitaj_den
				' below and write nothing.
				Case 23, 25
					oindex = pom_typ
				Case Else

                    ' Unmapped types (including the EOF fallback typ 10) use the default from
                    ' nastrs field 24: 0 gives code 9, 1 gives 10, 2 gives 8. Any other value
                    ' leaves oindex 0, so nothing is written.
                    If CBool(nastrs.Fields(24).Value = 0) Then VP16 = pridaj_k_priplatkom : oindex = 9
                    If CBool(nastrs.Fields(24).Value = 1) Then VP17 = pridaj_k_priplatkom : oindex = 10
                    If CBool(nastrs.Fields(24).Value = 2) Then VP15 = pridaj_k_priplatkom : oindex = 8

            End Select

			spolu_slu = spolu_slu + VP18 + vp_65
			spolu_pra = spolu_pra + vp_65
            If je_sviatok = True Then
                vynuluj()
                ind = oindex
                VP11 = pridaj_k_priplatkom
                oindex = 4
                ' Code 4 is set just above, so this write always runs on the holiday path.
                If oindex <> 0 Then Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                VP11 = 0
                oindex = ind
            Else
                ' Skips every write when the type mapping left oindex at 0.
                If oindex <> 0 Then
                    Select Case oindex
                        Case 41
                            ' Limit handling for code 41 follows the same rules as in the
                            ' high-smena branch: the flag mode moves everything once the limit is
                            ' reached, and the split mode divides at the limit.
                            If CBool(nastrs.Fields(77).Value) = True Then
                                If CBool(nas_pi >= nastrs.Fields(76).Value) Then
                                    oindex = 42
                                    vp48 = Decimal.Zero
                                    vp49 = CDec(pridaj_k_priplatkom)
                                End If
                                Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            Else
                                pi = CType(pridaj_k_priplatkom, Decimal)
                                If CBool(nas_pi + pi <= nastrs.Fields(76).Value) Then
                                    pi = 0
                                Else
                                    pi = pi + nas_pi - nastrs.Fields(76).Value
                                End If
                                If pi < Decimal.Zero Then pi = 0
                                If CSng(pi) > pridaj_k_priplatkom Then pi = CType(pridaj_k_priplatkom, Decimal)
                                vp48 = CDec(pridaj_k_priplatkom - CSng(pi))
                                If vp48 > Decimal.Zero Then Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                                vp48 = Decimal.Zero
                                vp49 = pi
                                If vp49 > Decimal.Zero Then
                                    oindex = 42
                                    Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                                End If
                                vp49 = Decimal.Zero
                            End If
                        Case 44
                            If CBool(nastrs.Fields(79).Value) = True Then
                                If CBool(nas_pi >= nastrs.Fields(78).Value) Then
                                    oindex = 45
                                    vp51 = Decimal.Zero
                                    vp52 = CDec(pridaj_k_priplatkom)
                                End If
                                Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            Else
                                pi = CType(pridaj_k_priplatkom, Decimal)
                                If CBool(nas_pi + pi <= nastrs.Fields(78).Value) Then
                                    pi = 0
                                Else
                                    pi = pi + nas_pi - nastrs.Fields(78).Value
                                End If
                                If pi < Decimal.Zero Then pi = 0
                                If CSng(pi) > pridaj_k_priplatkom Then pi = CType(pridaj_k_priplatkom, Decimal)
                                vp51 = CDec(pridaj_k_priplatkom - CSng(pi))
                                If vp51 > Decimal.Zero Then Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                                vp51 = Decimal.Zero
                                vp52 = pi
                                If vp52 > Decimal.Zero Then
                                    oindex = 45
                                    Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                                End If
                                vp52 = CDec(pridaj_k_priplatkom)
                            End If
                        Case 46
                            If CBool(nastrs.Fields(81).Value) = True Then
                                If CBool(nas_pi >= nastrs.Fields(80).Value) Then
                                    oindex = 47
                                    vp53 = Decimal.Zero
                                    vp54 = CDec(pridaj_k_priplatkom)
                                End If
                                Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            Else
                                pi = CType(pridaj_k_priplatkom, Decimal)
                                If CBool(nas_pi + pi <= IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)) Then
                                    pi = 0
                                Else
                                    pi = pi + nas_pi - IIf(IsDBNull(nastrs.Fields(80).Value), 0, nastrs.Fields(80).Value)
                                End If
                                If pi < Decimal.Zero Then pi = 0
                                If CSng(pi) > pridaj_k_priplatkom Then pi = CType(pridaj_k_priplatkom, Decimal)
                                vp53 = CDec(pridaj_k_priplatkom - CSng(pi))
                                If vp53 > Decimal.Zero Then Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                                vp53 = Decimal.Zero
                                vp54 = pi
                                If vp54 > Decimal.Zero Then
                                    oindex = 47
                                    Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                                End If
                                vp54 = CDec(pridaj_k_priplatkom)
                            End If
                        Case 5

                            ' Same rounding top-up as in the high-smena branch, e.g. unit 240 and
                            ' sum 300 give doplnit_dovolenku 180.
                            dovolenka_sucet = dovolenka_sucet + pridaj_k_priplatkom

                            If IIf(IsDBNull(nastrs.Fields(110).Value), 0, nastrs.Fields(110).Value) > 0 Then
                                If dovolenka_sucet / nastrs.Fields(110).Value <> Fix(dovolenka_sucet / nastrs.Fields(110).Value) Then
                                    doplnit_dovolenku = CType(((Fix(dovolenka_sucet / nastrs.Fields(110).Value) + 1) * nastrs.Fields(110).Value) - dovolenka_sucet, Single)
                                Else
                                    doplnit_dovolenku = 0
                                End If
                            Else
                                doplnit_dovolenku = 0
                            End If

                            VP12 = VP12 + doplnit_dovolenku
                            pridat_k_dovolenke = 0
                            Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, 3, zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                        Case 23
                            prepocitaj_den = True
                            prepocitaj_den_ = CType(nrset.Fields("date").Value, Date)
                        Case 25
                            prepocitaj_den = True
                            prepocitaj_den_ = CType(nrset.Fields("date").Value, Date)
                        Case Else
                            Call zapis_do_databazy(odchadzka_porusena, zaznamy(0).prichod, CType(3, Byte), zaznamy(ii).typ_odchodu, stvrtok, oindex, module_denny_prac_cas_nova.oindex, Nothing)
                            If oindex = 10 Then VP32 = 1
                    End Select
                End If
            End If
			' Clears by pom_typ rather than by oindex, because a split may have moved oindex to
			' 42, 45 or 47. For types 3, 13 and 15 both halves of the split are cleared.
			Select Case pom_typ
				Case 3
					oindex = 14
					VP21 = Decimal.Zero
					vp48 = Decimal.Zero
					vp49 = Decimal.Zero
				Case 5
					oindex = 8
					VP15 = Decimal.Zero
				Case 7
					oindex = 5
					VP12 = Decimal.Zero
				Case 9
					oindex = 11
					VP18 = Decimal.Zero
				Case 13
					vp51 = Decimal.Zero
					vp52 = Decimal.Zero
				Case 15
					vp54 = Decimal.Zero
					vp53 = Decimal.Zero
				Case 17
					vp50 = Decimal.Zero
				Case 19
					VP20 = Decimal.Zero
				Case 21
					VP16 = Decimal.Zero
                Case 27
                    vp_65 = Decimal.Zero
                Case Else

                    ' Clears the default-code field chosen from nastrs field 24, mirroring the
                    ' assignment made in the mapping above.
                    If CBool(nastrs.Fields(24).Value = 0) Then VP16 = Decimal.Zero : oindex = 9
                    If CBool(nastrs.Fields(24).Value = 1) Then VP17 = Decimal.Zero : oindex = 10
                    If CBool(nastrs.Fields(24).Value = 2) Then VP15 = Decimal.Zero : oindex = 8

            End Select
		End If
' Every path that opened nrset ends here so the recordset is closed.
vystup:
		nrset.Close()
	End Sub
End Module
