' Builds the person form's visible texts and runs a backtracking search that assigns positions to
' banks. Each time the form becomes visible, cell names and language captions are filled in, OK is
' enabled or disabled by the access flags, and the width is fitted to whichever frame is shown.
' Najdi_vo_vsetkych and Najdi_v_jednej_banke call each other to place a number of positions into
' banks 1 to 25. They share the Hladaj_, Vybrata_banka and pozicie arrays, claiming entries before
' recursing and freeing them again when a branch fails.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPerson
    Inherits System.Windows.Forms.Form

    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents chknedela As System.Windows.Forms.CheckBox
    Public WithEvents Chksobota As System.Windows.Forms.CheckBox
    Public WithEvents Chkpracdni As System.Windows.Forms.CheckBox
    Public WithEvents txtCode As System.Windows.Forms.TextBox
    Public WithEvents txtNastup As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' Check1.Count() is the last position index the bank search scans.
    ''' </summary>
    Public WithEvents Check1 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray

    Private Sub txtNastup_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNastup.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Any key other than Enter jumps past the date check, so only Enter can move focus.
        On Error GoTo errorhandler : If KeyCode <> 13 Then GoTo errorhandler1

        ' If the text does not convert to a Date, the error handler is reached, which skips the
        ' focus move.
        Dim datum As Date = txtNastup.Text
        txtKolonka(1).Focus()
errorhandler1:
errorhandler:
        KeyCode = 0
    End Sub

    ''' <summary>
    ''' Returns True when kolko positions can be split into groups of at most
    ''' maximalne_moze_oznacit, each group placed in one bank. It tries larger groups first, for
    ''' example kolko=3 and max=2 tries a group of 2 in banks 1 to 25, then places the remaining 1.
    ''' </summary>
    Private Function Najdi_vo_vsetkych(ByVal kolko As Byte, ByVal pocet As Byte, ByVal maximalne_moze_oznacit As Byte) As Object
        Dim es As Short
        If kolko = 0 Then
            Najdi_vo_vsetkych = True : Exit Function
        End If
        ' es never exceeds kolko, so kolko - es cannot fall below zero in the Byte argument.
        For es = Math.Min(maximalne_moze_oznacit, kolko) To 1 Step -1
            Dim stred As Byte = 1
            While stred <= 25
                ' The group size es is passed as the next maximum, so later group sizes never grow
                ' above earlier ones.
                If Najdi_v_jednej_banke(es, 0, stred, pocet, kolko - es, es) Then
                    Najdi_vo_vsetkych = True : Exit Function
                End If
                stred = stred + 1
            End While
        Next
        Najdi_vo_vsetkych = False
    End Function

    ''' <summary>
    ''' Picks kolko free positions at or after od_pozicie for bank ktora_banka, then hands the
    ''' zostava still unplaced back to Najdi_vo_vsetkych. A position qualifies while Hladaj_ is True
    ''' and pocet plus its pozicie count for that bank stays within 32.
    ''' </summary>
    Private Function Najdi_v_jednej_banke(ByVal kolko As Byte, ByVal od_pozicie As Byte, ByVal ktora_banka As Byte, ByVal pocet As Byte, ByVal zostava As Byte, ByVal maximalne_moze_oznacit As Byte) As Boolean
        If kolko = 0 Then Najdi_v_jednej_banke = Najdi_vo_vsetkych(zostava, pocet, maximalne_moze_oznacit) : Exit Function
        Dim seek_pos As Byte
        For seek_pos = od_pozicie To Check1.Count()
            If Hladaj_(seek_pos) And pocet + pozicie(seek_pos, ktora_banka) <= 32 Then
                ' The position is claimed and its bank recorded before recursing, so deeper calls
                ' cannot pick it again.
                Hladaj_(seek_pos) = False
                Vybrata_banka(seek_pos) = ktora_banka
                If Najdi_v_jednej_banke(kolko - 1, seek_pos + 1, ktora_banka, pocet, zostava, maximalne_moze_oznacit) Then
                    Najdi_v_jednej_banke = True : Exit Function
                End If
                ' Backtracking step: the claim is undone so other banks or orders can still use
                ' this position.
                Vybrata_banka(seek_pos) = 0
                Hladaj_(seek_pos) = True
            End If
        Next
        Najdi_v_jednej_banke = False
    End Function

    Private Sub frmPerson_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i As Integer
        If Me.Visible = False Then Exit Sub
        ' A stored value of a single space keeps the label's existing caption.
        If datadb.Properties("CellName1").Value <> " " Then lblKolonka(1).Text = datadb.Properties("CellName1").Value
        If datadb.Properties("CellName2").Value <> " " Then lblKolonka(2).Text = datadb.Properties("CellName2").Value
        If datadb.Properties("CellName3").Value <> " " Then lblKolonka(3).Text = datadb.Properties("CellName3").Value
        If datadb.Properties("CellName4").Value <> " " Then lblKolonka(4).Text = datadb.Properties("CellName4").Value
        If datadb.Properties("CellName5").Value <> " " Then lblKolonka(5).Text = datadb.Properties("CellName5").Value

        'Zmenaa jazyka
        For i = 0 To 3
            Label1(i).Text = novyzamlab(i)
        Next i
        Label2.Text = novyzamlab2
        cmdOK.Text = novyzamok
        cmdCancel.Text = novyzamzrus
        cmdHelp.Text = novyzamhelp
        cmdOK.Enabled = True
        ' When iba_na_citanie is False both sides hold, so OK is disabled. When it is True, OK is
        ' disabled only if frmhesloktory > 0 and frmheslozmeny for that index is False.
        If ((frmhesloktory > 0) Or Not (iba_na_citanie)) AndAlso ((Not frmheslozmeny(frmhesloktory)) And (frmhesloktory <> 0) Or (Not iba_na_citanie)) Then
            cmdOK.Enabled = False
        End If

        ' Frame2 and txtCode are never visible together.
        Frame2.Visible = databazaBIO
        Label1(1).Visible = Not (databazaBIO)
        txtCode.Visible = Not (databazaBIO)
        If databazaBIO Then
            ' The width is converted to twips, 100 twips are added past the right edge of the
            ' visible frame, and the result is converted back to pixels.
            Me.Width = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Frame2.Width) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Frame2.Left) + 100)
        Else
            Me.Width = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Frame1.Width) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Frame1.Left) + 100)
        End If

        prepis_jazyk(_Label1_5.Text, frmperson_Label1_5)
        prepis_jazyk(Label34.Text, frmperson_Label34)
        prepis_jazyk(Label35.Text, frmperson_Label35)
        prepis_jazyk(Label36.Text, frmperson_Label36)
        prepis_jazyk(Label3.Text, frmperson_Label3)
        ' Label4 and Label5 take the same translation as Label3, and Label7 and Label8 take that
        ' of Label6.
        prepis_jazyk(Label4.Text, frmperson_Label3)
        prepis_jazyk(Label5.Text, frmperson_Label3)
        prepis_jazyk(Label6.Text, frmperson_Label6)
        prepis_jazyk(Label7.Text, frmperson_Label6)
        prepis_jazyk(Label8.Text, frmperson_Label6)
        prepis_jazyk(Label9.Text, frmperson_Label15)

        ' These message texts are fixed and reassigned on every show, not taken from the language
        ' tables.
        frmPerson_1 = "Neobmedzený prístup"
        frmPerson_2 = "Nacitane"
        frmPerson_3 = "Nenacitane"
        frmPerson_4 = "Nenasiel som citacku odtlackov"
        frmPerson_5 = "Nacitanie odtlacku  i:="
        frmPerson_6 = "Nacitam odtlacok c.1"
        frmperson_7 = "Nacitam odtlacok c.2"
        frmperson_8 = "Karta nie je certifikovaná"
        frmperson_9 = "Jeden zamestnanec moze mat maximalne svoj odtlacok na desiatych miestach "
        frmperson_10 = "Chybne cislo "
        frmperson_11 = "Rovanke cislo "
        frmperson_12 = "Pozicia v "
        frmperson_13 = " čítačke "
        frmperson_14 = " je obsadená pracovníkom "

        prepis_jazyk(Command1.Text, frmperson_command1)
        prepis_jazyk(Command2.Text, frmperson_command2)
        prepis_jazyk(Command3.Text, frmperson_command3)
        For i = 0 To 11
            prepis_jazyk(Label12(i).Text, frmperson_label12(i))
        Next i

        prepis_jazyk(Chkpracdni.Text, frmperson_Chkpracdni)
        prepis_jazyk(Chksobota.Text, frmperson_Chksobota)
        prepis_jazyk(chknedela.Text, frmperson_chknedela)

    End Sub

    Private Sub chknedela_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chknedela.CheckedChanged
    End Sub

    Private Sub cmbOdd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOdd.SelectedIndexChanged
    End Sub
End Class
