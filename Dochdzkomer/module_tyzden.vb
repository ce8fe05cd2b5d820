' Works out where counted working time starts and ends for one day's records, and writes a row to
' the Peciatky table. The two timing functions read the first record's arrival
' (zaznamy(0).prichod), the je_sviatok flag, the tolerancia value and a settings recordset whose
' fields are picked by weekday. Each returns a time as decimal hours, snapped to a minute grid
' taken from settings field 14. zapis_do_databazy then copies its parameters and the module-level
' VP/vp values into a new Peciatky row.
Partial Module module_tyzden

    ''' <summary>
    ''' Tolerance in minutes, shared by both timing functions. The start function adds it to
    ''' settings field 25, and the end function subtracts it from the scheduled shift end.
    ''' </summary>
    Dim tolerancia As Short

    Private Function nastav_zaciatok_pracovnej_doby(ByVal cas_prichod_nadcas As Date, ByRef cislo_smeny As Byte, _
                                                    ByRef nastrs As DAO.Recordset) As Single
        Dim minuty As Single
        Dim hodiny As Single

        ' Weekday is taken for the day before the arrival, so Monday gives 1 and Sunday gives 7.
        ' Settings fields 84–90, 91–97 and 98–104 therefore hold per-weekday values, Monday first.
        ' For example, a Monday arrival reads fields 84, 91 and 98.
        If je_sviatok Or nastrs.Fields(83 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            ' On a holiday or a day whose weekday flag is False, the result is 0 unless field 46
            ' or field 5 is set. If either is set, the arrival time is kept unchanged and only
            ' rounded.
            If nastrs.Fields(46).Value = False And nastrs.Fields(5).Value = False Then
                Return 0
            End If
        ElseIf nastrs.Fields(46).Value Then
            ' Only arrivals at or before the scheduled start (field 90+weekday, on the arrival's
            ' own date) are adjusted here.
            If cas_prichod_nadcas <= CDate(DateValue(cas_prichod_nadcas) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value) Then
                ' If the arrival plus field 25 plus tolerancia reaches past the scheduled start,
                ' counting begins at the scheduled start. Otherwise the earlier arrival is kept.
                Dim cas_s_toleranciou As Date = DateAdd(DateInterval.Minute, nastrs.Fields(25).Value + tolerancia, cas_prichod_nadcas)
                cas_s_toleranciou = CDate(DateValue(cas_s_toleranciou) & " " & TimeValue(cas_s_toleranciou))
                If cas_s_toleranciou > CDate(DateValue(cas_prichod_nadcas) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value) Then
                    cas_prichod_nadcas = CDate(DateValue(cas_prichod_nadcas) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value)
                End If
            End If
        ElseIf cas_prichod_nadcas <= CDate(DateValue(zaznamy(0).prichod) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value) Then
            ' With field 46 off on a working day, any arrival at or before the scheduled start is
            ' moved to the scheduled start.
            cas_prichod_nadcas = CDate(DateValue(cas_prichod_nadcas) & " " & nastrs.Fields(90 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value)
        End If

        ' The hour is counted from the first record's arrival date, adding 24 for each day
        ' reported by DateDiff1. An arrival at 01:10 on the next day therefore becomes hour 25.
        hodiny = DatePart(DateInterval.Hour, cas_prichod_nadcas) + Modulespol.DateDiff1(DateInterval.Day, zaznamy(0).prichod, cas_prichod_nadcas) * 24
        minuty = DatePart(DateInterval.Minute, cas_prichod_nadcas)
        ' Minutes are rounded up to the next multiple of field 14. For example, with 7:47 and a
        ' grid of 15: 47 Mod 15 = 2, so (47 \ 15 + 1) * 15 = 60 minutes, giving 7 + 1 = 8.0 hours.
        If minuty Mod nastrs.Fields(14).Value = 0 Then
            hodiny = hodiny + minuty / 60
        Else
            hodiny = hodiny + ((minuty \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value / 60
        End If

        Return hodiny
    End Function

    Private Function nastav_koniec_pracovnej_doby(ByVal cas_prichod As Date, ByVal cas_odchod As Date, _
                                                  ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim minuty As Single
        Dim hodiny As Single

        ' If the end time (field 97+weekday) is earlier than the start time (field 90+weekday),
        ' the shift crosses midnight and the end is put on the following day. For example, start
        ' 22:00 and end 06:00 give the next day at 06:00.
        Dim koniec_smeny As Date = CDate(DateValue(DateAdd(DateInterval.Day, IIf(Modulespol.DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(90 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value), CDate(nastrs.Fields(97 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value)) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(97 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value)
        ' The tolerance is taken off the end. With a tolerance of 5, the 06:00 end becomes 05:55.
        koniec_smeny = DateAdd(DateInterval.Minute, -tolerancia, koniec_smeny)

        ' Same holiday and weekday-flag gate as the start function, returning 0 unless field 46 or
        ' field 5 is set.
        If je_sviatok Or nastrs.Fields(83 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            If nastrs.Fields(46).Value = False And nastrs.Fields(5).Value = False Then
                Return 0
            End If
        ElseIf nastrs.Fields(5).Value Then
            If cas_odchod > koniec_smeny Then
                If Modulespol.DateDiff1(DateInterval.Minute, cas_odchod, koniec_smeny) > 0 Then
                    cas_odchod = CDate(DateValue(DateAdd(DateInterval.Day, IIf(Modulespol.DateDiff1(DateInterval.Minute, CDate(nastrs.Fields(90 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value), CDate(nastrs.Fields(97 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value)) < 0, 1, 0), zaznamy(0).prichod)) & " " & nastrs.Fields(97 + Weekday(DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value)
                End If
            End If
        ElseIf cas_odchod > koniec_smeny Then
            ' With field 5 off, a departure later than the tolerance-reduced shift end is clipped
            ' to that end.
            cas_odchod = koniec_smeny
        End If

        ' The day offset here is measured from the cas_prichod parameter, not from
        ' zaznamy(0).prichod.
        hodiny = DatePart(DateInterval.Hour, cas_odchod) + Modulespol.DateDiff1(DateInterval.Day, cas_prichod, cas_odchod) * 24
        minuty = DatePart(DateInterval.Minute, cas_odchod)
        If minuty Mod nastrs.Fields(14).Value = 0 Then
            hodiny = hodiny + minuty / 60
        Else
            ' Unlike the start, minutes are rounded down to the grid. For example, 16:07 with a
            ' grid of 15 gives 7 \ 15 = 0, so the result is 16.0.
            hodiny = hodiny + (minuty \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
        End If

        Return hodiny
    End Function

    Private Sub zapis_do_databazy(ByRef od As Date, ByRef do1 As Date, ByRef type1 As Byte, _
                                  ByRef odchod As Byte, _
                                  ByRef odchod2 As Short, ByRef smena As Byte, ByRef oindex As Short, _
                                  Optional ByRef vp100a As String = Nothing)

        'pomocna vec
        Dim sd As Boolean
        sd = False

        ' On a holiday, smena values of 5 and above write nothing.
        If je_sviatok = True And smena >= 5 Then
            Exit Sub
        End If

        Dim rs As DAO.Recordset = Nothing

        ' The whole Peciatky table is opened and a new row is appended. MoveLast runs only when
        ' the table has rows, since it would fail on an empty recordset.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ")
        If rs.EOF = False Then rs.MoveLast()
        rs.AddNew()
        rs.Fields(0).Value = zaznamy(0).pindex
        rs.Fields(1).Value = CType(od, DateTime)
        rs.Fields(2).Value = CType(do1, DateTime)
        rs.Fields(3).Value = CType(type1, Byte)
        rs.Fields(4).Value = CType(smena, Byte)
        rs.Fields(5).Value = CType(odchod, Byte)
        rs.Fields(6).Value = CType(DateValue(zaznamy(0).prichod), Date)  'datum
        rs.Fields(7).Value = CType(oindex, Short)


        ' On a holiday with smena 3 or below, VP11 is cleared. It is a shared variable, so it
        ' stays 0 after this call.
        If je_sviatok = True And smena <= 3 Then
            VP11 = 0
        End If


        If sd = True And je_sviatok = True And smena >= 3 Then
            rs.Fields(4).Value = 4
            If VP11 = 0 Then VP11 = VP12
            VP12 = 0
            If VP11 = 0 Then VP11 = VP13
            VP13 = 0
            If VP11 = 0 Then VP11 = VP14
            VP14 = 0
            If VP11 = 0 Then VP11 = VP15
            VP15 = 0
            If VP11 = 0 Then VP11 = VP16
            VP16 = 0
            If VP11 = 0 Then VP11 = VP17
            VP17 = 0
            If VP11 = 0 Then VP11 = VP18
            VP18 = 0
            If VP11 = 0 Then VP11 = VP19
            VP19 = 0
            If VP11 = 0 Then VP11 = VP20
            VP20 = 0
            If VP11 = 0 Then VP11 = VP21
            VP21 = 0
        End If

        ' Fields 8–35 are copied straight from the VP8–VP35 values prepared before this call.
        rs.Fields(8).Value = VP8
        rs.Fields(9).Value = VP9
        rs.Fields(10).Value = VP10
        rs.Fields(11).Value = VP11
        rs.Fields(12).Value = VP12
        rs.Fields(13).Value = VP13
        rs.Fields(14).Value = VP14
        rs.Fields(15).Value = VP15
        rs.Fields(16).Value = VP16
        rs.Fields(17).Value = VP17
        rs.Fields(18).Value = VP18
        rs.Fields(19).Value = VP19
        rs.Fields(20).Value = VP20
        rs.Fields(21).Value = VP21
        rs.Fields(22).Value = VP22
        rs.Fields(23).Value = VP23
        rs.Fields(24).Value = VP24
        rs.Fields(25).Value = VP25
        rs.Fields(26).Value = VP26
        rs.Fields(27).Value = VP27
        rs.Fields(28).Value = VP28
        rs.Fields(29).Value = VP29
        rs.Fields(30).Value = VP30
        rs.Fields(31).Value = VP31
        rs.Fields(32).Value = VP32
        rs.Fields(33).Value = VP33
        rs.Fields(34).Value = VP34
        rs.Fields(35).Value = VP35
        ' The "Prevedená oprava" text is kept only when type1 > 0 and smena <= 2. Otherwise a
        ' single space is stored. Any other VP36 text is stored as is.
        If Trim(VP36.Value) = "Prevedená oprava" Then
            If CType(type1, Byte) > 0 And CType(smena, Byte) <= 2 Then
                rs.Fields(36).Value = VP36.Value
            Else
                rs.Fields(36).Value = " "
            End If
        Else
            rs.Fields(36).Value = VP36.Value
        End If
        rs.Fields(38).Value = VP38
        rs.Fields(39).Value = VP39
        rs.Fields(40).Value = VP40
        rs.Fields(41).Value = VP41
        rs.Fields(42).Value = vp42
        rs.Fields(43).Value = vp43
        rs.Fields(44).Value = vp44
        rs.Fields(45).Value = vp45
        rs.Fields(46).Value = vp46
        rs.Fields(47).Value = vp47
        rs.Fields(48).Value = vp48
        rs.Fields(49).Value = vp49
        rs.Fields(50).Value = vp50
        rs.Fields(51).Value = vp51
        rs.Fields(52).Value = vp52
        rs.Fields(53).Value = vp53
        rs.Fields(54).Value = vp54
        rs.Fields(55).Value = vp55
        rs.Fields(56).Value = CType(" ", Object)

        ' Field 56 defaults to a single space. A supplied vp100a replaces it, with an empty string
        ' still stored as a space.
        If Not (IsNothing(vp100a)) Then
            rs.Fields(56).Value = CType(IIf(vp100a = "", " ", vp100a), Object)
        End If
        'domáce, pracovisko
        If odchod2 >= 1 And (smena = 11 Or smena = 13 Or smena = 9) Then
            ' For smena 9, 11 or 13, odchod2 goes to field 58. This is tested before the smena < 4
            ' branch, which puts it in field 57. A zero odchod2, or any other smena, leaves both
            ' fields null.
            rs.Fields(57).Value = DBNull.Value
            rs.Fields(58).Value = odchod2
        ElseIf odchod2 >= 1 And smena < 4 Then
            rs.Fields(58).Value = DBNull.Value
            rs.Fields(57).Value = odchod2
        Else
            rs.Fields(58).Value = DBNull.Value
            rs.Fields(57).Value = DBNull.Value
        End If

        rs.Fields(59).Value = vp56
        rs.Fields(60).Value = CType(" ", Object)
        ' Fields 61 and 62 repeat the VP23 and VP19 values already written to fields 23 and 19.
        rs.Fields(61).Value = CType(VP23, Object)
        rs.Fields(62).Value = CType(VP19, Object)
        rs.Fields(65).Value = CType(vp_65, Object)

        ' Modulespol.posledna_zmena runs only after the new row is saved, and the recordset is
        ' closed last.
        rs.Update()

        Modulespol.posledna_zmena()
        rs.Close()

    End Sub


End Module
