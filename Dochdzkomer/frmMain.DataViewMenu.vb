' Handles the main form's Data, Edit and View menu commands and the cmdControl button array. The
' today and yesterday commands build a filter from the selected tree node's Tag and show stamps
' through ShowVedladnes or ShowPeciatky2, depending on cmdB. mnuDataShow_Click maps a menu index
' to a view type and drives a frmPrez dialog without showing it. It then stores LastType,
' LastLabel, lastx1 and Last_podmienka so that mnuDataUp and mnuDataHist can replay or re-query
' the same view. The serial commands share the cakaj_Serialport busy flag, which mnuFirmName_Click
' and mnuOnline_Click set before opening the port and clear before each return, error handlers
' included.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	Public Sub mnuDataNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataNow.Click

		dbgDoch_ClickEvent(dbgDoch, New System.EventArgs())
		' posldatum keeps only the date part of the current moment, as a string, for other code to
		' read.
		posldatum = CStr(DateValue(CStr(Now)))
		Dim stav1 As String = "true"

		' With nothing selected, the second root node is selected, so the Tag read below is never
		' taken from a missing node; this needs at least two root nodes.
		If TreeView1.SelectedNode Is Nothing Then
			TreeView1.SelectedNode = TreeView1.Nodes(1)
		End If

		' The filter is the Tag from its eighth character on, so for a Tag "ABCDEFGxyz" it is
		' "xyz"; najdi_node keys on the first eight characters of the same Tag.
		stav1 = Mid(TreeView1.SelectedNode.Tag, 8)
		If cmdB Then
			ShowVedladnes((createpeciatkysql22(Now, stav1)))
		Else
			ShowPeciatky2(CreatePeciatkySQL2(Now, stav1), CreateNamesSQL(Now), CStr(DateValue(CStr(Now))))
		End If

		' Under VB6 format rules the "m" following "d" is read as the month.
		lblDoch.Text = Dochazka_1 & VB6.Format(Now, "d.m.yyyy")
	End Sub


	Public Sub mnuDataLast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataLast.Click
		Dim _DateExpr_ As Date



		dbgDoch_ClickEvent(dbgDoch, New System.EventArgs())
		Dim stav1 As String = "true"

		If TreeView1.SelectedNode Is Nothing Then
			TreeView1.SelectedNode = TreeView1.Nodes(1)
		End If
		stav1 = Mid(TreeView1.SelectedNode.Tag, 8)

		' DateAdd keeps the time of day and handles month and year boundaries, so this is exactly
		' one day before now.
		_DateExpr_ = DateAdd(DateInterval.DayOfYear, -1, Now)
		posldatum = CStr(DateValue(CStr(_DateExpr_)))
		If cmdB Then
			ShowVedladnes((createpeciatkysql22(_DateExpr_, stav1)))
		Else
			ShowPeciatky2(CreatePeciatkySQL2(_DateExpr_, stav1), CreateNamesSQL(_DateExpr_), CStr(DateValue(CStr(_DateExpr_))))
		End If
		lblDoch.Text = Dochazka_3 & VB6.Format(_DateExpr_, "d.m.yyyy")
	End Sub


	Public Sub mnuDataDoch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataDoch.Click
		Prezeranie()
	End Sub

	Private Sub mnuDataZost_Click()
		ShowDovZost()
	End Sub


	Public Sub mnuDataUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataUp.Click
		' Restores the caption that mnuDataShow_Click saved before its last view, so the replayed
		' view keeps its title.
		pom_GetPrezCaption = last_pom_GetPrezCaption

		' Replays the last view with its stored type, label, query choice and condition.
		ShowDataCerp(LastType, LastLabel, lastx1, Last_podmienka)
		bDataHist = True

		mnuDataUp.Enabled = False
		tbToolbar.Items.Item(FILE_ATTRIBUTE_ARCHIVE).Enabled = False

	End Sub

	Public Sub mnuDataHist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataHist.Click
		Dim frmprez1 As frmPrez

		frmprez1 = New frmPrez

		' LastType 99 skips the period dialog and goes to HistoriaPrezeranie instead.
		If LastType = 99 Then
			HistoriaPrezeranie()
		Else

			SelectedIndex = 1000


			frmprez1.Text = histcpt & GetPrezCaption(LastType)
			frmprez1.ShowDialog()

			' An empty query leaves DataSQL, LastLabel and the shown data as they were.
			If frmprez1.CreatedQuery <> "" Then
				' lastx1 holds the choice that mnuDataShow_Click made from the key state: -1
				' selects CreatedQuery, any other value selects CreatedQuerynom.
				If lastx1 = -1 Then DataSQL = frmprez1.CreatedQuery Else DataSQL = frmprez1.CreatedQuerynom
				Refresh()
				' Hore repeats this view, so it keeps this period's caption.
				LastLabel = frmprez1.CreatedLabel
				ShowDataCerp(LastType, CStr(frmprez1.CreatedLabel), lastx1, Last_podmienka)
			End If

			' The dialog is closed and released whether or not it produced a query.
			frmprez1.Close()
			frmprez1 = Nothing
		End If

	End Sub


	Public Sub mnuDataShow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnudatashow.Click
		' The control-array index is passed on to the Integer overload, which does the work.
		Dim Index As Short = mnudatashow.GetIndex(eventSender)
		mnuDataShow_Click(Index)
	End Sub
	Public Sub mnuDataShow_Click(ByVal Index As Integer)
		Dim frmprez1 As frmPrez
		Dim LType As Short
		Dim x, n As Short

		' GetKeyState returns a negative value while a key is down.
		x = GetKeyState(160)

		n = GetKeyState(WM_NCLBUTTONDOWN)

		' A result of -127 or lower for either code, for example -128, sets x to 0, which later
		' selects CreatedQuerynom; otherwise x is -1 and CreatedQuery is used.
		If x <= -127 Or n <= -127 Then x = 0 Else x = -1

		' These indexes return at once; because 77 is remapped to 1 only after this check, view
		' type 19 can be reached only through index 77.
		If Index = 9 Or Index = 1 Or Index = 29 Or Index = 30 Or Index = 5 Or Index = 7 Or Index = 11 Or Index = 33 Then
			Exit Sub
		End If

		If Index = 77 Then
			Index = 1

		End If

		dbgDoch_ClickEvent(dbgDoch, New System.EventArgs())

		If tbPersons_Items_Item_3_Enabled Then
			Toolbar1.Items.Item(1).Enabled = True
			Toolbar1.Items.Item(3).Enabled = True
			Toolbar1.Items.Item(5).Enabled = True
		End If
		Toolbar2.Refresh()

		frmprez1 = New frmPrez
		' Any index not listed here, such as 13, leaves LType at its default of 0.
		Select Case Index
			Case 0 : LType = 7
			Case 1 : LType = 19
			Case 2 : LType = 17
			Case 3 : LType = 5
			Case 4 : LType = 3
			Case 5 : LType = 3
			Case 6 : LType = 13
			Case 7 : LType = 13
			Case 8 : LType = 15
			Case 56 : LType = 58
			Case 10 : LType = 9
			Case 11 : LType = 9
			Case 12 : LType = 25
			Case 54 : LType = 10
			Case 14 : LType = 11
			Case 15 : LType = 12
			Case 32 : LType = 32
			Case 33 : LType = 33
			Case 37 : LType = 37
			Case 38 : LType = 38
			Case 39 : LType = 39
			Case 40 : LType = 40
			Case 41 : LType = 41
			Case 42 : LType = 42
			Case 43 : LType = 43
			Case 44 : LType = 44
			Case 45 : LType = 45
			Case 46 : LType = 46
			Case 47 : LType = 47
			Case 48 : LType = 48
			Case 49 : LType = 49
			Case 50 : LType = 50
			Case 51 : LType = 51
			Case 52 : LType = 52
			Case 53 : LType = 53
			Case 55 : LType = 9
		End Select

		LastType = LType
		' A pending condition from pom_podmienka applies to this view only and is then cleared;
		' without one, " true and " is stored.
		Last_podmienka = IIf(pom_podmienka = "", CStr(" true and "), CStr(pom_podmienka))
		pom_podmienka = ""

		SelectedIndex = 1000

		' Saved before it is cleared below, so mnuDataUp_Click can restore it.
		last_pom_GetPrezCaption = pom_GetPrezCaption
		frmprez1.Text = histcpt & GetPrezCaption(LType) & " za "

		' The dialog is loaded and confirmed in code rather than shown, with the period set to a
		' month when mnuMesiac is checked and to a week otherwise.
		frmprez1.frmPrez_Load()
		If mnuMesiac.Checked Then
			frmprez1.optMounth.Checked = True
			frmprez1.cmdOK_Click(Nothing, New System.EventArgs())
		Else
			frmprez1.optWeek.Checked = True
			frmprez1.cmdOK_Click(Nothing, New System.EventArgs())
		End If

		' lastx1 and LastLabel change only when a query was produced, so Hore and history keep the
		' last successful view's settings.
		If frmprez1.CreatedQuery <> "" Then
			If x = -1 Then
				DataSQL = frmprez1.CreatedQuery
			Else
				DataSQL = frmprez1.CreatedQuerynom
			End If
			LastLabel = frmprez1.CreatedLabel
			Refresh()
			ShowDataCerp(LType, LastLabel, x, Last_podmienka)
			lastx1 = x
		End If


		frmprez1.Close()
		frmprez1 = Nothing
		pom_GetPrezCaption = ""
		bDataHist = True
		mnuDataUp.Enabled = False
		tbToolbar.Items.Item(FILE_ATTRIBUTE_ARCHIVE).Enabled = False

		' These buttons are disabled again after the view, whatever was enabled above.
		Toolbar1.Items.Item(1).Enabled = False
		Toolbar1.Items.Item(3).Enabled = False
		Toolbar1.Items.Item(5).Enabled = False
		ScrollBoxX3.Visible = False
		dbgSumar.Visible = False

		' The resize handler runs so the layout adjusts after the summary grid and scroll box are
		' hidden.
		frmMain_Resize(Me, New System.EventArgs())
	End Sub


	Public Sub mnuUdaje_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUdaje.Click
		' SelDatabase 2 opens frmOsobne; any other value opens frmOsobne2.
		If SelDatabase = 2 Then
			frmOsobne.ShowDialog()
		Else
			frmOsobne2.ShowDialog()
		End If
		Refresh()
		' The tree selection handler runs again so the view reflects changes made in the dialog.
		TreeView1_AfterSelect(TreeView1, Nothing)
	End Sub


	Public Sub mnuNast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunast.Click
		' me1 and nastav_pindex are set before the settings form is loaded and shown.
		me1 = 1
		nastav_pindex = -1

		frmNastav.frmNastav_Load()
		frmNastav.ShowDialog()

		' PrintingType 1 reopens the attendance browsing after the settings close.
		If PrintingType = 1 Then Prezeranie()

		Refresh()
	End Sub

	Public Sub mnuFirmName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFirmName.Click
		Dim QQQ As Object
		Dim pom_meno As String
		On Error GoTo chyba

		' Returns without touching the port while it is busy and zoserveru is set.
		If cakaj_Serialport And mscserial.zoserveru Then Exit Sub


		cakaj_Serialport = True


		mscserial.portopen = True

		' When VerifyOnLine returns True, the command stops here and clears the busy flag.
		If VerifyOnLine() Then
			cakaj_Serialport = False
			Exit Sub
		End If
		QQQ = ComReceiv(18, Chr(12))


		If IsNothing(QQQ) Then
			mscserial.portopen = False
			cakaj_Serialport = False
			Exit Sub
		End If

		' The current name, taken from the reply, becomes the default text of the input box.
		pom_meno = GetText(QQQ, 2)

		' InputBox returns an empty string when cancelled, and that is sent as 16 spaces.
		pom_meno = InputBox(Text9, Text1, pom_meno)


		' The name is always sent as exactly 16 characters: "ABC" gains 13 trailing spaces, and a
		' 20-character name keeps its first 16.
		If Len(pom_meno) < 16 Then
			pom_meno = pom_meno & Space(16 - Len(pom_meno))
		Else
			pom_meno = Microsoft.VisualBasic.Left(pom_meno, 16)
		End If


		QQQ = ComReceiv(2, Chr(10) & pom_meno)
		mscserial.portopen = False

		cakaj_Serialport = False
		Exit Sub

