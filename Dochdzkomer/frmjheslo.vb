' Edits one entry of the shared user tables: a name, a password, four option flags, and a
' per-group access string built from the check boxes in TreeView1. When the form is shown it reads
' stav11: 4 adds a new user, 5 edits entry 0, and any other value edits entry stav11 - 5, whose
' row in frmnastheslo.List1 is stav11 - 6. Group ticks are loaded from and saved to a
' 500-character string, using the number at the start of each node's Tag as the position. OK
' writes everything back into the frmheslo arrays and the frmnastheslo list, then closes the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Friend Class frmjheslo
	Inherits System.Windows.Forms.Form
	
	Dim rob As Boolean
	''' <summary>
	''' Re-entry guard for TreeView1_AfterCheck: while it is True the handler returns at once, so
	''' check changes made by code (loading ticks, cascading from the root) do not start further
	''' cascades. It starts True and is cleared only after the form has filled the tree.
	''' </summary>
	Dim uz_moze As Boolean = True
	Dim cisloodd As Short
	Const DBFR As Short = 3
    ''' <summary>
    ''' Walks the subtree children first and writes each node's tick into s1. The index comes from
    ''' the Tag's first seven characters with leading underscores removed. For example, Tag
    ''' "__12xyz" gives 12 and sets character 13 of s1 to 1 or 0.
    ''' </summary>
    Private Sub uprav_rekuzivne(ByVal Node As System.Windows.Forms.TreeNode, ByRef s1 As String, ByVal cislood As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim s As String
        For i = 0 To Node.Nodes.Count - 1
            uprav_rekuzivne(Node.Nodes(i), s1, cislood)
        Next
        s = CStr(Node.Tag)
        s = VB.Left(s, 7)
        Do While VB.Mid(s, 1, 1) = "_"
            s = VB.Mid(s, 2)
        Loop
        j = CInt(Val(s))
        s1 = VB.Left(s1, j) & VB.IIf(Node.Checked, "1", "0") & VB.Mid(s1, j + 2)

        ' An unticked node whose index equals cislood, the person's oindex, gets B in place of the
        ' 0 just written.
        If Not Node.Checked And cislood = j Then s1 = VB.Left(s1, j) & "B" & VB.Mid(s1, j + 2)
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        Dim i, k As Short
        Dim ccislood As Object
        Dim koho As Object
        Dim rs As DAO.Recordset
        Dim f As String

        ' The password must have at least pouzpoc characters. After that, an empty name ends
        ' silently without saving or closing.
        If pouzpoc > Len(txtPopis.Text) Then
            msgbox1("Heslo musí mať minimálne " & pouzpoc & " znakov")
            Exit Sub
        End If

        If Text1.Text = "" Then Exit Sub
        f = ""
        If frmMain.mnuDBase(DBFR).Checked = True Then
            koho = "> 499"
        Else
            koho = "< 500"
        End If

        ' Looks up the entered name in persons to get its oindex. With no match, -1 is passed to
        ' the recursion instead.
        rs = datadb.OpenRecordset("SELECT name,oindex FROM persons WHERE name= '" & Replace(Text1.Text, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If rs.EOF Then
            ccislood = -1
        End If

        If Not rs.EOF Then
            ccislood = rs.Fields(1).Value
        End If

        rs.Close()

        ' Starts from 500 ones, so positions that no tree node covers stay 1. The recursion
        ' overwrites only the indexed positions.
        f = New String("1", 500)
        For i = 0 To CShort(TreeView1.Nodes.Count - 1)
            uprav_rekuzivne(TreeView1.Nodes(i), f, CInt(ccislood))
        Next

        ' Adding: rejects a name already stored in slots 0 to frmheslopocet. If the next slot
        ' would reach the upper bound maxpouz, all seven parallel arrays grow by ten before the
        ' user is appended at frmheslopocet + 1.
        If stav11 = 4 Then
            For i = 0 To frmheslopocet
                If Text1.Text = frmheslomena(i) Then
                    msgbox1("Uživatel už existuje")
                    Exit Sub
                End If
            Next i
            If frmheslopocet >= maxpouz - 1 Then
                maxpouz = maxpouz + 10
                ReDim Preserve frmheslomena(maxpouz), frmheslohesla(maxpouz), frmheslozmeny(maxpouz), frmheslospatny(maxpouz), frmhesloodd(maxpouz), frmheslodopln(maxpouz), frmhesloakt(maxpouz)
            End If
            frmheslopocet = frmheslopocet + 1
            frmheslomena(frmheslopocet) = Text1.Text
            frmheslohesla(frmheslopocet) = txtPopis.Text
            frmhesloodd(frmheslopocet) = f
            frmheslodopln(frmheslopocet) = VB.IIf(Check3.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
            frmhesloakt(frmheslopocet) = VB.IIf(Check4.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
            If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
                frmheslozmeny(frmheslopocet) = True
            Else
                frmheslozmeny(frmheslopocet) = False
            End If
            frmheslospatny(frmheslopocet) = VB.IIf(Check2.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
            ' The first user added goes into frmnastheslo.Label3. Later users are appended to
            ' List1, with the row's check mark taken from the Check1 flag.
            If frmnastheslo.Label3.Text <> "" Then
                frmnastheslo.List1.Items.Add(Text1.Text)
                frmnastheslo.List1.SetItemChecked(frmnastheslo.List1.Items.Count - 1, frmheslozmeny(frmheslopocet))
            Else
                frmnastheslo.Label3.Text = Text1.Text
            End If
        Else 
            ' Editing: entry stav11 - 5 gets the new name, password and access string. The flags
            ' are saved only when Check1 is enabled, which the show handler prevents when
            ' frmnastheslo is hidden and stav11 is 6 or more.
            frmheslomena(stav11 - 5) = Text1.Text
            frmheslohesla(stav11 - 5) = txtPopis.Text
            frmhesloodd(stav11 - 5) = f
            If Check1.Enabled Then
                If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
                    frmheslozmeny(stav11 - 5) = True
                    
                Else
                    frmheslozmeny(stav11 - 5) = False
                End If 
                frmheslospatny(stav11 - 5) = VB.IIf(Check2.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                frmheslodopln(stav11 - 5) = VB.IIf(Check3.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                frmhesloakt(stav11 - 5) = VB.IIf(Check4.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                ' Entry 0 is shown in Label3, not in List1, so the list row stav11 - 6 is updated
                ' only for later entries.
                If stav11 >= 6 Then frmnastheslo.List1.SetItemChecked(stav11 - 6, frmheslozmeny(stav11 - 5))
            End If 
        End If 
        Me.Close()

    End Sub

    Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sets the node and all its descendants to value, children first. Used for the select-all node
    ''' and for ticking everything when adding a user.
    ''' </summary>
    Private Sub zafajkni_rekuzivne(ByVal Node As System.Windows.Forms.TreeNode, ByVal value As Boolean)
        Dim i As Integer
        For i = 0 To Node.Nodes.Count - 1
            zafajkni_rekuzivne(Node.Nodes(i), value)
        Next
        Node.Checked = value
    End Sub
    ''' <summary>
    ''' Loads ticks from the stored access string using the same Tag index as uprav_rekuzivne: a 1
    ''' at character j + 1 ticks the node. When stav11 is 5 every node is ticked. IIf evaluates both
    ''' branches, so frmhesloodd(stav11 - 5) is read even then.
    ''' </summary>
    Private Sub zafajkni_rekuzivne2(ByVal Node As System.Windows.Forms.TreeNode)
        Dim i As Integer
        Dim j As Integer
        Dim s As String
        For i = 0 To Node.Nodes.Count - 1
            zafajkni_rekuzivne2(Node.Nodes(i))
        Next
        s = CStr(Node.Tag)
        s = VB.Left(s, 7)
        Do While VB.Mid(s, 1, 1) = "_"
            s = VB.Mid(s, 2)
        Loop
        j = CInt(Val(s))
        Node.Checked = VB.IIf(stav11 = 5, True, VB.IIf(VB.Mid(frmhesloodd(stav11 - 5), j + 1, 1) = "1", True, False))
    End Sub

    Private Sub frmjheslo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Node 0 acts as select-all: ticking or unticking it copies its state to every node of every
    ''' top-level tree, and unticking any other node unticks node 0. uz_moze is set before these
    ''' changes so the events they raise return early, and it is cleared afterwards.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck

        Dim Node As System.Windows.Forms.TreeNode
        Dim i As Short

        If uz_moze = True Then Exit Sub
        Node = eventArgs.Node
        uz_moze = True

        If TreeView1.Nodes(0).Equals(Node) Then
            For i = 0 To TreeView1.Nodes.Count - 1
                zafajkni_rekuzivne(TreeView1.Nodes(i), TreeView1.Nodes(0).Checked)
            Next
        End If
        If TreeView1.Nodes(0).Equals(Node) = False And Node.Checked = False Then TreeView1.Nodes(0).Checked = False
        uz_moze = False

    End Sub
    ''' <summary>
    ''' Each time the form is shown it refills the tree and sets up the controls for stav11. uz_moze
    ''' stays True throughout, so the programmatic ticks do not cascade.
    ''' </summary>
    Private Sub frmjheslo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        Dim i As Integer

        If Me.Visible = True Then
            rob = False
            uz_moze = True
            Label1.Text = frmjheslolabel1
            Label2.Text = frmjheslolabel2
            Check1.Text = frmjheslocheck1
            cmdOK.Text = novyzamok
            cmdZrus.Text = novyzamzrus
            ' Groups are loaded before any ticks are applied, so the tick loops below work on the
            ' nodes this call leaves in TreeView1.
            frmMain.ShowGroups(TreeView1, Nothing, Nothing, Nothing)
            ' The name box is enabled again here; only an existing user's edit without the list
            ' disables it below.
            Text1.Enabled = True
            If stav11 = 4 Then 'pridaj užívateľa
                For i = 0 To TreeView1.Nodes.Count - 1
                    zafajkni_rekuzivne(TreeView1.Nodes(i), True)
                Next i
                Text = frmjheslonovy
                Text1.Text = ""
                txtPopis.Text = ""
                TreeView1.Visible = True
                Label3.Visible = True
                ' With no user stored yet, Check1 and Check2 are hidden, although Check1 still
                ' starts ticked.
                If frmnastheslo.Label3.Text = "" Then
                    Check1.Visible = False
                    Check2.Visible = False
                Else 
                    Check1.Visible = True
                    Check2.Visible = True
                    Check3.Visible = True
                    Check4.Visible = True
                End If 
                Check1.Enabled = True
                Check2.Enabled = True
                Check3.Enabled = True
                Check4.Enabled = True
                Check1.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                ' stav11 5 hides the four flags, the tree and Label3. For other values the tree
                ' and Label3 show only while frmnastheslo is visible.
                If stav11 = 5 Then 'zmena užívateľa
                    Check1.Visible = False
                    Check2.Visible = False
                    Check3.Visible = False
                    Check4.Visible = False
                Else 
                    Check1.Visible = True
                    Check2.Visible = True
                    Check3.Visible = True
                    Check4.Visible = True
                End If
                If frmnastheslo.Visible = False Or stav11 = 5 Then TreeView1.Visible = False Else TreeView1.Visible = True
                If frmnastheslo.Visible = False Or stav11 = 5 Then Label3.Visible = False Else Label3.Visible = True
                If frmheslozmeny(stav11 - 5) = True Then Check1.CheckState = System.Windows.Forms.CheckState.Checked Else Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
                If frmheslospatny(stav11 - 5) = True Then Check2.CheckState = System.Windows.Forms.CheckState.Checked Else Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                If frmheslodopln(stav11 - 5) = True Then Check3.CheckState = System.Windows.Forms.CheckState.Checked Else Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
                If frmhesloakt(stav11 - 5) = True Then Check4.CheckState = System.Windows.Forms.CheckState.Checked Else Check4.CheckState = System.Windows.Forms.CheckState.Unchecked


                If stav11 = 5 Then
                    Check1.Enabled = True
                    Check2.Enabled = True
                Else 
                    ' Editing another user while frmnastheslo is hidden locks the name and all
                    ' flags, so cmdOK_Click then saves no flags.
                    If frmnastheslo.Visible = True Then
                        Check1.Enabled = True
                        Check2.Enabled = True
                        Check3.Enabled = True
                        Check4.Enabled = True
                    Else 
                        Check1.Enabled = False
                        Text1.Enabled = False
                        Check2.Enabled = False
                        Check3.Enabled = False
                        Check4.Enabled = False
                    End If 
                End If 
                Text = frmjheslonovy1
                Text1.Text = frmheslomena(stav11 - 5)
                txtPopis.Text = frmheslohesla(stav11 - 5)
                For i = 0 To TreeView1.Nodes.Count - 1
                    zafajkni_rekuzivne2(TreeView1.Nodes(i))
                Next i
            End If 
            ' Re-arms the AfterCheck handler only now that the tree and its ticks are in place.
            uz_moze = False
            
            prepis_jazyk(Check2.Text, frmjheslo_check2)
            prepis_jazyk(Check3.Text, frmjheslo_check3)
            prepis_jazyk(Check4.Text, frmjheslo_check4)
        End If 
    End Sub
End Class
