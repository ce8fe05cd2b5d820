Imports System.Reflection
Imports System.Windows.Forms
Imports Dochádzkomer

' Issue 18: the events the owner lists reach their handlers in the running forms.
Public Class EventTests

    <Fact>
    Public Sub Frmexport_TreeView1AfterSelect_and_chkVsetci()
        Dim cesta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".tin")
        datadb = New DAO.DBEngine().CreateDatabase(cesta)
        datadb.Execute("create table Persons (PIndex integer, Name text, Name1 text, OIndex integer)")
        datadb.Execute("insert into Persons values (1, 'Novák', 'Novák', 1)")
        datadb.Execute("insert into Persons values (2, 'Kováč', 'Kováč', 1)")
        datadb.Execute("insert into Persons values (3, 'Iný', 'Iný', 2)")
        Global.Dochádzkomer.My.MyProject.Forms.frmMain.mnuDBase(2).Checked = True
        Dim f As New Frmexport()
        Dim h As IntPtr = f.Handle
        Dim n As TreeNode = f.TreeView1.Nodes.Add("Oddelenie 1")
        n.Tag = "oddel: OIndex=1"
        f.TreeView1.SelectedNode = n
        Assert.Equal(2, f.List2.Items.Count)
        Assert.Equal(2, f.List2.CheckedItems.Count)
        f.chkVsetci.CheckState = CheckState.Unchecked
        Assert.Equal(0, f.List2.CheckedItems.Count)
        f.Dispose()
        datadb.Close()
    End Sub

    <Fact>
    Public Sub frmMain_language_items_and_toolbar_dropdowns()
        Dim m As New frmMain()
        m.mnuanglicky.PerformClick()
        Assert.True(m.mnuanglicky.Checked)
        Assert.False(m.mnuslov.Checked)
        m.mnuFínsky.PerformClick()
        Assert.True(m.mnuFínsky.Checked)
        Assert.False(m.mnuanglicky.Checked)
        ' A split button's drop-down sets the flag that keeps the button's own Click out.
        Dim flag As FieldInfo = GetType(frmMain).GetField("_DropDownOpened", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim otvor As MethodInfo = GetType(ToolStripDropDownItem).GetMethod("OnDropDownOpened", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each b As ToolStripSplitButton In {m._tbToolbar_Button30, m._tbToolbar_Button36, m._tbToolbar_Button39, m._tbToolbar_Button47, m._tbToolbar_Button48, m._tbToolbar_Button50}
            flag.SetValue(m, False)
            otvor.Invoke(b, New Object() {EventArgs.Empty})
            Assert.True(CBool(flag.GetValue(m)), b.Name)
        Next
        ' _cmdControl_5 and _cmdControl_6 reach cmdControl_Click through the control array.
        Assert.Equal(5S, m.cmdControl.GetIndex(m._cmdControl_5))
        Assert.Equal(6S, m.cmdControl.GetIndex(m._cmdControl_6))
        m.Dispose()
    End Sub

    <Fact>
    Public Sub frmNastav_VisibleChanged_puts_language_texts()
        nastavcpt = "Nastavenie pracovného úväzku (test)"
        frmNastav_combo5_1 = "dňoch"
        frmNastav_combo5_2 = "hodinách"
        Dim f As New frmNastav()
        f.Show()
        Assert.Equal(nastavcpt, f.Text)
        f.Close()
    End Sub
End Class
