Option Strict Off
Option Explicit On
Partial Friend Class Frmprepocet
	Inherits System.Windows.Forms.Form

	Dim pindexy() As Short

	''' <summary>
	''' Recalculates the chosen days of the chosen current employees the way a day is recalculated
	''' after a correction: nacitaj_den loads the day's stamps into zaznamy and vypocitaj_den
	''' deletes the day's rows and writes them anew. A day without stamps is left as it is.
	''' </summary>
	Private Sub Frmprepocet_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim rs As DAO.Recordset
		Dim n As Short
		If frmprepcaption <> "" Then Me.Text = frmprepcaption
		If frmpreplabel2_0 <> "" Then _Label2_0.Text = frmpreplabel2_0
		If frmpreplabel2_1 <> "" Then _Label2_1.Text = frmpreplabel2_1
		Text1.Text = CStr(DateSerial(Year(Today), Month(Today), 1))
		Text2.Text = CStr(Today)

		lstPersons.Items.Clear()
		n = 0
		ReDim pindexy(0)
		rs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		Do While Not rs.EOF
			ReDim Preserve pindexy(n)
			pindexy(n) = rs.Fields(9).Value
			lstPersons.Items.Add(rs.Fields(0).Value)
			n = n + 1
			rs.MoveNext()
		Loop
		rs.Close()
		OKButton.Enabled = iba_na_citanie
	End Sub

	Private Sub chkVsetci_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVsetci.CheckedChanged
		Dim i As Short
		For i = 0 To lstPersons.Items.Count - 1
			lstPersons.SetItemChecked(i, chkVsetci.Checked)
		Next i
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Dim d1, d2, di As Date
		Dim i As Short
		Dim volny As Short

		' A date DateValue cannot parse, or a start after the end, shows frmtext3.
		On Error GoTo chyba
		d1 = DateValue(Text1.Text)
		d2 = DateValue(Text2.Text)
		If d1 > d2 Then GoTo chyba
		On Error GoTo 0

		SetWorkState("prebieha výpočet dochádzky")
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		For i = 0 To lstPersons.Items.Count - 1
			If lstPersons.GetItemChecked(i) Then
				zmenavtabulke = "Prepocitane od " & d1 & " do " & d2
				posldatum = ""
				zmenadatum = Now
				SelectedName = lstPersons.Items(i)
				frmMain.zapiszmenu()
				di = d1
				Do While di <= d2
					volny = 0
					nacitaj_den(di, pindexy(i), volny)
					If volny > 0 Then vypocitaj_den()
					di = DateAdd(DateInterval.Day, 1, di)
				Loop
			End If
		Next i
		Me.Cursor = System.Windows.Forms.Cursors.Default
		SetWorkState("")
		FileDirty = True
		Me.Close()
		frmMain.dbgPersons_DblClick(Nothing, New System.EventArgs())
		Exit Sub
chyba:
		msgbox1(frmtext3)
	End Sub

	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
End Class
