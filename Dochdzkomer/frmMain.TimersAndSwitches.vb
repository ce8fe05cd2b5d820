' Handles the main form's toolbar view switch, grid search, the two polling timers for the
' attendance terminal, and the write-only properties that set menu and toolbar state. timDoch and
' timTime share the serial control mscserial with the cakaj_Serialport flag. Each tick opens the
' port, exchanges frames through ComReceiv, and then closes the port and clears the flag in a
' common exit block. The Serialport property picks a local COM port or the server connection that
' those timers then use. FileControls and PersControls set menu and toolbar state, and later
' statements in each can override earlier ones.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Drawing.Printing
Imports ComctlLib
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	Private Sub Toolbar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar2_Button4.Click, _Toolbar2_Button3.Click, _Toolbar2_Button2.Click, _Toolbar2_Button1.Click
        Dim Button As System.Windows.Forms.ToolStripItem = eventSender
		' The position of the clicked item plus one picks the branch. Button 2 switches to the
		' graph view and button 4 switches back. Buttons 1 and 3 fall through and only refresh
		' last4.
		Select Case Button.Owner.Items.IndexOf(Button) + 1
			Case 2 'graf
				cmdB = True
				Toolbar1.Items(1).Enabled = False 'tla cerne pre tab graf
				Toolbar1.Items(3).Enabled = False
				Toolbar1.Items(5).Enabled = False
				
				combo1.Visible = False
				UserControl11.Visible = False
				Combo3.Visible = False
				combo4.Visible = False
				Textt1.Visible = False
				TextFix1.Visible = False
				Pocet1.Visible = False
				' Items 1 and 3 are kept as an exclusive pair. Case 4 sets them the opposite way.
				CType(Toolbar2.Items(3), System.Windows.Forms.ToolStripButton).Checked = False
				CType(Toolbar2.Items(1), System.Windows.Forms.ToolStripButton).Checked = True
				Toolbar2.Refresh
				If tbPersons_Items_Item_3_Enabled Then
					' With no last date chosen, the normal browse view is rebuilt instead of a day
					' view.
					If posldatum = "" Then
						SetWorkState(TEXT44)
						Prezeranie
					Else
						lblDoch.Text = Dochazka_2 & posldatum
						  Dim prekazkarty As String
						  prekazkarty = "true"
						  
						  ' If no tree node is selected, the second root node is selected so Tag
						  ' always has a node to read. Only the characters from position 8 of Tag
						  ' onward are passed to the query builder.
						  If Not TreeView1.SelectedNode Is Nothing Then
							  prekazkarty = Mid(TreeView1.SelectedNode.Tag, 8)
						  Else
							  TreeView1.SelectedNode = TreeView1.Nodes(1)
							  prekazkarty = Mid(TreeView1.SelectedNode.Tag, 8)
						  End If

                        Dim SQLpec2 As String = createpeciatkysql22(CType(posldatum, Date), prekazkarty)
                        ShowVedladnes(SQLpec2)
					End If
				End If
			Case 4
				cmdB = False
				If tbPersons_Items_Item_3_Enabled Then
					Toolbar1.Items(1).Enabled = True 'tla cerne pre tab graf
					Toolbar1.Items(3).Enabled = True
					Toolbar1.Items(5).Enabled = True
				End If
				CType(Toolbar2.Items(1), System.Windows.Forms.ToolStripButton).Checked = False
				CType(Toolbar2.Items(3), System.Windows.Forms.ToolStripButton).Checked = True
				Toolbar2.Refresh
				If tbPersons_Items_Item_3_Enabled Then
					If posldatum = "" Then
						Prezeranie
					Else
						lblDoch.Text = Dochazka_2 & posldatum
						Dim prekazkarty As String 'dlhsie cislo
						prekazkarty = "true"
						If Not TreeView1.SelectedNode Is Nothing Then
							prekazkarty = Mid(TreeView1.SelectedNode.Tag, 8)
						Else
							TreeView1.SelectedNode = TreeView1.Nodes(1)
							prekazkarty = Mid(TreeView1.SelectedNode.Tag, 8)
						End If
						Toolbar2.Refresh

						' Passes the stamps query, the names query and the date. CDate followed by
						' CStr turns posldatum into the standard date text.
						ShowPeciatky2(CreatePeciatkySQL2(CType(posldatum, Date), prekazkarty), CreateNamesSQL(CType(posldatum, Date)), CStr(CDate(posldatum)))
					End If
				End If
		End Select


		' Runs after every button, so last4 always follows the checked state of the graph button.
		last4 = CType(CType(Toolbar2.Items(1), System.Windows.Forms.ToolStripButton).Checked, ValueConstants)
	End Sub

	Private Sub txtSearch_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
		Dim KeyCode As Short = Eventargs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim i As Short

		' Acts only on Enter (key code 13) with non-empty text.
		If KeyCode = 13 And txtSearch.Text <> "" Then
			With dbgPersons
				For i = 0 To .Rows - 1
					' Matches case-insensitively against the start of the first-column cell, which
					' sits at index i*Cols in the flat text array. For example, "ko" matches
					' "Kováč".
					If UCase(txtSearch.Text) = UCase(VB.Left(.get_TextArray(i * .Cols + 0), Len(txtSearch.Text))) Then
						.Row = i
						.ColSel = .Cols - 1
						' Setting i to Rows ends the loop, so the first matching row stays
						' selected, spread across all columns.
						i = .Rows
					End If
				Next 
			End With
		End If
	End Sub

	Private Sub mscSerial_OnComm()
		Select Case mscserial.commevent

			' Only these line and error events set ComError to -1. Other comm events leave it
			' unchanged.
			Case MSCommLib.CommEventConstants.comEventBreak, MSCommLib.CommEventConstants.comEventFrame, MSCommLib.CommEventConstants.comEventOverrun, MSCommLib.CommEventConstants.comEventCDTO, MSCommLib.CommEventConstants.comEventDCB 'error - preruseny prerusovany signal
				ComError = -1
		End Select
	End Sub
	Private Sub timDoch_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timDoch.Tick
		Dim cas As Date
		Dim cas2 As Short
		Dim pocdochazky As Integer
		Static i2 As Short
		Dim ii2 As Short
		' An already open port means another exchange is running, so this tick is skipped without
		' touching the shared flag.
		If mscserial.portopen Then Exit Sub
		On Error GoTo err_Renamed
		If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
		cakaj_Serialport = True
		mscserial.portopen = True
		' A Nothing reply is treated as a lost terminal: the port and flag are released and the
		' form switches to offline mode.
		Dim SerpRS As Object = ComReceiv(IIf(verzstara, 8, 9), Chr(4))
		If IsNothing(SerpRS) Then
			mscserial.portopen = False
			cakaj_Serialport = False
			mnuOffline_Click(mnuOffline, New System.EventArgs())
			Exit Sub
		End If
		' Byte 2 equal to 1 marks a waiting record. Any other value goes straight to the popup
		' countdown.
		If SerpRS(2) = 1 Then
			Dim stredisko As Short = serpRS(IIf(verzstara, 7, 8)) - 80
			Dim meno As Short = serpRS(4)
			Dim nastav_receivlen As Byte = serpRS(7)
			'poc doch. 
			pocdochazky = serpRS(6) * &H100 + serpRS(5)
			' The newer format counts minutes from the terminal's own clock read in the next
			' frames. The older format counts minutes from 1 January of the current year.
			If verzia_nova Then
				pocdochazky = serpRS(6) * &H100 + serpRS(5)
				cas2 = serpRS(3)
				SerpRS = ComReceiv(2, Chr(22) & Chr(0)) 'cas
				SerpRS = ComReceiv(7, Chr(28))
				DochTime = GetDateTime(SerpRS)
				cas = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, pocdochazky, DochTime)
			Else
				' The high nibble of byte 3 extends the count and the low nibble is the event
				' code. For example, byte3=&H25, byte6=1, byte5=&H10 gives 2*65536+256+16=131344
				' minutes and code 5, which is "Odchod náhradné voľno".
				pocdochazky = (serpRS(3) \ &H10) * &H10000 + serpRS(6) * &H100 + serpRS(5)
				cas = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, pocdochazky, DateSerial(Year(Now), 1, 1))
				cas2 = serpRS(3) And &HF
			End If
			SerpRS = ComReceiv(2, Chr(22) & Chr(IIf(verzstara = False, nastav_receivlen, 0)))

			SerpRS = ComReceiv(19, Chr(6) & Chr(meno))
			Dim str As String
			str = GetText(SerpRS, 3) & Chr(13)
			' Even codes are arrivals and odd codes are departures. Codes 192–223 are access
			' events numbered cas2-191, so 195 gives "Odišiel  prístup 4".
			Select Case cas2
				Case 0
					str = str & ("Príchod 1.smena")
				Case 2
					str = str & ("Príchod 2.smena")
				Case 4
					str = str & ("Príchod 3.smena")
				Case 6
					str = str & ("Príchod 4.smena")
				Case 1
					str = str & ("Odchod")
				Case 3
					str = str & ("Odchod lekárovi")
				Case 5
					str = str & ("Odchod náhradné voľno")
				Case 7
					str = str & ("Odchod dovolenka")
				Case 9
					str = str & ("Odchod služobná cesta")
				Case 11
					str = str & ("Odchod prestávka")
				Case 13
					str = str & ("Odchod lekár tehotenstvo")
				Case 15
					str = str & ("Odchod sprevádzanie")
				Case 17
					str = str & ("Odchod SZPD")
				Case 19
					str = str & ("Odchod platené voľno")
				Case 21
					str = str & ("Odchod neplatené voľno")
				Case 23
					str = str & ("Odchod pohotovosť na prac")
				Case 25
					str = str & ("Odchod pohotovosť doma")
				Case 27
					str = str & ("Odchod PV 60%")
				Case 29
					str = str & ("Odchod Pracovne")
				Case 192 To 223
					str = str & IIf(cas2 Mod 2 = 0, "Prišiel ", "Odišiel ") & " prístup " & CStr(cas2 - 191)
			End Select
			frmViewpec.Citacka = stredisko
			frmViewpec.Viewtext = str & Chr(13) & VB6.Format(cas, "hh:nn dd.mm.yyyy")
			frmViewpec.Show()
			If zvuk = True Then
				ii2 = 0
				' The test comes after the increment, so the loop beeps 21 times.
				Do 
					Beep()
					ii2 = (ii2) + 1
				Loop While (ii2 <= 20)
			End If
			' -1 and 64 are the Win32 HWND_TOPMOST and SWP_SHOWWINDOW values, so the popup stays
			' on top at a fixed place and size.
			SetWindowPos(frmViewpec.Handle.ToInt32, -1, 118, 118, 223, 94, 64)
			' i2 is static, so the popup countdown restarts at OnLineSek with each new record and
			' continues across ticks.
			i2 = OnLineSek
		End If
		' Unless Trvale is set, the popup is hidden on the tick where the countdown reaches zero.
		If Not Trvale Then
			If i2 > 0 Then
				i2 = i2 - 1
				If i2 = 0 Then
					pcbViewpec.Visible = False
					frmViewpec.Hide()
				End If
			End If
		End If
