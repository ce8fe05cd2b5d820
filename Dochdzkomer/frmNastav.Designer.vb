Partial Class frmNastav
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		m_Xwid = 8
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
	Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents cmdDDPP As System.Windows.Forms.Button
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdZrus As System.Windows.Forms.Button
	Public WithEvents cmdNastavit As System.Windows.Forms.Button
	Public WithEvents cmdPlateneSviatky As System.Windows.Forms.Button
	Public WithEvents _Text6_1_0 As System.Windows.Forms.TextBox
	Public WithEvents _optSmena_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optSmena_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSmena_0 As System.Windows.Forms.RadioButton
	Public WithEvents _chkDniDennyPracCas_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniDennyPracCas_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniDennyPracCas_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniDennyPracCas_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniDennyPracCas_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniDennyPracCas_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniDennyPracCas_0 As System.Windows.Forms.CheckBox
	Public WithEvents _chkMenit_0 As System.Windows.Forms.CheckBox
	Public WithEvents _mebCasOd_0 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_0 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_1 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_2 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_1 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_2 As System.Windows.Forms.TextBox
	Public WithEvents _Label43_0 As System.Windows.Forms.Label
	Public WithEvents _Label40_0 As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents fraDennyPracCas As System.Windows.Forms.GroupBox
	Public WithEvents _PPT_3 As System.Windows.Forms.TextBox
	Public WithEvents _PPT_2 As System.Windows.Forms.TextBox
	Public WithEvents _PPT_1 As System.Windows.Forms.TextBox
	Public WithEvents _PPT_0 As System.Windows.Forms.TextBox
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents CheckSmeny As System.Windows.Forms.CheckBox
	Public WithEvents _txtPruzPracCas_0 As System.Windows.Forms.TextBox
	Public WithEvents _chkMenit_2 As System.Windows.Forms.CheckBox
	Public WithEvents _optPruzPracCas_1 As System.Windows.Forms.RadioButton
	Public WithEvents _chkDniInyPracCas_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniInyPracCas_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniInyPracCas_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniInyPracCas_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniInyPracCas_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniInyPracCas_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDniInyPracCas_0 As System.Windows.Forms.CheckBox
	Public WithEvents _optPruzPracCas_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSmena_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optSmena_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optSmena_3 As System.Windows.Forms.RadioButton
	Public WithEvents _mebInyCasOd_0 As System.Windows.Forms.TextBox
	Public WithEvents _mebInyCasDo_0 As System.Windows.Forms.TextBox
	Public WithEvents _mebInyCasOd_1 As System.Windows.Forms.TextBox
	Public WithEvents _mebInyCasOd_2 As System.Windows.Forms.TextBox
	Public WithEvents _mebInyCasDo_1 As System.Windows.Forms.TextBox
	Public WithEvents _mebInyCasDo_2 As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
#End Region 
End Class