' Any error closes the port and clears the flag; the message names the port number, or "
' ServerCommport " when CommPort is 100.
chyba: 
		If mscserial.portopen Then mscserial.portopen = False
		cakaj_Serialport = False

		msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", CStr(mscserial.CommPort)) & TEXT18, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Text1, Nothing, Nothing)

	End Sub

	Public Sub mnuOnline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOnLine.Click
		Dim QQQ As Object
		Dim x As Short

		On Error GoTo chyba

		If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
		cakaj_Serialport = True

		mscserial.portopen = True
		QQQ = ComReceiv(4, Chr(1))
		Zisti_verziu(x)


		QQQ = ComReceiv(7, Chr(4))
		mscserial.portopen = False
		cakaj_Serialport = False

		' timTime_Tick runs once immediately, so the time shows without waiting for the first
		' timer interval.
		timTime_Tick(timTime, New System.EventArgs())
		cakaj_Serialport = True

		' Swaps the online and offline menu items and toolbar items 10 and 11; mnuOffline_Click
		' reverses each of these changes.
		mnuOnLine.Visible = False
		mnuOffline.Visible = True
		tbToolbar.Items.Item(10).Visible = False
		tbToolbar.Items.Item(11).Visible = True
		tbToolbar.Items.Item(11).Enabled = True


		timDoch.Enabled = True
		timTime.Enabled = True
		lblTime.Visible = True
		cakaj_Serialport = False

		Exit Sub
