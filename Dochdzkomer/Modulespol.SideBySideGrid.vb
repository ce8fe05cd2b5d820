' Fills a FlexGrid with one block of rows per calendar day and places each day's attendance
' records in that block, side by side. It also adds planned and worked days to the shared tsx
' totals. ShowVedla reads the query twice. The first pass finds the most Type 0 records on any one
' day, which sets the column count M. The second pass writes the rows, addressing cells by the
' flat TextArray index row*(M+1)+col. Most entries find their row by walking upward from the
' current row j5 until they reach a used cell or the day-label row, and settrs is repositioned
' with GetProperty2 before each settings-dependent test.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module Modulespol
    ''' <summary>
    ''' Rebuilds the grid from the records returned by sql, using the main grid when none is passed.
    ''' Fields are read by ordinal position, so sql must return columns in the order indexed here.
    ''' The day range comes from field 8 of the first and last rows, so it covers every record only
    ''' when sql is sorted ascending on that field.
    ''' </summary>
    Public Sub ShowVedla(ByRef sql As String, Optional ByRef dbgDoch As AxMSFlexGridLib.AxMSFlexGrid = Nothing)

        Dim i, iix, R As Short
        Dim J As Integer
        Dim hodnota As Single
        Dim k As Integer
        Dim j5 As Short
        ' M ends up as the index of the last grid column. V holds the shift character of the last
        ' complete record, so a change of shift between records can be spotted.
        Dim M, V, W, prvytT As Short
        Dim iTa As DateTime
        Dim tmpstr As String
        Dim datumpom1 As DateTime
        Dim sumanasik As Single
        sumanasik = 0
        Dim Command1 As System.Windows.Forms.Button = Nothing
        Dim ix As Integer
        Dim J2 As Short
        Dim prvy As Boolean
        Dim vpriebehu_uprav As Boolean
        Dim Label1 As System.Windows.Forms.Label = Nothing
        Dim dbgDochT2 As AxMSFlexGridLib.AxMSFlexGrid = Nothing
        ' j3 is the first column of the next three-column time slot in a day's shared row; it
        ' starts at 1 and grows by 3. j1 keeps the row of the day's first Type 0 or complete entry
        ' so that later ones reuse it, and 0 means no row yet.
        Dim j3, j1 As Short
        Dim SpecTypT As String
        ' Holds one flag per column, set when any departure-type cell in that column gets text;
        ' the width pass at the end hides type columns whose flag stays False.
        Dim sichybawidth() As Boolean
        Dim CIEpom As Object
        Dim z, prvy1nafirst As Short
        Dim dochpecrs2 As DAO.Recordset
        Dim MYsatring As String
        Dim V11 As AxScrollBoxXControl1.AxScrollBoxX = Nothing
        Dim znak As Decimal
        Dim preddatum As Object
        Dim W1 As Short
        Dim vtedy As Object
        Dim predtym As Object
        Dim povodny As Short
        Dim ipocetfir As Short
        Dim preskakovanie As Boolean
        ' Fetches the current view's label, button, secondary grid and scroll box. Label1 is used
        ' afterwards only as a text ruler for measuring column widths.
        GetViewControls(Label1, Command1, dbgDochT2, V11, sql, False)
        If IsNothing(dbgDoch) Then
            GetMainGrid(dbgDoch)
        End If

        preddatum = 0
        CIEpom = DateValue("1.1.1980")

        tmpstr = ""
        ' W1 is the row that currently carries the "k" marker, or -1 when no row does.
        W1 = -1
        V = -1
        ' Shows a busy status while the grid is built; SetWorkState("") clears it before the
        ' method returns.
        Call SetWorkState(TEXT44)


        ' Opens the settings rows of the selected index sorted by Time1 then time2; GetProperty2
        ' repositions this recordset for each date handled below.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)

        dochpecrs = Nothing
        ' A dynaset is opened so that Filter and the child OpenRecordset calls can cut it down to
        ' one day at a time.
        dochpecrs = datadb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If dochpecrs.EOF = False Then
            dochpecrs.MoveFirst()
            ' First and last day of the range are taken from field 8 of the first and last record;
            ' with an empty result both keep their earlier values and no rows are built.
            FirstSumDay = dochpecrs(8).Value
        End If
        If dochpecrs.EOF = False Then
            dochpecrs.MoveLast()
            LastSumDay = dochpecrs(8).Value
        End If

        ' 27 is the column count when there are no Type 0 entries; each Type 0 record on the
        ' busiest day adds one three-column slot.
        M = 27
        With dbgDoch
            .Redraw = False
            ' R is one more than the DateDiff1 day difference, so both end days are included; a
            ' difference of 3 gives offsets 0 to 3. With no records R keeps its default 0 and the
            ' loop does not run.
            If dochpecrs.RecordCount > 0 Then R = DateDiff1(DateInterval.DayOfYear, FirstSumDay, LastSumDay) + 1
            For J = 0 To R - 1
                datumpom1 = DateAdd(DateInterval.DayOfYear, J, FirstSumDay)
                ' Filtering the parent and opening a snapshot from it gives dochpecrs2 only the
                ' records of that one day.
                dochpecrs.Filter = "DateValue(Time1) = DateValue('" & datumpom1 & "')"
                dochpecrs2 = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                ' Folds the previous day's count into the maximum before i is reset; the count of
                ' the final day is folded in after the loop ends.
                If i > M Then M = i
                i = 27
                If dochpecrs2.NoMatch = False Then
                    dochpecrs2.FindFirst("(Type = 0)")
                    While dochpecrs2.NoMatch = False
                        ' Each Type 0 record adds three columns; a day with two of them ends at i
                        ' = 33, so M becomes at least 33.
                        i = i + 3
                        dochpecrs2.FindNext("(Type = 0)")
                    End While
                End If
                dochpecrs2.Close()
            Next J
            If i > M Then M = i

        End With

        settrs.Close()
        ' Both recordsets are reopened so the writing pass starts without the filter or cursor
        ' position left by the counting pass.
        settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        dochpecrs.Close()
        dochpecrs = Nothing
        dochpecrs = datadb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dochpecrs.EOF = False Then
            dochpecrs.MoveFirst()
            FirstSumDay = dochpecrs(8).Value
        End If
        If dochpecrs.EOF = False Then
            dochpecrs.MoveLast()
            LastSumDay = dochpecrs(8).Value
        End If


        ' Resets the three total structures before this run adds to them through the day loops and
        ' TSxx.
        nulujTSX(tsxdni)
        nulujTSX(tsxsum)
        nulujTSX(tsxpre)

        W = -1
        iTa = FirstSumDay
        ' Moves back to the Monday of the first day's week. Weekday with Sunday first gives 1 for
        ' Sunday, so (1+5) Mod 7 = 6 days back; Monday gives (2+5) Mod 7 = 0 and stays put.
        iTa = DateAdd(DateInterval.Day, -((Weekday(iTa, FirstDayOfWeek.Sunday) + 5) Mod 7), iTa)

        ' k is the last day offset, so the default 6 covers the seven days Monday to Sunday.
        k = 6
        If jezobrazenymesiac = True Then
            k = 30
            sumanasik = 0
            iTa = FirstSumDay
            ' Steps back to day 1 of the month. k is then the DateDiff1 distance to the next
            ' month's first day minus one; a distance of 30 gives k = 29, so offsets 0 to 29 cover
            ' the whole month.
            iTa = DateAdd(DateInterval.Day, -DatePart(DateInterval.Day, iTa, FirstDayOfWeek.Sunday) + 1, iTa)
            datumpom1 = DateAdd(DateInterval.Month, 1, iTa)
            k = CInt(DateDiff1(DateInterval.Day, iTa, datumpom1) - 1)
        End If
        ' Mode 10 replaces the range with the database properties datum1 to datum2; the loop runs
        ' from 0 to k, so both ends are included.
        If poslednykrattyzdne = 10 Then
            iTa = datadb.Properties("datum1").Value
            k = DateDiff1(DateInterval.Day, datadb.Properties("datum1").Value, datadb.Properties("datum2").Value)
        End If

        For J = 0 To k
            datumpom1 = DateAdd(DateInterval.DayOfYear, J, iTa)
            GetProperty2(settrs, SelectedIndex, datumpom1, True)

            ' A day counts as working when it falls Monday to Friday and settings field 82 is off,
            ' or when field 82 is on and that weekday's own flag is set. The flags sit in fields
            ' 51 to 57 with Monday as 51, because Weekday with Monday first returns 1 to 7.
            If (((Weekday(datumpom1, FirstDayOfWeek.Sunday) >= 2) And (Weekday(datumpom1, FirstDayOfWeek.Sunday) <= 6)) And (Not settrs(13 + 69).Value)) Or (settrs(13 + 69).Value And settrs(50 + Weekday(datumpom1, FirstDayOfWeek.Monday)).Value) Then
                ' With field 67 set, holidays count like ordinary working days: the holiday check
                ' still runs but its result is ignored. PNO adds the day's hours from field 2 and
                ' PSV counts one day.
                If settrs(48 + 19).Value Then
                    zisti_ci_je_sviatok(datumpom1)
                    tsxdni.PNO = tsxdni.PNO + settrs(2).Value
                    tsxdni.PSV = tsxdni.PSV + 1
                Else
                    If zisti_ci_je_sviatok(datumpom1) = False Then
                        tsxdni.PNO = tsxdni.PNO + settrs(2).Value
                        tsxdni.PSV = tsxdni.PSV + 1
                    Else
                        ' Hours of working days that fall on a holiday are collected separately in
                        ' sumanasik instead of going into the totals.
                        sumanasik = sumanasik + settrs(2).Value
                    End If
                End If
            End If
        Next
        ' Indices run 0 to M so that any column index can be flagged without a bounds check.
        ReDim sichybawidth(M)
        For J = 0 To M
            sichybawidth(J) = False
        Next

        With dbgDoch
            .Redraw = False
            ' Blanks every existing cell before the row count changes, walking the flat index over
            ' all rows and columns.
            For J = 0 To .Rows * .Cols - 1
                .set_TextArray(J, "")
            Next
            ' Starts with one row per record plus the header row; rows are added or removed later
            ' as entries share rows or spill onto new ones.
            .Rows = dochpecrs.RecordCount + 1
            ' From here on rows are addressed both with .Cols and with M+1 as the row width, which
            ' match only when the grid has M+1 columns after this call.
            Call dbgDochMAX1(M, dbgDoch)
            j5 = 1
            If .Rows > 1 Then R = CInt(DateDiff1(DateInterval.DayOfYear, FirstSumDay, LastSumDay) + 1)
            For J = 0 To R - 1
                datumpom1 = DateAdd(DateInterval.DayOfYear, J, FirstSumDay)
                ' The writing pass filters on the date field to select one day's records.
                dochpecrs.Filter = "DateValue(date) = DateValue('" & datumpom1 & "')"
                dochpecrs2 = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                V = -1
                ' Two-letter weekday abbreviations appended to the day label in column 0.
                Select Case Weekday(datumpom1, FirstDayOfWeek.Sunday)
                    Case 1
                        tmpstr = "Ne"
                    Case 2
                        tmpstr = "Po"
                    Case 3
                        tmpstr = "Ut"
                    Case 4
                        tmpstr = "St"
                    Case 5
                        tmpstr = "Št"
                    Case 6
                        tmpstr = "Pi"
                    Case Else
                        tmpstr = "So"
                End Select
                ' Finds the first free row by moving up past rows whose columns 1 onward are
                ' empty, then stepping one below the last used row. For example, if row 5 is the
                ' last with data and j5 is 7, the loop stops at 5 and j5 becomes 6.
                If j5 > (.Rows - 1) Then j5 = .Rows - 1
                While j5 > 0
                    For ix = 1 To dbgDoch.Cols - 1
                        If .get_TextArray(j5 * dbgDoch.Cols + ix) <> "" Then Exit While
                    Next ix
                    j5 = j5 - 1
                End While
                j5 = j5 + 1
                ' Grows the grid when the free row lies past the current end.
                If .Rows <= j5 Then .Rows = j5 + 1
                ' Writes the day label "dd.mm.  " plus the abbreviation. This filled column 0 is
                ' where the later upward searches stop, since it marks the top of the day's block.
                .set_TextArray(j5 * (M + 1) + 0, VB6.Format(datumpom1, "dd.mm.  ", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) & tmpstr)
                For Z = 1 To M - 1
                    .set_TextArray(j5 * (M + 1) + Z, "")
                Next Z

                ' Every day starts its time slots again at column 1 and forgets the shared row of
                ' the previous day.
                j3 = 1
                j1 = 0
                If dochpecrs2.NoMatch = False Then
                    znak = 0
                    GetProperty2(settrs, SelectedIndex, datumpom1, True)
                    ipocetfir = settrs(14).Value
                    ' The same working-day test as above, applied only to days that have records;
                    ' such days go to PNE and PSO. Here a holiday without field 67 adds nothing at
                    ' all.
                    If (Weekday(datumpom1, FirstDayOfWeek.Sunday) >= 2) And (Weekday(datumpom1, FirstDayOfWeek.Sunday) <= 6) And (Not settrs(13 + 69).Value) Or (settrs(13 + 69).Value And settrs(50 + Weekday(datumpom1, FirstDayOfWeek.Monday)).Value) Then
                        If settrs(67).Value Then
                            zisti_ci_je_sviatok(datumpom1)
                            tsxdni.PNE = tsxdni.PNE + settrs(2).Value : tsxdni.PSO = tsxdni.PSO + 1
                        Else
                            If zisti_ci_je_sviatok(datumpom1) = False Then
                                tsxdni.PNE = tsxdni.PNE + settrs(2).Value : tsxdni.PSO = tsxdni.PSO + 1
                            End If
                        End If
                    End If
                    preskakovanie = settrs(6).Value

                    ' Only record types 0 to 5 are placed in the grid; the loop ends when FindNext
                    ' sets NoMatch.
                    dochpecrs2.FindFirst("(Type = 0 OR Type = 1 OR Type = 2 OR Type = 3 OR Type = 4 OR Type = 5)")

                    While dochpecrs2.NoMatch = False
                        ' For shift kinds below 4, once a previous shift is known, a change of
                        ' shift character puts "k" on the first row of the current block.
                        If ((V > 0) And (dochpecrs2(4).Value < 4)) Then
                            If V <> Left(GetSmena((dochpecrs2(4).Value), IIf(IsDBNull(dochpecrs2(65).Value), 0, dochpecrs2(65).Value)), 1) Then
                                V = Left(GetSmena((dochpecrs2(4).Value), IIf(IsDBNull(dochpecrs2(65).Value), 0, dochpecrs2(65).Value)), 1)
                                prvy1nafirst = j5
                                If prvy1nafirst > dbgDoch.Rows - 1 Then prvy1nafirst = dbgDoch.Rows - 1
                                ' Walks up while column 0, column 1 and the shift column M-20 are
                                ' all empty; adding 1 then gives the first row of that unlabelled
                                ' run.
                                While (prvy1nafirst > 0 And dbgDoch.get_TextArray(prvy1nafirst * dbgDoch.Cols) = "" And dbgDoch.get_TextArray((prvy1nafirst) * dbgDoch.Cols + 1) = "" And dbgDoch.get_TextArray(prvy1nafirst * (M + 1) + (M - 3 - 17)) = "")
                                    prvy1nafirst = prvy1nafirst - 1
                                End While
                                prvy1nafirst = prvy1nafirst + 1
                                j3 = 1
                                ' Only one "k" marker exists at a time, so the previous marker is
                                ' cleared before a new one is placed.
                                If W1 <> -1 Then
                                    dbgDoch.set_TextArray(W1 * dbgDoch.Cols, "")
                                    W1 = -1
                                End If
                                If prvy1nafirst <= dbgDoch.Rows - 1 Then
                                    If dbgDoch.get_TextArray((prvy1nafirst) * dbgDoch.Cols) = "" Then
                                        dbgDoch.set_TextArray(prvy1nafirst * dbgDoch.Cols, "k")
                                        W1 = prvy1nafirst
                                    End If
                                End If
                            End If

                        End If
                        ' If the previous row carries this day's label but is hidden with zero
                        ' height, the label is copied down so the day stays visible.
                        If (j5 > 0) AndAlso ((dbgDoch.get_TextArray((j5 - 1) * dbgDoch.Cols + 0) = VB6.Format(datumpom1, "dd.mm.  ", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) & tmpstr) And (dbgDoch.get_RowHeight(j5 - 1) = 0)) Then
                            dbgDoch.set_TextArray(j5 * dbgDoch.Cols + 0, dbgDoch.get_TextArray((j5 - 1) * dbgDoch.Cols + 0))
                        End If


                        If ((dochpecrs2(10).Value <> 2) Or True) Then
                            ' spectyp 2 entries are merged by the type name in column M-2. When a
                            ' visible row of the same day already holds that name, fields 68 and
                            ' 69 are added to its columns M-1 and M instead of using a new row.
                            If IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 2 Then ' inak ide doktorovske vedenie bez zmeny
                                If j5 >= dbgDoch.Rows Then dbgDoch.Rows = j5 + 1
                                ' Blanks columns 1 to M-6 of the current row before the row is
                                ' either reused or left for the next record.
                                For Z = 1 To M - 6
                                    dbgDoch.set_TextArray(j5 * (M + 1) + Z, "")
                                Next Z
                                SpecTypT = IIf(IsDBNull(dochpecrs2(67).Value), "", dochpecrs2(67).Value)

                                iix = j5
                                vtedy = j5
                                prvy = True
                                vpriebehu_uprav = True
                                ' Searches upward through the day's block and stops after a merge
                                ' or at the first row whose column 0 is filled. If nothing merged,
                                ' that row is tested again below without the visibility condition.
                                ' A merge decrements j5 so that the step at the end of the record
                                ' loop does not use up a new row.
                                While prvy = True
                                    If dbgDoch.get_TextArray(iix * (M + 1) + (M - 2)) = SpecTypT And SpecTypT <> "" And dbgDoch.get_RowHeight(iix) <> 0 Then
                                        If IsDBNull(dochpecrs2(68).Value) = False Then
                                            ' preved_pov turns the cell text into a number, and
                                            ' preved_hod formats the sum back as text.
                                            dbgDoch.set_TextArray(iix * (M + 1) + (M - 1), preved_hod(preved_pov(dbgDoch.get_TextArray(iix * (M + 1) + (M - 1))) + (dochpecrs2(68).Value)))
                                        End If
                                        If IsDBNull(dochpecrs2(69).Value) = False Then
                                            dbgDoch.set_TextArray(iix * (M + 1) + M, preved_hod(preved_pov(dbgDoch.get_TextArray(iix * (M + 1) + M)) + (dochpecrs2(69).Value)))
                                        End If
                                        zrus_bold(dbgDoch, iix)
                                        prvy = False
                                        iix = iix - 1
                                        j5 = j5 - 1
                                    End If
                                    If dbgDoch.get_TextArray(iix * (M + 1)) <> "" Then Exit While
                                    iix = iix - 1
                                End While
                                If prvy = True Then
                                    If dbgDoch.get_TextArray(iix * (M + 1) + (M - 2)) = SpecTypT And SpecTypT <> "" Then
                                        If IsDBNull(dochpecrs2(68).Value) = False Then
                                            dbgDoch.set_TextArray(iix * (M + 1) + (M - 1), preved_hod(preved_pov(dbgDoch.get_TextArray(iix * (M + 1) + (M - 1))) + (dochpecrs2(68).Value)))
                                        End If
                                        If IsDBNull(dochpecrs2(69).Value) = False Then
                                            dbgDoch.set_TextArray(iix * (M + 1) + M, preved_hod(preved_pov(dbgDoch.get_TextArray(iix * (M + 1) + M)) + (dochpecrs2(69).Value)))
                                        End If
                                        zrus_bold(dbgDoch, iix)
                                        prvy = False
                                        iix = iix - 1
                                    End If

                                    iix = iix - 1
                                End If
                                If prvy = False Then iix = j5 - 1


                                ' When nothing merged, finds the row just below the last row in
                                ' the block that already carries a type name.
                                If prvy = True Then
                                    iix = j5
                                    While dbgDoch.get_TextArray(iix * (M + 1) + M - 2) = "" And dbgDoch.get_TextArray(iix * (M + 1)) = "" And prvy
                                        iix = iix - 1
                                    End While
                                End If
                                ' Uses the found row if its type-name cell is empty, otherwise the
                                ' row below it.
                                If dbgDoch.get_TextArray(iix * (M + 1) + M - 2) = "" Then j5 = iix Else j5 = iix + 1
                                prvytT = j5
                                If prvy = True Then
                                    If dochpecrs2(29).Value > 0 Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 18), preved_hod(CStr(dochpecrs2(29).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 2), SpecTypT)

                                    If IsDBNull(dochpecrs2(68).Value) = False Then


                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M - 1), preved_hod(CStr(dochpecrs2(68).Value)))
                                    End If
                                    If IsDBNull(dochpecrs2(69).Value) = False Then
                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M), preved_hod(CStr(dochpecrs2(69).Value)))
                                    End If

                                    zrus_bold(dbgDoch, j5)
                                    ' With zobrazene_zakazky off these rows are kept but given
                                    ' zero height. Merges test for non-zero height, so later
                                    ' entries never merge into a hidden row.
                                    If zobrazene_zakazky = False Then dbgDoch.set_RowHeight(j5, 0)
                                    If dochpecrs2(42).Value = 0 Then
                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 15), "")
                                    Else
                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 15), preved_hod(CStr(dochpecrs2(42).Value)))
                                    End If
                                    If Not IsDBNull(dochpecrs2(43).Value) Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 1), CStr(dochpecrs2(43).Value))
                                    If IsDBNull(dochpecrs2(63).Value) = False Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3), CStr(dochpecrs2(63).Value))

                                End If

                            ElseIf dochpecrs2(11).Value > 3 Then
                                If j5 >= dbgDoch.Rows Then dbgDoch.Rows = j5 + 1
                                For Z = 1 To M - 6
                                    dbgDoch.set_TextArray(j5 * (M + 1) + Z, "")
                                Next Z
                                ' Entries with field 11 above 3 are merged by their shift text,
                                ' which sits in column M-20.
                                SpecTypT = GetSmena(dochpecrs2(4).Value, IIf(IsDBNull(dochpecrs2(65).Value), 0, dochpecrs2(65).Value))
                                iix = j5
                                vtedy = j5
                                prvy = True

                                ' Only spectyp 0 entries merge into an existing row. Their hours
                                ' come from field 14 plus the shift kind in field 4, so field 4 =
                                ' 5 reads field 19.
                                If IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 0 Then

                                    While dbgDoch.get_TextArray(iix * (M + 1)) = "" And prvy
                                        If dbgDoch.get_TextArray(iix * (M + 1) + (M - 3 - 17)) = SpecTypT And SpecTypT <> "" And dbgDoch.get_RowHeight(iix) <> 0 Then
                                            If IsDBNull(dochpecrs2(14 + dochpecrs2(4).Value).Value) = False Then dbgDoch.set_TextArray(iix * (M + 1) + (M - 3 - 16), preved_hod(preved_pov(dbgDoch.get_TextArray(iix * (M + 1) + (M - 3 - 16))) + (dochpecrs2(14 + dochpecrs2(4).Value).Value)))
                                            ' A merged row whose hours become "0" while its time
                                            ' column is blank is hidden when
                                            ' frmzobrazdovolenkanulove_p allows it for that shift
                                            ' kind; otherwise its bold formatting is removed.
                                            If (dbgDoch.get_TextArray(iix * (M + 1) + (M - 3 - 16)) = "0" And Trim(dbgDoch.get_TextArray(iix * (M + 1) + 1)) = "") And frmzobrazdovolenkanulove_p(dochpecrs2(4).Value) Then
                                                dbgDoch.set_RowHeight(iix, 0)
                                            Else
                                                zrus_bold(dbgDoch, iix)
                                            End If
                                            prvy = False
                                            iix = iix - 1
                                            j5 = j5 - 1

                                        End If

                                        iix = iix - 1

                                    End While
                                End If


                                ' The day-label row, where the upward loop stopped, is checked for
                                ' the same shift text; unlike the case above, this check also
                                ' requires the hours cell to be non-empty before adding to it.
                                If prvy And (IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 0) Then
                                    If dbgDoch.get_TextArray(iix * (M + 1) + (M - 3 - 17)) = SpecTypT And SpecTypT <> "" And dbgDoch.get_RowHeight(iix) <> 0 Then
                                        If IsDBNull(dochpecrs2(14 + dochpecrs2(4).Value).Value) = False And dbgDoch.get_TextArray(iix * (M + 1) + (M - 3 - 16)) <> "" Then dbgDoch.set_TextArray(iix * (M + 1) + (M - 3 - 16), preved_hod(preved_pov(dbgDoch.get_TextArray(iix * (M + 1) + (M - 3 - 16))) + (dochpecrs2(14 + dochpecrs2(4).Value).Value)))
                                        If (dbgDoch.get_TextArray(iix * (M + 1) + (M - 3 - 16)) = "0" And Trim(dbgDoch.get_TextArray(iix * (M + 1) + 1)) = "") And frmzobrazdovolenkanulove_p(dochpecrs2(4).Value) Then
                                            dbgDoch.set_RowHeight(iix, 0)
                                        Else
                                            zrus_bold(dbgDoch, iix)
                                        End If
                                        prvy = False
                                        iix = iix - 1
                                    End If
                                    iix = iix - 1
                                End If
                                If prvy = False Then
                                    iix = j5 - 1
                                End If
                                ' spectyp 1, 3, 4 and 5 skip the row search and write at the
                                ' current position.
                                If (IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 1) Or (IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 3) Or (IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 4) Or (IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 5) Then

                                ElseIf prvy Then

                                    iix = j5
                                    While dbgDoch.get_TextArray(iix * (M + 1) + M - 3 - 17) = "" And dbgDoch.get_TextArray(iix * (M + 1)) = "" And prvy
                                        iix = iix - 1
                                    End While
                                End If

                                If dbgDoch.get_TextArray(iix * (M + 1) + M - 3 - 17) = "" Then j5 = iix Else j5 = iix + 1
                                prvytT = j5
                                If prvy = True Then
                                    zrus_bold(dbgDoch, j5)
                                    ' Writes nothing when the hours are zero and zero-hour entries
                                    ' are suppressed for this shift kind.
                                    If (IIf(IsDBNull(dochpecrs2(14 + dochpecrs2(4).Value).Value), 0, dochpecrs2(14 + dochpecrs2(4).Value).Value) <> 0) Or (Not frmzobrazdovolenkanulove_p(dochpecrs2(4).Value)) Then
                                        If dochpecrs2(29).Value > 0 Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 18), preved_hod(CStr(dochpecrs2(29).Value)))
                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 17), GetSmena(dochpecrs2(4).Value, IIf(IsDBNull(dochpecrs2(65).Value), 0, dochpecrs2(65).Value)))

                                        If ((IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 1) Or (IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 3) Or (IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 4) Or (IIf(IsDBNull(dochpecrs2("spectyp").Value), 0, dochpecrs2("spectyp").Value) = 5)) Then
                                            ' The time text is the start time padded to eight
                                            ' characters, then "  -  " and the end time unless
                                            ' field 10 is 2. For example, "08:00" gets three
                                            ' leading spaces, giving "   08:00  -  16:30".
                                            MYsatring = VB6.Format(dochpecrs2(1).Value, "hh:nn")

                                            MYsatring = New String(" ", (8 - Len(MYsatring))) & MYsatring _
                                             & IIf(dochpecrs2(10).Value <> 2, "  -  " & VB6.Format(dochpecrs2(2).Value, "hh:nn"), "")

                                            dbgDoch.set_TextArray(j5 * (M + 1) + 1, MYsatring)

                                            dbgDoch.set_TextArray(j5 * (M + 1) + 3, GetOdchodType(dochpecrs2(5).Value, IIf(IsDBNull(dochpecrs2(64).Value), 0, dochpecrs2(64).Value)))
                                        End If

                                        If IsDBNull(dochpecrs2(14 + dochpecrs2(4).Value).Value) = False Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 16), preved_hod(CStr(dochpecrs2(14 + dochpecrs2(4).Value).Value)))
                                        If (dbgDoch.get_TextArray(j5 * (M + 1) + (M - 3 - 16)) = "0" And Trim(dbgDoch.get_TextArray(j5 * (M + 1) + 1)) = "") And frmzobrazdovolenkanulove_p(dochpecrs2(4).Value) Then
                                            dbgDoch.set_RowHeight(j5, 0)
                                        Else
                                            zrus_bold(dbgDoch, j5)
                                        End If
                                        If dochpecrs2(42).Value = 0 Then
                                            dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 15), "")
                                        Else
                                            dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 15), preved_hod(CStr(dochpecrs2(42).Value)))
                                        End If
                                        If Not IsDBNull(dochpecrs2(43).Value) Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 1), CStr(dochpecrs2(43).Value))
                                        If IsDBNull(dochpecrs2(63).Value) = False Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3), CStr(dochpecrs2(63).Value))
                                    End If
                                End If

                            ElseIf dochpecrs2(10).Value = 0 Then
                                ' Type 0 entries of one day share a row. The first one records its
                                ' row in j1. Later ones return to that row and remove the extra
                                ' row that the record count reserved, while j3 moves each of them
                                ' to the next three-column slot.
                                prvytT = j5
                                If j1 = 0 Then
                                    j1 = j5
                                Else
                                    j5 = j1
                                    prvytT = prvytT - 1
                                    dbgDoch.Rows = dbgDoch.Rows - 1
                                End If
                                iix = j5
                                ' Walks up while both column 0 and the slot's time column are
                                ' empty, then takes that row or the one below it, depending on
                                ' whether the slot's next column is filled.
                                While ((dbgDoch.get_TextArray(iix * (M + 1)) = "") And (dbgDoch.get_TextArray(iix * (M + 1) + j3 + 0) = ""))
                                    iix = iix - 1
                                End While
                                If dbgDoch.get_TextArray(iix * (M + 1) + j3 + 1) = "" Then j5 = iix Else j5 = iix + 1
                                MYsatring = VB6.Format(dochpecrs2(1).Value, "hh:nn")
                                MYsatring = New String(" ", (8 - Len(MYsatring))) & MYsatring _
                                 & IIf(dochpecrs2(10).Value <> 2, "  -  " & VB6.Format(dochpecrs2(2).Value, "hh:nn"), "")
                                zrus_bold(dbgDoch, j5)
                                dbgDoch.set_TextArray(j5 * (M + 1) + j3, MYsatring)
                                dbgDoch.set_TextArray(j5 * (M + 1) + (j3 + 2), GetOdchodType(dochpecrs2(5).Value, IIf(IsDBNull(dochpecrs2(64).Value), 0, dochpecrs2(64).Value)))
                                ' Flags the type column so that the width pass keeps it visible.
                                If dbgDoch.get_TextArray(j5 * (M + 1) + (j3 + 2)) <> "" Then sichybawidth(j3 + 2) = True
                                ' The next Type 0 entry uses columns 4 to 6. With M = 30 the fixed
                                ' columns start at M-23 = 7, just past the last slot.
                                j3 = j3 + 3
                                j5 = prvytT

                            Else

                                ' Complete records join the day's shared row in the same way,
                                ' taking the next free time slot.
                                prvytT = j5
                                If j1 = 0 Then
                                    j1 = j5
                                Else
                                    j5 = j1
                                    prvytT = prvytT - 1
                                    dbgDoch.Rows = dbgDoch.Rows - 1
                                End If
                                If j5 >= dbgDoch.Rows Then dbgDoch.Rows = j5 + 1
                                predtym = prvytT
                                povodny = j5
                                iix = j5
                                ' Walks up while the slot column j3+1 and column 0 are empty. If
                                ' the found row has an empty slot it is used; otherwise the entry
                                ' stays on its starting row povodny.
                                While ((dbgDoch.get_TextArray(iix * (M + 1) + j3 + 1) = "") And (dbgDoch.get_TextArray(iix * (M + 1) + 0) = ""))
                                    iix = iix - 1
                                End While
                                If dbgDoch.get_TextArray(iix * (M + 1) + j3 + 1) = "" Then j5 = iix Else j5 = povodny
                                zrus_bold(dbgDoch, j5)
                                MYsatring = VB6.Format(dochpecrs2(1).Value, "hh:nn")
                                MYsatring = New String(" ", (8 - Len(MYsatring))) & MYsatring _
                                 & IIf(dochpecrs2(10).Value <> 2, "  -  " & VB6.Format(dochpecrs2(2).Value, "hh:nn"), " ")
                                dbgDoch.set_TextArray(j5 * (M + 1) + j3, MYsatring)
                                dbgDoch.set_TextArray(j5 * (M + 1) + (j3 + 2), GetOdchodType(dochpecrs2(5).Value, IIf(IsDBNull(dochpecrs2(64).Value), 0, dochpecrs2(64).Value)))
                                If dbgDoch.get_TextArray(j5 * (M + 1) + (j3 + 2)) <> "" Then sichybawidth(j3 + 2) = True
                                ' Shift kinds 1 to 3 show the shift name in column M-23 and set V
                                ' for the shift-change check at the top of the record loop.
                                If (dochpecrs2(4).Value < 4) And (dochpecrs2(4).Value > 0) Then
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 20), GetSmena(dochpecrs2(4).Value, IIf(IsDBNull(dochpecrs2(65).Value), 0, dochpecrs2(65).Value)))

                                    V = Left(GetSmena(dochpecrs2(4).Value, 0), 1)
                                Else
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 20), "")
                                End If
                                ' When field 10 is positive, the hour columns from M-22 to M-5 and
                                ' the type columns M-2 to M are filled, with zero values shown
                                ' blank; otherwise most of the hour columns are cleared.
                                If dochpecrs2(10).Value > 0 Then
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 19), preved_hod(CStr(dochpecrs2(30).Value)))
                                Else
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 19), "")
                                End If

                                If dochpecrs2(10).Value > 0 Then
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 18), preved_hod(CStr(dochpecrs2(29).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 14, preved_hod(IIf(dochpecrs2(33).Value = 0, "", dochpecrs2(33).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 13, preved_hod(IIf(dochpecrs2(34).Value = 0, "", dochpecrs2(34).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 12, preved_hod(IIf(dochpecrs2(36).Value = 0, "", dochpecrs2(36).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 10, preved_hod(IIf(dochpecrs2(38).Value = 0, "", dochpecrs2(38).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 9, preved_hod(If(IsDBNull(dochpecrs2(45).Value), "", IIf(dochpecrs2(45).Value = 0, "", dochpecrs2(45).Value))))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 2, preved_hod(If(IsDBNull(dochpecrs2(54).Value), "", IIf(dochpecrs2(54).Value = 0, "", dochpecrs2(54).Value))))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 3, preved_hod(If(IsDBNull(dochpecrs2(53).Value), "", IIf(dochpecrs2(53).Value = 0, "", dochpecrs2(53).Value))))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 4, preved_hod(If(IsDBNull(dochpecrs2(52).Value), "", IIf(dochpecrs2(52).Value = 0, "", dochpecrs2(52).Value))))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 5, preved_hod(If(IsDBNull(dochpecrs2(51).Value), "", IIf(dochpecrs2(51).Value = 0, "", dochpecrs2(51).Value))))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 6, preved_hod(If(IsDBNull(dochpecrs2(50).Value), "", IIf(dochpecrs2(50).Value = 0, "", dochpecrs2(50).Value))))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 7, preved_hod(If(IsDBNull(dochpecrs2(49).Value), "", IIf(dochpecrs2(49).Value = 0, "", dochpecrs2(49).Value))))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 8, preved_hod(If(IsDBNull(dochpecrs2(35).Value), "", IIf(dochpecrs2(35).Value = 0, "", dochpecrs2(35).Value))))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 2, IIf(IsDBNull(dochpecrs2(67).Value), "", dochpecrs2(67).Value))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 1, preved_hod(IIf(IsDBNull(dochpecrs2(68).Value), "0", dochpecrs2(68).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M, preved_hod(IIf(IsDBNull(dochpecrs2(69).Value), "0", dochpecrs2(69).Value)))

                                Else
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 14), "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 13, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 12, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 11, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 10, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 9, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 8, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 2, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 3, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 4, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 5, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 6, "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + M - 3 - 7, "")
                                End If
                                ' Shift kinds above 3 show the shift name in column M-20, the same
                                ' column that absence rows merge on.
                                If (dochpecrs2(4).Value > 3) Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 17), GetSmena(dochpecrs2(4).Value, IIf(IsDBNull(dochpecrs2(65).Value), 0, dochpecrs2(65).Value)))

                                ' With fields 26 and 10 both positive, moves down to the first row
                                ' whose M-20 cell is empty. When frmzobrazsumar(8) is 1, it writes
                                ' field 26 there labelled tabodchod(16).
                                If (dochpecrs2(26).Value > 0) And (dochpecrs2(10).Value > 0) Then
                                    While dbgDoch.get_TextArray(j5 * (M + 1) + (M - 3 - 17)) <> ""
                                        j5 = j5 + 1
                                    End While
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 16), "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 17), "")
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 15), "")
                                    If dochpecrs2(18).Value <> 0 And False Then
                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 16), preved_hod(CStr(dochpecrs2(18).Value)))
                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 17), tabodchod(6))
                                        dbgDoch.Rows = dbgDoch.Rows + 1
                                        j5 = j5 + 1
                                        For Z = 0 To M
                                            dbgDoch.set_TextArray(j5 * (M + 1) + Z, "")
                                        Next Z
                                    End If

                                    If frmzobrazsumar(8) = 1 Then
                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 16), CStr(dochpecrs2(26).Value))
                                        dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 17), tabodchod(16))
                                        If dochpecrs2(42).Value = 0 Then
                                            dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 15), "")
                                        Else
                                            dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 15), preved_hod(CStr(dochpecrs2(42).Value)))
                                        End If
                                    End If
                                End If
                                ' Parses the current hours cell into hodnota and rewrites the cell
                                ' in preved_hod form; the checks that follow add to hodnota.
                                CSng1(dbgDoch.get_TextArray(j5 * (M + 1) + (M - 3 - 16)), hodnota)
                                dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 16), preved_hod(dbgDoch.get_TextArray(j5 * (M + 1) + (M - 3 - 16))))

                                ' Field 25 is added to the parsed hours. For example, hodnota 2
                                ' and field 25 of 1.5 give 3.5, shown under shift 11.
                                If (dochpecrs2(25).Value > 0) And (dochpecrs2(10).Value > 0) Then
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 16), preved_hod(hodnota + (dochpecrs2(25).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 17), GetSmena(11, IIf(IsDBNull(dochpecrs2(65).Value), 0, dochpecrs2(65).Value)))
                                End If
                                ' This also starts from hodnota, so when fields 25 and 47 are both
                                ' positive only field 47's sum and label remain.
                                If (dochpecrs2(47).Value > 0) And (dochpecrs2(10).Value > 0) Then
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 16), preved_hod(hodnota + (dochpecrs2(47).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 17), GetSmena(33, 0))
                                End If

                                ' Field 66 replaces the hours instead of adding to them.
                                If (IIf(IsDBNull(dochpecrs2(66).Value), 0, dochpecrs2(66).Value) > 0) And (dochpecrs2(10).Value > 0) Then
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 16), preved_hod(CStr(dochpecrs2(66).Value)))
                                    dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 17), GetSmena(52, 0))
                                End If
                                If Not IsDBNull(dochpecrs2(43).Value) Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3 - 1), CStr(dochpecrs2(43).Value))
                                If IsDBNull(dochpecrs2(63).Value) = False Then dbgDoch.set_TextArray(j5 * (M + 1) + (M - 3), CStr(dochpecrs2(63).Value))
                                ' Clears j1 so the next Type 0 or complete entry starts a new
                                ' shared row. j5 then ends back at povodny, the row where this
                                ' record's placement began.
                                j1 = 0
                                j5 = prvytT - povodny + j5
                                j5 = povodny

                            End If
                        Else
                            iix = j5
                            While ((dbgDoch.get_TextArray(iix * (M + 1)) = "") And (dbgDoch.get_TextArray(iix * (M + 1) + j3 + 0) = ""))
                                iix = iix - 1
                            End While
                            If dbgDoch.get_TextArray(iix * (M + 1) + j3 + 1) = "" Then
                                j5 = iix
                            Else
                                j5 = iix + 1
                            End If
                            dbgDoch.set_TextArray(j5 * (M + 1) + j3, VB6.Format(dochpecrs2(1).Value, "hh:nn"))
                        End If
                        ' TSxx adds this record to the totals, using the settings row that
                        ' GetProperty2 selected for the day.
                        If dochpecrs2(10).Value > 0 Then
                            TSxx(dochpecrs2, True, settrs)
                        End If
                        dochpecrs2.FindNext("(Type = 0 OR Type = 1 OR Type = 2 OR Type = 3 OR Type = 4 OR Type = 5)")
                        ' Moves to the next row and blanks its column 0, so the next record's
                        ' upward searches do not stop there as if it were a day-label row.
                        j5 = j5 + 1
                        If j5 < .Rows Then dbgDoch.set_TextArray(j5 * (M + 1) + 0, "")

                    End While
                End If

                dochpecrs2.Close()
            Next J
            ' Drops the unused rows that were reserved from the record count.
            .Rows = j5
            If .Rows > 1 Then
                ' Restores the previous cursor to LastRow and LastCol, pulling LastRow back to the
                ' last row when the grid is now shorter.
                If .Rows > LastRow Then
                    .Row = LastRow
                    .Col = LastCol

                Else
                    LastRow = .Rows - 1
                    .Row = LastRow
                    .Col = LastCol
                End If


            End If
            ' Clears the last "k" marker when its row is still inside the trimmed grid.
            If (W1 <= .Rows - 1) And (W1 <> -1) Then
                .set_TextArray(W1 * .Cols, "")
            End If
            ' Widens column Cols-4 (M-3, where field 63 is written) to fit its widest text. "AAA"
            ' adds a margin, and the label width in pixels is converted to twips for ColWidth.
            If dbgDoch.get_ColWidth(dbgDoch.Cols - 4) <> 0 Then
                ix = dbgDoch.get_ColWidth(dbgDoch.Cols - 4)
                Label1.AutoSize = True
                For J = 1 To dbgDoch.Rows - 1
                    Label1.Text = .get_TextArray((J + 1) * .Cols - 4) + "AAA"
                    If (VB6.PixelsToTwipsX(Label1.Width) >= ix) Then ix = VB6.PixelsToTwipsX(Label1.Width)
                Next J
                .set_ColWidth(.Cols - 4, ix)
            End If
            .Redraw = True
        End With


        ' Removes the last day's filter from the main recordset.
        dochpecrs.Filter = ""

        Command1.Enabled = True


        PrintingType = 1
        Label1.AutoSize = True


        With dbgDoch

            ' The type columns of the time slots lie at 3, 6 and so on up to M-24; with M = 30 the
            ' loop checks 3 and 6. Columns that were never flagged are hidden and the rest are
            ' widened to fit.
            For J = 3 To M - 3 - 21 Step 3
                If sichybawidth(J) = False Then .set_ColWidth(J, 0)
                If .get_ColWidth(J) <> 0 Then

                    ix = .get_ColWidth(J)

                    For J2 = 1 To (.Rows - 1)

                        Label1.Text = .get_TextArray(J2 * dbgDoch.Cols + J) + "AAA"
                        If (VB6.PixelsToTwipsX(Label1.Width) >= ix) Then ix = VB6.PixelsToTwipsX(Label1.Width)
                    Next J2
                    .set_ColWidth(J, ix)
                End If

            Next J
            ' The header row is fixed only when at least one data row exists.
            If .Rows > 1 Then .FixedRows = 1

            ' The shift column M-20 gets the same fit-to-text widening.
            J = M - 3 - 17
            If .get_ColWidth(J) <> 0 Then

                ix = .get_ColWidth(J)

                For J2 = 1 To .Rows - 1

                    Label1.Text = .get_TextArray(J2 * dbgDoch.Cols + J) + "AAA"
                    If (VB6.PixelsToTwipsX(Label1.Width) >= ix) Then ix = VB6.PixelsToTwipsX(Label1.Width)
                Next J2
                .set_ColWidth(J, ix)
            End If

            Call SetWorkState("")
        End With
        ' Hides the view's scroll box and secondary grid so that only this grid is shown before
        ' the form is resized.
        V11.Visible = False
        dbgDochT2.Visible = False

        ResizeMainForm()
    End Sub

End Module
