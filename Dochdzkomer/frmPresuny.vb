' Lets the user move persons between departments through a grid: each row is a person of the
' department selected in frmGroup or of its subtree, each column is a department, and an X marks
' the person's current one. frmPresuny_Load fills the grid from three DAO recordsets kept in form
' fields. Called with show False, it only reports whether the selected department has
' subdepartments or persons. Clicking a cell moves the row's X, OK writes the marked departments
' back in grid-row order, and closing the form closes the recordsets.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class frmPresuny
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Departments with OIndex below 500, in the same order as grid columns 1 onward; OK looks up
    ''' column headers in it by name.
    ''' </summary>
    Dim GroupsRSQ As DAO.Recordset
    ''' <summary>
    ''' Filtered copy of PersonsRSQ whose record order matches grid rows 1 onward; OK relies on that
    ''' alignment.
    ''' </summary>
    Dim SelPersRSQ As DAO.Recordset
    Dim PersonsRSQ As DAO.Recordset

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        ' Any error while showing help falls through to a message box instead of propagating.
        On Error GoTo L0

        WebString = "\Help\stamps\Nastavenie.htm"
        Call frmHelp.zobraz_help()
        frmHelpMain.ShowDialog()

        Exit Sub
L0:
        Call msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next
        Dim p, g As Short


        ' Grid row p and the current record stay paired because MoveNext runs once per grid row,
        ' in the order frmPresuny_Load filled them.
        SelPersRSQ.MoveFirst()

        While Not SelPersRSQ.EOF
            For p = 1 To presGrid.Rows - 1
                presGrid.Row = p
                For g = 1 To presGrid.Cols - 1
                    presGrid.Col = g
                    If presGrid.Text = "X" Then
                        Err.Clear()
                        SelPersRSQ.Edit()
                        ' The department name is the column's header. Apostrophes are doubled so a
                        ' name like O'Neil keeps the criteria valid.
                        GroupsRSQ.FindFirst("Name = '" & Replace(presGrid.get_TextArray(presGrid.Col), "'", "''") & "'")
                        ' A missing department or an edit error cancels the pending edit and
                        ' leaves without setting FileDirty or closing the form, so changes already
                        ' saved on earlier rows remain.
                        If GroupsRSQ.NoMatch Or Err.Number <> 0 Then
                            SelPersRSQ.CancelUpdate()
                            Exit Sub
                        End If
                        ' Field 12 of the person receives the first field of the department found
                        ' by the column header.
                        SelPersRSQ.Fields(12).Value = GroupsRSQ.Fields(0).Value
                        SelPersRSQ.Update(1, False)
                        If Err.Number <> 0 Then
                            SelPersRSQ.CancelUpdate()
                            Exit Sub
                        End If
                        Call posledna_zmena()
                    End If
                Next g
                SelPersRSQ.MoveNext()
            Next p
        End While

        FileDirty = True
        Me.Close()

    End Sub


    Private Sub frmPresuny_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call frmPresuny_Load(True)
    End Sub

    Private Function najdi_node(ByVal hladaj As TreeNode, ByVal co As Short) As TreeNode
        Dim index As Integer
        Dim x As String
        Dim vys As TreeNode = Nothing
        On Error GoTo L0
        ' Only the first seven characters of the tag carry the number, possibly padded with
        ' leading underscores, e.g. "__12345..." gives "12345".
        x = Mid(hladaj.Tag, 1, 7)
        ' odstranim _ z Tagu
        While Mid(x, 1, 1) = "_"
            x = Mid(x, 2, 20)
        End While
        ' If the text cannot be converted to Short, the error jumps to L0 and the search goes on
        ' in the children, so such a node never matches.
        If CShort(x) = co Then
            Return hladaj
        End If
