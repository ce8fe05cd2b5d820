' Commits or cancels an edit typed into one of several inline editors laid over the attendance
' grid dbgDoch, and logs each commit. On Enter, editkeycode checks permissions and validates
' numeric input against the rounding step stored in the Settings table. It asks for confirmation
' and writes the value into the grid. Depending on the editor, it then either edits the matching
' Peciatky record through DAO and reloads or recalculates, or only calls a recalculation routine.
' The shared strings zmenavtabulke and zmenadatum, set during the commit, are read by zapiszmenu,
' which appends one entry to five parallel in-memory arrays.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Handles a key pressed in editor edt over grid mshflexgrid: Escape drops the edit, Enter
	''' commits it, and every other key falls through to the final Exit Sub and does nothing. The
	''' commit path always works on dbgDoch, whatever grid is passed in, and uses mshflexgrid only
	''' for focus, the old text and the confirmation message.
	''' </summary>
	Sub editkeycode(ByRef mshflexgrid As AxMSFlexGridLib.AxMSFlexGrid, ByRef edt As System.Windows.Forms.Control, ByRef KeyCode As Short, ByRef Shift As Short)
        Dim addrow As Short
        Dim addcol As Short
        Dim chcitanie As Date
        Dim pindex As Short
        Dim ccitacka As Integer
        ' Scratch number: the parsed input during validation, then the whole-number part used for
        ' the rounding-step check.
        Dim num2 As Single
        ' Value the cell held before the write (0 when it was empty), so running totals can be
        ' adjusted by the difference instead of recomputed.
        Dim dopredzapisom As Single
        Dim rs3 As DAO.Recordset
        Dim rs4 As DAO.Recordset
        Dim dat As Date
        Dim pom As Object
        Dim snext As Object
        Dim datet As String
        Dim text1 As String
        Dim poznamka As String
        Dim testvstup As String
        Dim findrow As Short
		
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Escape
                edt.Visible = False
                mshflexgrid.Focus()
            Case System.Windows.Forms.Keys.Enter
                ' Puts the grid back on the cell where the editor was opened, because the current
                ' Row and Col decide which cell every later Text read and write touches.
                dbgDoch.Row = lastrow1
                ' Pocet1's text goes through preved_pov before any check, so the numeric tests
                ' below see the converted form.
                Pocet1.Text = preved_pov(Pocet1.Text)
                dbgDoch.Col = lastcol1
                ' And binds tighter than Or here, so the commit is refused in two cases: when
                ' iba_na_citanie is False, or when frmhesloktory is above 0 and frmheslozmeny for
                ' that index is False. The first case gets the read-only message, the second gets
                ' text76.
                If (frmhesloktory > 0 Or iba_na_citanie = False) AndAlso ((frmheslozmeny(frmhesloktory) = False) And (frmhesloktory <> 0) Or (iba_na_citanie = False)) Then
                    If iba_na_citanie = False Then
                        msgbox1("Súbor je otvorený iba na čítanie")
                        Exit Sub
                    End If
                    msgbox1(text76)
                    Exit Sub
                End If
                ' An open TextFix1 editor is accepted only while LostFocus_Renamed is True;
                ' otherwise the edit is discarded with text70.
                If TextFix1.Visible = True And LostFocus_Renamed = False Then
                    msgbox1(text70)
                    edt.Visible = False
                    mshflexgrid.Focus()
                    Exit Sub
                End If
                'add
                LastRow = dbgDoch.Row
                LastCol = dbgDoch.Col
                ' Columns 8 and 9 hold numbers that must parse and must fit the rounding step
                ' configured for the record's date; anything else skips this validation.
                If (LastCol = 9) Or (LastCol = 8) Then
                    ' A failed conversion in preved_pov lands on testchyby, and the GoTo below
                    ' jumps past that handler block on success.
                    On Error GoTo testchyby
                    If Pocet1.Text = vbNullString Then
                        Pocet1.Text = "0"
                    End If
                    num2 = preved_pov(Pocet1.Text)
                    GoTo vypocetcasu
