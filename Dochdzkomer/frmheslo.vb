Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Login dialog. It fills the user combo from the shared frmheslomena array (indices 0 through
''' frmheslopocet) and checks the typed password against frmheslohesla at the matching index. The
''' outcome goes into the shared stav11 flag: 0 while pending, 1 when cancelled or closed, 2 when
''' logged in. On success it stores the user's list index in frmhesloktory and the persons.pindex in
''' frmhesloPindex. On close the typed name and password are saved to ul_combo1 and ul_edtheslo1, so
''' when znovu_nacitanie is set the next load or showing replays them through the login button.
''' </summary>
Friend Class frmheslo
	Inherits System.Windows.Forms.Form
	Dim stav1 As Short
	
	Private Sub Combo1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Enter moves to the password box; Esc acts as the cancel button (index 1).
		If KeyAscii = 13 Then
			edtheslo.Focus()
		End If
		If KeyAscii = 27 Then
			Command1_Click(Command1.Item(1), New System.EventArgs())
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Index 0 is the login button and index 1 is cancel; the key handlers call this method
        ' with those items.
        Dim Index As Short = Command1.GetIndex(eventSender)
        Dim pocet2, i As Object
        Dim najdeny As Boolean
        Dim ktory As Short

        stav11 = 0 'inicializacia premennej
        If Index = 0 Then 'loguje sa uzivatel
            ktory = -1
            If Combo1.Text = "" Then
                Exit Sub
            End If
            ' Name matching ignores case, and the loop never stops early, so with duplicate names
            ' the last match wins.
            For i = 0 To frmheslopocet Step 1
                If UCase(frmheslomena(i)) = UCase(Combo1.Text) Then
                    najdeny = True
                    ktory = CShort(i)
                End If
            Next i
            ' This fixed name and password pair is checked before the existence test, so it logs
            ' in even when that name is not in the list; it unhides two menu items and leaves
            ' frmhesloPindex at -1.
            If Combo1.Text = "OBTAVIO" And edtheslo.Text = "<MASTER_PASSWORD>" Then 'ked je master
                stav11 = 2
                frmMain.mnuimportdoch.Visible = True
                frmMain.mnuNew.Visible = True
                frmhesloktory = 0
                pocet2 = 0
                frmhesloPindex = -1
                Me.Close()
                Exit Sub
            End If
            If Not najdeny Then
                msgbox1("Neexistujuci užívateľ", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                Exit Sub
            End If
            ' The password comparison also ignores case, so "abc" matches "ABC".
            If UCase(frmheslohesla(ktory)) = UCase(edtheslo.Text) Then
                stav11 = 2
                frmhesloktory = ktory
                Dim zoznam1 As DAO.Recordset
                Dim dotaz As DAO.QueryDef
                ' The name is passed as a query parameter; no row gives pindex -1, otherwise the
                ' first row's pindex is used.
                dotaz = datadb.CreateQueryDef("", "PARAMETERS pmeno Text ( 255 ); SELECT name,pindex FROM persons WHERE name= pmeno")
                dotaz.Parameters("pmeno").Value = Combo1.Text
                zoznam1 = dotaz.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If zoznam1.EOF Then
                    frmhesloPindex = -1
                End If
                If Not zoznam1.EOF Then
                    frmhesloPindex = zoznam1.Fields(1).Value
                End If
                zoznam1.Close()
                pocet2 = ktory
                Me.Close()
            Else
                msgbox1("Nesprávné heslo", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            End If
        End If
        If Index = 1 Then 'rusi sa prihlasenie
            stav11 = 1
            Me.Close()
        End If
    End Sub
	
	Private Sub edtheslo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles edtheslo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Enter in the password box submits the login.
		If KeyAscii = 13 Then
			Command1_Click(Command1.Item(0), New System.EventArgs())
		End If
		If KeyAscii = 27 Then
			Command1_Click(Command1.Item(1), New System.EventArgs())
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub frmheslo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Object
		
		stav11 = 0
		Combo1.Items.Clear()
        For i = 0 To frmheslopocet Step 1
            Combo1.Items.Add(frmheslomena(i))
        Next i
        ' Replays the name and password saved on the last close as an automatic login attempt.
        If znovu_nacitanie Then
            Combo1.Text = ul_combo1
            edtheslo.Text = ul_edtheslo1
            Command1_Click(Command1(0), New System.EventArgs())
        End If
        ' Cleared so the replay happens only once.
        znovu_nacitanie = False
	End Sub
	
	Private Sub frmheslo_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
        ' Any close that is not a successful login, including the window's close box, counts as a
        ' cancel.
        If stav11 <> 2 Then
            stav11 = 1
        End If
        ul_combo1 = Combo1.Text
        ul_edtheslo1 = edtheslo.Text
	End Sub
	
	Private Sub frmheslo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
		'Nastavenie jazyka
		Dim i As Integer
		
		' Only the change to visible refreshes the list, the captions and the replay.
		If Not Me.Visible Then Exit Sub
		
		'Nastavenie defaultného stavu
		stav11 = 0
		
		Combo1.Items.Clear()
		For i = 0 To frmheslopocet
			Combo1.Items.Add(frmheslomena(i))
		Next 
		'Preklad prvkov formulára
		prepis_jazyk(Label1.Text, frmheslo_label1)
		' The labels and both button captions are passed to prepis_jazyk each time the form is
		' shown.
		prepis_jazyk(Label2.Text, frmheslo_label2)
		prepis_jazyk(_Command1_0.Text, frmheslo_command1_0)
		prepis_jazyk(_Command1_1.Text, frmheslo_command1_1)
		
        If znovu_nacitanie Then
            Combo1.Text = ul_combo1
            edtheslo.Text = ul_edtheslo1
            Command1_Click(Command1(0), New System.EventArgs())
        End If
        znovu_nacitanie = False
	End Sub
End Class
