' Turns a batch of time-clock stamps into day records in the Peciatky table, one record per
' arrival stamp. For each arrival the person's next stamp is searched for. If it is a departure,
' the two times form a paired record; otherwise the record gets equal start and end times. Each
' record takes the person's name and that person's latest applicable Settings row, then the
' module-level VP values, which are adjusted by settings flags and the weekday before all of them
' are written into the record. A paired record whose setting has ps off, or has both ps and
' NepracDni on, also starts a recalculation of the person's later records whose HodinyvRSmene is
' zero.
Imports DAO

Partial Module moddennypraccas

    ''' <summary>
    ''' Pairs each arrival stamp in Pecs(0 To Rec - 1) with the same person's next stamp when that
    ''' is a departure, and stores one day record per arrival. An arrival with no departure still
    ''' gets a record, with Time2 equal to Time1.
    ''' </summary>
    Public Sub ProcessData(ByVal Rec As Short, ByRef Pecs() As Modulespol.TPecs)
        Dim i, j As Short
        ' rs4 stays open for the whole call and only gets new rows added, while rs and rs1 are
        ' opened again for each arrival that produces a record.
        Dim rs, rs1, rs4 As Recordset

        ' sprav gets the last index, Rec - 1, and runs before any stamp is read, so both loops see
        ' Pecs as it is when that call returns.
        sprav(Rec - 1, Pecs, True, "")
        rs4 = datadb.OpenRecordset("SELECT * FROM Peciatky")

        ' With Rec = 0 neither loop runs, and the call only opens and closes the Peciatky
        ' recordset.
        For i = 0 To Rec - 1
            ' Bit 0 of Type marks a departure, so only arrivals start a search, and a departure
            ' with no earlier arrival of the same person gets no record.
            If (Pecs(i).Type And 1) <> 0 Then Continue For

            ' The scan starts at i itself, which can never pair because Pecs(i) is an arrival, so
            ' that case only matters when i is the last index and the else branch must still write
            ' a record.
            For j = i To Rec - 1
                ' The next stamp of the same pindex pairs when it is a departure, so Pecs must be
                ' ordered by time within each person.
                If ((Pecs(j).Type And 1) = 1 And (Pecs(i).pindex = Pecs(j).pindex)) Then
                    PecChanged(Pecs(i).pindex) = True
                    ' The name comes from the first Persons row in OIndex order, so the person
                    ' must exist or reading PriezviskoMeno fails.
                    rs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(i).pindex & " ORDER BY OIndex")
                    ' The date goes into the query as text from DateValue and is parsed again by
                    ' datevalue in the query, so both sides must use the same date format.
                    rs1 = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(Pecs(i).time) & "') and PIndex = " & Pecs(i).pindex & " ORDER BY Time1,time2")
                    ' After sorting by Time1 and then time2, the last row is the setting that
                    ' starts latest on or before the stamp's date, and at least one such row must
                    ' exist for MoveLast to land on a record.
                    rs1.MoveLast()
                    If (rs1("ps") = False) Then
                        DelToltPec2(DateValue(Pecs(i).time), Pecs(i).pindex, False)
                    Else
                        ' DelToltPec3 is skipped while rs4 has no current record, as it does when
                        ' Peciatky was empty when it was opened or requeried.
                        If (rs4.EOF = False) Then
                            DelToltPec3(DateValue(Pecs(i).time), Pecs(i).pindex, False, Pecs(i).time, rs1("Poz"))
                        End If
                    End If

                    rs4.AddNew()
                    rs4("PIndex") = Pecs(i).pindex
                    rs4("Time1") = Pecs(i).time
                    rs4("Time2") = Pecs(j).time
                    rs4("Prichod") = 1
                    ' Integer division drops the direction bit, so for example an arrival of Type
                    ' 4 is stored as Typ 4 \ 2 + 1 = 3.
                    rs4("Typ") = Pecs(i).Type \ 2 + 1
                    ' The departure's whole Type is kept, direction bit included, while the
                    ' unpaired branch stores a fixed 1.
                    rs4("Odchod") = Pecs(j).Type
                    rs4("Date") = DateValue(Pecs(i).time)
                    rs4("ONames") = rs!PriezviskoMeno
                    rs.Close()
                    ' Everything below reads the module-level VP values and the record as they
                    ' stand after these two calls.
                    VypocitajPeciatku(rs4, rs1)
                    PrestToltPec(DateValue(Pecs(i).time), Pecs(i).pindex, rs4, rs1)
                    ' Príchod, vykonane.
                    If rs4("Prichod") = 1 And rs1("ps") = False AndAlso VP31 <> 0 Then
                        If rs1("polcasovy_vskok") = False And rs1("zmena_ina") = False Then
                            VP22 = 0
                        End If
                        VP8 = 0
                        VP9 = 0
                        VP10 = 0
                        VP23 = 0
                        VP19 = VP22 - VP23
                        VP28 = VP19
                    End If
                    If rs4("Prichod") = 1 And rs1("ps") = True Then
                        If rs1("NepracDni") = False Then
                            ' ps
                            If (rs1("flex") = True) Then
                                If VP31 <> 0 Then
                                    ' Weekday with Monday first returns 1 to 7, so the per-day
                                    ' flag columns are ordinal 35 to 41, and a Wednesday reads
                                    ' column 37.
                                    If rs1(34 + Weekday(rs4("Date"), FirstDayOfWeek.Monday)) Then
                                        VP11 = rs1("DennaNorma")
                                    Else
                                        VP11 = 0
                                    End If
                                End If
                            Else
                                ' Making VP23 equal to VP22 forces VP19 and VP28 below to zero for
                                ' non-flex settings.
                                VP23 = VP22
                                If VP31 <> 0 Then VP11 = rs1("DennaNorma")
                            End If
                            VP19 = VP22 - VP23
                            VP28 = VP22 - VP23
                        Else
                            ' On a flagged day VP23 becomes the smaller of VP22 and DennaNorma,
                            ' for example 480 when VP22 is 500 and the norm is 480.
                            If (rs1(34 + Weekday(rs4("Date"), FirstDayOfWeek.Monday))) Then
                                If VP22 > rs1("DennaNorma") Then
                                    VP23 = rs1("DennaNorma")
                                Else
                                    VP23 = VP22
                                End If
                            End If
                            Dim dnnum As Short = Weekday(rs4("Date"), FirstDayOfWeek.Monday) - 1
                            Dim VPPeciatkaPod8 As Short = 0
                            ' Column 35 + dnnum is the same day flag as above. VP31 is saved and
                            ' set to zero so that whatever PridajPecPoIny leaves in it is taken as
                            ' the amount added to VP22, and the original value is then restored
                            ' for the subtraction below.
                            If rs1(35 + dnnum) And VP22 < rs1("DennaNorma") Then
                                Dim VP31a As Short = VP31
                                VP31 = 0
                                PridajPecPoIny(rs4, rs1, DateValue(rs4("Date")) & " 0:00:01")
                                If VP31 <> 0 Then VP22 = VP22 + VP31
                                VPPeciatkaPod8 = VP31
                                VP31 = VP31a
                            Else
                                DelPecPoIny(rs4, rs1, DateValue(rs4("Date")))
                            End If

                            ' The restored VP31 is subtracted and the result is clamped at zero,
                            ' so VP23 480 minus 60 gives 420, while minus 600 gives 0 and not
                            ' -120.
                            If VP31 <> 0 Then VP23 = VP23 - VP31
                            If VP23 <= 0 Then VP23 = 0
                            If (rs1("polcasovy_vskok") = False) And (rs1("zmena_ina") = False) Then
                                ' With both flags off, VP22 is rebuilt from the clamped pause plus
                                ' Spocitaj3 for that day, and the worked time and VP31 are
                                ' cleared.
                                VP22 = VP23 + Spocitaj3(DateValue(rs4("Time1")), rs4("PIndex"))
                                VP19 = 0 ' odpracovane
                                VP31 = 0
                            End If
                            If rs1("polcasovy_vskok") = True Or rs1("zmena_ina") = True Then
                                ' With either flag on, the worked time is what remains of VP22
                                ' after the pause and after Spocitaj3 for that day.
                                VP19 = (VP22 - VP23) - Spocitaj3(DateValue(rs4("Time1")), rs4("PIndex")) ' odpracovane
                                VP28 = VP19
                            End If
                        End If
                    End If
                    rs4("Minuty") = VP8
                    rs4("Hodiny") = VP9
                    rs4("Sumar") = VP10
                    rs4("Obedy") = VP11
                    rs4("zahranicna") = VP12
                    rs4("hodinyvrsmene") = VP13
                    rs4("mh1") = VP14
                    rs4("mh2") = VP15
                    rs4("mh3") = VP16
                    rs4("mh4") = VP17
                    rs4("mh5") = VP18
                    rs4("odpracovane") = VP19
                    rs4("Kred") = VP20
                    rs4("Kumulativ") = VP21
                    rs4("Hum") = VP22
                    rs4("Pauza") = VP23
                    rs4("Pren") = VP24
                    rs4("Naw") = VP25
                    rs4("Naw2") = VP26
                    rs4("Naw%") = VP27
                    rs4("Day") = VP28
                    rs4("Cel1") = VP29
                    rs4("Cel2") = VP30
                    rs4("Cel3") = VP31
                    rs4("Cel4") = VP32
                    rs4("Cel5") = VP33
                    rs4("Cel6") = VP34
                    rs4("Cel7") = VP35
                    rs4("Cel8") = VP36.Value
                    rs4("Cel10") = VP38
                    rs4("Cel11") = VP39
                    rs4("Cel12") = VP40
                    rs4("Cel13") = VP41
                    ' Update(1, False) is a regular DAO update that does not force overwriting
                    ' changes made by others.
                    rs4.Update(1, False)
                    posledna_zmena()
                    ' Settings with ps on and NepracDni off skip the recalculation of later days.
                    If (rs1("ps") = True) AndAlso (rs1("NepracDni") = False) Then GoTo L2
                    ' From here to L2, any error jumps to L2 and skips the rest of the
                    ' recalculation. The handler ends at L2, so an error in a later loop pass
                    ' reaches the caller.
                    On Error GoTo L2
                    Dim rs2, rs3 As Recordset
                    ' Only the person's records dated after this stamp with HodinyvRSmene equal to
                    ' 0 are recalculated, in date order, and each one gets the same rs3 of this
                    ' day's records and the same rs1.
                    rs2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & Pecs(i).pindex & " AND DateValue(Date) > DateValue('" & DateValue(Pecs(i).time) & "') AND HodinyvRSmene = 0 ORDER BY Date")
                    rs3 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & Pecs(i).pindex & " AND DateValue(Date) = DateValue('" & DateValue(Pecs(i).time) & "') ORDER BY Date")
                    If Not rs2.EOF Then rs2.MoveFirst()
                    While rs2.EOF = False
                        EditToltPec(rs2("Date"), rs2("PIndex"), rs3, rs1)
                        rs2.MoveNext()
                    End While
                    rs3.Close()
                    rs2.Close()
L2:
                    On Error GoTo 0
                    ' Requery makes the next pass see the current Peciatky contents, including the
                    ' row just added, and setting j to Rec makes Next j move past Rec - 1 and
                    ' leave the scan.
                    rs4.Requery()
                    j = Rec
                    rs1.Close()
                Else
                    ' This is reached when the person's next stamp is another arrival, or when the
                    ' scan got to the last stamp without a matching departure.
                    If j = Rec - 1 Or (j > i And Pecs(j).pindex = Pecs(i).pindex) Then
                        PecChanged(Pecs(i).pindex) = True

                        rs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(i).pindex & " ORDER BY OIndex")
                        rs1 = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(Pecs(i).time) & "') and PIndex = " & Pecs(i).pindex & " ORDER BY Time1,time2")

                        rs1.MoveLast()
                        ' Both arms make the same call with True, where the paired branch passes
                        ' False.
                        If rs1("ps") = False Then
                            DelToltPec2(DateValue(Pecs(i).time), Pecs(i).pindex, True)
                        Else
                            DelToltPec2(DateValue(Pecs(i).time), Pecs(i).pindex, True)
                        End If
                        rs4.AddNew()
                        rs4("PIndex") = Pecs(i).pindex
                        rs4("Time1") = Pecs(i).time
                        ' An unpaired record has zero length, and Prichod 2 with Odchod 1 marks it
                        ' as unpaired.
                        rs4("Time2") = rs4("Time1")
                        rs4("Prichod") = 2
                        rs4("Typ") = Pecs(i).Type \ 2 + 1
                        rs4("Odchod") = 1
                        rs4("Date") = DateValue(Pecs(i).time)
                        rs4("ONames") = rs!PriezviskoMeno
                        rs.Close()
                        VypocitajPeciatku(rs4, rs1)
                        PrestToltPec(DateValue(Pecs(i).time), Pecs(i).pindex, rs4, rs1)
                        ' This branch stored Prichod 2, so the blocks below take effect only if
                        ' one of the two calls above set it to 1.
                        If rs4("Prichod") = 1 And rs1("ps") = False AndAlso VP31 <> 0 Then
                            If rs1("polcasovy_vskok") = False And rs1("zmena_ina") = False Then
                                VP22 = 0
                            End If
                            VP8 = 0
                            VP9 = 0
                            VP10 = 0
                            VP23 = 0
                            VP19 = VP22 - VP23
                            VP28 = VP19
                        End If
                        If rs4("Prichod") = 1 And rs1("ps") = True Then
                            If rs1("NepracDni") = False Then
                                ' ps
                                If (rs1("flex") = True) Then
                                    If VP31 <> 0 Then
                                        If rs1(34 + Weekday(rs4("Date"), FirstDayOfWeek.Monday)) Then
                                            VP11 = rs1("DennaNorma")
                                        Else
                                            VP11 = 0
                                        End If
                                    End If
                                Else
                                    VP23 = VP22
                                    If VP31 <> 0 Then VP11 = rs1("DennaNorma")
                                End If
                                VP19 = VP22 - VP23
                                VP28 = VP22 - VP23
                            Else
                                ' Here VP23 is capped at DennaNorma on every day, without the
                                ' per-day flag check that the paired branch makes.
                                If VP22 > rs1("DennaNorma") Then
                                    VP23 = rs1("DennaNorma")
                                Else
                                    VP23 = VP22
                                End If
                                Dim dnnum As Short = Weekday(rs4("Date"), FirstDayOfWeek.Monday) - 1
                                Dim VPPeciatkaPod8 As Short = 0
                                If rs1(35 + dnnum) And VP22 < rs1("DennaNorma") Then
                                    Dim VP31a As Short = VP31
                                    VP31 = 0
                                    PridajPecPoIny(rs4, rs1, DateValue(rs4("Date")) & " 0:00:01")
                                    If VP31 <> 0 Then VP22 = VP22 + VP31
                                    VPPeciatkaPod8 = VP31
                                    VP31 = VP31a
                                Else
                                    DelPecPoIny(rs4, rs1, DateValue(rs4("Date")))
                                End If
                                If VP31 <> 0 Then VP23 = VP23 - VP31
                                If VP23 <= 0 Then VP23 = 0
                                If (rs1("polcasovy_vskok") = False) And (rs1("zmena_ina") = False) Then
                                    ' Here VP22 is rebuilt from the amount PridajPecPoIny added
                                    ' instead of from Spocitaj3.
                                    VP22 = VP23 + VPPeciatkaPod8
                                    VP19 = 0 ' odpracovane
                                    VP31 = 0
                                End If
                                If rs1("polcasovy_vskok") = True Or rs1("zmena_ina") = True Then
                                    VP19 = (VP22 - VP23) - Spocitaj3(DateValue(rs4("Time1")), rs4("PIndex")) ' odpracovane
                                    VP28 = VP19
                                End If
                            End If
                        End If
                        ' rs1 can close early because nothing below reads it, and unlike the
                        ' paired branch no later days are recalculated.
                        rs1.Close()
                        rs4("Minuty") = VP8
                        rs4("Hodiny") = VP9
                        rs4("Sumar") = VP10
                        rs4("Obedy") = VP11
                        rs4("zahranicna") = VP12
                        rs4("hodinyvrsmene") = VP13
                        rs4("mh1") = VP14
                        rs4("mh2") = VP15
                        rs4("mh3") = VP16
                        rs4("mh4") = VP17
                        rs4("mh5") = VP18
                        rs4("odpracovane") = VP19
                        rs4("Kred") = VP20
                        rs4("Kumulativ") = VP21
                        ' znizit is subtracted once and then cleared, so with VP22 = 480 and
                        ' znizit = 30 this record gets 450 and the next record starts with no
                        ' reduction.
                        rs4("Hum") = VP22 - znizit : znizit = 0
                        rs4("Pauza") = VP23
                        rs4("Pren") = VP24
                        rs4("Naw") = VP25
                        rs4("Naw2") = VP26
                        rs4("Naw%") = VP27
                        rs4("Day") = VP28
                        rs4("Cel1") = VP29
                        rs4("Cel2") = VP30
                        rs4("Cel3") = VP31
                        rs4("Cel4") = VP32
                        rs4("Cel5") = VP33
                        rs4("Cel6") = VP34
                        rs4("Cel7") = VP35
                        rs4("Cel8") = VP36.Value
                        rs4("Cel10") = VP38
                        rs4("Cel11") = VP39
                        rs4("Cel12") = VP40
                        rs4("Cel13") = VP41
                        rs4.Update(1, False)
                        posledna_zmena()
                        rs4.Requery()
                        ' Ends the search, so the arrival is not paired with a later stamp as well.
                        j = Rec
                    End If
                End If
            Next j
        Next i
        ' rs4 is closed only once, after all arrivals have been processed.
        rs4.Close()
    End Sub

End Module
