' Writes a time record of type 5 into the Peciatky table for the person whose index is in field 0
' of PeciRS, or deletes one. Each add routine first looks for a matching row on the given day; if
' it finds one it edits it, and if not (or on any error) it inserts a full default row. Both add
' routines then write an hour value into the column picked by field 4 of the row, save, and call
' posledna_zmena. PridajPecPo writes the shared VP33; PridajPecPoIny writes field 26 of nastrs
' minus the shared VP22, and puts VP22 back before it returns.
Partial Module Modulepruzpracmesiacbezzmeny

    Private Sub PridajPecPo(ByRef PeciRS As dao.Recordset, ByRef nastrs As dao.Recordset, ByVal DajDen1 As Date, ByRef DajDen2 As Date, ByVal DajDen3 As Date)
        Dim rs As dao.Recordset
        Dim TMZDateu2 As Single


        'Pecivo posunuté po (28.3.2013  12:25 - 28.3.2013  13:25)

        If VP23 = 0 Then
            VP33 = VP33
        End If

        ' From here on, any runtime error sends control to the insert path, not only a failed
        ' search.
        On Error GoTo setpomoc
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")

        ' FindLast takes the latest row by Time1 for that day. When nastrs field 47 is set, the
        ' start time must also equal the time part of DajDen3.
        rs.FindLast("DateValue(Time2) = DateValue('" & DateValue(DajDen3) & "')" & IIf(nastrs.Fields(47).Value, " and timeValue(Time1) = timevalue('" & TimeValue(DajDen3) & "')", ""))

        If rs.NoMatch = True Then GoTo setpomoc

        rs.Edit()

        ' Rows whose field 5 is 11 are only saved back through Update, with no field changed.
        If rs.Fields(5).Value = 11 Then GoTo chybapeciatka

        ' Field 2 is written before CalcHours10 because that call reads it back from the row.
        rs.Fields(2).Value = DajDen2

        TMZDateu2 = CalcHours10(rs.Fields(1).Value, rs.Fields(2).Value, DajDen1, DajDen3, rs.Fields(4).Value, nastrs, False)


        ' Field 4 picks the column: 4→11, 5→12, 8→15, 9→16, 10→17, 14→21, and 11→18 and 22. Any
        ' other type writes nothing. A positive result from CalcHours10 stores VP33 there; zero or
        ' less clears it.
        If TMZDateu2 > 0 Then
            Select Case rs.Fields(4).Value
                Case 4
                    rs.Fields(11).Value = VP33
                Case 5
                    rs.Fields(12).Value = VP33
                Case 8
                    rs.Fields(15).Value = VP33
                Case 9
                    rs.Fields(16).Value = VP33
                Case 10
                    rs.Fields(17).Value = VP33
                Case 14
                    rs.Fields(21).Value = VP33
                Case 11
                    rs.Fields(18).Value = VP33
                    rs.Fields(22).Value = VP33
            End Select
        Else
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
        GoTo chybapeciatka

setpomoc:

        If Not rs Is Nothing Then rs.Close()
        ' The insert reopens the whole table, with no filter, so AddNew is not tied to this
        ' person's query.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")

        rs.AddNew()

        rs.Fields(0).Value = PeciRS.Fields(0).Value
        rs.Fields(1).Value = DajDen1
        rs.Fields(2).Value = DajDen2
        ' Field 3 is 5 unless the source row's field 5 is 11, which gives 3.
        If PeciRS.Fields(5).Value <> 11 Then
            rs.Fields(3).Value = 5
        Else
            rs.Fields(3).Value = 3
        End If
        rs.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen1)
        rs.Fields(5).Value = PeciRS.Fields(5).Value
        rs.Fields(6).Value = DajDen1

        Dim persrs As dao.Recordset
        persrs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        ' Field 7 is copied from field 12 of the person's first Persons row in OIndex order.
        rs.Fields(7).Value = persrs.Fields(12).Value
        persrs.Close()

        ' Fields 8 to 34 start at 0, except field 24, which is set to 1.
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

        Select Case rs.Fields(4).Value
            Case 4
                rs.Fields(11).Value = VP33
            Case 5
                rs.Fields(12).Value = VP33
            Case 8
                rs.Fields(15).Value = VP33
            Case 9
                rs.Fields(16).Value = VP33
            Case 10
                rs.Fields(17).Value = VP33
            Case 14
                rs.Fields(21).Value = VP33
            Case 11
                ' Type 11 gets VP33 only when field 2 holds a value, and then also copies it to
                ' VP31. Unlike the edit path, field 22 stays 0 here.
                If Not IsDBNull(rs.Fields(2).Value) Then
                    rs.Fields(18).Value = VP33
                    VP31 = VP33
                End If
        End Select

        rs.Fields(35).Value = 0
        rs.Fields(36).Value = "                    "
