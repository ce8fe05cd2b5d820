' Writes one type-3 interval record into Peciatky for one person, spanning DajDen1 to DajDen2
' before a day's stamps. Earlier stamps read into TabR decide whether a time from the settings
' recordset replaces DajDen1, or whether nothing is written at all. The Type 3 or 5 record found
' for DajDen3's day is then kept, edited, or passed over for a newly added row. Hours come from
' CalcHours13 and go into a column chosen by the category in field 4, and category 11 also leaves
' a value in VP31. Each save runs Update, posledna_zmena and Requery.
Imports DAO
Imports Dochádzkomer.modTlac
Imports Dochádzkomer.Modulespol
Imports Dochádzkomer.globalConstants
Imports System.Reflection

Partial Module moddennypraccas

''' <summary>
''' DajDen1 is ByRef, so a start time replaced below is seen by the caller; PeciRS field 0 is the
''' person index in every query.
''' </summary>
Sub PridajPecPred(ByRef PeciRS As Recordset, ByRef nastrs As Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)

        Dim TabR As Recordset
        Dim SetR As Recordset
        Dim PersR As Recordset

        ' Only tests whether the person has any stamp below Type 3 on a day before DajDen1's day;
        ' the rows are not read.
        TabR = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) < DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Date", RecordsetTypeEnum.dbOpenSnapshot)

        ' With no earlier stamp, PrvyDenPred does the work and nothing is written here.
        If TabR.RecordCount < 1 Then
            PrvyDenPred(PeciRS, nastrs, DajDen1, DajDen2, DajDen3)
            TabR.Close()
            Exit Sub
        End If

        TabR.Close()

        ' Errors while positioning TabR go to zial1, which reloads it and adds a new record.
        On Error GoTo zial1

        ' The bound now includes DajDen1's own day, and Time2 order makes MoveLast land on the
        ' latest such stamp.
        TabR = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & "AND Type < 3 ORDER BY Time2", RecordsetTypeEnum.dbOpenSnapshot)

        TabR.MoveLast()

        ' A last stamp equal to DajDen2 is skipped for the one before it; if none exists, the
        ' field read below raises and control goes to zial1.
        If TabR.Fields(1).Value = DajDen2 Then TabR.MovePrevious()

        If DateValue(CStr(TabR.Fields(1).Value)) = DateValue(CStr(DajDen2)) Then

            If TabR.Fields(5).Value = 11 Then
                ' The cutoff joins the stamp's date with the time in settings column 17 plus
                ' PeciRS field 4, e.g. field 4 = 2 reads column 19.
                If DajDen2 > CDate(FormatDateTime(TabR.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then
                    DajDen1 = FormatDateTime(TabR.Fields(1).Value, DateFormat.LongDate) & " " & nastrs.Fields(17 + PeciRS.Fields(4).Value).Value
                Else
                    ' If DajDen2 is not past that cutoff, only TabR is closed and no record is
                    ' written.
                    GoTo zial4
                End If
            End If

        End If

        ' From here any error falls to adding a new record instead of editing.
        On Error GoTo zial2

        SetR = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND (Type = 3 OR Type = 5) ORDER BY Time2")

        ' Takes the latest Type 3 or 5 record whose Time2 is on DajDen3's day.
        SetR.FindLast("DateValue(Time2) = DateValue('" & DateValue(DajDen3) & "')")

        If Not SetR.NoMatch Then

            If TabR.Fields(5).Value = 11 Then

                ' A record with exactly this start and end is saved as it is.
                If SetR.Fields(1).Value = DajDen1 And SetR.Fields(2).Value = DajDen2 Then SetR.Edit() : GoTo zial3

                ' When TabR field 5 is 11, any other found record is left untouched and a new one
                ' is added.
                If SetR.Fields(1).Value <> DajDen1 Or SetR.Fields(2).Value <> DajDen2 Then GoTo zial2

            End If

            With SetR

                .Edit()
                ' Only the end changes; the start in field 1 is kept.
                SetR.Fields(2).Value = DajDen2

                If CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs) > 0 Then

                    .Fields(3).Value = 3

                    ' Each category owns one hours column: 4 to 11, 5 to 12, 8 to 15, 9 to 16, 10
                    ' to 17, 14 to 21, 11 to 18; other categories only get field 3 set.
                    Select Case .Fields(4).Value

                        Case 4
                            .Fields(11).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 5
                            .Fields(12).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 8
                            .Fields(15).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 9
                            .Fields(16).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 10
                            .Fields(17).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 14
                            .Fields(21).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 11
                            ' For category 11, VP31 gets the drop in hours, e.g. old 8 and new 6
                            ' give 2.
                            znizit = .Fields(18).Value
                            .Fields(18).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                            znizit = znizit - .Fields(18).Value

                            VP31 = znizit
                    End Select

                Else

                    ' With no positive hours the category column is zeroed, category 11 also
                    ' zeroes field 22, and field 3 keeps its old value.
                    Select Case SetR.Fields(4).Value

                        Case 4
                            SetR.Fields(11).Value = 0
                        Case 5
                            SetR.Fields(12).Value = 0
                        Case 8
                            SetR.Fields(15).Value = 0
                        Case 9
                            SetR.Fields(16).Value = 0
                        Case 10
                            SetR.Fields(17).Value = 0
                        Case 14
                            SetR.Fields(21).Value = 0
                        Case 11
                            SetR.Fields(18).Value = 0
                            SetR.Fields(22).Value = 0

                    End Select

                End If

            End With

        End If

        GoTo zial3

zial1:

        TabR.Close()

        ' Reloads every stamp of the person with no type or date filter, so TabR has a current row
        ' for GetDochType.
        TabR = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY Time2", RecordsetTypeEnum.dbOpenSnapshot)

        TabR.MoveLast()

zial2:

        ' SetR is still Nothing when the jump comes from zial1.
        If SetR IsNot Nothing Then SetR.Close()

        SetR = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")

        SetR.AddNew()

        SetR.Fields(0).Value = PeciRS.Fields(0).Value
        SetR.Fields(1).Value = DajDen1
        SetR.Fields(2).Value = DajDen2
        SetR.Fields(3).Value = 3
        ' The category comes from the current TabR row, the settings and DajDen1; category 14 is
        ' stored as 6.
        SetR.Fields(4).Value = GetDochType(TabR, nastrs, DajDen1)

        If SetR.Fields(4).Value = 14 Then SetR.Fields(4).Value = 6

        SetR.Fields(5).Value = PeciRS.Fields(5).Value
        SetR.Fields(6).Value = DajDen1

        PersR = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")

        ' Field 7 is copied from the person's first Persons row in OIndex order.
        SetR.Fields(7).Value = PersR.Fields(12).Value

        PersR.Close()

        ' Every counter starts at zero except field 24, which is set to 1.
        SetR.Fields(8).Value = 0
        SetR.Fields(9).Value = 0
        SetR.Fields(10).Value = 0
        SetR.Fields(11).Value = 0
        SetR.Fields(12).Value = 0
        SetR.Fields(13).Value = 0
        SetR.Fields(14).Value = 0
        SetR.Fields(15).Value = 0
        SetR.Fields(16).Value = 0
        SetR.Fields(17).Value = 0
        SetR.Fields(18).Value = 0
        SetR.Fields(19).Value = 0
        SetR.Fields(20).Value = 0
        SetR.Fields(21).Value = 0
        SetR.Fields(22).Value = 0
        SetR.Fields(23).Value = 0
        SetR.Fields(24).Value = 1
        SetR.Fields(25).Value = 0
        SetR.Fields(26).Value = 0
        SetR.Fields(27).Value = 0
        SetR.Fields(28).Value = 0
        SetR.Fields(29).Value = 0
        SetR.Fields(30).Value = 0
        SetR.Fields(31).Value = 0
        SetR.Fields(32).Value = 0
        SetR.Fields(33).Value = 0
        SetR.Fields(34).Value = 0

        ' Same mapping as the edit path plus category 6 to column 13; here VP31 takes the full
        ' category 11 hours, not a difference.
        Select Case SetR.Fields(4).Value

            Case 4
                SetR.Fields(11).Value = CalcHours13(SetR.Fields(1).Value, SetR.Fields(2).Value, DajDen1, DajDen3, SetR.Fields(4).Value, nastrs)
            Case 5
                SetR.Fields(12).Value = CalcHours13(SetR.Fields(1).Value, SetR.Fields(2).Value, DajDen1, DajDen3, SetR.Fields(4).Value, nastrs)
            Case 6
                SetR.Fields(13).Value = CalcHours13(SetR.Fields(1).Value, SetR.Fields(2).Value, DajDen1, DajDen3, SetR.Fields(4).Value, nastrs)
            Case 8
                SetR.Fields(15).Value = CalcHours13(SetR.Fields(1).Value, SetR.Fields(2).Value, DajDen1, DajDen3, SetR.Fields(4).Value, nastrs)
            Case 9
                SetR.Fields(16).Value = CalcHours13(SetR.Fields(1).Value, SetR.Fields(2).Value, DajDen1, DajDen3, SetR.Fields(4).Value, nastrs)
            Case 10
                SetR.Fields(17).Value = CalcHours13(SetR.Fields(1).Value, SetR.Fields(2).Value, DajDen1, DajDen3, SetR.Fields(4).Value, nastrs)
            Case 14
                SetR.Fields(21).Value = CalcHours13(SetR.Fields(1).Value, SetR.Fields(2).Value, DajDen1, DajDen3, SetR.Fields(4).Value, nastrs)
            Case 11
                SetR.Fields(18).Value = CalcHours13(SetR.Fields(1).Value, SetR.Fields(2).Value, DajDen1, DajDen3, SetR.Fields(4).Value, nastrs)
                VP31 = SetR.Fields(18).Value

        End Select

        SetR.Fields(35).Value = 0
        ' Field 36 gets 20 spaces rather than an empty value.
        SetR.Fields(36).Value = "                    "

' The edit, unchanged and new-record paths all save here; the unchanged path calls Update after
' Edit with no field changed.
zial3:

        SetR.Update()

        posledna_zmena()

        SetR.Requery()

        SetR.Close()

zial4:

        ' Every path past the first check closes TabR here, including the no-write exit to zial4.
        TabR.Close()

    End Sub

End Module
