' Rebuilds the stamp entries in zaznamy for the person and day under the selected row of the grid
' dbgDoch. It then overwrites the edited entry with the times typed into that row and hands the
' matching Settings row to vypocitaj before redrawing the grid. An empty posldatum selects the
' mode that walks the shared recordset dochpecrs; otherwise the day is reread from Peciatky for
' the person found through DochSQL. The edited entry is checked against the stamps just before and
' after it, and an overlap ends at the "Neplatný údaj" message without recalculating. Both the
' normal and the error paths redraw the grid and close DenPrePrichody.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Net.Mail

Partial Friend Class frmMain
    Inherits Form

    ''' <summary>
    ''' Results are left in shared form state: zaznamy entries 0..Tindex-1, pocet_zaznamov as the
    ''' last filled index, tchindex as the entry that matches the grid row, and zmenadatum as the
    ''' day being recalculated. When dbgDoch.Row is not above 0 nothing is collected, but FileDirty
    ''' is still set and the grid redrawn.
    ''' </summary>
    Sub ReCalculate()

        Dim t As Int16 = 0, ch As Byte = 0
        vp100 = ""
        ' With an empty posldatum the grid rows map to dochpecrs positions as Row - 1.
        Dim knihapravidiel As Boolean = (posldatum = "")
        Dim DenPrePrichody As DAO.Recordset
        Dim frmRow As Short
        If knihapravidiel Then
            frmRow = SelectedIndex
            ' In this mode DenPrePrichody is opened on persons, so the Close calls at the end
            ' still have a recordset.
            DenPrePrichody = datadb.OpenRecordset("select * from persons")
        Else
            Dim rspecrs1 As DAO.Recordset = datadb.OpenRecordset(DochSQL)
            ' Grid row N is record N - 1 of the DochSQL query; field 7 gives the person index and
            ' field 0 the name kept in SelectedName2.
            rspecrs1.AbsolutePosition = dbgDoch.Row - 1
            frmRow = CType(rspecrs1.Fields(7).Value, Int16)
            Dim dochdatum1 As Date = CType(rspecrs1.Fields(1).Value, Date)
            SelectedName2 = CType(rspecrs1.Fields(0).Value, String)
            rspecrs1.Close()
            ' DateValue on both sides means only the day part of date and posldatum is compared.
            DenPrePrichody = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & frmRow & " and datevalue(date)=datevalue('" & posldatum & "')")

        End If

        Dim cols As Short = CType(dbgDoch.Cols, Short)

        Dim Tindex As Byte = 0, tchindex As Byte = 0, tmp As String = ""
        Dim rspeciatky As DAO.Recordset = Nothing
        If dbgDoch.Row > 0 Then
            ' Settings rows for the person sorted by start; the FindLast below picks the last row
            ' whose Time1 day is not after the record's day, so the settings valid on that day.
            rspeciatky = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & frmRow & " ORDER BY Time1,time2")
            If cmdB = False Then
                If knihapravidiel Then
                    dochpecrs.AbsolutePosition = dbgDoch.Row - 1
                Else
                    DenPrePrichody.MoveFirst()
                End If
                ' IIf evaluates both value arguments, so here and below both dochpecrs and
                ' DenPrePrichody need a current record even though only one result is used.
                rspeciatky.FindLast("DateValue(Time1) <= DateValue('" & CStr(IIf(knihapravidiel, dochpecrs.Fields(8).Value, DenPrePrichody.Fields(6).Value)) & "')")
                zmenadatum = CDate(DateValue(CStr(IIf(knihapravidiel, dochpecrs.Fields(8).Value, DenPrePrichody.Fields(6).Value))))
                Dim t1 As Short
                ' Walks back until the day changes; with positions 5 to 7 on the same day and 7
                ' selected, it stops at t1 = 4 and MoveNext lands on 5. If t1 drops below 0, the
                ' cursor is already on position 0.
                If knihapravidiel = True Then
                    t1 = dbgDoch.Row - 1
                    Do While (CDate(DateValue(CStr(IIf(knihapravidiel, dochpecrs.Fields(8).Value, DenPrePrichody.Fields(6).Value)))) = zmenadatum) And dochpecrs.EOF = False
                        t1 = t1 - 1
                        If t1 < 0 Then Exit Do
                        dochpecrs.AbsolutePosition = t1
                    Loop
                    If t1 >= 0 Then dochpecrs.MoveNext()
                Else
                    ' Moves t up to the nearest row at or above the current one whose column 0
                    ' (index t * Cols) is filled, taken as the day's first grid row.
                    t = dbgDoch.Row
                    Do While (t > 1) And dbgDoch.TextArray(t * dbgDoch.Cols) = ""
                        t = t - 1
                    Loop
                    DenPrePrichody.MoveFirst()

                End If

                Do While CDate(DateValue(CStr(IIf(knihapravidiel, dochpecrs.Fields(8).Value, DenPrePrichody.Fields(6).Value)))) = zmenadatum
                    ' From here any runtime error jumps to nemapeciatky, which redraws without
                    ' recalculating.
                    On Error GoTo nemapeciatky

                    ' sys5 is read from dochpecrs in both modes; a null SpecTYP counts as 0.
                    Dim sys5 As Short = CType(IIf(IsDBNull(dochpecrs.Fields("SpecTYP").Value), 0, dochpecrs.Fields("SpecTYP").Value), Short)

                    ' Accepts rows whose kind in field 4 is at most 3, or whose code (SpecTYP in
                    ' the dochpecrs mode, field 4 otherwise) is 1, 3, 4 or 5; other rows are
                    ' skipped but the cursor still advances.
                    If (IIf(knihapravidiel, dochpecrs.Fields(4).Value, DenPrePrichody.Fields(4).Value) <= 3 Or
                        (IIf(knihapravidiel, sys5, DenPrePrichody.Fields(4).Value)) = 1 Or
                        (IIf(knihapravidiel, sys5, DenPrePrichody.Fields(4).Value)) = 3 Or
                        (IIf(knihapravidiel, sys5, DenPrePrichody.Fields(4).Value)) = 4 Or
                        (IIf(knihapravidiel, sys5, DenPrePrichody.Fields(4).Value)) = 5) Then


                        If IIf(knihapravidiel, dochpecrs.Fields(4).Value, DenPrePrichody.Fields(4).Value) <= 3 Then
                            zaznamy(Tindex).prichod = CDate(IIf(knihapravidiel, dochpecrs.Fields(1).Value, DenPrePrichody.Fields(1).Value))
                            zaznamy(Tindex).odchod = CDate(IIf(knihapravidiel, dochpecrs.Fields(2).Value, DenPrePrichody.Fields(2).Value))
                            ' Kind 0 or 1 gives shift 0, kind 2 gives 1, kind 3 gives 2.
                            zaznamy(Tindex).smena = CType(IIf(IIf(knihapravidiel, dochpecrs.Fields(4).Value, DenPrePrichody.Fields(4).Value) > 0, IIf(knihapravidiel, dochpecrs.Fields(4).Value, DenPrePrichody.Fields(4).Value) - 1, 0), Byte)
                            zaznamy(Tindex).typ_odchodu = CType(IIf(knihapravidiel, dochpecrs.Fields(5).Value, DenPrePrichody.Fields(5).Value), Byte)
                            zaznamy(Tindex).co = CType(IIf(knihapravidiel, dochpecrs.Fields(3).Value, DenPrePrichody.Fields(3).Value), Byte)
                            zaznamy(Tindex).pindex = frmRow
                            zaznamy(Tindex).pohotovost = 0
                        Else
                            zaznamy(Tindex).prichod = CDate(IIf(knihapravidiel, dochpecrs.Fields(1).Value, DenPrePrichody.Fields(1).Value))
                            zaznamy(Tindex).odchod = CDate(IIf(knihapravidiel, dochpecrs.Fields(2).Value, DenPrePrichody.Fields(2).Value))
                            ' Code 1 gives shift 0, 3 gives 1, 4 gives 2, 5 gives 3; pohotovost is
                            ' 23 when field 4 is 33 and 25 otherwise.
                            zaznamy(Tindex).smena = CType(IIf(IIf(knihapravidiel, sys5, DenPrePrichody.Fields(4).Value) = 1, 0, IIf(knihapravidiel, sys5, DenPrePrichody.Fields(4).Value) - 2), Byte)
                            zaznamy(Tindex).typ_odchodu = CType(IIf(knihapravidiel, dochpecrs.Fields(5).Value, DenPrePrichody.Fields(5).Value), Byte)
                            zaznamy(Tindex).pohotovost = CType(IIf(IIf(knihapravidiel, dochpecrs.Fields(4).Value, DenPrePrichody.Fields(4).Value) = 33, 23, 25), Byte)
                            zaznamy(Tindex).co = CType(IIf(knihapravidiel, dochpecrs.Fields(3).Value, DenPrePrichody.Fields(3).Value), Byte)
                            zaznamy(Tindex).pindex = frmRow
                        End If

                        If knihapravidiel Then
                            ' A false result shows the message and leaves through nemapeciatky, so
                            ' nothing is recalculated.
                            If prejdi_deleted(dochpecrs, tmp) = False Then
                                msgbox1("Niekto už tento záznam zmenil,načitam znova ")
                                GoTo nemapeciatky

                            End If
                            ' tchindex marks the entry for the selected grid row, overwritten
                            ' later with the edited times.
                            If dochpecrs.AbsolutePosition = dbgDoch.Row - 1 Then tchindex = Tindex
                            ' Only the selected row gets the change note, and only when
                            ' propravy(3) is set: tmp, ";" if tmp was non-empty, the uppercased
                            ' user name when frmhesloktory is not negative, " : ", then
                            ' zmenavtabulke. Example: tmp "x", name "ab", change "c" gives "x;AB :
                            ' c".
                            If propravy(3) And zmenavtabulke <> "" And dochpecrs.AbsolutePosition = dbgDoch.Row - 1 Then vp100 = tmp & IIf(Len(tmp) = 0, "", ";") & If(frmhesloktory >= 0, UCase(frmheslomena(frmhesloktory)), "") & " : " & zmenavtabulke Else vp100 = tmp
                        Else
                            tmp = Trim(CStr(IIf(IsDBNull(DenPrePrichody.Fields(56).Value), "", DenPrePrichody.Fields(56).Value)))
                            ' A record's grid row is the day's first row t plus its offset; t = 5
                            ' and offset 2 match row 7.
                            If DenPrePrichody.AbsolutePosition + t = dbgDoch.Row Then tchindex = Tindex
                            If propravy(3) And zmenavtabulke <> "" And DenPrePrichody.AbsolutePosition + t = dbgDoch.Row Then vp100 = tmp & IIf(Len(tmp) = 0, "", ";") & If(frmhesloktory >= 0, UCase(frmheslomena(frmhesloktory)), "") & " : " & zmenavtabulke Else vp100 = tmp
                        End If
                        zaznamy(Tindex).vp100 = vp100
                        vp100 = ""
                        Tindex += CType(1, Byte)

                    End If
                    If knihapravidiel Then
                        dochpecrs.MoveNext()
                        If dochpecrs.EOF Then Exit Do
                    Else
                        DenPrePrichody.MoveNext()
                        If DenPrePrichody.EOF Then Exit Do
                    End If

                Loop
                ' Puts the cursor back on the selected record, which the checks and date reads
                ' below rely on.
                If knihapravidiel Then
                    dochpecrs.AbsolutePosition = dbgDoch.Row - 1
                Else
                    DenPrePrichody.MoveFirst()
                    DenPrePrichody.AbsolutePosition = dbgDoch.Row - t
                End If
                ' Tindex counts collected entries, so this is the last filled index, -1 when none
                ' matched.
                pocet_zaznamov = Tindex - 1
                ' Here the full date and time is kept, not only the day.
                zmenadatum = CDate(IIf(knihapravidiel, dochpecrs.Fields(8).Value, DenPrePrichody.Fields(6).Value))

            Else
                ' With cmdB set no records are collected; the day comes from the nearest non-empty
                ' column-0 cell at or above the current row, and Row and Col are restored
                ' afterward.
                Dim temprow As Short = dbgDoch.Row
                Dim col As Object = dbgDoch.Col
                dbgDoch.Col = 0
                Dim strtmp, strtmp2 As String
                strtmp = dbgDoch.Text
                While strtmp = ""
                    dbgDoch.Row = dbgDoch.Row - 1
                    strtmp = dbgDoch.Text
                End While
                strtmp = Strings.Left(dbgDoch.Text, 5)
                dbgDoch.Row = temprow
                dbgDoch.Col = CType(col, Integer)
                strtmp2 = CStr(kopiatxtyear)
                strtmp2 = Strings.Right(strtmp2, 5)
                ' The cell's first five characters joined to the last five characters of
                ' kopiatxtyear form the string given to CDate.
                Dim cmpdatum As Date = CDate(strtmp & strtmp2)
                rspeciatky.FindLast("DateValue(Time1) <= DateValue('" & CStr(cmpdatum) & "')")
                zmenadatum = cmpdatum

            End If
            ' Index Row * Cols + Cols - 25 is column Cols - 25 of the current row (column 15 when
            ' Cols = 40); an empty shift cell is filled with "1" & tabsmena before it is read.
            If (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + dbgDoch.Cols - 25) = "") Then
                dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + dbgDoch.Cols - 25) = "1" & tabsmena
            End If

            ' Settings fields 47, 28, 66 and 48 decide whether the shift text is mapped; "1", "2",
            ' "3" followed by tabsmena give ch 0, 1, 2, and other text or an unmet condition
            ' leaves ch at 0.
            If rspeciatky.Fields(47).Value = False Or (rspeciatky.Fields(47).Value And (rspeciatky.Fields(28).Value = False) And (rspeciatky.Fields(66).Value = False) And (rspeciatky.Fields(48).Value = True)) Then
                Dim smenatxt As String = dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + dbgDoch.Cols - 25)

                Select Case smenatxt
                    Case "1" & tabsmena
                        ch = CByte(0)
                    Case "2" & tabsmena
                        ch = CByte(1)
                    Case "3" & tabsmena
                        ch = CByte(2)
                End Select

            End If
            ' Column 1 holds the edited times: arrival in characters 1 to 5, departure in 11 to
            ' 15; under 11 characters means no departure.
            tmp = dbgDoch.TextArray(dbgDoch.Row * cols + 1)
            tmp = Trim(CStr(tmp))
            ' PecCounter of the record before the selected one, or -1; MovePrevious then MoveNext
            ' returns the cursor to where it was, also when the selected record is the first.
            Dim poslpecid As Int32 = -1
            If dochpecrs.BOF = False Then
                dochpecrs.MovePrevious()
                If Not dochpecrs.BOF Then poslpecid = dochpecrs.Fields("PecCounter").Value
                dochpecrs.MoveNext()
            End If
            Dim rspeciatky1 As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & frmRow & " AND DateValue(date) = DateValue('" & IIf(knihapravidiel, dochpecrs.Fields(1).Value, DenPrePrichody.Fields(1).Value) & "')  AND Type < 2 ORDER BY Time1")

            ' MoveLast fills RecordCount, which DAO otherwise gives only for rows visited so far.
            If Not rspeciatky1.EOF Then rspeciatky1.MoveLast(0)
            ' With more than one stamp that day, the new arrival must not be earlier than the
            ' preceding stamp's departure (field 2); preceding departure 12:00 and new arrival
            ' 11:30 is rejected.
            If rspeciatky1.NoMatch = False AndAlso rspeciatky1.RecordCount > 1 Then
                rspeciatky1.MoveLast(0)
                rspeciatky1.MovePrevious()
                rspeciatky1.FindFirst("PecCounter=" & CStr(poslpecid))
                If rspeciatky1.NoMatch = False And TimeValue(Strings.Left(tmp, 5)) < TimeValue(rspeciatky1.Fields(2).Value) Then
                    rspeciatky1.Close()
                    GoTo chyba
                End If
            End If
            rspeciatky1.Close()
            ' Same lookup for the record after the selected one, again restoring the cursor.
            poslpecid = -1
            If dochpecrs.EOF = False Then
                dochpecrs.MoveNext()
                If dochpecrs.EOF = False Then poslpecid = dochpecrs.Fields("PecCounter").Value
                dochpecrs.MovePrevious()
            End If
            rspeciatky1 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & frmRow & " AND DateValue(date) = DateValue('" & IIf(knihapravidiel, dochpecrs.Fields(1).Value, DenPrePrichody.Fields(1).Value) & "')  AND Type < 2 ORDER BY Time1")
            ' The new departure must not be later than the following stamp's arrival (field 1);
            ' following arrival 13:00 and new departure 13:15 is rejected. At EOF of dochpecrs the
            ' check is skipped.
            If (dochpecrs.EOF = False) And rspeciatky1.NoMatch = False AndAlso rspeciatky1.RecordCount > 1 Then

                rspeciatky1.FindFirst("PecCounter=" & CStr(poslpecid))
                If rspeciatky1.NoMatch = False And TimeValue(Mid(tmp, 11, 5)) > TimeValue(rspeciatky1.Fields(1).Value) Then
                    rspeciatky1.Close()
                    GoTo chyba
                End If
            End If
            Dim dtum As Date
            Dim skd As String

            ' EOF means rspeciatky1 has no current record, as when the day has no Type < 2 stamps.
            If rspeciatky1.EOF Then
                dtum = CDate(IIf(knihapravidiel, dochpecrs.Fields(1).Value, DenPrePrichody.Fields(1).Value))

                If Len(tmp) < 11 Then ' ani co odchod
                Else
                    ' Arrival later than departure marks a stamp over midnight, such as 22:00 to
                    ' 06:00; zistidatum1 supplies the departure day, and an empty answer closes
                    ' the recordsets and leaves without recalculating.
                    If TimeValue(Strings.Left(tmp, 5)) > TimeValue(Mid(tmp, 11, 5)) Then ' pec cez noc
                        skd = frmNewPec.zistidatum1(dtum)
                        If skd = "" Then rspeciatky.Close() : rspeciatky1.Close() : DenPrePrichody.Close() : Exit Sub
                        dtum = CDate(DateValue(skd))
                    End If
                    ' Arrival uses the record's own day; departure uses dtum, which is that day
                    ' unless the midnight case replaced it.
                    zaznamy(tchindex).prichod = CDate(DateValue(CStr(IIf(knihapravidiel, dochpecrs.Fields(1).Value, DenPrePrichody.Fields(1).Value)))) & " " & TimeValue(Strings.Left(tmp, 5))
                    zaznamy(tchindex).odchod = CDate(DateValue(dtum)) & " " & TimeValue(Mid(tmp, 11, 5))

                End If
            Else
                ' Here the departure day defaults to the record's departure (field 2), the arrival
                ' day comes from rspeciatky1 field 1, and the job text from column 26.
                dtum = CDate(IIf(knihapravidiel, dochpecrs.Fields(2).Value, DenPrePrichody.Fields(2).Value))
                If TimeValue(Strings.Left(tmp, 5)) > TimeValue(Mid(tmp, 11, 5)) Then ' pec cez noc 

                    skd = frmNewPec.zistidatum1(rspeciatky1.Fields(1).Value)
                    If skd = "" Then rspeciatky.Close() : rspeciatky1.Close() : DenPrePrichody.Close() : Exit Sub
                    dtum = CDate(DateValue(skd))
                End If


                zaznamy(tchindex).prichod = CDate(DateValue(CStr(rspeciatky1.Fields(1).Value))) & " " & TimeValue(Strings.Left(tmp, 5))
                zaznamy(tchindex).zakazka = CStr(dbgDoch.TextArray(dbgDoch.Row * cols + 26))
                zaznamy(tchindex).odchod = CDate(DateValue(dtum)) & " " & TimeValue(Mid(tmp, 11, 5))
            End If

            ' ch replaces the shift taken from the record; co is set to 1 for the edited entry.
            zaznamy(tchindex).smena = ch
            Dim dovod As Short
            ' GetOdchodTypeInt turns the column 3 text into the leaving kind and fills dovod.
            zaznamy(tchindex).typ_odchodu = CType(GetOdchodTypeInt(dbgDoch.TextArray(dbgDoch.Row * cols + 3), dovod), Byte)
            ' A leaving kind with no reason of its own (-1) is stored as 0.
            zaznamy(tchindex).typ_odchodu1 = IIf(dovod < 0, 0, dovod)
            zaznamy(tchindex).co = CType(1, Byte)
            rspeciatky1.Close()
            VP36.Value = IIf(propravy(4), "Prevedená oprava", " ")
            ' vypocitaj gets the Settings row found by FindLast above, together with the zaznamy
            ' state built here.
            vypocitaj(rspeciatky)
            rspeciatky.Close()
            rspeciatky = Nothing

        End If
        FileDirty = True
        Me.Refresh()
        ' The dochpecrs mode redraws from DochSQL and refreshes the summary; the other mode passes
        ' "f" and posldatum.
        If posldatum = "" Then
            showpeciatky(DochSQL)
            ShowSumar()
        Else
            showpeciatky2(DochSQL, "f", posldatum)
        End If
        DenPrePrichody.Close()
        ' Exit Sub keeps the normal path out of the labels below.
        Exit Sub
chyba:
        ' The message falls through to the shared cleanup, which redraws but neither calls
        ' vypocitaj nor sets FileDirty.
        msgbox1("   Neplatný údaj!   ")
nemapeciatky:
        If rspeciatky IsNot Nothing Then rspeciatky.Close()
        Me.Refresh()
        If posldatum = "" Then
            showpeciatky(DochSQL)
            ShowSumar()
        Else
            showpeciatky2(DochSQL, "f", posldatum)
        End If
        DenPrePrichody.Close()
    End Sub


End Class
