' Maintains one person's rows in the Peciatky table for a single day. Helpers delete selected
' entries, total the hours stored in type-specific columns, and rewrite the day's first low-type
' entry from a settings recordset. Every query narrows rows to one PIndex and the calendar day of
' PecDat, with HodinyvRSmene = 0. A row's hours column is chosen by its type in field 4, at index
' type + 7 (4→11, 11→18, 14→21), and the summing, trimming and editing routines all rely on that
' mapping. Errors jump to a label at the end of each routine, so a failed step skips the remaining
' work.
Option Strict Off
Option Explicit On
Partial Module Modulepruzpracmesiacbezzmeny
    Private priznak As Boolean
    ''' <summary>
    ''' Deletes at most one type 4 row of the day, the earliest by Date. With pom False, that row
    ''' must also have a non-midnight time1 and a Date whose time part is midnight.
    ''' </summary>
    Private Sub DelToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)
        On Error GoTo err_gui
        Dim pDelPeciRS As DAO.Recordset
        If pom = True Then
            pDelPeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND Type = 4 ORDER BY Date")
        Else
            pDelPeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 and type=4 AND timevalue(time1)<>'0:00:00' and timevalue(date)='0:00:00' ORDER BY Date")
        End If
        If pDelPeciRS.EOF = False Then pDelPeciRS.Delete()
        pDelPeciRS.Close()
err_gui:
    End Sub
    Private Sub DelToltPec1(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)
        On Error GoTo err_gui
        Dim pDelPeciRS As DAO.Recordset
        ' Selects the day's rows with smena above 4 whose time1 is midnight and whose Date carries
        ' a time of day. The loop then removes all of them.
        pDelPeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>4 and timevalue(time1)='0:00:00' and timevalue(date)<>'0:00:00'  ORDER BY Date")
        Do While pDelPeciRS.EOF = False
            ' A deleted DAO row stays current until the cursor moves off it, so each Delete is
            ' followed by MoveNext.
            pDelPeciRS.Delete()
            pDelPeciRS.MoveNext()
        Loop
        pDelPeciRS.Close()
