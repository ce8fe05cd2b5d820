' Creates, updates or deletes a person's Type = 5 rows in the Peciatky table for one day, and
' fills the one amount column that matches the row's attendance type. Each routine opens the
' person's rows, using the first field of PeciRS as PIndex, and looks for a row on the given date.
' When the add routines find no match, or hit any runtime error, they jump to a label that appends
' a new row with every field set. The amount written comes from module-level state: VP33 in
' PridajPecPo, and nastrs field 26 minus VP22 in PridajPecPoIny, so callers must set those first.
' Option Strict Off allows the implicit text-to-date and value-to-Boolean conversions used
' throughout.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module modpruzpracden

    ''' <summary>
    ''' Updates or appends the row for DajDen3's day. A matched row gets Time2 set to DajDen2, and
    ''' its amount column is set to VP33 or cleared. No match sends control to chyba1, which appends
    ''' a row running from DajDen1 to DajDen2.
    ''' </summary>
    Private Sub PridajPecPo(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByVal DajDen1 As Date, ByRef DajDen2 As Date, ByVal DajDen3 As Date)
        Dim PecRS2, SetRecRS As DAO.Recordset


        If VP23 = 0 Then
            VP33 = VP33
        End If

        ' From here on, any runtime error also lands in chyba1, so a failed query or edit turns
        ' into an attempt to append a row.
        On Error GoTo chyba1
        PecRS2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")
        ' Because the rows are ordered by Time1, FindLast picks the latest-starting row whose
        ' Time2 falls on DajDen3's day. When nastrs field 47 is true, that row's Time1 clock time
        ' must also equal DajDen3's.
        PecRS2.FindLast("DateValue(Time2) = DateValue('" & DateValue(CStr(DajDen3)) & "')" & IIf(nastrs.Fields(47).Value, " and (timeValue(Time1) = timevalue('" & TimeValue(CStr(DajDen3)) & "'))", ""))
        If PecRS2.NoMatch Then GoTo chyba1

        PecRS2.Edit()
        ' Control jumps to zrus, which still calls Update on the unchanged edit and then
        ' posledna_zmena.
        If PecRS2.Fields(5).Value = 11 Then GoTo zrus 'prechodne neplatene sa neberu do uvahy

        PecRS2.Fields(2).Value = DajDen2

        ' A positive CalcHours10 result over the row's Time1 and new Time2 writes VP33 into the
        ' column for the row's type (field 4); otherwise that same column is zeroed. For types
        ' other than 4, 5, 8, 9, 10, 11 and 14, only Time2 changes.
        If CalcHours10(PecRS2.Fields(1).Value, PecRS2.Fields(2).Value, DajDen1, DajDen3, PecRS2.Fields(4).Value, nastrs, False) > 0 Then
            Select Case PecRS2.Fields(4).Value
                Case 4
                    PecRS2.Fields(11).Value = VP33
                Case 5 'cerpanie dovolenky
                    PecRS2.Fields(12).Value = VP33
                Case 8 'PN
                    PecRS2.Fields(15).Value = VP33
                Case 9 ' OČR
                    PecRS2.Fields(16).Value = VP33
                Case 10 ' cerpanie nahradne volno
                    PecRS2.Fields(17).Value = VP33
                Case 14 ' kratkodoba PN do 3 dni
                    PecRS2.Fields(21).Value = VP33
                Case 11 'prekazky na praci
                    ' Type 11 is the only type that fills two columns, 18 and 22.
                    PecRS2.Fields(18).Value = VP33
                    PecRS2.Fields(22).Value = VP33
            End Select
        Else
            Select Case PecRS2.Fields(4).Value
                Case 4
                    PecRS2.Fields(11).Value = 0
                Case 5 'cerpanie dovolenky
                    PecRS2.Fields(12).Value = 0
                Case 8 'PN
                    PecRS2.Fields(15).Value = 0
                Case 9 ' OČR
                    PecRS2.Fields(16).Value = 0
                Case 10 ' cerpanie nahradne volno
                    PecRS2.Fields(17).Value = 0
                Case 14 ' kratkodoba PN do 3 dni
                    PecRS2.Fields(21).Value = 0
                Case 11 'prekazky na praci
                    PecRS2.Fields(18).Value = 0
                    PecRS2.Fields(22).Value = 0
            End Select

        End If
        ' Skips the append block, so the edited row is saved at zrus.
        GoTo zrus

chyba1:
        If PecRS2 IsNot Nothing Then PecRS2.Close()
        ' The filtered recordset has just been closed, so a fresh unfiltered one receives the new
        ' row.
        PecRS2 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        PecRS2.AddNew()
        PecRS2.Fields(0).Value = PeciRS.Fields(0).Value

        PecRS2.Fields(1).Value = DajDen1
        PecRS2.Fields(2).Value = DajDen2
        ' Field 3 becomes 5, or 3 when the source row's field 5 is 11.
        If PeciRS.Fields(5).Value <> 11 Then
            PecRS2.Fields(3).Value = 5
        Else
            PecRS2.Fields(3).Value = 3
        End If ' pre prerusene
        ' The type is computed for DajDen1 and chooses the amount column in the Select below.
        PecRS2.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen1)
        PecRS2.Fields(5).Value = PeciRS.Fields(5).Value
        PecRS2.Fields(6).Value = DajDen1

        ' Field 7 is copied from field 12 of the person's first Persons row, taken in OIndex
        ' order.
        SetRecRS = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        PecRS2.Fields(7).Value = SetRecRS.Fields(12).Value
        SetRecRS.Close()
        ' Columns 8 to 34 all start at zero except 24, which starts at 1, so only the column
        ' chosen below carries an amount.
        PecRS2.Fields(8).Value = 0
        PecRS2.Fields(9).Value = 0
        PecRS2.Fields(10).Value = 0
        PecRS2.Fields(11).Value = 0
        PecRS2.Fields(12).Value = 0
        PecRS2.Fields(13).Value = 0
        PecRS2.Fields(14).Value = 0
        PecRS2.Fields(15).Value = 0
        PecRS2.Fields(16).Value = 0
        PecRS2.Fields(17).Value = 0
        PecRS2.Fields(18).Value = 0
        PecRS2.Fields(19).Value = 0
        PecRS2.Fields(20).Value = 0
        PecRS2.Fields(21).Value = 0
        PecRS2.Fields(22).Value = 0
        PecRS2.Fields(23).Value = 0
        PecRS2.Fields(24).Value = 1
        PecRS2.Fields(25).Value = 0
        PecRS2.Fields(26).Value = 0
        PecRS2.Fields(27).Value = 0
        PecRS2.Fields(28).Value = 0
        PecRS2.Fields(29).Value = 0
        PecRS2.Fields(30).Value = 0
        PecRS2.Fields(31).Value = 0
        PecRS2.Fields(32).Value = 0
        PecRS2.Fields(33).Value = 0
        PecRS2.Fields(34).Value = 0
        ' A new row gets VP33 for its type with no hours check. For type 11 only field 18 is set
        ' here, field 22 stays zero, and VP31 also receives VP33.
        Select Case PecRS2.Fields(4).Value
            Case 4
                PecRS2.Fields(11).Value = VP33
            Case 5 'cerpanie dovolenky
                PecRS2.Fields(12).Value = VP33
            Case 8 'PN
                PecRS2.Fields(15).Value = VP33
            Case 9 ' OČR
                PecRS2.Fields(16).Value = VP33
            Case 10 ' cerpanie nahradne volno
                PecRS2.Fields(17).Value = VP33
            Case 14 ' kratkodoba PN do 3 dni
                PecRS2.Fields(21).Value = VP33
            Case 11 'prekazky na praci
                If PecRS2.Fields(2).Value Then
                End If
                PecRS2.Fields(18).Value = VP33
                VP31 = VP33
        End Select

        PecRS2.Fields(35).Value = 0
        ' Field 36 is filled with twenty spaces rather than left empty.
        PecRS2.Fields(36).Value = "                    "

' Shared exit for both branches: commits the Edit or AddNew, then calls posledna_zmena, Requery
' and Close.
zrus:
        PecRS2.Update()
        posledna_zmena()
        PecRS2.Requery()
        PecRS2.Close()
    End Sub

    ''' <summary>
    ''' Deletes only the first row, in Time1 order, whose Time1 falls on PecDat's day; any later
    ''' rows on that day remain. No match, or any runtime error, ends the routine quietly at chyba2.
    ''' </summary>
    Private Sub DelPecPoIny(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef PecDat As Date)
        Dim PecRS2 As DAO.Recordset


        On Error GoTo chyba2
        PecRS2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")
        PecRS2.FindFirst("DateValue(Time1) = DateValue('" & DateValue(CStr(PecDat)) & "')")
        If PecRS2.NoMatch Then
            PecRS2.Close()
            GoTo chyba2
        End If
        PecRS2.Delete()
        PecRS2.Close()
chyba2:
    End Sub

    ''' <summary>
    ''' Writes the remaining amount for PecDat as nastrs field 26 minus VP22. When nastrs field 47
    ''' is true, VP22 is first raised by Spocitaj2 for that day. Example: field 26 = 8, VP22 = 3 and
    ''' Spocitaj2 = 2 give VP22 = 5, so 3 is written. If Spocitaj2 returned 6, then 8 - 9 is
    ''' negative and nothing is written.
    ''' </summary>
    Private Sub PridajPecPoIny(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef PecDat As Date)
        Dim pom2 As Date
        Dim DochType As Single
        Dim PecRS2, Nasliexcel As DAO.Recordset


        DochType = GetDochType(PeciRS, nastrs, PecDat)
        ' Type 4 days are skipped before VP22 is changed, so no restore is needed here.
        If DochType = 4 Then Exit Sub

        ' DochType stops holding the type here and instead saves VP22, so it can be restored at
        ' both exits that follow.
        DochType = VP22
        If nastrs.Fields(47).Value Then VP22 = VP22 + Spocitaj2(DateValue(CStr(PecDat)), PeciRS.Fields(0).Value)
        If (nastrs.Fields(26).Value - VP22) < 0 Then
            VP22 = DochType
            Exit Sub
        End If

        ' Only the clock time of pom2, one minute after the source row's Time1, is used, for a
        ' newly appended row.
        pom2 = DateAdd(DateInterval.Minute, 1, PeciRS.Fields(1).Value)
        ' The handler starts here, so errors from GetDochType or Spocitaj2 above are not
        ' redirected to chyba2.
        On Error GoTo chyba2
        PecRS2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & PeciRS.Fields(0).Value & " AND Type = 5 ORDER BY Time1")

        ' A match needs Time1 on PecDat's date and Time1's clock time equal to the clock time of
        ' the source row's field 2.
        PecRS2.FindFirst("DateValue(Time1) = DateValue('" & DateValue(CStr(PecDat)) & "')" & " AND TimeValue(Time1) = TimeValue('" & PeciRS.Fields(2).Value & "')")

        If PecRS2.NoMatch Then GoTo chyba2

        PecRS2.Edit()
        ' Time2 takes PecDat's full value; the amount column then gets the remainder computed
        ' above.
        PecRS2.Fields(2).Value = PecDat

        Select Case PecRS2.Fields(4).Value
            Case 4
                PecRS2.Fields(11).Value = nastrs.Fields(26).Value - VP22
            Case 5 'cerpanie dovolenky
                PecRS2.Fields(12).Value = nastrs.Fields(26).Value - VP22
            Case 8 'PN
                PecRS2.Fields(15).Value = nastrs.Fields(26).Value - VP22
            Case 9 ' OČR
                PecRS2.Fields(16).Value = nastrs.Fields(26).Value - VP22
            Case 10 ' cerpanie nahradne volno
                PecRS2.Fields(17).Value = nastrs.Fields(26).Value - VP22
            Case 14 ' kratkodoba PN do 3 dni
                PecRS2.Fields(21).Value = nastrs.Fields(26).Value - VP22
            Case 11 'prekazky na praci
                PecRS2.Fields(18).Value = nastrs.Fields(26).Value - VP22
                PecRS2.Fields(22).Value = nastrs.Fields(26).Value - VP22
        End Select
        GoTo zrus

chyba2:
        If PecRS2 IsNot Nothing Then PecRS2.Close()
        PecRS2 = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        PecRS2.AddNew()
        PecRS2.Fields(0).Value = PeciRS.Fields(0).Value
        ' Time1 is built as text from PecDat's date plus pom2's clock time and converted back on
        ' assignment. For example, a source Time1 of 07:59 gives 08:00 on PecDat's day.
        PecRS2.Fields(1).Value = DateValue(CStr(PecDat)) & " " & TimeValue(CStr(pom2))
        ' Time2 and field 6 take only PecDat's date part, so their clock time is midnight.
        PecRS2.Fields(2).Value = DateValue(CStr(PecDat))
        If PeciRS.Fields(5).Value <> 11 Then
            PecRS2.Fields(3).Value = 5
        Else
            PecRS2.Fields(3).Value = 3
        End If ' pre prerusene
        PecRS2.Fields(4).Value = GetDochType(PeciRS, nastrs, PecDat)
        PecRS2.Fields(5).Value = PeciRS.Fields(5).Value
        PecRS2.Fields(6).Value = DateValue(CStr(PecDat))

        Nasliexcel = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & PeciRS.Fields(0).Value & " ORDER BY OIndex")
        PecRS2.Fields(7).Value = Nasliexcel.Fields(12).Value
        Nasliexcel.Close()

        PecRS2.Fields(8).Value = 0
        PecRS2.Fields(9).Value = 0
        PecRS2.Fields(10).Value = 0
        PecRS2.Fields(11).Value = 0
        PecRS2.Fields(12).Value = 0
        PecRS2.Fields(13).Value = 0
        PecRS2.Fields(14).Value = 0
        PecRS2.Fields(15).Value = 0
        PecRS2.Fields(16).Value = 0
        PecRS2.Fields(17).Value = 0
        PecRS2.Fields(18).Value = 0
        PecRS2.Fields(19).Value = 0
        PecRS2.Fields(20).Value = 0
        PecRS2.Fields(21).Value = 0
        PecRS2.Fields(22).Value = 0
        PecRS2.Fields(23).Value = 0
        PecRS2.Fields(24).Value = 1
        PecRS2.Fields(25).Value = 0
        PecRS2.Fields(26).Value = 0
        PecRS2.Fields(27).Value = 0
        PecRS2.Fields(28).Value = 0
        PecRS2.Fields(29).Value = 0
        PecRS2.Fields(30).Value = 0
        PecRS2.Fields(31).Value = 0
        PecRS2.Fields(32).Value = 0
        PecRS2.Fields(33).Value = 0
        PecRS2.Fields(34).Value = 0
        ' Same column choice as the edit branch, using the remainder. Type 11 sets field 18 and
        ' VP31 but leaves field 22 at zero.
        Select Case PecRS2.Fields(4).Value
            Case 4
                PecRS2.Fields(11).Value = nastrs.Fields(26).Value - VP22 ' pridane 11.10.2005
            Case 5 'cerpanie dovolenky
                PecRS2.Fields(12).Value = nastrs.Fields(26).Value - VP22 ' pridane 11.10.2005
            Case 8 'PN
                PecRS2.Fields(15).Value = nastrs.Fields(26).Value - VP22 ' pridane 11.10.2005
            Case 9 ' OČR
                PecRS2.Fields(16).Value = nastrs.Fields(26).Value - VP22 ' pridane 11.10.2005
            Case 10 ' cerpanie nahradne volno
                PecRS2.Fields(17).Value = nastrs.Fields(26).Value - VP22 ' pridane 11.10.2005
            Case 14 ' kratkodoba PN do 3 dni
                PecRS2.Fields(21).Value = nastrs.Fields(26).Value - VP22 ' pridane 11.10.2005
            Case 11 'prekazky na praci
                PecRS2.Fields(18).Value = nastrs.Fields(26).Value - VP22 ' pridane 11.10.2005
                VP31 = nastrs.Fields(26).Value - VP22
        End Select

        PecRS2.Fields(35).Value = 0 'do programu 4 dalsie doch.
        PecRS2.Fields(36).Value = "                    "
' Reached from both branches, so VP22 is restored at the end of this block on the found and
' appended paths alike.
zrus:
        PecRS2.Update()
        posledna_zmena()
        PecRS2.Requery()
        PecRS2.Close()
        VP22 = DochType 'vrati obnovi VP22 po jeho adjustnuti na ten typ dochadzky
    End Sub

End Module
