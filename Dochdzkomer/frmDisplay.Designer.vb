<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisplay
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents _chkMenit_5 As System.Windows.Forms.CheckBox
	Public WithEvents chkPovolenyPred As System.Windows.Forms.CheckBox
	Public WithEvents chkAutoSumar As System.Windows.Forms.CheckBox
	Public WithEvents chkPovolenyNadcas As System.Windows.Forms.CheckBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Combo4 As System.Windows.Forms.ComboBox
	Public WithEvents Line21 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Line22 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents txtIntervalPracDoby As System.Windows.Forms.TextBox
	Public WithEvents txtPlatenaPrestavka As System.Windows.Forms.TextBox
	Public WithEvents txtPracUvazok As System.Windows.Forms.TextBox
	Public WithEvents _chkMenit_4 As System.Windows.Forms.CheckBox
	Public WithEvents _IntervalPD_0 As System.Windows.Forms.RadioButton
	Public WithEvents _IntervalPD_1 As System.Windows.Forms.RadioButton
	Public WithEvents _IntervalPD_2 As System.Windows.Forms.RadioButton
	Public WithEvents Txtpoodracovani As System.Windows.Forms.TextBox
	Public WithEvents txtneplatprest As System.Windows.Forms.TextBox
	Public WithEvents txtdpoodpr As System.Windows.Forms.TextBox
	Public WithEvents Line20 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Line19 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_3 As System.Windows.Forms.Label
	Friend WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Friend WithEvents _mebCasOd_112 As System.Windows.Forms.TextBox
	Friend WithEvents _mebCasDo_112 As System.Windows.Forms.TextBox
	Friend WithEvents _Label2_5 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
	Friend WithEvents _mebCasDo_121 As System.Windows.Forms.TextBox
	Friend WithEvents _mebCasOd_121 As System.Windows.Forms.TextBox
	Friend WithEvents _Label2_6 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
	Friend WithEvents _mebCasDo_103 As System.Windows.Forms.TextBox
	Friend WithEvents _mebCasOd_103 As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents _Label2_4 As System.Windows.Forms.Label
	Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
	Friend WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents _Label1_0 As System.Windows.Forms.Label
	Friend WithEvents IntervalPD As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Friend WithEvents chkMenit As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region 
End Class
