' Turns a batch of in-memory stamps into rows of the Peciatky table and works out each row's
' totals. Stamps with an even Type start a record and stamps with an odd Type end one. ProcessData
' first closes the still-open records (Type 2), each with the person's first stamp in Pecs. It
' then walks the array and pairs each starting stamp with the person's next stamp, either as a
' closed record or, when no partner follows, as an open one. Each written record gets the person's
' number from Persons and the latest Settings row in force on its date, then goes through
' VypocitajPeciatku and PrestToltPec. The VP values, znizit and PecChanged are module-wide state;
' the VP values are overwritten for every record and copied into fields 8 to 41 before it is
' saved.
Partial Module Modulepruzpracmesiacbezzmeny

    'Spracuje vstupy a vystupy
    'rec = pocet zaznamov v poli Pecs

    Private Sub ProcessData(ByVal Rec As Short, ByRef Pecs() As TPecs)
        ' rs holds the Peciatky records being edited or added, rs3 the person's Settings rows, and
        ' rsvstup first the Persons row and later the list of later-dated records to refresh. rsv
        ' holds the records of the starting stamp's day during that refresh.
        Dim rsvstup As DAO.Recordset
        Dim j, i As Short
        Dim rs2 As DAO.Recordset
        Dim rs3 As DAO.Recordset
        ' stratila is the zero-based weekday of the record's date (Monday 0). pohyb keeps what
        ' PridajPecPoIny added to VP22. osst parks VP31 while that call runs.
        Dim stratila, pohyb As Short
        Dim rs As DAO.Recordset
        Dim osst As Short
        Dim rsv As DAO.Recordset

        ' Only open records, oldest start first. Each is closed by the person's first stamp in
        ' Pecs when that is odd-Type; an even-Type (arrival) first leaves the record open.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE Type = 2 ORDER BY Time1")
        ' On an empty result MoveFirst is skipped and the While loop does not run, so no stamp
        ' closes anything in this phase.
        If (rs.EOF <> True) Then rs.MoveFirst()

        While rs.EOF <> True
            'Hlada zapis do programu
            For j = 0 To Rec - 1
                'Nasiel ho
                If ((Pecs(j).Type And 1) = 1) And (Pecs(j).pindex = rs.Fields(0).Value) Then

                    'Vystupy---------------------------------
                    rsvstup = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(j).pindex & " ORDER BY OIndex")
                    ' The filter keeps Settings rows whose time1 falls on or before the stamp's
                    ' date, sorted by Time1 then time2. MoveLast therefore selects the latest row
                    ' in force on that day. The code assumes at least one such row exists.
                    rs3 = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(Pecs(j).time) & "') and PIndex = " & Pecs(j).pindex & " ORDER BY Time1,time2")
                    rs3.MoveLast()

                    ' Settings field 47 selects the cleanup routine for the open record's day and
                    ' person. DelToltPec3 also receives the record's start time and Settings field
                    ' 14. rs is on a current record inside this loop, so the EOF test passes and
                    ' DelToltPec3 runs whenever field 47 is set.
                    If (rs3.Fields(47).Value = False)
                        DelToltPec2(DateValue(rs.Fields(1).Value), rs.Fields(0).Value, False)
                    Else If Not (rs.EOF) Then
                        DelToltPec3(DateValue(rs.Fields(1).Value), rs.Fields(0).Value, False, rs.Fields(1).Value, rs3.Fields(14).Value)
                    End If

                    ' Field 22 of these records is written without subtracting znizit. Clearing it
                    ' here keeps a value left by an earlier record from reaching the open-record
                    ' path later.
                    znizit = 0

                    ' The open record is edited in place. Field 2 takes the closing stamp's time,
                    ' field 3 becomes 1 (open records are saved with 2 below), and field 5 takes
                    ' the closing stamp's Type.
                    rs.Edit()
                    rs.Fields(2).Value = Pecs(j).time
                    rs.Fields(3).Value = 1
                    rs.Fields(5).Value = Pecs(j).Type

                    'Cislo osoby-----------------------------
                    rs.Fields(7).Value = rsvstup.Fields(12).Value
                    ' Only the first Persons row, the one with the lowest OIndex, supplies the
                    ' person's number from its field 12.
                    rsvstup.Close()
                    ' Fields 0 to 7 must be filled before these two calls because both receive rs.
                    ' Every VP value tested or copied below is read only after they return.
                    VypocitajPeciatku(rs, rs3)
                    PrestToltPec(DateValue(Pecs(j).time), Pecs(j).pindex, rs, rs3)

                    ' With Settings field 47 off and VP31 nonzero, VP8 to VP10 and VP23 are
                    ' cleared. VP22 survives only when Settings field 5 or 46 is set. Example:
                    ' VP22 = 7.5 with field 5 set gives VP19 = VP28 = 7.5; with both flags off,
                    ' VP19 = VP28 = 0.
                    If rs.Fields(3).Value = 1 And rs3.Fields(47).Value = False AndAlso VP31 <> 0 Then
                        If rs3.Fields(5).Value = False And rs3.Fields(46).Value = False Then VP22 = 0
                        VP8 = 0
                        VP9 = 0
                        VP10 = 0
                        VP23 = 0
                        VP19 = VP22 - VP23
                        VP28 = VP19
                    End If

                    ' With field 47 on, Settings field 28 chooses the branch. Field 28 off: only
                    ' VP11 and VP23 change, then VP19 = VP28 = VP22 - VP23. Field 28 on: VP23 is
                    ' capped by Settings field 26.
                    If rs.Fields(3).Value = 1 And rs3.Fields(47).Value = True Then
                        If rs3.Fields(28).Value = False Then
                            If rs3.Fields(48).Value = True Then
                                If VP31 <> 0 Then
                                    ' Weekday with Monday as the first day returns 1 to 7, so
                                    ' Settings fields 35 (Monday) to 41 (Sunday) act as per-day
                                    ' flags. For a record dated on a Wednesday, field 37 is
                                    ' tested.
                                    If rs3.Fields(34 + Weekday(rs.Fields(6).Value, Microsoft.VisualBasic.FirstDayOfWeek.Monday)).Value Then
                                        VP11 = rs3.Fields(26).Value
                                    Else
                                        VP11 = 0
                                    End If
                                End If
                            Else
                                ' With field 48 off, VP23 absorbs all of VP22, so the VP19 and
                                ' VP28 set right after become 0.
                                VP23 = VP22
                                If VP31 <> 0 Then VP11 = rs3.Fields(26).Value
                            End If
                            VP19 = VP22 - VP23
                            VP28 = VP22 - VP23
                        Else
                            If VP22 > rs3.Fields(26).Value Then
                                VP23 = rs3.Fields(26).Value
                            Else
                                VP23 = VP22
                            End If

                            If rs3.Fields(34 + Weekday(rs.Fields(6).Value, Microsoft.VisualBasic.FirstDayOfWeek.Monday)).Value = False Then VP23 = 0
                            stratila = Weekday(rs.Fields(6).Value, Microsoft.VisualBasic.FirstDayOfWeek.Monday) - 1
                            pohyb = 0
                            ' VP31 is parked in osst and zeroed, so whatever PridajPecPoIny leaves
                            ' in VP31 is the call's own contribution. That amount is added to VP22
                            ' and kept in pohyb, then the original VP31 is restored. Example: VP22
                            ' = 6, field 26 = 8, call leaves 2, so VP22 = 8 and pohyb = 2.
                            If rs3.Fields(35 + stratila).Value And VP22 < rs3.Fields(26).Value Then
                                osst = VP31
                                VP31 = 0
                                Call PridajPecPoIny(rs, rs3, CDate((DateValue(rs.Fields(6).Value) & " 0:00:01")))
                                If VP31 <> 0 Then VP22 = VP22 + VP31
                                pohyb = VP31
                                VP31 = osst

                            Else
                                ' When the day flag is off or VP22 has already reached field 26,
                                ' DelPecPoIny runs for the record's date instead, and pohyb stays
                                ' 0.
                                Call DelPecPoIny(rs, rs3, DateValue(rs.Fields(6).Value))
                            End If

                            ' VP23 is reduced by the restored VP31 and floored at zero. Example:
                            ' VP23 = 6 and VP31 = 8 give 0.
                            If VP31 <> 0 Then VP23 = VP23 - VP31
                            If VP23 <= 0 Then VP23 = 0

                            ' With both flags off, VP22 is rebuilt from the capped VP23 plus
                            ' pohyb, and VP19 and VP31 are cleared. Continuing the example, VP23 =
                            ' 6 and pohyb = 2 give VP22 = 8.
                            If (rs3.Fields(5).Value = False) And (rs3.Fields(46).Value = False) Then
                                VP22 = VP23 + pohyb
                                VP19 = 0
                                VP31 = 0

                            End If

                            ' With either flag on, VP19 and VP28 get VP22 - VP23 minus Spocitaj3
                            ' for the record's start date and person.
                            If (rs3.Fields(5).Value = True) Or (rs3.Fields(46).Value = True) Then
                                Dim ssuma As Single = VP22 - VP23
                                VP19 = ssuma - Spocitaj3(DateValue(rs.Fields(1).Value), rs.Fields(0).Value)
                                VP28 = VP19
                            End If
                        End If
                    End If


                    'Koniec vystupov--------------------------

                    rs3.Close()
                    ' Fields 8 to 41 receive the VP values of the same number. Field 37 is not
                    ' written, and field 36 takes VP36.Value.
                    rs.Fields(8).Value = VP8
                    rs.Fields(9).Value = VP9
                    rs.Fields(10).Value = VP10
                    rs.Fields(11).Value = VP11
                    rs.Fields(12).Value = VP12
                    rs.Fields(13).Value = VP13
                    rs.Fields(14).Value = VP14
                    rs.Fields(15).Value = VP15
                    rs.Fields(16).Value = VP16
                    rs.Fields(17).Value = VP17
                    rs.Fields(18).Value = VP18
                    rs.Fields(19).Value = VP19
                    rs.Fields(20).Value = VP20
                    rs.Fields(21).Value = VP21
                    rs.Fields(22).Value = VP22
                    rs.Fields(23).Value = VP23
                    rs.Fields(24).Value = VP24
                    rs.Fields(25).Value = VP25
                    rs.Fields(26).Value = VP26
                    rs.Fields(27).Value = VP27
                    rs.Fields(28).Value = VP28
                    rs.Fields(29).Value = VP29
                    rs.Fields(30).Value = VP30
                    rs.Fields(31).Value = VP31
                    rs.Fields(32).Value = VP32
                    rs.Fields(33).Value = VP33
                    rs.Fields(34).Value = VP34
                    rs.Fields(35).Value = VP35
                    rs.Fields(36).Value = VP36.Value
                    rs.Fields(38).Value = VP38
                    rs.Fields(39).Value = VP39
                    rs.Fields(40).Value = VP40
                    rs.Fields(41).Value = VP41
                    ' The argument 1 is DAO's regular update type and False leaves Force off.
                    ' posledna_zmena runs after each saved record.
                    rs.Update(1, False)
                    Call posledna_zmena()
                    If rs.Fields(5).Value = 11 Then
                        j = Rec
                    End If
                    ' Setting j to Rec ends the search once the first stamp of this person in Pecs
                    ' has been handled, so each open record is closed at most once.
                    j = Rec
                ElseIf Pecs(j).pindex = rs.Fields(0).Value Then
                    j = Rec
                End If
            Next
            ' The cursor advances whether or not a matching stamp was found. Unmatched records
            ' stay open for a later batch.
            rs.MoveNext()
        End While
        rs.Close()

        ' This recordset serves as the target for AddNew and is requeried after each save.
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1") 'Order by peciatka, kedze ide o posunutie MaxCas na druhom mieste
        'Hlada odpis a zapis
        For j = 0 To Rec - 1  'Hlada vystup
            ' Only even-Type stamps start a pairing. Odd-Type stamps are used here only as
            ' partners found by the inner loop.
            If (Pecs(j).Type And 1) = 0 Then
                ' Starting at j is harmless because Pecs(j) is even and never matches itself. The
                ' next stamp of the same person after j in array order closes it when odd-Type.
                For i = j To Rec - 1    'Hlada vstup
                    If ((Pecs(i).Type And 1) = 1 And Pecs(j).pindex = Pecs(i).pindex) Then
                        ' The person is flagged in PecChanged, indexed by person number, before
                        ' the record is written.
                        PecChanged(Pecs(j).pindex) = True

                        'Vystup---------------------------------------------
                        rsvstup = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(j).pindex & " ORDER BY OIndex")

                        rs3 = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(Pecs(j).time) & "') and PIndex = " & Pecs(j).pindex & " ORDER BY Time1,time2")
                        rs3.MoveLast()
                        If (rs3.Fields(47).Value = False) Then
                            DelToltPec2(DateValue(Pecs(j).time), Pecs(j).pindex, False)
                        Else If Not (rs.EOF) Then
                            DelToltPec3(DateValue(Pecs(j).time), Pecs(j).pindex, False, Pecs(j).time, rs3.Fields(14).Value)
                        End If
                        ' The new closed record takes the start stamp's person and time, the
                        ' partner's time in field 2 and the partner's Type in field 5.
                        rs.AddNew()
                        rs.Fields(0).Value = Pecs(j).pindex
                        rs.Fields(1).Value = Pecs(j).time
                        rs.Fields(2).Value = Pecs(i).time
                        rs.Fields(3).Value = 1
                        ' Field 4 uses integer division of the start Type. Example: Type 0 gives
                        ' 1, Type 2 gives 2, Type 4 gives 3.
                        rs.Fields(4).Value = Pecs(j).Type \ 2 + 1
                        rs.Fields(5).Value = Pecs(i).Type
                        ' Field 6 holds only the date of the start stamp. The weekday tests and
                        ' Spocitaj3 below take the date from the record, not from Pecs.
                        rs.Fields(6).Value = (DateValue(Pecs(j).time))

                        'Cislo osoby-----------------------------9
                        rs.Fields(7).Value = rsvstup.Fields(12).Value
                        rsvstup.Close()
                        VypocitajPeciatku(rs, rs3)
                        PrestToltPec(DateValue(Pecs(j).time), Pecs(j).pindex, rs, rs3)

                        If rs.Fields(3).Value = 1 And rs3.Fields(47).Value = False AndAlso VP31 <> 0 Then
                            If rs3.Fields(5).Value = False And rs3.Fields(46).Value = False Then VP22 = 0
                            VP8 = 0
                            VP9 = 0
                            VP10 = 0
                            VP23 = 0
                            VP19 = VP22 - VP23
                            VP28 = VP19
                        End If
                        If rs.Fields(3).Value = 1 And rs3.Fields(47).Value = True Then
                            If rs3.Fields(28).Value = False Then
                                If rs3.Fields(48).Value = True Then
                                    If VP31 <> 0 Then
                                        If rs3.Fields(34 + Weekday(rs.Fields(6).Value, Microsoft.VisualBasic.FirstDayOfWeek.Monday)).Value Then
                                            VP11 = rs3.Fields(26).Value
                                        Else
                                            VP11 = 0
                                        End If
                                    End If
                                Else
                                    VP23 = VP22
                                    If VP31 <> 0 Then VP11 = rs3.Fields(26).Value
                                End If
                                VP19 = VP22 - VP23
                                VP28 = VP22 - VP23
                            Else
                                ' Here VP23 is capped only on days whose flag is set. On other
                                ' days it keeps the value it had; unlike the first phase, it is
                                ' not cleared.
                                If rs3.Fields(34 + Weekday(rs.Fields(6).Value, Microsoft.VisualBasic.FirstDayOfWeek.Monday)).Value Then
                                    If VP22 > rs3.Fields(26).Value Then
                                        VP23 = rs3.Fields(26).Value
                                    Else
                                        VP23 = VP22
                                    End If
                                End If

                                stratila = Weekday(rs.Fields(6).Value, Microsoft.VisualBasic.FirstDayOfWeek.Monday) - 1
                                pohyb = 0
                                If rs3.Fields(35 + stratila).Value And VP22 < rs3.Fields(26).Value Then
                                    osst = VP31
                                    VP31 = 0
                                    Call PridajPecPoIny(rs, rs3, CDate((DateValue(rs.Fields(6).Value) & " 0:00:01")))
                                    If VP31 <> 0 Then VP22 = VP22 + VP31
                                    pohyb = VP31
                                    VP31 = osst
                                Else
                                    Call DelPecPoIny(rs, rs3, (DateValue(rs.Fields(6).Value)))
                                End If

                                If VP31 <> 0 Then VP23 = VP23 - VP31
                                If VP23 <= 0 Then VP23 = 0
                                ' With both flags off, VP22 becomes the capped VP23 plus Spocitaj3
                                ' for the start date, where the first phase adds pohyb instead.
                                If (rs3.Fields(5).Value = False) And (rs3.Fields(46).Value = False) Then
                                    Dim ssuma As Single = VP23
                                    VP22 = ssuma + Spocitaj3(DateValue(rs.Fields(1).Value), rs.Fields(0).Value)
                                    VP19 = 0
                                    VP31 = 0
                                End If

                                If (rs3.Fields(5).Value = True) Or (rs3.Fields(46).Value = True) Then
                                    Dim ssuma As Single = VP22 - VP23
                                    VP19 = ssuma - Spocitaj3(DateValue(rs.Fields(1).Value), rs.Fields(0).Value)
                                    VP28 = VP19
                                End If

                            End If
                        End If
                        'Koniec vystupov--------------------------

                        rs.Fields(8).Value = VP8
                        rs.Fields(9).Value = VP9
                        rs.Fields(10).Value = VP10
                        rs.Fields(11).Value = VP11
                        rs.Fields(12).Value = VP12
                        rs.Fields(13).Value = VP13
                        rs.Fields(14).Value = VP14
                        rs.Fields(15).Value = VP15
                        rs.Fields(16).Value = VP16
                        rs.Fields(17).Value = VP17
                        rs.Fields(18).Value = VP18
                        rs.Fields(19).Value = VP19
                        rs.Fields(20).Value = VP20
                        rs.Fields(21).Value = VP21
                        rs.Fields(22).Value = VP22
                        rs.Fields(23).Value = VP23
                        rs.Fields(24).Value = VP24
                        rs.Fields(25).Value = VP25
                        rs.Fields(26).Value = VP26
                        rs.Fields(27).Value = VP27
                        rs.Fields(28).Value = VP28
                        rs.Fields(29).Value = VP29
                        rs.Fields(30).Value = VP30
                        rs.Fields(31).Value = VP31
                        rs.Fields(32).Value = VP32
                        rs.Fields(33).Value = VP33
                        rs.Fields(34).Value = VP34
                        rs.Fields(35).Value = VP35
                        rs.Fields(36).Value = VP36.Value
                        rs.Fields(38).Value = VP38
                        rs.Fields(39).Value = VP39
                        rs.Fields(40).Value = VP40
                        rs.Fields(41).Value = VP41
                        rs.Update(1, False)
                        Call posledna_zmena()

                        ' When field 47 is on and field 28 is off, the refresh of later days is
                        ' skipped and control goes straight to the Requery.
                        If rs3.Fields(47).Value = True AndAlso rs3.Fields(28).Value = False Then
                            GoTo A
                        End If
                        ' The new record is already saved here. Both recordsets below are closed
                        ' even when the refresh raises an error, and the error is passed on.
                        ' dátumy peciatok musia byt rovnaké(zamestnanec, dátum)
                        rsvstup = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & Pecs(j).pindex & " AND DateValue(Date) > DateValue('" & DateValue(Pecs(j).time) & "') AND HodinyvRSmene = 0 ORDER BY Date")
                        Try
                            ' rsv holds all of the person's records on the start stamp's date and
                            ' is handed to EditToltPec as the day's output record. rsvstup lists
                            ' later-dated records whose HodinyvRSmene is 0.
                            rsv = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & Pecs(j).pindex & " AND DateValue(Date) = DateValue('" & DateValue(Pecs(j).time) & "') ORDER BY Date")
                            Try
                                If (rsvstup.EOF <> True) Then rsvstup.MoveFirst()
                                While rsvstup.EOF <> True
                                    ' EditToltPec runs once per listed record with that record's
                                    ' date field and person. Example: a start stamp on the 3rd,
                                    ' with qualifying records on the 4th and 5th, gives two calls.
                                    Call EditToltPec(CDate(rsvstup.Fields(6).Value), rsvstup.Fields(0).Value, rsv, rs3) 'v rsv vystupny zaznam
                                    rsvstup.MoveNext()
                                End While
                            Finally
                                rsv.Close()
                            End Try
                        Finally
                            rsvstup.Close()
                        End Try
