' Edits the list of users and their passwords held in shared arrays, where index 0 is a separate
' entry shown in Label3 and indices 1 to frmheslopocet fill the checked list. The new, edit and
' delete buttons change these arrays, and frmjheslo does the per-user editing in the mode put in
' stav11 before it opens. OK writes every entry back to the hesla table and stores the number from
' Text1 and the checkbox state as database properties. Nearly every handler first calls
' kontrolujtext1 and stops when the number is invalid.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class Frmnastheslo
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdNovy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNovy.Click
		' Sets mode 4 before opening frmjheslo, while cmdOprav uses 5, or 6 plus a list index, for
		' existing entries.
		stav11 = 4
		
		frmjheslo.ShowDialog()
		
	End Sub
	
	''' <summary>
	''' Returns True when Text1 does not hold a whole number of at least 1, and callers then exit.
	''' Text that is not a number makes CShort raise an error and jumps to L0. For example, "0" or
	''' "x" shows a message and returns focus to Text1, while empty text also returns True but shows
	''' no message.
	''' </summary>
	Private Function kontrolujtext1() As Boolean
		On Error GoTo L0
		Dim pp As Short
		pp = CShort(Text1.Text)
		If pp < 1 Then GoTo L0
		pouzpoc = pp
		' The parsed value is stored only after the check above, so a value under 1 is not saved.
		datadb.Properties("pocet").Value = pp
		' Valid input leaves here with the default result False.
		If pp >= 1 Then Exit Function
