' Enables menus and toolbar items from a data flag and the current user's rights, and toggles the
' button and status bar areas. It reads the device clock over the serial port and builds a group
' tree from the Oddelenia table whose node tags carry filter clauses. ShowGroups loads and nests
' the groups, then calls prepis_tagy so that every node's tag holds the clauses of its whole
' subtree. Selecting a node applies that tag as a filter on PersonsRS and snapshots the result
' into SelPersRS, which ShowPersons writes into dbgPersons. ChangePecType edits the record behind
' the selected dbgDoch row and refreshes the views.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property mnudata_() As Boolean
        Set(ByVal Value As Boolean)
            ' The rights lookup runs only for a positive frmhesloktory. With zero or below,
            ' toolbar item 8, mnuDataAdd1, mnunacitatdoyalohy and mnuaktcas keep whatever state
            ' they already had.
            If frmhesloktory > 0 Then
                Dim locPovolitDoch As Boolean
                locPovolitDoch = (frmhesloktory = 0) OrElse frmheslodopln(frmhesloktory)
                tbToolbar.Items.Item(8).Enabled = locPovolitDoch
                mnuDataAdd1.Enabled = locPovolitDoch
                ' Besides the right from frmheslodopln, this item is also disabled while lentouch
                ' is set.
                mnunacitatdoyalohy.Enabled = locPovolitDoch And Not lentouch
                locPovolitDoch = (frmhesloktory = 0) OrElse frmhesloakt(frmhesloktory)
                mnuaktcas.Enabled = locPovolitDoch And Not lentouch
            End If
            mnuPritomny1.Enabled = Value
            mnunepritomnz.Enabled = Value
            mnuDataNow.Enabled = Value
            mnuDataLast.Enabled = Value
            mnuDataDay.Enabled = Value
            mnuDataDoch.Enabled = Value
            mnustat.Enabled = Value
            mnuspolsumar.Enabled = Value
            mnuDataUp.Enabled = Value
            mnuDataHist.Enabled = Value
            mnustatistika.Enabled = Value
            mnuOneskPrichod.Enabled = Value
            mnuSkorydchodPrest.Enabled = Value
            mnuOneskPrichodPrest.Enabled = Value
            mnuzmeny.Enabled = Value
            Dim i As Short
            ' Indices 4, 6 and 10 of mnudatashow are never changed by this property.
            For i = 0 To 11
                If i = 4 Or i = 10 Or i = 6 Then
                Else
                    mnudatashow(i).Enabled = Value
                End If
            Next
            ' In the 29 to 33 range only index 31 is skipped, and indices 12 to 28 are not touched
            ' at all.
            For i = 29 To 33 'nepridané Zmazané
                If i = 31 Then
                    'neposiela sme nič
                Else
                    mnudatashow(i).Enabled = Value
                End If
            Next
        End Set
    End Property
    Public WriteOnly Property ButtonsVisible() As Boolean
        Set(ByVal Value As Boolean)
            mnuViewCon.Item(1).Checked = Value
            Dim i As Short
            ' The upper bound is 3, or 5 when mnuDBase(3) is checked. Index 4 is skipped, so the
            ' buttons affected are either 0 to 3 or 0 to 3 plus 5.
            For i = 0 To 3 + IIf(mnuDBase.Item(3).Checked, 2, 0)
                If i = 4 Then
                Else
                    cmdControl.Item(i).Visible = Value
                End If
            Next
            ' Calls the resize handler so the layout is recomputed for the changed visible area.
            frmMain_Resize(Me, New System.EventArgs())
        End Set
    End Property
    Public WriteOnly Property StatusVisible() As Boolean
        Set(ByVal Value As Boolean)
            mnuViewCon.Item(2).Checked = Value
            stbStatus.Visible = Value
            frmMain_Resize(Me, New System.EventArgs())
        End Set
    End Property
    ''' <summary>
    ''' Sends the PC's current time to the device, then reads the device clock back and shows it in
    ''' lblTime. It does nothing while otvorene is set.
    ''' </summary>
    Private Sub Aktualizuj(Optional ByRef kontrola As Object = Nothing)
        Dim locall As Object
        Dim tcas As String
        Dim priety As DAO.Recordset
        Dim ln As Object
        Dim strHelpFile As Object
        If otvorene Then
            msgbox1("Nemožete natiahnúť", MsgBoxStyle.OkOnly, "", ln, strHelpFile)
            Exit Sub
        End If
        ' If the plausibility check below raises an error, for example MoveLast on an empty
        ' recordset, control jumps to L0 and the sync still goes ahead.
        On Error GoTo L0
        ' When kontrola is passed, the check against the last Peciatky record is skipped and any
        ' error goes straight to L1.
        If IsNothing(kontrola) = False Then
            On Error GoTo L1
        Else
            priety = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE Type < 3 ORDER BY Time2", DAO.RecordsetTypeEnum.dbOpenDynaset)
            priety.MoveLast(Nothing)
            ' The newest record with Type < 3, ordered by Time2, is compared with Now. A later
            ' stored time cancels the sync.
            If priety.Fields.Item(2).Value > VB.Now Then
                msgbox1("Čas sa nedá nastaviť!" & Chr(13) & "(Je menší, ako posledný záznam)", MsgBoxStyle.Critical,
                        Text1, strHelpFile, ln)
                Exit Sub
            End If
        End If
