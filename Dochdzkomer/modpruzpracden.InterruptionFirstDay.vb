' Closes or creates the interruption record that comes before a day for one person in the Peciatky
' table. It first picks one of the person's Type < 3 stamps up to DajDen1. When that stamp's field
' 5 is 11, it may move DajDen1 to the stamp's day at a time read from nastrs, and because DajDen1
' is ByRef the caller sees the change. It then looks for a Type 3 or 5 record whose Time2 falls on
' DajDen3's day and rewrites its end and hour column through CalcHours13. An error sends it to
' CHYBA, which adds a new record with defaults from nastrs, VP31 and Persons.
Option Explicit On

Partial Module modpruzpracden

    Private Sub PrvyDenPred(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)
        ' Errors while choosing the earlier stamp are ignored; error handling switches to CHYBA
        ' only once the interruption lookup starts.
        On Error Resume Next
        Dim posledny As DAO.Recordset
        posledny = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' MoveLast fills RecordCount for the snapshot. With more than one row the cursor ends on
        ' the second-to-last by Time2, so three rows leave it on the second, and a single row
        ' keeps the cursor on that row.
        posledny.MoveLast()
        If posledny.RecordCount > 1 Then
            posledny.MoveLast()
            posledny.MovePrevious()
        Else
            posledny.MoveLast()
        End If
        If posledny.Fields(5).Value = 11 Then
            ' The threshold is the stamp's day joined with a time from nastrs column 17 plus
            ' PeciRS field 4, so field 4 = 2 reads column 19. DajDen1 moves to that moment only
            ' when DajDen2 is later; otherwise nothing is written and the procedure returns before
            ' prerus is opened.
            If DajDen2 > CDate(FormatDateTime(posledny.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then
                DajDen1 = CDate(FormatDateTime(posledny.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value)
            Else
                posledny.Close()
                Exit Sub
            End If
        End If

        Dim prerus As DAO.Recordset
        On Error GoTo CHYBA
        ' This is a dynaset so the found row can be edited; FindLast takes the latest row by Time1
        ' among those whose Time2 day equals DajDen3's day.
        prerus = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND (Type = 3 OR Type = 5) ORDER BY Time1")
        prerus.FindLast("DateValue(Time2) = DateValue('" & DateValue(DajDen3) & "')")
        If prerus.NoMatch Then GoTo kon


        If posledny.Fields(5).Value = 11 Then
            ' A type 11 record with exactly this start and end is saved as it is.
            If prerus.Fields(1).Value = DajDen1 And prerus.Fields(2).Value = DajDen2 Then prerus.Edit() : GoTo kon
            ' When the earlier stamp is type 11, a record that differs in either date is not
            ' edited; the handler adds a fresh record instead.
            If prerus.Fields(1).Value <> DajDen1 Or prerus.Fields(2).Value <> DajDen2 Then GoTo CHYBA
        End If
        prerus.Edit()
        prerus.Fields(2).Value = DajDen2
        ' CalcHours13 gets the record's own span, DajDen1, DajDen3 and the kind in field 4. A
        ' positive result sets field 3 to 3 and goes into the column for that kind, so kind 9
        ' writes field 16.
        If CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs) > 0 Then
            prerus.Fields(3).Value = 3
            Select Case prerus.Fields(4).Value
                Case 4
                    prerus.Fields(11).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                Case 5
                    prerus.Fields(12).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                Case 6
                    prerus.Fields(13).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                Case 8
                    prerus.Fields(15).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                Case 9
                    prerus.Fields(16).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                Case 10
                    prerus.Fields(17).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                Case 14
                    prerus.Fields(21).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                ' For kind 11, the module-level znizit ends as the old field 18 minus the new
                ' value, so 8 before and 5 after leaves 3. Field 22 is cleared.
                Case 11
                    prerus.Fields(22).Value = 0
                    znizit = prerus.Fields(18).Value
                    prerus.Fields(18).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                    znizit -= prerus.Fields(18).Value
            End Select
        Else
            ' A zero or negative result clears the kind's column but leaves field 3 unchanged, and
            ' kind 11 leaves znizit alone here.
            Select Case prerus.Fields(4).Value
                Case 4
                    prerus.Fields(11).Value = 0
                Case 5
                    prerus.Fields(12).Value = 0
                Case 6
                    prerus.Fields(13).Value = 0
                Case 8
                    prerus.Fields(15).Value = 0
                Case 9
                    prerus.Fields(16).Value = 0
                Case 10
                    prerus.Fields(17).Value = 0
                Case 14
                    prerus.Fields(21).Value = 0
                Case 11
                    prerus.Fields(18).Value = 0
                    prerus.Fields(22).Value = 0
            End Select
        End If
        GoTo kon
CHYBA:

        'tu vytvori ak chybaju zaznamy o predosli a predo pred
        If prerus IsNot Nothing Then prerus.Close()
        ' The whole table is opened so AddNew can append a row for the person.
        prerus = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        prerus.AddNew()
        prerus.Fields(0).Value = PeciRS.Fields(0).Value
        prerus.Fields(1).Value = DajDen1
        prerus.Fields(2).Value = DajDen2
        prerus.Fields(3).Value = 3
        ' The kind comes from nastrs field 24: 0 gives 9, 1 gives 10, 2 gives 8 and 3 gives 15. A
        ' nonzero VP31 then overrides it with 4.
        If nastrs.Fields(24).Value = 0 Then prerus.Fields(4).Value = 9
        If nastrs.Fields(24).Value = 1 Then prerus.Fields(4).Value = 10
        If nastrs.Fields(24).Value = 2 Then prerus.Fields(4).Value = 8
        If nastrs.Fields(24).Value = 3 Then prerus.Fields(4).Value = 15
        If VP31 <> 0 Then prerus.Fields(4).Value = 4
        prerus.Fields(5).Value = PeciRS.Fields(5).Value
        prerus.Fields(6).Value = DajDen1
        Dim Kart As DAO.Recordset
        ' Field 7 is copied from column 12 of the person's first Persons row by OIndex.
        Kart = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        prerus.Fields(7).Value = Kart.Fields(12).Value
        Kart.Close()
        ' Every counter starts at zero except field 24, which is set to 1.
        prerus.Fields(8).Value = 0
        prerus.Fields(9).Value = 0
        prerus.Fields(10).Value = 0
        prerus.Fields(11).Value = 0
        prerus.Fields(12).Value = 0
        prerus.Fields(13).Value = 0
        prerus.Fields(14).Value = 0
        prerus.Fields(15).Value = 0
        prerus.Fields(16).Value = 0
        prerus.Fields(17).Value = 0
        prerus.Fields(18).Value = 0
        prerus.Fields(19).Value = 0
        prerus.Fields(20).Value = 0
        prerus.Fields(21).Value = 0
        prerus.Fields(22).Value = 0
        prerus.Fields(23).Value = 0
        prerus.Fields(24).Value = 1
        prerus.Fields(25).Value = 0
        prerus.Fields(26).Value = 0
        prerus.Fields(27).Value = 0
        prerus.Fields(28).Value = 0
        prerus.Fields(29).Value = 0
        prerus.Fields(30).Value = 0
        prerus.Fields(31).Value = 0
        prerus.Fields(32).Value = 0
        prerus.Fields(33).Value = 0
        prerus.Fields(34).Value = 0
        ' Only the chosen kind's column is filled. Kind 4 takes VP31 as it is, kind 11 fills both
        ' fields 18 and 22, and kind 15 matches no case, so its hours stay zero.
        Select Case prerus.Fields(4).Value
            Case 4
                prerus.Fields(11).Value = VP31
            Case 5
                prerus.Fields(12).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
            Case 8
                prerus.Fields(15).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
            Case 9
                prerus.Fields(16).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
            Case 10
                prerus.Fields(17).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
            Case 14
                prerus.Fields(21).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
            Case 11
                prerus.Fields(18).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
                prerus.Fields(22).Value = CalcHours13(prerus.Fields(1).Value, prerus.Fields(2).Value, DajDen1, DajDen3, prerus.Fields(4).Value, nastrs)
        End Select
        prerus.Fields(35).Value = 0
        prerus.Fields(36).Value = "                    "
kon:
        ' Update(1) saves either the edited row or the added one; after posledna_zmena the
        ' recordset is requeried and both recordsets are closed.
        prerus.Update(1)
        posledna_zmena()
        prerus.Requery()
        prerus.Close()
        posledny.Close()
    End Sub

End Module
