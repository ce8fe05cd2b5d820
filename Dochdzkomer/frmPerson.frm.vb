' A form for editing one person record. Its properties turn typed values into control contents and
' back, mostly through implicit Option Strict Off conversions. Check1 marks numbered entries, and
' each checked entry carries a 1-based position in two parallel sets of boxes, Text9 and Text10.
' The popis properties pack these positions into fixed-width strings and unpack them again.
' Groupset fills cmbOdd from frmMain.TreeView1 and keeps the numeric ids in iOdds. Najdi_volne
' reads the persons table, finds a bank of 32 positions for each checked entry and assigns the
' first free position in it to each enabled set.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPerson
	Inherits System.Windows.Forms.Form

    Property odtl1() As String
        Get

            odtl1 = odtl1_
        End Get
        Set(ByVal Value As String)
            odtl1_ = Value
        End Set
    End Property
    Property odtl2() As String
        Get
            odtl2 = odtl2_
        End Get
        Set(ByVal Value As String)
            odtl2_ = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter encodes each checked index as a 5-character record: the index right-aligned in 2
    ''' characters, then its Text9 number right-aligned in 3. For example, index 3 with Text9 "45"
    ''' gives " 3 45", and index 12 with "7" gives "12  7". Text9 must hold a number, or CShort
    ''' raises an error.
    ''' </summary>
    Property popis1() As String
        Get
            Dim I As Short
            Dim SSS As String
            SSS = ""
            For I = 0 To Check1.Count - 1
                If Check1(I).CheckState = 1 Then
                    SSS += IIf(I < 10, " " + Trim(Str(I)), Trim(Str(I)))
                    SSS = SSS + IIf(CShort(Text9(I).Text) < 10, "  ", IIf(CShort(Text9(I).Text) < 100, " ", "")) & Trim(CShort(Text9(I).Text))
                End If
            Next
            popis1_ = SSS
            popis1 = popis1_
        End Get
        Set(ByVal Value As String)
            ' The setter resets every entry before parsing: all checks off and both Text9 and
            ' Text10 set to "0". Entries absent from Value therefore end up unchecked.
            popis1_ = Value
            Dim SS, S As String
            SS = Value
            Dim I As Short
            Dim J As Byte
            For I = 0 To Check1.Count - 1
                Check1(I).CheckState = 0
                Text10(I).Text = "0"
                Text9(I).Text = "0"
            Next
            Do While Len(SS) > 0
                ' The two-character index converts implicitly to Byte, so " 3" becomes 3. Indexes
                ' at or above Check1.Count are skipped, but their 5 characters are still consumed.
                J = Strings.Left(SS, 2)
                S = Mid(SS, 3, 3)
                If J < Check1.Count Then
                    Check1(J).CheckState = 1
                    Text9(J).Text = S
                End If
                SS = Mid(SS, 6)
            Loop
        End Set
    End Property
    Property popis2() As String
        Get
            Dim I As Short
            Dim SSS As String
            SSS = ""
            For I = 0 To Check1.Count - 1
                If Check1(I).CheckState = 1 Then
                    SSS += IIf(I < 10, " " + Trim(Str(I)), Trim(Str(I)))
                    SSS = SSS + IIf(CShort(Text10(I).Text) < 10, "  ", IIf(CShort(Text10(I).Text) < 100, " ", "")) & Trim(CShort(Text10(I).Text))
                End If
            Next
            popis2_ = SSS
            popis2 = popis2_
        End Get
        Set(ByVal Value As String)
            ' Unlike popis1, this setter neither clears boxes nor sets checks, so set popis1
            ' first. Setting popis1 afterwards would reset every Text10 to "0".
            popis2_ = Value
            Dim SS, S As String
            SS = Value
            Dim J As Byte
            Do While Len(SS) > 0
                J = Strings.Left(SS, 2)
                S = Mid(SS, 3, 3)
                If J < Check1.Count Then
                    Text10(J).Text = S
                End If
                SS = Mid(SS, 6)
            Loop
        End Set
    End Property
    ''' <summary>
    ''' The setter also writes Label10's text. Najdi_volne later compares that text with
    ''' moddennypraccas.frmPerson_2 to decide whether the first set is in use.
    ''' </summary>
    Property pouz1() As Boolean
        Get

            pouz1 = pouz1_
        End Get
        Set(ByVal Value As Boolean)
            Dim I As Short
            For I = 0 To Text9.Count - 1
                Text9(I).Enabled = Value
            Next
            pouz1_ = Value
            Label10.Text = IIf(Value, moddennypraccas.frmPerson_2, moddennypraccas.frmPerson_3)
        End Set
    End Property
    ''' <summary>
    ''' Same as pouz1 for Text10 and Label11. Najdi_volne reads Label11 to decide whether the second
    ''' set is in use.
    ''' </summary>
    Property pouz2() As Boolean
        Get

            pouz2 = pouz2_
        End Get
        Set(ByVal Value As Boolean)
            Dim I As Short
            For I = 0 To Text10.Count - 1
                Text10(I).Enabled = Value
            Next
            pouz2_ = Value
            Label11.Text = IIf(Value, moddennypraccas.frmPerson_2, moddennypraccas.frmPerson_3)
        End Set
    End Property
    WriteOnly Property CodePerson() As Boolean
        Set(ByVal Value As Boolean)
            ' Frame1 (the personal data) is hidden only when databazaBIO is set and Value is True;
            ' Frame2 (the fingerprint slots) then moves to the left edge. The form width switches
            ' between 4900 and 9075 twips to match.
            Frame1.Visible = Not Value Or Not databazaBIO
            Frame2.Left = VB6.TwipsToPixelsX(IIf(databazaBIO And Value, 0, 4800))
            Me.Width = VB6.TwipsToPixelsX(IIf(Not databazaBIO Or Value, 4900, 9075))
            codeperson_ = Value
        End Set
    End Property

    Property rok() As Integer
        Get
            ' Text8 converts implicitly to Integer. Empty or non-numeric text raises a conversion
            ' error here, as in the other numeric text-box properties below.
            rok = Text8.Text
        End Get
        Set(ByVal Value As Integer)
            Text8.Text = Value
        End Set
    End Property
    'num1
    Property nlpvdni() As Integer
        Get
            nlpvdni = Text3.Text
        End Get
        Set(ByVal Value As Integer)
            Text3.Text = Value
        End Set
    End Property

    Property RPpvdni() As Integer
        Get
            RPpvdni = Text4.Text

        End Get
        Set(ByVal Value As Integer)
            Text4.Text = Value
        End Set
    End Property
    'type
    Property obmedzenie() As Byte
        Get
            ' Returns 0 when no item is selected (SelectedIndex -1), so "nothing chosen" and the
            ' first item read the same.
            obmedzenie = IIf(Cmb_obmedzenia.SelectedIndex < 0, 0, Cmb_obmedzenia.SelectedIndex)
        End Get
        Set(ByVal Value As Byte)
            Cmb_obmedzenia.SelectedIndex = Value
        End Set
    End Property
    Property pracden() As Boolean
        Get
            pracden = Chkpracdni.CheckState = 1
        End Get
        Set(ByVal Value As Boolean)
            Chkpracdni.CheckState = IIf(Value = True, 1, 0)
        End Set
    End Property
    Property Sobota() As Boolean
        Get
            Sobota = (Chksobota.CheckState = 1)
        End Get
        Set(ByVal Value As Boolean)
            Chksobota.CheckState = IIf(Value = True, 1, 0)
        End Set
    End Property
    Property Nedela() As Boolean
        Get
            Nedela = chknedela.CheckState = 1
        End Get
        Set(ByVal Value As Boolean)
            chknedela.CheckState = IIf(Value = True, 1, 0)
        End Set
    End Property

    'num2
    Property ZPDpvdni() As Integer
        Get
            ZPDpvdni = Text5.Text
        End Get
        Set(ByVal Value As Integer)
            Text5.Text = Value
        End Set
    End Property

    'num3
    Property nlpvhodin() As Integer
        Get
            nlpvhodin = Text7.Text
        End Get
        Set(ByVal Value As Integer)
            Text7.Text = Value
        End Set
    End Property
    Property RPpvhodin() As Integer
        Get
            RPpvhodin = Text6.Text
        End Get
        Set(ByVal Value As Integer)
            Text6.Text = Value
        End Set
    End Property

    Property ZPDpvhodin() As Integer
        Get
            ZPDpvhodin = Text2.Text
        End Get
        Set(ByVal Value As Integer)
            Text2.Text = Value
        End Set
    End Property
    WriteOnly Property title() As String
		Set(ByVal Value As String)
			
			' Reading Me.Text back decides the mode. Any caption other than TEXT41 enables code
			' and name editing and sets rok to the current year. TEXT41 locks both fields and
			' leaves rok unchanged.
			Me.Text = Value
            If Me.Text <> TEXT41 Then
                txtCode.Enabled = True
                txtName.Enabled = True
                rok = Year(Now)
            Else
                txtCode.Enabled = False
                txtName.Enabled = False
            End If
		End Set
	End Property
	
	WriteOnly Property Zobraz() As Boolean
		Set(ByVal Value As Boolean)
		End Set
    End Property


    WriteOnly Property CodeCheck() As Boolean
        Set(ByVal Value As Boolean)
            bCodeCheck = Value
        End Set
    End Property

    Property Cancel() As Boolean
        Get
            Cancel = bCancel

        End Get
        Set(ByVal Value As Boolean)
            bCancel = Value
        End Set
    End Property
    ''' <summary>
    ''' Always returns exactly 16 characters: shorter names are padded with spaces and longer ones
    ''' cut. For example, "Novak" becomes "Novak" plus 11 spaces.
    ''' </summary>
    Property pName() As String
        Get
            Dim pp, s2 As String
            If Len(txtName.Text) > 16 Then s2 = "" Else s2 = Space(16 - Len(txtName.Text))
            pp = IIf(Len(txtName.Text) < 16, txtName.Text & s2, txtName.Text)
            pp = Strings.Left(pp, 16)
            pName = pp
        End Get
        Set(ByVal Value As String)
            txtName.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Pads like pName but never truncates, so a 20-character name comes back whole.
    ''' </summary>
    ReadOnly Property pName2() As String
        Get
            Dim pp, s2 As String
            If Len(txtName.Text) > 16 Then s2 = "" Else s2 = Space(16 - Len(txtName.Text))
            pp = IIf(Len(txtName.Text) < 16, txtName.Text & s2, txtName.Text)
            pName2 = pp
        End Get
    End Property
    Property pCode() As String
        Get
            pCode = UCase(txtCode.Text)
        End Get
        Set(ByVal Value As String)
            txtCode.Text = Value
        End Set
    End Property
    Property kodj() As String
        Get
            kodj = UCase(Text1.Text)
        End Get
        Set(ByVal Value As String)
            Text1.Text = Value
        End Set
    End Property


    Property pBirth() As Date
        Get
            ' With On Error Resume Next, a blank or unparsable txtBirth skips the assignment, and
            ' the property returns Date's default value instead of raising an error.
            On Error Resume Next
            pBirth = DateValue(txtBirth.Text)
        End Get
        Set(ByVal Value As Date)
            On Error Resume Next
            ' When DateDiff1 gives a negative day count from 31.12.1989 to Value, the box is
            ' blanked. Otherwise it shows Value as dd.mm.yyyy.
            If DateDiff1(DateInterval.Day, CDate("31.12.1989"), Value) < 0 Then txtBirth.Text = "" Else txtBirth.Text = VB6.Format(Value, "dd.mm.yyyy")
        End Set
    End Property
    ''' <summary>
    ''' Value is ignored; the setter only clears the birth date box. pNastup1 below does the same
    ''' for txtNastup.
    ''' </summary>
    WriteOnly Property pBirth1() As String
        Set(ByVal Value As String)
            txtBirth.Text = ""
        End Set
    End Property
    WriteOnly Property pNastup1() As String
        Set(ByVal Value As String)
            txtNastup.Text = ""
        End Set
    End Property
    Property pNastup() As Date
        Get
            On Error Resume Next
            pNastup = DateValue(txtNastup.Text)
        End Get
        Set(ByVal Value As Date)
            ' Same rule as pBirth's setter, but without On Error Resume Next, so any error from
            ' DateDiff1 or the conversions propagates to the caller.
            If DateDiff1(DateInterval.Day, CDate("31.12.1989"), Value) < 0 Then txtNastup.Text = "" Else txtNastup.Text = VB6.Format(Value, "dd.mm.yyyy")
        End Set
    End Property

    Property Dovolenka() As Decimal
        Get
            ' The text is first formatted to one decimal place and then converted implicitly to
            ' Decimal, so text that is not a number surfaces as a conversion error.
            Dovolenka = VB6.Format(txtDov.Text, "#0.0")
        End Get
        Set(ByVal Value As Decimal)
            txtDov.Text = VB6.Format(Value, "###0.0")
        End Set
    End Property
    ''' <summary>
    ''' Kolonka1 to Kolonka5 map directly to txtKolonka items 1 to 5. Item 0 of that control array
    ''' is not exposed.
    ''' </summary>
    Property Kolonka1() As String
        Get
            Kolonka1 = txtKolonka.Item(1).Text
        End Get
        Set(ByVal Value As String)
            txtKolonka.Item(1).Text = Value
        End Set
    End Property
    Property Kolonka2() As String
        Get
            Kolonka2 = txtKolonka.Item(2).Text
        End Get
        Set(ByVal Value As String)
            txtKolonka.Item(2).Text = Value
        End Set
    End Property
    Property Kolonka3() As String
        Get
            Kolonka3 = txtKolonka.Item(3).Text
        End Get
        Set(ByVal Value As String)
            txtKolonka.Item(3).Text = Value
        End Set
    End Property
    Property Kolonka4() As String
        Get
            Kolonka4 = txtKolonka.Item(4).Text
        End Get
        Set(ByVal Value As String)
            txtKolonka.Item(4).Text = Value
        End Set
    End Property
    Property Kolonka5() As String
        Get
            Kolonka5 = txtKolonka.Item(5).Text
        End Get
        Set(ByVal Value As String)
            txtKolonka.Item(5).Text = Value
        End Set
    End Property
    ReadOnly Property Groupget() As Short
        Get
            ' iOdd is assigned in this class only by Groupset1. Groupset and changes to the cmbOdd
            ' selection leave it unchanged.
            Groupget = iOdd
        End Get
    End Property
    ''' <summary>
    ''' A depth-first walk. Each node adds its text to cmbOdd, indented by 4 spaces per tree level,
    ''' and stores its numeric id in iOdds at the same index, so cmbOdd item i and iOdds(i) describe
    ''' one node. cislo is ByRef, so the counter keeps running across the recursive calls.
    ''' </summary>
    Private Sub prejdi_treeview(ByRef cislo As Short, ByVal x1 As TreeNode, ByVal posun As String)
        Dim I As Integer
        Dim s As String
        cmbOdd.Items.Add(posun & x1.Text)
        ' Each time the counter reaches a nonzero multiple of 100, iOdds grows before that slot is
        ' written. At cislo 100, for example, its upper bound becomes 200.
        If cislo Mod 100 = 0 And cislo > 0 Then
            ReDim Preserve iOdds(cislo + 100)
        End If
        ' The id is taken from the first 7 characters of Tag with any leading underscores removed.
        ' For example, "__00042" yields "00042", which CShort turns into 42. A non-numeric
        ' remainder makes CShort fail.
        s = Mid(x1.Tag, 1, 7)
        While Mid(s, 1, 1) = "_" : s = Mid(s, 2, 255) : End While
        iOdds(cislo) = CShort(s.ToString)
        cislo += 1
        For I = 0 To x1.nodes.count - 1
            prejdi_treeview(cislo, x1.nodes(I), posun + "    ")
        Next
    End Sub
    WriteOnly Property Groupset() As Short
        Set(ByVal Value As Short)
            ' Rebuilds the list from the children of frmMain.TreeView1's first root node; that
            ' node itself is not listed. The selection is then matched against the freshly built
            ' iOdds.
            cmbOdd.Items.Clear()
            Dim I As Integer
            Dim cislo As Short = 0
            For I = 0 To frmMain.TreeView1.nodes(0).Nodes.count - 1
                prejdi_treeview(cislo, frmMain.TreeView1.nodes(0).nodes(I), "")
            Next
            cmbOdd.SelectedIndex = -1
            For I = 0 To cmbOdd.Items.Count - 1
                ' The loop does not stop at a match, so if an id appears twice, the later item is
                ' selected. With no match at all, the first item is selected.
                If Value = iOdds(I) Then cmbOdd.SelectedIndex = I
            Next
            If cmbOdd.SelectedIndex = -1 Then cmbOdd.SelectedIndex = 0
        End Set
    End Property
    WriteOnly Property Groupset1() As Short
        Set(ByVal Value As Short)
            ' Selects by id without rebuilding, so Groupset must have filled cmbOdd and iOdds
            ' first. Value is stored in iOdd even if no item matched it.
            cmbOdd.SelectedIndex = -1
            Dim I As Short
            For I = 0 To cmbOdd.Items.Count - 1
                If Value = iOdds(I) Then cmbOdd.SelectedIndex = I
            Next
            If cmbOdd.SelectedIndex = -1 Then cmbOdd.SelectedIndex = 0
            iOdd = Value
        End Set
    End Property
    ''' <summary>
    ''' The method works in two passes over one recordset. The first pass counts, in pozicie(entry,
    ''' bank), how many stored positions of in-use sets fall in each bank of 32. After
    ''' Najdi_vo_vsetkych succeeds, the second pass marks which offsets inside each entry's chosen
    ''' bank (Vybrata_banka) are taken. New positions are then handed out from the free offsets.
    ''' </summary>
    Private Sub Najdi_volne()
        Dim poc, J As Byte
        Dim K, I, S1 As Short
        For J = 0 To 20
            For K = 0 To 25
                pozicie(J, K) = 0
            Next
        Next
        Dim rs As DAO.Recordset
        ' The query covers rows with pindex below 5000. Columns 1 and 4 flag whether each set is
        ' in use, and columns 2 and 5 hold position strings in the popis format.
        rs = datadb.OpenRecordset("select Odtl1,PouzOdtl1,PoisOdtl1,Odtl2,PouzOdtl2,PoisOdtl2 from  persons where pindex<5000 ")
        While Not rs.EOF
            If rs(1).Value = True Then
                Dim SS As String
                SS = IIf(IsDBNull(rs(2).Value), "", rs(2).Value)
                Do While Len(SS) > 0
                    poc = Strings.Left(SS, 2)
                    S1 = Mid(SS, 3, 3)
                    ' Positions 1 to 32 fall in bank 1, 33 to 64 in bank 2, and so on. For
                    ' example, S1 = 45 gives (44 \ 32) + 1 = 2.
                    K = (S1 - 1) \ 32 + 1
                    pozicie(poc, K) = pozicie(poc, K) + 1
                    SS = Mid(SS, 6)
                Loop
            End If
            If rs(4).Value = True Then
                Dim SS As String
                SS = IIf(IsDBNull(rs(5).Value), "", rs(5).Value)
                Do While Len(SS) > 0
                    poc = Strings.Left(SS, 2)
                    S1 = Mid(SS, 3, 3)
                    K = (S1 - 1) \ 32 + 1
                    pozicie(poc, K) = pozicie(poc, K) + 1
                    SS = Mid(SS, 6)
                Loop
            End If
            rs.MoveNext()
        End While
        'Zistenie volneho miesta v datach
        Dim oc As Byte = 0
        ' Hladaj_ records which entries are checked, and oc counts them. Both are computed before
        ' the early exit below.
        For I = 0 To Check1.Count() - 1
            If Check1(I).CheckState = 1 Then
                oc += 1
                Hladaj_(I) = True
            Else
                Hladaj_(I) = False
            End If
        Next
        ' The number of enabled sets is read from the label texts set by pouz1 and pouz2. If
        ' neither set is enabled, the method closes the recordset and returns without changing any
        ' positions.
        I = IIf(Label10.Text = moddennypraccas.frmPerson_2, 1, 0) + IIf(Label11.Text = moddennypraccas.frmPerson_2, 1, 0)
        If I = 0 Then
            rs.Close()
            Exit Sub
        End If
        If Najdi_vo_vsetkych(oc, 2, oc) Then
            For I = 0 To 20
                For K = 0 To 32
                    Volne_1(I, K) = False
                Next
            Next
            For I = 0 To Check1.Count() - 1
                If Check1(I).CheckState = 1 Then
                    ' Each checked entry's Text9 first receives its chosen bank number. It is
                    ' overwritten below with a concrete position when the first set is enabled and
                    ' a free offset exists.
                    Text9(I).Text = Vybrata_banka(I)
                Else
                    Text9(I).Text = "0"
                End If
            Next
            rs.MoveFirst()
            While Not rs.EOF
                If rs(1).Value = True Then
                    Dim SS As String
                    SS = IIf(IsDBNull(rs(2).Value), "", rs(2).Value)
                    Do While Len(SS) > 0
                        poc = Strings.Left(SS, 2)
                        S1 = Mid(SS, 3, 3)
                        K = (S1 - 1) \ 32 + 1
                        If Check1(poc).CheckState = 1 And K = Vybrata_banka(poc) Then
                            ' Only positions inside the chosen bank are marked, by their offset
                            ' within it. For example, position 45 in bank 2 marks offset (44 Mod
                            ' 32) = 12.
                            Volne_1(poc, (S1 - 1) Mod 32) = True
                        End If
                        SS = Mid(SS, 6)
                    Loop
                End If
                If rs(4).Value = True Then
                    Dim SS As String
                    SS = IIf(IsDBNull(rs(5).Value), "", rs(5).Value)
                    Do While Len(SS) > 0
                        poc = Strings.Left(SS, 2)
                        S1 = Mid(SS, 3, 3)
                        K = (S1 - 1) \ 32 + 1
                        If Check1(poc).CheckState = 1 And K = Vybrata_banka(poc) Then
                            Volne_1(poc, (S1 - 1) Mod 32) = True
                        End If
                        SS = Mid(SS, 6)
                    Loop
                End If
                rs.MoveNext()
            End While
            If pouz1 Then
                For I = 0 To Check1.Count() - 1
                    If Check1(I).CheckState = 1 Then
                        For K = 0 To 31
                            If Volne_1(I, K) = False Then
                                ' The offset is converted back to a global position. For example,
                                ' bank 2 with free offset 12 gives (2 - 1) * 32 + 12 + 1 = 45.
                                ' Marking it taken keeps the second set from receiving the same
                                ' position.
                                Text9(I).Text = (Vybrata_banka(I) - 1) * 32 + K + 1
                                Volne_1(I, K) = True
                                ' Setting K to 33 ends the For loop after the first free offset,
                                ' so each entry gets one position.
                                K = 33
                            End If
                        Next
                    End If
                Next
            End If
            ' This runs after the first set has taken its positions, so for the same entry the two
            ' sets get different offsets in one bank.
            If pouz2 Then
                For I = 0 To Check1.Count() - 1
                    If Check1(I).CheckState = 1 Then
                        For K = 0 To 31
                            If Volne_1(I, K) = False Then
                                Text10(I).Text = (Vybrata_banka(I) - 1) * 32 + K + 1
                                Volne_1(I, K) = True
                                K = 33
                            End If
                        Next
                    End If
                Next
            End If
        End If
        rs.Close()
    End Sub
    Sub Najdi_rekurzivne(ByVal kolko As Byte, ByVal poz As Byte)
        Dim kol As Byte
        Dim I, J As Byte
        For I = 1 To 25
            kol = 0
            For J = 0 To Check1.Count() - 1
                If Check1(J).CheckState = 1 And poz + pozicie(J, I) <= 32 Then
                    kol += 1
                End If
            Next
        Next
    End Sub
    Private Sub Cmb_obmedzenia_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmb_obmedzenia.SelectedIndexChanged
        If Cmb_obmedzenia.Enabled = True Then
            ' The day checkboxes are usable only when a restriction other than the first item is
            ' selected. While the combo itself is disabled, their state is left alone.
            Chkpracdni.Enabled = Cmb_obmedzenia.SelectedIndex > 0
            Chksobota.Enabled = Cmb_obmedzenia.SelectedIndex > 0
            chknedela.Enabled = Cmb_obmedzenia.SelectedIndex > 0
        End If
    End Sub

    
    Private Sub cmbOdd_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbOdd.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Pressing Enter in the department combo moves focus to the OK button.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            cmdOK.Focus()
        End If
        KeyCode = 0
    End Sub
End Class
