' These routines adjust the Peciatky stamp rows of one PIndex on one calendar day, always limited
' to rows with HodinyvRSmene = 0, through the shared datadb connection. Each builds its SQL by
' concatenating the index and the date, opens a recordset and then deletes, sums or rewrites the
' matching rows. Each hours value sits in the field numbered type plus 7, where the type is field
' 4; type 9, for example, uses field 16. With On Error GoTo error_, any failure jumps straight to
' the end, so remaining rows are left untouched.
Imports DAO
Partial Module modpruzpracden
    Private Sub DelToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)
        Dim rs As Recordset
        On Error GoTo error_

        ' pom picks the scope: True deletes every type 4 row of the day, while False deletes only
        ' those whose time1 is not midnight and whose Date carries no time part.
        If pom = True Then

            'vymaze vsetko, okrem hodin (aj ked ktere su tam?)
            rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND Type = 4 ORDER BY Date")
        Else
            rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 and type=4 AND timevalue(time1)<>'0:00:00' and timevalue(date)='0:00:00' ORDER BY Date")
        End If

        Do Until rs.EOF
            ' After a DAO Delete the current row is gone, so MoveNext is needed to reach the next
            ' candidate.
            rs.Delete()
            rs.MoveNext()
        Loop
        rs.Close()
error_:
    End Sub
    Private Sub DelToltPec1(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)
        'vymaze vsetko ked je prazdna smena 
        On Error GoTo error_
        Dim rs As Recordset
        ' This targets the opposite pattern to the pom = False case: smena above 4, a midnight
        ' time1 and a Date that has a time part.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>4 and timevalue(time1)='0:00:00' and timevalue(date)<>'0:00:00'  ORDER BY Date")
        Do Until rs.EOF
            rs.Delete()
            rs.MoveNext()
        Loop
        rs.Close()
error_:
    End Sub
    Private Function Spocitaj2(ByRef PecDat As Date, ByRef ToltPIndex As Short) As Single
        'vrati cas za obed
        On Error GoTo error_
        Dim rs As Recordset

        Spocitaj2 = 0

        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")

        Do Until rs.EOF
            ' Field 4 is the type, and it chooses which hours column to add, always field type
            ' plus 7; for example, type 5 adds field 12. Types not listed add nothing.
            Select Case rs.Fields(4).Value
                Case 4 : Spocitaj2 = Spocitaj2 + rs.Fields(11).Value
                Case 5 : Spocitaj2 = Spocitaj2 + rs.Fields(12).Value
                Case 8 : Spocitaj2 = Spocitaj2 + rs.Fields(15).Value
                Case 9 : Spocitaj2 = Spocitaj2 + rs.Fields(16).Value
                Case 10 : Spocitaj2 = Spocitaj2 + rs.Fields(17).Value
                Case 14 : Spocitaj2 = Spocitaj2 + rs.Fields(21).Value
            End Select
            rs.MoveNext()
        Loop
        If rs.BOF = False Then
            rs.MovePrevious()
        End If
error_:
        rs.Close()
    End Function
    Private Function Spocitaj3(ByRef PecDat As Date, ByRef ToltPIndex As Short) As Single
        'vrati cas za obed
        On Error GoTo error_
        Dim rs As Recordset

        Spocitaj3 = 0

        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")

        Do Until rs.EOF
            ' Only type 11 rows count, and their hours live in field 18.
            If rs.Fields(4).Value = 11 Then
                Spocitaj3 = Spocitaj3 + rs.Fields(18).Value
            End If
            rs.MoveNext()
        Loop
        If rs.BOF = False Then
            rs.MovePrevious()
        End If
error_:
        rs.Close()
    End Function

    Private Sub DelToltPec2(ByRef PecDat As Date, ByVal ToltPIndex As Short, ByRef pom As Boolean)
        On Error GoTo error_
        Dim rs As Recordset
        ' This deletes rows whose time2 is midnight, meaning no second time was recorded.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4 and timevalue(time2)='0:00:00'  ORDER BY Date")
        Do Until rs.EOF
            rs.Delete()
            rs.MoveNext()
        Loop
        rs.Close()
