' Lets the user name up to 31 readers, one text box per reader, spread over four tab pages of
' eight rows each. Each reader gets a label and text box pair, created on first use and later only
' hidden or shown. The pocet and Pocet1 counters track created and shown pairs and are shared by
' the add, remove and show handlers. Showing the form clears the old pairs and rebuilds
' frmcitackypocet of them from nazovcit. Command3 saves the names and the count back to those
' globals.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class Frmcitacky
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Index 0 is never used; pair n sits at index n.
    ''' </summary>
    Dim lblobj(32) As System.Windows.Forms.Label
    Dim text1obj(32) As System.Windows.Forms.TextBox

    ''' <summary>
    ''' pocet counts the pairs created so far and never drops until the form is shown again.
    ''' </summary>
    Dim pocet As Short
    ''' <summary>
    ''' Pocet1 counts the pairs now shown and never exceeds pocet.
    ''' </summary>
    Dim Pocet1 As Short
	
	''' <summary>
	''' Shows one more pair, creating it only when every created pair is already shown.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim pocettab As Integer
		
        If Pocet1 >= 31 Then Exit Sub

        ' Takes the page from the count before it is raised, so the pair being added goes to the
        ' right page: with Pocet1 = 8, the new pair 9 goes to page 1.
        pocettab = (Pocet1 \ 8)

        If SSTab1.SelectedTab.TabIndex = 0 Then SSTab1.SelectedTab.TabIndex = 1

        If Pocet1 = pocet Then
            pocet = pocet + 1
            Pocet1 = Pocet1 + 1

            text1obj(pocet) = New System.Windows.Forms.TextBox
            text1obj(pocet).Name = "text1obj" & pocet
            SSTab1.TabPages(pocettab).Controls.Add(text1obj(pocet))
            With text1obj(pocet)
                .Width = VB6.TwipsToPixelsX(3375)
                .Height = VB6.TwipsToPixelsY(255)
                ' An empty stored name falls back to a numbered default.
                If nazovcit(pocet) = "" Then
                    .Text = "Čitačka " & pocet
                Else
                    .Text = nazovcit(pocet)
                End If
                ' Row within the page: pair 9 gives (9-1) Mod 8 = 0, so Top = 360 + 0 + 600 = 960
                ' twips, the first row.
                .Top = VB6.TwipsToPixelsY(360 + ((pocet - 1) Mod 8) * 600 + 600)
                .Left = VB6.TwipsToPixelsX(1115)
                .Visible = True
            End With

            lblobj(pocet) = New System.Windows.Forms.Label
            lblobj(pocet).Name = "lblobj" & pocet
            SSTab1.TabPages(pocettab).Controls.Add(lblobj(pocet))
            With lblobj(pocet)
                .Width = VB6.TwipsToPixelsX(1015)
                .Height = VB6.TwipsToPixelsY(255)
                .Text = "Čitačka " & pocet
                .Top = VB6.TwipsToPixelsY(360 + ((pocet - 1) Mod 8) * 600 + 600)
                .Left = VB6.TwipsToPixelsX(100)
                .Visible = True
            End With

        Else
            ' Reuses a pair hidden earlier by Command2 instead of creating it again.
            Pocet1 = Pocet1 + 1
            lblobj(Pocet1).Visible = True
            text1obj(Pocet1).Visible = True

        End If

        ' Pairs 9, 17 and 25 are the first on pages 1 to 3, so each page's heading label appears
        ' with its first pair.
        Select Case Pocet1
            Case 9
                Label2.Visible = True
            Case 17
                Label3.Visible = True
            Case 25
                Label4.Visible = True
        End Select
    End Sub

	''' <summary>
	''' Hides the last shown pair but keeps it for reuse; at least one pair always stays shown.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		If Pocet1 <= 1 Then Exit Sub
		
		lblobj(Pocet1).Visible = False
        text1obj(Pocet1).Visible = False
        Pocet1 = Pocet1 - 1
		' Hides a page's heading once its last pair is hidden.
		Select Case Pocet1
			Case 8
                Label2.Visible = False
			Case 16
                Label3.Visible = False
			Case 24
                Label4.Visible = False
		End Select
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim j As Object

        ' Only shown pairs are saved; text in hidden pairs is dropped.
        For j = 1 To Pocet1
            nazovcit(j) = text1obj(j).Text
        Next j

        frmcitackypocet = Pocet1
        Me.Close()
    End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        WebString = "\Help\Okna\Nazvy_citaciek.htm"
        frmHelp.zobraz_help()
        frmHelp.Width = VB6.TwipsToPixelsX(5500)
        frmHelp.Height = VB6.TwipsToPixelsY(4500)
        frmHelp.ShowDialog()
    End Sub

	Private Sub Frmcitacky_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Runs on every show, so the pairs always start from the saved names and count.
    ''' </summary>
    Private Sub Frmcitacky_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        Dim j As Object
        If Me.Visible = False Then
            Exit Sub
        End If
        Me.Text = frmcitackynazov
        Label1.Text = Frmcitackynazovcit
        Label2.Text = Frmcitackynazovcit
        Label3.Text = Frmcitackynazovcit
        Label4.Text = Frmcitackynazovcit
        SSTab1.SelectedIndex = 0
        SSTab1.TabPages(0).Text = (frmcitackycit & "1-8")
        SSTab1.BackColor = System.Drawing.ColorTranslator.FromOle(&HECE4D9)
        SSTab1.SelectedIndex = 1
        SSTab1.TabPages(1).Text = (frmcitackycit & "9-16")
        SSTab1.BackColor = System.Drawing.ColorTranslator.FromOle(&HECE4D9)
        SSTab1.SelectedIndex = 2
        SSTab1.TabPages(2).Text = (frmcitackycit & "17-24")
        SSTab1.BackColor = System.Drawing.ColorTranslator.FromOle(&HECE4D9)
        SSTab1.SelectedIndex = 3
        SSTab1.TabPages(3).Text = (frmcitackycit & "25-32")
        SSTab1.BackColor = System.Drawing.ColorTranslator.FromOle(&HECE4D9)
        
        Command1.Text = frmcitackypridaj
        Command2.Text = frmcitackyzrusposlednu
        Command3.Text = novyzamok
        Command4.Text = novyzamzrus
        Command5.Text = novyzamhelp

        ' Frees every pair created before, including hidden ones, before the counters reset.
        For j = 1 To pocet
            lblobj(j).Dispose()
            text1obj(j).Dispose()
            lblobj(j) = Nothing
            text1obj(j) = Nothing
        Next j
        pocet = 0
        Pocet1 = 0
        SSTab1.SelectedIndex = 1
        ' One pair is always added, even if the saved count is zero.
        Command1_Click(Command1, New System.EventArgs())
        For j = 2 To frmcitackypocet
            Command1_Click(Command1, New System.EventArgs())
        Next j

        prepis_jazyk(SSTab1.TabPages(0).Text, frmcitacky_TabPages_0)
        prepis_jazyk(SSTab1.TabPages(1).Text, frmcitacky_TabPages_1)
        prepis_jazyk(SSTab1.TabPages(2).Text, frmcitacky_TabPages_2)
        prepis_jazyk(SSTab1.TabPages(3).Text, frmcitacky_TabPages_3)


    End Sub

End Class
