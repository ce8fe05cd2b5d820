Option Strict Off
Option Explicit On
Partial Friend Class Frmzobrazprip
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Which rows and columns the summary under the attendance shows (Modulespol.SummaryGrid.vb ShowSumar):
	''' frmzobrazsumar(0..20), the weights frmzobrazsumar2(13..17, 24, 25) and zobrazpamkod.
	''' frmMain keeps them in doch.ini's Zobrazvsummar block. Flags that are tested as Boolean
	''' hold -1 when set; flags that count rows or columns hold 1, as doch.ini reads them.
	''' </summary>
	Private pole() As Short
	''' <summary>
	''' Parallel to pole: list item n edits slot index(n) of the store chosen by pole(n), where 0 is
	''' frmzobrazsumar, 1 is frmzobrazsumar2 and anything else is zobrazpamkod.
	''' </summary>
	Private index() As Short

	''' <summary>
	''' Returns s unless it is empty or only spaces, so a blank caption falls back to the built-in
	''' text.
	''' </summary>
	Private Function text_alebo(ByVal s As String, ByVal inak As String) As String
		If Trim(s) <> "" Then text_alebo = s Else text_alebo = inak
	End Function

	''' <summary>
	''' Appends one item and grows both arrays to the new item's position, keeping list order and
	''' array order in step; the item starts ticked when the current flag is nonzero.
	''' </summary>
	Private Sub pridaj(ByVal p As Short, ByVal i As Short, ByVal popis As String)
		Dim n As Short = List1.Items.Count
		ReDim Preserve pole(n), index(n)
		pole(n) = p
		index(n) = i
		Select Case p
			Case 0 : List1.Items.Add(popis, frmzobrazsumar(i) <> 0)
			Case 1 : List1.Items.Add(popis, frmzobrazsumar2(i) <> 0)
			Case Else : List1.Items.Add(popis, zobrazpamkod <> 0)
		End Select
	End Sub

	''' <summary>
	''' The call order fixes the list order that cmdOK_Click reads back. In the second loop, i = 10
	''' takes its caption from tabsum(27).
	''' </summary>
	Private Sub Frmzobrazprip_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		If frmzobraznazov <> "" Then Me.Text = frmzobraznazov
		List1.Items.Clear()
		For i = 0 To 5
			pridaj(0, i, text_alebo(tabsum(17 + i), "Príplatok " & i))
		Next i
		pridaj(0, 6, text_alebo(frmzobrazsumcapcheck1, "POL"))
		pridaj(0, 7, "Stĺpec dní")
		pridaj(0, 8, text_alebo(tabsum(13), "Nadčas"))
		pridaj(0, 9, "DDPP")
		For i = 10 To 15
			pridaj(0, i, text_alebo(tabsum(17 + i), "Príplatok " & i))
		Next i
		pridaj(0, 16, text_alebo(tabsum(21), "Poobedňajšia") & " + " & text_alebo(tabsum(27), "10"))
		pridaj(0, 17, text_alebo(tabsum(22), "Nočná") & " + " & text_alebo(tabsum(28), "11"))
		pridaj(0, 18, text_alebo(tabsum(20), "Sviatky") & " + " & text_alebo(tabsum(31), "14"))
		pridaj(0, 19, text_alebo(frmmain_Sumar_1, "POL BS"))
		pridaj(0, 20, text_alebo(frmmain_Sumar_2, "PSV"))
		pridaj(1, 13, text_alebo(tabsum(17), "Nadčas") & " + " & text_alebo(tabsum(28), "11"))
		pridaj(1, 14, text_alebo(tabsum(17), "Nadčas") & " + " & text_alebo(tabsum(27), "10"))
		pridaj(1, 24, text_alebo(tabsum(17), "Nadčas") & " + " & text_alebo(tabsum(29), "12"))
		pridaj(1, 25, text_alebo(tabsum(17), "Nadčas") & " + " & text_alebo(tabsum(30), "13"))
		For i = 15 To 17
			pridaj(1, i, "Váha " & i)
		Next i
		pridaj(2, 0, "Kódy PaM")
	End Sub

	''' <summary>
	''' A ticked item stores 1 for the counting slots 6, 7, 8 and 16 to 20 of frmzobrazsumar and -1
	''' for its other slots; an unticked item stores 0.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim n As Short
		Dim i As Short
		For n = 0 To List1.Items.Count - 1
			i = index(n)
			Select Case pole(n)
				Case 0
					Select Case i
						Case 6, 7, 8, 16 To 20 : frmzobrazsumar(i) = IIf(List1.GetItemChecked(n), 1, 0)
						Case Else : frmzobrazsumar(i) = IIf(List1.GetItemChecked(n), -1, 0)
					End Select
				Case 1 : frmzobrazsumar2(i) = IIf(List1.GetItemChecked(n), 1, 0)
				Case Else : zobrazpamkod = IIf(List1.GetItemChecked(n), 1, 0)
			End Select
		Next n
		Me.Close()
	End Sub

	''' <summary>
	''' The flags change only in cmdOK_Click, so closing here keeps the previous settings.
	''' </summary>
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
End Class
