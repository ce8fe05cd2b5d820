' Declares the fields and native interop for a main form whose event code sits in other parts of
' the partial class. This part holds the form's dialogs, context menu items, custom user controls,
' a print document and flags shared between handlers. It also imports Win32 calls for window
' placement, file search, menu background colouring, key state, sleeping and a tray icon, along
' with the structures those calls fill in. None of these members is used in this part.
Option Strict Off
Option Explicit On

Imports MSCommLib
Imports AxMSFlexGridLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public CommonDialog1Font As System.Windows.Forms.FontDialog
	Public CommonDialog1Color As System.Windows.Forms.ColorDialog
	Public CommonDialog1Print As System.Windows.Forms.PrintDialog
	Public dlgCommonDialogOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonDialogPrint As System.Windows.Forms.PrintDialog
	Public CommonDialog2Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog2Save As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' WithEvents lets methods in other parts of the class attach to this dialog with Handles
	''' clauses. The Public dialog fields above have no WithEvents, so they can only be wired with
	''' AddHandler.
	''' </summary>
	Friend WithEvents dlgCommonDialog As System.Windows.Forms.OpenFileDialog
	Friend WithEvents mnd8tum As ContextMenuStrip
	Friend WithEvents Mnuxxx As ToolStripMenuItem
	''' <summary>
	''' combo1 and combo4 are declared as UserControl1, not as ComboBox, so only UserControl1's
	''' members are available on them.
	''' </summary>
	Friend WithEvents UserControl11 As UserControl1
	Friend WithEvents combo1 As UserControl1
	Friend WithEvents combo4 As UserControl1
	Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
	Friend WithEvents PrintWin As System.Windows.Forms.PrintDialog
	Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
	Friend WithEvents mnuanglicky As ToolStripMenuItem
	Friend WithEvents mnuNemecký As ToolStripMenuItem
	Friend WithEvents mnuFrancúzsky As ToolStripMenuItem
	Friend WithEvents mnuMaďarský As ToolStripMenuItem
	Friend WithEvents mnuTalianský As ToolStripMenuItem
	Friend WithEvents mnuŠpanielsky As ToolStripMenuItem
	Friend WithEvents mnuHolanský As ToolStripMenuItem
	Friend WithEvents mnuDánsky As ToolStripMenuItem
	Friend WithEvents mnuŠvédsky As ToolStripMenuItem
	Friend WithEvents mnuFínsky As ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
	Friend WithEvents dlgCommonDialog1 As SaveFileDialog

	Dim _DropDownOpened As Boolean
	Dim sio As Boolean
	Dim zobranie As Boolean
	Dim pomer As Single
	Dim zmenaukoho As String
	Dim posldatumka As Date
	Dim posldatumkakde As String
	Dim hodin_sviatku As Single
	Dim strana_2 As Short
	Dim pom_podmienka As String
	Dim LastW As Short
	Public musim As Boolean
	Dim suborsjaz As String
	Dim robfotky As Boolean
	Dim ulozfotky As String
	Dim ukonciprogram As Boolean
	Dim xxxx As Boolean
	Dim lastcol1 As Int16
	Dim lastrow1 As Int16
	Dim vertia As Boolean
	Dim temp_localip As String
	Dim temp_localport As String
	Dim temp_posielal As String
	Dim ktory_pod_dovod As Int16
	''' <summary>
	''' The recordset is kept at class level, so it stays open between calls; it is Nothing until
	''' assigned.
	''' </summary>
	Dim hromadne_rs As DAO.Recordset
	Dim strana_1 As Int16
	Dim pocet_nast As Int16
	''' <summary>
	''' Standard Win32 mouse message numbers: client-area messages in the &amp;H200–&amp;H206 range
	''' and non-client ones at &amp;HA1 and &amp;HA6.
	''' </summary>
	Private Const WM_MOUSEMOVE As Integer = &H200
	Private Const WM_LBUTTONDBLCLK As Integer = &H203
	Private Const WM_LBUTTONDOWN As Integer = &H201
	Private Const WM_LBUTTONUP As Integer = &H202
	Private Const WM_RBUTTONDBLCLK As Integer = &H206
	Private Const WM_RBUTTONDOWN As Integer = &H204
	Private Const WM_RBUTTONUP As Integer = &H205
	Private Const WM_NCLBUTTONDOWN As Integer = &HA1
	Private Const WM_NCRBUTTONDBLCLK As Integer = &HA6
	Dim frmNewPerson As frmPerson
	''' <summary>
	''' True while a database is open for work (set with FileControls); Save runs only then.
	''' </summary>
	Dim tmpdatabase As Boolean
	''' <summary>
	''' SOUBOR is the file given on the command line; autom_* serve the /nacitaj= run and its log.
	''' </summary>
	Dim SOUBOR As String
	''' <summary>
	''' In VB.NET one As clause applies to every name in the list, so both variables are Object.
	''' </summary>
	Dim autom_fso, autom_f As Object
	Dim autom_ukon As Boolean
	''' <summary>
	''' All five names are Boolean fields; tbPersons_Items_Item_3_Enabled is a plain flag, not a
	''' control property.
	''' </summary>
	Dim zdopln, nacitaj_treba, cislo_zrus, nepovol1, tbPersons_Items_Item_3_Enabled As Boolean
	Dim lastx1, last4 As Short

	''' <summary>
	''' The classic Windows path length limit, the usual size for fixed path buffers.
	''' </summary>
	Const MAX_PATH As Integer = 260
	''' <summary>
	''' FindFirstFile returns this value when nothing matches or the search fails.
	''' </summary>
	Private Const INVALID_HANDLE_VALUE As Integer = -1
	Private Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
	Private Const FILE_ATTRIBUTE_COMPRESSED As Integer = &H800
	Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
	Private Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
	Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
	Private Const FILE_ATTRIBUTE_READONLY As Integer = &H1
	Private Const FILE_ATTRIBUTE_TEMPORARY As Integer = &H100
	Private Const FILE_ATTRIBUTE_FLAGS As Boolean = FILE_ATTRIBUTE_DIRECTORY Or FILE_ATTRIBUTE_HIDDEN Or FILE_ATTRIBUTE_READONLY

	Private Const MIM_BACKGROUND As Integer = &H80000013
	Private Const MIM_APPLYTOSUBMENUS As Integer = &H80000000

	''' <summary>
	''' GetWindowRect fills RECT in screen coordinates, but MoveWindow takes a width and height. For
	''' example, Left 100 and Right 500 give a width of 400.
	''' </summary>
	Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer
	Private Declare Function MoveWindow Lib "user32" (ByVal hWnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
	''' <summary>
	''' Each handle from FindFirstFile must be closed with FindClose. FindNextFile returns 0 once no
	''' more entries match.
	''' </summary>
	Private Declare Function FindClose Lib "kernel32" (ByVal hFindFile As Integer) As Integer
	Private Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
	Private Declare Function FindNextFile Lib "kernel32" Alias "FindNextFileA" (ByVal hFindFile As Integer, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
	''' <summary>
	''' The output is written into OutputPathBuffer, so callers must pass a string already padded to
	''' at least MAX_PATH characters.
	''' </summary>
	Private Declare Function SearchTreeForFile Lib "imagehlp.dll" (ByVal sFileRoot As String, ByVal InputPathName As String, ByVal OutputPathBuffer As String) As Boolean
	Private Declare Function DrawMenuBar Lib "user32" (ByVal hWnd As Integer) As Integer
	''' <summary>
	''' nPos is zero-based. GetMenu returns 0 for a window without a native menu bar.
	''' </summary>
	Private Declare Function GetSubMenu Lib "user32" (ByVal hMenu As Integer, ByVal nPos As Integer) As Integer
	Private Declare Function GetMenu Lib "user32" (ByVal hWnd As Integer) As Integer
	''' <summary>
	''' The brush from CreateSolidBrush goes into hbrBack. DrawMenuBar is needed afterwards to
	''' repaint the bar.
	''' </summary>
	Private Declare Function SetMenuInfo Lib "user32" (ByVal hMenu As Integer, ByRef mi As MENUINFO) As Integer
	Private Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As Integer
	''' <summary>
	''' Field order must match the Win32 RECT layout (left, top, right, bottom), because
	''' GetWindowRect writes into it by position.
	''' </summary>
	Private Structure RECT
		Dim Left_Renamed As Integer
		Dim Top_Renamed As Integer
		Dim Right_Renamed As Integer
		Dim Bottom_Renamed As Integer
	End Structure
	''' <summary>
	''' Seven 4-byte fields make 28 bytes. cbSize must hold that size before SetMenuInfo is called.
	''' </summary>
	Private Structure MENUINFO
		Dim cbSize As Integer
		Dim fMask As Integer
		Dim dwStyle As Integer
		Dim cyMax As Integer
		Dim hbrBack As Integer
		Dim dwContextHelpID As Integer
		Dim dwMenuData As Integer
	End Structure
	''' <summary>
	''' Sleep blocks the calling thread, so on the UI thread the form neither repaints nor takes
	''' input for that time.
	''' </summary>
	Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
	''' <summary>
	''' The high bit of the result is set (a negative value) while the key is held down.
	''' </summary>
	Private Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Short
	Private Structure NOTIFYICONDATA
		Dim cbSize As Integer
		Dim hwnd As Integer
		Dim uID As Integer
		Dim uFlags As Integer
		Dim uCallbackMessage As Integer
		Dim hIcon As Integer
		''' <summary>
		''' ByValTStr stores the tip inline as 64 characters, so longer text is cut off. With the
		''' ANSI call the structure is 24 + 64 = 88 bytes, which cbSize must hold.
		''' </summary>
		<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Dim szTip As String
	End Structure
	''' <summary>
	''' dwMessage 0 adds the tray icon and 2 deletes it.
	''' </summary>
	Private Declare Function Shell_NotifyIcon Lib "shell32" Alias "Shell_NotifyIconA" (ByVal dwMessage As Integer, ByRef pnid As NOTIFYICONDATA) As Integer
	''' <summary>
	''' Kept as a field so the same hwnd and uID can be passed again when the icon is deleted.
	''' </summary>
	Dim NewIcon As NOTIFYICONDATA
End Class
