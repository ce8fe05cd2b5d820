' Shows the Oddelenia records with OIndex below 500 in a two-column grid and lets the user add,
' edit, move and delete them. Row order comes from the tree that frmMain.ShowGroups builds in
' TreeView1, and iOdds maps each grid row back to its OIndex. The recordset rs is opened on Load
' and shared by every handler. Handlers that change a record close and reopen rs around their work
' and then call LoadGroups, which rebuilds both the grid and iOdds.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmGroup
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Grid row to OIndex map. It starts with 101 slots and grows by 100 whenever a fill reaches a
    ''' multiple of 100.
    ''' </summary>
    Public iOdds(100) As Short
    ''' <summary>
    ''' Count of grid rows filled from the tree walk. Records found in the tree are matched only
    ''' against rows below this count.
    ''' </summary>
    Public posledny_z_treeview1 As Short
    Dim rs As DAO.Recordset
    ''' <summary>
    ''' Next grid row to fill, shared by LoadGroups and the recursive prejdi_treeview.
    ''' </summary>
    Dim poradie As Short


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        rs.Close()
        rs = Nothing
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim xxc As Boolean
        Dim uu, xx As Object
        If MSFlexGrid1.Rows = 0 Then Exit Sub
        ' When frmPresuny_Load(False) returns True, the user must accept the warning and pass
        ' through frmPresuny. If it still returns True afterwards, the delete is abandoned.
        xxc = frmPresuny.frmPresuny_Load(False)
        If xxc Then
            If msgbox1(moddennypraccas.frmgroup_1, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, moddennypraccas.frmgroup_2, uu, xx) = MsgBoxResult.Cancel Then
                frmPresuny.Close()
                Exit Sub
            End If
            frmPresuny.ShowDialog()
            xxc = frmPresuny.frmPresuny_Load(False)
            If xxc Then
                frmPresuny.Close()
                Exit Sub
            End If
        End If
        frmPresuny.Close()
        ' The selected grid row is turned into a key through iOdds, so the grid order need not
        ' match the recordset order.
        rs.FindFirst("oindex=" & iOdds(MSFlexGrid1.Row))
        If rs.NoMatch = True Then Exit Sub
        If msgbox1(TEXT38, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, TEXT39, xx, uu) = MsgBoxResult.No Then Exit Sub
        rs.Delete()
        FileDirty = True
        LoadGroups()

    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        ' Any failure while preparing or showing help ends in the text69 message instead of an
        ' unhandled error.
        On Error GoTo Chyba
        WebString = "\Help\Okna\Oddelenia.htm"
        frmHelp.zobraz_help()
        frmHelp.Width = VB6.TwipsToPixelsX(5500)
        frmHelp.Height = VB6.TwipsToPixelsY(3500)
        frmHelp.ShowDialog()
        Exit Sub

Chyba:
        Dim xx As Object
        msgbox1(text69, MsgBoxStyle.OkOnly, "", xx, xx)
    End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
        Dim f As Frmoddelenie
        Dim c1 As String
        Dim c2 As Object
        Dim rod1 As Short
        Dim k As Object
        rs.Close()
        ' This reopens rs ordered by OIndex so that MoveLast lands on the highest key. A last
        ' OIndex of 37 gives a new key of 38, and an empty result gives 1.
        rs = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY OIndex", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rs.BOF Then
            k = 1
        Else
            rs.MoveLast(0)
            k = rs.Fields(0).Value + 1
        End If
        f = New Frmoddelenie
        f.lbl1caption = TEXT51
        f.lbl2caption = moddennypraccas.frmgroup_5
        f.Text = TEXT52
        f.Txt1 = ""
        f.Txt2 = ""
        f.ShowDialog()
        c1 = f.Txt1
        c2 = f.Txt2
        rod1 = f.rodic
        f.Close()
        f = Nothing
        ' An empty name from the dialog adds nothing.
        If c1 <> "" Then
            rs.AddNew()
            rs.Fields(0).Value = k
            rs.Fields(1).Value = c1
            ' An empty second field is stored as -143, which the grid and the edit dialog both
            ' show as blank.
            rs.Fields(2).Value = IIf(c2 = "", -143, c2)
            rs.Fields(3).Value = convert1(c1)
            rs.Fields(4).Value = rod1
            rs.Update(1)
            posledna_zmena()
            FileDirty = True
            LoadGroups()
        End If
        rs.Close()
        ' This restores the Name1 ordering that the other handlers open rs with.
        rs = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        rs.Close()
        rs = Nothing
        Me.Close()
    End Sub

    Private Sub cmdPresun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPresun.Click
        If MSFlexGrid1.Rows = 0 Then Exit Sub
        ' rs stays closed while frmPresuny is shown and is opened afresh afterwards.
        rs.Close()
        frmPresuny.ShowDialog()
        rs = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim f As Frmoddelenie
        Dim c1 As String
        Dim c2 As Object
        Dim rod1 As Short
        Dim idxx As Object
        Dim bolcmdok As Boolean
        If MSFlexGrid1.Rows = 0 Then Exit Sub
        rs.Close()
        rs = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.FindFirst("oindex=" & iOdds(MSFlexGrid1.Row))
        If rs.NoMatch = True Then Exit Sub
        idxx = rs.Fields(0).Value
        c1 = rs.Fields(1).Value
        c2 = rs.Fields(2).Value
        f = New Frmoddelenie
        f.lbl1caption = TEXT51
        f.lbl2caption = moddennypraccas.frmgroup_3
        f.Text = moddennypraccas.frmgroup_4
        f.Txt1 = rs.Fields(1).Value
        ' A null value or the -143 marker appears as an empty box in the dialog.
        f.Txt2 = IIf(IIf(IsDBNull(rs.Fields(2).Value), "", rs.Fields(2).Value) = "-143", "", IIf(IsDBNull(rs.Fields(2).Value), "", rs.Fields(2).Value))
        f.rodic2 = rs.Fields(4).Value
        f.ShowDialog()
        c1 = f.txt1
        c2 = f.txt2
        rod1 = f.rodic
        bolcmdok = f.bolcmdok
        f.Close()
        f = Nothing
        ' The record is written only if the dialog reports bolcmdok and the name is not empty.
        If bolcmdok And c1 <> "" Then
            rs.Edit()
            rs.Fields(0).Value = idxx
            rs.Fields(1).Value = c1
            ' Here an empty second field becomes a single space. LoadGroups trims it, so it also
            ' displays as blank.
            rs.Fields(2).Value = IIf(c2 = "", " ", c2)
            rs.Fields(3).Value = convert1(c1)
            rs.Fields(4).Value = rod1
            rs.Update(1)
            posledna_zmena()
            FileDirty = True
            LoadGroups()
        End If
        rs.Close()
        rs = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
    End Sub

    Private Sub frmGroup_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' cmdOK and cmdCancel have already closed rs and set it to Nothing, so this check prevents
        ' a second Close.
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
    End Sub

    Private Sub frmGroup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        rs = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
        LoadGroups()
        cmdNew.Text = moddennypraccas.OddelenieNove
        cmdDelete.Text = moddennypraccas.Oddeleniezmazat
        cmdPresun.Text = moddennypraccas.oddeleniepresun
        cmdOK.Text = moddennypraccas.novyzamok
        cmdCancel.Text = moddennypraccas.novyzamzrus
        cmdHelp.Text = moddennypraccas.novyzamhelp
        Me.Text = moddennypraccas.novyzamlab2
        Me.Label1.Text = moddennypraccas.frmgrouplabel1
        Me.Label2.Text = moddennypraccas.frmgrouplabel2
        Me.Command1.Text = moddennypraccas.frmgroupoprav
    End Sub

    ''' <summary>
    ''' Depth-first walk of a tree node. It writes the node text, indented by four spaces per level,
    ''' into column 0 of row poradie. It then stores the node's OIndex at iOdds(cislo) and recurses
    ''' into the child nodes. Because cislo is ByRef, numbering continues across siblings and
    ''' nesting levels.
    ''' </summary>
    Private Sub prejdi_treeview(ByRef cislo As Short, ByVal x1 As TreeNode, ByVal posun As String)
        Dim i As Integer
        Dim x3 As String
        MSFlexGrid1.set_TextArray(poradie * 2, posun & x1.Text)
        poradie = poradie + 1
        ' When cislo reaches 100, the array is resized to 0..200 before index 100 is written.
        If cislo Mod 100 = 0 And cislo > 0 Then
            ReDim Preserve iOdds(cislo + 100)
        End If
        ' The key is the first seven characters of Tag with any leading underscores removed, so
        ' "__12" becomes "12".
        x3 = Mid(x1.Tag, 1, 7)
        Do While Mid(x3, 1, 1) = "_"
            x3 = Mid(x3, 2, 255)
        Loop
        iOdds(cislo) = x3
        cislo = cislo + 1

        For i = 0 To x1.Nodes.Count - 1
            prejdi_treeview(cislo, x1.Nodes(i), posun & "    ")
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the grid in two passes. The first pass writes the tree rows and their keys into
    ''' iOdds. The second pass goes through the records, puts field 2 into column 1 of the matching
    ''' tree row, and appends a row for any record whose OIndex is not in the tree.
    ''' </summary>
    Private Sub LoadGroups()
        Dim i As Short
        Dim j As Short
        Dim k As Short
        frmMain.ShowGroups(TreeView1, 0, 0, 0)
        poradie = 0
        i = 0
        'Size the columns.
        MSFlexGrid1.Clear()
        MSFlexGrid1.set_ColWidth(0, VB6.PixelsToTwipsX(MSFlexGrid1.Width) / 2 + 350)
        MSFlexGrid1.set_ColWidth(1, VB6.PixelsToTwipsX(MSFlexGrid1.Width) / 2 - 850)
        If rs.BOF Then
            MSFlexGrid1.Rows = 0
            Exit Sub
        End If
        rs.MoveFirst()
        ' The grid is sized with spare rows. Rows left unused are trimmed by the loop at the end.
        MSFlexGrid1.Rows = rs.RecordCount + 2
        j = 0
        For k = 0 To TreeView1.Nodes(0).Nodes.Count - 1
            prejdi_treeview(j, TreeView1.Nodes(0).Nodes.Item(k), "")
        Next
        i = 0
        posledny_z_treeview1 = poradie
        Do While Not rs.EOF
            MSFlexGrid1.set_ColAlignment(1, 2)
            MSFlexGrid1.set_ColAlignment(0, 2)
            ' Linear search, so the cost is the number of tree rows times the number of records.
            For j = 0 To posledny_z_treeview1 - 1
                If rs.Fields("oindex").Value = iOdds(j) Then
                    MSFlexGrid1.set_TextArray(j * 2 + 1, IIf(IIf(IsDBNull(rs.Fields(2).Value), "", rs.Fields(2).Value) = "-143", "", IIf(IsDBNull(rs.Fields(2).Value), "", Trim(rs.Fields(2).Value))))
                    GoTo nasiel1
                End If
            Next
            ' Appended rows continue from poradie, directly after the tree rows, and their keys go
            ' into iOdds at the same index.
            MSFlexGrid1.set_TextArray(poradie * 2, rs.Fields(1).Value)
            MSFlexGrid1.set_TextArray(poradie * 2 + 1, IIf(IIf(IsDBNull(rs.Fields(2).Value), "", rs.Fields(2).Value) = "-143", "", IIf(IsDBNull(rs.Fields(2).Value), "", Trim(rs.Fields(2).Value))))
            If poradie Mod 100 = 0 And poradie > 0 Then
                ReDim Preserve iOdds(poradie + 100)
            End If
            iOdds(poradie) = rs.Fields("oindex").Value
            poradie = poradie + 1

