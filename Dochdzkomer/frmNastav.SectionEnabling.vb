' Turns groups of controls on the settings form on or off according to the working-time, shift and
' break options that are selected. The ConfMaskEdit procedures read option buttons and CheckSmeny
' and open only as many time-range rows as the chosen option allows. The procedures ending in
' Enabled switch a whole section from one Boolean and, for text boxes, also set the background to
' one of two OLE colour values. Several procedures write the same controls (chkPovolenyNadcas,
' chkAutoSumar, chkPovolenyPred, Combo1, Combo4, optPriNedodPracDoby), so whichever runs last
' decides their state.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmNastav
    Inherits Form

    Public WithEvents Label1 As Label
    Public WithEvents Label32 As Label
    Public WithEvents Label33 As Label
    Public WithEvents Label36 As Label
    Public WithEvents Label35 As Label
    Public WithEvents Label34 As Label
    Public WithEvents txtPlatenaPrestavka As TextBox
    Public WithEvents txtneplatprest As TextBox
    Public WithEvents Txtpoodracovani As TextBox
    Public WithEvents Label21 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Lblpoodpracovani As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Check1 As CheckBox
    Public WithEvents Check2 As CheckBox
    Public WithEvents Check3 As CheckBox
    Public WithEvents Check6 As CheckBox
    Public WithEvents Check7 As CheckBox
    Public WithEvents Check8 As CheckBox
    Public WithEvents Check10 As CheckBox
    ''' <summary>
    ''' These two are Labels despite their prefix, and PocitaniePriplatkovEnabled enables them
    ''' together with the matching time fields.
    ''' </summary>
    Public WithEvents chkPoobednajsia As Label
    Public WithEvents chkNocna As Label
    Public WithEvents chkPovolenyPred As CheckBox
    Public WithEvents chkAutoSumar As CheckBox
    Public WithEvents chkPovolenyNadcas As CheckBox
    Public WithEvents Combo1 As ComboBox
    Public WithEvents Combo4 As ComboBox

    ''' <summary>
    ''' Row 0 of the time ranges is always open, and each higher row opens only for the options that
    ''' include it.
    ''' </summary>
    Private Sub ConfMaskEditDenny()
        ' Procedura povoli, pripadne nepovoli zadavanie udajov do maskovanych poli (mieste prace) podla toho, co je
        ' zvolene za filter
        mebCasOd(0).Enabled = True
        mebCasDo(0).Enabled = True

        ' Example: with optSmena(1) checked, rows 0 and 1 are enabled and row 2 is disabled; with
        ' optSmena(2) checked, all three rows are enabled.
        mebCasOd(1).Enabled = (optSmena(1).Checked Or optSmena(2).Checked)
        mebCasDo(1).Enabled = (optSmena(1).Checked Or optSmena(2).Checked)

        mebCasOd(2).Enabled = optSmena(2).Checked
        mebCasDo(2).Enabled = optSmena(2).Checked

        ' These controls are re-enabled unconditionally here, undoing a disable done by
        ' ConfMaskEditIny or Ostatne2Enabled.
        chkPovolenyNadcas.Enabled = True
        chkAutoSumar.Enabled = True
        chkPovolenyPred.Enabled = True
        Combo1.Enabled = True
        Combo4.Enabled = True

        For i As Object = 0 To 3
            optPriNedodPracDoby(i).Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Same row pattern as ConfMaskEditDenny, driven by optPrestavka instead of optSmena.
    ''' </summary>
    Private Sub ConfMaskEditPrestavka()
        ' Procedura povoli, pripadne nepovoli zadavanie udajov do maskovanych poli (Prestavky) podla toho, co je
        ' zvolene za filter
        mebPrestavkaOd(0).Enabled = True
        mebPrestavkaDo(0).Enabled = True

        mebPrestavkaOd(1).Enabled = (optPrestavka(1).Checked Or optPrestavka(2).Checked)
        mebPrestavkaDo(1).Enabled = (optPrestavka(1).Checked Or optPrestavka(2).Checked)

        mebPrestavkaOd(2).Enabled = optPrestavka(2).Checked
        mebPrestavkaDo(2).Enabled = optPrestavka(2).Checked
    End Sub

    ''' <summary>
    ''' The mebInyCas rows are changed only when optPruzPracCas(1) is checked and CheckSmeny is
    ''' checked; otherwise they keep whatever state they had.
    ''' </summary>
    Private Sub ConfMaskEditIny()
        ' Procedura povoli, pripadne nepovoli zadavanie udajov do maskovanych poli (mieste prace) podla toho, co je
        ' zvolene za filter
        If optPruzPracCas(1).Checked Then
            ' Ak je zvolena smenova prevadzka povoli alebo nepovoli prislusne polia
            If CheckSmeny.CheckState = 1 Then
                mebInyCasOd(0).Enabled = True
                mebInyCasDo(0).Enabled = True
                ' Here optSmena(3) opens all three rows and optSmena(4) opens rows 0 and 1, so the
                ' index order is the reverse of ConfMaskEditDenny.
                mebInyCasOd(1).Enabled = (optSmena(4).Checked Or optSmena(3).Checked)
                mebInyCasDo(1).Enabled = (optSmena(4).Checked Or optSmena(3).Checked)
                mebInyCasOd(2).Enabled = optSmena(3).Checked
                mebInyCasDo(2).Enabled = optSmena(3).Checked

            End If

        End If

        'ak je vybrane pruzne nepovoli sa nic

        If optPruzPracCas(1).Checked And CheckSmeny.CheckState = 0 Then
            ' Flexible time without shifts locks the whole overtime and shortfall group, including
            ' all four optPriNedodPracDoby buttons.
            chkPovolenyNadcas.Enabled = False
            chkAutoSumar.Enabled = False
            chkPovolenyPred.Enabled = False
            Combo1.Enabled = False
            Combo4.Enabled = False

            For i As Object = 0 To 3
                optPriNedodPracDoby(i).Enabled = False
            Next

        Else
            'Inak sa povoli
            chkPovolenyNadcas.Enabled = True
            chkAutoSumar.Enabled = True
            chkPovolenyPred.Enabled = True
            Combo1.Enabled = True
            Combo4.Enabled = True

            For i As Object = 0 To 3
                optPriNedodPracDoby(i).Enabled = True
            Next
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other section procedures, this one changes no background colours.
    ''' </summary>
    Private Sub PocitaniePriplatkovEnabled(ByRef status As Boolean)
        mebPoobednajsiaOd.Enabled = status
        mebPoobednajsiaDo.Enabled = status
        chkPoobednajsia.Enabled = status

        mebNocnaOd.Enabled = status
        mebNocnaDo.Enabled = status
        chkNocna.Enabled = status


        Check1.Enabled = status
        Check2.Enabled = status
        Check3.Enabled = status
        Check6.Enabled = status
        Check7.Enabled = status
        Check8.Enabled = status
        Check10.Enabled = status
    End Sub

    ''' <summary>
    ''' With status True all three break rows open regardless of which optPrestavka is selected, so
    ''' ConfMaskEditPrestavka is what reapplies the option-based limits afterwards.
    ''' </summary>
    Private Sub NastaveniePrestavokEnabled(ByRef status As Boolean)

        optPrestavka(0).Enabled = status
        mebPrestavkaOd(0).Enabled = status
        mebPrestavkaDo(0).Enabled = status


        optPrestavka(1).Enabled = status
        mebPrestavkaOd(1).Enabled = status
        mebPrestavkaDo(1).Enabled = status

        optPrestavka(2).Enabled = status
        mebPrestavkaOd(2).Enabled = status
        mebPrestavkaDo(2).Enabled = status


        Label2.Enabled = status
        Label20.Enabled = status
        Lblpoodpracovani.Enabled = status
        txtneplatprest.Enabled = status

        If status = False Then
            ' Each text box pairs Enabled with one of two OLE colour values, the first for False
            ' and the second for True.
            txtneplatprest.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            txtneplatprest.BackColor = ColorTranslator.FromOle(-2147483643)
        End If

        Txtpoodracovani.Enabled = status

        If status = False Then
            Txtpoodracovani.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            Txtpoodracovani.BackColor = ColorTranslator.FromOle(-2147483643)
        End If


        txtPlatenaPrestavka.Enabled = status

        If status = False Then
            txtPlatenaPrestavka.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            txtPlatenaPrestavka.BackColor = ColorTranslator.FromOle(-2147483643)
        End If

        Label6.Enabled = status
        Label21.Enabled = status
        Label19.Enabled = status

    End Sub

    ''' <summary>
    ''' Switches the workload, interval and Text1 to Text5 section; the combo boxes and labels only
    ''' change Enabled, while the text boxes also get the matching background.
    ''' </summary>
    Private Sub Ostatne1Enabled(ByRef status As Boolean)
        txtPracUvazok.Enabled = status
        Label4.Enabled = status
        Label1.Enabled = status

        Label27.Enabled = status
        Label37.Enabled = status
        Label38.Enabled = status
        Label39.Enabled = status

        IntervalPD(0).Enabled = status
        IntervalPD(1).Enabled = status
        IntervalPD(2).Enabled = status


        If status = False Then
            txtPracUvazok.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            txtPracUvazok.BackColor = ColorTranslator.FromOle(-2147483643)
        End If

        txtIntervalPracDoby.Enabled = status

        If status = False Then
            txtIntervalPracDoby.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            txtIntervalPracDoby.BackColor = ColorTranslator.FromOle(-2147483643)
        End If

        Label30.Enabled = status
        Label31.Enabled = status
        Label33.Enabled = status
        Label5.Enabled = status
        Label26.Enabled = status
        Label32.Enabled = status
        Label35.Enabled = status
        Label36.Enabled = status
        Label34.Enabled = status

        Text2.Enabled = status
        Text3.Enabled = status
        Combo5.Enabled = status

        Text4.Enabled = status
        Combo6.Enabled = status

        Text5.Enabled = status
        Combo7.Enabled = status

        Text1.Enabled = status

        If status = False Then
            Text1.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            Text1.BackColor = ColorTranslator.FromOle(-2147483643)
        End If

        If status = False Then
            Text2.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            Text2.BackColor = ColorTranslator.FromOle(-2147483643)
        End If

        If status = False Then
            Text3.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            Text3.BackColor = ColorTranslator.FromOle(-2147483643)
        End If


        If status = False Then
            Text4.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            Text4.BackColor = ColorTranslator.FromOle(-2147483643)
        End If

        If status = False Then
            Text5.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            Text5.BackColor = ColorTranslator.FromOle(-2147483643)
        End If

        ' txtdpoodpr gets its colour before its Enabled change; the order has no effect on the
        ' result.
        If status = False Then
            txtdpoodpr.BackColor = ColorTranslator.FromOle(-2147483644)
        Else
            txtdpoodpr.BackColor = ColorTranslator.FromOle(-2147483643)
        End If


        txtdpoodpr.Enabled = status


    End Sub

    ''' <summary>
    ''' Covers the same five controls as ConfMaskEditIny but leaves optPriNedodPracDoby alone.
    ''' </summary>
    Private Sub Ostatne2Enabled(ByRef status As Boolean)
        chkPovolenyNadcas.Enabled = status
        chkAutoSumar.Enabled = status
        chkPovolenyPred.Enabled = status
        Combo1.Enabled = status
        Combo4.Enabled = status

    End Sub


    ''' <summary>
    ''' Because status is ByRef, setting it to False below also changes the caller's variable.
    ''' </summary>
    Private Sub Ostatne3Enabled(ByRef status As Boolean)
        Check4.Enabled = status
        Check9.Enabled = status

        ' Flexible time without shifts forces the shortfall options off even when the caller
        ' passed True.
        If optDennyPracCas.Checked = False And optPruzPracCas(1).Checked And CheckSmeny.CheckState = 0 Then
            status = False
        End If

        For i As Object = 0 To 3
            optPriNedodPracDoby(i).Enabled = status
        Next

        If optDennyPracCas.Checked = False And optPruzPracCas(1).Checked Then
            ' Check4 stays enabled only if status is still True and Check5 is checked; otherwise
            ' the earlier assignment stands.
            Check4.Enabled = (status And Check5.CheckState = 1)


        End If

        If optDennyPracCas.Checked = False And optPruzPracCas(1).Checked Then
            ' CBool maps Unchecked to False and both Checked and Indeterminate to True.
            Check5.Enabled = CBool(chkMenit(6).CheckState)
        Else
            Check5.Enabled = False
        End If
    End Sub

    Public Sub ShowSkupiny()
        ' The VB6 Format pattern writes today's date as day, month and four-digit year separated
        ' by dots.
        mebZmenyOd.Text = VB6.Format(Now, "dd.mm.yyyy")
        frmMain.ShowGroups(TreeView1, Nothing, Nothing, Nothing)
        ' Calling the handler directly with no event arguments makes the form react as if a tree
        ' node had just been selected.
        TreeView1_AfterSelect(TreeView1, Nothing)
    End Sub

    Public Sub ShowZamestnanci()
        lstPersons.Items.Clear()
        ' The text from the eighth character of the selected node's Tag is pasted into the WHERE
        ' clause, so the Tag must hold a valid condition from that position and a node must be
        ' selected, or SelectedNode is Nothing and this line throws.
        Dim zamestnanci As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 AND " + Mid(CStr(TreeView1.SelectedNode.Tag), 8) + " ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' An empty result leaves the list cleared and closes the recordset before returning.
        If zamestnanci.EOF Then zamestnanci.Close() : Exit Sub

        Do While Not zamestnanci.EOF
            ' Only the first field of each row is shown, in Name1 order.
            lstPersons.Items.Add(zamestnanci.Fields(0).Value)
            zamestnanci.MoveNext()
        Loop
        zamestnanci.Close()

    End Sub


End Class
