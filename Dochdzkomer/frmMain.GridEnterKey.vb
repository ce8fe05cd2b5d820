' Handles the Enter key in the dbgDoch flex grid and a group of frmMain menu and form events. When
' LastType is 99, Enter opens an in-cell editor through mshflexgridedit, and the column decides
' which control is used. For any other LastType except 98, Enter calls ShowDataCerpList with the
' stored LastType and Last_podmienka. The menu handlers mostly open other forms, some modal and
' some not. Around those calls they read and write shared module state such as stav11, chyba,
' ukonciprogram, nacitaj_treba, FileName and WebString. The help items set WebString before asking
' frmHelp to load it.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' All column positions are counted back from Cols - 4, so the layout follows the current
	''' column count and no column numbers are fixed.
	''' </summary>
	Private Sub dbgDoch_KeyPressEvent(ByVal eventSender As Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles dbgDoch.KeyPressEvent
		' Each guard up to the cmdB check ends the handler without doing anything. A key other
		' than Enter (KeyAscii 13), a grid with only the header row, a disabled first item of
		' Toolbar2 and a checked mnuDBase(3) each stop it.
		If PrintingType = 4 Then Exit Sub
		If eventArgs.KeyAscii <> 13 Then Exit Sub
		If dbgDoch.Rows = 1 Then Exit Sub
		
		' Example: with Cols = 6, Cols - 4 is 2, so Enter is ignored unless PrintingType is 3.
		If dbgDoch.Cols - 4 <= 2 And PrintingType <> 3 Then Exit Sub
		If Toolbar2.Items.Item(1).Enabled = False Then Exit Sub
		If mnuDBase(3).Checked Then Exit Sub
        If cmdB Then Exit Sub
        ' In mode 99 the grid is edited in place. In every other mode, Enter leaves the cells
        ' alone.
        If LastType = 99 Then
            If cmdB Then Exit Sub
            With dbgDoch
                ' Select Case takes the first case that matches. Example with Cols = 30, so Cols -
                ' 4 = 26: the named cases fall on columns 5 to 25 and 27 to 29. Column 26, and
                ' columns 1 to 4, reach Case Else. If Cols were 25, column 0 would equal .Cols - 4
                ' - 21, and Case 0 would win.
                Select Case .Col
                    Case 0
                        If posldatum = "" Then
                            Call NewDochPec()
                        End If
                    ' The Combo3 editor opens only when the TextArray entry at Row * (Cols - 4) +
                    ' 1 has text.
                    Case .Cols - 4 - 21 'vtyp_z
                        
                        If dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + 1) <> "" Then
                            Call mshflexgridedit(dbgDoch, Combo3, FILE_ATTRIBUTE_ARCHIVE)
                        End If
                    Case .Cols - 4 - 20 'vpoč
                        If dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + 5) <> "" Then
                            Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                            Exit Sub
                        End If
                    Case .Cols - 4 - 19 'vhod
                        If dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + 6) <> "" Then
                            Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                            Exit Sub
                        End If
                    ' Redraw is turned off while Col briefly moves six columns to the left to read
                    ' that cell, so the shift is never painted. Col is put back before the edit
                    ' call. An empty cell there picks UserControl11; otherwise combo4 is used.
                    Case .Cols - 4 - 18 ' prich
                        dbgDoch.Redraw = False
                        dbgDoch.Col = dbgDoch.Col - 6
                        If dbgDoch.Text = "" Then
                            dbgDoch.Col = dbgDoch.Col + 6
                            dbgDoch.Redraw = True
                            Call mshflexgridedit(dbgDoch, UserControl11, FILE_ATTRIBUTE_ARCHIVE)
                        Else
                            dbgDoch.Col = dbgDoch.Col + 6
                            dbgDoch.Redraw = True
                            Call mshflexgridedit(dbgDoch, combo4, FILE_ATTRIBUTE_ARCHIVE)
                        End If
                    Case .Cols - 4 - 17 'lbk
                        If dbgDoch.Text = "" Then
                            Exit Sub
                        Else
                            Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                        End If
                    ' The cell two columns to the left is compared with tabodchod(16). Only a
                    ' match opens Pocet1; in every other case the column is just restored.
                    Case .Cols - 4 - 16 'kod
                        dbgDoch.Redraw = False
                        dbgDoch.Col = dbgDoch.Col - 2
                        If dbgDoch.Text = tabodchod(16) Then
                            dbgDoch.Col = dbgDoch.Col + 2
                            dbgDoch.Redraw = True
                            Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                        Else
                            dbgDoch.Col = dbgDoch.Col + 2
                            dbgDoch.Redraw = True
                        End If
                    ' Row 0 is the header, so Enter there never opens Textt1.
                    Case .Cols - 4 - 1 'poznamka
                        If dbgDoch.Row = 0 Then Exit Sub
                        Call mshflexgridedit(dbgDoch, Textt1, FILE_ATTRIBUTE_ARCHIVE)
                    ' All seven cases from .Cols - 4 - 15 to .Cols - 4 - 9 use the same rule.
                    ' Pocet1 opens on a data row only when the entry at offset (Cols - 4) - 19 in
                    ' that row has text.
                    Case .Cols - 4 - 15 'ppondelok
                        If dbgDoch.Row <> 0 And dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 19) <> "" Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 14 'pusterok
                        If dbgDoch.Row <> 0 And dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 19) <> "" Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 13 'pstreda
                        If dbgDoch.Row <> 0 And dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 19) <> "" Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 12 'pstvrtok
                        If dbgDoch.Row <> 0 And dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 19) <> "" Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 11 'ppiatok
                        If dbgDoch.Row <> 0 And dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 19) <> "" Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 10 'psobota
                        If dbgDoch.Row <> 0 And dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 19) <> "" Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 9 'pnedela
                        If dbgDoch.Row <> 0 And dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 19) <> "" Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    ' All seven cases from .Cols - 4 - 8 to .Cols - 4 - 2 open Pocet1 in two
                    ' situations. Either the entry at offset (Cols - 4) - 8 has text, or the entry
                    ' at offset (Cols - 4) - 18 equals tabodchod(16).
                    Case .Cols - 4 - 8 'vpondelok
                        If dbgDoch.Row <> 0 And (dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 7 'vutorok
                        If dbgDoch.Row <> 0 And (dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 6 'vstreda
                        If dbgDoch.Row <> 0 And (dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 5 'vstvrtok
                        If dbgDoch.Row <> 0 And (dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 4 'vpiatok
                        If dbgDoch.Row <> 0 And (dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 3 'vsobota
                        If dbgDoch.Row <> 0 And (dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    Case .Cols - 4 - 2 'vnedela
                        If dbgDoch.Row <> 0 And (dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 8) <> "" Or dbgDoch.get_TextArray(dbgDoch.Row * (dbgDoch.Cols - 4) + (dbgDoch.Cols - 4) - 18) = tabodchod(16)) Then Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                    ' The last three columns index TextArray with the full Cols as the row stride,
                    ' not with Cols - 4.
                    Case .Cols - 3
                        If dbgDoch.Row <> 0 And (Trim((dbgDoch.get_TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 3)))) <> "" Or Not Trim((dbgDoch.get_TextArray(dbgDoch.Row * dbgDoch.Cols + 5))) = "") Then
                            Call mshflexgridedit(dbgDoch, Textt1, FILE_ATTRIBUTE_ARCHIVE)
                        End If
                    ' Columns Cols - 1 and Cols - 2 share one condition: the cell in column Cols -
                    ' 3 of the same row must not be blank after Trim.
                    Case .Cols - 1
                        If dbgDoch.Row <> 0 And Trim((dbgDoch.get_TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 3)))) <> "" Then
                            Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                        End If
                    Case .Cols - 2
                        If dbgDoch.Row <> 0 And Trim((dbgDoch.get_TextArray(dbgDoch.Row * dbgDoch.Cols + (dbgDoch.Cols - 3)))) <> "" Then
                            Call mshflexgridedit(dbgDoch, Pocet1, FILE_ATTRIBUTE_ARCHIVE)
                        End If
                    Case Else
                        ' Columns from 1 up to .Cols - 4 - 16 form groups of three. Col Mod 3
                        ' picks the editor. A remainder of 1 or 2 opens TextFix1 on a non-empty
                        ' cell. A remainder of 0 opens combo1.
                        If dbgDoch.Col >= 1 And dbgDoch.Col < .Cols - 4 - 15 Then 'combo A datum
                            If dbgDoch.Col Mod 3 = 1 Then
                                If dbgDoch.Text = "" Then
                                    Exit Sub
                                Else
                                    Call mshflexgridedit(dbgDoch, TextFix1, FILE_ATTRIBUTE_ARCHIVE)
                                End If
                            End If
                            If dbgDoch.Col Mod 3 = 2 Then
                                If dbgDoch.Text = "" Then
                                    Exit Sub
                                Else
                                    Call mshflexgridedit(dbgDoch, TextFix1, FILE_ATTRIBUTE_ARCHIVE)
                                End If
                            End If
                            
                            ' The third column of a group opens combo1 only if the first column of
                            ' that group, two to the left, has text. Example: Col 3 checks Col 1.
                            If dbgDoch.Col Mod 3 = 0 Then
                                Dim x As Boolean
                                Dim celksum As Short
                                Dim Ricew As Object, RowW As Object
                                ' The Redraw state, column and row are saved first and restored
                                ' afterwards. Looking at the other cell then leaves the grid
                                ' exactly as it was before the edit call.
                                Ricew = dbgDoch.Redraw
                                dbgDoch.Redraw = False
                                celksum = dbgDoch.Col
                                RowW = dbgDoch.Row
                                dbgDoch.Col = celksum - 2
                                dbgDoch.Row = CInt(RowW)
                                x = False
                                If dbgDoch.Text = "" Then x = True
                                dbgDoch.Col = celksum
                                dbgDoch.Row = CInt(RowW)
                                dbgDoch.Redraw = CBool(Ricew)
                                If x = True Then Exit Sub
                                Call mshflexgridedit(dbgDoch, combo1, FILE_ATTRIBUTE_ARCHIVE)
                            End If
                        End If
                End Select
            End With
            
        Else
            ' Mode 98 ignores Enter entirely.
            If LastType = 98 Then Exit Sub
            
            ' In the remaining modes, Enter repeats the last list query with its saved type and
            ' condition.
            Call ShowDataCerpList(LastType, Last_podmienka)
        End If
    End Sub

    ''' <summary>
    ''' A selection change in dbgOdd runs the same code as a click on it.
    ''' </summary>
    Private Sub dbgOdd_SelChange()
        Call dbgOdd_Click()
    End Sub
    
	
	''' <summary>
	''' The first activation after nacitaj_treba is set runs mnuDataAdd_Click, but only if the
	''' "nacitavanie" property of datadb is true.
	''' </summary>
	Private Sub frmMain_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If nacitaj_treba Then
            If datadb.Properties("nacitavanie").Value Then
                Call mnuDataAdd_Click(Nothing)
            End If
        End If
        ' The flag is cleared whether or not the load ran, so later activations do nothing until
        ' it is set again.
        nacitaj_treba = False
	End Sub
	
	Private Sub frmMain_GotFocus(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus
	End Sub


    Private Sub Label1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Writes the values of the frmzobrazprip_* variables, followed by a fixed list of strings, to
    ''' the debug output. Debug.Print output appears only in builds where DEBUG is defined.
    ''' </summary>
    Private Sub Label4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.Click
        Debug.Print(frmzobrazprip_frame7)
        Debug.Print(frmzobrazprip_check14)
        Debug.Print(frmzobrazprip_check15)
        Debug.Print(frmzobrazprip_check16)
        Debug.Print(frmzobrazprip_check17)
        Debug.Print(frmzobrazprip_check9_0)
        Debug.Print(frmzobrazprip_check9_1)
        Debug.Print(frmzobrazprip_check9_2)
        Debug.Print(frmzobrazprip_check9_3)
        Debug.Print(frmzobrazprip_check9_4)
        Debug.Print(frmzobrazprip_check9_5)
        Debug.Print(frmzobrazprip_check9_6)
        Debug.Print(frmzobrazprip_check9_7)
        Debug.Print(frmzobrazprip_check9_8)
        Debug.Print("Všetci zamestnanci")
        Debug.Print(" Zamestnaci oddelenia ")
        Debug.Print("Meno")
        Debug.Print("Čítačka ")
        Debug.Print(" Pozícia ")
        Debug.Print("kód")
        Debug.Print("Počet:")
        Debug.Print(" Prítomný")
        Debug.Print(" Neprítomný")
        Debug.Print(" Dochádzka včera ")
        Debug.Print(" Dochádzka dňa ")
        Debug.Print(" Dochádzka dnes ")
        Debug.Print("Počet:")
        Debug.Print("Na internete je k dispozícii nová verzia programu. Bola prevedená oprava výpočtu prechodu na nový rok.")
        Debug.Print("Fond pracovného času priebežný:")
        Debug.Print("Má odpracovať:")
        Debug.Print("Kód PaM      ")
        Debug.Print("         Sumár")
        Debug.Print("Hodiny")
        Debug.Print("Prepočet")
    End Sub

    ''' <summary>
    ''' Runs mnuDataAdd_Click and then quits the program if that call set ukonciprogram.
    ''' </summary>
    Public Sub mnuDataAdd1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataAdd1.Click
        ' The flag is reset first, so a value left over from an earlier call cannot trigger the
        ' quit.
        ukonciprogram = False
        Call mnuDataAdd_Click(Nothing)
        If ukonciprogram = True Then
            FileName = ""
            ' FileName is cleared before mnuQuit_Click runs.
            Call mnuQuit_Click(mnuQuit, New System.EventArgs())
            Exit Sub
        End If

    End Sub

	Public Sub mnuEdit_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuEdit.Click
	End Sub
	
	''' <summary>
	''' Shows the export dialog modally. If chyba is set once it returns, Close is also called.
	''' </summary>
	Public Sub mnuexport_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuexport.Click
		Dim FormX As Frmexport
		FormX = New Frmexport
		
		Call FormX.ShowDialog()
        If chyba = True Then
            Call FormX.Close()
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        Call FormX.Dispose()
        FormX = Nothing
	End Sub
	
	Public Sub mnuexportpam_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuexportpam.Click
		Dim NastavenieForm As Nastavenie_kodov
		
		NastavenieForm = New Nastavenie_kodov
		
		Call NastavenieForm.ShowDialog()
		' The modal dialog has to be disposed by hand for the same reason.
		Call NastavenieForm.Dispose()
		
		
	End Sub
	
	Public Sub mnufind_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnufind.Click
		' Show opens the find form without blocking, so the main form stays usable while it is
		' open.
		frmfind.Show()
	End Sub
	
	''' <summary>
	''' The password dialog may change stav11. The value is saved first and written back after the
	''' dialog closes, so that change does not outlast the dialog.
	''' </summary>
	Public Sub mnuheslo_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuheslo.Click
		Dim pop As Short
		
		pop = stav11
		
		Frmnastheslo.ShowDialog()
		
		
		
		stav11 = pop
	End Sub

    Public Sub mnuinfofirme_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuinfofirme.Click

        Frminfo.ShowDialog()

    End Sub
	
	Public Sub mnunazvycit_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnunazvycit.Click
		Frmcitacky.ShowDialog()
	End Sub
	
	Public Sub mnuOneskPrichod_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuOneskPrichod.Click
		' Reuses the general data view with the selector 54.
		mnuDataShow_Click(54)
	End Sub
	
	Public Sub mnuOnLineOkno_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuOnLineOkno.Click
		frmOnLine.ShowDialog()
	End Sub
	
	''' <summary>
	''' Loads the help page named by WebString into frmHelp and shows it modally.
	''' </summary>
	Public Sub mnuOprograme_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuOprograme.Click
		
		
		' Any error while loading or showing the page jumps to L0, which shows text69 in a message
		' box. The Exit Sub before the label keeps a successful run from reaching that message.
		On Error GoTo L0
		WebString = "\Help\Okna\O_programe.htm"
		
		Call frmHelp.zobraz_help()
		frmHelp.ShowDialog()
		
		Exit Sub
L0: 
		Call msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub

	''' <summary>
	''' Works like mnuOprograme_Click but loads a different page. Errors end at the same text69
	''' message.
	''' </summary>
	Public Sub mnulicencia_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnulicencia.Click
		
		
		On Error GoTo L0
		WebString = "\Help\Okna\Licencne_podmienky.htm"
		
		Call frmHelp.zobraz_help()
		frmHelp.ShowDialog()
		
		Exit Sub
L0: 
		Call msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub
	
End Class