L0:
        ' Depth-first search: the first matching descendant found is returned, or Nothing if the
        ' subtree has none.
        For index = 0 To hladaj.Nodes.Count - 1
            vys = najdi_node(hladaj.Nodes(index), co)
            If vys IsNot Nothing Then Return vys
        Next
        Return Nothing
    End Function

    Public Function frmPresuny_Load(ByVal show As Boolean) As Boolean
        Dim pomoc As String
        Dim oddd As Short, od As Short
        Dim odd As Short
        Dim sels() As Short
        Dim selection As String
        Dim popripade As DAO.Recordset

        On Error Resume Next

        PersonsRSQ = datadb.OpenRecordset("SELECT * FROM Persons ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' With show False the grid columns are skipped and only the return value is computed; the
        ' function closes PersonsRSQ before it returns.
        If show = False Then
            GoTo L9999
        End If


        GroupsRSQ = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
        GroupsRSQ.MoveLast()
        ' The net column count becomes departments plus one after the decrement below: column 0
        ' holds person names, columns 1..n the departments.
        presGrid.Cols = GroupsRSQ.RecordCount + 2
        presGrid.Clear()
        presGrid.set_ColWidth(0, 2500)
        GroupsRSQ.MoveFirst()
        presGrid.Col = 1
        presGrid.Row = 0
        frmMain.Label4.AutoSize = True
        ReDim sels(GroupsRSQ.RecordCount + 1)
        For oddd = 1 To GroupsRSQ.RecordCount
            presGrid.Text = GroupsRSQ.Fields(1).Value
            frmMain.Label4.Text = presGrid.Text & "AA"
            ' Each column is as wide as the header text plus "AA" as measured by the autosized
            ' label, but at least 960 twips.
            presGrid.set_ColWidth(oddd, IIf(PixelsToTwipsX(frmMain.Label4.Width) < 960, 960, PixelsToTwipsX(frmMain.Label4.Width)))
            presGrid.Col = presGrid.Col + 1
            ' sels maps a column number to that department's oindex, used to place the X for each
            ' person.
            sels(oddd) = GroupsRSQ.Fields("oindex").Value
            GroupsRSQ.MoveNext()
        Next oddd
        presGrid.Cols = presGrid.Cols - 1


        GroupsRSQ.FindFirst("oindex = " & frmGroup.iOdds(frmGroup.MSFlexGrid1.Row))
L9999:

        Dim stromek As TreeNode
        Debug.Print(frmGroup.MSFlexGrid1.Row & " " & frmGroup.posledny_z_treeview1)
        ' Rows at or past posledny_z_treeview1 are not in the tree, so the root node stands in and
        ' filtering uses that row's oindex alone.
        If frmGroup.MSFlexGrid1.Row >= frmGroup.posledny_z_treeview1 Then
            stromek = frmGroup.TreeView1.Nodes(0)
        Else
            stromek = najdi_node(frmGroup.TreeView1.Nodes(0), frmGroup.iOdds(frmGroup.MSFlexGrid1.Row))
        End If


        If stromek Is Nothing Then
            If show = True Then
                Me.Close()
                Exit Function

            Else

                PersonsRSQ.Close()
                PersonsRSQ = Nothing
                Return False

            End If

        Else
            If frmGroup.MSFlexGrid1.Row >= frmGroup.posledny_z_treeview1 Then
                ' The result is True when the tree node has children, or, below, when any person
                ' matches the filter; rows outside the tree count only their persons.
                frmPresuny_Load = False
            Else
                frmPresuny_Load = IIf(stromek.Nodes.Count > 0, True, False)
            End If


            selection = " true "
            If frmGroup.MSFlexGrid1.Row >= frmGroup.posledny_z_treeview1 Then
                selection = "oindex=" & frmGroup.iOdds(frmGroup.MSFlexGrid1.Row)
            Else

                selection = zisti_deti(stromek)
            End If
            ' For SelDatabase above 1 the state is 3 minus it, e.g. 2 gives State = 1 and 3 gives
            ' State = 0.
            PersonsRSQ.Filter = selection & IIf(SelDatabase > 1, " AND State = " & 3 - (SelDatabase), "")

            popripade = PersonsRSQ.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

            If (popripade.RecordCount > 0) And (frmPresuny_Load = False) Then frmPresuny_Load = True
            popripade.Close()
            If show = False Then

                PersonsRSQ.Close()
                PersonsRSQ = Nothing


                Exit Function
            End If
            If frmGroup.MSFlexGrid1.Row >= frmGroup.posledny_z_treeview1 Then
                PersonsRSQ.Filter = "oindex=" & frmGroup.iOdds(frmGroup.MSFlexGrid1.Row) & IIf(SelDatabase > 1, " AND State = " & 3 - (SelDatabase), "")
            Else
                ' For a tree node the shown rows are filtered by the tag text after its first
                ' seven characters, not by the descendant list used for the count.
                pomoc = Mid(stromek.Tag, 8) & IIf(SelDatabase > 1, " AND State = " & 3 - (SelDatabase), "")
                PersonsRSQ.Filter = pomoc

            End If
        End If
        SelPersRSQ = PersonsRSQ.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

        SelPersRSQ.MoveLast()
        ' As with columns, the net row count is one header row plus one row per person.
        presGrid.Rows = SelPersRSQ.RecordCount + 2
        SelPersRSQ.MoveFirst()

        presGrid.Col = 0
        presGrid.Row = 1
        For oddd = 1 To SelPersRSQ.RecordCount
            presGrid.Col = 0
            presGrid.Text = SelPersRSQ.Fields(0).Value
            od = SelPersRSQ.Fields("oindex").Value
            For odd = 1 To GroupsRSQ.RecordCount
                ' A person whose oindex matches no column gets no X.
                If sels(odd) = od Then
                    presGrid.Col = odd
                    presGrid.Text = "X"
                    Exit For
                End If
            Next odd

            presGrid.Row = presGrid.Row + 1
            SelPersRSQ.MoveNext()
        Next oddd
        presGrid.Rows = presGrid.Rows - 1
        cmdOK.Text = novyzamok
        cmdHelp.Text = novyzamhelp
        cmdCancel.Text = novyzamzrus
        Me.Text = presunycpt
    End Function

    ''' <summary>
    ''' Closes whichever recordsets were opened; with show False only PersonsRSQ was, and it is
    ''' already closed.
    ''' </summary>
    Private Sub frmPresuny_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If SelPersRSQ IsNot Nothing Then SelPersRSQ.Close()
        If GroupsRSQ IsNot Nothing Then GroupsRSQ.Close()
        If PersonsRSQ IsNot Nothing Then PersonsRSQ.Close()
    End Sub

    Private Sub presGrid_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles presGrid.ClickEvent
        Dim ss, i As Short


        ' Clearing the other department columns first keeps at most one X per row, so OK assigns a
        ' single department per person.
        ss = presGrid.Col
        For i = 1 To presGrid.Cols - 1
            presGrid.Col = i
            presGrid.Text = ""
        Next i
        presGrid.Col = ss
        presGrid.Text = "X"

    End Sub

    ''' <summary>
    ''' Builds an OR filter of oindex values for the node and all its descendants, children first,
    ''' e.g. tag "0000010" with child "0000011" gives " (oindex=0000011)  or  (oindex=0000010) ".
    ''' </summary>
    Private Function zisti_deti(ByVal Node As TreeNode) As String
        Dim n As String
        Dim vys As String
        Dim i As Short

        vys = ""
        n = ""
        For i = 0 To Node.Nodes.Count - 1
            n = VB.Left(Node.Nodes(i).Tag, 7)
            If vys <> "" Then
                vys = vys & " or "
            End If
            vys = vys & zisti_deti(Node.Nodes(i))
        Next

        n = VB.Left(Node.Tag, 7)
        ' odstranim _ z Tagu
        While Mid(n, 1, 1) = "_"
            n = Mid(n, 2)
        End While
        If vys <> "" Then
            vys = vys & " or "
        End If
        vys = vys & " (oindex=" & n & ") "
        zisti_deti = vys
    End Function

    Private Sub ScrollBoxX1_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX1.onmousewheel
        ' A negative wheel delta scrolls down one row at a time; scrolling up stops at the first
        ' non-fixed row.
        If eventArgs.wheeldelta < 0 Then
            If presGrid.TopRow < presGrid.Rows - 1 Then
                presGrid.TopRow = presGrid.TopRow + 1
            End If
        Else
            If presGrid.TopRow > presGrid.FixedRows Then
                presGrid.TopRow = presGrid.TopRow - 1
            End If
        End If
    End Sub
End Class
