' Maintains supplementary Peciatky rows for one person, taken from the current row of PeciRS,
' whose field 0 supplies the PIndex; lookups only consider rows with Type = 5. PridajPecPo and
' PridajPecPoIny each search for such a row on a given day, edit it when found, and otherwise
' append a fully initialised row, while DelPecPoIny removes one. GetDochType picks the code stored
' in field 4, and both add routines then use that code to choose which hours column receives the
' value. The hours come from module-level values: VP33 in one routine, and settings field 26 minus
' VP22 in the other; type 11 also copies the value into VP31.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module Modulepruzpracsmenysosmenou

    ''' <summary>
    ''' Updates or creates the row for the day given by DajDen3, ending it at DajDen2.
    ''' </summary>
    Private Sub PridajPecPo(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)
        'ak existuje pridaj doplnujuco
        If VP23 = 0 Then
            VP33 = VP33
        End If
        ' A failed search falls through to addnew, and so does any error in the lookup or edit
        ' below, so both cases end in a new row being appended.
        On Error GoTo addnew
        Dim PecDPrs As DAO.Recordset
        PecDPrs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")
        ' FindLast takes the latest row (ordered by Time1) whose Time2 falls on the same calendar
        ' day as DajDen3; DateValue on both sides makes the time of day irrelevant.
        PecDPrs.FindLast("DateValue(Time2) = DateValue('" & DateValue(CStr(DajDen3)) & "')")
        If Not PecDPrs.NoMatch Then
            PecDPrs.Edit()
            ' Rows whose field 5 is 11 are left unchanged: the jump skips every assignment but
            ' still passes through Update.
            If PecDPrs.Fields(5).Value = 11 Then GoTo cont
            PecDPrs.Fields(2).Value = DajDen2
            ' Only the sign of CalcHours10 matters here: a result above zero writes VP33 into the
            ' column for this row's type, and zero or below clears that same column.
            If 0 < CalcHours10(CDate(PecDPrs.Fields(1).Value), CDate(PecDPrs.Fields(2).Value), DajDen1, DajDen3, PecDPrs.Fields(4).Value, nastrs) Then
                ' Type-to-column mapping used throughout the module: 4→11, 5→12, 8→15, 9→16,
                ' 10→17, 14→21, and 11 fills both 18 and 22; any other code, such as 15 or 0 from
                ' GetDochType, writes nothing.
                Select Case PecDPrs.Fields(4).Value
                    Case 4
                        PecDPrs.Fields(11).Value = VP33
                    Case 5
                        PecDPrs.Fields(12).Value = VP33
                    Case 8
                        PecDPrs.Fields(15).Value = VP33
                    Case 9
                        PecDPrs.Fields(16).Value = VP33
                    Case 10
                        PecDPrs.Fields(17).Value = VP33
                    Case 14
                        PecDPrs.Fields(21).Value = VP33
                    Case 11
                        PecDPrs.Fields(18).Value = VP33
                        PecDPrs.Fields(22).Value = VP33
                End Select
            Else
                Select Case PecDPrs.Fields(4).Value
                    Case 4
                        PecDPrs.Fields(11).Value = 0
                    Case 5
                        PecDPrs.Fields(12).Value = 0
                    Case 8
                        PecDPrs.Fields(15).Value = 0
                    Case 9
                        PecDPrs.Fields(16).Value = 0
                    Case 10
                        PecDPrs.Fields(17).Value = 0
                    Case 14
                        PecDPrs.Fields(21).Value = 0
                    Case 11
                        PecDPrs.Fields(18).Value = 0
                        PecDPrs.Fields(22).Value = 0
                End Select
            End If
            GoTo cont
        End If
' Reached both when no row matched and after an error; the search recordset is closed and the
' whole table reopened so the new row can be appended.
addnew:
        If Not PecDPrs Is Nothing Then PecDPrs.Close()
        PecDPrs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        PecDPrs.AddNew()
        PecDPrs.Fields(0).Value = PeciRS.Fields(0).Value
        PecDPrs.Fields(1).Value = DajDen1
        PecDPrs.Fields(2).Value = DajDen2
        ' Field 3 gets 5 for ordinary sources and 3 when the source's field 5 is 11, which is the
        ' same case the edit branch leaves untouched.
        If PeciRS.Fields(5).Value <> 11 Then
            PecDPrs.Fields(3).Value = 5
        Else
            PecDPrs.Fields(3).Value = 3
        End If
        ' The code is computed for DajDen1's day, so a holiday on that day yields 4 and the value
        ' goes to column 11.
        PecDPrs.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen1)
        PecDPrs.Fields(5).Value = PeciRS.Fields(5).Value
        PecDPrs.Fields(6).Value = DajDen1
        Dim Perprs As DAO.Recordset
        ' Field 7 is copied from field 12 of the person's first Persons row by OIndex, so at least
        ' one such row must exist.
        Perprs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        PecDPrs.Fields(7).Value = Perprs.Fields(12).Value
        Perprs.Close()
        ' Every counter starts at zero except field 24, which is set to 1, before the
        ' type-specific column is filled below.
        PecDPrs.Fields(8).Value = 0
        PecDPrs.Fields(9).Value = 0
        PecDPrs.Fields(10).Value = 0
        PecDPrs.Fields(11).Value = 0
        PecDPrs.Fields(12).Value = 0
        PecDPrs.Fields(13).Value = 0
        PecDPrs.Fields(14).Value = 0
        PecDPrs.Fields(15).Value = 0
        PecDPrs.Fields(16).Value = 0
        PecDPrs.Fields(17).Value = 0
        PecDPrs.Fields(18).Value = 0
        PecDPrs.Fields(19).Value = 0
        PecDPrs.Fields(20).Value = 0
        PecDPrs.Fields(21).Value = 0
        PecDPrs.Fields(22).Value = 0
        PecDPrs.Fields(23).Value = 0
        PecDPrs.Fields(24).Value = 1
        PecDPrs.Fields(25).Value = 0
        PecDPrs.Fields(26).Value = 0
        PecDPrs.Fields(27).Value = 0
        PecDPrs.Fields(28).Value = 0
        PecDPrs.Fields(29).Value = 0
        PecDPrs.Fields(30).Value = 0
        PecDPrs.Fields(31).Value = 0
        PecDPrs.Fields(32).Value = 0
        PecDPrs.Fields(33).Value = 0
        PecDPrs.Fields(34).Value = 0
        Select Case PecDPrs.Fields(4).Value
            Case 4
                PecDPrs.Fields(11).Value = VP33
            Case 5
                PecDPrs.Fields(12).Value = VP33
            Case 8
                PecDPrs.Fields(15).Value = VP33
            Case 9
                PecDPrs.Fields(16).Value = VP33
            Case 10
                PecDPrs.Fields(17).Value = VP33
            Case 14
                PecDPrs.Fields(21).Value = VP33
            ' Unlike the edit branch, a new type 11 row gets the value only in column 18, and VP31
            ' receives a copy in place of column 22.
            Case 11
                PecDPrs.Fields(18).Value = VP33
                VP31 = VP33
        End Select
        PecDPrs.Fields(35).Value = 0
        PecDPrs.Fields(36).Value = "                    "
' Common exit for both branches: commits the pending Edit or AddNew, calls posledna_zmena, then
' requeries and closes.
cont:
        PecDPrs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        posledna_zmena()
        PecDPrs.Requery()
        PecDPrs.Close()
    End Sub
    ''' <summary>
    ''' Deletes only the first row whose Time1 falls on PecDat's day, even if several match; with no
    ''' match nothing changes, and an error just closes the recordset without being raised.
    ''' </summary>
    Private Sub DelPecPoIny(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef PecDat As Date)
        On Error GoTo err_handler
        Dim PecDPrs As DAO.Recordset
        PecDPrs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")
        PecDPrs.FindFirst("DateValue(Time1) = DateValue('" & DateValue(CStr(PecDat)) & "')")
        If PecDPrs.NoMatch Then
            PecDPrs.Close()
            Exit Sub
        End If
        PecDPrs.Delete()
        PecDPrs.Close()
        Exit Sub
err_handler:
        If Not PecDPrs Is Nothing Then PecDPrs.Close()
    End Sub
    ''' <summary>
    ''' Same find-or-append pattern as PridajPecPo, but it matches the day of Time1 with FindFirst,
    ''' applies no field-5 or CalcHours10 test, and the value is settings field 26 minus VP22.
    ''' </summary>
    Private Sub PridajPecPoIny(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef PecDat As Date)
        ' Start time for a new row is the source stamp's time plus one minute; for example, 22:59
        ' gives 23:00, which is placed on PecDat's date below.
        Dim Peciadok As Date = DateAdd(DateInterval.Minute, 1, CDate(PeciRS.Fields(1).Value))
        'ak existuje pridaj doplnujuco
        On Error GoTo addnew
        Dim PecDPrs As DAO.Recordset
        PecDPrs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")
        PecDPrs.FindFirst("DateValue(Time1) = DateValue('" & DateValue(CStr(PecDat)) & "')")
        If Not PecDPrs.NoMatch Then
            PecDPrs.Edit()
            PecDPrs.Fields(2).Value = PecDat
            Select Case PecDPrs.Fields(4).Value
                Case 4
                    ' With settings field 26 at 8 and VP22 at 3, the column gets 5; a VP22 larger
                    ' than field 26 stores a negative value.
                    PecDPrs.Fields(11).Value = nastrs.Fields(26).Value - VP22
                Case 5
                    PecDPrs.Fields(12).Value = nastrs.Fields(26).Value - VP22
                Case 8
                    PecDPrs.Fields(15).Value = nastrs.Fields(26).Value - VP22
                Case 9
                    PecDPrs.Fields(16).Value = nastrs.Fields(26).Value - VP22
                Case 10
                    PecDPrs.Fields(17).Value = nastrs.Fields(26).Value - VP22
                Case 14
                    PecDPrs.Fields(21).Value = nastrs.Fields(26).Value - VP22
                Case 11
                    PecDPrs.Fields(18).Value = nastrs.Fields(26).Value - VP22
                    PecDPrs.Fields(22).Value = nastrs.Fields(26).Value - VP22
            End Select
            GoTo cont
        End If
addnew:
        If Not PecDPrs Is Nothing Then PecDPrs.Close()
        PecDPrs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        PecDPrs.AddNew()
        PecDPrs.Fields(0).Value = PeciRS.Fields(0).Value
        ' Joins PecDat's date and Peciadok's time as text, so PecDat on 12 March with a source
        ' time of 22:59 gives field 1 as 12 March 23:00; fields 2 and 6 get the bare date, which
        ' is midnight.
        PecDPrs.Fields(1).Value = DateValue(CStr(PecDat)) & " " & TimeValue(CStr(Peciadok))
        PecDPrs.Fields(2).Value = DateValue(CStr(PecDat))
        If PeciRS.Fields(5).Value <> 11 Then
            PecDPrs.Fields(3).Value = 5
        Else
            PecDPrs.Fields(3).Value = 3
        End If
        PecDPrs.Fields(4).Value = GetDochType(PeciRS, nastrs, PecDat)
        PecDPrs.Fields(5).Value = PeciRS.Fields(5).Value
        PecDPrs.Fields(6).Value = DateValue(CStr(PecDat))
        Dim Perprs As DAO.Recordset
        Perprs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        PecDPrs.Fields(7).Value = Perprs.Fields(12).Value
        Perprs.Close()
        PecDPrs.Fields(8).Value = 0
        PecDPrs.Fields(9).Value = 0
        PecDPrs.Fields(10).Value = 0
        PecDPrs.Fields(11).Value = 0
        PecDPrs.Fields(12).Value = 0
        PecDPrs.Fields(13).Value = 0
        PecDPrs.Fields(14).Value = 0
        PecDPrs.Fields(15).Value = 0
        PecDPrs.Fields(16).Value = 0
        PecDPrs.Fields(17).Value = 0
        PecDPrs.Fields(18).Value = 0
        PecDPrs.Fields(19).Value = 0
        PecDPrs.Fields(20).Value = 0
        PecDPrs.Fields(21).Value = 0
        PecDPrs.Fields(22).Value = 0
        PecDPrs.Fields(23).Value = 0
        PecDPrs.Fields(24).Value = 1
        PecDPrs.Fields(25).Value = 0
        PecDPrs.Fields(26).Value = 0
        PecDPrs.Fields(27).Value = 0
        PecDPrs.Fields(28).Value = 0
        PecDPrs.Fields(29).Value = 0
        PecDPrs.Fields(30).Value = 0
        PecDPrs.Fields(31).Value = 0
        PecDPrs.Fields(32).Value = 0
        PecDPrs.Fields(33).Value = 0
        PecDPrs.Fields(34).Value = 0
        Select Case PecDPrs.Fields(4).Value
            Case 4
                PecDPrs.Fields(11).Value = nastrs.Fields(26).Value - VP22
            Case 5
                PecDPrs.Fields(12).Value = nastrs.Fields(26).Value - VP22
            Case 8
                PecDPrs.Fields(15).Value = nastrs.Fields(26).Value - VP22
            Case 9
                PecDPrs.Fields(16).Value = nastrs.Fields(26).Value - VP22
            Case 10
                PecDPrs.Fields(17).Value = nastrs.Fields(26).Value - VP22
            Case 14
                PecDPrs.Fields(21).Value = nastrs.Fields(26).Value - VP22
            Case 11
                ' As in PridajPecPo, a new type 11 row fills only column 18 and mirrors the value
                ' into VP31.
                PecDPrs.Fields(18).Value = nastrs.Fields(26).Value - VP22
                VP31 = nastrs.Fields(26).Value - VP22
        End Select
        PecDPrs.Fields(35).Value = 0
        PecDPrs.Fields(36).Value = "                    "
cont:
        PecDPrs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        posledna_zmena()
        PecDPrs.Requery()
        PecDPrs.Close()
    End Sub
    ''' <summary>
    ''' Maps the source's field 5 to a code: 3→14, 5→8, 7→5, 9→11, while 1 and 11 depend on settings
    ''' field 24 (0→9, 1→10, 2→8, 3→15); any other value leaves the Short at its default of 0.
    ''' </summary>
    Private Function GetDochType(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen As Date) As Short
        Select Case PeciRS.Fields(5).Value
            Case 3
                GetDochType = 14
            Case 5
                GetDochType = 8
            Case 7
                GetDochType = 5
            Case 9
                GetDochType = 11
            Case 1
                If nastrs.Fields(24).Value = 0 Then
                    GetDochType = 9
                End If
                If nastrs.Fields(24).Value = 1 Then
                    GetDochType = 10
                End If
                If nastrs.Fields(24).Value = 2 Then
                    GetDochType = 8
                End If
                If nastrs.Fields(24).Value = 3 Then
                    GetDochType = 15
                End If
            Case 11
                If nastrs.Fields(24).Value = 0 Then
                    GetDochType = 9
                End If
                If nastrs.Fields(24).Value = 1 Then
                    GetDochType = 10
                End If
                If nastrs.Fields(24).Value = 2 Then
                    GetDochType = 8
                End If
                If nastrs.Fields(24).Value = 3 Then
                    GetDochType = 15
                End If
        End Select
        Dim rs As DAO.Recordset
        ' Every Sviatky row is scanned, and any row matching month and day overrides the mapped
        ' code with 4 whatever the year: a holiday stored for 25 December of one year matches 25
        ' December of every year.
        rs = datadb.OpenRecordset("SELECT * FROM Sviatky ORDER BY Datum", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' An empty holiday table skips the scan and keeps the mapped code.
        If Not rs.EOF Then
            rs.MoveFirst()
            Do While Not rs.EOF
                If VB6.Format(rs.Fields(0).Value, "mm.dd.") = VB6.Format(CDate(DajDen), "mm.dd.") Then
                    GetDochType = 4
                End If
                rs.MoveNext()
            Loop
        End If
        rs.Close()
    End Function
End Module