nasiel1:
            i = i + 1
            rs.MoveNext()
        Loop

        If MSFlexGrid1.Rows = 0 Then Exit Sub
Uprav:
        ' Drops rows from the bottom while their column 0 is empty. This leaves the last named row
        ' at the end.
        MSFlexGrid1.Rows = MSFlexGrid1.Rows - 1
        If MSFlexGrid1.Rows = 0 Then Exit Sub
        If MSFlexGrid1.get_TextArray((MSFlexGrid1.Rows - 1) * 2) = "" Then GoTo Uprav
    End Sub

    ''' <summary>
    ''' Fills the grid in the recordset's Name1 order with one row per record and no tree. It does
    ''' not touch iOdds.
    ''' </summary>
    Private Sub LoadGroups_old()
        Dim i As Short
        i = 0
        'Size the columns.
        MSFlexGrid1.Clear()
        MSFlexGrid1.set_ColWidth(0, VB6.PixelsToTwipsX(MSFlexGrid1.Width) / 2 + 350)
        MSFlexGrid1.set_ColWidth(1, VB6.PixelsToTwipsX(MSFlexGrid1.Width) / 2 - 850)

        If rs.BOF Then
            MSFlexGrid1.Rows = 0
            Exit Sub
        End If
        rs.MoveFirst()
        MSFlexGrid1.Rows = rs.RecordCount + 2

        Do While Not rs.EOF
            MSFlexGrid1.set_ColAlignment(1, 2)
            MSFlexGrid1.set_ColAlignment(0, 2)
            MSFlexGrid1.set_TextArray(i * 2, rs.Fields(1).Value)
            MSFlexGrid1.set_TextArray(i * 2 + 1, IIf(IIf(IsDBNull(rs.Fields(2).Value), "", rs.Fields(2).Value) = "-143", "", IIf(IsDBNull(rs.Fields(2).Value), "", Trim(rs.Fields(2).Value))))
            i = i + 1
            rs.MoveNext()
        Loop

        If MSFlexGrid1.Rows = 0 Then Exit Sub
Uprav:
        MSFlexGrid1.Rows = MSFlexGrid1.Rows - 1
        If MSFlexGrid1.Rows = 0 Then Exit Sub
        If MSFlexGrid1.get_TextArray((MSFlexGrid1.Rows - 1) * 2) = "" Then GoTo Uprav
    End Sub

    Private Sub MSFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSFlexGrid1.DblClick
        ' Double-clicking a row opens the same edit dialog as Command1.
        Command1_Click(Command1, New System.EventArgs())
    End Sub
End Class