L0:
        On Error GoTo L1
        mscserial.portopen = True
        If VerifyOnLine() Then Exit Sub
        ' Command &H9 carries a tab and GetActualTime to set the clock. The next call reads the
        ' clock with &H9 when obmedznia is set, or with &H2 otherwise.
        locall = ComReceiv(CShort("&H9"), vbTab & GetActualTime)
        locall = ComReceiv(IIf(obmedznia, CShort("&H9"), CShort("&H2")), Chr(13))
        tcas = ""
        ' Element 7 of the reply is mapped from 0 to 6 onto the day abbreviations. Any other value
        ' leaves tcas empty.
        If obmedznia Then
            If locall(7) = 0 Then tcas = "Po"
            If locall(7) = 1 Then tcas = "Ut"
            If locall(7) = 2 Then tcas = "St"
            If locall(7) = 3 Then tcas = "Št"
            If locall(7) = 4 Then tcas = "Pi"
            If locall(7) = 5 Then tcas = "So"
            If locall(7) = 6 Then tcas = "Ne"
        End If
        ' DochTime is parsed from the same reply and shown as hours:minutes followed by
        ' day.month.year.
        DochTime = GetDateTime(locall)
        lblTime.Text = VB6.Format(DochTime, "h:nn dd.mm.yyyy") & "  " & tcas
        mscserial.portopen = False
        Exit Sub
