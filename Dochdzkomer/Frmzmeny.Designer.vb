<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmzmeny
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
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents txtOd As System.Windows.Forms.TextBox
	Public WithEvents txtDo As System.Windows.Forms.TextBox
	Public WithEvents chkCele As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents lstZmeny As System.Windows.Forms.ListView
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtOd = New System.Windows.Forms.TextBox
		Me.txtDo = New System.Windows.Forms.TextBox
		Me.chkCele = New System.Windows.Forms.CheckBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.lstZmeny = New System.Windows.Forms.ListView
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(30, 17)
		Me.Label1.Text = "Od:"
		'
		'txtOd
		'
		Me.txtOd.Location = New System.Drawing.Point(40, 9)
		Me.txtOd.Name = "txtOd"
		Me.txtOd.Size = New System.Drawing.Size(89, 20)
		Me.txtOd.TabIndex = 0
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(140, 12)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(30, 17)
		Me.Label2.Text = "Do:"
		'
		'txtDo
		'
		Me.txtDo.Location = New System.Drawing.Point(172, 9)
		Me.txtDo.Name = "txtDo"
		Me.txtDo.Size = New System.Drawing.Size(89, 20)
		Me.txtDo.TabIndex = 1
		'
		'chkCele
		'
		Me.chkCele.Location = New System.Drawing.Point(272, 10)
		Me.chkCele.Name = "chkCele"
		Me.chkCele.Size = New System.Drawing.Size(121, 19)
		Me.chkCele.TabIndex = 2
		Me.chkCele.Text = "celé obdobie"
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(400, 7)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(89, 23)
		Me.Command1.TabIndex = 3
		Me.Command1.Text = "Zobraz"
		'
		'Command2
		'
		Me.Command2.Location = New System.Drawing.Point(496, 7)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(89, 23)
		Me.Command2.TabIndex = 4
		Me.Command2.Text = "Zatvor"
		'
		'lstZmeny
		'
		Me.lstZmeny.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lstZmeny.Columns.Add("Užívateľ", 80)
		Me.lstZmeny.Columns.Add("Dátum opravy", 120)
		Me.lstZmeny.Columns.Add("U koho", 120)
		Me.lstZmeny.Columns.Add("Deň", 80)
		Me.lstZmeny.Columns.Add("Popis", 300)
		Me.lstZmeny.FullRowSelect = True
		Me.lstZmeny.View = System.Windows.Forms.View.Details
		Me.lstZmeny.Location = New System.Drawing.Point(8, 40)
		Me.lstZmeny.Name = "lstZmeny"
		Me.lstZmeny.Size = New System.Drawing.Size(705, 337)
		Me.lstZmeny.TabIndex = 5
		'
		'Frmzmeny
		'
		Me.CancelButton = Me.Command2
		Me.ClientSize = New System.Drawing.Size(721, 385)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.txtOd)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtDo)
		Me.Controls.Add(Me.chkCele)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.lstZmeny)
		Me.Name = "Frmzmeny"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Prevedené opravy"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
