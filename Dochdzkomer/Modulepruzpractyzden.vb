' Deletes, totals and edits a day's rows in the Peciatky table of datadb for one person index,
' each routine opening a DAO recordset filtered by PIndex, the calendar day of the Date column and
' HodinyvRSmene = 0. A row's type in field 4 picks which hours column holds its value: the column
' index is the type plus 7, so 4→11, 5→12, 8→15, 9→16, 10→17, 11→18 and 14→21. The two sums,
' DelToltPec3 and EditToltPec all rely on this mapping. Errors are swallowed: the handlers do
' nothing, except in the sums, which close the recordset and return the partial total.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module Modulepruzpractyzden

    Private Sub DelToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)

        On Error GoTo error_handler

        Dim PeciRS As DAO.Recordset
        ' Only the current row is deleted, the earliest by Date; when nothing matches, nothing is
        ' deleted.
        If pom Then
            ' With pom set, any type 4 row of the day qualifies.
            PeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND Type = 4 ORDER BY Date")
        Else
            ' Otherwise, only a type 4 row qualifies if its time1 has a time of day and its Date
            ' falls exactly at midnight.
            PeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 and type=4 AND timevalue(time1)<>'0:00:00' and timevalue(date)='0:00:00' ORDER BY Date")
        End If
        If Not PeciRS.EOF Then PeciRS.Delete()
        PeciRS.Close()

        Exit Sub

' Any failure ends the routine silently, and nothing is reported to the caller.
error_handler:

    End Sub

    ''' <summary>
    ''' Deletes every row of the day with smena above 4 whose time1 is midnight and whose Date
    ''' carries a time of day. This is the reverse of the pattern in DelToltPec's second filter.
    ''' </summary>
    Private Sub DelToltPec1(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)

        On Error GoTo error_handler
        Dim PeciRS As DAO.Recordset
        PeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>4 and timevalue(time1)='0:00:00' and timevalue(date)<>'0:00:00'  ORDER BY Date")
        ' After Delete the cursor stays on the removed row, so MoveNext is needed to reach the
        ' next one. The loop ends at EOF.
        Do Until PeciRS.EOF
            PeciRS.Delete()
            PeciRS.MoveNext()
        Loop
        PeciRS.Close()
        Exit Sub

error_handler:

    End Sub

    ''' <summary>
    ''' Totals the hours of the day's rows with smena 4 or more, reading for each row the column
    ''' that matches its type. Type 11 and unlisted types add nothing here.
    ''' </summary>
    Private Function Spocitaj2(ByRef PecDat As Date, ByRef ToltPIndex As Short) As Single

        On Error GoTo error_handler

        Dim PeciRS As DAO.Recordset
        Dim ratc As Single
        ratc = 0
        PeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")
        Do Until PeciRS.EOF
            Select Case PeciRS.Fields(4).Value
                Case 4
                    ratc = ratc + PeciRS.Fields(11).Value
                Case 5
                    ratc = ratc + PeciRS.Fields(12).Value
                Case 8
                    ratc = ratc + PeciRS.Fields(15).Value
                Case 9
                    ratc = ratc + PeciRS.Fields(16).Value
                Case 10
                    ratc = ratc + PeciRS.Fields(17).Value
                Case 14
                    ratc = ratc + PeciRS.Fields(21).Value
            End Select
            PeciRS.MoveNext()
        Loop
        If Not PeciRS.BOF Then PeciRS.MovePrevious()

' Normal completion falls through into this label, so the recordset is closed on both paths. After
' an error, the total gathered so far is returned.
error_handler:
        PeciRS.Close()

        Spocitaj2 = ratc
    End Function

    ''' <summary>
    ''' Walks the same rows as Spocitaj2 but sums only field 18 of type 11 rows.
    ''' </summary>
    Private Function Spocitaj3(ByRef PecDat As Date, ByRef ToltPIndex As Short) As Single

        On Error GoTo error_handler

        Dim PeciRS As DAO.Recordset
        Dim ratc As Single
        ratc = 0
        PeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")
        Do Until PeciRS.EOF
            Select Case PeciRS.Fields(4).Value
                Case 11
                    ratc = ratc + PeciRS.Fields(18).Value
            End Select
            PeciRS.MoveNext()
        Loop
        If Not PeciRS.BOF Then PeciRS.MovePrevious()

error_handler:
        PeciRS.Close()

        Spocitaj3 = ratc
    End Function
    ''' <summary>
    ''' Deletes all of the day's rows with smena 4 or more whose time2 is midnight.
    ''' </summary>
    Private Sub DelToltPec2(ByRef PecDat As Date, ByVal ToltPIndex As Short, ByRef pom As Boolean)

        On Error GoTo error_handler
        Dim PeciRS As DAO.Recordset
        PeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4 and timevalue(time2)='0:00:00'  ORDER BY Date")
        Do Until PeciRS.EOF
            PeciRS.Delete()
            PeciRS.MoveNext()
        Loop
        PeciRS.Close()
        Exit Sub

