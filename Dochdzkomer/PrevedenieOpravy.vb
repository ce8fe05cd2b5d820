Option Strict Off
Option Explicit On
Partial Friend Class PrevedenieOpravy
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Rows 5 to 7 of table pristup hold propravy(0..2) ("proano" grants, anything else clears;
	''' OpenFile reads them). With a password, propravy(0) decides the "Prevedená oprava" mark
	''' for other users, propravy(1) and propravy(2) the note and the mark for the main user.
	''' They take effect at the next open of the file, as OpenFile sets them.
	''' </summary>
	Private Sub PrevedenieOpravy_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Check1.Checked = propravy(0)
		Check2.Checked = propravy(1)
		Check3.Checked = propravy(2)
		cmdOK.Enabled = iba_na_citanie
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim rs As DAO.Recordset
		Dim i As Short
		propravy(0) = Check1.Checked
		propravy(1) = Check2.Checked
		propravy(2) = Check3.Checked
		rs = datadb.OpenRecordset("Select * from pristup", DAO.RecordsetTypeEnum.dbOpenDynaset)
		rs.MoveFirst()
		For i = 1 To 4
			rs.MoveNext()
		Next i
		For i = 0 To 2
			rs.Edit()
			rs.Fields(0).Value = IIf(propravy(i), "proano", "nie")
			rs.Update()
			posledna_zmena()
			rs.MoveNext()
		Next i
		rs.Close()
		FileDirty = True
		Me.Close()
	End Sub

	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
End Class
