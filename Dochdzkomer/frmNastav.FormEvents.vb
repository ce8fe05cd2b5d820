' Handles the events of the per-person work-time settings dialog: buttons, check boxes, option
' buttons, the person list and the time entry boxes. Most handlers only raise the shared zmena
' flag, while the OK and Set buttons save through SaveData and the person list and group changes
' reload through LoadData. The shared teraz flag acts as a guard: while it is False, lstPersons
' selection changes and the time-box reformatting are ignored, so code can change those controls
' without starting reloads or re-entering its own handler. frmNastav_Load must run before the
' dialog is used, because it resets the flags, fills and marks the person list, and calls
' LoadData(1). The time boxes keep an "HH:MM" layout, and their click and key handlers keep the
' caret off the colon at position 2.
Option Strict Off
Option Explicit On

Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmNastav
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdDDPP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDDPP.Click
		frmDDPP.ShowDialog()
	End Sub
	
	''' <summary>
	''' Points the shared WebString at the help page, lets frmHelp load it, then sizes the help
	''' window from twips (5500 by 4500) to pixels before showing it modally.
	''' </summary>
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		WebString = "\Help\Okna\Nastavenia_prac_uv.htm"
		frmHelp.zobraz_help()
		frmHelp.Width = VB6.TwipsToPixelsX(5500)
		frmHelp.Height = VB6.TwipsToPixelsY(4500)
		frmHelp.ShowDialog()
	End Sub
	
	''' <summary>
	''' Saves the current settings and reloads them with LoadData(1), keeping the dialog open; pomi
	''' is set True before SaveData here just as it is in cmdOK_Click.
	''' </summary>
	Private Sub cmdNastavit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNastavit.Click
		pomi = True
		SaveData()
		LoadData(1)
	End Sub
	
	''' <summary>
	''' Same save as cmdNastavit_Click, but the dialog closes afterwards instead of reloading.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		pomi = True
		SaveData()
		Me.Close()
	End Sub
	
	Private Sub cmdPlateneSviatky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPlateneSviatky.Click
		frmSviatky.ShowDialog()
	End Sub
	
	Private Sub cmdSumár_Click()
		Dim v As Object
		v.Show(1)
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Like the other check and combo change handlers, this only marks the settings as changed
	''' through zmena.
	''' </summary>
	Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
		zmena = True
	End Sub
	
	Private Sub Combo4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.TextChanged
		zmena = True
	End Sub
	
	''' <summary>
	''' Combo2 and Combo3 are used as parallel lists: the item at the same index in Combo3 is copied
	''' into its text, and then the data is reloaded with LoadData(0).
	''' </summary>
	Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
		Combo3.Text = VB6.GetItemString(Combo3, Combo2.SelectedIndex)
		LoadData(0)
	End Sub
	
	Private Sub Command1_Click()
		frmDDPP.ShowDialog()
	End Sub
	
	''' <summary>
	''' F1 opens FFF.HLP from the application folder through the shell; the cmdHelp button uses the
	''' HTML help instead.
	''' </summary>
	Private Sub frmNastav_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			Process.Start(My.Application.Info.DirectoryPath & "\FFF.HLP")
		End If
	End Sub

	''' <summary>
	''' Not bound by Handles, so it has to be called explicitly before the dialog is shown; the
	''' order is flags, groups, marking the preselected person, the Combo4 check, and then
	''' LoadData(1).
	''' </summary>
	Public Sub frmNastav_Load()
		
		Dim i As Short
		Dim rs As DAO.Recordset
		Dim j, k As Integer
		Dim pomoc As Boolean
		
		pomoc = False
		
		' teraz must be True, or the lstPersons handler ignores the selection made below; zmena
		' starts False so only later edits count as changes.
		teraz = True
		zmena = False
		ShowSkupiny()
		
		' A negative nastav_pindex means no person is preselected and the list is left unmarked.
		If nastav_pindex >= 0 Then
			If frmMain.mnuDBase(3).Checked And pomoc Then
				rs = datadb.OpenRecordset("SELECT * FROM Persons WHERE  PIndex >= 5000 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
			Else
				rs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
			End If
			' The equality check after FindFirst makes sure the current row really is the
			' requested person before its name is used to find the list item.
			rs.FindFirst("pindex=" & CStr(nastav_pindex))
			If rs.Fields("pindex").Value = nastav_pindex Then
				' The match is made on the displayed name, so every list entry with that same name
				' is selected and checked, and the last one found stays selected.
				For k = 0 To lstPersons.Items.Count - 1
					If VB6.GetItemString(lstPersons, k) = rs.Fields("name").Value Then
						lstPersons.SelectedIndex = k
						lstPersons.SetItemChecked(lstPersons.SelectedIndex, True)
					End If
				Next 
			End If
			rs.Close()
		End If
		
		' Walks TableDefs by index until it passes the end or reaches the table named Settings;
		' with no such table, i ends at Count.
		i = 0
		Do Until datadb.TableDefs.Count - 1 < i OrElse datadb.TableDefs.Item(i).Name = "Settings"
			i = i + 1
		Loop 
		' The loop can stop past the end, so the name is checked again here; when Settings is
		' missing, Combo4 keeps its designer visibility.
		If i < datadb.TableDefs.Count AndAlso datadb.TableDefs.Item(i).Name = "Settings" Then
			If datadb.TableDefs.Item(i).Fields.Count >= 59 Then
				Combo4.Visible = True
			Else
				Combo4.Visible = False
			End If
		End If

		' Runs after the person marking so the loaded values belong to the preselected person.
		LoadData(1)
		
	End Sub
	
	Private Sub frmNastav_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
	End Sub
	' Puts the texts of the chosen language (SK2.lng, read in frmMain) on the form each time it is shown.
	Private Sub frmNastav_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		If Not Me.Visible Then Return
		Dim i As Short
		Me.Text = nastavcpt
		cmdNastavit.Text = nastavnastav
		cmdPlateneSviatky.Text = nastavsviatky
		cmdDDPP.Text = nastavcheckddpp
		_Option1_0.Text = nastavoption1_0
		_Option1_1.Text = nastavoption1_1
		_Option1_2.Text = frmNastav_Option1_2
		optDennyPracCas.Text = nastavoptDennyPracCas
		optInyPracCas.Text = nastavoptInyPracCas
		optTyzdeniPracCas.Text = frmNastav_optTyzdeniPracCas
		Option2.Text = nastavoption2
		_optPruzPracCas_0.Text = nastavoptPruzPracCas_0
		_optPruzPracCas_1.Text = nastavoptPruzPracCas_1
		CheckSmeny.Text = nastavsmeny
		chkVsetci.Text = nastavvsetci
		Frame2.Text = nastavframe2
		Frame3.Text = nastavframe3
		Frame5.Text = frmNastav_Frame5
		Frame6.Text = frmNastav_Frame6
		fraNastCasuPrestavok.Text = nastavfraNastCasuPrestavok
		fraOstatne.Text = nastavfraostatne
		fraPocitaniePriplatkov.Text = nastavfraPocitaniePriplatkov
		Label1.Text = nastavlabel1
		Label2.Text = nastavlabel2
		Label3.Text = nastavlabel3
		Label4.Text = nastavlabel4
		Label10.Text = nastavlebel10
		Label24.Text = nastavlabel24
		Label25.Text = nastavlabel25
		Label27.Text = nastavlabel27
		Label5.Text = frmNastav_label5
		Label6.Text = frmNastav_label6
		Label8.Text = frmNastav_label8
		Label9.Text = frmNastav_label9
		Label11.Text = frmNastav_label11
		Label28.Text = frmNastav_label28
		Label30.Text = frmNastav_label30
		Label31.Text = frmNastav_label31
		Label33.Text = frmNastav_label33
		Label34.Text = frmNastav_label34
		Label35.Text = frmNastav_label35
		Label36.Text = frmNastav_label36
		Label37.Text = frmNastav_label37
		Label41.Text = frmNastav_label41
		Label42.Text = frmNastav_label42
		Label46.Text = frmNastav_label46
		Label47.Text = frmNastav_label47
		Label48.Text = frmNastav_label48
		_Label40_0.Text = frmNastav_Label40_0
		_Label43_0.Text = frmNastav_Label43_0
		chkPoobednajsia.Text = nastavchkPoobednajsia
		chkNocna.Text = nastavchkNocna
		Check1.Text = nastavcheck1
		Check2.Text = nastavcheck2
		Check3.Text = nastavcheck3
		Check5.Text = nastavcheck5
		Check6.Text = frmnastavcheck6
		Check7.Text = frmnastavcheck7
		Check8.Text = frmNastav_check8
		Check9.Text = frmNastav_check9
		Check10.Text = frmNastav_check10
		' Choose is 1-based, so i runs 1 to 4 and TabPages uses i - 1.
		For i = 1 To 4
			TabControl1.TabPages(i - 1).Text = Choose(i, frmNastav_TabControl1_TabPages_1, frmNastav_TabControl1_TabPages_2, frmNastav_TabControl1_TabPages_3, frmNastav_TabControl1_TabPages_4)
		Next i
		' The daily and the other work-time panels each have seven day boxes, and both take the
		' same day captions from nastavdni.
		For i = 0 To 6
			chkDniDennyPracCas(i).Text = nastavdni(i)
			chkDniInyPracCas(i).Text = nastavdni(i)
		Next i
		For i = 0 To 2
			optPrestavka(i).Text = nastavoptPrestavka(i)
		Next i
		For i = 0 To 3
			optPriNedodPracDoby(i).Text = nastavoptPriNedodPracDoby(i)
		Next i
		' Only replaces the captions of the first two entries, so Combo5 must already hold at
		' least two items.
		Combo5.Items(0) = frmNastav_combo5_1
		Combo5.Items(1) = frmNastav_combo5_2
	End Sub

	
	
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		zmena = True
	End Sub
	
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		zmena = True
	End Sub
	
	Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
		zmena = True
	End Sub
	
	Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
		zmena = True
	End Sub
	
	Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged
		zmena = True
		' Check4 and Check9 follow Check5 only while the other work time or the second
		' flexible-time option is selected; otherwise their enabled state stays as it was.
		If optInyPracCas.Checked Or optPruzPracCas(1).Checked Then
			Check4.Enabled = (Check5.CheckState = System.Windows.Forms.CheckState.Checked)
			Check9.Enabled = (Check5.CheckState = System.Windows.Forms.CheckState.Checked)
		End If
	End Sub
	
	Private Sub Check6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check6.CheckStateChanged
		zmena = True
	End Sub
	
	Private Sub Check7_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check7.CheckStateChanged
		zmena = True
	End Sub
	
	Private Sub CheckSmeny_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSmeny.CheckStateChanged
		Dim i As Object
		' PrepniPracovnyCas runs first, then with the second flexible-time option selected the
		' seven day boxes and Check5 are enabled again.
		PrepniPracovnyCas()
		zmena = True
		If optPruzPracCas(1).Checked Then
			For i = 0 To 6
				chkDniInyPracCas(i).Enabled = True
			Next 
			Check5.Enabled = True
		End If
	End Sub
	
	Private Sub chkAutoSumar_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutoSumar.CheckStateChanged
		zmena = True
	End Sub
	
	Private Sub chkDniDennyPracCas_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDniDennyPracCas.CheckStateChanged
		Dim Index As Short = chkDniDennyPracCas.GetIndex(eventSender)
		zmena = True
	End Sub
	
	Private Sub chkDniInyPracCas_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDniInyPracCas.CheckStateChanged
		Dim Index As Short = chkDniInyPracCas.GetIndex(eventSender)
		zmena = True
	End Sub
	
	Private Sub chkMenit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMenit.CheckStateChanged
		' Each chkMenit index unlocks or locks one group of settings through its own helper, and
		' unchecking always disables it; for example, index 3 unlocks the break settings.
		Select Case chkMenit.GetIndex(eventSender)
			Case 0
				If chkMenit(0).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					DennyPracCasEnabled(False)
				Else
					DennyPracCasEnabled(True)
				End If
			Case 1
				If chkMenit(1).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					PocitaniePriplatkovEnabled(False)
				Else
					PocitaniePriplatkovEnabled(True)
				End If
			Case 2
				If chkMenit(2).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					InyPracCasEnabled(False)
				Else
					InyPracCasEnabled(True)
				End If
			Case 3
				If chkMenit(3).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					NastaveniePrestavokEnabled(False)
				Else
					NastaveniePrestavokEnabled(True)
					' The break time boxes are set up again only when the group is being enabled.
					ConfMaskEditPrestavka()
				End If
			Case 4
				If chkMenit(4).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					Ostatne1Enabled(False)
				Else
					Ostatne1Enabled(True)
				End If
			Case 5
				If chkMenit(5).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					Ostatne2Enabled(False)
				Else
					Ostatne2Enabled(True)
				End If
			Case 6
				If chkMenit(6).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					Ostatne3Enabled(False)
				Else
					Ostatne3Enabled(True)
				End If
			Case 7
				If chkMenit(7).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					' Indexes 7 and 8 pass True as a second argument to their helpers, which the
					' other groups do not take.
					TyzdenyCasEnabled(False, True)
				Else
					TyzdenyCasEnabled(True, True)
				End If
			Case 8
				If chkMenit(8).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					NutnyEnabled(False, True)
				Else
					NutnyEnabled(True, True)
				End If
			Case 9
				If chkMenit(9).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					dovolenka_nasobok((False))
				Else
					dovolenka_nasobok((True))
				End If
		End Select

	End Sub
	
	Private Sub chkPovolenyNadcas_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPovolenyNadcas.CheckStateChanged
		If chkPovolenyNadcas.CheckState = System.Windows.Forms.CheckState.Checked Then
			Combo4.Enabled = True
		Else
			Combo4.Enabled = False
		End If
		zmena = True
	End Sub
	
	Private Sub chkPovolenyPred_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPovolenyPred.CheckStateChanged
		If chkPovolenyPred.CheckState = System.Windows.Forms.CheckState.Checked Then
			Combo1.Enabled = True
		Else
			Combo1.Enabled = False
		End If
		zmena = True
	End Sub
	
	Private Sub chkVsetci_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVsetci.CheckStateChanged
		Dim i As Object
		Dim akt As Short
		akt = lstPersons.SelectedIndex
		' Checking or unchecking all persons only happens when Option1(1) or Option1(2) is
		' selected; with Option1(0) only the selection is restored.
		If Option1(1).Checked Or Option1(2).Checked Then
			' teraz is False during the loop so that the selection changes do not run LoadData
			' once for each person.
			teraz = False
			For i = 0 To lstPersons.Items.Count - 1
				lstPersons.SetItemChecked(i, IIf(chkVsetci.CheckState = System.Windows.Forms.CheckState.Checked, True, False))
				
				lstPersons.SelectedIndex = -1
			Next 
			teraz = True
		End If
		' Restoring the earlier selection can raise SelectedIndexChanged again, this time with
		' teraz True, so the data can be reloaded once.
		lstPersons.SelectedIndex = akt
	End Sub
	
	Private Sub IntervalPD_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IntervalPD.CheckedChanged
		' CheckedChanged also fires for the option being cleared; only the newly checked one
		' copies its caption into txtIntervalPracDoby.
		If eventSender.Checked Then
			Dim Index As Short = IntervalPD.GetIndex(eventSender)
			txtIntervalPracDoby.Text = IntervalPD(Index).Text
			zmena = True
		End If
	End Sub
	
	Private Sub lstGroups_Click()
		If frmhesloktory >= 0 Then
		End If
		' Clears the select-all box and reloads only when the person list has entries.
		chkVsetci.CheckState = System.Windows.Forms.CheckState.Unchecked
		If lstPersons.Items.Count > 0 Then
			LoadData(1)
		End If
	End Sub
	
	Private Sub lstPersons_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstPersons.SelectedIndexChanged
		Dim i As Object
		' Ignored while code such as chkVsetci_CheckStateChanged is changing the list.
		If Not teraz Then Exit Sub
		' With Option1(0) only one person can stay checked, so every other item is unchecked
		' before loading.
		If Option1(0).Checked Then
			For i = 0 To lstPersons.Items.Count - 1
				If i <> lstPersons.SelectedIndex Then
					lstPersons.SetItemChecked(i, False)
				End If
			Next 
		End If
		LoadData(1)
	End Sub
	
	Private Sub mebCasDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasDo.Click
		Dim Index As Short = mebCasDo.GetIndex(eventSender)
		' In an "HH:MM" box, caret position 2 is just before the colon; a click there moves it
		' past the colon to the minutes.
		If mebCasDo(Index).SelectionStart = 2 Then
			mebCasDo(Index).SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebCasod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasOd.Click
		Dim Index As Short = mebCasOd.GetIndex(eventSender)
		If mebCasOd(Index).SelectionStart = 2 Then
			mebCasOd(Index).SelectionStart = 3
		End If
	End Sub
	
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		' Switching to Option2 rearranges the work-time panels and always disables Check5,
		' whatever its earlier state.
		If eventSender.Checked Then
			PrepniPracovnyCas()
			zmena = True
			Check5.Enabled = False
		End If
	End Sub
	
	Private Sub optTyzdeniPracCas_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTyzdeniPracCas.CheckedChanged
		If eventSender.Checked Then
			' The three work-time options are set explicitly, so only the weekly one stays checked
			' even if they sit in different containers.
			optDennyPracCas.Checked = False
			optInyPracCas.Checked = False
			optTyzdeniPracCas.Checked = True
			' From here on, errors raised in PrepniPracovnyCas are skipped and the handler still
			' sets zmena.
			On Error Resume Next
			PrepniPracovnyCas()
			zmena = True
		End If
	End Sub
	
	Private Sub PPT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PPT.Click
		Dim Index As Short = PPT.GetIndex(eventSender)
		If PPT(Index).SelectionStart = 2 Then
			PPT(Index).SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebinyCasDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebInyCasDo.Click
		Dim Index As Short = mebInyCasDo.GetIndex(eventSender)
		If mebInyCasDo(Index).SelectionStart = 2 Then
			mebInyCasDo(Index).SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebinyCasod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebInyCasOd.Click
		Dim Index As Short = mebInyCasOd.GetIndex(eventSender)
		If mebInyCasOd(Index).SelectionStart = 2 Then
			mebInyCasOd(Index).SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebPrestavkaDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPrestavkaDo.Click
		Dim Index As Short = mebPrestavkaDo.GetIndex(eventSender)
		If mebPrestavkaDo(Index).SelectionStart = 2 Then
			mebPrestavkaDo(Index).SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebPrestavkaod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPrestavkaOd.Click
		Dim Index As Short = mebPrestavkaOd.GetIndex(eventSender)
		If mebPrestavkaOd(Index).SelectionStart = 2 Then
			mebPrestavkaOd(Index).SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebNocnaDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebNocnaDo.Click
		If mebNocnaDo.SelectionStart = 2 Then
			mebNocnaDo.SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebNocnaod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebNocnaOd.Click
		If mebNocnaOd.SelectionStart = 2 Then
			mebNocnaOd.SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebPoobednajsiaDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPoobednajsiaDo.Click
		If mebPoobednajsiaDo.SelectionStart = 2 Then
			mebPoobednajsiaDo.SelectionStart = 3
		End If
	End Sub
	
	Private Sub mebPoobednajsiaod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebPoobednajsiaOd.Click
		If mebPoobednajsiaOd.SelectionStart = 2 Then
			mebPoobednajsiaOd.SelectionStart = 3
		End If
	End Sub
	
	Private Sub Casod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CasOd.Click
		Dim Index As Short = CasOd.GetIndex(eventSender)
		If CasOd(Index).SelectionStart = 2 Then
			CasOd(Index).SelectionStart = 3
		End If
	End Sub
	
	''' <summary>
	''' Forces the text into "HH:MM" form as the user types; the new text assigned below raises
	''' TextChanged again, and teraz stops that nested call from reformatting.
	''' </summary>
	Private Sub casod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CasOd.TextChanged
		Dim akt As Object
		Dim Index As Short = CasOd.GetIndex(eventSender)
		zmena = True
		If teraz Then
			teraz = False
			
			Dim pom As Short
			' The caret position is saved because replacing Text moves it, and it is put back
			' afterwards.
			pom = CasOd(Index).SelectionStart
			
			' The text is padded with six spaces so Left and Mid always have enough characters to
			' build five.
			akt = InStr(CasOd(Index).Text, ":")
			CasOd(Index).Text = CasOd(Index).Text & "      "
			' With no colon, "123" becomes "123      ", then "12" & ":" & "3 ", then "12:3 " after
			' the cut to five.
			If akt = 0 Then
				CasOd(Index).Text = Strings.Left(CasOd(Index).Text, 2) & ":" & Mid(CasOd(Index).Text, 3, 2)
			ElseIf akt <> 3 Then 
				Dim nove As String
				nove = Strings.Left(CasOd(Index).Text, (akt - 1)) & Mid(CasOd(Index).Text, akt + 1, 2)
				CasOd(Index).Text = Strings.Left(nove, 2) & ":" & Mid(nove, 3, 2)
			End If
			
			' The padding from above is removed here, so the box never holds more than five
			' characters.
			CasOd(Index).Text = Strings.Left(CasOd(Index).Text, 5)
			CasOd(Index).SelectionStart = pom
			teraz = True
		End If
	End Sub
	
	''' <summary>
	''' Same reformatting as casod_TextChanged, applied to the CasDo boxes.
	''' </summary>
	Private Sub casdo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CasDo.TextChanged
		Dim akt As Object
		Dim Index As Short = CasDo.GetIndex(eventSender)
		zmena = True
		If teraz Then
			teraz = False
			Dim pom As Short
			pom = CasDo(Index).SelectionStart

			akt = InStr(CasDo(Index).Text, ":")
			CasDo(Index).Text = CasDo(Index).Text & "      "
			If akt = 0 Then
				CasDo(Index).Text = Strings.Left(CasDo(Index).Text, 2) & ":" & Mid(CasDo(Index).Text, 3, 2)
			ElseIf akt <> 3 Then 
				Dim nove As String
				nove = Strings.Left(CasDo(Index).Text, (akt - 1)) & Mid(CasDo(Index).Text, akt + 1, 2)
				CasDo(Index).Text = Strings.Left(nove, 2) & ":" & Mid(nove, 3, 2)
			End If
			
			CasDo(Index).Text = Strings.Left(CasDo(Index).Text, 5)
			CasDo(Index).SelectionStart = pom
			teraz = True
		End If
	End Sub
	
	Private Sub Casdo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CasDo.Click
		Dim Index As Short = CasDo.GetIndex(eventSender)
		If CasDo(Index).SelectionStart = 2 Then
			CasDo(Index).SelectionStart = 3
		End If
	End Sub
	
	''' <summary>
	''' After any key, a caret left at the colon is moved off it: key code 37 moves it back to 1,
	''' and every other key moves it forward to 3. ShiftConstant is computed but not read.
	''' </summary>
	Private Sub Casdo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CasDo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		Dim Index As Short = CasDo.GetIndex(eventSender)
		If CasDo(Index).SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				CasDo(Index).SelectionStart = 1
			Else
				CasDo(Index).SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub Casod_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CasOd.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		Dim Index As Short = CasOd.GetIndex(eventSender)
		If CasOd(Index).SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				CasOd(Index).SelectionStart = 1
			Else
				CasOd(Index).SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub mebCasdo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebCasDo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		Dim Index As Short = mebCasDo.GetIndex(eventSender)
		If mebCasDo(Index).SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebCasDo(Index).SelectionStart = 1
			Else
				mebCasDo(Index).SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub mebInyCasDo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebInyCasDo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		Dim Index As Short = mebInyCasDo.GetIndex(eventSender)
		If mebInyCasDo(Index).SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebInyCasDo(Index).SelectionStart = 1
			Else
				mebInyCasDo(Index).SelectionStart = 3
			End If
		End If
	End Sub
	
	
	Private Sub mebCasOd_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebCasOd.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		Dim Index As Short = mebCasOd.GetIndex(eventSender)
		If mebCasOd(Index).SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebCasOd(Index).SelectionStart = 1
			Else
				mebCasOd(Index).SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub mebInyCasOd_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebInyCasOd.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		Dim Index As Short = mebInyCasOd.GetIndex(eventSender)
		If mebInyCasOd(Index).SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebInyCasOd(Index).SelectionStart = 1
			Else
				mebInyCasOd(Index).SelectionStart = 3
			End If
		End If
	End Sub
	
	''' <summary>
	''' The night, afternoon and single boxes below use the same caret rule without indexes, because
	''' each is a single control and not an array.
	''' </summary>
	Private Sub mebNocnaDo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebNocnaDo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		If mebNocnaDo.SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebNocnaDo.SelectionStart = 1
			Else
				mebNocnaDo.SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub mebNocnaOd_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebNocnaOd.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		If mebNocnaOd.SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebNocnaOd.SelectionStart = 1
			Else
				mebNocnaOd.SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub mebPoobednajsiaDo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebPoobednajsiaDo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		If mebPoobednajsiaDo.SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebPoobednajsiaDo.SelectionStart = 1
			Else
				mebPoobednajsiaDo.SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub mebPoobednajsiaod_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebPoobednajsiaOd.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		If mebPoobednajsiaOd.SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebPoobednajsiaOd.SelectionStart = 1
			Else
				mebPoobednajsiaOd.SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub mebPrestavkaDo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebPrestavkaDo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		Dim Index As Short = mebPrestavkaDo.GetIndex(eventSender)
		If mebPrestavkaDo(Index).SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebPrestavkaDo(Index).SelectionStart = 1
			Else
				mebPrestavkaDo(Index).SelectionStart = 3
			End If
		End If
	End Sub
	
	Private Sub mebPrestavkaod_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebPrestavkaOd.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim ShiftConstant As Short = (eventArgs.KeyData \ &H10000)
		Dim Index As Short = mebPrestavkaOd.GetIndex(eventSender)
		If mebPrestavkaOd(Index).SelectionStart = 2 Then
			If KeyCode = 37 And KeyCode <> System.Windows.Forms.Keys.Back Then
				mebPrestavkaOd(Index).SelectionStart = 1
			Else
				mebPrestavkaOd(Index).SelectionStart = 3
			End If
		End If
	End Sub
	
	''' <summary>
	''' Acts only on the option becoming checked and clears the other two work-time options before
	''' the panels are switched.
	''' </summary>
	Private Sub optDennyPracCas_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDennyPracCas.CheckedChanged
		If eventSender.Checked Then
			' Errors from the lines below, including those from PrepniPracovnyCas, are skipped, so
			' zmena is still set.
			On Error Resume Next
			optDennyPracCas.Checked = True
			optInyPracCas.Checked = False
			optTyzdeniPracCas.Checked = False
			PrepniPracovnyCas()
			zmena = True
		End If
	End Sub
End Class
