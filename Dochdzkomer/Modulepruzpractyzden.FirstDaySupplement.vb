' Maintains one person's Peciatky record of Type 3 or 5 for the day of DajDen3, with DajDen1 and
' DajDen2 as the start and end of its interval. The person's earlier stamps are read first and may
' move DajDen1, which is ByRef, so the caller sees the adjusted start. The matching record is then
' saved as it is, edited to end at DajDen2 with its hours recalculated by CalcHours13, or left
' alone while a new Type 3 record is added at x1. Every path that reaches x2 saves the record,
' calls posledna_zmena, requeries, and closes both recordsets.
Partial Module Modulepruzpractyzden
    Private Sub PrvyDenPred(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)
        On Error Resume Next
        ' Reads, as a read-only snapshot, the person's stamps of Type below 3 dated on or before
        ' DajDen1, sorted by Time2.
        Dim x1p As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        x1p.MoveLast()
        ' With more than one row the next-to-last row is used, otherwise the last; for rows sorted
        ' A, B, C by Time2 the code reads B.
        If x1p.RecordCount > 1 Then
            x1p.MoveLast()
            x1p.MovePrevious()
        Else
            x1p.MoveLast()
        End If
        ' When that row's field 5 is 11, the start becomes its date joined with a time text from
        ' nastrs column 17 plus PeciRS field 4. For example, PeciRS field 4 = 2 reads nastrs
        ' column 19. If DajDen2 is not later than that time, nothing is written.
        If x1p.Fields(5).Value = 11 Then
            If DajDen2 > CDate(FormatDateTime(x1p.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then
                DajDen1 = FormatDateTime(x1p.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value
            Else
                x1p.Close()
                Exit Sub
            End If
        End If

        ' From here any run-time error jumps to x1, so a failure while finding or editing the
        ' existing record ends in a new record being added.
        On Error GoTo x1
        Dim cardp As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND (Type = 3 OR Type = 5) ORDER BY Time1")
        ' Among the records whose Time2 falls on DajDen3's day, FindLast picks the one latest in
        ' Time1 order.
        cardp.FindLast("DateValue(Time2) = DateValue('" & DateValue(DajDen3) & "')")

        If cardp.NoMatch = True Then GoTo x2
        If x1p.Fields(5).Value = 11 Then
            ' A record with the same interval is saved as it is. One with a different interval is
            ' kept as it is, and a new one is added at x1.
            If cardp.Fields(1).Value = DajDen1 And cardp.Fields(2).Value = DajDen2 Then cardp.Edit() : GoTo x2
            If cardp.Fields(1).Value <> DajDen1 Or cardp.Fields(2).Value <> DajDen2 Then GoTo x1
        End If
        ' In this case the record keeps its start, takes DajDen2 as its end, and has its hours
        ' recalculated.
        cardp.Edit()
        cardp.Fields(2).Value = DajDen2
        ' Positive hours set field 3 to 3 and go into the column for the kind in field 4: 4→11,
        ' 5→12, 8→15, 9→16, 10→17, 14→21, 11→18.
        If CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs) > 0 Then
            cardp.Fields(3).Value = 3
            Select Case cardp.Fields(4).Value
                Case 4
                    cardp.Fields(11).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
                Case 5
                    cardp.Fields(12).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
                Case 8
                    cardp.Fields(15).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
                Case 9
                    cardp.Fields(16).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
                Case 10
                    cardp.Fields(17).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
                Case 14
                    cardp.Fields(21).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
                Case 11
                    cardp.Fields(22).Value = 0
                    ' znizit ends up holding the drop in field 18; for example, 8 before and 6
                    ' after leaves 2.
                    znizit = cardp.Fields(18).Value
                    cardp.Fields(18).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
                    znizit = znizit - cardp.Fields(18).Value
            End Select
        Else
            ' With zero or negative hours the kind's column is cleared, and kind 11 also clears
            ' field 22. Field 3 is left unchanged.
            Select Case cardp.Fields(4).Value
                Case 4
                    cardp.Fields(11).Value = 0
                Case 5
                    cardp.Fields(12).Value = 0
                Case 8
                    cardp.Fields(15).Value = 0
                Case 9
                    cardp.Fields(16).Value = 0
                Case 10
                    cardp.Fields(17).Value = 0
                Case 14
                    cardp.Fields(21).Value = 0
                Case 11
                    cardp.Fields(18).Value = 0
                    cardp.Fields(22).Value = 0
            End Select
        End If
        GoTo x2
x1:
        If cardp IsNot Nothing Then cardp.Close()
        ' Any recordset opened earlier is closed, and a new one over the whole Peciatky table
        ' receives the new row.
        cardp = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        cardp.AddNew()
        cardp.Fields(0).Value = PeciRS.Fields(0).Value
        cardp.Fields(1).Value = DajDen1
        cardp.Fields(2).Value = DajDen2
        cardp.Fields(3).Value = 3
        ' nastrs field 24 maps 0, 1, 2 and 3 to kinds 9, 10, 8 and 15. A nonzero VP31 then
        ' overrides this with kind 4.
        If nastrs.Fields(24).Value = 0 Then cardp.Fields(4).Value = 9
        If nastrs.Fields(24).Value = 1 Then cardp.Fields(4).Value = 10
        If nastrs.Fields(24).Value = 2 Then cardp.Fields(4).Value = 8
        If nastrs.Fields(24).Value = 3 Then cardp.Fields(4).Value = 15
        If VP31 <> 0 Then cardp.Fields(4).Value = 4
        cardp.Fields(5).Value = PeciRS.Fields(5).Value
        cardp.Fields(6).Value = DajDen1
        ' Field 7 is copied from field 12 of the first Persons row for this person in OIndex
        ' order.
        Dim personss As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        cardp.Fields(7).Value = personss.Fields(12).Value

        personss.Close()

        ' All counters start at zero except field 24, which is 1, so the Select below fills at
        ' most one hour column.
        cardp.Fields(8).Value = 0
        cardp.Fields(9).Value = 0
        cardp.Fields(10).Value = 0
        cardp.Fields(11).Value = 0
        cardp.Fields(12).Value = 0
        cardp.Fields(13).Value = 0
        cardp.Fields(14).Value = 0
        cardp.Fields(15).Value = 0
        cardp.Fields(16).Value = 0
        cardp.Fields(17).Value = 0
        cardp.Fields(18).Value = 0
        cardp.Fields(19).Value = 0
        cardp.Fields(20).Value = 0
        cardp.Fields(21).Value = 0
        cardp.Fields(22).Value = 0
        cardp.Fields(23).Value = 0
        cardp.Fields(24).Value = 1
        cardp.Fields(25).Value = 0
        cardp.Fields(26).Value = 0
        cardp.Fields(27).Value = 0
        cardp.Fields(28).Value = 0
        cardp.Fields(29).Value = 0
        cardp.Fields(30).Value = 0
        cardp.Fields(31).Value = 0
        cardp.Fields(32).Value = 0
        cardp.Fields(33).Value = 0
        cardp.Fields(34).Value = 0

        ' Kind 4 stores VP31 itself instead of a calculation. Kind 15, which setting 3 produces,
        ' matches no case, so its hour columns stay at zero. Kind 11 writes the same calculated
        ' hours into both 18 and 22.
        Select Case cardp.Fields(4).Value
            Case 4
                cardp.Fields(11).Value = VP31
            Case 5
                cardp.Fields(12).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
            Case 8
                cardp.Fields(15).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
            Case 9
                cardp.Fields(16).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
            Case 10
                cardp.Fields(17).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
            Case 14
                cardp.Fields(21).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
            Case 11
                cardp.Fields(18).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
                cardp.Fields(22).Value = CalcHours13(cardp.Fields(1).Value, cardp.Fields(2).Value, DajDen1, DajDen3, cardp.Fields(4).Value, nastrs)
        End Select
        cardp.Fields(35).Value = 0
        cardp.Fields(36).Value = "                    "
x2:
        ' Update commits either the edit or the new row. posledna_zmena runs after each save,
        ' before the recordset is requeried and both recordsets are closed.
        cardp.Update()
        posledna_zmena()
        cardp.Requery()

        cardp.Close()
        x1p.Close()
    End Sub
End Module