' Both the normal path and the error path reach this label, so the port is always closed and the
' flag released.
err_Renamed: 
		cakaj_Serialport = False
		If mscserial.portopen = True Then mscserial.portopen = False
	End Sub

	Private Sub timTime_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timTime.Tick
		Dim Dasda As Object
		Dim Date_Renamed As String
		If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
		cakaj_Serialport = True

		' The timer is stopped while the exchange runs so ticks cannot overlap. Every exit below
		' starts it again.
		timTime.Enabled = False
		If mscserial.portopen Then
			timTime.Enabled = True
			cakaj_Serialport = False
			Exit Sub
		End If
		On Error GoTo err_Renamed
		mscserial.portopen = True
		Dasda = ComReceiv(IIf(obmedznia, 8, 7), Chr(2))
		DochTime = GetDateTime(Dasda)
		Date_Renamed = ""
		' With obmedznia set, the reply is one byte longer and byte 7 gives the weekday, with 0 as
		' Monday ("Po") through 6 as Sunday ("Ne").
		If obmedznia = True Then
			If Dasda(7) = 0 Then Date_Renamed = "Po"
			If Dasda(7) = 1 Then Date_Renamed = "Ut"
			If Dasda(7) = 2 Then Date_Renamed = "St"
			If Dasda(7) = 3 Then Date_Renamed = "Št"
			If Dasda(7) = 4 Then Date_Renamed = "Pi"
			If Dasda(7) = 5 Then Date_Renamed = "So"
			If Dasda(7) = 6 Then Date_Renamed = "Ne"
		End If
		lblTime.Text = VB6.Format(DochTime, "h:nn dd.mm.yyyy") & "  " & Date_Renamed
