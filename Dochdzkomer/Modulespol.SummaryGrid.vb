' Fills a flex grid with the summary for the selected item. Accumulated values come from tsxsum,
' parallel figures from tsxdni and comparison values from tsxpre, with labels from pamkody, tabsum
' and the typodchodov tables. The grid is obtained through GetSummaryGrid and cleared. It then
' gets up to three optional top rows chosen by frmzobrazsumar flags, a total row, and one appended
' row per nonzero figure; SumRows counts the rows from the total row on. Every cell is addressed
' through TextArray as row times Cols plus column, so .Rows must grow before a new row's cells are
' written. Repainting is off during the fill, and the work state text is set at the start and
' cleared at the end.
Partial Module Modulespol
    ''' <summary>
    ''' When ignori_settrs is True, the three optional top rows are skipped and the grid is cut back
    ''' to two rows before the total row is written, leaving the header row, the total row and the
    ''' appended detail rows. The parameter is declared ByRef but is only read here.
    ''' </summary>
    Public Sub ShowSumar(Optional ByRef ignori_settrs As Boolean = False)
        ' Starts as Nothing. GetSummaryGrid is called with it before the With block, and every grid
        ' access below dereferences it.
        Dim MSFGrid As AxMSFlexGridLib.AxMSFlexGrid = Nothing
        Dim i As Short
        Dim vsl As Decimal

        '------------------------------------------------------------------------------------------- SUMAR
        GetSummaryGrid(MSFGrid)

        ' Sets the status text shown while the grid is rebuilt; SetWorkState("") at the end of the
        ' method clears it again.
        SetWorkState(TEXT45 & " pre " & SelectedName)

        With MSFGrid

            'Pociatocne nastavenie
            .Cols = 6
            ' Redraw stays False until every cell is written, so the control does not repaint
            ' after each TextArray call; the matching Redraw = True is near the end, and any early
            ' exit added between them would leave the grid without repainting.
            .Redraw = False
            ' Clears every cell of the previous layout. Cols is already 6 here, but Rows still
            ' holds the count from the last display, so for example 10 old rows give flat indexes
            ' 0 to 59.
            For i = 0 To .Rows * .Cols - 1
                .set_TextArray(i, "")
            Next


            ' Each of the three flags is added as a row count, so they are used as 0 or 1 values.
            ' Row 0 stays on top, rows from 1 take the enabled optional rows in the order POL, POL
            ' BS, PSV, and the last row takes the total. Example: flags 6 and 20 set and 19 clear
            ' give Rows = 4, POL in row 1, PSV in row 2 and the total in row 3.
            .Rows = 2 + frmzobrazsumar(6) + frmzobrazsumar(19) + frmzobrazsumar(20)


            'POL
            If frmzobrazsumar(6) = 1 And ignori_settrs = False Then

                ' .Cols plus a column addresses row 1. The label goes to column zobrazpamkod, the
                ' optional tsxdni figure to column 1 + zobrazpamkod, and the hours to column 1 +
                ' frmzobrazsumar(7) + zobrazpamkod. When flag 7 is 0, the hours move left into the
                ' slot the tsxdni figure would use.
                .set_TextArray(.Cols + 0 + zobrazpamkod, frmzobrazsumcapcheck1)
                If frmzobrazsumar(7) = 1 Then .set_TextArray(.Cols + 1 + zobrazpamkod, Math.Round(tsxdni.PSV, 2))              'POL
                .set_TextArray(.Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxdni.PNO, 2)) & " h")

            End If

            'POL BS
            If frmzobrazsumar(19) = 1 And ignori_settrs = False Then

                ' The POL BS row index is 1 + frmzobrazsumar(6), so it lands in row 1 when the POL
                ' row is disabled and in row 2 when it is shown.
                .set_TextArray((1 + frmzobrazsumar(6)) * .Cols + 0 + zobrazpamkod, frmmain_Sumar_1)
                If frmzobrazsumar(7) = 1 Then .set_TextArray((1 + frmzobrazsumar(6)) * .Cols + 1 + zobrazpamkod, Math.Round(tsxdni.PSO, 2))              'POL BS
                .set_TextArray((1 + frmzobrazsumar(6)) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxdni.PNE, 2)) & " h")

            End If

            'PSV
            If frmzobrazsumar(20) = 1 And ignori_settrs = False Then

                ' The PSV row sits below whichever of the POL and POL BS rows are enabled: row 3
                ' with both shown, row 1 with neither.
                .set_TextArray((1 + frmzobrazsumar(6) + frmzobrazsumar(19)) * .Cols + 0 + zobrazpamkod, frmmain_Sumar_2)

                'Sum(PPSV)
                vsl = 0
                For i = 1 To typodchodovNPV(0).pocet + 1
                    ' NPV entries count only when positive, while the four groups below count any
                    ' nonzero value, so a negative NPV amount is left out of vsl.
                    If tsxsum.jednotlive_NPV(i) > 0 Then
                        vsl = vsl + tsxsum.jednotlive_NPV(i)
                    End If
                Next

                For i = 1 To typodchodovPrestavka(0).pocet + 1
                    If tsxsum.jednotlive_Prestavka(i) <> 0 Then
                        vsl = vsl + tsxsum.jednotlive_Prestavka(i)
                    End If
                Next

                For i = 1 To typodchodovSC(0).pocet + 1
                    If tsxsum.jednotlive_SC(i) <> 0 Then
                        vsl = vsl + tsxsum.jednotlive_SC(i)
                    End If
                Next

                For i = 1 To typodchodovPracovne(0).pocet + 1
                    If tsxsum.jednotlive_Pracovne(i) <> 0 Then
                        vsl = vsl + tsxsum.jednotlive_Pracovne(i)
                    End If
                Next

                For i = 1 To typodchodovPV(0).pocet + 1
                    If tsxsum.jednotlive_PV(i) <> 0 Then
                        vsl = vsl + tsxsum.jednotlive_PV(i)
                    End If
                Next


                If ignori_settrs = True Then
                    .set_TextArray((1 + frmzobrazsumar(6) + frmzobrazsumar(19)) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxdni.PNO - tsxsum.RD - tsxsum.PS - tsxsum.PN - tsxsum.OCR - tsxsum.IN_Renamed - tsxsum.NVO - tsxsum.NL - tsxsum.Sum - tsxsum.nlnpv - tsxsum.nlpv - tsxsum.nlmd - tsxsum.zpdnpv - tsxsum.zpdpv - tsxsum.rpnpv - tsxsum.rppv - tsxsum.pn3 - tsxsum.PN2 - tsxsum.pohotovost - tsxsum.Pohotovostdoma - tsxsum.MD + vsl - hod_cez_sob, 2)) & " h")      'PSV
                Else
                    ' The PSV hours are PNO minus the listed tsxsum categories, plus vsl, minus
                    ' hod_cez_sob, rounded to two decimals before preved_hod formats them. PS is
                    ' subtracted only when settings field 67 is true; otherwise IIf puts 0 in its
                    ' place. Example with the other subtracted fields at 0: PNO 160, RD 8, PS 4
                    ' with field 67 true, vsl 2 and hod_cez_sob 0 give 160 - 8 - 4 + 2 = 150.
                    .set_TextArray((1 + frmzobrazsumar(6) + frmzobrazsumar(19)) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxdni.PNO - tsxsum.RD - IIf(settrs.Fields(67).Value, tsxsum.PS, 0) - tsxsum.PN - tsxsum.OCR - tsxsum.IN_Renamed - tsxsum.NVO - tsxsum.NL - tsxsum.Sum - tsxsum.nlnpv - tsxsum.nlpv - tsxsum.nlmd - tsxsum.zpdnpv - tsxsum.zpdpv - tsxsum.rpnpv - tsxsum.rppv - tsxsum.pn3 - tsxsum.PN2 - tsxsum.pohotovost - tsxsum.Pohotovostdoma - tsxsum.MD + vsl - hod_cez_sob, 2)) & " h")      'PSV
                End If

            End If

            ' SumRows starts at 2 whether or not optional top rows were written, and each row
            ' appended below adds exactly one to it alongside .Rows.
            SumRows = 2

            ' With ignori_settrs True, the top rows were never filled, so the grid shrinks to the
            ' header row plus the total row, and the total lands in row 1.
            If ignori_settrs = True Then .Rows = 2

            'Sumar rows
            dbgSumarView()

            ' The total row is the current last row, Rows - 1. pamkody(0) goes to column 0 and
            ' tabsum(0) to column zobrazpamkod; when zobrazpamkod is 0, both target the same cell
            ' and the tabsum label replaces the code.
            .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(0))
            .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(0))
            ' This guard precedes the figure cells of each row and lifts the column count to 3 if
            ' it has dropped to 2 or fewer, so the hours and comparison columns stay addressable.
            ' It runs before the later indexes are computed, because those indexes depend on Cols.
            If .Cols <= 2 Then .Cols = 3
            ' The tsxdni figure is written only when flag 7 is 1, and its column index then equals
            ' 1 + zobrazpamkod, one to the left of the hours.
            If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.Sum, 2))
            ' Example with Cols 6, flag 7 = 1 and zobrazpamkod = 1, with the total in row 2: code
            ' index 12, label index 13, tsxdni figure index 14 and hours index 15. On rows that
            ' compare with tsxpre, that value would fall in column 4.
            .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.Sum, 2)) & " h")

            ' From here on, each nonzero category appends one row. .Rows grows first so that
            ' (.Rows - 1) * .Cols addresses the new row; then the code, label, optional tsxdni
            ' figure and tsxsum hours are written. Zero categories add no row, so row positions
            ' depend on the data.
            If tsxsum.HVRS <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                ' pamkody and tabsum have separate index orders; both use 1 here, but later rows
                ' pair different indexes.
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(1))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(1))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.HVRS, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.HVRS, 2)) & " h")

            End If

            ' The three shift rows use pamkody and tabsum indexes 2 to 4. Each appears only when
            ' its tsxsum total is nonzero, whatever the tsxdni value is.
            If tsxsum.smena1 <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(2))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(2))
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.smena1, 2))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.smena1, 2)) & " h")


            End If

            If tsxsum.Smena2 <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(3))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(3))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.Smena2, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.Smena2, 2)) & " h")


            End If

            If tsxsum.Smena3 <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(4))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(4))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.Smena3, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.Smena3, 2)) & " h")


            End If

            If tsxsum.PS <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                ' PS pairs pamkody(31) with tabsum(5), so a new category needs its own index in
                ' each table.
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(31))       'PS
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(5))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.PS, 2))              'PS
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PS, 2)) & " h")                       'PS

            End If

            ' RD, PN and OCR are among the fields the PSV formula subtracts, but here each is
            ' listed from its own tsxsum total.
            If tsxsum.RD <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(8))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(6))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.RD, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.RD, 2)) & " h")

            End If

            If tsxsum.PN <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(9))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(7))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.PN, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PN, 2)) & " h")

            End If

            If tsxsum.OCR <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(10))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(8))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.OCR, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.OCR, 2)) & " h")

            End If

            ' MD, both pohotovost rows, PN2 and pn3 use pamkody indexes between 37 and 55 and
            ' tabsum indexes between 24 and 44. Check both tables when adding or reordering a row.
            If tsxsum.MD <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(39))       'MD
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(24))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.MD, 2))             'MD
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.MD, 2)) & " h")                    'MD

            End If

            If tsxsum.pohotovost <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(38))       'pohotovost
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(25))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.pohotovost, 2))             'pohotovost
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.pohotovost, 2)) & " h")                    'pohotovost

            End If

            If tsxsum.Pohotovostdoma <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(55))       'pohotovostdoma
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(44))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.Pohotovostdoma, 2))             'pohotovostdoma
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.Pohotovostdoma, 2)) & " h")                    'pohotovostdoma

            End If

            If tsxsum.PN2 <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(37))       'PN2
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(26))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.PN2, 2))             'PN2
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PN2, 2)) & " h")                    'PN2

            End If

            If tsxsum.pn3 <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(54))       'PN3
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(40))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.pn3, 2))             'PN3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.pn3, 2)) & " h")                    'PN3

            End If

            ' NV gets a row but is not among the PSV subtractions, while NVO is both shown here
            ' and subtracted there.
            If tsxsum.NV <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(7))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(9))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.NV, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.NV, 2)) & " h")

            End If

            If tsxsum.NVO <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(11))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(10))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.NVO, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.NVO, 2)) & " h")

            End If

            ' Detail rows for each NPV type put the type's popis, indented by three spaces, in
            ' column zobrazpamkod, and write no code to column 0. Unlike the vsl loop, any nonzero
            ' amount gets a row, negative included.
            For i = 1 To typodchodovNPV(0).pocet + 1
                If tsxsum.jednotlive_NPV(i) <> 0 Then
                    .Rows = .Rows + 1
                    SumRows = SumRows + 1
                    .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "   " & typodchodovNPV(i).popis)
                    If .Cols <= 2 Then .Cols = 3
                    If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.jednotlive_NPV(i), 2))
                    .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.jednotlive_NPV(i), 2)) & " h")
                End If
            Next

            ' Only break types whose pv_Renamed is False are listed here; those with True are
            ' listed after the PV detail rows. Each break type therefore appears in one of the two
            ' loops.
            For i = 1 To typodchodovPrestavka(0).pocet + 1
                If tsxsum.jednotlive_Prestavka(i) <> 0 And typodchodovPrestavka(i).pv_Renamed = False Then
                    .Rows = .Rows + 1
                    SumRows = SumRows + 1
                    .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "   " & typodchodovPrestavka(i).popis)
                    If .Cols <= 2 Then .Cols = 3
                    If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.jednotlive_Prestavka(i), 2))
                    .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.jednotlive_Prestavka(i), 2)) & " h")
                End If
            Next

            ' NVN is displayed but takes no part in the PSV figure.
            If tsxsum.NVN <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(12))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(11))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.NVN, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.NVN, 2)) & " h")

            End If

            ' The pracovne total comes first, then its per-type rows; those per-type amounts also
            ' feed vsl above.
            If tsxsum.pracovne <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(56))       'pracovne
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(45))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.pracovne, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.pracovne, 2)) & " h")

            End If

            For i = 1 To typodchodovPracovne(0).pocet + 1
                If tsxsum.jednotlive_Pracovne(i) <> 0 Then
                    .Rows = .Rows + 1
                    SumRows = SumRows + 1
                    .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "   " & typodchodovPracovne(i).popis)
                    If .Cols <= 2 Then .Cols = 3
                    If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.jednotlive_Pracovne(i), 2))
                    .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.jednotlive_Pracovne(i), 2)) & " h")
                End If
            Next

            ' The SC total is followed by its per-type rows. The per-type amounts feed vsl, while
            ' the SC total is not among the PSV subtractions.
            If tsxsum.SC <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(61))       'SC
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(12))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.SC, 2))     'SC
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.SC, 2)) & " h")            'SC

            End If

            For i = 1 To typodchodovSC(0).pocet + 1
                If tsxsum.jednotlive_SC(i) <> 0 Then
                    .Rows = .Rows + 1
                    SumRows = SumRows + 1
                    .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "   " & typodchodovSC(i).popis)
                    If .Cols <= 2 Then .Cols = 3
                    If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.jednotlive_SC(i), 2))
                    .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.jednotlive_SC(i), 2)) & " h")
                End If
            Next


            'NC
            If tsxsum.NC <> 0 And frmzobrazsumar(8) = 1 Then

                ' Besides a nonzero total, the NC row needs flag 8 set to 1.
                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(6))
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(13))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.NC, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.NC, 2)) & " h")
                ' The next column shows tsxpre's NC only when it differs from tsxsum's, so an
                ' empty cell there means the two match. Example: tsxsum 12 and tsxpre 10 put 10 h
                ' beside 12 h.
                If tsxsum.NC <> tsxpre.NC Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.NC, 2)) & " h")

            End If

            ' The IN category appears under the name IN_Renamed in both tsxsum and tsxdni.
            If tsxsum.IN_Renamed <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(14))       'IN
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(14))             'IN
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.IN_Renamed, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.IN_Renamed, 2)) & " h")


            End If

            ' PV detail rows come next, followed by the break types whose pv_Renamed is True.
            For i = 1 To typodchodovPV(0).pocet + 1
                If tsxsum.jednotlive_PV(i) <> 0 Then
                    .Rows = .Rows + 1
                    SumRows = SumRows + 1
                    .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "   " & typodchodovPV(i).popis)
                    If .Cols <= 2 Then .Cols = 3
                    If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.jednotlive_PV(i), 2))       'PPVp
                    .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.jednotlive_PV(i), 2)) & " h")                'PPVp
                End If
            Next

            For i = 1 To typodchodovPrestavka(0).pocet + 1
                If tsxsum.jednotlive_Prestavka(i) <> 0 And typodchodovPrestavka(i).pv_Renamed = True Then
                    .Rows = .Rows + 1
                    SumRows = SumRows + 1
                    .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "   " & typodchodovPrestavka(i).popis)
                    If .Cols <= 2 Then .Cols = 3
                    If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.jednotlive_Prestavka(i), 2))
                    .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.jednotlive_Prestavka(i), 2)) & " h")
                End If
            Next

            ' NL, nlpv, nlnpv, nlmd, rppv, rpnpv, zpdpv and zpdnpv are all subtracted in the PSV
            ' figure, and each is listed only when its tsxsum total is nonzero.
            If tsxsum.NL <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(13))       'NL
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(15))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.NL, 2))

                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.NL, 2)) & " h")        'NL sum

            End If
            If tsxsum.nlpv <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(47))       'nlpv
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(33))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.nlpv, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.nlpv, 2)) & " h")

            End If
            If tsxsum.nlnpv <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(48))       'nlnpv
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(34))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.nlnpv, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.nlnpv, 2)) & " h")

            End If
            If tsxsum.nlmd <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(49))       'nlmd
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(35))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.nlmd, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.nlmd, 2)) & " h")

            End If

            If tsxsum.rppv <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(50))       'rppv
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(36))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.rppv, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.rppv, 2)) & " h")

            End If
            If tsxsum.rpnpv <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(51))       'rpnpv
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(37))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.rpnpv, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.rpnpv, 2)) & " h")

            End If

            If tsxsum.zpdpv <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(52))       'zpdpv
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(38))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.zpdpv, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.zpdpv, 2)) & " h")

            End If
            If tsxsum.zpdnpv <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(53))       'zpdnpv
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(39))
                If .Cols <= 2 Then .Cols = 3
                If frmzobrazsumar(7) = 1 Then .set_TextArray((.Rows - 1) * .Cols + frmzobrazsumar(7) + zobrazpamkod, Math.Round(tsxdni.zpdnpv, 2))
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.zpdnpv, 2)) & " h")

            End If

            ' This condition ORs one term for each block from the PNA sum through the DPP row
            ' below, so the spacer and heading rows appear only when at least one of those rows
            ' can follow. A changed block condition below needs the matching change here. Flags
            ' are combined with And against comparison results; True is -1, so a flag of 1 gives a
            ' nonzero result and the term holds.
            If ((tsxsum.PNA + (tsxsum.prncno * frmzobrazsumar2(13)) + (tsxsum.prncpo * frmzobrazsumar2(14)) + (tsxsum.prncso * frmzobrazsumar2(24)) + (tsxsum.prncne * frmzobrazsumar2(25)) <> 0) And frmzobrazsumar(0)) Or (tsxsum.PSO <> 0 And frmzobrazsumar(1)) Or (tsxsum.PNE <> 0 And frmzobrazsumar(2)) Or (tsxsum.PSV <> 0 And frmzobrazsumar(3)) Or (tsxsum.PPO + (tsxsum.prncpo * frmzobrazsumar(16)) <> 0 And frmzobrazsumar(4)) Or (tsxsum.PNO + (tsxsum.prncno * frmzobrazsumar(17)) <> 0 And frmzobrazsumar(5)) Or (tsxsum.prddpp <> 0 And frmzobrazsumar(9)) Or (tsxsum.prncpo <> 0 And frmzobrazsumar(10)) Or (tsxsum.prncno <> 0 And frmzobrazsumar(11)) Or (tsxsum.prncso <> 0 And frmzobrazsumar(12)) Or (tsxsum.prncne <> 0 And frmzobrazsumar(13)) Or (tsxsum.prncsv <> 0 And frmzobrazsumar(14)) Or (tsxsum.prncddpp <> 0 And frmzobrazsumar(15)) Or (tsxsum.prncso * frmzobrazsumar2(15)) + (tsxsum.prncne * frmzobrazsumar2(16)) + tsxsum.prncddpp * (frmzobrazsumar2(15)) <> 0 Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                ' The first appended row is a blank spacer, and the second carries the tabsum(16)
                ' heading in the label column.
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "")
                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(16))
            End If


            ' The PNA sum adds prnc amounts weighted by frmzobrazsumar2 entries 13, 14, 24 and 25,
            ' each used as a multiplier, so 0 leaves that amount out. Example: PNA 10, prncno 2
            ' with entry 13 at 1, prncpo 3 with entry 14 at 0, the rest 0, gives 12 h. This row
            ' and the prnc rows after it write no tsxdni figure.
            If (tsxsum.PNA + (tsxsum.prncno * frmzobrazsumar2(13)) + (tsxsum.prncpo * frmzobrazsumar2(14)) + (tsxsum.prncso * frmzobrazsumar2(24)) + (tsxsum.prncne * frmzobrazsumar2(25)) <> 0 And frmzobrazsumar(0)) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(20))       'PNAsum
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(17))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PNA + (tsxsum.prncno * frmzobrazsumar2(13)) + (tsxsum.prncpo * frmzobrazsumar2(14)) + (tsxsum.prncso * frmzobrazsumar2(24)) + (tsxsum.prncne * frmzobrazsumar2(25)), 2)) & " h")     'PNAsum
                ' The same weighted sum is built from tsxpre and written in the next column only
                ' when it differs from the tsxsum sum.
                If tsxsum.PNA + (tsxsum.prncno * frmzobrazsumar2(13)) + (tsxsum.prncpo * frmzobrazsumar2(14)) + (tsxsum.prncso * frmzobrazsumar2(24)) + (tsxsum.prncne * frmzobrazsumar2(25)) <> tsxpre.PNA + (tsxpre.prncno * frmzobrazsumar2(13)) + (tsxpre.prncpo * frmzobrazsumar2(14)) + (tsxpre.prncso * frmzobrazsumar2(24)) + (tsxpre.prncne * frmzobrazsumar2(25)) Then
                    .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(tsxpre.PNA + (tsxpre.prncno * frmzobrazsumar2(13)) + (tsxpre.prncpo * frmzobrazsumar2(14)) + (tsxpre.prncso * frmzobrazsumar2(24)) + (tsxpre.prncne * frmzobrazsumar2(25))) & " h")       'PNAsum
                End If

            End If
            ' Each prnc row has its own display flag, 10 to 15, and shows tsxpre's value beside
            ' the total only when the two differ.
            If tsxsum.prncpo <> 0 And frmzobrazsumar(10) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(41))       'prncpo
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(27))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.prncpo, 2)) & " h")     'prncpo
                If tsxsum.prncpo <> tsxpre.prncpo Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(tsxpre.prncpo) & " h")     'prncpo

            End If
            If tsxsum.prncno <> 0 And frmzobrazsumar(11) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(42))       'prncno
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(28))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.prncno, 2)) & " h")     'prncno
                If tsxsum.prncno <> tsxpre.prncno Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(tsxpre.prncno) & " h")     'prncno

            End If
            If tsxsum.prncso <> 0 And frmzobrazsumar(12) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(43))       'prncso
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(29))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.prncso, 2)) & " h")     'prncso
                If tsxsum.prncso <> tsxpre.prncso Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.prncso, 2)) & " h")     'prncso

            End If
            If tsxsum.prncne <> 0 And frmzobrazsumar(13) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(44))       'prncne
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(30))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.prncne, 2)) & " h")     'prncne
                If tsxsum.prncne <> tsxpre.prncne Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.prncne, 2)) & " h")     'prncne

            End If
            If tsxsum.prncsv <> 0 And frmzobrazsumar(14) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(45))       'prncsv
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(31))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.prncsv, 2)) & " h")     'prncsv
                If tsxsum.prncsv <> tsxpre.prncsv Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.prncsv, 2)) & " h")     'prncsv

            End If
            If tsxsum.prncddpp <> 0 And frmzobrazsumar(15) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(46))       'prncddpp
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(32))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.prncddpp, 2)) & " h")     'prncddpp
                If tsxsum.prncddpp <> tsxpre.prncddpp Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.prncddpp, 2)) & " h")     'prncddpp

            End If

            ' The PSO and PNE rows use flags 1 and 2 and compare with tsxpre the same way.
            If tsxsum.PSO <> 0 And frmzobrazsumar(1) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(17))       'PSOP
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(18))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PSO, 2)) & " h")      'PSOP
                If tsxsum.PSO <> tsxpre.PSO Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.PSO, 2)) & " h")      'PSOP

            End If
            If tsxsum.PNE <> 0 And frmzobrazsumar(2) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(18))       'PNEP
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(19))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PNE, 2)) & " h")      'PNEP
                If tsxsum.PNE <> tsxpre.PNE Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.PNE, 2)) & " h")      'PNEP

            End If
            ' frmzobrazsumar(18) multiplies prncsv before it is added to PSV. Example: PSV 20 and
            ' prncsv 5 with flag 18 = 1 give 25 h, while 0 shows 20 h; the tsxpre comparison uses
            ' the same formula.
            If tsxsum.PSV + (tsxsum.prncsv * frmzobrazsumar(18)) <> 0 And frmzobrazsumar(3) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(19))       'PSVP
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(20))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PSV + (tsxsum.prncsv * frmzobrazsumar(18)), 2)) & " h")       'PSVP
                If tsxsum.PSV + (tsxsum.prncsv * frmzobrazsumar(18)) <> tsxpre.PSV + (tsxpre.prncsv * frmzobrazsumar(18)) Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.PSV + (tsxpre.prncsv * frmzobrazsumar(18)), 2)) & " h")       'PSVP

            End If
            ' PPO adds prncpo times flag 16 in the same way, and PNO below adds prncno times flag
            ' 17.
            If tsxsum.PPO + (tsxsum.prncpo * frmzobrazsumar(16)) <> 0 And frmzobrazsumar(4) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(15))       'PPOp
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(21))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PPO + (tsxsum.prncpo * frmzobrazsumar(16)), 2)) & " h")       'PPOp
                If tsxsum.PPO + (tsxsum.prncpo * frmzobrazsumar(16)) <> tsxpre.PPO + (tsxpre.prncpo * frmzobrazsumar(16)) Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.PPO + (tsxpre.prncpo * frmzobrazsumar(16)), 2)) & " h")       'PPOp

            End If
            If tsxsum.PNO + (tsxsum.prncno * frmzobrazsumar(17)) <> 0 And frmzobrazsumar(5) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(16))       'PNOP
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(22))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.PNO + (tsxsum.prncno * frmzobrazsumar(17)), 2)) & " h")     'PNOP
                If tsxsum.PNO + (tsxsum.prncno * frmzobrazsumar(17)) <> tsxpre.PNO + (tsxpre.prncno * frmzobrazsumar(17)) Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.PNO + (tsxpre.prncno * frmzobrazsumar(17)), 2)) & " h")     'PNOP
            End If
            ' prddpp is shown under flag 9 and compared with tsxpre like the rows above.
            If tsxsum.prddpp <> 0 And frmzobrazsumar(9) Then

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, pamkody(40))       'prddpp
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tabsum(23))
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.prddpp, 2)) & " h")      'prddpp
                If tsxsum.prddpp <> tsxpre.prddpp Then .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxpre.prddpp, 2)) & " h")      'prddpp

            End If

            ' The DPP row has an empty code cell and the fixed label "DPP:". Its amount is prncso
            ' and prncddpp, each weighted by frmzobrazsumar2(15), plus prncne weighted by
            ' frmzobrazsumar2(16). Example: prncso 4, prncne 2, prncddpp 1, entry 15 at 1 and
            ' entry 16 at 0 give 5 h.
            If (tsxsum.prncso * frmzobrazsumar2(15)) + (tsxsum.prncne * frmzobrazsumar2(16)) + tsxsum.prncddpp * (frmzobrazsumar2(15)) <> 0 Then
                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0, "")
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "DPP:")
                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round((tsxsum.prncso * frmzobrazsumar2(15)) + (tsxsum.prncne * frmzobrazsumar2(16)) + tsxsum.prncddpp * (frmzobrazsumar2(15)), 2)) & " h")
            End If

            'ZAKAZKY
            If zobrazene_zakazky_sumar = True And tsxdni.pocet_zak > 0 Then

                ' The order block needs zobrazene_zakazky_sumar True and at least one order in
                ' tsxdni. It adds a spacer row with its figure cells cleared, then a heading row
                ' from nazstlpc 26 to 28.
                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "")

                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, "")
                .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, "")

                .Rows = .Rows + 1
                SumRows = SumRows + 1
                .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, "       " & nazstlpc(26))

                If .Cols <= 2 Then .Cols = 3
                .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, nazstlpc(27))
                .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, nazstlpc(28))

                ' One row per order from 1 to tsxdni.pocet_zak. The name comes from tsxdni, the
                ' first figure is tsxdni's time and the second is tsxsum's time for the same
                ' index, so tsxsum.Zakcas must hold at least pocet_zak entries. Unlike the other
                ' rows, the tsxdni value sits in the hours column rather than the flag 7 column.
                For i = 1 To tsxdni.pocet_zak

                    .Rows = .Rows + 1
                    SumRows = SumRows + 1
                    .set_TextArray((.Rows - 1) * .Cols + 0 + zobrazpamkod, tsxdni.Zaknaz(i))
                    .set_TextArray((.Rows - 1) * .Cols + 1 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxdni.Zakcas(i), 2)) & " h")
                    .set_TextArray((.Rows - 1) * .Cols + 2 + frmzobrazsumar(7) + zobrazpamkod, preved_hod(Math.Round(tsxsum.Zakcas(i), 2)) & " h")

                Next

            End If

            ' Repainting resumes only after every row is in place.
            .Redraw = True
            ' When there is more than the header row, row 1 becomes current and ColSel extends the
            ' selection to the last column. The colon places both statements under the If.
            If .Rows > 1 Then .Row = 1 : .ColSel = .Cols - 1

        End With

        ' Clears the status text set before the grid was rebuilt.
        SetWorkState("")

    End Sub

End Module
