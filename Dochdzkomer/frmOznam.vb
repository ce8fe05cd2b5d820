Option Strict Off
Option Explicit On
''' <summary>
''' Notice shown (modeless) while write access is asked of the other instance; frmMain hides it
''' when the answer comes.
''' </summary>
Friend Class frmOznam
	Inherits System.Windows.Forms.Form
End Class
