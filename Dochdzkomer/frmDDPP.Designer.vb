<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDDPP
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'
		'This call is required by the Windows Form Designer.
		'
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
	Public WithEvents cmdNovy As System.Windows.Forms.Button
	Public WithEvents cmdOprav As System.Windows.Forms.Button
	Public WithEvents cmdVymaz As System.Windows.Forms.Button
	Public WithEvents grdSviatky As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Line23 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Line24 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
	Me.components = New System.ComponentModel.Container()
	Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDDPP))
	Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
	Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape
	Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape
	Me.Line23 = New Microsoft.VisualBasic.PowerPacks.LineShape
	Me.Line24 = New Microsoft.VisualBasic.PowerPacks.LineShape
	Me.cmdOK = New System.Windows.Forms.Button
	Me.cmdZrus = New System.Windows.Forms.Button
	Me.cmdNovy = New System.Windows.Forms.Button
	Me.cmdOprav = New System.Windows.Forms.Button
	Me.cmdVymaz = New System.Windows.Forms.Button
	Me.grdSviatky = New AxMSFlexGridLib.AxMSFlexGrid
	CType(Me.grdSviatky, System.ComponentModel.ISupportInitialize).BeginInit()
	Me.SuspendLayout()
	'
	'ShapeContainer1
	'
	Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
	Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
	Me.ShapeContainer1.Name = "ShapeContainer1"
	Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line2, Me.Line1, Me.Line23, Me.Line24})
	Me.ShapeContainer1.Size = New System.Drawing.Size(457, 254)
	Me.ShapeContainer1.TabIndex = 6
	Me.ShapeContainer1.TabStop = False
	'
	'Line2
	'
	Me.Line2.BorderColor = System.Drawing.SystemColors.Window
	Me.Line2.Name = "Line2"
	Me.Line2.X1 = 368
	Me.Line2.X2 = 448
	Me.Line2.Y1 = 72
	Me.Line2.Y2 = 72
	'
	'Line1
	'
	Me.Line1.BorderColor = System.Drawing.SystemColors.InactiveCaption
	Me.Line1.Name = "Line1"
	Me.Line1.X1 = 368
	Me.Line1.X2 = 448
	Me.Line1.Y1 = 71
	Me.Line1.Y2 = 71
	'
	'Line23
	'
	Me.Line23.BorderColor = System.Drawing.SystemColors.InactiveCaption
	Me.Line23.Name = "Line23"
	Me.Line23.X1 = 368
	Me.Line23.X2 = 448
	Me.Line23.Y1 = 176
	Me.Line23.Y2 = 176
	'
	'Line24
	'
	Me.Line24.BorderColor = System.Drawing.SystemColors.Window
	Me.Line24.Name = "Line24"
	Me.Line24.X1 = 368
	Me.Line24.X2 = 448
	Me.Line24.Y1 = 177
	Me.Line24.Y2 = 177
	'
	'cmdOK
	'
	Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
	Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
	Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
	Me.cmdOK.Location = New System.Drawing.Point(368, 8)
	Me.cmdOK.Name = "cmdOK"
	Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.cmdOK.Size = New System.Drawing.Size(81, 25)
	Me.cmdOK.TabIndex = 5
	Me.cmdOK.Text = "OK"
	Me.cmdOK.UseVisualStyleBackColor = False
	'
	'cmdZrus
	'
	Me.cmdZrus.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
	Me.cmdZrus.Cursor = System.Windows.Forms.Cursors.Default
	Me.cmdZrus.ForeColor = System.Drawing.SystemColors.ControlText
	Me.cmdZrus.Location = New System.Drawing.Point(368, 40)
	Me.cmdZrus.Name = "cmdZrus"
	Me.cmdZrus.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.cmdZrus.Size = New System.Drawing.Size(81, 25)
	Me.cmdZrus.TabIndex = 4
	Me.cmdZrus.Text = "Zrušiť"
	Me.cmdZrus.UseVisualStyleBackColor = False
	'
	'cmdNovy
	'
	Me.cmdNovy.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
	Me.cmdNovy.Cursor = System.Windows.Forms.Cursors.Default
	Me.cmdNovy.ForeColor = System.Drawing.SystemColors.ControlText
	Me.cmdNovy.Location = New System.Drawing.Point(368, 80)
	Me.cmdNovy.Name = "cmdNovy"
	Me.cmdNovy.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.cmdNovy.Size = New System.Drawing.Size(81, 25)
	Me.cmdNovy.TabIndex = 3
	Me.cmdNovy.Text = "Nový"
	Me.cmdNovy.UseVisualStyleBackColor = False
	'
	'cmdOprav
	'
	Me.cmdOprav.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
	Me.cmdOprav.Cursor = System.Windows.Forms.Cursors.Default
	Me.cmdOprav.ForeColor = System.Drawing.SystemColors.ControlText
	Me.cmdOprav.Location = New System.Drawing.Point(368, 112)
	Me.cmdOprav.Name = "cmdOprav"
	Me.cmdOprav.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.cmdOprav.Size = New System.Drawing.Size(81, 25)
	Me.cmdOprav.TabIndex = 2
	Me.cmdOprav.Text = "Oprav"
	Me.cmdOprav.UseVisualStyleBackColor = False
	'
	'cmdVymaz
	'
	Me.cmdVymaz.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
	Me.cmdVymaz.Cursor = System.Windows.Forms.Cursors.Default
	Me.cmdVymaz.ForeColor = System.Drawing.SystemColors.ControlText
	Me.cmdVymaz.Location = New System.Drawing.Point(368, 144)
	Me.cmdVymaz.Name = "cmdVymaz"
	Me.cmdVymaz.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.cmdVymaz.Size = New System.Drawing.Size(81, 25)
	Me.cmdVymaz.TabIndex = 1
	Me.cmdVymaz.Text = "Vymaž"
	Me.cmdVymaz.UseVisualStyleBackColor = False
	'
	'grdSviatky
	'
	Me.grdSviatky.Location = New System.Drawing.Point(0, 0)
	Me.grdSviatky.Name = "grdSviatky"
	Me.grdSviatky.OcxState = CType(resources.GetObject("grdSviatky.OcxState"), System.Windows.Forms.AxHost.State)
	Me.grdSviatky.Size = New System.Drawing.Size(361, 225)
	Me.grdSviatky.TabIndex = 0
	'
	'frmDDPP
	'
	Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
	Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
	Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
	Me.ClientSize = New System.Drawing.Size(457, 254)
	Me.Controls.Add(Me.cmdOK)
	Me.Controls.Add(Me.cmdZrus)
	Me.Controls.Add(Me.cmdNovy)
	Me.Controls.Add(Me.cmdOprav)
	Me.Controls.Add(Me.cmdVymaz)
	Me.Controls.Add(Me.grdSviatky)
	Me.Controls.Add(Me.ShapeContainer1)
	Me.Cursor = System.Windows.Forms.Cursors.Default
	Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
	Me.Location = New System.Drawing.Point(4, 23)
	Me.Name = "frmDDPP"
	Me.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.Text = "Prehľad ďalších dní plateného voľna"
	CType(Me.grdSviatky, System.ComponentModel.ISupportInitialize).EndInit()
	Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
