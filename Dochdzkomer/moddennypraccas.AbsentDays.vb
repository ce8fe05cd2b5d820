' Adds rows to the Peciatky table for days that have no row of their own. It can fill the gap
' between the date on an existing row and today, or add a single given day. DoplnVolno walks the
' gap day by day and checks weekday flags in the settings recordset. It hands each chosen day to
' PridajPec, which copies person and type from the source row, or from the passed values when that
' row is missing. NovyPec builds a comparable row for one day from settings alone. PridajNewPec
' applies the same defaults to the module-level VP variables instead of a recordset.
Partial Module moddennypraccas
    Friend Sub DoplnVolno(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        Dim pocet As Short
        Dim pom As Double = Today.ToOADate
        ' One less than the number of loop passes: the days from the field 6 date to today, minus
        ' two, so only dates strictly between the two are covered. Example: field 6 on the 3rd and
        ' today the 7th gives 7-3-2 = 2, so j runs 0..2 and rows are added for the 4th, 5th and
        ' 6th. When today is at most one day past that date the value is negative and the loop
        ' does not run.
        pocet = pom - DateValue(PeciRS.Fields(6).Value).ToOADate - 2
        Dim j As Short
        For j = 0 To pocet
            ' Weekday counts with Sunday = 1, and each case checks its own settings flag in fields
            ' 51 to 57, Sunday through Saturday. The weekday tested is that of day start+j, while
            ' the row added is dated start+j+1. So each added date is governed by the flag of the
            ' previous day's weekday.
            Select Case Weekday(DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + j), FirstDayOfWeek.Sunday)
                Case 1
                    If nastrs.Fields(51).Value = True Then
                        ' Field 0 and field 5 of the current row are passed along as fallbacks.
                        ' PridajPec uses them when those fields are null.
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + j + 1))
                    End If
                Case 2
                    If nastrs.Fields(52).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + j + 1))
                    End If
                Case 3
                    If nastrs.Fields(53).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + j + 1))
                    End If
                Case 4
                    If nastrs.Fields(54).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + j + 1))
                    End If
                Case 5
                    If nastrs.Fields(55).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + j + 1))
                    End If
                Case 6
                    If nastrs.Fields(56).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + j + 1))
                    End If
                Case 7
                    If nastrs.Fields(57).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + j + 1))
                    End If
            End Select
        Next j
    End Sub
    ''' <summary>
    ''' Everything is zeroed except VP24 = 1, VP36 set to twenty spaces and vp100 set to one space.
    ''' The code in rs field 4 then puts settings field 2 into VP(code+7); for example, code 9 sets
    ''' VP16. Code 11 also copies the amount to VP22, and codes outside 4 to 14 leave every amount
    ''' zero.
    ''' </summary>
    Friend Sub PridajNewPec(ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)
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
    ''' <summary>
    ''' Adds one row for DajDen using only the settings row: the person comes from settings field
    ''' 21, the type code from settings field 24, and fields 3 and 5 are both set to 1.
    ''' </summary>
    Friend Sub NovyPec(ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)
        Dim rs, PersonRS As DAO.Recordset
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        rs.AddNew()
        rs.Fields(0).Value = nastrs.Fields(21).Value
        ' The time stamp is one second past midnight of DajDen, built from CStr's
        ' culture-dependent date text. Fields 2 and 6 keep the bare date.
        rs.Fields(1).Value = CStr(DajDen) & " 0:00:01"
        rs.Fields(2).Value = DajDen
        rs.Fields(3).Value = 1
        ' Maps settings field 24 to a type code: 0→9, 1→10, 2→8, 3→15. Any other value leaves
        ' field 4 unassigned, and the Select below then matches no case.
        If nastrs.Fields(24).Value = 0 Then rs.Fields(4).Value = 9
        If nastrs.Fields(24).Value = 1 Then rs.Fields(4).Value = 10
        If nastrs.Fields(24).Value = 2 Then rs.Fields(4).Value = 8
        If nastrs.Fields(24).Value = 3 Then rs.Fields(4).Value = 15
        rs.Fields(5).Value = 1
        rs.Fields(6).Value = DajDen
        ' Takes field 12 of the first Persons row for that PIndex. The query must return a row,
        ' otherwise DAO raises a no-current-record error on the read.
        PersonRS = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & nastrs.Fields(21).Value & " ORDER BY OIndex")
        rs.Fields(7).Value = PersonRS.Fields(12).Value
        PersonRS.Close()
        rs.Fields(8).Value = 0
        rs.Fields(9).Value = 0
        rs.Fields(10).Value = 0
        rs.Fields(11).Value = 0
        rs.Fields(12).Value = 0
        rs.Fields(13).Value = 0
        rs.Fields(14).Value = 0
        rs.Fields(15).Value = 0
        rs.Fields(16).Value = 0
        rs.Fields(17).Value = 0
        rs.Fields(18).Value = 0
        rs.Fields(19).Value = 0
        rs.Fields(20).Value = 0
        rs.Fields(21).Value = 0
        rs.Fields(22).Value = 0
        rs.Fields(23).Value = 0
        ' Field 24 is the one column defaulted to 1, matching VP24 in PridajNewPec.
        rs.Fields(24).Value = 1
        rs.Fields(25).Value = 0
        rs.Fields(26).Value = 0
        rs.Fields(27).Value = 0
        rs.Fields(28).Value = 0
        rs.Fields(29).Value = 0
        rs.Fields(30).Value = 0
        rs.Fields(31).Value = 0
        rs.Fields(32).Value = 0
        rs.Fields(33).Value = 0
        rs.Fields(34).Value = 0
        ' Puts the settings amount into field code+7. With the codes assigned above, 8, 9 and 10
        ' land in fields 15, 16 and 17, while code 15 matches no case and every amount stays zero.
        ' Example: settings field 24 = 0 gives code 9, so field 16 is filled.
        Select Case rs.Fields(4).Value
            Case 4
                rs.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                rs.Fields(12).Value = nastrs.Fields(2).Value
            Case 8
                rs.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                rs.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                rs.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                rs.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                rs.Fields(18).Value = nastrs.Fields(2).Value
                rs.Fields(22).Value = rs.Fields(18).Value
        End Select
        rs.Fields(35).Value = 0
        rs.Fields(36).Value = "                    "
        ' Update commits the row before posledna_zmena runs. The recordset is then requeried and
        ' closed, so nothing from it reaches the caller.
        rs.Update()
        posledna_zmena()
        rs.Requery()
        rs.Close()
    End Sub
    ''' <summary>
    ''' Adds one row for DajDen, copying the person (field 0) and field 5 from the current PeciRS
    ''' row. pecirs0 and pecirs5 are used instead when PeciRS is at EOF or those fields are null.
    ''' </summary>
    Friend Sub PridajPec(ByRef PeciRS As DAO.Recordset, ByRef pecirs0 As Short, ByRef pecirs5 As Short, ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)
        Dim rs, PersonRS As DAO.Recordset
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        rs.AddNew()
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(0).Value) Then
            rs.Fields(0).Value = pecirs0
        Else
            rs.Fields(0).Value = PeciRS.Fields(0).Value
        End If
        ' Unlike NovyPec, the time stamp is the bare date at midnight, and field 3 is 4 rather
        ' than 1.
        rs.Fields(1).Value = DajDen
        rs.Fields(2).Value = DajDen
        rs.Fields(3).Value = 4
        ' Without a usable source row the type code defaults to 4. Otherwise GetDochType decides
        ' it from the source row, the settings and the date.
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(5).Value) Then
            rs.Fields(4).Value = 4
        Else
            rs.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen)
        End If
        ' A code of 14 is stored as 6, so the amount goes to field 13 instead of field 21.
        ' Example: GetDochType returns 14, the code becomes 6, and field 13 gets settings field 2.
        If rs.Fields(4).Value = 14 Then
            rs.Fields(4).Value = 6
        End If
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(5).Value) Then
            rs.Fields(5).Value = pecirs5
        Else
            rs.Fields(5).Value = PeciRS.Fields(5).Value
        End If
        rs.Fields(6).Value = DajDen
        ' The Persons lookup uses the pecirs0 argument even when field 0 was copied from PeciRS.
        ' In DoplnVolno both values come from the same row.
        PersonRS = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & pecirs0 & " ORDER BY OIndex")
        rs.Fields(7).Value = PersonRS.Fields(12).Value
        PersonRS.Close()
        rs.Fields(8).Value = 0
        rs.Fields(9).Value = 0
        rs.Fields(10).Value = 0
        rs.Fields(11).Value = 0
        rs.Fields(12).Value = 0
        rs.Fields(13).Value = 0
        rs.Fields(14).Value = 0
        rs.Fields(15).Value = 0
        rs.Fields(16).Value = 0
        rs.Fields(17).Value = 0
        rs.Fields(18).Value = 0
        rs.Fields(19).Value = 0
        rs.Fields(20).Value = 0
        rs.Fields(21).Value = 0
        rs.Fields(22).Value = 0
        rs.Fields(23).Value = 0
        rs.Fields(24).Value = 1
        rs.Fields(25).Value = 0
        rs.Fields(26).Value = 0
        rs.Fields(27).Value = 0
        rs.Fields(28).Value = 0
        rs.Fields(29).Value = 0
        rs.Fields(30).Value = 0
        rs.Fields(31).Value = 0
        rs.Fields(32).Value = 0
        rs.Fields(33).Value = 0
        rs.Fields(34).Value = 0
        ' Same code+7 column rule as NovyPec, here also covering codes 4, 5 and 6. Code 11 writes
        ' field 18 and copies it to field 22, and unlisted codes leave every amount zero.
        Select Case rs.Fields(4).Value
            Case 4
                rs.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                rs.Fields(12).Value = nastrs.Fields(2).Value
            Case 6
                rs.Fields(13).Value = nastrs.Fields(2).Value
            Case 8
                rs.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                rs.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                rs.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                rs.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                rs.Fields(18).Value = nastrs.Fields(2).Value
                rs.Fields(22).Value = rs.Fields(18).Value
        End Select
        rs.Fields(35).Value = 0
        rs.Fields(36).Value = "                    "
        ' Commit, then call posledna_zmena, then requery and close. Each call opens and closes its
        ' own recordset, so DoplnVolno's loop reopens Peciatky once per added day.
        rs.Update()
        posledna_zmena()
        rs.Requery()
        rs.Close()
    End Sub
End Module
