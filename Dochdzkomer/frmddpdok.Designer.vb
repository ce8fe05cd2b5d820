<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmddpdok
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdZrus As System.Windows.Forms.Button
	Public WithEvents txtPopis As System.Windows.Forms.TextBox
	Public WithEvents mebDatum As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmddpdok))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdZrus = New System.Windows.Forms.Button
        Me.txtPopis = New System.Windows.Forms.TextBox
        Me.mebDatum = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(255, 59)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(65, 25)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdZrus
        '
        Me.cmdZrus.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdZrus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZrus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZrus.Location = New System.Drawing.Point(327, 59)
        Me.cmdZrus.Name = "cmdZrus"
        Me.cmdZrus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZrus.Size = New System.Drawing.Size(65, 25)
        Me.cmdZrus.TabIndex = 3
        Me.cmdZrus.Text = "Zrušiť"
        Me.cmdZrus.UseVisualStyleBackColor = False
        '
        'txtPopis
        '
        Me.txtPopis.AcceptsReturn = True
        Me.txtPopis.BackColor = System.Drawing.SystemColors.Window
        Me.txtPopis.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPopis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPopis.Location = New System.Drawing.Point(87, 21)
        Me.txtPopis.MaxLength = 0
        Me.txtPopis.Name = "txtPopis"
        Me.txtPopis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPopis.Size = New System.Drawing.Size(305, 20)
        Me.txtPopis.TabIndex = 1
        '
        'mebDatum
        '
        Me.mebDatum.AllowPromptAsInput = False
        Me.mebDatum.Location = New System.Drawing.Point(15, 21)
        Me.mebDatum.Name = "mebDatum"
        Me.mebDatum.Size = New System.Drawing.Size(57, 20)
        Me.mebDatum.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(87, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Popis"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(23, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Dátum"
        '
        'frmddpdok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(404, 93)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdZrus)
        Me.Controls.Add(Me.txtPopis)
        Me.Controls.Add(Me.mebDatum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(215, 196)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmddpdok"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "#"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
