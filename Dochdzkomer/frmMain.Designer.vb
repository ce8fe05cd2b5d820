Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        frmNewPerson = New frmPerson()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuclose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBar8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveas As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuulozitod As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuexport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuexport2003 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuhromadne As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuimportdoch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnubar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnubar2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuRecent_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecent_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecent_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecent_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnubar3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuQuit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuServisDelPec As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuServisDelPerson As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrenos As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuprepocet As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVlož As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVymaz As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPresun_zam As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnufind As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuzober As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnudoplzalohy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCon_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCon_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCon_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCell_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCell_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCell_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCell_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCell_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCell_6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuViewCell_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewInperson As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTyzden As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMesiac As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuObdobie As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVPracOkne As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _frmhodiny_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _frmhodiny_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnufrmhodiny As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuzobraysumar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuinfofirme As System.Windows.Forms.ToolStripMenuItem
End Class
