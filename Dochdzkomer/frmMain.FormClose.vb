' Holds part of the main form: it sets up the dbgDoch grid's columns, runs the close sequence,
' lays out the form on resize, and handles two menu commands. On close, FormClosing first asks
' mnuClose_Click to close the open file and keeps the form open if Modulespol.FileName is still
' set. FormClosed then tears down child forms and controls and writes the settings to doch.ini.
' Resize sizes dbgDoch and dbgSumar from fraDoch's height, working in twips. mnuaktcas_Click uses
' the shared cakaj_Serialport flag as a busy marker around serial port work, and clears it on each
' exit path that follows its first exit.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Columns are laid out as column 0, then repeating triples, then a tail of seven fixed
	''' columns; the tail is written last, so it overwrites any triple it overlaps. Example with
	''' COLMAX = 13: the loop runs a = 1, 4, 7 and covers columns 1–9, then the tail sets columns
	''' 6–12, replacing the widths of columns 6–9.
	''' </summary>
	Private Sub dbgDochMAX(ByRef COLMAX As Short)
		With dbgDoch
			
			.Cols = COLMAX
			
			Dim a As Short
			For a = 0 To COLMAX - 1
				dbgDoch.set_ColAlignment(a, 1)
			Next 
			
			Dim posun As Short
			' posun stays 0 here, so every index below is used unshifted.
			posun = 0
			dbgDoch.set_ColWidth(0 + posun, 830)
			For a = 1 To COLMAX - 6 Step 3
				dbgDoch.set_ColWidth(a + posun, 670)
				dbgDoch.set_ColWidth(a + 1 + posun, 670)
				dbgDoch.set_ColWidth(a + 2 + posun, 1270)
			Next 
			
			dbgDoch.set_ColWidth(COLMAX - 7 + posun, 820)
			dbgDoch.set_ColWidth(COLMAX - 6 + posun, 750)
			dbgDoch.set_ColWidth(COLMAX - 5 + posun, 750)
			dbgDoch.set_ColWidth(COLMAX - 4 + posun, 950)
			dbgDoch.set_ColWidth(COLMAX - 3 + posun, 750)
			dbgDoch.set_ColWidth(COLMAX - 2 + posun, 750)
			dbgDoch.set_ColWidth(COLMAX - 1 + posun, 1800)
			
			' Headers go in row 0 in the same order as the widths, so tail headers nazstlpc(4..10)
			' also overwrite overlapping triple headers.
			dbgDoch.Row = 0
			dbgDoch.Col = 0
			dbgDoch.Text = Modulespol.nazstlpc(0)
			
			For a = 1 To COLMAX - 6 Step 3
				dbgDoch.Col = a + posun
				dbgDoch.Text = Modulespol.nazstlpc(1)
				dbgDoch.Col = a + 1 + posun
				dbgDoch.Text = Modulespol.nazstlpc(2)
				dbgDoch.Col = a + 2 + posun
				dbgDoch.Text = Modulespol.nazstlpc(3)
			Next 
			dbgDoch.Col = COLMAX - 7 + posun
			dbgDoch.Text = Modulespol.nazstlpc(4)
			dbgDoch.Col = COLMAX - 6 + posun
			dbgDoch.Text = Modulespol.nazstlpc(5)
			dbgDoch.Col = COLMAX - 5 + posun
			dbgDoch.Text = Modulespol.nazstlpc(6)
			dbgDoch.Col = COLMAX - 4 + posun
			dbgDoch.Text = Modulespol.nazstlpc(7)
			dbgDoch.Col = COLMAX - 3 + posun
			dbgDoch.Text = Modulespol.nazstlpc(8)
			dbgDoch.Col = COLMAX - 2 + posun
			dbgDoch.Text = Modulespol.nazstlpc(9)
			dbgDoch.Col = COLMAX - 1 + posun
			dbgDoch.Text = Modulespol.nazstlpc(10)
			
			' Row is reset to 0 so the grid's current cell is left on the header row.
			dbgDoch.Row = 0
			
		End With
	End Sub
	
	Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim Cancel As Boolean = eventArgs.Cancel
    Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		' mnuClose_Click is expected to clear FileName once the file closes; if it is still set
		' afterwards, the close was not completed and the form stays open.
		If Modulespol.FileName <> "" Then mnuClose_Click(mnuclose, New System.EventArgs())
		If Modulespol.FileName <> "" Then
			
			Cancel = True
			eventArgs.Cancel = Cancel
			Exit Sub
			
		End If
    ' When no file is open, the incoming Cancel value is passed back unchanged.
    eventArgs.Cancel = Cancel
  End Sub
	
	Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		Dim a As Object
		' When vertia is False, nothing is torn down or saved.
		If Not vertia Then Exit Sub
		
		kontr_otvorenia.Enabled = False
		
		frmNewPerson.Close()
		
		frmcombo1.Close()
		'UPGRADE_WARNING: Teardown has been moved before a call to UserControl1.UserControl_Terminate and can cause an error. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="CC429CDC-45A1-4AEF-8FCB-0016D09248DC"'
		UserControl11.UserControl_unload()
		'UPGRADE_WARNING: Teardown has been moved before a call to combo4.UserControl_Terminate and can cause an error. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="CC429CDC-45A1-4AEF-8FCB-0016D09248DC"'
		combo4.UserControl_unload()
		'UPGRADE_WARNING: Teardown has been moved before a call to combo1.UserControl_Terminate and can cause an error. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="CC429CDC-45A1-4AEF-8FCB-0016D09248DC"'
		combo1.UserControl_unload()
		
		' doch.ini in the program folder is recreated on every close (ForWriting, created if
		' missing, TristateFalse for ASCII).
		TStream = FSys.OpenTextFile(My.Application.Info.DirectoryPath & "\doch.ini", Scripting.IOMode.ForWriting, True, Scripting.Tristate.TristateFalse)
		
		' Bounds are captured only in the Normal state, so a minimized or maximized window does
		' not overwrite the stored restore size.
		If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			Topmin = VB6.PixelsToTwipsY(Me.Top)
			Leftmin = VB6.PixelsToTwipsX(Me.Left)
			Heightmin = VB6.PixelsToTwipsY(Me.Height)
			Widthmin = VB6.PixelsToTwipsX(Me.Width)
		End If
		
		Call SaveDate()
		
		With TStream
			.WriteLine("[Dochadzkomer-Properties]")
			
			' Str gives non-negative numbers a leading space, which becomes part of each value
			' after the equals sign.
			.WriteLine("WinState       =" & Str(Me.WindowState))
			.WriteLine("Port1          =" & Str(port1))
			.WriteLine("Port2          =" & Str(port2))
			.WriteLine("Port3          =" & Str(port3))
			.WriteLine("PortB          =" & Str(PortB))
			.WriteLine("Interval1      =" & Str(interval1))
			.WriteLine("Interval2      =" & Str(interval2))
			.WriteLine("Server         =" & server)
			.WriteLine("SerialPort     =" & Str(mscserial.CommPort))
			.WriteLine("SelDatabase    =" & Str(SelDatabase))
			.WriteLine("LastDate       =" & Str(Now.ToOADate))
			.WriteLine("MainTop        =" & Str(Me.Top))
			.WriteLine("MainLeft       =" & Str(Me.Left))
			.WriteLine("MainHeight     =" & Str(Me.Height))
			.WriteLine("MainWidth      =" & Str(Me.Width))
			.WriteLine("OnLineSek      =" & Str(OnLineSek))
			' Flags are written inverted: True is stored as "0" and False as "1", here and for
			' Zvuk and Hodiny.
			If Trvale = True Then
				.WriteLine("Trvale         =0")
			Else
				.WriteLine("Trvale         =1")
			End If
			If zvuk = True Then
				.WriteLine("Zvuk           =0")
			Else
				.WriteLine("Zvuk           =1")
			End If
			If frmhodiny(0).CheckState = System.Windows.Forms.CheckState.Checked = True Then
				.WriteLine("Hodiny         =0")
			Else
				.WriteLine("Hodiny         =1")
			End If
			.WriteLine("Jazyk          =" & suborsjaz)
			.WriteBlankLines(1)
			
			.WriteLine("[Dochadzkomer-Controls]")
			' OpenLastFile uses "0" for checked and "-1" otherwise, while the VisControl lines use
			' CShort(Boolean), giving -1 for True and 0 for False.
			.WriteLine("OpenLastFile   =" & IIf(mnuLastfile.Checked = True, "0", "-1"))
			.WriteLine("VisControl1    =" & Str(CShort(mnuViewCon(1).Checked)))
			.WriteLine("VisControl2    =" & Str(CShort(mnuViewCon(2).Checked)))
			.WriteLine("VisControl3    =" & Str(CShort(mnuMesiac.Checked)))
			' This line is written only when mnuObdobie is checked, so a reader of the file cannot
			' rely on it being present.
			If mnuObdobie.Checked = True Then .WriteLine("VisControle    =" & Str(prvyden))
			.WriteLine("VisControl4    = 0")
			.WriteLine("ViewCell1      =" & Str(CShort(ViewCell(1))))
			.WriteLine("ViewCell2      =" & Str(CShort(ViewCell(2))))
			.WriteLine("ViewCell3      =" & Str(CShort(ViewCell(3))))
			.WriteLine("ViewCell4      =" & Str(CShort(ViewCell(4))))
			.WriteLine("ViewCell5      =" & Str(CShort(ViewCell(5))))
			.WriteLine("ViewCell6      =" & Str(CShort(ViewCell(6))))
			.WriteLine("ViewCell7      =" & Str(CShort(ViewCell(7))))
			.WriteLine("Zobranie       =" & Str(CShort(zobranie)))
			.WriteBlankLines(1)
			
			.WriteLine("[Dochadzkomer-Recent]")
			' LastFile and RecenFile1 both take recentfiles(0).
			.WriteLine("LastFile       =" & recentfiles(0))
			.WriteLine("RecenFile1     =" & recentfiles(0))
			.WriteLine("RecenFile2     =" & recentfiles(1))
			.WriteLine("RecenFile3     =" & recentfiles(2))
			.WriteLine("RecenFile4     =" & recentfiles(3))
			
			' A count line followed by exactly that many bare lines; the list of nazovcit entries
			' below uses the same pattern.
			.WriteLine("frmautom_pocet =" & CStr(frmautom_pocet))
			Dim i As Short
			For i = 1 To frmautom_pocet
				.WriteLine(frmautom_jednotlive(i))
			Next 
			
			.WriteLine("frmautom_subor =" & frmautom_ktory_subor)
			
			.WriteLine("posledna_zmena_=" & CStr(posledna_zmen_sec))
			.WriteLine("dovolenkanulove=" & CStr(frmzobrazdovolenkanulove))
			.WriteLine("dovolenkanulov2=" & CStr(frmzobrazdovolenkanulove2))
			.WriteLine("pocetcitaciek  =" & CStr(frmcitackypocet))
			For i = 1 To frmcitackypocet
				.WriteLine(nazovcit(i))
			Next 
			.WriteLine("robfotky       =" & IIf(robfotky = True, "1", "0"))
			.WriteLine("ulozfotky      =" & ulozfotky)
			
			' The lines after this label have no keys, so a reader must take them strictly by
			' position; inserting or reordering any write shifts every later value.
			.WriteLine("Zobrazvsummar  = ")
			For i = 0 To 5
				.WriteLine(IIf(frmzobrazsumar(i) <> 0, "1", "0"))
			Next 
			.WriteLine(Str(frmzobrazsumar(6)))
			
			.WriteLine(Str(frmzobrazsumar(7)))
			
			.WriteLine(Str(zobrazpamkod))
			.WriteLine(Str(frmzobrazsumar(8)))
			.WriteLine(IIf(frmzobrazsumar(9) <> 0, "1", "0"))
			
			For i = 10 To 15
				.WriteLine(IIf(frmzobrazsumar(i) <> 0, "1", "0"))
			Next 
			For i = 0 To 12
				.WriteLine(IIf(frmzobrazsumar2(i) <> 0, "1", "0"))
			Next 
			For i = 13 To 17
				.WriteLine(Str(frmzobrazsumar2(i)))
			Next 
			For i = 18 To 20
				.WriteLine(IIf(frmzobrazsumar2(i) <> 0, "1", "0"))
			Next 
			.WriteLine(Str(frmzobrazsumar(16)))
			.WriteLine(Str(frmzobrazsumar(17)))
			.WriteLine(Str(frmzobrazsumar(18)))
			.WriteLine(Str(frmzobrazsumar(19)))
			.WriteLine(Str(frmzobrazsumar(20)))
			For i = 24 To 25
				.WriteLine(IIf(frmzobrazsumar2(i) <> 0, "1", "0"))
			Next 
			
			' ViewCell1 is written a second time here, after the unlabeled block.
			.WriteLine("ViewCell1      =" & Str(CShort(ViewCell(1))))
			.WriteLine("Zobranie_zak_Su=" & Str(CShort(zobrazene_zakazky_sumar)))
			.WriteLine("Zobranie_zak   =" & Str(CShort(zobrazene_zakazky)))
			
			.Close()
		End With
		
		' Any failure in this block skips the rest of it, including zrus_porty, and continues at
		' L0.
		On Error GoTo L0
		frmfind.Close()
		mscserial.Close()
		
		TStream1.Close()
		
		Call zrus_porty(True, True)
		
