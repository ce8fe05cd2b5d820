Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.PowerPacks

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	Public WithEvents tbPersons As System.Windows.Forms.ToolStrip
	Public WithEvents _tbPersons_Button1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _tbPersons_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button4 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button6 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button8 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
	Public WithEvents TreeView1 As System.Windows.Forms.TreeView
	Public WithEvents mnuOneskPrichod As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSkorydchodPrest As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOneskPrichodPrest As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbPersons_Button10 As System.Windows.Forms.ToolStripButton

	Public Sub ComboBoxSetHeight(ByRef Cb As ComboBox, ByVal newHeight As Integer)
		Dim ComboRec As RECT
		Dim newWidth As Integer
		
		'Uloha: zmeni vysku objektu Combo
		'Vstup: Cb = objekt ComboBox
		'newHeight = nova (pozadovana vyska) v bodoch
		
		Call GetWindowRect(Cb.Handle.ToInt32, ComboRec)
		' Keeps the current width, so only the height changes.
		newWidth = ComboRec.Right_Renamed - ComboRec.Left_Renamed
		' MoveWindow takes pixels in the parent's client coordinates, as Left and Top are (GetWindowRect
		' gives screen ones), and -1 asks for a repaint.
		Call MoveWindow(Cb.Handle.ToInt32, Cb.Left, Cb.Top, newWidth, newHeight, -1)
	End Sub
	
	Public Function round1(ByVal s1 As String) As Short
		
		Dim pom As Single = CSng(s1)
		' CSng parses with the current culture and throws on text that is not a number. \ and CInt
		' both turn pom into a whole number first, .5 rounded to even, so tens plus units give pom
		' rounded, e.g. "23.4" gives 20 + 3 = 23 and "29.7" gives 30 + 0 = 30. Values outside the
		' Short range overflow.
		round1 = ((pom \ 10) * 10) + (CInt(pom) Mod 10)
		
	End Function
	
	Private Sub combo1_DropDown(ByVal Sender As Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub combo4_DropDown(ByVal Sender As Object, ByVal e As System.EventArgs)
		Dim y, x As Short
		' Sums the offsets of the nested containers down to the bottom edge of combo4, so the list
		' opens under the field. If combo4 moves to another container, this chain must change. The
		' total is in twips, turned back into the pixels show_s places the list in.
		y = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Top) + 315 + VB6.PixelsToTwipsY(tbToolbar.Height) + VB6.PixelsToTwipsY(ScrollBoxX4.Top) + VB6.PixelsToTwipsY(fraDoch.Top) + VB6.PixelsToTwipsY(combo4.Top) + VB6.PixelsToTwipsY(combo4.Height))
		' The same chain of containers as y, for the left edge.
		x = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ScrollBoxX4.Left) + VB6.PixelsToTwipsX(fraDoch.Left) + VB6.PixelsToTwipsX(combo4.Left) + VB6.PixelsToTwipsX(MyBase.Left) + 65)
		combo4.show_s(y, x, Nothing)
	End Sub
	
	Private Sub frmMain_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ContextMenuChanged
		
	End Sub
	
	Private Sub frmMain_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
		Dim tmp As Object
		
		tmp = zobrazene_frmnewpec
		
	End Sub

	Public Sub mnuBIO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBIO.Click
		Dim Index As Short = mnuBIO.GetIndex(eventSender)
		' This compares rather than assigns. Only menu item 1 sets True, and any other index sets
		' False.
		databazaBIO = Index = 1
		mnuBio_ = databazaBIO
		' Stores the choice in the settings database, so it outlives the session.
		datadb.Properties("databazaBIO").Value = databazaBIO
		FileDirty = True
	End Sub
	
	Public Sub mnudoplzalohy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnudoplzalohy.Click
		' Modal, so this handler waits until the dialog closes.
		frmdoplzalohy.ShowDialog()
	End Sub
End Class
