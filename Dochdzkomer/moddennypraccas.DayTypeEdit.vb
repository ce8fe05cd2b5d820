' Rewrites the earliest matching stamp row for one person index and day: it sets the row's type
' from GetDochType, copies field 5 from the source row, and stores nastrs field 2 only in the
' column tied to that type.
Partial Module moddennypraccas

    Public Sub EditToltPec(ByVal PecDat As Date, ByVal ToltPIndex As Short, ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        On Error GoTo ErrorHandler ' ======= ON ERROR OTHER TOLT ======
        Dim newtoltrs As DAO.Recordset
        ' DateValue on both sides compares whole days, so a stamp at any time of that day matches.
        newtoltrs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & CStr(PecDat) & "') AND HodinyvRSmene = 0 AND Type < 3 ORDER BY Date")
        ' With no matching row, Edit raises an error and control jumps to the handler without
        ' writing.
        newtoltrs.Edit()
        Dim docftoltradoch As DAO.Field = newtoltrs.Fields(4)
        docftoltradoch.Value = GetDochType(PeciRS, nastrs, PeciRS.Fields(6).Value)
        newtoltrs.Fields(5).Value = PeciRS.Fields(5).Value
        ' The eight type-specific columns are zeroed first, so only the one picked below holds a
        ' value; for example, type 8 leaves only field 15 set.
        newtoltrs.Fields(11).Value = 0
        newtoltrs.Fields(12).Value = 0
        newtoltrs.Fields(15).Value = 0
        newtoltrs.Fields(16).Value = 0
        newtoltrs.Fields(17).Value = 0
        newtoltrs.Fields(21).Value = 0
        newtoltrs.Fields(18).Value = 0
        newtoltrs.Fields(22).Value = 0
        ' Other type codes leave all eight at zero.
        Select Case newtoltrs.Fields(4).Value
            Case 4
                newtoltrs.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                newtoltrs.Fields(12).Value = nastrs.Fields(2).Value
            Case 8
                newtoltrs.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                newtoltrs.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                newtoltrs.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                newtoltrs.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                newtoltrs.Fields(18).Value = nastrs.Fields(2).Value
                newtoltrs.Fields(22).Value = newtoltrs.Fields(18).Value
        End Select
        newtoltrs.Update()
        Call posledna_zmena()
        newtoltrs.Requery()
        newtoltrs.Close()
        Exit Sub

' The error is not passed to the caller.
ErrorHandler:
        If Not newtoltrs Is Nothing Then newtoltrs.Close()
    End Sub

End Module
