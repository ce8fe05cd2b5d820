<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTouch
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.List1 = New System.Windows.Forms.ListBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me.Command4 = New System.Windows.Forms.Button
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(393, 17)
		Me.Label1.Text = "Databázy terminálov TOUCH:"
		'
		'List1
		'
		Me.List1.Location = New System.Drawing.Point(8, 28)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(393, 121)
		Me.List1.TabIndex = 0
		'
		'Check1
		'
		Me.Check1.Location = New System.Drawing.Point(8, 158)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(393, 19)
		Me.Check1.TabIndex = 1
		Me.Check1.Text = "Len terminály TOUCH"
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(8, 188)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(93, 25)
		Me.Command1.TabIndex = 2
		Me.Command1.Text = "Pridať"
		'
		'Command2
		'
		Me.Command2.Location = New System.Drawing.Point(108, 188)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(93, 25)
		Me.Command2.TabIndex = 3
		Me.Command2.Text = "Odobrať"
		'
		'Command3
		'
		Me.Command3.Location = New System.Drawing.Point(208, 188)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(93, 25)
		Me.Command3.TabIndex = 4
		Me.Command3.Text = "OK"
		'
		'Command4
		'
		Me.Command4.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command4.Location = New System.Drawing.Point(308, 188)
		Me.Command4.Name = "Command4"
		Me.Command4.Size = New System.Drawing.Size(93, 25)
		Me.Command4.TabIndex = 5
		Me.Command4.Text = "Zrušiť"
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.CheckFileExists = True
		Me.OpenFileDialog1.Filter = "*.mdb|*.mdb|*.*|*.*"
		'
		'frmTouch
		'
		Me.CancelButton = Me.Command4
		Me.ClientSize = New System.Drawing.Size(409, 221)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command4)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTouch"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Terminál TOUCH"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
