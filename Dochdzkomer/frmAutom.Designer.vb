<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutom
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
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_0 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_5 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_6 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_7 As System.Windows.Forms.CheckBox
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.Text2 = New System.Windows.Forms.TextBox
		Me._Check1_0 = New System.Windows.Forms.CheckBox
		Me._Check1_1 = New System.Windows.Forms.CheckBox
		Me._Check1_2 = New System.Windows.Forms.CheckBox
		Me._Check1_3 = New System.Windows.Forms.CheckBox
		Me._Check1_4 = New System.Windows.Forms.CheckBox
		Me._Check1_5 = New System.Windows.Forms.CheckBox
		Me._Check1_6 = New System.Windows.Forms.CheckBox
		Me._Check1_7 = New System.Windows.Forms.CheckBox
		Me.List1 = New System.Windows.Forms.ListBox
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me.Command4 = New System.Windows.Forms.Button
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 12)
		Me.Label1.Size = New System.Drawing.Size(97, 17)
		Me.Label1.Name = "Label1"
		Me.Label1.Text = "Súbor:"
		'
		'Text1
		'
		Me.Text1.Location = New System.Drawing.Point(108, 9)
		Me.Text1.Size = New System.Drawing.Size(257, 20)
		Me.Text1.Name = "Text1"
		Me.Text1.TabIndex = 0
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(370, 8)
		Me.Command1.Size = New System.Drawing.Size(31, 22)
		Me.Command1.Name = "Command1"
		Me.Command1.TabIndex = 1
		Me.Command1.Text = "..."
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(8, 38)
		Me.Label2.Size = New System.Drawing.Size(97, 17)
		Me.Label2.Name = "Label2"
		Me.Label2.Text = "Čas:"
		'
		'Text2
		'
		Me.Text2.Location = New System.Drawing.Point(108, 35)
		Me.Text2.Size = New System.Drawing.Size(73, 20)
		Me.Text2.Name = "Text2"
		Me.Text2.TabIndex = 2
		'
		'_Check1_0
		'
		Me._Check1_0.Location = New System.Drawing.Point(12, 64)
		Me._Check1_0.Size = New System.Drawing.Size(185, 19)
		Me._Check1_0.Name = "_Check1_0"
		Me._Check1_0.TabIndex = 3
		Me._Check1_0.Text = "Pondelok"
		'
		'_Check1_1
		'
		Me._Check1_1.Location = New System.Drawing.Point(12, 85)
		Me._Check1_1.Size = New System.Drawing.Size(185, 19)
		Me._Check1_1.Name = "_Check1_1"
		Me._Check1_1.TabIndex = 4
		Me._Check1_1.Text = "Utorok"
		'
		'_Check1_2
		'
		Me._Check1_2.Location = New System.Drawing.Point(12, 106)
		Me._Check1_2.Size = New System.Drawing.Size(185, 19)
		Me._Check1_2.Name = "_Check1_2"
		Me._Check1_2.TabIndex = 5
		Me._Check1_2.Text = "Streda"
		'
		'_Check1_3
		'
		Me._Check1_3.Location = New System.Drawing.Point(12, 127)
		Me._Check1_3.Size = New System.Drawing.Size(185, 19)
		Me._Check1_3.Name = "_Check1_3"
		Me._Check1_3.TabIndex = 6
		Me._Check1_3.Text = "Štvrtok"
		'
		'_Check1_4
		'
		Me._Check1_4.Location = New System.Drawing.Point(12, 148)
		Me._Check1_4.Size = New System.Drawing.Size(185, 19)
		Me._Check1_4.Name = "_Check1_4"
		Me._Check1_4.TabIndex = 7
		Me._Check1_4.Text = "Piatok"
		'
		'_Check1_5
		'
		Me._Check1_5.Location = New System.Drawing.Point(12, 169)
		Me._Check1_5.Size = New System.Drawing.Size(185, 19)
		Me._Check1_5.Name = "_Check1_5"
		Me._Check1_5.TabIndex = 8
		Me._Check1_5.Text = "Sobota"
		'
		'_Check1_6
		'
		Me._Check1_6.Location = New System.Drawing.Point(12, 190)
		Me._Check1_6.Size = New System.Drawing.Size(185, 19)
		Me._Check1_6.Name = "_Check1_6"
		Me._Check1_6.TabIndex = 9
		Me._Check1_6.Text = "Nedeľa"
		'
		'_Check1_7
		'
		Me._Check1_7.Location = New System.Drawing.Point(12, 211)
		Me._Check1_7.Size = New System.Drawing.Size(185, 19)
		Me._Check1_7.Name = "_Check1_7"
		Me._Check1_7.TabIndex = 10
		Me._Check1_7.Text = "Dopĺňať údaje"
		'
		'List1
		'
		Me.List1.Location = New System.Drawing.Point(208, 64)
		Me.List1.Size = New System.Drawing.Size(193, 173)
		Me.List1.Name = "List1"
		Me.List1.TabIndex = 11
		'
		'Command2
		'
		Me.Command2.Location = New System.Drawing.Point(8, 244)
		Me.Command2.Size = New System.Drawing.Size(93, 25)
		Me.Command2.Name = "Command2"
		Me.Command2.TabIndex = 12
		Me.Command2.Text = "Pridať"
		'
		'Command3
		'
		Me.Command3.Location = New System.Drawing.Point(108, 244)
		Me.Command3.Size = New System.Drawing.Size(93, 25)
		Me.Command3.Name = "Command3"
		Me.Command3.TabIndex = 13
		Me.Command3.Text = "Odobrať"
		'
		'Command4
		'
		Me.Command4.Location = New System.Drawing.Point(308, 244)
		Me.Command4.Size = New System.Drawing.Size(93, 25)
		Me.Command4.Name = "Command4"
		Me.Command4.TabIndex = 14
		Me.Command4.Text = "OK"
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.Filter = "*.tin|*.tin|*.*|*.*"
		'
		'frmAutom
		'
		Me.ClientSize = New System.Drawing.Size(409, 277)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me._Check1_0)
		Me.Controls.Add(Me._Check1_1)
		Me.Controls.Add(Me._Check1_2)
		Me.Controls.Add(Me._Check1_3)
		Me.Controls.Add(Me._Check1_4)
		Me.Controls.Add(Me._Check1_5)
		Me.Controls.Add(Me._Check1_6)
		Me.Controls.Add(Me._Check1_7)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command4)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAutom"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Automatické spustenie a dopĺňanie údajov"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
