' Turns a batch of clock stamps into rows of the Peciatky table. It closes rows already stored
' there, and it adds a row for each arrival, either paired with a departure or left alone. For
' every row it touches, it loads the person's Persons row and the Settings row in effect on that
' day, then clears related rows through DelToltPec2 or DelToltPec3. It then calls
' VypocitajPeciatku and PrestToltPec and reads the module-level VP values they work with. Those
' values are adjusted according to Settings flags 5, 28, 46, 47 and 48 and written into fields 8
' to 41 before Update and posledna_zmena. State shared with other routines includes the VP values,
' znizit and PecChanged.
Option Strict Off
Option Explicit On
Partial Module Modulepruzpractyzden
    'odparovanie pecatok
    Private Sub ProcessData(ByVal Rec As Short, ByRef Pecs() As TPecs)

        ' Two passes over Pecs, where Rec entries are used, odd Type means departure and even Type
        ' means arrival. The first pass closes stored rows with Type = 2 using the person's first
        ' stamp in Pecs when that is a departure. The second pass pairs each arrival with the
        ' person's next stamp when that is a departure, or stores it alone otherwise.
        Dim DatasetPec1, DatasetOsoba, DatasetNast, DatasetPec, DatasetDen As DAO.Recordset
        ' Holds the Monday-based weekday minus one (0 for Monday to 6 for Sunday), so Settings
        ' field 35 + r reads the same per-day flag as field 34 + Weekday.
        Dim r As Short
        ' Receives the value PridajPecPoIny leaves in VP31. It is kept here because VP31 is
        ' restored right after that call, yet the amount is still needed when VP22 is rebuilt.
        Dim pocprichodov As Short
        Dim i As Short
        Dim j As Short

        ' In the second pass this saves VP31 across the PridajPecPoIny call. In the first pass it
        ' holds the weekday index first and is then reused for that saved value.
        Dim prich As Short

        ' Each row returned here is checked only against the person's first entry in Pecs. Rows of
        ' people with no entry in Pecs stay as they are. If a person has several such rows, each
        ' one is closed by that same first departure.
        DatasetPec1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE Type = 2 ORDER BY Time1")
        ' MoveFirst is called only on a non-empty result; on an empty one the loop below never
        ' runs.
        If Not DatasetPec1.EOF Then DatasetPec1.MoveFirst()

        Do While Not DatasetPec1.EOF

            For i = 0 To Rec - 1
                ' The departure test looks only at bit 0 of Type, so Type 3 counts as a departure
                ' and Type 4 as an arrival. Field 0 of the stored row holds its person index.
                If (Pecs(i).Type And 1) = 1 And Pecs(i).pindex = DatasetPec1.Fields(0).Value Then
                    DatasetOsoba = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(i).pindex & " ORDER BY OIndex")
                    ' MoveLast selects the last row in Time1, time2 order among settings starting
                    ' on or before the departure's date, that is, the setting in effect that day.
                    ' At least one such row must exist, since MoveLast on an empty recordset
                    ' raises an error.
                    DatasetNast = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(Pecs(i).time) & "') and PIndex = " & Pecs(i).pindex & " ORDER BY Time1,time2")
                    DatasetNast.MoveLast()
                    ' Field 47 chooses between DelToltPec2 and DelToltPec3. Both receive the date
                    ' of the stored row's start (field 1), not the departure's date, so a row
                    ' spanning midnight is handled under its starting day.
                    If DatasetNast.Fields(47).Value = False Then
                        DelToltPec2(DateValue(DatasetPec1.Fields(1).Value), DatasetPec1.Fields(0).Value, False)
                    Else
                        If DatasetPec1.EOF = False Then DelToltPec3(DateValue(DatasetPec1.Fields(1).Value), DatasetPec1.Fields(0).Value, False, DatasetPec1.Fields(1).Value, DatasetNast.Fields(14).Value)
                    End If
                    ' Cleared after the delete calls, so any amount they leave in znizit is
                    ' dropped here. Only the lone-arrival branch of the second pass subtracts it.
                    znizit = 0
                    ' The row gets its end time, status 1, the departure's Type in field 5 and
                    ' Persons field 12 in field 7 before any calculation. VypocitajPeciatku
                    ' receives this edited, not yet saved row.
                    DatasetPec1.Edit()
                    DatasetPec1.Fields(2).Value = Pecs(i).time
                    DatasetPec1.Fields(3).Value = 1
                    DatasetPec1.Fields(5).Value = Pecs(i).Type
                    DatasetPec1.Fields(7).Value = DatasetOsoba.Fields(12).Value
                    DatasetOsoba.Close()
                    ' VypocitajPeciatku and PrestToltPec must run before the adjustments below,
                    ' which read and rewrite the VP values. PrestToltPec is given the departure's
                    ' date, whereas the delete calls above used the start date.
                    VypocitajPeciatku(DatasetPec1, DatasetNast)
                    PrestToltPec(DateValue(Pecs(i).time), Pecs(i).pindex, DatasetPec1, DatasetNast)
                    ' With field 47 off and VP31 nonzero, VP8, VP9, VP10 and VP23 become 0, and
                    ' VP22 does too unless field 5 or 46 is set. For example, VP22 = 6 with field
                    ' 5 set gives VP19 = VP28 = 6, while with both flags off both become 0.
                    If DatasetPec1.Fields(3).Value = 1 And DatasetNast.Fields(47).Value = False AndAlso VP31 Then '+ ODPOCTENA PECIATKA
                        If DatasetNast.Fields(5).Value = False And DatasetNast.Fields(46).Value = False Then
                            VP22 = 0
                        End If
                        VP8 = 0
                        VP9 = 0
                        VP10 = 0
                        VP23 = 0
                        VP19 = VP22 - VP23
                        VP28 = VP19
                    End If
                    ' With field 47 on, field 28 chooses between the VP11 rule below and the
                    ' capped VP23 rule in the Else part.
                    If DatasetPec1.Fields(3).Value = 1 And DatasetNast.Fields(47).Value = True Then
                        If DatasetNast.Fields(28).Value = False Then
                            ' With field 48 set, VP23 is left alone and VP11 is changed only when
                            ' VP31 is nonzero. VP11 then takes field 26 on days whose flag is on,
                            ' and 0 on other days.
                            If DatasetNast.Fields(48).Value = True Then
                                If VP31 Then
                                    ' Weekday with Monday first returns 1 to 7, so the day flags
                                    ' are fields 35 (Monday) to 41 (Sunday). A Wednesday, for
                                    ' example, reads field 37.
                                    If DatasetNast.Fields(34 + Weekday(DatasetPec1.Fields(6).Value, FirstDayOfWeek.Monday)).Value Then
                                        VP11 = DatasetNast.Fields(26).Value
                                    Else
                                        VP11 = 0
                                    End If
                                End If
                            Else
                                ' Without field 48 all of VP22 moves into VP23, so VP19 and VP28
                                ' below come out as 0.
                                VP23 = VP22
                                If VP31 Then VP11 = DatasetNast.Fields(26).Value
                            End If
                            VP19 = VP22 - VP23
                            VP28 = VP22 - VP23
                        Else
                            ' Caps VP23 at field 26: VP22 = 9 with field 26 = 7 gives 7, and VP22
                            ' = 5 gives 5. In this pass the result is then set to 0 on days whose
                            ' flag is off.
                            If VP22 > DatasetNast.Fields(26).Value Then
                                VP23 = DatasetNast.Fields(26).Value
                            Else
                                VP23 = VP22
                            End If
                            If DatasetNast.Fields(34 + Weekday(DatasetPec1.Fields(6).Value, FirstDayOfWeek.Monday)).Value = False Then VP23 = 0
                            prich = Weekday(DatasetPec1.Fields(6).Value, FirstDayOfWeek.Monday) - 1
                            pocprichodov = 0
                            ' This branch runs on a flagged day when VP22 is below field 26.
                            ' Example: field 26 = 4, VP22 = 3, VP31 = 1, and PridajPecPoIny leaves
                            ' VP31 = 1. VP22 becomes 4, pocprichodov becomes 1, VP31 is restored
                            ' to 1 and VP23 goes from 3 to 2. With flags 5 and 46 off, VP22 ends
                            ' at 3.
                            If DatasetNast.Fields(35 + prich).Value And VP22 < DatasetNast.Fields(26).Value Then
                                prich = VP31
                                VP31 = 0
                                ' PridajPecPoIny is called with VP31 cleared and with 0:00:01 on
                                ' the row's date. Whatever it leaves in VP31 is taken as the
                                ' amount added. When the branch does not apply, DelPecPoIny is
                                ' called with the date alone.
                                PridajPecPoIny(DatasetPec1, DatasetNast, DateValue(DatasetPec1.Fields(6).Value) & " 0:00:01")
                                If VP31 Then VP22 = VP22 + VP31
                                pocprichodov = VP31
                                VP31 = prich
                            Else
                                DelPecPoIny(DatasetPec1, DatasetNast, DateValue(DatasetPec1.Fields(6).Value))
                            End If
                            ' VP23 is reduced by VP31 and clamped at zero, so VP23 = 2 with VP31 =
                            ' 3 gives 0.
                            If VP31 Then VP23 = VP23 - VP31
                            If VP23 <= 0 Then VP23 = 0
                            ' With flags 5 and 46 both off, VP22 is rebuilt as VP23 plus
                            ' pocprichodov, and VP19 and VP31 are cleared.
                            If DatasetNast.Fields(5).Value = False And DatasetNast.Fields(46).Value = False Then
                                VP22 = VP23 + pocprichodov
                                VP19 = 0
                                VP31 = 0
                            End If
                            ' With either flag set, VP19 and VP28 become VP22 − VP23 minus
                            ' Spocitaj3 for the row's start date and person. The difference is
                            ' held in a Single first.
                            If DatasetNast.Fields(5).Value = True Or DatasetNast.Fields(46).Value = True Then
                                Dim x As Single
                                x = VP22 - VP23
                                VP19 = x - Spocitaj3(DateValue(DatasetPec1.Fields(1).Value), DatasetPec1.Fields(0).Value)
                                VP28 = VP19
                            End If
                        End If
                    End If
                    ' Settings is closed here because nothing below reads it in this pass.
                    DatasetNast.Close()
                    ' VP8 to VP41 go into fields 8 to 41 in order. Field 37 is never written and
                    ' keeps its stored value, and VP36 is written through its Value.
                    DatasetPec1.Fields(8).Value = VP8
                    DatasetPec1.Fields(9).Value = VP9
                    DatasetPec1.Fields(10).Value = VP10
                    DatasetPec1.Fields(11).Value = VP11
                    DatasetPec1.Fields(12).Value = VP12
                    DatasetPec1.Fields(13).Value = VP13
                    DatasetPec1.Fields(14).Value = VP14
                    DatasetPec1.Fields(15).Value = VP15
                    DatasetPec1.Fields(16).Value = VP16
                    DatasetPec1.Fields(17).Value = VP17
                    DatasetPec1.Fields(18).Value = VP18
                    DatasetPec1.Fields(19).Value = VP19
                    DatasetPec1.Fields(20).Value = VP20
                    DatasetPec1.Fields(21).Value = VP21
                    DatasetPec1.Fields(22).Value = VP22
                    DatasetPec1.Fields(23).Value = VP23
                    DatasetPec1.Fields(24).Value = VP24
                    DatasetPec1.Fields(25).Value = VP25
                    DatasetPec1.Fields(26).Value = VP26
                    DatasetPec1.Fields(27).Value = VP27
                    DatasetPec1.Fields(28).Value = VP28
                    DatasetPec1.Fields(29).Value = VP29
                    DatasetPec1.Fields(30).Value = VP30
                    DatasetPec1.Fields(31).Value = VP31
                    DatasetPec1.Fields(32).Value = VP32
                    DatasetPec1.Fields(33).Value = VP33
                    DatasetPec1.Fields(34).Value = VP34
                    DatasetPec1.Fields(35).Value = VP35
                    DatasetPec1.Fields(36).Value = VP36.Value
                    DatasetPec1.Fields(38).Value = VP38
                    DatasetPec1.Fields(39).Value = VP39
                    DatasetPec1.Fields(40).Value = VP40
                    DatasetPec1.Fields(41).Value = VP41
                    ' DAO Update with type 1 and Force False saves the edit as a regular update.
                    ' posledna_zmena follows every saved row.
                    DatasetPec1.Update(1, False)
                    posledna_zmena()
                    ' Whatever the Type, i is set to Rec, which ends the scan after this
                    ' iteration. A stored row is therefore closed at most once per call.
                    If DatasetPec1.Fields(5).Value = 11 Then
                        i = Rec
                    End If
                    i = Rec
                ElseIf Pecs(i).pindex = DatasetPec1.Fields(0).Value Then
                    ' The person's first stamp is an arrival, so the row stays open.
                    i = Rec
                End If
            Next i
            ' Moves to the next open row; the scan over Pecs restarts from index 0 for it.
            DatasetPec1.MoveNext()

        Loop
        DatasetPec1.Close()


        ' Reopened over all rows in Time1 order. It serves as the target of AddNew and as the EOF
        ' guard for DelToltPec3, and it is requeried after each insert.
        DatasetPec1 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")

        For i = 0 To Rec - 1
            ' Only arrivals start a row. A departure is stored only as the end of an arrival's
            ' row, so a departure that neither directly follows that person's arrival nor was used
            ' in the first pass creates no row. Because j never goes below i, the departure used
            ' in the first pass (the person's first stamp) is never paired again.
            If (Pecs(i).Type And 1) = 0 Then
                ' j starts at i, but Pecs(i) is an arrival, so the pairing test fails at j = i.
                ' For an arrival at the last index this single iteration goes straight to the lone
                ' branch.
                For j = i To Rec - 1
                    If ((Pecs(j).Type And 1) = 1) And (Pecs(i).pindex = Pecs(j).pindex) Then

                        ' The person is marked as changed for both paired and lone arrivals.
                        PecChanged(Pecs(i).pindex) = True '+ ODPOCTENA PECIATKA

                        DatasetOsoba = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(i).pindex & " ORDER BY OIndex")
                        DatasetNast = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(Pecs(i).time) & "') and PIndex = " & Pecs(i).pindex & " ORDER BY Time1,time2")
                        DatasetNast.MoveLast()
                        If DatasetNast.Fields(47).Value = False Then
                            DelToltPec2(DateValue(Pecs(i).time), Pecs(i).pindex, False)
                        Else
                            ' When Peciatky had no rows at the last open or requery, DelToltPec3
                            ' is skipped.
                            If DatasetPec1.EOF = False Then DelToltPec3(DateValue(Pecs(i).time), Pecs(i).pindex, False, Pecs(i).time, DatasetNast.Fields(14).Value)
                        End If

                        ' The new row starts at the arrival, ends at the departure and gets status
                        ' 1, as in the first pass. Field 4 is Type \ 2 + 1 with integer division:
                        ' Types 0 and 1 give 1, 2 and 3 give 2, and 4 gives 3. Field 6 keeps only
                        ' the arrival's date.
                        DatasetPec1.AddNew()
                        DatasetPec1.Fields(0).Value = Pecs(i).pindex
                        DatasetPec1.Fields(1).Value = Pecs(i).time
                        DatasetPec1.Fields(2).Value = Pecs(j).time
                        DatasetPec1.Fields(3).Value = 1
                        DatasetPec1.Fields(4).Value = (Pecs(i).Type \ 2) + 1
                        DatasetPec1.Fields(5).Value = Pecs(j).Type
                        DatasetPec1.Fields(6).Value = DateValue(Pecs(i).time)

                        DatasetPec1.Fields(7).Value = DatasetOsoba.Fields(12).Value
                        DatasetOsoba.Close()
                        VypocitajPeciatku(DatasetPec1, DatasetNast)
                        PrestToltPec(DateValue(Pecs(i).time), Pecs(i).pindex, DatasetPec1, DatasetNast)
                        If DatasetPec1.Fields(3).Value = 1 And DatasetNast.Fields(47).Value = False AndAlso VP31 Then '+ ODPOCTENA PECIATKA
                            If DatasetNast.Fields(5).Value = False And DatasetNast.Fields(46).Value = False Then
                                VP22 = 0
                            End If
                            VP8 = 0
                            VP9 = 0
                            VP10 = 0
                            VP23 = 0
                            VP19 = VP22 - VP23
                            VP28 = VP19
                        End If
                        If DatasetPec1.Fields(3).Value = 1 And DatasetNast.Fields(47).Value = True Then
                            If DatasetNast.Fields(28).Value = False Then 'ak NIE JE na cistenie
                                If DatasetNast.Fields(48).Value = True Then 'ak ide vyuzit neevidovany prichod
                                    If VP31 Then 'ak existuje nejaky prichod
                                        If DatasetNast.Fields(34 + Weekday(DatasetPec1.Fields(6).Value, FirstDayOfWeek.Monday)).Value Then 'VS monday je prvy den v tydni
                                            VP11 = DatasetNast.Fields(26).Value
                                        Else
                                            VP11 = 0
                                        End If
                                    End If
                                Else 'ak nevyuziva neevidovany prichod
                                    VP23 = VP22
                                    If VP31 Then VP11 = DatasetNast.Fields(26).Value
                                End If
                                VP19 = VP22 - VP23
                                VP28 = VP22 - VP23
                            Else 'ak hodiny na cistenie
                                ' Here VP23 is capped only on days whose flag is on. On other days
                                ' it keeps the value left by VypocitajPeciatku and PrestToltPec.
                                If DatasetNast.Fields(34 + Weekday(DatasetPec1.Fields(6).Value, FirstDayOfWeek.Monday)).Value Then
                                    If VP22 > DatasetNast.Fields(26).Value Then
                                        VP23 = DatasetNast.Fields(26).Value
                                    Else
                                        VP23 = VP22
                                    End If
                                End If
                                r = Weekday(DatasetPec1.Fields(6).Value, FirstDayOfWeek.Monday) - 1
                                pocprichodov = 0
                                If DatasetNast.Fields(35 + r).Value And VP22 < DatasetNast.Fields(26).Value Then 'ak funguje prichod v dane dni a dochadzka je mensia ako nastaveny oddychovy cas
                                    prich = VP31 'ulozenie VP31
                                    VP31 = 0
                                    PridajPecPoIny(DatasetPec1, DatasetNast, DateValue(DatasetPec1.Fields(6).Value) & " 0:00:01")
                                    If VP31 Then VP22 = VP22 + VP31
                                    pocprichodov = VP31
                                    VP31 = prich 'prepisanie VP31 na novu hodnotu
                                Else
                                    DelPecPoIny(DatasetPec1, DatasetNast, DateValue(DatasetPec1.Fields(6).Value))
                                End If
                                If VP31 Then VP23 = VP23 - VP31
                                If VP23 <= 0 Then VP23 = 0
                                ' In this pass VP22 is rebuilt from VP23 plus Spocitaj3 rather
                                ' than plus pocprichodov. For example, VP23 = 2 with Spocitaj3
                                ' returning 1.5 gives 3.5.
                                If DatasetNast.Fields(5).Value = False And DatasetNast.Fields(46).Value = False Then
                                    Dim x As Single
                                    x = VP23
                                    VP22 = x + Spocitaj3(DateValue(DatasetPec1.Fields(1).Value), DatasetPec1.Fields(0).Value)
                                    VP19 = 0
                                    VP31 = 0
                                End If
                                If DatasetNast.Fields(5).Value = True Or DatasetNast.Fields(46).Value = True Then
                                    Dim x As Single
                                    x = VP22 - VP23
                                    VP19 = x - Spocitaj3(DateValue(DatasetPec1.Fields(1).Value), DatasetPec1.Fields(0).Value)
                                    VP28 = VP19
                                End If
                            End If
                        End If
                        DatasetPec1.Fields(8).Value = VP8
                        DatasetPec1.Fields(9).Value = VP9
                        DatasetPec1.Fields(10).Value = VP10
                        DatasetPec1.Fields(11).Value = VP11
                        DatasetPec1.Fields(12).Value = VP12
                        DatasetPec1.Fields(13).Value = VP13
                        DatasetPec1.Fields(14).Value = VP14
                        DatasetPec1.Fields(15).Value = VP15
                        DatasetPec1.Fields(16).Value = VP16
                        DatasetPec1.Fields(17).Value = VP17
                        DatasetPec1.Fields(18).Value = VP18
                        DatasetPec1.Fields(19).Value = VP19
                        DatasetPec1.Fields(20).Value = VP20
                        DatasetPec1.Fields(21).Value = VP21
                        DatasetPec1.Fields(22).Value = VP22
                        DatasetPec1.Fields(23).Value = VP23
                        DatasetPec1.Fields(24).Value = VP24
                        DatasetPec1.Fields(25).Value = VP25
                        DatasetPec1.Fields(26).Value = VP26
                        DatasetPec1.Fields(27).Value = VP27
                        DatasetPec1.Fields(28).Value = VP28
                        DatasetPec1.Fields(29).Value = VP29
                        DatasetPec1.Fields(30).Value = VP30
                        DatasetPec1.Fields(31).Value = VP31
                        DatasetPec1.Fields(32).Value = VP32
                        DatasetPec1.Fields(33).Value = VP33
                        DatasetPec1.Fields(34).Value = VP34
                        DatasetPec1.Fields(35).Value = VP35
                        DatasetPec1.Fields(36).Value = VP36.Value
                        DatasetPec1.Fields(38).Value = VP38
                        DatasetPec1.Fields(39).Value = VP39
                        DatasetPec1.Fields(40).Value = VP40
                        DatasetPec1.Fields(41).Value = VP41
                        DatasetPec1.Update(1, False)
                        posledna_zmena()
                        ' Later days are recalculated in every combination except field 47 on with
                        ' field 28 off. Settings stays open during that work because EditToltPec
                        ' receives it.
                        If DatasetNast.Fields(47).Value = True AndAlso DatasetNast.Fields(28).Value = False Then
                        Else
                            ' An error while recalculating the later days is passed on to the
                            ' caller, and both recordsets are closed either way.
                            ' Only later days of this person with HodinyvRSmene = 0 are
                            ' recalculated, in date order, against the rows of the current day.
                            DatasetPec = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & Pecs(i).pindex & " AND DateValue(Date) > DateValue('" & DateValue(Pecs(i).time) & "') AND HodinyvRSmene = 0 ORDER BY Date")
                            Try
                                DatasetDen = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & Pecs(i).pindex & " AND DateValue(Date) = DateValue('" & DateValue(Pecs(i).time) & "') ORDER BY Date")
                                Try
                                    ' Each later row is passed with its own date (field 6) and
                                    ' person (field 0), together with this day's rows and this
                                    ' day's Settings row.
                                    If DatasetPec.EOF = False Then DatasetPec.MoveFirst()
                                    Do While DatasetPec.EOF = False
                                        EditToltPec(DatasetPec.Fields(6).Value, DatasetPec.Fields(0).Value, DatasetDen, DatasetNast)
                                        DatasetPec.MoveNext()
                                    Loop
                                Finally
                                    DatasetDen.Close()
                                End Try
                            Finally
                                DatasetPec.Close()
                            End Try
                        End If
