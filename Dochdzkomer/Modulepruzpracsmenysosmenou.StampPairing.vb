' Turns an array of stamps into rows of the Peciatky table and computes each row's derived values
' from the person's settings. Every row it edits or adds goes through the same steps. The first
' Persons row gives field 7. The latest Settings row in force on the stamp's date is read.
' VypocitajPeciatku and PrestToltPec are called, then the module-level VP values are adjusted by
' the settings flags and copied into fields 8 to 41. Each Update is followed by posledna_zmena.
' Option Strict Off is relied on for late-bound Fields values and for implicit string-to-Date
' conversion.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Partial Module Modulepruzpracsmenysosmenou

    ''' <summary>
    ''' Pairs the Rec stamps in Pecs with Peciatky records. The first pass closes records still open
    ''' (Type = 2) with the person's first stamp when that is a departure. The second pass writes a
    ''' record for each arrival: closed if the person's next stamp is a departure, open otherwise.
    ''' Odd Pecs Type means a departure and even means an arrival.
    ''' </summary>
    Private Sub ProcessData(ByVal Rec As Short, ByRef Pecs() As TPecs)
        Dim pecIdx As Short
        Dim endIdx As Short
        Dim rsSet As DAO.Recordset
        Dim rsPers As DAO.Recordset
        Dim rsNext As DAO.Recordset
        Dim rsDay As DAO.Recordset
        ' Weekday offset of the record's date, 0 for Monday through 6 for Sunday, so field 35 +
        ' dayOfs is that day's flag among fields 35 to 41.
        Dim dayOfs As Short
        ' Keeps VP31 while it is cleared for the PridajPecPoIny call, so it can be put back
        ' afterwards.
        Dim savedVP31 As Short
        ' Amount that PridajPecPoIny added to VP22, or 0 when that call is not made; it is
        ' subtracted again when VP19 is derived.
        Dim extra As Short

        Dim datum As Date
        Dim pindex As Short

        Dim rsPec As DAO.Recordset
        ' Set to False for closed rows and True for open rows; nothing in this method reads it.
        Dim ExtState As Boolean

        ' The ORDER BY Time1 means open rows are handled oldest first.
        rsPec = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE Type = 2 ORDER BY Time1")

        If Not rsPec.EOF Then
            rsPec.MoveFirst()
        End If


        Do Until rsPec.EOF


            For pecIdx = 0 To Rec - 1

                ' Only a departure of the same person can close the open record, and only when it
                ' is that person's first stamp in Pecs; an arrival first leaves the record open.
                If (Pecs(pecIdx).Type And 1) = 1 And Pecs(pecIdx).pindex = rsPec.Fields(0).Value Then

                    ' The date comes from the open row's own start (field 1), not from the closing
                    ' stamp, so DelToltPec2 is called for the day the row began.
                    datum = DateValue(CStr(rsPec.Fields(1).Value))
                    pindex = rsPec.Fields(0).Value

                    DelToltPec2(datum, pindex, False)

                    ' Editing in place keeps the start time and date of the open row. Only the end
                    ' time (field 2), the state (field 3, 1 meaning closed) and the closing
                    ' stamp's Type (field 5) change.
                    rsPec.Edit()
                    rsPec.Fields(0).Value = pindex
                    rsPec.Fields(2).Value = Pecs(pecIdx).time
                    rsPec.Fields(3).Value = 1
                    rsPec.Fields(5).Value = Pecs(pecIdx).Type

                    'zistime si udaje o osobe
                    rsPers = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(pecIdx).pindex & " ORDER BY OIndex")

                    ' MoveLast selects the newest Settings row with time1 on or before the stamp's
                    ' date, ties broken by time2. If no such row exists, MoveLast raises an error.
                    rsSet = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(CStr(Pecs(pecIdx).time)) & "') and PIndex = " & Pecs(pecIdx).pindex & " ORDER BY Time1,time2")
                    rsSet.MoveLast()
                    rsPec.Fields(7).Value = rsPers.Fields(12).Value
                    rsPers.Close()

                    ' The adjustments below act on the VP values as they stand after these two
                    ' calls, so the calls must come first.
                    VypocitajPeciatku(rsPec, rsSet)
                    datum = DateValue(CStr(Pecs(pecIdx).time))
                    PrestToltPec(datum, Pecs(pecIdx).pindex, rsPec, rsSet)
                    ' When settings flag 47 is off and VP31 is nonzero, VP8, VP9, VP10 and VP23
                    ' are cleared. VP22 is kept only if flag 5 or 46 is set, and VP19 and VP28
                    ' become VP22. For example, VP22 = 480 with flag 5 set gives VP19 = VP28 =
                    ' 480, and with both flags off gives 0.
                    If rsPec.Fields(3).Value = 1 And rsSet.Fields(47).Value = False AndAlso VP31 <> 0 Then
                        If rsSet.Fields(5).Value = False And rsSet.Fields(46).Value = False Then
                            VP22 = 0
                        End If
                        VP8 = 0
                        VP9 = 0
                        VP10 = 0
                        VP23 = 0
                        VP19 = VP22 - VP23
                        VP28 = VP19
                    End If
                    If rsPec.Fields(3).Value = 1 And rsSet.Fields(47).Value = True Then
                        ' With flag 28 off, VP19 and VP28 end as VP22 - VP23. In the flag-48-off
                        ' branch VP23 is set to VP22, so both become 0.
                        If rsSet.Fields(28).Value = False Then
                            If rsSet.Fields(48).Value = True Then
                                If VP31 <> 0 Then
                                    ' Weekday with Monday as first day gives 1 to 7, so 34 +
                                    ' Weekday picks field 35 for Monday up to field 41 for Sunday.
                                    ' For example, a Wednesday reads field 37.
                                    If rsSet.Fields(34 + Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday)).Value Then
                                        VP11 = rsSet.Fields(26).Value
                                    Else
                                        VP11 = 0
                                    End If
                                End If
                            Else
                                VP23 = VP22
                                If VP31 <> 0 Then
                                    VP11 = rsSet.Fields(26).Value
                                End If
                            End If
                            VP19 = VP22 - VP23
                            VP28 = VP22 - VP23
                        Else
                            ' VP23 is the smaller of VP22 and settings field 26. For example, VP22
                            ' = 500 and field 26 = 480 give 480, while VP22 = 300 gives 300.
                            If VP22 > rsSet.Fields(26).Value Then
                                VP23 = rsSet.Fields(26).Value
                            Else
                                VP23 = VP22
                            End If
                            If rsSet.Fields(34 + Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday)).Value = False Then VP23 = 0
                            dayOfs = Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday) - 1
                            extra = 0
                            ' On a flagged day with VP22 below field 26, VP31 is cleared and
                            ' PridajPecPoIny is called. Whatever VP31 holds afterwards is added to
                            ' VP22 and kept in extra, and then the saved VP31 is restored. For
                            ' example, field 26 = 480, VP22 = 300 and VP31 = 120 after the call
                            ' give VP22 = 420 and extra = 120.
                            If rsSet.Fields(35 + dayOfs).Value And VP22 < rsSet.Fields(26).Value Then
                                savedVP31 = VP31
                                VP31 = 0
                                ' Concatenating the date text with " 0:00:01" and assigning it to
                                ' a Date relies on implicit conversion in the current culture, and
                                ' yields one second after midnight of the record's date.
                                datum = DateValue(CStr(rsPec.Fields(6).Value)) & " 0:00:01"
                                PridajPecPoIny(rsPec, rsSet, datum)
                                If VP31 <> 0 Then VP22 = VP22 + VP31
                                extra = VP31
                                VP31 = savedVP31
                            Else
                                datum = DateValue(CStr(rsPec.Fields(6).Value))
                                DelPecPoIny(rsPec, rsSet, datum)
                            End If
                            ' The restored VP31 is taken off VP23, never below 0. For example,
                            ' VP23 = 300 with VP31 = 60 gives 240, and VP31 = 400 gives 0.
                            If VP31 <> 0 Then VP23 = VP23 - VP31
                            If VP23 <= 0 Then VP23 = 0
                            ' With flags 5 and 46 both off, VP22 becomes VP23 plus extra and VP19
                            ' and VP31 are cleared; VP28 is left as it was. For example, VP23 =
                            ' 240 and extra = 120 give VP22 = 360.
                            If rsSet.Fields(5).Value = False And rsSet.Fields(46).Value = False Then
                                VP22 = VP23 + extra
                                VP19 = 0
                                VP31 = 0
                            End If

                            ' With flag 5 or 46 set, VP19 = VP28 = VP22 - VP23 - extra. For
                            ' example, 420 - 240 - 120 gives 60.
                            If rsSet.Fields(5).Value = True Or rsSet.Fields(46).Value = True Then
                                VP19 = VP22 - VP23 - extra
                                VP28 = VP19
                            End If
                        End If
                    End If

                    ' rsSet is no longer needed on this path, so it is closed before the VP values
                    ' are copied. Field 37 is not written, and VP36 is written through its Value
                    ' property.
                    rsSet.Close()
                    rsPec.Fields(8).Value = VP8
                    rsPec.Fields(9).Value = VP9
                    rsPec.Fields(10).Value = VP10
                    rsPec.Fields(11).Value = VP11
                    rsPec.Fields(12).Value = VP12
                    rsPec.Fields(13).Value = VP13
                    rsPec.Fields(14).Value = VP14
                    rsPec.Fields(15).Value = VP15
                    rsPec.Fields(16).Value = VP16
                    rsPec.Fields(17).Value = VP17
                    rsPec.Fields(18).Value = VP18
                    rsPec.Fields(19).Value = VP19
                    rsPec.Fields(20).Value = VP20
                    rsPec.Fields(21).Value = VP21
                    rsPec.Fields(22).Value = VP22
                    rsPec.Fields(23).Value = VP23
                    rsPec.Fields(24).Value = VP24
                    rsPec.Fields(25).Value = VP25
                    rsPec.Fields(26).Value = VP26
                    rsPec.Fields(27).Value = VP27
                    rsPec.Fields(28).Value = VP28
                    rsPec.Fields(29).Value = VP29
                    rsPec.Fields(30).Value = VP30
                    rsPec.Fields(31).Value = VP31
                    rsPec.Fields(32).Value = VP32
                    rsPec.Fields(33).Value = VP33
                    rsPec.Fields(34).Value = VP34
                    rsPec.Fields(35).Value = VP35
                    rsPec.Fields(36).Value = VP36.Value
                    rsPec.Fields(38).Value = VP38
                    rsPec.Fields(39).Value = VP39
                    rsPec.Fields(40).Value = VP40
                    rsPec.Fields(41).Value = VP41
                    ' The row is saved with all derived values in a single Update, and
                    ' posledna_zmena follows it.
                    rsPec.Update()
                    posledna_zmena()

                    If rsPec.Fields(5).Value = 11 Then
                        pecIdx = Rec
                    End If
                    ' Setting pecIdx to Rec makes Next step past Rec - 1, so the scan stops and no
                    ' later stamp is applied to the same open row.
                    pecIdx = Rec
                ElseIf Pecs(pecIdx).pindex = rsPec.Fields(0).Value Then
                    pecIdx = Rec
                End If
            Next

            ' Moves on to the next open row. The Pecs scan restarts from index 0 for each row.
            rsPec.MoveNext()
        Loop
        rsPec.Close()

        ' Reopened over all Peciatky rows so that new rows can be added with AddNew; it is
        ' requeried after each addition.
        rsPec = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        For pecIdx = 0 To Rec - 1

            ' Only arrivals (even Type) start a row in this pass. Departures are reached only as
            ' the end of an earlier arrival's scan.
            If (Pecs(pecIdx).Type And 1) = 0 Then
                ' The scan starts at the arrival itself and takes the same person's next stamp when
                ' that is a departure.
                For endIdx = pecIdx To Rec - 1
                    ' For example, with Pecs = [A arrival, B arrival, A departure], index 0 pairs
                    ' with index 2 into a closed row. Index 1 reaches the last stamp without a
                    ' departure of B, so it is stored open.
                    If (Pecs(endIdx).Type And 1) = 1 And Pecs(pecIdx).pindex = Pecs(endIdx).pindex Then
                        ExtState = False
                        ' PecChanged is indexed by the person index, so the value must lie inside
                        ' that array's bounds.
                        PecChanged(Pecs(pecIdx).pindex) = True
                        datum = DateValue(CStr(Pecs(pecIdx).time))
                        DelToltPec2(datum, Pecs(pecIdx).pindex, False)
                        ' The new row spans from the arrival time to the departure time and is
                        ' dated by the arrival (field 6), even when the departure falls on a later
                        ' day.
                        rsPec.AddNew()
                        rsPec.Fields(0).Value = Pecs(pecIdx).pindex
                        rsPec.Fields(1).Value = Pecs(pecIdx).time
                        rsPec.Fields(2).Value = Pecs(endIdx).time
                        rsPec.Fields(3).Value = 1
                        ' Integer division maps arrival Type 0 to 1, 2 to 2 and 4 to 3 in field 4.
                        rsPec.Fields(4).Value = Pecs(pecIdx).Type \ 2 + 1
                        rsPec.Fields(5).Value = Pecs(endIdx).Type
                        rsPec.Fields(6).Value = DateValue(CStr(Pecs(pecIdx).time))
                        'zistime si udaje o osobe
                        rsPers = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(pecIdx).pindex & " ORDER BY OIndex")

                        ' The same Settings lookup as in the first pass, and it has the same
                        ' precondition that at least one row must be in force on the arrival's
                        ' date.
                        rsSet = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(CStr(Pecs(pecIdx).time)) & "') and PIndex = " & Pecs(pecIdx).pindex & " ORDER BY Time1,time2")
                        rsSet.MoveLast()
                        rsPec.Fields(7).Value = rsPers.Fields(12).Value
                        rsPers.Close()

                        VypocitajPeciatku(rsPec, rsSet)
                        datum = DateValue(CStr(Pecs(pecIdx).time))
                        PrestToltPec(datum, Pecs(pecIdx).pindex, rsPec, rsSet)
                        ' The same adjustment as in the first pass: with flag 47 off and VP31
                        ' nonzero, VP8, VP9, VP10 and VP23 are cleared, and VP22 is kept only when
                        ' flag 5 or 46 is set.
                        If rsPec.Fields(3).Value = 1 And rsSet.Fields(47).Value = False AndAlso VP31 <> 0 Then
                            If rsSet.Fields(5).Value = False And rsSet.Fields(46).Value = False Then
                                VP22 = 0
                            End If
                            VP8 = 0
                            VP9 = 0
                            VP10 = 0
                            VP23 = 0
                            VP19 = VP22 - VP23
                            VP28 = VP19
                        End If
                        If rsPec.Fields(3).Value = 1 And rsSet.Fields(47).Value = True Then
                            If rsSet.Fields(28).Value = False Then
                                If rsSet.Fields(48).Value = True Then
                                    If VP31 <> 0 Then
                                        If rsSet.Fields(34 + Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday)).Value Then
                                            VP11 = rsSet.Fields(26).Value
                                        Else
                                            VP11 = 0
                                        End If
                                    End If
                                Else
                                    VP23 = VP22
                                    If VP31 <> 0 Then
                                        VP11 = rsSet.Fields(26).Value
                                    End If
                                End If
                                VP19 = VP22 - VP23
                                VP28 = VP22 - VP23
                            Else
                                ' Here VP23 is capped on flagged days, and on other days it is 0.
                                If rsSet.Fields(34 + Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday)).Value Then
                                    If VP22 > rsSet.Fields(26).Value Then
                                        VP23 = rsSet.Fields(26).Value
                                    Else
                                        VP23 = VP22
                                    End If
                                End If
                                If rsSet.Fields(34 + Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday)).Value = False Then VP23 = 0
                                dayOfs = Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday) - 1
                                extra = 0
                                If rsSet.Fields(35 + dayOfs).Value And VP22 < rsSet.Fields(26).Value Then
                                    savedVP31 = VP31
                                    VP31 = 0
                                    datum = DateValue(CStr(rsPec.Fields(6).Value)) & " 0:00:01"
                                    PridajPecPoIny(rsPec, rsSet, datum)
                                    If VP31 <> 0 Then VP22 = VP22 + VP31
                                    extra = VP31
                                    VP31 = savedVP31
                                Else
                                    datum = DateValue(CStr(rsPec.Fields(6).Value))
                                    DelPecPoIny(rsPec, rsSet, datum)
                                End If
                                If VP31 <> 0 Then VP23 = VP23 - VP31
                                If VP23 <= 0 Then VP23 = 0
                                If rsSet.Fields(5).Value = False And rsSet.Fields(46).Value = False Then
                                    VP22 = VP23 + extra
                                    VP19 = 0
                                    VP31 = 0
                                End If
                                If rsSet.Fields(5).Value = True Or rsSet.Fields(46).Value = True Then
                                    VP19 = VP22 - VP23 - extra
                                    VP28 = VP19
                                End If
                            End If
                        End If
                        ' The derived values are copied while rsSet is still open, because the
                        ' later-day recomputation below may still use it.
                        rsPec.Fields(8).Value = VP8
                        rsPec.Fields(9).Value = VP9
                        rsPec.Fields(10).Value = VP10
                        rsPec.Fields(11).Value = VP11
                        rsPec.Fields(12).Value = VP12
                        rsPec.Fields(13).Value = VP13
                        rsPec.Fields(14).Value = VP14
                        rsPec.Fields(15).Value = VP15
                        rsPec.Fields(16).Value = VP16
                        rsPec.Fields(17).Value = VP17
                        rsPec.Fields(18).Value = VP18
                        rsPec.Fields(19).Value = VP19
                        rsPec.Fields(20).Value = VP20
                        rsPec.Fields(21).Value = VP21
                        rsPec.Fields(22).Value = VP22
                        rsPec.Fields(23).Value = VP23
                        rsPec.Fields(24).Value = VP24
                        rsPec.Fields(25).Value = VP25
                        rsPec.Fields(26).Value = VP26
                        rsPec.Fields(27).Value = VP27
                        rsPec.Fields(28).Value = VP28
                        rsPec.Fields(29).Value = VP29
                        rsPec.Fields(30).Value = VP30
                        rsPec.Fields(31).Value = VP31
                        rsPec.Fields(32).Value = VP32
                        rsPec.Fields(33).Value = VP33
                        rsPec.Fields(34).Value = VP34
                        rsPec.Fields(35).Value = VP35
                        rsPec.Fields(36).Value = VP36.Value
                        rsPec.Fields(38).Value = VP38
                        rsPec.Fields(39).Value = VP39
                        rsPec.Fields(40).Value = VP40
                        rsPec.Fields(41).Value = VP41
                        rsPec.Update()
                        posledna_zmena()
                        ' Later days are recomputed only when flag 47 is off or flag 28 is on;
                        ' otherwise control goes straight to errExt.
                        If rsSet.Fields(47).Value = True AndAlso rsSet.Fields(28).Value = False Then
                        Else
                            ' From here to errExt, any error jumps to errExt, which still
                            ' requeries, ends the scan and closes rsSet.
                            On Error GoTo errExt
                            ' rsNext holds the same person's rows on dates after the arrival's
                            ' date that have HodinyvRSmene = 0, oldest first.
                            rsNext = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & Pecs(pecIdx).pindex & " AND DateValue(Date) > DateValue('" & DateValue(CStr(Pecs(pecIdx).time)) & "') AND HodinyvRSmene = 0 ORDER BY Date")
                            ' rsDay holds the same person's rows on the arrival's date and is
                            ' passed unchanged to each EditToltPec call.
                            rsDay = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & Pecs(pecIdx).pindex & " AND DateValue(Date) = DateValue('" & DateValue(CStr(Pecs(pecIdx).time)) & "') ORDER BY Date")

                            If Not rsNext.EOF Then
                                rsNext.MoveFirst()
                            End If

                            Do Until rsNext.EOF
                                ' Each later row is handed over by its date (field 6) and person
                                ' (field 0), together with that day's rows and the Settings row
                                ' chosen above.
                                EditToltPec(rsNext.Fields(6).Value, rsNext.Fields(0).Value, rsDay, rsSet)
                                rsNext.MoveNext()
                            Loop
                            rsDay.Close()
                            rsNext.Close()
                        End If

