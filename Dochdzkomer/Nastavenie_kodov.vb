Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Nastavenie_kodov
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Declared without WithEvents, so no Handles clause can attach to its events; it is typed as
	''' the IContainer interface, so any container implementation can be assigned to it.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 is Public while the other controls are Friend, so it can also be reached from
	''' outside this assembly.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets methods in this class handle these controls' events through Handles clauses,
	''' and assigning a new object to one of these fields moves those handlers to the new object.
	''' Friend limits access to code in the same assembly. The text boxes are numbered 0 to 6, seven
	''' in all, declared from highest to lowest.
	''' </summary>
	Friend WithEvents _Text2_6 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_5 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_4 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_3 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_2 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_1 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_0 As System.Windows.Forms.TextBox
	''' <summary>
	''' Ten combo boxes, numbered 0 to 9. _Combo1_3 is declared after _Combo1_4, which changes
	''' nothing because none of these fields has an initializer whose run order could matter.
	''' </summary>
	Friend WithEvents _Combo1_9 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_8 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_7 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_6 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_5 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_3 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_4 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_2 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_1 As System.Windows.Forms.ComboBox
	Friend WithEvents _Combo1_0 As System.Windows.Forms.ComboBox
	''' <summary>
	''' Ten check boxes, numbered 0 to 9 and declared from highest to lowest like the text boxes.
	''' </summary>
	Friend WithEvents _Check1_9 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_8 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_7 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_6 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_5 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_4 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_3 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_2 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_1 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_0 As System.Windows.Forms.CheckBox
	''' <summary>
	''' Five tab pages are declared, each followed by a run of label and panel fields. The order of
	''' field declarations does not put a control on any page or panel, so these groupings say
	''' nothing about where each control appears.
	''' </summary>
	Friend WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	''' <summary>
	''' Labels share suffixes across four prefixes: each suffix from 1 to 7 has one label with each
	''' of the prefixes 8, 9, 17 and 26, which makes 28 labels in all. Suffixes 4 to 7 appear in the
	''' groups after suffixes 1 to 3, not in numeric order.
	''' </summary>
	Friend WithEvents _Label9_1 As System.Windows.Forms.Label
	Friend WithEvents _Label17_1 As System.Windows.Forms.Label
	Friend WithEvents _Label26_1 As System.Windows.Forms.Label
	Friend WithEvents _Label8_1 As System.Windows.Forms.Label
	Friend WithEvents _Label8_5 As System.Windows.Forms.Label
	Friend WithEvents _Label26_5 As System.Windows.Forms.Label
	Friend WithEvents _Label17_5 As System.Windows.Forms.Label
	Friend WithEvents _Label9_5 As System.Windows.Forms.Label
	''' <summary>
	''' Four Panel fields, numbered 0 to 3, are declared against five tab pages.
	''' </summary>
	Friend WithEvents _Frame5_0 As System.Windows.Forms.Panel
	Friend WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents _Label9_2 As System.Windows.Forms.Label
	Friend WithEvents _Label17_2 As System.Windows.Forms.Label
	Friend WithEvents _Label26_2 As System.Windows.Forms.Label
	Friend WithEvents _Label8_2 As System.Windows.Forms.Label
	Friend WithEvents _Frame5_1 As System.Windows.Forms.Panel
	Friend WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
	Friend WithEvents _Label9_3 As System.Windows.Forms.Label
	Friend WithEvents _Label17_3 As System.Windows.Forms.Label
	Friend WithEvents _Label26_3 As System.Windows.Forms.Label
	Friend WithEvents _Label8_3 As System.Windows.Forms.Label
	Friend WithEvents _Label8_6 As System.Windows.Forms.Label
	Friend WithEvents _Label26_6 As System.Windows.Forms.Label
	Friend WithEvents _Label17_6 As System.Windows.Forms.Label
	Friend WithEvents _Label9_6 As System.Windows.Forms.Label
	Friend WithEvents _Frame5_2 As System.Windows.Forms.Panel
	Friend WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
	Friend WithEvents _Label8_7 As System.Windows.Forms.Label
	Friend WithEvents _Label26_7 As System.Windows.Forms.Label
	Friend WithEvents _Label17_7 As System.Windows.Forms.Label
	Friend WithEvents _Label9_7 As System.Windows.Forms.Label
	Friend WithEvents _Frame5_3 As System.Windows.Forms.Panel
	Friend WithEvents _Label8_4 As System.Windows.Forms.Label
	Friend WithEvents _Label26_4 As System.Windows.Forms.Label
	Friend WithEvents _Label17_4 As System.Windows.Forms.Label
	Friend WithEvents _Label9_4 As System.Windows.Forms.Label
	''' <summary>
	''' Only Label7 is declared after this last tab page, with no numbered label or panel fields
	''' following it as they follow the first four pages.
	''' </summary>
	Friend WithEvents _SSTab1_TabPage5 As System.Windows.Forms.TabPage
	''' <summary>
	''' Label7 is the only control field here whose name has no leading underscore and no numeric
	''' suffix.
	''' </summary>
	Friend WithEvents Label7 As System.Windows.Forms.Label

	''' <summary>
	''' Short holds -32,768 to 32,767. Unless integer overflow checks are turned off, assigning a
	''' value above 32,767 raises an OverflowException.
	''' </summary>
	Dim pocet As Short
	''' <summary>
	''' A Boolean field starts as False when the form is created.
	''' </summary>
	Dim treba As Boolean
	''' <summary>
	''' Pocet1 has the same Short range as pocet. Copying a larger Integer into it overflows the
	''' same way.
	''' </summary>
	Dim Pocet1 As Short

End Class
