<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrez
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
	Public WithEvents MaskEdBox1 As System.Windows.Forms.TextBox
	Public WithEvents MaskEdBox2 As System.Windows.Forms.TextBox
	Public WithEvents Option4 As System.Windows.Forms.RadioButton
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents txtYear As System.Windows.Forms.TextBox
	Public WithEvents lstSelect As System.Windows.Forms.ListBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents optWMounth As System.Windows.Forms.RadioButton
	Public WithEvents _optMWeek_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optMWeek_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optMWeek_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optMWeek_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optMWeek_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents optMounth As System.Windows.Forms.RadioButton
	Public WithEvents optWeek As System.Windows.Forms.RadioButton
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'UPGRADE_NOTE: Pole optMWeek bolo aktualizované. Kliknite tu, čím sa získa pomoc.
	Public WithEvents optMWeek As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrez))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.MaskEdBox1 = New System.Windows.Forms.TextBox
		Me.MaskEdBox2 = New System.Windows.Forms.TextBox
		Me.Option4 = New System.Windows.Forms.RadioButton
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.txtYear = New System.Windows.Forms.TextBox
		Me.lstSelect = New System.Windows.Forms.ListBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.optWMounth = New System.Windows.Forms.RadioButton
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me._optMWeek_4 = New System.Windows.Forms.RadioButton
		Me._optMWeek_3 = New System.Windows.Forms.RadioButton
		Me._optMWeek_2 = New System.Windows.Forms.RadioButton
		Me._optMWeek_1 = New System.Windows.Forms.RadioButton
		Me._optMWeek_0 = New System.Windows.Forms.RadioButton
		Me.optMounth = New System.Windows.Forms.RadioButton
		Me.optWeek = New System.Windows.Forms.RadioButton
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.optMWeek = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Frame1.SuspendLayout()
		CType(Me.optMWeek, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MaskEdBox1
		'
		Me.MaskEdBox1.AcceptsReturn = True
		Me.MaskEdBox1.BackColor = System.Drawing.SystemColors.Window
		Me.MaskEdBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.MaskEdBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.MaskEdBox1.Location = New System.Drawing.Point(32, 256)
		Me.MaskEdBox1.MaxLength = 0
		Me.MaskEdBox1.Name = "MaskEdBox1"
		Me.MaskEdBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MaskEdBox1.Size = New System.Drawing.Size(73, 20)
		Me.MaskEdBox1.TabIndex = 9
		'
		'MaskEdBox2
		'
		Me.MaskEdBox2.AcceptsReturn = True
		Me.MaskEdBox2.BackColor = System.Drawing.SystemColors.Window
		Me.MaskEdBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.MaskEdBox2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.MaskEdBox2.Location = New System.Drawing.Point(120, 256)
		Me.MaskEdBox2.MaxLength = 0
		Me.MaskEdBox2.Name = "MaskEdBox2"
		Me.MaskEdBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MaskEdBox2.Size = New System.Drawing.Size(73, 20)
		Me.MaskEdBox2.TabIndex = 10
		'
		'Option4
		'
		Me.Option4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option4.Location = New System.Drawing.Point(8, 224)
		Me.Option4.Name = "Option4"
		Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option4.Size = New System.Drawing.Size(121, 20)
		Me.Option4.TabIndex = 8
		Me.Option4.TabStop = True
		Me.Option4.Text = "Obdobie"
		Me.Option4.UseVisualStyleBackColor = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Location = New System.Drawing.Point(16, 47)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(59, 21)
		Me.Combo1.TabIndex = 17
		'
		'txtYear
		'
		Me.txtYear.AcceptsReturn = True
		Me.txtYear.BackColor = System.Drawing.SystemColors.Window
		Me.txtYear.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYear.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYear.Location = New System.Drawing.Point(232, 8)
		Me.txtYear.MaxLength = 0
		Me.txtYear.Name = "txtYear"
		Me.txtYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYear.Size = New System.Drawing.Size(169, 20)
		Me.txtYear.TabIndex = 11
		'
		'lstSelect
		'
		Me.lstSelect.BackColor = System.Drawing.SystemColors.Window
		Me.lstSelect.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSelect.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSelect.Location = New System.Drawing.Point(232, 32)
		Me.lstSelect.Name = "lstSelect"
		Me.lstSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSelect.Size = New System.Drawing.Size(169, 212)
		Me.lstSelect.TabIndex = 12
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(320, 256)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancel.TabIndex = 14
		Me.cmdCancel.Text = "Zrušiť"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.cmdOk.Enabled = False
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(232, 256)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(81, 25)
		Me.cmdOk.TabIndex = 13
		Me.cmdOk.Text = "OK"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'optWMounth
		'
		Me.optWMounth.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optWMounth.Cursor = System.Windows.Forms.Cursors.Default
		Me.optWMounth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optWMounth.Location = New System.Drawing.Point(16, 134)
		Me.optWMounth.Name = "optWMounth"
		Me.optWMounth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optWMounth.Size = New System.Drawing.Size(129, 17)
		Me.optWMounth.TabIndex = 2
		Me.optWMounth.TabStop = True
		Me.optWMounth.Text = "Týždeň v mesiaci"
		Me.optWMounth.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Frame1.Controls.Add(Me._optMWeek_4)
		Me.Frame1.Controls.Add(Me._optMWeek_3)
		Me.Frame1.Controls.Add(Me._optMWeek_2)
		Me.Frame1.Controls.Add(Me._optMWeek_1)
		Me.Frame1.Controls.Add(Me._optMWeek_0)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 150)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(217, 65)
		Me.Frame1.TabIndex = 16
		Me.Frame1.TabStop = False
		'
		'_optMWeek_4
		'
		Me._optMWeek_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._optMWeek_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optMWeek_4.Enabled = False
		Me._optMWeek_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMWeek.SetIndex(Me._optMWeek_4, CType(4, Short))
		Me._optMWeek_4.Location = New System.Drawing.Point(160, 24)
		Me._optMWeek_4.Name = "_optMWeek_4"
		Me._optMWeek_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optMWeek_4.Size = New System.Drawing.Size(25, 25)
		Me._optMWeek_4.TabIndex = 7
		Me._optMWeek_4.TabStop = True
		Me._optMWeek_4.Text = "5"
		Me._optMWeek_4.UseVisualStyleBackColor = False
		'
		'_optMWeek_3
		'
		Me._optMWeek_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._optMWeek_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optMWeek_3.Enabled = False
		Me._optMWeek_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMWeek.SetIndex(Me._optMWeek_3, CType(3, Short))
		Me._optMWeek_3.Location = New System.Drawing.Point(128, 24)
		Me._optMWeek_3.Name = "_optMWeek_3"
		Me._optMWeek_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optMWeek_3.Size = New System.Drawing.Size(25, 25)
		Me._optMWeek_3.TabIndex = 6
		Me._optMWeek_3.TabStop = True
		Me._optMWeek_3.Text = "4"
		Me._optMWeek_3.UseVisualStyleBackColor = False
		'
		'_optMWeek_2
		'
		Me._optMWeek_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._optMWeek_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optMWeek_2.Enabled = False
		Me._optMWeek_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMWeek.SetIndex(Me._optMWeek_2, CType(2, Short))
		Me._optMWeek_2.Location = New System.Drawing.Point(96, 24)
		Me._optMWeek_2.Name = "_optMWeek_2"
		Me._optMWeek_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optMWeek_2.Size = New System.Drawing.Size(25, 25)
		Me._optMWeek_2.TabIndex = 5
		Me._optMWeek_2.TabStop = True
		Me._optMWeek_2.Text = "3"
		Me._optMWeek_2.UseVisualStyleBackColor = False
		'
		'_optMWeek_1
		'
		Me._optMWeek_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._optMWeek_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optMWeek_1.Enabled = False
		Me._optMWeek_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMWeek.SetIndex(Me._optMWeek_1, CType(1, Short))
		Me._optMWeek_1.Location = New System.Drawing.Point(64, 24)
		Me._optMWeek_1.Name = "_optMWeek_1"
		Me._optMWeek_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optMWeek_1.Size = New System.Drawing.Size(25, 25)
		Me._optMWeek_1.TabIndex = 4
		Me._optMWeek_1.TabStop = True
		Me._optMWeek_1.Text = "2"
		Me._optMWeek_1.UseVisualStyleBackColor = False
		'
		'_optMWeek_0
		'
		Me._optMWeek_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._optMWeek_0.Checked = True
		Me._optMWeek_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optMWeek_0.Enabled = False
		Me._optMWeek_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMWeek.SetIndex(Me._optMWeek_0, CType(0, Short))
		Me._optMWeek_0.Location = New System.Drawing.Point(32, 24)
		Me._optMWeek_0.Name = "_optMWeek_0"
		Me._optMWeek_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optMWeek_0.Size = New System.Drawing.Size(25, 25)
		Me._optMWeek_0.TabIndex = 3
		Me._optMWeek_0.TabStop = True
		Me._optMWeek_0.Text = "1"
		Me._optMWeek_0.UseVisualStyleBackColor = False
		'
		'optMounth
		'
		Me.optMounth.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optMounth.Checked = True
		Me.optMounth.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMounth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMounth.Location = New System.Drawing.Point(16, 83)
		Me.optMounth.Name = "optMounth"
		Me.optMounth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMounth.Size = New System.Drawing.Size(89, 17)
		Me.optMounth.TabIndex = 0
		Me.optMounth.TabStop = True
		Me.optMounth.Text = "Mesiac"
		Me.optMounth.UseVisualStyleBackColor = False
		'
		'optWeek
		'
		Me.optWeek.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.optWeek.Cursor = System.Windows.Forms.Cursors.Default
		Me.optWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optWeek.Location = New System.Drawing.Point(16, 107)
		Me.optWeek.Name = "optWeek"
		Me.optWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optWeek.Size = New System.Drawing.Size(89, 17)
		Me.optWeek.TabIndex = 1
		Me.optWeek.TabStop = True
		Me.optWeek.Text = "Týždeň"
		Me.optWeek.UseVisualStyleBackColor = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label4.Location = New System.Drawing.Point(48, 240)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(57, 17)
		Me.Label4.TabIndex = 20
		Me.Label4.Text = "od"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label3.Location = New System.Drawing.Point(136, 240)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(49, 25)
		Me.Label3.TabIndex = 19
		Me.Label3.Text = "do"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 31)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(81, 13)
		Me.Label2.TabIndex = 18
		Me.Label2.Text = "Nastav rok"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(209, 25)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "Bližšie určenie časového obdobia"
		'
		'frmPrez
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(423, 285)
		Me.Controls.Add(Me.MaskEdBox1)
		Me.Controls.Add(Me.MaskEdBox2)
		Me.Controls.Add(Me.Option4)
		Me.Controls.Add(Me.Combo1)
		Me.Controls.Add(Me.txtYear)
		Me.Controls.Add(Me.lstSelect)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.optWMounth)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.optMounth)
		Me.Controls.Add(Me.optWeek)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPrez"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "#"
		Me.Frame1.ResumeLayout(False)
		CType(Me.optMWeek, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
