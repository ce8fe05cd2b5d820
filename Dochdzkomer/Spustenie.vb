Option Strict Off
Option Explicit On
Module Spustenie
	
	''' <summary>
	''' Start of the program. varu(0) is the program itself, so varu(1) is the first argument that
	''' frmMain_Load reads. The splash is shown, Main_Renamed opens frmMain, and the messages run
	''' as long as frmMain is open; a frmMain closed during its Load (licence) ends the program.
	''' Under Mono, frmMain.Show fails with ObjectDisposedException when frmMain closed itself in its
	''' Load, and a form closed so stays among the open forms, hence the Catch and the IsDisposed test.
	''' </summary>
	<System.STAThread()> Public Sub Main()
		Dim hlavne As System.Windows.Forms.Form
		varu = System.Environment.GetCommandLineArgs()
		frmLoad.Show()
		System.Windows.Forms.Application.DoEvents()
		frmLoad.Refresh()
		Try
			Main_Renamed()
		Catch ex As System.ObjectDisposedException
		End Try
		hlavne = Nothing
		For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
			If TypeOf f Is frmMain AndAlso Not f.IsDisposed Then hlavne = f
		Next
		If Not hlavne Is Nothing Then System.Windows.Forms.Application.Run(hlavne)
	End Sub
End Module
