Partial Class Nastavenie_kodov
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
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents Cmdzrus As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
	Public WithEvents _Text1_40 As System.Windows.Forms.TextBox
	Public WithEvents _Option2_28 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_28 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_28 As System.Windows.Forms.Panel
	Public WithEvents _Text1_41 As System.Windows.Forms.TextBox
	Public WithEvents _Option1_27 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_27 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_27 As System.Windows.Forms.Panel
	Public WithEvents _Check2_40 As System.Windows.Forms.CheckBox
	Public WithEvents _Text1_39 As System.Windows.Forms.TextBox
	Public WithEvents _Check2_39 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_26 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_26 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_26 As System.Windows.Forms.Panel
	Public WithEvents _Text1_8 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_7 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_6 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_4 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_13 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_9 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_25 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_10 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_21 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_11 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_12 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_14 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_23 As System.Windows.Forms.TextBox
	Public WithEvents _Check2_23 As System.Windows.Forms.CheckBox
	Public WithEvents _Text1_24 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_32 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_33 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_34 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_35 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_36 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_37 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_38 As System.Windows.Forms.TextBox
	Public WithEvents _Option1_25 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_25 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_25 As System.Windows.Forms.Panel
	Public WithEvents _Check2_38 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_24 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_24 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_24 As System.Windows.Forms.Panel
	Public WithEvents _Check2_37 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_23 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_23 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_23 As System.Windows.Forms.Panel
	Public WithEvents _Check2_36 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_22 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_22 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_22 As System.Windows.Forms.Panel
	Public WithEvents _Check2_35 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_21 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_21 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_21 As System.Windows.Forms.Panel
	Public WithEvents _Check2_34 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_20 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_20 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_20 As System.Windows.Forms.Panel
	Public WithEvents _Check2_33 As System.Windows.Forms.CheckBox
	Public WithEvents _Option1_19 As System.Windows.Forms.CheckBox
	Public WithEvents _Option2_19 As System.Windows.Forms.CheckBox
	Public WithEvents _Frame3_0 As System.Windows.Forms.Panel

	Public frame_ost(5, 32) As System.Windows.Forms.Panel
	Public option2_ost(5, 32) As System.Windows.Forms.CheckBox
	Public option1_ost(5, 32) As System.Windows.Forms.CheckBox
	Public check1_ost(5, 32) As System.Windows.Forms.CheckBox
	Public Text1_ost(5, 32) As System.Windows.Forms.TextBox
#End Region
End Class
