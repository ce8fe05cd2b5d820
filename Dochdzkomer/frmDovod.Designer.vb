<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDovod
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
	Public WithEvents cmbTyp As System.Windows.Forms.ComboBox
	Public WithEvents lstDovod As System.Windows.Forms.ListView
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtPopis As System.Windows.Forms.TextBox
	Public WithEvents txtPoznamka As System.Windows.Forms.TextBox
	Public WithEvents txtKod As System.Windows.Forms.TextBox
	Public WithEvents chkPV As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command6 As System.Windows.Forms.Button
	Public WithEvents Command7 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmbTyp = New System.Windows.Forms.ComboBox
		Me.lstDovod = New System.Windows.Forms.ListView
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtPopis = New System.Windows.Forms.TextBox
		Me.txtPoznamka = New System.Windows.Forms.TextBox
		Me.txtKod = New System.Windows.Forms.TextBox
		Me.chkPV = New System.Windows.Forms.CheckBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me.Command6 = New System.Windows.Forms.Button
		Me.Command7 = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'cmbTyp
		'
		Me.cmbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTyp.Location = New System.Drawing.Point(8, 8)
		Me.cmbTyp.Name = "cmbTyp"
		Me.cmbTyp.Size = New System.Drawing.Size(257, 21)
		Me.cmbTyp.TabIndex = 0
		'
		'lstDovod
		'
		Me.lstDovod.Columns.Add("Kód", 40)
		Me.lstDovod.Columns.Add("Popis", 150)
		Me.lstDovod.Columns.Add("Poznámka", 150)
		Me.lstDovod.Columns.Add("PV", 30)
		Me.lstDovod.FullRowSelect = True
		Me.lstDovod.HideSelection = False
		Me.lstDovod.MultiSelect = False
		Me.lstDovod.View = System.Windows.Forms.View.Details
		Me.lstDovod.Location = New System.Drawing.Point(8, 36)
		Me.lstDovod.Name = "lstDovod"
		Me.lstDovod.Size = New System.Drawing.Size(393, 177)
		Me.lstDovod.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 224)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(73, 17)
		Me.Label1.Text = "Popis"
		'
		'txtPopis
		'
		Me.txtPopis.Location = New System.Drawing.Point(88, 221)
		Me.txtPopis.MaxLength = 50
		Me.txtPopis.Name = "txtPopis"
		Me.txtPopis.Size = New System.Drawing.Size(177, 20)
		Me.txtPopis.TabIndex = 2
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(8, 250)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(73, 17)
		Me.Label2.Text = "Poznámka"
		'
		'txtPoznamka
		'
		Me.txtPoznamka.Location = New System.Drawing.Point(88, 247)
		Me.txtPoznamka.MaxLength = 50
		Me.txtPoznamka.Name = "txtPoznamka"
		Me.txtPoznamka.Size = New System.Drawing.Size(177, 20)
		Me.txtPoznamka.TabIndex = 3
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(8, 276)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(73, 17)
		Me.Label3.Text = "Kód"
		'
		'txtKod
		'
		Me.txtKod.Location = New System.Drawing.Point(88, 273)
		Me.txtKod.Name = "txtKod"
		Me.txtKod.ReadOnly = True
		Me.txtKod.Size = New System.Drawing.Size(49, 20)
		Me.txtKod.TabIndex = 4
		'
		'chkPV
		'
		Me.chkPV.Location = New System.Drawing.Point(152, 274)
		Me.chkPV.Name = "chkPV"
		Me.chkPV.Size = New System.Drawing.Size(113, 17)
		Me.chkPV.TabIndex = 5
		Me.chkPV.Text = "PV"
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(280, 220)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(121, 23)
		Me.Command1.TabIndex = 6
		Me.Command1.Text = "Pridať"
		'
		'Command2
		'
		Me.Command2.Location = New System.Drawing.Point(280, 246)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(121, 23)
		Me.Command2.TabIndex = 7
		Me.Command2.Text = "Oprav"
		'
		'Command3
		'
		Me.Command3.Location = New System.Drawing.Point(280, 272)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(121, 23)
		Me.Command3.TabIndex = 8
		Me.Command3.Text = "Vymaž"
		'
		'Command6
		'
		Me.Command6.Location = New System.Drawing.Point(200, 308)
		Me.Command6.Name = "Command6"
		Me.Command6.Size = New System.Drawing.Size(97, 25)
		Me.Command6.TabIndex = 9
		Me.Command6.Text = "OK"
		'
		'Command7
		'
		Me.Command7.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command7.Location = New System.Drawing.Point(304, 308)
		Me.Command7.Name = "Command7"
		Me.Command7.Size = New System.Drawing.Size(97, 25)
		Me.Command7.TabIndex = 10
		Me.Command7.Text = "Zrušiť"
		'
		'frmDovod
		'
		Me.AcceptButton = Me.Command6
		Me.CancelButton = Me.Command7
		Me.ClientSize = New System.Drawing.Size(409, 341)
		Me.Controls.Add(Me.cmbTyp)
		Me.Controls.Add(Me.lstDovod)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.txtPopis)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtPoznamka)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.txtKod)
		Me.Controls.Add(Me.chkPV)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command6)
		Me.Controls.Add(Me.Command7)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDovod"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Nastavenie dôvodov odchodu"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
