' Shows a three-button choice dialog and reports the pressed button as 1, 2 or 3 in vysledok.
' Captions come from shared language strings at load, and closing without a button counts as 1.
Option Strict Off
Option Explicit On
Friend Class frmposielaniemena
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The caller sets -1 before showing the dialog, so FormClosing can tell that no button was
    ''' pressed.
    ''' </summary>
    Public vysledok As Short

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
        ' The assignment comes after Close, so the button's value replaces the 1 that FormClosing
        ' writes when it still finds -1.
        vysledok = 1
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
        vysledok = 2
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Me.Close()
        vysledok = 3
    End Sub

    Private Sub frmposielaniemena_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = prenoscpt
        ' Command1 shows the same cancel caption that frmPerson uses for cmdCancel.
        Me.Command1.Text = novyzamzrus
        Me.Command2.Text = prenoscmd2
        Me.Command3.Text = prenoscmd3

        Me.Label1.Text = prenoslabel1
    End Sub

    Private Sub frmposielaniemena_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' A close without a button choice (the caller's -1 still there), such as the title-bar
        ' button, counts as 1, the Command1 value.
        If vysledok = -1 Then vysledok = 1
        ' Cancel is written back unchanged, so this handler never stops the close.
        eventArgs.Cancel = Cancel
    End Sub
End Class
