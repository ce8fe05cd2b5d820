' Deletes attendance stamp rows in the Peciatky table for chosen people over a date range. When
' the form becomes visible it sets localized captions and fills a group tree, then a checkable
' list of people for the selected group. On OK, the two dates are parsed and Prepocitaj re-runs
' the same person query in the same order, so list positions line up with recordset rows. For each
' checked person it logs a change through frmMain and deletes that person's stamps dated within
' the range. The shared teraz flag stops the search and check-all handlers from reacting to each
' other's changes.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmVymaz
	Inherits System.Windows.Forms.Form


    Dim d1, d2 As Date
    Dim volny As Short
    Dim s As Short
	Dim maxdatum As Date
    Dim zmena As Boolean

    ''' <summary>
    ''' Appends one Peciatky row from the arguments, zaznamy(0).pindex and the VP-named values.
    ''' Field 6 gets only the day of od, so a start at 07:30 is stored as that day at midnight.
    ''' posledna_zmena runs after Update and before the recordset closes.
    ''' </summary>
    Private Sub zapis_do_databazy(ByRef od As Date, ByRef do1 As Date, ByRef type1 As Byte, ByRef odchod As Byte, ByRef smena As Byte, ByRef oindex As Short)
        Dim rs As DAO.Recordset
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ")
        rs.MoveLast()
        rs.AddNew()
        rs.Fields(0).Value = zaznamy(0).pindex
        rs.Fields(1).Value = od
        rs.Fields(2).Value = do1
        rs.Fields(3).Value = type1
        rs.Fields(4).Value = smena
        rs.Fields(5).Value = odchod
        rs.Fields(6).Value = DateValue(od)
        rs.Fields(7).Value = oindex
        rs.Fields(8).Value = VP8
        rs.Fields(9).Value = VP9
        rs.Fields(10).Value = VP10
        rs.Fields(11).Value = VP11
        rs.Fields(12).Value = VP12
        rs.Fields(13).Value = VP13
        rs.Fields(14).Value = VP14
        rs.Fields(15).Value = VP15
        rs.Fields(16).Value = VP16
        rs.Fields(17).Value = VP17
        rs.Fields(18).Value = VP18
        rs.Fields(19).Value = VP19
        rs.Fields(20).Value = VP20
        rs.Fields(21).Value = VP21
        rs.Fields(22).Value = VP22
        rs.Fields(23).Value = VP23
        rs.Fields(24).Value = VP24
        rs.Fields(25).Value = VP25
        rs.Fields(26).Value = VP26
        rs.Fields(27).Value = VP27
        rs.Fields(28).Value = VP28
        rs.Fields(29).Value = VP29
        rs.Fields(30).Value = VP30
        rs.Fields(31).Value = VP31
        rs.Fields(32).Value = VP32
        rs.Fields(33).Value = VP33
        rs.Fields(34).Value = VP34
        rs.Fields(35).Value = VP35
        rs.Fields(36).Value = VP36.Value
        rs.Fields(38).Value = VP38
        rs.Fields(39).Value = VP39
        rs.Fields(40).Value = VP40
        rs.Fields(41).Value = VP41
        rs.Fields(59).Value = vp56
        rs.Fields(60).Value = " "
        rs.Fields(61).Value = VP23
        rs.Fields(62).Value = VP19
        rs.Fields(65).Value = vp_65
        rs.Update()
        posledna_zmena()
        rs.Close()
    End Sub

    ''' <summary>
    ''' The explicit AfterSelect call fills the person list even when ShowGroups sets no selection
    ''' that raises the event.
    ''' </summary>
    Public Sub ShowSkupiny()
        frmMain.ShowGroups(TreeView1)
        TreeView1_AfterSelect(TreeView1, Nothing)
    End Sub
    Public Sub ShowZamestnanci()
        Dim priz1 As String
        Dim rs As DAO.Recordset

        lstPersons.Items.Clear()
        ' The node's Tag holds an SQL condition after its first seven characters, and that text
        ' becomes part of the WHERE clause.
        priz1 = Mid$(TreeView1.SelectedNode.Tag, 8)


        ' Prepocitaj must keep this filter and Name1 ordering, because it matches list positions
        ' to recordset rows by index.
        rs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 AND " & priz1 & " ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)


        If rs.EOF = True Then rs.Close() : Exit Sub
        Do While Not rs.EOF
            lstPersons.Items.Add(rs.Fields(0).Value)
            rs.MoveNext()
        Loop
        rs.Close()

    End Sub

    Private Sub Command1_Click()
        ' Answering No returns before the cursor, work state or dates are touched.
        If msgbox1("Chcete vymazat údaje ?", 4) = MsgBoxResult.No Then Exit Sub
        SetWorkState("Prebieha vymazanie obdobia")
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' A text DateValue cannot parse, or a start later than the end, jumps to chyba. That path
        ' restores the cursor and work state and shows frmtext3 while the form stays open.
        On Error GoTo chyba
        d1 = DateValue(Text1.Text)
        d2 = DateValue(Text2.Text)
        If d1 > d2 Then
            GoTo chyba
        End If
        Prepocitaj()
        msgbox1("Údaje vymazané")
        Cursor = System.Windows.Forms.Cursors.Default
        ' After the deletion the form closes, and the main form's person view is refreshed by
        ' calling its double-click handler directly.
        Me.Close()
        SetWorkState((""))
        frmMain.dbgPersons_DblClick(Nothing, New System.EventArgs())
        FileDirty = True
        Exit Sub
chyba:
        SetWorkState((""))
        Cursor = System.Windows.Forms.Cursors.Default

        msgbox1(frmtext3)

    End Sub

    ''' <summary>
    ''' Walks the same query as ShowZamestnanci, with i as the matching list index. For every
    ''' checked person it writes a change-log entry through frmMain.zapiszmenu, using SelectedName
    ''' and a text naming the range. It then deletes that person's stamps, keyed by field 9 of the
    ''' person row.
    ''' </summary>
    Private Sub Prepocitaj()

        Dim i As Short
        Dim rs As DAO.Recordset


        rs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 AND " & Mid$(TreeView1.SelectedNode.Tag, 8) & " ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)


        If rs.EOF = True Then rs.Close() : Exit Sub
        Do While Not rs.EOF
            ' i starts at zero and advances on every row, checked or not, so row n is compared
            ' with list item n.
            If lstPersons.GetItemChecked(i) = True Then
                zmenavtabulke = "Vymazane od " & d1 & " do " & d2
                zmenadatum = Now
                posldatum = ""
                SelectedName = rs.Fields("name").Value
                frmMain.zapiszmenu()


                Dim rs1 As DAO.Recordset
                ' Both sides go through datevalue, so the range is inclusive by day: a stamp at
                ' 23:59 on d2 is still deleted.
                rs1 = datadb.OpenRecordset("select * from peciatky where pindex=" & rs.Fields(9).Value & "  and datevalue(date)>= datevalue('" & d1 & "') and  datevalue(date)<= datevalue(' " & d2 & "')")
                Do While Not rs1.EOF
                    rs1.Delete()
                    rs1.MoveNext()
                Loop
                rs1.Close()
            End If
            i = i + 1
            rs.MoveNext()
        Loop
        rs.Close()

    End Sub

    ''' <summary>
    ''' Starts at the last row of sql and counts backward, up to dokolko rows. Each step moves to
    ''' the previous row and stops once that row's field 4 is not 6. For example, with field 4
    ''' values 2, 6, 6 at the end and dokolko 10, it counts the last row, then the 6 before it,
    ''' meets the 2 and returns 2.
    ''' </summary>
    Public Function zisti_kolkaty(ByRef sql As String, ByRef dokolko As Short) As Short
        Dim rs As DAO.Recordset

        rs = datadb.OpenRecordset(sql)
        rs.MoveLast()

        zisti_kolkaty = 0
        Do While Not (rs.EOF Or rs.BOF) And zisti_kolkaty < dokolko
            zisti_kolkaty = zisti_kolkaty + 1
            rs.MovePrevious()
            If Not rs.BOF And Not rs.EOF Then
                If rs.Fields(4).Value <> 6 Then Exit Do
            End If
        Loop

        rs.Close()
        rs = Nothing
    End Function


    Private Sub Command2_Click()
        Me.Close()
    End Sub
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Command2_Click()
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Command1_Click()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ShowZamestnanci()
    End Sub

	Private Sub txtSearch_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
		Dim s As Short
		Dim i, poc As Short

        ' Setting txtSearch.Text below raises this handler again; teraz = 0 makes that nested call
        ' return at once.
        If teraz = 0 Then
            Exit Sub
        End If
        teraz = 0
        lstPersons.SelectedIndex = -1

        For i = 0 To CShort(lstPersons.Items.Count - 1)
            ' The match is a case-insensitive prefix match. The first hit is selected and poc
            ' counts all hits.
            If UCase(Microsoft.VisualBasic.Left(VB6.GetItemString(lstPersons, i), Len(txtSearch.Text))) = UCase(txtSearch.Text) Then
                If lstPersons.SelectedIndex = -1 Then
                    lstPersons.SelectedIndex = i
                End If
                poc = poc + 1
            End If
        Next i

        ' With no hit, selection falls back to the local s, which is zero here, so the first item
        ' is selected.
        If lstPersons.SelectedIndex = -1 And lstPersons.Items.Count > 0 Then
            lstPersons.SelectedIndex = s
        End If

        ' With exactly one hit, the search box is filled with that full name.
        If poc = 1 Then ' ak je ako stlal sipku dole, tak naden pracovnik doplni jeho meno aj do textbox-u na vyhladavanie
            txtSearch.Text = VB6.GetItemString(lstPersons, lstPersons.SelectedIndex)
        End If

        teraz = 1

    End Sub
	
    ''' <summary>
    ''' Sets every item to the box's state, then restores the earlier selection. teraz is cleared
    ''' while the loop runs.
    ''' </summary>
    Private Sub chkVsetci_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkVsetci.CheckStateChanged
        Dim i, oznac As Short
        oznac = lstPersons.SelectedIndex
        teraz = 0
        For i = 0 To CShort(lstPersons.Items.Count - 1)
            lstPersons.SetItemChecked(i, IIf(chkVsetci.CheckState = System.Windows.Forms.CheckState.Checked, True, False))
            lstPersons.SelectedIndex = -1
        Next i
        teraz = 1
        lstPersons.SelectedIndex = oznac
    End Sub

	Private Sub lstPersons_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstPersons.SelectedIndexChanged
	End Sub

	Private Sub frmVymaz_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

	End Sub

    Private Sub frmVymaz_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating

    End Sub

    Private Sub frmVymaz_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim rs As DAO.Recordset

        ' Setup runs only when the form is shown, not when it is hidden.
        If Not Visible Then Exit Sub

        fraPersons.Text = previewframecapt
        Label3.Text = previewvyhl
        chkVsetci.Text = nastavvsetci
        OKButton.Text = novyzamok
        CancelButton_Renamed.Text = novyzamzrus
        Label2(0).Text = frmpreplabel2_0
        Label2(1).Text = frmpreplabel2_1
        prepis_jazyk(Text, frmvymaz_caption)
        prepis_jazyk(Label4.Text, frmvymaz_label4)
        ' Ascending order puts the greatest time2 last, so MoveLast reads the latest stamp into
        ' maxdatum. An empty table gets the fixed fallback instead.
        rs = datadb.OpenRecordset("select time2 from peciatky order by time2")

        If rs.EOF Then
            maxdatum = "1.1.2100"
            rs.Close()
        Else
            rs.MoveLast()
            maxdatum = DateValue(rs.Fields(0).Value)
            rs.Close()
            rs = Nothing
        End If


        ' Re-enables the search handler and clears zmena before the tree and list are refilled.
        teraz = True
        zmena = False
        ShowSkupiny()
        TreeView1_AfterSelect(TreeView1, Nothing)
    End Sub
End Class
