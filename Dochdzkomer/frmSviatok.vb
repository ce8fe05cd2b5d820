' Dialog for adding or editing one holiday (day and month plus a description) in the sviatky
' table. The mode comes from the form caption: sviatkprid adds a row, and sviatkoprav edits the
' row selected in frmSviatky.grdSviatky. The Activated handler fills the fields from that grid
' row, and cmdOK finds the same row again by its date. Dates are stored with the fixed year 2000,
' so only day and month count. A successful save reloads the list through LoadSviatky and sets
' FileDirty.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmSviatok
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Returns True when the date is invalid, the opposite of the name. DateValue raises on bad
	''' text, and the handler sets True and warns. Because 2000 is a leap year, 29.02. is accepted.
	''' </summary>
	Private Function skontroluj_spravnost() As Boolean
		On Error GoTo L0
		Dim dátum As Date
		dátum = DateValue(VB6.Format(mebDatum.Text, "dd.mm.") & "2000")
		skontroluj_spravnost = False
		Exit Function
L0: 
		skontroluj_spravnost = True
		MsgBox1("Nesprávny formát dátumu. Musí mať tvar deň.mesiac.")
	End Function
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim rsx As DAO.Recordset
		Dim dátum_n As Date
		
		If skontroluj_spravnost Then
			Exit Sub
		End If
		If Len(mebDatum.Text) = 0 Then
			' 36 is Yes/No with a question icon. Yes returns to the empty date, and No closes
			' without saving.
			If MsgBox1(text58, 36, text59, Nothing, Nothing) = MsgBoxResult.Yes Then
				mebDatum.Focus()
			Else
				Me.Close()
			End If
			Exit Sub
		End If
		
		If Len(txtPopis.Text) = 0 Then
			' No falls through and saves an empty description.
			If MsgBox1(text60, 36, text59, Nothing, Nothing) = MsgBoxResult.Yes Then
				txtPopis.Focus()
				Exit Sub
			End If
		End If
		
		rsx = datadb.OpenRecordset("SELECT * FROM sviatky ORDER BY datum", DAO.RecordsetTypeEnum.dbOpenDynaset)
		If Me.Text = sviatkprid Then
			rsx.AddNew()
		Else
			'sviatkoprav
			frmSviatky.grdSviatky.Col = 0
			' Column 0 holds text like 24.12., so adding 2000 rebuilds the stored date. FindFirst
			' needs the # literal in month/day/year order.
			dátum_n = DateValue(frmSviatky.grdSviatky.Text & "2000")
			rsx.FindFirst("datum = #" & DateAndTime.Month(dátum_n) & "/" & DateAndTime.Day(dátum_n) & "/" & DateAndTime.Year(dátum_n) & "#")
			rsx.Edit()
		End If
		rsx.Fields(0).Value = DateValue(VB6.Format(mebDatum.Text, "dd.mm.") & "2000")
		' Cuts the description to the field's declared size so Update does not get overlong text.
		rsx.Fields(1).Value = VB.Left(txtPopis.Text, rsx.Fields(1).Size)
		
		rsx.Update()
		Call posledna_zmena()
		rsx.Close()
		
		Call LoadSviatky()
		
		Me.Close()
		FileDirty = True
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
	
	Private Sub frmSviatok_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' The Static flag loads the grid values only on the first activation, so returning to the
		' form keeps the user's edits.
		Static nacitane As Boolean
		If Me.Text = sviatkoprav And Not nacitane Then
			nacitane = True
			With frmSviatky.grdSviatky
				.Col = 0
				mebDatum.Text = VB6.Format(.Text, "##.##.")
				.Col = 1
				txtPopis.Text = .Text
			End With
			' Selects the six characters dd.mm. so typing replaces them.
			mebDatum.SelectionLength = 6
			mebDatum.Focus()
		End If
	End Sub
	
	Private Sub frmSviatok_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		cmdOK.Text = novyzamok
		cmdZrus.Text = novyzamzrus
		Label1.Text = sviatkydatum
		Label2.Text = sviatkypopis
	End Sub
	
	Private Sub mebDatum_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebDatum.Enter
		mebDatum.Text = VB6.Format(mebDatum.Text, "dd.mm.")
		mebDatum.SelectionStart = 0
		mebDatum.SelectionLength = 6
	End Sub
	
	Private Sub mebDatum_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebDatum.Leave
		mebDatum.Text = VB6.Format(mebDatum.Text, "dd.mm.")
	End Sub
	
	Private Sub mebDatum_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebDatum.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Select Case KeyAscii
			' Enter moves focus to the description, and other keys pass through unchanged.
			Case 13
				txtPopis.Focus()
		End Select
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtPopis_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPopis.Enter
		txtPopis.SelectionStart = 0
		txtPopis.SelectionLength = Len(txtPopis.Text)
	End Sub
	
	Private Sub txtPopis_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPopis.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Select Case KeyAscii
			' Enter jumps to OK, so the form can be filled and confirmed from the keyboard.
			Case 13
				cmdOK.Focus()
		End Select
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
