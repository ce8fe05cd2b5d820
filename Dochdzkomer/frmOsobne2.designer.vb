<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOsobne2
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
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents ScrollBoxX1 As AxScrollBoxXControl1.AxScrollBoxX
    Public WithEvents dbgOsobne As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents ScrollBoxX2 As AxScrollBoxXControl1.AxScrollBoxX
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOsobne2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ScrollBoxX1 = New AxScrollBoxXControl1.AxScrollBoxX
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ScrollBoxX2 = New AxScrollBoxXControl1.AxScrollBoxX
        Me.dbgOsobne = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Command1 = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX1.SuspendLayout()
        CType(Me.ScrollBoxX2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollBoxX2.SuspendLayout()
        CType(Me.dbgOsobne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScrollBoxX1
        '
        Me.ScrollBoxX1.Controls.Add(Me.TreeView1)
        Me.ScrollBoxX1.Location = New System.Drawing.Point(0, 32)
        Me.ScrollBoxX1.Name = "ScrollBoxX1"
        Me.ScrollBoxX1.OcxState = CType(resources.GetObject("ScrollBoxX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX1.Size = New System.Drawing.Size(209, 209)
        Me.ScrollBoxX1.TabIndex = 6
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(201, 201)
        Me.TreeView1.TabIndex = 7
        '
        'ScrollBoxX2
        '
        Me.ScrollBoxX2.Controls.Add(Me.dbgOsobne)
        Me.ScrollBoxX2.Location = New System.Drawing.Point(216, 0)
        Me.ScrollBoxX2.Name = "ScrollBoxX2"
        Me.ScrollBoxX2.OcxState = CType(resources.GetObject("ScrollBoxX2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ScrollBoxX2.Size = New System.Drawing.Size(689, 241)
        Me.ScrollBoxX2.TabIndex = 4
        '
        'dbgOsobne
        '
        Me.dbgOsobne.Location = New System.Drawing.Point(0, 0)
        Me.dbgOsobne.Name = "dbgOsobne"
        Me.dbgOsobne.OcxState = CType(resources.GetObject("dbgOsobne.OcxState"), System.Windows.Forms.AxHost.State)
        ' Name, personal number, start, leaving, birth and notes 1-5: the ten columns stood in the lost OcxState.
        Me.dbgOsobne.Cols = 10
        Me.dbgOsobne.Size = New System.Drawing.Size(677, 241)
        Me.dbgOsobne.TabIndex = 5
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(184, 248)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(73, 25)
        Me.Command1.TabIndex = 3
        Me.Command1.Text = "Zrušiť"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(824, 248)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 1
        Me.cmdHelp.Text = "Pomoc"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(8, 248)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(81, 25)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Oddelenia:"
        '
        'frmOsobne2
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(908, 557)
        Me.Controls.Add(Me.ScrollBoxX1)
        Me.Controls.Add(Me.ScrollBoxX2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "frmOsobne2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Osobné údaje"
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX1.ResumeLayout(False)
        CType(Me.ScrollBoxX2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX2.ResumeLayout(False)
        CType(Me.dbgOsobne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
