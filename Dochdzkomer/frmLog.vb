Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmLog
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Shows the log of the unattended run. frmMain_Load writes it to the file named after
	''' "/nacitaj=" in varu(1), with ".log" appended. With no such run the box stays empty.
	''' </summary>
	Private Sub frmLog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		If VB.Left(varu(1), 9) = "/nacitaj=" Then
			Text1.Text = System.IO.File.ReadAllText(Mid(varu(1), 10) & ".log", System.Text.Encoding.Default)
		End If
	End Sub
	
	Private Sub cmdZatvor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZatvor.Click
		Me.Close()
	End Sub
End Class
