' Loads person names for the node picked in TreeView1 into the checklist List2, with every name
' checked, and lets the user jump through the tree or the list by typing a prefix into Text1 or
' Text2. The shared flag teraz stops the TextChanged handlers from searching again when they
' rewrite their own box. spocitaj adds the current records tsxsum, tsxdni and tsxpre field by
' field into the running totals TSxSum1, tsxdni1 and tsxpre1. vynuluj and vynuluj1 reset different
' sets of these records through nulujTSX.
Partial Friend Class Frmexport
    Inherits System.Windows.Forms.Form
    Private Sub Frmexport_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so closing always goes ahead; the only effect
        ' is dropping the frmhiststat1 reference.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        frmhiststat1 = Nothing
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim rs As DAO.Recordset, i As Integer
        ' The pindex range depends on the menu check: below 5000 when frmMain.mnuDBase(2) is
        ' checked, otherwise 5000 and up. The rest of the WHERE clause is the node Tag with its
        ' first seven characters dropped, since Mid is 1-based and starts at 8. Rows are sorted by
        ' name1 although only name is read.
        rs = datadb.OpenRecordset("select name from Persons  where (pindex" & IIf(frmMain.mnuDBase(2).Checked, "<", ">=") & "5000)  and " & Mid(TreeView1.SelectedNode.Tag, 8) & " order by name1 ", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        List2.Items.Clear()
        ' An empty result skips the loop, so List2 stays empty after the Clear above.
        If Not rs.EOF Then
            rs.MoveFirst()
            Do While Not rs.EOF
                List2.Items.Add(rs.Fields(0).Value)
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        ' Each newly loaded name starts checked, whatever state chkVsetci is in.
        For i = 0 To List2.Items.Count - 1
            List2.SetItemChecked(i, True)
        Next
    End Sub
    Private Sub chkVsetci_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVsetci.CheckStateChanged
        Dim i As Integer
        For i = 0 To List2.Items.Count - 1
            ' Only the Checked state checks the items; Unchecked and Indeterminate both uncheck
            ' every item.
            List2.SetItemChecked(i, chkVsetci.CheckState = System.Windows.Forms.CheckState.Checked)
        Next
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        ' Entering the box arms teraz so that the next edit runs the tree search.
        teraz = True
    End Sub
    ''' <summary>
    ''' Walks the tree depth-first, parent before children. It compares an uppercased prefix of the
    ''' node text with co, so the caller must pass co already uppercased. nasiel keeps only the
    ''' first match in walk order, while pocet counts every match. An empty co matches every node,
    ''' because Left with length 0 gives an empty string.
    ''' </summary>
    Private Sub najdi_node(ByVal hladaj As TreeNode, ByVal co As String, ByRef pocet As Integer, ByRef nasiel As TreeNode)
        Dim m As Integer
        If UCase(Microsoft.VisualBasic.Left(hladaj.Text, Len(co))) = co Then
            If pocet = 0 Then
                nasiel = hladaj
            End If
            pocet = pocet + 1
        End If
        For m = 0 To hladaj.Nodes.Count - 1
            najdi_node(hladaj.Nodes(m), co, pocet, nasiel)
        Next
    End Sub
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        Dim pocet As Integer = 0
        ' teraz is cleared before the box or the selection changes, so setting Text1.Text below
        ' re-enters this handler without searching again. It is set back to True at the end.
        If teraz Then
            teraz = False
            Dim i As Object
            Dim nasiel As TreeNode = Nothing
            ' Each root is searched along with all its descendants, and pocet and nasiel carry
            ' over between roots.
            For i = 0 To TreeView1.Nodes.Count - 1
                Call najdi_node(TreeView1.Nodes.Item(i), UCase(Text1.Text), pocet, nasiel)
            Next
            If Not nasiel Is Nothing Then
                TreeView1.SelectedNode = nasiel
                ' Calling the handler directly reloads List2 even when nasiel was already
                ' selected. If the selection did change, the AfterSelect event has already loaded
                ' the list once. Nothing is passed as eventArgs because the handler reads only
                ' SelectedNode.
                TreeView1_AfterSelect(TreeView1, Nothing)
            End If
            ' With exactly one match the box is completed to the full node text. For example, if
            ' only one node starts with "NOV", typing "nov" replaces the text with that node's
            ' whole name.
            If pocet = 1 Then
                Text1.Text = TreeView1.SelectedNode.Text
            End If
            teraz = True
        End If
    End Sub
    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        ' This arms the same shared flag for the list search in Text2.
        teraz = True
    End Sub
    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        Dim pocet As Short
        If teraz Then
            teraz = False
            ' The selection is cleared first, so the first matching item in list order becomes the
            ' selection. If nothing matches, the list is left with no selection.
            List2.SelectedIndex = -1
            Dim i As Object
            For i = 0 To List2.Items.Count - 1
                ' Both sides are uppercased here, so the match is case-insensitive. pocet starts
                ' at 0 because a Short defaults to zero.
                If UCase(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Compatibility.VB6.Support.GetItemString(List2, i), Len(Text2.Text))) = UCase(Text2.Text) Then
                    If List2.SelectedIndex = -1 Then
                        List2.SelectedIndex = i
                    End If
                    pocet = pocet + 1
                End If
            Next i
            If pocet = 1 Then
                ' pocet = 1 means SelectedIndex holds the single match, so the box is completed
                ' with that item's text.
                Text2.Text = Microsoft.VisualBasic.Compatibility.VB6.Support.GetItemString(List2, List2.SelectedIndex)
            End If
            teraz = True
        End If
    End Sub
    ''' <summary>
    ''' The totals keep growing across calls until vynuluj1 clears them.
    ''' </summary>
    Private Sub spocitaj()
        TSxSum1.smena1 += tsxsum.smena1
        TSxSum1.Smena2 += tsxsum.Smena2
        TSxSum1.Smena3 += tsxsum.Smena3
        TSxSum1.PS += tsxsum.PS
        TSxSum1.RD += tsxsum.RD
        TSxSum1.PN += tsxsum.PN
        TSxSum1.OCR += tsxsum.OCR
        TSxSum1.NV += tsxsum.NV
        TSxSum1.NVO += tsxsum.NVO
        TSxSum1.NVN += tsxsum.NVN
        TSxSum1.SC += tsxsum.SC
        TSxSum1.NC += tsxsum.NC
        TSxSum1.IN_Renamed += tsxsum.IN_Renamed
        TSxSum1.NL += tsxsum.NL
        TSxSum1.Sum += tsxsum.Sum
        TSxSum1.HVRS += tsxsum.HVRS
        TSxSum1.PPO += tsxsum.PPO
        TSxSum1.PNO += tsxsum.PNO
        TSxSum1.PNA += tsxsum.PNA
        TSxSum1.PSO += tsxsum.PSO
        TSxSum1.PNE += tsxsum.PNE
        TSxSum1.PSV += tsxsum.PSV
        TSxSum1.prddpp += tsxsum.prddpp
        TSxSum1.MD += tsxsum.MD
        TSxSum1.PN2 += tsxsum.PN2
        TSxSum1.pohotovost += tsxsum.pohotovost
        TSxSum1.Pohotovostdoma += tsxsum.Pohotovostdoma
        TSxSum1.pn3 += tsxsum.pn3
        TSxSum1.nlpv += tsxsum.nlpv
        TSxSum1.nlnpv += tsxsum.nlnpv
        TSxSum1.nlmd += tsxsum.nlmd
        TSxSum1.rppv += tsxsum.rppv
        TSxSum1.rpnpv += tsxsum.rpnpv
        TSxSum1.zpdpv += tsxsum.zpdpv
        TSxSum1.zpdnpv += tsxsum.zpdnpv
        TSxSum1.prncpo += tsxsum.prncpo
        TSxSum1.prncno += tsxsum.prncno
        TSxSum1.prncso += tsxsum.prncso
        TSxSum1.prncne += tsxsum.prncne
        TSxSum1.prncsv += tsxsum.prncsv
        TSxSum1.prncddpp += tsxsum.prncddpp
        Dim j As Object
        ' Each detail array is summed from index 1 to the pocet of element 0 of the matching
        ' typodchodov array plus one. For example, pocet 4 covers indices 1 to 5. Index 0 is not
        ' added. TSxSum1 has no Pracovne array added here.
        For j = 1 To typodchodovSC(0).pocet + 1
            TSxSum1.jednotlive_SC(j) += tsxsum.jednotlive_SC(j)
        Next
        For j = 1 To typodchodovPV(0).pocet + 1
            TSxSum1.jednotlive_PV(j) += tsxsum.jednotlive_PV(j)
        Next
        For j = 1 To typodchodovNPV(0).pocet + 1
            TSxSum1.jednotlive_NPV(j) += tsxsum.jednotlive_NPV(j)
        Next
        For j = 1 To typodchodovPrestavka(0).pocet + 1
            TSxSum1.jednotlive_Prestavka(j) += tsxsum.jednotlive_Prestavka(j)
        Next
        ' The tsxdni1 block adds the same scalar fields as TSxSum1 except the prnc fields. Unlike
        ' TSxSum1, it also sums the Pracovne array.
        tsxdni1.smena1 += tsxdni.smena1
        tsxdni1.Smena2 += tsxdni.Smena2
        tsxdni1.Smena3 += tsxdni.Smena3
        tsxdni1.PS += tsxdni.PS
        tsxdni1.RD += tsxdni.RD
        tsxdni1.PN += tsxdni.PN
        tsxdni1.OCR += tsxdni.OCR
        tsxdni1.NV += tsxdni.NV
        tsxdni1.NVO += tsxdni.NVO
        tsxdni1.NVN += tsxdni.NVN
        tsxdni1.SC += tsxdni.SC
        tsxdni1.NC += tsxdni.NC
        tsxdni1.IN_Renamed += tsxdni.IN_Renamed
        tsxdni1.NL += tsxdni.NL
        tsxdni1.Sum += tsxdni.Sum
        tsxdni1.HVRS += tsxdni.HVRS
        tsxdni1.PPO += tsxdni.PPO
        tsxdni1.PNO += tsxdni.PNO
        tsxdni1.PNA += tsxdni.PNA
        tsxdni1.PSO += tsxdni.PSO
        tsxdni1.PNE += tsxdni.PNE
        tsxdni1.PSV += tsxdni.PSV
        tsxdni1.prddpp += tsxdni.prddpp
        tsxdni1.MD += tsxdni.MD
        tsxdni1.PN2 += tsxdni.PN2
        tsxdni1.pohotovost += tsxdni.pohotovost
        tsxdni1.Pohotovostdoma += tsxdni.Pohotovostdoma
        tsxdni1.pn3 += tsxdni.pn3
        tsxdni1.nlpv += tsxdni.nlpv
        tsxdni1.nlnpv += tsxdni.nlnpv
        tsxdni1.nlmd += tsxdni.nlmd
        tsxdni1.rppv += tsxdni.rppv
        tsxdni1.rpnpv += tsxdni.rpnpv
        tsxdni1.zpdpv += tsxdni.zpdpv
        tsxdni1.zpdnpv += tsxdni.zpdnpv
        For j = 1 To typodchodovSC(0).pocet + 1
            tsxdni1.jednotlive_SC(j) += tsxdni.jednotlive_SC(j)
        Next
        For j = 1 To typodchodovPV(0).pocet + 1
            tsxdni1.jednotlive_PV(j) += tsxdni.jednotlive_PV(j)
        Next
        For j = 1 To typodchodovPracovne(0).pocet + 1
            tsxdni1.jednotlive_Pracovne(j) += tsxdni.jednotlive_Pracovne(j)
        Next
        For j = 1 To typodchodovNPV(0).pocet + 1
            tsxdni1.jednotlive_NPV(j) += tsxdni.jednotlive_NPV(j)
        Next
        For j = 1 To typodchodovPrestavka(0).pocet + 1
            tsxdni1.jednotlive_Prestavka(j) += tsxdni.jednotlive_Prestavka(j)
        Next
        'predchadzajuce
        tsxpre1.smena1 += tsxpre.smena1
        ' This block adds every scalar field that TSxSum1 gets, including the prnc fields, plus
        ' all five detail arrays, including Pracovne.
        tsxpre1.Smena2 += tsxpre.Smena2
        tsxpre1.Smena3 += tsxpre.Smena3
        tsxpre1.PS += tsxpre.PS
        tsxpre1.RD += tsxpre.RD 'dovolenky z roka
        tsxpre1.PN += tsxpre.PN 'nemocenske
        tsxpre1.OCR += tsxpre.OCR
        tsxpre1.NV += tsxpre.NV
        tsxpre1.NVO += tsxpre.NVO
        tsxpre1.NVN += tsxpre.NVN
        tsxpre1.SC += tsxpre.SC
        tsxpre1.NC += tsxpre.NC
        tsxpre1.IN_Renamed += tsxpre.IN_Renamed
        tsxpre1.NL += tsxpre.NL
        tsxpre1.Sum += tsxpre.Sum
        tsxpre1.HVRS += tsxpre.HVRS
        tsxpre1.PPO += tsxpre.PPO
        tsxpre1.PNO += tsxpre.PNO
        tsxpre1.PNA += tsxpre.PNA
        tsxpre1.PSO += tsxpre.PSO
        tsxpre1.PNE += tsxpre.PNE
        tsxpre1.PSV += tsxpre.PSV
        tsxpre1.prddpp += tsxpre.prddpp
        tsxpre1.MD += tsxpre.MD
        tsxpre1.PN2 += tsxpre.PN2
        tsxpre1.pohotovost += tsxpre.pohotovost
        tsxpre1.Pohotovostdoma += tsxpre.Pohotovostdoma
        tsxpre1.pn3 += tsxpre.pn3
        tsxpre1.nlpv += tsxpre.nlpv
        tsxpre1.nlnpv += tsxpre.nlnpv
        tsxpre1.nlmd += tsxpre.nlmd
        tsxpre1.rppv += tsxpre.rppv
        tsxpre1.rpnpv += tsxpre.rpnpv
        tsxpre1.zpdpv += tsxpre.zpdpv
        tsxpre1.zpdnpv += tsxpre.zpdnpv
        tsxpre1.prncpo += tsxpre.prncpo
        tsxpre1.prncno += tsxpre.prncno
        tsxpre1.prncso += tsxpre.prncso
        tsxpre1.prncne += tsxpre.prncne
        tsxpre1.prncsv += tsxpre.prncsv
        tsxpre1.prncddpp += tsxpre.prncddpp
        For j = 1 To typodchodovSC(0).pocet + 1
            tsxpre1.jednotlive_SC(j) += tsxpre.jednotlive_SC(j)
        Next
        For j = 1 To typodchodovPracovne(0).pocet + 1
            tsxpre1.jednotlive_Pracovne(j) += tsxpre.jednotlive_Pracovne(j)
        Next
        For j = 1 To typodchodovPV(0).pocet + 1
            tsxpre1.jednotlive_PV(j) += tsxpre.jednotlive_PV(j)
        Next
        For j = 1 To typodchodovNPV(0).pocet + 1
            tsxpre1.jednotlive_NPV(j) += tsxpre.jednotlive_NPV(j)
        Next
        For j = 1 To typodchodovPrestavka(0).pocet + 1
            tsxpre1.jednotlive_Prestavka(j) += tsxpre.jednotlive_Prestavka(j)
        Next
    End Sub
    Private Sub vynuluj()
        ' Clears the current records and their 2 variants but leaves the totals TSxSum1, tsxdni1
        ' and tsxpre1 untouched, so sums built by spocitaj survive.
        nulujTSX(tsxsum)
        nulujTSX(tsxdni)
        nulujTSX(tsxpre)
        nulujTSX(tsxsum2)
        nulujTSX(tsxpre2)
        nulujTSX(tsxdni2)
    End Sub
    Private Sub vynuluj1()
        ' Clears the three totals together with tsxsum and the 2 variants. tsxdni and tsxpre are
        ' not cleared here, so only vynuluj resets them.
        nulujTSX(tsxsum2)
        nulujTSX(tsxsum)
        nulujTSX(tsxpre2)
        nulujTSX(tsxdni2)
        nulujTSX(tsxdni1)
        nulujTSX(TSxSum1)
        nulujTSX(tsxpre1)
    End Sub
End Class
