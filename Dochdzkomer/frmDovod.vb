Option Strict Off
Option Explicit On
Partial Friend Class frmDovod
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' True once a reason list was changed; Command6 then writes table dovod back from the five
	''' lists (Nastavenie_kodov sets it after changing the export settings of the reasons).
	''' </summary>
	Public zmena As Boolean

	''' <summary>
	''' The five reason lists in the order uloz_dovod writes them. Element 0 is the list's header,
	''' its pocet is the last reason's index less one, so the reasons sit at 1 to pocet + 1.
	''' </summary>
	Private Function dovody(ByVal typ As Short) As dovododchodu()
		Select Case typ
			Case 0 : dovody = typodchodovSC
			Case 1 : dovody = typodchodovPV
			Case 2 : dovody = typodchodovNPV
			Case 3 : dovody = typodchodovPrestavka
			Case Else : dovody = typodchodovPracovne
		End Select
	End Function

	Private Sub nastav_dovody(ByVal typ As Short, ByRef d() As dovododchodu)
		Select Case typ
			Case 0 : typodchodovSC = d
			Case 1 : typodchodovPV = d
			Case 2 : typodchodovNPV = d
			Case 3 : typodchodovPrestavka = d
			Case Else : typodchodovPracovne = d
		End Select
	End Sub

	''' <summary>
	''' The lowest code from 1 that no reason of any list carries; the stamps keep the code, so a
	''' new reason must not take one that is in use.
	''' </summary>
	Private Function volny_kod() As Integer
		Dim kod As Integer
		Dim typ, i As Short
		Dim d() As dovododchodu
		Dim nasiel As Boolean
		kod = 0
		Do
			kod = kod + 1
			nasiel = False
			For typ = 0 To 4
				d = dovody(typ)
				For i = 1 To d(0).pocet + 1
					If d(i).reprezentovane = kod Then nasiel = True
				Next i
			Next typ
		Loop While nasiel And kod < 254
		volny_kod = kod
	End Function

	Private Sub ShowDovody()
		Dim d() As dovododchodu
		Dim i As Short
		Dim polozka As System.Windows.Forms.ListViewItem

		lstDovod.Items.Clear()
		d = dovody(cmbTyp.SelectedIndex)
		For i = 1 To d(0).pocet + 1
			polozka = lstDovod.Items.Add(CStr(d(i).reprezentovane))
			polozka.SubItems.Add(d(i).popis)
			polozka.SubItems.Add(d(i).poznamka)
			polozka.SubItems.Add(IIf(d(i).pv_Renamed, "x", ""))
		Next i
		txtPopis.Text = ""
		txtPoznamka.Text = ""
		txtKod.Text = ""
		chkPV.Checked = False
		' Only the break list keeps the PV flag (uloz_dovod writes field 5 for it alone).
		chkPV.Enabled = (cmbTyp.SelectedIndex = 3)
	End Sub

	Private Sub frmDovod_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim typ As Short
		Dim d() As dovododchodu

		zmena = False
		cmbTyp.Items.Clear()
		For typ = 0 To 4
			d = dovody(typ)
			cmbTyp.Items.Add(Trim(d(0).popis & " " & d(0).poznamka))
		Next typ
		cmbTyp.SelectedIndex = 0

		If frmhesloktory > 0 Or iba_na_citanie = False Then
			If frmheslozmeny(frmhesloktory) = False And Not frmhesloktory = 0 Or iba_na_citanie = False Then
				Command1.Enabled = False
				Command2.Enabled = False
				Command3.Enabled = False
				Command6.Enabled = False
			End If
		End If
	End Sub

	Private Sub cmbTyp_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTyp.SelectedIndexChanged
		ShowDovody()
	End Sub

	Private Sub lstDovod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDovod.SelectedIndexChanged
		Dim d() As dovododchodu
		Dim k As Short
		If lstDovod.SelectedIndices.Count = 0 Then Exit Sub
		d = dovody(cmbTyp.SelectedIndex)
		k = lstDovod.SelectedIndices(0) + 1
		txtPopis.Text = d(k).popis
		txtPoznamka.Text = d(k).poznamka
		txtKod.Text = CStr(d(k).reprezentovane)
		chkPV.Checked = d(k).pv_Renamed
	End Sub

	' Pridať: a new reason at the end of the chosen list, with a free code.
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim d() As dovododchodu
		Dim typ, k As Short
		If Trim(txtPopis.Text) = "" Then Exit Sub
		typ = cmbTyp.SelectedIndex
		d = dovody(typ)
		ReDim Preserve d(d(0).pocet + 3)
		d(0).pocet = d(0).pocet + 1
		k = d(0).pocet + 1
		d(k).popis = txtPopis.Text
		d(k).poznamka = txtPoznamka.Text
		d(k).reprezentovane = volny_kod()
		d(k).pv_Renamed = chkPV.Checked
		d(k).export_option1 = False
		d(k).export_option2 = False
		d(k).export_check1 = False
		d(k).export_Text1 = " "
		nastav_dovody(typ, d)
		zmena = True
		ShowDovody()
	End Sub

	' Oprav: the selected reason takes the texts; its code stays.
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim d() As dovododchodu
		Dim k As Short
		If lstDovod.SelectedIndices.Count = 0 Then Exit Sub
		d = dovody(cmbTyp.SelectedIndex)
		k = lstDovod.SelectedIndices(0) + 1
		d(k).popis = txtPopis.Text
		d(k).poznamka = txtPoznamka.Text
		d(k).pv_Renamed = chkPV.Checked
		zmena = True
		ShowDovody()
	End Sub

	' Vymaž: the selected reason leaves its list; the ones after it move up.
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim d() As dovododchodu
		Dim i, k As Short
		If lstDovod.SelectedIndices.Count = 0 Then Exit Sub
		If msgbox1(text57 & lstDovod.SelectedItems(0).SubItems(1).Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, text61) <> MsgBoxResult.Yes Then Exit Sub
		d = dovody(cmbTyp.SelectedIndex)
		k = lstDovod.SelectedIndices(0) + 1
		For i = k To d(0).pocet
			d(i) = d(i + 1)
		Next i
		d(0).pocet = d(0).pocet - 1
		zmena = True
		ShowDovody()
	End Sub

	' OK: a changed set of lists is written to table dovod.
	Public Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		If zmena Then
			uloz_dovod(datadb)
			FileDirty = True
			zmena = False
		End If
		Me.Close()
	End Sub

	' Zrušiť: nothing is written; the caller reloads the lists from table dovod.
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		zmena = False
		Me.Close()
	End Sub
End Class
