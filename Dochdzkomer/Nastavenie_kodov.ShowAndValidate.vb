' Drives a code-settings dialog: each time the form becomes visible it fills captions and combo
' lists from shared text variables, runs loadtable and fills the per-type tabs. Ten check boxes
' enable rows of column definitions and are kept as a contiguous checked prefix. kontroluj
' validates only the enabled rows for name, type, length and decimals, then checks that names are
' unique on their first eight characters. Another check box adds or removes an extra combo entry,
' and a vertical scrollbar slides an inner frame within its container.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.Stream
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Nastavenie_kodov
	Inherits System.Windows.Forms.Form

	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	''' <summary>
	''' VB6 compatibility control arrays; handlers recover the element index from the sender with
	''' GetIndex.
	''' </summary>
	Public WithEvents Frame5 As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents Label17 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label26 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label8 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label9 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

	Private Sub Combo11_Change()
	End Sub
	
	
	
	Private Sub Nastavenie_kodov_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		
	End Sub
	
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short = Text1.GetIndex(eventSender)

		' The key code is converted and written back; a zero code marks the key handled, so it is
		' suppressed.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Returns True only when every enabled row passes; on the first failure it shows a message
	''' naming the 1-based row and returns False, so at most one message appears per call.
	''' </summary>
	Private Function kontroluj() As Boolean
		Dim i As Object
		Dim j As Short
		kontroluj = True
		' After this loop i holds the index of the first unchecked box, or 10 if all ten are
		' checked; that count n is the number of rows validated.
		For i = 0 To 9
			If Check1(i).CheckState = CheckState.Unchecked Then Exit For
		Next 
		' The bound i - 1 is evaluated once before i is reset, so rows 0 to n-1 are visited; with
		' n = 0 nothing is checked.
		For i = 0 To i - 1
			If Trim(Text2(i).Text) = "" Then
				msgbox1("V riadku " & i + 1 & " je prázdna kolonka Názov stľpca prvku", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
				kontroluj = False
				Exit Function
			End If
			' Selection index 3 is rejected the same way as no selection.
			If Combo2(i).SelectedIndex = -1 Or Combo2(i).SelectedIndex = 3 Then
				msgbox1("V riadku " & i + 1 & " je prázdna kolonka Typ prvku", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
				kontroluj = False
				Exit Function
			End If
			' For type index 1 the length must be present and at most 254.
			If Combo2(i).SelectedIndex = 1 Then
				If Trim(Text3(i).Text) = "" Then
					msgbox1("V riadku " & i + 1 & " je nesprávna kolónka - dľzka", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
					kontroluj = False
					Exit Function
				End If
				If CDbl(Text3(i).Text) > 254 Then
					msgbox1("V riadku " & i + 1 & " je nesprávna kolónka - dľžka", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
					kontroluj = False
					Exit Function
				End If
			End If
			
			If Trim(Text3(i).Text) = "" Or Trim(Text4(i).Text) = "" Then
				msgbox1("V riadku " & i + 1 & " je nesprávna kolónka - dľžka", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
				kontroluj = False
				Exit Function
			End If
			
			' Text3 and Text4 are known to be non-empty here. For type index 0 the length must be
			' at most 15 and the decimals not above the length, so length 10 with decimals 12
			' fails.
			If Combo2(i).SelectedIndex = 0 AndAlso (CDbl(Text3(i).Text) > 15 Or CShort(Text4(i).Text) > CShort(Text3(i).Text)) Then
				msgbox1("V riadku " & i + 1 & " je neplatná jedna z koloniek dľžka a desatiné miesta  ", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
				kontroluj = False
				Exit Function
			End If
			
		Next 
		' i equals n again here, so each pair of enabled rows with j < i is compared once.
		For i = 1 To i - 1
			For j = 0 To i - 1
				' Only the first eight characters count, compared without regard to case after
				' trimming: "Prichod1" and "prichod12" both give "PRICHOD1" and are reported as
				' equal.
				If UCase(Trim(VB.Left(Text2(i).Text, 8))) = UCase(Trim(VB.Left(Text2(j).Text, 8))) Then
					msgbox1("V riadku " & i + 1 & " a v riadku " & j + 1 & " kolónky ""Názov stľpca"" sú rovnaké", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
					kontroluj = False
					Exit Function
				End If
			Next 
		Next 
	End Function
	
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		Dim Index As Short = Check1.GetIndex(eventSender)
		Dim i As Object
		' Setting the other boxes below raises this handler again; treba stops those nested calls
		' from cascading.
		If treba = True Then Exit Sub
		treba = True
		' Keeps the checked boxes a contiguous prefix, which kontroluj relies on: unchecking box 4
		' clears boxes 5-9, and checking box 3 sets boxes 0-2.
		If Check1(Index).CheckState = CheckState.Unchecked Then
			For i = Index + 1 To 9
				Check1(i).CheckState = System.Windows.Forms.CheckState.Unchecked
			Next 
		Else
			For i = 0 To Index - 1
				Check1(i).CheckState = System.Windows.Forms.CheckState.Checked
			Next 
		End If
		treba = False
	End Sub
	
	Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
		Dim i As Short
		Dim j As Object
		Dim h(6) As String
		Dim n As Short
		' Checking appends "Dátum" as an eighth item to each of the ten lists.
		If Check3.CheckState = CheckState.Checked Then
			For i = 0 To 9
				Combo1(i).Items.Add("Dátum")
			Next i
		Else
			' Unchecking rebuilds each list from the first seven items of Combo1(0), which drops
			' the extra entry.
			For i = 0 To 6
				h(i) = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo1(0), i)
			Next i
			For i = 0 To 9
				n = Combo1(i).SelectedIndex
				Combo1(i).Items.Clear()
				For j = 0 To 6
					Combo1(i).Items.Add(h(j))
				Next
				' A selection on the removed eighth item (n = 7, Count = 7) moves to index 6;
				' other selections, including -1, are kept.
				If Combo1(i).Items.Count <= n Then
					Combo1(i).SelectedIndex = n - 1
				Else
					Combo1(i).SelectedIndex = n
				End If
			Next i
		End If
	End Sub
	
	
	Private Sub VScroll1_Change(ByVal newScrollValue As Integer)
		' The inner frame's overflow over its container, in twips, is split into Maximum -
		' LargeChange + 1 steps, and the frame moves up by that many steps. For example, 3000
		' twips of overflow with Maximum 100 and LargeChange 10 gives 91 steps, and value 91 moves
		' it up the full 3000 twips.
		Frame4.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(-((Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Frame4.Height) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Frame3a.Height)) / (VScroll1.Maximum - VScroll1.LargeChange + 1)) * newScrollValue)
	End Sub
	
	Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
		Select Case eventArgs.Type
			' The position is applied only when scrolling ends, not while dragging.
			Case System.Windows.Forms.ScrollEventType.EndScroll
				VScroll1_Change(eventArgs.NewValue)
		End Select
	End Sub

	Private Sub Nastavenie_kodov_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		' Runs each time the form is shown; hiding it does nothing.
		If Not Me.Visible Then Return
		Dim i As Short
		Dim j As Object
		
		cmdOk.Enabled = True

		' By VB precedence (Not, then And, then Or), OK is disabled whenever iba_na_citanie is
		' false. When it is true, OK is disabled only if frmhesloktory is positive and Not
		' frmheslozmeny(frmhesloktory) evaluates true.
		If (frmhesloktory > 0 Or Not iba_na_citanie) AndAlso (Not frmheslozmeny(frmhesloktory) And frmhesloktory <> 0 Or Not iba_na_citanie) Then
			cmdOk.Enabled = False
		End If
		Me.Text = nastav_expcaption
		Dochádzka.Text = nastav_expDochádzka
		Príplatky.Text = nastav_expPríplatky
		SSTab1.TabPages(1).Text = nastav_expcapt1
		SSTab1.TabPages(0).Text = nastav_expcapt0
		For i = 0 To 7
			Label9(i).Text = nastav_expLabel9
			Label8(i).Text = nastav_expLabel8
			Label26(i).Text = nastav_expLabel26
			Label17(i).Text = nastav_expLabel17
		Next i
		Label27.Text = nastav_expLabel27
		Label10.Text = nastav_expLabel27
		Label24.Text = nastav_expLabel24
		Label11.Text = nastav_expLabel24
		Label18.Text = nastav_expLabel18
		Label1.Text = nastav_expLabel1
		Label2.Text = nastav_expLabel2
		Label3.Text = nastav_expLabel3
		Label4.Text = nastav_expLabel4
		Label5.Text = nastav_expLabel5
		Label6.Text = nastav_expLabel6
		Label25.Text = nastav_expLabel25
		For i = 0 To 9
			Check1(i).Text = nastav_exppreniest & i + 1
		Next i
		Frame1.Text = nastav_expframe1
		For i = 0 To 31
			Check2(i).Text = nastav_expcheck2(i)
		Next i
		cmdOk.Text = novyzamok
		Cmdzrus.Text = novyzamzrus
		cmdHelp.Text = novyzamhelp
		' The lists are rebuilt with 7 and 4 items on every showing, so any "Dátum" entry and
		' earlier selections are cleared before loadtable runs.
		For j = 0 To 9
			Combo1(j).Items.Clear()
			For i = 0 To 6
				Combo1(j).Items.Add(nast_kodcombo1(i))
			Next i
			Combo2(j).Items.Clear()
			For i = 0 To 3
				Combo2(j).Items.Add(nast_kodcombo2(i))
			Next i
		Next j
		Check3.Text = nastkodprenasatpodnoch
		Check4.Text = nastkodprenasattitle

		loadtable()

		' Tabs 6 down to 2 are each selected before their Pridaj_do_jednotlivych call, which
		' leaves tab 2 selected. Index 3 is paired with Frame5(4) and index 4 with Frame5(3).
		SSTab1.SelectedIndex = 6
		Pridaj_do_jednotlivych(typodchodovPrestavka, 4, Frame5(3))
		SSTab1.SelectedIndex = 5
		Pridaj_do_jednotlivych(typodchodovPracovne, 3, Frame5(4))
		SSTab1.SelectedIndex = 4
		Pridaj_do_jednotlivych(typodchodovSC, 2, Frame5(2))
		SSTab1.SelectedIndex = 3
		Pridaj_do_jednotlivych(typodchodovPV, 1, Frame5(1))
		SSTab1.SelectedIndex = 2
		Pridaj_do_jednotlivych(typodchodovNPV, 0, Frame5(0))

		' Label9(0), Label8(0), Frame2 and Check2 32-39 go through prepis_jazyk after loadtable,
		' while Check2 0-31 were set directly above.
		prepis_jazyk(Label9(0).Text, nastav_expLabel9)
		prepis_jazyk(Label8(0).Text, nastav_expLabel8)
		prepis_jazyk(Frame2.Text, Frmexportpam_frame2)
		prepis_jazyk(Check2(32).Text, Frmexportpam_check2_32)
		prepis_jazyk(Check2(33).Text, Frmexportpam_check2_33)
		prepis_jazyk(Check2(34).Text, Frmexportpam_check2_34)
		prepis_jazyk(Check2(35).Text, Frmexportpam_check2_35)
		prepis_jazyk(Check2(36).Text, Frmexportpam_check2_36)
		prepis_jazyk(Check2(37).Text, Frmexportpam_check2_37)
		prepis_jazyk(Check2(38).Text, Frmexportpam_check2_38)
		prepis_jazyk(Check2(39).Text, Frmexportpam_check2_39)

	End Sub
End Class
