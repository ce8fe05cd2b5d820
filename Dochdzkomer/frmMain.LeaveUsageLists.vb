' Fills the dbgDoch flex grid with three kinds of attendance lists and provides the serial receive
' helpers used when talking to a terminal. ShowPeciatky3 lists employees who do or do not have a
' type-2 record. ShowDovZost shows each person's remaining regular leave as whole days plus hours.
' ShowDataCerpList shows a dated list of one shift or absence kind for the person selected in the
' grid, with a total. Each display routine sets a busy text through SetWorkState, enables
' cmdCloseDoch, stores a PrintingType for later printing and clears the busy text at the end. They
' share the module-level datadb, settrs and dochpecrs recordsets.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports SocketMasterOCX

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Doch-controls"

#End Region

#Region "Main-menu"


#End Region


#Region "Print"




#End Region


#Region "Zobrazenie-unit"


    ''' <summary>
    ''' Builds a one-column list of names from the recordset opened with sql. When Pritomne is false
    ''' it lists people from SelPersRS who have no type-2 row in that recordset; otherwise it lists
    ''' the type-2 rows themselves.
    ''' </summary>
    Public Sub ShowPeciatky3(ByRef sql As String, ByRef SQL2 As String, ByRef Datum As String, ByRef Pritomne As Boolean)
        Dim i, j, Elem As Short
        Dim s1 As DAO.Recordset

        '-----Doch--------
        SetWorkState(TEXT44)
        ' Clearing DochSQL marks the grid as showing this list rather than one built from a stored
        ' query.
        DochSQL = ""
        '-----Doch-----
        dochpecrs = datadb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        With dbgDoch
            .Redraw = False
            .Cols = 1

            .set_ColAlignment(0, 1)
            .set_ColWidth(0, 2400)
            .Row = 0
            .Col = 0
            .Text = "Meno zamestnca"

            Elem = 1
            ' A DAO Filter only affects recordsets opened afterwards, so the filtered copy is
            ' opened and then replaces the original dochpecrs.
            dochpecrs.Filter = "Type = 2"
            s1 = dochpecrs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
            dochpecrs.Close()
            dochpecrs = s1
            If Not Pritomne Then 'zobrazuje vsetkych co nie su pritomni
                ' Absent branch: each selected person is looked up by pindex, and only those with
                ' no match get a row.
                s1 = SelPersRS.OpenRecordset
                ' RecordCount is only complete after MoveLast, so the grid is first sized for
                ' every person plus the header and later trimmed.
                If Not s1.EOF Then s1.MoveLast()
                .Rows = s1.RecordCount + 1
                If Not s1.EOF Then s1.MoveFirst()
                j = 1
                While Not s1.EOF
                    dochpecrs.FindFirst("pindex=" & s1.Fields("pindex").Value)
                    If dochpecrs.NoMatch Then
                        ' With one column, index j*1+0 is simply row j.
                        .set_TextArray(j * 1 + 0, s1.Fields(0).Value)
                        j = j + 1
                    End If
                    s1.MoveNext()
                End While
                ' j ends one past the last filled row, so with 3 absent people the grid keeps rows
                ' 0 to 3 and drops the unused ones.
                .Rows = j
            Else 'zobrazuje len pritomnich
                ' Present branch: every filtered record fills one row, and an empty set leaves
                ' only the header because the For loop does not run.
                If Not dochpecrs.EOF Then dochpecrs.MoveLast()
                .Rows = dochpecrs.RecordCount + 1
                If Not dochpecrs.EOF Then dochpecrs.MoveFirst()
                For j = 1 To .Rows - 1
                    .set_TextArray(j * 1 + 0, dochpecrs.Fields(0).Value)
                    dochpecrs.MoveNext()
                Next
            End If
            If .Rows > 0 Then
                .Row = 0
                .ColSel = .Cols - 1
            End If
            .Redraw = True
        End With
        ' The filter is cleared so later FindFirst or Filter use of dochpecrs starts from the
        ' whole set.
        dochpecrs.Filter = ""
        cmdCloseDoch.Enabled = True
        PrintingType = 2
        SetWorkState("")
    End Sub

    ''' <summary>
    ''' Lists every person with remaining regular leave, computed as the entitlement in persons
    ''' field 11 minus what SumarizeCerp totals from that person's leave records.
    ''' </summary>
    Public Sub ShowDovZost()
        Dim sett_rs As DAO.Recordset
        Dim cerp_rs As DAO.Recordset
        Dim Cerp, Zostatok, hodZost As Decimal
        Dim j, Elem, i As Short
        Dim s1, s2, s3 As DAO.Recordset

        SetWorkState(TEXT45)
        DochSQL = ""
        lblDoch.Text = "Zostatok riadnej dovolenky"
        sett_rs = datadb.OpenRecordset("SELECT * FROM Settings ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        s1 = datadb.OpenRecordset(CreateDovZostSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        s2 = datadb.OpenRecordset(CreatePersonsSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        With dbgDoch
            .Redraw = False
            .Cols = 2
            .set_ColWidth(0, 1600)
            ' Column 1 fills the grid width left after column 0's 1600 twips, and falls back to
            ' 1000 twips for narrow grids.
            If VB6.PixelsToTwipsX(.Width) > 2600 Then
                .set_ColWidth(1, VB6.PixelsToTwipsX(.Width) - 1600)
            Else
                .set_ColWidth(1, 1000)
            End If
            .set_ColAlignment(0, 1)
            .set_ColAlignment(1, 1)
            If Not s2.EOF Then s2.MoveLast()
            ' There is no header row, so Elem, starting at 0, puts the n-th person on row n.
            .Rows = s2.RecordCount
            If Not s2.EOF Then s2.MoveFirst()
            While Not s2.EOF

                .set_TextArray(Elem * 2 + 0, s2.Fields(0).Value) 'meno
                ' Persons field 9 holds the PIndex used to narrow both the leave records and the
                ' settings to this person.
                s1.Filter = "PIndex = " & s2.Fields(9).Value 'cerpania dovolenky
                s3 = s1.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                sett_rs.Filter = "PIndex = " & s2.Fields(9).Value 'nastavnia
                ' settrs is shared module state, so the copy from the previous person is closed
                ' before it is reopened; on the first pass there is none to close.
                If Elem > 0 Then settrs.Close()
                settrs = sett_rs.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)

                'urci zostatok
                Zostatok = s2.Fields(11).Value - SumarizeCerp(s3, cerp_rs, 7, 7)
                ' Negative balances are shown as 0.
                If Zostatok < 0 Then 'ak uz clovek nema dovolenku, tak sa to zarata ako 0
                    Zostatok = 0
                End If
                ' Only a fractional day is turned into hours, using the person's settings current
                ' at Now found by GetProperty2.
                If Zostatok - Fix(Zostatok) > 0 Then
                    GetProperty2(settrs, s2.Fields(9).Value, Now, True)
                    Cerp = settrs.Fields(2).Value
                    j = settrs.Fields(14).Value
                    hodZost = Cerp * (Zostatok - Fix(Zostatok))
                    ' Hours are rounded down to a multiple of the minute step in settings field
                    ' 14, which must be nonzero: 0.3 of a 7.5 value gives 2.25 h, which is 135
                    ' min, and a 30 min step gives 4*30 min, or 2.0 h.
                    hodZost = (Fix(hodZost * 60) \ j) * j / 60
                Else
                    hodZost = 0
                End If
                ' Shown as whole days plus hours, for example 3 days and 2.0 h becomes "3+2.0 h".
                .set_TextArray(Elem * 2 + 1, VB6.Format(Fix(Zostatok), "0") & "+" & VB6.Format(hodZost, "0.0 h"))
                s3.Close()
                s2.MoveNext()
                Elem = Elem + 1
            End While
            .Redraw = True
            If .Rows > 0 Then
                .Row = 0
                .ColSel = .Cols - 1
            End If
        End With
        ' Closes the settrs left open by the last person.
        settrs.Close()
        sett_rs.Close()
        s1.Close()
        s2.Close()
        cmdCloseDoch.Enabled = True
        PrintingType = 3
        SetWorkState("")
    End Sub


    ''' <summary>
    ''' Shows, for the person on the selected grid row, every dated record of the kind typ chooses,
    ''' with hours or shift counts per day and a total row. It only works while bDataHist is set and
    ''' column 2 of the selected row holds a number.
    ''' </summary>
    Public Sub ShowDataCerpList(ByRef typ As Short, Optional ByRef podmienka_plus As String = "")
        'typ 7 zobrazenie ocr
        'typ 19 zobrazenie osr
        'typ 17 zobrazenie DNS
        'typ 5-Ocr
        'typ 13-PGO
        'typ 15-prvy den
        Dim s3 As DAO.Recordset
        Dim s4, s1 As DAO.Recordset
        Dim i, j, Elem As Short
        Dim IsZam As Boolean
        Dim cDen As String
        Dim FChange As Boolean
        Dim suma As Decimal

        s3 = Nothing
        cDen = ""
        ' Column 2 of the current row must hold the person's position in the persons recordset;
        ' any other list makes the routine return at once.
        If Not IsNumeric(dbgDoch.get_TextArray(dbgDoch.Row * dbgDoch.Cols + 2)) Then Exit Sub
        If bDataHist = False Then
        Else
            ' The extra condition is prefixed to the PIndex filter, so a missing one becomes "
            ' true and " to keep the filter valid.
            If IsNothing(podmienka_plus) Then podmienka_plus = " true and "
            SetWorkState(TEXT44)
            s1 = datadb.OpenRecordset(CreatePersonsSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            If s1.EOF Then s1.Close() : GoTo LastPass
            ' The grid value is used as AbsolutePosition, so the persons query must return rows in
            ' the same order as when the list was built.
            s1.AbsolutePosition = dbgDoch.get_TextArray(dbgDoch.Row * dbgDoch.Cols + 2)
            j = s1.Fields(9).Value
            lblDoch.Text = lblDoch.Text & " - " & s1.Fields(0).Value

            s1.Close()
            settrs = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & j & " ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            s4 = datadb.OpenRecordset(DataSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' For example podmienka_plus " true and " with PIndex 12 gives the filter " true and
            ' PIndex = 12".
            s4.Filter = podmienka_plus & " PIndex = " & j
            s1 = s4.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)

            dbgDoch.FixedRows = 1
            dbgDoch.MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            ' Maps typ to a search on the Smena code or a flag column and to Elem, which later
            ' picks the value column; an unlisted typ leaves Elem at 0 and no search done.
            Select Case typ
                Case 19
                    s1.FindFirst("(Smena = 6) or (Smena = 34) or (smena=48) ")
                    Elem = 6
                Case 7
                    s1.FindFirst("Smena = 5")
                    Elem = 5
                Case 17
                    s1.FindFirst("Smena = 7")
                    Elem = 7
                Case 5
                    s1.FindFirst("Smena = 8")
                    Elem = 8
                Case 13
                    s1.FindFirst("Smena = 9")
                    Elem = 9
                Case 15
                    s1.FindFirst("Smena = 10")
                    Elem = 10
                Case 9
                    s1.FindFirst("Smena = 11")
                    Elem = 11
                Case 3
                    s1.FindFirst("Smena = 13")
                    Elem = 13
                Case 32
                    s1.FindFirst("Smena = 32")
                    Elem = 32
                Case 33
                    s1.FindFirst("Smena = 33")
                    Elem = 33
                Case 37
                    s1.FindFirst("Smena = 44 or smena=45 or smena =46 or smena=47")
                    Elem = typ
                Case 38
                    s1.FindFirst("Smena = 44 or smena=45")
                    Elem = typ
                Case 39
                    s1.FindFirst("Smena = 46 or smena=47")
                    Elem = typ
                Case 40
                    s1.FindFirst("Smena = 41 or smena=42 or Smena=43")
                    Elem = typ
                Case 41 To 47
                    s1.FindFirst("Smena = " & typ)
                    Elem = typ
                Case 48
                    s1.FindFirst("(Smena =6) ")
                    Elem = typ
                Case 49
                    s1.FindFirst("(Smena =34) ")
                    Elem = typ
                Case 50
                    s1.FindFirst(" (smena=48)")
                    Elem = typ
                Case 23
                    s1.FindFirst("Smena = 14")
                    Elem = 14
                Case 25 'Nocne
                    s1.FindFirst("nc<>0")
                    Elem = 12
                Case 10
                    s1.FindFirst("OnesPrichod<>0")
                    Elem = 26
                Case 11
                    s1.FindFirst(" SkoryOdchodNaPrest<>0")
                    Elem = 27
                Case 12
                    s1.FindFirst("OnesPrichodZPrest<>0")
                    Elem = 28
                Case 51
                    s1.FindFirst(" (smena=33) or (smena=52)")
                    Elem = typ
                Case 52
                    s1.FindFirst(" (smena=33)")
                    Elem = typ
                Case 53
                    s1.FindFirst(" (smena=52)")
                    Elem = typ
                Case 58
                    s1.FindFirst(" (smena=58)")
                    Elem = typ
            End Select
            ' In count mode, when Elem lies between 25 and FILE_ATTRIBUTE_ARCHIVE, the cursor
            ' moves ahead to the first record whose field 3 equals 1.
            If Elem < FILE_ATTRIBUTE_ARCHIVE And Elem > 25 Then
                While Not (s1.EOF = True OrElse s1.Fields(3).Value = 1)
                    If s1.EOF = True Then Exit While
                    s1.MoveNext()
                End While
            End If

            '-----doch-----
            i = 1
            With dbgDoch
                .Redraw = False
                .Cols = 2
                ' Row 0 is the header and the two extra rows become the blank and "Spolu:" rows;
                ' with 4 listed days the grid ends with 7 rows, data on rows 1 to 4.
                .Rows = 3
                .Row = 0
                .Col = 0
                .Text = "Dátum"
                If Elem < FILE_ATTRIBUTE_ARCHIVE And Elem > 25 Then
                    .Col = 1
                    .Text = "Počet smien"
                Else
                    .Col = 1
                    .Text = "Počet hodín"
                End If
                .Row = .Row + 1
                While Not s1.NoMatch AndAlso Not s1.EOF
                    ' A record is skipped without a row when its hours column, chosen by field 4,
                    ' is null or zero and frmzobrazdovolenkanulove_p allows hiding zeros for that
                    ' kind.
                    If (IIf(IsDBNull(s1.Fields(14 + s1.Fields(4).Value).Value) = True, 0, s1.Fields(14 + s1.Fields(4).Value).Value) = 0 And frmzobrazdovolenkanulove_p(s1.Fields(4).Value)) Then GoTo rewhile1
                    .Rows = .Rows + 1
                    ' Weekday counts from Sunday as 1, so the Slovak day abbreviations start with
                    ' "Ne".
                    Select Case VB.Weekday(s1.Fields(13).Value)
                        Case 1
                            cDen = "Ne"
                        Case 2
                            cDen = "Po"
                        Case 3
                            cDen = "Ut"
                        Case 4
                            cDen = "St"
                        Case 5
                            cDen = "Št"
                        Case 6
                            cDen = "Pi"
                        Case 7
                            cDen = "So"
                    End Select
                    .set_TextArray(i * 2 + 0, VB6.Format(s1.Fields(13).Value, "dd.mm.yyyy     ") & cDen)
                    ' Count mode shows the raw field 13+Elem; night work (Elem 12) shows field 26
                    ' as hours; every other kind shows the hours column 14 plus field 4, with null
                    ' read as 0.
                    If Elem > 25 And Elem < FILE_ATTRIBUTE_ARCHIVE Then
                        .set_TextArray(i * 2 + 1, s1.Fields(13 + Elem).Value)
                    Else
                        If Elem = 12 Then
                            .set_TextArray(i * 2 + 1, preved_hod(IIf(IsDBNull(s1.Fields(26).Value) = True, 0, s1.Fields(26).Value)))
                        Else
                            .set_TextArray(i * 2 + 1, preved_hod(IIf(IsDBNull(s1.Fields(14 + s1.Fields(4).Value).Value) = True, 0, s1.Fields(14 + s1.Fields(4).Value).Value)))

                        End If

                    End If
                    i = i + 1
