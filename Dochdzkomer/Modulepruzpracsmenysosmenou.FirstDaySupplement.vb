' Writes a span of time for one person into the Peciatky table as a type 3 record, using DAO
' recordsets over the module-level datadb. PrvyDenPred first reads the person's earlier stamps of
' type below 3, and may replace the start DajDen1 with a time taken from the settings row. It then
' either edits the type 3 or 5 record whose Time2 falls on DajDen3's date, or appends a new
' record. Hours from CalcHours13 go into the column at the record's type plus 7, or into columns
' 18 and 22 for type 11. The routine shares VP31 and znizit with the rest of the module and calls
' posledna_zmena after saving.
Partial Module Modulepruzpracsmenysosmenou

    Private Sub PrvyDenPred(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, _
                            ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)
        ' Errors in this lookup are ignored, so an empty result leaves mozu1 on no row and the
        ' type 11 check below does not match.
        On Error Resume Next

        Dim mozu1 As DAO.Recordset
        mozu1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & _
                                     " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3" & _
                                     " ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        mozu1.MoveLast()
        ' With two or more rows, the second-to-last row by Time2 is used, not the latest one.
        If mozu1.RecordCount > 1 Then
            mozu1.MoveLast()
            mozu1.MovePrevious()
        Else
            mozu1.MoveLast()
        End If
        If mozu1.Fields(5).Value = 11 Then
            ' The compared time is the stamp's date joined to the settings column 17 plus the
            ' person's field 4. For example, field 4 = 2 reads settings column 19.
            If DajDen2 > CDate(FormatDateTime(mozu1.Fields(1).Value, 1) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then
                DajDen1 = FormatDateTime(mozu1.Fields(1).Value, 1) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value
            Else
                ' When DajDen2 is not later than that time, nothing is written.
                mozu1.Close()
                Exit Sub
            End If
        End If

        ' From here on, any error goes to ZMZ_err2 and a new record is appended.
        On Error GoTo ZMZ_err2
        Dim mozu2 As DAO.Recordset
        mozu2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & _
                                " AND (Type = 3 OR Type = 5)" & _
                                " ORDER BY Time1")
        mozu2.FindLast("DateValue(Time2) = DateValue('" & CStr(DateValue(CStr(DajDen3))) & "')")
        If mozu2.NoMatch Then GoTo ZMZ_err3
        ' For a type 11 stamp, the existing record is kept only if both of its times equal DajDen1
        ' and DajDen2. If either differs, a new record is appended instead.
        If mozu1.Fields(5).Value = 11 Then
            If (mozu2.Fields(1).Value = DajDen1) And (mozu2.Fields(2).Value = DajDen2) Then
                ' The record already holds these times: it is saved as it is.
                mozu2.Edit()
                GoTo ZMZ_err3
            ElseIf (mozu2.Fields(1).Value <> DajDen1) Or (mozu2.Fields(2).Value <> DajDen2) Then
                GoTo ZMZ_err2
            End If
        End If
        mozu2.Edit()
        mozu2.Fields(2).Value = DajDen2

        ' A positive result marks the record as type 3 and stores the hours. A result of zero or
        ' less clears the hours column for its field 4 value.
        Select Case CalcHours13(mozu2.Fields(1).Value, mozu2.Fields(2).Value, _
                                DajDen1, DajDen3, mozu2.Fields(4).Value, nastrs)
            Case Is > 0
                mozu2.Fields(3).Value = 3
                Select Case mozu2.Fields(4).Value
                    Case 4, 5, 8, 9, 10, 14
                        Dim pl1 As DAO.Field
                        ' The target column is field 4 plus 7. For example, value 8 writes column
                        ' 15.
                        pl1 = mozu2.Fields(mozu2.Fields(4).Value + 7)
                        pl1.Value = CalcHours13(mozu2.Fields(1).Value, mozu2.Fields(2).Value, _
                                                DajDen1, DajDen3, mozu2.Fields(4).Value, nastrs)
                    Case 11
                        mozu2.Fields(17 + 5).Value = 0
                        ' znizit ends up holding the old column 18 hours minus the new hours. For
                        ' example, 8 old and 6 new gives 2.
                        znizit = mozu2.Fields(17 + 1).Value
                        Dim pl1 As DAO.Field
                        pl1 = mozu2.Fields(17 + 1)
                        pl1.Value = CalcHours13(mozu2.Fields(1).Value, mozu2.Fields(2).Value, _
                                                DajDen1, DajDen3, mozu2.Fields(4).Value, nastrs)
                        znizit = CSng(znizit - mozu2.Fields(17 + 1).Value)
                    Case Else
                End Select
            Case Else
                Select Case mozu2.Fields(4).Value
                    ' These cleared columns follow the same plus 7 mapping used above.
                    Case 4
                        mozu2.Fields(11).Value = 0
                    Case 5
                        mozu2.Fields(12).Value = 0
                    Case 8
                        mozu2.Fields(15).Value = 0
                    Case 9
                        mozu2.Fields(16).Value = 0
                    Case 10
                        mozu2.Fields(17).Value = 0
                    Case 14
                        mozu2.Fields(21).Value = 0
                    Case 11
                        mozu2.Fields(17 + 1).Value = 0
                        mozu2.Fields(17 + 5).Value = 0
                    Case Else
                End Select
        End Select
        GoTo ZMZ_err3
