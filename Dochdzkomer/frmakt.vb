Option Strict Off
Option Explicit On
Friend Class frmakt
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' The choice read by mnuaktcas_Click: 1 cancel, 2 download the stamps first and then set the
	''' clock, 3 set the clock only. The caller sets -1 before showing the dialog.
	''' </summary>
	Public vysledok As Short
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		vysledok = 2
		Me.Close()
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		vysledok = 1
		Me.Close()
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		vysledok = 3
		Me.Close()
	End Sub
	
	Private Sub frmakt_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		If Me.Visible = False Then Exit Sub
		prepis_jazyk(Me.Text, frmakt_caption)
		prepis_jazyk(Command1.Text, frmakt_Command1)
		prepis_jazyk(Command3.Text, frmakt_Command3)
		prepis_jazyk(Label1.Text, frmakt_label1)
	End Sub
End Class
