Option Strict Off
Option Explicit On
''' <summary>
''' Photo pop-up of a stamp in the day view: arrival photo and time (Image1, Label1), departure
''' photo and time (Image2, Label2). frmMain places it at the clicked cell and shows it modeless;
''' a click closes it.
''' </summary>
Friend Class frmfotky
	Inherits System.Windows.Forms.Form
	
	Private Sub frmfotky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click, Image1.Click, Image2.Click, Label1.Click, Label2.Click
		Me.Close()
	End Sub
End Class
