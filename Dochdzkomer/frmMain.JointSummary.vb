' Builds one combined summary grid, dbgDoch, from the per-person summaries of everyone listed in
' dbgPersons, with one row per person or, in grouped mode, one row per tree node. For each person
' it positions SelPersRS and sets SelectedName and SelectedIndex. It then drives a frmPrez that is
' not shown here to pick the period and produce CreatedQuery, and calls showpeciatky and
' ShowSumar, whose labelled rows in dbgSumar are copied into dbgDoch columns whose row-0 caption
' has the same text. tabsum(17) and poslednykrattyzdne are changed while this runs and put back
' before leaving. After the loop the grid is filtered by ktory, empty column pairs are hidden,
' tree rows are rolled up or a total row is added, captions are rewritten, and visible columns are
' sized by measuring text in Label4.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Existing Code"
#Region "Ostat"



    ''' <summary>
    ''' ktory = 4 is also handled below: every person is kept, and column 6 is shown with its own
    ''' caption.
    ''' </summary>
    Private Sub mnuspolsumar_predtym(Optional ByRef oddelen As Object = Nothing, Optional ByRef ktory As Object = Nothing)
        ' ktory:
        '   0 - vsetko
        '   1 - nadcas
        '   2 - osobne volno
        '   3 - neospravedlnena

        ' oddelen:
        '   false - vsetko
        '   true - oddelene podla ID

        Dim replace_line As Short
        Dim forreplace_line As Short
        Dim forward As Short
        Dim zisten As Short
        Dim xy As Date
        Dim povodny_sum As String
        Dim frmprez_expl As frmPrez
        Dim hhh As Boolean
        Dim temp, nadcas As String

        Dim zaciatokriadka As Short
        Dim kolko_je_potrebno As Short
        Dim j, m, meno2, kolkostlpcov, ktoryriadok, buffdka, i As Short

        Dim minule_posledy As Short
        Dim sumar_text As String
        Dim dochod_text As String
        Dim zlomok As Single
        ' poslednykrattyzdne is set to 10 for the single-day runs below, so its value is saved
        ' here and restored at the very end.
        minule_posledy = poslednykrattyzdne

        ' Omitted arguments give the ungrouped full summary.
        If IsNothing(oddelen) Then oddelen = False
        If IsNothing(ktory) Then ktory = 0

        Dim a, s As Short

        If CBool(oddelen) = True Then
            ' GetKeyState sets the high bit for a pressed key, so the Short is negative. a and s
            ' become 0 while key code 68 or 86 is down and -1 otherwise. When oddelen is false
            ' they stay 0, but every later test on them also requires oddelen.
            a = GetKeyState(68)
            s = GetKeyState(86)
            If a <= -127 Or a <= -127 Then
                a = 0
            Else
                a = -1
            End If

            If s <= -127 Or s <= -127 Then
                s = 0
            Else
                s = -1
            End If
        End If


        tbToolbar.Items(33).Enabled = False
        ' Drawing is suspended while the grid is rebuilt and turned back on at both exits.
        dbgDoch.Redraw = False
        dbgDoch.Clear()
        ' Every caption takes two adjacent columns: the left one receives the summary value and
        ' the right one its text, and row 0 merges equal neighbours into one header. Example: with
        ' all four type lists empty, Cols = 2*49+3 = 101 and meno2 = 4.
        dbgDoch.Cols = 2 * (49 + typodchodovSC(0).pocet + typodchodovPV(0).pocet + typodchodovNPV(0).pocet + typodchodovPrestavka(0).pocet) + 3
        meno2 = 4 + typodchodovSC(0).pocet + typodchodovPV(0).pocet + typodchodovNPV(0).pocet + typodchodovPrestavka(0).pocet


        dbgDoch.Rows = dbgPersons.Rows + 1
        For i = 1 To dbgDoch.Cols - 1
            ' In full mode (ktory 0) even columns start 800 wide and odd ones 500, but odd columns
            ' past 62+2*meno2 start hidden. In filtered modes every column starts hidden, and the
            ' final autosize only touches columns with a nonzero width, so only column 0 and
            ' column 6 end up visible.
            dbgDoch.ColWidth(i) = IIf(ktory = 0, IIf(i Mod 2 = 0, 800, IIf(i > 62 + 2 * meno2, 0, 500)), 0)
            dbgDoch.ColAlignment(i) = 1
        Next
        dbgDoch.ColWidth(19) = IIf(ktory = 0, 800, 0)
        dbgDoch.ColWidth(33) = IIf(ktory = 0, 800, 0)
        dbgDoch.ColWidth(35) = IIf(ktory = 0, 800, 0)

        dbgDoch.ColWidth(37 + 2 * meno2) = IIf(ktory = 0, 800, 0)
        dbgDoch.ColWidth(43 + 2 * meno2) = IIf(ktory = 0, 800, 0)

        dbgDoch.ColWidth(74 + 2 * meno2) = IIf(ktory = 0, 1000, 0)
        dbgDoch.ColWidth(76 + 2 * meno2) = IIf(ktory = 0, 1000, 0)
        dbgDoch.ColWidth(78 + 2 * meno2) = IIf(ktory = 0, 1000, 0)
        dbgDoch.ColWidth(80 + 2 * meno2) = IIf(ktory = 0, 1000, 0)
        dbgDoch.ColWidth(82 + 2 * meno2) = IIf(ktory = 0, 1000, 0)
        dbgDoch.ColWidth(84 + 2 * meno2) = IIf(ktory = 0, 1000, 0)
        dbgDoch.ColWidth(86 + 2 * meno2) = IIf(ktory = 0, 1000, 0)
        dbgDoch.ColWidth(0) = 2000


        ' Row 0 is the header, so TextArray(c) is the caption of column c. Cells are addressed as
        ' row * Cols + column throughout.
        dbgDoch.TextArray(0) = mnuspolsumar_1

        ' tabsum(17) holds "xxx" for the whole run, so the caption built from it below, and the
        ' calls made inside the person loop, see that text.
        povodny_sum = tabsum(17)
        tabsum(17) = "xxx"


        dbgDoch.TextArray(1) = frmzobrazsumcapcheck1

        dbgDoch.TextArray(2) = frmzobrazsumcapcheck1

        dbgDoch.TextArray(4) = frmmain_Sumar_1

        dbgDoch.TextArray(3) = frmmain_Sumar_1


        dbgDoch.TextArray(5) = frmmain_Sumar_2

        dbgDoch.TextArray(6) = frmmain_Sumar_2

        ' j counts caption pairs. Pair j occupies columns 2j+7 and 2j+8, after the fixed pairs
        ' 1-2, 3-4 and 5-6.
        j = 0
        For i = 0 To 7
            dbgDoch.TextArray(2 * j + 7) = tabsum(i)
            dbgDoch.TextArray(2 * j + 8) = tabsum(i)
            j = j + 1
        Next i

        dbgDoch.TextArray(2 * j + 7) = tabsum(26)
        dbgDoch.TextArray(2 * j + 8) = tabsum(26)
        j = j + 1

        dbgDoch.TextArray(2 * j + 7) = tabsum(40)
        dbgDoch.TextArray(2 * j + 8) = tabsum(40)
        j = j + 1

        dbgDoch.TextArray(2 * j + 7) = tabsum(8)
        dbgDoch.TextArray(2 * j + 8) = tabsum(8)
        j = j + 1

        dbgDoch.TextArray(2 * j + 7) = tabsum(24)
        dbgDoch.TextArray(2 * j + 8) = tabsum(24)
        j = j + 1

        dbgDoch.TextArray(2 * j + 7) = tabsum(25)
        dbgDoch.TextArray(2 * j + 8) = tabsum(25)
        j = j + 1

        dbgDoch.TextArray(2 * j + 7) = tabsum(44)
        dbgDoch.TextArray(2 * j + 8) = tabsum(44)
        j = j + 1

        dbgDoch.TextArray(2 * j + 7) = tabsum(45)
        dbgDoch.TextArray(2 * j + 8) = tabsum(45)
        j = j + 1

        ' Entry 0 of each type list carries the count in pocet, and captions are read from entries
        ' 1 to pocet+1.
        For i = 1 To typodchodovSC(0).pocet + 1
            dbgDoch.TextArray(2 * j + 7) = "   " & (typodchodovSC(i).popis)
            dbgDoch.TextArray(2 * j + 8) = "   " & (typodchodovSC(i).popis)
            j = j + 1
        Next

        For i = 1 To typodchodovPV(0).pocet + 1
            dbgDoch.TextArray(2 * j + 7) = "   " & (typodchodovPV(i).popis)
            dbgDoch.TextArray(2 * j + 8) = "   " & (typodchodovPV(i).popis)
            j = j + 1
        Next

        For i = 1 To typodchodovNPV(0).pocet + 1
            dbgDoch.TextArray(2 * j + 7) = "   " & (typodchodovNPV(i).popis)
            dbgDoch.TextArray(2 * j + 8) = "   " & (typodchodovNPV(i).popis)
            j = j + 1
        Next

        For i = 1 To typodchodovPrestavka(0).pocet + 1
            dbgDoch.TextArray(2 * j + 7) = "   " & (typodchodovPrestavka(i).popis)
            dbgDoch.TextArray(2 * j + 8) = "   " & (typodchodovPrestavka(i).popis)
            j = j + 1
        Next

        ' Clearing lblDoch lets the first person's run set the caption below.
        lblDoch.Text = ""
        ' Walks tabsum from 9 up to FILE_ATTRIBUTE_ARCHIVE, skipping 24-26 because they were
        ' placed above. At 15 it inserts tabsum(33) to tabsum(39) and sets i to 16, so tabsum(15)
        ' itself is never written.
        For i = 9 To FILE_ATTRIBUTE_ARCHIVE
            If i = 24 Then i = 27
            If i = 15 Then
                For m = 33 To 39
                    dbgDoch.TextArray(2 * j + 7) = tabsum(m)
                    dbgDoch.TextArray(2 * j + 8) = tabsum(m)
                    j = j + 1
                Next m
                i = 16
            End If
            dbgDoch.TextArray(2 * j + 7) = tabsum(i)
            dbgDoch.TextArray(2 * j + 8) = tabsum(i)
            j = j + 1
        Next i

        ' Keeps at least one data row even when dbgPersons has none.
        If dbgDoch.Rows < 2 Then
            dbgDoch.Rows = 2
        End If

        ' Grouped mode puts the tree root in row 1, and vykresli_strukturu adds the rest of the
        ' tree below it; the value kolkostlpcov holds afterwards becomes the row count. Later code
        ' reads each such row's column 0 as an ID in its first 7 characters, a target row number
        ' in characters 8-12, and the visible text from character 12.
        If (CBool(oddelen)) Then
            kolkostlpcov = 2
            dbgDoch.TextArray(dbgDoch.Cols) = TreeView1.Nodes(0).Text
            vykresli_strukturu("    ", TreeView1.Nodes(0), 1, kolkostlpcov)
            dbgDoch.Rows = kolkostlpcov
        End If

        ' Free merging on row 0 joins the duplicated captions of each pair into one header cell.
        dbgDoch.MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeFree
        dbgDoch.MergeRow(0) = True
        ' One frmPrez is reused for every person and is recreated when an earlier Close has
        ' disposed it.
        frmprez_expl = New frmPrez

        Label5.Visible = False
        ' With no person selected nothing is computed; the header row stays, and tabsum(17) and
        ' drawing are restored before leaving.
        If dbgPersons.Row = -1 Then
            tabsum(17) = povodny_sum
            dbgDoch.Redraw = True
            Exit Sub
        End If

        ' buffdka is the target row. In full mode it follows the person index. In filtered modes
        ' it starts at 1 and only moves on when a person qualifies, so a rejected person's row is
        ' reused by the next one.
        buffdka = 1
        For ktoryriadok = 1 To dbgPersons.Rows
            If frmprez_expl.IsDisposed Then frmprez_expl = New frmPrez

            ' The recordset is moved to the person in this grid row; a null name becomes "".
            SelPersRS.AbsolutePosition = ktoryriadok - 1

            If IsDBNull(SelPersRS.Fields(0).Value) Then
                SelectedName = ""
            Else
                SelectedName = SelPersRS.Fields(0).Value
            End If
            SelectedIndex = SelPersRS.Fields(9).Value
            ' kolko_je_potrebno is later matched against the 7-character ID prefix of tree rows in
            ' grouped mode.
            kolko_je_potrebno = SelPersRS.Fields(12).Value

            ' frmPrez_Load is called directly, and the period is chosen by setting the form's
            ' options and calling its OK handler, only when that button is enabled.
            frmprez_expl.Text = histcpt & cptdoch
            frmprez_expl.frmPrez_Load()
            ' Grouped single-day run: key 68 selects today and key 86 yesterday. The 86 branch
            ' runs second, so it wins if both are held, and start and end are the same date.
            If CBool(oddelen And (a = 0 Or s = 0)) Then
                frmprez_expl.Option4.Checked = True
                If a = 0 Then frmprez_expl.MaskEdBox1.Text = Today
                If s = 0 Then
                    xy = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, Today)
                    frmprez_expl.MaskEdBox1.Text = xy
                End If
                frmprez_expl.MaskEdBox2.Text = frmprez_expl.MaskEdBox1.Text
                poslednykrattyzdne = 10
                If frmprez_expl.cmdOk.Enabled Then frmprez_expl.cmdOK_Click(Nothing, New System.EventArgs())
            Else
                ' Otherwise frmprezakoe chooses between the month and week options.
                If frmprezakoe = True Then
                    frmprez_expl.optMounth.Checked = True
                    If frmprez_expl.cmdOk.Enabled Then frmprez_expl.cmdOK_Click(Nothing, New System.EventArgs())
                Else
                    frmprez_expl.optWeek.Checked = True
                    If frmprez_expl.cmdOk.Enabled Then frmprez_expl.cmdOK_Click(Nothing, New System.EventArgs())
                End If
            End If

            ' An empty CreatedLabel means no period was produced. dbgSumar is then cleared, so the
            ' copy loop finds no labels for this person.
            If (frmprez_expl.CreatedLabel <> "") Then

                DochSQL = frmprez_expl.CreatedQuery

                Refresh()
                showpeciatky(DochSQL, MSFlexGrid1)
                ShowSumar(False)
            Else
                dbgSumar.Clear()
            End If

            ' lblDoch is set once, from the first person, because each branch requires it to still
            ' be empty. Grouped single-day runs name today or yesterday instead of the created
            ' label, and the selected node's text is appended only when it is not the root.
            If (ktory = 0) Then
                If CBool(oddelen And (a = 0 Or s = 0)) Then
                    If lblDoch.Text = "" Then lblDoch.Text = cptdoch & IIf((a = 0), mnuspolsumar_2, mnuspolsumar_3) & " - " & mnuspolsumar_4 & IIf(TreeView1.SelectedNode.Text <> TreeView1.Nodes(0).Text, " " & mnuspolsumar_5 & TreeView1.SelectedNode.Text, " ")
                Else
                    If lblDoch.Text = "" Then lblDoch.Text = cptdoch & frmprez_expl.CreatedLabel & " - " & mnuspolsumar_4 & IIf(TreeView1.SelectedNode.Text <> TreeView1.Nodes(0).Text, " " & mnuspolsumar_5 & TreeView1.SelectedNode.Text, " ")
                End If

            End If

            If (ktory = 1 AndAlso lblDoch.Text = "") Then lblDoch.Text = cptdoch & frmprez_expl.CreatedLabel & " - " & mnuspolsumar_6 & IIf(TreeView1.SelectedNode.Text <> TreeView1.Nodes(0).Text, " " & mnuspolsumar_5 & TreeView1.SelectedNode.Text, " ")
            If (ktory = 2 AndAlso lblDoch.Text = "") Then lblDoch.Text = cptdoch & frmprez_expl.CreatedLabel & " - " & mnuspolsumar_7 & IIf(TreeView1.SelectedNode.Text <> TreeView1.Nodes(0).Text, " " & mnuspolsumar_5 & TreeView1.SelectedNode.Text, " ")
            If (ktory = 3 AndAlso lblDoch.Text = "") Then lblDoch.Text = cptdoch & frmprez_expl.CreatedLabel & " - " & mnuspolsumar_8 & IIf(TreeView1.SelectedNode.Equals(TreeView1.Nodes(0)) = False, " " & mnuspolsumar_5 & TreeView1.SelectedNode.Text, " ")
            If (ktory = 4 AndAlso lblDoch.Text = "") Then lblDoch.Text = cptdoch & frmprez_expl.CreatedLabel & " - " & mnuspolsumar_9 & IIf(TreeView1.SelectedNode.Text <> TreeView1.Nodes(0).Text, " " & mnuspolsumar_5 & TreeView1.SelectedNode.Text, " ")

            ' Closing may dispose the form, which is why the loop start checks IsDisposed.
            frmprez_expl.Close()


            If (ktory = 0) Then buffdka = ktoryriadok
            ' Ungrouped rows get the person's name in column 0, while grouped rows keep their tree
            ' text.
            If (Not oddelen) Then dbgDoch.TextArray(buffdka * dbgDoch.Cols) = SelectedName
            ' Filtered modes blank the target row first, since it may still hold a rejected
            ' previous person's values.
            If (ktory <> 0 And Not CBool(oddelen)) Then
                For j = 1 To dbgDoch.Cols - 1
                    dbgDoch.TextArray(buffdka * dbgDoch.Cols + j) = ""
                Next j
            End If

            With dbgDoch
                ' Each labelled dbgSumar row is matched to the first column whose caption equals
                ' its label, which is the left column of a pair. The text copied into the right
                ' column comes from column 2+frmzobrazsumar(7)+zobrazpamkod, or from one column to
                ' the left when that cell is empty.
                For forward = 1 To dbgSumar.Rows - 1
                    If dbgSumar.TextArray(forward * dbgSumar.Cols + 0 + zobrazpamkod) <> "" Then
                        For j = 1 To dbgDoch.Cols - 1
                            If (dbgSumar.TextArray(forward * dbgSumar.Cols + 0 + zobrazpamkod) = dbgDoch.TextArray(j)) Then
                                ' Grouped mode looks for the tree row whose ID prefix equals
                                ' kolko_je_potrebno. If none matches, Exit For leaves the column
                                ' search, and this summary row is dropped for the person.
                                If CBool(oddelen) Then
                                    zisten = -1
                                    For replace_line = 2 To kolkostlpcov - 1
                                        If Trim(VB.Left(dbgDoch.TextArray(dbgDoch.Cols * replace_line), 7)) <> "" Then
                                            If kolko_je_potrebno = CShort(VB.Left(dbgDoch.TextArray(dbgDoch.Cols * replace_line), 7)) Then
                                                zisten = replace_line
                                                Exit For
                                            End If
                                        End If
                                    Next replace_line
                                    If zisten < 0 Then
                                        Exit For
                                    End If

                                    ' Values are summed through preved_pov and rounded to 2
                                    ' places, and a zero sum leaves the cell as it was.
                                    If frmzobrazsumar(7) = 1 Then
                                        zlomok = preved_pov(dbgDoch.TextArray(zisten * .Cols + j + 0)) + preved_pov(dbgSumar.TextArray(forward * dbgSumar.Cols + 1 + zobrazpamkod))
                                        If zlomok <> 0 Then
                                            dbgDoch.TextArray(zisten * .Cols + j + 0) = Math.Round(zlomok, 2)
                                        End If
                                    Else
                                        zlomok = preved_pov(dbgDoch.TextArray(zisten * .Cols + j)) + preved_pov(dbgSumar.TextArray(forward * dbgSumar.Cols + 1 + zobrazpamkod))
                                        If zlomok <> 0 Then
                                            dbgDoch.TextArray(zisten * .Cols + j) = Math.Round(zlomok, 2)
                                        End If
                                    End If

                                    ' Text ending in "h" is treated as hours: the suffix is
                                    ' stripped, the numbers are summed, and the result is written
                                    ' back through preved_hod with " h" appended. Any other text
                                    ' is summed as a plain number.
                                    sumar_text = Trim(dbgSumar.TextArray(forward * dbgSumar.Cols + IIf(dbgSumar.TextArray(forward * dbgSumar.Cols + 2 + frmzobrazsumar(7) + zobrazpamkod) = "", 1, 2) + frmzobrazsumar(7) + zobrazpamkod))
                                    If Len(sumar_text) > 0 Then
                                        dochod_text = Trim(dbgDoch.TextArray(zisten * .Cols + j + 1))
                                        If Len(dochod_text) > 0 Then
                                            dochod_text = VB.Left(dochod_text, Len(dochod_text) - 1)
                                        End If
                                        If Mid(sumar_text, Len(sumar_text), 1) = "h" Then
                                            zlomok = Math.Round(preved_pov(dochod_text) + preved_pov(VB.Left(sumar_text, Len(sumar_text) - 1)), 2)
                                            If (zlomok <> 0) Then dbgDoch.TextArray(zisten * .Cols + j + 1) = preved_hod(CStr(zlomok)) & " h"
                                        Else
                                            zlomok = Math.Round(preved_pov(dbgDoch.TextArray(zisten * .Cols + j + 1)) + preved_pov(dbgSumar.TextArray(forward * dbgSumar.Cols + IIf(dbgSumar.TextArray(forward * dbgSumar.Cols + 2 + frmzobrazsumar(7) + zobrazpamkod) = "", 1, 2) + frmzobrazsumar(7) + zobrazpamkod)), 2)
                                            If (zlomok <> 0) Then dbgDoch.TextArray(zisten * .Cols + j + 1) = zlomok
                                        End If
                                    End If
                                    ' After a grouped add the column search stops, so the
                                    ' ungrouped write below is not reached.
                                    Exit For
                                End If

                                ' Ungrouped modes overwrite the pair in the target row rather than
                                ' adding to it.
                                dbgDoch.TextArray(buffdka * .Cols + j) = dbgSumar.TextArray(forward * dbgSumar.Cols + 1 + zobrazpamkod)
                                If frmzobrazsumar(7) = 1 Then
                                    dbgDoch.TextArray(buffdka * .Cols + j + 0) = dbgSumar.TextArray(forward * dbgSumar.Cols + 1 + zobrazpamkod)
                                End If
                                dbgDoch.TextArray(buffdka * .Cols + j + 1) = dbgSumar.TextArray(forward * dbgSumar.Cols + IIf(dbgSumar.TextArray(forward * dbgSumar.Cols + 2 + frmzobrazsumar(7) + zobrazpamkod) = "", 1, 2) + frmzobrazsumar(7) + zobrazpamkod)
                                Exit For
                            End If
                        Next j
                    End If
                Next forward
            End With

            ' Filtered modes test column 6, the text half of pair 5-6, removing a trailing "h" and
            ' treating an empty cell as 0. The person is kept (buffdka advances) when the value is
            ' <= 0 for ktory 1, > 0 for 2, < 0 for 3, and in every case for 4. Example: "-2 h"
            ' gives -2, which is kept for 1 and 3 and rejected for 2.
            If ktory <> 0 Then
                dochod_text = Trim(dbgDoch.TextArray(buffdka * dbgDoch.Cols + 6))
                zlomok = 0

                If dochod_text <> "" Then
                    If Mid(dochod_text, Len(dochod_text), 1) = "h" Then
                        zlomok = preved_pov(VB.Left(dochod_text, Len(dochod_text) - 1))
                    Else
                        zlomok = preved_pov(dochod_text)
                    End If
                End If

                'nadcas  ozvolno  neosp
                If zlomok <= 0 And ktory = 1 Then buffdka = buffdka + 1
                If zlomok > 0 And ktory = 2 Then buffdka = buffdka + 1
                If zlomok < 0 And ktory = 3 Then buffdka = buffdka + 1
                If ktory = 4 Then buffdka = buffdka + 1
            End If


        Next
        ' buffdka is the next free row, so this cuts the grid after the last kept person. Example:
        ' 3 of 10 people kept gives buffdka 4, so the header plus 3 rows remain.
        If ktory > 0 Then dbgDoch.Rows = IIf(buffdka < 1, 1, buffdka)

        ' Hides a pair when no data row has text in either column. i reaches Rows only when the
        ' inner loop never exits early.
        For j = 1 To dbgDoch.Cols - 1 Step 2
            For i = 1 To dbgDoch.Rows - 1
                If dbgDoch.TextArray(i * dbgDoch.Cols + j) <> "" Or dbgDoch.TextArray(i * dbgDoch.Cols + j + 1) <> "" Then Exit For
            Next i

            If i = dbgDoch.Rows Then
                dbgDoch.ColWidth(j) = 0
                dbgDoch.ColWidth(j + 1) = 0
            End If
        Next j

        ' The roll-up runs bottom-up, so each node already includes its descendants before it is
        ' added into the row numbered in characters 8-12 of its column 0; row 1, the root, only
        ' receives. Example: row 5 points to 3 and 3 points to 1, so 5 is added into 3 first, then
        ' 3 into 1. An empty target cell counts as "0h" in the hours branch.
        If (CBool(oddelen)) Then
            For replace_line = kolkostlpcov - 1 To 2 Step -1

                For forward = 1 To dbgDoch.Cols - 1
                    temp = Trim(dbgDoch.TextArray(replace_line * dbgDoch.Cols + forward))
                    nadcas = Mid(dbgDoch.TextArray(replace_line * dbgDoch.Cols), 8, 5)
                    forreplace_line = nadcas
                    nadcas = Trim(dbgDoch.TextArray(forreplace_line * dbgDoch.Cols + forward))
                    If Len(nadcas) = 0 Then nadcas = "0h"
                    If Len(temp) > 0 Then
                        If Mid(temp, Len(temp), 1) = "h" Then
                            zlomok = Math.Round(preved_pov(VB.Left(nadcas, Len(nadcas) - 1)) + preved_pov(VB.Left(temp, Len(temp) - 1)), 2)
                            If (zlomok <> 0) Then dbgDoch.TextArray(forreplace_line * dbgDoch.Cols + forward) = preved_hod(CStr(zlomok)) & " h"
                        Else
                            zlomok = preved_pov(dbgDoch.TextArray(forreplace_line * dbgDoch.Cols + forward)) + preved_pov(dbgDoch.TextArray(replace_line * dbgDoch.Cols + forward))
                            If (zlomok <> 0) Then dbgDoch.TextArray(forreplace_line * dbgDoch.Cols + forward) = Math.Round(zlomok, 2)

                        End If
                    End If


                Next forward

                ' Drops the first 11 characters so only the visible node text remains.
                dbgDoch.TextArray(replace_line * dbgDoch.Cols) = Mid(dbgDoch.TextArray(replace_line * dbgDoch.Cols), 12)
            Next replace_line
        End If
        ' AutoSize lets Label4 report the width of whatever text is put into it, which the column
        ' sizing at the end relies on.
        Label4.AutoSize = True
        zaciatokriadka = 0

        ' Pair 1-2 gets one caption and columns 3-5 are hidden. Column 6 is shown only in filtered
        ' modes, with a caption chosen by ktory.
        dbgDoch.TextArray(zaciatokriadka + 1) = mnuspolsumar_10
        dbgDoch.TextArray(zaciatokriadka + 2) = mnuspolsumar_10
        dbgDoch.ColWidth(3) = 0
        dbgDoch.ColWidth(4) = 0
        dbgDoch.ColWidth(5) = 0
        dbgDoch.ColWidth(6) = IIf(ktory <> 0, 1500, 0)

        If ktory = 1 Then dbgDoch.TextArray(zaciatokriadka + 6) = mnuspolsumar_11
        If ktory = 2 Then dbgDoch.TextArray(zaciatokriadka + 6) = mnuspolsumar_12
        If ktory = 3 Then dbgDoch.TextArray(zaciatokriadka + 6) = mnuspolsumar_13
        If ktory = 4 Then dbgDoch.TextArray(zaciatokriadka + 6) = mnuspolsumar_14
        dbgDoch.TextArray(zaciatokriadka + 7) = mnuspolsumar_16
        dbgDoch.TextArray(zaciatokriadka + 8) = mnuspolsumar_16

        dbgDoch.TextArray(zaciatokriadka + 21) = mnuspolsumar_17
        dbgDoch.TextArray(zaciatokriadka + 22) = mnuspolsumar_17

        dbgDoch.TextArray(zaciatokriadka + 23) = mnuspolsumar_18
        dbgDoch.TextArray(zaciatokriadka + 24) = mnuspolsumar_18

        dbgDoch.TextArray(zaciatokriadka + 25) = mnuspolsumar_19
        dbgDoch.TextArray(zaciatokriadka + 26) = mnuspolsumar_19

        dbgDoch.TextArray(zaciatokriadka + 27) = mnuspolsumar_20
        dbgDoch.TextArray(zaciatokriadka + 28) = mnuspolsumar_20

        dbgDoch.TextArray(zaciatokriadka + 29) = mnuspolsumar_21
        dbgDoch.TextArray(zaciatokriadka + 30) = mnuspolsumar_21

        ' These fixed positions are columns 53 to 66.
        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 45) = mnuspolsumar_22
        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 46) = mnuspolsumar_22

        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 47) = mnuspolsumar_23
        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 48) = mnuspolsumar_23

        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 49) = mnuspolsumar_24
        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 50) = mnuspolsumar_24

        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 51) = mnuspolsumar_25
        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 52) = mnuspolsumar_25

        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 53) = mnuspolsumar_26
        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 54) = mnuspolsumar_26

        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 55) = mnuspolsumar_27
        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 56) = mnuspolsumar_27

        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 57) = mnuspolsumar_28
        dbgDoch.TextArray(zaciatokriadka + 2 + 6 + 58) = mnuspolsumar_28

        ' Prefixes mnuspolsumar_29 to the captions from column 65+2*meno2 to the last. All but the
        ' first two of these are overwritten by the fixed captions that follow.
        For forward = 63 + 2 * meno2 To dbgDoch.Cols - 3
            dbgDoch.TextArray(zaciatokriadka + 2 + forward) = mnuspolsumar_29 & dbgDoch.TextArray(zaciatokriadka + 2 + forward)
        Next forward

        ' The last 26 columns get 13 caption pairs, from 67+2*meno2 to 92+2*meno2. That upper
        ' bound equals Cols-1 for any type counts; with meno2 = 4 it covers columns 75 to 100.
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 61 + 2 + 2 * meno2) = mnuspolsumar_30

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 62 + 2 + 2 * meno2) = mnuspolsumar_30
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 63 + 2 + 2 * meno2) = mnuspolsumar_31

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 64 + 2 + 2 * meno2) = mnuspolsumar_31
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 65 + 2 + 2 * meno2) = mnuspolsumar_32

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 66 + 2 + 2 * meno2) = mnuspolsumar_32
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 67 + 2 + 2 * meno2) = mnuspolsumar_33

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 68 + 2 + 2 * meno2) = mnuspolsumar_33
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 69 + 2 + 2 * meno2) = mnuspolsumar_34

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 70 + 2 + 2 * meno2) = mnuspolsumar_34
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 71 + 2 + 2 * meno2) = mnuspolsumar_35

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 72 + 2 + 2 * meno2) = mnuspolsumar_35
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 73 + 2 + 2 * meno2) = mnuspolsumar_36

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 74 + 2 + 2 * meno2) = mnuspolsumar_36
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 75 + 2 + 2 * meno2) = mnuspolsumar_37

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 76 + 2 + 2 * meno2) = mnuspolsumar_37
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 77 + 2 + 2 * meno2) = mnuspolsumar_38

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 78 + 2 + 2 * meno2) = mnuspolsumar_38
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 79 + 2 + 2 * meno2) = mnuspolsumar_39

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 80 + 2 + 2 * meno2) = mnuspolsumar_39
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 81 + 2 + 2 * meno2) = mnuspolsumar_40

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 82 + 2 + 2 * meno2) = mnuspolsumar_40
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 83 + 2 + 2 * meno2) = mnuspolsumar_41

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 84 + 2 + 2 * meno2) = mnuspolsumar_41
        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 85 + 2 + 2 * meno2) = mnuspolsumar_42

        dbgDoch.TextArray(zaciatokriadka + 2 + 2 + 86 + 2 + 2 * meno2) = mnuspolsumar_42

        ' Replaces the literal word in captions from column 40 on. m+7 skips the 7 characters of
        ' the word and its trailing space.
        For forward = 40 To dbgDoch.Cols - 1
            m = InStr(DirectCast(dbgDoch.TextArray(forward), String), "Nadčas ")
            If m <> 0 Then dbgDoch.TextArray(forward) = VB.Left(DirectCast(dbgDoch.TextArray(forward), String), m - 1) & mnuspolsumar_43 & Mid(DirectCast(dbgDoch.TextArray(forward), String), m + 7)
        Next forward

        ' In modes 1-3 the first "-" in column 6 is removed after filtering, so "-2 h" is shown as
        ' "2 h".
        If ktory <> 4 And ktory <> 0 Then
            For replace_line = 1 To dbgDoch.Rows - 1
                m = InStr(DirectCast(dbgDoch.TextArray(replace_line * dbgDoch.Cols + 6), String), "-")
                If m <> 0 Then dbgDoch.TextArray(replace_line * dbgDoch.Cols + 6) = VB.Left(DirectCast(dbgDoch.TextArray(replace_line * dbgDoch.Cols + 6), String), m - 1) & Mid(DirectCast(dbgDoch.TextArray(replace_line * dbgDoch.Cols + 6), String), m + 1)
            Next replace_line
        End If

        ' zrus_bold runs on every row, the header included, before the bold total row is added.
        For replace_line = 0 To dbgDoch.Rows - 1
            zrus_bold(dbgDoch, replace_line)
        Next replace_line

        ' Ungrouped runs append a bold total row. If any cell in a column had the "h" suffix, the
        ' column's sum is formatted through preved_hod with " h"; otherwise it is rounded to 2
        ' places. Zero sums stay blank.
        If Not oddelen Then
            dbgDoch.Rows = dbgDoch.Rows + 1

            dbgDoch.Row = dbgDoch.Rows - 1
            dbgDoch.Col = 0
            dbgDoch.CellFontBold = True
            dbgDoch.TextArray((dbgDoch.Rows - 1) * dbgDoch.Cols) = mnuspolsumar_15
            For forward = 1 To dbgDoch.Cols - 1
                zlomok = 0
                hhh = False
                For replace_line = 1 To dbgDoch.Rows - 1
                    nadcas = Trim(dbgDoch.TextArray((replace_line * dbgDoch.Cols + forward)))
                    If Len(nadcas) <> 0 Then
                        If Mid(nadcas, Len(nadcas), 1) = "h" Then
                            hhh = True
                            zlomok = zlomok + preved_pov(VB.Left(nadcas, Len(nadcas) - 1))
                        Else
                            zlomok = zlomok + preved_pov(nadcas)
                        End If
                    End If
                Next replace_line
                dbgDoch.Col = forward
                dbgDoch.CellFontBold = True
                If zlomok <> 0 And hhh = True Then dbgDoch.TextArray((dbgDoch.Rows - 1) * dbgDoch.Cols + forward) = preved_hod(CStr(zlomok)) & " h"
                If zlomok <> 0 And hhh = False Then dbgDoch.TextArray((dbgDoch.Rows - 1) * dbgDoch.Cols + forward) = Math.Round(zlomok, 2)
            Next forward

        End If

        ' Autosize skips hidden columns and, in filtered modes, runs only when a data row
        ' survived. Each cell's text plus "AA" as padding is measured in Label4, and the widest
        ' value, in twips, becomes the column width.
        If ktory = 0 Or (ktory > 0 And (dbgDoch.Rows > 1)) Then
            For forward = 0 To dbgDoch.Cols - 1
                If dbgDoch.ColWidth(forward) Then
                    replace_line = 0
                    ' For the right column of a merged pair, sizing starts from the caption width
                    ' minus the left column's width, so the pair together fits the shared caption.
                    ' Example: caption 1500 twips and left column 900 gives a start of 600. This
                    ' depends on columns being sized left to right.
                    If (forward > 0 AndAlso dbgDoch.TextArray(forward - 1) = dbgDoch.TextArray(forward)) Then
                        Label4.Text = Trim(dbgDoch.TextArray(forward)) & "AA"
                        replace_line = VB6.PixelsToTwipsX(Label4.Width) - dbgDoch.ColWidth(forward - 1)
                    End If
                    ' The header row is measured only for column 6 in filtered modes, because its
                    ' caption no longer matches column 5's and stands alone.
                    For j = IIf(CBool(ktory <> 0 And forward = 6), 0, 1) To dbgDoch.Rows - 1
                        Label4.Text = dbgDoch.TextArray(j * dbgDoch.Cols + forward) & "AA"
                        If VB6.PixelsToTwipsX(Label4.Width) >= replace_line Then replace_line = VB6.PixelsToTwipsX(Label4.Width)
                    Next j

                    dbgDoch.ColWidth(forward) = replace_line
                End If
            Next forward
        End If

        dbgDoch.Redraw = True
        PrintingType = 4
        ScrollBoxX3.Visible = False
        dbgSumar.Visible = False

        ' Restores the value replaced with "xxx" at the start.
        tabsum(17) = povodny_sum

        ' The resize handler lays out the controls again now that dbgDoch is rebuilt.
        frmMain_Resize(Me, New System.EventArgs())

        ' Filtered modes show how many rows have a non-blank name, in Label5, sized to column 0.
        If (ktory > 0) Then
            replace_line = 0
            Label5.Visible = True
            For j = 1 To dbgDoch.Rows - 1
                If Trim(dbgDoch.TextArray(dbgDoch.Cols * j)) <> "" Then
                    replace_line = replace_line + 1
                End If
            Next j
            Label5.Width = VB6.TwipsToPixelsX(dbgDoch.ColWidth(0))
            Label5.Text = Pritomny_1 & replace_line
        End If

        ' Restores the value changed for single-day runs.
        poslednykrattyzdne = minule_posledy
    End Sub





#End Region
#End Region
End Class