' Reached on success and on error, so the timer and flag are always restored.
err_Renamed: 
		If mscserial.portopen = True Then mscserial.portopen = False
		timTime.Enabled = True
		cakaj_Serialport = False
	End Sub
	Public WriteOnly Property Serialport() As Short
		'pocet comm portu 10 + server
		Set(ByVal Value As Short)
			Dim ii_Renamed, oldport As Short
			oldport = -1
			' Index 100 is the server entry. If several entries are checked, the last test wins.
			If mnuCom(100).Checked Then oldport = 100
			If mnuCom(1).Checked Then oldport = 1
			If mnuCom(2).Checked Then oldport = 2
			If mnuCom(3).Checked Then oldport = 3
			If mnuCom(4).Checked Then oldport = 4
			If mnuCom(5).Checked Then oldport = 5
			If mnuCom(6).Checked Then oldport = 6
			If mnuCom(7).Checked Then oldport = 7
			If mnuCom(8).Checked Then oldport = 8
			If mnuCom(9).Checked Then oldport = 9
			If mnuCom(10).Checked Then oldport = 10
			' Choosing the current port again changes nothing.
			If oldport = Value Then Exit Property
			On Error GoTo L0
			For ii_Renamed = 1 To 10
				mnuCom(ii_Renamed).Checked = False
			Next 
			mnuCom(100).Checked = False
			If mscserial.portopen Then mscserial.portopen = False
        mnuCom(Value).Checked = True
			' Leaving the server connection requires a disconnect and clearing nastavserver before
			' a local port can be used.
			If oldport = 100 Then
				mscserial.diconnect()
				mscserial.nastavserver = False
			End If
