Partial Class frmPerson
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents Label12 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Text10 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Text9 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents lblKolonka As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtKolonka As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
