' The form's own arrays of PowerPacks shapes (Frmstatistika: Shpdochadzka, shpopp, Line12), indexed like the VB6 control arrays.
Option Strict Off

Public Class RectangleShapeArray
    Inherits Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray(Of Microsoft.VisualBasic.PowerPacks.RectangleShape)

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub

    ' Shapes raise no events that the form handles.
    Protected Overrides Sub HookUpEvents(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape)
    End Sub
End Class

Public Class LineShapeArray
    Inherits Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray(Of Microsoft.VisualBasic.PowerPacks.LineShape)

    Protected Overrides Sub HookUpEvents(ByVal o As Microsoft.VisualBasic.PowerPacks.LineShape)
    End Sub
End Class
