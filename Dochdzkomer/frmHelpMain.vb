Option Strict Off
Option Explicit On
Friend Class frmHelpMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Shows the help page WebString that the caller has just set (and loaded in frmHelp).
	''' </summary>
	Private Sub frmHelpMain_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		If Me.Visible = False Then Exit Sub
		On Error Resume Next
		prepis_jazyk(Me.Text, helpcpt)
		Text1.Text = ""
		Text1.Text = frmHelp.text_stranky(My.Application.Info.DirectoryPath & WebString)
		Text1.Select(0, 0)
	End Sub
	
	''' <summary>
	''' Information about this computer (menu Pomoc - Informácia o počítači and the button here).
	''' </summary>
	Public Sub cmdSysInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSysInfo.Click
		Dim s As String
		s = "Počítač: " & System.Environment.MachineName & vbCrLf
		s = s & "Používateľ: " & System.Environment.UserName & vbCrLf
		s = s & "Operačný systém: " & System.Environment.OSVersion.VersionString & IIf(System.Environment.Is64BitOperatingSystem, " (64-bit)", " (32-bit)") & vbCrLf
		s = s & "Počet procesorov: " & System.Environment.ProcessorCount & vbCrLf
		s = s & "Obrazovka: " & System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width & " x " & System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height & vbCrLf
		s = s & "Verzia .NET: " & System.Environment.Version.ToString() & vbCrLf
		s = s & "Priečinok programu: " & My.Application.Info.DirectoryPath & vbCrLf
		s = s & "Dočasný priečinok: " & TempPath
		msgbox1(s, MsgBoxStyle.Information, "Informácia o počítači")
	End Sub
End Class