chybapeciatka:
        ' Both the edit path and the insert path end here. Update(1, False) is a regular DAO
        ' update that is not forced.
        rs.Update(1, False)

        Call posledna_zmena()


        rs.Requery()
        rs.Close()


    End Sub
    ''' <summary>
    ''' Deletes one type 5 row of the person whose start date equals the date of PecDat. If there is
    ''' none, nothing is deleted.
    ''' </summary>
    Private Sub DelPecPoIny(ByRef PeciRS As dao.Recordset, ByRef nastrs As dao.Recordset, ByRef PecDat As DateTime)
        Dim Rs As dao.Recordset
        On Error GoTo setpomoc
        Rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")

        ' FindFirst on the Time1 order means only the earliest row of that day is removed.
        Rs.FindFirst("DateValue(Time1) = DateValue('" & DateValue(PecDat) & "')")

        If Rs.NoMatch = True Then GoTo setpomoc

        Rs.Delete()
        Rs.Close()
        ' Clearing Rs keeps the shared close below from closing it a second time.
        Rs = Nothing
setpomoc:
        If Not Rs Is Nothing Then Rs.Close()

    End Sub
    ''' <summary>
    ''' Writes the remaining hours for the day (nastrs field 26 minus VP22) into a type 5 row. It
    ''' edits a row that starts at the source row's field 2 time, or inserts one that starts a
    ''' minute after the source row's field 1.
    ''' </summary>
    Private Sub PridajPecPoIny(ByRef PeciRS As dao.Recordset, ByRef nastrs As dao.Recordset, ByRef PecDat As Date)
        Dim CasOdPec As Date
        Dim ppeci As dao.Recordset
        'Pecivo posunuté z(12:25 - 13:25)

        Dim typ_dokladu As Single
        typ_dokladu = GetDochType(PeciRS, nastrs, PecDat)
        ' When the document type for the day is 4, nothing is written and VP22 is left as it is.
        If typ_dokladu = 4 Then Exit Sub

        ' typ_dokladu is reused here to hold the caller's VP22, so it can be put back on every
        ' normal exit.
        typ_dokladu = VP22
        If nastrs.Fields(47).Value Then
            ' If field 26 is 8, VP22 is 5 and Spocitaj2 returns 2, then VP22 becomes 7 and 1 hour
            ' is written. A return of 4 would give 9 and stop.
            VP22 = VP22 + Spocitaj2(DateValue(PecDat), PeciRS.Fields(0).Value)
        End If

        ' No stamp is written when VP22 already exceeds field 26; VP22 gets its saved value back.
        If nastrs.Fields(26).Value - VP22 < 0 Then VP22 = typ_dokladu : Exit Sub

        ' If the source row starts at 12:25, the new row starts at 12:26.
        CasOdPec = DateAdd(DateInterval.Minute, 1, PeciRS.Fields(1).Value)

        On Error GoTo setpomoc
        ppeci = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")

        ' The match needs the same date as PecDat and a start time equal to the time of the source
        ' row's field 2.
        ppeci.FindFirst("DateValue(Time1) = DateValue('" & DateValue(PecDat) & "')" & " AND TimeValue(Time1) = TimeValue('" & PeciRS.Fields(2).Value & "')")

        If ppeci.NoMatch = True Then GoTo setpomoc
        ppeci.Edit()

        ' Field 2 of the found row takes the full PecDat value.
        ppeci.Fields(2).Value = PecDat
        Select Case ppeci.Fields(4).Value
            Case 4
                ' The hour value is the same as in the insert path below, so an edited row and a
                ' new row end up with equal amounts.
                ppeci.Fields(11).Value = nastrs.Fields(26).Value - VP22
            Case 5
                ppeci.Fields(12).Value = nastrs.Fields(26).Value - VP22
            Case 8
                ppeci.Fields(15).Value = nastrs.Fields(26).Value - VP22
            Case 9
                ppeci.Fields(16).Value = nastrs.Fields(26).Value - VP22
            Case 10
                ppeci.Fields(17).Value = nastrs.Fields(26).Value - VP22
            Case 14
                ppeci.Fields(21).Value = nastrs.Fields(26).Value - VP22
            Case 11
                ppeci.Fields(18).Value = nastrs.Fields(26).Value - VP22
                ppeci.Fields(22).Value = nastrs.Fields(26).Value - VP22
        End Select

        GoTo chybapeciatka
setpomoc:

        If Not ppeci Is Nothing Then ppeci.Close()
        ppeci = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")

        ppeci.AddNew()

        ppeci.Fields(0).Value = PeciRS.Fields(0).Value
        ' Joins the date of PecDat with the time of CasOdPec, as text, into a single start value.
        ppeci.Fields(1).Value = DateValue(PecDat) & " " & TimeValue(CasOdPec)
        ' DateValue drops the time, so field 2 holds midnight of PecDat.
        ppeci.Fields(2).Value = DateValue(PecDat)
        If PeciRS.Fields(5).Value <> 11 Then
            ppeci.Fields(3).Value = 5
        Else
            ppeci.Fields(3).Value = 3
        End If
        ppeci.Fields(4).Value = GetDochType(PeciRS, nastrs, PecDat)
        ppeci.Fields(5).Value = PeciRS.Fields(5).Value
        ppeci.Fields(6).Value = DateValue(PecDat)

        Dim persrs As dao.Recordset
        persrs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        ppeci.Fields(7).Value = persrs.Fields(12).Value
        persrs.Close()

        ppeci.Fields(8).Value = 0
        ppeci.Fields(9).Value = 0
        ppeci.Fields(10).Value = 0
        ppeci.Fields(11).Value = 0
        ppeci.Fields(12).Value = 0
        ppeci.Fields(13).Value = 0
        ppeci.Fields(14).Value = 0
        ppeci.Fields(15).Value = 0
        ppeci.Fields(16).Value = 0
        ppeci.Fields(17).Value = 0
        ppeci.Fields(18).Value = 0
        ppeci.Fields(19).Value = 0
        ppeci.Fields(20).Value = 0
        ppeci.Fields(21).Value = 0
        ppeci.Fields(22).Value = 0
        ppeci.Fields(23).Value = 0
        ppeci.Fields(24).Value = 1
        ppeci.Fields(25).Value = 0
        ppeci.Fields(26).Value = 0
        ppeci.Fields(27).Value = 0
        ppeci.Fields(28).Value = 0
        ppeci.Fields(29).Value = 0
        ppeci.Fields(30).Value = 0
        ppeci.Fields(31).Value = 0
        ppeci.Fields(32).Value = 0
        ppeci.Fields(33).Value = 0
        ppeci.Fields(34).Value = 0

        Select Case ppeci.Fields(4).Value
            Case 4
                ppeci.Fields(11).Value = nastrs.Fields(26).Value - VP22
            Case 5
                ppeci.Fields(12).Value = nastrs.Fields(26).Value - VP22
            Case 8
                ppeci.Fields(15).Value = nastrs.Fields(26).Value - VP22
            Case 9
                ppeci.Fields(16).Value = nastrs.Fields(26).Value - VP22
            Case 10
                ppeci.Fields(17).Value = nastrs.Fields(26).Value - VP22
            Case 14
                ppeci.Fields(21).Value = nastrs.Fields(26).Value - VP22
            Case 11
                ppeci.Fields(18).Value = nastrs.Fields(26).Value - VP22
                ' For type 11, VP31 is also set to the written amount, and field 22 is not filled.
                VP31 = nastrs.Fields(26).Value - VP22
        End Select

        ppeci.Fields(35).Value = 0
        ppeci.Fields(36).Value = "                    "
chybapeciatka:
        ppeci.Update(1, False)

        Call posledna_zmena()

        ppeci.Requery()
        ppeci.Close()

        ' Puts VP22 back to the value it had before Spocitaj2 was added.
        VP22 = typ_dokladu

    End Sub
End Module