L0: 
		' frmViewpec is closed under a separate handler so that its failure cannot stop the
		' registry write below.
		On Error GoTo L1
		frmViewpec.Close()
L1: 
		
		If mnusheslom.Checked = True Then
			' This value is stored with SaveSetting, under the application's settings in the
			' registry, rather than in doch.ini.
			SaveSetting("Dochadzkomer", "Properties", "Pytatheslo", "1")
		Else
			SaveSetting("Dochadzkomer", "Properties", "Pytatheslo", "0")
		End If
		
		On Error GoTo L2
		' Any error from Shell is ignored by jumping to L2.
		If musim = True Then a = Shell("OnLine Dochadzkomer.exe")
L2: 
		
  End Sub
	
	Public Sub frmMain_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		
		' Any layout error jumps to L0, so the user controls are still hidden and ResumeLayout is
		' still called.
		On Error GoTo L0
		Me.SuspendLayout()
		
		Frame1Resize()
		' Each size is converted from pixels to twips, reduced by a margin in twips, and converted
		' back to pixels.
		fraDoch.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.ClientRectangle.Width) - VB6.PixelsToTwipsX(fraDoch.Left) - 100)
  
  
		' Less height is left for fraDoch when mnuViewCon(2) is checked (1580 twips instead of
		' 1350).
		fraDoch.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - VB.IIf(mnuViewCon(2).Checked = True, 1580, 1350))
		
		cmdCloseDoch.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fraDoch.Width) - 375)
		
		
		ScrollBoxX4.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fraDoch.Width) - VB6.PixelsToTwipsX(ScrollBoxX4.Left) - 120)
		dbgDoch.Width = ScrollBoxX4.Width
		lblDoch.Width = dbgDoch.Width
		
		' dbgDoch gets the fraction pomer of the frame's height, and dbgSumar gets the remainder
		' minus 1180 twips. Example: frame 6000 twips with pomer 0.5 gives dbgDoch 3000 and
		' dbgSumar 1820; with dbgSumar hidden, dbgDoch grows to 4820.
		dbgDoch.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraDoch.Height) * pomer)
		ScrollBoxX4.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraDoch.Height) * pomer)
		ScrollBoxX3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX4.Top) + VB6.PixelsToTwipsY(ScrollBoxX4.Height))
		dbgSumar.Top = 0
		cmdHore1(0).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(dbgSumar.Top) + 70)
		cmdHore1(1).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(dbgSumar.Top) + 70)
		cmdHore1(0).Visible = dbgSumar.Visible
		cmdHore1(1).Visible = dbgSumar.Visible
    
		' The buttons show only when dbgSumar is visible and the button itself is enabled.
		If dbgSumar.Visible = True Then
			cmdHore1(0).Visible = cmdHore1(0).Enabled
			cmdHore1(1).Visible = cmdHore1(1).Enabled
		End If
		
		
		
		dbgSumar.Width = dbgDoch.Width
		dbgSumar.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraDoch.Height) - VB6.PixelsToTwipsY(dbgDoch.Height) - 1180)
		ScrollBoxX3.Width = dbgSumar.Width
		ScrollBoxX3.Height = dbgSumar.Height
		If dbgSumar.Visible = False Then dbgDoch.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(dbgDoch.Height) + VB6.PixelsToTwipsY(dbgSumar.Height))
		ScrollBoxX4.Height = dbgDoch.Height
		Line5.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fraDoch.Width) - 40)
		Line6.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fraDoch.Width) - 40)
		Toolbar2.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fraDoch.Width) - 3130)
		
