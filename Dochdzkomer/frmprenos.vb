Option Strict Off
Option Explicit On
Partial Friend Class frmprenos
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The settings of the worked-time transfer, kept in the database properties that nacitprenos
	''' makes: prenostreba (Check1), prenosako (which of Option1 0..3) and prenospoko (Text1).
	''' The program builds and sends no worked time to the terminal, so OK only stores these
	''' settings.
	''' </summary>
	Private Function Option1(ByVal Index As Short) As System.Windows.Forms.RadioButton
		Option1 = Choose(Index + 1, _Option1_0, _Option1_1, _Option1_2, _Option1_3)
	End Function

	Private Sub frmprenos_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		If frmprenos_Caption <> "" Then Me.Text = frmprenos_Caption
		If frmprenos_check1 <> "" Then Check1.Text = frmprenos_check1
		If frmprenos_Option1_0 <> "" Then _Option1_0.Text = frmprenos_Option1_0
		If frmprenos_Option1_1 <> "" Then _Option1_1.Text = frmprenos_Option1_1
		If frmprenos_Option1_2 <> "" Then _Option1_2.Text = frmprenos_Option1_2
		If frmprenos_Option1_3 <> "" Then _Option1_3.Text = frmprenos_Option1_3
		If frmprenos_Label1 <> "" Then Label1.Text = frmprenos_Label1
		If frmprenos_OKButton <> "" Then OKButton.Text = frmprenos_OKButton
		If frmprenos_CancelButton_Renamed <> "" Then CancelButton_Renamed.Text = frmprenos_CancelButton_Renamed

		nacitprenos()
		Check1.Checked = CBool(datadb.Properties("prenostreba").Value)
		i = datadb.Properties("prenosako").Value
		If i >= 0 And i <= 3 Then Option1(i).Checked = True
		Text1.Text = CStr(datadb.Properties("prenospoko").Value)
		OKButton.Enabled = iba_na_citanie
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Dim i As Short
		datadb.Properties("prenostreba").Value = Check1.Checked
		For i = 0 To 3
			If Option1(i).Checked Then datadb.Properties("prenosako").Value = i
		Next i
		datadb.Properties("prenospoko").Value = CShort(Val(Text1.Text))
		posledna_zmena()
		FileDirty = True
		Me.Close()
	End Sub

	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub
End Class
