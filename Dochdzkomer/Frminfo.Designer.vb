<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frminfo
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
	Public WithEvents MSFlexGrid1 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Chartfx1 As AxChartfxLib.AxChartfx
	Public WithEvents Chartfx2 As AxChartfxLib.AxChartfx
	Public WithEvents Shape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frminfo))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.Shape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
		Me.MSFlexGrid1 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
		Me.Command1 = New System.Windows.Forms.Button
		Me.Chartfx1 = New AxChartfxLib.AxChartfx
		Me.Chartfx2 = New AxChartfxLib.AxChartfx
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Chartfx1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Chartfx2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Shape1})
		Me.ShapeContainer1.Size = New System.Drawing.Size(696, 430)
		Me.ShapeContainer1.TabIndex = 8
		Me.ShapeContainer1.TabStop = False
		Me.Shape1.BackColor = System.Drawing.SystemColors.Window
		Me.Shape1.BorderColor = System.Drawing.SystemColors.WindowText
		Me.Shape1.FillColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Shape1.Location = New System.Drawing.Point(264, 80)
		Me.Shape1.Name = "Shape1"
		Me.Shape1.Size = New System.Drawing.Size(9, 9)
		Me.MSFlexGrid1.Location = New System.Drawing.Point(16, 80)
		Me.MSFlexGrid1.Name = "MSFlexGrid1"
		Me.MSFlexGrid1.OcxState = CType(resources.GetObject("MSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
		' Colour mark, department, share and headcount: the four columns (row * 4 + column) stood in the lost OcxState.
		Me.MSFlexGrid1.Cols = 4
		Me.MSFlexGrid1.Size = New System.Drawing.Size(321, 337)
		Me.MSFlexGrid1.TabIndex = 7
		Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(608, 400)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(81, 25)
		Me.Command1.TabIndex = 1
		Me.Command1.Text = "OK"
		Me.Command1.UseVisualStyleBackColor = False
		Me.Chartfx1.Location = New System.Drawing.Point(352, 8)
		Me.Chartfx1.Name = "Chartfx1"
		Me.Chartfx1.OcxState = CType(resources.GetObject("Chartfx1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Chartfx1.Size = New System.Drawing.Size(329, 193)
		Me.Chartfx1.TabIndex = 5
		Me.Chartfx2.Location = New System.Drawing.Point(352, 200)
		Me.Chartfx2.Name = "Chartfx2"
		Me.Chartfx2.OcxState = CType(resources.GetObject("Chartfx2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Chartfx2.Size = New System.Drawing.Size(327, 196)
		Me.Chartfx2.TabIndex = 6
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label4.Location = New System.Drawing.Point(262, 51)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(89, 33)
		Me.Label4.TabIndex = 4
		Me.Label4.Text = "Počet zamestnancov"
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label3.Location = New System.Drawing.Point(224, 64)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(65, 17)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "%"
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label2.Location = New System.Drawing.Point(16, 56)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(89, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Oddelenie"
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(233, 17)
		Me.Label1.TabIndex = 0
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(696, 430)
		Me.Controls.Add(Me.MSFlexGrid1)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Chartfx1)
		Me.Controls.Add(Me.Chartfx2)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Frminfo"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Informácie o počte zamestnancov"
		CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Chartfx1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Chartfx2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
