' These routines maintain Type 5 rows of the Peciatky table for the person whose PIndex is in
' field 0 of PeciRS, using the shared connection datadb. PridajPecPo and PridajPecPoIny each look
' for a matching row to edit and otherwise insert a fully initialised one. Both also jump to the
' insert path when any error is raised after On Error. Both paths end in Update(1),
' posledna_zmena, Requery and Close. DelPecPoIny removes one row for a date. Module state VP22,
' VP31 and VP33 is read and written along the way.
Imports Microsoft.VisualBasic.Compatibility
Imports AxSocketMasterOCXLib
Imports SocketMasterOCXLib
Imports Microsoft.Win32
Imports System.Reflection


Partial Module Modulepruzpractyzden
    Private Sub PridajPecPo(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByVal DajDen1 As Date, ByRef DajDen2 As Date, ByVal DajDen3 As Date)
        If VP23 = 0 Then VP33 = VP33
        On Error GoTo ovetko
        Dim aaa As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")
        ' FindLast on a Time1-ordered set picks the latest row whose Time2 falls on DajDen3's
        ' date; when settings field 47 is true, Time1's time of day must also equal DajDen3's.
        aaa.FindLast("DateValue(Time2) = DateValue('" & DateValue(DajDen3) & "')" & IIf(nastrs.Fields(47).Value, " and timeValue(Time1) = timevalue('" & TimeValue(DajDen3) & "')", ""))
        If aaa.NoMatch Then GoTo ovetko
        ' Edit comes before the field 5 check, so a row with field 5 = 11 is still saved unchanged
        ' at hotovo.
        aaa.Edit()
        If aaa.Fields(5).Value = 11 Then GoTo hotovo
        aaa.Fields(2).Value = DajDen2
        ' The hours are computed from the row's Time1, its newly set Time2 and the two day
        ' arguments. A positive result writes VP33 into the column chosen by field 4; otherwise
        ' that column is zeroed.
        Dim hodiny As Decimal = CalcHours10(aaa.Fields(1).Value, aaa.Fields(2).Value, DajDen1, DajDen3, aaa.Fields(4).Value, nastrs, False)
        If hodiny > 0 Then
            ' Mapping of field 4 to column: 4→11, 5→12, 8→15, 9→16, 10→17, 14→21, and 11→18 and
            ' 22. Any other value leaves every column as it was; for example, field 4 = 9 writes
            ' column 16.
            Select Case aaa.Fields(4).Value
                Case 4 : aaa.Fields(11).Value = VP33
                Case 5 : aaa.Fields(12).Value = VP33
                Case 8 : aaa.Fields(15).Value = VP33
                Case 9 : aaa.Fields(16).Value = VP33
                Case 10 : aaa.Fields(17).Value = VP33
                Case 14 : aaa.Fields(21).Value = VP33
                Case 11 : aaa.Fields(18).Value = VP33 : aaa.Fields(22).Value = VP33
            End Select
        Else
            Select Case aaa.Fields(4).Value
                Case 4 : aaa.Fields(11).Value = 0
                Case 5 : aaa.Fields(12).Value = 0
                Case 8 : aaa.Fields(15).Value = 0
                Case 9 : aaa.Fields(16).Value = 0
                Case 10 : aaa.Fields(17).Value = 0
                Case 14 : aaa.Fields(21).Value = 0
                Case 11 : aaa.Fields(18).Value = 0 : aaa.Fields(22).Value = 0
            End Select
        End If
        GoTo hotovo
