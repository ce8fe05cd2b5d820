' Declares the controls of the frmDisplay form as public WithEvents fields and contains no logic
' of its own. The declarations form four runs, each ending in a GroupBox: nine labels before
' Frame4, then three blocks of sixteen TextBoxes and five labels ending in Frame1, Frame2 and
' Frame3. Inside each block the TextBoxes pair up as _mebCasOd_N and _mebCasDo_N with the same
' numeric suffix. Option Strict Off permits late binding and implicit narrowing conversions in the
' rest of this partial class.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmDisplay
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' These nine labels carry no numeric array-style suffix, unlike the underscore-prefixed labels
	''' inside the TextBox blocks below.
	''' </summary>
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	''' <summary>
	''' Because the field is Public, other forms and modules can read or set its Text directly, so
	''' renaming it can break code elsewhere.
	''' </summary>
	Public WithEvents Lblpoodpracovani As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Label27 As System.Windows.Forms.Label
	''' <summary>
	''' WithEvents lets any procedure in this class attach to the group box's events with a Handles
	''' clause; changing it to a plain field would silently detach those handlers.
	''' </summary>
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	''' <summary>
	''' This block has eight Od/Do pairs with suffixes 100, 101, 102 and 104 to 108; the fields are
	''' listed in no numeric order.
	''' </summary>
	Public WithEvents _mebCasDo_106 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_102 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_105 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_105 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_102 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_106 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_101 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_101 As System.Windows.Forms.TextBox
	''' <summary>
	''' Any code that pairs an Od box with its Do box by suffix depends on both fields keeping the
	''' same number, here 100.
	''' </summary>
	Public WithEvents _mebCasOd_100 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_104 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_107 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_100 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_104 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_107 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_108 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_108 As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	''' <summary>
	''' _Label2_2, _Label8_8 and _Label3_3 follow an underscore, name, suffix pattern that recurs
	''' with suffixes 0 and 1 in the next two blocks.
	''' </summary>
	Public WithEvents _Label2_2 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents _Label8_8 As System.Windows.Forms.Label
	Public WithEvents _Label3_3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	''' <summary>
	''' This block has eight Od/Do pairs, suffixes 109 to 111 and 113 to 117.
	''' </summary>
	Public WithEvents _mebCasDo_117 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_117 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_115 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_115 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_114 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_114 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_111 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_111 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_110 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_110 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_116 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_113 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_109 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_116 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_113 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_109 As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents _Label3_0 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents _Label8_0 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	''' <summary>
	''' This block has eight Od/Do pairs, suffixes 118 to 120 and 122 to 126.
	''' </summary>
	Public WithEvents _mebCasDo_126 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_126 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_124 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_124 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_123 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_123 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_120 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_120 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_119 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_119 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_125 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_122 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasDo_118 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_125 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_122 As System.Windows.Forms.TextBox
	Public WithEvents _mebCasOd_118 As System.Windows.Forms.TextBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents _Label3_1 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents _Label8_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	''' <summary>
	''' Frame3 closes the last of the three identically shaped blocks.
	''' </summary>
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
End Class
