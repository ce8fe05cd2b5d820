' Friend limits the form to its own assembly, and the DesignerGenerated attribute marks the class
' so the Windows Forms designer keeps managing its control fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmPerson
	Inherits System.Windows.Forms.Form
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Declared without WithEvents, so no Handles clause can bind to the tooltip's events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	''' <summary>
	''' WithEvents lets handlers bind to these controls through Handles clauses, and assigning a
	''' different control to the field moves those bindings to the new control.
	''' </summary>
	Public WithEvents Command3 As System.Windows.Forms.Button
	''' <summary>
	''' Ten groups follow, with suffixes 9 down to 0, each a CheckBox and two TextBoxes sharing one
	''' suffix. No control array holds them, so code that pairs them has to name each field by its
	''' suffix.
	''' </summary>
	Public WithEvents _Text10_9 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_9 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_9 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_8 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_8 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_8 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_7 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_7 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_7 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_6 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_6 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_6 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_5 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_5 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_5 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_4 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_4 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_3 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_3 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_2 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_2 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_1 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Text10_0 As System.Windows.Forms.TextBox
	Public WithEvents _Text9_0 As System.Windows.Forms.TextBox
	Public WithEvents _Check1_0 As System.Windows.Forms.CheckBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	''' <summary>
	''' The Label12 suffixes run from 11 down to 0, giving twelve labels, two more than the check
	''' box groups above.
	''' </summary>
	Friend WithEvents _Label12_11 As System.Windows.Forms.Label
	Friend WithEvents _Label12_10 As System.Windows.Forms.Label
	Friend WithEvents _Label12_9 As System.Windows.Forms.Label
	Friend WithEvents _Label12_8 As System.Windows.Forms.Label
	Friend WithEvents _Label12_7 As System.Windows.Forms.Label
	Friend WithEvents _Label12_6 As System.Windows.Forms.Label
	Friend WithEvents _Label12_5 As System.Windows.Forms.Label
	Friend WithEvents _Label12_4 As System.Windows.Forms.Label
	Friend WithEvents _Label12_3 As System.Windows.Forms.Label
	Friend WithEvents _Label12_2 As System.Windows.Forms.Label
	Friend WithEvents _Label12_1 As System.Windows.Forms.Label
	Friend WithEvents _Label12_0 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Cmb_obmedzenia As System.Windows.Forms.ComboBox
	Friend WithEvents Text8 As System.Windows.Forms.TextBox
	Friend WithEvents Text7 As System.Windows.Forms.TextBox
	Friend WithEvents Text6 As System.Windows.Forms.TextBox
	Friend WithEvents Text2 As System.Windows.Forms.TextBox
	Friend WithEvents Text3 As System.Windows.Forms.TextBox
	Friend WithEvents Text4 As System.Windows.Forms.TextBox
	Friend WithEvents Text5 As System.Windows.Forms.TextBox
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	''' <summary>
	''' The _txtKolonka and _lblKolonka suffixes run from 1 to 5 with no 0, so index 0 has no field
	''' in either set.
	''' </summary>
	Friend WithEvents _txtKolonka_5 As System.Windows.Forms.TextBox
	Friend WithEvents _txtKolonka_4 As System.Windows.Forms.TextBox
	Friend WithEvents txtDov As System.Windows.Forms.TextBox
	Friend WithEvents _txtKolonka_3 As System.Windows.Forms.TextBox
	Friend WithEvents _txtKolonka_2 As System.Windows.Forms.TextBox
	Friend WithEvents _txtKolonka_1 As System.Windows.Forms.TextBox
	Friend WithEvents txtName As System.Windows.Forms.TextBox
	Friend WithEvents txtBirth As System.Windows.Forms.TextBox
	Friend WithEvents cmbOdd As System.Windows.Forms.ComboBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents _lblKolonka_5 As System.Windows.Forms.Label
	Friend WithEvents _lblKolonka_4 As System.Windows.Forms.Label
	Friend WithEvents _lblKolonka_3 As System.Windows.Forms.Label
	Friend WithEvents _lblKolonka_2 As System.Windows.Forms.Label
	Friend WithEvents _lblKolonka_1 As System.Windows.Forms.Label
	''' <summary>
	''' The _Label1 fields are declared out of suffix order (4, 0, 1, 2, 3), and the order of field
	''' declarations has no effect at run time.
	''' </summary>
	Friend WithEvents _Label1_4 As System.Windows.Forms.Label
	Friend WithEvents _Label1_0 As System.Windows.Forms.Label
	Friend WithEvents _Label1_1 As System.Windows.Forms.Label
	Friend WithEvents _Label1_2 As System.Windows.Forms.Label
	Friend WithEvents _Label1_3 As System.Windows.Forms.Label
	
	''' <summary>
	''' Fields declared with Dim at class level are Private and belong to each instance, so every
	''' new frmPerson starts with zero numbers, False flags and Nothing strings.
	''' </summary>
	Dim yr As Decimal
	Dim bCancel As Boolean
	Dim bCodeCheck As Boolean
	Dim iOdd As Short
	''' <summary>
	''' VB array bounds are upper bounds, so iOdds holds 101 elements with indexes 0 to 100.
	''' </summary>
	Dim iOdds(100) As Short
	
	Dim odtl1_ As String
	Dim odtl2_ As String
	Dim popis1_ As String
	Dim popis2_ As String
	Dim pouz1_ As Boolean
	Dim pouz2_ As Boolean
	Dim codeperson_ As Boolean
	
	''' <summary>
	''' Vybrata_banka and Hladaj_ each have 21 elements, indexes 0 to 20. A Byte holds 0 to 255, and
	''' assigning a value outside that range raises an OverflowException under VB's default overflow
	''' checking.
	''' </summary>
	Dim Vybrata_banka(20) As Byte
	Dim Hladaj_(20) As Boolean
	
	''' <summary>
	''' pozicie is 21 by 26 Bytes (indexes 0..20 and 0..25), which makes 546 cells, all zero until
	''' set.
	''' </summary>
	Dim pozicie(20, 25) As Byte
	
	''' <summary>
	''' Volne_1 is 21 by 33 Booleans, which makes 693 cells, all False until set. Its first
	''' dimension has the same 0..20 range as the arrays above.
	''' </summary>
	Dim Volne_1(20, 32) As Boolean
	
	''' <summary>
	''' Every control field above stays Nothing until InitializeComponent returns, so code that
	''' touches a control must run after this call.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True when Dispose is called from code and False when it comes from the
		' finalizer, where managed objects such as components must not be touched.
		If Disposing Then
			' components is Nothing when no component was created into it, so the check avoids a
			' NullReferenceException.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs in both cases, so the form always releases its window handle and
		' child controls.
		MyBase.Dispose(Disposing)
	End Sub
End Class
