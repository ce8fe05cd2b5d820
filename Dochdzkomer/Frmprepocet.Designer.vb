<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmprepocet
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
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents lstPersons As System.Windows.Forms.CheckedListBox
	Public WithEvents chkVsetci As System.Windows.Forms.CheckBox
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me._Label2_0 = New System.Windows.Forms.Label
		Me._Label2_1 = New System.Windows.Forms.Label
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.lstPersons = New System.Windows.Forms.CheckedListBox
		Me.chkVsetci = New System.Windows.Forms.CheckBox
		Me.OKButton = New System.Windows.Forms.Button
		Me.CancelButton_Renamed = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'_Label2_0
		'
		Me._Label2_0.Location = New System.Drawing.Point(8, 12)
		Me._Label2_0.Name = "_Label2_0"
		Me._Label2_0.Size = New System.Drawing.Size(41, 17)
		Me._Label2_0.Text = "Od:"
		'
		'Text1
		'
		Me.Text1.Location = New System.Drawing.Point(52, 9)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(89, 20)
		Me.Text1.TabIndex = 0
		'
		'_Label2_1
		'
		Me._Label2_1.Location = New System.Drawing.Point(152, 12)
		Me._Label2_1.Name = "_Label2_1"
		Me._Label2_1.Size = New System.Drawing.Size(41, 17)
		Me._Label2_1.Text = "Do:"
		'
		'Text2
		'
		Me.Text2.Location = New System.Drawing.Point(196, 9)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(89, 20)
		Me.Text2.TabIndex = 1
		'
		'lstPersons
		'
		Me.lstPersons.CheckOnClick = True
		Me.lstPersons.Location = New System.Drawing.Point(8, 38)
		Me.lstPersons.Name = "lstPersons"
		Me.lstPersons.Size = New System.Drawing.Size(277, 214)
		Me.lstPersons.TabIndex = 2
		'
		'chkVsetci
		'
		Me.chkVsetci.Location = New System.Drawing.Point(8, 260)
		Me.chkVsetci.Name = "chkVsetci"
		Me.chkVsetci.Size = New System.Drawing.Size(277, 19)
		Me.chkVsetci.TabIndex = 3
		Me.chkVsetci.Text = "Všetci"
		'
		'OKButton
		'
		Me.OKButton.Location = New System.Drawing.Point(84, 288)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(97, 25)
		Me.OKButton.TabIndex = 4
		Me.OKButton.Text = "OK"
		'
		'CancelButton_Renamed
		'
		Me.CancelButton_Renamed.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CancelButton_Renamed.Location = New System.Drawing.Point(188, 288)
		Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
		Me.CancelButton_Renamed.Size = New System.Drawing.Size(97, 25)
		Me.CancelButton_Renamed.TabIndex = 5
		Me.CancelButton_Renamed.Text = "Zrušiť"
		'
		'Frmprepocet
		'
		Me.AcceptButton = Me.OKButton
		Me.CancelButton = Me.CancelButton_Renamed
		Me.ClientSize = New System.Drawing.Size(293, 321)
		Me.Controls.Add(Me._Label2_0)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me._Label2_1)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.lstPersons)
		Me.Controls.Add(Me.chkVsetci)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.CancelButton_Renamed)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Frmprepocet"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Prepočet"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
