' Previews and prints a per-person report. A group tree is built to mirror the main form's tree.
' Selecting a node loads the matching persons into dbgPersons. Picking a person points frmMain at
' the same node and row, runs frmMain.Prezeranie, and then rebuilds the preview through
' Button1_Click. Each PrintPage call draws one page with ShowPreview and adds its number to
' cmbStrana, which drives the page navigation. The module-level counters zacni, zacni1 and ZOOM,
' and the page size values psyrka and Pvyska, are reset before every render, and VisibleChanged
' must run first because it attaches the PrintPage handler.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPreview
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' True means portrait. Button1_Click turns this into Landscape = Not
    ''' Printer_Orientation_portriat on both the printer settings and the document's page settings.
    ''' </summary>
    Dim Printer_Orientation_portriat As Boolean
    ''' <summary>
    ''' While True, the page combo and summary checkbox handlers return at once. VisibleChanged
    ''' clears it each time the form is shown.
    ''' </summary>
    Dim prekreslujem As Boolean
    ''' <summary>
    ''' Current page number. It is set to 1 on show and re-read from the page combo's text when the
    ''' summary checkbox changes.
    ''' </summary>
    Public aktSTRANA As Short
    Public pocetSTRAN As Short
	Dim i1 As String
	Public i2 As String
	''' <summary>
	''' Re-entrancy guard for txtSearch_TextChanged. It is raised while that handler writes the
	''' completed name back into the search box.
	''' </summary>
	Dim xxxx As Boolean
	Dim pages(10) As moj
	Dim pocetserie As Short
	Dim picture1_graphics As System.Drawing.Graphics
	
	
	''' <summary>
	''' Enforces From &lt;= To on the page range. With Text1 "5" and Text2 "3", focus returns to
	''' Text2. If either box is empty or non-numeric, nothing is checked.
	''' </summary>
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		If IsNumeric(Text1.Text) = True And IsNumeric(Text2.Text) = True Then
			If CShort(Text1.Text) > CShort(Text2.Text) Then Text2.Focus()
		End If
	End Sub
	
	''' <summary>
	''' Same check when leaving the From box, but focus returns to Text1.
	''' </summary>
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		If IsNumeric(Text1.Text) = True And IsNumeric(Text2.Text) = True Then
			If CShort(Text1.Text) > CShort(Text2.Text) Then Text1.Focus()
		End If
	End Sub
	
	Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
		
		If TreeView1.SelectedNode Is Nothing Then Exit Sub
		' The filter is the node's Tag from its 8th character on. When SelDatabase is above 1, a
		' state test is appended: SelDatabase 2 gives "State = 1" and 3 gives "State = 0".
		PersonsRS.Filter = Mid(TreeView1.SelectedNode.Tag, 8) & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, "")
		SelPersRS = PersonsRS.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
		' The snapshot has already been taken with the filter applied. Clearing it here keeps
		' later opens of PersonsRS unfiltered.
		PersonsRS.Filter = ""
		Call ShowPersons()
		
		' Both tests together mean at least two rows. Only then does the cursor move to column 1.
		If dbgPersons.Rows > 0 And 1 < dbgPersons.Rows Then
			dbgPersons.Col = 1
		End If
	End Sub
	
	''' <summary>
	''' Allows digits 0-9 and Backspace (8) only. Any other key becomes Chr(0) and is marked
	''' Handled, so it never reaches the box.
	''' </summary>
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If (KeyAscii < Asc("0") Or KeyAscii > Asc("9")) And KeyAscii <> 8 Then
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If (KeyAscii < Asc("0") Or KeyAscii > Asc("9")) And KeyAscii <> 8 Then
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Incremental search on column 0. The typed prefix is compared case-insensitively with each
	''' row's name, the first match is selected and scrolled to the top, and every match is counted.
	''' </summary>
	Private Sub txtSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
		
		Dim i, pozicia As Short
		
		If xxxx Then Exit Sub
		pozicia = 0
		
		If txtSearch.Text <> "" Then
			With dbgPersons
				For i = 0 To .Rows - 1
					' TextArray is flat, indexed row * Cols + column. With 3 columns, row 2 starts
					' at index 6.
					If UCase(txtSearch.Text) = UCase(Strings.Left(.get_TextArray(i * .Cols + 0), Len(txtSearch.Text))) Then
						If pozicia = 0 Then
							.Row = i
							.ColSel = .Cols - 1
							.TopRow = i
						End If
						pozicia = pozicia + 1
					End If
				Next 
			End With
			' Only one match completes the box with that full name. The guard flag stops the
			' resulting TextChanged from searching again.
			If pozicia = 1 Then
				xxxx = True
				txtSearch.Text = dbgPersons.get_TextArray(dbgPersons.Cols * dbgPersons.Row)
				xxxx = False
			End If
		End If
	End Sub
	
	Private Sub cmbStrana_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStrana.SelectedIndexChanged
		
		If prekreslujem = True Then Exit Sub
		
		' Combo index and StartPage are both zero-based. Item i holds the text i + 1.
		PrintPreviewControl1.StartPage = cmbStrana.SelectedIndex
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		On Error GoTo ErrHandler
		' The help path must be in WebString before zobraz_help is called. Any failure here shows
		' message text69 instead.
		WebString = "\Help\Okna\Nahlad_na_tlac.htm"
        frmHelp.zobraz_help()
		frmHelp.Width = VB6.TwipsToPixelsX(5500)
		frmHelp.Height = VB6.TwipsToPixelsY(3500)
        frmHelp.ShowDialog()
		Exit Sub
		
ErrHandler: 
		msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub
	
	Private Sub cmdZtvor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZtvor.Click
		Me.Close()
	End Sub
	
	
	Private Sub Cmdtlac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdtlac.Click
		
		Dim i As Short
		
		If dbgPersons.Rows = 0 Then Exit Sub
		
		' Defaults cover pages 1 to 999. Under Resume Next, an empty, non-numeric or oversized
		' entry makes CShort fail, so the assignment is skipped and the default stays.
		tlac_od = 1
		tlac_do = 999
		
		On Error Resume Next
		
		cmbStrana.Items.Clear()
		zacni = 0
		zacni1 = 0
		tlac_od = CShort(Text1.Text)
		tlac_do = CShort(Text2.Text)
		
		' The range is copied into the settings so the dialog shows it. The user's choices are
		' copied back only on OK.
		PrintDocument1.PrinterSettings.FromPage = tlac_od
		PrintDocument1.PrinterSettings.ToPage = tlac_do
		PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
		
		If PrintDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
		
		' And binds tighter than Or. The test reads Col = 0 Or (Cols > 5 And PrintingType 4 or 5).
		' In that case only the current preview is printed once.
		If dbgPersons.Col = 0 Or frmMain.dbgDoch.Cols > 5 And (PrintingType = 4 Or PrintingType = 5) Then
			PrintDocument1.Print()
			
			Exit Sub
		End If
		
		frmMain.TreeView1.SelectedNode = najdi_to_iste(TreeView1, frmMain.TreeView1, TreeView1.SelectedNode)
		Call dbgPersons_DblClick(dbgPersons, New System.EventArgs())
		
		' Prints one document per person in the main form's list. The page list and counters are
		' reset each time because PrintPage takes the page index from the combo's item count.
		For i = 0 To frmMain.dbgPersons.Rows - 1
			
			cmbStrana.Items.Clear()
			zacni = 0
			zacni1 = 0
			frmMain.dbgPersons.Row = i
			frmMain.Prezeranie()
			
			PrintDocument1.Print()
		Next 
		
	End Sub
	
	''' <summary>
	''' A single click does the same as a double click once the main form's tree is pointed at the
	''' matching node.
	''' </summary>
	Private Sub dbgPersons_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgPersons.ClickEvent
		
		frmMain.TreeView1.SelectedNode = najdi_to_iste(TreeView1, frmMain.TreeView1, TreeView1.SelectedNode)
		Call dbgPersons_DblClick(dbgPersons, New System.EventArgs())
	End Sub
	
	''' <summary>
	''' Syncs the chosen row into frmMain, recomputes there, then regenerates the preview. Row and
	''' column are saved first and restored afterwards so the user's cell stays selected.
	''' </summary>
	Private Sub dbgPersons_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgPersons.DblClick
		
		Dim AA1, AA2 As Short
		
		If dbgPersons.Rows = 0 Then Exit Sub
		frmMain.dbgPersons.Row = dbgPersons.Row
		AA1 = dbgPersons.Row
		AA2 = dbgPersons.Col
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		frmMain.Prezeranie()
		Call Button1_Click(Nothing, Nothing)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		dbgPersons.Row = AA1
		dbgPersons.Col = AA2
		dbgPersons.Focus()
	End Sub
	
	Private Sub dbgpersons_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgPersons.Enter
		
		If i2 = "uuu" Then
			Dim yyyu1 As String = "kk"
			
		End If
		
	End Sub
	
	Private Sub dbgPersons_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgPersons.Scroll
	
		Dim i As Short
        Dim posledny As Byte
        ' Finds the highest visible column index. The label then shows that column's caption; for
        ' example, columns 0-3 visible gives 3, which shows mnuViewCell(1).
        For i = 0 To dbgPersons.Cols - 1
            If dbgPersons.get_ColIsVisible(i) Then posledny = i
        Next
        If posledny = 0 Then lblPersoncell.Text = novyzamlab(0)
        If posledny = 2 Then lblPersoncell.Text = novyzamnastup
        If posledny = 1 Then lblPersoncell.Text = novyzamlab(2)
        If posledny = 3 Then lblPersoncell.Text = frmMain.mnuViewCell.Item(1).Text
        If posledny = 4 Then lblPersoncell.Text = frmMain.mnuViewCell.Item(2).Text
        If posledny = 5 Then lblPersoncell.Text = frmMain.mnuViewCell.Item(3).Text
        If posledny = 6 Then lblPersoncell.Text = frmMain.mnuViewCell.Item(4).Text
        If posledny = 7 Then lblPersoncell.Text = frmMain.mnuViewCell.Item(5).Text

	End Sub
	
	Private Sub frmPreview_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' Turns the main grids' redraw back on; VisibleChanged and the summary checkbox handler
		' switch it off while they work.
		frmMain.dbgDoch.Redraw = True
		frmMain.dbgDoch.Redraw = True
		frmMain.dbgSumar.Redraw = True
		frmMain.dbgSumar.Redraw = True
	End Sub
	
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		
		
	End Sub
	
	Private Sub Toolbar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar1_Button4.Click, _Toolbar1_Button3.Click, _Toolbar1_Button2.Click, _Toolbar1_Button1.Click
		
		Dim Button As System.Windows.Forms.ToolStripItem = eventSender
		
		On Error GoTo ErrHandler
		' Tags are compared case-sensitively with "Portrait" and "landscape". Any other button
		' keeps the current orientation but still reapplies the layout and re-renders.
		Select Case Button.Tag
			Case "Portrait"
				Printer_Orientation_portriat = True
				
			Case "landscape"
				Printer_Orientation_portriat = False
				
		End Select
		
		
		' Items 1 and 3 act as a radio pair. Portrait is a 305x418 preview at (4,7); landscape is
		' 418x305 at top 40 and keeps the current Left.
		If Printer_Orientation_portriat = True Then
			CType(Toolbar1.Items(1), System.Windows.Forms.ToolStripButton).Checked = True
			CType(Toolbar1.Items(3), System.Windows.Forms.ToolStripButton).Checked = False
			PrintPreviewControl1.Left = 4
			PrintPreviewControl1.Top = 7
			PrintPreviewControl1.Height = 418
			PrintPreviewControl1.Width = 305
		Else
			
			CType(Toolbar1.Items(1), System.Windows.Forms.ToolStripButton).Checked = False
			CType(Toolbar1.Items(3), System.Windows.Forms.ToolStripButton).Checked = True
			PrintPreviewControl1.Top = 40
			PrintPreviewControl1.Height = 305
			PrintPreviewControl1.Width = 418
		End If
		
        ' Re-renders with the new orientation. Errors in this handler jump to an empty handler and
        ' are ignored.
        Button1_Click(Nothing, Nothing)

		
		Exit Sub
ErrHandler: 
		
	End Sub
	
	Private Sub txtSearch_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
		
		Dim i As Short
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' On Enter (13), the first row whose name starts with the text is selected. Setting i to
		' Rows makes Next step past the end, which stops the scan at that first match.
		If KeyCode = 13 And txtSearch.Text <> "" Then
			With dbgPersons
				For i = 0 To .Rows - 1
					If UCase(txtSearch.Text) = UCase(Strings.Left(.get_TextArray(i * .Cols + 0), Len(txtSearch.Text))) Then
						.Row = i
						.ColSel = .Cols - 1
						i = .Rows
					End If
				Next 
			End With
		End If
		
	End Sub
	
	Private Sub ShowPersons()
		
		Dim i, J, Columns As Short
		Dim ShowPersons As Object
		
		' An empty recordset (BOF) leaves the grid with zero rows, and the method returns.
		If SelPersRS.BOF Then
			dbgPersons.Rows = 0
			ShowPersons = False
			Exit Sub
		End If
		
		' One fixed name column plus one column per enabled ViewCell(1..7).
		Columns = 1
		For i = 1 To 7
			If ViewCell(i) = True Then Columns = Columns + 1
		Next 
		
		With dbgPersons
			.Redraw = False
			.Cols = Columns
			
			For i = 0 To .Cols - 1
				' Every column is made as wide as the whole grid, converted to twips, so each
				' column fills the visible width.
				.set_ColWidth(i, VB6.PixelsToTwipsX(dbgPersons.Width))
				.set_ColAlignment(i, 1)
			Next 
			
			' A DAO snapshot's RecordCount is complete only after moving to the last record, so
			' MoveLast comes first and MoveFirst rewinds afterwards.
			SelPersRS.MoveLast()
			.Rows = SelPersRS.RecordCount
			SelPersRS.MoveFirst()
			
			i = 0
			Do While Not SelPersRS.EOF
				
				.set_TextArray(i * .Cols + 0, SelPersRS.Fields.Item(0).Value)
				
				
				' Optional columns follow the order ViewCell 6, 7, 1, 2, 3, 4, 5, reading fields
				' 2, 3, 5, 6, 7, 13, 14. With only 7 and 2 enabled, column 1 shows field 3 and
				' column 2 shows field 6. Appending "" turns Null into an empty string.
				J = 1
				
				If ViewCell(6) = True Then
					.set_TextArray(i * .Cols + J, SelPersRS.Fields.Item(2).Value & "")
					J = J + 1
				End If
				If ViewCell(7) = True Then
					.set_TextArray(i * .Cols + J, SelPersRS.Fields.Item(3).Value & "")
					J = J + 1
				End If
				If ViewCell(1) = True Then
					.set_TextArray(i * .Cols + J, SelPersRS.Fields.Item(5).Value & "")
					J = J + 1
				End If
				If ViewCell(2) = True Then
					.set_TextArray(i * .Cols + J, SelPersRS.Fields.Item(6).Value & "")
					J = J + 1
				End If
				If ViewCell(3) = True Then
					.set_TextArray(i * .Cols + J, SelPersRS.Fields.Item(7).Value & "")
					J = J + 1
				End If
				If ViewCell(4) = True Then
					.set_TextArray(i * .Cols + J, SelPersRS.Fields.Item(13).Value & "")
					J = J + 1
				End If
				If ViewCell(5) = True Then
					.set_TextArray(i * .Cols + J, SelPersRS.Fields.Item(14).Value & "")
				End If
				i = i + 1
				SelPersRS.MoveNext()
			Loop 
			.Redraw = True
		End With
		ShowPersons = True
	End Sub
	
	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
		' Both zoom values are set again for every page. The page index passed to ShowPreview is
		' the number of pages already listed in the combo.
		ZOOM = 15
		ZOOM1 = 40
		e.HasMorePages = ShowPreview(e.Graphics, Check1.CheckState, chkSumar.CheckState, cmbStrana.Items.Count)
		
		cmbStrana.Items.Add(CStr(cmbStrana.Items.Count + 1))
		
		
		' Stops after the 101st page: the check runs after adding, so it fires once the count
		' reaches 101.
		If cmbStrana.Items.Count > 100 Then
			e.HasMorePages = False
		End If
		
	End Sub
	
	
	
	''' <summary>
	''' Returns the node in treeview1 at the same position as x1 in parent_treeview. It recurses up
	''' to Nodes(0) and then walks back down by child Index; for example, root &gt; child 0 &gt;
	''' child 2 maps to treeview1.Nodes(0).Nodes(0).Nodes(2). x1 must be Nodes(0) or below it, and
	''' both trees must have the same shape down that path.
	''' </summary>
	Private Function najdi_to_iste(ByVal parent_treeview As System.Windows.Forms.TreeView, ByVal treeview1 As System.Windows.Forms.TreeView, ByVal x1 As System.Windows.Forms.TreeNode) As System.Windows.Forms.TreeNode
		
		If x1.Equals(parent_treeview.Nodes(0)) Then
			najdi_to_iste = treeview1.Nodes(0)
		Else
			Dim otec As System.Windows.Forms.TreeNode
			otec = najdi_to_iste(parent_treeview, treeview1, x1.Parent)
			najdi_to_iste = otec.Nodes((x1.Index))
		End If
	End Function
	
	Private Sub frmPreview_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
	End Sub
	
	Private Sub chkSumar_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSumar.CheckStateChanged
		
		If prekreslujem = True Then Exit Sub
		
		frmMain.dbgDoch.Redraw = False
		frmMain.dbgSumar.Redraw = False
		' Checked (1) turns summary output on through the global SumarV. Invalidate then repaints
		' the preview with the new setting.
		If chkSumar.CheckState = 1 Then
			SumarV = True
		Else
			SumarV = False
		End If
		
		
		If cmbStrana.Text <> "" Then
			aktSTRANA = cmbStrana.Text
		End If
		PrintPreviewControl1.Invalidate()
		
		frmMain.dbgDoch.Redraw = True
		frmMain.dbgSumar.Redraw = True
	End Sub
	
	Private Sub tbPersons_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbPersons_Button13.Click, _tbPersons_Button12.Click, _tbPersons_Button11.Click, _tbPersons_Button10.Click, _tbPersons_Button9.Click, _tbPersons_Button8.Click, _tbPersons_Button7.Click, _tbPersons_Button6.Click, _tbPersons_Button5.Click, _tbPersons_Button4.Click, _tbPersons_Button3.Click, _tbPersons_Button2.Click, _tbPersons_Button1.Click
		Dim Button As System.Windows.Forms.ToolStripItem = eventSender
		
		' Page buttons move through the combo, whose handler sets StartPage. "Pred" changes
		' StartPage directly and then syncs the combo.
		Select Case Button.Tag
			Case "Prva"
				cmbStrana.SelectedIndex = 0
			Case "Pred"
				If PrintPreviewControl1.StartPage > 0 Then
					PrintPreviewControl1.StartPage = PrintPreviewControl1.StartPage - 1
					cmbStrana.SelectedIndex = PrintPreviewControl1.StartPage
					cmbStrana.Text = VB6.GetItemString(cmbStrana, cmbStrana.SelectedIndex)
				End If
			Case "Nasl"
				If cmbStrana.SelectedIndex + 1 <= cmbStrana.Items.Count - 1 Then cmbStrana.SelectedIndex = cmbStrana.SelectedIndex + 1
			Case "Posl"
				cmbStrana.SelectedIndex = cmbStrana.Items.Count - 1
			Case "Minus"
				' Zoom halves while above 1 and doubles while below 3. Starting from 1.5, Minus
				' gives 0.75, which unchecks and disables item 9; Plus at 0.75 re-enables item 9
				' and doubles back to 1.5.
				If PrintPreviewControl1.Zoom > 1 Then
					PrintPreviewControl1.Zoom = PrintPreviewControl1.Zoom / 2
					If PrintPreviewControl1.Zoom = 3 / 4 Then
						CType(tbPersons.Items(9), System.Windows.Forms.ToolStripButton).Checked = False 
						Call tbPersons.Refresh()
						tbPersons.Items.Item(9).Enabled = False
					End If
				End If
			Case "Plus"
				If PrintPreviewControl1.Zoom = 3 / 4 Then
					tbPersons.Items.Item(9).Enabled = True
				End If
				
				If PrintPreviewControl1.Zoom < 3 Then PrintPreviewControl1.Zoom = PrintPreviewControl1.Zoom * 2
				
			Case "Print"
				Call Cmdtlac_Click(cmdtlac, New System.EventArgs())
		End Select
    End Sub
	
	Private Sub ScrollBoxX1_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX1.onmousewheel
		
		' One wheel notch scrolls one row. A negative delta scrolls down, stopping at the last
		' row; a positive delta scrolls up, stopping at FixedRows.
		If eventArgs.wheeldelta < 0 Then
			If dbgPersons.TopRow < dbgPersons.Rows - 1 Then
				dbgPersons.TopRow = dbgPersons.TopRow + 1
			End If
		Else
			If dbgPersons.TopRow > dbgPersons.FixedRows Then
				dbgPersons.TopRow = dbgPersons.TopRow - 1
			End If
		End If
		
	End Sub
	
	Private Sub ScrollBoxX2_OnCanResize(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_OnCanResizeEvent) Handles ScrollBoxX2.OnCanResize
	End Sub
	
	Private Sub ScrollBoxX2_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX2.onmousewheel
		
	End Sub
	
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		' Starts every render from page 0. PrintPage reads the combo's count and the zacni
		' counters as its position.
		cmbStrana.Items.Clear()
		zacni = 0
		zacni1 = 0
		PrintDocument1.Dispose()
		PrintDocument1.DocumentName = "Obtavio Dochádzkomer 2012"
		
		PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = Not Printer_Orientation_portriat
		PrintDocument1.DefaultPageSettings.Landscape = Not Printer_Orientation_portriat
		' psyrka is always the horizontal width as the page is turned. In landscape, the printable
		' area's height and width are swapped.
		If PrintDocument1.DefaultPageSettings.Landscape Then
			psyrka = PrintDocument1.DefaultPageSettings.PrintableArea.Height
			Pvyska = PrintDocument1.DefaultPageSettings.PrintableArea.Width
		Else
			psyrka = PrintDocument1.DefaultPageSettings.PrintableArea.Width
			Pvyska = PrintDocument1.DefaultPageSettings.PrintableArea.Height
		End If
		' Mono reports no printable area (0 x 0); the page's size stands in for it.
		If psyrka = 0 Then psyrka = PrintDocument1.DefaultPageSettings.Bounds.Width : Pvyska = PrintDocument1.DefaultPageSettings.Bounds.Height
		
		' Makes the preview control regenerate its pages, which runs PrintPage again from the
		' first page.
		PrintPreviewControl1.InvalidatePreview()
		
	End Sub
	
	Private Sub PrintDocument1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintDocument1.Disposed
		
	End Sub
	
	Private Sub frmPreview_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
		' Full setup each time the form becomes visible. Hiding the form returns at once.
		If Not Me.Visible Then Exit Sub
        Dim i, J As Short
        Dim Printer As Object

		Printer = New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer()
		
		prekreslujem = False
        xxxx = False
		' Every show starts in portrait, with the page size read for that orientation.
		Printer_Orientation_portriat = True
		PrintDocument1.DefaultPageSettings.Landscape = Not Printer_Orientation_portriat
		psyrka = PrintDocument1.DefaultPageSettings.PrintableArea.Width
		Pvyska = PrintDocument1.DefaultPageSettings.PrintableArea.Height
		If psyrka = 0 Then psyrka = PrintDocument1.DefaultPageSettings.Bounds.Width : Pvyska = PrintDocument1.DefaultPageSettings.Bounds.Height
		
        PrewI = 0
        frmMain.dbgDoch.Redraw = False
        frmMain.dbgSumar.Redraw = False
		
		
		TreeView1.Nodes.Clear()
		' Rebuilds the group tree with the main form's routine and selects the node that matches
		' the main form's selection.
		Call frmMain.ShowGroups(TreeView1, Nothing, Nothing, Nothing)
        TreeView1.SelectedNode = najdi_to_iste(frmMain.TreeView1, TreeView1, frmMain.TreeView1.SelectedNode)
		
        ' Copies the main form's row, clamped to the last row. Main row 7 with 5 rows here gives
        ' row 4.
        If frmMain.dbgPersons.Row > 0 Then dbgPersons.Row = IIf(frmMain.dbgPersons.Row < dbgPersons.Rows, frmMain.dbgPersons.Row, dbgPersons.Rows - 1)

		' Loads the persons for the node that is now selected.
		Call Me.TreeView1_AfterSelect(TreeView1, Nothing)
		
		SumarV = True
		SumarD = True
		If SumarV = True Then
			chkSumar.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			chkSumar.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If SumarD = True Then
			Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		
		ZOOM = 3
		
		PrewI = 0
		PrewS = 0
		' With ZOOM 3, this is 1000 / 3 = 333.33, which CShort rounds to 333.
		PrewY = CShort(1000 / ZOOM)
		zacni = 0
		zacni1 = zacni
		
		aktSTRANA = 1
		cmbStrana.Text = CStr(aktSTRANA)
		cmbStrana.Items.Clear()
		
		pocetserie = 1
		zacni = zacni1
		zacni = zacni1

		PrewY = CShort(1000 / ZOOM)
		aktSTRANA = 1
		
		frmMain.dbgDoch.Redraw = True
		frmMain.dbgSumar.Redraw = True
		
		Text = previewcpt
		chkSumar.Text = previewsum
		Label1.Text = previewstrana
		Label3.Text = previewvyhl
		cmdHelp.Text = previewhelp
		cmdZtvor.Text = previewzrus
		fraPersons.Text = previewframecapt
		lblPersoncell.Text = novyzamlab(0)
		
		J = 0
		For i = 0 To 12
			' Only items that already have a tooltip take the next localized text, so items with
			' empty tooltips do not use up an entry of previewtooltip.
			If tbPersons.Items.Item(i).ToolTipText <> "" Then
				tbPersons.Items.Item(i).ToolTipText = previewtooltip(J)
				J = J + 1
			End If
		Next 
		Toolbar1.Items(1).ToolTipText = previewportrait
		Toolbar1.Items(3).ToolTipText = previewladscape
		Check1.Text = previewdochadzka
		
        TreeView1.SelectedNode = najdi_to_iste(frmMain.TreeView1, TreeView1, frmMain.TreeView1.SelectedNode)
        If dbgPersons.Rows > frmMain.dbgPersons.Row Then dbgPersons.Row = frmMain.dbgPersons.Row
        dbgPersons.Col = 0
        ' Setting SelectedNode reloads the persons list through AfterSelect. When both conditions
        ' hold, the later one wins and the first root node is selected.
        If posldatum <> "" Then
            TreeView1.SelectedNode = TreeView1.Nodes.Item(1)
            dbgPersons.Col = 1
        End If
        If frmMain.dbgDoch.Cols <= 5 Then
            TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
            dbgPersons.Col = 1
        End If
        PrintDocument1.DocumentName = "Obtavio Dochádzkomer 2012"

        ' Removing before adding keeps exactly one PrintPage handler attached, however many times
        ' the form is shown.
        RemoveHandler PrintDocument1.PrintPage, AddressOf Me.PrintDocument1_PrintPage
        AddHandler PrintDocument1.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf Me.PrintDocument1_PrintPage)


		
		prepis_jazyk(cmdtlac.Text, frmpreview_cmdtlac)
		prepis_jazyk(Label4.Text, frmpreview_label4)
		prepis_jazyk(Label2.Text, frmpreview_label2)
		
	End Sub
End Class
