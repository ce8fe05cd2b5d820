Partial Class frmNastav
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _optPriNedodPracDoby_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optPriNedodPracDoby_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optPriNedodPracDoby_0 As System.Windows.Forms.RadioButton
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Check5 As System.Windows.Forms.CheckBox
    Public WithEvents Check9 As System.Windows.Forms.CheckBox
    Public WithEvents fraOstatne As System.Windows.Forms.GroupBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents _chkMenit_9 As System.Windows.Forms.CheckBox
    Public WithEvents Label51 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents lstPersons As System.Windows.Forms.CheckedListBox
    Public WithEvents chkVsetci As System.Windows.Forms.CheckBox
    Public WithEvents txtSearch As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents fraPersons As System.Windows.Forms.GroupBox
    Public WithEvents mebZmenyOd As System.Windows.Forms.TextBox
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Line32 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line31 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line30 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line29 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Line26 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line25 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line24 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line23 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line15 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents CasDo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents CasOd As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Check11 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents IntervalPD As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Label40 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label43 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents PPT As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Text6_1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents chkDniDennyPracCas As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkDniInyPracCas As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents chkMenit As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents mebCasDo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents mebCasOd As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents mebInyCasDo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
