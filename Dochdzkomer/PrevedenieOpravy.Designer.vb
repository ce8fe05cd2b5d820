<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrevedenieOpravy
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
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdZrus As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdZrus = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Check1
		'
		Me.Check1.Location = New System.Drawing.Point(12, 12)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(393, 19)
		Me.Check1.TabIndex = 0
		Me.Check1.Text = "Ostatní užívatelia: označiť opravený záznam ""Prevedená oprava"""
		'
		'Check2
		'
		Me.Check2.Location = New System.Drawing.Point(12, 40)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(393, 19)
		Me.Check2.TabIndex = 1
		Me.Check2.Text = "Hlavný užívateľ: zapísať užívateľa a opravu do poznámky"
		'
		'Check3
		'
		Me.Check3.Location = New System.Drawing.Point(12, 68)
		Me.Check3.Name = "Check3"
		Me.Check3.Size = New System.Drawing.Size(393, 19)
		Me.Check3.TabIndex = 2
		Me.Check3.Text = "Hlavný užívateľ: označiť opravený záznam ""Prevedená oprava"""
		'
		'cmdOK
		'
		Me.cmdOK.Location = New System.Drawing.Point(204, 100)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(97, 25)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "OK"
		'
		'cmdZrus
		'
		Me.cmdZrus.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdZrus.Location = New System.Drawing.Point(308, 100)
		Me.cmdZrus.Name = "cmdZrus"
		Me.cmdZrus.Size = New System.Drawing.Size(97, 25)
		Me.cmdZrus.TabIndex = 4
		Me.cmdZrus.Text = "Zrušiť"
		'
		'PrevedenieOpravy
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdZrus
		Me.ClientSize = New System.Drawing.Size(417, 135)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Check3)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdZrus)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "PrevedenieOpravy"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Evidencia prevedených opráv"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