ovetko:
        ' This point is reached both on no match and on any error after On Error. The filtered set
        ' is closed, if it was opened, and the whole table is reopened for AddNew.
        If aaa IsNot Nothing Then aaa.Close()
        aaa = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        aaa.AddNew()
        aaa.Fields(0).Value = PeciRS.Fields(0).Value
        aaa.Fields(1).Value = DajDen1
        aaa.Fields(2).Value = DajDen2
        ' Field 3 becomes 5, or 3 when the source row's field 5 is 11.
        aaa.Fields(3).Value = IIf(PeciRS.Fields(5).Value <> 11, 5, 3)
        aaa.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen1)
        aaa.Fields(5).Value = PeciRS.Fields(5).Value
        aaa.Fields(6).Value = DajDen1
        Dim osoby As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        ' Field 7 copies field 12 of the first Persons row for this PIndex by OIndex order.
        aaa.Fields(7).Value = osoby.Fields(12).Value : osoby.Close()
        aaa.Fields(8).Value = 0
        aaa.Fields(9).Value = 0
        aaa.Fields(10).Value = 0
        aaa.Fields(11).Value = 0
        aaa.Fields(12).Value = 0
        aaa.Fields(13).Value = 0
        aaa.Fields(14).Value = 0
        aaa.Fields(15).Value = 0
        aaa.Fields(16).Value = 0
        aaa.Fields(17).Value = 0
        aaa.Fields(18).Value = 0
        aaa.Fields(19).Value = 0
        aaa.Fields(20).Value = 0
        aaa.Fields(21).Value = 0
        aaa.Fields(22).Value = 0
        aaa.Fields(23).Value = 0
        ' Field 24 is the only one of columns 8–34 initialised to 1; all the others start at 0.
        aaa.Fields(24).Value = 1
        aaa.Fields(25).Value = 0
        aaa.Fields(26).Value = 0
        aaa.Fields(27).Value = 0
        aaa.Fields(28).Value = 0
        aaa.Fields(29).Value = 0
        aaa.Fields(30).Value = 0
        aaa.Fields(31).Value = 0
        aaa.Fields(32).Value = 0
        aaa.Fields(33).Value = 0
        aaa.Fields(34).Value = 0
        Select Case aaa.Fields(4).Value
            Case 4 : aaa.Fields(11).Value = VP33
            Case 5 : aaa.Fields(12).Value = VP33
            Case 8 : aaa.Fields(15).Value = VP33
            Case 9 : aaa.Fields(16).Value = VP33
            Case 10 : aaa.Fields(17).Value = VP33
            Case 14 : aaa.Fields(21).Value = VP33
            ' For type 11 the insert path writes column 18 and also stores VP33 in VP31.
            Case 11 : aaa.Fields(18).Value = VP33 : VP31 = VP33
        End Select
        aaa.Fields(35).Value = 0
        ' Field 36 is initialised to a string of 20 spaces.
        aaa.Fields(36).Value = "                    "
hotovo:
        ' The edit and insert paths both converge here. Update(1) is DAO's regular update, and
        ' posledna_zmena runs after every save.
        aaa.Update(1)
        posledna_zmena()
        aaa.Requery()
        aaa.Close()
    End Sub

    Private Sub DelPecPoIny(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef PecDat As Date)
        On Error GoTo ovetko
        Dim aaa As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")
        ' Only the first Type 5 row whose Time1 falls on PecDat's date is deleted; other rows on
        ' that date stay.
        aaa.FindFirst("DateValue(Time1) = DateValue('" & DateValue(PecDat) & "')")
        If aaa.NoMatch Then aaa.Close() : Exit Sub
        aaa.Delete()
        aaa.Close()
        Exit Sub
ovetko:
        ' An error closes the recordset if it was opened and ends quietly without deleting.
        If aaa IsNot Nothing Then aaa.Close()
    End Sub

    Private Sub PridajPecPoIny(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef PecDat As Date)
        Dim tt1 As Single = GetDochType(PeciRS, nastrs, PecDat)
        ' When the computed type is 4, nothing is written.
        If tt1 = 4 Then Exit Sub
        ' VP22 is adjusted temporarily. It is restored on the early exit below and at the end, so
        ' callers see it unchanged on those paths.
        Dim povodneVP22 As Single = VP22
        If nastrs.Fields(47).Value Then
            Dim doterazVP22 As Single = VP22
            ' When settings field 47 is true, the amount from Spocitaj2 for this date and person
            ' is added to VP22 first.
            VP22 = doterazVP22 + Spocitaj2(DateValue(PecDat), PeciRS.Fields(0).Value)
        End If
        ' The value written is field 26 minus VP22, so the routine stops if that would be
        ' negative. For example, 8 − 6 writes 2, while 8 − 9 exits with VP22 restored.
        If nastrs.Fields(26).Value - VP22 < 0 Then VP22 = povodneVP22 : Exit Sub
        ' The new row's Time1 time is one minute after the source row's Time1; for example, 07:59
        ' gives 08:00.
        Dim casPo As Date = DateAdd(DateInterval.Minute, 1, PeciRS.Fields(1).Value)
        On Error GoTo ovetko
        Dim aaa As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")
        ' The row to edit must share PecDat's date and have a Time1 time equal to the source row's
        ' field 2 time.
        aaa.FindFirst("DateValue(Time1) = DateValue('" & DateValue(PecDat) & "')" & " AND TimeValue(Time1) = TimeValue('" & PeciRS.Fields(2).Value & "')")
        If aaa.NoMatch Then GoTo ovetko
        aaa.Edit()
        aaa.Fields(2).Value = PecDat
        Select Case aaa.Fields(4).Value
            Case 4 : aaa.Fields(11).Value = nastrs.Fields(26).Value - VP22
            Case 5 : aaa.Fields(12).Value = nastrs.Fields(26).Value - VP22
            Case 8 : aaa.Fields(15).Value = nastrs.Fields(26).Value - VP22
            Case 9 : aaa.Fields(16).Value = nastrs.Fields(26).Value - VP22
            Case 10 : aaa.Fields(17).Value = nastrs.Fields(26).Value - VP22
            Case 14 : aaa.Fields(21).Value = nastrs.Fields(26).Value - VP22
            Case 11 : aaa.Fields(18).Value = nastrs.Fields(26).Value - VP22 : aaa.Fields(22).Value = nastrs.Fields(26).Value - VP22
        End Select
        GoTo hotovo
