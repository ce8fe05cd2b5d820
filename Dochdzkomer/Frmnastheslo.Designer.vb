<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmnastheslo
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents cmdVymaz As System.Windows.Forms.Button
	Public WithEvents cmdOprav As System.Windows.Forms.Button
	Public WithEvents cmdNovy As System.Windows.Forms.Button
	Public WithEvents cmdZrus As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents List1 As System.Windows.Forms.CheckedListBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmnastheslo))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.Text1 = New System.Windows.Forms.TextBox
Me.Check1 = New System.Windows.Forms.CheckBox
Me.Command1 = New System.Windows.Forms.Button
Me.cmdVymaz = New System.Windows.Forms.Button
Me.cmdOprav = New System.Windows.Forms.Button
Me.cmdNovy = New System.Windows.Forms.Button
Me.cmdZrus = New System.Windows.Forms.Button
Me.cmdOK = New System.Windows.Forms.Button
Me.List1 = New System.Windows.Forms.CheckedListBox
Me.Label5 = New System.Windows.Forms.Label
Me.Label4 = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.SuspendLayout()
Me.Text1.AcceptsReturn = True
Me.Text1.BackColor = System.Drawing.SystemColors.Window
Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text1.Location = New System.Drawing.Point(16, 256)
Me.Text1.MaxLength = 0
Me.Text1.Name = "Text1"
Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text1.Size = New System.Drawing.Size(33, 20)
Me.Text1.TabIndex = 12
Me.Check1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Check1.Location = New System.Drawing.Point(16, 232)
Me.Check1.Name = "Check1"
Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Check1.Size = New System.Drawing.Size(313, 17)
Me.Check1.TabIndex = 11
Me.Check1.Text = "Povoliť zmenu hesla ostatným používateľom"
Me.Check1.UseVisualStyleBackColor = False
Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command1.Location = New System.Drawing.Point(320, 192)
Me.Command1.Name = "Command1"
Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command1.Size = New System.Drawing.Size(81, 25)
Me.Command1.TabIndex = 8
Me.Command1.Text = "Pomoc"
Me.Command1.UseVisualStyleBackColor = False
Me.cmdVymaz.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.cmdVymaz.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdVymaz.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdVymaz.Location = New System.Drawing.Point(320, 160)
Me.cmdVymaz.Name = "cmdVymaz"
Me.cmdVymaz.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdVymaz.Size = New System.Drawing.Size(81, 25)
Me.cmdVymaz.TabIndex = 6
Me.cmdVymaz.Text = "Vymaž"
Me.cmdVymaz.UseVisualStyleBackColor = False
Me.cmdOprav.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.cmdOprav.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOprav.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOprav.Location = New System.Drawing.Point(320, 128)
Me.cmdOprav.Name = "cmdOprav"
Me.cmdOprav.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOprav.Size = New System.Drawing.Size(81, 25)
Me.cmdOprav.TabIndex = 5
Me.cmdOprav.Text = "Oprav"
Me.cmdOprav.UseVisualStyleBackColor = False
Me.cmdNovy.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.cmdNovy.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdNovy.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdNovy.Location = New System.Drawing.Point(320, 96)
Me.cmdNovy.Name = "cmdNovy"
Me.cmdNovy.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdNovy.Size = New System.Drawing.Size(81, 25)
Me.cmdNovy.TabIndex = 4
Me.cmdNovy.Text = "Nový"
Me.cmdNovy.UseVisualStyleBackColor = False
Me.cmdZrus.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.cmdZrus.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdZrus.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdZrus.Location = New System.Drawing.Point(320, 64)
Me.cmdZrus.Name = "cmdZrus"
Me.cmdZrus.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdZrus.Size = New System.Drawing.Size(81, 25)
Me.cmdZrus.TabIndex = 3
Me.cmdZrus.Text = "Zrušiť"
Me.cmdZrus.UseVisualStyleBackColor = False
Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOK.Location = New System.Drawing.Point(320, 32)
Me.cmdOK.Name = "cmdOK"
Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOK.Size = New System.Drawing.Size(81, 25)
Me.cmdOK.TabIndex = 2
Me.cmdOK.Text = "OK"
Me.cmdOK.UseVisualStyleBackColor = False
Me.List1.BackColor = System.Drawing.SystemColors.Window
Me.List1.Cursor = System.Windows.Forms.Cursors.Default
Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
Me.List1.Location = New System.Drawing.Point(112, 48)
Me.List1.Name = "List1"
Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.List1.Size = New System.Drawing.Size(193, 169)
Me.List1.TabIndex = 0
Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(56, 259)
Me.Label5.Name = "Label5"
Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label5.Size = New System.Drawing.Size(161, 17)
Me.Label5.TabIndex = 13
Me.Label5.Text = "Minimálny počet znakov v hesle"
Me.Label4.BackColor = System.Drawing.Color.Transparent
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
Me.Label4.Location = New System.Drawing.Point(8, 48)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(97, 17)
Me.Label4.TabIndex = 10
Me.Label4.Text = "Ostatní užívatelia:"
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(112, 24)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(193, 17)
Me.Label3.TabIndex = 9
Me.Label3.Text = "Label3"
Me.Label2.BackColor = System.Drawing.Color.Transparent
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
Me.Label2.Location = New System.Drawing.Point(8, 24)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(121, 17)
Me.Label2.TabIndex = 7
Me.Label2.Text = "Hlavný užívateľ:"
Me.Label1.BackColor = System.Drawing.Color.Transparent
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.Color.Blue
Me.Label1.Location = New System.Drawing.Point(112, 8)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(57, 17)
Me.Label1.TabIndex = 1
Me.Label1.Text = "Mená:"
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
Me.ClientSize = New System.Drawing.Size(413, 281)
Me.Controls.Add(Me.Text1)
Me.Controls.Add(Me.Check1)
Me.Controls.Add(Me.Command1)
Me.Controls.Add(Me.cmdVymaz)
Me.Controls.Add(Me.cmdOprav)
Me.Controls.Add(Me.cmdNovy)
Me.Controls.Add(Me.cmdZrus)
Me.Controls.Add(Me.cmdOK)
Me.Controls.Add(Me.List1)
Me.Controls.Add(Me.Label5)
Me.Controls.Add(Me.Label4)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.ForeColor = System.Drawing.SystemColors.HighlightText
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.HelpButton = True
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(3, 22)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "Frmnastheslo"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.Text = "Nastavenie uživateľov"
Me.ResumeLayout(False)
Me.PerformLayout

End Sub
#End Region 
End Class