ZMZ_err2:
        If mozu2 IsNot Nothing Then mozu2.Close()
        mozu2 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        mozu2.AddNew()
        mozu2.Fields(0).Value = PeciRS.Fields(0).Value
        mozu2.Fields(1).Value = DajDen1
        mozu2.Fields(2).Value = DajDen2
        mozu2.Fields(3).Value = 3
        ' Settings column 24 values 0 to 3 select field 4 values 9, 10, 8 and 15. Any other value
        ' leaves field 4 unset. A nonzero VP31 overrides all of them with 4.
        If nastrs.Fields(24).Value = 0 Then
            mozu2.Fields(4).Value = 9
        End If
        If nastrs.Fields(24).Value = 1 Then
            mozu2.Fields(4).Value = 10
        End If
        If nastrs.Fields(24).Value = 2 Then
            mozu2.Fields(4).Value = 8
        End If
        If nastrs.Fields(24).Value = 3 Then
            mozu2.Fields(4).Value = 15
        End If
        If VP31 <> 0 Then
            mozu2.Fields(4).Value = 4
        End If
        mozu2.Fields(5).Value = PeciRS.Fields(5).Value
        mozu2.Fields(6).Value = DajDen1
        Dim sajn1 As DAO.Recordset
        ' Only the first Persons row by OIndex is read for column 12.
        sajn1 = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        mozu2.Fields(7).Value = sajn1.Fields(12).Value
        sajn1.Close()
        mozu2.Fields(8).Value = 0
        mozu2.Fields(9).Value = 0

        mozu2.Fields(10).Value = 0
        mozu2.Fields(11).Value = 0
        mozu2.Fields(12).Value = 0
        mozu2.Fields(13).Value = 0
        mozu2.Fields(14).Value = 0
        mozu2.Fields(15).Value = 0
        mozu2.Fields(16).Value = 0

        ' Every hours and flag column from 8 to 34 starts at zero, except column 24, which starts
        ' at 1.
        mozu2.Fields(17).Value = 0
        mozu2.Fields(18).Value = 0
        mozu2.Fields(19).Value = 0
        mozu2.Fields(20).Value = 0
        mozu2.Fields(21).Value = 0
        mozu2.Fields(22).Value = 0
        mozu2.Fields(23).Value = 0
        mozu2.Fields(24).Value = 1
        mozu2.Fields(25).Value = 0
        mozu2.Fields(26).Value = 0

        mozu2.Fields(27).Value = 0
        mozu2.Fields(28).Value = 0
        mozu2.Fields(29).Value = 0
        mozu2.Fields(30).Value = 0
        mozu2.Fields(31).Value = 0
        mozu2.Fields(32).Value = 0
        mozu2.Fields(33).Value = 0
        mozu2.Fields(34).Value = 0

        ' Field 4 value 15 falls to Case Else, so no hours are written for it. Type 11 stores the
        ' same hours in both columns 18 and 22.
        Select Case mozu2.Fields(4).Value
            Case 4
                mozu2.Fields(11).Value = VP31
            Case 5, 8, 9, 10, 14
                Dim pl2 As DAO.Field
                pl2 = mozu2.Fields(mozu2.Fields(4).Value + 7)
                pl2.Value = CalcHours13(mozu2.Fields(1).Value, mozu2.Fields(2).Value, _
                                        DajDen1, DajDen3, mozu2.Fields(4).Value, nastrs)
            Case 11
                Dim pl2 As DAO.Field
                pl2 = mozu2.Fields(17 + 1)
                pl2.Value = CalcHours13(mozu2.Fields(1).Value, mozu2.Fields(2).Value, _
                                        DajDen1, DajDen3, mozu2.Fields(4).Value, nastrs)
                Dim pl3 As DAO.Field
                pl3 = mozu2.Fields(17 + 5)
                pl3.Value = CalcHours13(mozu2.Fields(1).Value, mozu2.Fields(2).Value, _
                                        DajDen1, DajDen3, mozu2.Fields(4).Value, nastrs)
            Case Else
        End Select
        mozu2.Fields(34 + 1).Value = 0
        mozu2.Fields(34 + 2).Value = "                    "
' Both paths end here: the edited or new row is saved, posledna_zmena runs, and both recordsets
' are closed.
ZMZ_err3:
        mozu2.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        posledna_zmena()
        mozu2.Requery()
        mozu2.Close()
        mozu1.Close()
    End Sub

End Module
