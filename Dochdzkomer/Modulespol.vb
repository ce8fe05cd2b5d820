' Collects the program's shared declarations: ANSI Win32 entry points for shell file operations,
' file searches, sounds, window placement and registry reads, with their flags and marshalled
' structures; the global state fields that every form and module reads and writes; and the table
' names, column names and SQL text used against the DAO databases. It runs no code of its own.
' Because it is a Module, each Public member can be used anywhere in the project without
' qualification. Option Strict Off lets assignments narrow implicitly, which the Double
' KEY_ALL_ACCESS needs when it is passed to an Integer samDesired parameter.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module Modulespol
	
	''' <summary>
	''' wFunc values for SHFILEOPSTRUCT. One is chosen per call, unlike the FOF_ flags, which are
	''' ORed into fFlags. For example, a silent delete without a prompt uses wFunc = FO_DELETE (3)
	''' and fFlags = FOF_SILENT Or FOF_NOCONFIRMATION = &amp;H14.
	''' </summary>
	Public Const FO_COPY As Integer = &H2
	Public Const FO_DELETE As Integer = &H3
	Public Const FO_MOVE As Integer = &H1
	Public Const FO_RENAME As Integer = &H4
	''' <summary>
	''' FOF_ALLOWUNDO sends deleted items to the Recycle Bin only when pFrom holds full paths.
	''' fFlags is a Short, and ORing all five FOF_ flags here gives &amp;H1D4 (468), which still
	''' fits.
	''' </summary>
	Public Const FOF_ALLOWUNDO As Integer = &H40
	Public Const FOF_FILESONLY As Integer = &H80
	Public Const FOF_NOCONFIRMATION As Integer = &H10
	Public Const FOF_SILENT As Integer = &H4
	Public Const FOF_SIMPLEPROGRESS As Integer = &H100
	
	''' <summary>
	''' MAX_PATH - 1 = 259 is the VBFixedArray bound of cFileName, which gives 260 elements. That
	''' matches SizeConst, so changing this constant resizes both together.
	''' </summary>
	Private Const MAX_PATH As Short = 260
	Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
	Private Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4
	Private Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
	Private Const FILE_ATTRIBUTE_READONLY As Integer = &H1
	''' <summary>
	''' Compared with Err.LastDllError, which Declare calls capture, after FindNextFile returns 0.
	''' Only this code means the listing ended normally; any other code means it stopped for another
	''' reason.
	''' </summary>
	Private Const ERROR_NO_MORE_FILES As Short = 18
	
	Public Declare Function SHFileOperation Lib "shell32.dll"  Alias "SHFileOperationA"(ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
	''' <summary>
	''' FindFirstFile returns a search handle, or -1 when nothing matches. The handle goes to
	''' FindNextFile until that returns 0, and then to FindClose once, even when the loop exits
	''' early. Handles are held as Integer, which matches pointer size only in a 32-bit process.
	''' </summary>
	Private Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
	Private Declare Function FindNextFile Lib "kernel32" Alias "FindNextFileA" (ByVal hFindFile As Integer, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
	Private Declare Function FindClose Lib "kernel32"  (ByVal hFindFile As Integer) As Integer
	''' <summary>
	''' The two halves of one 64-bit count of 100-nanosecond intervals since 1601 UTC. Combine them
	''' as High * 2^32 + Low, with Low read as unsigned, before passing the result to
	''' DateTime.FromFileTimeUtc.
	''' </summary>
	Public Structure FILETIME
		Dim dwLowDateTime As Integer
		Dim dwHighDateTime As Integer
	End Structure
	''' <summary>
	''' The names come back as fixed character arrays padded with null characters, as the callers
	''' expect when they cut at the first vbNullChar.
	''' </summary>
	Public Structure WIN32_FIND_DATA
		Dim dwFileAttributes As Integer
		Dim ftCreationTime As FILETIME
		Dim ftLastAccessTime As FILETIME
		Dim ftLastWriteTime As FILETIME
		''' <summary>
		''' The file size is nFileSizeHigh * 2^32 + nFileSizeLow. Low is a signed Integer, so a
		''' 3,000,000,000-byte file comes back with nFileSizeLow = -1294967296 and nFileSizeHigh =
		''' 0, and 2^32 must be added back.
		''' </summary>
		Dim nFileSizeHigh As Integer
		Dim nFileSizeLow As Integer
		Dim dwReserved0 As Integer
		Dim dwReserved1 As Integer
		<VBFixedArray(MAX_PATH - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=MAX_PATH)> Dim cFileName() As Char
		<VBFixedArray(13), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=14)> Dim cAlternate() As Char
	End Structure
	''' <summary>
	''' Marshalled as ANSI because the Declare uses SHFileOperationA. pFrom and pTo may hold several
	''' paths separated by vbNullChar, and the list must end with two nulls. The marshaller adds
	''' only one, so each string must end with its own vbNullChar, as in "C:\a.txt" &amp; vbNullChar
	''' &amp; "C:\b.txt" &amp; vbNullChar.
	''' </summary>
	Public Structure SHFILEOPSTRUCT
		Dim hwnd As Integer
		Dim wFunc As Integer
		Dim pFrom As String
		Dim pTo As String
		Dim fFlags As Short
		''' <summary>
		''' Set by the shell on return when the user cancels part of the operation. It is read back
		''' from the same variable that was passed ByRef.
		''' </summary>
		Dim fAnyOperationsAborted As Boolean
		Dim hNameMappings As Integer
		Dim lpszProgressTitle As String
	End Structure
	''' <summary>
	''' Plays a file path or sound alias. It returns nonzero on success. SND_SYNC waits until the
	''' sound ends, SND_ASYNC returns at once, and SND_LOOP needs SND_ASYNC. Passing Nothing as the
	''' name stops the sound that is playing.
	''' </summary>
	Public Declare Function sndPlaySound Lib "WINMM.DLL" Alias "sndPlaySoundA" (ByVal lpszSoundName As String, ByVal uFlags As Integer) As Integer
	''' <summary>
	''' RegOpenKeyExA and RegOpenKeyEx bind to the same ANSI entry point under two names. Either one
	''' writes the opened handle to its last ByRef argument, succeeds only when it returns
	''' ERROR_SUCCESS, and leaves a handle that RegCloseKey must release.
	''' </summary>
	Public Declare Function RegOpenKeyExA Lib "advapi32.dll"  (ByVal hKey As Integer, ByVal lpszSubKey As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByRef lpHKey As Integer) As Integer
	Public Declare Function RegQueryValueExA Lib "advapi32.dll"  (ByVal hKey As Integer, ByVal lpszValueName As String, ByVal lpdwRes As Integer, ByRef lpdwType As Integer, ByVal lpDataBuff As String, ByRef nSize As Integer) As Integer
	
	Public Const SWP_SHOWWINDOW As Integer = &H40
	Public Declare Function SetWindowPos Lib "user32"  (ByVal Hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
	Public Declare Function RegOpenKeyEx Lib "advapi32"  Alias "RegOpenKeyExA"(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
	''' <summary>
	''' String overload: the caller pre-fills lpData, for example with Space(255), and sets lpcbData
	''' to its length. On return lpcbData counts the bytes written, including the terminating null
	''' of a REG_SZ value, so "C:\TEMP" gives 8 and Left(buffer, 7) extracts it. A buffer that is
	''' too small returns ERROR_MORE_DATA (234) and sets lpcbData to the needed size.
	''' </summary>
	Public Declare Function RegQueryValueEx Lib "advapi32"  Alias "RegQueryValueExA"(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
	''' The same call for a REG_DWORD value, read into an Integer.
	Public Declare Function RegQueryValueEx Lib "advapi32"  Alias "RegQueryValueExA"(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
	''' <summary>
	''' Releases a handle from RegOpenKeyEx. Each successful open needs exactly one close, including
	''' on early exits after a failed query.
	''' </summary>
	Public Declare Function RegCloseKey Lib "advapi32" (ByVal hKey As Integer) As Integer
	
	''' <summary>
	''' SND_SYNC is 0, so ORing it in changes nothing; it is the default. SND_NOSTOP makes the call
	''' fail instead of interrupting a sound already playing. SND_NODEFAULT suppresses the system
	''' default sound when the file is not found.
	''' </summary>
	Public Const SND_ASYNC As Integer = &H1, SND_LOOP As Integer = &H8, SND_NODEFAULT As Integer = &H2, SND_NOSTOP As Integer = &H10, SND_SYNC As Integer = &H0
	''' <summary>
	''' Hex literals without a type suffix are Integer, so &amp;H80000000 is -2147483648 and
	''' HKEY_LOCAL_MACHINE is -2147483646. Passed ByVal, they carry the exact 32-bit pattern the
	''' registry API expects for its predefined roots.
	''' </summary>
	Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
	Public Const HKEY_CURRENT_USER As Integer = &H80000001
	Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	Public Const HKEY_USERS As Integer = &H80000003
	''' <summary>
	''' A Short, but it widens to Integer when compared with the Integer results of the registry
	''' calls, so "ret = ERROR_SUCCESS" compares 0 with 0.
	''' </summary>
	Public Const ERROR_SUCCESS As Short = 0
	
	
	
	''' <summary>
	''' RegQueryValueEx writes one of these into lpType. The caller uses it to decide whether the
	''' String overload or the Integer overload fits the stored value.
	''' </summary>
	Public Const REG_SZ As Short = 1
	Public Const REG_DWORD As Short = 4
	Public Const READ_CONTROL As Integer = &H20000
	Public Const WRITE_DAC As Integer = &H40000
	Public Const WRITE_OWNER As Integer = &H80000
	Public Const SYNCHRONIZE As Integer = &H100000
	Public Const STANDARD_RIGHTS_REQUIRED As Integer = &HF0000
	
	Public Const STANDARD_RIGHTS_READ As Integer = READ_CONTROL
	Public Const STANDARD_RIGHTS_WRITE As Integer = READ_CONTROL
	Public Const STANDARD_RIGHTS_EXECUTE As Integer = READ_CONTROL
	''' <summary>
	''' This refers to KEY_* bits declared further down; constants at module level can be used
	''' before their declaration line. Worked value: &amp;H20000 Or &amp;H1 Or &amp;H8 Or &amp;H10 =
	''' &amp;H20019 (131097). Masking with Not SYNCHRONIZE leaves it unchanged, because bit
	''' &amp;H100000 is not set.
	''' </summary>
	Public Const KEY_READ As Integer = ((STANDARD_RIGHTS_READ Or KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY) And (Not SYNCHRONIZE))
	''' <summary>
	''' &amp;H20000 Or &amp;H2 Or &amp;H4 = &amp;H20006 (131078). A key opened with only this mask
	''' cannot be queried.
	''' </summary>
	Public Const KEY_WRITE As Integer = ((STANDARD_RIGHTS_WRITE Or KEY_SET_VALUE Or KEY_CREATE_SUB_KEY) And (Not SYNCHRONIZE))
	''' <summary>
	''' Evaluates to &amp;H20019, the same as KEY_READ.
	''' </summary>
	Public Const KEY_EXECUTE As Integer = (KEY_READ And (Not SYNCHRONIZE))
	
	''' <summary>
	''' A Short, which widens to Integer -1 when passed as hWndInsertAfter. SetWindowPos then places
	''' the window above all non-topmost windows. Adding SWP_SHOWWINDOW to wFlags also makes it
	''' visible.
	''' </summary>
	Public Const HWND_TOPMOST As Short = -1
	
	'============ Application Settings Section =====================
	
	Public Const TEMPDIR As String = "TMPDOCH1"
	Public Const TEMPDB As String = "TMPDB002.TIN"
	''' <summary>
	''' The surrounding spaces are part of the value, so it can be concatenated directly between
	''' words of a caption.
	''' </summary>
	Public Const APPVERSION As String = " 2012 "
	''' <summary>
	''' From here on, Public fields are global state shared by all project code, and none of them
	''' has an initializer. Booleans start False, numbers start 0, Dates start at 1/1/0001, and
	''' Strings, Objects and arrays start as Nothing until code assigns them.
	''' </summary>
	Public varu As Object
	Public bol_newperson As Boolean
	Public cakaj_Serialport As Boolean
	Public lentouch As Boolean
	Public PV60_reprezentovane As Short
	Public prevedoprav1 As Boolean
	Public prevedoprav2 As Boolean
	Public nic_nepis As Boolean
	Public Firmaco As Boolean
	Public Firmanazov As String
	Public FirmaIco As String
	Public VP8 As Single
	Public VP9 As Single
	Public VP10 As Single
	Public VP11 As Single
	Public VP12 As Single
	Public VP13 As Single
	Public VP14 As Single
	Public VP15 As Single
	Public VP16 As Single
	Public VP17 As Single
	Public VP18 As Single
	Public VP19 As Single
	Public VP20 As Single
	Public VP21 As Single
	Public VP22 As Single
	Public VP23 As Single
	Public VP24 As Byte
	Public VP25 As Byte
	Public VP26 As Single
	Public VP27 As Single
	Public VP28 As Single
	Public VP29 As Single
	Public VP30 As Single
	Public VP31 As Single
	Public verzstara As Boolean
	Public VP32 As Single
	Public VP33 As Single
	Public VP34 As Single
	Public VP35 As Single
	Public VP38 As Single
	Public VP39 As Single
	Public VP40 As Single
	Public VP41 As Decimal
	''' <summary>
	''' In VB.NET, one As clause applies to every name in the list, so zViacerych is a Boolean too.
	''' The same holds for every multi-name declaration below, such as tlac_od, tlac_do and maxpouz,
	''' which are all Short.
	''' </summary>
	Public zViacerych, verzia_nova As Boolean
	Public verzia_obtavio As Short
	Public obmedznia As Boolean
	Public heslo_hard As String
	Public pocet_uzivatelov As Short
	Public pocet_pindex, prop_cis As Short
	Public vysl As String
	Public jezobrazenymesiac As Boolean
	Public frmprezakoe As Boolean
	Public trebapodnoch As Short
	Public zobrazpamkod As Short
	Public me1 As Short
	Public stav11 As Short
	Public zmenavtabulke As String
	Public frmzobrazdovolenkanulove As Short
	Public frmzobrazdovolenkanulove2 As Short
	''' <summary>
	''' Declared without bounds, these arrays stay Nothing until a ReDim. UBound or indexing before
	''' then raises an exception, so code that reads them must run after the code that sizes them.
	''' </summary>
	Public Zmenavtabulke_1_0() As String
	Public Zmenavtabulke_1_1() As Date
	Public Zmenavtabulke_1_2() As String
	Public Zmenavtabulke_1_3() As Date
	Public Zmenavtabulke_1_4() As String
	
	Public zmenavtabulke_1, tlac_od, tlac_do As Short
	Public zmenadatum, posledna_zmen_date As Date
	Public posledna_zmen_nacit As Boolean
	Public posledna_zmen_sec As Short
	Public nacitavanie As Boolean
	''' <summary>
	''' Unbounded like the arrays above, so each must be given a size with ReDim before its first
	''' use.
	''' </summary>
	Public frmheslomena() As String
	Public frmheslohesla() As String
	Public frmheslozmeny() As Boolean
	Public frmheslospatny() As Boolean
	Public frmhesloodd() As String
	Public frmheslodopln() As Boolean
	Public frmhesloakt() As Boolean
	Public pouzpoc As Short
	Public pouzzmena As Boolean
	Public maxpouz, frmheslopocet, frmhesloktory, frmhesloPindex As Short
	
	''' <summary>
	''' TextStream objects from the COM Scripting Runtime. The underlying file stays open until
	''' Close is called on the stream, not when the field is merely set to Nothing.
	''' </summary>
	Public TStream As Scripting.TextStream
	Public TStream1 As Scripting.TextStream
	Public a As Decimal
	Public PrewX, PrewY, PrewI, PrewS As Short
	Public SumarV As Boolean
	Public SumarD As Boolean
	Public ZOOM As Decimal
	Public Pvyska As Short
	Public zacni As Short
	Public zacni1 As Short
	Public psyrka, OnLineSek As Short
	Public Trvale As Boolean
	Public automatickespustanie As Boolean
	Public zvuk As Boolean
	Public SErr As Boolean
	Public cmdB As Boolean
	Public WebString As String
	Public prvykrat1 As Boolean
	Public ComError As Short
	Public iba_na_citanie As Boolean
	Public otvorene As Boolean
	Public databazaBIO As Boolean
	Public aut_doplnenie As Boolean
	Public autom_chyba As Boolean
	Public autom_ts As Object
	Public hod_cez_sob As Decimal
	''' <summary>
	''' A bound of 13 gives fourteen elements, indexed 0 through 13. Each starts as Nothing, not as
	''' an empty string.
	''' </summary>
	Public do_obmedzenie(13) As String
	''' <summary>
	''' Private, so only code inside Modulespol can read or change these two fields.
	''' </summary>
	Private p As Short
	Private pridal As Boolean
	
	''' <summary>
	''' 1024, the first message number free for private window messages. Custom messages are built
	''' as WM_USER + n so they cannot collide with system messages below it.
	''' </summary>
	Public Const WM_USER As Integer = &H400
	
	''' <summary>
	''' Not the same identifier as REG_APP_NAME declared further down. The trailing underscore
	''' selects "Dochadzkomer" instead of "Ev_dochadzky", so settings saved under one name are not
	''' found under the other.
	''' </summary>
	Public Const REG_APP_NAME_ As String = "Dochadzkomer"
	Public Const REG_SECTION_1 As String = "Properties"
	
	
	Public interval1 As Integer
	Public port3 As Integer
	Public port1 As Integer
	Public port2 As Integer
	Public PortB As Integer
	Public Interval2 As Integer
	Public SerialPortrele As Short
	
	Public server As String
	
	''' <summary>
	''' Each stays Nothing until code assigns an opened database. A recordset opened from one of
	''' them is valid only while that database stays open.
	''' </summary>
	Public datadb As DAO.Database
	Public datadb1 As DAO.Database
	Public datadb2 As DAO.Database
	Public datadb3 As DAO.Database
	Public znovu_nacitanie As Boolean
	Public ul_combo1 As String
	Public ul_edtheslo1 As String
	
	''' <summary>
	''' Single-bit access rights. KEY_READ and KEY_WRITE above are built from them, so changing a
	''' value here changes those masks too.
	''' </summary>
	Public Const KEY_QUERY_VALUE As Integer = &H1
	Public Const KEY_SET_VALUE As Integer = &H2
	Public Const KEY_CREATE_SUB_KEY As Integer = &H4
	Public Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
	Public Const KEY_NOTIFY As Integer = &H10
	Public Const KEY_CREATE_LINK As Integer = &H20
	
	''' <summary>
	''' Paths relative to a root handle that is passed separately, such as HKEY_LOCAL_MACHINE. They
	''' therefore have no leading backslash. The matching value name is passed to RegQueryValueEx
	''' after RegOpenKeyEx succeeds.
	''' </summary>
	Public Const gREGKEYSYSINFOLOC As String = "SOFTWARE\Microsoft\Shared Tools Location"
	Public Const gREGVALSYSINFOLOC As String = "MSINFO"
	Public Const gREGKEYSYSINFO As String = "SOFTWARE\Microsoft\Shared Tools\MSINFO"
	Public Const gREGVALSYSINFO As String = "PATH"
	Public Const g1REGKEYSYSINFO As String = "System\CurrentControlSet\Control\ComputerName\ComputerName"
	Public Const g1REGVALSYSINFO As String = "ComputerName"
	Public Const gREGKEYEnviroment As String = "SYSTEM\CurrentControlSet\Control\Session Manager\Environment"
	Public Const gREGVALEnviroment As String = "TEMP"
	''' <summary>
	''' Declared as Double, unlike the other masks. Passing it to the Integer samDesired parameter
	''' relies on the implicit conversion that Option Strict Off allows.
	''' </summary>
	Public Const KEY_ALL_ACCESS As Double = 131135
	'================ Constant and Variable Section (Tlač) ================
	Public Heightmin As Short
	Public Topmin As Short
	Public Leftmin As Short
	Public Widthmin As Short
	
	''' <summary>
	''' VB identifiers are case-insensitive, so Text1 and text3 follow the same rule. A new field
	''' named, for example, Text53 would clash with text53.
	''' </summary>
	Public Text1 As String
	Public Text2 As String
	Public text3 As String
	Public text4 As String
	Public Text5 As String
	Public Text6 As String
	Public Text7 As String
	Public Text8 As String
	Public Text9 As String
	Public Text10 As String
	Public TEXT11 As String
	Public TEXT12 As String
	Public TEXT13 As String
	Public TEXT14 As String
	Public TEXT15 As String
	Public TEXT16 As String
	Public TEXT17 As String
	Public TEXT18 As String
	Public TEXT19 As String
	Public TEXT20 As String
	Public TEXT21 As String
	Public TEXT22 As String
	Public TEXT23 As String
	Public TEXT24 As String
	Public TEXT241 As String
	Public TEXT242 As String
	Public TEXT25 As String
	Public TEXT26 As String
	Public TEXT27 As String
	Public TEXT28 As String
	Public TEXT29 As String
	Public TEXT30 As String
	Public TEXT31 As String
	Public TEXT32 As String
	Public TEXT33 As String
	Public TEXT34 As String
	Public TEXT35 As String
	Public TEXT36 As String
	Public TEXT37 As String
	Public TEXT38 As String
	Public TEXT39 As String
	Public TEXT40 As String
	Public TEXT41 As String
	Public TEXT42 As String
	Public TEXT43 As String
	Public TEXT44 As String
	Public TEXT45 As String
	Public TEXT46 As String
	Public TEXT47 As String
	Public TEXT48 As String
	Public TEXT49 As String
	Public TEXT50 As String
	Public TEXT51 As String
	Public TEXT52 As String
	Public text53 As String
	Public TEXT54 As String
	Public TEXT55 As String
	Public TEXT56 As String
	Public text57 As String
	Public text58 As String
	Public text59 As String
	Public text60 As String
	Public text61 As String
	Public text62 As String
	Public text63 As String
	Public text64 As String
	Public text65 As String
	Public text66 As String
	Public text67 As String
	Public text68 As String
	Public text69 As String
	Public text70 As String
	Public text71 As String
	Public text72 As String
	Public text73 As String
	Public text74 As String
	Public text75 As String
	Public text76 As String
	'================ Constant and Variable Section ================
	'
	' Application Name Section
	'
	Public Const REG_APP_NAME As String = "Ev_dochadzky"
	''' <summary>
	''' These section and key names are used by REG_APP_NAME settings. "Properties" repeats the
	''' value of REG_SECTION_1, but under a different application name.
	''' </summary>
	Public Const REG_SECTION1 As String = "Properties"
	Public Const REG_SECTION2 As String = "Controls"
	Public Const REG_SECTION3 As String = "Recent"
	'
	' Key Names section
	'
	Public Const REG_KEY1 As String = "WinState"
	Public Const REG_KEY2 As String = "MainTop"
	Public Const REG_KEY3 As String = "MainLeft"
	Public Const REG_KEY4 As String = "MainHeight"
	Public Const REG_KEY5 As String = "MainWidth"
	Public Const REG_KEY6 As String = "SerialPort"
	Public Const REG_KEY7 As String = "SelDatabase"
	Public Const REG_KEY9 As String = "RecenFile"
	Public Const REG_KEY12 As String = "OpenLastFile"
	Public Const REG_KEY13 As String = "LastFile"
	Public Const REG_KEY14 As String = "VisControl"
	Public Const REG_KEY15 As String = "ViewCell"
	Public Const REG_KEY16 As String = "LastDate"
	'
	' Propertis Names section
	'
	Public Const PROP1_NAME As String = "CellName1"
	Public Const PROP2_NAME As String = "CellName2"
	Public Const PROP3_NAME As String = "CellName3"
	Public Const PROP4_NAME As String = "CellName4"
	Public Const PROP5_NAME As String = "CellName5"
	Public Const PROP6_NAME As String = "FirmName"
	Public Const PROP7_NAME As String = "LockMonth"
	Public Const PROP8_NAME As String = "LockYear"
	Public Const PROP9_NAME As String = "LockSumHours"
	'
	' Database Table Names
	'
	Public Const TABLE0_NAME As String = "Persons"
	''' <summary>
	''' Table names used verbatim in SQL text and when opening recordsets. A rename here must match
	''' the table in the database file, because Jet resolves names only when the query runs.
	''' </summary>
	Public Const TABLE1_NAME As String = "Peciatky"
	Public Const TABLE2_NAME As String = "Oddelenia"
	Public Const TABLE3_NAME As String = "Settings"
	Public Const TABLE4_NAME As String = "Sviatky"
	Public Const TABLE5_NAME As String = "Display"
	Public Const TABLE6_NAME As String = "Budiky"
	Public Const TABLE7_NAME As String = "Sumar"
	Public Const TABLE8_NAME As String = "Doch_zaznam_pos"
	Public Const TABLE9_NAME As String = "Touch"
	'
	' Table Persons Field Names
	'
	Public Const FIELD01_NAME As String = "Name"
	Public Const FIELD02_NAME As String = "Kode"
	Public Const FIELD03_NAME As String = "Birth"
	Public Const FIELD04_NAME As String = "StartDate"
	Public Const FIELD05_NAME As String = "StopDate"
	Public Const FIELD06_NAME As String = "Cell1"
	Public Const FIELD07_NAME As String = "Cell2"
	Public Const FIELD08_NAME As String = "Cell3"
	Public Const FIELD09_NAME As String = "Timeup"
	''' <summary>
	''' "PIndex" is also the column named by FIELD11_NAME, FIELD3M_NAME and FIELD8B_NAME, and
	''' FIELD7A_NAME spells it "Pindex". Jet column names are case-insensitive, so all of these
	''' refer to a column of the same name.
	''' </summary>
	Public Const FIELD0A_NAME As String = "PIndex"
	Public Const FIELD0B_NAME As String = "State"
	Public Const FIELD0C_NAME As String = "DovZost"
	Public Const FIELD0D_NAME As String = "OIndex"
	
	Public Const FIELD0J_NAME As String = "Cell4"
	Public Const FIELD0K_NAME As String = "Cell5"
	Public Const FIELD0L_NAME As String = "kodj"
	Public Const FIELD0m_NAME As String = "rok"
	Public Const FIELD0n_NAME As String = "NLPVdni"
	Public Const FIELD0o_NAME As String = "NLPVhodin"
	Public Const FIELD0p_NAME As String = "RPPVdni"
	Public Const FIELD0r_NAME As String = "RPPVhodin"
	Public Const FIELD0q_NAME As String = "ZPDPVdni"
	Public Const FIELD0s_NAME As String = "ZPDPVhodin"
	
	Public Const FIELD0t1_NAME As String = "Odtl1"
	Public Const FIELD0t2_NAME As String = "PouzOdtl1"
	Public Const FIELD0t3_NAME As String = "PoisOdtl1"
	Public Const FIELD0t4_NAME As String = "Odtl2"
	Public Const FIELD0t5_NAME As String = "PouzOdtl2"
	Public Const FIELD0t6_NAME As String = "PoisOdtl2"
	Public Const FIELD0t7_NAME As String = "Obmedzovac"
	Public Const FIELD0t8_NAME As String = "Pracden"
	Public Const FIELD0t9_NAME As String = "Sobota"
	Public Const FIELD0t10_NAME As String = "Nedela"
	'
	' Table Data Field Names
	'
	Public Const FIELD11_NAME As String = "PIndex"
	Public Const FIELD12_NAME As String = "Time1"
	Public Const FIELD13_NAME As String = "Time2"
	Public Const FIELD14_NAME As String = "Type"
	Public Const FIELD15_NAME As String = "Smena"
	Public Const FIELD16_NAME As String = "Odchod"
	''' <summary>
	''' "Date", like "Type" and "Name" elsewhere, is a reserved word in Jet SQL. When it is placed
	''' in SQL text it needs brackets, as in [Date].
	''' </summary>
	Public Const FIELD17_NAME As String = "Date"
	Public Const FIELD18_NAME As String = "OIndex"
	''' <summary>
	''' Column names that start with a digit, such as "1smena", "2smena" and "3smena", must be
	''' bracketed in Jet SQL text, as in [1smena].
	''' </summary>
	Public Const FIELD19_NAME As String = "1smena"
	Public Const FIELD1A_NAME As String = "2smena"
	Public Const FIELD1B_NAME As String = "3smena"
	Public Const FIELD1C_NAME As String = "PS"
	Public Const FIELD1D_NAME As String = "RD"
	Public Const FIELD1E_NAME As String = "PN"
	Public Const FIELD1F_NAME As String = "OCR"
	Public Const FIELD1G_NAME As String = "NV"
	Public Const FIELD1H_NAME As String = "NVO"
	Public Const FIELD1I_NAME As String = "NVN"
	Public Const FIELD1J_NAME As String = "SC"
	Public Const FIELD1K_NAME As String = "NC"
	''' <summary>
	''' The column is spelled "IN_" with an underscore. The matching TSx member is called IN_Renamed
	''' because In is a VB keyword.
	''' </summary>
	Public Const FIELD1L_NAME As String = "IN_"
	Public Const FIELD1M_NAME As String = "NL"
	Public Const FIELD1N_NAME As String = "HodinySpolu"
	Public Const FIELD1O_NAME As String = "HodinyvRSmene"
	Public Const FIELD1P_NAME As String = "RSmena"
	Public Const FIELD1Q_NAME As String = "OSmena"
	Public Const FIELD1R_NAME As String = "PRPo"
	Public Const FIELD1S_NAME As String = "PRNo"
	Public Const FIELD1T_NAME As String = "PRNa"
	Public Const FIELD1U_NAME As String = "PRSo"
	Public Const FIELD1V_NAME As String = "PRNe"
	Public Const FIELD1W_NAME As String = "PRSv"
	Public Const FIELD1x_name As String = "OnesPrichod"
	Public Const FIELD1SOP_NAME As String = "SkoryOdchodNaPrest"
	Public Const FIELD1OOP_NAME As String = "OnesPrichodZPrest"
	Public Const FIELD1NVO_NAME As String = "MinNVO"
	Public Const FIELD1POZ_NAME As String = "Poznamka"
	Public Const FIELD1prddp_name As String = "PrDDPD"
	Public Const FIELD1md_name As String = "MD"
	Public Const FIELD1pohotovost_name As String = "Pohotovost"
	
	Public Const FIELD1pn2_name As String = "PN2"
	Public Const FIELD1x1_name As String = "PrNaPo"
	Public Const FIELD1x2_name As String = "PrNaNo"
	Public Const FIELD1x3_name As String = "PrNaSo"
	Public Const FIELD1x4_name As String = "PrNaNe"
	Public Const FIELD1x5_name As String = "PrNaSv"
	Public Const FIELD1x6_name As String = "PrNaDDPP"
	Public Const FIELD1x7_name As String = "NLPV"
	Public Const FIELD1x8_name As String = "NLNPV"
	Public Const FIELD1x9_name As String = "NLMD"
	Public Const FIELD1x10_name As String = "RPPV"
	Public Const FIELD1x11_name As String = "RPNPV"
	Public Const FIELD1x12_name As String = "ZPDPV"
	Public Const FIELD1x13_name As String = "ZPDNPV"
	Public Const FIELD1x14_name As String = "PN3"
	Public Const FIELD1x15_name As String = "Opravy"
	Public Const FIELD1x16_name As String = "Dodvodprer"
	Public Const FIELD1x17_name As String = "Dodvodine"
	Public Const FIELD1x18_name As String = "Pohdom"
	Public Const FIELD1x19_name As String = "Zaknaz"
	Public Const FIELD1x20_name As String = "Zakriad"
	Public Const FIELD1x21_name As String = "Zaknadc"
	Public Const FIELD1x22_name As String = "SpecTYP"
	Public Const FIELD1x23_name As String = "PecCounter"
	Public Const FIELD1x24_name As String = "Pracovne"
	'
	' Table Oddelenia Field Names
	'
	Public Const FIELD21_NAME As String = "OIndex"
	Public Const FIELD22_NAME As String = "Name"
	Public Const FIELD23_NAME As String = "kodj"
	Public Const Field24_name As String = "Name1"
	Public Const Field25_name As String = "Parent"
	'
	' Table Settings Field Names
	'
	Public Const FIELD31_NAME As String = "Time1"
	Public Const FIELD32_NAME As String = "Time2"
	Public Const FIELD33_NAME As String = "DennyUvezok"
	Public Const FIELD34_NAME As String = "Prestavka"
	Public Const FIELD35_NAME As String = "Prevadzka"
	Public Const FIELD36_NAME As String = "Nadcas"
	Public Const FIELD37_NAME As String = "Uvezok"
	Public Const FIELD38_NAME As String = "Smeny"
	Public Const FIELD39_NAME As String = "CasOd0"
	Public Const FIELD3A_NAME As String = "CasOd1"
	Public Const FIELD3B_NAME As String = "CasOd2"
	Public Const FIELD3C_NAME As String = "CasDo0"
	Public Const FIELD3D_NAME As String = "CasDo1"
	Public Const FIELD3E_NAME As String = "CasDo2"
	Public Const FIELD3F_NAME As String = "Pracdobaint"
	Public Const FIELD3G_NAME As String = "PrestOd0"
	Public Const FIELD3H_NAME As String = "PrestOd1"
	Public Const FIELD3I_NAME As String = "PrestOd2"
	Public Const FIELD3J_NAME As String = "PrestDo0"
	Public Const FIELD3K_NAME As String = "PrestDo1"
	Public Const FIELD3L_NAME As String = "PrestDo2"
	Public Const FIELD3M_NAME As String = "PIndex"
	
	Public Const FIELD3N_NAME As String = "NocPriplatokOd"
	Public Const FIELD3O_NAME As String = "NocPriplatokDo"
	Public Const FIELD3P_NAME As String = "NedodPracDoby"
	Public Const FIELD3Q_NAME As String = "PracovnyCas"
	Public Const FIELD3R_NAME As String = "UvazokDen"
	Public Const FIELD3S_NAME As String = "UvazokTyzden"
	Public Const FIELD3T_NAME As String = "DenMesiac"
	
	
	Public Const FIELD3U_NAME As String = "SmenaOd1"
	Public Const FIELD3V_NAME As String = "SmenaDo1"
	Public Const FIELD3W_NAME As String = "SmenaOd2"
	Public Const FIELD3X_NAME As String = "SmenaDo2"
	Public Const FIELD3Y_NAME As String = "SmenaOd3"
	Public Const FIELD3Z_NAME As String = "SmenaDo3"
	
	Public Const FIELD41_NAME As String = "InyPondelok"
	Public Const FIELD42_NAME As String = "InyUtorok"
	Public Const FIELD43_NAME As String = "InyStreda"
	Public Const FIELD44_NAME As String = "InyStvrtok"
	Public Const FIELD45_NAME As String = "InyPiatok"
	Public Const FIELD46_NAME As String = "InySobota"
	Public Const FIELD47_NAME As String = "InyNedela"
	Public Const FIELD48_NAME As String = "PoobednajsiaOd"
	Public Const FIELD49_NAME As String = "PoobednajsiaDo"
	Public Const FIELD4A_NAME As String = "PripSobota"
	Public Const FIELD4B_NAME As String = "PripNedela"
	Public Const FIELD4C_NAME As String = "PripNadcas"
	Public Const FIELD4D_NAME As String = "PripSviatky"
	Public Const FIELD4E_NAME As String = "PripNocna"
	Public Const FIELD4F_NAME As String = "PripPoobednajsia"
	Public Const FIELD4G_NAME As String = "AutoSum"
	Public Const FIELD4H_NAME As String = "DennyPondelok"
	Public Const FIELD4I_NAME As String = "DennyUtorok"
	Public Const FIELD4J_NAME As String = "DennyStreda"
	Public Const FIELD4K_NAME As String = "DennyStvrtok"
	Public Const FIELD4L_NAME As String = "DennyPiatok"
	Public Const FIELD4M_NAME As String = "DennySobota"
	Public Const FIELD4N_NAME As String = "DennyNedela"
	Public Const FIELD4O_NAME As String = "nadcaspred"
	Public Const FIELD4P_NAME As String = "ghui"
	Public Const FIELD4R_NAME As String = "poodprac"
	Public Const FIELD4Q_NAME As String = "neplatprest"
	Public Const FIELD4S_NAME As String = "PPTOD"
	Public Const FIELD4T_NAME As String = "PPTDO"
	Public Const FIELD4U_NAME As String = "PPTPCOD"
	Public Const FIELD4V_NAME As String = "PPTPCDO"
	Public Const FIELD4W_NAME As String = "DPODPR"
	Public Const FIELD4W1_NAME As String = "POCITATSS"
	Public Const FIELD4W2_NAME As String = "PREPLATITNPS"
	Public Const FIELD4W3_NAME As String = "PRACAVSS"
	Public Const FIELD4W4_NAME As String = "IGNOROVATPPP"
	Public Const FIELD4W5_NAME As String = "PONAVSTEVEPN"
	
	
	Public Const FIELD4W6_NAME As String = "POkolkychpn"
	Public Const FIELD4W7_NAME As String = "POcitaniePripreal"
	Public Const FIELD4W8_NAME As String = "zratatNVdoodprac"
	Public Const FIELD4W9_NAME As String = "PN3PO"
	Public Const FIELD4W10_NAME As String = "NLPVPO"
	Public Const FIELD4W11_NAME As String = "NLPVPOdnoch"
	Public Const FIELD4W12_NAME As String = "RPPVPO"
	Public Const FIELD4W13_NAME As String = "RPPVPOdnoch"
	Public Const FIELD4W14_NAME As String = "ZPDPVPO"
	Public Const FIELD4W15_NAME As String = "ZPDPVPOdnoch"
	Public Const FIELD4W16_NAME As String = "Fondpodladni"
	Public Const FIELD4W17_NAME As String = "doplnanieSO"
	Public Const FIELD4W18_NAME As String = "TyzponAno"
	Public Const FIELD4W19_NAME As String = "TyzutoAno"
	Public Const FIELD4W20_NAME As String = "TyzstrAno"
	Public Const FIELD4W21_NAME As String = "TyzstvAno"
	Public Const FIELD4W22_NAME As String = "TyzpiaAno"
	Public Const FIELD4W23_NAME As String = "TyzsobAno"
	Public Const FIELD4W24_NAME As String = "TyznedAno"
	Public Const FIELD4W25_NAME As String = "TyzponOd"
	Public Const FIELD4W26_NAME As String = "TyzutoOd"
	Public Const FIELD4W27_NAME As String = "TyzstrOd"
	Public Const FIELD4W28_NAME As String = "TyzstvOd"
	Public Const FIELD4W29_NAME As String = "TyzpiaOd"
	Public Const FIELD4W30_NAME As String = "TyzsobOd"
	Public Const FIELD4W31_NAME As String = "TyznedOd"
	Public Const FIELD4W32_NAME As String = "TyzponDo"
	Public Const FIELD4W33_NAME As String = "TyzutoDo"
	Public Const FIELD4W34_NAME As String = "TyzstrDo"
	Public Const FIELD4W35_NAME As String = "TyzstvDo"
	Public Const FIELD4W36_NAME As String = "TyzpiaDo"
	Public Const FIELD4W37_NAME As String = "TyzsobDo"
	Public Const FIELD4W38_NAME As String = "TyznedDo"
	Public Const FIELD4W39_NAME As String = "Tolerancia"
	Public Const FIELD4W40_NAME As String = "NutnyPred"
	Public Const FIELD4W41_NAME As String = "NutnyPo"
	Public Const FIELD4W42_NAME As String = "Nadcasspec"
	Public Const FIELD4W43_NAME As String = "Tyzdenprac"
	Public Const FIELD4W44_NAME As String = "NasDovol"
	'
	' Table Display Field Names
	'
	Public Const FIELD4X_NAME As String = "Datum"
	Public Const FIELD4Y_NAME As String = "Popis"
	'
	' Table peciatky- budiky Field Names
	'
	Public Const FIELD5A_NAME As String = "Time1"
	Public Const FIELD5B_NAME As String = "Time2"
	Public Const FIELD6A_NAME As String = "Time"
	Public Const FIELD6B_NAME As String = "Timedo"
	
	'
	' Table Doch_zaznam_pos
	'
	Public Const FIELD7A_NAME As String = "Pindex"
	Public Const FIELD7B_NAME As String = "ODPr"
	Public Const FIELD7C_NAME As String = "MAODPr"
	'
	' Table Dochzamestnancipos
	'
	Public Const FIELD8A_NAME As String = "Subor"
	Public Const FIELD8B_NAME As String = "PIndex"
	Public Const FIELD8C_NAME As String = "datum"
	'
	' Table Zmeny
	'
	Public Const FIELD9A_NAME As String = "Subor"
	Public Const FIELD9B_NAME As String = "datum_ludi"
	Public Const FIELD9C_NAME As String = "datum_dovod"
	'
	' SQL Select Statement
	'
	
	Public Const SEL_ALLSTATE1 As String = "SELECT * FROM Persons WHERE State = 1 ORDER BY name1"
	''' <summary>
	''' SEL_ALLSTATE1 and SEL_ALLSTATE3 return the same rows, those with State = 1, and differ only
	''' in sort order. SEL_ALLSTATE2 returns the rows with State = 0.
	''' </summary>
	Public Const SEL_ALLSTATE2 As String = "SELECT * FROM Persons WHERE State = 0 ORDER BY name1"
	Public Const SEL_ALLSTATE3 As String = "SELECT * FROM Persons WHERE State = 1 ORDER BY Pindex"
	
	''' <summary>
	''' Values for PrintingType. printNone is 0, which is also the value PrintingType holds before
	''' anything assigns it.
	''' </summary>
	Public Const printNone As Short = 0
	Public Const printPrezeranieMW As Short = 1
	Public Const printPrezeranieDay As Short = 2
	Public Const printCerpanieList As Short = 3
	Public Const printSPOlsum As Short = 4
	Public Const printPrezmesiac As Short = 5
	Public Const bez_obmedznenia As Short = 0
	Public Const vymazane As String = "Niekto už tento záznam zmenil,načitam znova "
	''' <summary>
	''' Both fields are Short, because the single As clause covers both names.
	''' </summary>
	Public LastCol, LastRow As Short
	Public TempPath As String
	Public LastFile As String
	Public DochTime As Date
	Public FileDirty As Boolean
	Public FileDirty2 As Boolean
	Public FileNew As Boolean
	Public FileName As String
	Public SelDatabase As Short
	Public SumRows As Short
	Public DochSQL As String
	Public DochSQLex As String
	Public DataSQL As String
	''' <summary>
	''' DAO recordsets that stay Nothing until opened. Each depends on the Database it came from,
	''' and closing that database invalidates it.
	''' </summary>
	Public settrs As DAO.Recordset
	Public dochpecrs As DAO.Recordset
	Public SelPersRS As DAO.Recordset
	Public GroupsRS As DAO.Recordset
	Public PersonsRS As DAO.Recordset
	Public PrintingType As Short
	Public SelectedIndex As Short
	Public Selectedodd As Short
	Public SelectedName As String
	Public SelectedName2 As String
	Public FirstSumDay As Date
	Public LastSumDay As Date
	Public LastLabel As String
	Public LastType As Short
	Public Last_podmienka As String
	Public bDataHist As Boolean
	Public bDataAdded As Boolean
	''' <summary>
	''' Module-wide TSx totals. Each is a separate structure value, so assigning one to another
	''' copies its Decimal fields.
	''' </summary>
	Public TSxSum1 As TSx
	Public tsxpre1 As TSx
	Public tsxsum As TSx
	Public tsxpre As TSx
	Public tsxdni As TSx
	
	''' <summary>
	''' Held by value. The Integer pindex is wider than the Short SelectedIndex, so a value over
	''' 32767 overflows when assigned back to a Short.
	''' </summary>
	Public Structure TPecs
		Dim pindex As Integer
		Dim time As Date
		Dim Type As Short
		Dim Type_1 As Short
	End Structure
	
	''' <summary>
	''' A value type. Assigning one TSx to another copies every Decimal, but the array fields copy
	''' only references. After tsxpre = tsxsum, a change to tsxpre.jednotlive_SC(0) also shows in
	''' tsxsum.jednotlive_SC(0).
	''' </summary>
	Public Structure TSx
		''' <summary>
		''' The single As clause makes every name on this line a Decimal, and each starts at 0.
		''' Resetting a total means assigning a fresh New TSx or zeroing each field.
		''' </summary>
		Dim smena1, Smena2, Smena3, PS, RD, PN, PN2, pn3, OCR, NV, NVO, NVN, SC, NC, IN_Renamed, NL, Sum, HVRS As Decimal
		Dim PPO, PNO, PNA, PSO, PNE, PSV, prddpp, MD, pohotovost, Pohotovostdoma, pracovne As Decimal
		Dim prncpo, prncno, prncso, prncne, prncsv, prncddpp, nlmd, nlpv, nlnpv, rppv, rpnpv, zpdpv, zpdnpv As Decimal
		''' <summary>
		''' These start as Nothing in every new TSx and must be sized with ReDim before indexing. A
		''' ReDim without Preserve discards earlier values.
		''' </summary>
		Dim jednotlive_SC(), jednotlive_Pracovne(), jednotlive_PV(), jednotlive_NPV(), jednotlive_Prestavka() As Decimal
		Dim pocet_zak As Short
		Dim Zaknaz() As String
		Dim Zakcas() As Decimal
	End Structure
	
	''' <summary>
	''' All twenty fields are Decimal and start at 0, so a new TSumarize value is already an empty
	''' total.
	''' </summary>
	Public Structure TSumarize
		Dim smena1, Smena2, Smena3, Sum, Nadcas, Sobota, Nedela, RiadDov, Nemoc, Oset, SluzCesta, Sviatok As Decimal
		Dim RD_Hours, N_Hours, O_Hours, NV_Hours, NVO_Hours, NVN_Hours, SC_Hours, ON_Hours As Decimal
	End Structure
	
	''' <summary>
	''' popis, poznamka and export_Text1 start as Nothing, and the Short counters start at 0.
	''' </summary>
	Public Structure dovododchodu
		Dim popis, poznamka, export_Text1 As String
		Dim poradie, pocet As Short
		Dim reprezentovane As Integer
		''' <summary>
		''' pv_Renamed, export_option1, export_option2 and export_check1 are all Boolean and start
		''' False.
		''' </summary>
		Dim pv_Renamed, export_option1, export_option2, export_check1 As Boolean
	End Structure
	
	''' <summary>
	''' Differs from doch_zaznam_sys_v_app only by the leading dot. Joining it directly to a base
	''' name gives name.doch_zaznam.zal, while the other form is a file name of its own.
	''' </summary>
	Public Const doch_zaznam_sys As String = ".doch_zaznam.zal"
	Public Const doch_zaznam_sys_v_app As String = "doch_zaznam.zal"
	''' <summary>
	''' Late-bound Object. Under Option Strict Off, member access and conversions on it are resolved
	''' at run time, so a wrong type surfaces only when the line runs.
	''' </summary>
	Public oldtime As Object
End Module
