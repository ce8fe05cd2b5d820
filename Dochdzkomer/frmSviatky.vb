' Shows the holiday records from the sviatky table in the grdSviatky flex grid and lets the user
' add, edit or delete them. Add and edit both open a modal frmSviatok dialog, while delete finds
' the selected date in the table, removes it and then refills the grid with LoadSviatky. On load,
' captions come from shared text variables, and the globals frmhesloktory, frmheslozmeny and
' iba_na_citanie decide whether the editing buttons stay enabled. A double click or the Enter key
' goes to the edit handler, and the Delete key goes to the delete handler.
Option Strict Off
Option Explicit On

Imports DAO
Partial Friend Class frmSviatky
    Inherits System.Windows.Forms.Form

    Private Sub Command3_Click()

    End Sub
    Private Sub cmdHelp_Click()

        On Error GoTo err_cmdHelp
        WebString = "\Help\stamps\Nastavenie.htm"
        frmHelp.zobraz_help()
        frmHelpMain.ShowDialog()
        Exit Sub

err_cmdHelp:
        msgbox1((text69), MsgBoxStyle.Exclamation, "")


    End Sub


    Private Sub cmdNovy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNovy.Click
        Dim frmSviatok As New frmSviatok()

        ' Add and edit use the same dialog class and differ here only in the caption they set.
        frmSviatok.Text = sviatkprid
        frmSviatok.ShowDialog()

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmSviatok.Dispose()
    End Sub
    Private Sub Command1_Click()

    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdOprav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOprav.Click

        Dim frmSviatok As New frmSviatok()

        frmSviatok.Text = sviatkoprav
        frmSviatok.ShowDialog()
        frmSviatok.Dispose()

    End Sub
    Private Sub cmdVymaz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVymaz.Click


        Dim datum As Date
        Dim RS As Recordset

        ' The prompt quotes whatever cell is current, before the column is forced to 0 below.
        If msgbox1((text57 & grdSviatky.Text & " ?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, (text61)) = MsgBoxResult.Yes Then
            RS = datadb.OpenRecordset("SELECT * FROM sviatky ORDER BY datum", RecordsetTypeEnum.dbOpenDynaset)

            'urci datum a cislo row
            grdSviatky.Col = 0
            ' The grid cell has no year, so "2000" is appended. The year passed to FindFirst is
            ' therefore always 2000.
            datum = DateValue(grdSviatky.Text & "2000")
            ' Jet date literals are month/day/year whatever the locale, so 24 December becomes
            ' #12/24/2000#.
            RS.FindFirst("datum = #" & Month(datum) & "/" & Microsoft.VisualBasic.Day(datum) & "/" & Year(datum) & "#")
            RS.Delete()
            RS.Close()
            ' The grid is refilled so that it shows the deletion.
            LoadSviatky()

        End If

    End Sub

    Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
        Me.Close()
    End Sub
    Private Sub frmSviatky_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Call LoadSviatky()
        ' Selects row 1 across all columns so that a whole row is highlighted.
        With Me.grdSviatky
            .Col = 0
            .Row = 1
            .ColSel = .Cols - 1
        End With
        Me.Text = sviatkycpt
        Me.cmdOK.Text = novyzamok
        Me.cmdZrus.Text = novyzamzrus
        Me.cmdNovy.Text = sviatkynovy
        Me.cmdoprav.Text = sviatkyoprav
        Me.cmdVymaz.Text = sviatkyvymaz

        'brat ohlad na stav na kartickach
        cmdOK.Enabled = True
        cmdNovy.Enabled = True
        cmdOprav.Enabled = True
        cmdVymaz.Enabled = True

        If frmhesloktory > 0 Or iba_na_citanie = False Then
            ' And binds tighter than Or, so the buttons are disabled when iba_na_citanie is False,
            ' or when frmhesloktory is nonzero and its frmheslozmeny entry is False.
            If frmheslozmeny(frmhesloktory) = False And Not frmhesloktory = 0 Or iba_na_citanie = False Then
                cmdOK.Enabled = False
                cmdNovy.Enabled = False
                cmdOprav.Enabled = False
                cmdVymaz.Enabled = False
            End If
        End If
    End Sub


    Private Sub grdSviatky_dblClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles grdSviatky.DblClick
        cmdOprav.Enabled = True
        cmdVymaz.Enabled = True

        ' This is the same test as in the load handler. If it passes, the two buttons are
        ' disabled. Otherwise the double click opens the edit dialog.
        If frmhesloktory > 0 Or iba_na_citanie = False Then
            If frmheslozmeny(frmhesloktory) = False And Not frmhesloktory = 0 Or iba_na_citanie = False Then
                cmdOprav.Enabled = False
                cmdVymaz.Enabled = False
            Else
                cmdOPrav_Click(cmdOprav, New System.EventArgs())
                Exit Sub
            End If
        Else
            cmdOPrav_Click(cmdOprav, New System.EventArgs())
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Enter and Delete act like the edit and delete buttons, and all other keys are ignored.
    ''' </summary>
    Private Sub grdSviatky_KeyDownEvent(ByVal eventSender As Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grdSviatky.KeyDownEvent
        Dim KeyCode As Short = eventArgs.keyCode

        Select Case KeyCode
            Case System.Windows.Forms.Keys.Enter
                cmdOPrav_Click(cmdOprav, New System.EventArgs())
                Exit Sub
            Case System.Windows.Forms.Keys.Delete
                cmdVymaz_Click(cmdVymaz, New System.EventArgs())
                Exit Sub
        End Select
    End Sub
End Class
