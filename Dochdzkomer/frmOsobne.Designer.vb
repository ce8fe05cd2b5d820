<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOsobne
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
	Public WithEvents dbgOsobne As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents ScrollBoxX1 As AxScrollBoxXControl1.AxScrollBoxX
	Public WithEvents Cmdzrus As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents txtSearch As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOsobne))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ScrollBoxX1 = New AxScrollBoxXControl1.AxScrollBoxX
        Me.dbgOsobne = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Cmdzrus = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX1.SuspendLayout()
        CType(Me.dbgOsobne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScrollBoxX1
        '
        Me.ScrollBoxX1.Controls.Add(Me.dbgOsobne)
        Me.ScrollBoxX1.Location = New System.Drawing.Point(200, 32)
        Me.ScrollBoxX1.Name = "ScrollBoxX1"
        Me.ScrollBoxX1.OcxState = CType(resources.GetObject("ScrollBoxX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX1.Size = New System.Drawing.Size(705, 430)
        Me.ScrollBoxX1.TabIndex = 6
        '
        'dbgOsobne
        '
        Me.dbgOsobne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbgOsobne.Location = New System.Drawing.Point(0, 0)
        Me.dbgOsobne.Name = "dbgOsobne"
        Me.dbgOsobne.OcxState = CType(resources.GetObject("dbgOsobne.OcxState"), System.Windows.Forms.AxHost.State)
        ' Name, card code, restriction, start, birth and notes 1-5: the ten columns stood in the lost OcxState.
        Me.dbgOsobne.Cols = 10
        Me.dbgOsobne.Size = New System.Drawing.Size(701, 426)
        Me.dbgOsobne.TabIndex = 7
        '
        'Cmdzrus
        '
        Me.Cmdzrus.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Cmdzrus.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmdzrus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdzrus.Location = New System.Drawing.Point(202, 468)
        Me.Cmdzrus.Name = "Cmdzrus"
        Me.Cmdzrus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmdzrus.Size = New System.Drawing.Size(81, 25)
        Me.Cmdzrus.TabIndex = 4
        Me.Cmdzrus.Text = "Zrušiť"
        Me.Cmdzrus.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(824, 336)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 2
        Me.cmdHelp.Text = "Pomoc"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(114, 468)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(81, 25)
        Me.cmdEdit.TabIndex = 0
        Me.cmdEdit.Text = "&Editovať"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(26, 468)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(81, 25)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'txtSearch
        '
        Me.txtSearch.AllowPromptAsInput = False
        Me.txtSearch.Location = New System.Drawing.Point(200, 8)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(151, 20)
        Me.txtSearch.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(89, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Vyhľadávanie mena:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Oddelenia:"
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(7, 32)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(187, 428)
        Me.TreeView1.TabIndex = 10
        '
        'frmOsobne
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(908, 503)
        Me.Controls.Add(Me.ScrollBoxX1)
        Me.Controls.Add(Me.Cmdzrus)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TreeView1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "frmOsobne"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Osobné údaje"
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX1.ResumeLayout(False)
        CType(Me.dbgOsobne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents TreeView1 As System.Windows.Forms.TreeView
#End Region 
End Class