error_handler:

    End Sub
    ''' <summary>
    ''' Resets the shared moddennypraccas.znizit and then deletes rows whose span, extended by the
    ''' interval, still runs past Datum.
    ''' </summary>
    Private Sub DelToltPec3(ByRef PecDat As Date, ByVal ToltPIndex As Short, ByRef pom As Boolean, ByVal Datum As Date, ByVal interval1 As String)
        Dim PeciRS As DAO.Recordset
        Dim dtm As Date
        Dim intervalraw As Single
        moddennypraccas.znizit = 0
        ' interval1 holds minutes as text, and only "1", "15" and "30" are turned into hours, for
        ' example "15" gives 0.25. Any other value leaves intervalraw at 0.
        If interval1 = CStr(1) Then intervalraw = 1 / 60
        If interval1 = CStr(15) Then intervalraw = 15 / 60
        If interval1 = CStr(30) Then intervalraw = 30 / 60
        On Error GoTo error_handler

        PeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")
        ' Starting at the last row, the walk moves back to the latest row whose field 1 is earlier
        ' than Datum. Processing then runs forward from that row.
        If Not PeciRS.EOF Then PeciRS.MoveLast()
        Do Until PeciRS.EOF Or PeciRS.BOF
            If PeciRS.Fields(1).Value < Datum Then Exit Do

            PeciRS.MovePrevious()
        Loop
        ' If no row starts before Datum, the walk hits BOF and processing starts from the first
        ' row.
        If PeciRS.BOF Then PeciRS.MoveFirst()
        Do Until PeciRS.EOF
            Select Case PeciRS.Fields(4).Value
                Case 11
                    ' Type 11 hours are added to znizit before the deletion test, so they count
                    ' even when the row is then removed.
                    moddennypraccas.znizit = moddennypraccas.znizit + PeciRS.Fields(18).Value
            End Select
            ' End time is field 1 plus the type's hours column plus the interval. For example,
            ' type 4 at 08:00 with field 11 = 2 and interval "15" gives 60 × 2.25 = 135 minutes,
            ' so the end is 10:15.
            dtm = DateAdd(DateInterval.Minute, 60 * (PeciRS.Fields(PeciRS.Fields(4).Value + 7).Value + intervalraw), PeciRS.Fields(1).Value)

            ' With Datum at 09:00 the row above is deleted. Rows ending at or before Datum are
            ' kept.
            If Datum < dtm Then PeciRS.Delete()
            PeciRS.MoveNext()
        Loop

        PeciRS.Close()

        Exit Sub

error_handler:

    End Sub
    ''' <summary>
    ''' Rewrites the day's earliest row of type below 3, using the current PeciRS row and the nastrs
    ''' settings. Nothing happens when no such row exists.
    ''' </summary>
    Private Sub EditToltPec(ByVal PecDat As Date, ByVal ToltPIndex As Short, ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)

        On Error GoTo error_handler

        Dim prRS As DAO.Recordset
        prRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND Type < 3 ORDER BY Date")
        If prRS.EOF Then prRS.Close() : Exit Sub
        prRS.Edit()
        prRS.Fields(4).Value = GetDochType(PeciRS, nastrs, PeciRS.Fields(6).Value)
        prRS.Fields(5).Value = PeciRS.Fields(5).Value
        ' All hour columns are zeroed first so that, after the type changes, only the column
        ' matching the new type holds nastrs field 2.
        prRS.Fields(11).Value = 0
        prRS.Fields(12).Value = 0
        prRS.Fields(15).Value = 0
        prRS.Fields(16).Value = 0
        prRS.Fields(17).Value = 0
        prRS.Fields(21).Value = 0
        prRS.Fields(18).Value = 0
        prRS.Fields(22).Value = 0
        Select Case prRS.Fields(4).Value
            Case 4
                prRS.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                prRS.Fields(12).Value = nastrs.Fields(2).Value
            Case 8
                prRS.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                prRS.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                prRS.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                prRS.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                prRS.Fields(18).Value = nastrs.Fields(2).Value
                ' For type 11 the same value is also copied into field 22.
                prRS.Fields(22).Value = prRS.Fields(18).Value
        End Select

        prRS.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        posledna_zmena()
        prRS.Requery()
        prRS.Close()
        Exit Sub

error_handler:

    End Sub

End Module
