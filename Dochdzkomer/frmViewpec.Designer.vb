<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewpec
	Inherits System.Windows.Forms.Form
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
    Public WithEvents lblViewpec As System.Windows.Forms.Label
    Public WithEvents lblCitacka As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmViewpec))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblViewpec = New System.Windows.Forms.Label()
        Me.lblCitacka = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'frmViewpec
        '
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ClientSize = New System.Drawing.Size(217, 72)
        Me.Location = New System.Drawing.Point(27, 43)
        Me.MaximizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmViewpec"
        '
        'lblViewpec
        '
        Me.lblViewpec.BackColor = System.Drawing.Color.White
        Me.lblViewpec.Text = "#"
        Me.lblViewpec.Size = New System.Drawing.Size(201, 41)
        Me.lblViewpec.Location = New System.Drawing.Point(8, 24)
        Me.lblViewpec.TabIndex = 2
        Me.lblViewpec.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblViewpec.Enabled = True
        Me.lblViewpec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblViewpec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblViewpec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblViewpec.UseMnemonic = True
        Me.lblViewpec.Visible = True
        Me.lblViewpec.AutoSize = False
        Me.lblViewpec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblViewpec.Name = "lblViewpec"
        '
        'lblCitacka
        '
        Me.lblCitacka.BackColor = System.Drawing.Color.Transparent
        Me.lblCitacka.Text = "#"
        Me.lblCitacka.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCitacka.Size = New System.Drawing.Size(81, 17)
        Me.lblCitacka.Location = New System.Drawing.Point(104, 8)
        Me.lblCitacka.TabIndex = 1
        Me.lblCitacka.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblCitacka.Enabled = True
        Me.lblCitacka.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCitacka.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCitacka.UseMnemonic = True
        Me.lblCitacka.Visible = True
        Me.lblCitacka.AutoSize = False
        Me.lblCitacka.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblCitacka.Name = "lblCitacka"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Text = "Dochádzkomer"
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.TabIndex = 0
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.Enabled = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = False
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        Me.Controls.Add(lblViewpec)
        Me.Controls.Add(lblCitacka)
        Me.Controls.Add(Label2)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
