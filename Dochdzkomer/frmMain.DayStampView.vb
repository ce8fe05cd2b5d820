Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Lays out the chosen day's records in dbgDoch, one or more rows per person, then widens three
    ''' columns, counts filled name cells into Label5 and shows the summary grid.
    ''' </summary>
    Sub ShowPeciatky2(ByVal sql As String, ByVal SQL2 As String, ByVal Datum As String)
        ' Toolbar item 33 is disabled before the view is built, and nothing later in this method
        ' enables it again.
        tbToolbar.Items(33).Enabled = False

        ' The three tsx arrays go through nulujTSX before the record loop, where TSxx is called
        ' once for each record whose field 10 is positive.
        Call nulujTSX(tsxdni)
        Call nulujTSX(tsxsum)
        Call nulujTSX(tsxpre)
        ' The click handler runs here while posldatum still holds the previous date, and runs
        ' again at 25 after posldatum has been set to Datum.
        Call dbgDoch_ClickEvent(dbgDoch, New System.EventArgs())
        Toolbar2.Items(1).Enabled = True
        posldatum = Datum
        Call dbgDoch_ClickEvent(dbgDoch, New System.EventArgs())
        '-- premenne
        Dim TimeRS As DAO.Recordset
        Dim pocdni As Short
        Dim rs2 As DAO.Recordset = Nothing
        Dim vel_zvo As Short

        ' This call is paired with SetWorkState("") near the end of the method, so the work state
        ' stays set while the grid is filled.
        SetWorkState(TEXT44)
        DochSQL = ""
        ' The query text stays in DochSQL after this method returns, together with the open
        ' dochpecrs recordset.
        DochSQL = sql
        Debug.Print(sql)
        ' settrs stays open after this method and is handed to GetProperty2 and TSxx for each
        ' person and record. Its rows are ordered by Time1 and then time2.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' TimeRS drives the outer loop, with one pass per person. Field 0 supplies the name used
        ' for the filter and for column 0, and pindex is passed to GetProperty2.
        TimeRS = datadb.OpenRecordset(CreatePersonsSQL(), DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' dochpecrs is opened as a dynaset because its Filter is set per person below and a
        ' filtered snapshot is then opened from it.
        dochpecrs = datadb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Cells are addressed through the flat TextArray index row * (pocdni + 1) + col, so each
        ' row has 29 columns. For example, row 3, column 8 is 3 * 29 + 8 = 95. The width loops
        ' below use .Cols as the stride, so they assume .Cols equals pocdni + 1.
        pocdni = 28

        Dim ml As String
        Dim mins3 As Decimal
        Dim typ As Boolean
        With dbgDoch
            .Clear()
            ' Repainting is suspended until Redraw is set to True again near the end of the
            ' method, so the many per-cell writes below do not redraw the grid each time.
            .Redraw = False

            ' The grid layout is prepared first, and the width changes below start from the column
            ' widths this call leaves.
            Call frmNewPec.dbgDochView(dbgDoch)

            ' Widths here are in twips, the same unit the label measurements are converted to
            ' before columns 3, 7 and Cols - 4 are resized.
            .set_ColWidth(0, 2000)
            ' Column 1 takes over column 2's width and column 2 is hidden, because column 1 holds
            ' the whole "start  -  end" text. Its header joins the two old headers with "-".
            .set_ColWidth(1, .get_ColWidth(1) + .get_ColWidth(2))
            .set_ColWidth(2, 0)
            .Row = 0
            .Col = 0
            .Text = nazstlpc(11)	'PRIEZVISKO MENO
            .Col = 1
            ' Row 0 and column 1 is TextArray index 1, and column 2 is index 2. If those headers
            ' read "X" and "Y", column 1 now reads "X-Y".
            .Text = .get_TextArray(1) & "-" & .get_TextArray(2)

            Dim pocriad2 As Short
            Dim riad2 As Short

            ' Row 0 is the header, so data rows start at 1. pocriad2 always points at the next row
            ' to be written.
            pocriad2 = 1

            '-- total rows
            If Not TimeRS.EOF Then
                TimeRS.MoveFirst()
            End If
            '-- number of rows in dochadzka recordset
            If Not dochpecrs.EOF Then
                ' The dynaset's RecordCount counts only records visited so far, so it is moved to
                ' the last record before RecordCount is read.
                dochpecrs.MoveLast()
                '-- actytotal can be no more than this 
            End If
            ' This is the initial row count, with one row per record plus the header. For example,
            ' 12 records give 13 rows. The count grows at 97, 114 and 322 when needed, and is cut
            ' back to pocriad2 at 401. With no records, Rows is 1 and the person loop is skipped.
            .Rows = dochpecrs.RecordCount + 1

            If Not dochpecrs.EOF Then
                dochpecrs.MoveFirst()
            End If
            If .Rows > 1 Then
                Do While Not TimeRS.EOF
                    ' Single quotes in the name are doubled so the filter string stays valid. The
                    ' filter applies only to recordsets opened from dochpecrs afterwards, which is
                    ' why rs2 is reopened on the next line.
                    dochpecrs.Filter = "Name = '" & Replace(TimeRS(0).Value & "", "'", "''") & "'"

                    ' Closes the previous person's filtered recordset before opening the next one.
                    If rs2 IsNot Nothing Then rs2.Close()
                    ' rs2 holds only the current person's records, and all later column values for
                    ' this person are read from it.
                    rs2 = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)

                    ' This grows the grid when a person starts on a row past the current end, so
                    ' that the name written at 103 has a cell to go to.
                    If dbgDoch.Rows <= pocriad2 Then
                        dbgDoch.Rows = pocriad2 + 1
                    End If


                    ' The name always lands in the current row. That row is kept only if a record
                    ' of Type 0 to 5 is found, because otherwise pocriad2 does not advance and the
                    ' next person overwrites it.
                    .set_TextArray(pocriad2 * (pocdni + 1) + 0, TimeRS(0).Value)
                    ' A freshly opened DAO recordset has NoMatch set to False until a Find fails,
                    ' so this block is entered for each person and the FindFirst below decides
                    ' whether any row is written.
                    If Not rs2.NoMatch Then
                        mins3 = 0
                        ' After this call returns, fields 14 and 6 are read from whatever row
                        ' settrs is on.
                        Call GetProperty2(settrs, TimeRS("pindex").Value, Datum, True)
                        riad2 = settrs(14).Value
                        vel_zvo = settrs(6).Value

                        ' Records whose Type is not between 0 and 5 are skipped by FindFirst and
                        ' FindNext, so they never get a row.
                        rs2.FindFirst("(Type = 0 OR Type = 1 OR Type = 2 OR Type = 3 OR Type = 4 OR Type = 5)")
                        Do While Not rs2.NoMatch
                            ' A person can have more records than were counted in the initial size
                            ' at 80, for example after extra rows are added at 322, so the grid is
                            ' grown again before the row is written.
                            If dbgDoch.Rows <= pocriad2 Then
                                dbgDoch.Rows = pocriad2 + 1
                            End If

                            ' When the row above belongs to the same person and is hidden (height
                            ' 0), the name is copied down. This keeps the name on the person's
                            ' first visible row.
                            If pocriad2 > 0 AndAlso .get_TextArray(((pocriad2 - 1) * (pocdni + 1)) + 0) = TimeRS(0).Value And .get_RowHeight(pocriad2 - 1) = 0 Then
                                .set_TextArray(pocriad2 * (pocdni + 1) + 0, .get_TextArray((pocriad2 - 1) * (pocdni + 1) + 0))
                            End If


                            If rs2(10).Value <> 2 Or True Then

                                ' For spectyp 2 the time columns are cleared and only the job
                                ' columns 24 to 28 are filled. The row is hidden unless
                                ' zobrazene_zakazky is set.
                                If IIf(IsDBNull(rs2("spectyp").Value), 0, rs2("spectyp").Value) = 2 Then
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 1, "")
                                    '--zrusime cas prichodu
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 2, "")
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 3, "")
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 4, "")
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 5, "")
                                    ' Setting the height to 0 hides the row but keeps its cells.
                                    ' Later, the name copy at 121 and the count of filled names at
                                    ' 453 still see it.
                                    If Not zobrazene_zakazky Then
                                        .set_RowHeight(pocriad2, 0)
                                    End If
                                    ' Columns 24 and 25 are written only when fields 43 and 63 are
                                    ' not null. When a field is null, the cell keeps its previous
                                    ' text.
                                    If Not IsDBNull(rs2(43).Value) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 24, rs2(43).Value)
                                    End If
                                    If Not IsDBNull(rs2(63).Value) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 25, rs2(63).Value)
                                    End If
                                    ' Column 26 comes from field 67, and a null value becomes an
                                    ' empty string.
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 26, IIf(IsDBNull(rs2(67).Value), "", rs2(67).Value))
                                    ' Columns 27 and 28 stay blank when column 26 is blank, and
                                    ' show "0" when their own field is null.
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 27, IIf((Trim(IIf(IsDBNull(rs2(67).Value), "", rs2(67).Value)) = ""), "", IIf(IsDBNull(rs2(68).Value), "0", rs2(68).Value)))
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 28, IIf((Trim(IIf(IsDBNull(rs2(67).Value), "", rs2(67).Value)) = ""), "", IIf(IsDBNull(rs2(69).Value), "0", rs2(69).Value)))
                                ElseIf rs2(11).Value > 3 Then
                                    'doplnenie zapisu
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 1, "")
                                    ' In this branch columns 1 to 5 are blanked first. Columns 1
                                    ' and 3 are filled again at 204 and 205 only for spectyp 1, 3,
                                    ' 4 or 5.
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 2, "")
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 3, "")
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 4, "")
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 5, "")
                                    ' Field 29 appears in column 6 only when it is positive. Zero
                                    ' or negative values leave the cell blank.
                                    If rs2(29).Value > 0 Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 6, preved_hod(rs2(29).Value))
                                    Else
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 6, "")
                                    End If
                                    ' Column 7 gets the GetSmena text for field 4, with a null
                                    ' field 65 passed as 0.
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 7, GetSmena(rs2(4).Value, IIf(IsDBNull(rs2(65).Value), 0, rs2(65).Value)))
                                    ' The field index comes from field 4. For example, if field 4
                                    ' is 3, field 17 is read. Field 4 must therefore keep 14 +
                                    ' value inside the field count.
                                    If Not IsDBNull(rs2(14 + rs2(4).Value).Value) Then
                                        ' When the computed field is null, column 8 is not written
                                        ' here, and the "0" test on the next line then reads
                                        ' whatever the cell already holds.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 8, preved_hod(rs2(14 + rs2(4).Value).Value))
                                    End If
                                    ' The row is hidden only when column 8 reads exactly "0" and
                                    ' frmzobrazdovolenkanulove_p allows it for this type.
                                    If .get_TextArray(pocriad2 * (pocdni + 1) + 8) = "0" And frmzobrazdovolenkanulove_p(rs2(4).Value) Then
                                        .set_RowHeight(pocriad2, 0)
                                    Else
                                        Call zrus_bold(dbgDoch, pocriad2)
                                    End If

                                    ' Column 9 shows field 42 through preved_hod, and a value of
                                    ' exactly 0 becomes a blank cell. The same rule is used at 337
                                    ' in the other branch.
                                    If rs2(42).Value = 0 Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 9, "")
                                    Else
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 9, preved_hod(rs2(42).Value))
                                    End If


                                    ' Columns 24 to 28 are filled exactly as in the spectyp 2
                                    ' branch at 140 to 150.
                                    If Not IsDBNull(rs2(43).Value) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 24, rs2(43).Value)
                                    End If
                                    If Not IsDBNull(rs2(63).Value) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 25, rs2(63).Value)
                                    End If
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 26, IIf(IsDBNull(rs2(67).Value), "", rs2(67).Value))
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 27, IIf((Trim(IIf(IsDBNull(rs2(67).Value), "", rs2(67).Value)) = ""), "", IIf(IsDBNull(rs2(68).Value), "0", rs2(68).Value)))
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 28, IIf((Trim(IIf(IsDBNull(rs2(67).Value), "", rs2(67).Value)) = ""), "", IIf(IsDBNull(rs2(69).Value), "0", rs2(69).Value)))
                                    ' For any other spectyp, including null or 0, columns 1 and 3
                                    ' stay blank from the clearing at 153 and 155.
                                    If IIf(IsDBNull(rs2("spectyp").Value), 0, rs2("spectyp").Value) = 1 Or _
                                            IIf(IsDBNull(rs2("spectyp").Value), 0, rs2("spectyp").Value) = 3 Or _
                                            IIf(IsDBNull(rs2("spectyp").Value), 0, rs2("spectyp").Value) = 4 Or _
                                            IIf(IsDBNull(rs2("spectyp").Value), 0, rs2("spectyp").Value) = 5 Then
                                        ml = VB6.Format(rs2(1).Value, "hh:nn")
                                        ' hh:nn gives 5 characters, so 3 spaces are added in front
                                        ' to pad to 8. The end time is appended only when field 10
                                        ' is not 2.
                                        ml = Space(8 - Len(ml)) & ml & IIf(rs2(10).Value <> 2, _
                                           "  -  " & VB6.Format(rs2(2).Value, "hh:nn"), "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 1, ml)
                                        ' Column 3 holds the GetOdchodType text for field 5, with
                                        ' a null field 64 passed as 0. Its width is adjusted to
                                        ' the longest such text at 428 to 435.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 3, GetOdchodType(rs2(5).Value, IIf(IsDBNull(rs2(64).Value), 0, rs2(64).Value)))
                                    End If
                                Else
                                    'suhrn pre smenu
                                    Call zrus_bold(dbgDoch, pocriad2)

                                    ' This branch covers records whose spectyp is not 2 and whose
                                    ' field 11 is 3 or less. Its start/end text uses the same
                                    ' 8-character padding as the other branch.
                                    ml = VB6.Format(rs2(1).Value, "hh:nn")
                                    ml = Space(8 - Len(ml)) & ml & IIf(rs2(10).Value <> 2, _
                                       "  -  " & VB6.Format(rs2(2).Value, "hh:nn"), "")
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 1, ml)
                                    .set_TextArray(pocriad2 * (pocdni + 1) + 3, GetOdchodType(rs2(5).Value, IIf(IsDBNull(rs2(64).Value), 0, rs2(64).Value)))

                                    'nove
                                    If rs2(4).Value < 4 Then
                                        ' GetSmena text goes to column 4 only for field 4 values
                                        ' below 4. Values of 4 and above go to column 7 at 311
                                        ' instead, so each record fills exactly one of the two
                                        ' columns.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 4, GetSmena(rs2(4).Value, IIf(IsDBNull(rs2(65).Value), 0, rs2(65).Value)))
                                    Else
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 4, "")
                                    End If


                                    'odpracovane hod ber
                                    If rs2(10).Value > 0 Then
                                        ' Column 5 shows field 30 and column 6 shows field 29,
                                        ' both through preved_hod.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 5, preved_hod(rs2(30).Value))
                                    Else
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 5, "")
                                    End If

                                    'odpracovane hod ut
                                    If rs2(10).Value > 0 Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 6, preved_hod(rs2(29).Value))
                                    Else
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 6, "")
                                    End If

                                    'pritomne ber
                                    If rs2(10).Value > 0 Then
                                        ' A zero value is passed as "" so that zero hours show as
                                        ' an empty cell.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 10,
                                           preved_hod(IIf(rs2(33).Value = 0, "", rs2(33).Value)))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 11,
                                            preved_hod(IIf(rs2(34).Value = 0, "", rs2(34).Value)))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 12,
                                            preved_hod(IIf(rs2(36).Value = 0, "", rs2(36).Value)))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 13,
                                            preved_hod(IIf(rs2(37).Value = 0, "", rs2(37).Value)))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 14,
                                             preved_hod(IIf(rs2(38).Value = 0, "", rs2(38).Value)))

                                        ' The If operator evaluates only the branch it picks, so
                                        ' the comparison with 0 never runs on a DBNull value. IIf,
                                        ' by contrast, evaluates both of its arguments.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 15,
                                            preved_hod(If(IsDBNull(rs2(45).Value), "",
                                            IIf(rs2(45).Value = 0, "", rs2(45).Value))))

                                        ' The columns are written in descending order. Each cell
                                        ' is independent, so the order has no effect. Column 18 is
                                        ' written by neither this block nor the Else block.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 23,
                                            preved_hod(If(IsDBNull(rs2(54).Value), "",
                                            IIf(rs2(54).Value = 0, "", rs2(54).Value))))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 22,
                                            preved_hod(If(IsDBNull(rs2(53).Value), "",
                                            IIf(rs2(53).Value = 0, "", rs2(53).Value))))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 21,
                                            preved_hod(If(IsDBNull(rs2(52).Value), "",
                                            IIf(rs2(52).Value = 0, "", rs2(52).Value))))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 20,
                                            preved_hod(If(IsDBNull(rs2(51).Value), "",
                                            IIf(rs2(51).Value = 0, "", rs2(51).Value))))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 19,
                                            preved_hod(If(IsDBNull(rs2(50).Value), "",
                                            IIf(rs2(50).Value = 0, "", rs2(50).Value))))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 17,
                                            preved_hod(If(IsDBNull(rs2(49).Value), "",
                                            IIf(rs2(49).Value = 0, "", rs2(49).Value))))

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 16,
                                            preved_hod(If(IsDBNull(rs2(35).Value), "",
                                            IIf(rs2(35).Value = 0, "", rs2(35).Value))))

                                        ' Unlike the other branches, columns 27 and 28 here always
                                        ' go through preved_hod, with a null value becoming "0",
                                        ' and they are filled even when column 26 is blank.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 26, IIf(IsDBNull(rs2(67).Value), "", rs2(67).Value))
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 27, preved_hod(If(IsDBNull(rs2(68).Value), "0", rs2(68).Value)))
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 28, preved_hod(If(IsDBNull(rs2(69).Value), "0", rs2(69).Value)))

                                    Else
                                        ' Columns 24 to 28 are not cleared here. Columns 24 and 25
                                        ' are set below from fields 43 and 63 when those fields
                                        ' are not null.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 10, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 11, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 12, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 13, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 14, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 15, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 16, "")

                                        .set_TextArray(pocriad2 * (pocdni + 1) + 23, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 22, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 21, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 20, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 19, "")
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 17, "")
                                    End If

                                    If rs2(4).Value > 3 Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 7, _
                                                  GetSmena(rs2(4).Value, IIf(IsDBNull(rs2(65).Value), 0, rs2(65).Value)))
                                    Else
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 7, "")
                                    End If

                                    'vypocet ocian
                                    If rs2(18).Value <> 0 Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 8, preved_hod(rs2(18).Value))
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 7, tabodchod(6))
                                        .Rows = .Rows + 1

                                        pocriad2 = pocriad2 + 1
                                        For j As Short = 0 To pocdni
                                            ' Column 0 of the inserted row is blanked as well, so
                                            ' the row carries no name and is not counted at 453.
                                            .set_TextArray(pocriad2 * (pocdni + 1) + j, "")
                                        Next
                                    End If
                                    'vypocet nadcasu
                                    If (rs2(26).Value > 0 And rs2(10).Value > 0) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 8, preved_hod(rs2(26).Value))
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 7, tabodchod(16))
                                    Else
                                        ' Only column 8 is blanked here, so column 7 keeps the
                                        ' value set at 311 to 315.
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 8, "")
                                    End If
                                    'zaciatok zakazka
                                    If rs2(42).Value = 0 Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 9, "")
                                    Else
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 9, preved_hod(rs2(42).Value))
                                    End If

                                    If Not IsDBNull(rs2(43).Value) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 24, rs2(43).Value)
                                    End If
                                    If Not IsDBNull(rs2(63).Value) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 25, rs2(63).Value)
                                    End If

                                    If (rs2(25).Value > 0 And rs2(10).Value > 0) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 8, preved_hod(rs2(25).Value))
                                        ' GetSmena receives the fixed value 11 rather than field
                                        ' 4, together with field 65 (or 0 when null).
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 7, GetSmena(11, IIf(IsDBNull(rs2(65).Value), 0, rs2(65).Value)))
                                    End If

                                    'nadcas D
                                    If (rs2(47).Value > 0 And rs2(10).Value > 0) Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 8, preved_hod(rs2(47).Value))
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 7, GetSmena(33, 0))
                                    End If
                                    'necitelna
                                    If IIf(IsDBNull(rs2(66).Value), 0, rs2(66).Value) > 0 And _
                                            rs2(10).Value > 0 Then
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 8, preved_hod(rs2(66).Value))
                                        .set_TextArray(pocriad2 * (pocdni + 1) + 7, GetSmena(52, 0))
                                    End If
                                End If
                            Else
                                .set_TextArray(pocriad2 * (pocdni + 1) + 1, VB6.Format(rs2(1).Value, "hh:nn"))
                                .set_TextArray(pocriad2 * (pocdni + 1) + 2, "")
                                .set_TextArray(pocriad2 * (pocdni + 1) + 3, "")
                                .set_TextArray(pocriad2 * (pocdni + 1) + 4, "")
                                .set_TextArray(pocriad2 * (pocdni + 1) + 5, "")
                                .set_TextArray(pocriad2 * (pocdni + 1) + 6, "")
                                .set_TextArray(pocriad2 * (pocdni + 1) + 7, "")
                                .set_TextArray(pocriad2 * (pocdni + 1) + 8, "")
                                .set_TextArray(pocriad2 * (pocdni + 1) + 9, "")
                                .set_TextArray(pocriad2 * (pocdni + 1) + 17, "")
                            End If

                            'dochodzka bola vyplnena, budem niecoto rataj
                            If rs2(10).Value > 0 Then
                                ' typ is set to True again before every call, so each TSxx call
                                ' starts with True.
                                typ = True
                                TSxx(rs2, typ, settrs)
                            End If

                            ' FindNext runs before the row advances, and the loop ends when
                            ' NoMatch is set.
                            rs2.FindNext("(Type = 0 OR Type = 1 OR Type = 2 OR Type = 3 OR Type = 4 OR Type = 5)")

                            ' The row advances once per matching record, plus once more for each
                            ' extra row inserted at 324.
                            pocriad2 = pocriad2 + 1
                            If pocriad2 < .Rows Then
                                ' Blanking column 0 of the next row keeps the name on the person's
                                ' first row only. The bounds check avoids writing past the grid
                                ' when no row exists yet.
                                .set_TextArray(pocriad2 * (pocdni + 1) + 0, "")
                            End If

                        Loop
                    End If
                    ' The filter for the next person is set on the next pass, and rs2 is closed
                    ' and reopened there.
                    TimeRS.MoveNext()
                Loop
            End If

            ' Cutting Rows back to pocriad2 drops the row that was only half-written for a last
            ' person with no matching record. For example, a header plus 3 filled rows leaves
            ' pocriad2 at 4 and keeps rows 0 to 3.
            .Rows = pocriad2
            If .Rows > 0 Then
                .Row = 0
                ' The selection covers the whole header row, from column 0 to the last column.
                .ColSel = .Cols - 1
            End If

            '--kontrola sirky stlpca POZNAMKY
            Dim vel As Integer
            ' The text is measured with the auto-sized Label4 in pixels and converted to twips.
            ' "AAA" adds padding. The check starts from the current width and uses >=, so a column
            ' never shrinks.
            If .get_ColWidth(dbgDoch.Cols - 1) <> 0 Then
                ' With 29 columns, the column measured is 25, and the test above checks column 28.
                vel = .get_ColWidth(dbgDoch.Cols - 4)
                Label4.AutoSize = True
                ' The loop starts at row 1, so the header text never affects the width.
                For i As Short = 1 To dbgDoch.Rows - 1
                    ' (i + 1) * Cols - 4 is column Cols - 4 of row i. For example, with 29
                    ' columns, row 2 gives 3 * 29 - 4 = 83, which is row 2, column 25.
                    Label4.Text = .get_TextArray((i + 1) * (.Cols) - 4) & "AAA"
                    If VB6.PixelsToTwipsX(Label4.Width) >= vel Then
                        vel = VB6.PixelsToTwipsX(Label4.Width)
                    End If
                Next i
                .set_ColWidth(.Cols - 4, vel)
            End If

            '--kontrola sirky stlpca ZAC
            Label4.AutoSize = True
            ' Column 3, which holds the GetOdchodType text, is widened to fit the longest entry
            ' plus the padding. Like the other columns, it is never narrowed.
            vel = dbgDoch.get_ColWidth(3)
            For i As Short = 1 To dbgDoch.Rows - 1
                Label4.Text = .get_TextArray(i * (.Cols) + 3) & "AAA"
                If VB6.PixelsToTwipsX(Label4.Width) >= vel Then
                    vel = VB6.PixelsToTwipsX(Label4.Width)
                End If
            Next i
            .set_ColWidth(3, vel)

            '--kontrola sirky stlpca KONC
            vel = -1
            ' Column 7 holds the GetSmena and tabodchod text, and it is widened by the same
            ' measurement as column 3.
            vel = dbgDoch.get_ColWidth(7)
            For i As Short = 1 To dbgDoch.Rows - 1
                Label4.Text = .get_TextArray(i * (.Cols) + 7) & "AAA"
                If VB6.PixelsToTwipsX(Label4.Width) >= vel Then
                    vel = VB6.PixelsToTwipsX(Label4.Width)
                End If
            Next i
            .set_ColWidth(7, vel)


            'POCET PRITOMNYCH
            vel = 0
            Label5.Visible = True
            For i As Short = 1 To dbgDoch.Rows - 1
                ' Cols * i is column 0 of row i. Only rows with a non-blank name are counted, so
                ' continuation rows blanked at 392 and inserted rows from 326 are skipped.
                If Trim(dbgDoch.get_TextArray(dbgDoch.Cols * i)) <> "" Then vel = vel + 1
            Next i
            ' Label5 is sized to column 0, with the width converted from twips to pixels.
            Label5.Width = VB6.TwipsToPixelsX(dbgDoch.get_ColWidth(0))
            ' The count is appended directly after Pritomny_1, with no separator added here.
            Label5.Text = Pritomny_1 & vel
            ' Repainting resumes only after all rows, widths and the count are final.
            .Redraw = True
        End With
        ' Clears the filter so that recordsets opened from dochpecrs later are not limited to the
        ' last person.
        dochpecrs.Filter = ""
        ' Only rs2 and TimeRS are closed here. dochpecrs and settrs stay open after the method
        ' returns.
        If rs2 IsNot Nothing Then rs2.Close()
        TimeRS.Close()
        cmdCloseDoch.Enabled = True
        PrintingType = 2
        SetWorkState("")
        ' Items 1 and 5 are disabled only when cmdB is True, while item 3 is disabled in every
        ' case.
        If cmdB Then Toolbar1.Items(1).Enabled = False
        Toolbar1.Items(3).Enabled = False
        If cmdB Then Toolbar1.Items(5).Enabled = False

        ScrollBoxX3.Visible = True
        ' The summary grid and ScrollBoxX3 are made visible before the resize handler is called,
        ' so the handler runs with them already shown.
        Call ShowSumar(True)
        dbgSumar.Visible = True
        Call frmMain_Resize(Me, New System.EventArgs())
    End Sub
End Class
