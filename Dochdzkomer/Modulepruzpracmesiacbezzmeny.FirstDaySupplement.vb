' Creates or updates a type 3 record in the Peciatky table for one person, covering the span from
' DajDen1 to DajDen2 on the day of DajDen3. The routine first reads the person's earlier stamps of
' type below 3. When that stamp's kind is 11, it may move the start to a time taken from the
' settings. It then either changes a matching type 3 or 5 record for that day or adds a new one
' with default values. Hours from CalcHours13 go into the column that belongs to the record's
' kind, and the save is followed by posledna_zmena.
Partial Module Modulepruzpracmesiacbezzmeny
    ''' <summary>
    ''' PeciRS supplies the person index (field 0), an offset into the settings row (field 4) and a
    ''' value copied to new records (field 5). DajDen1 is ByRef, so a start moved for kind 11 is
    ''' also seen by the caller.
    ''' </summary>
    Private Sub PrvyDenPred(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)
        On Error Resume Next
        ' Under Resume Next a failing query or an empty set does not stop the routine. Later reads
        ' of rs0 then work on whatever state the recordset has.
        Dim rs0 As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        rs0.MoveLast()
        ' MoveLast makes RecordCount the full count, so with two or more rows the stamp before the
        ' last is used, and with one row that row is used.
        If rs0.RecordCount > 1 Then
            rs0.MoveLast()
            rs0.MovePrevious()
        Else
            rs0.MoveLast()
        End If
        If rs0.Fields(5).Value = 11 Then
            ' The stamp's date is joined with a time from settings field 17 plus PeciRS field 4.
            ' For example, offset 2 reads field 19, and with "06:00" the start becomes 06:00 on
            ' the stamp's day. This only happens if DajDen2 is later; otherwise nothing is
            ' written.
            If DajDen2 > CDate(FormatDateTime(CDate(rs0.Fields(1).Value), DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then
                DajDen1 = CDate(FormatDateTime(CDate(rs0.Fields(1).Value), DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value)
            Else
                rs0.Close()
                Exit Sub
            End If
        End If
        Dim rs As DAO.Recordset
        ' From here any runtime error jumps to the code that adds a new record, not only a missing
        ' match.
        On Error GoTo VytvorNovyZaznam
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND (Type = 3 OR Type = 5) ORDER BY Time1")
        ' Takes the last record, by Time1, whose end date falls on DajDen3's day.
        rs.FindLast("DateValue(Time2) = DateValue('" & DateValue(CDate(DajDen3)) & "')")
        If rs.NoMatch Then GoTo VytvorNovyZaznam
        ' For kind 11 the code never goes past this block: it either saves unchanged or adds a new
        ' record.
        If rs0.Fields(5).Value = 11 Then
            ' For kind 11, a record with exactly this start and end is saved as it is. Otherwise
            ' a new one is added.
            If rs.Fields(1).Value = DajDen1 And rs.Fields(2).Value = DajDen2 Then rs.Edit() : GoTo rozd
            If rs.Fields(1).Value <> DajDen1 Or rs.Fields(2).Value <> DajDen2 Then GoTo VytvorNovyZaznam
        End If
        ' Only the end is updated; the stored start is kept, and hours are worked out again for
        ' the new span.
        rs.Edit()
        rs.Fields(2).Value = DajDen2
        If CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs) > 0 Then
            rs.Fields(3).Value = 3
            Select Case rs.Fields(4).Value
                Case 4
                    rs.Fields(11).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
                Case 5
                    rs.Fields(12).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
                Case 8
                    rs.Fields(15).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
                Case 9
                    rs.Fields(16).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
                Case 10
                    rs.Fields(17).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
                Case 14
                    rs.Fields(21).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
                Case 11
                    rs.Fields(22).Value = 0
                    ' znizit gets the drop in field 18. For example, old 8 and new 6 give 2.
                    moddennypraccas.znizit = rs.Fields(18).Value
                    rs.Fields(18).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
                    moddennypraccas.znizit = moddennypraccas.znizit - rs.Fields(18).Value
            End Select
        Else
            ' A result of zero or less clears the kind's hours column and leaves the type as it
            ' was.
            Select Case rs.Fields(4).Value
                Case 4
                    rs.Fields(11).Value = 0
                Case 5
                    rs.Fields(12).Value = 0
                Case 8
                    rs.Fields(15).Value = 0
                Case 9
                    rs.Fields(16).Value = 0
                Case 10
                    rs.Fields(17).Value = 0
                Case 14
                    rs.Fields(21).Value = 0
                Case 11
                    rs.Fields(18).Value = 0
                    rs.Fields(22).Value = 0
            End Select
        End If
        GoTo rozd
VytvorNovyZaznam:
        ' The new record is added through a recordset over the whole table, not the filtered one.
        If rs IsNot Nothing Then rs.Close()
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        rs.AddNew()
        rs.Fields(0).Value = PeciRS.Fields(0).Value
        rs.Fields(1).Value = DajDen1
        rs.Fields(2).Value = DajDen2
        rs.Fields(3).Value = 3
        ' Settings field 24 picks the kind: 0 gives 9, 1 gives 10, 2 gives 8, 3 gives 15. VP31
        ' overrides all of these with kind 4.
        If nastrs.Fields(24).Value = 0 Then rs.Fields(4).Value = 9
        If nastrs.Fields(24).Value = 1 Then rs.Fields(4).Value = 10
        If nastrs.Fields(24).Value = 2 Then rs.Fields(4).Value = 8
        If nastrs.Fields(24).Value = 3 Then rs.Fields(4).Value = 15

        If VP31 Then rs.Fields(4).Value = 4
        rs.Fields(5).Value = PeciRS.Fields(5).Value
        rs.Fields(6).Value = DajDen1
        ' Field 7 is copied from the first Persons row by OIndex for this person.
        Dim pRS As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        rs.Fields(7).Value = pRS.Fields(12).Value
        pRS.Close()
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
        ' Among fields 8 to 34, only field 24 is set to 1; all the others start at 0.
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

        Select Case rs.Fields(4).Value
            Case 4
                ' For kind 4 the VP31 value itself is stored, not a computed number of hours.
                rs.Fields(11).Value = VP31
            Case 5
                rs.Fields(12).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
            Case 8
                rs.Fields(15).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
            Case 9
                rs.Fields(16).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
            Case 10
                rs.Fields(17).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
            Case 14
                rs.Fields(21).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
            Case 11
                rs.Fields(18).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
                rs.Fields(22).Value = CalcHours13(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs)
        End Select
        rs.Fields(35).Value = 0
        rs.Fields(36).Value = "                    "
rozd:
        ' Both paths meet here: a pending Edit or AddNew is saved, then the recordsets are closed.
        rs.Update()
        posledna_zmena()
        rs.Requery()
        rs.Close()
        rs0.Close()
    End Sub
End Module
