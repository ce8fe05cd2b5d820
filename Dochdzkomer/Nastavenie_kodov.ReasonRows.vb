' A Windows Forms dialog that shows export settings in tabs: fixed rows built in the designer,
' plus rows created at run time from an array of reason entries. Pridaj_do_jednotlivych fills the
' two-dimensional arrays frame_ost, option1_ost, option2_ost, Text1_ost and check1_ost, indexed by
' group and row, with new controls whose values come from each entry. The OK button first checks
' the 32 designer rows, then kontroluj, then saves with savetable and makes frmDovod refresh
' before closing. Cancel closes without saving.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Nastavenie_kodov
    Inherits System.Windows.Forms.Form
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' The designer control arrays also act as style templates: the run-time rows copy the back
    ''' colours of their item 15, or item 1 for Check1.
    ''' </summary>
    Public WithEvents Check1 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Check2 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Frame3 As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Option2 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents _frame5_4 As System.Windows.Forms.Panel
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' Element 0 of typodchodov only carries the count in pocet; the row data sits at indices 1 to
    ''' pocet + 1, so loop row a reads typodchodov(a + 1). The ktore argument picks the tab page and
    ''' the first index of the control arrays.
    ''' </summary>
    Private Sub Pridaj_do_jednotlivych(ByRef typodchodov() As dovododchodu, ByRef ktore As Short, ByRef parent_Renamed As System.Windows.Forms.Control)
        ' A pocet of -1 means the group has no entries, so its tab at index 2 + ktore is removed
        ' and the loop below runs zero times.
        If typodchodov(0).pocet = -1 Then
            SSTab1.TabPages.Remove(SSTab1.TabPages.Item(2 + ktore))
        End If
        ' Moves the selection away from the first tab to the second.
        If SSTab1.SelectedIndex = 0 Then SSTab1.SelectedIndex = 1
        ' Each row is placed 280 twips below the previous one, starting at 760 twips, so row 2
        ' sits at 760 + 560 = 1320 twips.
        For a As Short = 0 To typodchodov(0).pocet
            ' A borderless panel holds the two small option checkboxes, so their positions are
            ' relative to the panel and not to the tab page.
            Me.frame_ost(ktore, a) = New Panel
            frame_ost(ktore, a).Name = "Frame_" & CStr(ktore) & "_" & CStr(a)
            parent_Renamed.Controls.Add(Me.frame_ost(ktore, a))
            With Me.frame_ost(ktore, a)
                .BorderStyle = System.Windows.Forms.BorderStyle.None
                .Height = VB6.TwipsToPixelsY(255)
                .Left = VB6.TwipsToPixelsX(120)
                .Top = VB6.TwipsToPixelsY(760 + a * 280)
                .Width = VB6.TwipsToPixelsX(855)
                .Visible = True
                ' The panel, check1 and the text box take tab indices a*3, a*3+1 and a*3+2, so
                ' focus moves through each row before the next one.
                .TabIndex = a * 3
                .BackColor = Frame3.Item(15).BackColor
            End With
            Me.option2_ost(ktore, a) = New CheckBox
            option2_ost(ktore, a).Name = "option2_" & CStr(ktore) & "_" & CStr(a)
            Me.frame_ost(ktore, a).Controls.Add(Me.option2_ost(ktore, a))
            With Me.option2_ost(ktore, a)
                .Height = VB6.TwipsToPixelsY(255)
                .Left = VB6.TwipsToPixelsX(600)
                .Top = 0
                .Width = VB6.TwipsToPixelsX(255)
                .TabIndex = 1
                .Visible = True
                .Checked = IIf(typodchodov(a + 1).export_option2, CheckState.Checked, CheckState.Unchecked)
                .BackColor = Option2.Item(15).BackColor
            End With
            Me.option1_ost(ktore, a) = New CheckBox
            option1_ost(ktore, a).Name = "option1_" & CStr(ktore) & "_" & CStr(a)
            Me.frame_ost(ktore, a).Controls.Add(Me.option1_ost(ktore, a))
            With Me.option1_ost(ktore, a)
                .Height = VB6.TwipsToPixelsY(255)
                .Left = VB6.TwipsToPixelsX(120)
                .Top = 0
                .Width = VB6.TwipsToPixelsX(255)
                .TabIndex = 2
                .Checked = IIf(typodchodov(a + 1).export_option1, CheckState.Checked, CheckState.Unchecked)
                .Visible = True
                .BackColor = Option1.Item(15).BackColor
            End With
            Me.Text1_ost(ktore, a) = New TextBox
            Me.Text1_ost(ktore, a).Name = "Text1_" & CStr(ktore) & "_" & CStr(a)
            ' The text box and check1 are added to the tab page itself, not to the row panel, and
            ' line up with it through the same Top value.
            parent_Renamed.Controls.Add(Me.Text1_ost(ktore, a))
            With Me.Text1_ost(ktore, a)
                .Height = VB6.TwipsToPixelsY(240)
                .Left = VB6.TwipsToPixelsX(1800)
                .TabIndex = 3
                .Top = VB6.TwipsToPixelsY(760 + a * 280)
                .Width = VB6.TwipsToPixelsX(1215)
                .TabIndex = a * 3 + 2
                .Visible = True
                .Text = typodchodov(a + 1).export_Text1
                .BackColor = Text1.Item(15).BackColor
            End With
            Me.check1_ost(ktore, a) = New CheckBox
            check1_ost(ktore, a).Name = "check1_" & CStr(ktore) & "_" & CStr(a)
            parent_Renamed.Controls.Add(Me.check1_ost(ktore, a))
            With Me.check1_ost(ktore, a)
                ' The leading spaces push the description past the part of the page where the
                ' checkbox overlaps the text box at 1800 twips.
                .Text = "                                 " & typodchodov(a + 1).popis
                .Height = VB6.TwipsToPixelsY(255)
                .Left = VB6.TwipsToPixelsX(1320)
                .TabIndex = 84
                .Top = VB6.TwipsToPixelsY(760 + a * 280)
                .Width = VB6.TwipsToPixelsX(4455)
                .TabIndex = a * 3 + 1
                .Visible = True
                .Checked = IIf(typodchodov(a + 1).export_check1, CheckState.Checked, CheckState.Unchecked)
                check1_ost(ktore, a).BackColor = Check1.Item(1).BackColor
            End With
        Next a
    End Sub
    Private Sub TabStrip2_Click()
    End Sub
    Private Sub ImageCombo1_Change(ByRef index As Short)

    End Sub
    ''' <summary>
    ''' The help page is chosen through the shared WebString before zobraz_help is called. Any error
    ''' along the way shows the text69 message instead of the dialog.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        On Error GoTo err_cmdhelp
        WebString = "\Help\Okna\Pre_export_do_PaM.htm"
        My.Forms.frmHelp.zobraz_help()
        My.Forms.frmHelp.Width = VB6.TwipsToPixelsX(5500)
        My.Forms.frmHelp.Height = VB6.TwipsToPixelsY(3500)
        My.Forms.frmHelp.ShowDialog()
        Exit Sub
err_cmdhelp:
        msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim a As Object

        ' Only the 32 designer rows are checked here: a checked Check2 with an empty Text1 stops
        ' the save and puts focus on that field.
        For a = 0 To 31
            If Check2.Item(a).CheckState = CheckState.Checked And Text1.Item(a).Text = "" Then
                msgbox1("Prázdná kolónka", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                Text1.Item(a).Focus()
                Exit Sub
            End If
        Next a

        ' Nothing is saved unless kontroluj passes. After saving, frmDovod is flagged as changed
        ' and its Command6_Click is run so it reloads.
        If Not kontroluj() Then Exit Sub
        savetable()
        My.Forms.frmDovod.zmena = True
        My.Forms.frmDovod.Command6_Click(Nothing, New System.EventArgs())
        Me.Close()
    End Sub
    Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdzrus.Click
        Me.Close()
    End Sub


End Class
