' Recalculates one attendance stamp after its shift code or value is edited in the dbgDoch grid,
' rebalances that day's running totals, then redraws the grid. ReCalculate3 finds the matching
' Peciatky record by one of three paths, chosen by the Toolbar2 toggle and by posldatum. It then
' backs the stamp's old amount out of field 22 (and out of field 23 for type 58), writes the new
' value into the field picked by the edited shift text, and adds a correction note. The net
' difference goes to the last stamp of that day with hours, and posledna_zmena follows each
' Update. Form-level state read here includes dochpecrs, DochSQL, SelectedIndex, posldatum,
' tabsmena, tabodchod, propravy and zmenavtabulke.
Imports DAO

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' nastrs is optional; when given, its field 2 is the limit that the day's field 23 is compared
    ''' against, and any excess is written to field 19. The grid's current row is read throughout,
    ''' so dbgDoch.Row must point at the edited line when this runs.
    ''' </summary>
    Public Sub ReCalculate3(Optional ByRef nastrs As Recordset = Nothing)
        '************ prepocitanie zmeny
        Dim lastdate As Date, datatbl As Recordset, i As Short, datatbl2 As Recordset, pomocna As String, ziskanadova As Single, askpokuta As Decimal
        Dim retazec As String, smena2 As Short, hladanydatum As Date, peccounter As Integer
        ' indexsmena names the field copied into field 22 of the edited record when no stamp of
        ' that day carries hours; it stays 18 unless the edit lands in field 40.
        Dim indexsmena As Short = 18, maxcols As Short
        maxcols = dbgDoch.Cols
        ' ziskanadova collects the net change to field 22: old amounts backed out count positive
        ' and new amounts written count negative. askpokuta does the same for field 23, but only
        ' for values in field 65.
        ziskanadova = 0
        askpokuta = 0
        ' Grid row 0 is the header row, so there is no stamp to recalculate.
        If dbgDoch.Row <= 0 Then Exit Sub

        'najskor urcit posledny datum v tabulke
        dochpecrs.AbsolutePosition = dbgDoch.Row - 1
        ' Field 1 of the cursor row is the stamp date, which selects the day whose totals are
        ' rebalanced at the end.
        lastdate = dochpecrs.Fields(1).Value

        If CType(Toolbar2.Items(1), ToolStripButton).Checked <> 1 Then
            If posldatum = "" Then
                ' Without a remembered date, the person is SelectedIndex and all of their stamps
                ' are opened in display order.
                datatbl = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex & " ORDER BY  date,smena,iif(isnull(spectyp),0,spectyp),time1, Type")
                datatbl.FindFirst("DateValue(Time1) = DateValue('" & dochpecrs.Fields(1).Value & "')")
                i = dbgDoch.Row
                ' The first grid column holds text only on the first row of each day, so walking
                ' up to a non-empty cell finds that day's first row; get_TextArray(Cols * i) is
                ' column 0 of row i.
                Do While dbgDoch.get_TextArray(dbgDoch.Cols * i) = ""
                    i = i - 1
                Loop
                ' The recordset advances one record for each grid row between the day's first row
                ' and the cursor.
                Do While i <> dbgDoch.Row
                    i = i + 1
                    datatbl.MoveNext()
                Loop
                ' The PecCounter search repositions datatbl on the exact stamp, so it decides
                ' which record is edited, wherever the earlier moves left the cursor.
                datatbl.FindFirst("PecCounter=" & dochpecrs.Fields("PecCounter").Value)
                zmenadatum = DateValue(dochpecrs.Fields(8).Value)
            Else
                ' With posldatum set, the grid shows DochSQL. Its row supplies the person index
                ' (field 7), the stamp time, PecCounter and the name, and the table is then
                ' reopened for that person alone.
                datatbl = datadb.OpenRecordset(DochSQL)
                datatbl.AbsolutePosition = dbgDoch.Row - 1
                i = datatbl.Fields(7).Value
                lastdate = datatbl.Fields(1).Value
                peccounter = datatbl.Fields("PecCounter").Value
                SelectedName2 = datatbl.Fields(0).Value
                datatbl.Close()
                datatbl = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & i)
                ' The date-and-time match is followed by a PecCounter match, and the later search
                ' decides the current record.
                datatbl.FindFirst("DateValue(Time1) = DateValue('" & lastdate & "') AND TimeValue(Time1) = TimeValue('" & lastdate & "')")
                datatbl.FindFirst("PecCounter=" & peccounter)
                zmenadatum = DateValue(posldatum)
            End If
        Else
            '******** ak je viac detialov
            pomocna = dbgDoch.Row
            Do While dbgDoch.get_TextArray(pomocna * dbgDoch.Cols) = ""
                pomocna = pomocna - 1
            Loop
            retazec = dbgDoch.get_TextArray(pomocna * dbgDoch.Cols)
            ' The first six characters of the day's label, joined with lastdate's year, form the
            ' date searched for.
            hladanydatum = CDate(Strings.Left(retazec, 6) & DatePart(DateInterval.Year, lastdate))
            datatbl.FindFirst("DateValue(Time1) = DateValue('" & hladanydatum & "') ")
            Dim loadpecrs As Object = 0
            pomocna = dbgDoch.Row
            Do While dbgDoch.get_TextArray(pomocna * dbgDoch.Cols) = ""
                ' Counts the rows from the cursor up to, but not including, the day's first row
                ' whose column Cols - 5 parses to a nonzero shift.
                If GetSmenaInt(dbgDoch.get_TextArray(((pomocna + 1) * dbgDoch.Cols) - 5)) <> 0 Then loadpecrs = loadpecrs + 1
                pomocna = pomocna - 1
            Loop
            '*** treba tam smenu z dat tam zadaloho radku
            pomocna = CStr(GetSmenaInt(dbgDoch.get_TextArray(((dbgDoch.Row + 1) * dbgDoch.Cols) - 5)))
            If datatbl.Fields(4).Value = pomocna Then loadpecrs = loadpecrs - 1
            ' Steps through that day's stamps, while the counter is zero, until one has a type in
            ' field 4 equal to the edited shift code.
            Do While (datatbl.Fields(4).Value <> pomocna) And (loadpecrs = 0)
                datatbl.FindNext("DateValue(Time1) = DateValue('" & hladanydatum & "') ")
                If datatbl.Fields(4).Value = pomocna Then loadpecrs = loadpecrs - 1
            Loop
        End If
        '************************
        If Not datatbl.NoMatch Then
            datatbl.Edit()
            ' Types 11, 33 and 58 keep their amount in fields 18, 40 and 65. When field 22 covers
            ' that amount, field 22 is reduced here and ziskanadova is set to the amount;
            ' otherwise the amount is only added to ziskanadova. Example: field 22 = 5 and field
            ' 18 = 2 give field 22 = 3 and ziskanadova = 2. Type 58 also feeds askpokuta.
            If datatbl.Fields(4).Value = 11 Then
                If datatbl.Fields(22).Value >= datatbl.Fields(18).Value Then
                    datatbl.Fields(22).Value = datatbl.Fields(22).Value - datatbl.Fields(18).Value
                    ziskanadova = datatbl.Fields(18).Value
                Else
                    ziskanadova = ziskanadova + datatbl.Fields(18).Value
                End If
            End If
            If datatbl.Fields(4).Value = 33 Then
                If datatbl.Fields(22).Value >= datatbl.Fields(40).Value Then
                    datatbl.Fields(22).Value = datatbl.Fields(22).Value - datatbl.Fields(40).Value
                    ziskanadova = datatbl.Fields(40).Value
                Else
                    ziskanadova = ziskanadova + datatbl.Fields(40).Value
                End If
            End If
            If datatbl.Fields(4).Value = 58 Then
                If datatbl.Fields(22).Value >= datatbl.Fields(65).Value Then
                    datatbl.Fields(22).Value = datatbl.Fields(22).Value - datatbl.Fields(65).Value
                    ziskanadova = datatbl.Fields(65).Value
                    askpokuta = CDec(datatbl.Fields(65).Value)
                Else
                    ziskanadova = ziskanadova + datatbl.Fields(65).Value
                    askpokuta = askpokuta + datatbl.Fields(65).Value
                End If
            End If
            '******************************************************************
            If datatbl.Fields(4).Value <> 1 And datatbl.Fields(4).Value <> 2 And datatbl.Fields(4).Value <> 3 Then
                ' Only types 1, 2 and 3 keep their type. Any other type is replaced by the code
                ' parsed from the edited shift cell, and the sub-code returned through smena2 goes
                ' to field 58, or null when negative. ((Row + 1) * Cols) - 22 indexes column Cols
                ' - 22 of the current row: with Cols = 30 and Row = 2 it is index 68, row 2 column
                ' 8.
                datatbl.Fields(4).Value = GetSmenaInt(dbgDoch.get_TextArray(((dbgDoch.Row + 1) * dbgDoch.Cols) - 22), smena2)
                datatbl.Fields(58).Value = IIf(smena2 < 0, DBNull.Value, smena2)
            End If
            ' A non-empty shift cell clears every amount field before one of them receives the new
            ' value from column Cols - 21, so a changed shift code moves the value instead of
            ' duplicating it. Field 22 falls in the cleared range too.
            If dbgDoch.get_TextArray(((dbgDoch.Row + 1) * dbgDoch.Cols) - 22) <> "" Then
                For i = 12 To 23
                    datatbl.Fields(i).Value = 0
                Next i
                For i = 39 To 41
                    datatbl.Fields(i).Value = 0
                Next i
                For i = 48 To 55
                    datatbl.Fields(i).Value = 0
                Next i
                datatbl.Fields(65).Value = 0
                Debug.Print((dbgDoch.Row + 1) * maxcols - 22)
                Debug.Print(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 22))
                ' The shift text picks the target field: tabsmena prefixed by 1, 2 or 3 maps to
                ' fields 8 to 10, and each listed tabodchod entry maps to its own field. New
                ' values in fields 18, 40 and 65 are subtracted from ziskanadova, so an old 2 and
                ' a new 3 in field 18 leave ziskanadova = -1.
                Select Case dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 22)
                    Case "1" & tabsmena
                        datatbl.Fields(8).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case "2" & tabsmena
                        datatbl.Fields(9).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case "3" & tabsmena
                        datatbl.Fields(10).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(6)
                        datatbl.Fields(11).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(7)
                        datatbl.Fields(12).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(8)
                        datatbl.Fields(13).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(9)
                        datatbl.Fields(14).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(10)
                        datatbl.Fields(15).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(11)
                        datatbl.Fields(16).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(12)
                        datatbl.Fields(17).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(13)
                        datatbl.Fields(18).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                        ziskanadova = ziskanadova - datatbl.Fields(18).Value
                    Case tabodchod(16)
                        datatbl.Fields(19).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(14)
                        datatbl.Fields(20).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(15)
                        datatbl.Fields(21).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(17)
                        datatbl.Fields(39).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(18)
                        datatbl.Fields(40).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                        ziskanadova = ziskanadova - datatbl.Fields(40).Value
                        ' Records that the new value sits in field 40, so the fallback at the end
                        ' copies field 40 instead of 18.
                        indexsmena = 40
                    Case tabodchod(19)
                        datatbl.Fields(41).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(20)
                        datatbl.Fields(48).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(21)
                        datatbl.Fields(49).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(22)
                        datatbl.Fields(50).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(23)
                        datatbl.Fields(51).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(24)
                        datatbl.Fields(52).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(25)
                        datatbl.Fields(53).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(26)
                        datatbl.Fields(54).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(27)
                        datatbl.Fields(55).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(35)
                        datatbl.Fields(59).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                    Case tabodchod(36)
                        datatbl.Fields(65).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                        ziskanadova = ziskanadova - datatbl.Fields(65).Value
                        askpokuta = askpokuta - datatbl.Fields(65).Value
                    ' An unlisted shift text falls back to the record's own type to choose the
                    ' field.
                    Case Else
                        If datatbl.Fields(4).Value = 11 Then
                            datatbl.Fields(18).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                            ziskanadova = ziskanadova - datatbl.Fields(18).Value
                        End If
                        If datatbl.Fields(4).Value = 13 Then
                            datatbl.Fields(20).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                        End If
                        If datatbl.Fields(4).Value = 9 Then
                            datatbl.Fields(16).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                            ziskanadova = ziskanadova - datatbl.Fields(65).Value
                        End If
                        If datatbl.Fields(4).Value = 58 Then
                            datatbl.Fields(65).Value = preved_pov(dbgDoch.get_TextArray((dbgDoch.Row + 1) * maxcols - 21))
                            ziskanadova = ziskanadova - datatbl.Fields(65).Value
                            askpokuta = askpokuta - datatbl.Fields(65).Value
                        End If
                End Select
                ' propravy(4) labels the record as corrected in field 36; propravy(3) decides
                ' whether an entry is appended to the note.
                datatbl.Fields(36).Value = IIf(propravy(4), "Prevedená oprava", " ")
                ' The existing note in field 56 is kept. A new entry joins it with a semicolon and
                ' carries the upper-cased name at frmhesloktory, when that index is not negative,
                ' followed by zmenavtabulke.
                retazec = IIf(IsDBNull(datatbl.Fields(56).Value), " ", datatbl.Fields(56).Value)
                '******** ak je zaskrtnute v moznostiach
                If propravy(3) And Not (zmenavtabulke = "") Then
                    '*** vloz oznacenie zmeny
                    retazec = retazec & IIf(Len(Trim(retazec)) = 0, "", ";") & If(frmhesloktory >= 0, UCase(frmheslomena(frmhesloktory)), "") & " : " & zmenavtabulke
                End If
                datatbl.Fields(56).Value = retazec
            End If
            datatbl.Update()
            posledna_zmena()
            ' datatbl2 is a second recordset advanced to the edited record's position, so that
            ' record can still be reached after FindLast moves datatbl. It stays Nothing when no
            ' stamp was found.
            datatbl2 = datatbl.OpenRecordset()

            For i = 1 To datatbl.AbsolutePosition
                datatbl2.MoveNext()
            Next i
        End If
        '*************  konec prepocitavania zmeny

        '********* prepocitanie hodinaspolu a zostatkynadcasov denneho vykazu
        datatbl.FindLast("DateValue(Time1) = DateValue('" & lastdate & "') and type<>0 and hodinyspolu>0")
        ' When no stamp of that day has a type and positive hodinyspolu, the edited record takes
        ' the value of field indexsmena into its field 22.
        If datatbl.NoMatch Then
            If Not datatbl2 Is Nothing Then
                datatbl2.Edit()
                datatbl2.Fields(22).Value = datatbl2.Fields(indexsmena).Value
                datatbl2.Update()
                posledna_zmena()
            End If
            datatbl.Close()
        Else
            If ziskanadova <> 0 Then
                datatbl.Edit()
                ' The net difference is subtracted, so ziskanadova = -1 raises field 22 of that
                ' last stamp by 1.
                datatbl.Fields(22).Value = datatbl.Fields(22).Value - ziskanadova
                datatbl.Update()
                posledna_zmena()
            End If
            If askpokuta <> 0 Then
                datatbl.Edit()
                datatbl.Fields(23).Value = datatbl.Fields(23).Value - askpokuta
                If Not nastrs Is Nothing Then
                    ' When field 23 exceeds nastrs field 2, the excess goes to field 19: a limit
                    ' of 4 with field 23 = 6 gives field 19 = 2.
                    If nastrs.Fields(2).Value < datatbl.Fields(23).Value Then
                        datatbl.Fields(19).Value = datatbl.Fields(23).Value - nastrs.Fields(2).Value
                    End If
                End If
                datatbl.Update()
                posledna_zmena()
            End If
            datatbl.Close()
        End If
        If Not datatbl2 Is Nothing Then datatbl2.Close()
        '*************  konec prepocitavania hodinaspolu a zostatkynadcasov denneho vykazu
        Me.Refresh()
        ' The grid is rebuilt from the source it was read from: the single-date view when
        ' posldatum is set, otherwise the full list plus the summary.
        If posldatum <> "" Then
            Call ShowPeciatky2(DochSQL, "f", posldatum)
        Else
            Call showpeciatky(DochSQL)
            Call ShowSumar()
        End If
    End Sub
End Class