' Common rejection exit for a bad number: restores the column and redraw, closes rs3 if a check
' opened it, shows text70 and drops the edit.
testchyby: 
                    dbgDoch.Col = LastCol
                    dbgDoch.Redraw = True
                    If Not rs3 Is Nothing Then rs3.Close()
                    msgbox1(text70)
                    edt.Visible = False
                    mshflexgrid.Focus()
                    Exit Sub
vypocetcasu: 
                    
                    ' Settings rows for the selected person, ordered by start time, so FindLast
                    ' below finds the latest row that is already in force.
                    rs3 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2")
                    ' Grid row 1 is the first data row, so record position is Row - 1.
                    dochpecrs.AbsolutePosition = dbgDoch.Row - 1
                    ' Picks the newest settings row whose Time1 date is on or before the date in
                    ' field 8 of the edited record.
                    rs3.FindLast("DateValue(Time1) <= DateValue('" & dochpecrs.Fields(8).Value & "')")
                    ' Field 14 is the allowed step: 1 accepts any value, 15 accepts quarter hours,
                    ' 30 accepts half hours, and any other value skips the check. For example,
                    ' 7.75 passes with step 15 (7.75 - 7 = 0.75) but fails with step 30.
                    If rs3.Fields(14).Value = 1 Then
                        'übordinated hodiny mozu byt aj alikvotne dvojky
                    ElseIf rs3.Fields(14).Value = 15 Then 
                        num2 = Int(Pocet1.Text)
                        If (Pocet1.Text - num2 = 0.25) Or (Pocet1.Text - num2 = 0.5) Or (Pocet1.Text - num2 = 0.75) Or (Pocet1.Text - num2 = 0) Then
                            'ok
                        Else
                            GoTo testchyby
                        End If
                    ElseIf rs3.Fields(14).Value = 30 Then 
                        num2 = Int(Pocet1.Text)
                        If (Pocet1.Text - num2 = 0.5) Or (Pocet1.Text - num2 = 0) Then
                            'ok
                        Else
                            GoTo testchyby
                        End If
                    End If
                    
                    ' For column 9 only, the new value is compared with column 8 of the same row.
                    ' The comparison is in whole minutes and rejects values above column 8 or
                    ' below zero. For example, with 8 in column 8, typing 8.5 gives Int(510) >
                    ' Int(480) and is refused.
                    If LastCol <> 8 Then
                        ' Redraw is off while the column is briefly switched to 8 to read its
                        ' text; the switch must be undone on every exit so later code works on the
                        ' edited column.
                        dbgDoch.Redraw = False
                        dbgDoch.Col = 8
                        If (Int(60 * preved_pov(Pocet1.Text)) > Int(60 * preved_pov(dbgDoch.Text))) Or preved_pov(Pocet1.Text) < 0 Then
                            dbgDoch.Col = LastCol
                            dbgDoch.Redraw = True
                            msgbox1(text70)
                            mshflexgrid.Focus()
                            rs3.Close()
                            Exit Sub
                        End If
                    End If
                    
                    rs3.Close()
                    rs3 = Nothing
                    
                    dbgDoch.Col = LastCol
                    dbgDoch.Redraw = True
                    
                End If
                ' Asks "TEXT56 old na new?"; Cancel drops the edit without touching the grid or
                ' the database.
                If msgbox1(TEXT56 & mshflexgrid.Text & " na " & edt.Text & "?", MsgBoxStyle.OKCancel) = MsgBoxResult.Cancel Then
                    edt.Visible = False
                    mshflexgrid.Focus()
                    Exit Sub
                End If
                ' Text of the change as "old za new", kept for the record note and the change log;
                ' it is emptied when the trimmed old and new texts are equal, so unchanged cells
                ' add no note.
                zmenavtabulke = mshflexgrid.Text & " za " & edt.Text
                If Trim(mshflexgrid.Text) = Trim(edt.Text) Then
                    zmenavtabulke = ""
                End If
                mshflexgrid.Focus()
                ' The first visible editor, checked in the order TextFix1, combo1, UserControl11,
                ' Combo3, Pocet1, combo4, Textt1, decides how the value is stored. If none is
                ' visible, the method leaves here before zapiszmenu, so nothing is logged.
                If TextFix1.Visible = False Then
                    If combo1.Visible = False Then
                        If UserControl11.Visible = False Then
                            If Combo3.Visible = False Then
                                If Pocet1.Visible = False Then
                                    If combo4.Visible = False Then
                                        If Textt1.Visible = False Then
                                            Exit Sub
                                        End If
                                        ' Text editor branch: the value goes to the grid and into
                                        ' the Peciatky record of this row.
                                        dbgDoch.Text = Textt1.Text
                                        addrow = dbgDoch.Row
                                        addcol = dbgDoch.Col
                                        Textt1.Visible = False
                                        FileDirty = True
                                        ' When cmdB is False, the record is found from the grid
                                        ' row. With posldatum empty, dochpecrs is positioned at
                                        ' Row - 1. Otherwise the row is located in a fresh DochSQL
                                        ' recordset, its PecCounter is read, and the record is
                                        ' reopened by that counter so that a single editable row
                                        ' is loaded.
                                        If cmdB = False Then
                                            If posldatum = vbNullString Then
                                                dochpecrs.AbsolutePosition = dbgDoch.Row - 1
                                                rs4 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PecCounter = " & dochpecrs.Fields("PecCounter").Value)
                                            Else
                                                rs4 = datadb.OpenRecordset(DochSQL)
                                                rs4.AbsolutePosition = dbgDoch.Row - 1
                                                pindex = rs4.Fields(7).Value
                                                chcitanie = rs4.Fields(1).Value
                                                SelectedName2 = rs4.Fields(0).Value
                                                ccitacka = rs4.Fields("PecCounter").Value
                                                rs4.Close()
                                                rs4 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PecCounter = " & ccitacka)
                                            End If
                                        Else
                                            ' Walks up column 0 from the current row to the
                                            ' nearest non-empty cell, then restores Row and Col.
                                            ' The first five characters of that cell plus the last
                                            ' five of kopiatxtyear are parsed by CDate into dat.
                                            addrow = dbgDoch.Row
                                            pom = dbgDoch.Col
                                            dbgDoch.Col = 0
                                            Do While dbgDoch.Text = ""
                                                dbgDoch.Row = dbgDoch.Row - 1
                                            Loop 
                                            datet = VB.Left(dbgDoch.Text, 5)
                                            dbgDoch.Row = addrow
                                            dbgDoch.Col = pom
                                            snext = kopiatxtyear
                                            snext = VB.Right(snext, 5)
                                            
                                            dat = CDate(datet & snext)
                                            ' With posldatum empty this branch uses dochpecrs
                                            ' wherever it is currently positioned rather than
                                            ' moving it to the grid row.
                                            If posldatum = vbNullString Then
                                                rs4 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PecCounter = " & dochpecrs.Fields("PecCounter").Value)
                                            Else
                                                rs4 = datadb.OpenRecordset(DochSQL)
                                                rs4.AbsolutePosition = dbgDoch.Row - 1
                                                pindex = rs4.Fields(7).Value
                                                chcitanie = rs4.Fields(1).Value
                                                SelectedName2 = rs4.Fields(0).Value
                                                ccitacka = rs4.Fields("PecCounter").Value
                                                rs4.Close()
                                                rs4 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PecCounter = " & ccitacka)
                                            End If
                                        End If
                                        ' EOF means no record with that PecCounter exists, so
                                        ' nothing is written.
                                        If rs4.EOF = False Then
                                            rs4.Edit()
                                            If LastCol = 26 Then
                                                
                                                ' Column 26 stores the grid text from column Cols -
                                                ' 3 of this row in field 60, cut to the field's
                                                ' declared size. TextArray indexes cells as Row *
                                                ' Cols + Col.
                                                rs4.Fields(60).Value = VB.Left(dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + dbgDoch.Cols - 3), rs4.Fields(60).Size)
                                            Else
                                                ' When column Cols - 2 of this row has text, VP36 is
                                                ' set from column Cols - 4.
                                                If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + dbgDoch.Cols - 2) <> vbNullString Then
                                                    VP36.Value = dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + dbgDoch.Cols - 4)
                                                End If
                                                text1 = edt.Text
                                                ' Padding with 30 spaces guarantees Left returns
                                                ' exactly 20 characters. For example, "abc" is
                                                ' stored as "abc" followed by 17 spaces.
                                                text1 = text1 & Space(30)
                                                rs4.Fields(36).Value = VB.Left(text1, 20)
                                            End If
                                            ' DAO Update with the regular update type and without
                                            ' forcing, then posledna_zmena runs before the
                                            ' recordset is closed.
                                            rs4.Update(1, False)
                                            posledna_zmena()
                                            rs4.Close()
                                        Else
                                            rs4.Close()
                                        End If
                                    Else
                                        ' combo4 branch: only the grid and ReCalculate2 are
                                        ' involved; no record is edited here.
                                        dbgDoch.Text = combo4.Text
                                        addrow = dbgDoch.Row
                                        addcol = dbgDoch.Col
                                        combo4.Visible = False
                                        ReCalculate2()
                                    End If
                                Else
                                    ' Numeric editor branch. The old cell value is captured before
                                    ' the grid is overwritten, because the totals below are
                                    ' corrected by subtracting it and adding the new value.
                                    If mshflexgrid.Text <> vbNullString Then
                                        dopredzapisom = preved_pov(mshflexgrid.Text)
                                    Else
                                        dopredzapisom = 0
                                    End If
                                    dbgDoch.Text = Pocet1.Text
                                    addrow = dbgDoch.Row
                                    addcol = dbgDoch.Col
                                    Pocet1.Visible = False
                                    ' Row 0 is the header, so only data rows reach the database.
                                    If dbgDoch.Row > 0 Then
                                        dochpecrs.AbsolutePosition = dbgDoch.Row - 1
                                        If posldatum = vbNullString Then
                                            rs4 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PecCounter = " & dochpecrs.Fields("PecCounter").Value)
                                        Else
                                            rs4 = datadb.OpenRecordset(DochSQL)
                                            rs4.AbsolutePosition = dbgDoch.Row - 1
                                            pindex = rs4.Fields(7).Value
                                            chcitanie = rs4.Fields(1).Value
                                            SelectedName2 = rs4.Fields(0).Value
                                            ccitacka = rs4.Fields("PecCounter").Value
                                            rs4.Close()
                                            rs4 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PecCounter = " & ccitacka)
                                        End If
                                        ' The date that zapiszmenu logs is taken from field 1 of
                                        ' the edited record.
                                        zmenadatum = DateValue(dochpecrs.Fields(1).Value)
                                        If rs4.EOF = False Then
                                            rs4.Edit()
                                            
                                            ' For column 8, the absence code in column 7 decides
                                            ' which extra fields follow the value. Codes
                                            ' tabodchod(16) and (18) also correct field 22. Code
                                            ' (35) only stores field 59. Code (13) stores SC and
                                            ' may correct field 23.
                                            If (LastCol = 8 And (dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(16) Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(13) Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(35) Or dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(18))) Then
                                                If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(16) Then
                                                    ' Delta correction: with field 22 at 8, an old value
                                                    ' of 2 and a new value of 3, the field becomes 8 - 2
                                                    ' + 3 = 9.
                                                    rs4.Fields(22).Value = rs4.Fields(22).Value - dopredzapisom + CDbl(Pocet1.Text) 'odpracovany cas
                                                    rs4.Fields(19).Value = Pocet1.Text
                                                End If
                                                
                                                If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(18) Then
                                                    rs4.Fields(22).Value = rs4.Fields(22).Value - dopredzapisom + CDbl(Pocet1.Text) 'odpracovany cas
                                                    rs4.Fields(40).Value = Pocet1.Text
                                                End If
                                                
                                                
                                                
                                                If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(35) Then
                                                    rs4.Fields(59).Value = Pocet1.Text
                                                End If
                                                
                                                ' Code tabodchod(13) is handled only when column 1
                                                ' of the row has text. The settings row in force on
                                                ' the record's date decides whether field 23 is
                                                ' corrected.
                                                If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 1) <> vbNullString And dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(13) Then
                                                    rs3 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2")
                                                    rs3.FindLast("DateValue(Time1) <= DateValue('" & dochpecrs.Fields(1).Value & "')")
                                                    rs4.Fields("SC").Value = Pocet1.Text
                                                    ' Comparison binds tighter than And, so this reads:
                                                    ' field 47 and field 28 and (field 66 = False). The
                                                    ' three conditions differ on fields 28 and 66, so at
                                                    ' most one of them applies the correction.
                                                    If rs3.Fields(47).Value And rs3.Fields(28).Value And rs3.Fields(66).Value = False Then
                                                        rs4.Fields(23).Value = rs4.Fields(23).Value - dopredzapisom + CDbl(Pocet1.Text) 'odpracovany cas pred prestavkami
                                                    End If
                                                    If rs3.Fields(47).Value And (rs3.Fields(28).Value = False) And rs3.Fields(66).Value = True Then
                                                        rs4.Fields(23).Value = rs4.Fields(23).Value - dopredzapisom + CDbl(Pocet1.Text) 'odpracovany cas pred prestavkami
                                                    End If
                                                    If rs3.Fields(47).Value And (rs3.Fields(28).Value = False) And rs3.Fields(66).Value = False And rs3.Fields(48).Value = False Then
                                                        rs4.Fields(23).Value = rs4.Fields(23).Value - dopredzapisom + CDbl(Pocet1.Text) 'odpracovany cas pred prestavkami
                                                    End If
                                                    
                                                    ' A correction can push the total below zero, so it
                                                    ' is floored at 0; field 22 gets the same floor
                                                    ' below.
                                                    If rs4.Fields(23).Value <= 0 Then
                                                        rs4.Fields(23).Value = 0
                                                    End If
                                                    
                                                    rs3.Close()
                                                    rs3 = Nothing
                                                End If
                                                If rs4.Fields(22).Value <= 0 Then
                                                    rs4.Fields(22).Value = 0
                                                End If
                                            End If
                                            
                                            VP35 = 0 'toto nech nie zapocita dva zapisy z riadka
                                            ' VP36 is a fixed marker chosen by propravy(4); it is
                                            ' set again before being written, after the columns
                                            ' below may have changed it.
                                            VP36.Value = IIf(propravy(4) = True, "Prevedená oprava", " ")
                                            
                                            poznamka = IIf(IsDBNull(rs4.Fields(56).Value), " ", rs4.Fields(56).Value)
                                            If propravy(3) = True And zmenavtabulke <> vbNullString Then
                                                poznamka = poznamka & IIf(Len(Trim(poznamka)) = 0, "", ";") & If(frmhesloktory >= 0, UCase(frmheslomena(frmhesloktory)), "") & " : " & zmenavtabulke
                                            End If
                                            
                                            
                                            ' Columns map to record fields: 5 to 23, 6 to 22, 10
                                            ' to 26, 11 to 27, 12 to 29, 13 to 30, 14 to 31, 15 to
                                            ' 38, 16 to 28, 17 to 42, 19 to 43, 20 to 44, 21 to
                                            ' 45, 22 to 46, 23 to 47, 27 to 61 and 28 to 62. Each
                                            ' field gets CSng1 of the typed text and the field's
                                            ' current value.
                                            If LastCol = 5 Then
                                                
                                                rs4.Fields(23).Value = CSng1((Pocet1.Text), rs4.Fields(23).Value)
                                            End If
                                            
                                            
                                            If LastCol = 6 Then
                                                
                                                rs4.Fields(22).Value = CSng1((Pocet1.Text), rs4.Fields(22).Value)
                                            End If
                                            
                                            ' (Row + 1) * Cols - 20 is column Cols - 20 of the
                                            ' current row. For example, with 30 columns and Row 2
                                            ' it is index 70, which is row 2, column 10. Its
                                            ' number becomes VP35, which is written to field 35.
                                            If dbgDoch.TextArray((dbgDoch.Row + 1) * dbgDoch.Cols - 20) <> vbNullString Then
                                                VP35 = preved_pov(dbgDoch.TextArray((dbgDoch.Row + 1) * dbgDoch.Cols - 20))
                                            End If
                                            If dbgDoch.TextArray((dbgDoch.Row + 1) * dbgDoch.Cols - 2) <> vbNullString Then
                                                VP36.Value = dbgDoch.TextArray((dbgDoch.Row + 1) * dbgDoch.Cols - 2)
                                            End If
                                            'add
                                            If LastCol = 10 Then
                                                
                                                rs4.Fields(26).Value = CSng1((Pocet1.Text), rs4.Fields(26).Value)
                                            End If
                                            If LastCol = 11 Then
                                                
                                                rs4.Fields(27).Value = CSng1((Pocet1.Text), rs4.Fields(27).Value)
                                            End If
                                            'add
                                            If LastCol = 12 Then
                                                
                                                rs4.Fields(29).Value = CSng1((Pocet1.Text), rs4.Fields(29).Value)
                                            End If
                                            
                                            If LastCol = 13 Then
                                                
                                                rs4.Fields(30).Value = CSng1((Pocet1.Text), rs4.Fields(30).Value)
                                            End If
                                            If LastCol = 14 Then
                                                
                                                rs4.Fields(31).Value = CSng1((Pocet1.Text), rs4.Fields(31).Value)
                                            End If
                                            If LastCol = 15 Then
                                                
                                                ' Fields 38, 42 to 47, 61 and 62 may be NULL, so 0
                                                ' is passed in their place.
                                                rs4.Fields(38).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(38).Value), 0, rs4.Fields(38).Value))
                                            End If
                                            If LastCol = 16 Then
                                                
                                                rs4.Fields(28).Value = CSng1((Pocet1.Text), rs4.Fields(28).Value)
                                            End If
                                            If LastCol = 23 Then
                                                rs4.Fields(47).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(47).Value), 0, rs4.Fields(47).Value))
                                            End If
                                            If LastCol = 22 Then
                                                rs4.Fields(46).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(46).Value), 0, rs4.Fields(46).Value))
                                            End If
                                            If LastCol = 21 Then
                                                rs4.Fields(45).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(45).Value), 0, rs4.Fields(45).Value))
                                            End If
                                            If LastCol = 20 Then
                                                rs4.Fields(44).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(44).Value), 0, rs4.Fields(44).Value))
                                            End If
                                            
                                            If LastCol = 19 Then
                                                rs4.Fields(43).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(43).Value), 0, rs4.Fields(43).Value))
                                            End If
                                            If LastCol = 17 Then
                                                rs4.Fields(42).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(42).Value), 0, rs4.Fields(42).Value))
                                            End If
                                            
                                            'add
                                            If LastCol = 27 Then
                                                
                                                rs4.Fields(61).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(61).Value), 0, rs4.Fields(61).Value))
                                            End If
                                            If LastCol = 28 Then
                                                
                                                rs4.Fields(62).Value = CSng1((Pocet1.Text), IIf(IsDBNull(rs4.Fields(62).Value), 0, rs4.Fields(62).Value))
                                            End If
                                            VP36.Value = IIf(propravy(4) = True, "Prevedená oprava", " ")
                                            ' Fields 35 and 36 are written on every numeric
                                            ' commit, whichever column was edited.
                                            rs4.Fields(35).Value = VP35
                                            rs4.Fields(36).Value = VP36.Value
                                            ' The note in field 56 is rewritten only when column 1
                                            ' of the row has text. A non-empty change is appended
                                            ' as ";USER : old za new", where USER is the
                                            ' upper-cased name at index frmhesloktory of
                                            ' frmheslomena. A NULL note starts as " ", which trims
                                            ' to empty, so no semicolon is added in that case.
                                            If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 1) <> vbNullString Then
                                                poznamka = IIf(IsDBNull(rs4.Fields(56).Value), " ", rs4.Fields(56).Value)
                                                If propravy(3) = True And zmenavtabulke <> vbNullString Then
                                                    poznamka = poznamka & IIf(Len(Trim(poznamka)) = 0, "", ";") & UCase(frmheslomena(frmhesloktory)) & " : " & zmenavtabulke
                                                End If
                                                rs4.Fields(56).Value = poznamka
                                            End If
                                            rs4.Update(1, False)
                                            
                                            posledna_zmena()
                                            rs4.Close()
                                            
                                            ' Rows with an empty column 1 are recalculated from
                                            ' the settings in force on the record's date. Columns
                                            ' 27 and 28 and rows with column 1 filled instead
                                            ' reload the whole grid, through ShowPeciatky2 when
                                            ' posldatum is set and otherwise through ShowPeciatky
                                            ' and ShowSumar.
                                            If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + 1) = vbNullString And (LastCol <> 27 And LastCol <> 28) Then
                                                rs3 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2")
                                                rs3.FindLast("DateValue(Time1) <= DateValue('" & dochpecrs.Fields(1).Value & "')")
                                                ReCalculate3(rs3)
                                                rs3.Close()
                                                rs3 = Nothing
                                            Else
                                                
                                                FileDirty = True
                                                Refresh()
                                                If posldatum <> vbNullString Then
                                                    ShowPeciatky2(DochSQL, "f", posldatum)
                                                Else
                                                    ShowPeciatky(DochSQL)
                                                    ShowSumar(False)
                                                End If
                                            End If
                                        Else
                                            ' No record was found for the counter, so the user is
                                            ' told it was changed elsewhere and the grid is
                                            ' reloaded from the database.
                                            rs4.Close()
                                            msgbox1("Niekto už tento záznam zmenil,načitam znova ")
                                            If posldatum <> vbNullString Then
                                                ShowPeciatky2(DochSQL, "f", posldatum)
                                            Else
                                                ShowPeciatky(DochSQL)
                                                ShowSumar(False)
                                            End If
                                        End If
                                    End If
                                End If
                                'end add
                            Else
                                ' Combo3 branch: scans downward from the current row while column
                                ' 0 matches the starting row's column 0 or is empty. The first row
                                ' whose edited column already has text gets the combo value and a
                                ' ReCalculate. The scan stops after that write or at the last grid
                                ' row.
                                findrow = dbgDoch.Row
                                testvstup = dbgDoch.TextArray(findrow * dbgDoch.Cols)
                                Combo3.Visible = False
                                dbgDoch.Redraw = False
                                ' trebae is False only during this scan and is set back to True
                                ' afterwards.
                                trebae = False
                                Do While testvstup = dbgDoch.TextArray(findrow * dbgDoch.Cols) Or "" = dbgDoch.TextArray(findrow * dbgDoch.Cols)
                                    ' Reading dbgDoch.Text needs Row moved, so after the loop Row
                                    ' stays on the last row visited.
                                    dbgDoch.Row = findrow
                                    If dbgDoch.Text <> vbNullString Then
                                        dbgDoch.Text = Combo3.Text
                                        addrow = dbgDoch.Row
                                        addcol = dbgDoch.Col
                                        ReCalculate()
                                        Exit Do
                                        
                                    End If
                                    findrow = findrow + 1
                                    If findrow >= dbgDoch.Rows Then
                                        Exit Do
                                    End If
                                Loop 
                                trebae = True
                                
                                dbgDoch.Redraw = True
                            End If
                        Else
                            
                            addrow = dbgDoch.Row
                            addcol = dbgDoch.Col
                            
                            ' Writes through TextArray so that the cell at the saved row and
                            ' column is set directly. Recalculation then uses the settings row in
                            ' force on the date in field 1 of dochpecrs.
                            dbgDoch.TextArray(addrow * dbgDoch.Cols + addcol) = UserControl11.Text
                            System.Diagnostics.Debug.Print("Aaa" & addrow * dbgDoch.Cols + addcol)
                            
                            UserControl11.Visible = False
                            rs3 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2")
                            rs3.FindLast("DateValue(Time1) <= DateValue('" & dochpecrs.Fields(1).Value & "')")
                            ReCalculate3(rs3)
                            rs3.Close()
                            rs3 = Nothing
                        End If
                    Else
                        dbgDoch.Text = combo1.Text
                        addrow = dbgDoch.Row
                        addcol = dbgDoch.Col
                        combo1.Visible = False
                        ' When the second Toolbar2 item is checked, the combo choice goes to
                        ' NewDochPec1 instead of ReCalculate.
                        If CType(Toolbar2.Items(1), ToolStripButton).Checked = True Then
                            NewDochPec1()
                        Else
                            ReCalculate()
                        End If
                    End If
                Else
                    ' The previous text of column 1 is kept in oldtime before being overwritten.
                    If dbgDoch.Col = 1 Then
                        oldtime = dbgDoch.Text
                    End If
                    dbgDoch.Text = TextFix1.Text
                    addrow = dbgDoch.Row
                    addcol = dbgDoch.Col
                    TextFix1.Visible = False
                    
                    ReCalculate()
                    
                End If
                ' Every committing branch ends here, so one log entry is added even when the value
                ' did not change; zmenadatum keeps its previous value unless the numeric branch
                ' set it.
                zapiszmenu()
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Adds one row to the correction log kept until Save, which writes it to table zmeny
    ''' (zalohuj_vsetko): the user, the time, the person (SelectedName) and the day (zmenadatum) the
    ''' caller set. No caller gives a description, so popis stays empty.
    ''' </summary>
    Public Sub zapiszmenu()
        ' Grows the five parallel arrays so their upper bound is count + 1 and keeps existing
        ' entries. Slot Zmenavtabulke_1 is filled next, so one spare slot always remains past the
        ' last entry. For example, the first call with count 0 makes two elements and fills slot
        ' 0.
        ReDim Preserve Zmenavtabulke_1_0(Zmenavtabulke_1 + 1), Zmenavtabulke_1_1(Zmenavtabulke_1 + 1), Zmenavtabulke_1_2(Zmenavtabulke_1 + 1), Zmenavtabulke_1_3(Zmenavtabulke_1 + 1), Zmenavtabulke_1_4(Zmenavtabulke_1 + 1)
        Zmenavtabulke_1_0(Zmenavtabulke_1) = ul_combo1
        Zmenavtabulke_1_1(Zmenavtabulke_1) = Now
        Zmenavtabulke_1_2(Zmenavtabulke_1) = SelectedName
        Zmenavtabulke_1_3(Zmenavtabulke_1) = zmenadatum
        Zmenavtabulke_1_4(Zmenavtabulke_1) = zmenavtabulke
        ' The counter moves only after all five slots are written, so it always equals the number
        ' of complete entries.
        Zmenavtabulke_1 = Zmenavtabulke_1 + 1
    End Sub
End Class
