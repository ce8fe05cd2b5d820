' A settings dialog for the program-wide values OnLineSek, Trvale, zvuk and automatickespustanie.
' Load copies the current values into the text box and three checkboxes, and only OK writes the
' edited values back before closing. Checking the first box disables the seconds box and its
' label. Each time the form is shown, its caption and control texts are rewritten through
' prepis_jazyk.
Option Strict Off
Option Explicit On
Friend Class frmOnLine
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Empty, non-numeric or out-of-range text (over 32767) keeps the previous seconds value;
        ' the settings below are still stored. The box is read even when disabled.
        Try
            OnLineSek = CShort(Text1.Text)
        Catch ex As InvalidCastException
        Catch ex As OverflowException
        End Try
        ' CheckState 1 means checked, so an indeterminate state also stores False.
        If Check1.CheckState = 1 Then Trvale = True Else Trvale = False
        If Check2.CheckState = 1 Then zvuk = True Else zvuk = False
        If Check3.CheckState = 1 Then automatickespustanie = True Else automatickespustanie = False
        Me.Close()
	End Sub
	
	''' <summary>
	''' Closing without assigning anything discards every edit made in the dialog.
	''' </summary>
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
	
	Private Sub frmOnLine_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Text1.Text = CStr(OnLineSek) '' nastavim cislo do okienka
        ' When this changes Check1's state, CheckStateChanged runs and enables or disables the
        ' seconds box to match.
        If Trvale = True Then Check1.CheckState = 1 Else Check1.CheckState = 0
        If zvuk = True Then Check2.CheckState = 1 Else Check2.CheckState = 0
        If automatickespustanie = True Then Check3.CheckState = 1 Else Check3.CheckState = 0
	End Sub
	
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		If Check1.CheckState = 1 Then
			Text1.Enabled = False
			Label1.Enabled = False
		Else
			Text1.Enabled = True
			Label1.Enabled = True
		End If
	End Sub

    Private Sub frmOnLine_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding is skipped, so texts are refreshed only when the form becomes visible.
        If Me.Visible = False Then Exit Sub
        prepis_jazyk(Me.Text, frmOnLine_caption)
        prepis_jazyk(Label1.Text, frmOnLine_label1)
        prepis_jazyk(Check1.Text, frmOnLine_check1)
        prepis_jazyk(Check2.Text, frmOnLine_check2)
        prepis_jazyk(Check3.Text, frmOnLine_check3)
        prepis_jazyk(cmdOK.Text, frmOnLine_cmdOK)
        prepis_jazyk(cmdZrus.Text, frmOnLine_cmdZrus)
    End Sub
End Class
