' Turns a batch of downloaded stamps into Peciatky rows in two passes over the same array. The
' first pass walks the stored open rows and closes each with a matching odd-typed stamp. The
' second pairs each even-typed stamp with the person's next stamp and adds a row, closed when that
' stamp is odd-typed and left open otherwise. For each row it takes the person's latest Settings
' row up to the stamp's day, calls VypocitajPeciatku and PrestToltPec, adjusts the shared
' module-level VP variables by settings flags and writes them to fields 8 to 41. The open rows are
' read before any row is added, so rows added by the second pass are not closed in the same call.
Partial Module modpruzpracden
    ''' <summary>
    ''' The download's ProcessData (frmMain.StampDownload.vb): closes open arrivals and stores the new pairs of
    ''' stamps as Peciatky records. Without uzavri the open arrivals stay open; podmienka limits
    ''' them (sprav).
    ''' </summary>
    Public Sub ProcessData(ByVal Rec As Short, ByRef Pecs() As TPecs, Optional ByVal uzavri As Boolean = True, Optional ByVal podmienka As String = "")
        Dim i As Short, IX As Short
        Dim prac As DAO.Recordset, s As DAO.Recordset

        ' q holds the weekday as 0 for Monday to 6 for Sunday, p keeps VP31 while the top-up call
        ' runs, and wa keeps the time that top-up added.
        Dim q As Short, p As Short, wa As Short
        Dim k As DAO.Recordset
        Dim SqlDat As String

        Dim PecSet As DAO.Recordset
        ' First pass: each Peciatky row with Type = 2 is closed by the first stamp of the same
        ' person in Pecs when that is odd-typed; an arrival first leaves the row open. That stamp
        ' fills the end time in field 2 and sets field 3 to 1.
        PecSet = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE Type = 2" & IIf(podmienka = "", "", " AND" & podmienka) & " ORDER BY Time1")
        If Not PecSet.EOF Then PecSet.MoveFirst()
        ' With uzavri False the body never runs and no open row is touched; with Rec = 0 the rows
        ' are only walked.
        While uzavri And Not PecSet.EOF
            For i = 0 To Rec - 1
                ' Type And 1 tests the lowest bit, so Type 1 or 3 passes and Type 0 or 2 does not.
                If (Pecs(i).Type And 1) = 1 And Pecs(i).pindex = PecSet.Fields(0).Value Then
                    prac = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & CStr(Pecs(i).pindex) & " ORDER BY OIndex")
                    ' The Settings rows are those dated up to the stamp's day, sorted so that
                    ' MoveLast lands on the latest. The date goes into the SQL as CStr text and is
                    ' parsed back by datevalue, so both rely on the same date format.
                    SqlDat = "SELECT * FROM Settings WHERE time1<=datevalue('" & CStr(DateValue((Pecs(i).time))) & "') and PIndex = " & CStr(Pecs(i).pindex) & " ORDER BY Time1,time2"
                    s = datadb.OpenRecordset(SqlDat)
                    ' MoveLast raises an error when no Settings row is dated on or before the
                    ' stamp's day, and nothing in this pass handles it.
                    s.MoveLast()

                    ' Settings field 47 chooses whether DelToltPec2 or DelToltPec3 runs for the
                    ' open row's start day and person; DelToltPec3 also gets the row's start time
                    ' and settings field 14. Both run before the row is edited and recomputed.
                    If s.Fields(47).Value = False Then
                        DelToltPec2(DateValue(PecSet.Fields(1).Value), PecSet.Fields(0).Value, False)
                    ElseIf Not PecSet.EOF Then
                        DelToltPec3(DateValue(PecSet.Fields(1).Value), PecSet.Fields(0).Value, False, PecSet.Fields(1).Value, s.Fields(14).Value)
                    End If
                    ' znizit is module-level; this pass clears it, and only the open-row branch of
                    ' the second pass subtracts it from the stored hours.
                    znizit = 0
                    ' The row stays in edit mode through the calls below until Update, so
                    ' VypocitajPeciatku and PrestToltPec see the new end time and closing type.
                    PecSet.Edit()

                    PecSet.Fields(2).Value = Pecs(i).time
                    PecSet.Fields(3).Value = 1
                    PecSet.Fields(5).Value = Pecs(i).Type

                    ' Field 7 comes from field 12 of the person's first Persons row in OIndex
                    ' order.
                    PecSet.Fields(7).Value = prac.Fields(12).Value
                    prac.Close()

                    ' The VP variables adjusted below and written to the row are module-level and
                    ' shared with these two calls.
                    VypocitajPeciatku(PecSet, s)
                    PrestToltPec(DateValue(Pecs(i).time), Pecs(i).pindex, PecSet, s)
                    ' When field 47 is not set and VP31 is nonzero, VP8, VP9, VP10 and VP23 are
                    ' cleared and all of VP22 counts as overtime. For example, VP22 = 480 gives
                    ' VP19 = VP28 = 480, but 0 when neither field 5 nor field 46 is set.
                    If PecSet.Fields(3).Value = 1 And s.Fields(47).Value = False AndAlso VP31 Then
                        If (s.Fields(5).Value = False And s.Fields(46).Value = False) Then VP22 = 0

                        VP8 = 0
                        VP9 = 0
                        VP10 = 0
                        VP23 = 0
                        VP19 = VP22 - VP23 ' Nadcas
                        VP28 = VP19
                    End If

                    If PecSet.Fields(3).Value = 1 And s.Fields(47).Value = True Then
                        If s.Fields(28).Value = False Then
                            If s.Fields(48).Value = True Then
                                If VP31 Then
                                    ' Weekday with Monday first returns 1 to 7, so fields 35
                                    ' (Monday) to 41 (Sunday) hold one flag per day; a Wednesday
                                    ' reads field 37.
                                    If s.Fields(34 + Weekday(PecSet.Fields(6).Value, FirstDayOfWeek.Monday)).Value Then
                                        VP11 = s.Fields(26).Value
                                    Else
                                        VP11 = 0
                                    End If
                                End If
                            Else
                                ' Without field 48 all of VP22 goes into VP23, so the VP19 and
                                ' VP28 set below come out as 0.
                                VP23 = VP22
                                If VP31 Then VP11 = s.Fields(26).Value
                            End If

                            VP19 = VP22 - VP23
                            VP28 = VP22 - VP23

                        Else

                            ' VP23 becomes VP22 capped at settings field 26: VP22 = 540 with field
                            ' 26 = 480 gives 480, and VP22 = 300 gives 300.
                            If VP22 > s.Fields(26).Value Then
                                VP23 = s.Fields(26).Value
                            Else
                                VP23 = VP22
                            End If

                            ' In this pass VP23 is cleared on a day without its flag, even after
                            ' the cap.
                            If s.Fields(34 + Weekday(PecSet.Fields(6).Value, FirstDayOfWeek.Monday)).Value = False Then VP23 = 0
                            ' Field 35 + q is the same day flag as field 34 + Weekday.
                            q = Weekday(PecSet.Fields(6).Value, FirstDayOfWeek.Monday) - 1
                            '----------Dopocitanie
                            wa = 0
                            ' On a flagged day that is short of field 26, VP31 is set aside in p
                            ' and cleared before PridajPecPoIny gets the day at 0:00:01. Any VP31
                            ' left by the call is added to VP22 and kept in wa. For example, if
                            ' VP22 = 300 and the call leaves 180, VP22 becomes 480 and wa = 180,
                            ' and VP31 gets its old value back.
                            If s.Fields(35 + q).Value And VP22 < s.Fields(26).Value Then
                                p = VP31
                                VP31 = 0
                                PridajPecPoIny(PecSet, s, DateValue(PecSet.Fields(6).Value) & " 0:00:01")
                                If VP31 Then VP22 = VP22 + VP31
                                wa = VP31
                                VP31 = p
                            Else
                                ' Otherwise DelPecPoIny runs for the row's day, and wa stays 0.
                                DelPecPoIny(PecSet, s, DateValue(PecSet.Fields(6).Value))
                            End If

                            ' The restored VP31 is taken off VP23: VP23 = 300 and VP31 = 60 give
                            ' 240, while VP31 = 400 would give -100, which the next line raises to
                            ' 0.
                            If VP31 Then VP23 = VP23 - VP31
                            If VP23 <= 0 Then VP23 = 0
                            ' When neither field 5 nor field 46 is set, overtime and VP31 are
                            ' dropped and VP22 becomes the reduced VP23 plus the top-up.
                            ' Continuing the example, 240 + 180 gives VP22 = 420.
                            If s.Fields(5).Value = False And s.Fields(46).Value = False Then
                                VP22 = VP23 + wa
                                VP19 = 0
                                VP31 = 0
                            End If

                            If s.Fields(5).Value = True Or s.Fields(46).Value = True Then
                                ' Overtime is VP22 minus VP23 minus what Spocitaj3 returns for the
                                ' row's start day and person; VP22 = 540, VP23 = 480 and a result
                                ' of 30 give VP19 = VP28 = 30.
                                VP19 = VP22 - VP23 - Spocitaj3(DateValue(PecSet.Fields(1).Value), PecSet.Fields(0).Value) ' Nadcas
                                VP28 = VP19
                            End If

                        End If

                    End If

                    ' The settings row is closed before the writes; every value written comes from
                    ' the VP variables, and field 37 is not written.
                    s.Close()
                    PecSet.Fields(8).Value = VP8
                    PecSet.Fields(9).Value = VP9
                    PecSet.Fields(10).Value = VP10
                    PecSet.Fields(11).Value = VP11
                    PecSet.Fields(12).Value = VP12
                    PecSet.Fields(13).Value = VP13
                    PecSet.Fields(14).Value = VP14
                    PecSet.Fields(15).Value = VP15
                    PecSet.Fields(16).Value = VP16
                    PecSet.Fields(17).Value = VP17
                    PecSet.Fields(18).Value = VP18
                    PecSet.Fields(19).Value = VP19
                    PecSet.Fields(20).Value = VP20
                    PecSet.Fields(21).Value = VP21
                    PecSet.Fields(22).Value = VP22
                    PecSet.Fields(23).Value = VP23
                    PecSet.Fields(24).Value = VP24
                    PecSet.Fields(25).Value = VP25
                    PecSet.Fields(26).Value = VP26
                    PecSet.Fields(27).Value = VP27
                    PecSet.Fields(28).Value = VP28
                    PecSet.Fields(29).Value = VP29
                    PecSet.Fields(30).Value = VP30
                    PecSet.Fields(31).Value = VP31
                    PecSet.Fields(32).Value = VP32
                    PecSet.Fields(33).Value = VP33
                    PecSet.Fields(34).Value = VP34
                    PecSet.Fields(35).Value = VP35
                    ' VP36 is copied through its Value property, unlike the other VP variables.
                    PecSet.Fields(36).Value = VP36.Value
                    PecSet.Fields(38).Value = VP38
                    PecSet.Fields(39).Value = VP39
                    PecSet.Fields(40).Value = VP40
                    PecSet.Fields(41).Value = VP41
                    ' Update saves the closed row, and posledna_zmena is called after each saved
                    ' row.
                    PecSet.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    posledna_zmena()
                    If PecSet.Fields(5).Value = 11 Then i = Rec
                    ' Ends the scan of Pecs for this row; the stamp is not marked as used, so the
                    ' next open row is tested against the whole array again.
                    i = Rec
                ElseIf Pecs(i).pindex = PecSet.Fields(0).Value Then
                    ' An even-typed first stamp of the person also ends the scan, so a later odd
                    ' stamp of that person cannot close this row.
                    i = Rec
                End If
            Next
            ' MoveNext runs whether or not the row was closed, so each open row is visited once.
            PecSet.MoveNext()
        End While
        PecSet.Close()

        ' Dodatocne peciatky
        PecSet = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        ' Second pass: an even-typed stamp is paired with the next stamp of the same person,
        ' searching forward in array order, when that is odd-typed, and the pair is stored as a
        ' new row.
        For i = 0 To Rec - 1
            ' For example, with stamps A even, A even, A odd for one person, i = 0 meets the
            ' second even stamp and stores an open row, then i = 1 pairs with the odd stamp. Odd
            ' stamps are only used as the end of a pair.
            If (Pecs(i).Type And 1) = 0 Then
                ' IX starts at i, whose even type fails the odd test. So i itself is taken only by
                ' the ElseIf below, when i is the last entry.
                For IX = i To Rec - 1
                    If (Pecs(IX).Type And 1) = 1 And Pecs(i).pindex = Pecs(IX).pindex Then

                        ' PecChanged is indexed by person number and marks the person whose rows
                        ' this call changed.
                        PecChanged(Pecs(i).pindex) = True

                        prac = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & CStr(Pecs(i).pindex) & " ORDER BY OIndex")
                        SqlDat = "SELECT * FROM Settings WHERE time1<=datevalue('" & CStr(DateValue((Pecs(i).time))) & "') and PIndex = " & CStr(Pecs(i).pindex) & " ORDER BY Time1,time2"
                        s = datadb.OpenRecordset(SqlDat)
                        s.MoveLast()

                        If s.Fields(47).Value = False Then
                            DelToltPec2(DateValue(Pecs(i).time), Pecs(i).pindex, False)
                        ElseIf Not PecSet.EOF Then
                            DelToltPec3(DateValue(Pecs(i).time), Pecs(i).pindex, False, Pecs(i).time, s.Fields(14).Value)
                        End If

                        ' The new row is filled and computed while still pending, so the calls
                        ' below work on it before Update.
                        PecSet.AddNew()
                        PecSet.Fields(0).Value = Pecs(i).pindex
                        PecSet.Fields(1).Value = Pecs(i).time
                        PecSet.Fields(2).Value = Pecs(IX).time
                        PecSet.Fields(3).Value = 1
                        ' Integer division maps the even type to a count: Type 0 gives 1, Type 2
                        ' gives 2 and Type 4 gives 3.
                        PecSet.Fields(4).Value = Pecs(i).Type \ 2 + 1 'Odpocet 1
                        PecSet.Fields(5).Value = Pecs(IX).Type
                        ' Field 6 keeps only the date part of the start stamp, and the day-flag
                        ' lookups below read their weekday from it.
                        PecSet.Fields(6).Value = DateValue(Pecs(i).time)

                        PecSet.Fields(7).Value = prac.Fields(12).Value
                        prac.Close()

                        VypocitajPeciatku(PecSet, s)
                        PrestToltPec(DateValue(Pecs(i).time), Pecs(i).pindex, PecSet, s)
                        ' Same adjustment of VP22, VP23 and the overtime values as for a closed
                        ' open row in the first pass.
                        If PecSet.Fields(3).Value = 1 And s.Fields(47).Value = False AndAlso VP31 Then
                            If (s.Fields(5).Value = False And s.Fields(46).Value = False) Then VP22 = 0

                            VP8 = 0
                            VP9 = 0
                            VP10 = 0
                            VP23 = 0
                            VP19 = VP22 - VP23 ' Nadcas
                            VP28 = VP19
                        End If

                        If PecSet.Fields(3).Value = 1 And s.Fields(47).Value = True Then
                            If s.Fields(28).Value = False Then
                                If s.Fields(48).Value = True Then
                                    If VP31 Then
                                        If s.Fields(34 + Weekday(PecSet.Fields(6).Value, FirstDayOfWeek.Monday)).Value Then
                                            VP11 = s.Fields(26).Value
                                        Else
                                            VP11 = 0
                                        End If
                                    End If
                                Else
                                    VP23 = VP22
                                    If VP31 Then VP11 = s.Fields(26).Value
                                End If

                                VP19 = VP22 - VP23
                                VP28 = VP22 - VP23


                            Else
                                ' Here the cap is applied only on a flagged day; on other days
                                ' VP23 keeps the value the calls above left.
                                If s.Fields(34 + Weekday(PecSet.Fields(6).Value, FirstDayOfWeek.Monday)).Value Then
                                    If VP22 > s.Fields(26).Value Then
                                        VP23 = s.Fields(26).Value
                                    Else
                                        VP23 = VP22
                                    End If
                                End If
                                q = Weekday(PecSet.Fields(6).Value, FirstDayOfWeek.Monday) - 1
                                '----------Dopocitanie
                                wa = 0
                                If s.Fields(35 + q).Value And VP22 < s.Fields(26).Value Then
                                    p = VP31
                                    VP31 = 0
                                    PridajPecPoIny(PecSet, s, DateValue(PecSet.Fields(6).Value) & " 0:00:01")
                                    If VP31 Then VP22 = VP22 + VP31
                                    wa = VP31
                                    VP31 = p
                                Else
                                    DelPecPoIny(PecSet, s, DateValue(PecSet.Fields(6).Value))
                                End If

                                If VP31 Then VP23 = VP23 - VP31
                                If VP23 <= 0 Then VP23 = 0
                                If s.Fields(5).Value = False And s.Fields(46).Value = False Then
                                    ' Here VP22 becomes the capped time plus the top-up in wa.
                                    VP22 = VP23 + wa
                                    VP19 = 0
                                    VP31 = 0
                                End If

                                If s.Fields(5).Value = True Or s.Fields(46).Value = True Then
                                    VP19 = VP22 - VP23 - Spocitaj3(DateValue(PecSet.Fields(1).Value), PecSet.Fields(0).Value) ' Nadcas
                                    VP28 = VP19
                                End If
                            End If
                        End If

                        PecSet.Fields(8).Value = VP8
                        PecSet.Fields(9).Value = VP9
                        PecSet.Fields(10).Value = VP10
                        PecSet.Fields(11).Value = VP11
                        PecSet.Fields(12).Value = VP12
                        PecSet.Fields(13).Value = VP13
                        PecSet.Fields(14).Value = VP14
                        PecSet.Fields(15).Value = VP15
                        PecSet.Fields(16).Value = VP16
                        PecSet.Fields(17).Value = VP17
                        PecSet.Fields(18).Value = VP18
                        PecSet.Fields(19).Value = VP19
                        PecSet.Fields(20).Value = VP20
                        PecSet.Fields(21).Value = VP21
                        PecSet.Fields(22).Value = VP22
                        PecSet.Fields(23).Value = VP23
                        PecSet.Fields(24).Value = VP24
                        PecSet.Fields(25).Value = VP25
                        PecSet.Fields(26).Value = VP26
                        PecSet.Fields(27).Value = VP27
                        PecSet.Fields(28).Value = VP28
                        PecSet.Fields(29).Value = VP29
                        PecSet.Fields(30).Value = VP30
                        PecSet.Fields(31).Value = VP31
                        PecSet.Fields(32).Value = VP32
                        PecSet.Fields(33).Value = VP33
                        PecSet.Fields(34).Value = VP34
                        PecSet.Fields(35).Value = VP35
                        PecSet.Fields(36).Value = VP36.Value
                        PecSet.Fields(38).Value = VP38
                        PecSet.Fields(39).Value = VP39
                        PecSet.Fields(40).Value = VP40
                        PecSet.Fields(41).Value = VP41
                        PecSet.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                        posledna_zmena()
                        ' Later days are recomputed unless settings field 47 is set and field 28
                        ' is not; in that case control goes straight to Nic.
                        If s.Fields(47).Value = True AndAlso s.Fields(28).Value = False Then
                        Else
                            ' From here to Nic, an error jumps to Nic; the handler ends there, so
                            ' an error in a following row reaches the caller. On an error in the
                            ' loop below, k and p2 stay open, while the Requery and s.Close at Nic
                            ' still run.
                            On Error GoTo Nic
                            Dim p2 As DAO.Recordset
                            Dim formattedSQL As String
                            ' Take all records after modified record
                            formattedSQL = "SELECT * FROM Peciatky WHERE PIndex = " & CStr(Pecs(i).pindex) & " AND DateValue(Date) > DateValue('" & CStr(DateValue(Pecs(i).time)) & "') AND HodinyvRSmene = 0 ORDER BY Date"
                            ' p2 holds the person's rows on later days with HodinyvRSmene = 0, in
                            ' Date order.
                            p2 = datadb.OpenRecordset(formattedSQL)

                            ' Take all records for actual day.
                            formattedSQL = "SELECT * FROM Peciatky WHERE PIndex = " & CStr(Pecs(i).pindex) & " AND DateValue(Date) = DateValue('" & CStr(DateValue(Pecs(i).time)) & "') ORDER BY Date"
                            ' k holds all of the person's rows on the stamp's day, including the
                            ' row just added.
                            k = datadb.OpenRecordset(formattedSQL)


                            If Not p2.EOF Then p2.MoveFirst()
                            While Not p2.EOF
                                ' Each later row is recomputed by EditToltPec from its date and
                                ' person, with the day's rows in k and the settings row s. s is
                                ' still open here and is closed only after Nic.
                                EditToltPec(p2.Fields(6).Value, p2.Fields(0).Value, k, s)
                                p2.MoveNext()
                            End While

                            k.Close()
                            p2.Close()
                        End If
' The normal path and the error path both arrive here.
Nic:
                        ' Turns the handler off, so later errors in this call are no longer sent
                        ' to Nic.
                        On Error GoTo 0
                        ' Requery makes PecSet include the added row and any rows changed by
                        ' EditToltPec.
                        PecSet.Requery()
                        IX = Rec
                        s.Close()
                    ElseIf IX = Rec - 1 Or (IX > i And Pecs(IX).pindex = Pecs(i).pindex) Then

                        ' This is reached on the person's next stamp when that is even-typed (another
                        ' arrival), or on the last array entry when no closing stamp was found.
                        ' The row is stored with its end time equal to its start time, field 3 = 2
                        ' and field 5 = 1, and DelToltPec2 gets True instead of False.
                        PecChanged(Pecs(i).pindex) = True

                        ' Same Persons and Settings lookup as above; MoveLast fails here too when
                        ' no Settings row is dated on or before the stamp's day.
                        prac = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & CStr(Pecs(i).pindex) & " ORDER BY OIndex")
                        SqlDat = "SELECT * FROM Settings WHERE time1<=datevalue('" & CStr(DateValue((Pecs(i).time))) & "') and PIndex = " & CStr(Pecs(i).pindex) & " ORDER BY Time1,time2"
                        s = datadb.OpenRecordset(SqlDat)
                        s.MoveLast()
                        If s.Fields(47).Value = False Then
                            DelToltPec2(DateValue(Pecs(i).time), Pecs(i).pindex, True)
                        ElseIf Not PecSet.EOF Then
                            DelToltPec3(DateValue(Pecs(i).time), Pecs(i).pindex, False, Pecs(i).time, s.Fields(14).Value)
                        End If

                        PecSet.AddNew()

                        PecSet.Fields(0).Value = Pecs(i).pindex
                        PecSet.Fields(1).Value = Pecs(i).time
                        PecSet.Fields(2).Value = PecSet.Fields(1).Value
                        PecSet.Fields(3).Value = 2
                        PecSet.Fields(4).Value = Pecs(i).Type \ 2 + 1 'Odpocet 1
                        PecSet.Fields(5).Value = 1
                        PecSet.Fields(6).Value = DateValue(Pecs(i).time)

                        PecSet.Fields(7).Value = prac.Fields(12).Value
                        prac.Close()

                        ' Both adjustment blocks below need field 3 = 1, which this branch wrote
                        ' as 2, so they apply only if VypocitajPeciatku or PrestToltPec changed
                        ' field 3.
                        VypocitajPeciatku(PecSet, s)
                        PrestToltPec(DateValue(Pecs(i).time), Pecs(i).pindex, PecSet, s)
                        If PecSet.Fields(3).Value = 1 And s.Fields(47).Value = False AndAlso VP31 Then
                            If s.Fields(5).Value = False And s.Fields(46).Value = False Then VP22 = 0

                            VP8 = 0
                            VP9 = 0
                            VP10 = 0
                            VP23 = 0
                            VP19 = VP22 - VP23 ' Nadcas
                            VP28 = VP19
                        End If

                        If PecSet.Fields(3).Value = 1 And s.Fields(47).Value = True Then
                            If s.Fields(28).Value = False Then
                                If s.Fields(48).Value = True Then
                                    If VP31 Then
                                        If s.Fields(34 + Weekday(PecSet.Fields(6).Value, FirstDayOfWeek.Monday)).Value Then
                                            VP11 = s.Fields(26).Value
                                        Else
                                            VP11 = 0
                                        End If
                                    End If
                                Else
                                    VP23 = VP22
                                    If VP31 Then VP11 = s.Fields(26).Value
                                End If

                                VP19 = VP22 - VP23
                                VP28 = VP22 - VP23


                            Else
                                If VP22 > s.Fields(26).Value Then
                                    VP23 = s.Fields(26).Value
                                Else
                                    VP23 = VP22
                                End If
                                q = Weekday(PecSet.Fields(6).Value, FirstDayOfWeek.Monday) - 1
                                '----------Dopocitanie
                                wa = 0
                                If s.Fields(35 + q).Value And VP22 < s.Fields(26).Value Then
                                    p = VP31
                                    VP31 = 0
                                    PridajPecPoIny(PecSet, s, DateValue(PecSet.Fields(6).Value) & " 0:00:01")
                                    If VP31 Then VP22 = VP22 + VP31
                                    wa = VP31
                                    VP31 = p
                                Else
                                    DelPecPoIny(PecSet, s, DateValue(PecSet.Fields(6).Value))
                                End If

                                If VP31 Then VP23 = VP23 - VP31
                                If VP23 <= 0 Then VP23 = 0
                                If s.Fields(5).Value = False And s.Fields(46).Value = False Then
                                    VP22 = VP23 + wa
                                    VP19 = 0
                                    VP31 = 0
                                End If

                                If s.Fields(5).Value = True Or s.Fields(46).Value = True Then
                                    VP19 = VP22 - VP23 - Spocitaj3(DateValue(PecSet.Fields(1).Value), PecSet.Fields(0).Value) ' Nadcas
                                    VP28 = VP19
                                End If
                            End If
                        End If
                        s.Close()
                        PecSet.Fields(8).Value = VP8
                        PecSet.Fields(9).Value = VP9
                        PecSet.Fields(10).Value = VP10
                        PecSet.Fields(11).Value = VP11
                        PecSet.Fields(12).Value = VP12
                        PecSet.Fields(13).Value = VP13
                        PecSet.Fields(14).Value = VP14
                        PecSet.Fields(15).Value = VP15
                        PecSet.Fields(16).Value = VP16
                        PecSet.Fields(17).Value = VP17
                        PecSet.Fields(18).Value = VP18
                        PecSet.Fields(19).Value = VP19
                        PecSet.Fields(20).Value = VP20
                        PecSet.Fields(21).Value = VP21
                        ' Only this branch takes znizit off the stored hours, then clears it; for
                        ' example, VP22 = 300 and znizit = 30 store 270.
                        PecSet.Fields(22).Value = VP22 - znizit
                        znizit = 0
                        PecSet.Fields(23).Value = VP23
                        PecSet.Fields(24).Value = VP24
                        PecSet.Fields(25).Value = VP25
                        PecSet.Fields(26).Value = VP26
                        PecSet.Fields(27).Value = VP27
                        PecSet.Fields(28).Value = VP28
                        PecSet.Fields(29).Value = VP29
                        PecSet.Fields(30).Value = VP30
                        PecSet.Fields(31).Value = VP31
                        PecSet.Fields(32).Value = VP32
                        PecSet.Fields(33).Value = VP33
                        PecSet.Fields(34).Value = VP34
                        PecSet.Fields(35).Value = VP35
                        PecSet.Fields(36).Value = VP36.Value
                        PecSet.Fields(38).Value = VP38
                        PecSet.Fields(39).Value = VP39
                        PecSet.Fields(40).Value = VP40
                        PecSet.Fields(41).Value = VP41
                        PecSet.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                        posledna_zmena()
                        ' Requery makes the added open row part of PecSet before the next stamp is
                        ' handled.
                        PecSet.Requery()
                        ' Ends the inner loop, so the stamp is not paired with a later one as well.
                        IX = Rec
                    End If
                Next
            End If
        Next

        ' The recordset is closed once, after the last stamp; no Requery of the first pass is
        ' needed because its recordset was already closed.
        PecSet.Close()

    End Sub
End Module
