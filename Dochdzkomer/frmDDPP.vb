' Lists the records of the ddpd table (a date and a description) in a two-column flex grid and
' lets the user add, edit or delete them. LoadDDPD fills the grid when the form loads and again
' after each delete. New and edit both open a frmddpdok dialog modally, and its caption tells
' which mode it is in. Add, edit and confirmed or declined deletes all set the shared FileDirty
' flag. The permission checks on frmhesloktory, frmheslozmeny and iba_na_citanie can disable the
' buttons.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmDDPP
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Keyboard shortcuts on the grid: Enter edits the selected row and Delete removes it.
	''' </summary>
	Private Sub grdSviatky_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grdSviatky.KeyDownEvent
		Dim KeyCode As Short = eventArgs.keyCode
		Select Case KeyCode
			Case 13 'Enter
				cmdOprav_Click(cmdOprav, New System.EventArgs())
			Case 46 'Delete
				cmdVymaz_Click(cmdVymaz, New System.EventArgs())
		End Select
	End Sub
	
	Private Sub Command3_Click()
		
	End Sub
	
	Private Sub cmdHelp_Click()
		On Error GoTo L0
		' WebString is set before frmHelp.zobraz_help runs.
		WebString = "\Help\stamps\Nastavenie.htm"
		My.Forms.frmHelp.zobraz_help()
		My.Forms.frmHelpMain.ShowDialog()
		Exit Sub
L0: 
		' Any error while opening help shows message text69 instead of propagating.
		MsgBox1(text69)
	End Sub
	
	Private Sub cmdNovy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNovy.Click
		Dim frm As frmddpdok
		
		frm = New frmddpdok
		
		' The caption ddpdprid here and ddpdoprav in cmdOprav_Click is the only difference between
		' the new and edit calls.
		frm.Text = ddpdprid
		frm.ShowDialog()
		frm.Dispose()
		' FileDirty is set once the dialog closes, whether or not anything was saved.
		FileDirty = True
	End Sub
	
	
	
	Private Sub Command1_Click()
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOprav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOprav.Click
		Dim frm As frmddpdok
		
		frm = New frmddpdok
		
		frm.Text = ddpdoprav
		
		frm.ShowDialog()
		frm.Dispose()
		FileDirty = True
	End Sub
	
	Private Sub cmdVymaz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVymaz.Click
		Dim d As Date
		Dim rsl As DAO.Recordset
		
		
		' Row 0 is the fixed header row, so there is nothing to delete.
		If grdSviatky.Row = 0 Then Exit Sub
		If MsgBox1(text57 & grdSviatky.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, text61) = MsgBoxResult.Yes Then
			rsl = datadb.OpenRecordset("SELECT * FROM ddpd ORDER BY den", DAO.RecordsetTypeEnum.dbOpenDynaset)
			With grdSviatky
				.Col = 0
				' The grid shows only "dd.mm.", so "2000" is appended to make a full date; for
				' example "24.12." becomes "24.12.2000".
				d = DateValue(.Text & "2000")
			End With
			With rsl
				' The Jet date literal is in month/day/year order, so 24.12.2000 is searched as
				' #12/24/2000#.
				.FindFirst("den = #" & Month(d) & "/" & Microsoft.VisualBasic.Day(d) & "/" & Year(d) & "#")
				.Delete()
				.Close()
			End With
			LoadDDPD()
		End If
		' This runs even when the user answers No.
		FileDirty = True
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
	
	Function LoadDDPD() As Object
		Dim rsl As DAO.Recordset
		Dim riadky As Short
		Dim i As Short
		Dim datum As String
		
		
		rsl = datadb.OpenRecordset("SELECT * FROM ddpd ORDER BY den", DAO.RecordsetTypeEnum.dbOpenDynaset)
		If Not rsl.EOF Then
			' AbsolutePosition is zero-based, so with 5 records the last one is at 4 and riadky is
			' 5.
			rsl.MoveLast()
			riadky = rsl.AbsolutePosition + 1
		Else
			riadky = 0
		End If
		With grdSviatky
			' Rows is set to 2 before FixedRows so a header row can be fixed, then resized to one
			' header plus riadky data rows.
			.Rows = 2
			.FixedRows = 1
			.Rows = riadky + 1
			.Cols = 2
			
			.set_ColAlignment(0, 1)
			.set_ColAlignment(1, 1)
			.set_ColWidth(0, 1000)
			.set_ColWidth(1, 5000)
			
			.Col = 0
			.Row = 0
			.Text = sviatkydatum
			.Col = 1
			.Text = sviatkypopis
			
			If Not rsl.EOF Then
				rsl.MoveFirst()
				For i = 1 To riadky
					.Row = i
					.Col = 0
					datum = DateSerial(Year(rsl.Fields(0).Value), Month(rsl.Fields(0).Value), Microsoft.VisualBasic.Day(rsl.Fields(0).Value))
					' Only day and month are shown, for example "24.12.".
					.Text = VB6.Format(rsl.Fields(0).Value, "dd.mm.")
					.Col = 1
					.Text = rsl.Fields(1).Value
					rsl.MoveNext()
				Next 
			End If
		End With
		rsl.Close()
		' Returns the number of data rows, 0 for an empty table.
		LoadDDPD = riadky
	End Function
	
	Private Sub frmDDPP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' The first data row is selected across all columns only when the table has records.
		If LoadDDPD() <> 0 Then
			With grdSviatky
				.Col = 0
				.Row = 1
				.ColSel = .Cols - 1
			End With
		End If
		Me.Text = dddpdcaption
		cmdOK.Text = novyzamok
		cmdZrus.Text = novyzamzrus
		cmdNovy.Text = sviatkynovy
		cmdOprav.Text = sviatkyoprav
		cmdVymaz.Text = sviatkyvymaz
		cmdOK.Enabled = True
		cmdNovy.Enabled = True
		cmdOprav.Enabled = True
		cmdVymaz.Enabled = True
		' The buttons are disabled when iba_na_citanie is False, or when frmhesloktory is positive
		' and frmheslozmeny(frmhesloktory) is False.
		If frmhesloktory > 0 Or Not iba_na_citanie Then
			If Not frmheslozmeny(frmhesloktory) And frmhesloktory <> 0 Or Not iba_na_citanie Then
				cmdOK.Enabled = False
				cmdNovy.Enabled = False
				cmdOprav.Enabled = False
				cmdVymaz.Enabled = False
			End If
		End If
	End Sub
	
	''' <summary>
	''' The edit and delete buttons are re-enabled, then the same permission check as on load
	''' decides whether to disable them or open the edit dialog.
	''' </summary>
	Private Sub grdSviatky_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles grdSviatky.DblClick
		cmdOprav.Enabled = True
		cmdVymaz.Enabled = True
		If frmhesloktory > 0 Or Not iba_na_citanie Then
			If Not frmheslozmeny(frmhesloktory) And frmhesloktory <> 0 Or Not iba_na_citanie Then
				cmdOprav.Enabled = False
				cmdVymaz.Enabled = False
			Else
				cmdOprav_Click(cmdOprav, New System.EventArgs())
			End If
		Else
			cmdOprav_Click(cmdOprav, New System.EventArgs())
		End If
	End Sub
End Class
