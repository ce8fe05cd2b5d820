<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmzobrazprip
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
	Public WithEvents List1 As System.Windows.Forms.CheckedListBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdZrus As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.List1 = New System.Windows.Forms.CheckedListBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdZrus = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'List1
		'
		Me.List1.CheckOnClick = True
		Me.List1.Location = New System.Drawing.Point(8, 8)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(361, 364)
		Me.List1.TabIndex = 0
		'
		'cmdOK
		'
		Me.cmdOK.Location = New System.Drawing.Point(168, 380)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(97, 25)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "OK"
		'
		'cmdZrus
		'
		Me.cmdZrus.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdZrus.Location = New System.Drawing.Point(272, 380)
		Me.cmdZrus.Name = "cmdZrus"
		Me.cmdZrus.Size = New System.Drawing.Size(97, 25)
		Me.cmdZrus.TabIndex = 2
		Me.cmdZrus.Text = "Zrušiť"
		'
		'Frmzobrazprip
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdZrus
		Me.ClientSize = New System.Drawing.Size(377, 413)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdZrus)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Frmzobrazprip"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Zobraziť príplatky v summári"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