error_:
    End Sub
    Private Sub EditToltPec(ByVal PecDat As Date, ByVal ToltPIndex As Short, ByRef PeciRS As Recordset, ByRef nastrs As Recordset)
        Dim rs As Recordset
        On Error GoTo error_

        ' Only the first row in Date order is edited. With no matching row, Edit fails and the
        ' code jumps to error_.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND Type < 3 ORDER BY Date") ' Nahodilo by sa vymazat vsetko

        rs.Edit()

        rs.Fields(4).Value = GetDochType(PeciRS, nastrs, PeciRS.Fields(6).Value)
        rs.Fields(5).Value = PeciRS.Fields(5).Value
        ' All hours columns are zeroed first, so after the type changes only the column of the new
        ' type holds a value.
        rs.Fields(11).Value = 0
        rs.Fields(12).Value = 0
        rs.Fields(15).Value = 0
        rs.Fields(16).Value = 0
        rs.Fields(17).Value = 0
        rs.Fields(21).Value = 0
        rs.Fields(18).Value = 0
        rs.Fields(22).Value = 0

        Select Case rs.Fields(4).Value
            Case 4 : rs.Fields(11).Value = nastrs.Fields(2).Value
            Case 5 : rs.Fields(12).Value = nastrs.Fields(2).Value
            Case 8 : rs.Fields(15).Value = nastrs.Fields(2).Value
            Case 9 : rs.Fields(16).Value = nastrs.Fields(2).Value
            Case 10 : rs.Fields(17).Value = nastrs.Fields(2).Value
            Case 14 : rs.Fields(21).Value = nastrs.Fields(2).Value
            ' Type 11 also mirrors its hours into field 22.
            Case 11 : rs.Fields(18).Value = nastrs.Fields(2).Value : rs.Fields(22).Value = rs.Fields(18).Value
            Case Else
        End Select

        rs.Update(1, False)
        ' posledna_zmena is called only after the Update succeeds.
        posledna_zmena()
        rs.Requery()

error_:
        If Not rs Is Nothing Then rs.Close()
    End Sub

    Private Sub DelToltPec3(ByRef PecDat As Date, ByVal ToltPIndex As Short, ByRef pom As Boolean, ByVal Datum As Date, ByVal interval1 As String)
        'vymaze cas za obed - vymaze vsetko, co je 
        Dim rs As Recordset
        Dim datum1 As Date
        Dim j As Single
        ' znizit is module state that is reset here and then accumulates the type 11 hours of the
        ' scanned rows.
        znizit = 0
        ' The interval in minutes becomes hours: "1" gives 1/60, "15" gives 0.25 and "30" gives
        ' 0.5. Any other value leaves j at 0.
        If interval1 = CStr(1.0) Then j = 0.0166666666666667
        If interval1 = CStr(15.0) Then j = 0.25
        If interval1 = CStr(30.0) Then j = 0.5


        On Error GoTo error_
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")
        ' Walking back from the last row stops at the latest row before Datum, so the second loop
        ' starts there.
        If rs.EOF = False Then rs.MoveLast()
        Do Until rs.EOF Or rs.BOF
            If rs.Fields(1).Value >= Datum Then
                rs.MovePrevious()
            Else : Exit Do
            End If
        Loop
        ' If every row is at or after Datum, the walk runs off the start, and the loop resumes
        ' from the first row.
        If rs.BOF = True And rs.EOF = False Then rs.MoveFirst()
        Do Until rs.EOF
            If rs.Fields(4).Value = 11 Then
                znizit = znizit + rs.Fields(18).Value
            End If
            ' The end time is field 1 plus (type hours + j) hours. For example, 12:00 with 0.5
            ' hours and j 0.25 gives 45 minutes, so the end is 12:45; a Datum of 12:30 lies before
            ' it, so the row is deleted.
            datum1 = DateAdd(DateInterval.Minute, 60 * (rs.Fields(rs.Fields(4).Value + 7).Value + j), rs.Fields(1).Value)
            If Datum < datum1 Then rs.Delete()
            rs.MoveNext()

        Loop
        rs.Close()
error_:
    End Sub
End Module
