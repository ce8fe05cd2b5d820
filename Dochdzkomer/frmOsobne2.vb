' Shows a grid of active persons (State = 0) next to a tree of groups, and lets a person's record
' be edited through the frmPerson dialog. On load, InitTable sets the headers and loadtable fills
' the grid. frmMain.ShowGroups then fills the tree, and selecting a node reloads the grid for that
' group. loadtable stores its SQL in poslloadtable, and cmdEdit_Click reopens that same query to
' find the record under the selected grid row. Grid cells are addressed as row * 10 + column, so
' the grid's layout and the field order of the Persons table must stay in step.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class frmOsobne2
    Inherits System.Windows.Forms.Form
    Private GroupsRS As DAO.Recordset
    ''' <summary>
    ''' Last SQL passed to loadtable; cmdEdit_Click reopens it to locate the selected record and
    ''' reloads the grid with it afterwards.
    ''' </summary>
    Private poslloadtable As String
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click

        On Error GoTo L0

        ' The global WebString must be set before zobraz_help reads it; the dialog is then sized
        ' to 5500 x 3500 twips.
        WebString = "\Help\Okna\Osobne_udaje.htm"
        frmHelp.zobraz_help()
        frmHelp.Width = VB6.TwipsToPixelsX(5500)
        frmHelp.Height = VB6.TwipsToPixelsY(3500)
        frmHelp.ShowDialog()
        Exit Sub
