' Stand-in for the event argument types of Microsoft's FlexGrid ActiveX wrapper (AxMSFlexGridLib) – only the fields Dochádzkomer reads.
Namespace AxMSFlexGridLib

    Public Class DMSFlexGridEvents_KeyPressEvent
        Public keyAscii As Short
        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyDownEvent
        Public keyCode As Short
        Public shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyUpEvent
        Public keyCode As Short
        Public shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

    ''' <summary>x and y are in pixels of the grid's client area.</summary>
    Public Class DMSFlexGridEvents_MouseMoveEvent
        Public button As Short
        Public shift As Short
        Public x As Single
        Public y As Single
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Single, ByVal y As Single)
            Me.button = button
            Me.shift = shift
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Delegate Sub DMSFlexGridEvents_KeyPressEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyPressEvent)
    Public Delegate Sub DMSFlexGridEvents_KeyDownEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyDownEvent)
    Public Delegate Sub DMSFlexGridEvents_KeyUpEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyUpEvent)
    Public Delegate Sub DMSFlexGridEvents_MouseMoveEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseMoveEvent)

End Namespace
