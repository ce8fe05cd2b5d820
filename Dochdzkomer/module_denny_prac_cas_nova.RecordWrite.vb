' Converts arrival and departure times into decimal hours counted from the day of
' zaznamy(0).prichod, and saves one row of the Peciatky table. The two time functions read shift
' start (field 8 + shift), shift end (field 11 + shift), weekday flags, an early-arrival allowance
' and a rounding step from the settings recordset nastrs. They also use the shared values
' tolerancia, je_sviatok and zaznamy(0). zapis_do_databazy copies module-level VP and vp values
' into the row as they stand, so those values must be filled before it is called; it then records
' the row's PecCounter in cislo_posledn and calls posledna_zmena.
Imports System.Math
Imports System.Reflection

Partial Module module_denny_prac_cas_nova

    ''' <summary>
    ''' Returns the start of counted work time in hours. Early arrivals may be moved to the shift
    ''' start, and the minutes are rounded up to the step in field 14.
    ''' </summary>
    Private Function nastav_zaciatok_pracovnej_doby(ByVal cas_prichod_nadcas As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim hod As Single
        Dim min As Single
        Dim cas As Single
        Dim lpato As Date

        lpato = CDate(CStr(DateValue(CStr(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, CDate(CType(nastrs.Fields.Item(8 + zaznamy(0).smena), DAO._Field).Value), _
        CDate(CType(nastrs.Fields.Item(11 + zaznamy(0).smena), DAO._Field).Value)) < 0, 1, 0), _
        zaznamy(0).prichod)))) & " " & CType(nastrs.Fields.Item(11 + zaznamy(0).smena), DAO._Field).Value)

        lpato = DateAdd(DateInterval.Minute, -tolerancia, lpato)

        ' Field 50 + Weekday of the day before arrival is the working-day flag. Under the default
        ' Sunday-first numbering, a Monday arrival gives Sunday = 1 and reads field 51, and a
        ' Sunday arrival reads field 57.
        If je_sviatok Or CType(nastrs.Fields.Item(50 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))), DAO._Field).Value = False Then
            ' On a holiday or non-working day, the result is 0 unless field 46 or field 5 is set.
            ' If either is set, the arrival is used unchanged.
            If CType(nastrs.Fields.Item(46), DAO._Field).Value = False And CType(nastrs.Fields.Item(5), DAO._Field).Value = False Then
                nastav_zaciatok_pracovnej_doby = 0
                Exit Function
            End If
        ElseIf CType(nastrs.Fields.Item(46), DAO._Field).Value Then
            ' When field 46 is set, an arrival at or before the shift start is moved to the start
            ' only if it falls within field 25 + tolerancia minutes of it. Example: start 06:00,
            ' field 25 = 10, tolerancia = 5. An arrival at 05:50 gives 06:05, so it becomes 06:00.
            ' An arrival at 05:30 gives 05:45, so it stays 05:30.
            If cas_prichod_nadcas <= CDate(CStr(DateValue(CStr(cas_prichod_nadcas))) & " " & CType(nastrs.Fields.Item(8 + cislo_smeny), DAO._Field).Value) Then
                Dim lprv As Date
                lprv = DateAdd(DateInterval.Minute, CType(nastrs.Fields.Item(25), DAO._Field).Value + tolerancia, cas_prichod_nadcas)
                ' Rebuilds the value from its own date and time text, so the comparison below uses
                ' the same date-plus-time form as the shift start.
                lprv = CDate(CStr(DateValue(CStr(lprv))) & " " & CStr(TimeValue(CStr(lprv))))
                If lprv > CDate(CStr(DateValue(CStr(cas_prichod_nadcas))) & " " & CType(nastrs.Fields.Item(8 + cislo_smeny), DAO._Field).Value) Then
                    cas_prichod_nadcas = CDate(CStr(DateValue(CStr(cas_prichod_nadcas))) & " " & CType(nastrs.Fields.Item(8 + cislo_smeny), DAO._Field).Value)
                End If
            End If
        ElseIf cas_prichod_nadcas <= CDate(CStr(DateValue(CStr(zaznamy(0).prichod))) & " " & CType(nastrs.Fields.Item(8 + cislo_smeny), DAO._Field).Value) Then
            cas_prichod_nadcas = CDate(CStr(DateValue(CStr(cas_prichod_nadcas))) & " " & CType(nastrs.Fields.Item(8 + cislo_smeny), DAO._Field).Value)
        End If
        ' Whole days after the date of zaznamy(0).prichod add 24 hours each. For example, an
        ' arrival at 01:00 on the next day gives 25.
        hod = DatePart(DateInterval.Hour, cas_prichod_nadcas) + (DateDiff1(DateInterval.Day, DateValue(zaznamy(0).prichod), DateValue(cas_prichod_nadcas)) * 24)
        min = DatePart(DateInterval.Minute, cas_prichod_nadcas)
        ' Minutes off the step are rounded up. With step 15, minute 7 gives (0 + 1) * 15 = 15,
        ' which adds 0.25 hours.
        If min Mod CType(nastrs.Fields.Item(14), DAO._Field).Value = 0 Then
            hod += min / 60
        Else
            hod += ((min \ CType(nastrs.Fields.Item(14), DAO._Field).Value + 1) * CType(nastrs.Fields.Item(14), DAO._Field).Value) / 60
        End If
        cas = hod

        nastav_zaciatok_pracovnej_doby = cas
    End Function
    ''' <summary>
    ''' Returns the end of counted work time in hours. The departure is limited by the shift end
    ''' less tolerancia, and the minutes are rounded down to the step in field 14.
    ''' </summary>
    Private Function nastav_koniec_pracovnej_doby(ByVal cas_prichod As Date, ByVal cas_odchod As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim hod As Single
        Dim min As Single
        Dim cas As Single
        Dim lpato As Date

        ' The shift end is placed on the arrival day, or on the next day when DateDiff1 from start
        ' to end is negative. Example: shift 22:00–06:00 with tolerancia 5 gives 05:55 on the
        ' following day, after the subtraction below.
        lpato = CDate(CStr(DateValue(CStr(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, CDate(CType(nastrs.Fields.Item(8 + zaznamy(0).smena), DAO._Field).Value), _
        CDate(CType(nastrs.Fields.Item(11 + zaznamy(0).smena), DAO._Field).Value)) < 0, 1, 0), _
        zaznamy(0).prichod)))) & " " & CType(nastrs.Fields.Item(11 + zaznamy(0).smena), DAO._Field).Value)

        lpato = DateAdd(DateInterval.Minute, -tolerancia, lpato)

        ' Same non-working-day test as for the start. There, a set field 46 or field 5 leaves the
        ' departure uncapped.
        If je_sviatok Or CType(nastrs.Fields.Item(50 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))), DAO._Field).Value = False Then
            If CType(nastrs.Fields.Item(46), DAO._Field).Value = False And CType(nastrs.Fields.Item(5), DAO._Field).Value = False Then
                nastav_koniec_pracovnej_doby = 0
                Exit Function
            End If
        ElseIf CType(nastrs.Fields.Item(5), DAO._Field).Value Then
            ' With field 5 set, a departure later than the cap is kept as is, unless DateDiff1
            ' from the departure to the cap is positive. In that case it becomes the full shift
            ' end, without the tolerance deduction.
            If cas_odchod > lpato Then
                If DateDiff1(DateInterval.Minute, cas_odchod, lpato) > 0 Then
                    cas_odchod = CDate(CStr(DateValue(CStr(DateAdd(DateInterval.Day, IIf(DateDiff1(DateInterval.Minute, CDate(CType(nastrs.Fields.Item(8 + zaznamy(0).smena), DAO._Field).Value), _
                    CDate(CType(nastrs.Fields.Item(11 + zaznamy(0).smena), DAO._Field).Value)) < 0, 1, 0), _
                    zaznamy(0).prichod)))) & " " & CType(nastrs.Fields.Item(11 + zaznamy(0).smena), DAO._Field).Value)

                End If
            End If
        Else
            ' In every other working-day case, including field 46 set without field 5, work after
            ' the shift end less tolerancia is not counted.
            If cas_odchod > lpato Then
                cas_odchod = lpato
            End If
        End If

        ' Days are counted from cas_prichod here, not from zaznamy(0).prichod, so the caller's
        ' arrival fixes the 24-hour offset.
        hod = DatePart(DateInterval.Hour, cas_odchod) + (DateDiff1(DateInterval.Day, cas_prichod, cas_odchod) * 24)
        min = DatePart(DateInterval.Minute, cas_odchod)
        If min Mod CType(nastrs.Fields.Item(14), DAO._Field).Value = 0 Then
            hod += min / 60
        Else
            ' Minutes are rounded down, the opposite of the start. Minute 52 with step 15 gives 3
            ' * 15 = 45, or 0.75 hours. The counted span therefore never gains time from rounding.
            hod += (((min \ CType(nastrs.Fields.Item(14), DAO._Field).Value) * CType(nastrs.Fields.Item(14), DAO._Field).Value) / 60)
        End If
        cas = hod

        nastav_koniec_pracovnej_doby = cas
    End Function

    ''' <summary>
    ''' Writes one work record. When ide_edit is -1 a new row is added; otherwise the row whose
    ''' PecCounter equals ide_edit is updated. Fields 8–65 are filled from the shared VP and vp
    ''' values and from the optional vp100a and zakazka.
    ''' </summary>
    Friend Sub zapis_do_databazy(ByVal od As Date, ByVal do1 As Date, ByVal type1 As Byte, ByVal odchod As Byte, ByVal odchod2 As Short, ByVal smena As Byte, ByVal oindex As Short, Optional ByRef vp100a As String = Nothing, Optional ByRef ide_edit As Integer = -1, Optional ByRef zakazka As String = Nothing)
        Dim pozmene As Boolean = False
        Dim zapiszaznam As DAO.Recordset = Nothing

        ' On a holiday, shift codes 5 and above write nothing at all.
        If je_sviatok = True And smena >= 5 Then Exit Sub

        If ide_edit = -1 Then
            ' For a new row, the table is positioned on its last record when it has rows. AddNew
            ' then starts a buffered row, and fields 0–7 come from the arguments and zaznamy(0).
            zapiszaznam = datadb.OpenRecordset("SELECT * FROM Peciatky ")
            If zapiszaznam.EOF = False Then zapiszaznam.MoveLast()
            zapiszaznam.AddNew()
            CType(zapiszaznam.Fields.Item(0), DAO._Field).Value = zaznamy(0).pindex
            CType(zapiszaznam.Fields.Item(1), DAO._Field).Value = od
            CType(zapiszaznam.Fields.Item(2), DAO._Field).Value = do1
            CType(zapiszaznam.Fields.Item(3), DAO._Field).Value = type1
            CType(zapiszaznam.Fields.Item(4), DAO._Field).Value = smena
            CType(zapiszaznam.Fields.Item(5), DAO._Field).Value = odchod
            CType(zapiszaznam.Fields.Item(6), DAO._Field).Value = DateValue(CStr(zaznamy(0).prichod))
            CType(zapiszaznam.Fields.Item(7), DAO._Field).Value = oindex
            ' Clearing VP11 before the copy below means holiday rows for shift codes up to 3 store
            ' 0 in field 11. The shared VP11 stays cleared afterwards.
            If je_sviatok = True And smena <= 3 Then VP11 = 0
        Else 'ide_edit>=0 pripad ze chcem editovať pôvodný záznam
            zapiszaznam = datadb.OpenRecordset("SELECT * FROM Peciatky where  PecCounter=" & ide_edit)
            zapiszaznam.Edit()
            ' An edited row keeps its key fields 0–7, except field 3, which is set to 1 to mark
            ' the record as edited.
            CType(zapiszaznam.Fields.Item(3), DAO._Field).Value = 1  ' do databazy dam že sa budu editoyat udaje aby nam to dalej, naskredovalo
        End If

        If pozmene = True And je_sviatok = True And smena >= 3 Then
            CType(zapiszaznam.Fields.Item(4), DAO._Field).Value = 4
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP12
            VP12 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP13
            VP13 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP14
            VP14 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP15
            VP15 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP16
            VP16 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP17
            VP17 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP18
            VP18 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP19
            VP19 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP20
            VP20 = Nothing
            If VP11 = Nothing Or VP11 = 0 Then VP11 = VP21
            VP21 = Nothing
        End If
        ' VP8 to VP35 go to the field with the same index. Field 37 is not written.
        CType(zapiszaznam.Fields.Item(8), DAO._Field).Value = VP8
        CType(zapiszaznam.Fields.Item(9), DAO._Field).Value = VP9
        CType(zapiszaznam.Fields.Item(10), DAO._Field).Value = VP10
        CType(zapiszaznam.Fields.Item(11), DAO._Field).Value = VP11
        CType(zapiszaznam.Fields.Item(12), DAO._Field).Value = VP12
        CType(zapiszaznam.Fields.Item(13), DAO._Field).Value = VP13
        CType(zapiszaznam.Fields.Item(14), DAO._Field).Value = VP14
        CType(zapiszaznam.Fields.Item(15), DAO._Field).Value = VP15
        CType(zapiszaznam.Fields.Item(16), DAO._Field).Value = VP16
        CType(zapiszaznam.Fields.Item(17), DAO._Field).Value = VP17
        CType(zapiszaznam.Fields.Item(18), DAO._Field).Value = VP18
        CType(zapiszaznam.Fields.Item(19), DAO._Field).Value = VP19
        CType(zapiszaznam.Fields.Item(20), DAO._Field).Value = VP20
        CType(zapiszaznam.Fields.Item(21), DAO._Field).Value = VP21
        CType(zapiszaznam.Fields.Item(22), DAO._Field).Value = VP22
        CType(zapiszaznam.Fields.Item(23), DAO._Field).Value = VP23
        CType(zapiszaznam.Fields.Item(24), DAO._Field).Value = VP24
        CType(zapiszaznam.Fields.Item(25), DAO._Field).Value = VP25
        CType(zapiszaznam.Fields.Item(26), DAO._Field).Value = VP26
        CType(zapiszaznam.Fields.Item(27), DAO._Field).Value = VP27
        CType(zapiszaznam.Fields.Item(28), DAO._Field).Value = VP28
        CType(zapiszaznam.Fields.Item(29), DAO._Field).Value = VP29
        CType(zapiszaznam.Fields.Item(30), DAO._Field).Value = VP30
        CType(zapiszaznam.Fields.Item(31), DAO._Field).Value = VP31
        CType(zapiszaznam.Fields.Item(32), DAO._Field).Value = VP32
        CType(zapiszaznam.Fields.Item(33), DAO._Field).Value = VP33
        CType(zapiszaznam.Fields.Item(34), DAO._Field).Value = VP34
        CType(zapiszaznam.Fields.Item(35), DAO._Field).Value = VP35

        ' The text "Prevedená oprava" is stored only for rows with type1 > 0 and shift code up to
        ' 2; other rows get a single space. Any other VP36 text is stored as is.
        If Trim(VP36.Value) = "Prevedená oprava" Then
            If type1 > 0 And smena <= 2 Then
                CType(zapiszaznam.Fields.Item(36), DAO._Field).Value = VP36.Value
            Else
                CType(zapiszaznam.Fields.Item(36), DAO._Field).Value = " "
            End If
        Else
            CType(zapiszaznam.Fields.Item(36), DAO._Field).Value = VP36.Value
        End If

        CType(zapiszaznam.Fields.Item(38), DAO._Field).Value = VP38
        CType(zapiszaznam.Fields.Item(39), DAO._Field).Value = VP39
        CType(zapiszaznam.Fields.Item(40), DAO._Field).Value = VP40
        CType(zapiszaznam.Fields.Item(41), DAO._Field).Value = VP41
        CType(zapiszaznam.Fields.Item(42), DAO._Field).Value = vp42
        CType(zapiszaznam.Fields.Item(43), DAO._Field).Value = vp43
        CType(zapiszaznam.Fields.Item(44), DAO._Field).Value = vp44
        CType(zapiszaznam.Fields.Item(45), DAO._Field).Value = vp45
        CType(zapiszaznam.Fields.Item(46), DAO._Field).Value = vp46
        CType(zapiszaznam.Fields.Item(47), DAO._Field).Value = vp47
        CType(zapiszaznam.Fields.Item(48), DAO._Field).Value = vp48
        CType(zapiszaznam.Fields.Item(49), DAO._Field).Value = vp49
        CType(zapiszaznam.Fields.Item(50), DAO._Field).Value = vp50
        CType(zapiszaznam.Fields.Item(51), DAO._Field).Value = vp51
        CType(zapiszaznam.Fields.Item(52), DAO._Field).Value = vp52
        CType(zapiszaznam.Fields.Item(53), DAO._Field).Value = vp53
        CType(zapiszaznam.Fields.Item(54), DAO._Field).Value = vp54
        CType(zapiszaznam.Fields.Item(55), DAO._Field).Value = vp55

        ' Field 56 defaults to a single space. A supplied empty vp100a also becomes a space.
        CType(zapiszaznam.Fields.Item(56), DAO._Field).Value = " "

        If IsNothing(vp100a) = False Then
            CType(zapiszaznam.Fields.Item(56), DAO._Field).Value = IIf(vp100a = "", " ", vp100a)
        End If

        ' Only new rows set fields 57 and 58. With odchod2 >= 1, shift codes 9, 11 and 13 store it
        ' in field 58, and codes below 4 store it in field 57. The other field is set to null, and
        ' all remaining cases null both. Edited rows keep their existing values.
        If ide_edit = -1 Then
            If Odchod2 >= 1 And (smena = 11 Or smena = 13 Or smena = 9) Then
                CType(zapiszaznam.Fields.Item(57), DAO._Field).Value = DBNull.Value
                CType(zapiszaznam.Fields.Item(58), DAO._Field).Value = Odchod2
            ElseIf Odchod2 >= 1 And smena < 4 Then
                CType(zapiszaznam.Fields.Item(58), DAO._Field).Value = DBNull.Value
                CType(zapiszaznam.Fields.Item(57), DAO._Field).Value = Odchod2
            Else
                CType(zapiszaznam.Fields.Item(58), DAO._Field).Value = DBNull.Value
                CType(zapiszaznam.Fields.Item(57), DAO._Field).Value = DBNull.Value
            End If
        End If
        ' vp56 goes to field 59, so from here the value names no longer match the field indexes.
        CType(zapiszaznam.Fields.Item(59), DAO._Field).Value = vp56

        If IsNothing(zakazka) = False Then
            ' A missing or empty zakazka is stored as a single space.
            CType(zapiszaznam.Fields.Item(60), DAO._Field).Value = IIf(Len(zakazka) > 0, zakazka, " ")
        Else
            CType(zapiszaznam.Fields.Item(60), DAO._Field).Value = " "
        End If
        ' VP23 and VP19 are written a second time, into fields 61 and 62.
        CType(zapiszaznam.Fields.Item(61), DAO._Field).Value = VP23
        CType(zapiszaznam.Fields.Item(62), DAO._Field).Value = VP19
        CType(zapiszaznam.Fields.Item(63), DAO._Field).Value = vp_63
        CType(zapiszaznam.Fields.Item(65), DAO._Field).Value = vp_65

        ' The counter is read before Update, while the buffered row is still current. After Update
        ' on an added row, DAO returns to the record that was current before AddNew.
        cislo_posledn = CType(zapiszaznam.Fields.Item("PecCounter"), DAO._Field).Value
        zapiszaznam.Update()
        ' posledna_zmena runs only after the row has been saved.
        posledna_zmena()
        zapiszaznam.Close()

    End Sub

End Module