L0:
        ' Any error while showing help is reported with the text69 message instead of being
        ' raised.
        msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    Private Sub frmOsobne2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        InitTable()
        ' The grid is filled once from CreatePersonsSQLpom, then filled again by the simulated
        ' tree selection below.
        loadtable(CreatePersonsSQLpom())
        frmMain.ShowGroups(TreeView1, Nothing, Nothing, Nothing)
        ' Called directly with Nothing event args so the grid matches the selected group; it
        ' relies on ShowGroups having left TreeView1.SelectedNode set.
        TreeView1_AfterSelect(Me.TreeView1, Nothing)
        ' Rows > 1 means at least one data row under the header; row 1, from column 1 to the last
        ' column, is then highlighted.
        If dbgOsobne.Rows > 1 Then
            dbgOsobne.Row = 1
            dbgOsobne.Col = 1
            dbgOsobne.ColSel = dbgOsobne.Cols - 1
        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        ' The node's Tag, from its 8th character on, is pasted into the WHERE clause as an SQL
        ' condition, so each tag must carry a valid condition at that offset.
        loadtable("SELECT * FROM Persons WHERE (State = 0) and " & Mid(CStr(TreeView1.SelectedNode.Tag), 8) & " ORDER BY name1")
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        frmMain.MenuCells()
        Me.Close()
    End Sub
    Private Sub cmdEdit_Click()
        Dim frmperson As frmPerson
        Dim nedela, pracden, sobota As Boolean
        Dim uloh As Byte
        Dim sf1, sf3 As String
        Dim df1 As Date
        Dim sf2 As String
        Dim fdec As Decimal
        Dim i As Short
        Dim sf4 As Date
        Dim val As Short
        Dim kolonky() As String
        Dim nl(7) As Decimal
        Dim ik1 As String, ik2 As Object
        Dim kolpouz1, kolpouz2 As Boolean
        Dim lgr As String
        Dim vrstva As String
        ' The status text is shown only while Zisti_verziu runs and is cleared right after.
        SetWorkState("Prebieha zistovanie verzie dochadzkomera")
        Zisti_verziu(i)
        SetWorkState("")
        frmperson = New frmPerson

        ReDim kolonky(5)
        Dim RS As DAO.Recordset
        ' The same SQL as the grid is reopened as a dynaset so the record can be edited; with the
        ' same ORDER BY, row order should match the grid.
        RS = datadb.OpenRecordset(poslloadtable, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If RS.EOF Then
            RS.Close()
            Exit Sub
        End If
        ' Grid row 1 is the first data row, while AbsolutePosition is zero-based; for example,
        ' grid row 3 maps to position 2, the third record.
        RS.AbsolutePosition = dbgOsobne.Row - 1

        frmperson.Title = TEXT41
        frmperson.CodeCheck = False
        frmperson.PName = RS.Fields(0).Value
        frmperson.PCode = RS.Fields(1).Value
        frmperson.Pbirth = RS.Fields(2).Value
        frmperson.pNastup = RS.Fields(3).Value
        frmperson.Dovolenka = RS.Fields(11).Value
        frmperson.Kolonka1 = RS.Fields(5).Value
        frmperson.Kolonka2 = RS.Fields(6).Value
        frmperson.Kolonka3 = RS.Fields(7).Value
        frmperson.Kolonka4 = RS.Fields(13).Value
        frmperson.Kolonka5 = RS.Fields(14).Value
        frmperson.CodePerson = False
        frmperson.Napln_obmedzenia()
        With frmperson
            .Rok = RS.Fields(17).Value
            .nlpvDni = RS.Fields(18).Value
            .nlpvHodin = RS.Fields(19).Value
            .RPpvDni = RS.Fields(20).Value
            .RPpvHodin = RS.Fields(21).Value
            .ZPDpvDni = RS.Fields(22).Value
            .ZPDpvHodin = RS.Fields(23).Value
            ' Null text fields are passed to the dialog as empty strings.
            .odtl1 = IIf(IsDBNull(RS.Fields(24).Value), "", RS.Fields(24).Value)
            .pouz1 = RS.Fields(25).Value
            .popis1 = IIf(IsDBNull(RS.Fields(26).Value), "", RS.Fields(26).Value)
            .odtl2 = IIf(IsDBNull(RS.Fields(27).Value), "", RS.Fields(27).Value)
            .pouz2 = RS.Fields(28).Value
            .popis2 = IIf(IsDBNull(RS.Fields(29).Value), "", RS.Fields(29).Value)
            ' The null check on field 30 decides all three day flags: if it is null, pracden,
            ' Sobota and Nedela default to True and obmedzenie to 0; otherwise fields 31 to 33 are
            ' read.
            .pracden = IIf(IsDBNull(RS.Fields(30).Value), True, RS.Fields(31).Value)
            .Sobota = IIf(IsDBNull(RS.Fields(30).Value), True, RS.Fields(32).Value)
            .Nedela = IIf(IsDBNull(RS.Fields(30).Value), True, RS.Fields(33).Value)
        End With
        frmperson.obmedzenie = IIf(IsDBNull(RS.Fields(30).Value), 0, RS.Fields(30).Value)
        Dim RSo As DAO.Recordset
        ' Field 12 holds the group index; its name from Oddelenia is what the dialog shows as the
        ' current group.
        RSo = datadb.OpenRecordset("SELECT Name, OIndex FROM Oddelenia WHERE OIndex = " & RS.Fields(12).Value, 4)
        frmperson.Groupset = RSo.Fields(0).Value
        RSo.Close()
        frmperson.ShowDialog()
        ' On cancel nothing is written, but the grid is still reloaded below.
        If frmperson.Cancel Then
            RS.Close()

        Else
            sf1 = frmperson.PName
            ik1 = frmperson.PCode
            df1 = frmperson.Pbirth
            sf4 = frmperson.pNastup
            val = frmperson.Groupget
            fdec = frmperson.Dovolenka
            ' Fix truncates toward zero to one decimal: 12.37 becomes 123.7, then 123, then 12.3;
            ' -1.25 becomes -12.5, then -12, then -1.2.
            fdec = Fix(fdec * 10) / 10
            kolonky(1) = frmperson.Kolonka1
            kolonky(2) = frmperson.Kolonka2
            kolonky(3) = frmperson.Kolonka3
            kolonky(4) = frmperson.Kolonka4
            kolonky(5) = frmperson.Kolonka5
            ik2 = frmperson.kodj
            With frmperson
                nl(0) = .Rok
                nl(1) = .nlpvDni
                nl(2) = .nlpvHodin
                nl(3) = .RPpvDni
                nl(4) = .RPpvHodin
                nl(5) = .ZPDpvDni
                nl(6) = .ZPDpvHodin

                lgr = .odtl1
                kolpouz1 = .pouz1
                vrstva = .popis1

                sf3 = .odtl2
                kolpouz2 = .pouz2
                sf2 = .popis2
                nedela = .Nedela
                sobota = .Sobota
                pracden = .pracden
                uloh = .obmedzenie
            End With
            frmperson.Close()
            RS.Edit()
            ' Text values are cut to each column's defined Size so the update does not exceed the
            ' field length.
            RS.Fields(0).Value = Mid(sf1, 1, RS.Fields(0).Size)
            RS.Fields(1).Value = ik1
            RS.Fields(2).Value = df1
            RS.Fields(3).Value = sf4
            RS.Fields(5).Value = Mid(kolonky(1), 1, RS.Fields(5).Size)
            RS.Fields(6).Value = Mid(kolonky(2), 1, RS.Fields(6).Size)
            RS.Fields(7).Value = Mid(kolonky(3), 1, RS.Fields(7).Size)
            RS.Fields(13).Value = Mid(kolonky(4), 1, RS.Fields(13).Size)
            RS.Fields(14).Value = Mid(kolonky(5), 1, RS.Fields(14).Size)
            RS.Fields(11).Value = fdec
            RS.Fields(12).Value = val
            RS.Fields(15).Value = ik2
            ' Field 16 is derived from the stored name through convert1 and cut to its own field
            ' size; it must be set after field 0.
            RS.Fields(16).Value = Strings.Left(convert1(RS.Fields(0).Value), RS.Fields(16).Size)
            RS.Fields(17).Value = nl(0)
            RS.Fields(18).Value = nl(1)
            RS.Fields(19).Value = nl(2)
            RS.Fields(20).Value = nl(3)
            RS.Fields(21).Value = nl(4)
            RS.Fields(22).Value = nl(5)
            RS.Fields(23).Value = nl(6)
            RS.Fields(24).Value = lgr
            RS.Fields(25).Value = kolpouz1
            RS.Fields(26).Value = vrstva
            RS.Fields(27).Value = sf3
            RS.Fields(28).Value = kolpouz2
            RS.Fields(29).Value = sf2
            RS.Fields(30).Value = uloh
            RS.Fields(31).Value = pracden
            RS.Fields(32).Value = sobota
            RS.Fields(33).Value = nedela

            ' After the record is saved, posledna_zmena runs and FileDirty marks the data as
            ' changed.
            RS.Update(1, False)
            posledna_zmena()
            RS.Close()
            FileDirty = True

        End If
        ' Refreshes the grid from the same query so the edits show; it is skipped only when the
        ' reopened recordset was empty.
        loadtable(poslloadtable)

    End Sub

    Private Sub dbgOsobne_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgOsobne.DblClick

    End Sub
    Private Sub InitTable()
        Dim i As Short
        Dim cc(5) As String

        ' A property value of a single space falls back to the default "Stĺpec n" label.
        cc(1) = IIf(datadb.Properties("CellName1").Value = " ", "Stĺpec 1", datadb.Properties("CellName1").Value)
        cc(2) = IIf(datadb.Properties("CellName2").Value = " ", "Stĺpec 2", datadb.Properties("CellName2").Value)
        cc(3) = IIf(datadb.Properties("CellName3").Value = " ", "Stĺpec 3", datadb.Properties("CellName3").Value)
        cc(4) = IIf(datadb.Properties("CellName4").Value = " ", "Stĺpec 4", datadb.Properties("CellName4").Value)
        cc(5) = IIf(datadb.Properties("CellName5").Value = " ", "Stĺpec 5", datadb.Properties("CellName5").Value)
        ' The custom column headers finally come from frmperson_lblKolonka, replacing the values
        ' just read.
        cc(1) = frmperson_lblKolonka(1)
        cc(2) = frmperson_lblKolonka(2)
        cc(3) = frmperson_lblKolonka(3)
        cc(4) = frmperson_lblKolonka(4)
        cc(5) = frmperson_lblKolonka(5)
        With dbgOsobne
            .Redraw = False
            For i = 0 To 8
                .set_ColAlignment(i, 1)
            Next
            .set_ColWidth(0, 1600)
            .set_ColWidth(1, 1000)
            .set_ColWidth(2, 1400)
            .set_ColWidth(3, 1700)
            .set_ColWidth(4, 1400)
            .set_ColWidth(5, 1400)
            .set_ColWidth(6, 1400)
            .set_ColWidth(7, 1400)
            .set_ColWidth(8, 1400)
            .set_ColWidth(9, 1400)
            .Row = 0
            For i = 1 To 9
                ' Column 1 is skipped in this loop (i = 1 goes to column 0), so Choose maps i =
                ' 2..4 to columns 2..4 and cc(1..5) to columns 5..9; column 1 gets its own header
                ' below.
                If i = 1 Then .Col = i - 1 Else .Col = i
                .CellAlignment = 4
                .Text = Choose(i, novyzamlab(0), novyzamnastup, novyzamukonc, novyzamlab(2), cc(1), cc(2), cc(3), cc(4), cc(5))
            Next
            .Col = 1
            .CellAlignment = 4
            .Text = "Osobné číslo"
            .Redraw = True
        End With
        cmdOk.Text = novyzamok
        Command1.Text = novyzamzrus
        cmdHelp.Text = novyzamhelp
        Me.Text = novyzamcapt
        Me.Label1.Text = novyzamlab2

    End Sub
    Private Sub loadtable(ByRef sql As String)
        Dim i As Short
        Dim RS As DAO.Recordset
        poslloadtable = sql
        ' Opened with type 4 (a snapshot) for reading only.
        RS = datadb.OpenRecordset(sql, 4)
        If RS.EOF Then
            ' With no records only the header row is kept.
            dbgOsobne.Rows = 1
            RS.Close()
            Exit Sub
        End If
        With dbgOsobne
            .Redraw = False
            ' MoveLast makes RecordCount the full count; one extra row is added for the header.
            RS.MoveLast()
            .Rows = RS.RecordCount + 1
            RS.MoveFirst()
            i = 1
            Do While Not RS.EOF
                ' TextArray indexes are row * 10 + column, so row 2, column 3 is index 23; this
                ' assumes exactly 10 grid columns.
                .set_TextArray(i * 10 + 0, RS.Fields(0).Value)
                .set_TextArray(i * 10 + 1, IIf(IsDBNull(RS.Fields(15).Value), "", RS.Fields(15).Value))
                ' Dates equal to "0:00:00" (no date) are shown blank; others are formatted as
                ' dd.mm.yyyy. Grid columns 2, 3 and 4 show fields 3, 4 and 2.
                .set_TextArray(i * 10 + 2, IIf(RS.Fields(3).Value = "0:00:00", "", VB6.Format(RS.Fields(3).Value, "dd.mm.yyyy")))
                .set_TextArray(i * 10 + 3, IIf(RS.Fields(4).Value = "0:00:00", "", VB6.Format(RS.Fields(4).Value, "dd.mm.yyyy")))
                .set_TextArray(i * 10 + 4, IIf(RS.Fields(2).Value = "0:00:00", "", VB6.Format(RS.Fields(2).Value, "dd.mm.yyyy")))
                .set_TextArray(i * 10 + 5, IIf(IsDBNull(RS.Fields(5).Value), "", RS.Fields(5).Value))
                .set_TextArray(i * 10 + 6, IIf(IsDBNull(RS.Fields(6).Value), "", RS.Fields(6).Value))
                .set_TextArray(i * 10 + 7, IIf(IsDBNull(RS.Fields(7).Value), "", RS.Fields(7).Value))
                .set_TextArray(i * 10 + 8, IIf(IsDBNull(RS.Fields(13).Value), "", RS.Fields(13).Value))
                .set_TextArray(i * 10 + 9, IIf(IsDBNull(RS.Fields(14).Value), "", RS.Fields(14).Value))

                i = i + 1
                RS.MoveNext()
            Loop
            .Redraw = True
            .Col = 1
            .ColSel = .Cols - 1
        End With
        RS.Close()
    End Sub


    Private Sub frmOsobne2_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' ScrollBoxX2 takes the form height minus 1000 twips, and the width left after ScrollBoxX1
        ' and a 320-twip margin.
        ScrollBoxX2.Height = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Me.Height) - 1000))
        ScrollBoxX2.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 320 - VB6.PixelsToTwipsX(ScrollBoxX1.Width))
        TreeView1.Top = 0
        ' The three buttons sit 70 twips below the bottom of ScrollBoxX2.
        Command1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX2.Top) + VB6.PixelsToTwipsY(ScrollBoxX2.Height) + 70)
        cmdOk.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX2.Top) + VB6.PixelsToTwipsY(ScrollBoxX2.Height) + 70)
        cmdHelp.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX2.Top) + VB6.PixelsToTwipsY(ScrollBoxX2.Height) + 70)
        ' ScrollBoxX1 is stretched so its bottom lines up with the bottom of ScrollBoxX2.
        ScrollBoxX1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX2.Height) + VB6.PixelsToTwipsY(ScrollBoxX2.Top) - VB6.PixelsToTwipsY(ScrollBoxX1.Top))
        TreeView1.Height = ScrollBoxX2.Height

        ' The grid fills ScrollBoxX2 from its top-left corner.
        dbgOsobne.Top = 0
        dbgOsobne.Left = 0
        dbgOsobne.Width = ScrollBoxX2.Width
        dbgOsobne.Height = ScrollBoxX2.Height

    End Sub

    Private Sub ScrollBoxX1_onmousewheelEvent(ByVal eventSender As System.Object, _
               ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX1.onmousewheel
        ' A negative wheel delta scrolls the grid down one row, stopping at the last row; a
        ' positive delta scrolls up, never past the fixed header rows.
        If eventArgs.wheeldelta < 0 Then
            If dbgOsobne.TopRow < dbgOsobne.Rows - 1 Then
                dbgOsobne.TopRow = dbgOsobne.TopRow + 1
            End If
        Else
            If dbgOsobne.TopRow > dbgOsobne.FixedRows Then
                dbgOsobne.TopRow = dbgOsobne.TopRow - 1
            End If
        End If
    End Sub
End Class
