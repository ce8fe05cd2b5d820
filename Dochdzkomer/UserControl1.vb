Imports System.Runtime.InteropServices
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Public Class UserControl1

    Event KeyDown(ByVal Sender As Object, ByVal e As KeyDownEventArgs)
    Event KeyUp(ByVal Sender As Object, ByVal e As KeyUpEventArgs)
    Event KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs)
    Event Click(ByVal Sender As Object, ByVal e As EventArgs)
    Event DblClick(ByVal Sender As Object, ByVal e As EventArgs)
    Event DropDown(ByVal Sender As Object, ByVal e As EventArgs)

    Private s1 As String
    ''' <summary>
    ''' Maximum list length passed to the popup; 0 means not set, so show_s skips nastav_dlzku and
    ''' the popup keeps its own length.
    ''' </summary>
    Private dlzka As Int16 = 0

    ''' <summary>
    ''' Popup list form; frcombo2 is a second instance wired to it as its parent in
    ''' UserControl_Initialize.
    ''' </summary>
    Dim frcombo1 As frmcombo1
    Dim frcombo2 As frmcombo1

    Public Sub clear()
        frcombo1.clear()
    End Sub

    ''' <summary>
    ''' When plus is omitted, 0 is passed as the item's extra value.
    ''' </summary>
    Public Sub Additem(ByRef x1 As String, Optional ByRef plus As Object = Nothing)
        frcombo1.Additem(x1, IIf(IsNothing(plus), 0, plus))
    End Sub

    ''' <summary>
    ''' The button only raises DropDown; the host must call show_s to actually display the list.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        RaiseEvent DropDown(Me, Nothing)
    End Sub

    Private Sub Text1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Click
    End Sub

    Private Sub Text1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.DoubleClick
        RaiseEvent DblClick(Me, Nothing)
    End Sub

    Public Sub nastav_dlzku(ByVal value As Int16)
        dlzka = value
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        Dim KeyCode As Int16 = eventArgs.KeyCode
        ' KeyData keeps the modifier flags above the low 16 bits (Shift &H10000, Control &H20000,
        ' Alt &H40000), so integer division yields a VB6-style mask: Ctrl+A gives KeyData &H20041,
        ' Shift 2, KeyCode 65.
        Dim Shift As Int16 = eventArgs.KeyData \ &H10000
        RaiseEvent KeyDown(Me, New KeyDownEventArgs(KeyCode, Shift))
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim pressArgs As New KeyPressEventArgs(KeyAscii)
        ' Handlers may change pressArgs.KeyAscii, and the changed value is written back into the
        ' real key event.
        RaiseEvent KeyPress(Me, pressArgs)
        KeyAscii = pressArgs.KeyAscii
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A handler that sets KeyAscii to 0 swallows the keystroke.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        Dim KeyCode As Int16 = eventArgs.KeyCode
        Dim Shift As Int16 = eventArgs.KeyData \ &H10000
        RaiseEvent KeyUp(Me, New KeyUpEventArgs(KeyCode, Shift))
    End Sub

    ''' <summary>
    ''' Builds and links both popup forms; it must run before clear, Additem, show_s or the hide and
    ''' close methods, which use frcombo1 without a null check.
    ''' </summary>
    Private Sub UserControl_Initialize()
        frcombo1 = New frmcombo1()
        frcombo2 = New frmcombo1()
        frcombo1.parentfrcombo = frcombo2
        frcombo2.childfrcombo = frcombo1
        frcombo1.usercontroll1 = Me
    End Sub

    Private Sub UserControl1_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Command1.Height = Me.Height
        Text1.Height = Me.Height
        ' The button occupies the rightmost 300 twips and the text box fills the rest: at 15 twips
        ' per pixel a 120-pixel control is 1800 twips, so the text box gets 1500 twips, or 100
        ' pixels, and the button starts there.
        Text1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 300)
        Command1.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - 300)
    End Sub

    Public Overrides Property Text() As String
        Get
            Return Text1.Text
        End Get
        Set(ByVal Value As String)
            Text1.Text = Value
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Return Text1.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            Text1.ReadOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Another name for Text; reads and writes the same text box.
    ''' </summary>
    Public Property UserControl() As String
        Get
            Return Text1.Text
        End Get
        Set(ByVal Value As String)
            Text1.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the text this way also raises Click, so handlers react as if the user had picked the
    ''' value.
    ''' </summary>
    Public WriteOnly Property nast_text() As String
        Set(ByVal Value As String)
            Text = Value
            RaiseEvent Click(Me, Nothing)
        End Set
    End Property

    Public Sub refresh_combo_pod(ByRef poznamka As Boolean)
        frcombo1.refresh_combo_pod(poznamka)
    End Sub

    ''' <summary>
    ''' Places the popup at the given coordinates and asks it to position itself on the entry
    ''' matching the current text.
    ''' </summary>
    Public Sub show_s(ByRef top1 As Short, ByRef left1 As Short, Optional ByRef modal As Object = Nothing)
        frcombo1.Left = left1
        frcombo1.Top = top1
        Dim x1 As Short
        Dim s1 As String
        s1 = Text1.Text
        ' InStr is 1-based and returns 0 when " - " is absent, so "12 - Name" becomes "12", while
        ' text without the separator is passed whole.
        x1 = InStr(s1, " - ")
        If x1 > 0 Then
            s1 = Strings.Left(s1, x1 - 1)
        End If
        frcombo1.nastav_poziciu(s1)
        If dlzka <> 0 Then
            frcombo1.nastav_dlzku(dlzka)
        End If
        If IsNothing(modal) Then frcombo1.Show() Else frcombo1.Show()
        frcombo1.usercontroll1 = Me
    End Sub

    ''' <summary>
    ''' Only hides the forms, so a later show_s can reuse them; UserControl_unload closes them
    ''' instead.
    ''' </summary>
    Public Sub UserControl_unvisible()
        frcombo1.Visible = False
        frcombo2.Visible = False
    End Sub

    Public Sub UserControl_unload()
        frcombo1.Close()
        frcombo2.Close()
    End Sub

    ''' <summary>
    ''' KeyAscii is a public mutable field so KeyPress handlers can replace or cancel the character.
    ''' </summary>
    <ProgId("KeyPressEventArgs_NET.KeyPressEventArgs")> Public NotInheritable Class KeyPressEventArgs
        Inherits System.EventArgs
        Public KeyAscii As Short
        Public Sub New(ByRef KeyAscii As Short)
            MyBase.New()
            Me.KeyAscii = KeyAscii
        End Sub
    End Class

    ''' <summary>
    ''' Carries the VB6-style key code and modifier mask computed in Text1_KeyUp.
    ''' </summary>
    <ProgId("KeyUpEventArgs_NET.KeyUpEventArgs")> Public NotInheritable Class KeyUpEventArgs
        Inherits System.EventArgs
        Public KeyCode As Short
        Public Shift As Short
        Public Sub New(ByRef KeyCode As Short, ByRef Shift As Short)
            MyBase.New()
            Me.KeyCode = KeyCode
            Me.Shift = Shift
        End Sub
    End Class

    <ProgId("KeyDownEventArgs_NET.KeyDownEventArgs")> Public NotInheritable Class KeyDownEventArgs
        Inherits System.EventArgs
        Public KeyCode As Short
        Public Shift As Short
        Public Sub New(ByRef KeyCode As Short, ByRef Shift As Short)
            MyBase.New()
            Me.KeyCode = KeyCode
            Me.Shift = Shift
        End Sub
    End Class

End Class
