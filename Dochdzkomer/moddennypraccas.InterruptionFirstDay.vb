' Adjusts or creates the interruption stamp in Peciatky for a person's first day, working from the
' caller's PeciRS row, the settings row nastrs and three dates. PrvyDenPred first checks the
' person's earlier stamps with Type below 3 up to DajDen1. When the picked stamp's field 5 is 11,
' it may move DajDen1, which the caller sees because the dates are ByRef, or stop without writing.
' It then edits the Type 3 or 5 row whose Time2 falls on DajDen3's date, recalculating its hours
' with CalcHours13, or reaches chyba to insert a fresh Type 3 row. Each writing path ends at
' update_surov, which saves, calls posledna_zmena and closes both recordsets.
Partial Module moddennypraccas

    Public Sub PrvyDenPred(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)
        On Error Resume Next
        Dim PeciRS1, zaznam1 As DAO.Recordset

        ' Builds a snapshot of this person's stamps with Type below 3 dated on or before DajDen1,
        ' ordered by Time2 so the last rows are the latest; until the handler below is set, errors
        ' are skipped by Resume Next.
        PeciRS1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' MoveLast makes RecordCount complete. With two or more rows the record before the latest
        ' is used, for example the second of three; otherwise the single row is used.
        PeciRS1.MoveLast(0)
        If PeciRS1.RecordCount > 1 Then
            PeciRS1.MoveLast(0)
            PeciRS1.MovePrevious()
        Else
            PeciRS1.MoveLast(0)
        End If

        If PeciRS1.Fields(5).Value = 11 Then
            ' The limit is the date of that stamp's Time1 joined to a time text from nastrs at
            ' column 17 plus PeciRS field 4, so field 4 = 2 reads column 19; DajDen1 moves there
            ' only when DajDen2 is later.
            If DajDen2 > CDate(FormatDateTime(PeciRS1.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then
                DajDen1 = CDate(FormatDateTime(PeciRS1.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value)
            Else
                PeciRS1.Close()
                Exit Sub
            End If
        End If
        On Error GoTo chyba
        ' From here failures jump to chyba, which inserts a new row instead; the candidates are
        ' this person's Type 3 or 5 stamps in Time1 order.
        zaznam1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND (Type = 3 OR Type = 5) ORDER BY Time1")

        ' Finds the last row in Time1 order whose Time2 falls on DajDen3's date; only the date
        ' part of DajDen3 counts.
        zaznam1.FindLast("DateValue(Time2) = DateValue('" & CStr(DateValue(CStr(DajDen3))) & "')")
        If zaznam1.NoMatch Then
            ' No Edit or AddNew is pending on this path, so the Update at update_surov raises a
            ' DAO error and the active handler sends control to chyba.
            GoTo update_surov
        End If
        ' The two tests below cover equal and unequal times, so with a field-5 value of 11 the
        ' recalculation is skipped and any mismatch goes to chyba.
        If PeciRS1.Fields(5).Value = 11 Then
            ' A record with exactly these times is saved as it is.
            If zaznam1.Fields(1).Value = DajDen1 And zaznam1.Fields(2).Value = DajDen2 Then
                zaznam1.Edit()
                GoTo update_surov
            End If
            If zaznam1.Fields(1).Value <> DajDen1 Or zaznam1.Fields(2).Value <> DajDen2 Then
                GoTo chyba
            End If
        End If

        ' The found row keeps its start and takes DajDen2 as its new end before its hours are
        ' recomputed.
        zaznam1.Edit()
        zaznam1.Fields(2).Value = DajDen2

        Dim hod As Decimal
        ' Takes the row's start and end, DajDen1, DajDen3, the row's kind in field 4 and the
        ' settings; the same call is repeated below to store the value.
        hod = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)

        ' With positive hours the row becomes Type 3 and the hours go to its kind's column: 4 to
        ' 11, 5 to 12, 8 to 15, 9 to 16, 10 to 17, 14 to 21, 11 to 18; other kinds store nothing.
        If hod > 0 Then
            zaznam1.Fields(3).Value = 3

            Select Case zaznam1.Fields(4).Value
                Case 4
                    zaznam1.Fields(11).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
                Case 5
                    zaznam1.Fields(12).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
                Case 8
                    zaznam1.Fields(15).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
                Case 9
                    zaznam1.Fields(16).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
                Case 10
                    zaznam1.Fields(17).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
                Case 14
                    zaznam1.Fields(21).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
                Case 11
                    zaznam1.Fields(22).Value = 0
                    ' The module-level znizit ends up as the old field 18 minus the new one, for
                    ' example 6 before and 4 after gives 2.
                    znizit = zaznam1.Fields(18).Value

                    zaznam1.Fields(18).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)

                    znizit = znizit - zaznam1.Fields(18).Value
            End Select
        Else
            ' With zero or negative hours the kind's column is cleared, and field 22 too for kind
            ' 11; Type keeps its old value.
            Select Case zaznam1.Fields(4).Value
                Case 4
                    zaznam1.Fields(11).Value = 0
                Case 5
                    zaznam1.Fields(12).Value = 0
                Case 8
                    zaznam1.Fields(15).Value = 0
                Case 9
                    zaznam1.Fields(16).Value = 0
                Case 10
                    zaznam1.Fields(17).Value = 0
                Case 14
                    zaznam1.Fields(21).Value = 0
                Case 11
                    zaznam1.Fields(18).Value = 0
                    zaznam1.Fields(22).Value = 0
            End Select
        End If

        GoTo update_surov
chyba:
        ' zaznam1 may still be open from the search, or Nothing if opening it failed; the insert
        ' uses a new recordset over the whole table.
        If zaznam1 IsNot Nothing Then zaznam1.Close()
        zaznam1 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        zaznam1.AddNew()
        zaznam1.Fields(0).Value = PeciRS.Fields(0).Value
        zaznam1.Fields(1).Value = DajDen1
        zaznam1.Fields(2).Value = DajDen2
        zaznam1.Fields(3).Value = 3
        ' The kind comes from nastrs field 24: 0 gives 9, 1 gives 10, 2 gives 8, 3 gives 15; a
        ' nonzero VP31 overrides this with 4.
        If nastrs.Fields(24).Value = 0 Then zaznam1.Fields(4).Value = 9
        If nastrs.Fields(24).Value = 1 Then zaznam1.Fields(4).Value = 10
        If nastrs.Fields(24).Value = 2 Then zaznam1.Fields(4).Value = 8
        If nastrs.Fields(24).Value = 3 Then zaznam1.Fields(4).Value = 15
        If VP31 <> 0 Then zaznam1.Fields(4).Value = 4
        zaznam1.Fields(5).Value = PeciRS.Fields(5).Value
        zaznam1.Fields(6).Value = DajDen1

        Dim RS31 As DAO.Recordset
        ' Field 7 takes field 12 of this person's first Persons row in OIndex order.
        RS31 = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")

        zaznam1.Fields(7).Value = RS31.Fields(12).Value

        RS31.Close()

        ' Every counter from field 8 to field 34 starts at zero, except field 24, which is set to
        ' 1.
        zaznam1.Fields(8).Value = 0
        zaznam1.Fields(9).Value = 0
        zaznam1.Fields(10).Value = 0
        zaznam1.Fields(11).Value = 0
        zaznam1.Fields(12).Value = 0
        zaznam1.Fields(13).Value = 0
        zaznam1.Fields(14).Value = 0
        zaznam1.Fields(15).Value = 0
        zaznam1.Fields(16).Value = 0
        zaznam1.Fields(17).Value = 0
        zaznam1.Fields(18).Value = 0
        zaznam1.Fields(19).Value = 0
        zaznam1.Fields(20).Value = 0
        zaznam1.Fields(21).Value = 0
        zaznam1.Fields(22).Value = 0
        zaznam1.Fields(23).Value = 0
        zaznam1.Fields(24).Value = 1
        zaznam1.Fields(25).Value = 0
        zaznam1.Fields(26).Value = 0
        zaznam1.Fields(27).Value = 0
        zaznam1.Fields(28).Value = 0
        zaznam1.Fields(29).Value = 0
        zaznam1.Fields(30).Value = 0
        zaznam1.Fields(31).Value = 0
        zaznam1.Fields(32).Value = 0
        zaznam1.Fields(33).Value = 0
        zaznam1.Fields(34).Value = 0

        ' Kind 4 stores VP31 directly, and kind 11 writes the same result to fields 18 and 22;
        ' kind 15 has no case, so its columns stay zero.
        Select Case zaznam1.Fields(4).Value
            Case 4
                zaznam1.Fields(11).Value = VP31
            Case 5
                zaznam1.Fields(12).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
            Case 8
                zaznam1.Fields(15).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
            Case 9
                zaznam1.Fields(16).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
            Case 10
                zaznam1.Fields(17).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
            Case 14
                zaznam1.Fields(21).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
            Case 11
                zaznam1.Fields(18).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
                zaznam1.Fields(22).Value = CalcHours13(CDate(zaznam1.Fields(1).Value), CDate(zaznam1.Fields(2).Value), DajDen1, DajDen3, zaznam1.Fields(4).Value, nastrs)
        End Select

        zaznam1.Fields(35).Value = 0
        zaznam1.Fields(36).Value = "                    "


update_surov:
        ' Saves the pending edit or new row, runs posledna_zmena, then requeries and closes the
        ' recordsets opened here.
        zaznam1.Update()
        Call posledna_zmena()
        zaznam1.Requery()
        zaznam1.Close()
        PeciRS1.Close()
    End Sub


End Module
