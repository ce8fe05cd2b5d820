' Records a time span for one person in the Peciatky table. It either updates the last type 3 or 5
' record on DajDen3's day or appends a new one. The single procedure first looks for earlier
' stamps with Type below 3, then may move the start time on a type 11 day, then searches for an
' existing record to edit, and otherwise falls back to appending a fresh record. Two On Error
' targets send failures into the reopen-and-append path. Every writing path ends at nepr, where
' the row is saved, posledna_zmena is called and the recordsets are closed.
Imports vb = Microsoft.VisualBasic
Imports System.Drawing.Color

Partial Module Modulepruzpractyzden

    ''' <summary>
    ''' DajDen1 is ByRef and may be moved to a configured time on a type 11 day, so the caller sees
    ''' the adjusted start. DajDen2 is the end time, and DajDen3 picks the day whose record is
    ''' searched. PeciRS supplies the person index in field 0, the settings offset in field 4 and
    ''' the value copied into field 5 of a new row.
    ''' </summary>
    Private Sub PridajPecPred(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef DajDen1 As Date, ByRef DajDen2 As Date, ByRef DajDen3 As Date)

        Dim PecSS As DAO.Recordset
        Dim RS As DAO.Recordset
        Dim aRS As DAO.Recordset

        ' If there is no stamp with Type below 3 before DajDen1's day, the work is handed to
        ' PrvyDenPred and nothing else here runs.
        PecSS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & _
                                     " AND DateValue(Date) < DateValue('" & DajDen1 & "')" & _
                                     "AND Type < 3 ORDER BY Date", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If PecSS.RecordCount < 1 Then
            PecSS.Close()
            PrvyDenPred(PeciRS, nastrs, DajDen1, DajDen2, DajDen3)
            Exit Sub
        End If
        ' Until the second handler is set, any runtime error jumps to the PrvyDenPred label, which
        ' reopens the person's stamps and then appends a new record.
        On Error GoTo PrvyDenPred

        PecSS.Close()
        ' Reopened to include DajDen1's own day and sorted by Time2, so MoveLast lands on the
        ' latest qualifying stamp.
        PecSS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & _
                                     " AND DateValue(Date) <= DateValue('" & DajDen1 & "')" & _
                                     "AND Type < 3 ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        PecSS.MoveLast()
        ' If the latest stamp starts exactly at DajDen2, the one before it is examined instead.
        If PecSS.Fields(1).Value = DajDen2 And Not PecSS.BOF Then PecSS.MovePrevious()
        ' The start is adjusted only when that stamp falls on DajDen2's date and has field 5 equal
        ' to 11.
        If vb.DateValue(PecSS.Fields(1).Value) = vb.DateValue(DajDen2) Then

            If PecSS.Fields(5).Value = 11 Then      ' Nemocnicky pracovny den tlalitko
                ' The settings column is 17 plus PeciRS field 4, so a value of 2 reads nastrs
                ' field 19, and that time is joined to the stamp's date. Example: with a setting
                ' of 14:00 and DajDen2 at 15:30 on the same day, DajDen1 becomes 14:00 on that
                ' day. With DajDen2 at 13:00, control jumps to PravyDen and nothing is written.
                If DajDen2 > CDate(FormatDateTime(PecSS.Fields(1).Value, DateFormat.LongDate) & " " & _
                   nastrs.Fields(17 + PeciRS.Fields(4).Value).Value) Then
                    DajDen1 = CDate(FormatDateTime(PecSS.Fields(1).Value, DateFormat.LongDate) & " " & _
                                    nastrs.Fields(17 + PeciRS.Fields(4).Value).Value)
                Else
                    GoTo PravyDen
                End If
            End If
        End If

        ' From here on, errors jump straight to PrvyDenSuc and append a new record.
        On Error GoTo PrvyDenSuc

        RS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & _
                                  " AND (Type = 3 OR Type = 5) ORDER BY Time2")
        ' The last type 3 or 5 record whose Time2 falls on DajDen3's date is the candidate for
        ' editing.
        RS.FindLast("DateValue(Time2) = DateValue('" & vb.DateValue(DajDen3) & "')")
        If RS.NoMatch Then
            GoTo nepr
        End If

        If PecSS.Fields(5).Value = 11 Then
            ' A record with the same start and end is saved as it is.
            If RS.Fields(1).Value = DajDen1 And RS.Fields(2).Value = DajDen2 Then RS.Edit() : GoTo nepr
            ' Any difference in start or end leaves the found record untouched and appends a new
            ' one, so a type 11 stamp never reaches the in-place edit below.
            If RS.Fields(1).Value <> DajDen1 Or RS.Fields(2).Value <> DajDen2 Then GoTo PrvyDenSuc

        End If

        ' Only the end time is moved to DajDen2; the record keeps its own start in field 1.
        RS.Edit()
        RS.Fields(2).Value = DajDen2
        With RS
            ' CalcHours13 receives the record's start and end plus DajDen1, DajDen3 and the record
            ' type. A positive result sets field 3 to 3 and stores the hours in the column that
            ' matches the type; the same call is repeated to produce the stored value.
            Select Case CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)

                Case Is > 0
                    .Fields(3).Value = 3
                    Select Case .Fields(4).Value
                        Case 4  ' Pracovna cesta
                            .Fields(11).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 5  ' Studijne volno
                            .Fields(12).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 8  ' Hon. krvodarstvo
                            .Fields(15).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 9  ' Hon. krvodarstvo
                            .Fields(16).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 10  ' Celodenna
                            .Fields(17).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                        Case 14  ' CAS
                            .Fields(21).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)

                        Case 11  ' Nemocnicky pracovny den
                            ' znizit keeps the old hours, so VP31 ends up as old minus new; for
                            ' example, 8 before and 6 after gives VP31 = 2.
                            znizit = .Fields(18).Value
                            .Fields(18).Value = CalcHours13(.Fields(1).Value, .Fields(2).Value, DajDen1, DajDen3, .Fields(4).Value, nastrs)
                            znizit = znizit - .Fields(18).Value
                            VP31 = znizit

                    End Select
                ' A zero or negative result clears the type's hour column and leaves field 3
                ' unchanged; type 11 also clears field 22.
                Case Else
                    Select Case .Fields(4).Value
                        Case 4  ' Pracovna cesta
                            .Fields(11).Value = 0
                        Case 5  ' Studijne volno
                            .Fields(12).Value = 0
                        Case 8  ' Hon. krvodarstvo
                            .Fields(15).Value = 0
                        Case 9  ' Hon. krvodarstvo
                            .Fields(16).Value = 0
                        Case 10  ' Celodenna
                            .Fields(17).Value = 0
                        Case 14  ' CAS
                            .Fields(21).Value = 0
                        Case 11  ' Nemocnicky pracovny den
                            .Fields(18).Value = 0
                            .Fields(22).Value = 0
                    End Select
            End Select
        End With

        GoTo nepr

