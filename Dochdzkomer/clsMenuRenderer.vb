Option Strict Off
Option Explicit On

''' <summary>
''' Renderer of frmMain's tool strips. The strip keeps the BackColor and BackgroundImage its control
''' has already painted, instead of the professional gradient; drop-down menus are white, as
''' prekresli_menu asks for the menus.
''' </summary>
Friend Class clsToolstripRenderer
	Inherits System.Windows.Forms.ToolStripProfessionalRenderer

	Protected Overrides Sub OnRenderToolStripBackground(ByVal e As System.Windows.Forms.ToolStripRenderEventArgs)
		If TypeOf e.ToolStrip Is System.Windows.Forms.ToolStripDropDown Then e.Graphics.Clear(System.Drawing.Color.White)
	End Sub
End Class

''' <summary>
''' Renderer of frmMain's menu bar: the bar in its own BackColor, the drop-down menus white.
''' </summary>
Friend Class clsMenuRenderer
	Inherits clsToolstripRenderer
End Class
