<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmprenos
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_3 As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me._Option1_0 = New System.Windows.Forms.RadioButton
		Me._Option1_1 = New System.Windows.Forms.RadioButton
		Me._Option1_2 = New System.Windows.Forms.RadioButton
		Me._Option1_3 = New System.Windows.Forms.RadioButton
		Me.Label1 = New System.Windows.Forms.Label
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.OKButton = New System.Windows.Forms.Button
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Check1
		'
		Me.Check1.Location = New System.Drawing.Point(12, 12)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(321, 19)
		Me.Check1.TabIndex = 0
		Me.Check1.Text = "Prenášať odpracovaný čas"
		'
		'_Option1_0
		'
		Me._Option1_0.Location = New System.Drawing.Point(28, 40)
		Me._Option1_0.Name = "_Option1_0"
		Me._Option1_0.Size = New System.Drawing.Size(305, 19)
		Me._Option1_0.TabIndex = 1
		Me._Option1_0.Text = "1"
		'
		'_Option1_1
		'
		Me._Option1_1.Location = New System.Drawing.Point(28, 62)
		Me._Option1_1.Name = "_Option1_1"
		Me._Option1_1.Size = New System.Drawing.Size(305, 19)
		Me._Option1_1.TabIndex = 2
		Me._Option1_1.Text = "2"
		'
		'_Option1_2
		'
		Me._Option1_2.Location = New System.Drawing.Point(28, 84)
		Me._Option1_2.Name = "_Option1_2"
		Me._Option1_2.Size = New System.Drawing.Size(305, 19)
		Me._Option1_2.TabIndex = 3
		Me._Option1_2.Text = "3"
		'
		'_Option1_3
		'
		Me._Option1_3.Location = New System.Drawing.Point(28, 106)
		Me._Option1_3.Name = "_Option1_3"
		Me._Option1_3.Size = New System.Drawing.Size(305, 19)
		Me._Option1_3.TabIndex = 4
		Me._Option1_3.Text = "4"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(12, 138)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(241, 17)
		Me.Label1.Text = "Po koľko:"
		'
		'Text1
		'
		Me.Text1.Location = New System.Drawing.Point(260, 135)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(73, 20)
		Me.Text1.TabIndex = 5
		'
		'OKButton
		'
		Me.OKButton.Location = New System.Drawing.Point(132, 168)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(97, 25)
		Me.OKButton.TabIndex = 6
		Me.OKButton.Text = "OK"
		'
		'CancelButton_Renamed
		'
		Me.CancelButton_Renamed.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(236, 168)
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(97, 25)
		Me.CancelButton_Renamed.TabIndex = 7
		Me.CancelButton_Renamed.Text = "Zrušiť"
		'
		'frmprenos
		'
		Me.AcceptButton = Me.OKButton
		Me.CancelButton = Me.CancelButton_Renamed
		Me.ClientSize = New System.Drawing.Size(345, 203)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me._Option1_0)
		Me.Controls.Add(Me._Option1_1)
		Me.Controls.Add(Me._Option1_2)
		Me.Controls.Add(Me._Option1_3)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.CancelButton_Renamed)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmprenos"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Prenos odpracovaného času do dochádzkomera"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
