' Adds or updates a supplementary attendance record of Type 3 in the Peciatky table through DAO,
' spanning DajDen1 to DajDen2 for one person. PridajPecPred first looks for earlier ordinary
' stamps and hands over to PrvyDenPred when there are none. Otherwise it takes the person's last
' stamp up to DajDen1 as a reference and may move DajDen1 to a configured time. It then either
' rewrites an existing Type 3 or 5 record for DajDen3's day or appends a new one. Hours come from
' CalcHours13 and go into a column chosen by the record's type, and posledna_zmena runs after each
' save.
Partial Module Modulepruzpracmesiacbezzmeny

    ''' <summary>
    ''' DajDen1 is ByRef and may be moved to a configured start time below, so the caller sees the
    ''' new value. Field 0 of PeciRS is the person index used in every query, and its field 4
    ''' selects which nastrs column holds that time.
    ''' </summary>
    Private Sub PridajPecPred(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)
        Dim RS3, RS2, RS1 As DAO.Recordset
        Dim test As Decimal

        ' Only ordinary stamps (Type below 3) on days strictly before DajDen1 count; when none
        ' exist, PrvyDenPred handles the case instead and nothing more is done here.
        RS1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) < DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Date", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If RS1.RecordCount < 1 Then
            PrvyDenPred(PeciRS, nastrs, DajDen1, DajDen2, DajDen3)
            RS1.Close()
            Exit Sub
        End If
        RS1.Close()
        ' An error while reading the reference stamp sends control to RS10, which falls back to
        ' the person's latest stamp of any type.
        On Error GoTo RS10
        RS1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        RS1.MoveLast()
        ' The last stamp by Time2 is the reference; if its first time field equals DajDen2, that
        ' stamp is the one being closed, so the stamp before it is used.
        If RS1.Fields(1).Value = DajDen2 Then
            RS1.MovePrevious()
        End If
        ' For a type 11 reference on DajDen2's day, the start is read from nastrs column 17 plus
        ' PeciRS field 4 on that date; for example, field 4 = 2 reads column 19. If DajDen2 is not
        ' later than that time, the span would be empty, so nothing is saved.
        If DateValue(RS1.Fields(1).Value) = DateValue(DajDen2) Then
            If RS1.Fields(5).Value = 11 Then
                If DajDen2 > CDate(FormatDateTime(RS1.Fields(1).Value, vbLongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then
                    DajDen1 = FormatDateTime(RS1.Fields(1).Value, vbLongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value
                Else
                    GoTo konec
                End If
            End If
        End If
        'doplnkove obdobie
        On Error GoTo prehod
        RS3 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND (Type = 3 OR Type = 5) ORDER BY Time2")
        ' The last Type 3 or 5 record whose Time2 falls on DajDen3's day is the candidate to
        ' update.
        RS3.FindLast("DateValue(Time2) = DateValue('" & DateValue(DajDen3) & "')")
        If Not RS3.NoMatch Then
            ' With a type 11 reference, the record is kept only when both times match exactly; any
            ' difference creates a new record rather than changing the old one.
            If RS1.Fields(5).Value = 11 Then
                'kratkodoba
                If RS3.Fields(1).Value = DajDen1 And RS3.Fields(2).Value = DajDen2 Then
                    ' The record already holds these times: it is saved as it is.
                    RS3.Edit()
                    GoTo uloz
                ElseIf RS3.Fields(1).Value <> DajDen1 Or RS3.Fields(2).Value <> DajDen2 Then
                    GoTo prehod
                End If
            End If
            RS3.Edit()
            RS3.Fields(2).Value = DajDen2
            ' The hours column is the record type plus 7: type 4 goes to field 11, and type 14
            ' goes to field 21.
            test = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
            If test > 0 Then
                RS3.Fields(3).Value = 3
                Select Case RS3.Fields(4).Value
                    Case 4
                        RS3.Fields(11).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
                    Case 5
                        RS3.Fields(12).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
                    Case 8
                        RS3.Fields(15).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
                    Case 9
                        RS3.Fields(16).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
                    Case 10
                        RS3.Fields(17).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
                    Case 14
                        RS3.Fields(21).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
                    Case 11
                        ' For type 11, VP31 receives the old hours minus the new ones; for
                        ' example, 8 before and 6 after leaves 2.
                        znizit = RS3.Fields(18).Value
                        RS3.Fields(18).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
                        znizit = znizit - RS3.Fields(18).Value
                        VP31 = znizit
                End Select
            Else
                ' With no positive hours, the type's column is cleared, and type 11 also clears
                ' field 22.
                Select Case RS3.Fields(4).Value
                    Case 4
                        RS3.Fields(11).Value = 0
                    Case 5
                        RS3.Fields(12).Value = 0
                    Case 8
                        RS3.Fields(15).Value = 0
                    Case 9
                        RS3.Fields(16).Value = 0
                    Case 10
                        RS3.Fields(17).Value = 0
                    Case 14
                        RS3.Fields(21).Value = 0
                    Case 11
                        RS3.Fields(18).Value = 0
                        RS3.Fields(22).Value = 0
                End Select
            End If
        End If
        GoTo uloz

RS10:
        RS1.Close()
        ' The fallback reference is the person's last stamp of any type, used by GetDochType
        ' below.
        RS1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        RS1.MoveLast()
prehod:
        'nove obdobie
        If RS3 IsNot Nothing Then RS3.Close()
        ' The new record is appended through a fresh recordset over the whole table, after any
        ' earlier RS3 is closed.
        RS3 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        RS3.AddNew()
        RS3.Fields(0).Value = PeciRS.Fields(0).Value
        RS3.Fields(1).Value = DajDen1
        RS3.Fields(2).Value = DajDen2
        RS3.Fields(3).Value = 3
        RS3.Fields(4).Value = GetDochType(RS1, nastrs, DajDen1)
        ' Type 14 is stored as 6, so its hours go to field 13 in the Select below.
        If RS3.Fields(4).Value = 14 Then RS3.Fields(4).Value = 6
        RS3.Fields(5).Value = PeciRS.Fields(5).Value
        RS3.Fields(6).Value = DajDen1
        ' Field 7 is copied from the person's first Persons row ordered by OIndex.
        RS2 = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        RS3.Fields(7).Value = RS2.Fields(12).Value
        RS2.Close()
        ' All counters start at zero except field 24, which is set to 1.
        RS3.Fields(8).Value = 0
        RS3.Fields(9).Value = 0
        RS3.Fields(10).Value = 0
        RS3.Fields(11).Value = 0
        RS3.Fields(12).Value = 0
        RS3.Fields(13).Value = 0
        RS3.Fields(14).Value = 0
        RS3.Fields(15).Value = 0
        RS3.Fields(16).Value = 0
        RS3.Fields(17).Value = 0
        RS3.Fields(18).Value = 0
        RS3.Fields(19).Value = 0
        RS3.Fields(20).Value = 0
        RS3.Fields(21).Value = 0
        RS3.Fields(22).Value = 0
        RS3.Fields(23).Value = 0
        RS3.Fields(24).Value = 1
        RS3.Fields(25).Value = 0
        RS3.Fields(26).Value = 0
        RS3.Fields(27).Value = 0
        RS3.Fields(28).Value = 0
        RS3.Fields(29).Value = 0
        RS3.Fields(30).Value = 0
        RS3.Fields(31).Value = 0
        RS3.Fields(32).Value = 0
        RS3.Fields(33).Value = 0
        RS3.Fields(34).Value = 0
        Select Case RS3.Fields(4).Value
            Case 4
                RS3.Fields(11).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
            Case 5
                RS3.Fields(12).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
            Case 6
                RS3.Fields(13).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
            Case 8
                RS3.Fields(15).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
            Case 9
                RS3.Fields(16).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
            Case 10
                RS3.Fields(17).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
            Case 14
                RS3.Fields(21).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
            Case 11
                RS3.Fields(18).Value = CalcHours13(RS3.Fields(1).Value, RS3.Fields(2).Value, DajDen1, DajDen3, RS3.Fields(4).Value, nastrs)
                ' Unlike the update path, a new type 11 record puts its full hours into VP31.
                VP31 = RS3.Fields(18).Value
        End Select

        RS3.Fields(35).Value = 0
        ' Field 36 is filled with 20 spaces rather than left empty.
        RS3.Fields(36).Value = "                    "
uloz:
        ' Both the update and the new-record paths end here: Update commits the pending Edit or
        ' AddNew, then posledna_zmena is called, and the recordset is requeried and closed.
        RS3.Update()
        posledna_zmena()
        RS3.Requery()
        RS3.Close()

konec:
        ' Every path that reaches this label closes RS1, including the early stop when DajDen2 is
        ' not past the configured time.
        RS1.Close()
    End Sub
End Module
