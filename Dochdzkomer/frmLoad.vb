Option Strict Off
Option Explicit On
Friend Class frmLoad
	Inherits System.Windows.Forms.Form
	
	' Main_Renamed waits in DoEvents until the timer is off, so the first tick ends the splash.
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Timer1.Enabled = False
	End Sub
End Class
