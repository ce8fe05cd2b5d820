Imports System.Reflection
Imports System.Windows.Forms
Imports Dochádzkomer

' Events of the running forms reach their handlers.
Public Class EventTests

    ''' <summary>Raises a control's event as a user's action would (the protected On… method).</summary>
    Private Shared Sub Raise(target As Object, onMethod As String)
        ' GetMethod also finds protected On… methods inherited from base classes, but only one
        ' whose sole parameter is declared as EventArgs; when none matches it returns Nothing and
        ' the Invoke call then fails with a NullReferenceException instead of a clear message.
        target.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Frmexport: choosing a department in TreeView1 lists its employees in List2, all ticked;
    ''' chkVsetci unticks and ticks them all.
    ''' </summary>
    <Fact>
    Public Sub Frmexport_TreeView1AfterSelect_and_chkVsetci()
        Harness.Run(Sub()
                        ' The current employees' view, as frmMain_Load sets it from doch.ini.
                        Harness.NewDatabaseFile().SDatabase = 2
                        ' Two departments and three employees: Novák and Kováč belong to
                        ' department 1 and Iný to department 2, so selecting Výroba must list
                        ' exactly two names.
                        datadb.Execute("INSERT INTO Oddelenia (OIndex, Name, Name1, Parent) VALUES (1, 'Výroba', 'VYROBA', -1)")
                        datadb.Execute("INSERT INTO Oddelenia (OIndex, Name, Name1, Parent) VALUES (2, 'Sklad', 'SKLAD', -1)")
                        datadb.Execute("INSERT INTO Persons (PIndex, Name, Name1, OIndex, State) VALUES (1, 'Novák', 'NOVAK', 1, 1)")
                        datadb.Execute("INSERT INTO Persons (PIndex, Name, Name1, OIndex, State) VALUES (2, 'Kováč', 'KOVAC', 1, 1)")
                        datadb.Execute("INSERT INTO Persons (PIndex, Name, Name1, OIndex, State) VALUES (3, 'Iný', 'INY', 2, 1)")
                        Dim f As New Frmexport()
                        ' Show creates the window handles, which the selection below needs in
                        ' order to raise the form's event.
                        f.Show()
                        ' Flattens two levels only: each root's direct children followed by the
                        ' root itself, so Výroba is found whether it sits at the top or one level
                        ' down, but not deeper.
                        Dim uzly = f.TreeView1.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)().Concat({n}))
                        ' Setting SelectedNode on the shown form raises AfterSelect as a user's
                        ' click would, which fills List2.
                        f.TreeView1.SelectedNode = uzly.First(Function(n) n.Text = "Výroba")
                        ' The expected order puts Kováč before Novák although Novák was inserted
                        ' first with the lower PIndex, so the list must come out in alphabetical
                        ' and not in insertion order; Iný, from Sklad, must be absent.
                        Assert.Equal({"Kováč", "Novák"}, f.List2.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToArray())
                        Assert.Equal(2, f.List2.CheckedItems.Count)
                        ' Changing CheckState runs the check box's handler; unticking clears every
                        ' item and ticking again restores both, so the count goes 2, 0, 2.
                        f.chkVsetci.CheckState = CheckState.Unchecked
                        Assert.Equal(0, f.List2.CheckedItems.Count)
                        f.chkVsetci.CheckState = CheckState.Checked
                        Assert.Equal(2, f.List2.CheckedItems.Count)
                        ' DoEvents lets the messages queued by Close be handled before the harness
                        ' goes on.
                        f.Close()
                        Application.DoEvents()
                    End Sub)
    End Sub

    ''' <summary>
    ''' frmMain: a language item loads its .lng (a missing one is reported and the Slovak texts
    ''' load instead, as nastavjak does) and ticks itself alone; the split buttons' DropDownOpened
    ''' sets _DropDownOpened; _cmdControl_5 asks how to list the present employees, _cmdControl_6
    ''' reports the missing leaflet.
    ''' </summary>
    <Fact>
    Public Sub frmMain_language_items_toolbar_dropdowns_and_buttons()
        Harness.Run(Sub()
                        Dim m = Harness.NewDatabaseFile()
                        ' The two arrays are paired by position: item i must load file subory(i),
                        ' so a language added to one array needs its code at the same index in the
                        ' other.
                        Dim polozky = {m.mnuanglicky, m.mnuNemecký, m.mnuFrancúzsky, m.mnuMaďarský, m.mnuTalianský, m.mnuŠpanielsky, m.mnuHolanský, m.mnuDánsky, m.mnuŠvédsky, m.mnuFínsky}
                        Dim subory = {"GB2", "DE2", "FR2", "HU2", "IT2", "ES2", "NL2", "DK2", "SW2", "FI2"}
                        For i = 0 To polozky.Length - 1
                            Dim lng = Path.Combine(Harness.ProgramDir, subory(i) & ".lng")
                            ' Records whether the .lng file was there before the click, so the end
                            ' of the pass deletes only a file the click itself left behind and the
                            ' program directory ends as it began.
                            Dim bol = File.Exists(lng)
                            ' Every pass starts from the same state (pocet_nast back to zero as a
                            ' Short, no recorded messages, an empty Text1), so the checks below
                            ' see only this click's effects.
                            Harness.SetField(m, "pocet_nast", 0S)
                            Harness.Messages.Clear()
                            Modulespol.Text1 = ""
                            polozky(i).PerformClick()
                            Assert.True(polozky(i).Checked, subory(i))
                            ' Exactly one language item may be ticked after each click, and the
                            ' Slovak item must be unticked; the file code labels a failing check.
                            Assert.Equal(1, polozky.Count(Function(p) p.Checked))
                            Assert.False(m.mnuslov.Checked)
                            ' The same single message is expected for all ten languages, whether
                            ' or not their file existed beforehand.
                            Assert.Equal({": Zlý formát  Musíte znovu spustiť program"}, Harness.Messages)
                            ' Text1 was emptied before the click, so a non-empty value proves the
                            ' click loaded texts.
                            Assert.NotEqual("", Modulespol.Text1)
                            If Not bol Then File.Delete(lng)
                        Next
                        ' pocet_nast is reset once more so the Slovak item is clicked from the
                        ' same starting state as the others.
                        Harness.SetField(m, "pocet_nast", 0S)
                        m.mnuslov.PerformClick()
                        Assert.True(m.mnuslov.Checked)

                        ' The field is looked up by name; if _DropDownOpened is renamed, GetField
                        ' returns Nothing and SetValue below fails.
                        Dim flag = GetType(frmMain).GetField("_DropDownOpened", BindingFlags.NonPublic Or BindingFlags.Instance)
                        For Each b In {m._tbToolbar_Button30, m._tbToolbar_Button36, m._tbToolbar_Button39, m._tbToolbar_Button47, m._tbToolbar_Button48, m._tbToolbar_Button50}
                            ' Cleared before each button so that a True afterwards can only come
                            ' from that button's DropDownOpened; the button's name labels a
                            ' failing check.
                            flag.SetValue(m, False)
                            Raise(b, "OnDropDownOpened")
                            Assert.True(CBool(flag.GetValue(m)), b.Name)
                        Next

                        Harness.Messages.Clear()
                        ' The queued No answers the question _cmdControl_5 asks; the single
                        ' recorded message must be ": " followed by mnuPritomny_text(1).
                        Harness.Answers.Enqueue(DialogResult.No)
                        Raise(m._cmdControl_5, "OnClick")
                        Assert.Equal(": " & mnuPritomny_text(1), Assert.Single(Harness.Messages))
                        Harness.Messages.Clear()
                        ' Only the count is checked here: one message, whatever its text.
                        Raise(m._cmdControl_6, "OnClick")
                        Assert.Single(Harness.Messages)
                    End Sub)
    End Sub

    ''' <summary>frmNastav: showing the form puts the language texts on it.</summary>
    <Fact>
    Public Sub frmNastav_VisibleChanged_puts_language_texts()
        Harness.Run(Sub()
                        Harness.NewDatabaseFile()
                        ' The global caption text is swapped for a recognizable value and restored
                        ' right after Show, so later tests see the original value even if the
                        ' check below fails.
                        Dim povodny = nastavcpt
                        nastavcpt = "Úväzok (skúška)"
                        Dim f As New frmNastav()
                        f.Show()
                        nastavcpt = povodny
                        Assert.Equal("Úväzok (skúška)", f.Text)
                        f.Close()
                        Application.DoEvents()
                    End Sub)
    End Sub
End Class