L0: 
		' The user controls are hidden on every resize; the Nothing checks allow for resizes that
		' happen before the controls exist.
		If Not UserControl11 Is Nothing Then UserControl11.UserControl_unvisible()
		If Not combo4 Is Nothing Then combo4.UserControl_unvisible()
		If Not combo1 Is Nothing Then combo1.UserControl_unvisible()
		
		Me.ResumeLayout()
	End Sub
	Public Sub mnuaktcas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuaktcas.Click
		Dim vysledok As Integer
		
		With frmakt
			' vysledok is preset to -1 so that closing the dialog without a choice leaves -1.
			.vysledok = -1
			.ShowDialog()
			
			' If the port is already busy and mscserial.zoserveru is set, the command returns
			' without touching the port.
			If cakaj_Serialport = True And mscserial.zoserveru = True Then Exit Sub
			' From here on the flag marks this command as using the port, and each later exit path
			' clears it.
			cakaj_Serialport = True
			
			vysledok = .vysledok
			If vysledok = 1 Then
				Call SetWorkState("")
				cakaj_Serialport = False
				Exit Sub
				
			ElseIf vysledok = 2 Then 
				ukonciprogram = False
				' mnuDataAdd_Click takes and releases the port flag itself.
				cakaj_Serialport = False
				Call mnuDataAdd_Click(True)
				If ukonciprogram = True Then
					' FileName is cleared before quitting because FormClosing cancels the close
					' whenever FileName is non-empty.
					FileName = ""
					Call mnuQuit_Click(mnuQuit, New System.EventArgs())
					cakaj_Serialport = False
					Exit Sub
				End If
				
			End If
			On Error GoTo L0
			
			' Result 3 opens the port itself; for other results, work below runs only if the port
			' was already open.
			If vysledok = 3 Then mscserial.portopen = True
			
			If mscserial.portopen = True Then
				' The port is closed before Aktualizuj, which receives True for result 3 and
				' Nothing otherwise.
				mscserial.portopen = False
				If vysledok = 3 Then
					Call Aktualizuj(True)
				Else
                    Call Aktualizuj(Nothing)
				End If
			End If
		End With
		frmakt.Close()
		cakaj_Serialport = False
		Exit Sub
		
L0: 
		cakaj_Serialport = False
		
		' The message names the port number, or " ServerCommport " when CommPort is 100.
		Call msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical, Modulespol.Text1, Nothing, Nothing)
		
		Exit Sub
		
		
	End Sub
	Public Sub mnuDBase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDBase.Click
		' The index of the clicked item in the mnuDBase menu array becomes the selected database
		' and is stored in both SelDatabase and SDatabase.
		Dim Index As Short = mnuDBase.GetIndex(eventSender)
		
		SelDatabase = Index
		SDatabase = Index
		
		' Database index 3 hides Toolbar1; every other index shows it.
		If Index = 3 Then
			Toolbar1.Visible = False
		Else
			Toolbar1.Visible = True
		End If
		
		If Modulespol.FileName <> "" Then
			
			' With a file open, the tree selection is refreshed before CloseDochWin, and it is
			' refreshed again after ShowGroups rebuilds the groups.
			Me.TreeView1_AfterSelect(TreeView1, Nothing)
			
		End If
		
		CloseDochWin()
		
		Me.ShowGroups(Nothing, Nothing, Nothing, Nothing)
		
		Me.TreeView1_AfterSelect(TreeView1, Nothing)
		
	End Sub
	
End Class
