' Helpers that turn DAO recordsets of time entries into hour totals and prepare values for new
' entries. SumarizeCerp and SumHours add up columns or rounded spans over the rows that match a
' shift or type code. The CalcHours functions round start and end times to a minute grid before
' subtracting. CheckPrestOd and CheckPrestDo compare a row's times with up to three windows read
' from the module-level settrs, so settrs must be open when they run. GetDovZost opens and then
' closes settrs itself, and PridajNewPec writes its results into module-level VP variables.
Imports Microsoft.VisualBasic.Compatibility

Partial Module modpruzpracden

    ''' <summary>
    ''' Returns 0 when rs is positioned at EOF. Otherwise the total depends on TypSmeny: above 25 it
    ''' sums column 13+TypSmeny over flagged rows, 12 sums column 26 over every row, and any other
    ''' value sums column 14+TypSmeny over rows whose Smena equals TypSmeny.
    ''' </summary>
    Private Function SumarizeCerp(ByRef rs As DAO.Recordset, ByRef TypSmeny As Short) As Decimal
        SumarizeCerp = 0
        If rs.EOF Then
        ElseIf TypSmeny > 25 Then
            ' Only rows whose field 10 equals 1 count here. For example, TypSmeny 26 sums field
            ' 39.
            rs.MoveFirst()
            Do While rs.EOF = False
                If rs.Fields(10).Value = 1 Then
                    SumarizeCerp += rs.Fields(13 + TypSmeny).Value
                End If

                rs.MoveNext()
            Loop

            Return SumarizeCerp

        Else

            If TypSmeny = 12 Then
                rs.MoveFirst()
                Do While rs.EOF = False

                    SumarizeCerp += rs.Fields(14 + TypSmeny).Value
                    rs.MoveNext()

                Loop
            Else


                ' FindFirst searches from the start of the recordset, whatever the current
                ' position. With TypSmeny 7, which GetDovZost passes, it sums field 21 across the
                ' rows where Smena = 7.
                rs.FindFirst("Smena = " & TypSmeny)

                Do While rs.NoMatch = False
                    SumarizeCerp = SumarizeCerp + rs.Fields(14 + TypSmeny).Value
                    rs.FindNext("Smena = " & TypSmeny)
                Loop
            End If

            Return SumarizeCerp

        End If
    End Function

    ''' <summary>
    ''' Tests the three windows in order and stops at the first one that contains rs field 2. Start
    ''' times come from settrs fields 15-17 and end times from fields 18-20, both added to dt, and
    ''' Out receives that window's start.
    ''' </summary>
    Private Function CheckPrestOd(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        For i As Short = 0 To 2
            Dim time1, time2 As Date
            time1 = dt + settrs.Fields(15 + i).Value
            time2 = dt + settrs.Fields(18 + i).Value
            ' Handles a window that crosses midnight. For example, 22:00 to 06:00 has its end
            ' moved to 06:00 the next day, so a time of 23:30 falls inside it.
            If time2 < time1 Then
                time2 = DateAdd(DateInterval.DayOfYear, 1, time2)
            End If

            ' A window whose start equals its end counts as unset and is skipped.
            If time1 <> time2 Then
                If rs.Fields(2).Value >= time1 And rs.Fields(2).Value <= time2 Then
                    Out = time1
                    Return True
                End If
            End If

        Next
        Return False
    End Function

    ''' <summary>
    ''' Same window test as CheckPrestOd, but it checks rs field 1 and returns the window's end in
    ''' Out.
    ''' </summary>
    Private Function CheckPrestDo(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        For i As Short = 0 To 2
            Dim time1, time2 As Date
            time1 = dt + settrs.Fields(15 + i).Value
            time2 = dt + settrs.Fields(18 + i).Value
            If time2 < time1 Then
                time2 = DateAdd(DateInterval.DayOfYear, 1, time2)
            End If

            If time1 <> time2 Then
                If rs.Fields(1).Value >= time1 And rs.Fields(1).Value <= time2 Then
                    Out = time2
                    Return True
                End If
            End If

        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns field 3 of the first row with Type above 1 and Smena 4. If no row matches, the
    ''' function ends without an assignment and returns 0.
    ''' </summary>
    Private Function SumAllDay(ByRef rs As DAO.Recordset) As Short
        rs.FindFirst("Type > 1 AND Smena = 4")
        If rs.NoMatch = False Then
            Return rs.Fields(3).Value
        End If
    End Function

    ''' <summary>
    ''' Adds CalcHours2 spans (field 1 to field 2) for every row of type iType, excluding Smena 4
    ''' rows, which SumAllDay reads instead.
    ''' </summary>
    Private Function SumHours(ByRef rs As DAO.Recordset, ByRef iType As Short) As Decimal
        SumHours = 0
        rs.FindFirst("Type = " & iType & " AND Smena <> 4")
        Do While rs.NoMatch = False

            SumHours += CalcHours2(rs.Fields(1).Value, rs.Fields(2).Value)
            rs.FindNext("Type = " & iType & " AND Smena <> 4")
        Loop
    End Function

    ''' <summary>
    ''' Rounds the start up and the end down to pdint minutes, then adds 24 hours for each day unit
    ''' DateDiff1 reports. With pdint 15 on one day, 7:05 to 15:50 becomes 7.25 to 15.75, which is
    ''' 8.5 hours. A pdint of 0 makes the integer division throw.
    ''' </summary>
    Private Function CalcHours1(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        Dim temp, p As Decimal

        'PRETÉKY NEMANI
        temp = (((Hour(time1) * 60 + Minute(time1) + (pdint - 1)) \ pdint) * pdint) / 60
        p = (((Hour(time2) * 60 + Minute(time2)) \ pdint) * pdint) / 60
        CalcHours1 = p + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - temp
    End Function

    ''' <summary>
    ''' Uses a fixed 6-minute grid, rounding the start down and the end up. For example, 7:05 to
    ''' 15:50 becomes 7.0 to 15.9, which is 8.9 hours.
    ''' </summary>
    Private Function CalcHours2(ByVal time1 As Date, ByVal time2 As Date) As Decimal
        Dim temp, p As Decimal

        'KE6DY PRET9KY SMANI NA V9OBEC MANo
        temp = (((Hour(time1) * 60 + Minute(time1)) \ 6) * 6) / 60
        p = (((Hour(time2) * 60 + Minute(time2) + 5) \ 6) * 6) / 60
        CalcHours2 = p + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - temp
    End Function

    ''' <summary>
    ''' Reverses CalcHours1's rounding: the start goes down and the end goes up. With pdint 30, 7:05
    ''' to 15:50 becomes 7.0 to 16.0, which is 9.0 hours.
    ''' </summary>
    Private Function CalcHours3(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        Dim temp, p As Decimal

        'PRETÉKY nezaoka3emùòvat
        temp = (((Hour(time1) * 60 + Minute(time1)) \ pdint) * pdint) / 60
        p = (((Hour(time2) * 60 + Minute(time2) + (pdint - 1)) \ pdint) * pdint) / 60

        CalcHours3 = p + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - temp

    End Function

    Private Function GetDovZost(ByRef rs As DAO.Recordset) As Decimal

        ' Any failing step is skipped silently, so the result can stay 0 and recordsets may be
        ' left open.
        On Error Resume Next

        ' Replaces the shared settrs with the settings for this row's PIndex and closes it before
        ' returning. Any caller that later uses CheckPrestOd or CheckPrestDo must reopen settrs
        ' first.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & rs.Fields(9).Value & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim mdovrs As DAO.Recordset = datadb.OpenRecordset(moddennypraccas.CreateDovZostSQL(), DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' In DAO a Filter takes effect only on a recordset opened from the filtered one, which is
        ' why the OpenRecordset call follows.
        mdovrs.Filter = "PIndex = " & rs.Fields(9).Value
        Dim mdovbase As DAO.Recordset = mdovrs
        mdovrs = mdovrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' Subtracts the Smena 7 total, column 21, from field 11 of the current row.
        GetDovZost = rs.Fields(11).Value - SumarizeCerp(mdovrs, 7)

        mdovrs.Close()
        mdovbase.Close()
        settrs.Close()
    End Function

    ''' <summary>
    ''' Calls PridajPec for each day between PeciRS field 6 and today whose weekday is enabled in
    ''' nastrs. It passes the date zac+1 days after field 6.
    ''' </summary>
    Private Sub DoplnVolno(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        Dim End1 As Short
        Dim zac As Short
        Dim DD As Date
        DD = Today
        Dim POE As Double = DD.ToOADate  'prevod dnesneho datumu v OA formate

        Dim dat As Date
        dat = DateValue(PeciRS.Fields(6).Value)

        ' For example, if field 6 is Monday the 1st and today is Friday the 5th, End1 = 4 - 2 = 2.
        ' The loop then tests Monday through Wednesday and adds the 2nd through the 4th. If field
        ' 6 is yesterday or later, End1 is negative and nothing is added.
        End1 = POE - dat.ToOADate - 2   ' kde je koniec hodnoty rozdiel medzi OA datumami.

        For zac = 0 To End1
            dat = DateValue(PeciRS.Fields(6).Value)
            ' With Sunday as day 1, weekday n is enabled by nastrs field 50+n, so Sunday uses
            ' field 51 and Saturday uses field 57.
            Select Case Weekday(Date.FromOADate(dat.ToOADate + zac), FirstDayOfWeek.Sunday)
                Case 1
                    If nastrs.Fields(51).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + zac + 1))
                    End If
                Case 2
                    If nastrs.Fields(52).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + zac + 1))
                    End If
                Case 3
                    If nastrs.Fields(53).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + zac + 1))
                    End If
                Case 4
                    If nastrs.Fields(54).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + zac + 1))
                    End If
                Case 5
                    If nastrs.Fields(55).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + zac + 1))
                    End If
                Case 6
                    If nastrs.Fields(56).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + zac + 1))
                    End If
                Case 7
                    If nastrs.Fields(57).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + zac + 1))
                    End If
            End Select
        Next


    End Sub

    ''' <summary>
    ''' Resets the module-level VP values to defaults and then copies nastrs field 2 into the slot
    ''' chosen by the type code in rs field 4. Nothing is written to the database here.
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
        ' VP24 is the only numeric default set to 1 rather than 0.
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
        VP35 = False
        VP36.Value = "                    "
        vp100 = " "

        ' Type codes without a Case, such as 1 to 3, leave every slot at its default.
        Select Case rs.Fields(4).Value
            Case 4 'dov
                VP11 = nastrs.Fields(2).Value
            Case 5 'zos
                VP12 = nastrs.Fields(2).Value
            Case 6 'nemoc
                VP13 = nastrs.Fields(2).Value
            Case 7 'sprac cesta
                VP14 = nastrs.Fields(2).Value
            Case 8 'skolenie
                VP15 = nastrs.Fields(2).Value
            Case 9 'priprava
                VP16 = nastrs.Fields(2).Value
            Case 10 'ine
                VP17 = nastrs.Fields(2).Value
            Case 12 'soc-neplatene
                VP19 = nastrs.Fields(2).Value
            Case 13 'voľno
                VP20 = nastrs.Fields(2).Value
            Case 14 'soc. nemocenské dávky
                VP21 = nastrs.Fields(2).Value
            ' Code 11 stores the same value in both VP18 and VP22.
            Case 11 'bezpl. dovolenka
                VP18 = nastrs.Fields(2).Value
                VP22 = VP18
        End Select
    End Sub

End Module
