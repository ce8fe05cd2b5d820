' Declares a form's designer-built controls (a tooltip, a form printer, a radio button array,
' eight shape containers, a tree view and two rectangle shape arrays), plus private fields: two
' Short values, a Short constant, a String, a Boolean and two Dates.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frmstatistika
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Vyžaduje ho Windows Form Designer.
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The Power Packs PrintForm component prints an image of the form as it appears on screen.
    ''' </summary>
    Public PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    ''' <summary>
    ''' A control array from the VB6 compatibility library, so its radio buttons share one set of
    ''' event handlers and are told apart by index.
    ''' </summary>
    Friend WithEvents optPriNedodPracDoby As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    ''' <summary>
    ''' Power Packs shapes are drawn only when placed inside a ShapeContainer.
    ''' </summary>
    Friend WithEvents ShapeContainer8 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer7 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer6 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer5 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Shpdochadzka As RectangleShapeArray
    Friend WithEvents shpopp As RectangleShapeArray
#End Region

    Private err_Renamed As Short
    Private Const maximum As Short = 12

    Private kolko As Short
    Private zamestnanci As String
    Private teraz As Boolean

    ''' <summary>
    ''' Until assigned, both Date fields hold Date.MinValue.
    ''' </summary>
    Private zazzac As Date
    Private koncas As Date

End Class
