Option Strict Off
Option Explicit On
Partial Public Class frmNewPec
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Keeps the caret off fixed positions in the masked text, moving it in the direction of
    ''' travel. With Left it moves back, otherwise forward. Example: a caret at 7 inside the 5–9
    ''' block jumps to 10, or to 4 with Left.
    ''' </summary>
    Private Sub TextFix1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextFix1.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If TextFix1.SelectionStart = 2 Then
            If KeyCode = System.Windows.Forms.Keys.Left And KeyCode <> System.Windows.Forms.Keys.Back Then
                TextFix1.SelectionStart = 1
            Else
                TextFix1.SelectionStart = 3
            End If
        End If

        If TextFix1.SelectionStart = 12 Then
            If KeyCode = System.Windows.Forms.Keys.Left Then
                TextFix1.SelectionStart = 11
            Else
                TextFix1.SelectionStart = 13
            End If
        End If

        If TextFix1.SelectionStart >= 5 And TextFix1.SelectionStart < 10 Then
            If KeyCode = System.Windows.Forms.Keys.Left Then
                TextFix1.SelectionStart = 4
            Else
                TextFix1.SelectionStart = 10
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks two hour/minute pairs, read from 1-based positions 1, 4, 11 and 14. Any failed CShort
    ''' or out-of-range value ends at chyba1.
    ''' </summary>
    Private Sub TextFix1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextFix1.Leave

        On Error GoTo chyba1
        Dim hh As Object
        Dim mm As Object
        hh = CShort(Microsoft.VisualBasic.Left(TextFix1.Text, 2))
        mm = CShort(Mid(TextFix1.Text, 4, 2))

        If hh < 0 Or hh > 23 Then GoTo chyba1
        If mm < 0 Or mm > 59 Then GoTo chyba1

        hh = CShort(Mid(TextFix1.Text, 11, 2))
        mm = CShort(Mid(TextFix1.Text, 14, 2))

        If hh < 0 Or hh > 23 Then GoTo chyba1
        If mm < 0 Or mm > 59 Then GoTo chyba1


        Exit Sub
chyba1:
        ' Shows the message, returns focus to the editor and restores the grid cell from
        ' poslcol/poslrow.
        msgbox1(TEXT55, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        If TextFix1.Visible = True Then TextFix1.Focus()
        dbgDoch.Col = poslcol
        dbgDoch.Row = poslrow


    End Sub


    ''' <summary>
    ''' Asks for a date strictly after Datum, suggesting the next day. A blank answer returns "".
    ''' Unparseable input raises an error, and Resume asks again.
    ''' </summary>
    Function zistidatum1(ByVal Datum As Date) As String
        Dim pok As Boolean = True
        Dim datstr As String
        Dim vratdatum As String = ""
        On Error GoTo chyba
nast:
        datstr = InputBox(TEXT54, "", DateAdd(DateInterval.Day, 1, DateValue(Datum)))
        If datstr = "" Then Return vratdatum
        datstr = DateValue(datstr)
        If pok = True And DateValue(datstr) <= DateValue(Datum) Then GoTo nast
        Return datstr
chyba:
        Resume nast
    End Function


    ''' <summary>
    ''' With plus True the date must be later than Datum; with plus False the same day is also
    ''' accepted.
    ''' </summary>
    Private Function zistidatum(ByRef plus As Boolean, ByRef Datum As Date) As String
        On Error GoTo chyba
nast:
        Dim datstr As String
        datstr = InputBox(TEXT54, "", IIf(plus = True, DateAdd(DateInterval.Day, 1, DateValue(Datum)), DateValue(Datum)))

        ' A blank answer becomes Datum. With plus True that fails the check below, so the prompt
        ' repeats.
        If datstr = "" Then datstr = Datum
        datstr = DateValue(datstr)

        If plus = True And DateValue(datstr) <= DateValue(Datum) Then GoTo nast
        If plus = False And DateValue(datstr) < DateValue(Datum) Then GoTo nast

        Return datstr
chyba:
        Resume nast
    End Function


    Private Sub Textt1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Textt1.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the Shift/Control/Alt flags of KeyData into the low
        ' bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Call editkeycode(dbgDoch, Textt1, KeyCode, Shift, 0)

    End Sub


    ''' <summary>
    ''' Returns True when Pocet1 holds a non-negative number. Negative or unconvertible text falls
    ''' to nast, and preved_pov decides.
    ''' </summary>
    Private Function vypis1() As Boolean
        Dim pok As Boolean
        Dim i As Short
        Dim poc As Single
        pok = True
        On Error GoTo nast
        i = InStr(Pocet1.Text, ".")
        ' Replaces the first dot with a comma, so "1.5" becomes "1,5" before CSng.
        If i Then
            Pocet1.Text = Microsoft.VisualBasic.Left(Pocet1.Text, i - 1) & "," & Mid(Pocet1.Text, i + 1, Len(Pocet1.Text))
        End If

        poc = CSng(Pocet1.Text)
        If poc >= 0 Then Return pok

nast:

        If preved_pov(Pocet1.Text) = 0 Then
            msgbox1("Neplatny udaj", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Return False
        End If

        Return pok
    End Function
End Class
