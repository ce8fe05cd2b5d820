' Computes overtime for one day's attendance records and writes one result row to the Peciatky
' table through DAO. The records come from the module-level zaznamy array. vypocet_nadcasu walks
' those records and sums vypocet_nadcasu_jeden_zaznam over them. That routine turns each arrival
' and departure into hours after midnight of the day of zaznamy(0).prichod, using
' nastav_koniec_pracovnej_doby together with the start and regular-shift helpers. It then fills
' zaznamy1 and appends split pieces to zaznamyP, with pocetzaznamyP as the last used index.
' Settings are read from the nastrs recordset by field number, so that recordset's field order is
' fixed, and zapis_do_databazy copies its arguments and module-level VP values into a new row.
Partial Module mod_ppms
    ''' <summary>
    ''' Returns the end of the counted working time as hours after midnight of cas_prichod's day,
    ''' with values above 24 for later days. cas_odchod is passed ByVal, so any clipping below stays
    ''' inside this function.
    ''' </summary>
    Private Function nastav_koniec_pracovnej_doby(ByVal cas_prichod As Date, ByVal cas_odchod As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim minuty As Single
        ' The day flag is field 50 plus Weekday of the day before zaznamy(0).prichod, so with
        ' Weekday's 1 to 7 it reads one of fields 51 to 57. When the flag is off and neither field
        ' 46 nor field 5 is set, 0 is returned; when either is set, the departure is used
        ' unclipped.
        If nastrs.Fields((50 + Weekday(Date.FromOADate(module_denny_prac_cas_nova.zaznamy(0).prichod.ToOADate - 1)))).Value = False Then
            If nastrs.Fields(46).Value = False And nastrs.Fields(5).Value = False Then '// nemame povolene pracovat nadcas
                nastav_koniec_pracovnej_doby = 0
                Exit Function
            End If
        Else
            ' With field 5 set, a departure after the shift end but still before the shift end
            ' plus field 58 minutes is pulled back to the shift end, while a later departure is
            ' kept whole. Example: shift end 14:00 and field 58 = 30, so leaving at 14:20 counts
            ' as 14:00 and leaving at 14:45 stays 14:45.
            If nastrs.Fields(5).Value Then  'ci sa  oberie pohto vost  ze priciahnutych min z nastaveni
              ' The shift end is built from the date of zaznamy(0).prichod plus the end time in
              ' field 11+cislo_smeny. That date moves one day forward when the end time in field
              ' 11+smena is earlier than the start in field 8+smena, which is a shift across
              ' midnight. The day check uses the shift of zaznamy(0), while the time uses
              ' cislo_smeny.
              If cas_odchod > CDate(DateValue(CStr(DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value)) < 0, 1, 0)), module_denny_prac_cas_nova.zaznamy(0).prichod))) + " " & nastrs.Fields(11 + cislo_smeny).Value) AndAlso DateDiff1(DateInterval.Minute, cas_odchod, DateAdd(DateInterval.Minute, nastrs.Fields(58).Value, CDate(DateValue(CStr(DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value)) < 0, 1, 0)), module_denny_prac_cas_nova.zaznamy(0).prichod))) + " " & nastrs.Fields(11 + cislo_smeny).Value))) > 0 Then
                cas_odchod = CDate(DateValue(CStr(DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value)) < 0, 1, 0)), module_denny_prac_cas_nova.zaznamy(0).prichod))) + " " & nastrs.Fields(11 + cislo_smeny).Value)
              End If
            Else
                ' Without field 5, every departure after the shift end is cut back to the shift
                ' end.
                If cas_odchod > CDate(DateValue(CStr(DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value)) < 0, 1, 0)), module_denny_prac_cas_nova.zaznamy(0).prichod))) + " " & nastrs.Fields(11 + cislo_smeny).Value) Then
                    cas_odchod = CDate(DateValue(CStr(DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(8 + module_denny_prac_cas_nova.zaznamy(0).smena).Value), CDate(nastrs.Fields(11 + module_denny_prac_cas_nova.zaznamy(0).smena).Value)) < 0, 1, 0)), module_denny_prac_cas_nova.zaznamy(0).prichod))) + " " & nastrs.Fields(11 + cislo_smeny).Value)
                End If
            End If
        End If
        ' Whole hours of the departure plus 24 for each day between arrival and departure as
        ' DateDiff1 reports it, so leaving at 02:30 the day after arrival gives 26 before the
        ' minutes are added.
        minuty = DatePart(DateInterval.Hour, cas_odchod) + DateDiff1(DateInterval.Day, cas_prichod, cas_odchod) * 24
        Dim min1 As Single
        min1 = DatePart(DateInterval.Minute, cas_odchod)
        ' Minutes are rounded down to a multiple of field 14, and both branches agree when the
        ' minutes already divide evenly. Example: field 14 = 15 and departure 16:37 gives 16 +
        ' 30/60 = 16.5.
        If min1 Mod nastrs.Fields(14).Value = 0 Then
            minuty = minuty + min1 / 60
        Else
            minuty = minuty + (min1 \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
        End If
        nastav_koniec_pracovnej_doby = minuty
    End Function
    ''' <summary>
    ''' Returns the overtime hours of one record, stored in minuty despite the name. It also writes
    ''' a span into zaznamy1(i1e) and appends one or two pieces to zaznamyP, all counted in minutes
    ''' from midnight of zaznamy(0).prichod's date. Hours become whole minutes by multiplying by 60
    ''' and assigning to an integer, which rounds.
    ''' </summary>
    Private Function vypocet_nadcasu_jeden_zaznam(ByRef cas_prichod As Date, ByRef cas_odchod As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset, ByRef i1e As Byte) As Single
        Dim cas_konca_pracovnej_doby_preriadnusmene As Single
        Dim minuty As Single
        Dim i44 As Integer
        ' When the weekday flag is off, the whole span from nastav_zaciatok_pracovnej_doby to
        ' nastav_koniec_pracovnej_doby is overtime. zaznamy1 gets a zero-length span at the start,
        ' and zaznamyP gets the full span with the record's departure types.
        If nastrs.Fields((50 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1)))).Value = False Then
            minuty = nastav_koniec_pracovnej_doby(cas_prichod, cas_odchod, cislo_smeny, nastrs) - nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)
            i45 = 60 * nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)
            zaznamy1(i1e).prichod = DateAdd(DateInterval.Minute, i45, DateValue(CStr(zaznamy(0).prichod)))
            zaznamy1(i1e).odchod = zaznamy1(i1e).prichod
            pocetzaznamyP += 1
            zaznamyP(pocetzaznamyP).prichod = zaznamy1(i1e).prichod
            i45 = 60 * nastav_koniec_pracovnej_doby(cas_prichod, cas_odchod, cislo_smeny, nastrs)
            zaznamyP(pocetzaznamyP).odchod = DateAdd(DateInterval.Minute, i45, (DateValue(CStr(zaznamy(0).prichod))))
            zaznamyP(pocetzaznamyP).typ_odchodu = zaznamy(i1e).typ_odchodu
            zaznamyP(pocetzaznamyP).typ_odchodu1 = zaznamy(i1e).typ_odchodu1
        Else
            Dim cas_zaciatku_pracovnej_doby_preriadnusmene As Single
            ' Otherwise the regular shift start S and end E are fetched, and overtime is the time
            ' before S plus the time after E: (S − start) + (end − E). Example: arrival 6.0,
            ' departure 15.0, S = 7 and E = 14 give 1 + 1 = 2 hours.
            cas_zaciatku_pracovnej_doby_preriadnusmene = nastav_zaciatok_pracovnej_doby_preriadnusmene(cas_prichod, cislo_smeny, nastrs)
            cas_konca_pracovnej_doby_preriadnusmene = nastav_koniec_pracovnej_doby_preriadnusmene(cas_odchod, (CDate(DateValue(CStr(zaznamy(0).prichod)))), cislo_smeny, nastrs)
            minuty = cas_zaciatku_pracovnej_doby_preriadnusmene - nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)
            minuty = minuty + nastav_koniec_pracovnej_doby(zaznamy(0).prichod, cas_odchod, cislo_smeny, nastrs) - cas_konca_pracovnej_doby_preriadnusmene
            ' When S is not before E, subtracting S − E leaves end − start, so the whole presence
            ' counts. Example: start 6, end 15, S = 12, E = 10 gives (12−6)+(15−10)−2 = 9.
            If cas_zaciatku_pracovnej_doby_preriadnusmene - cas_konca_pracovnej_doby_preriadnusmene >= 0 Then
                minuty = minuty - cas_zaciatku_pracovnej_doby_preriadnusmene + cas_konca_pracovnej_doby_preriadnusmene

            End If
            ' zaznamy1(i1e) first holds the actual start and end so the zaznamyP pieces below can
            ' read them. It is overwritten with the shift span at the end, so this order must be
            ' kept.
            i44 = 60 * nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)
            zaznamy1(i1e).prichod = DateAdd(DateInterval.Minute, i44, (DateValue(CStr(zaznamy(0).prichod))))
            i44 = 60 * nastav_koniec_pracovnej_doby(zaznamy(0).prichod, cas_odchod, cislo_smeny, nastrs)
            zaznamy1(i1e).odchod = DateAdd(DateInterval.Minute, i44, (DateValue(CStr(zaznamy(0).prichod))))
            ' First piece runs from the actual start to S, but never past the record's own
            ' departure, with departure types 0.
            pocetzaznamyP += 1
            zaznamyP(pocetzaznamyP).prichod = zaznamy1(i1e).prichod
            i45 = 60 * cas_zaciatku_pracovnej_doby_preriadnusmene
            zaznamyP(pocetzaznamyP).odchod = CDate(IIf(DateAdd(DateInterval.Minute, i45, (DateValue(CStr(zaznamy(0).prichod)))) > zaznamy(i1e).odchod, zaznamy(i1e).odchod, DateAdd(DateInterval.Minute, 60 * cas_zaciatku_pracovnej_doby_preriadnusmene, (DateValue(CStr(zaznamy(0).prichod))))))
            zaznamyP(pocetzaznamyP).typ_odchodu = 0
            zaznamyP(pocetzaznamyP).typ_odchodu1 = 0
            ' Second piece runs from E, or from S when S is not before E, to the actual end, and
            ' carries the record's departure types.
            pocetzaznamyP += 1
            i45 = 60 * (cas_konca_pracovnej_doby_preriadnusmene + IIf(cas_zaciatku_pracovnej_doby_preriadnusmene - cas_konca_pracovnej_doby_preriadnusmene >= 0, cas_zaciatku_pracovnej_doby_preriadnusmene - cas_konca_pracovnej_doby_preriadnusmene, 0))
            zaznamyP(pocetzaznamyP).prichod = DateAdd(DateInterval.Minute, i45, (DateValue(CStr(zaznamy(0).prichod))))
            zaznamyP(pocetzaznamyP).odchod = zaznamy1(i1e).odchod
            zaznamyP(pocetzaznamyP).typ_odchodu = zaznamy(i1e).typ_odchodu
            zaznamyP(pocetzaznamyP).typ_odchodu1 = zaznamy(i1e).typ_odchodu1
            ' zaznamy1(i1e) ends up holding the regular shift span from S to E.
            i44 = 60 * cas_zaciatku_pracovnej_doby_preriadnusmene
            zaznamy1(i1e).prichod = DateAdd(DateInterval.Minute, i44, (DateValue(CStr(zaznamy(0).prichod))))
            i44 = 60 * cas_konca_pracovnej_doby_preriadnusmene
            zaznamy1(i1e).odchod = DateAdd(DateInterval.Minute, i44, (DateValue(CStr(zaznamy(0).prichod))))
        End If
        ' Arriving late and leaving early can make the sum negative, so it is floored at 0. The
        ' zaznamyP pieces stay appended either way.
        If minuty < 0 Then minuty = 0
        vypocet_nadcasu_jeden_zaznam = minuty
    End Function
    ''' <summary>
    ''' Sums overtime hours over records 0 to pocet_zaznamov and rebuilds zaznamyP from scratch.
    ''' pocetzaznamyP starts at -1 so the first append lands at index 0. With no declared return
    ''' type, the Single sum is returned as Object.
    ''' </summary>
    Private Function vypocet_nadcasu(ByRef nastrs As DAO.Recordset)
        Dim minuty As Single
        Dim ipohot As Integer 'ci sa pripocita pohotovost
        pocetzaznamyP = -1
        Dim i1 As Byte 'pole zaznamov
        For i1 = 0 To pocet_zaznamov
            ' Records with a non-zero pohotovost flag add no hours.
            If zaznamy(i1).pohotovost = 0 Then ' nechcem pocital minuty z pohotovosti
                ' A record with departure type 27 that is not the last one is paired with the next
                ' record: the arrival of i1 and the departure of i1+1 are evaluated in slot i1.
                If i1 = pocet_zaznamov Or (zaznamy(i1).typ_odchodu <> 27) Then
                    minuty = minuty + vypocet_nadcasu_jeden_zaznam(zaznamy(i1).prichod, zaznamy(i1).odchod, zaznamy(i1).smena, nastrs, i1)
                Else   'ak je to Opravene zaznamy(i1)
                    minuty = minuty + vypocet_nadcasu_jeden_zaznam(zaznamy(i1).prichod, zaznamy((i1 + 1)).odchod, zaznamy(i1).smena, nastrs, i1)
                    ' Advancing i1 inside the loop makes Next skip the paired record. That record
                    ' is then evaluated once in its own slot, with its departure as both arrival
                    ' and departure.
                    i1 += 1
                    minuty = minuty + vypocet_nadcasu_jeden_zaznam(zaznamy(i1).odchod, zaznamy(i1).odchod, zaznamy(i1).smena, nastrs, i1)

                End If
            Else
                ipohot -= 1
            End If
        Next
        vypocet_nadcasu = minuty
    End Function
    ''' <summary>
    ''' Appends one row to Peciatky, keyed by zaznamy(0).pindex and the date of zaznamy(0).prichod.
    ''' Most later fields come from module-level VP values rather than from the arguments.
    ''' </summary>
    Private Sub zapis_do_databazy(ByRef od As Date, ByRef do1 As Date, ByRef type1 As Byte, ByRef odchod As Byte, ByRef odchod2 As Short, ByRef smena As Byte, ByRef oindex As Short, Optional ByRef vp100a As String = Nothing)
        Dim pohotovost As Boolean = False
        Dim rs_Zapis As DAO.Recordset = Nothing
        rs_Zapis = datadb.OpenRecordset("SELECT * FROM Peciatky ")
        ' MoveLast is skipped on an empty recordset, where DAO raises an error for it.
        If Not rs_Zapis.EOF Then
            rs_Zapis.MoveLast()
        End If
        rs_Zapis.AddNew()
        rs_Zapis.Fields(0).Value = module_denny_prac_cas_nova.zaznamy(0).pindex
        rs_Zapis.Fields(1).Value = od
        rs_Zapis.Fields(2).Value = do1
        rs_Zapis.Fields(3).Value = type1
        rs_Zapis.Fields(4).Value = smena
        rs_Zapis.Fields(5).Value = odchod
        rs_Zapis.Fields(6).Value = DateValue(CStr(zaznamy(0).prichod))
        rs_Zapis.Fields(7).Value = oindex
        ' On a holiday with a shift code of 3 or below, VP11 is zeroed before it is written.
        If (je_sviatok) And (smena <= 3) Then VP11 = 0 ' ak je sviatok nema nadcas pohotovost a prestoje
        If pohotovost And (je_sviatok) And (smena >= 3) Then  ' ak je sviatok pracoval v nedelu ma priplatok 30% no nenarata mu
            rs_Zapis.Fields(4).Value = 4  ' davam smenu 4 aby bolo vidiet ze sviatok pracoval v nedelu
            If VP11 = 0 Then
                VP11 = VP12
            End If
            VP12 = 0
            If VP11 = 0 Then
                VP11 = VP13
            End If
            VP13 = 0
            If VP11 = 0 Then
                VP11 = VP14
            End If
            VP14 = 0
            If VP11 = 0 Then
                VP11 = VP15
            End If
            VP15 = 0
            If VP11 = 0 Then
                VP11 = VP16
            End If
            VP16 = 0
            If VP11 = 0 Then
                VP11 = VP17
            End If
            VP17 = 0
            If VP11 = 0 Then
                VP11 = VP18
            End If
            VP18 = 0
            If VP11 = 0 Then
                VP11 = VP19
            End If
            VP19 = 0
            If VP11 = 0 Then
                VP11 = VP20
            End If
            VP20 = 0
            If VP11 = 0 Then
                VP11 = VP21
            End If
            VP21 = 0
        End If

        rs_Zapis.Fields(8).Value = VP8
        rs_Zapis.Fields(9).Value = VP9
        rs_Zapis.Fields(10).Value = VP10
        rs_Zapis.Fields(11).Value = VP11
        rs_Zapis.Fields(12).Value = VP12
        rs_Zapis.Fields(13).Value = VP13
        rs_Zapis.Fields(14).Value = VP14
        rs_Zapis.Fields(15).Value = VP15
        rs_Zapis.Fields(16).Value = VP16
        rs_Zapis.Fields(17).Value = VP17
        rs_Zapis.Fields(18).Value = VP18
        rs_Zapis.Fields(19).Value = VP19
        rs_Zapis.Fields(20).Value = VP20
        rs_Zapis.Fields(21).Value = VP21
        rs_Zapis.Fields(22).Value = VP22
        rs_Zapis.Fields(23).Value = VP23
        rs_Zapis.Fields(24).Value = VP24
        rs_Zapis.Fields(25).Value = VP25
        rs_Zapis.Fields(26).Value = VP26
        rs_Zapis.Fields(27).Value = VP27
        rs_Zapis.Fields(28).Value = VP28
        rs_Zapis.Fields(29).Value = VP29
        rs_Zapis.Fields(30).Value = VP30
        rs_Zapis.Fields(31).Value = VP31
        rs_Zapis.Fields(32).Value = VP32
        rs_Zapis.Fields(33).Value = VP33
        rs_Zapis.Fields(34).Value = VP34
        rs_Zapis.Fields(35).Value = VP35
        ' The text Prevedená oprava is kept only for rows with type1 above 0 and a shift code of 2
        ' or below, and other rows get a single space. Any other VP36 text is written unchanged.
        If Trim(VP36.Value) = "Prevedená oprava" Then
            If type1 > 0 And smena <= 2 Then
                rs_Zapis.Fields(36).Value = VP36.Value
            Else
                rs_Zapis.Fields(36).Value = " "
            End If
        Else
            rs_Zapis.Fields(36).Value = VP36.Value
        End If
        rs_Zapis.Fields(38).Value = VP38
        rs_Zapis.Fields(39).Value = VP39
        rs_Zapis.Fields(40).Value = VP40
        rs_Zapis.Fields(41).Value = VP41
        rs_Zapis.Fields(42).Value = vp42
        rs_Zapis.Fields(43).Value = vp43
        rs_Zapis.Fields(44).Value = vp44
        rs_Zapis.Fields(45).Value = vp45
        rs_Zapis.Fields(46).Value = vp46
        rs_Zapis.Fields(47).Value = vp47
        rs_Zapis.Fields(48).Value = vp48
        rs_Zapis.Fields(49).Value = vp49
        rs_Zapis.Fields(50).Value = vp50
        rs_Zapis.Fields(51).Value = vp51
        rs_Zapis.Fields(52).Value = vp52
        rs_Zapis.Fields(53).Value = vp53
        rs_Zapis.Fields(54).Value = vp54
        rs_Zapis.Fields(55).Value = vp55
        rs_Zapis.Fields(56).Value = " "
        ' Field 56 takes vp100a unless it is Nothing or empty; in those cases it stays a single
        ' space.
        If Not IsNothing(vp100a) Then rs_Zapis.Fields(56).Value = IIf(vp100a = "", " ", vp100a)

        ' An odchod2 of 1 or more goes to field 58 for shift codes 9, 11 and 13, to field 57 for
        ' codes below 4, and nowhere otherwise, with the unused column set to DBNull. Example:
        ' odchod2 = 5 with smena 2 fills field 57.
        If ((odchod2 >= 1) And ((smena = 11) Or (smena = 13) Or (smena = 9))) Then    'nic
            rs_Zapis.Fields(57).Value = System.DBNull.Value
            rs_Zapis.Fields(58).Value = odchod2
        Else
            If odchod2 >= 1 And smena < 4 Then    'dovol alebo pv alebo dop
                rs_Zapis.Fields(58).Value = System.DBNull.Value
                rs_Zapis.Fields(57).Value = odchod2
            Else
                rs_Zapis.Fields(58).Value = System.DBNull.Value
                rs_Zapis.Fields(57).Value = System.DBNull.Value
            End If

        End If
        rs_Zapis.Fields(59).Value = vp56
        rs_Zapis.Fields(60).Value = " "
        ' Fields 61 and 62 repeat VP23 and VP19, which were also written to fields 23 and 19.
        rs_Zapis.Fields(61).Value = VP23
        rs_Zapis.Fields(62).Value = VP19

        rs_Zapis.Fields(65).Value = vp_65
        ' Update saves the row before posledna_zmena is called, and the recordset is closed only
        ' after that.
        rs_Zapis.Update()
        posledna_zmena()

        rs_Zapis.Close()
    End Sub
End Module
