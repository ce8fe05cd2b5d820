' Enables, disables, shows and relabels the settings-form controls for three work-time schemes:
' daily, other (with flexible sub-modes) and weekly. PrepniPracovnyCas is the entry point. It
' restores shared defaults, then opens the group for whichever scheme option is checked and closes
' the other two through the *Enabled helpers. A group opens only when its chkMenit gate checkbox
' is checked: index 0 for daily, 2 for other and 7 for weekly. Enabling the other group hands off
' to PrepniPruznyCas, which resets that group to disabled and then reopens controls for
' optPruzPracCas(0), Option2 or neither.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmNastav
    Inherits System.Windows.Forms.Form
#Region "riadenie checkboxov,optionbuttonov na frmdennypraccas,invypraccas,tydennypraccas"
    Public WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape10 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape14 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape12 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    ''' <summary>
    ''' Toggles the weekly group: status drives the seven CasOd/CasDo/Check11 rows and the index-1
    ''' label set, while status2 drives only chkMenit(7), the gate for this group. In weekly mode
    ''' with chkMenit(7) unchecked, PrepniPracovnyCas passes (False, True), so the rows lock but the
    ''' gate stays clickable; the other modes pass (False, False).
    ''' </summary>
    Public Sub TyzdenyCasEnabled(ByVal status As Boolean, ByVal status2 As Boolean)
        Dim i As Short

        For i = 0 To 6
            CasOd(i).Enabled = status
            CasDo(i).Enabled = status
            Check11(i).Enabled = status
        Next i
        ' Index 1 of Text6_1, Label40 and Label43 belongs to the weekly group; DennyPracCasEnabled
        ' uses index 0.
        Text6_1(1).Enabled = status
        Label40(1).Enabled = status
        Label43(1).Enabled = status
        chkMenit(7).Enabled = status2
    End Sub
    ''' <summary>
    ''' Same pattern for Text9/Text10: status sets Enabled and swaps the background between two OLE
    ''' system colors, one used when disabled and one when enabled. status2 controls chkMenit(8) on
    ''' its own.
    ''' </summary>
    Private Sub NutnyEnabled(ByVal status As Boolean, ByVal status2 As Boolean)
        Text9.Enabled = status
        If status = False Then
            Text9.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000004)
        Else
            Text9.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        End If
        If status = False Then
            Text10.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000004)
        Else
            Text10.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        End If
        Text10.Enabled = status
        chkMenit(8).Enabled = status2
    End Sub

    Private Sub PrepniPracovnyCas()
        ' Restores defaults first, because PrepniPruznyCas may have relabeled Check4 and the two
        ' chkPovoleny boxes, hidden Combo1, Combo4 and chkPovolenyPred, and disabled chkMenit(5).
        ' Without this reset, those changes would persist after switching schemes.
        Check4.Enabled = True
        Check9.Enabled = True
        Check4.Text = moddennypraccas.nastavcheck4
        chkPovolenyNadcas.Text = moddennypraccas.naatsvachkPovolenyNadcas
        chkPovolenyPred.Text = moddennypraccas.nastavchkPovolenyPred
        Combo1.Visible = True
        Combo4.Visible = True
        chkPovolenyPred.Visible = True
        chkMenit(5).Enabled = True
        chkMenit(6).Enabled = True
        '-------------------------
        If optDennyPracCas.Checked = True Then
            InyPracCasEnabled(False)
            TyzdenyCasEnabled(False, False)
            If chkMenit(0).CheckState = CheckState.Checked Then
                DennyPracCasEnabled(True)
            Else
                DennyPracCasEnabled(False)
            End If
        End If
        ' InyPracCasEnabled runs before the other groups are closed. The later calls do not undo
        ' it, because the daily group uses optSmena(0-2) and this group uses optSmena(3-5).
        If optInyPracCas.Checked = True Then
            If chkMenit(2).CheckState = CheckState.Checked Then
                InyPracCasEnabled(True)
            Else
                InyPracCasEnabled(False)
            End If
            DennyPracCasEnabled(False)
            TyzdenyCasEnabled(False, False)

        End If
        If optTyzdeniPracCas.Checked = True Then
            If chkMenit(7).CheckState = CheckState.Checked Then
                TyzdenyCasEnabled(True, True)
            Else
                TyzdenyCasEnabled(False, True)
            End If
            InyPracCasEnabled(False)
            DennyPracCasEnabled(False)
        End If
    End Sub
    ''' <summary>
    ''' Toggles the daily group: shift options 0-2, their from/to mask editors, the seven day
    ''' checkboxes and the index-0 label set. The Object loop variable relies on late binding under
    ''' Option Strict Off. ConfMaskEditDenny is called only when the group is being enabled.
    ''' </summary>
    Private Sub DennyPracCasEnabled(ByRef status As Boolean)
        Dim i As Object
        For i = 0 To 2
            optSmena(i).Enabled = status
            mebCasOd(i).Enabled = status
            mebCasDo(i).Enabled = status
        Next i
        For i = 0 To 6
            chkDniDennyPracCas(i).Enabled = status
        Next i

        Text6_1(0).Enabled = status
        Label40(0).Enabled = status
        Label43(0).Enabled = status
        If status Then ConfMaskEditDenny()
    End Sub
    ''' <summary>
    ''' Toggles Label50, Label51 and Text8 together, giving Text8 the matching enabled or disabled
    ''' background color.
    ''' </summary>
    Private Sub dovolenka_nasobok(ByRef status As Boolean)
        Label50.Enabled = status
        Label51.Enabled = status
        Text8.Enabled = status
        If status = True Then
            Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        Else
            Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000004)
        End If
    End Sub
    ''' <summary>
    ''' Sets every control of the other-time group to status. When enabling, it then lets
    ''' PrepniPruznyCas narrow that down to the current flexible sub-mode before ConfMaskEditIny
    ''' runs.
    ''' </summary>
    Private Sub InyPracCasEnabled(ByRef status As Boolean)
        txtPruzPracCas(0).Enabled = status
        optPruzPracCas(0).Enabled = status
        optPruzPracCas(1).Enabled = status
        Option2.Enabled = status
        Label23.Enabled = status
        Label22.Enabled = status
        Label24.Enabled = status
        Label25.Enabled = status
        Dim i As Object
        For i = 0 To 3
            PPT(i).Enabled = status
        Next i
        CheckSmeny.Enabled = status
        '---------------------------
        If status = True Then
            txtPruzPracCas(0).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        Else
            txtPruzPracCas(0).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000004)
        End If
        For i = 3 To 5
            optSmena(i).Enabled = status
        Next i
        For i = 0 To 2
            mebInyCasOd(i).Enabled = status
            mebInyCasDo(i).Enabled = status
        Next i
        For i = 0 To 6
            chkDniInyPracCas(i).Enabled = status
        Next i

        ' Check5 is always disabled here; only the final branch of PrepniPruznyCas enables it
        ' again.
        Check5.Enabled = False
        If status = True Then
            PrepniPruznyCas()
            ConfMaskEditIny()
        End If
    End Sub
    ''' <summary>
    ''' Reopens the other-time group according to its sub-mode. It starts from a baseline where the
    ''' text box, PPT options, CheckSmeny, shift options 3-5, time editors and day checkboxes are
    ''' all disabled, and each branch then enables what its mode needs.
    ''' </summary>
    Private Sub PrepniPruznyCas()
        'pridane
        Check4.Text = moddennypraccas.nastavcheck4
        Check4.Enabled = True
        Check9.Enabled = True
        Dim i As Object
        Dim status As Object
        ' status is fixed at False, so the baseline always closes these controls and applies the
        ' disabled background.
        status = False
        txtPruzPracCas(0).Enabled = status
        For i = 0 To 3
            PPT(i).Enabled = status
        Next i
        CheckSmeny.Enabled = status
        If status = True Then
            txtPruzPracCas(0).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        Else
            txtPruzPracCas(0).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000004)
        End If
        For i = 3 To 5
            optSmena(i).Enabled = status
        Next i

        For i = 0 To 2
            mebInyCasOd(i).Enabled = status
            mebInyCasDo(i).Enabled = status
        Next i
        For i = 0 To 6
            chkDniInyPracCas(i).Enabled = status
        Next i
        Combo1.Visible = True
        chkPovolenyPred.Visible = True
        ' optPruzPracCas(0) mode: only txtPruzPracCas(0) and, when chkMenit(2) is checked, the day
        ' checkboxes are editable. Shifts and times stay locked, Combo1 and chkPovolenyPred are
        ' hidden, and the overtime and shortfall controls are enabled.
        If optPruzPracCas(0).Checked = True Then
            txtPruzPracCas(0).Enabled = True
            txtPruzPracCas(0).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
            CheckSmeny.Enabled = False
            Combo1.Visible = False
            chkPovolenyNadcas.Text = moddennypraccas.frmnastavtext2
            chkPovolenyPred.Visible = False

            For i = 0 To 6
                ' IIf returns Object, which Option Strict Off lets be assigned to Enabled.
                ' Example: with chkMenit(2) unchecked, all seven boxes get False.
                chkDniInyPracCas(i).Enabled = IIf(chkMenit(2).CheckState = CheckState.Checked, True, False)
            Next i

            For i = 3 To 5
                optSmena(i).Enabled = False
            Next i

            For i = 0 To 2
                mebInyCasOd(i).Enabled = False
                mebInyCasDo(i).Enabled = False
            Next i
            '------------------
            chkPovolenyNadcas.Enabled = True
            chkAutoSumar.Enabled = True
            chkPovolenyPred.Enabled = True
            Combo1.Enabled = True
            Combo4.Enabled = True
            '------------------------
            For i = 0 To 3
                optPriNedodPracDoby(i).Enabled = True
            Next i

        ElseIf Option2.Checked = True Then
            chkPovolenyNadcas.Text = moddennypraccas.frmnastavtext3
            chkPovolenyPred.Text = moddennypraccas.frmnastavtext4

            For i = 0 To 3
                PPT(i).Enabled = True
            Next i
            Combo1.Visible = False
            Combo4.Visible = False
            CheckSmeny.Enabled = False


            For i = 0 To 6
                chkDniInyPracCas(i).Enabled = IIf(chkMenit(2).CheckState = CheckState.Checked, True, False)
            Next i

            For i = 3 To 5
                optSmena(i).Enabled = False
            Next i
            For i = 0 To 2
                mebInyCasOd(i).Enabled = False
                mebInyCasDo(i).Enabled = False
            Next i
            '------------------
            chkPovolenyNadcas.Enabled = True
            chkAutoSumar.Enabled = True
            chkPovolenyPred.Enabled = True
            Combo1.Enabled = True
            Combo4.Enabled = True
            '------------------------
            For i = 0 To 3
                optPriNedodPracDoby(i).Enabled = True
            Next i
        Else

            ' Neither sub-mode applies, so this is the shift-based setup. CheckSmeny and the day
            ' checkboxes open only when chkMenit(2) is checked.
            txtPruzPracCas(0).Enabled = False
            txtPruzPracCas(0).BackColor = System.Drawing.ColorTranslator.FromOle(&H80000004)
            If chkMenit(2).CheckState = CheckState.Checked Then
                CheckSmeny.Enabled = True
                For i = 0 To 6
                    chkDniInyPracCas(i).Enabled = True
                Next i
            End If
            ' Check5 is enabled, then closed again along with Check4 if it is unchecked, so it
            ' stays usable only while already checked.
            Check5.Enabled = True
            Check4.Text = moddennypraccas.frmnastavtext1
            If Check5.CheckState = 0 Then
                Check4.Enabled = False
                Check5.Enabled = False
            End If
            ' With shifts on and the gate checked, shift options 3-5 open and ConfMaskEditIny
            ' runs. With shifts on but chkMenit(2) unchecked, nothing else changes and the
            ' controls keep their earlier state. With shifts off, the shift, time, overtime and
            ' shortfall controls all close, along with chkMenit(5), which PrepniPracovnyCas
            ' re-enables on its next run.
            If CheckSmeny.CheckState = 1 Then
                If chkMenit(2).CheckState = 1 Then
                    For i = 3 To 5
                        optSmena(i).Enabled = True
                    Next i
                    '----------------------
                    ConfMaskEditIny()
                End If

            Else
                For i = 3 To 5
                    optSmena(i).Enabled = False
                Next i

                For i = 0 To 2
                    mebInyCasOd(i).Enabled = False
                    mebInyCasDo(i).Enabled = False
                Next i

                chkPovolenyNadcas.Enabled = False
                chkAutoSumar.Enabled = False
                chkPovolenyPred.Enabled = False
                Combo1.Enabled = False
                Combo4.Enabled = False
                For i = 0 To 3
                    optPriNedodPracDoby(i).Enabled = False
                Next i
                chkMenit(5).Enabled = False
            End If
        End If
    End Sub

#End Region
End Class
