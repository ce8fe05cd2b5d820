' Menu, toolbar and grid-editing handlers for the main form. Menu items open modal dialogs, and
' one sends a length-prefixed request over the shared socket client. Toolbar drop-down items pass
' their Tag through tbToolbar_Butto. That routine leaves a filter fragment in pom_podmienka and a
' caption in pom_GetPrezCaption, then opens a report through mnuDataShow_Click, so those fields
' must be set before that call. The remaining handlers drive the person search box and the split
' between the two grids. They also manage the in-cell editors (combo1, UserControl11, Combo3):
' mshflexgridedit places them over a cell, and they commit by sending Enter to editkeycode.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	
	
	''' <summary>
	''' Each dialog is created, shown modally so this handler blocks until it closes, and then
	''' disposed. The variable is a late-bound Object, so dispose is resolved at run time.
	''' </summary>
	Sub mnuVlož_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVlož.Click
		Dim uu As Object
		uu = New frmVloz()
		uu.ShowDialog()
		uu.dispose
	End Sub
	
	Sub mnuVymaz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVymaz.Click
		Dim uu As Object
		uu = New frmVymaz()
		uu.ShowDialog()
		uu.dispose
	End Sub
	
	''' <summary>
	''' With On Error Resume Next, an error while creating or showing frmLog moves on to the next
	''' statement instead of reaching the caller.
	''' </summary>
	Sub mnuvypis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuvypis.Click
		'UPGRADE_WARNING: On Error Resume Next has a new behavior. Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1026.htm'
		On Error Resume Next
		Dim uu As Object
		uu = New frmLog()
		uu.ShowDialog()
		uu.dispose
	End Sub
	
	'UPGRADE_WARNING: Handles mnuvypis.Click has a new behavior. Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1001.htm'

    Sub mnuzober_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuzober.Click
        ' Builds the request from fields that each start with a four-column, space-padded decimal
        ' length. For example, a FileName of "abc.txt" gives "   7abc.txt". The string is then
        ' sent once and the connection is closed.
        Dim s As String
        s = VB.Len(FileName)
        ' Assigning Len to a String turns the number into text. The padding assumes every value is
        ' shorter than 10000 characters, so its length fits in four columns.
        s = Space(4 - Len(s)) & s & FileName
        Dim ss As String
        ss = VB.Len(Vzajomny_Server.LocalIP)
        ss = Space(4 - Len(ss)) & ss & Vzajomny_Server.LocalIP
        s = s & ss
        ss = VB.Len(CStr(Vzajomny_Server.LocalPort))
        ss = Space(4 - Len(ss)) & ss & Vzajomny_Server.LocalPort
        s = s & ss
        ss = VB.Len("chcem")
        ' Only the length "   5" is added here. The literal "chcem" itself is appended on the next
        ' step, ending the message.
        ss = Space(4 - Len(ss)) & ss
        s = s & ss
        s = s & "chcem"

        ' The target comes from the shared temp_localip and temp_localport, not from
        ' Vzajomny_Server, whose address and port only go inside the message. temp_localport must
        ' be convertible by CInt.
        Vzajomny_client.RemoteHost = temp_localip
        Vzajomny_client.RemotePort = CInt(temp_localport)

        ' Connect, SendData and CloseSck run back to back. The data is sent on a connection that
        ' is opened and closed within this handler.
        Vzajomny_client.Connect()
        Vzajomny_client.SendData(s)
        Vzajomny_client.CloseSck()
        ' frmOznam is shown modelessly, and only when aut_doplnenie is False.
        If Not aut_doplnenie Then frmOznam.Show()

        cislo_zrus = False
    End Sub
	
	''' <summary>
	''' Maps a toolbar tag to a report call. Suffix "_0" runs the report unfiltered, and "_1" limits
	''' it to rows whose Dodvodine is null or 0. A type code such as "PV7" limits it to Dodvodine =
	''' 7.
	''' </summary>
	Sub tbToolbar_Butto(ByVal s1 As String)
		
		' The filter is cleared first so that a condition from an earlier click cannot leak into
		' this report.
		pom_podmienka = ""
		Dim i As Short
		
		
		Select Case UCase(s1)
			'fond bol - asi pozostatok byvaleho programu
			Case "FONDODP" 
				mnuspolsumar_predtym(False, 1)
			Case "FONDNEOPR" 
				mnuspolsumar_predtym(False, 2)
			Case "FOND NAVIAC" 
				mnuspolsumar_predtym(False, 3)
				
			Case "NLSPOLU"
				mnuDataShow1_Click(mnuDataShow1.Item(11), New System.EventArgs())
			Case "NLPV"
				mnuDataShow1_Click(mnuDataShow1.Item(12), New System.EventArgs())
			Case "NLNPV"
				mnuDataShow1_Click(mnuDataShow1.Item(13), New System.EventArgs())
			Case "NLMD"
				mnuDataShow1_Click(mnuDataShow1.Item(14), New System.EventArgs())
				
			Case "ONESPREST"
				mnuDataShow_Click(15)
			Case "SKOROPREST"
				mnuDataShow_Click(14)
				
			Case "ONESPRICH"
				mnuDataShow_Click(54)
				
			Case "SPRSPOLU"
				mnuDataShow_Click(37)
			Case "RPPVSPOLU"
				mnuDataShow_Click(38)
			Case "RPPV"
				mnuDataShow_Click(44)
			Case "RPNPV"
				mnuDataShow_Click(45)
			Case "ZPDPVSPOLU"
				mnuDataShow_Click(39)
			Case "ZPDPV"
				mnuDataShow_Click(46)
			Case "ZPDNPV"
				mnuDataShow_Click(47)
			Case "PNSPOLU"
				mnuDataShow_Click(77)
				
			Case "PN_1"
				mnuDataShow_Click(48)
			Case "PN_2"
				mnuDataShow_Click(49)
			Case "PN_3"
				mnuDataShow_Click(50)
			Case "POH_1"
				mnuDataShow_Click(51)
			Case "POH_2"
				mnuDataShow_Click(52)
			Case "POH_3"
				mnuDataShow_Click(53)
				
				
				
				'----------------------------------- pracovny volno
			Case "PV_0"
				mnuDataShow_Click(4)
			Case "PV_1"
				' The fragment ends in "and" so it can be joined ahead of further conditions. It
				' is held in shared state for the report routine called next.
				pom_podmienka = "(isnull(Dodvodine) or Dodvodine = 0 ) and "
				mnuDataShow_Click(4)
				
				
				'----------------------------------- neprac. volno
				
			Case "NPV_0"
				mnuDataShow_Click(6)
			Case "NPV_1"
				pom_podmienka = "(isnull(Dodvodine) or Dodvodine = 0 ) and "
				mnuDataShow_Click(6)
				
				'-------------------------------------pracovna cesta
			Case "PC_0"
				mnuDataShow_Click(56)
			Case "PC_1"
				pom_podmienka = "(isnull(Dodvodine) or Dodvodine = 0 ) and "
				mnuDataShow_Click(56)
				
				
				'-------------------------------------sluzobna cesta
				
				
			Case "SC_0"
				mnuDataShow_Click(55)
			Case "SC_1"
				pom_podmienka = "(isnull(Dodvodine) or Dodvodine = 0 ) and "
				mnuDataShow_Click(55)
				
				
			Case Else
				' Only the Select uses UCase, so these prefix tests are case-sensitive. The text
				' after the prefix must be numeric, or CShort raises an error. "NPV…" tags fail
				' this test because their first two letters are "NP".
				If VB.Left(s1, 2) = "PV" And Mid(s1, 3, 1) <> "_" Then
					' Element 0 of each table holds the count in pocet, and entries are scanned
					' from 1 through pocet+1. If no entry matches, pom_podmienka stays empty and
					' the report runs unfiltered.
					For i = 1 To typodchodovPV(0).pocet + 1
						If typodchodovPV(i).Reprezentovane = CShort(Mid(s1, 3)) Then
							pom_podmienka = "(not isnull(Dodvodine) and Dodvodine = " & Mid(s1, 3) & " ) and "
							pom_GetPrezCaption = typodchodovPV(i).popis
						End If
					Next 
					' The break-type table is searched as well. A match here replaces the caption
					' found in the first table.
					For i = 1 To typodchodovPrestavka(0).pocet + 1
						If typodchodovPrestavka(i).Reprezentovane = CShort(Mid(s1, 3)) Then
							pom_GetPrezCaption = typodchodovPrestavka(i).popis
							pom_podmienka = "(not isnull(Dodvodine) and Dodvodine = " & Mid(s1, 3) & " ) and "
						End If
					Next 
					mnuDataShow_Click(4)
				End If
				If VB.Left(s1, 2) = "PC" And Mid(s1, 3, 1) <> "_" Then
					For i = 1 To typodchodovPracovne(0).pocet + 1
						If typodchodovPracovne(i).Reprezentovane = CShort(Mid(s1, 3)) Then
							pom_podmienka = "(not isnull(Dodvodine) and Dodvodine = " & Mid(s1, 3) & " ) and "
							pom_GetPrezCaption = typodchodovPracovne(i).popis
						End If
					Next 
					For i = 1 To typodchodovPrestavka(0).pocet + 1
						If typodchodovPrestavka(i).Reprezentovane = CShort(Mid(s1, 3)) Then
							pom_GetPrezCaption = typodchodovPrestavka(i).popis
							pom_podmienka = "(not isnull(Dodvodine) and Dodvodine = " & Mid(s1, 3) & " ) and "
						End If
					Next 
					mnuDataShow_Click(56)
				End If
				If VB.Left(s1, 2) = "SC" And Mid(s1, 3, 1) <> "_" Then
					For i = 1 To typodchodovSC(0).pocet + 1
						If typodchodovSC(i).Reprezentovane = CShort(Mid(s1, 3)) Then
							pom_GetPrezCaption = typodchodovSC(i).popis
							pom_podmienka = "(not isnull(Dodvodine) and Dodvodine = " & Mid(s1, 3) & " ) and "
						End If
					Next 
					mnuDataShow_Click(55)
				End If
				' Unlike the PV, PC and SC branches, a match in the break-type table below changes
				' only the caption. The Dodvodine condition still comes from the NPV table alone.
				If VB.Left(s1, 3) = "NPV" And Mid(s1, 4, 1) <> "_" Then
					For i = 1 To typodchodovNPV(0).pocet + 1
						If typodchodovNPV(i).Reprezentovane = CShort(Mid(s1, 4)) Then
							pom_GetPrezCaption = typodchodovNPV(i).popis
							pom_podmienka = "(not isnull(Dodvodine) and Dodvodine = " & Mid(s1, 4) & " ) and "
						End If
					Next 
					For i = 1 To typodchodovPrestavka(0).pocet + 1
						If typodchodovPrestavka(i).Reprezentovane = CShort(Mid(s1, 4)) Then
							pom_GetPrezCaption = typodchodovPrestavka(i).popis
						End If
					Next 
					mnuDataShow_Click(6)
				End If
		End Select
	End Sub
	
	Private Sub tbToolbar_ButtonMenuClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbToolbar_Button30_ButtonMenu1.Click, _tbToolbar_Button30_ButtonMenu2.Click, _tbToolbar_Button30_ButtonMenu3.Click, _tbToolbar_Button36_ButtonMenu1.Click, _tbToolbar_Button36_ButtonMenu2.Click, _tbToolbar_Button36_ButtonMenu3.Click, _tbToolbar_Button36_ButtonMenu4.Click, _tbToolbar_Button39_ButtonMenu1.Click, _tbToolbar_Button39_ButtonMenu2.Click, _tbToolbar_Button39_ButtonMenu3.Click, _tbToolbar_Button47_ButtonMenu1.Click, _tbToolbar_Button47_ButtonMenu2.Click, _tbToolbar_Button47_ButtonMenu3.Click, _tbToolbar_Button47_ButtonMenu4.Click, _tbToolbar_Button48_ButtonMenu1.Click, _tbToolbar_Button48_ButtonMenu2.Click, _tbToolbar_Button48_ButtonMenu3.Click, _tbToolbar_Button48_ButtonMenu4.Click, _tbToolbar_Button48_ButtonMenu5.Click, _tbToolbar_Button48_ButtonMenu6.Click, _tbToolbar_Button48_ButtonMenu7.Click, _tbToolbar_Button50_ButtonMenu1.Click, _tbToolbar_Button50_ButtonMenu2.Click, _tbToolbar_Button50_ButtonMenu3.Click
		' The Tag is an Object and is turned into a String by the late-bound call.
		Dim Item As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripMenuItem)
		' Cleared here and set in tbToolbar_DropDownOpened, so _DropDownOpened is True only while
		' a drop-down is open and no item has been picked.
		_DropDownOpened = False
		tbToolbar_Butto(Item.Tag)
	End Sub
	
	Private Sub tbToolbar_DropDownOpened(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbToolbar_Button30.DropDownOpened, _tbToolbar_Button36.DropDownOpened, _tbToolbar_Button39.DropDownOpened, _tbToolbar_Button47.DropDownOpened, _tbToolbar_Button48.DropDownOpened, _tbToolbar_Button50.DropDownOpened
		_DropDownOpened = True
	End Sub
	
	Private Sub txtSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
		' xxxx guards against re-entry, because this handler itself rewrites txtSearch.Text below.
		If xxxx Then Exit Sub
		Dim i As Short
		Dim ii As Short
		ii = 0
		If txtSearch.Text <> "" Then
			With dbgPersons
				For i = 0 To .Rows - 1
					' TextArray is row-major, so index i*Cols+0 is column 0 of row i. The match is
					' a case-insensitive prefix test, and row 0 is included in the scan.
					If UCase(txtSearch.Text) = UCase(VB.Left(.get_TextArray(i * .Cols + 0), VB.Len(txtSearch.Text))) Then
						' Only the first matching row is selected and scrolled to the top, but
						' every match is counted in ii.
						If ii = 0 Then
							.Row = i
							.ColSel = .Cols - 1
							.TopRow = i
						End If
						ii = ii + 1
					End If
				Next
				' The text is completed only when exactly one row matches. For example, typing
				' "ab" with only "Abcd" matching replaces the box text with "Abcd". With two or
				' more matches, the typed text is left as it is.
				If ii = 1 Then
					xxxx = True
					txtSearch.Text = .get_TextArray(.Cols * .Row)
					xxxx = False
				End If
			End With
		End If
	End Sub
	
    Sub mshflexgridedit(ByRef mshflexgrid As AxMSFlexGridLib.AxMSFlexGrid, ByRef edt As System.Windows.Forms.Control, ByRef KeyAscii As Short)
        ' The saved position is always taken from dbgDoch, whatever grid is passed in.
        lastcol1 = dbgDoch.Col
        lastrow1 = dbgDoch.Row
        teraz = True
        ' For control keys and space (0–32), the editor is filled with the cell's current text.
        ' For other keys, its text is left unchanged.
        Select Case KeyAscii
            Case 0 To 32
                edt.Text = mshflexgrid.Text
        End Select

        ' The grid position is converted from pixels to twips so CellLeft and CellTop (in twips)
        ' can be added, then converted back to pixels. Height is not in BoundsSpecified, so the 0
        ' passed for it is ignored and the editor keeps its own height.
        edt.SetBounds(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CDbl(mshflexgrid.Left)) + mshflexgrid.CellLeft), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(mshflexgrid.Top)) + mshflexgrid.CellTop), VB6.TwipsToPixelsX(CDbl(mshflexgrid.CellWidth)), 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y Or Windows.Forms.BoundsSpecified.Width)
        edt.Visible = True
        edt.Focus()
    End Sub
	
	Private Sub cmdFull_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFull.Click
		Dim Index As Short = cmdFull.GetIndex(eventSender)
		Dim ss, s As String
		' The visible button records the mode. Button 0 visible means the normal layout, so
		' clicking it widens fraDoch to the left edge.
		If cmdFull(0).Visible = True Then
			'UPGRADE_WARNING: Couldn't resolve default property of object cmdFull(). Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
			cmdFull(0).Visible = False
			cmdFull(1).Visible = True
			fraDoch.Left = 0
			frmMain_Resize(Me, New System.EventArgs())
			'UPGRADE_WARNING: Couldn't resolve default property of object cmdControl(). Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
			cmdControl(6).Visible = False
			Me.Refresh()
		Else
			'UPGRADE_WARNING: Couldn't resolve default property of object cmdFull(). Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
			cmdFull(1).Visible = False
			cmdFull(0).Visible = True
			' Restores the normal left offset of 5040 twips before the resize recomputes sizes.
			fraDoch.Left = VB6.TwipsToPixelsX(5040)
			'UPGRADE_WARNING: Couldn't resolve default property of object cmdControl(). Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
			cmdControl(6).Visible = True
			frmMain_Resize(Me, New System.EventArgs())
		End If
	End Sub
	
	Private Sub cmdHore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHore.Click
		Dim Index As Short = cmdHore.GetIndex(eventSender)
		'UPGRADE_WARNING: Couldn't resolve default property of object mnuViewCon(). Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
		ButtonsVisible = Not mnuViewCon(1).Checked
	End Sub
	
	Private Sub cmdHore1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHore1.Click
		Dim Index As Short = cmdHore1.GetIndex(eventSender)
		' Button 1 fits the lower box to all rows of dbgSumar, keeping its bottom edge. Each row
		' needs CellHeight plus 30 twips: for example, 10 rows of 240 twips need 2700 twips.
		If Index = 1 Then
			cmdHore1(1).Enabled = False
			cmdHore1(0).Enabled = True
			ScrollBoxX3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX3.Top) + VB6.PixelsToTwipsY(ScrollBoxX3.Height) - dbgSumar.Rows * (dbgSumar.CellHeight + 30))
			' The lower box's top is kept at least 200 twips below the top of the upper box.
			If VB6.PixelsToTwipsY(ScrollBoxX3.Top) <= VB6.PixelsToTwipsY(ScrollBoxX4.Top) + 200 Then
				ScrollBoxX3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX4.Top) + 200)
			End If
			' The upper box takes the remaining gap, and IIf stops it from going negative.
			ScrollBoxX4.Height = VB6.TwipsToPixelsY(CDbl(IIf(VB6.PixelsToTwipsY(ScrollBoxX3.Top) - VB6.PixelsToTwipsY(ScrollBoxX4.Top) <= 0, 0, VB6.PixelsToTwipsY(ScrollBoxX3.Top) - VB6.PixelsToTwipsY(ScrollBoxX4.Top))))
			ScrollBoxX3.Height = VB6.TwipsToPixelsY(dbgSumar.Rows * (dbgSumar.CellHeight + 30))
			pomer = VB6.PixelsToTwipsY(ScrollBoxX4.Height) / VB6.PixelsToTwipsY(fraDoch.Height)
		Else
			' Button 0 restores a fixed split. For example, a 6000-twip fraDoch gives the upper
			' box 3600 twips and the lower box 6000-3600-1180 = 1220 twips.
			pomer = 0.6
			ScrollBoxX4.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraDoch.Height) * pomer)
			ScrollBoxX3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX4.Top) + VB6.PixelsToTwipsY(ScrollBoxX4.Height))
			ScrollBoxX3.Width = ScrollBoxX4.Width
			ScrollBoxX3.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraDoch.Height) - VB6.PixelsToTwipsY(ScrollBoxX4.Height) - 1180)
			cmdHore1(1).Enabled = True
			cmdHore1(0).Enabled = False
		End If
		' Both grids are set to fill their boxes. Only the enabled toggle button stays visible, so
		' the two buttons alternate.
		dbgDoch.Top = VB6.TwipsToPixelsY(0)
		dbgSumar.Top = VB6.TwipsToPixelsY(0)
		dbgDoch.Height = ScrollBoxX4.Height
		dbgSumar.Height = ScrollBoxX3.Height
		cmdHore1(0).Top = VB6.TwipsToPixelsY(0)
		cmdHore1(1).Top = VB6.TwipsToPixelsY(0)
		cmdHore1(0).Visible = cmdHore1(0).Enabled
		cmdHore1(1).Visible = cmdHore1(1).Enabled
	End Sub
	
	Private Sub Com_Click()
		Dim ans As MsgBoxResult
		' Aktualizuj runs only if the user answers Yes.
		ans = msgbox1("Chcete skutočne vyslať čas, ktorý máte v počítači do dochádzkomera ?", MsgBoxStyle.YesNo, "")
		
		If ans = MsgBoxResult.Yes Then Aktualizuj()
	End Sub
	
	Private Sub play_sound()
		Dim uh As Short
		uh = sndPlaySound("c:\windows\media\tada.wav", 3)
	End Sub
	
	Private Sub Cmnd1_Click()
        Dim ans As MsgBoxResult
        ' Asks the same confirmation as Com_Click before calling Aktualizuj.
        ans = msgbox1("Chcete skutočne vyslať čas, ktorý máte v počítači do dochádzkomera ?", MsgBoxStyle.YesNo, "")

		If ans = MsgBoxResult.Yes Then Aktualizuj()
		
	End Sub
	
	Private Sub Combo1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles combo1.Click
		' The Locked state set in KeyPress is cleared here, and the change is committed only if
		' the text differs from the cell. The commit passes Enter (13) with shift 1 to
		' editkeycode.
		combo1.Locked = False
		If combo1.Text <> dbgDoch.Text Then
			editkeycode(dbgDoch, combo1, 13, 1)
		End If
	End Sub
	
	Private Sub combo1_DropDown1(ByVal Sender As Object, ByVal e As EventArgs) Handles combo1.DropDown
		' The screen position is found by adding the offsets of each enclosing container, the
		' toolbar height and 5-pixel margins. The top value is passed first, then the left value.
		combo1.show_s(Me.Top + 5 + tbToolbar.Height + ScrollBoxX4.Top + fraDoch.Top + combo1.Top + combo1.Height, ScrollBoxX4.Left + fraDoch.Left + combo1.Left + Me.Left + 5)
	End Sub
	
	Private Sub Combo1_KeyDown(ByVal Sender As Object, ByVal e As UserControl1.KeyDownEventArgs) Handles combo1.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		' Only Enter, Escape and key codes 35–40 are passed to editkeycode; every other key
		' returns here. Setting the local KeyCode does not change e.
		If KeyCode = 13 Or KeyCode = 27 Or (KeyCode >= 35 And KeyCode <= 40) Then
		Else
			KeyCode = 0
			Exit Sub
		End If
		editkeycode(dbgDoch, combo1, KeyCode, Shift)
	End Sub
	
	Private Sub Combo1_KeyPress(ByVal Sender As Object, ByVal e As UserControl1.KeyPressEventArgs) Handles combo1.KeyPress
		Dim KeyAscii As Short = e.KeyAscii
		' Writing 0 back to e swallows Enter's character. The control then stays locked until
		' KeyUp or Click unlocks it.
		If KeyAscii = 13 Then KeyAscii = 0
		e.KeyAscii = KeyAscii
		combo1.Locked = True
	End Sub
	
	Private Sub Combo1_KeyUp(ByVal Sender As Object, ByVal e As UserControl1.KeyUpEventArgs) Handles combo1.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		combo1.Locked = False
	End Sub
	
	Private Sub usercontrol11_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles UserControl11.Click
		'UPGRADE_WARNING: Couldn't resolve default property of object UserControl11. Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
		UserControl11.Locked = False
		' Unlike combo1, a click here always commits, without comparing the text to the cell.
		editkeycode(dbgDoch, UserControl11, 13, 1)
	End Sub
	
	Private Sub usercontrol11_KeyDown(ByVal Sender As Object, ByVal e As UserControl1.KeyDownEventArgs) Handles UserControl11.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		' Same key filter as Combo1_KeyDown: only Enter, Escape and codes 35–40 reach editkeycode.
		If KeyCode = 13 Or KeyCode = 27 Or (KeyCode >= 35 And KeyCode <= 40) Then
		Else
			KeyCode = 0
			Exit Sub
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object UserControl11. Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
		editkeycode(dbgDoch, UserControl11, KeyCode, Shift)
	End Sub
	
	Private Sub usercontrol11_KeyPress(ByVal Sender As Object, ByVal e As UserControl1.KeyPressEventArgs) Handles UserControl11.KeyPress
		Dim KeyAscii As Short = e.KeyAscii
		If KeyAscii = 13 Then KeyAscii = 0
		e.KeyAscii = KeyAscii
		'UPGRADE_WARNING: Couldn't resolve default property of object UserControl11. Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
		UserControl11.Locked = True
	End Sub
	
	Private Sub usercontrol11_KeyUp(ByVal Sender As Object, ByVal e As UserControl1.KeyUpEventArgs) Handles UserControl11.KeyUp
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.Shift
		'UPGRADE_WARNING: Couldn't resolve default property of object UserControl11. Click for more: 'ms-help://MS.VSCC.1033/QuestionDebug/vbup1037.htm'
		UserControl11.Locked = False
	End Sub
	
	Private Sub Combo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.Click
		
	End Sub
	
	Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
		' Commits a new selection only when it differs from the current dbgDoch cell text.
		If Combo3.Text <> dbgDoch.Text Then
			editkeycode(dbgDoch, Combo3, 13, 1)
		End If
	End Sub
	
End Class
