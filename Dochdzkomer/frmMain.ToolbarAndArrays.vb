' Declares the form's toolbar items, a button, labels, an ActiveX control and VB6-style control
' arrays as public WithEvents fields, so Handles clauses elsewhere in the partial class can bind
' to their events.
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Assigning a new object to any WithEvents field detaches Handles-bound handlers from the old
	''' object and attaches them to the new one, so replacing these public fields at runtime also
	''' moves the event wiring.
	''' </summary>
	Public WithEvents _tbToolbar_Button47_ButtonMenu3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button47_ButtonMenu4 As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' A split button raises its own click separately from clicks on the items in its drop-down
	''' list.
	''' </summary>
	Public WithEvents _tbToolbar_Button47 As System.Windows.Forms.ToolStripSplitButton
	Public WithEvents _tbToolbar_Button48_ButtonMenu1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button48_ButtonMenu2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button48_ButtonMenu3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button48_ButtonMenu4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button48_ButtonMenu5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button48_ButtonMenu6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button48_ButtonMenu7 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button48 As System.Windows.Forms.ToolStripSplitButton
	''' <summary>
	''' Separators are visual dividers between toolbar groups.
	''' </summary>
	Public WithEvents _tbToolbar_Button49 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbToolbar_Button50_ButtonMenu1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button50_ButtonMenu2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button50_ButtonMenu3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _tbToolbar_Button50 As System.Windows.Forms.ToolStripSplitButton
	Public WithEvents _tbToolbar_Button51 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolbar_Button52 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolbar_Button53 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolbar_Button54 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbToolbar_Button55 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolbar_Button56 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolbar_Button57 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolbar_Button58 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents tbToolbar As System.Windows.Forms.ToolStrip
	Public WithEvents _cmdControl_7 As System.Windows.Forms.Button
	''' <summary>
	''' Ax-prefixed types wrap a COM ActiveX control for Windows Forms, so this field needs that COM
	''' component registered on the machine to load.
	''' </summary>
	Public WithEvents Hhopen1 As AxHHOPENLib.AxHhopen
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblTime As System.Windows.Forms.Label
	''' <summary>
	''' Each ButtonArray raises one shared set of events for all its member buttons, and a handler
	''' finds which button fired by calling the array's GetIndex on the sender.
	''' </summary>
	Public WithEvents cmdControl As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdFull As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdHore As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdHore1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	''' <summary>
	''' Menu item arrays work the same way, letting one handler serve every indexed item in the
	''' group.
	''' </summary>
	Public WithEvents frmhodiny As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuBIO As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuCom As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuDBase As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuDataShow1 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuDataShow2 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuOptions As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
End Class
