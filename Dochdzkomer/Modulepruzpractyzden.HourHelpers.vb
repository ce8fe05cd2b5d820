' Helpers over DAO recordsets that sum numeric columns for a given code, turn pairs of clock times
' into hour counts rounded to minute grids, test times against three windows read from the shared
' settrs recordset, compute a remaining balance, and fill entries for elapsed days. CheckPrestOd
' and CheckPrestDo read settrs directly, so it must already be open and positioned on a row.
' GetDovZost opens settrs itself and closes it before returning. DoplnVolno and PridajNewPec work
' through PridajPec and the module-level VP values rather than return values.
Option Strict Off
Option Explicit On
Imports DAO

Partial Module Modulepruzpractyzden
	
    '----------------------------------
    '-SUMARITES ##########################
    '----------------------------------
	Private Function SumarizeCerp(ByRef rs As DAO.Recordset, ByRef TypSmeny As Short) As Decimal
        
        ' An empty recordset returns 0 before any navigation is attempted.
        SumarizeCerp = 0
        
		If rs.EOF Then
			Exit Function
		End If
		
		'cerper
		If TypSmeny > 25 Then
			rs.MoveFirst()
			
			Do Until rs.EOF
                If rs.Fields(10).Value = 1 Then
				    SumarizeCerp = SumarizeCerp + rs.Fields(13 + TypSmeny).Value
                End If
				rs.MoveNext()
			Loop 
			
			SumarizeCerp = SumarizeCerp
			
		Else 
			
			
			' Code 12 adds column 26 from every record with no filter. Other codes add column
			' 14+TypSmeny only from records whose Smena equals the code; e.g. code 7 sums field
			' 21.
			If TypSmeny = 12 Then
				
				rs.MoveFirst()
				
				Do Until rs.EOF
                    SumarizeCerp = SumarizeCerp + rs.Fields(14 + TypSmeny).Value
					rs.MoveNext()
				Loop 
				
			Else
				
                ' FindFirst searches from the start itself, so no MoveFirst is needed here.
                ' NoMatch ends the loop once FindNext finds nothing further.
                rs.FindFirst("Smena = " & TypSmeny)

                Do Until rs.NoMatch
                    SumarizeCerp = SumarizeCerp + rs.Fields(14 + TypSmeny).Value
                    rs.FindNext("Smena = " & TypSmeny)
                Loop
				
			End If
			
			SumarizeCerp = SumarizeCerp
			
		End If
		
	End Function
	
	''' <summary>
	''' Tries up to three windows from the current settrs row, pairing start column 15+pr with end
	''' column 18+pr, both added to dt. It returns True for the first window that contains rs field
	''' 2, inclusive at both ends, and sets Out to that window's start. Zero-length windows are
	''' skipped.
	''' </summary>
	Private Function CheckPrestOd(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        
		Dim i As Date
		Dim Y As Date
		Dim pr As Short
		
		pr = 0
		Do 
            Y = dt + settrs.Fields(15 + pr).Value 'prechod
            i = dt + settrs.Fields(18 + pr).Value 'prcht
			' An end earlier than the start means the window crosses midnight, so the end moves
			' one day later; e.g. 22:00 to 02:00 becomes 22:00 to 02:00 of the next day.
			If i < Y Then
				i = DateAdd(DateInterval.DayOfYear, 1, i)
			End If
			
			If Y <> i Then
				If rs.Fields(2).Value >= Y And rs.Fields(2).Value <= i Then
					Out = Y
					CheckPrestOd = True
					Exit Function
				End If
			End If
			
			pr = pr + 1
		Loop Until pr > 2
		
		CheckPrestOd = False
		
	End Function
	
	''' <summary>
	''' Uses the same three windows as CheckPrestOd, but tests rs field 1 and returns the window end
	''' in Out.
	''' </summary>
	Private Function CheckPrestDo(ByRef Out As Date, ByVal rs As DAO.Recordset, ByVal dt As Date) As Boolean
        
		Dim i As Date
		Dim Y As Date
		Dim pr As Short
		pr = 0
		
		Do 
            Y = dt + settrs.Fields(15 + pr).Value 'prechod
            i = dt + settrs.Fields(18 + pr).Value 'prcht
			If i < Y Then
				i = DateAdd(DateInterval.DayOfYear, 1, i)
			End If
			
			If Y <> i Then
				If rs.Fields(1).Value >= Y And rs.Fields(1).Value <= i Then
					Out = i
					CheckPrestDo = True
					Exit Function
				End If
			End If
			
			pr = pr + 1
		Loop Until pr > 2
		
		CheckPrestDo = False
		
	End Function
	
	
	''' <summary>
	''' Returns field 3 of the first record with Type above 1 and Smena 4. When no record matches,
	''' the result is never set and stays 0.
	''' </summary>
	Private Function SumAllDay(ByRef rs As DAO.Recordset) As Short
        
		rs.FindFirst("Type > 1 AND Smena = 4")
		
		If Not rs.NoMatch Then
            SumAllDay = rs.Fields(3).Value
		End If
		
	End Function
	
	''' <summary>
	''' Adds CalcHours2 of fields 1 and 2 over every record of the given type except Smena 4. The
	''' total starts from the default 0 and stays 0 when nothing matches.
	''' </summary>
	Private Function SumHours(ByRef rs As DAO.Recordset, ByRef iType As Short) As Decimal
        
		rs.FindFirst("Type = " & iType & " AND Smena <> 4")
		
		Do Until rs.NoMatch
			SumHours = SumHours + CalcHours2(rs.Fields(1).Value, rs.Fields(2).Value)
			rs.FindNext("Type = " & iType & " AND Smena <> 4")
		Loop 
		
	End Function
	
    ''' <summary>
    ''' Rounds the start up and the end down to a pdint-minute grid, so only whole intervals count;
    ''' e.g. pdint 15, 7:05 to 15:50 on one day gives 15.75 - 7.25 = 8.5. The day difference from
    ''' DateDiff1 adds 24 hours per day. A pdint of 0 raises a division error.
    ''' </summary>
    Private Function CalcHours1(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        Dim tc1 As Decimal
        Dim tc2 As Decimal
        tc1 = ((Hour(time1) * 60 + Minute(time1) + (pdint - 1)) \ pdint) * pdint / 60
        tc2 = ((Hour(time2) * 60 + Minute(time2)) \ pdint) * pdint / 60
        CalcHours1 = tc2 + (DateDiff1(DateInterval.DayOfYear, time1, time2) * 24) - tc1
    End Function

    ''' <summary>
    ''' Rounds the start down and the end up to a fixed six-minute grid, the opposite of CalcHours1;
    ''' e.g. 7:05 to 15:50 gives 15.9 - 7.0 = 8.9.
    ''' </summary>
    Private Function CalcHours2(ByVal time1 As Date, ByVal time2 As Date) As Decimal
        Dim tc1 As Decimal
        Dim tc2 As Decimal
        tc1 = ((Hour(time1) * 60 + Minute(time1)) \ 6) * 6 / 60
        tc2 = ((Hour(time2) * 60 + Minute(time2) + 5) \ 6) * 6 / 60
        CalcHours2 = tc2 + (DateDiff1(DateInterval.DayOfYear, time1, time2) * 24) - tc1
    End Function

    ''' <summary>
    ''' Same as CalcHours2, but the grid is pdint minutes instead of 6.
    ''' </summary>
    Private Function CalcHours3(ByVal time1 As Date, ByVal time2 As Date, ByVal pdint As Short) As Decimal
        Dim tc1 As Decimal
        Dim tc2 As Decimal
        tc1 = ((Hour(time1) * 60 + Minute(time1)) \ pdint) * pdint / 60
        tc2 = ((Hour(time2) * 60 + Minute(time2) + (pdint - 1)) \ pdint) * pdint / 60
        CalcHours3 = tc2 + (DateDiff1(DateInterval.DayOfYear, time1, time2) * 24) - tc1
    End Function

    Private Function GetDovZost(ByRef rs As DAO.Recordset) As Decimal
        'precita dovolenove fondy zo zvoleného obdobia u aktuálneho zamestnanca
        On Error Resume Next

        ' Replaces the shared settrs with the rows for this PIndex, taken from rs field 9. It is
        ' closed at the end, so callers cannot rely on it afterwards.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & rs.Fields(9).Value & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)

        Dim tmprs As DAO.Recordset = datadb.OpenRecordset(CreateDovZostSQL(), DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' A DAO Filter takes effect only on recordsets opened from it, so a filtered copy is
        ' opened and the unfiltered one is closed.
        tmprs.Filter = "PIndex = " & rs.Fields(9).Value
        Dim fltrs As DAO.Recordset = tmprs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        tmprs.Close()
        tmprs = fltrs

        ' The balance is rs field 11 minus the code-7 sum, which is field 21 of rows with Smena 7.
        GetDovZost = rs.Fields(11).Value - SumarizeCerp(tmprs, 7)

        tmprs.Close()
        settrs.Close()

    End Function
	
	
    Private Sub DoplnVolno(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        'automaticky doplní volno na konci obdobia

        Dim i As Short
        Dim dni As Short
        Dim d As Date
        Dim pd As Date


        d = Today
        pd = DateValue(PeciRS.Fields(6).Value)

        ' Counts days from the start date in field 6 up to two days before today; e.g. a start on
        ' the 10th with today the 15th gives dni 3, so days 10 to 13 are checked. A negative count
        ' runs no iterations.
        dni = d.ToOADate - pd.ToOADate - 2

        Dim PSm As Short
        Dim PTy As Short

        For i = 0 To dni
            ' The start date is read again from field 6 on each pass rather than kept from before
            ' the loop.
            pd = DateValue(PeciRS.Fields(6).Value)
            ' Weekday with Sunday as 1 selects nastrs field 50 plus the weekday, which is fields
            ' 51 to 57. When that flag is True, PridajPec is called for the following day, and
            ' fields 0 and 5 are then written back from PTy and PSm captured before the call.
            Select Case Weekday(System.DateTime.FromOADate(pd.ToOADate + i), FirstDayOfWeek.Sunday)

                Case 1

                    If nastrs.Fields(51).Value = True Then
                        PTy = PeciRS.Fields(0).Value
                        PSm = PeciRS.Fields(5).Value
                        pd = DateValue(PeciRS.Fields(6).Value)
                        PridajPec(PeciRS, PTy, PSm, nastrs, System.DateTime.FromOADate(pd.ToOADate + i + 1))
                        PeciRS.Fields(5).Value = PSm
                        PeciRS.Fields(0).Value = PTy
                    End If
                Case 2

                    If nastrs.Fields(52).Value = True Then
                        PTy = PeciRS.Fields(0).Value
                        PSm = PeciRS.Fields(5).Value
                        pd = DateValue(PeciRS.Fields(6).Value)
                        PridajPec(PeciRS, PTy, PSm, nastrs, System.DateTime.FromOADate(pd.ToOADate + i + 1))
                        PeciRS.Fields(5).Value = PSm
                        PeciRS.Fields(0).Value = PTy
                    End If
                Case 3

                    If nastrs.Fields(53).Value = True Then
                        PTy = PeciRS.Fields(0).Value
                        PSm = PeciRS.Fields(5).Value
                        pd = DateValue(PeciRS.Fields(6).Value)
                        PridajPec(PeciRS, PTy, PSm, nastrs, System.DateTime.FromOADate(pd.ToOADate + i + 1))
                        PeciRS.Fields(5).Value = PSm
                        PeciRS.Fields(0).Value = PTy
                    End If
                Case 4

                    If nastrs.Fields(54).Value = True Then
                        PTy = PeciRS.Fields(0).Value
                        PSm = PeciRS.Fields(5).Value
                        pd = DateValue(PeciRS.Fields(6).Value)
                        PridajPec(PeciRS, PTy, PSm, nastrs, System.DateTime.FromOADate(pd.ToOADate + i + 1))
                        PeciRS.Fields(5).Value = PSm
                        PeciRS.Fields(0).Value = PTy
                    End If
                Case 5

                    If nastrs.Fields(55).Value = True Then
                        PTy = PeciRS.Fields(0).Value
                        PSm = PeciRS.Fields(5).Value
                        pd = DateValue(PeciRS.Fields(6).Value)
                        PridajPec(PeciRS, PTy, PSm, nastrs, System.DateTime.FromOADate(pd.ToOADate + i + 1))
                        PeciRS.Fields(5).Value = PSm
                        PeciRS.Fields(0).Value = PTy
                    End If
                Case 6

                    If nastrs.Fields(56).Value = True Then
                        PTy = PeciRS.Fields(0).Value
                        PSm = PeciRS.Fields(5).Value
                        pd = DateValue(PeciRS.Fields(6).Value)
                        PridajPec(PeciRS, PTy, PSm, nastrs, System.DateTime.FromOADate(pd.ToOADate + i + 1))
                        PeciRS.Fields(5).Value = PSm
                        PeciRS.Fields(0).Value = PTy
                    End If
                Case 7

                    If nastrs.Fields(57).Value = True Then
                        PTy = PeciRS.Fields(0).Value
                        PSm = PeciRS.Fields(5).Value
                        pd = DateValue(PeciRS.Fields(6).Value)
                        PridajPec(PeciRS, PTy, PSm, nastrs, System.DateTime.FromOADate(pd.ToOADate + i + 1))
                        PeciRS.Fields(5).Value = PSm
                        PeciRS.Fields(0).Value = PTy
                    End If
            End Select
        Next

    End Sub

    Private Sub PridajNewPec(ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        ' Resets every VP value before one slot is filled. VP24 starts at 1, VP36 holds twenty
        ' spaces and vp100 holds one space.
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

        ' The code in rs field 4 picks the slot for the nastrs field 2 value. Codes 4 to 10 and 12
        ' to 14 go to VP(code+7), code 11 fills both VP18 and VP22, and any other code leaves
        ' every slot at its reset value.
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
