' Fills the dbgDoch grid with a day view of attendance records from a caller-supplied query,
' giving a block of rows to each person in the persons table. A first pass sizes the grid: f
' becomes 27 plus 3 for each Type 0 record of the person who has the most of them. A second pass
' walks each person's records and sends each one to a branch chosen by spectyp, field 11 and field
' 10. That branch either merges the record into an earlier row, found by scanning upward, or
' writes it to the row at col. State that lives across records includes col (the current grid
' row), i (the first column of the current time triple), predos_hod (a pinned row), predosltp (the
' last shift letter) and cc (a temporary marker row). After filling, the code trims blank rows at
' the end, fits some column widths, hides unused columns, shows a head count and brings up the
' summary grid.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The query text is read only: it is kept in DochSQLex and opened twice as a dynaset, once for
    ''' sizing and once for filling.
    ''' </summary>
    Public Sub ShowVedladnes(ByRef sql As String)
        Dim pocet As Short, skluz_zac_smeny As DateTime
        With Me
            .tbToolbar.Items(33).Enabled = False
            Call nulujTSX(tsxdni)
            Call nulujTSX(tsxsum)
            Call nulujTSX(tsxpre)

            DochSQLex = sql
            Dim r As Short, riadok As Short, bodcol As Short, j As Short, cc As Short, povt As Boolean, f As Short, i As Short
            Dim node As String, predosltp As Short, found As Boolean
            predosltp = -1 : cc = -1 : node = ""
            SetWorkState(TEXT44)
            dochpecrs = Nothing
            dochpecrs = datadb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' FirstSumDay and LastSumDay take field 8 of whichever records the query's own ORDER
            ' BY puts first and last; on an empty result both keep their earlier values.
            If Not dochpecrs.EOF Then dochpecrs.MoveFirst() : FirstSumDay = CDate(dochpecrs.Fields(8).Value)
            If Not dochpecrs.EOF Then dochpecrs.MoveLast() : LastSumDay = CDate(dochpecrs.Fields(8).Value)
            Dim meno As DAO.Recordset, sekcia1 As Short
            Dim pecrs As DAO.Recordset
            Dim col, row, predos_hod As Short
            Dim cappreh As Boolean
            Dim hodiny As Decimal, stsx As String, ttsx, vstsx As Object
            Dim aux() As Boolean
            Dim mensie2 As Integer

            ' Each person with a Pindex below 5000 gets a block of rows, in name1 order; Pindex
            ' (field 1) selects that person's records.
            meno = datadb.OpenRecordset("Select name,Pindex from persons where pindex<5000 order by name1 ", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' 27 columns is the minimum layout, which holds the name column, one time triple and
            ' the fixed columns from f-23 to f.
            f = 27
            With dbgDoch
                .Redraw = False
                meno.MoveFirst()
                Do While Not meno.EOF
                    ' In DAO, Filter affects only recordsets opened afterwards from dochpecrs, so
                    ' pecrs holds just this person's records.
                    dochpecrs.Filter = "Pindex=" & meno.Fields(1).Value
                    pecrs = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    If pocet > f Then f = pocet
                    pocet = 27
                    If Not pecrs.NoMatch Then
                        pecrs.FindFirst("(Type = 0)")
                        Do While Not pecrs.NoMatch
                            ' Each Type 0 record adds one three-column time triple; for example, a
                            ' person with two such records gives pocet 33, so f becomes 33 and
                            ' triples sit at columns 1-3, 4-6 and 7-9.
                            pocet = pocet + 3
                            pecrs.FindNext("(Type = 0)")
                        Loop
                    End If
                    meno.MoveNext()
                    If pocet > f Then f = pocet
                    pecrs.Close()
                Loop
            End With

            ' aux(k) becomes True once column k gets a non-empty GetOdchodType text; only entries
            ' 3, 6, 9 and so on are set and later read.
            ReDim aux(f)
            For r = 0 To f
                aux(r) = False
            Next
            If SelectedIndex >= 5000 Then SelectedIndex = 0
            ' settrs stays open for the whole fill, because GetProperty2, the field 14 and field 6
            ' reads, and TSxx all use it per person or per record.
            settrs = datadb.OpenRecordset("SELECT * FROM Settings  ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            dochpecrs = Nothing
            ' A fresh dynaset is opened here, so the person filter left on the earlier one no
            ' longer applies, and the day range is read again.
            dochpecrs = datadb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not dochpecrs.EOF Then dochpecrs.MoveFirst() : FirstSumDay = CDate(dochpecrs.Fields(8).Value)
            If Not dochpecrs.EOF Then dochpecrs.MoveLast() : LastSumDay = CDate(dochpecrs.Fields(8).Value)
            Debug.Print(dochpecrs.Name)

            With dbgDoch
                .Redraw = False
                .Clear()
                ' Every existing cell is blanked before Rows changes, because the upward scans
                ' below treat any non-blank cell as occupied.
                For r = 0 To .Rows * .Cols - 1
                    .TextArray(r) = ""
                Next r
                .Rows = dochpecrs.RecordCount + 1
                ' Cells are addressed as gridRow*(f+1)+column and also as gridRow*.Cols+column, so
                ' the code relies on the grid having f+1 columns after this call.
                Call dbgDochMAX1(f)
                ' From here on, col is a grid row index and row is often a column index, although
                ' the upward scans also use row as a row index.
                col = 1 : dbgDoch.TextArray(0) = nazstlpc(11)
                dbgDoch.ColWidth(0) = 2000

                meno.MoveFirst()
                Do While Not meno.EOF
                    predosltp = -1
                    dochpecrs.Filter = "Pindex=" & meno.Fields(1).Value
                    pecrs = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    If .Rows <= col Then .Rows = col + 1
                    ' Column 0 of a person's first row holds the name; blocks of later rows
                    ' usually leave column 0 blank.
                    .TextArray(col * (f + 1) + 0) = meno.Fields(0).Value
                    ' Clears columns 1 to f-4 of the starting row; the last four columns, f-3 to
                    ' f, are not cleared here.
                    For row = 1 To f - 3 - 1
                        .TextArray(col * (f + 1) + row) = ""
                    Next
                    ' i is the first column of the time triple being filled: 1, then 4, 7 and so
                    ' on. A predos_hod of 0 means no row is pinned.
                    i = 1 : predos_hod = 0
                    If Not pecrs.NoMatch Then
                        hodiny = 0
                        ' GetProperty2 runs before fields 14 and 6 are read, so those reads come
                        ' from whichever Settings record it leaves current.
                        GetProperty2(settrs, CInt(meno.Fields(1).Value), skluz_zac_smeny, True) : sekcia1 = settrs.Fields(14).Value
                        cappreh = settrs.Fields(6).Value
                        ' Only records of Type 0 to 5 are visited, in the recordset's own order.
                        pecrs.FindFirst("(Type = 0 OR Type = 1 OR Type = 2 OR Type = 3 OR Type = 4 OR Type = 5)")
                        Do While Not pecrs.NoMatch
                            'pri odchode
                            If predosltp > 0 And pecrs.Fields(4).Value < 4 AndAlso _
                             predosltp <> Strings.Left(GetSmena(pecrs.Fields(4).Value, IIf(IsDBNull(pecrs.Fields(65).Value), 0, pecrs.Fields(65).Value)), 1) Then
                                ' The step runs only when the shift letter changes, meaning the
                                ' first character of the GetSmena result differs from the letter
                                ' stored from the last normal record.
                                predosltp = Strings.Left(GetSmena(pecrs.Fields(4).Value, IIf(IsDBNull(pecrs.Fields(65).Value), 0, pecrs.Fields(65).Value)), 1)
                                bodcol = col
                                ' The start is kept inside the grid; if col is already past the
                                ' last row, the scan starts at Rows-1.
                                If bodcol > .Rows - 1 Then bodcol = .Rows - 1
                                GoTo L27
L28:
                                bodcol = bodcol - 1
L27:
                                ' Walks bodcol upward past rows whose name, first time and
                                ' shift-code columns (0, 1 and f-20) are all blank. It stops at
                                ' the first occupied row or at row 0.
                                If bodcol > 0 And _
                                    .TextArray(bodcol * .Cols) = "" And _
                                    .TextArray(bodcol * .Cols + 1) = "" And _
                                    .TextArray(bodcol * (f + 1) + (f - 3 - 17)) = "" Then GoTo L28
                                ' bodcol becomes the first free row after the last occupied one,
                                ' and i restarts at the first time triple for the new shift.
                                bodcol = bodcol + 1 : i = 1
                                If cc <> -1 Then .TextArray(cc * .Cols) = "" : cc = -1
                                If .TextArray(bodcol * .Cols) = "" Then .TextArray(bodcol * .Cols) = "k" : cc = bodcol
                            End If
                            'odchod bez príchod
                            If col > 0 AndAlso (.TextArray((col - 1) * .Cols + 0) = meno.Fields(0).Value And _
                             .RowHeight(col - 1) = 0) Then
                                .TextArray(col * .Cols + 0) = .TextArray((col - 1) * .Cols + 0)
                            End If
                            ' Because of the Or True, this block runs for every record whatever
                            ' field 10 holds.
                            If pecrs.Fields(10).Value <> 2 Or True Then 'suma
                                ' When spectyp is 2, the record is merged by the text key in field
                                ' 67, which is kept in column f-2; the sums go into columns f-1
                                ' and f.
                                If IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 2 Then 'špeciálna práca
                                    Debug.Print("spec_typ")
                                    If .Rows <= col Then .Rows = col + 1
                                    ' Clears columns 1 to f-6 of the current row, leaving columns
                                    ' f-5 to f as they are.
                                    For row = 1 To f - 6
                                        .TextArray(col * (f + 1) + row) = ""
                                    Next
                                    stsx = IIf(IsDBNull(pecrs.Fields(67).Value), "", pecrs.Fields(67).Value)
                                    row = col
                                    vstsx = col
                                    povt = True
                                    found = True
                                    Do While povt
                                        ' A visible row whose column f-2 already holds the same
                                        ' non-empty key takes this record. Fields 68 and 69 are
                                        ' added to the existing cell text (read back through
                                        ' preved_pov), and the sum is formatted with preved_hod.
                                        If .TextArray(row * (f + 1) + (f - 2)) = stsx And stsx <> "" And .RowHeight(row) <> 0 Then
                                            If Not IsDBNull(pecrs.Fields(68).Value) Then .TextArray(row * (f + 1) + (f - 1)) = preved_hod(preved_pov(.TextArray(row * (f + 1) + (f - 1))) + pecrs.Fields(68).Value) 'prechod
                                            If Not IsDBNull(pecrs.Fields(69).Value) Then .TextArray(row * (f + 1) + (f - 0)) = preved_hod(preved_pov(.TextArray(row * (f + 1) + (f - 0))) + pecrs.Fields(69).Value) 'prechod
                                            zrus_bold(dbgDoch, row)
                                            povt = False
                                            ' Lowering col cancels the col+1 at the end of the
                                            ' loop, so a merged record does not use up a grid row.
                                            row = row - 1 : col = col - 1
                                        End If
                                        ' The scan ends at the first row with a non-blank column
                                        ' 0, which is the name row or a "k" row; that row itself
                                        ' is checked next, without the visibility test.
                                        If .TextArray(row * (f + 1)) <> "" Then Exit Do Else row = row - 1
                                    Loop
                                    If povt Then
                                        If .TextArray(row * (f + 1) + (f - 2)) = stsx And stsx <> "" Then
                                            If Not IsDBNull(pecrs.Fields(68).Value) Then .TextArray(row * (f + 1) + (f - 1)) = preved_hod(preved_pov(.TextArray(row * (f + 1) + (f - 1))) + pecrs.Fields(68).Value) 'prechod
                                            If Not IsDBNull(pecrs.Fields(69).Value) Then .TextArray(row * (f + 1) + (f - 0)) = preved_hod(preved_pov(.TextArray(row * (f + 1) + (f - 0))) + pecrs.Fields(69).Value) 'prechod
                                            zrus_bold(dbgDoch, row)
                                            povt = False
                                            row = row - 1
                                        End If
                                        row = row - 1
                                    End If
                                    If Not povt Then row = col - 1

                                    'začiatky
                                    If povt Then
                                        row = col
                                        ' With no match, the scan climbs to the last row that has
                                        ' either a key in column f-2 or a non-blank column 0.
                                        Do While .TextArray(row * (f + 1) + f - 2) = "" And .TextArray(row * (f + 1)) = "" And povt
                                            row = row - 1
                                        Loop
                                    End If
                                    ' A stopping row with an empty column f-2 is reused; otherwise
                                    ' the record goes to the row just below it.
                                    If .TextArray(row * (f + 1) + f - 2) = "" Then col = row Else col = row + 1
                                    riadok = col
                                    If povt Then
                                        If pecrs.Fields(29).Value > 0 Then
                                            .TextArray(col * (f + 1) + (f - 3 - 18)) = preved_hod(pecrs.Fields(29).Value)
                                        End If
                                        .TextArray(col * (f + 1) + (f - 2)) = stsx
                                        If Not IsDBNull(pecrs.Fields(68).Value) Then .TextArray(col * (f + 1) + (f - 1)) = preved_hod(pecrs.Fields(68).Value)
                                        If Not IsDBNull(pecrs.Fields(69).Value) Then .TextArray(col * (f + 1) + (f - 0)) = preved_hod(pecrs.Fields(69).Value)
                                        zrus_bold(dbgDoch, col)
                                        ' When zobrazene_zakazky is False, these key rows are
                                        ' written but given height 0.
                                        If Not zobrazene_zakazky Then .RowHeight(col) = 0
                                        If pecrs.Fields(42).Value = 0 Then .TextArray(col * (f + 1) + (f - 3 - 15)) = "" Else .TextArray(col * (f + 1) + (f - 3 - 15)) = preved_hod(pecrs.Fields(42).Value)
                                        If Not IsDBNull(pecrs.Fields(43).Value) Then .TextArray(col * (f + 1) + (f - 3 - 1)) = pecrs.Fields(43).Value
                                        If Not IsDBNull(pecrs.Fields(63).Value) Then .TextArray(col * (f + 1) + (f - 3)) = pecrs.Fields(63).Value ' cinnost_priradenie
                                    End If
                                ElseIf pecrs.Fields(11).Value > 3 Then
                                    'beznepraca
                                    If .Rows <= col Then .Rows = col + 1
                                    ' Clears columns 1 to f-16; with f at 27, that is columns 1 to
                                    ' 11, which covers the time triples and columns f-23 to f-16.
                                    For row = 1 To f - 3 - 13   'vynulovanie 13 dat
                                        .TextArray(col * (f + 1) + row) = ""
                                    Next
                                    ' stsx is the GetSmena code for this record; it is matched
                                    ' against column f-20 of earlier rows.
                                    stsx = GetSmena(pecrs.Fields(4).Value, IIf(IsDBNull(pecrs.Fields(65).Value), 0, pecrs.Fields(65).Value))
                                    row = col
                                    vstsx = col
                                    povt = True
                                    ' Only spectyp 0 (a null counts as 0) may merge into an
                                    ' earlier row with the same code.
                                    If IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 0 Then
                                        Do While .TextArray(row * (f + 1)) = "" And povt
                                            If .TextArray(row * (f + 1) + (f - 3 - 17)) = stsx And .RowHeight(row) <> 0 Then
                                                ' The hours field is chosen by field 4: the field
                                                ' index is 14 plus the value of field 4, so a field
                                                ' 4 of 4 reads field 18. It is added to the column
                                                ' f-19 value already on the row.
                                                If Not IsDBNull(pecrs.Fields(14 + pecrs.Fields(4).Value).Value) Then .TextArray(row * (f + 1) + (f - 3 - 16)) = preved_hod(preved_pov(.TextArray(row * (f + 1) + (f - 3 - 16))) + pecrs.Fields(14 + pecrs.Fields(4).Value).Value) 'NA
                                                ' A row is hidden when its total is "0", it has no
                                                ' time in column 1 and frmzobrazdovolenkanulove_p
                                                ' returns True for this field 4 value; otherwise
                                                ' zrus_bold is applied to it.
                                                If .TextArray(row * (f + 1) + (f - 3 - 16)) = "0" And Trim$(.TextArray(row * (f + 1) + 1)) = "" And frmzobrazdovolenkanulove_p(pecrs.Fields(4).Value) Then
                                                    .RowHeight(row) = 0
                                                Else
                                                    zrus_bold(dbgDoch, row)
                                                End If
                                                povt = False
                                                row = row - 1
                                            End If
                                            row = row - 1
                                        Loop
                                    End If
                                    ' This is the same merge test, applied to the row where the
                                    ' scan stopped (the name row or a "k" row).
                                    If (.TextArray(row * (f + 1) + (f - 3 - 17)) = stsx And povt) And _
                                     IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 0 And .RowHeight(row) <> 0 Then
                                        If Not IsDBNull(pecrs.Fields(14 + pecrs.Fields(4).Value).Value) Then .TextArray(row * (f + 1) + (f - 3 - 16)) = preved_hod(preved_pov(.TextArray(row * (f + 1) + (f - 3 - 16))) + pecrs.Fields(14 + pecrs.Fields(4).Value).Value) 'NA
                                        If .TextArray(row * (f + 1) + (f - 3 - 16)) = "0" And Trim$(.TextArray(row * (f + 1) + 1)) = "" And frmzobrazdovolenkanulove_p(pecrs.Fields(4).Value) Then
                                            .RowHeight(row) = 0
                                        Else
                                            zrus_bold(dbgDoch, row)
                                        End If
                                        povt = False
                                        row = row - 1
                                    End If
                                    If Not povt Then row = col - 1

                                    'začiatky
                                    If IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 1 Or _
                                      IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 3 Or _
                                      IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 4 Or _
                                      IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 5 Then
                                    ElseIf povt Then
                                        row = col
                                        Do While .TextArray(row * (f + 1) + f - 3 - 17) = "" And .TextArray(row * (f + 1)) = "" And povt
                                            row = row - 1
                                        Loop
                                    End If
                                    If .TextArray(row * (f + 1) + f - 3 - 17) = "" Then col = row Else col = row + 1
                                    riadok = col
                                    If povt Then
                                        ' Nothing is written when the hours are null or 0 and
                                        ' frmzobrazdovolenkanulove_p returns True; the row then
                                        ' stays blank and may be removed by the trimming at the
                                        ' end.
                                        If IIf(IsDBNull(pecrs.Fields(14 + pecrs.Fields(4).Value).Value), 0, pecrs.Fields(14 + pecrs.Fields(4).Value).Value) <> 0 Or _
                                         Not frmzobrazdovolenkanulove_p(pecrs.Fields(4).Value) Then
                                            .TextArray(col * (f + 1) + (f - 3 - 17)) = GetSmena(pecrs.Fields(4).Value, IIf(IsDBNull(pecrs.Fields(65).Value), 0, pecrs.Fields(65).Value))
                                            If Not IsDBNull(pecrs.Fields(14 + pecrs.Fields(4).Value).Value) Then .TextArray(col * (f + 1) + (f - 3 - 16)) = preved_hod(pecrs.Fields(14 + pecrs.Fields(4).Value).Value) 'NA
                                            If IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 1 Or _
                                              IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 3 Or _
                                              IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 4 Or _
                                              IIf(IsDBNull(pecrs.Fields("spectyp").Value), 0, pecrs.Fields("spectyp").Value) = 5 Then
                                                stsx = VB6.Format(pecrs.Fields(1).Value, "hh:nn")
                                                ' The start time is padded to eight characters. For
                                                ' example, 07:30 to 16:00 gives "   07:30  -
                                                ' 16:00"; when field 10 is 2, only the start time is
                                                ' shown.
                                                stsx = New String(" "c, 8 - Len(stsx)) & stsx & IIf(pecrs.Fields(10).Value <> 2, "  -  " & VB6.Format(pecrs.Fields(2).Value, "hh:nn"), "")
                                                .TextArray(col * (f + 1) + 1) = stsx
                                                .TextArray(col * (f + 1) + 3) = GetOdchodType(pecrs.Fields(5).Value, IIf(IsDBNull(pecrs.Fields(64).Value), 0, pecrs.Fields(64).Value))
                                            End If
                                            If .TextArray(col * (f + 1) + (f - 3 - 16)) = "0" And Trim$(.TextArray(col * (f + 1) + 1)) = "" And frmzobrazdovolenkanulove_p(pecrs.Fields(4).Value) Then
                                                .RowHeight(col) = 0
                                            Else
                                                zrus_bold(dbgDoch, col)
                                            End If
                                            If pecrs.Fields(42).Value = 0 Then .TextArray(col * (f + 1) + (f - 3 - 15)) = "" Else .TextArray(col * (f + 1) + (f - 3 - 15)) = preved_hod(pecrs.Fields(42).Value)
                                            If Not IsDBNull(pecrs.Fields(43).Value) Then .TextArray(col * (f + 1) + (f - 3 - 1)) = pecrs.Fields(43).Value
                                            If Not IsDBNull(pecrs.Fields(63).Value) Then .TextArray(col * (f + 1) + (f - 3)) = pecrs.Fields(63).Value
                                        End If
                                    End If
                                ElseIf pecrs.Fields(10).Value = 0 Then 'special
                                    ' When field 10 is 0, the first such record pins its row in
                                    ' predos_hod. Each later one goes back to that row, and Rows
                                    ' and riadok are lowered so the grid does not grow.
                                    riadok = col
                                    If predos_hod = 0 Then
                                        predos_hod = col
                                    Else
                                        col = predos_hod
                                        riadok = riadok - 1
                                        .Rows = .Rows - 1
                                    End If

                                    row = col
                                    ' Climbs while both column 0 and column i are blank, and so
                                    ' finds the last row that already has a name or a time in the
                                    ' current triple.
                                    Do While .TextArray(row * (f + 1)) = "" And .TextArray(row * (f + 1) + i + 0) = ""
                                        row = row - 1
                                    Loop
                                    ' If the middle column (i+1) of that row's triple is free, the
                                    ' row is reused; otherwise the next row is used.
                                    If .TextArray(row * (f + 1) + i + 1) = "" Then col = row Else col = row + 1
                                    stsx = VB6.Format(pecrs.Fields(1).Value, "hh:nn")
                                    stsx = New String(" "c, 8 - Len(stsx)) & stsx & "  -  " & VB6.Format(pecrs.Fields(2).Value, "hh:nn")
                                    zrus_bold(dbgDoch, col)
                                    .TextArray(col * (f + 1) + i) = stsx 'pracovny_cas_priradenie
                                    .TextArray(col * (f + 1) + i + 2) = GetOdchodType(pecrs.Fields(5).Value, IIf(IsDBNull(pecrs.Fields(64).Value), 0, pecrs.Fields(64).Value))
                                    ' The odchod-type column is recorded in aux so that it is not
                                    ' given width 0 at the end.
                                    If (.TextArray(col * (f + 1) + i + 2) <> "") Then aux(i + 2) = True
                                    ' The next record of this kind fills the next triple to the
                                    ' right, for example columns 4 to 6 after columns 1 to 3.
                                    i = i + 3

                                    ' Restoring col to riadok, together with the col+1 at the end
                                    ' of the loop, keeps later records from moving past the pinned
                                    ' row.
                                    col = riadok
                                Else
                                    riadok = col
                                    ' A pinned row from earlier field-10 0 records is reused, so
                                    ' this record completes that row's triples.
                                    If predos_hod = 0 Then
                                        predos_hod = col
                                    Else
                                        col = predos_hod
                                        riadok = riadok - 1
                                        .Rows = .Rows - 1
                                    End If

                                    If .Rows <= col Then .Rows = col + 1

                                    ttsx = riadok : j = col
                                    row = col
                                    Do While .TextArray(row * (f + 1) + i + 1) = "" And .TextArray(row * (f + 1) + 0) = ""
                                        row = row - 1
                                    Loop
                                    ' The scan result is used only when column i+1 of the row it
                                    ' found is free; otherwise the record stays on row j.
                                    If .TextArray(row * (f + 1) + i + 1) = "" Then col = row Else col = j
                                    stsx = VB6.Format(pecrs.Fields(1).Value, "hh:nn")
                                    stsx = New String(" "c, 8 - Len(stsx)) & stsx & IIf(pecrs.Fields(10).Value <> 2, "  -  " & VB6.Format(pecrs.Fields(2).Value, "hh:nn"), "")
                                    zrus_bold(dbgDoch, col)
                                    .TextArray(col * (f + 1) + i) = stsx 'pracovny_cas_priradenie
                                    .TextArray(col * (f + 1) + i + 2) = GetOdchodType(pecrs.Fields(5).Value, IIf(IsDBNull(pecrs.Fields(64).Value), 0, pecrs.Fields(64).Value))
                                    If .TextArray(col * (f + 1) + i + 2) <> "" Then aux(i + 2) = True
                                    If pecrs.Fields(4).Value < 4 Then
                                        .TextArray(col * (f + 1) + (f - 3 - 20)) = GetSmena(pecrs.Fields(4).Value, IIf(IsDBNull(pecrs.Fields(65).Value), 0, pecrs.Fields(65).Value)) 'Cislo_Konto
                                        predosltp = Strings.Left(GetSmena(pecrs.Fields(4).Value, 0), 1)
                                    Else
                                        .TextArray(col * (f + 1) + (f - 3 - 20)) = ""
                                    End If

                                    ' The columns from f-22 onward are filled only when field 10
                                    ' is positive; otherwise they are blanked.
                                    If pecrs.Fields(10).Value > 0 Then .TextArray(col * (f + 1) + (f - 3 - 19)) = preved_hod(pecrs.Fields(30).Value) Else .TextArray(col * (f + 1) + (f - 3 - 19)) = ""
                                    If pecrs.Fields(10).Value > 0 Then
                                        .TextArray(col * (f + 1) + (f - 3 - 18)) = preved_hod(pecrs.Fields(29).Value)  'prechod-NA
                                    Else
                                        .TextArray(col * (f + 1) + (f - 3 - 18)) = ""
                                    End If
                                    ' The fields are mapped to columns as follows: 33, 34, 36, 37,
                                    ' 38 and 45 go to f-17 through f-12; 35 goes to f-11; 49
                                    ' through 54 go to f-10 through f-5; 67, 68 and 69 go to f-2,
                                    ' f-1 and f. Zero values are shown as blanks.
                                    If pecrs.Fields(10).Value > 0 Then
                                        .TextArray(col * (f + 1) + f - 3 - 14) = preved_hod(IIf(pecrs.Fields(33).Value = 0, "", pecrs.Fields(33).Value)) 'NA-prechod
                                        .TextArray(col * (f + 1) + f - 3 - 13) = preved_hod(IIf(pecrs.Fields(34).Value = 0, "", pecrs.Fields(34).Value)) 'NA-prechod
                                        .TextArray(col * (f + 1) + f - 3 - 12) = preved_hod(IIf(pecrs.Fields(36).Value = 0, "", pecrs.Fields(36).Value)) 'NA-prechod
                                        .TextArray(col * (f + 1) + f - 3 - 11) = preved_hod(IIf(pecrs.Fields(37).Value = 0, "", pecrs.Fields(37).Value)) 'NA-prechod
                                        .TextArray(col * (f + 1) + f - 3 - 10) = preved_hod(IIf(pecrs.Fields(38).Value = 0, "", pecrs.Fields(38).Value)) 'NA-prechod
                                        .TextArray(col * (f + 1) + f - 3 - 9) = preved_hod(If(IsDBNull(pecrs.Fields(45).Value), "", IIf(pecrs.Fields(45).Value = 0, "", pecrs.Fields(45).Value))) 'NA-prechod
                                        .TextArray(col * (f + 1) + f - 3 - 2) = preved_hod(If(IsDBNull(pecrs.Fields(54).Value), "", IIf(pecrs.Fields(54).Value = 0, "", pecrs.Fields(54).Value))) ' nebezpracovne minuty
                                        .TextArray(col * (f + 1) + f - 3 - 3) = preved_hod(If(IsDBNull(pecrs.Fields(53).Value), "", IIf(pecrs.Fields(53).Value = 0, "", pecrs.Fields(53).Value))) ' nebezpracovne minuty
                                        .TextArray(col * (f + 1) + f - 3 - 4) = preved_hod(If(IsDBNull(pecrs.Fields(52).Value), "", IIf(pecrs.Fields(52).Value = 0, "", pecrs.Fields(52).Value))) ' nebezpracovne hodiny
                                        .TextArray(col * (f + 1) + f - 3 - 5) = preved_hod(If(IsDBNull(pecrs.Fields(51).Value), "", IIf(pecrs.Fields(51).Value = 0, "", pecrs.Fields(51).Value))) ' nebezpracovne minuty
                                        .TextArray(col * (f + 1) + f - 3 - 6) = preved_hod(If(IsDBNull(pecrs.Fields(50).Value), "", IIf(pecrs.Fields(50).Value = 0, "", pecrs.Fields(50).Value))) ' dôvodne nepritomnost
                                        .TextArray(col * (f + 1) + f - 3 - 7) = preved_hod(If(IsDBNull(pecrs.Fields(49).Value), "", IIf(pecrs.Fields(49).Value = 0, "", pecrs.Fields(49).Value))) ' dôvodne
                                        .TextArray(col * (f + 1) + f - 3 - 8) = preved_hod(If(IsDBNull(pecrs.Fields(35).Value), "", IIf(pecrs.Fields(35).Value = 0, "", pecrs.Fields(35).Value))) ' nebezpracovne hodiny
                                        .TextArray(col * (f + 1) + f - 2) = IIf(IsDBNull(pecrs.Fields(67).Value), "", pecrs.Fields(67).Value) 'naslednik-
                                        .TextArray(col * (f + 1) + f - 1) = preved_hod(IIf(IsDBNull(pecrs.Fields(68).Value), "0", pecrs.Fields(68).Value)) 'prechod
                                        .TextArray(col * (f + 1) + f) = preved_hod(IIf(IsDBNull(pecrs.Fields(69).Value), "0", pecrs.Fields(69).Value)) 'prechod
                                    Else
                                        ' Clears columns f-17 to f-5; columns f-2, f-1 and f keep
                                        ' any earlier text.
                                        .TextArray(col * (f + 1) + (f - 3 - 14)) = ""
                                        .TextArray(col * (f + 1) + f - 3 - 13) = ""
                                        .TextArray(col * (f + 1) + f - 3 - 12) = ""
                                        .TextArray(col * (f + 1) + f - 3 - 11) = ""
                                        .TextArray(col * (f + 1) + f - 3 - 10) = ""
                                        .TextArray(col * (f + 1) + f - 3 - 9) = ""
                                        .TextArray(col * (f + 1) + f - 3 - 8) = ""
                                        .TextArray(col * (f + 1) + f - 3 - 2) = "" 'naslednik
                                        .TextArray(col * (f + 1) + f - 3 - 3) = "" 'naslednik
                                        .TextArray(col * (f + 1) + f - 3 - 4) = "" 'naslednik
                                        .TextArray(col * (f + 1) + f - 3 - 5) = "" 'naslednik
                                        .TextArray(col * (f + 1) + f - 3 - 6) = "" 'naslednik
                                        .TextArray(col * (f + 1) + f - 3 - 7) = "" 'naslednik
                                    End If

                                    If pecrs.Fields(4).Value > 3 Then
                                        .TextArray(col * (f + 1) + (f - 3 - 17)) = GetSmena(pecrs.Fields(4).Value, IIf(IsDBNull(pecrs.Fields(65).Value), 0, pecrs.Fields(65).Value)) 'Cislo_Konto
                                    End If
                                    If pecrs.Fields(18).Value <> 0 Then
                                        .TextArray(col * (f + 1) + (f - 3 - 16)) = preved_hod(pecrs.Fields(18).Value) 'NA
                                        .TextArray(col * (f + 1) + (f - 3 - 17)) = tabodchod(6) 'prechod
                                        .Rows = .Rows + 1 : col = col + 1
                                        For row = 0 To f
                                            .TextArray(col * (f + 1) + row) = ""
                                        Next
                                    End If

                                    If pecrs.Fields(26).Value > 0 And pecrs.Fields(10).Value > 0 Then
                                        .TextArray(col * (f + 1) + (f - 3 - 16)) = preved_hod(pecrs.Fields(26).Value) 'NA
                                        .TextArray(col * (f + 1) + (f - 3 - 17)) = tabodchod(16)
                                    End If

                                    If pecrs.Fields(42).Value = 0 Then .TextArray(col * (f + 1) + (f - 3 - 15)) = "" Else .TextArray(col * (f + 1) + (f - 3 - 15)) = preved_hod(pecrs.Fields(42).Value)
                                    If Not IsDBNull(pecrs.Fields(43).Value) Then .TextArray(col * (f + 1) + (f - 3 - 1)) = pecrs.Fields(43).Value
                                    If Not IsDBNull(pecrs.Fields(63).Value) Then .TextArray(col * (f + 1) + (f - 3)) = pecrs.Fields(63).Value

                                    If pecrs.Fields(25).Value > 0 And pecrs.Fields(10).Value > 0 Then
                                        .TextArray(col * (f + 1) + (f - 3 - 16)) = preved_hod(pecrs.Fields(25).Value) 'NA-prechod
                                        .TextArray(col * (f + 1) + (f - 3 - 17)) = GetSmena(11, IIf(IsDBNull(pecrs.Fields(65).Value), 0, pecrs.Fields(65).Value)) 'Cislo_Konto
                                    End If

                                    If pecrs.Fields(47).Value > 0 And pecrs.Fields(10).Value > 0 Then
                                        .TextArray(col * (f + 1) + (f - 3 - 16)) = preved_hod(pecrs.Fields(47).Value) 'Prekážka v práci
                                        .TextArray(col * (f + 1) + (f - 3 - 17)) = GetSmena(33, 0) 'Cislo_Konto
                                    End If

                                    If IIf(IsDBNull(pecrs.Fields(66).Value), 0, pecrs.Fields(66).Value) > 0 And pecrs.Fields(10).Value > 0 Then
                                        .TextArray(col * (f + 1) + (f - 3 - 16)) = preved_hod(pecrs.Fields(66).Value) 'Prekážka v práci
                                        .TextArray(col * (f + 1) + (f - 3 - 17)) = GetSmena(52, 0) 'Cislo_Konto
                                    End If

                                    predos_hod = 0
                                    ' Leaves col on the row written last. For example, with
                                    ' predos_hod at 5 and col at 6: riadok and j are both 5, the
                                    ' record goes to row 5, col becomes 5-5+5 = 5, and the +1 at
                                    ' the end of the loop starts the next record at row 6.
                                    col = riadok - j + col
                                End If
                            End If
                            ' TSxx is called with the record and settrs for every record whose
                            ' field 10 is positive, whichever branch handled it.
                            If pecrs.Fields(10).Value > 0 Then TSxx(pecrs, True, settrs)
                            pecrs.FindNext("(Type = 0 OR Type = 1 OR Type = 2 OR Type = 3 OR Type = 4 OR Type = 5)")
                            ' Column 0 of the next row is blanked so that it does not stop the
                            ' upward scans run for the next record.
                            col = col + 1 : If col < .Rows Then .TextArray(col * (f + 1) + 0) = ""
                        Loop
                    End If
                    pecrs.Close()
                    meno.MoveNext()
                Loop
                ' col points one past the last row used, so it becomes the row count.
                .Rows = col
                ' The previous cursor is put back; LastRow is clamped to the last row when the
                ' grid has become shorter.
                If .Rows > 1 Then
                    If .Rows > LastRow Then
                        .Row = LastRow
                        .Col = LastCol
                    Else
                        LastRow = .Rows - 1
                        .Row = LastRow
                        .Col = LastCol
                    End If
                End If
                ' Removes the last remaining "k" marker, so no marker text is shown.
                If cc <> -1 Then .TextArray(cc * .Cols) = ""
                GoTo 444
ide:            .Rows = .Rows - 1
444:
                If .Rows - 1 >= 0 And .TextArray((.Rows - 1) * .Cols) = "" And _
                .TextArray((.Rows - 1) * .Cols + 1) = "" And _
                .TextArray((.Rows - 1) * (f + 1) + (f - 3 - 17)) = "" Then GoTo ide
                ' Column Cols-4 (column f-3 when there are f+1 columns) is widened to fit its
                ' longest text, but only when it is not hidden. The width never shrinks below the
                ' current width.
                If .ColWidth(.Cols - 4) <> 0 Then
                    mensie2 = .ColWidth(.Cols - 4)
                    Me.Label4.AutoSize = True
                    For col = 1 To .Rows - 1
                        ' (col+1)*Cols-4 is the same cell as col*Cols+Cols-4. The "AAA" suffix
                        ' adds padding, and the auto-sized label width is converted from pixels to
                        ' twips.
                        Me.Label4.Text = .TextArray((col + 1) * .Cols - 4) & "AAA"
                        If VB6.PixelsToTwipsX(Me.Label4.Width) >= mensie2 Then mensie2 = VB6.PixelsToTwipsX(Me.Label4.Width)
                    Next col
                    .ColWidth(.Cols - 4) = mensie2
                End If
                .Redraw = True
            End With
            settrs.Close()
            meno.Close()
            'actualize_aux_array

            For r = 3 To f - 3 - 21 Step 3
                ' An odchod-type column (3, 6 and so on up to f-24) that never got text in any row
                ' is given width 0.
                If Not aux(r) Then dbgDoch.ColWidth(r) = 0
            Next
            ' Each odchod-type column that is still visible is widened to fit its longest entry,
            ' using the same label measurement.
            For r = 3 To f - 3 - 21 Step 3
                If dbgDoch.ColWidth(r) Then
                    mensie2 = dbgDoch.ColWidth(r)
                    For col = 1 To dbgDoch.Rows - 1
                        Me.Label4.Text = dbgDoch.TextArray(col * dbgDoch.Cols + r) & "AAA"
                        If VB6.PixelsToTwipsX(Me.Label4.Width) >= mensie2 Then mensie2 = VB6.PixelsToTwipsX(Me.Label4.Width)
                    Next col
                    dbgDoch.ColWidth(r) = mensie2
                End If
            Next
            ' The code column, f-20, is fitted the same way when it is visible.
            r = f - 3 - 17
            If dbgDoch.ColWidth(r) Then
                mensie2 = dbgDoch.ColWidth(r)
                For col = 1 To dbgDoch.Rows - 1
                    Me.Label4.Text = dbgDoch.TextArray(col * dbgDoch.Cols + r) & "AAA"
                    If VB6.PixelsToTwipsX(Me.Label4.Width) >= mensie2 Then mensie2 = VB6.PixelsToTwipsX(Me.Label4.Width)
                Next col
                dbgDoch.ColWidth(r) = mensie2
            End If

            Dim pocet_ludi As Integer = 0
            Me.Label5.Visible = True

            For r = 1 To dbgDoch.Rows - 1
                If Trim$(Me.dbgDoch.TextArray(dbgDoch.Cols * r)) <> "" Then pocet_ludi += 1
            Next
            ' The count label is sized to the width of column 0 and shows the Pritomny_1 text
            ' followed by the count.
            Me.Label5.Width = VB6.TwipsToPixelsX(dbgDoch.ColWidth(0))
            Me.Label5.Text = Pritomny_1 & pocet_ludi

            ' Clearing the Filter means that later recordsets opened from dochpecrs are no longer
            ' limited to the last person.
            dochpecrs.Filter = ""
            Me.cmdCloseDoch.Enabled = True
            PrintingType = 2
            SetWorkState("")
        End With
        ScrollBoxX3.Visible = True
        ' The summary grid is shown after the day grid is complete, and the resize handler is run
        ' to lay out both grids.
        ShowSumar(True)
        dbgSumar.Visible = True
        Me.frmMain_Resize(Me, New System.EventArgs)

    End Sub

End Class
