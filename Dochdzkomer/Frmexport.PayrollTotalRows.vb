Partial Class Frmexport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one export row per attendance total that is non-zero and enabled, first for the fixed
    ''' totals in a set order and then for each custom type list. dtm is written into every column
    ''' mapped to code 7. Rows committed before an error stay written.
    ''' </summary>
    Private Sub zapis2(ByVal dtm As String)
        'zapíš tabuľky prítomnosť
        Dim index As String, nesuc As Object, pocet As String
        ' The status text set here is not reset anywhere in this method, on the success path or in
        ' the handler. It stays on screen until other code replaces it.
        SetWorkState("Prebieha zapis dát")
        ' This exit comes before the error handler is armed and before any recordset is opened, so
        ' nothing is shown and nothing needs closing.
        If IsNothing(poslcislo) Then Exit Sub
        ' From here on, any runtime error jumps to chybatu. Rows already passed to Update remain
        ' in the export table.
        On Error GoTo chybatu
        ' One recordset variable serves three queries in turn: the employee row from Persons, the
        ' department row from Oddelenia and then the settings rows from exportpam. Each earlier
        ' query is closed before the variable is assigned again, so the handler only has to close
        ' whatever rs1 holds at the moment of the error.
        Dim rs1 As DAO.Recordset
        ' Apostrophes are doubled so a name containing one stays inside the SQL string literal.
        rs1 = datadb.OpenRecordset("Select * from Persons where name='" & Replace(poslcislo & "", "'", "''") & "'")
        ' MoveFirst raises when no person matches, and that goes to the handler. With duplicate
        ' names only the first row is used.
        rs1.MoveFirst()
        ' A Null index becomes 0. Because index is declared String, it is held and written as "0".
        index = IIf(IsDBNull(rs1.Fields(15).Value), 0, rs1.Fields(15).Value)
        ' A Null field 0 is replaced before it reaches the columns mapped to 6.
        nesuc = IIf(IsDBNull(rs1.Fields(0).Value), "", rs1.Fields(0).Value)
        ' Field 12 is read without a Null check and becomes the department key in the next query.
        pocet = rs1.Fields(12).Value
        ' index, nesuc and pocet were already copied into locals, so closing the Persons recordset
        ' here does not change the values written into the export rows below.
        rs1.Close()
        ' pocet is concatenated without quotes, so oindex is compared as a number and pocet must
        ' hold a numeric value.
        rs1 = datadb.OpenRecordset("Select * from Oddelenia where oindex=" & pocet)
        ' A missing department raises here and takes the handler path.
        rs1.MoveFirst()
        ' Oddelenie is read once per call. The same value goes into every column mapped to code 3
        ' of every row this call adds, both for the fixed totals and for the custom type loops.
        Dim Oddelenie As String
        ' A Null department name becomes 0 and is held as "0" in the String variable.
        Oddelenie = IIf(IsDBNull(rs1.Fields(2).Value), 0, rs1.Fields(2).Value)
        ' After this close, rs1 refers only to exportpam until the end of the method or the
        ' handler.
        rs1.Close()
        ' Settings rows are read strictly by position with no ORDER BY. Each MoveNext below moves
        ' to the row of the next total, so the stored row order must match the order of the
        ' blocks. Positions run 0 to 52, so the table needs at least 53 rows. A missing row leaves
        ' the cursor at EOF, and the next Fields read raises into the handler.
        rs1 = datadb.OpenRecordset("Select * from exportpam")
        ' i is an Object reused by every column loop, by the eleven-step skip loop and by the
        ' handler's message. When the skip loop finishes, i holds 11. An error raised in the PS
        ' condition, before its own column loop resets i, makes the detailed message look up
        ' x1(11).
        Dim i As Object
        ' MoveFirst places the cursor on position 0, the settings row for the Sum total. An empty
        ' exportpam table raises here, before this call adds any export row, so the handler runs
        ' with nothing written for this employee.
        rs1.MoveFirst()
        ' Not applies to the comparison, so a row is written only when the total is non-zero and
        ' the settings flag in field 1 is true. A zero total writes nothing. And does not
        ' short-circuit, so field 1 is read even when the total is zero.
        If Not tsxsum.Sum = 0 And rs1.Fields(1).Value Then
            ' Values set after AddNew are kept only if Update is reached. An error in between
            ' leaves the new row uncommitted.
            rsw.AddNew()
            ' PocetStlpcov is an inclusive upper bound. x1 maps each export column to an item
            ' code: 0 is the employee index, 1 the settings label, 2 the total, 3 the department,
            ' 5 the day count, 6 Persons field 0 and 7 dtm. Columns with any other code are never
            ' assigned here.
            For i = 0 To PocetStlpcov
                ' The switch runs once per export column. For example, with PocetStlpcov = 3 and
                ' x1 = {0, 1, 2, 7}, a Sum row gets index in column 0 and the settings label in
                ' column 1. It gets the total in column 2 only when field 3 allows it, and dtm in
                ' column 3. Two columns mapped to the same code both receive the same value.
                Select Case x1(i)
                    Case 0
                        ' index is the same in every row this call writes, so all rows for one
                        ' employee share this key column whatever total they carry.
                        rsw.Fields(i).Value = index
                    Case 1
                        ' The label comes from settings field 0, not from the employee, so every
                        ' employee's row for this total carries the same text.
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        ' With field 3 (Hodiny) false, the total column stays unassigned on the new row and
                        ' the row is still written.
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.Sum
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        ' Field 2 (Dni) gates the day count from tsxdni in the same way field 3 gates
                        ' the total.
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.Sum
                    Case 6
                        ' Like index, nesuc is read once per call, so every row for this employee
                        ' repeats the same Persons field 0 value.
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        ' dtm goes into the row exactly as the caller passed it. Every row of this
                        ' call carries the same string, whatever total the row holds.
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            ' posledna_zmena runs once for each row that reaches Update.
            rsw.Update()
            posledna_zmena()
        End If

        ' From here on each block moves one settings row forward and repeats the pattern above for
        ' the next total.
        rs1.MoveNext()
        ' HVRS uses settings position 1. The flag, the label and both value switches in this block
        ' are read from this row, so enabling or disabling HVRS in exportpam has no effect on the
        ' Sum row above.
        If Not tsxsum.HVRS = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        ' With field 3 of position 1 false, the HVRS row is still added when the
                        ' total is non-zero and field 1 is true, but its total column stays
                        ' unassigned.
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.HVRS
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.HVRS
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' smena1 uses position 2, reached by the second MoveNext after MoveFirst. The same flag
        ' and switch rules as Sum apply.
        rs1.MoveNext()
        If Not tsxsum.smena1 = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.smena1
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.smena1
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' Smena2 uses position 3.
        rs1.MoveNext()
        If Not tsxsum.Smena2 = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.Smena2
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.Smena2
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' Smena3 uses position 4.
        rs1.MoveNext()
        If Not tsxsum.Smena3 = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.Smena3
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.Smena3
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' The fixed SC total uses position 5. It is separate from the per-type SC entries written
        ' by the first custom loop near the end, so one call can add both a fixed SC row and
        ' individual SC rows.
        rs1.MoveNext()
        If Not tsxsum.SC = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.SC
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.SC
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' NC uses position 6.
        rs1.MoveNext()
        If Not tsxsum.NC = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.NC
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.NC
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' NV uses position 7.
        rs1.MoveNext()
        If Not tsxsum.NV = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.NV
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.NV
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' RD uses position 8.
        rs1.MoveNext()
        If Not tsxsum.RD = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.RD
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.RD
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' PN uses position 9. PN2 and pn3 are separate totals with their own settings rows further
        ' down, at positions 36 and 50.
        rs1.MoveNext()
        If Not tsxsum.PN = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.PN
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.PN
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' OCR uses position 10.
        rs1.MoveNext()
        If Not tsxsum.OCR = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.OCR
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.OCR
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' NVO uses position 11.
        rs1.MoveNext()
        If Not tsxsum.NVO = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.NVO
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.NVO
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' NVN uses position 12.
        rs1.MoveNext()
        If Not tsxsum.NVN = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.NVN
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.NVN
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' NL uses position 13.
        rs1.MoveNext()
        If Not tsxsum.NL = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.NL
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.NL
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' IN_Renamed uses position 14. It is the last total in the first group where settings
        ' fields 2 and 3 switch the day count and the total.
        rs1.MoveNext()
        If Not tsxsum.IN_Renamed = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.IN_Renamed
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.IN_Renamed
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' This move lands on position 15. Inserting, deleting or reordering a row anywhere earlier
        ' in exportpam shifts every later total onto a different settings row, and no error shows
        ' it. Each later block then reads another total's flag and label.
        rs1.MoveNext()
        ' From PPO (position 15) through PNA (position 20), and later for PS and the prncpo to
        ' prncddpp totals, settings fields 2 and 3 have no effect. The total is always written and
        ' no column mapped to 5 is filled.
        If Not tsxsum.PPO = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        ' The total is assigned unconditionally here. For example, a settings row
                        ' whose field 3 is false still exports the PPO value, whereas the same
                        ' setting on positions 0 to 14 leaves the total column empty.
                        rsw.Fields(i).Value = tsxsum.PPO
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' PNO uses position 16.
        rs1.MoveNext()
        If Not tsxsum.PNO = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.PNO
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' PSO uses position 17.
        rs1.MoveNext()
        If Not tsxsum.PSO = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.PSO
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' PNE uses position 18.
        rs1.MoveNext()
        If Not tsxsum.PNE = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.PNE
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' PSV uses position 19.
        rs1.MoveNext()
        If Not tsxsum.PSV = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.PSV
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' PNA uses position 20, the last row read before the skip loop.
        rs1.MoveNext()
        If Not tsxsum.PNA = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.PNA
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' Eleven MoveNext calls step from the PNA settings row (0-based position 20) to position
        ' 31. The ten rows in between are skipped and none of their totals is exported.
        For i = 0 To 10
            ' Each pass advances one settings row. When the loop ends, the cursor is on position
            ' 31 and i, shared with the column loops, holds 11.
            rs1.MoveNext()
        Next

        ' PS uses settings row 31.
        If Not tsxsum.PS = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.PS
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' Two moves skip one settings row, so prddpp uses position 33.
        rs1.MoveNext() : rs1.MoveNext()
        ' prddpp, at position 33, follows the same rule as PS and the prncpo group although the
        ' comment above PPO does not list it. Its block never reads settings fields 2 and 3,
        ' always assigns the total and fills no day column.
        If Not tsxsum.prddpp = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.prddpp
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' MD uses position 34. From here through PN2 the gated rule returns: field 3 switches the
        ' total and field 2 switches the day count from tsxdni.
        rs1.MoveNext()
        If Not tsxsum.MD = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.MD
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.MD
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' pohotovost uses position 35. It is a separate total from Pohotovostdoma at position 51,
        ' and each follows only its own settings row.
        rs1.MoveNext()
        If Not tsxsum.pohotovost = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.pohotovost
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.pohotovost
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' PN2 uses position 36, the last gated total before the prncpo group.
        rs1.MoveNext()
        If Not tsxsum.PN2 = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.PN2
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.PN2
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' prncpo uses position 37 and starts a run of six ungated totals that ends with prncddpp
        ' at position 42.
        rs1.MoveNext()
        If Not tsxsum.prncpo = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.prncpo
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' prncno uses position 38.
        rs1.MoveNext()
        If Not tsxsum.prncno = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.prncno
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' prncso uses position 39.
        rs1.MoveNext()
        If Not tsxsum.prncso = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.prncso
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' prncne uses position 40.
        rs1.MoveNext()
        If Not tsxsum.prncne = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.prncne
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' prncsv uses position 41.
        rs1.MoveNext()
        If Not tsxsum.prncsv = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.prncsv
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' prncddpp uses position 42, the last of the ungated run.
        rs1.MoveNext()
        If Not tsxsum.prncddpp = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        rsw.Fields(i).Value = tsxsum.prncddpp
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' nlpv uses position 43. From here to the last fixed total, the day count and the total
        ' are again switched by settings fields 2 and 3.
        rs1.MoveNext()
        If Not tsxsum.nlpv = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.nlpv
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.nlpv
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' nlnpv uses position 44.
        rs1.MoveNext()
        If Not tsxsum.nlnpv = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.nlnpv
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.nlnpv
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' nlmd uses position 45.
        rs1.MoveNext()
        If Not tsxsum.nlmd = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.nlmd
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.nlmd
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' rppv uses position 46.
        rs1.MoveNext()
        If Not tsxsum.rppv = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.rppv
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.rppv
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' rpnpv uses position 47.
        rs1.MoveNext()
        If Not tsxsum.rpnpv = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.rpnpv
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.rpnpv
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' zpdpv uses position 48.
        rs1.MoveNext()
        If Not tsxsum.zpdpv = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.zpdpv
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.zpdpv
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' zpdnpv uses position 49.
        rs1.MoveNext()
        If Not tsxsum.zpdnpv = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.zpdnpv
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.zpdnpv
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        rs1.MoveNext()
        ' pn3 uses settings row 50, Pohotovostdoma row 51 and pracovne row 52, the last one read.
        If Not tsxsum.pn3 = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.pn3
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.pn3
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' Pohotovostdoma has its own settings row, separate from pohotovost, so enabling one of
        ' them in exportpam leaves the other unchanged.
        rs1.MoveNext()
        If Not tsxsum.Pohotovostdoma = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.Pohotovostdoma
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.Pohotovostdoma
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' This is the last settings row read. Any rows in exportpam after position 52 are never
        ' consulted.
        rs1.MoveNext()
        If Not tsxsum.pracovne = 0 And rs1.Fields(1).Value Then
            rsw.AddNew()
            For i = 0 To PocetStlpcov
                Select Case x1(i)
                    Case 0
                        rsw.Fields(i).Value = index
                    Case 1
                        rsw.Fields(i).Value = rs1.Fields(0).Value
                    Case 2
                        If rs1.Fields(3).Value Then rsw.Fields(i).Value = tsxsum.pracovne
                    Case 3
                        rsw.Fields(i).Value = Oddelenie
                    Case 5
                        If rs1.Fields(2).Value Then rsw.Fields(i).Value = tsxdni.pracovne
                    Case 6
                        rsw.Fields(i).Value = nesuc
                    Case 7
                        rsw.Fields(i).Value = dtm
                End Select
            Next i
            rsw.Update()
            posledna_zmena()
        End If

        ' PRIPRAV DO ZAPISOVANIA polozky

        Dim r As Short
        ' Element 0 holds only the count, and entries run from 1 to pocet + 1 inclusive. For
        ' example, pocet = 3 visits r = 1 to 4, so the array and jednotlive_SC need at least pocet
        ' + 2 slots. An index past the bound raises into the handler.
        For r = 1 To typodchodovSC(0).pocet + 1 'SC
            ' Custom types ignore exportpam. The enable flag, label and value switches come from
            ' the type entry itself, and a zero total still writes no row.
            If Not tsxsum.jednotlive_SC(r) = 0 And typodchodovSC(r).export_check1 Then
                ' Custom SC rows are added only after every fixed-total row of the call, so in
                ' insertion order they follow the pracovne row.
                rsw.AddNew()
                For i = 0 To PocetStlpcov
                    Select Case x1(i)
                        Case 0
                            rsw.Fields(i).Value = index
                        Case 1
                            rsw.Fields(i).Value = typodchodovSC(r).export_Text1
                        Case 5
                            ' For example, with export_option1 true and export_option2 false, the
                            ' row carries the type's total in columns mapped to 2 and leaves
                            ' columns mapped to 5 unassigned. The reverse setting gives a row with
                            ' only the day count.
                            If typodchodovSC(r).export_option2 Then rsw.Fields(i).Value = tsxdni.jednotlive_SC(r)
                        Case 3
                            rsw.Fields(i).Value = Oddelenie
                        Case 2
                            If typodchodovSC(r).export_option1 Then rsw.Fields(i).Value = tsxsum.jednotlive_SC(r)
                        Case 6
                            rsw.Fields(i).Value = nesuc
                        Case 7
                            rsw.Fields(i).Value = dtm
                    End Select
                Next i
                rsw.Update()
                posledna_zmena()
            End If
        Next

        ' Same bounds and rules as the SC loop, applied to the PV entries.
        For r = 1 To typodchodovPV(0).pocet + 1 'PV
            ' PV entries are visited only after all SC entries. Because the bound is pocet + 1, a
            ' list whose count is 0 still visits entry 1 once.
            If Not tsxsum.jednotlive_PV(r) = 0 And typodchodovPV(r).export_check1 Then
                rsw.AddNew()
                For i = 0 To PocetStlpcov
                    Select Case x1(i)
                        Case 0
                            rsw.Fields(i).Value = index
                        Case 1
                            rsw.Fields(i).Value = typodchodovPV(r).export_Text1
                        Case 5
                            If typodchodovPV(r).export_option2 Then rsw.Fields(i).Value = tsxdni.jednotlive_PV(r)
                        Case 3
                            rsw.Fields(i).Value = Oddelenie
                        Case 2
                            If typodchodovPV(r).export_option1 Then rsw.Fields(i).Value = tsxsum.jednotlive_PV(r)
                        Case 6
                            rsw.Fields(i).Value = nesuc
                        Case 7
                            rsw.Fields(i).Value = dtm
                    End Select
                Next i
                rsw.Update()
                posledna_zmena()
            End If
        Next

        ' Same bounds and rules as the SC loop, applied to the NPV entries.
        For r = 1 To typodchodovNPV(0).pocet + 1
            ' The NPV loop differs from the PV loop only in the arrays it reads. A zero total in
            ' jednotlive_NPV skips the entry even when its export_check1 is set.
            If Not tsxsum.jednotlive_NPV(r) = 0 And typodchodovNPV(r).export_check1 Then
                rsw.AddNew()
                For i = 0 To PocetStlpcov
                    Select Case x1(i)
                        Case 0
                            rsw.Fields(i).Value = index
                        Case 1
                            rsw.Fields(i).Value = typodchodovNPV(r).export_Text1
                        Case 5
                            If typodchodovNPV(r).export_option2 Then rsw.Fields(i).Value = tsxdni.jednotlive_NPV(r)
                        Case 3
                            rsw.Fields(i).Value = Oddelenie
                        Case 2
                            If typodchodovNPV(r).export_option1 Then rsw.Fields(i).Value = tsxsum.jednotlive_NPV(r)
                        Case 6
                            rsw.Fields(i).Value = nesuc
                        Case 7
                            rsw.Fields(i).Value = dtm
                    End Select
                Next i
                rsw.Update()
                posledna_zmena()
            End If
        Next

        ' Same bounds and rules as the SC loop, applied to the Pracovne entries.
        For r = 1 To typodchodovPracovne(0).pocet + 1
            ' These per-type Pracovne totals are independent of the fixed tsxsum.pracovne row at
            ' position 52. One call can write both kinds.
            If Not tsxsum.jednotlive_Pracovne(r) = 0 And typodchodovPracovne(r).export_check1 Then
                rsw.AddNew()
                For i = 0 To PocetStlpcov
                    Select Case x1(i)
                        Case 0
                            rsw.Fields(i).Value = index
                        Case 1
                            rsw.Fields(i).Value = typodchodovPracovne(r).export_Text1
                        Case 5
                            If typodchodovPracovne(r).export_option2 Then rsw.Fields(i).Value = tsxdni.jednotlive_Pracovne(r)
                        Case 3
                            rsw.Fields(i).Value = Oddelenie
                        Case 2
                            If typodchodovPracovne(r).export_option1 Then rsw.Fields(i).Value = tsxsum.jednotlive_Pracovne(r)
                        Case 6
                            rsw.Fields(i).Value = nesuc
                        Case 7
                            rsw.Fields(i).Value = dtm
                    End Select
                Next i
                rsw.Update()
                posledna_zmena()
            End If
        Next

        ' Same bounds and rules as the SC loop, applied to the Prestavka entries.
        For r = 1 To typodchodovPrestavka(0).pocet + 1
            ' The Prestavka loop runs last, so on a successful call its rows are the final rows
            ' this method adds to rsw.
            If Not tsxsum.jednotlive_Prestavka(r) = 0 And typodchodovPrestavka(r).export_check1 Then
                rsw.AddNew()
                For i = 0 To PocetStlpcov
                    Select Case x1(i)
                        Case 0
                            rsw.Fields(i).Value = index
                        Case 1
                            rsw.Fields(i).Value = typodchodovPrestavka(r).export_Text1
                        Case 5
                            If typodchodovPrestavka(r).export_option2 Then rsw.Fields(i).Value = tsxdni.jednotlive_Prestavka(r)
                        Case 3
                            rsw.Fields(i).Value = Oddelenie
                        Case 2
                            If typodchodovPrestavka(r).export_option1 Then rsw.Fields(i).Value = tsxsum.jednotlive_Prestavka(r)
                        Case 6
                            rsw.Fields(i).Value = nesuc
                        Case 7
                            rsw.Fields(i).Value = dtm
                    End Select
                Next i
                rsw.Update()
                posledna_zmena()
            End If
        Next

        ' Only rs1 is closed. rsw is never closed in this method and stays open for further calls.
        rs1.Close()

        ' On this success path chyba1 keeps whatever value it had. A suppression requested before
        ' a call that completes without error therefore still applies to the next call.
        Exit Sub
' The detailed message uses i, which holds the export column being assigned when the error came
' from a column loop. After other errors it holds whatever value i last had.
chybatu:
        ' rs1 is closed before the second handler is armed. It may already be closed, so an error
        ' from Close is passed over.
        On Error GoTo -1
        ' Resume Next covers only the Close on the next line, because the On Error line after it
        ' replaces this setting.
        On Error Resume Next
        ' If the error came from the first OpenRecordset, rs1 is still Nothing, and the failing
        ' Close is passed over as well.
        rs1.Close()
        ' An error while building the detailed message falls back to the generic message below.
        On Error GoTo chybatu2
        ' chyba1 set to True suppresses both messages for this call only.
        If Not chyba1 Then
            ' The message names the employee by poslcislo and the item by looking up the column's
            ' code in polozky. For example, a failure while assigning a column mapped to code 2
            ' shows polozky(2).
            msgbox1("Chyba pri zápise do súboru. Veľké číslo" & crlf & " Zamestnanec """ & poslcislo & """ pri skúške o zápis """ & polozky(x1(i)) & """", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        End If
        ' Skips the generic message once the detailed one has been handled.
        GoTo koniec
' Execution runs on from this label into koniec without a jump, so the reset below also follows
' the generic message.
chybatu2:
        If Not chyba1 Then
            msgbox1("Chyba pri zápise do súboru ", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        End If
' koniec is reached either by the jump after the detailed message or by falling through from
' chybatu2. The Exit Sub before the handler keeps the success path away from it.
koniec:
        ' chyba1 is cleared on every error exit, so suppression must be requested again before
        ' each call.
        chyba1 = False
    End Sub
End Class
