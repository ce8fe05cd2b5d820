' Handles the main form's two toolbars by running existing menu handlers or short port sequences,
' and fills the Budiky and Display tables from the device. The first toolbar chooses its action
' from the clicked item's Tag. The second chooses from the item's position in its strip. Both
' toolbar paths and DisplayData share mscserial.portopen, which is set True for each exchange with
' the device and set False after it. The button paths also share the flags cakaj_Serialport and
' ukonciprogram, which are checked and cleared around mnuDataAdd_Click.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	Private Sub tbToolBar_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbToolbar_Button1.Click, _tbToolbar_Button2.Click, _tbToolbar_Button3.Click, _tbToolbar_Button4.Click, _tbToolbar_Button5.Click, _tbToolbar_Button7.Click, _tbToolbar_Button8.Click, _tbToolbar_Button9.Click, _tbToolbar_Button10.Click, _tbToolbar_Button11.Click, _tbToolbar_Button12.Click, _tbToolbar_Button13.Click, _tbToolbar_Button14.Click, _tbToolbar_Button15.Click, _tbToolbar_Button16.Click, _tbToolbar_Button17.Click, _tbToolbar_Button18.Click, _tbToolbar_Button19.Click, _tbToolbar_Button20.Click, _tbToolbar_Button21.Click, _tbToolbar_Button22.Click, _tbToolbar_Button23.Click, _tbToolbar_Button24.Click, _tbToolbar_Button25.Click, _tbToolbar_Button26.Click, _tbToolbar_Button27.Click, _tbToolbar_Button28.Click, _tbToolbar_Button29.Click, _tbToolbar_Button30.Click, _tbToolbar_Button31.Click, _tbToolbar_Button32.Click, _tbToolbar_Button33.Click, _tbToolbar_Button34.Click, _tbToolbar_Button35.Click, _tbToolbar_Button36.Click, _tbToolbar_Button37.Click, _tbToolbar_Button38.Click, _tbToolbar_Button39.Click, _tbToolbar_Button40.Click, _tbToolbar_Button41.Click, _tbToolbar_Button42.Click, _tbToolbar_Button43.Click, _tbToolbar_Button44.Click, _tbToolbar_Button45.Click, _tbToolbar_Button46.Click, _tbToolbar_Button47.Click, _tbToolbar_Button48.Click, _tbToolbar_Button49.Click, _tbToolbar_Button50.Click, _tbToolbar_Button51.Click, _tbToolbar_Button52.Click, _tbToolbar_Button53.Click, _tbToolbar_Button54.Click, _tbToolbar_Button55.Click, _tbToolbar_Button56.Click, _tbToolbar_Button57.Click, _tbToolbar_Button58.Click, ToolStripButton3.Click
		
		' While _DropDownOpened is set, the handler returns here, so a click that arrives while a
		' drop-down is shown runs no command.
		Debug.Print(CStr(_DropDownOpened))
		If _DropDownOpened Then
			Exit Sub
		End If
		
		Dim Button As System.Windows.Forms.ToolStripItem = eventSender
		
		' Tags are matched as strings, and a Tag with no matching Case does nothing.
		Select Case Button.Tag
			Case "Help" 'ID_helpbutt
				mnuHelpmain_Click(mnuHelpmain, New System.EventArgs())
			Case "Pomoc" 'ID_helphtmlbutt
				msgbox1("Add '" & "Pomoc" & "' button code.")
			Case "Kalendar" 'ID_calenderbutt
				msgbox1("Add '" & "Kalendar" & "' button code.")
			Case "md"
				' Some cases pass an item of the mnudatashow array, and others pass a bare number
				' to mnuDataShow_Click, which relies on a second signature that takes the number.
				mnuDataShow_Click(mnudatashow(FILE_ATTRIBUTE_ARCHIVE), New System.EventArgs())
			Case "pohotovost"
				mnuDataShow_Click(51)
			Case "NL"
				mnuDataShow1_Click(mnuDataShow1(11), New System.EventArgs())
			Case "IN"
				mnuDataShow_Click(mnudatashow(4), New System.EventArgs())
			Case "Pracovne"
				mnuDataShow_Click(mnudatashow(9), New System.EventArgs())
			Case "NC"
				mnuDataShow_Click(mnudatashow(12), New System.EventArgs())
			Case "SC"
				mnuDataShow_Click(mnudatashow(10), New System.EventArgs())
			Case "NVN"
				mnuDataShow_Click(mnudatashow(8), New System.EventArgs())
			Case "Odelenia"
				mnuGroup_Click(mnuGroup, New System.EventArgs())
			Case "NVO"
				mnuDataShow_Click(mnudatashow(6), New System.EventArgs())
			Case "NV"
				mnuDataShow_Click(mnudatashow(3), New System.EventArgs())
			Case "OCR"
				mnuDataShow_Click(mnudatashow(2), New System.EventArgs())
			Case "SumarFond"
				mnuspolsumar_predtym(False, 4)
			Case "PN"
				mnuDataShow_Click(77)
			Case "RDC"
				mnuDataShow_Click(mnudatashow(0), New System.EventArgs())
			Case "Hore"
				mnuDataUp_Click(mnuDataUp, New System.EventArgs())
			Case "Graf"
				Frmstatistika.ShowDialog()
			Case "Historia"
				mnuDataHist_Click(mnuDataHist, New System.EventArgs())
			Case "Nastavenia"
				mnuNast_Click(mnunast, New System.EventArgs())
			Case "Udaje"
				mnuUdaje_Click(mnuUdaje, New System.EventArgs())
				
			Case "Sumar"
				mnuspolsumar_Click(mnuspolsumar, New System.EventArgs())
			Case "SumOdd"
				mnuspolsumar_predtym(True)
			Case "Pritomny"
				mnu_pritomny_novsi(Nothing)
			Case "Dna"
				mnuDataDay_Click(mnuDataDay, New System.EventArgs())
			Case "Vcera"
				mnuDataLast_Click(mnuDataLast, New System.EventArgs())
			Case "pohotovost"
				mnuDataShow_Click(51)
			Case "Dnes"
				mnuDataNow_Click(mnuDataNow, New System.EventArgs())
				
			Case "Offline"
				mnuOffline_Click(mnuOffline, New System.EventArgs())
			Case "Online"
				mnuOnline_Click(mnuOnLine, New System.EventArgs())
			Case "Budiky"
				mnuAlarm_Click(mnuAlarm, New System.EventArgs())
				
			Case "SPR"
				mnuDataShow_Click(37)
				
			Case "AktCas" 
				' Only a Yes answer leads to the port exchange, but cakaj_Serialport is cleared
				' after either answer.
				If msgbox1("Chcete skutočne vyslať čas, ktorý máte v počítači do dochádzkomera ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
					' The flag is reset first, so only a quit request raised during
					' mnuDataAdd_Click is seen on the next check.
					ukonciprogram = False
					' When the port is busy and mscserial.zoserveru is set, this leaves at once
					' and does not clear cakaj_Serialport.
					If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
					' mnuDataAdd_Click takes and releases the port flag itself.
					mnuDataAdd_Click(Nothing)
					' On a quit request the application menu handler runs, the port flag is
					' cleared, and nothing else in this branch runs.
					If ukonciprogram Then
						mnuQuit_Click(mnuQuit, New System.EventArgs())
						cakaj_Serialport = False
						Exit Sub
					End If
					' A port left open is closed here, and Aktualizuj runs only in that case.
					If mscserial.portopen Then
						mscserial.portopen = False
						Aktualizuj()
					End If
				End If
				cakaj_Serialport = False
				
			' This follows the same sequence as AktCas, but without the confirmation and without
			' Aktualizuj.
			Case "DoplnUdaje"
				ukonciprogram = False
				If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
				mnuDataAdd_Click(Nothing)
				If ukonciprogram Then
					mnuQuit_Click(mnuQuit, New System.EventArgs())
					cakaj_Serialport = False
					Exit Sub
				End If
				If mscserial.portopen Then mscserial.portopen = False
				cakaj_Serialport = False
			Case "Print"
				mnuPrint1_Click(mnuPrint1, New System.EventArgs())
				
			Case "statistika"
				mnustatistika_Click(mnustatistika, New System.EventArgs())
				
			Case "Preview"
				mnuPreview_Click(mnuPreview, New System.EventArgs())
			Case "Save"
				mnuSave_Click(mnuSave, New System.EventArgs())
			Case "Open"
				mnuOpen_Click(mnuOpen, New System.EventArgs())
			Case "New"
				mnuNew_Click(mnuNew, New System.EventArgs())
				' After the new-file handler returns, DisplayData reloads the Budiky and Display
				' tables from the device.
				DisplayData()
			Case "pomoc"
				Microsoft.VisualBasic.Compatibility.VB6.Support.WhatsThisMode(Me)
				
			Case "OnesPrichod"
				mnuDataShow_Click(54)
				
			Case "Nepritomny"
				mnunepritomnz_Click(mnunepritomnz, New System.EventArgs())
				
		End Select
	End Sub
	
	Private Sub tbPersons_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbPersons_Button1.Click, _tbPersons_Button2.Click, _tbPersons_Button4.Click, _tbPersons_Button6.Click, _tbPersons_Button8.Click, ToolStripButton1.Click, ToolStripButton2.Click, _tbPersons_Button10.Click
		Dim Button As System.Windows.Forms.ToolStripItem = eventSender
		Dim zmenadat As Short
		
		' This dispatches on the button's index among its owner's items, not on a Tag, so
		' inserting or reordering items in that strip changes which case runs.
		Select Case Button.Owner.Items.IndexOf(Button)
			Case 1 'Nowy
                      
                Call CloseDochWin()
				
				' When the first root node has no child nodes, nowodd runs; otherwise the device
				' version is queried into zmenadat before NewPerson.
				If TreeView1.Nodes(0).Nodes.Count = 0 Then 'pridanie prveho zamestnanca a prveho odd
                    nowodd()
                Else
                    ' The status text is shown only for the length of the version query.
                    SetWorkState("Prebieha zistovanie verzie dochadzkomera")
                    Zisti_verziu(zmenadat)
                    SetWorkState("")
                    NewPerson()
                End If
                
                ' The groups are rebuilt and the selection handler is rerun, so the person list
                ' matches the tree after the change.
                Call ShowGroups()
                TreeView1_AfterSelect(TreeView1, Nothing)
				
			Case 3 'Oddelenia
				mnuGroup_Click(Nothing, Nothing)
				
			Case 5 'Udaje
				mnuUdaje_Click(Nothing, Nothing)
				
			Case 7 'Nastavenia
				mnuNast_Click(Nothing, Nothing)
				
			Case 9 'Vymaz
                CloseDochWin()
                DelPerson()
                ShowGroups()
                TreeView1_AfterSelect(TreeView1, Nothing)
                
			Case 11 'Meno
                NamePerson()
                ShowPersons()
                TreeView1_AfterSelect(TreeView1, Nothing)
                
			Case 13 'Cislo
                ' databazaBIO decides which routine assigns the number; both paths then redraw the
                ' persons.
                If databazaBIO Then
                    Codeperson_BIO()
                Else
                    CodePerson()
                End If
                ShowPersons()
                TreeView1_AfterSelect(TreeView1, Nothing)
				
        End Select

        If Not (Button.Owner.Items.IndexOf(Button) = 4) Then Exit Sub 'statistika kliknutie

    End Sub

    ''' <summary>
    ''' This reads settings from the device into two tables. When VerifyOnLine returns True, the
    ''' routine ends before any table is touched, with portopen still True.
    ''' </summary>
    Sub DisplayData()

        Dim ok As Boolean
        Dim j As Short
        Dim strcas As Object
        Dim rs As DAO.Recordset

        On Error GoTo errhandler

        mscserial.portopen = True

        ok = VerifyOnLine()

        If ok Then Exit Sub

        mscserial.portopen = False


        'budiky, cakaj, vypomoc
        rs = datadb.OpenRecordset("SELECT * FROM Budiky")

        ' From here on, a failed read or insert also goes to errhandler, so no row is saved
        ' from a missing or short reply.
        On Error GoTo errhandler

        mscserial.portopen = True


        ' Each of the 13 requests sends a command byte followed by the loop index. Reply elements
        ' 2 and 3 go through BcdVal and are formatted as two digits each; for example, 7 and 5
        ' give "07:05".
        For j = 1 To 13 '3 budiky dva odchody na pohotovst
            strcas = ComReceiv(4, Chr(24) & Chr(j))
            rs.AddNew()
            rs.Fields(0).Value = VB6.Format(BcdVal(strcas(2)), "00") & ":" & VB6.Format(BcdVal(strcas(3)), "00")
            rs.Update()
            ' posledna_zmena runs after every saved row, not once per table.
            posledna_zmena()
        Next j

        ' The port is closed between the two tables and reopened before the second read.
        mscserial.portopen = False '

        rs.Close()
        rs = datadb.OpenRecordset("SELECT * FROM Display")

        mscserial.portopen = True

        ' Nine requests, for indices 0 to 8, each fill two fields from reply elements 2–3 and 4–5.
        For j = 0 To 8 '9 odchodov z pohotovosti
            strcas = ComReceiv(6, Chr(25) & Chr(j))
            rs.AddNew()
            rs.Fields(0).Value = VB6.Format(BcdVal(strcas(2)), "00") & ":" & VB6.Format(BcdVal(strcas(3)), "00")
            rs.Fields(1).Value = VB6.Format(BcdVal(strcas(4)), "00") & ":" & VB6.Format(BcdVal(strcas(5)), "00")
            rs.Update()
            posledna_zmena()
        Next j

        mscserial.portopen = False '

        rs.Close()


        Exit Sub

' Any failure closes the port if it is open, then reports the port. A CommPort of 100 is shown as
' the text " ServerCommport " instead of the number.
errhandler:
        If mscserial.portopen Then mscserial.portopen = False
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical, Text1)

    End Sub

    Private Sub dbgOdd_Click()

        ' The tree selection handler runs before the frmhesloktory check, so the refresh happens
        ' even when the access message is then shown.
        Call TreeView1_AfterSelect(TreeView1, Nothing)

        If frmhesloktory >= 0 Then msgbox1("Nepovolený prístup") : Exit Sub

    End Sub


    Private Sub dbgOdd_EnterCell()

        ' The filter is built from the node's Tag, starting at its 8th character. When SelDatabase
        ' is above 1, State = 3 - SelDatabase is added; for example, SelDatabase 2 gives State =
        ' 1. The filter is set only to open the snapshot and is cleared right after.
        PersonsRS.Filter = CStr(Mid(TreeView1.SelectedNode.Tag, 8) & " " & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, ""))
        SelPersRS = PersonsRS.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        PersonsRS.Filter = ""

        ShowPersons()

    End Sub

End Class
