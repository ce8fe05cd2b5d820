' Records a person's work time for the span DajDen1 to DajDen2 as a row in Peciatky with field 3
' set to 3. It first looks for the person's earlier stamps of type below 3 and hands the case to
' PrvyDenPred when there are none. Otherwise it may move DajDen1 to a time taken from the settings
' row nastrs. It then either updates the Type 3 or 5 row whose Time2 falls on DajDen3's day or,
' through the error labels, adds a new row. Hours come from CalcHours13 and go into a column
' picked by the row's type, and type 11 also sets the shared VP31.
Partial Module Modulepruzpracsmenysosmenou

    'ZAPISOVANIE PRACOVNEJ DOBY PRI PODIEL PRACE PRI SPOZNORENI

    Private Sub PridajPecPred(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)

        Dim ciRS As DAO.Recordset
        Dim mrs3 As DAO.Recordset
        ' An earlier-day stamp of type below 3 decides the path: with none, PrvyDenPred handles
        ' the case and this routine writes nothing itself.
        ciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) < DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Date", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If ciRS.RecordCount < 1 Then
            PrvyDenPred(PeciRS, nastrs, DajDen1, DajDen2, DajDen3)
            ciRS.Close()
            Exit Sub
        End If

        ' From here an error jumps to errorPruz11, which reloads ciRS and falls through into
        ' adding a new row, so a failure in this stage still produces a record.
        On Error GoTo errorPruz11


        ciRS.Close()
        ciRS = Nothing
        ' Reopened up to and including DajDen1's day and sorted by Time2, so MoveLast lands on the
        ' stamp that ended last.
        ciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ciRS.MoveLast()

        ' When that last stamp starts exactly at DajDen2, the one before it is used instead.
        If ciRS.Fields(1).Value = DajDen2 Then
            ciRS.MovePrevious()
        End If
        ' Only a stamp starting on DajDen2's day with field 5 equal to 11 is looked at further;
        ' any other leaves DajDen1 as passed.
        If DateValue(ciRS.Fields(1).Value) <> DateValue(DajDen2) Then

        ElseIf ciRS.Fields(5).Value = 11 Then

            ' The settings column is 17 plus PeciRS field 4, and its time is joined to the stamp's
            ' day. Example: if that gives 14:00 and DajDen2 is 16:00 of the same day, DajDen1
            ' becomes 14:00 of that day, which the caller also sees since it is ByRef. If DajDen2
            ' is not later, nothing is written.
            If DajDen2 > CDate(FormatDateTime(ciRS.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then

                DajDen1 = FormatDateTime(ciRS.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value

            Else

                GoTo l5

            End If

        End If

        ' From here an error goes straight to errorPruz13, which adds a new row.
        On Error GoTo errorPruz13
        mrs3 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND (Type = 3 OR Type = 5) ORDER BY Time2")

        ' Searches from the end for the Type 3 or 5 row whose Time2 falls on DajDen3's day.
        mrs3.FindLast("DateValue(Time2) = DateValue('" & DateValue(DajDen3) & "')")

        If mrs3.NoMatch Then


        Else

            ' For a type 11 stamp the found row must already span DajDen1 to DajDen2. Equal times
            ' are saved unchanged, and different ones send control to errorPruz13, which adds a
            ' new row instead of changing this one.
            If ciRS.Fields(5).Value = 11 Then

                If mrs3.Fields(1).Value = DajDen1 AndAlso mrs3.Fields(2).Value = DajDen2 Then

                    ' The record already holds these times: it is saved as it is.
                    mrs3.Edit()
                    GoTo l4

                End If

                If mrs3.Fields(1).Value <> DajDen1 Or mrs3.Fields(2).Value <> DajDen2 Then

                    GoTo errorPruz13

                End If

            End If

            mrs3.Edit()

            ' Only the end time moves; the start in field 1 is kept, and both feed CalcHours13.
            mrs3.Fields(2).Value = DajDen2

            ' A positive result sets field 3 to 3 and is stored in the column tied to the row's
            ' type in field 4, for example type 9 goes to field 16. Types not listed get no hours
            ' column.
            If CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs) > 0 Then

                mrs3.Fields(3).Value = 3

                Select Case mrs3.Fields(4).Value

                    Case 4
                        mrs3.Fields(11).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

                    Case 5
                        mrs3.Fields(12).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

                    Case 8
                        mrs3.Fields(15).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

                    Case 9
                        mrs3.Fields(16).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

                    Case 10
                        mrs3.Fields(17).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

                    Case 14
                        mrs3.Fields(21).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

                    Case 11
                        ' For type 11, VP31 gets how much the hours went down: old 5 and new 3
                        ' give 2, while a rise gives a negative value.
                        znizit = mrs3.Fields(18).Value
                        mrs3.Fields(18).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)
                        znizit = znizit - mrs3.Fields(18).Value
                        VP31 = znizit

                End Select

            Else

                ' Zero or negative hours clear the type's column, and type 11 also clears field
                ' 22.
                Select Case mrs3.Fields(4).Value

                    Case 4
                        mrs3.Fields(11).Value = 0

                    Case 5
                        mrs3.Fields(12).Value = 0

                    Case 8
                        mrs3.Fields(15).Value = 0

                    Case 9
                        mrs3.Fields(16).Value = 0

                    Case 10
                        mrs3.Fields(17).Value = 0

                    Case 14
                        mrs3.Fields(21).Value = 0

                    Case 11
                        mrs3.Fields(18).Value = 0
                        mrs3.Fields(22).Value = 0

                End Select

            End If

        End If

        GoTo l4

errorPruz11:

        If ciRS IsNot Nothing Then ciRS.Close()
        ' Reloaded without the date and type filters so ciRS points at the person's last stamp by
        ' Time2, which GetDochType needs below; execution then falls into errorPruz13.
        ciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ciRS.MoveLast()

errorPruz13:

        If mrs3 IsNot Nothing Then mrs3.Close()
        ' The whole table is opened so AddNew can insert a row for this person.
        mrs3 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")

        mrs3.AddNew()

        mrs3.Fields(0).Value = PeciRS.Fields(0).Value
        mrs3.Fields(1).Value = DajDen1

        mrs3.Fields(2).Value = DajDen2
        mrs3.Fields(3).Value = 3

        ' A type of 14 from GetDochType is stored as 6, so the new row's hours go to field 13.
        mrs3.Fields(4).Value = GetDochType(ciRS, nastrs, DajDen1)

        If mrs3.Fields(4).Value = 14 Then

            mrs3.Fields(4).Value = 6

        End If

        mrs3.Fields(5).Value = PeciRS.Fields(5).Value
        mrs3.Fields(6).Value = DajDen1

        Dim prs As DAO.Recordset

        prs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        ' Field 7 is copied from field 12 of the person's first Persons row by OIndex.
        mrs3.Fields(7).Value = prs.Fields(12).Value
        prs.Close()

        ' Every counter starts at 0 except field 24, which starts at 1.
        mrs3.Fields(8).Value = 0
        mrs3.Fields(9).Value = 0
        mrs3.Fields(10).Value = 0
        mrs3.Fields(11).Value = 0
        mrs3.Fields(12).Value = 0
        mrs3.Fields(13).Value = 0
        mrs3.Fields(14).Value = 0
        mrs3.Fields(15).Value = 0
        mrs3.Fields(16).Value = 0
        mrs3.Fields(17).Value = 0
        mrs3.Fields(18).Value = 0
        mrs3.Fields(19).Value = 0
        mrs3.Fields(20).Value = 0
        mrs3.Fields(21).Value = 0
        mrs3.Fields(22).Value = 0
        mrs3.Fields(23).Value = 0
        mrs3.Fields(24).Value = 1
        mrs3.Fields(25).Value = 0
        mrs3.Fields(26).Value = 0
        mrs3.Fields(27).Value = 0
        mrs3.Fields(28).Value = 0
        mrs3.Fields(29).Value = 0
        mrs3.Fields(30).Value = 0

        mrs3.Fields(31).Value = 0
        mrs3.Fields(32).Value = 0
        mrs3.Fields(33).Value = 0

        mrs3.Fields(34).Value = 0


        Select Case mrs3.Fields(4).Value

            Case 4
                mrs3.Fields(11).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

            Case 5
                mrs3.Fields(12).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

            Case 6
                mrs3.Fields(13).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

            Case 8
                mrs3.Fields(15).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

            Case 9
                mrs3.Fields(16).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

            Case 10
                mrs3.Fields(17).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

            Case 14
                mrs3.Fields(21).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)

            Case 11
                mrs3.Fields(18).Value = CalcHours13(mrs3.Fields(1).Value, mrs3.Fields(2).Value, DajDen1, DajDen3, mrs3.Fields(4).Value, nastrs)
                ' A new row has no earlier hours, so VP31 gets the full type 11 hours rather than
                ' a difference.
                VP31 = mrs3.Fields(18).Value

        End Select

        mrs3.Fields(35).Value = 0
        mrs3.Fields(36).Value = "                    "

l4:
        ' Both the edit path and the new-row path end here, and posledna_zmena runs after each
        ' saved row.
        mrs3.Update()
        posledna_zmena()

        mrs3.Requery()
        mrs3.Close()

l5:
        ' Also reached by the early jump to l5, which writes nothing and only closes ciRS.
        ciRS.Close()

    End Sub





End Module