L1:
        ' Closes the port if the error came after it was opened. Port 100 is reported as
        ' " ServerCommport " instead of a number.
        If mscserial.portopen Then mscserial.portopen = False
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, _
                MsgBoxStyle.Critical, Text1, strHelpFile, ln)
    End Sub
    ''' <summary>
    ''' Takes the node's numeric index from its tag and builds one clause. It appends that clause to
    ''' the node and to every ancestor up to the root, then recurses into the children.
    ''' </summary>
    Private Sub prepis_tagy(ByRef TreeView1 As System.Windows.Forms.TreeView, ByVal node As System.Windows.Forms.TreeNode)
        Dim i As Integer
        Dim pom As Integer
        Dim uzol As System.Windows.Forms.TreeNode
        Dim tag2 As String = ""
        uzol = node
        tag2 = uzol.Tag
        ' Leading underscores are stripped, so "_____12" gives pom = 12.
        While Mid(tag2, 1, 1) = "_"
            tag2 = Mid(tag2, 2)
        End While
        pom = Val(tag2)
        ' Under user rights, character pom+1 of frmhesloodd(frmhesloktory) decides the clause. "1"
        ' gives an OINDEX test, "0" gives "(false)" and "B" gives the user's own PINDEX. Any other
        ' character leaves the bare number as the clause.
        If mnuDBase.Item(3).Checked = False And frmhesloktory > -1 Then
            If Mid(frmhesloodd(frmhesloktory), (pom + 1), 1) = "1" Then
                tag2 = "(PERSONS.OINDEX = " & tag2 & ")"
            End If
            If Mid(frmhesloodd(frmhesloktory), (pom + 1), 1) = "0" Then
                tag2 = "(false)"
            End If
            If Mid(frmhesloodd(frmhesloktory), (pom + 1), 1) = "B" Then
                tag2 = "(PERSONS.PINDEX = " & frmhesloPindex & ")"
            End If
        Else
            tag2 = "(PERSONS.OINDEX = " & tag2 & ")"
        End If
        ' A tag whose length is still 7 is only its key, so the clause is appended without " Or ".
        ' For example, "_____12" becomes "_____12(PERSONS.OINDEX = 12)", and later clauses are
        ' joined with " Or ".
        Do While Not (uzol.Equals(TreeView1.Nodes.Item(0)))
            uzol.Tag = uzol.Tag & IIf(Len(uzol.Tag) = 7, "", " Or ") & tag2
            uzol = uzol.Parent
        Loop
        ' After the loop uzol is always the root, whose key "______r" is also 7 characters, so the
        ' root collects every clause.
        If uzol.Equals(TreeView1.Nodes.Item(0)) Then
            uzol.Tag = uzol.Tag & IIf(Len(uzol.Tag) = 7, "", " Or ") & tag2
        End If
        ' Children are processed after their parent, so their clauses follow the parent's in each
        ' ancestor's tag.
        For i = 0 To node.Nodes.Count - 1
            prepis_tagy(TreeView1, node.Nodes.Item(i))
        Next
    End Sub

    Sub ShowGroups(Optional ByRef TreeView2 As System.Windows.Forms.TreeView = Nothing, Optional ByRef typ As Object = Nothing, Optional ByRef specialne As Object = Nothing, Optional ByRef iba As Object = Nothing)
        ' TreeView2 defaults to TreeView1. SelPersRS is cleared only when TreeView1 is passed
        ' explicitly.
        If IsNothing(specialne) Then specialne = False
        If IsNothing(iba) Then iba = False
        If IsNothing(TreeView2) Then
            TreeView2 = TreeView1
        Else
            If TreeView1.Equals(TreeView2) = True Then SelPersRS = Nothing
        End If
        TreeView2.Nodes.Clear()
        Dim stlpec As String = ""
        Dim i As Short
        Dim uzol As System.Windows.Forms.TreeNode
        Dim mindeX As Short
        Dim nodes() As Short
        Dim ptag() As String
        Dim parents() As Short
        Dim bookmark() As Boolean
        Dim s1 As String
        Dim maxOindex As Short

        Dim USBcmp1 As String

        Dim palciamapopRS As String

        maxOindex = 0
        ' Either typ = 3 or a checked mnuDBase(3) selects OIndex > 499 with offset 500. Otherwise
        ' OIndex < 500 with offset 0 is used.
        If IsNothing(typ) Then
            If mnuDBase.Item(3).Checked Then
                palciamapopRS = "> 499"
                maxOindex = 500
            Else
                palciamapopRS = "< 500"
            End If
        Else
            If typ = 3 Then
                palciamapopRS = "> 499"
                maxOindex = 500
            Else
                palciamapopRS = "< 500"
            End If
        End If
        GroupsRS = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex " & palciamapopRS & " ORDER BY Name")
        uzol = TreeView2.Nodes.Add("______r", textvsetky)
        uzol.Tag = "______r"
        PersonsRS = datadb.OpenRecordset("SELECT * FROM Persons ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
        txtSearch.Enabled = Not GroupsRS.EOF
        ' bookmark marks which OIndex values, minus the offset, already have a node. It has 256
        ' slots.
        ReDim bookmark(255)
        For i = 0 To 255
            bookmark(i) = False
        Next
        ' DAO counts only the rows visited so far, so MoveLast makes RecordCount the full count.
        If Not GroupsRS.EOF Then GroupsRS.MoveLast() : GroupsRS.MoveFirst()
        ' With no groups, only the root node remains and txtSearch has already been disabled.
        If GroupsRS.RecordCount = 0 Then Exit Sub
        mindeX = GroupsRS.RecordCount - 1
        ReDim nodes(GroupsRS.RecordCount - 1)
        ReDim ptag(GroupsRS.RecordCount - 1)
        ReDim parents(GroupsRS.RecordCount - 1)
        i = 0
        Do While Not GroupsRS.EOF
            nodes(i) = CShort(GroupsRS.Fields.Item(0).Value)
            ptag(i) = CStr(GroupsRS.Fields.Item(1).Value)
            ' A Null parent in field 4 becomes -1, which marks a top-level group.
            parents(i) = CShort(IIf(IsDBNull(GroupsRS.Fields.Item(4).Value), -1, GroupsRS.Fields.Item(4).Value))
            GroupsRS.MoveNext()
            i = i + 1
        Loop

        For i = 0 To mindeX
            If (parents(i) = -1) Then
                s1 = nodes(i)
                ' The key is the index left-padded with underscores to 7 characters, for example
                ' 12 becomes "_____12". prepis_tagy relies on that length and AfterSelect on
                ' Mid(...,8).
                s1 = stlpec & (New String("_", 7 - Len(s1))) & s1
                bookmark(nodes(i) - maxOindex) = True
                uzol = TreeView2.Nodes.Item(0).Nodes.Add(s1, ptag(i))
                uzol.Tag = s1
            End If
        Next
        ' Each pass attaches every unplaced group whose parent already has a node, and passes
        ' repeat until one adds nothing. Groups whose parent never appears, or whose parent offset
        ' falls outside 0 to 254, are never added.
        Dim opakuj2 As Boolean = True
        Do While opakuj2
            opakuj2 = False
            For i = 0 To mindeX
                If ((parents(i) - maxOindex >= 0) And (parents(i) - maxOindex < 255)) Then
                    If (bookmark(nodes(i) - maxOindex) = False) And bookmark(parents(i) - maxOindex) Then
                        opakuj2 = True
                        s1 = nodes(i)
                        s1 = stlpec & (New String("_", 7 - Len(s1))) & s1
                        USBcmp1 = parents(i)
                        USBcmp1 = stlpec & (New String("_", 7 - Len(USBcmp1))) & USBcmp1
                        bookmark(nodes(i) - maxOindex) = True
                        Dim abc() As System.Windows.Forms.TreeNode
                        ' Find searches keys in all levels, so a parent can sit at any depth.
                        abc = TreeView2.Nodes.Find(USBcmp1, True)
                        If abc.Length > 0 Then
                            uzol = abc(0).Nodes.Add(s1, ptag(i))
                            uzol.Tag = s1
                        End If
                    End If
                End If
            Next
        Loop
        ' uzol is the last node added, or the root if no groups were placed.
        uzol.EnsureVisible()

        ' Each top-level group is processed here, and prepis_tagy recurses through its subtree.
        For i = 0 To TreeView2.Nodes.Item(0).Nodes.Count - 1 'aby prvky root-u mali prednost
            prepis_tagy(TreeView2, TreeView2.Nodes.Item(0).Nodes.Item(i))
        Next

        TreeView2.SelectedNode = TreeView2.Nodes.Item(0)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim uzolik As System.Windows.Forms.TreeNode
        uzolik = sender.selectednode
        If uzolik Is Nothing Then TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
        If TreeView1.Nodes.Item(0).Nodes.Count > 0 Then
            ' Mid(Tag, 8) drops the 7-character key and keeps the appended clauses. A SelDatabase
            ' above 1 adds State = 3 - SelDatabase, so 2 gives State 1 and 3 gives State 0.
            PersonsRS.Filter = "(" & Mid(CStr(uzolik.Tag), 8) & ")" & IIf(SelDatabase > 1, " AND State = " & CStr(3 - SelDatabase), "")
            If Not IsNothing(SelPersRS) Then SelPersRS.Close()
            ' The snapshot takes the filter when it is opened. The filter is then reset so that
            ' PersonsRS itself stays unfiltered.
            SelPersRS = PersonsRS.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            PersonsRS.Filter = ""
            ShowPersons()
        Else
            ' When the root has no children, the person grid is emptied.
            dbgPersons.Rows = 0
        End If
    End Sub
    Sub ShowPersons()
        Dim locpers As AxMSFlexGridLib.AxMSFlexGrid
        Dim locall As Short
        Dim i As Short
        ' On a freshly opened recordset, BOF means there are no rows.
        If SelPersRS.BOF Then
            dbgPersons.Rows = 0
            PersControls = False

            Exit Sub
        End If

        ' Field 0 and field 15 are always shown, plus one column for each set ViewCell(1 to 7).
        ' With none set, Cols is 2.
        locall = 1
        For i = 1 To 7
            If ViewCell(i) Then locall = locall + 1
        Next
        locpers = dbgPersons
        locpers.Redraw = True
        locpers.Cols = locall + 1
        For i = 0 To locpers.Cols - 1
            ' Every column is given the grid's full width.
            locpers.set_ColWidth(i, VB6.PixelsToTwipsX(CDbl(locpers.Width)))
            locpers.set_ColAlignment(i, 1)
        Next

        ' MoveLast makes RecordCount the full count before the rows are sized.
        SelPersRS.MoveLast()
        locpers.Rows = SelPersRS.RecordCount
        SelPersRS.MoveFirst()
        i = 0
        Do While Not SelPersRS.EOF
            ' TextArray is addressed as row * Cols + column.
            If Not IsDBNull(SelPersRS.Fields.Item(0).Value) Then locpers.set_TextArray(i * locpers.Cols + 0, SelPersRS.Fields.Item(0).Value)
            If Not IsDBNull(SelPersRS.Fields.Item(15).Value) Then locpers.set_TextArray(i * locpers.Cols + 1, SelPersRS.Fields.Item(15).Value) Else locpers.set_TextArray(i * locpers.Cols + 1, " ")
            locall = 2
            ' Optional columns come in the order ViewCell 6, 7, 1, 2, 3, 4, 5, showing fields 2,
            ' 3, 5, 6, 7, 13, 14, and & "" turns Null into empty text. With only ViewCell(6) and
            ' ViewCell(3) set, Cols is 4: column 2 shows field 2 and column 3 shows field 7.
            If ViewCell(6) Then locpers.set_TextArray(i * locpers.Cols + locall, SelPersRS.Fields.Item(2).Value & "") : locall = locall + 1
            If ViewCell(7) Then locpers.set_TextArray(i * locpers.Cols + locall, SelPersRS.Fields.Item(3).Value & "") : locall = locall + 1
            If ViewCell(1) Then locpers.set_TextArray(i * locpers.Cols + locall, SelPersRS.Fields.Item(5).Value & "") : locall = locall + 1
            If ViewCell(2) Then locpers.set_TextArray(i * locpers.Cols + locall, SelPersRS.Fields.Item(6).Value & "") : locall = locall + 1
            If ViewCell(3) Then locpers.set_TextArray(i * locpers.Cols + locall, SelPersRS.Fields.Item(7).Value & "") : locall = locall + 1
            If ViewCell(4) Then locpers.set_TextArray(i * locpers.Cols + locall, SelPersRS.Fields.Item(13).Value & "") : locall = locall + 1
            If ViewCell(5) Then locpers.set_TextArray(i * locpers.Cols + locall, SelPersRS.Fields.Item(14).Value & "")
            SelPersRS.MoveNext()
            i = i + 1
        Loop

        locpers.Redraw = True
        locpers = Nothing
        PersControls = True
    End Sub
    Sub ChangePecType(ByRef pType As Short)
        ' Acts only on data rows, never on the SumRows summary rows at the bottom of dbgDoch.
        If Not (dochpecrs Is Nothing) And (dbgDoch.Row < dbgDoch.Rows - SumRows) Then
            ' This relies on dochpecrs rows matching the grid rows in order.
            dochpecrs.AbsolutePosition = dbgDoch.Row
            Dim newpecatka As DAO.Recordset
            newpecatka = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & CStr(SelectedIndex))
            ' The record is matched on both the date and the time of dochpecrs field 1, within the
            ' person SelectedIndex.
            newpecatka.FindFirst("DateValue(Time1) = DateValue('" & dochpecrs.Fields.Item(1).Value & "') AND TimeValue(Time1) = TimeValue('" & dochpecrs.Fields.Item(1).Value & "')")
            If Not newpecatka.NoMatch Then
                ' Records whose field 3 is 2 are left unchanged.
                If newpecatka.Fields(3).Value <> 2 Then
                    newpecatka.Edit()
                    newpecatka.Fields(3).Value = pType

                    ' When field 4 equals 4, field 5 also takes the new type.
                    If newpecatka.Fields(4).Value = 4 Then newpecatka.Fields(5).Value = pType
                    newpecatka.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
                    ' After saving, the views are rebuilt and FileDirty marks the data as changed.
                    posledna_zmena()
                    showpeciatky(DochSQL)
                    ShowSumar()
                    FileDirty = True
                End If
            End If
            newpecatka.Close()

        End If
    End Sub

End Class
