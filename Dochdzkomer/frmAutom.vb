Option Strict Off
Option Explicit On
Partial Friend Class frmAutom
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The automatic start list that frmMain keeps in doch.ini (frmautom_pocet, the lines
	''' frmautom_jednotlive(1..pocet) and frmautom_subor): which file the unattended run
	''' (/nacitaj=) fills, and when. Each line is the time, a space and the eight Check1 marks
	''' (Monday to Sunday, then "fill in the data") as 0/1. The program itself starts no run by
	''' these lines; they are kept for the scheduler outside it.
	''' </summary>
	Private Function Check1(ByVal Index As Short) As System.Windows.Forms.CheckBox
		Check1 = Choose(Index + 1, _Check1_0, _Check1_1, _Check1_2, _Check1_3, _Check1_4, _Check1_5, _Check1_6, _Check1_7)
	End Function

	Private Sub frmAutom_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		If frmautom_caption <> "" Then Me.Text = frmautom_caption
		If frmautom_Label1 <> "" Then Label1.Text = frmautom_Label1
		If frmautom_Label2 <> "" Then Label2.Text = frmautom_Label2
		If frmautom_Command2 <> "" Then Command2.Text = frmautom_Command2
		If frmautom_Command3 <> "" Then Command3.Text = frmautom_Command3
		If frmautom_Command4 <> "" Then Command4.Text = frmautom_Command4
		For i = 0 To 7
			Dim s As String = Choose(i + 1, frmautom_check1_0, frmautom_check1_1, frmautom_check1_2, frmautom_check1_3, frmautom_check1_4, frmautom_check1_5, frmautom_check1_6, frmautom_check1_7)
			If s <> "" Then Check1(i).Text = s
		Next i

		Text1.Text = frmautom_ktory_subor
		Text2.Text = VB6.Format(Now, "hh:mm")
		List1.Items.Clear()
		For i = 1 To frmautom_pocet
			List1.Items.Add(frmautom_jednotlive(i))
		Next i
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then Text1.Text = OpenFileDialog1.FileName
	End Sub

	' Pridať: the time and the marks as one line.
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim s As String
		Dim i As Short
		If Not IsDate(Text2.Text) Then
			msgbox1(frmtext3)
			Exit Sub
		End If
		s = VB6.Format(TimeValue(Text2.Text), "hh:mm") & " "
		For i = 0 To 7
			s = s & IIf(Check1(i).Checked, "1", "0")
		Next i
		List1.Items.Add(s)
	End Sub

	' Odobrať: the selected line.
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		If List1.SelectedIndex >= 0 Then List1.Items.RemoveAt(List1.SelectedIndex)
	End Sub

	' OK: the list goes back to frmMain, which writes it to doch.ini when the program ends.
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim i As Short
		frmautom_ktory_subor = Text1.Text
		frmautom_pocet = List1.Items.Count
		ReDim frmautom_jednotlive(frmautom_pocet)
		For i = 1 To frmautom_pocet
			frmautom_jednotlive(i) = List1.Items(i - 1)
		Next i
		Me.Close()
	End Sub
End Class
