Option Strict Off
Option Explicit On
Module Spustenie
	
	''' <summary>
	''' Start of the program. varu(0) is the program itself, so varu(1) is the first argument that
	''' frmMain_Load reads. The splash is shown, Main_Renamed opens frmMain, and the messages run
	''' as long as frmMain is open; a frmMain closed during its Load (licence) ends the program.
	''' Mono keeps a form closed in its Load among the open forms, hence the IsDisposed test.
	''' </summary>
	<System.STAThread()> Public Sub Main()
		Dim hlavne As System.Windows.Forms.Form
		varu = System.Environment.GetCommandLineArgs()
		frmLoad.Show()
		frmLoad.Refresh()
		Main_Renamed()
		hlavne = Nothing
		For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
			If TypeOf f Is frmMain AndAlso Not f.IsDisposed Then hlavne = f
		Next
		If Not hlavne Is Nothing Then System.Windows.Forms.Application.Run(hlavne)
	End Sub
End Module