chyba: 
		If mscserial.portopen Then mscserial.portopen = False
		cakaj_Serialport = False


		msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", CStr(mscserial.CommPort)) & TEXT18, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Text1, Nothing, Nothing)
	End Sub

	Public Sub mnuOffline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOffline.Click

		' Label4 shows the busy flag as it was before this command.
		If cakaj_Serialport Then Label4.Text = "true" Else Label4.Text = "false"

		If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
		cakaj_Serialport = True

		mnuOnLine.Visible = True
		mnuOffline.Visible = False
		tbToolbar.Items.Item(10).Visible = True
		tbToolbar.Items.Item(11).Visible = False
		timDoch.Enabled = False
		timTime.Enabled = False
		pcbViewpec.Visible = False
		frmViewpec.Close()

		lblTime.Visible = False

		' Closes the port if any earlier command left it open.
		If mscserial.portopen Then mscserial.portopen = False

		cakaj_Serialport = False
	End Sub

	Private Sub mnuEditNew_Click()
		NewDochPec()
	End Sub

	Private Sub mnuEditDel_Click()
		DelDochPec()
	End Sub

	Private Sub mnuEditType_Click(ByRef Index As Short)


		' Indexes 2 and 9 both give type 3; index 1, index 3 and any unlisted index change
		' nothing.
		Select Case Index
			Case 0 : ChangePecType(7)
			Case 2 : ChangePecType(3)
			Case 4 : ChangePecType(17)
			Case 5 : ChangePecType(5)
			Case 6 : ChangePecType(13)
			Case 7 : ChangePecType(15)
			Case 8 : ChangePecType(9)
			Case 9 : ChangePecType(3)
			Case 10 : ChangePecType(21)
			Case 11 : ChangePecType(1)
		End Select

	End Sub


	Public Sub mnuGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGroup.Click
		Dim stav1 As String
		Dim rsSelTemp As System.Windows.Forms.TreeNode
		' When this holds, no group dialog opens; which of the two messages appears depends only
		' on iba_na_citanie.
		If (frmhesloktory > 0 Or Not iba_na_citanie) AndAlso (Not frmheslozmeny(frmhesloktory) And frmhesloktory <> 0 Or Not iba_na_citanie) Then

			If Not iba_na_citanie Then
				msgbox1("Súbor je otvorený iba na čítanie", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
				Exit Sub

			Else
				msgbox1(text76, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
				Exit Sub

			End If

		End If

		' The selected node's eight-character key is kept so that the same node can be selected
		' again after ShowGroups.
		stav1 = ""
		If TreeView1.SelectedNode Is Nothing = False Then
			stav1 = Mid(TreeView1.SelectedNode.Tag, 1, 8)
		End If

		frmGroup.ShowDialog()

		rsSelTemp = Nothing
		ShowGroups(Nothing, Nothing, Nothing, Nothing)

		If stav1 <> "" Then
			' The search starts at the first root node only; if nothing matches, the selection is
			' left as it is.
			rsSelTemp = najdi_node(TreeView1.Nodes(0), stav1)
		End If

		If Not rsSelTemp Is Nothing Then
			TreeView1.SelectedNode = rsSelTemp
		End If

		' The view is reloaded for whatever node is now selected.
		TreeView1_AfterSelect(TreeView1, Nothing)
	End Sub

	''' <summary>
	''' The node under hladaj (itself included) whose Tag begins with the key co, taken as
	''' Mid(Tag, 1, 8) before ShowGroups; Nothing when there is none.
	''' </summary>
	Private Function najdi_node(ByVal hladaj As System.Windows.Forms.TreeNode, ByVal co As String) As System.Windows.Forms.TreeNode
		Dim index As Integer
		Dim vys As System.Windows.Forms.TreeNode
		' Preorder depth-first search, so the first match returns before its children and later
		' siblings are checked.
		If Mid(hladaj.Tag, 1, 8) = co Then Return hladaj
		For index = 0 To hladaj.Nodes.Count - 1
			vys = najdi_node(hladaj.Nodes(index), co)
			If vys IsNot Nothing Then Return vys
		Next
		Return Nothing
	End Function


	Public Sub mnuLastfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLastfile.Click
		mnuLastfile.Checked = Not mnuLastfile.Checked
	End Sub

	Public Sub mnuViewCon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewCon.Click
		Select Case mnuViewCon.GetIndex(eventSender)
			Case 1
				' The new visibility is the opposite of the item's current check mark.
				ButtonsVisible = Not mnuViewCon.Item(1).Checked
			Case 2
				StatusVisible = Not mnuViewCon.Item(2).Checked
		End Select
	End Sub

	Public Sub mnuViewCell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewCell.Click
		Dim Index As Short = mnuViewCell.GetIndex(eventSender)
		mnuViewCell.Item(Index).Checked = Not mnuViewCell.Item(Index).Checked
		' The new check state is stored in ViewCell for that column, and the view is then redrawn.
		ViewCell(Index) = mnuViewCell.Item(Index).Checked
		TreeView1_AfterSelect(TreeView1, Nothing)
	End Sub

	Private Sub cmdControl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdControl.Click
		Dim Index As Short = cmdControl.GetIndex(eventSender)

		' Errors in most cases end the handler silently at chyba.
		On Error GoTo chyba

		Select Case Index
			Case 0 ' nova doch pecaitka
				' Reset before mnuDataAdd_Click, which can set it to ask the program to quit.
				ukonciprogram = False
				If cakaj_Serialport And mscserial.zoserveru Then Exit Sub

				mnuDataAdd_Click(Nothing)

				If ukonciprogram Then

					mnuQuit_Click(mnuQuit, New System.EventArgs())
					cakaj_Serialport = False
					Exit Sub
				End If

				mscserial.portopen = False
				cakaj_Serialport = False

			Case 1 ' cas nacitat 
				mnuDataNow_Click(mnuDataNow, New System.EventArgs())

			Case 2 ' cas nacitat posledny doch 
				mnuDataLast_Click(mnuDataLast, New System.EventArgs())


			Case 3 ' zobraz denny preh 
				mnuDataDay_Click(mnuDataDay, New System.EventArgs())

			Case 4 ' zosliat cas
				' Nothing is sent unless the user confirms.
				If msgbox1("Chcete skutočne vyslať čas, ktorý máte v počítači do dochádzkomera ?", MsgBoxStyle.YesNo, "", Nothing, Nothing) = MsgBoxResult.Yes Then
					ukonciprogram = False
					If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
					cakaj_Serialport = True
					mnuDataAdd_Click(Nothing)
					If mscserial.portopen Then
						mscserial.portopen = False
						' When mnuDataAdd_Click leaves the port open, it is closed and Aktualizuj
						' runs.
						Aktualizuj(Nothing)
					End If
					If ukonciprogram Then
						mnuQuit_Click(mnuQuit, New System.EventArgs())
						cakaj_Serialport = False
						Exit Sub
					End If

				End If
				cakaj_Serialport = False

			Case 5 ' zist pritomnych 
				mnu_pritomny_novsi(Nothing)
			Case 6 ' prospekt
				' A failure to open the prospekt page in the application folder shows text69
				' instead of ending silently.
				On Error GoTo chyba_prospekt
				System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\Prospekt\index.htm")

			Case 7 'zist vsetkych 
				' Passing False instead of Nothing selects the list of all people rather than only
				' those present.
				mnu_pritomny_novsi(False)


		End Select
' Each case falls through to this label, which only exits, so the message below runs only after an
' error in case 6.
chyba: 
		Exit Sub
chyba_prospekt: 
		msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub

	Private Sub cmdCloseDoch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCloseDoch.Click
		CloseDochWin()

	End Sub
	Public Sub DoplnV2(ByRef rs As DAO.Recordset)
		msgbox1(Me.Name, MsgBoxStyle.OkOnly, "", Nothing, Nothing)

	End Sub
End Class
