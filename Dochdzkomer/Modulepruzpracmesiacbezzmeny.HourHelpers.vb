' Helpers that total hours from DAO recordsets, test times against shift windows, round time spans
' to minute grids, and prepare shared VP variables. SumarizeCerp, SumHours and SumAllDay each walk
' or search a recordset. The CalcHours functions round a start and an end time to a grid of
' minutes and return the gap in decimal hours. CheckPrestOd and CheckPrestDo read their windows
' from the module-level settrs recordset, so settrs must be open and on a settings row before they
' are called. GetDovZost reopens settrs and closes it before returning.
Partial Module Modulepruzpracmesiacbezzmeny
    ''' <summary>
    ''' The result depends on TypSmeny. Above 25, every row is read from the first, but only rows
    ''' whose field 10 equals 1 are added, from column 13+TypSmeny (26 reads field 39). Exactly 12
    ''' adds field 26 from every row. Any other value adds column 14+TypSmeny only on rows where
    ''' Smena equals TypSmeny (7 reads field 21).
    ''' </summary>
    Private Function SumarizeCerp(ByRef rs As DAO.Recordset, ByRef TypSmeny As Short) As Decimal
        Dim Sum As Decimal = 0
        ' An empty recordset leaves the function at once, and it returns the Decimal default of 0.
        If rs.EOF Then Exit Function

        If TypSmeny > 25 Then
            rs.MoveFirst()
            Do While rs.EOF = False
                If rs.Fields(10).Value = 1 Then
                    Sum = Sum + rs.Fields(13 + TypSmeny).Value
                End If
                rs.MoveNext()

            Loop
            SumarizeCerp = Sum
            Exit Function
        ElseIf TypSmeny = 12 Then
            rs.MoveFirst()
            Do While rs.EOF = False
                Sum = Sum + rs.Fields(14 + TypSmeny).Value
                rs.MoveNext()
            Loop
        Else

            ' FindFirst and FindNext need a dynaset or snapshot recordset; a forward-only one
            ' cannot be searched.
            rs.FindFirst("Smena = " & TypSmeny)
            Do While rs.NoMatch = False
                Sum = Sum + rs.Fields(14 + TypSmeny).Value
                rs.FindNext("Smena = " & TypSmeny)
            Loop
        End If
        SumarizeCerp = Sum

    End Function
    ''' <summary>
    ''' Tries three windows in turn. Each window starts at settrs field 15+pp and ends at field
    ''' 18+pp, both added to day dt. The first window that contains rs field 2, bounds inclusive,
    ''' wins: Out gets that window's start and the function returns True.
    ''' </summary>
    Private Function CheckPrestOd(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        Dim po As Date
        Dim pp As Short

        Dim PrestOd, PrestDo As Date

        For pp = 0 To 2
            PrestOd = CDate(dt + settrs.Fields(15 + pp).Value)
            PrestDo = CDate(dt + settrs.Fields(18 + pp).Value)
            ' An end earlier than the start means the window crosses midnight, so the end moves to
            ' the next day. For example, 22:00-06:00 on dt becomes dt 22:00 to dt+1 06:00.
            If PrestDo < PrestOd Then
                PrestDo = DateAdd(DateInterval.DayOfYear, 1, PrestDo)
            End If
            ' A window whose start equals its end is treated as unset and skipped.
            If PrestOd <> PrestDo Then
                If rs.Fields(2).Value >= PrestOd And rs.Fields(2).Value <= PrestDo Then
                    Out = PrestOd
                    Return True
                End If
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Mirrors CheckPrestOd, but tests rs field 1 and returns the matching window's end in Out.
    ''' </summary>
    Private Function CheckPrestDo(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        Dim po As Date
        Dim pp As Short

        Dim PrestOd, PrestDo As Date

        For pp = 0 To 2
            PrestOd = CDate(dt + settrs.Fields(15 + pp).Value)
            PrestDo = CDate(dt + settrs.Fields(18 + pp).Value)
            If PrestDo < PrestOd Then
                PrestDo = DateAdd(DateInterval.DayOfYear, 1, PrestDo)
            End If
            If PrestOd <> PrestDo Then
                If rs.Fields(1).Value >= PrestOd And rs.Fields(1).Value <= PrestDo Then
                    Out = PrestDo
                    Return True
                End If
            End If
        Next

        Return False
    End Function

 
    ''' <summary>
    ''' Returns field 3 of the first row with Type above 1 and Smena 4, narrowed to Short. With no
    ''' such row it returns 0.
    ''' </summary>
    Private Function SumAllDay(ByRef rs As DAO.Recordset) As Short
        rs.FindFirst("Type > 1 AND Smena = 4")
        If rs.NoMatch = False Then
            SumAllDay = rs.Fields(3).Value
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Adds CalcHours2 over every row of the given Type except Smena 4 rows, with field 1 as the
    ''' start and field 2 as the end.
    ''' </summary>
    Private Function SumHours(ByRef rs As DAO.Recordset, ByRef iType As Short) As Decimal
        Dim pom As Decimal = 0
        rs.FindFirst("Type = " & iType & " AND Smena <> 4")
        Do While rs.NoMatch = False
            pom += CalcHours2(rs.Fields(1).Value, rs.Fields(2).Value)
            rs.FindNext("Type = " & iType & " AND Smena <> 4")
        Loop
        SumHours = pom
    End Function
    ''' <summary>
    ''' Rounds the start up and the end down to multiples of pdint minutes. With pdint 15, 8:07 to
    ''' 16:52 gives min1 495 (8.25 h) and min2 1005 (16.75 h), so the result is 8.5. A pdint of 0
    ''' would divide by zero.
    ''' </summary>
    Private Function CalcHours1(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        Dim min1, min2 As Integer
        Dim cashandel, cashod As Decimal
        min1 = ((((Hour(time1) * 60) + Minute(time1)) + (pdint - 1)) \ pdint) * pdint
        min2 = (((Hour(time2) * 60) + Minute(time2)) \ pdint) * pdint

        cashandel = min1 / 60
        cashod = min2 / 60
        ' The DateDiff1 result times 24 adds whole days in hours. With a result of 1, 22:00 to
        ' 06:00 gives 6 + 24 - 22 = 8.
        CalcHours1 = (cashod + (DateDiff1(DateInterval.DayOfYear, time1, time2) * 24)) - cashandel
    End Function

    ''' <summary>
    ''' Rounds the opposite way to CalcHours1: the start goes down and the end goes up, on a fixed
    ''' 6-minute grid. For 8:07 to 16:52, 487 becomes 486 (8.1 h) and 1012 becomes 1014 (16.9 h),
    ''' giving 8.8.
    ''' </summary>
    Private Function CalcHours2(ByVal time1 As Date, ByVal time2 As Date) As Decimal
        Dim min1, min2 As Integer
        Dim cashandel, cashod As Decimal
        Dim pdint As Short = 6
        min1 = ((((Hour(time1) * 60) + Minute(time1))) \ pdint) * pdint
        min2 = ((((Hour(time2) * 60) + Minute(time2)) + (pdint - 1)) \ pdint) * pdint

        cashandel = min1 / 60
        cashod = min2 / 60
        CalcHours2 = (cashod + (DateDiff1(DateInterval.DayOfYear, time1, time2) * 24)) - cashandel
    End Function
    ''' <summary>
    ''' Same rounding as CalcHours2, but on a grid of pdint minutes chosen by the caller.
    ''' </summary>
    Private Function CalcHours3(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        Dim min1, min2 As Integer
        Dim cashandel, cashod As Decimal

        min1 = ((((Hour(time1) * 60) + Minute(time1))) \ pdint) * pdint
        min2 = ((((Hour(time2) * 60) + Minute(time2)) + (pdint - 1)) \ pdint) * pdint

        cashandel = min1 / 60
        cashod = min2 / 60
        CalcHours3 = (cashod + (DateDiff1(DateInterval.DayOfYear, time1, time2) * 24)) - cashandel
    End Function

    Private Function GetDovZost(ByRef rs As DAO.Recordset) As Decimal
        ' After any failure the next statement still runs, so errors here are skipped without
        ' notice, and the return value can stay 0.
        On Error Resume Next
        ' Replaces the shared settrs with the settings rows for the PIndex in rs field 9. It is
        ' closed again at the end.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & rs.Fields(9).Value & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Dim tmprs As DAO.Recordset = datadb.OpenRecordset(CreateDovZostSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        tmprs.Filter = "PIndex = " & rs.Fields(9).Value
        ' A DAO Filter only applies to recordsets opened from tmprs after it is set, which is why
        ' fltrs is opened. The result is rs field 11 minus the Smena 7 total from SumarizeCerp.
        Dim fltrs As DAO.Recordset = tmprs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
        GetDovZost = rs.Fields(11).Value - SumarizeCerp(fltrs, 7)
        fltrs.Close()
        tmprs.Close()

        settrs.Close()

    End Function
    ''' <summary>
    ''' Walks day offsets 0 to dif from the date in PeciRS field 6. Weekday, with Sunday as 1,
    ''' selects flag field 51 to 57 of nastrs. When the flag is True, PridajPec is called for the
    ''' day after the tested day, because of i + 1, and dod and ddo are then written back to fields
    ''' 5 and 0.
    ''' </summary>
    Private Sub DoplnVolno(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        Dim i As Short
        Dim tod As Double = Today.ToOADate
        Dim od As Date = DateValue(PeciRS.Fields(6).Value)
        ' dif is today minus the base date minus 2. A base date 10 days back gives 8, so there are
        ' 9 passes; a base date less than 2 days back gives a negative dif and no passes.
        Dim dif As Short = tod - od.ToOADate - 2
        Dim aktdt As Date
        Dim dod, ddo As Short
        For i = 0 To dif
            ' Field 6 is read again on every pass, so the base date follows the record PeciRS is
            ' on after PridajPec.
            od = DateValue(PeciRS.Fields(6).Value)
            Select Case Weekday(Date.FromOADate(od.ToOADate + i))
                Case 1
                    If nastrs.Fields(51).Value = True Then
                        dod = PeciRS.Fields(0).Value
                        ddo = PeciRS.Fields(5).Value
                        PridajPec(PeciRS, dod, ddo, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                        PeciRS.Fields(5).Value = ddo
                        PeciRS.Fields(0).Value = dod
                    End If
                Case 2
                    If nastrs.Fields(52).Value = True Then
                        dod = PeciRS.Fields(0).Value
                        ddo = PeciRS.Fields(5).Value
                        PridajPec(PeciRS, dod, ddo, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                        PeciRS.Fields(5).Value = ddo
                        PeciRS.Fields(0).Value = dod
                    End If
                Case 3
                    If nastrs.Fields(53).Value = True Then
                        dod = PeciRS.Fields(0).Value
                        ddo = PeciRS.Fields(5).Value
                        PridajPec(PeciRS, dod, ddo, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))

                        PeciRS.Fields(5).Value = ddo
                        PeciRS.Fields(0).Value = dod
                    End If
                Case 4
                    If nastrs.Fields(54).Value = True Then
                        dod = PeciRS.Fields(0).Value
                        ddo = PeciRS.Fields(5).Value
                        PridajPec(PeciRS, dod, ddo, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))

                        PeciRS.Fields(5).Value = ddo
                        PeciRS.Fields(0).Value = dod
                    End If
                Case 5
                    If nastrs.Fields(55).Value = True Then
                        dod = PeciRS.Fields(0).Value
                        ddo = PeciRS.Fields(5).Value
                        PridajPec(PeciRS, dod, ddo, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))

                        PeciRS.Fields(5).Value = ddo
                        PeciRS.Fields(0).Value = dod
                    End If
                Case 6
                    If nastrs.Fields(56).Value = True Then
                        dod = PeciRS.Fields(0).Value
                        ddo = PeciRS.Fields(5).Value
                        PridajPec(PeciRS, dod, ddo, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))

                        PeciRS.Fields(5).Value = ddo
                        PeciRS.Fields(0).Value = dod
                    End If
                Case 7
                    If nastrs.Fields(57).Value = True Then
                        dod = PeciRS.Fields(0).Value
                        ddo = PeciRS.Fields(5).Value
                        PridajPec(PeciRS, dod, ddo, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))

                        PeciRS.Fields(5).Value = ddo
                        PeciRS.Fields(0).Value = dod


                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Resets the shared VP variables before filling one slot, and the order matters: otherwise a
    ''' value from an earlier call would remain. VP24 is reset to 1, VP36 to 20 spaces and vp100 to
    ''' a single space.
    ''' </summary>
    Private Sub PridajNewPec(ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)

        VP8 = 0
        VP9 = 0
        VP10 = 0
        VP11 = 0
        VP12 = 0
        VP13 = 0
        VP14 = 0
        VP15 = 0
        VP16 = 0
        VP17 = 0
        VP18 = 0
        VP19 = 0
        VP20 = 0
        VP21 = 0
        VP22 = 0
        VP23 = 0
        VP24 = 1
        VP25 = 0
        VP26 = 0
        VP27 = 0
        VP28 = 0
        VP38 = 0
        VP39 = 0
        VP40 = 0
        VP41 = 0
        VP29 = 0
        VP30 = 0
        VP31 = 0
        VP32 = 0
        VP33 = 0
        VP34 = 0


        VP35 = 0
        VP36.Value = "                    "
        vp100 = " "

        ' Codes 4-10 in rs field 4 map to VP11-VP17, and 12-14 map to VP19-VP21. Code 11 fills
        ' both VP18 and VP22. Any other code leaves the reset values in place.
        Select Case rs.Fields(4).Value
            Case 4
                VP11 = nastrs.Fields(2).Value
            Case 5
                VP12 = nastrs.Fields(2).Value
            Case 6
                VP13 = nastrs.Fields(2).Value
            Case 7
                VP14 = nastrs.Fields(2).Value
            Case 8
                VP15 = nastrs.Fields(2).Value
            Case 9
                VP16 = nastrs.Fields(2).Value
            Case 10
                VP17 = nastrs.Fields(2).Value
            Case 12
                VP19 = nastrs.Fields(2).Value
            Case 13
                VP20 = nastrs.Fields(2).Value
            Case 14
                VP21 = nastrs.Fields(2).Value
            Case 11
                VP18 = nastrs.Fields(2).Value
                VP22 = VP18
        End Select
    End Sub
End Module