ovetko:
        If aaa IsNot Nothing Then aaa.Close()
        aaa = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        aaa.AddNew()
        aaa.Fields(0).Value = PeciRS.Fields(0).Value
        ' Time1 is built by joining the date and time as text and assigning the result to the date
        ' field.
        aaa.Fields(1).Value = DateValue(PecDat) & " " & TimeValue(casPo)
        ' Time2 holds only the date, with no time part.
        aaa.Fields(2).Value = DateValue(PecDat)
        aaa.Fields(3).Value = IIf(PeciRS.Fields(5).Value <> 11, 5, 3)
        aaa.Fields(4).Value = GetDochType(PeciRS, nastrs, PecDat)
        aaa.Fields(5).Value = PeciRS.Fields(5).Value
        aaa.Fields(6).Value = DateValue(PecDat)
        Dim osoby As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        aaa.Fields(7).Value = osoby.Fields(12).Value : osoby.Close()
        aaa.Fields(8).Value = 0
        aaa.Fields(9).Value = 0
        aaa.Fields(10).Value = 0
        aaa.Fields(11).Value = 0
        aaa.Fields(12).Value = 0
        aaa.Fields(13).Value = 0
        aaa.Fields(14).Value = 0
        aaa.Fields(15).Value = 0
        aaa.Fields(16).Value = 0
        aaa.Fields(17).Value = 0
        aaa.Fields(18).Value = 0
        aaa.Fields(19).Value = 0
        aaa.Fields(20).Value = 0
        aaa.Fields(21).Value = 0
        aaa.Fields(22).Value = 0
        aaa.Fields(23).Value = 0
        aaa.Fields(24).Value = 1
        aaa.Fields(25).Value = 0
        aaa.Fields(26).Value = 0
        aaa.Fields(27).Value = 0
        aaa.Fields(28).Value = 0
        aaa.Fields(29).Value = 0
        aaa.Fields(30).Value = 0
        aaa.Fields(31).Value = 0
        aaa.Fields(32).Value = 0
        aaa.Fields(33).Value = 0
        aaa.Fields(34).Value = 0

        Select Case aaa.Fields(4).Value
            Case 4 : aaa.Fields(11).Value = nastrs.Fields(26).Value - VP22
            Case 5 : aaa.Fields(12).Value = nastrs.Fields(26).Value - VP22
            Case 8 : aaa.Fields(15).Value = nastrs.Fields(26).Value - VP22
            Case 9 : aaa.Fields(16).Value = nastrs.Fields(26).Value - VP22
            Case 10 : aaa.Fields(17).Value = nastrs.Fields(26).Value - VP22
            Case 14 : aaa.Fields(21).Value = nastrs.Fields(26).Value - VP22
            ' As in PridajPecPo, type 11 also copies the written amount into VP31.
            Case 11 : aaa.Fields(18).Value = nastrs.Fields(26).Value - VP22 : VP31 = nastrs.Fields(26).Value - VP22
        End Select
        aaa.Fields(35).Value = 0
        aaa.Fields(36).Value = "                    "
hotovo:
        aaa.Update(1)
        posledna_zmena()
        aaa.Requery()
        aaa.Close()
        ' This restore runs only when the save path completes.
        VP22 = povodneVP22
    End Sub

End Module
