Option Strict Off
Option Explicit On
''' <summary>
''' Name and number of a department for frmGroup's Nový / Oprav. The caller sets the captions,
''' Txt1, Txt2 and rodic2 (the parent OIndex, Null or -1 for a top-level department) and reads
''' back Txt1, Txt2, rodic and bolcmdok. Only OK changes what is read back.
''' </summary>
Friend Class Frmoddelenie
	Inherits System.Windows.Forms.Form
	Public lbl1caption As String
	Public lbl2caption As String
	Public Txt1 As String
	Public Txt2 As String
	Public rodic As Short = -1
	Public rodic2 As Object = -1
	Public bolcmdok As Boolean
	' OIndex of each entry of Combo1.
	Private oindexy() As Short
	
	Private Sub Frmoddelenie_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim rsx As DAO.Recordset
		Dim i As Short
		prepis_jazyk(Option1.Text, Frmoddelenie_option1_0)
		prepis_jazyk(Option2.Text, Frmoddelenie_option1_1)
		prepis_jazyk(Label3.Text, Frmoddelenie_label3)
		Label1.Text = lbl1caption
		Label2.Text = lbl2caption
		Text1.Text = Txt1
		Text2.Text = Txt2
		If IsDBNull(rodic2) Then rodic2 = -1
		rodic = rodic2
		rsx = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
		ReDim oindexy(0)
		i = 0
		Do While Not rsx.EOF
			ReDim Preserve oindexy(i)
			oindexy(i) = rsx.Fields(0).Value
			Combo1.Items.Add(rsx.Fields(1).Value)
			If oindexy(i) = rodic Then Combo1.SelectedIndex = i
			i = i + 1
			rsx.MoveNext()
		Loop
		rsx.Close()
		If rodic <> -1 Then Option2.Checked = True
	End Sub
	
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		Combo1.Enabled = Option2.Checked
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Txt1 = Text1.Text
		Txt2 = Text2.Text
		rodic = -1
		If Option2.Checked And Combo1.SelectedIndex >= 0 Then rodic = oindexy(Combo1.SelectedIndex)
		bolcmdok = True
		Me.Close()
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
End Class
