' Shows a grid of persons with State = 1, filtered by the group picked in the tree, and lets the
' user search by name prefix, rename the five free-column headers, and edit one person in
' frmPerson. Each time the form becomes visible it builds the headers, fills the tree and loads
' the grid through the tree's AfterSelect handler. loadtable keeps its SQL in poslloadtable, and
' cmdEdit_Click reopens that same query, so a grid row and a recordset position point to the same
' person. After an edit the row is written back to Persons, and a restriction setting may be sent
' over the serial port before the grid is reloaded.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Public Class frmOsobne
	Inherits System.Windows.Forms.Form
	
	Dim GroupsRS As DAO.Recordset
	''' <summary>
	''' Holds the last SQL passed to loadtable. cmdEdit_Click reopens it as an editable dynaset and
	''' later reloads the grid with it, so the grid order and the recordset order stay the same.
	''' </summary>
	Dim poslloadtable As String
	
	
	
	Private Sub TreeView1_AfterSelect(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
		' When the form is first shown there may be no selected node, so SelectedNode is Nothing;
		' the error skips the whole load statement instead of raising.
		On Error Resume Next
		' Drops the first seven characters of the node's Tag and adds the rest to the WHERE clause
		' as an extra condition, with name1 as the sort order that row positions depend on.
		loadtable("SELECT * FROM Persons WHERE (State = 1) and " & Mid(TreeView1.SelectedNode.Tag, 8) & " ORDER BY name1")
	End Sub
	
	Private Sub txtSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
        If xxxx Then Exit Sub
        With dbgOsobne
            Dim i As Short
            Dim poz As Short = 0
            If txtSearch.Text = "" Then Exit Sub
            ' Row 0 is the header, so only data rows 1 to Rows-1 are scanned, comparing column 0
            ' against the typed prefix without regard to case.
            For i = 1 To .Rows - 1
                ' TextArray is one flat array, so index i*Cols+c is row i, column c; with 10
                ' columns, row 3 column 0 is index 30.
                If UCase(txtSearch.Text) = UCase(Strings.Left(.get_TextArray(i * .Cols + 0), Len(txtSearch.Text))) Then
                    ' Only the first match is selected and scrolled to the top; later matches only
                    ' raise the count.
                    If poz = 0 Then
                        .Row = i
                        .ColSel = .Cols - 1
                        .TopRow = i
                    End If
                    poz = poz + 1
                End If
            Next i
            ' With exactly one match, the box is filled with that row's full column-0 text; for
            ' example, "ab" matching only "Abcd" becomes "Abcd".
            If poz = 1 Then
                xxxx = True
                txtSearch.Text = .get_TextArray(.Cols * .Row)
                xxxx = False
            End If
        End With
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        ' Any failure while loading or showing the help window ends in the text69 message box.
        On Error GoTo err_

        WebString = "\Help\Okna\Osobne_udaje.htm"
        frmHelp.zobraz_help()
        frmHelp.Width = VB6.TwipsToPixelsX(5500)
        frmHelp.Height = VB6.TwipsToPixelsY(3500)
        frmHelp.ShowDialog()
        Exit Sub
err_:
        msgbox1(text69, MsgBoxStyle.OkOnly)
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdzrus.Click
		Me.Close()
	End Sub
	
	Private Sub frmOsobne_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		' OK refreshes the main form's cells through MenuCells before closing; Cancel only closes.
		frmMain.MenuCells()
		Me.Close()
	End Sub
	
	Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
		Dim obmedz, verzia As Short
		Dim novyzam As String
		Dim frmnovyzam As frmPerson : Dim tbd As DAO.Recordset
		Dim Odezva As Object
		Dim popis1, popis2, zariadenie As String
		Dim Datum, Nastup As Date
		'UPGRADE_WARNING: Pevný pás polí od pevné má najmenšiu dĺžku 0. Kliknite sem a získajte viac informácií.
		Dim Kolonka() As String
		Dim jazyk As String
		Dim verziatouch As Short
		Dim odtamto As Decimal
		'UPGRADE_WARNING: Pevný pás polí od pevné má najmenšiu dĺžku 0. Kliknite sem a získajte viac informácií.
		Dim pole(7) As Decimal
		Dim odtl1, odtl2 As String
		Dim obmedzenie As Byte
		Dim skupina As Short
		Dim pouz1, pouz2, pracden, sobota, nedela As Boolean
		SetWorkState("Prebieha zistovanie verzie dochadzkomera")
		' The version is queried only when lentouch is off, and the status text is shown just for
		' the length of that query.
		If Not lentouch Then Zisti_verziu(verzia)
		SetWorkState("")
		frmnovyzam = New frmPerson
		'UPGRADE_WARNING: Pevný pás polí od pevné má najmenšiu dĺžku 0. Kliknite sem a získajte viac informácií.
		ReDim Kolonka(5)
		
        ' If the last query now returns no rows, nothing is edited and the grid is not reloaded.
        tbd = datadb.OpenRecordset(poslloadtable, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If tbd.EOF Then
            tbd.Close()
            Exit Sub

        End If
        ' AbsolutePosition counts from zero while grid data starts at row 1, so grid row 1 maps to
        ' position 0.
        tbd.AbsolutePosition = dbgOsobne.Row - 1
		frmnovyzam.title = TEXT41
		frmnovyzam.CodeCheck = False
		' Fields are addressed by position, so the column order of Persons matters. Fields 5, 6,
		' 7, 13 and 14 are the five free columns shown in grid columns 5 to 9.
		frmnovyzam.pName = tbd.Fields(0).Value
		frmnovyzam.pCode = tbd.Fields(1).Value
		frmnovyzam.pBirth = tbd.Fields(2).Value
		frmnovyzam.pNastup = tbd.Fields(3).Value
		frmnovyzam.Dovolenka = tbd.Fields(11).Value
		frmnovyzam.Kolonka1 = tbd.Fields(5).Value
		frmnovyzam.Kolonka2 = tbd.Fields(6).Value
		frmnovyzam.Kolonka3 = tbd.Fields(7).Value
		frmnovyzam.Kolonka4 = tbd.Fields(13).Value
		frmnovyzam.Kolonka5 = tbd.Fields(14).Value
		frmnovyzam.CodePerson = False
		' Null language becomes "". In the block below, null texts become "", a null restriction
		' becomes 0 and null day flags become True, the same day-flag default loadtable uses for
		' display.
		frmnovyzam.kodj = IIf(IsDbNull(tbd.Fields(15).Value) = True, "", tbd.Fields(15).Value)
		frmnovyzam.Napln_obmedzenia()
        With frmnovyzam
            .rok = tbd.Fields(17).Value
            .nlpvdni = tbd.Fields(18).Value
            .nlpvhodin = tbd.Fields(19).Value
            .RPpvdni = tbd.Fields(20).Value
            .RPpvhodin = tbd.Fields(21).Value
            .ZPDpvdni = tbd.Fields(22).Value
            .ZPDpvhodin = tbd.Fields(23).Value

            .odtl1 = IIf(IsDBNull(tbd.Fields(24).Value), "", tbd.Fields(24).Value)
            .pouz1 = tbd.Fields(25).Value
            .popis1 = IIf(IsDBNull(tbd.Fields(26).Value), "", tbd.Fields(26).Value)
            .odtl2 = IIf(IsDBNull(tbd.Fields(27).Value), "", tbd.Fields(27).Value)
            .pouz2 = tbd.Fields(28).Value
            .popis2 = IIf(IsDBNull(tbd.Fields(29).Value), "", tbd.Fields(29).Value)
            .obmedzenie = IIf(IsDBNull(tbd.Fields(30).Value), 0, tbd.Fields(30).Value)
            .pracden = IIf(IsDBNull(tbd.Fields(31).Value), True, tbd.Fields(31).Value)
            .Sobota = IIf(IsDBNull(tbd.Fields(32).Value), True, tbd.Fields(32).Value)
            .Nedela = IIf(IsDBNull(tbd.Fields(33).Value), True, tbd.Fields(33).Value)
        End With

        Dim GskupinaRS As DAO.Recordset
        ' Finds the group row whose OIndex equals field 12 and passes that OIndex to the dialog as
        ' its preselected group.
        GskupinaRS = datadb.OpenRecordset("SELECT Name, OIndex FROM Oddelenia WHERE OIndex = " & tbd.Fields(12).Value, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        frmnovyzam.Groupset = GskupinaRS.Fields(1).Value
        GskupinaRS.Close()

        frmnovyzam.ShowDialog()
        ' frmPerson ends itself with Hide, after which Mono leaves this window disabled.
        Me.Enabled = True
        Me.Refresh()

        ' On cancel nothing is written, and the grid is still reloaded with the same query.
        If frmnovyzam.Cancel Then
            tbd.Close()
            frmnovyzam.Dispose()
            GoTo Ide_rovno
        End If
        novyzam = frmnovyzam.pName2
        zariadenie = frmnovyzam.pCode
        Datum = frmnovyzam.pBirth
        Nastup = frmnovyzam.pNastup
        skupina = frmnovyzam.Groupget
        odtamto = frmnovyzam.Dovolenka
        ' Truncates the value toward zero to one decimal: 12.37 becomes 123.7, then 123, then
        ' 12.3; -1.25 becomes -12.5, then -12, then -1.2.
        odtamto = Fix(odtamto * 10) / 10
        Kolonka(1) = frmnovyzam.Kolonka1
        Kolonka(2) = frmnovyzam.Kolonka2
        Kolonka(3) = frmnovyzam.Kolonka3
        Kolonka(4) = frmnovyzam.Kolonka4
        Kolonka(5) = frmnovyzam.Kolonka5
        jazyk = frmnovyzam.kodj

        With frmnovyzam
            pole(0) = .rok
            pole(1) = .nlpvdni
            pole(2) = .nlpvhodin
            pole(3) = .RPpvdni
            pole(4) = .RPpvhodin
            pole(5) = .ZPDpvdni
            pole(6) = .ZPDpvhodin
            odtl1 = .odtl1
            pouz1 = .pouz1
            popis1 = .popis1
            odtl2 = .odtl2
            pouz2 = .pouz2
            popis2 = .popis2
            nedela = .Nedela
            sobota = .Sobota
            pracden = .pracden
            obmedzenie = .obmedzenie
        End With

        frmnovyzam.Close()
        ' Field 9 is read before the edit and later becomes the device-side index sent in the
        ' command as obmedz Mod verziatouch.
        obmedz = tbd.Fields(9).Value

        tbd.Edit()

        ' Text is cut to the column's defined size; for a 30-character field only the first 30
        ' characters are stored.
        tbd.Fields(0).Value = Mid$(novyzam, 1, tbd.Fields(0).Size)
        tbd.Fields(1).Value = zariadenie
        tbd.Fields(2).Value = Datum
        tbd.Fields(3).Value = Nastup
        tbd.Fields(5).Value = Mid$(Kolonka(1), 1, tbd.Fields(5).Size)
        tbd.Fields(6).Value = Mid$(Kolonka(2), 1, tbd.Fields(6).Size)
        tbd.Fields(7).Value = Mid$(Kolonka(3), 1, tbd.Fields(7).Size)
        tbd.Fields(13).Value = Mid$(Kolonka(4), 1, tbd.Fields(13).Size)
        tbd.Fields(14).Value = Mid$(Kolonka(5), 1, tbd.Fields(14).Size)
        tbd.Fields(11).Value = odtamto
        tbd.Fields(12).Value = skupina
        tbd.Fields(15).Value = jazyk
        ' Field 16 is derived from the name already truncated into field 0, through convert1, and
        ' is then cut to its own size.
        tbd.Fields(16).Value = Strings.Left(convert1(tbd.Fields(0).Value), tbd.Fields(16).Size)
        tbd.Fields(17).Value = pole(0)
        tbd.Fields(18).Value = pole(1)
        tbd.Fields(19).Value = pole(2)
        tbd.Fields(20).Value = pole(3)
        tbd.Fields(21).Value = pole(4)
        tbd.Fields(22).Value = pole(5)
        tbd.Fields(23).Value = pole(6)
        tbd.Fields(24).Value = odtl1
        tbd.Fields(25).Value = pouz1
        tbd.Fields(26).Value = popis1
        tbd.Fields(27).Value = odtl2
        tbd.Fields(28).Value = pouz2
        tbd.Fields(29).Value = popis2
        tbd.Fields(30).Value = obmedzenie
        tbd.Fields(31).Value = pracden
        tbd.Fields(32).Value = sobota
        tbd.Fields(33).Value = nedela

        ' Commits the edit. FileDirty then marks the data as changed even if the serial step below
        ' is skipped or fails.
        tbd.Update()
        posledna_zmena()
        tbd.Close()
        Call synchronizujtouchpersons(Nothing)

        FileDirty = True
        ' Serial traffic happens only when lentouch is off. The err_ handler is armed only from
        ' here on, so earlier errors are not caught by it.
        If lentouch Then GoTo ide_rovno
        On Error GoTo err_
        mscserial.portopen = True
        ' When VerifyOnLine returns True, or obmedznia is off, no command is sent.
        If frmMain.VerifyOnLine() Then GoTo ide_rovno
        If obmedznia = False Then mscserial.portopen = False : GoTo ide_rovno
        Zisti_verziu(verziatouch)
        Dim pomcislo As Short

        'UPGRADE_WARNING: Couldn't resolve default property of object IIf(). Kliknite sem a získajte viac informácií.
        pomcislo = IIf(pracden = True, 16, 0)
        pomcislo = pomcislo + IIf(sobota = True, 32, 0)
        pomcislo = pomcislo + IIf(nedela = True, 64, 0)
        ' The day flags add 16, 32 and 64 to the restriction; restriction 3 with work days and
        ' Sunday sends 3+16+64 = 83. A restriction of 0 is sent as 0 whatever the days are. A
        ' verziatouch of 0 makes Mod raise an error, which goes to err_.
        Odezva = frmMain.ComReceiv(2, Chr(29) & Chr(obmedz Mod verziatouch) & Chr(IIf(obmedzenie = 0, 0, obmedzenie + pomcislo)))
        mscserial.portopen = False
        GoTo ide_rovno
err_:
        If mscserial.portopen Then mscserial.portopen = False
        ' Port number 100 is reported as " ServerCommport " instead of a number.
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text1)
        Exit Sub
ide_rovno:
        ' Reloads with the same query so the grid shows the stored, truncated values.
        Call loadtable(poslloadtable)
	End Sub
	
	Private Sub dbgOsobne_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgOsobne.DblClick
		Dim povodne, upravene As String
        Dim bunka As Short
        Dim riadok As Short
        With dbgOsobne
            povodne = ""
            riadok = .MouseRow
            bunka = .MouseCol
            ' A double-click on header columns 5 to 9 renames that free column. The name is kept
            ' in database properties CellName1 to CellName5, where a single space means no name
            ' and is offered as empty.
            If riadok = 0 And bunka > 4 Then
                Select Case bunka
                    Case 5
                        povodne = IIf(datadb.Properties("CellName1").Value = " ", "", datadb.Properties("CellName1").Value)
                    Case 6
                        povodne = IIf(datadb.Properties("CellName2").Value = " ", "", datadb.Properties("CellName2").Value)
                    Case 7
                        povodne = IIf(datadb.Properties("CellName3").Value = " ", "", datadb.Properties("CellName3").Value)
                    Case 8
                        povodne = IIf(datadb.Properties("CellName4").Value = " ", "", datadb.Properties("CellName4").Value)
                    Case 9
                        povodne = IIf(datadb.Properties("CellName5").Value = " ", "", datadb.Properties("CellName5").Value)
                End Select
                upravene = InputBox(TEXT42, TEXT43, povodne)
                ' An empty answer, which is also what Cancel returns, leaves the stored name and
                ' the header unchanged.
                If upravene <> "" Then
                    Select Case bunka
                        Case 5
                            datadb.Properties("CellName1").Value = IIf(upravene = "", " ", upravene)
                        Case 6
                            datadb.Properties("CellName2").Value = IIf(upravene = "", " ", upravene)
                        Case 7
                            datadb.Properties("CellName3").Value = IIf(upravene = "", " ", upravene)
                        Case 8
                            datadb.Properties("CellName4").Value = IIf(upravene = "", " ", upravene)
                        Case 9
                            datadb.Properties("CellName5").Value = IIf(upravene = "", " ", upravene)
                    End Select
                    FileDirty = True
                    ' Index bunka in TextArray is row 0, column bunka, so only the header cell is
                    ' redrawn.
                    .set_TextArray(bunka, upravene)
                End If
            End If
            ' A double-click on a data row selects it and runs the edit handler as if Edit were
            ' pressed.
            If riadok > 0 Then
                .Row = riadok
                Call cmdEdit_Click(cmdEdit, New System.EventArgs())
            End If
        End With
	End Sub
	
	Private Sub InitTable()
		Dim i As Short
		Dim kolonka(5) As String
		' A name of a single space falls back to the default label "Stĺpec n".
		kolonka(1) = IIf(datadb.Properties("CellName1").Value = " ", "Stĺpec 1", datadb.Properties("CellName1").Value)
		kolonka(2) = IIf(datadb.Properties("CellName2").Value = " ", "Stĺpec 2", datadb.Properties("CellName2").Value)
		kolonka(3) = IIf(datadb.Properties("CellName3").Value = " ", "Stĺpec 3", datadb.Properties("CellName3").Value)
		kolonka(4) = IIf(datadb.Properties("CellName4").Value = " ", "Stĺpec 4", datadb.Properties("CellName4").Value)
		kolonka(5) = IIf(datadb.Properties("CellName5").Value = " ", "Stĺpec 5", datadb.Properties("CellName5").Value)
        With dbgOsobne
            .Redraw = False
            For i = 0 To 9
                .set_ColAlignment(i, 1)
            Next i
            .set_ColWidth(0, 1600)
            .set_ColWidth(1, 1000)
            .set_ColWidth(2, 1700)
            .set_ColWidth(3, 1300)
            .set_ColWidth(4, 1400)
            .set_ColWidth(5, 1200)
            .set_ColWidth(6, 1200)
            .set_ColWidth(7, 1200)
            .set_ColWidth(8, 1200)
            .set_ColWidth(9, 1200)
            .Row = 0
            ' Choose is 1-based, so i picks the header for column i-1. Column 1 first gets "ii"
            ' and is then overwritten by frmosobneosobnecislo below.
            For i = 1 To 10
                .Col = i - 1
                .CellAlignment = 4
                .Text = Choose(i, novyzamlab(0), "ii", frmosobne_pristup, novyzamnastup, novyzamlab(2), kolonka(1), kolonka(2), kolonka(3), kolonka(4), kolonka(5))
            Next i
            .Col = 1
            .CellAlignment = 4
            .Text = frmosobneosobnecislo
            .Redraw = True
        End With
        cmdOk.Text = novyzamok
        Cmdzrus.Text = novyzamzrus
        cmdEdit.Text = novyzamedit
        cmdHelp.Text = novyzamhelp
        Me.Text = novyzamcapt
        Label1.Text = novyzamlab2
        Label3.Text = frmMain.Label3.Text
	End Sub
	
	Private Sub loadtable(ByRef sql As String)
		Dim tbd As DAO.Recordset
		Dim i As Short
		Dim dovolenka, dovolenka1 As String
		' The query is stored before it runs, so an empty result still becomes the query that Edit
		' and the reload use.
		poslloadtable = sql
        tbd = datadb.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If tbd.EOF Then
            ' An empty result removes the header row too, which is why VisibleChanged checks Rows
            ' > 0.
            dbgOsobne.Rows = 0
            tbd.Close()
            Exit Sub
        End If

        With dbgOsobne

            .Redraw = False
            ' MoveLast makes RecordCount the full count; one extra row is added for the header.
            tbd.MoveLast(0)
            .Rows = tbd.RecordCount + 1
            tbd.MoveFirst()

            i = 1

            Do While Not tbd.EOF

                .set_TextArray(i * .Cols + 0, tbd.Fields(0).Value)
                .set_TextArray(i * .Cols + 1, IIf(IsDbNull(tbd.Fields(15).Value) = True, "", tbd.Fields(15).Value))

                ' A null or zero Obmedzovac shows "Neobmedzený". Otherwise the value is followed
                ' by the allowed days, and a null day flag counts as allowed.
                If IIf(IsDbNull(tbd.Fields("Obmedzovac").Value), 0, tbd.Fields("Obmedzovac").Value) = 0 Then
                    .set_TextArray(i * .Cols + 2, "Neobmedzený")
                Else
                    dovolenka = IIf(IIf(IsDbNull(tbd.Fields("Pracden").Value) = True, True, tbd.Fields("Pracden").Value), "Prac.dni ", "")
                    dovolenka1 = IIf(IIf(IsDbNull(tbd.Fields("Sobota").Value) = True, True, tbd.Fields("Sobota").Value), "So ", "")
                    ' Len(a) And Len(b) is a bitwise And of the lengths. Here it is never zero
                    ' when both are non-empty: "Prac.dni " (9) And "So " (3) is 1, and "Prac.dni +
                    ' So " (14) And "Ne " (3) is 2, so "+ " is inserted.
                    dovolenka = dovolenka + IIf(Len(dovolenka) And Len(dovolenka1), "+ ", "") + dovolenka1
                    dovolenka1 = IIf(IIf(IsDbNull(tbd.Fields("Nedela").Value) = True, True, tbd.Fields("Nedela").Value), "Ne ", "")
                    dovolenka = dovolenka + IIf(Len(dovolenka) And Len(dovolenka1), "+ ", "") + dovolenka1
                    .set_TextArray(i * .Cols + 2, tbd.Fields("Obmedzovac").Value & "   " & dovolenka)
                End If

                ' A date equal to "0:00:00" (the zero date) shows as blank; other dates use
                ' dd.mm.yyyy.
                .set_TextArray(i * .Cols + 3, IIf(tbd.Fields(3).Value = "0:00:00", "", VB6.Format(tbd.Fields(3).Value, "dd.mm.yyyy")))
                .set_TextArray(i * .Cols + 4, IIf(tbd.Fields(2).Value = "0:00:00", "", VB6.Format(tbd.Fields(2).Value, "dd.mm.yyyy")))

                .set_TextArray(i * .Cols + 5, IIf(IsDbNull(tbd.Fields(5).Value) = True, "", tbd.Fields(5).Value))
                .set_TextArray(i * .Cols + 6, IIf(IsDbNull(tbd.Fields(6).Value) = True, "", tbd.Fields(6).Value))
                .set_TextArray(i * .Cols + 7, IIf(IsDbNull(tbd.Fields(7).Value) = True, "", tbd.Fields(7).Value))
                .set_TextArray(i * .Cols + 8, IIf(IsDbNull(tbd.Fields(13).Value) = True, "", tbd.Fields(13).Value))
                .set_TextArray(i * .Cols + 9, IIf(IsDbNull(tbd.Fields(14).Value) = True, "", tbd.Fields(14).Value))

                i = i + 1
                tbd.MoveNext()
            Loop

            .Redraw = True
            ' Leaves columns 1 to the last one selected in whatever row is current.
            .Col = 1
            .ColSel = .Cols - 1
        End With
        tbd.Close()
	End Sub
	
	Private Sub frmOsobne_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		
		' Layout errors are ignored so a resize never stops the form.
		On Error Resume Next
		
		' Sizes are computed in twips and converted back to pixels. The tree and the grid host
		' take the form height minus 1500 twips, and the buttons sit 70 twips below the tree.
		TreeView1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 1500)
		' The grid host takes the width left of the tree, minus a 320-twip margin.
		ScrollBoxX1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 320 - VB6.PixelsToTwipsX(TreeView1.Width))
        ScrollBoxX1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 1500)

        Cmdzrus.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(TreeView1.Top) + VB6.PixelsToTwipsY(TreeView1.Height) + 70)
		cmdOk.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(TreeView1.Top) + VB6.PixelsToTwipsY(TreeView1.Height) + 70)
		cmdEdit.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(TreeView1.Top) + VB6.PixelsToTwipsY(TreeView1.Height) + 70)
		cmdHelp.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(TreeView1.Top) + VB6.PixelsToTwipsY(TreeView1.Height) + 70)
        ' The grid fills its scroll host from the top.
        dbgOsobne.Top = 0
        dbgOsobne.Width = ScrollBoxX1.Width
		dbgOsobne.Height = ScrollBoxX1.Height
	End Sub
	
	Private Sub ScrollBoxX1_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX1.onmousewheel
		' A negative wheel delta scrolls down one row, up to the last row; a positive delta
		' scrolls up, never above the fixed header rows.
		If eventArgs.wheeldelta < 0 Then
			If dbgOsobne.TopRow < dbgOsobne.Rows - 1 Then dbgOsobne.TopRow = dbgOsobne.TopRow + 1
		Else
			If dbgOsobne.TopRow > dbgOsobne.FixedRows Then dbgOsobne.TopRow = dbgOsobne.TopRow - 1
		End If
	End Sub
	''' <summary>
	''' Set only while txtSearch_TextChanged writes its own text, and reset each time the form is
	''' shown.
	''' </summary>
	Dim xxxx As Boolean
	
	''' <summary>
	''' Runs each time the form is shown: it resets the search flag, rebuilds headers, refills the
	''' tree, and loads the grid by calling AfterSelect directly, which does not read its event
	''' arguments. Then it selects the first data row if any.
	''' </summary>
	Private Sub frmOsobne_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
		If Me.Visible = False Then Exit Sub
		xxxx = False
		InitTable()
		frmMain.ShowGroups(TreeView1)
		TreeView1_AfterSelect(TreeView1, Nothing)
		If dbgOsobne.Rows > 0 Then
			dbgOsobne.Row = 1
			dbgOsobne.Col = 1
			dbgOsobne.ColSel = dbgOsobne.Cols - 1
		End If
	End Sub
End Class
