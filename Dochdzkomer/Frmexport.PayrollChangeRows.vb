Partial Friend Class Frmexport
    Inherits Form

    ''' <summary>
    ''' Writes the export rows for the employee named by poslcislo. It adds one row for each time
    ''' category whose hour total changed since the last export, then stores the current totals as
    ''' the new baseline. The function's own result is always True. Success, or the user's choice
    ''' after an error, is reported through vyslzapis3 instead. Rows go to rsw, and x1 with
    ''' PocetStlpcov describes the column layout.
    ''' </summary>
    Private Function zapis3(ByRef dtm As String) As Boolean
        ' Index over the custom types in the five typodchodov export loops. It is a Short, so each
        ' pocet + 1 bound must fit in that range.
        Dim pomcounter As Short
        ' Index for the loops that copy the custom-type totals into the three baselines once every
        ' row has been written.
        Dim kz As Short
        ' Output column index, declared as Object. The eleven-step skip loop also uses it as its
        ' counter. The error message reads x1 at whatever value it holds when control reaches
        ' chyba.
        Dim pomstlpec As Object
        ' Department value written into every kind-3 column. It is built from Oddelenia field 2 by
        ' the null and -143 rule below.
        Dim intcislo As String
        ' Department key taken from Persons field 12. It is placed unquoted in the Oddelenia
        ' query.
        Dim intoddelenie As String
        ' Persons field 0, or 0 when that field is null. It is written into every kind-6 column.
        Dim vyspom As Object
        ' Persons field 15 kept as text. Because this variable is a String, the 0 chosen for a
        ' null arrives here as the text 0.
        Dim strCislo As String
        ' One recordset variable serves Persons, Oddelenia and exportpam in turn. Each is closed
        ' before the next is opened, and exportpam stays open until every export loop has
        ' finished.
        Dim rs As DAO.Recordset
        zapis3 = True
        ' The status text is set before the early exit, so it is shown even when no employee is
        ' selected.
        Call SetWorkState("Prebieha zapis dát")

        ' With no employee selected nothing is written and the call counts as successful.
        If IsNothing(poslcislo) Then
            vyslzapis3 = True
            Exit Function
        End If
        ' From here on, any failure jumps to chyba, including a missing Persons, Oddelenia or
        ' exportpam row. The baselines at the end are then not advanced.
        On Error GoTo chyba
        ' Apostrophes in the name are doubled so the name stays inside the SQL string literal.
        ' When SelDatabase is above 1, the search is limited to State = 3 - SelDatabase. For
        ' example, SelDatabase 2 gives State = 1 and SelDatabase 3 gives State = 0.
        rs = datadb.OpenRecordset("Select * from Persons where name='" & Replace(poslcislo & "", "'", "''") & "'" & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, ""))


        ' If no person matches, MoveFirst fails and the error handler runs, so no rows are written
        ' for that name.
        rs.MoveFirst()
        ' A null in either field is exported as 0 rather than left empty.
        strCislo = IIf(IsDBNull(rs.Fields(15).Value), 0, rs.Fields(15).Value)
        vyspom = IIf(IsDBNull(rs.Fields(0).Value), 0, rs.Fields(0).Value)

        ' This value goes unquoted into the next query, so it must be text that the query accepts
        ' as an Oddelenia.oindex value.
        intoddelenie = rs.Fields(12).Value

        ' The Persons recordset is closed before rs is reused for the department lookup. The
        ' values it supplied are already held in local variables.
        rs.Close()
        ' The department is looked up by its key. If no row matches, the MoveFirst below fails and
        ' control goes to chyba before any output row is added.
        rs = datadb.OpenRecordset("Select * from Oddelenia where oindex=" & intoddelenie)
        rs.MoveFirst()
        ' A null department value becomes 0 and the stored value "-143" becomes an empty string.
        ' Any other value is exported as stored.
        intcislo = If(IsDBNull(rs.Fields(2).Value), 0, IIf(rs.Fields(2).Value = "-143", "", rs.Fields(2).Value))
        ' After this close, the three identity values (strCislo, vyspom and intcislo) are fixed
        ' for every row this call writes.
        rs.Close()
        ' exportpam rows are matched to categories purely by position, one MoveNext at a time. The
        ' rows must therefore come back in the expected order. At least 53 rows are needed,
        ' positions 0 to 52, with the last one used by pracovne; with fewer rows, reading past the
        ' end raises an error and nothing is committed to the baselines. In each row, field 0 is
        ' the text written to the category column and field 1 enables the category. Field 2
        ' enables the days column and field 3 enables the hours column.
        rs = datadb.OpenRecordset("Select * from exportpam")
        ' The cursor starts at position 0. If exportpam is empty, MoveFirst fails and control goes
        ' to chyba before any row is written.
        rs.MoveFirst()
        ' Position 0. Each category block writes a row only when the hours differ from the totals
        ' remembered at the last export and the category is enabled. A change in days alone writes
        ' nothing. Example: tsxsum.Sum 160 and tsxsum2.Sum 120 give one row with 40 hours, and the
        ' days column gets tsxdni.Sum - tsxdni2.Sum.
        If tsxsum.Sum - tsxsum2.Sum <> 0 And rs.Fields(1).Value Then
            ' A new output row is started in rsw. Columns that the loop below does not assign are
            ' left as the table gives them on a new record.
            rsw.AddNew()
            ' x1 gives the content kind of each output column from 0 to PocetStlpcov inclusive.
            ' The kinds are: 0 the value from Persons field 15, 1 the category text, 2 the hours
            ' difference, 3 the department value, 5 the days difference, 6 Persons field 0, 7 dtm.
            ' Columns of any other kind are not assigned here.
            For pomstlpec = 0 To PocetStlpcov
                ' One Select runs for each column. If x1 lists the same kind for two columns, both
                ' receive the same value.
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        ' The days column holds a difference, not a total. For example, tsxdni.Sum
                        ' 22 against tsxdni2.Sum 18 gives 4. Differences can be negative: if hours
                        ' fall from a baseline of 160 to 120, the hours column gets -40.
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.Sum - tsxdni2.Sum
                    Case 2
                        ' When field 3 is false, the hours column stays unassigned even though the
                        ' row itself was triggered by the hours change.
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.Sum - tsxsum2.Sum
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            ' Each row is committed on its own before the next category is examined.
            rsw.Update()
            ' Rows committed before a later failure stay in rsw, while the baselines are left
            ' unchanged. The next run then measures those same amounts again.
            Call posledna_zmena()
        End If
        ' Every block advances exactly one exportpam row whether or not it wrote anything. This
        ' keeps the position aligned with the category order.
        rs.MoveNext()
        ' Position 1.
        If tsxsum.HVRS - tsxsum2.HVRS <> 0 And rs.Fields(1).Value Then
            ' Both operands of And are evaluated, so exportpam field 1 is read for every category
            ' even when its hours did not change. For example, tsxsum.HVRS 10 against tsxsum2.HVRS
            ' 6, with field 1 true, gives a row whose hours column holds 4.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.HVRS - tsxdni2.HVRS
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.HVRS - tsxsum2.HVRS
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 2.
        If tsxsum.smena1 - tsxsum2.smena1 <> 0 And rs.Fields(1).Value Then
            ' The three smena categories take positions 2, 3 and 4, in that order, one exportpam
            ' row each.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.smena1 - tsxdni2.smena1
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.smena1 - tsxsum2.smena1
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 3.
        If tsxsum.Smena2 - tsxsum2.Smena2 <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.Smena2 - tsxdni2.Smena2
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.Smena2 - tsxsum2.Smena2
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 4.
        If tsxsum.Smena3 - tsxsum2.Smena3 <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.Smena3 - tsxdni2.Smena3
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.Smena3 - tsxsum2.Smena3
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 5.
        If tsxsum.SC - tsxsum2.SC <> 0 And rs.Fields(1).Value Then
            ' Position 5 tests tsxsum.SC as a whole. The jednotlive_SC entries are exported
            ' separately by the typodchodovSC loop near the end, where export_check1 gates them
            ' rather than an exportpam row.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.SC - tsxdni2.SC
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.SC - tsxsum2.SC
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 6. The test uses the tsxsum difference, but the hours written come from tsxpre.
        ' Its baseline tsxpre2 is advanced at the end together with the others.
        If tsxsum.NC - tsxsum2.NC <> 0 And rs.Fields(1).Value Then
            ' Only a tsxsum change triggers this row, so a change in tsxpre.NC alone writes
            ' nothing. For example, tsxsum.NC moving from 4 to 8 while tsxpre.NC moves from 1 to 3
            ' gives 2 in the hours column. The days column still uses tsxdni.NC.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.NC - tsxdni2.NC
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxpre.NC - tsxpre2.NC
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 7.
        If tsxsum.NV - tsxsum2.NV <> 0 And rs.Fields(1).Value Then
            ' Positions 7 through 14 follow the position 0 scheme without variation. Days are
            ' gated by field 2 and hours by field 3, each taken from tsxdni or tsxsum less its
            ' baseline.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.NV - tsxdni2.NV
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.NV - tsxsum2.NV
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 8.
        If tsxsum.RD - tsxsum2.RD <> 0 And rs.Fields(1).Value Then
            ' For example, tsxdni.RD 3 against tsxdni2.RD 1 gives 2 in the days column when field
            ' 2 is true and the RD hours also changed.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.RD - tsxdni2.RD
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.RD - tsxsum2.RD
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 9.
        If tsxsum.PN - tsxsum2.PN <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        ' When field 2 is false, a kind-5 column in this row is left unassigned
                        ' rather than set to zero.
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.PN - tsxdni2.PN
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.PN - tsxsum2.PN
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 10.
        If tsxsum.OCR - tsxsum2.OCR <> 0 And rs.Fields(1).Value Then
            ' OCR sits at position 10, between PN and NVO. The exportpam rows must keep that order
            ' for the texts and flags to match.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.OCR - tsxdni2.OCR
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.OCR - tsxsum2.OCR
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 11.
        If tsxsum.NVO - tsxsum2.NVO <> 0 And rs.Fields(1).Value Then
            ' NVO and NVN take the two positions after OCR, and the baselines below copy them the
            ' same way.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.NVO - tsxdni2.NVO
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.NVO - tsxsum2.NVO
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 12.
        If tsxsum.NVN - tsxsum2.NVN <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.NVN - tsxdni2.NVN
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.NVN - tsxsum2.NVN
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 13.
        If tsxsum.NL - tsxsum2.NL <> 0 And rs.Fields(1).Value Then
            ' With field 1 false, NL hours still count as exported once the baselines advance at
            ' the end, so they are never sent later.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.NL - tsxdni2.NL
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.NL - tsxsum2.NL
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 14.
        If tsxsum.IN_Renamed - tsxsum2.IN_Renamed <> 0 And rs.Fields(1).Value Then
            ' IN_Renamed is the last category before the block that writes tsxpre values.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.IN_Renamed - tsxdni2.IN_Renamed
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.IN_Renamed - tsxsum2.IN_Renamed
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 15. From here through PNA the rows have no days column, and the hours column is
        ' written regardless of field 3. PPO, PNO, PSO, PNE and PSV take the written hours from
        ' tsxpre while the test uses tsxsum.
        If tsxsum.PPO - tsxsum2.PPO <> 0 And rs.Fields(1).Value Then
            ' As in every block, this row only begins once the tsxsum test passes. The tsxpre
            ' value written below is not checked for being nonzero.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        ' For example, tsxpre.PPO 10 against tsxpre2.PPO 4 writes 6, whatever size
                        ' the tsxsum.PPO change that triggered the row.
                        rsw.Fields(pomstlpec).Value = tsxpre.PPO - tsxpre2.PPO
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 16.
        If tsxsum.PNO - tsxsum2.PNO <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        ' A nonzero tsxsum.PNO change can still write 0 here when tsxpre.PNO
                        ' equals its baseline.
                        rsw.Fields(pomstlpec).Value = tsxpre.PNO - tsxpre2.PNO
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 17.
        If tsxsum.PSO - tsxsum2.PSO <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        ' Only fields 0 and 1 of exportpam rows 15 to 20 are read, so their fields
                        ' 2 and 3 have no effect.
                        rsw.Fields(pomstlpec).Value = tsxpre.PSO - tsxpre2.PSO
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 18.
        If tsxsum.PNE - tsxsum2.PNE <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        ' Example: tsxsum.PNE moves from 0 to 8 and tsxpre.PNE moves from 0 to 2.
                        ' The row is written with 2 in the hours column.
                        rsw.Fields(pomstlpec).Value = tsxpre.PNE - tsxpre2.PNE
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 19.
        If tsxsum.PSV - tsxsum2.PSV <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        rsw.Fields(pomstlpec).Value = tsxpre.PSV - tsxpre2.PSV
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 20. Unlike the four blocks before it, the written hours come from tsxsum, the
        ' same totals that are tested.
        If tsxsum.PNA - tsxsum2.PNA <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        ' For example, tsxsum.PNA 5 against tsxsum2.PNA 2 writes 3.
                        rsw.Fields(pomstlpec).Value = tsxsum.PNA - tsxsum2.PNA
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If

        ' Eleven steps move from position 20 to 31, so positions 21 to 30 are passed over without
        ' export. Changing the loop bound shifts every category after it.
        For pomstlpec = 0 To 10
            ' pomstlpec is the counter here too. It is free because no output row is being built
            ' between the blocks.
            rs.MoveNext()
        Next pomstlpec

        ' Position 31. Both the days and hours columns are gated again by fields 2 and 3.
        If tsxsum.PS - tsxsum2.PS <> 0 And rs.Fields(1).Value Then
            ' Position 31 holds PS. Case 2 is listed before Case 5 here, which does not change the
            ' result because each column matches one case only.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.PS - tsxsum2.PS
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.PS - tsxdni2.PS
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If

        ' Two steps pass over position 32 and land on 33.
        rs.MoveNext()
        ' After the second step the cursor rests on position 33, which prddpp uses.
        rs.MoveNext()
        ' Position 33.
        If tsxsum.prddpp - tsxsum2.prddpp <> 0 And rs.Fields(1).Value Then
            ' For example, tsxsum.prddpp 6 against tsxsum2.prddpp 2 writes 4 hours when field 3 is
            ' true.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.prddpp - tsxsum2.prddpp
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.prddpp - tsxdni2.prddpp
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 34.
        If tsxsum.MD - tsxsum2.MD <> 0 And rs.Fields(1).Value Then
            ' MD, pohotovost and PN2 occupy positions 34, 35 and 36, each gated for days and hours
            ' by its own fields 2 and 3.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.MD - tsxsum2.MD
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.MD - tsxdni2.MD
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec

            rsw.Update()
            Call posledna_zmena()
        End If


        rs.MoveNext()
        ' Position 35.
        If tsxsum.pohotovost - tsxsum2.pohotovost <> 0 And rs.Fields(1).Value Then
            ' A change in pohotovost days alone writes no row, because only the hours difference
            ' is tested.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.pohotovost - tsxsum2.pohotovost
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.pohotovost - tsxdni2.pohotovost
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec

            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 36.
        If tsxsum.PN2 - tsxsum2.PN2 <> 0 And rs.Fields(1).Value Then
            ' PN2 is the last gated category before the prnc run.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.PN2 - tsxsum2.PN2
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.PN2 - tsxdni2.PN2
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec

            rsw.Update()
            Call posledna_zmena()

        End If

        rs.MoveNext()
        ' Positions 37 to 42 are the prnc categories. They have no days column, their hours are
        ' always written, and the value comes from tsxpre while the test uses tsxsum.
        If tsxsum.prncpo - tsxsum2.prncpo <> 0 And rs.Fields(1).Value Then
            ' Fields 2 and 3 of the prnc exportpam rows are not read. Only field 1 decides whether
            ' a row appears, and field 0 gives its text.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        ' For example, tsxpre.prncpo 7 against tsxpre2.prncpo 3 writes 4.
                        rsw.Fields(pomstlpec).Value = tsxpre.prncpo - tsxpre2.prncpo
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 38.
        If tsxsum.prncno - tsxsum2.prncno <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        ' The baseline tsxpre2.prncno is advanced only at the end, together with
                        ' tsxsum2.prncno, which is what stops the same change from triggering this
                        ' row again.
                        rsw.Fields(pomstlpec).Value = tsxpre.prncno - tsxpre2.prncno
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 39.
        If tsxsum.prncso - tsxsum2.prncso <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        rsw.Fields(pomstlpec).Value = tsxpre.prncso - tsxpre2.prncso
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()
        ' Position 40.
        If tsxsum.prncne - tsxsum2.prncne <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        ' A kind-5 column in a prnc row is never assigned, because these blocks
                        ' have no Case 5.
                        rsw.Fields(pomstlpec).Value = tsxpre.prncne - tsxpre2.prncne
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If


        rs.MoveNext()
        ' Position 41.
        If tsxsum.prncsv - tsxsum2.prncsv <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        rsw.Fields(pomstlpec).Value = tsxpre.prncsv - tsxpre2.prncsv
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If

        rs.MoveNext()
        ' Position 42.
        If tsxsum.prncddpp - tsxsum2.prncddpp <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 2
                        rsw.Fields(pomstlpec).Value = tsxpre.prncddpp - tsxpre2.prncddpp
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()

        End If
        rs.MoveNext()

        ' Position 43. From here to the end of exportpam, the days and hours columns are gated by
        ' fields 2 and 3.
        If tsxsum.nlpv - tsxsum2.nlpv <> 0 And rs.Fields(1).Value Then
            ' For example, tsxsum.nlpv 8 against tsxsum2.nlpv 0 writes 8 hours, and the days
            ' column gets tsxdni.nlpv - tsxdni2.nlpv if field 2 is true.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        ' The days difference comes from tsxdni, even though the row was triggered
                        ' by the tsxsum change.
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.nlpv - tsxdni2.nlpv
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.nlpv - tsxsum2.nlpv
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()

        ' Position 44.
        If tsxsum.nlnpv - tsxsum2.nlnpv <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.nlnpv - tsxdni2.nlnpv
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.nlnpv - tsxsum2.nlnpv
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()

        ' Position 45.
        If tsxsum.nlmd - tsxsum2.nlmd <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.nlmd - tsxdni2.nlmd
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.nlmd - tsxsum2.nlmd
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If


        rs.MoveNext()
        ' Position 46.
        If tsxsum.rppv - tsxsum2.rppv <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        ' rppv and rpnpv take positions 46 and 47, right after the three nl
                        ' categories.
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.rppv - tsxdni2.rppv
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.rppv - tsxsum2.rppv
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If


        rs.MoveNext()
        ' Position 47.
        If tsxsum.rpnpv - tsxsum2.rpnpv <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.rpnpv - tsxdni2.rpnpv
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.rpnpv - tsxsum2.rpnpv
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()


        ' Position 48.
        If tsxsum.zpdpv - tsxsum2.zpdpv <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        ' zpdpv and zpdnpv take positions 48 and 49.
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.zpdpv - tsxdni2.zpdpv
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.zpdpv - tsxsum2.zpdpv
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If


        rs.MoveNext()
        ' Position 49.
        If tsxsum.zpdnpv - tsxsum2.zpdnpv <> 0 And rs.Fields(1).Value Then
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.zpdnpv - tsxdni2.zpdnpv
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.zpdnpv - tsxsum2.zpdnpv
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If


        rs.MoveNext()
        ' Position 50.
        If tsxsum.pn3 - tsxsum2.pn3 <> 0 And rs.Fields(1).Value Then
            ' pn3 takes position 50. Its tsxsum2, tsxpre2 and tsxdni2 copies below keep its
            ' difference at zero until it changes again.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.pn3 - tsxdni2.pn3
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.pn3 - tsxsum2.pn3
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 51.
        If tsxsum.Pohotovostdoma - tsxsum2.Pohotovostdoma <> 0 And rs.Fields(1).Value Then
            ' Pohotovostdoma takes position 51.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.Pohotovostdoma - tsxdni2.Pohotovostdoma
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.Pohotovostdoma - tsxsum2.Pohotovostdoma
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If
        rs.MoveNext()
        ' Position 52, the last exportpam row read.
        If tsxsum.pracovne - tsxsum2.pracovne <> 0 And rs.Fields(1).Value Then
            ' After this block the cursor stays on position 52. The custom-type loops below do not
            ' move it.
            rsw.AddNew()
            For pomstlpec = 0 To PocetStlpcov
                Select Case x1(pomstlpec)
                    Case 0
                        rsw.Fields(pomstlpec).Value = strCislo
                    Case 1
                        rsw.Fields(pomstlpec).Value = rs.Fields(0).Value
                    Case 5
                        If rs.Fields(2).Value Then rsw.Fields(pomstlpec).Value = tsxdni.pracovne - tsxdni2.pracovne
                    Case 2
                        If rs.Fields(3).Value Then rsw.Fields(pomstlpec).Value = tsxsum.pracovne - tsxsum2.pracovne
                    Case 3
                        rsw.Fields(pomstlpec).Value = intcislo
                    Case 6
                        rsw.Fields(pomstlpec).Value = vyspom
                    Case 7
                        rsw.Fields(pomstlpec).Value = dtm
                End Select
            Next pomstlpec
            rsw.Update()
            Call posledna_zmena()
        End If

        ' Custom types take their text and flags from typodchodovSC instead of exportpam.
        ' export_check1 enables the type, export_Text1 is the category text, export_option2 gates
        ' the days column and export_option1 gates the hours column. Element 0 holds the count in
        ' pocet and the entries sit at 1 through pocet + 1. For example, pocet 2 covers indices 1,
        ' 2 and 3.
        For pomcounter = 1 To typodchodovSC(0).pocet + 1
            ' Each index from 1 to pocet + 1 must exist in typodchodovSC and in the jednotlive_SC
            ' arrays read here. An index past their bounds raises an error that goes to chyba. A
            ' pocet of -1 makes the loop run zero times.
            If tsxsum.jednotlive_SC(pomcounter) - tsxsum2.jednotlive_SC(pomcounter) <> 0 And typodchodovSC(pomcounter).export_check1 Then
                rsw.AddNew()
                For pomstlpec = 0 To PocetStlpcov
                    Select Case x1(pomstlpec)
                        Case 0
                            rsw.Fields(pomstlpec).Value = strCislo
                        Case 1
                            rsw.Fields(pomstlpec).Value = typodchodovSC(pomcounter).export_Text1
                        Case 5
                            ' For example, a custom SC type with 3 days against a baseline of 1
                            ' writes 2, when export_option2 is set.
                            If typodchodovSC(pomcounter).export_option2 Then rsw.Fields(pomstlpec).Value = tsxdni.jednotlive_SC(pomcounter) - tsxdni2.jednotlive_SC(pomcounter)
                        Case 2
                            If typodchodovSC(pomcounter).export_option1 Then rsw.Fields(pomstlpec).Value = tsxsum.jednotlive_SC(pomcounter) - tsxsum2.jednotlive_SC(pomcounter)
                        Case 3
                            rsw.Fields(pomstlpec).Value = intcislo
                        Case 6
                            rsw.Fields(pomstlpec).Value = vyspom
                        Case 7
                            rsw.Fields(pomstlpec).Value = dtm
                    End Select
                Next pomstlpec

                rsw.Update()
                Call posledna_zmena()
            End If
        Next pomcounter

        ' Same scheme for typodchodovPV, with the same 1 to pocet + 1 range.
        For pomcounter = 1 To typodchodovPV(0).pocet + 1
            ' PV rows follow all SC rows, so for one employee every SC type is written before any
            ' PV type.
            If tsxsum.jednotlive_PV(pomcounter) - tsxsum2.jednotlive_PV(pomcounter) <> 0 And typodchodovPV(pomcounter).export_check1 Then
                rsw.AddNew()
                For pomstlpec = 0 To PocetStlpcov
                    Select Case x1(pomstlpec)
                        Case 0
                            rsw.Fields(pomstlpec).Value = strCislo
                        Case 1
                            rsw.Fields(pomstlpec).Value = typodchodovPV(pomcounter).export_Text1
                        Case 5
                            If typodchodovPV(pomcounter).export_option2 Then rsw.Fields(pomstlpec).Value = tsxdni.jednotlive_PV(pomcounter) - tsxdni2.jednotlive_PV(pomcounter)
                        Case 2
                            If typodchodovPV(pomcounter).export_option1 Then rsw.Fields(pomstlpec).Value = tsxsum.jednotlive_PV(pomcounter) - tsxsum2.jednotlive_PV(pomcounter)
                        Case 3
                            rsw.Fields(pomstlpec).Value = intcislo
                        Case 6
                            rsw.Fields(pomstlpec).Value = vyspom
                        Case 7
                            rsw.Fields(pomstlpec).Value = dtm
                    End Select
                Next pomstlpec

                rsw.Update()
                Call posledna_zmena()
            End If
        Next pomcounter

        ' Same scheme for typodchodovNPV.
        For pomcounter = 1 To typodchodovNPV(0).pocet + 1
            ' The NPV types use their own flags and their own jednotlive_NPV arrays, so their
            ' results do not depend on the SC or PV settings.
            If tsxsum.jednotlive_NPV(pomcounter) - tsxsum2.jednotlive_NPV(pomcounter) <> 0 And typodchodovNPV(pomcounter).export_check1 Then
                rsw.AddNew()
                For pomstlpec = 0 To PocetStlpcov
                    Select Case x1(pomstlpec)
                        Case 0
                            rsw.Fields(pomstlpec).Value = strCislo
                        Case 1
                            rsw.Fields(pomstlpec).Value = typodchodovNPV(pomcounter).export_Text1
                        Case 5
                            If typodchodovNPV(pomcounter).export_option2 Then rsw.Fields(pomstlpec).Value = tsxdni.jednotlive_NPV(pomcounter) - tsxdni2.jednotlive_NPV(pomcounter)
                        Case 2
                            If typodchodovNPV(pomcounter).export_option1 Then rsw.Fields(pomstlpec).Value = tsxsum.jednotlive_NPV(pomcounter) - tsxsum2.jednotlive_NPV(pomcounter)
                        Case 3
                            rsw.Fields(pomstlpec).Value = intcislo
                        Case 6
                            rsw.Fields(pomstlpec).Value = vyspom
                        Case 7
                            rsw.Fields(pomstlpec).Value = dtm
                    End Select
                Next pomstlpec

                rsw.Update()
                Call posledna_zmena()
            End If
        Next pomcounter
        ' Same scheme for typodchodovPracovne.
        For pomcounter = 1 To typodchodovPracovne(0).pocet + 1
            ' These custom types are exported apart from the fixed pracovne category at position
            ' 52. Each keeps its own jednotlive_Pracovne baseline entry.
            If tsxsum.jednotlive_Pracovne(pomcounter) - tsxsum2.jednotlive_Pracovne(pomcounter) <> 0 And typodchodovPracovne(pomcounter).export_check1 Then
                rsw.AddNew()
                For pomstlpec = 0 To PocetStlpcov
                    Select Case x1(pomstlpec)
                        Case 0
                            rsw.Fields(pomstlpec).Value = strCislo
                        Case 1
                            rsw.Fields(pomstlpec).Value = typodchodovPracovne(pomcounter).export_Text1
                        Case 5
                            If typodchodovPracovne(pomcounter).export_option2 Then rsw.Fields(pomstlpec).Value = tsxdni.jednotlive_Pracovne(pomcounter) - tsxdni2.jednotlive_Pracovne(pomcounter)
                        Case 2
                            If typodchodovPracovne(pomcounter).export_option1 Then rsw.Fields(pomstlpec).Value = tsxsum.jednotlive_Pracovne(pomcounter) - tsxsum2.jednotlive_Pracovne(pomcounter)
                        Case 3
                            rsw.Fields(pomstlpec).Value = intcislo
                        Case 6
                            rsw.Fields(pomstlpec).Value = vyspom
                        Case 7
                            rsw.Fields(pomstlpec).Value = dtm
                    End Select
                Next pomstlpec

                rsw.Update()
                Call posledna_zmena()
            End If
        Next pomcounter
        ' Same scheme for typodchodovPrestavka.
        For pomcounter = 1 To typodchodovPrestavka(0).pocet + 1
            ' Prestavka is the last custom group, so its rows are the last ones this call adds to
            ' rsw.
            If tsxsum.jednotlive_Prestavka(pomcounter) - tsxsum2.jednotlive_Prestavka(pomcounter) <> 0 And typodchodovPrestavka(pomcounter).export_check1 Then
                rsw.AddNew()
                For pomstlpec = 0 To PocetStlpcov
                    Select Case x1(pomstlpec)
                        Case 0
                            rsw.Fields(pomstlpec).Value = strCislo
                        Case 1
                            rsw.Fields(pomstlpec).Value = typodchodovPrestavka(pomcounter).export_Text1
                        Case 5
                            If typodchodovPrestavka(pomcounter).export_option2 Then rsw.Fields(pomstlpec).Value = tsxdni.jednotlive_Prestavka(pomcounter) - tsxdni2.jednotlive_Prestavka(pomcounter)
                        Case 2
                            If typodchodovPrestavka(pomcounter).export_option1 Then rsw.Fields(pomstlpec).Value = tsxsum.jednotlive_Prestavka(pomcounter) - tsxsum2.jednotlive_Prestavka(pomcounter)
                        Case 3
                            rsw.Fields(pomstlpec).Value = intcislo
                        Case 6
                            rsw.Fields(pomstlpec).Value = vyspom
                        Case 7
                            rsw.Fields(pomstlpec).Value = dtm
                    End Select
                Next pomstlpec

                rsw.Update()
                Call posledna_zmena()
            End If
        Next pomcounter


        ' All exportpam reads are done at this point.
        rs.Close()

        ' Reached only when every row above was written without error. The current totals become
        ' the baseline, so the next export sends only what accrues after this one. Every field
        ' used in a difference above must be copied here, or its amount would be exported again
        ' next time.
        tsxsum2.smena1 = tsxsum.smena1
        ' Fields are copied one at a time, not as a whole structure. A field missing from this
        ' list, or from the tsxpre2 and tsxdni2 lists, keeps its old baseline.
        tsxsum2.Smena2 = tsxsum.Smena2
        tsxsum2.Smena3 = tsxsum.Smena3
        tsxsum2.PS = tsxsum.PS
        tsxsum2.RD = tsxsum.RD
        tsxsum2.PN = tsxsum.PN
        tsxsum2.OCR = tsxsum.OCR
        tsxsum2.NV = tsxsum.NV
        tsxsum2.NVO = tsxsum.NVO
        tsxsum2.NVN = tsxsum.NVN
        tsxsum2.SC = tsxsum.SC
        ' NC is tested on tsxsum at position 6, so this copy stops the same change from triggering
        ' that row again.
        tsxsum2.NC = tsxsum.NC
        tsxsum2.IN_Renamed = tsxsum.IN_Renamed
        tsxsum2.NL = tsxsum.NL
        tsxsum2.Sum = tsxsum.Sum
        tsxsum2.HVRS = tsxsum.HVRS
        tsxsum2.PPO = tsxsum.PPO
        tsxsum2.PNO = tsxsum.PNO
        tsxsum2.PNA = tsxsum.PNA
        tsxsum2.PSO = tsxsum.PSO
        tsxsum2.PNE = tsxsum.PNE
        tsxsum2.PSV = tsxsum.PSV
        tsxsum2.nlpv = tsxsum.nlpv
        tsxsum2.nlnpv = tsxsum.nlnpv
        tsxsum2.nlmd = tsxsum.nlmd
        tsxsum2.rppv = tsxsum.rppv
        tsxsum2.rpnpv = tsxsum.rpnpv
        tsxsum2.zpdpv = tsxsum.zpdpv
        tsxsum2.zpdnpv = tsxsum.zpdnpv
        tsxsum2.pn3 = tsxsum.pn3
        ' pracovne and prddpp are copied here as well, matching their blocks at positions 52 and
        ' 33.
        tsxsum2.pracovne = tsxsum.pracovne
        tsxsum2.prddpp = tsxsum.prddpp
        tsxsum2.MD = tsxsum.MD
        tsxsum2.pohotovost = tsxsum.pohotovost
        tsxsum2.Pohotovostdoma = tsxsum.Pohotovostdoma
        tsxsum2.PN2 = tsxsum.PN2

        ' The prnc rows are triggered by tsxsum but write tsxpre, so each needs its tsxsum2 copy
        ' here and its tsxpre2 copy below.
        tsxsum2.prncpo = tsxsum.prncpo
        tsxsum2.prncno = tsxsum.prncno
        tsxsum2.prncso = tsxsum.prncso
        tsxsum2.prncne = tsxsum.prncne
        tsxsum2.prncsv = tsxsum.prncsv
        tsxsum2.prncddpp = tsxsum.prncddpp


        ' Uses the same index range as the export loops, so every exported custom type gets its
        ' baseline advanced.
        For kz = 1 To typodchodovSC(0).pocet + 1
            ' Only indices 1 to pocet + 1 are copied. The baseline at index 0 is left as it was.
            tsxsum2.jednotlive_SC(kz) = tsxsum.jednotlive_SC(kz)
        Next kz
        For kz = 1 To typodchodovPV(0).pocet + 1
            tsxsum2.jednotlive_PV(kz) = tsxsum.jednotlive_PV(kz)
        Next kz
        For kz = 1 To typodchodovNPV(0).pocet + 1
            tsxsum2.jednotlive_NPV(kz) = tsxsum.jednotlive_NPV(kz)
        Next kz
        For kz = 1 To typodchodovPracovne(0).pocet + 1
            tsxsum2.jednotlive_Pracovne(kz) = tsxsum.jednotlive_Pracovne(kz)
        Next kz
        For kz = 1 To typodchodovPrestavka(0).pocet + 1
            tsxsum2.jednotlive_Prestavka(kz) = tsxsum.jednotlive_Prestavka(kz)
        Next kz

        ' tsxpre2 is the baseline for the categories whose written hours come from tsxpre, such as
        ' NC, PPO and the prnc fields.
        tsxpre2.smena1 = tsxpre.smena1
        tsxpre2.Smena2 = tsxpre.Smena2
        tsxpre2.Smena3 = tsxpre.Smena3
        tsxpre2.PS = tsxpre.PS
        tsxpre2.RD = tsxpre.RD
        tsxpre2.PN = tsxpre.PN
        tsxpre2.OCR = tsxpre.OCR
        tsxpre2.NV = tsxpre.NV
        tsxpre2.NVO = tsxpre.NVO
        tsxpre2.NVN = tsxpre.NVN
        tsxpre2.SC = tsxpre.SC
        tsxpre2.NC = tsxpre.NC
        tsxpre2.IN_Renamed = tsxpre.IN_Renamed
        tsxpre2.NL = tsxpre.NL
        ' tsxpre2 receives the full field list, including fields such as Sum whose rows never read
        ' tsxpre, so the three baselines move together.
        tsxpre2.Sum = tsxpre.Sum
        tsxpre2.HVRS = tsxpre.HVRS
        tsxpre2.PPO = tsxpre.PPO
        tsxpre2.PNO = tsxpre.PNO
        tsxpre2.PNA = tsxpre.PNA
        tsxpre2.PSO = tsxpre.PSO
        tsxpre2.PNE = tsxpre.PNE
        tsxpre2.PSV = tsxpre.PSV
        tsxpre2.nlpv = tsxpre.nlpv
        tsxpre2.nlnpv = tsxpre.nlnpv
        tsxpre2.nlmd = tsxpre.nlmd
        tsxpre2.rppv = tsxpre.rppv
        tsxpre2.rpnpv = tsxpre.rpnpv
        tsxpre2.zpdpv = tsxpre.zpdpv
        tsxpre2.zpdnpv = tsxpre.zpdnpv
        tsxpre2.pn3 = tsxpre.pn3
        tsxpre2.pracovne = tsxpre.pracovne
        tsxpre2.prddpp = tsxpre.prddpp
        tsxpre2.MD = tsxpre.MD
        tsxpre2.pohotovost = tsxpre.pohotovost
        tsxpre2.Pohotovostdoma = tsxpre.Pohotovostdoma
        tsxpre2.PN2 = tsxpre.PN2

        tsxpre2.prncpo = tsxpre.prncpo
        tsxpre2.prncno = tsxpre.prncno
        tsxpre2.prncso = tsxpre.prncso
        tsxpre2.prncne = tsxpre.prncne
        tsxpre2.prncsv = tsxpre.prncsv
        tsxpre2.prncddpp = tsxpre.prncddpp

        For kz = 1 To typodchodovSC(0).pocet + 1
            ' The order of these loops has no effect, because each one copies only its own array.
            tsxpre2.jednotlive_SC(kz) = tsxpre.jednotlive_SC(kz)
        Next kz
        For kz = 1 To typodchodovPracovne(0).pocet + 1
            tsxpre2.jednotlive_Pracovne(kz) = tsxpre.jednotlive_Pracovne(kz)
        Next kz
        For kz = 1 To typodchodovPV(0).pocet + 1
            tsxpre2.jednotlive_PV(kz) = tsxpre.jednotlive_PV(kz)
        Next kz
        For kz = 1 To typodchodovNPV(0).pocet + 1
            tsxpre2.jednotlive_NPV(kz) = tsxpre.jednotlive_NPV(kz)
        Next kz
        For kz = 1 To typodchodovPrestavka(0).pocet + 1
            tsxpre2.jednotlive_Prestavka(kz) = tsxpre.jednotlive_Prestavka(kz)
        Next kz

        ' tsxdni2 is the baseline for the days columns. Without it, days would be sent again at
        ' their full accumulated value.
        tsxdni2.smena1 = tsxdni.smena1
        ' Every days baseline advances here, even for categories whose row was skipped because
        ' field 1 was false or field 2 was false.
        tsxdni2.Smena2 = tsxdni.Smena2
        tsxdni2.Smena3 = tsxdni.Smena3
        tsxdni2.PS = tsxdni.PS
        tsxdni2.RD = tsxdni.RD
        tsxdni2.PN = tsxdni.PN
        tsxdni2.OCR = tsxdni.OCR
        tsxdni2.NV = tsxdni.NV
        tsxdni2.NVO = tsxdni.NVO
        tsxdni2.NVN = tsxdni.NVN
        tsxdni2.SC = tsxdni.SC
        tsxdni2.NC = tsxdni.NC
        tsxdni2.IN_Renamed = tsxdni.IN_Renamed
        tsxdni2.NL = tsxdni.NL
        tsxdni2.Sum = tsxdni.Sum
        tsxdni2.HVRS = tsxdni.HVRS
        tsxdni2.PPO = tsxdni.PPO
        tsxdni2.PNO = tsxdni.PNO
        tsxdni2.PNA = tsxdni.PNA
        tsxdni2.PSO = tsxdni.PSO
        tsxdni2.PNE = tsxdni.PNE
        tsxdni2.PSV = tsxdni.PSV
        tsxdni2.nlpv = tsxdni.nlpv
        tsxdni2.nlnpv = tsxdni.nlnpv
        tsxdni2.nlmd = tsxdni.nlmd
        tsxdni2.rppv = tsxdni.rppv
        tsxdni2.rpnpv = tsxdni.rpnpv
        tsxdni2.zpdpv = tsxdni.zpdpv
        tsxdni2.zpdnpv = tsxdni.zpdnpv
        tsxdni2.pn3 = tsxdni.pn3
        tsxdni2.pracovne = tsxdni.pracovne
        tsxdni2.prddpp = tsxdni.prddpp
        tsxdni2.MD = tsxdni.MD
        tsxdni2.pohotovost = tsxdni.pohotovost
        tsxdni2.Pohotovostdoma = tsxdni.Pohotovostdoma
        tsxdni2.PN2 = tsxdni.PN2

        tsxdni2.prncpo = tsxdni.prncpo
        tsxdni2.prncno = tsxdni.prncno
        tsxdni2.prncso = tsxdni.prncso
        tsxdni2.prncne = tsxdni.prncne
        tsxdni2.prncsv = tsxdni.prncsv
        tsxdni2.prncddpp = tsxdni.prncddpp


        For kz = 1 To typodchodovSC(0).pocet + 1
            ' Same index range as the export loops, applied to the days arrays.
            tsxdni2.jednotlive_SC(kz) = tsxdni.jednotlive_SC(kz)
        Next kz

        For kz = 1 To typodchodovPV(0).pocet + 1
            tsxdni2.jednotlive_PV(kz) = tsxdni.jednotlive_PV(kz)
        Next kz

        For kz = 1 To typodchodovNPV(0).pocet + 1
            tsxdni2.jednotlive_NPV(kz) = tsxdni.jednotlive_NPV(kz)
        Next kz

        For kz = 1 To typodchodovPracovne(0).pocet + 1
            tsxdni2.jednotlive_Pracovne(kz) = tsxdni.jednotlive_Pracovne(kz)
        Next kz

        For kz = 1 To typodchodovPrestavka(0).pocet + 1
            tsxdni2.jednotlive_Prestavka(kz) = tsxdni.jednotlive_Prestavka(kz)
        Next kz

        ' Signals to the caller that this employee was exported completely.
        vyslzapis3 = True
        ' This exit keeps the success path from running on into the chyba handler.
        Exit Function
' Reached on any error above. The baselines keep the values from the previous export, so the next
' run computes its differences against those again.
chyba:
        ' rs may already be closed, so an error from Close is passed over.
        On Error GoTo -1
        ' The error state was cleared on the line above, which is required before another On Error
        ' handler can take effect inside an error handler.
        On Error Resume Next
        rs.Close()
        ' An error while reporting is routed to Chyba2 so that a message is still shown.
        On Error GoTo Chyba2
        ' When chyba1 is set, the error is dropped without a message and vyslzapis3 keeps the
        ' value it had before this call.
        If chyba1 Then Exit Function
        ' The user decides whether to continue: OK sets vyslzapis3 to True and Cancel sets it to
        ' False. The message names the employee and the column kind taken from
        ' polozky(x1(pomstlpec)).
        vyslzapis3 = msgbox1("Chyba pri zápise do súboru. Veľké číslo, alebo zle nastavený export " & crlf & " Zamestnanec """ & poslcislo & """ pri skúške o zápis """ & polozky(x1(pomstlpec)) & """", MsgBoxStyle.OkCancel, "", Nothing, Nothing) = MsgBoxResult.Ok
        ' Without this exit, control would fall through into Chyba2 and show its message as well.
        Exit Function
' Reached when the first message itself fails. A shorter message offers the same OK or Cancel
' choice unless chyba1 is set.
Chyba2:
        ' When chyba1 is set, this path also ends without a message, and vyslzapis3 keeps its
        ' earlier value.
        If Not chyba1 Then
            ' Only the OK button gives True. Cancel, or any other result, sets vyslzapis3 to
            ' False.
            vyslzapis3 = msgbox1("Chyba pri zapise do suboru", MsgBoxStyle.OkCancel, "", Nothing, Nothing) = MsgBoxResult.Ok
        End If
    End Function

End Class