L0: 
		kontrolujtext1 = True
		If Text1.Text <> "" Then
			msgbox1("Chybný údaj", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
			Text1.Focus()
		End If
		
	End Function
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim rs As DAO.Recordset
		Dim i As Short
		
		If kontrolujtext1 Then Exit Sub
		' Rows are overwritten in table order, not matched by user name.
		rs = datadb.OpenRecordset("SELECT meno,heslo,zmeny,oddelenie,spatny,doplnanie,aktualizuj FROM hesla")
		
		rs.MoveFirst()
		
		' Entries 0 through frmheslopocet are written, so the table ends with frmheslopocet + 1
		' rows.
		For i = 0 To frmheslopocet
			
			If Not rs.EOF Then
				' An error while editing a row is not caught here and stops the save.
				On Error GoTo 0
				rs.Edit()
				rs.Fields(0).Value = frmheslomena(i)
				rs.Fields(1).Value = zakoduj(frmheslohesla(i))
				rs.Fields(2).Value = frmheslozmeny(i)
				rs.Fields(3).Value = frmhesloodd(i)
				rs.Fields(4).Value = frmheslospatny(i)
				rs.Fields(5).Value = frmheslodopln(i)
				rs.Fields(6).Value = frmhesloakt(i)
				rs.Update()
				posledna_zmena()
				rs.MoveNext()
				Continue For
			End If
' Reached only by falling through once the existing rows are used up, so each remaining entry
' becomes a new row.
L0: 
			rs.AddNew()
			' New rows cut the name and password to the field size, and an empty password is
			' stored as a single space before encoding.
			rs.Fields(0).Value = VB.Left(frmheslomena(i), rs.Fields(0).Size)
			rs.Fields(1).Value = zakoduj(VB.Left(CStr(VB.IIf(frmheslohesla(i) = "", " ", frmheslohesla(i))), rs.Fields(1).Size))
			rs.Fields(2).Value = frmheslozmeny(i)
			rs.Fields(3).Value = frmhesloodd(i)
			rs.Fields(4).Value = frmheslospatny(i)
			rs.Fields(5).Value = frmheslodopln(i)
			rs.Fields(6).Value = frmhesloakt(i)
			rs.Update()
			posledna_zmena()
		Next i
		' Rows left over from a longer earlier list are deleted, and any error here skips straight
		' to closing the recordset.
		On Error GoTo L1
		Do While Not rs.EOF
			rs.Delete()
			rs.MoveNext()
		Loop 
L1: 
		rs.Close()
		If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
			datadb.Properties("zmenit").Value = 1
			pouzzmena = True
		Else
			datadb.Properties("zmenit").Value = 0
			pouzzmena = False
		End If
		' The menu item is enabled when frmhesloktory is 0 or the checkbox is ticked.
		frmMain.mnuzmenitheslo.Enabled = frmhesloktory = 0 Or pouzzmena
		
		pouzpoc = CShort(Text1.Text)
		FileDirty = True
		Me.Close()
		
	End Sub
	
	Private Sub cmdOprav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOprav.Click
		Dim i As Short
		If kontrolujtext1 Then Exit Sub
		If List1.SelectedIndex >= 0 Then
			' Mode 6 plus the index names the selected entry, so the third item gives 8. Mode 5
			' means entry 0 from Label3. With nothing selected and Label3 empty, stav11 keeps its
			' previous value.
			stav11 = CShort(6 + List1.SelectedIndex)
			frmjheslo.ShowDialog()
		Else
			If Label3.Text <> "" Then stav11 = 5
			frmjheslo.ShowDialog()
		End If
		' After the dialog the list is rebuilt from the arrays and the selection is restored from
		' stav11, where mode 5 gives -1 and clears it.
		List1.Items.Clear()
		For i = 1 To frmheslopocet
			List1.Items.Add(frmheslomena(i))
			List1.SetItemChecked(i - 1, frmheslozmeny(i))
		Next 
		
		Label3.Text = frmheslomena(0)
		List1.SelectedIndex = stav11 - 6
	End Sub
	
	Private Sub cmdVymaz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVymaz.Click
		Dim i As Short
		
		If kontrolujtext1 Then Exit Sub
		If List1.SelectedIndex >= 0 AndAlso msgbox1(Frmnastheslo_1 & VB6.GetItemString(List1, List1.SelectedIndex), MsgBoxStyle.YesNo, "", Nothing, Nothing) = MsgBoxResult.Yes Then
			' Moves every later entry down one place over the selected one. For example, with
			' three items and the second selected (array index 2), i runs from 2 to 4 and copies 3
			' to 2, 4 to 3 and 5 to 4.
			For i = List1.SelectedIndex + 1 To List1.Items.Count + 1
				frmheslomena(i) = frmheslomena(i + 1)
				frmheslohesla(i) = frmheslohesla(i + 1)
				frmheslozmeny(i) = frmheslozmeny(i + 1)
				frmheslospatny(i) = frmheslospatny(i + 1)
				frmheslodopln(i) = frmheslodopln(i + 1)
				frmhesloakt(i) = frmhesloakt(i + 1)
				frmhesloodd(i) = frmhesloodd(i + 1)
			Next 
			frmheslopocet = frmheslopocet - 1
			List1.Items.Clear()
			' List position i shows array entry i + 1, because entry 0 lives in Label3.
			For i = 0 To frmheslopocet - 1
				List1.Items.Add(frmheslomena(i + 1))
				List1.SetItemChecked(i, frmheslozmeny(i + 1))
			Next 
		End If
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		If kontrolujtext1 Then Exit Sub
		' Opens the help page for this window in frmHelp at a fixed size.
		WebString = "\Help\Okna\Uzivatelia.htm"
		frmHelp.zobraz_help()
		frmHelp.Width = VB6.TwipsToPixelsX(5500)
		frmHelp.Height = VB6.TwipsToPixelsY(4500)
		frmHelp.ShowDialog()
	End Sub

	Private Sub Frmnastheslo_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
		
		
	End Sub

	Private Sub Frmnastheslo_FormClosing(ByVal eventSender As Object, ByVal eventArgs As FormClosingEventArgs) Handles MyBase.FormClosing
		Dim cancel As Boolean = eventArgs.Cancel
		Dim unloadMode As CloseReason = eventArgs.CloseReason
		' Any close, including Cancel, stores the checkbox state and updates the menu item, just
		' as OK does.
		If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
			datadb.Properties("zmenit").Value = 1
			pouzzmena = True
		Else
			datadb.Properties("zmenit").Value = 0
			pouzzmena = False
		End If
		frmMain.mnuzmenitheslo.Enabled = frmhesloktory = 0 Or pouzzmena
		' Cancel is written back unchanged, so this handler never stops the form from closing.
		eventArgs.Cancel = cancel
		
	End Sub

	Private Sub Check1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.Enter
		
		' Moving to the checkbox checks the number first.
		If kontrolujtext1 Then Exit Sub
	End Sub
	
	Private Sub Label3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label3.Click
		
		If kontrolujtext1 Then Exit Sub
		' Choosing entry 0 clears the list selection and highlights the label, so cmdOprav then
		' edits entry 0.
		If Label3.Text <> "" Then
			List1.SelectedIndex = -1
			Label3.BackColor = System.Drawing.ColorTranslator.FromOle(8388608)
			Label3.ForeColor = System.Drawing.ColorTranslator.FromOle(&H8000000E)
		End If
	End Sub
	
	Private Sub Label3_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label3.DoubleClick
		
		If kontrolujtext1 Then Exit Sub
		If Label3.Text <> "" Then
			List1.SelectedIndex = -1
			Label3.BackColor = System.Drawing.ColorTranslator.FromOle(8388608)
			Label3.ForeColor = System.Drawing.ColorTranslator.FromOle(&H8000000E)
		End If
	End Sub
	
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		
		If kontrolujtext1 Then Exit Sub
		Label3.BackColor = List1.BackColor
		Label3.ForeColor = List1.ForeColor
		' The tick of the selected item reaches frmheslozmeny only here, when the selection
		' changes, and cmdOK saves that array.
		If List1.SelectedIndex >= 0 Then frmheslozmeny(List1.SelectedIndex + 1) = List1.GetItemChecked(List1.SelectedIndex)
	End Sub
	
	Private Sub List1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.DoubleClick
		
		If kontrolujtext1 Then Exit Sub
		' A double-click acts like the edit button, but only when editing is allowed.
		If cmdOprav.Enabled Then cmdOprav_Click(cmdOprav, New System.EventArgs())
		
	End Sub
	
	
	Private Sub List1_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles List1.ItemCheck
		
		' Only removes the highlight from Label3.
		Label3.BackColor = List1.BackColor
		Label3.ForeColor = List1.ForeColor
	End Sub
	
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		
	End Sub
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		
	End Sub
	
	Private Sub Frmnastheslo_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
		Dim i As Short
		
		' Everything is refilled each time the form is shown, so changes made to the arrays
		' elsewhere appear.
		If Not Visible Then Exit Sub
		List1.Items.Clear()

		cmdOK.Text = novyzamok
		cmdZrus.Text = novyzamzrus
		Command1.Text = novyzamhelp
		cmdNovy.Text = sviatkynovy
		cmdOprav.Text = sviatkyoprav
		cmdVymaz.Text = sviatkyvymaz
		Label1.Text = frmnasthlabel1
		Label2.Text = frmnasthlabel2
		Label4.Text = frmnasthlabel4
		Me.Text = frmnasthnazov
		For i = 1 To frmheslopocet
			List1.Items.Add(frmheslomena(i))
			List1.SetItemChecked(i - 1, frmheslozmeny(i))
		Next 
		
		Label3.Text = frmheslomena(0)
		' Buttons are enabled only when stav11 is 67 and frmhesloktory is 0, and otherwise the
		' form is read only.
		If stav11 = 67 Then
			cmdOK.Enabled = frmhesloktory = 0
			cmdNovy.Enabled = frmhesloktory = 0
			cmdOprav.Enabled = frmhesloktory = 0
			cmdVymaz.Enabled = frmhesloktory = 0
		Else
			cmdOK.Enabled = False
			cmdNovy.Enabled = False
			cmdOprav.Enabled = False
			cmdVymaz.Enabled = False
		End If
		
		' The number box, its label and the checkbox follow the delete button's state.
		Label5.Enabled = cmdVymaz.Enabled
		Check1.Enabled = cmdVymaz.Enabled
		Text1.Enabled = cmdVymaz.Enabled
		
		If Text1.Enabled Then
			Text1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
		Else
			Text1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000004)
		End If
		
		Text1.Text = CStr(pouzpoc)
		' The checkbox starts from pouzzmena, and OK or closing writes it back.
		Check1.CheckState = VB.IIf(pouzzmena, 1, 0)

		prepis_jazyk(Check1.Text, Frmnastheslo_check1)
		prepis_jazyk(Label5.Text, Frmnastheslo_label5)
	End Sub
End Class