' Errors in the switch-over above land here, and opening the new port is still attempted.
L0:

			On Error GoTo L2
			' Values 1–10 open a local COM port, and a failure there ends silently at L2. Any
			' larger value configures the server connection.
			If (Value <= 10) Then
				mscserial.nastavserver = False
				mnuCom(Value).Checked = True
				mscserial.CommPort = CInt(Value)
				mscserial.portopen = True
			Else
				On Error GoTo L1
				mscserial.port1 = port1
				mscserial.port2 = port2
				mscserial.port3 = port3
				mscserial.port3 = port3
				mscserial.nastavserver = True
				mscserial.nazovserveru = server
				mnuCom(100).Checked = True
				mscserial.portopen = True
				' The property returns only when the server connection becomes active. Otherwise
				' control falls into L1 and the failure message is shown.
				If mscserial.aktivny Then Exit Property 'pripoja sa
L1:
				msgbox1("Nedá sa pripojiť na ServerCommport", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
			End If
L2:
		End Set
	End Property
	Public WriteOnly Property mnuBio_() As Boolean
		Set(ByVal Value As Boolean)
			' The checks follow databazaBIO, not Value.
			mnuBIO(0).Checked = Not databazaBIO
			mnuBIO(1).Checked = databazaBIO
			Dim Pozicia As Short
			Dim titleText As String
			titleText = Me.Text
			' Removes the fixed product prefix and then, if present, the " BIO " marker, so
			' repeated calls do not stack markers. For example, " BIO  - [a]" becomes " - [a]"
			' before the prefix is added back.
			titleText = Mid(titleText, Len(Modulespol.Text1 & " 2012 ") + 1)
			Pozicia = InStr(titleText, " - [")
			If Mid(titleText, 1, 9) = " BIO  - [" Then titleText = Mid(titleText, 6)
			Me.Text = Modulespol.Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "") & titleText
		End Set
	End Property
	Public WriteOnly Property SDatabase() As Short
		Set(ByVal Value As Short)
			' Only entries 2 and 3 exist in this group, so 0 and 1 fall back to 2.
			If Value = 0 Or Value = 1 Then Value = 2
			Dim i As Short
			For i = 2 To 3
				mnuDBase(i).Checked = False
			Next 
			mnuDBase(Value).Checked = True
			' Database 3 hides Toolbar1 and is the only one that allows moving employees.
			If Value = 3 Then
				Toolbar1.Visible = False
				mnuPresun_zam.Enabled = True
			Else
				Toolbar1.Visible = True
				mnuPresun_zam.Enabled = False
			End If
			SelDatabase = Value
		End Set
	End Property
	Public WriteOnly Property FileControls() As Boolean
		Set(ByVal Value As Boolean)
			mnuOptions(2).Visible = Value
			mnuEdit.Visible = Value
			' Terminal-only items follow Value but stay off when lentouch is set.
			zablokuj_podla_touch(Value)
			mnuDatabase.Visible = Value
			mnudata.Visible = Value
			mnuclose.Enabled = Value
			tmpdatabase = Value
			mnuSave.Enabled = tmpdatabase
			tbToolbar.Items(3).enabled = tmpdatabase
			mnuulozitod.Enabled = Value
			mnuexport.Enabled = Value
			mnuSaveas.Enabled = Value
			mnuhromadne.Enabled = Value
			mnuPrint1.Enabled = Value
			mnuPreview.Enabled = Value
			mnuexport2003.Enabled = Value
			tbPersons.Items(1).enabled = Value
			mnuViewInperson.Enabled = Value
			mnuVPracOkne.Enabled = Value
			Dim i As Short
			For i = 4 To 5
				tbToolbar.Items(i).enabled = Value
			Next 
			' Toolbar item 9 is changed only when the grid has rows.
			If dbgPersons.Rows <> 0 Then
				For i = 9 To 9
					tbToolbar.Items(i).enabled = Value
				Next 
			End If
			LastType = 99
			tbToolbar.Items(20).enabled = Value
			nastav_menu()
		End Set
	End Property
	''' <summary>
	''' The terminal-only items (mnuNew enables them again for a new file) follow Value, and stay
	''' off for a file kept only on a Touch terminal (lentouch).
	''' </summary>
	Sub zablokuj_podla_touch(ByVal Value As Boolean)
		mnuServisDelPerson.Enabled = Value And Not lentouch
		mnuPrenos.Enabled = Value And Not lentouch
		mnuPrenos_odpr_casu.Enabled = Value And Not lentouch
		mnunazvycit.Enabled = Value And Not lentouch
	End Sub
	''' <summary>
	''' Called by FileControls after it has set the items. No code or note tells what else it sets,
	''' so it changes nothing.
	''' </summary>
	Sub nastav_menu()
	End Sub
	Public WriteOnly Property PersControls() As Boolean
		Set(ByVal Value As Boolean)
			Dim i As Short
			Dim bPec As Boolean
			' Under database 2, persons toolbar items 2–13 follow Value, while item 1 and the
			' present-list menu stay enabled.
			If mnuDBase(2).Checked Then
				For i = 2 To 13
					tbPersons.Items(i).enabled = Value
				Next
				tbPersons_Items_Item_3_Enabled = Value
				tbPersons.Items(1).enabled = True
				mnuPritomny1.Enabled = True
			End If

			If mnuDBase(3).Checked Then
				tbPersons.Items(1).enabled = True
				mnuPresun_zam.Enabled = Value
			Else
				mnuPresun_zam.Enabled = False
			End If

			For i = 0 To 5
				cmdControl(i).enabled = Value
			Next
			cmdControl(7).enabled = Value

			' bPec is true for frmhesloktory 0. Otherwise, in edit mode, frmheslodopln decides
			' whether stamp editing is allowed.
			bPec = frmhesloktory = 0

			If mnuEdit.Visible Then
				cmdControl(5).enabled = True
				bPec = frmhesloktory = 0
				If Not bPec Then bPec = frmheslodopln(frmhesloktory)
				cmdControl(0).enabled = bPec
				mnuServisDelPec.Enabled = Not lentouch
				mnuaktcas.Enabled = Not lentouch
				mnuDataAdd1.Enabled = bPec
				mnunacitatdoyalohy.Enabled = bPec And (Not lentouch)
				tbToolbar.Items(8).enabled = bPec
			End If


			' Reapplied outside the edit branch, so these two items follow bPec whether or not
			' mnuEdit is visible.
			mnuDataAdd1.Enabled = bPec
			tbToolbar.Items(8).enabled = bPec

			For i = 13 To 29
				tbToolbar.Items(i).enabled = Value
			Next
			' Comes after the general settings above and overrides them for database 3.
			If mnuDBase(3).Checked Then
				cmdControl(0).enabled = False
				cmdControl(4).enabled = False
				cmdControl(5).enabled = False
				mnuPritomny1.Enabled = False
				mnunepritomnz.Enabled = False
				cmdControl(7).enabled = False
				tbPersons.Items(1).enabled = False
				tbPersons_Items_Item_3_Enabled = Value
				For i = 3 To 4
					tbPersons.Items(i).enabled = Value
				Next
				For i = 3 To 13
					tbPersons.Items(i).enabled = False
				Next
				' Persons toolbar item 9 is enabled again only when frmhesloktory is 0 and stav11
				' equals 67.
				If frmhesloktory = 0 And stav11 = 67 Then
					tbPersons.Items(9).enabled = True
				End If
			End If

			For i = 34 To 50
				tbToolbar.Items(i).enabled = Value
			Next
			tbToolbar.Items(7).enabled = Value
			tbToolbar.Items(9).enabled = Value

			bDataHist = Value
			mnudata_ = Value
			mnuPreview.Enabled = Value
			mnunast.Enabled = Value
			mnuUdaje.Enabled = Value
			' Runs last so the redraw sees every state set above.
			Call prekresli_menu()

		End Set
	End Property
End Class
