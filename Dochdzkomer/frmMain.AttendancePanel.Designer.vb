Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuOprograme As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuverziapristroja As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnulicencia As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnusysinfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuchyba As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnubartt As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuclose1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuvypis As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Public WithEvents _cmdControl_6 As System.Windows.Forms.Button
    Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents kontr_otvorenia As System.Windows.Forms.Timer
    Public WithEvents Vzajomny_client As AxSocketMasterOCX.AxSocket
    Public WithEvents Vzajomny_Server As AxSocketMasterOCX.AxSocket
    Public WithEvents MSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Kontr As System.Windows.Forms.Timer
    Public WithEvents nastavja As System.Windows.Forms.Button
    Public WithEvents _cmdHore1_0 As System.Windows.Forms.Button
    Public WithEvents _cmdHore1_1 As System.Windows.Forms.Button
    Public WithEvents dbgSumar As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents ScrollBoxX3 As AxScrollBoxXControl1.AxScrollBoxX
    Public WithEvents TextFix1 As System.Windows.Forms.TextBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Pocet1 As System.Windows.Forms.TextBox
    Public WithEvents Textt1 As System.Windows.Forms.TextBox
    Public WithEvents dbgDoch As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents ScrollBoxX4 As AxScrollBoxXControl1.AxScrollBoxX
    Public WithEvents _cmdFull_1 As System.Windows.Forms.Button
    Public WithEvents _Toolbar1_Button1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar1_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar1_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar1_Button6 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar1 As System.Windows.Forms.ToolStrip
    Public WithEvents _cmdFull_0 As System.Windows.Forms.Button
    Public WithEvents cmdCloseDoch As System.Windows.Forms.Button
    Public WithEvents _Toolbar2_Button1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar2_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar2_Button3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar2_Button4 As System.Windows.Forms.ToolStripButton
End Class
