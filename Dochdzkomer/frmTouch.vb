Option Strict Off
Option Explicit On
Partial Friend Class frmTouch
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The TOUCH terminals are database files; table Touch lists them in Subor (the download reads
	''' and empties their zaloha, synchronizujtouchpersons writes persons and Budiky into them).
	''' Check1 is the database property lentouch: only TOUCH terminals, no serial traffic.
	''' </summary>
	Private Sub frmTouch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim rs As DAO.Recordset
		If frmTouch_caption <> "" Then Me.Text = frmTouch_caption
		If frmTouch_label1 <> "" Then Label1.Text = frmTouch_label1
		If frmTouch_Check1 <> "" Then Check1.Text = frmTouch_Check1
		If frmTouch_command1 <> "" Then Command1.Text = frmTouch_command1
		If frmTouch_command2 <> "" Then Command2.Text = frmTouch_command2
		If frmTouch_command3 <> "" Then Command3.Text = frmTouch_command3
		If frmTouch_command4 <> "" Then Command4.Text = frmTouch_command4

		pridajdatabazuTouch()
		List1.Items.Clear()
		rs = datadb.OpenRecordset("SELECT * FROM Touch", DAO.RecordsetTypeEnum.dbOpenDynaset)
		Do While Not rs.EOF
			List1.Items.Add(rs.Fields("Subor").Value)
			rs.MoveNext()
		Loop
		rs.Close()
		Check1.Checked = lentouch
		Command3.Enabled = iba_na_citanie
	End Sub

	' Pridať: a terminal database file.
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			List1.Items.Add(OpenFileDialog1.FileName)
		End If
	End Sub

	' Odobrať: the selected file.
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		If List1.SelectedIndex >= 0 Then List1.Items.RemoveAt(List1.SelectedIndex)
	End Sub

	' OK: table Touch gets the list (rows kept keep their dates), lentouch is stored, and the
	' terminals receive the persons.
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim rs As DAO.Recordset
		Dim i As Short
		Dim nasiel() As Boolean
		ReDim nasiel(List1.Items.Count)

		rs = datadb.OpenRecordset("SELECT * FROM Touch", DAO.RecordsetTypeEnum.dbOpenDynaset)
		Do While Not rs.EOF
			i = List1.Items.IndexOf(rs.Fields("Subor").Value)
			If i >= 0 AndAlso Not nasiel(i) Then
				nasiel(i) = True
			Else
				rs.Delete()
			End If
			rs.MoveNext()
		Loop
		For i = 0 To List1.Items.Count - 1
			If Not nasiel(i) Then
				rs.AddNew()
				rs.Fields("Subor").Value = List1.Items(i)
				rs.Update()
			End If
		Next i
		rs.Close()
		posledna_zmena()

		lentouch = Check1.Checked
		datadb.Properties("lentouch").Value = lentouch
		FileDirty = True
		If List1.Items.Count > 0 Then synchronizujtouchpersons()
		Me.Close()
	End Sub

	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Me.Close()
	End Sub
End Class