L0:
                        ' Requery brings the added row into the recordset used by the later EOF
                        ' guards. Setting j to Rec ends the search, so each arrival pairs with at
                        ' most one departure.
                        DatasetPec1.Requery()
                        j = Rec
                        DatasetNast.Close()
                    Else
                        ' This branch runs for every non-matching j but acts only at the person's
                        ' next arrival or at the last index, that is, when no departure of this
                        ' person follows before another arrival, including when the arrival is the
                        ' last entry.
                        If j = Rec - 1 Or (j > i And Pecs(j).pindex = Pecs(i).pindex) Then 'AK nie je propojene rovnakym pindex-om vypocitaj to
                            PecChanged(Pecs(i).pindex) = True '+ ODPOCTENA PECIATKA
                            DatasetOsoba = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & Pecs(i).pindex & " ORDER BY OIndex")
                            DatasetNast = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(Pecs(i).time) & "') and PIndex = " & Pecs(i).pindex & " ORDER BY Time1,time2")
                            DatasetNast.MoveLast()
                            If DatasetNast.Fields(47).Value = False Then
                                ' The lone branch passes True to DelToltPec2, where the paired
                                ' branches pass False.
                                DelToltPec2(DateValue(Pecs(i).time), Pecs(i).pindex, True)
                            Else
                                If DatasetPec1.EOF = False Then DelToltPec3(DateValue(Pecs(i).time), Pecs(i).pindex, False, Pecs(i).time, DatasetNast.Fields(14).Value)
                            End If
                            ' A lone row has its end equal to its start, status 2 and 1 in field
                            ' 5. The adjustment blocks below require field 3 = 1, so they apply
                            ' only if the called routines change field 3.
                            DatasetPec1.AddNew()
                            DatasetPec1.Fields(0).Value = Pecs(i).pindex
                            DatasetPec1.Fields(1).Value = Pecs(i).time
                            DatasetPec1.Fields(2).Value = DatasetPec1.Fields(1).Value
                            DatasetPec1.Fields(3).Value = 2
                            DatasetPec1.Fields(4).Value = (Pecs(i).Type \ 2) + 1
                            DatasetPec1.Fields(5).Value = 1
                            DatasetPec1.Fields(6).Value = DateValue(Pecs(i).time)
                            DatasetPec1.Fields(7).Value = DatasetOsoba.Fields(12).Value
                            DatasetOsoba.Close()
                            VypocitajPeciatku(DatasetPec1, DatasetNast)
                            PrestToltPec(DateValue(Pecs(i).time), Pecs(i).pindex, DatasetPec1, DatasetNast)
                            If DatasetPec1.Fields(3).Value = 1 And DatasetNast.Fields(47).Value = False AndAlso VP31 Then '+ ODPOCTENA PECIATKA
                                If DatasetNast.Fields(5).Value = False And DatasetNast.Fields(46).Value = False Then
                                    VP22 = 0
                                End If
                                VP8 = 0
                                VP9 = 0
                                VP10 = 0
                                VP23 = 0
                                VP19 = VP22 - VP23
                                VP28 = VP19
                            End If
                            If DatasetPec1.Fields(3).Value = 1 And DatasetNast.Fields(47).Value = True Then
                                If DatasetNast.Fields(28).Value = False Then
                                    If DatasetNast.Fields(48).Value = True Then
                                        If VP31 Then
                                            If DatasetNast.Fields(34 + Weekday(DatasetPec1.Fields(6).Value, FirstDayOfWeek.Monday)).Value Then
                                                VP11 = DatasetNast.Fields(26).Value
                                            Else
                                                VP11 = 0
                                            End If
                                        End If
                                    Else
                                        VP23 = VP22
                                        If VP31 Then VP11 = DatasetNast.Fields(26).Value
                                    End If
                                    VP19 = VP22 - VP23
                                    VP28 = VP22 - VP23
                                Else
                                    ' This cap on VP23 does not consult the weekday flag.
                                    If VP22 > DatasetNast.Fields(26).Value Then
                                        VP23 = DatasetNast.Fields(26).Value
                                    Else
                                        VP23 = VP22
                                    End If
                                    r = Weekday(DatasetPec1.Fields(6).Value, FirstDayOfWeek.Monday) - 1
                                    pocprichodov = 0
                                    If DatasetNast.Fields(35 + r).Value And VP22 < DatasetNast.Fields(26).Value Then
                                        prich = VP31
                                        VP31 = 0
                                        PridajPecPoIny(DatasetPec1, DatasetNast, DateValue(DatasetPec1.Fields(6).Value) & " 0:00:01")
                                        If VP31 Then VP22 = VP22 + VP31
                                        pocprichodov = VP31
                                        VP31 = prich
                                    Else
                                        DelPecPoIny(DatasetPec1, DatasetNast, DateValue(DatasetPec1.Fields(6).Value))
                                    End If
                                    If VP31 Then VP23 = VP23 - VP31
                                    If VP23 <= 0 Then VP23 = 0
                                    If DatasetNast.Fields(5).Value = False And DatasetNast.Fields(46).Value = False Then
                                        VP22 = VP23 + pocprichodov
                                        VP19 = 0
                                        VP31 = 0
                                    End If
                                    If DatasetNast.Fields(5).Value = True Or DatasetNast.Fields(46).Value = True Then
                                        Dim x As Single
                                        x = VP22 - VP23
                                        VP19 = x - Spocitaj3(DateValue(DatasetPec1.Fields(1).Value), DatasetPec1.Fields(0).Value)
                                        VP28 = VP19
                                    End If
                                End If
                            End If
                            DatasetNast.Close()
                            DatasetPec1.Fields(8).Value = VP8
                            DatasetPec1.Fields(9).Value = VP9
                            DatasetPec1.Fields(10).Value = VP10
                            DatasetPec1.Fields(11).Value = VP11
                            DatasetPec1.Fields(12).Value = VP12
                            DatasetPec1.Fields(13).Value = VP13
                            DatasetPec1.Fields(14).Value = VP14
                            DatasetPec1.Fields(15).Value = VP15
                            DatasetPec1.Fields(16).Value = VP16
                            DatasetPec1.Fields(17).Value = VP17
                            DatasetPec1.Fields(18).Value = VP18
                            DatasetPec1.Fields(19).Value = VP19
                            DatasetPec1.Fields(20).Value = VP20
                            DatasetPec1.Fields(21).Value = VP21
                            ' Field 22 gets VP22 minus znizit, and znizit is then cleared so the
                            ' next row starts from zero. For example, VP22 = 8 with znizit = 0.5
                            ' stores 7.5.
                            DatasetPec1.Fields(22).Value = VP22 - znizit
                            znizit = 0
                            DatasetPec1.Fields(23).Value = VP23
                            DatasetPec1.Fields(24).Value = VP24
                            DatasetPec1.Fields(25).Value = VP25
                            DatasetPec1.Fields(26).Value = VP26
                            DatasetPec1.Fields(27).Value = VP27
                            DatasetPec1.Fields(28).Value = VP28
                            DatasetPec1.Fields(29).Value = VP29
                            DatasetPec1.Fields(30).Value = VP30
                            DatasetPec1.Fields(31).Value = VP31
                            DatasetPec1.Fields(32).Value = VP32
                            DatasetPec1.Fields(33).Value = VP33
                            DatasetPec1.Fields(34).Value = VP34
                            DatasetPec1.Fields(35).Value = VP35
                            DatasetPec1.Fields(36).Value = VP36.Value
                            DatasetPec1.Fields(38).Value = VP38
                            DatasetPec1.Fields(39).Value = VP39
                            DatasetPec1.Fields(40).Value = VP40
                            DatasetPec1.Fields(41).Value = VP41
                            DatasetPec1.Update(1, False)
                            posledna_zmena()
                            ' Requeried for the same reason as after a paired row.
                            DatasetPec1.Requery()
                            ' Ends the search, so the arrival is not paired with a later stamp as well.
                            j = Rec
                        End If
                    End If
                Next
            End If
        Next i
        DatasetPec1.Close()
    End Sub
End Module