' Reached both after a normal finish and after an error, so the requery, the end of the scan and
' the closing of rsSet happen in either case.
errExt:
                        On Error GoTo 0
                        ' Requery makes rsPec see the row just added and any changes made by
                        ' EditToltPec through other recordsets.
                        rsPec.Requery()
                        ' Ends the inner scan, so each arrival produces exactly one row.
                        endIdx = Rec
                        rsSet.Close()

                    Else
                        ' The arrival is stored open when the person's next stamp is another
                        ' arrival, or once the scan reaches the last stamp without finding its
                        ' departure.
                        If endIdx = Rec - 1 Or (endIdx > pecIdx And Pecs(endIdx).pindex = Pecs(pecIdx).pindex) Then
                            ExtState = True
                            PecChanged(Pecs(pecIdx).pindex) = True
                            datum = DateValue(CStr(Pecs(pecIdx).time))
                            ' The True argument distinguishes this open-row case from the
                            ' closed-row calls, which pass False.
                            DelToltPec2(datum, Pecs(pecIdx).pindex, True)
                            rsPec.AddNew()
                            rsPec.Fields(0).Value = Pecs(pecIdx).pindex
                            rsPec.Fields(1).Value = Pecs(pecIdx).time
                            ' An open row starts with its end equal to its start, state 2 (which
                            ' the first pass later looks for), and 1 in field 5.
                            rsPec.Fields(2).Value = rsPec.Fields(1).Value
                            rsPec.Fields(3).Value = 2
                            rsPec.Fields(4).Value = Pecs(pecIdx).Type \ 2 + 1
                            rsPec.Fields(5).Value = 1
                            rsPec.Fields(6).Value = DateValue(CStr(Pecs(pecIdx).time))
                            'zistime si udaje o osobe
                            rsPers = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(pecIdx).pindex & " ORDER BY OIndex")

                            rsSet = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(CStr(Pecs(pecIdx).time)) & "') and PIndex = " & Pecs(pecIdx).pindex & " ORDER BY Time1,time2")
                            rsSet.MoveLast()
                            rsPec.Fields(7).Value = rsPers.Fields(12).Value
                            rsPers.Close()

                            VypocitajPeciatku(rsPec, rsSet)
                            datum = DateValue(CStr(Pecs(pecIdx).time))
                            PrestToltPec(datum, Pecs(pecIdx).pindex, rsPec, rsSet)
                            If rsPec.Fields(3).Value = 1 And rsSet.Fields(47).Value = False AndAlso VP31 <> 0 Then

                                If rsSet.Fields(5).Value = False And rsSet.Fields(46).Value = False Then
                                    VP22 = 0
                                End If
                                VP8 = 0
                                VP9 = 0
                                VP10 = 0
                                VP23 = 0
                                VP19 = VP22 - VP23
                                VP28 = VP19
                            End If
                            If rsPec.Fields(3).Value = 1 And rsSet.Fields(47).Value = True Then
                                If rsSet.Fields(28).Value = False Then
                                    If rsSet.Fields(48).Value = True Then
                                        If VP31 <> 0 Then
                                            If rsSet.Fields(34 + Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday)).Value Then
                                                VP11 = rsSet.Fields(26).Value
                                            Else
                                                VP11 = 0
                                            End If
                                        End If
                                    Else
                                        VP23 = VP22
                                        If VP31 <> 0 Then
                                            VP11 = rsSet.Fields(26).Value
                                        End If
                                    End If
                                    VP19 = VP22 - VP23
                                    VP28 = VP22 - VP23
                                Else

                                    ' Here VP23 is capped at field 26 whatever the weekday flag
                                    ' says.
                                    If VP22 > rsSet.Fields(26).Value Then
                                        VP23 = rsSet.Fields(26).Value
                                    Else
                                        VP23 = VP22
                                    End If
                                    ' Gives the same weekday offset as the other passes, so field
                                    ' 35 + dayOfs is the flag for the row's date.
                                    dayOfs = Weekday(CDate(rsPec.Fields(6).Value), FirstDayOfWeek.Monday) - 1
                                    extra = 0
                                    ' The same PridajPecPoIny step as above: VP31 is cleared for
                                    ' the call, any amount it returns is added to VP22 and kept in
                                    ' extra, and VP31 is then restored.
                                    If rsSet.Fields(35 + dayOfs).Value And VP22 < rsSet.Fields(26).Value Then
                                        savedVP31 = VP31
                                        VP31 = 0
                                        datum = DateValue(CStr(rsPec.Fields(6).Value)) & " 0:00:01"
                                        PridajPecPoIny(rsPec, rsSet, datum)
                                        If VP31 <> 0 Then VP22 = VP22 + VP31
                                        extra = VP31
                                        VP31 = savedVP31
                                    Else
                                        datum = DateValue(CStr(rsPec.Fields(6).Value))
                                        DelPecPoIny(rsPec, rsSet, datum)
                                    End If
                                    If VP31 <> 0 Then VP23 = VP23 - VP31
                                    If VP23 <= 0 Then VP23 = 0
                                    If rsSet.Fields(5).Value = False And rsSet.Fields(46).Value = False Then
                                        VP22 = VP23 + extra
                                        VP19 = 0
                                        VP31 = 0
                                    End If
                                    If rsSet.Fields(5).Value = True Or rsSet.Fields(46).Value = True Then
                                        VP19 = VP22 - VP23 - extra
                                        VP28 = VP19
                                    End If
                                End If
                            End If

                            rsSet.Close()
                            rsPec.Fields(8).Value = VP8
                            rsPec.Fields(9).Value = VP9
                            rsPec.Fields(10).Value = VP10
                            rsPec.Fields(11).Value = VP11
                            rsPec.Fields(12).Value = VP12
                            rsPec.Fields(13).Value = VP13
                            rsPec.Fields(14).Value = VP14
                            rsPec.Fields(15).Value = VP15
                            rsPec.Fields(16).Value = VP16
                            rsPec.Fields(17).Value = VP17
                            rsPec.Fields(18).Value = VP18
                            rsPec.Fields(19).Value = VP19
                            rsPec.Fields(20).Value = VP20
                            rsPec.Fields(21).Value = VP21
                            rsPec.Fields(22).Value = VP22
                            rsPec.Fields(23).Value = VP23
                            rsPec.Fields(24).Value = VP24
                            rsPec.Fields(25).Value = VP25
                            rsPec.Fields(26).Value = VP26
                            rsPec.Fields(27).Value = VP27
                            rsPec.Fields(28).Value = VP28
                            rsPec.Fields(29).Value = VP29
                            rsPec.Fields(30).Value = VP30
                            rsPec.Fields(31).Value = VP31
                            rsPec.Fields(32).Value = VP32
                            rsPec.Fields(33).Value = VP33
                            rsPec.Fields(34).Value = VP34
                            rsPec.Fields(35).Value = VP35
                            rsPec.Fields(36).Value = VP36.Value
                            rsPec.Fields(38).Value = VP38
                            rsPec.Fields(39).Value = VP39
                            rsPec.Fields(40).Value = VP40
                            rsPec.Fields(41).Value = VP41
                            rsPec.Update()
                            posledna_zmena()
                            ' Requery makes the newly added open row visible to rsPec before the
                            ' next arrival is handled.
                            rsPec.Requery()
                            ' Ends the scan, so the arrival is not paired with a later stamp as well.
                            endIdx = Rec
                        End If
                    End If
                Next
            End If
        Next
        ' Closes the recordset used for all rows added in the second pass.
        rsPec.Close()
    End Sub
End Module