A:
                        ' Requery makes the added record visible in rs. i = Rec leaves the inner
                        ' loop. rs3 is closed only here because the refresh above still uses it.
                        rs.Requery()
                        i = Rec
                        rs3.Close()
                    Else
                        ' Reached when the person's next stamp after j is even-Type (another
                        ' arrival), or when the last array element did not pair, that is, when no
                        ' stamp of this person follows j. Example with Rec = 5 and j = 3: i = 3 and
                        ' i = 4 do not match, so at i = 4 the stamp is saved as an open record. If j
                        ' is itself the last element, i = j triggers it.
                        If i = Rec - 1 Or (i > j And Pecs(i).pindex = Pecs(j).pindex) Then 'Ide o niekedajsi zapis - vyvola changed 

                            ' This branch writes a start stamp with no partner as an open record
                            ' and flags the person in the same way.
                            PecChanged(Pecs(j).pindex) = True
                            rsvstup = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(j).pindex & " ORDER BY OIndex")

                            rs3 = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(Pecs(j).time) & "') and PIndex = " & Pecs(j).pindex & " ORDER BY Time1,time2")
                            rs3.MoveLast()

                            If (rs3.Fields(47).Value = False) Then
                                ' DelToltPec2 gets True on this path and False on the two paths
                                ' that write closed records.
                                DelToltPec2(DateValue(Pecs(j).time), Pecs(j).pindex, True)
                            Else If Not (rs.EOF) Then
                                DelToltPec3(DateValue(Pecs(j).time), Pecs(j).pindex, False, Pecs(j).time, rs3.Fields(14).Value)
                            End If
                            rs.AddNew()
                            rs.Fields(0).Value = Pecs(j).pindex
                            rs.Fields(1).Value = Pecs(j).time
                            ' The open record ends at its own start time, gets 2 in field 3 and 1
                            ' in field 5.
                            rs.Fields(2).Value = rs.Fields(1).Value
                            rs.Fields(3).Value = 2
                            rs.Fields(4).Value = Pecs(j).Type \ 2 + 1
                            rs.Fields(5).Value = 1
                            rs.Fields(6).Value = (DateValue(Pecs(j).time))

                            'Cislo osoby-----------------------------9
                            rs.Fields(7).Value = rsvstup.Fields(12).Value
                            rsvstup.Close()
                            VypocitajPeciatku(rs, rs3)
                            PrestToltPec(DateValue(Pecs(j).time), Pecs(j).pindex, rs, rs3)
                            ' Field 3 was just set to 2, so both adjustment blocks run only if
                            ' VypocitajPeciatku or PrestToltPec sets it to 1.
                            If rs.Fields(3).Value = 1 And rs3.Fields(47).Value = False AndAlso VP31 <> 0 Then
                                If rs3.Fields(5).Value = False And rs3.Fields(46).Value = False Then VP22 = 0
                                VP8 = 0
                                VP9 = 0
                                VP10 = 0
                                VP23 = 0
                                VP19 = VP22 - VP23
                                VP28 = VP19
                            End If
                            If rs.Fields(3).Value = 1 And rs3.Fields(47).Value = True Then
                                If rs3.Fields(28).Value = False Then
                                    If rs3.Fields(48).Value = True Then
                                        If VP31 <> 0 Then
                                            If rs3.Fields(34 + Weekday(rs.Fields(6).Value, Microsoft.VisualBasic.FirstDayOfWeek.Monday)).Value Then
                                                VP11 = rs3.Fields(26).Value
                                            Else
                                                VP11 = 0
                                            End If
                                        End If
                                    Else
                                        VP23 = VP22
                                        If VP31 <> 0 Then VP11 = rs3.Fields(26).Value
                                    End If
                                    VP19 = VP22 - VP23
                                    VP28 = VP22 - VP23
                                Else
                                    If VP22 > rs3.Fields(26).Value Then
                                        VP23 = rs3.Fields(26).Value
                                    Else
                                        VP23 = VP22
                                    End If

                                    stratila = Weekday(rs.Fields(6).Value, Microsoft.VisualBasic.FirstDayOfWeek.Monday) - 1
                                    pohyb = 0
                                    If rs3.Fields(35 + stratila).Value And VP22 < rs3.Fields(26).Value Then
                                        osst = VP31
                                        VP31 = 0
                                        Call PridajPecPoIny(rs, rs3, CDate((DateValue(rs.Fields(6).Value) & " 0:00:01")))
                                        If VP31 <> 0 Then VP22 = VP22 + VP31
                                        pohyb = VP31
                                        VP31 = osst
                                    Else
                                        Call DelPecPoIny(rs, rs3, DateValue(rs.Fields(6).Value))
                                    End If

                                    If VP31 <> 0 Then VP23 = VP23 - VP31
                                    If VP23 <= 0 Then VP23 = 0
                                    If (rs3.Fields(5).Value = False) And (rs3.Fields(46).Value = False) Then
                                        VP22 = VP23 + pohyb
                                        VP19 = 0
                                        VP31 = 0
                                    End If

                                    If (rs3.Fields(5).Value = True) Or (rs3.Fields(46).Value = True) Then
                                        Dim ssuma As Single = VP22 - VP23
                                        VP19 = ssuma - Spocitaj3(DateValue(rs.Fields(1).Value), rs.Fields(0).Value)
                                        VP28 = VP19
                                    End If
                                End If
                            End If
                            'Koniec vystupov--------------------------
                            rs3.Close()
                            rs.Fields(8).Value = VP8
                            rs.Fields(9).Value = VP9
                            rs.Fields(10).Value = VP10
                            rs.Fields(11).Value = VP11
                            rs.Fields(12).Value = VP12
                            rs.Fields(13).Value = VP13
                            rs.Fields(14).Value = VP14
                            rs.Fields(15).Value = VP15
                            rs.Fields(16).Value = VP16
                            rs.Fields(17).Value = VP17
                            rs.Fields(18).Value = VP18
                            rs.Fields(19).Value = VP19
                            rs.Fields(20).Value = VP20
                            rs.Fields(21).Value = VP21
                            ' Only open records have znizit subtracted from field 22. It is
                            ' cleared right after use so the next record starts from 0.
                            rs.Fields(22).Value = VP22 - znizit
                            znizit = 0
                            rs.Fields(23).Value = VP23
                            rs.Fields(24).Value = VP24
                            rs.Fields(25).Value = VP25
                            rs.Fields(26).Value = VP26
                            rs.Fields(27).Value = VP27
                            rs.Fields(28).Value = VP28
                            rs.Fields(29).Value = VP29
                            rs.Fields(30).Value = VP30
                            rs.Fields(31).Value = VP31
                            rs.Fields(32).Value = VP32
                            rs.Fields(33).Value = VP33
                            rs.Fields(34).Value = VP34
                            rs.Fields(35).Value = VP35
                            rs.Fields(36).Value = VP36.Value
                            rs.Fields(38).Value = VP38
                            rs.Fields(39).Value = VP39
                            rs.Fields(40).Value = VP40
                            rs.Fields(41).Value = VP41
                            rs.Update(1, False)
                            Call posledna_zmena()
                            ' Requery makes the new open record visible before the outer loop
                            ' moves to the next stamp.
                            rs.Requery()
                            ' Ends the inner loop, so j is not paired with a later stamp as well.
                            i = Rec
                        End If
                    End If
                Next
            End If
        Next

        ' Pecs is passed ByRef, but this procedure only reads it, so the caller's array is left as
        ' it was.
        rs.Close()
    End Sub


End Module
