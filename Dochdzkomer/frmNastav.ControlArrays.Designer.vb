Partial Class frmNastav
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents mebInyCasOd As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents mebPrestavkaDo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents mebPrestavkaOd As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents optPrestavka As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optPriNedodPracDoby As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optPruzPracCas As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optSmena As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents txtPruzPracCas As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Public WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region 
End Class