' Error target of the first stage: the stamp recordset is reopened with all of the person's
' stamps, unfiltered by type or date, and placed on the latest by Time2, so the PecSS passed to
' GetDochType below sits on that row.
PrvyDenPred:
        PecSS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & _
                                         " ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        PecSS.MoveLast()
PrvyDenSuc:
        If RS IsNot Nothing Then RS.Close()
        ' The whole table is opened only to append to it; any RS left over from the search is
        ' closed first.
        RS = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        RS.AddNew()
        RS.Fields(0).Value = PeciRS.Fields(0).Value
        RS.Fields(1).Value = DajDen1
        RS.Fields(2).Value = DajDen2
        RS.Fields(3).Value = 3
        ' The type comes from GetDochType using the stamp recordset's current row. A result of 14
        ' is stored as 6, so on this path the Case 14 branch below is not reached and those hours
        ' go to field 13.
        RS.Fields(4).Value = GetDochType(PecSS, nastrs, DajDen1)
        If RS.Fields(4).Value = 14 Then RS.Fields(4).Value = 6
        RS.Fields(5).Value = PeciRS.Fields(5).Value
        RS.Fields(6).Value = DajDen1
        ' Field 7 is copied from field 12 of the person's first Persons row by OIndex.
        aRS = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & _
                                   " ORDER BY OIndex")
        RS.Fields(7).Value = aRS.Fields(12).Value
        aRS.Close()
        ' A new row starts every counter at zero except field 24, which starts at 1.
        RS.Fields(8).Value = 0          ' Naviazancia praca
        RS.Fields(9).Value = 0          ' Help Prescas
        RS.Fields(10).Value = 0         ' Obed
        RS.Fields(11).Value = 0         ' Pracovna cesta
        RS.Fields(12).Value = 0         ' Studijne volno
        RS.Fields(13).Value = 0         ' Nemocenske
        RS.Fields(14).Value = 0         ' Nahradne volno
        RS.Fields(15).Value = 0         ' Help Hondar krvodarca
        RS.Fields(16).Value = 0         ' Help Ocrkovnnik
        RS.Fields(17).Value = 0         ' Help Priemyselny zavod
        RS.Fields(18).Value = 0         ' Celodenna
        RS.Fields(19).Value = 0         ' Help Svadba
        RS.Fields(20).Value = 0         ' Help Pohreb
        RS.Fields(21).Value = 0         ' CAS
        RS.Fields(22).Value = 0         ' Nemocnicky pracovny den
        RS.Fields(23).Value = 0         ' Help Sviatky
        RS.Fields(24).Value = 1         ' Sviatky
        RS.Fields(25).Value = 0         ' VO
        RS.Fields(26).Value = 0         ' Pocat. dni dokupu
        RS.Fields(27).Value = 0         ' Pracoval dni tento mesiac
        RS.Fields(28).Value = 0         ' Pracoval dni minuly mesiac
        RS.Fields(29).Value = 0         ' Just flag
        RS.Fields(30).Value = 0         ' Hodiny nemoci
        RS.Fields(31).Value = 0         ' Hodiny OCR
        RS.Fields(32).Value = 0         ' Hodiny PZ
        RS.Fields(33).Value = 0         ' Hodiny zvysku
        RS.Fields(34).Value = 0         ' Hodiny zvysku 2
        Select Case RS.Fields(4).Value
            Case 4 ' Pracovna cesta
                RS.Fields(11).Value = CalcHours13(RS.Fields(1).Value, RS.Fields(2).Value, DajDen1, DajDen3, RS.Fields(4).Value, nastrs)
            Case 5 ' Studijne volno
                RS.Fields(12).Value = CalcHours13(RS.Fields(1).Value, RS.Fields(2).Value, DajDen1, DajDen3, RS.Fields(4).Value, nastrs)
            Case 6 ' Nemocenske
                RS.Fields(13).Value = CalcHours13(RS.Fields(1).Value, RS.Fields(2).Value, DajDen1, DajDen3, RS.Fields(4).Value, nastrs)
            Case 8 ' Hon. krvodarstvo
                RS.Fields(15).Value = CalcHours13(RS.Fields(1).Value, RS.Fields(2).Value, DajDen1, DajDen3, RS.Fields(4).Value, nastrs)
            Case 9 ' Hon. krvodarstvo
                RS.Fields(16).Value = CalcHours13(RS.Fields(1).Value, RS.Fields(2).Value, DajDen1, DajDen3, RS.Fields(4).Value, nastrs)
            Case 10 ' Celodenna
                RS.Fields(17).Value = CalcHours13(RS.Fields(1).Value, RS.Fields(2).Value, DajDen1, DajDen3, RS.Fields(4).Value, nastrs)
            Case 14  ' CAS
                RS.Fields(21).Value = CalcHours13(RS.Fields(1).Value, RS.Fields(2).Value, DajDen1, DajDen3, RS.Fields(4).Value, nastrs)
            Case 11  ' Nemocnicky pracovny den
                RS.Fields(18).Value = CalcHours13(RS.Fields(1).Value, RS.Fields(2).Value, DajDen1, DajDen3, RS.Fields(4).Value, nastrs)
                ' Here VP31 gets the full new hours, whereas the edit path stores only the
                ' reduction.
                VP31 = RS.Fields(18).Value

        End Select
        RS.Fields(35).Value = 0
        RS.Fields(36).Value = "                    "

' Common exit: saves the pending edit or new row, calls posledna_zmena, then requeries and closes
' RS.
nepr:
        RS.Update()
        posledna_zmena()
        RS.Requery()
        RS.Close()
' The type 11 early exit lands here and closes only the stamp recordset, without saving anything.
PravyDen:
        PecSS.Close()

    End Sub


End Module