err_gui:
    End Sub
    ''' <summary>
    ''' Returns the total hours of the day's rows with smena 4 or more, read from the column
    ''' belonging to each row's type. Type 11 rows and unlisted types add nothing. For example, a
    ''' type 5 row with 2 in field 12 plus a type 9 row with 1.5 in field 16 give 3.5.
    ''' </summary>
    Private Function Spocitaj2(ByRef PecDat As Date, ByRef ToltPIndex As Short) As Single
        On Error GoTo err_gui
        Dim pDelPeciRS As DAO.Recordset
        Spocitaj2 = 0
        pDelPeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")

        Do While pDelPeciRS.EOF = False
            Select Case pDelPeciRS.Fields(4).Value
                Case 4
                    Spocitaj2 = Spocitaj2 + pDelPeciRS.Fields(11).Value
                Case 5
                    Spocitaj2 = Spocitaj2 + pDelPeciRS.Fields(12).Value
                Case 8
                    Spocitaj2 = Spocitaj2 + pDelPeciRS.Fields(15).Value
                Case 9
                    Spocitaj2 = Spocitaj2 + pDelPeciRS.Fields(16).Value
                Case 10
                    Spocitaj2 = Spocitaj2 + pDelPeciRS.Fields(17).Value
                Case 14
                    Spocitaj2 = Spocitaj2 + pDelPeciRS.Fields(21).Value
            End Select
            pDelPeciRS.MoveNext()
        Loop
        ' Steps back from EOF onto the last row. The sum is already final, so this only
        ' repositions the cursor before Close.
        If pDelPeciRS.BOF = False Then pDelPeciRS.MovePrevious()
err_gui:
        pDelPeciRS.Close()
    End Function
    ''' <summary>
    ''' Uses the same selection as Spocitaj2 but totals only field 18 of type 11 rows, the type
    ''' Spocitaj2 leaves out.
    ''' </summary>
    Private Function Spocitaj3(ByRef PecDat As Date, ByRef ToltPIndex As Short) As Single
        On Error GoTo err_gui
        Dim pDelPeciRS As DAO.Recordset
        Spocitaj3 = 0
        pDelPeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")

        Do While pDelPeciRS.EOF = False
            If pDelPeciRS.Fields(4).Value = 11 Then
                Spocitaj3 = Spocitaj3 + pDelPeciRS.Fields(18).Value
            End If
            pDelPeciRS.MoveNext()
        Loop
        If pDelPeciRS.BOF = False Then pDelPeciRS.MovePrevious()
err_gui:
        pDelPeciRS.Close()
    End Function
    Private Sub DelToltPec2(ByRef PecDat As Date, ByVal ToltPIndex As Short, ByRef pom As Boolean)
        On Error GoTo err_gui
        Dim pDelPeciRS As DAO.Recordset
        ' Deletes every row of the day with smena 4 or more whose time2 is midnight.
        pDelPeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4 and timevalue(time2)='0:00:00'  ORDER BY Date")
        Do While pDelPeciRS.EOF = False
            pDelPeciRS.Delete()
            pDelPeciRS.MoveNext()
        Loop
        pDelPeciRS.Close()
err_gui:
    End Sub
    ''' <summary>
    ''' Deletes the day's rows with smena 4 or more whose span, padded by the interval, reaches past
    ''' Datum. It scans from the latest row starting before Datum.
    ''' </summary>
    Private Sub DelToltPec3(ByRef PecDat As Date, ByVal ToltPIndex As Short, ByRef pom As Boolean, ByVal Datum As Date, ByVal interval1 As String)
        Dim interval2 As Single
        Dim max_datum As Date
        ' znizit is reset here, then accumulates field 18 of each type 11 row examined below,
        ' whether or not that row is deleted.
        znizit = 0
        ' interval1, in minutes, becomes interval2 in hours: "1"→1/60, "15"→0.25, "30"→0.5. Any
        ' other text leaves it at 0, which adds no margin.
        If interval1 = CStr(1) Then
            interval2 = 1 / 60
        End If
        If interval1 = CStr(15) Then
            interval2 = 1 / 4
        End If
        If interval1 = CStr(30) Then
            interval2 = 1 / 2
        End If
        On Error GoTo err_gui
        Dim pDelPeciRS As DAO.Recordset
        pDelPeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")
        If pDelPeciRS.EOF = False Then pDelPeciRS.MoveLast()
        'datum je dátum konca zmeny a cyklus dá na začiatok prvý dátum nižší ako koniec zmeny.
        Do While (pDelPeciRS.EOF = False) And (pDelPeciRS.BOF = False)
            If pDelPeciRS.Fields(1).Value < Datum Then Exit Do Else pDelPeciRS.MovePrevious()
        Loop
        ' If no row starts before Datum, the backward walk falls off the front, so scanning
        ' restarts from the first row.
        If (pDelPeciRS.BOF = True) And (pDelPeciRS.EOF = False) Then pDelPeciRS.MoveFirst()
        Do While pDelPeciRS.EOF = False
            If pDelPeciRS.Fields(4).Value = 11 Then
                znizit = znizit + pDelPeciRS.Fields(18).Value
            End If
            ' Span end is the start in field 1 plus the type's hours column plus the margin,
            ' converted to minutes. For example, a start of 8:00, type 4 with 2 in field 11 and
            ' interval "30" give 60*(2+0.5)=150 minutes, so 10:30. With Datum at 10:00, the row is
            ' deleted.
            max_datum = DateAdd(DateInterval.Minute, 60 * (pDelPeciRS.Fields(pDelPeciRS.Fields(4).Value + 7).Value + interval2), pDelPeciRS.Fields(1).Value)
            If Datum < max_datum Then
                pDelPeciRS.Delete()
            End If
            pDelPeciRS.MoveNext()
        Loop
        pDelPeciRS.Close()
err_gui:
    End Sub
    ''' <summary>
    ''' Rewrites the day's first row of Type below 3. Its type comes from GetDochType, field 5 is
    ''' copied from PeciRS, and its hours are taken from field 2 of nastrs. A day with no such row
    ''' is left unchanged.
    ''' </summary>
    Private Sub EditToltPec(ByVal PecDat As Date, ByVal ToltPIndex As Short, ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        On Error GoTo err_gui
        Dim pEditPeciRS As DAO.Recordset
        pEditPeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND Type < 3 ORDER BY Date")
        If pEditPeciRS.EOF = True Then pEditPeciRS.Close() : Exit Sub
        pEditPeciRS.Edit()
        pEditPeciRS.Fields(4).Value = GetDochType(PeciRS, nastrs, PeciRS.Fields(6).Value)
        pEditPeciRS.Fields(5).Value = PeciRS.Fields(5).Value
        ' All hours columns are cleared first, so afterwards at most the one matching the new type
        ' holds a value. A type outside the listed cases leaves them all at 0.
        pEditPeciRS.Fields(11).Value = 0
        pEditPeciRS.Fields(12).Value = 0
        pEditPeciRS.Fields(15).Value = 0
        pEditPeciRS.Fields(16).Value = 0
        pEditPeciRS.Fields(17).Value = 0
        pEditPeciRS.Fields(21).Value = 0
        pEditPeciRS.Fields(18).Value = 0
        pEditPeciRS.Fields(22).Value = 0
        Select Case pEditPeciRS.Fields(4).Value
            Case 4
                pEditPeciRS.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                pEditPeciRS.Fields(12).Value = nastrs.Fields(2).Value
            Case 8
                pEditPeciRS.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                pEditPeciRS.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                pEditPeciRS.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                pEditPeciRS.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                pEditPeciRS.Fields(18).Value = nastrs.Fields(2).Value
                ' Type 11 also mirrors its hours into field 22.
                pEditPeciRS.Fields(22).Value = pEditPeciRS.Fields(18).Value
        End Select
        pEditPeciRS.Update()
        Call posledna_zmena()
        pEditPeciRS.Requery()
        pEditPeciRS.Close()
err_gui:
    End Sub

End Module
