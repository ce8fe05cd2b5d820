' A dialog that adds or edits one row of the DDPD table, which stores a day and month with a
' description, always saved with the fixed year 2000. The caption chooses the mode: ddpdprid adds
' a new row, any other caption edits the row whose date is selected in column 0 of
' frmDDPP.grdSviatky. In ddpdoprav mode the fields are filled from that grid row. OK validates the
' date, asks about empty fields, writes the row, calls posledna_zmena, reloads frmDDPP through
' LoadDDPD and sets FileDirty.
Option Strict Off
Option Explicit On

Friend Class frmddpdok
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the date is invalid, so callers stop; a parse error jumps to L0 and shows
    ''' text61j. The text becomes "dd.mm." plus "2000", so "24.12." is parsed as "24.12.2000".
    ''' Because 2000 is a leap year, 29.02. is accepted.
    ''' </summary>
    Private Function skontroluj_spravnost() As Boolean
        Dim vstup As Date
        On Error GoTo L0
        vstup = DateValue(VB6.Format(mebDatum.Text, "dd.mm.") & "2000")
        skontroluj_spravnost = False
        Exit Function
L0:
        skontroluj_spravnost = True
        msgbox1(text61j, 0, "", Nothing, Nothing)
    End Function

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim oprav_hl As Date
        Dim rs_ddpd As DAO.Recordset
        'skontrolovat správnosť
        If skontroluj_spravnost Then Exit Sub
        ' With no date, answering Yes returns to the field, and any other answer closes the form
        ' without saving.
        If Len(mebDatum.Text) = 0 Then
            Select Case msgbox1(text58j, vbYesNo + vbQuestion, text59j, Nothing, Nothing)
                Case MsgBoxResult.Yes
                    mebDatum.Focus()
                    Exit Sub
                Case Else
                    Me.Close()
                    Exit Sub
            End Select
        End If
        ' With no description, only Yes returns to the field; No goes on and saves an empty
        ' description.
        If Len(txtPopis.Text) = 0 Then
            Select Case msgbox1(text60j, vbYesNo + vbQuestion, text59j, Nothing, Nothing)
                Case MsgBoxResult.Yes
                    txtPopis.Focus()
                    Exit Sub
            End Select
        End If
        ''korekcie zoznamu sviatkov
        rs_ddpd = datadb.OpenRecordset("SELECT * FROM DDPD ORDER BY den", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The caption decides the mode; in edit mode the old date is rebuilt from the grid's
        ' column 0 text with the same year 2000.
        If Me.Text = ddpdprid Then
            rs_ddpd.AddNew()
        Else 'oprava sviatku
            frmDDPP.grdSviatky.Col = 0
            oprav_hl = DateValue(frmDDPP.grdSviatky.Text & "2000")
            ' DAO date literals are month/day/year, so "24.12." is searched as #12/24/2000#.
            rs_ddpd.FindFirst("den = #" & Month(oprav_hl) & "/" & Microsoft.VisualBasic.Day(oprav_hl) & "/" & Year(oprav_hl) & "#")
            rs_ddpd.Edit()
        End If
        rs_ddpd.Fields(0).Value = DateValue(VB6.Format(mebDatum.Text, "dd.mm.") & "2000")
        ' The description is cut to the field's defined size so that Update does not fail on long
        ' text.
        rs_ddpd.Fields(1).Value = Microsoft.VisualBasic.Left(txtPopis.Text, rs_ddpd.Fields(1).Size)
        rs_ddpd.Update()
        posledna_zmena()
        rs_ddpd.Close()
        ' The recordset is closed first, then frmDDPP re-reads the table to show the change.
        frmDDPP.LoadDDPD()
        Me.Close()
        FileDirty = True

    End Sub


    Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
        Me.Close()
    End Sub


    Private Sub frmddpdok_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' The Static flag limits filling to the first activation, so reactivation after a message
        ' box keeps the user's edits.
        Static nacitane As Boolean
        If Me.Text = ddpdoprav And Not nacitane Then
            nacitane = True
            With frmDDPP.grdSviatky
                .Col = 0
                mebDatum.Text = VB6.Format(.Text, "##.##.")
                .Col = 1
                txtPopis.Text = .Text
            End With
            ' Selects the six characters of "dd.mm." so that typing replaces the whole date.
            mebDatum.SelectionLength = 6
            mebDatum.Focus()
        End If
    End Sub

    Private Sub frmddpdok_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Captions come from shared text variables rather than fixed strings.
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
        ' Enter (13) moves to the description field.
        If KeyAscii = 13 Then txtPopis.Focus()
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub txtPopis_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPopis.Enter
        txtPopis.SelectionStart = 0
        txtPopis.SelectionLength = Len(txtPopis.Text)
    End Sub

    Private Sub txtPopis_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPopis.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter in the description moves focus to OK, so two Enter presses then save.
        If KeyAscii = 13 Then cmdOK.Focus()
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
End Class