' Skipped records also arrive here, so the search always moves on; when FindNext finds nothing
' NoMatch ends the outer loop.
rewhile1:
                    Select Case typ
                        Case 19
                            s1.FindNext("(Smena = 6) or (smena=34)  or (smena=48) ")
                            Elem = 6
                        Case 7
                            s1.FindNext("Smena = 5")
                            Elem = 5
                        Case 17
                            s1.FindNext("Smena = 7")
                            Elem = 7
                        Case 5
                            s1.FindNext("Smena = 8")
                            Elem = 8
                        Case 13
                            s1.FindNext("Smena = 9")
                            Elem = 9
                        Case 15
                            s1.FindNext("Smena = 10")
                            Elem = 10
                        Case 32
                            s1.FindNext("Smena = 32")
                            Elem = 32
                        Case 33
                            s1.FindNext("Smena = 33")
                            Elem = 33
                        Case 37
                            s1.FindNext("Smena = 44 or smena=45 or smena =46 or smena=47")
                        Case 38
                            s1.FindNext("Smena = 44 or smena=45")
                        Case 39
                            s1.FindNext("Smena = 46 or smena=47")
                        Case 40
                            s1.FindNext("Smena = 41 or smena=42 or Smena=43")
                        Case 41 To 47
                            s1.FindNext("Smena = " & typ)
                            Elem = typ
                        Case 9
                            s1.FindNext("Smena = 11")
                            Elem = 11
                        Case 3
                            s1.FindNext("Smena = 13")
                            Elem = 13
                        Case 23
                            s1.FindNext("Smena = 14")
                            Elem = 14
                        Case 25 'nocne
                            s1.FindNext("nc<>0")
                            Elem = 12
                        Case 10
                            s1.FindNext("OnesPrichod<>0")
                            Elem = 26
                        Case 11
                            s1.FindNext(" SkoryOdchodNaPrest<>0")
                            Elem = 27
                        Case 12
                            s1.FindNext("OnesPrichodZPrest<>0")
                            Elem = 28
                        Case 48
                            s1.FindNext("(Smena =6) ")
                        Case 49
                            s1.FindNext("(Smena =34) ")
                        Case 50
                            s1.FindNext(" (smena=48)")
                        Case 51
                            s1.FindNext(" (smena=33) or (smena=52)")
                        Case 52
                            s1.FindNext(" (smena=33)")
                        Case 53
                            s1.FindNext(" (smena=52)")
                        Case 58
                            s1.FindNext(" (smena=58)")
                    End Select
                    If Elem > 25 And Elem < FILE_ATTRIBUTE_ARCHIVE Then
                        While Not (s1.EOF = True OrElse (s1.Fields(3).Value = 1))
                            If s1.EOF = True Then Exit While
                            s1.MoveNext()
                        End While

                    End If
                End While
                ' The last two rows were reserved by the initial three rows, so the row before the
                ' total is blanked.
                .set_TextArray((.Rows - 2) * 2 + 0, "")
                .set_TextArray((.Rows - 2) * 2 + 1, "")
                .set_TextArray((.Rows - 1) * 2 + 0, "Spolu:")
                Dim x As Decimal '= 0-1 pre vsetky zaznamy vo filtri
                ' x = -1 asks the summing routines to cover all records in the filter.
                x = -1
                ' lastx1 = -1 sums with SumarizeCerp; otherwise SumarizeCerppom is given the
                ' settings, the total cell index and podmienka_plus, and the grid shows suma after
                ' the call.
                If lastx1 = -1 Then
                    If Elem < FILE_ATTRIBUTE_ARCHIVE And Elem > 25 Then
                        .set_TextArray((.Rows - 1) * 2 + 1, SumarizeCerp(s1, s3, Elem, x))
                    Else
                        .set_TextArray((.Rows - 1) * 2 + 1, preved_hod(SumarizeCerp(s1, s3, Elem, x)))
                    End If
                Else
                    i = (.Rows - 1) * 2
                    '----
                    If Elem < FILE_ATTRIBUTE_ARCHIVE And Elem > 25 Then
                        SumarizeCerppom(s1, settrs, Elem, x, i, suma, False, Nothing, podmienka_plus)
                        .set_TextArray((.Rows - 1) * 2 + 1, suma)
                    Else
                        SumarizeCerppom(s1, settrs, Elem, x, i, suma, False, Nothing, podmienka_plus)
                        .set_TextArray((.Rows - 1) * 2 + 1, preved_hod(suma))
                    End If
                End If
                For i = 0 To .Rows - 1
                    zrus_bold(dbgDoch, i)
                Next
                .Redraw = True
            End With
            settrs.Close()
            s1.Close()
            s4.Close()
            ' Resets the history flag and switches the menu and toolbar states, so a second call
            ' without setting bDataHist again does nothing.
            bDataHist = False
            mnuDataUp.Enabled = True
            CType(Toolbar2.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = False
            CType(Toolbar2.Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = True
            tbToolbar.Items.Item(33).Enabled = True
            PrintingType = 3
        End If
LastPass:
        SetWorkState("")


    End Sub
#End Region

#Region "importer"
    ''' <summary>
    ''' Sends "b" followed by Out over mscserial and returns the received data, or Nothing if RecLen
    ''' bytes do not arrive within about one second; newer server-side connections hand the whole
    ''' call to mscserial.ComReceiv.
    ''' </summary>
    Function ComReceiv(ByRef RecLen As Short, ByRef Out As String) As Object
        Dim rep As String
        Dim fff As Short
        Dim cx As Object
        Dim ioTime As Single
        Dim Elem As Short
        ' Delegates only when the link is through the server and its version is at least 1.1.
        If mscserial.zoserveru And mscserial.Verzia >= 1.1 Then

            ComReceiv = mscserial.ComReceiv(RecLen, Out)
            Exit Function
        End If
        Do
            ComError = 0

            mscserial.output = "b" & Out

            mscserial.debug_list(" start reclen:=" & CStr(RecLen) & "ComReceiv:=" & IIf(IsNothing(ComReceiv), "sss", ComReceiv) & " Comerror:" & IIf(ComError <> 0, "chyba_2", "false"))
            ioTime = VB.Timer
            mscserial.debug_list(" start :=" & CStr(ioTime))
            Do
                ' VB.Timer counts seconds, so more than 1 s without RecLen bytes in the input
                ' buffer sets ComError and stops the wait.
                If (VB.Timer - ioTime) > 1 Then ComError = True
            Loop Until (mscserial.inbuffercount >= RecLen) Or ComError
            mscserial.debug_list(" end :=" & VB.Timer)
            If Not ComError Then ComReceiv = mscserial.input1
            ' Elem goes from 0 to 1 on the first pass, so the outer loop ends after a single
            ' attempt.
            Elem = Elem + 1
        Loop Until (Elem >= 1) Or ComError = 0

        ' The loop below has no exit of its own: reading past the end of the received data raises
        ' an error, which jumps to LastPass.
        On Error GoTo LastPass

        rep = ""
        fff = 0
        cx = ComReceiv
        ' Builds a comma-separated text of the received items for the debug log; on a timeout cx
        ' is Nothing, and the first access jumps to LastPass at once.
        While True
            rep = rep & cx(fff) & ","
            fff = fff + 1
        End While
LastPass:
        mscserial.debug_list("reclen:=" & CStr(RecLen) & "ComReceiv:=" & IIf(IsNothing(ComReceiv), "sss", rep) & " Comerror:" & IIf(ComError <> 0, "chyba_3", "false"))
    End Function
    ''' <summary>
    ''' Probes the terminal with Chr(1), expecting a 4-byte reply. It returns False as soon as a
    ''' reply arrives, and offers Retry or Cancel after each failed try.
    ''' </summary>
    Public Function VerifyOnLine() As Boolean
        Dim cx As Object
        Do
            cx = ComReceiv(4, Chr(1))
            ' Exit Function here leaves the return value at its default, False, which means the
            ' terminal answered.
            If Not IsNothing(cx) Then Exit Function
        Loop While msgbox1(TEXT17 & mscserial.CommPort & TEXT18 & vbCr & vbCr & TEXT19, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, Text1, Nothing, Nothing) = MsgBoxResult.Retry
        ' After Cancel the port is closed and True tells the caller that the terminal stayed
        ' offline.
        mscserial.portopen = False
        VerifyOnLine = True
    End Function
#End Region

End Class
