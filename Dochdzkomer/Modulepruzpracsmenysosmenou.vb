' Removes or rewrites the Peciatky records that hold a person's shift stamps on one calendar day,
' matching rows by PIndex and by the day part of Date and ignoring rows whose HodinyvRSmene is
' non-zero. Each routine opens a DAO recordset on the module-level datadb, then deletes or edits
' the matching rows. On any error, control jumps to the Err_Renamed label and the routine ends
' quietly.
Partial Module Modulepruzpracsmenysosmenou
    Private Sub DelToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)
        On Error GoTo Err_Renamed
        Dim vyhbaRS As DAO.Recordset
        If pom Then
            ' Matching is by calendar day, because DateValue drops the time part on both sides.
            ' With pom True, every type 4 row that day qualifies.
            vyhbaRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & CStr(PecDat) & "') AND HodinyvRSmene = 0 AND Type = 4 ORDER BY Date")
        Else
            ' With pom False, only type 4 rows with a non-zero time1 and a midnight Date time are
            ' candidates.
            vyhbaRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & CStr(PecDat) & "') AND HodinyvRSmene = 0 and type=4 AND timevalue(time1)<>'0:00:00' and timevalue(date)='0:00:00' ORDER BY Date")
        End If
        ' Only the first matching record, the earliest by Date, is deleted. With no match, Delete
        ' raises an error and the jump to Err_Renamed ends the sub after closing the recordset.
        vyhbaRS.Delete()
        vyhbaRS.Close()
        vyhbaRS = Nothing
Err_Renamed:
        If Not vyhbaRS Is Nothing Then vyhbaRS.Close()
    End Sub
    Private Sub DelToltPec1(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)
        On Error GoTo Err_Renamed
        Dim vyhbaRS As DAO.Recordset
        vyhbaRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & CStr(PecDat) & "') AND HodinyvRSmene = 0 AND smena>4 and timevalue(time1)='0:00:00' and timevalue(date)<>'0:00:00'  ORDER BY Date")

        ' Each Delete is followed by MoveNext, so the loop removes every matching row, not only
        ' the first.
        Do While Not vyhbaRS.EOF
            vyhbaRS.Delete()
            vyhbaRS.MoveNext()
        Loop

        vyhbaRS.Close()
Err_Renamed:
    End Sub
    Private Sub DelToltPec2(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)
        On Error GoTo Err_Renamed
        Dim vyhbaRS As DAO.Recordset
        ' Unlike DelToltPec1, shift 4 is included here, and the filter is on an empty time2
        ' instead of time1.
        vyhbaRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & CStr(PecDat) & "') AND HodinyvRSmene = 0 AND smena>=4 and timevalue(time2)='0:00:00'  ORDER BY Date")

        Do While Not vyhbaRS.EOF
            vyhbaRS.Delete()
            vyhbaRS.MoveNext()
        Loop

        vyhbaRS.Close()
Err_Renamed:
    End Sub
    Private Sub EditToltPec(ByVal PecDat As Date, ByVal ToltPIndex As Short, ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        On Error GoTo Err_Renamed
        Dim vyhbaRS As DAO.Recordset
        ' Only the first row with Type below 3, the earliest by Date, is edited. With no match,
        ' Edit raises an error that ends the sub.
        vyhbaRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & CStr(PecDat) & "') AND HodinyvRSmene = 0 AND Type < 3 ORDER BY Date")

        'SSS aktualizovat zaznam v tabulke Peciatky
        vyhbaRS.Edit()
        vyhbaRS.Fields(4).Value = GetDochType(PeciRS, nastrs, PeciRS.Fields(6).Value)
        vyhbaRS.Fields(5).Value = PeciRS.Fields(5).Value
        ' All type-specific amount fields are cleared first, so at most one holds a value after
        ' the Select.
        vyhbaRS.Fields(11).Value = 0
        vyhbaRS.Fields(12).Value = 0
        vyhbaRS.Fields(15).Value = 0
        vyhbaRS.Fields(16).Value = 0
        vyhbaRS.Fields(17).Value = 0
        vyhbaRS.Fields(21).Value = 0
        vyhbaRS.Fields(18).Value = 0
        vyhbaRS.Fields(22).Value = 0
        ' For example, a type of 9 writes the nastrs amount into field 16, and the other fields
        ' stay 0. Type 11 fills both 18 and 22. Any type not listed leaves all of them 0.
        Select Case vyhbaRS.Fields(4).Value
            Case 4
                vyhbaRS.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                vyhbaRS.Fields(12).Value = nastrs.Fields(2).Value
            Case 8
                vyhbaRS.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                vyhbaRS.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                vyhbaRS.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                vyhbaRS.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                vyhbaRS.Fields(18).Value = nastrs.Fields(2).Value
                vyhbaRS.Fields(22).Value = vyhbaRS.Fields(18).Value
        End Select
        vyhbaRS.Update()
        ' posledna_zmena runs only after Update succeeds.
        posledna_zmena()
        vyhbaRS.Requery()
        vyhbaRS.Close()
        vyhbaRS = Nothing
Err_Renamed:
        If Not vyhbaRS Is Nothing Then vyhbaRS.Close()
    End Sub
End Module
