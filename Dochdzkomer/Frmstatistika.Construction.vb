' Declares the controls and shared data of a Windows Forms form split across partial class files.
' Constructing the form first runs the field initializers, which create a Frmhiststat instance and
' two zeroed numeric grids, and then the constructor builds the controls through
' InitializeComponent. The WithEvents fields let handler methods attach to those controls, and
' Dispose releases the component container before handing off to the base form.
Partial Class Frmstatistika
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created when the form object is constructed, before InitializeComponent runs, so it exists
    ''' for this form's whole lifetime whether or not it is ever shown.
    ''' </summary>
    Friend frmhiststat1 As New Frmhiststat
    ''' <summary>
    ''' The numbers are VB upper bounds, not sizes: indices run 0..26 by 0..24, giving 27 × 25 = 675
    ''' Single values, all zero until written; Public so other code can read or fill them directly.
    ''' </summary>
    Public pocetsm(26, 24) As Single
    ''' <summary>
    ''' Same 27 × 25 shape as pocetsm, so one pair of indices addresses matching cells in both
    ''' arrays.
    ''' </summary>
    Public pocetho(26, 24) As Single

    ''' <summary>
    ''' Marks the constructor as non-user code so the debugger steps over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' AndAlso short-circuits, so nothing managed is touched when components was never created
        ' or when Disposing is False, as on the finalizer path.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base Form releases its window handle and child controls even
        ' when there is no component container.
        MyBase.Dispose(Disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets methods bind with Handles clauses; assigning a different control to one of
    ''' these fields moves those handlers to the new instance.
    ''' </summary>
    Public WithEvents Picture3 As System.Windows.Forms.PictureBox
    Public WithEvents Picture4 As System.Windows.Forms.PictureBox
    Public WithEvents Picture2 As System.Windows.Forms.Panel
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ActiveX control hosted through an AxHost wrapper, like the flex grids and scroll boxes
    ''' declared below.
    ''' </summary>
    Public WithEvents Chartfx1 As AxChartfxLib.AxChartfx
    Public WithEvents Optpodnoch As System.Windows.Forms.RadioButton
    Public WithEvents optpotyzdnoch As System.Windows.Forms.RadioButton
    Public WithEvents optpomesiacoch As System.Windows.Forms.RadioButton
    Public WithEvents optpostvrtroku As System.Windows.Forms.RadioButton
    Public WithEvents Optpopolroku As System.Windows.Forms.RadioButton
    Public WithEvents Optporoku As System.Windows.Forms.RadioButton
    Public WithEvents optceleobdpbie As System.Windows.Forms.RadioButton
    Public WithEvents Frame1obdobie As System.Windows.Forms.Panel
    Public WithEvents _Command3_1 As System.Windows.Forms.Button
    Public WithEvents _Command3_0 As System.Windows.Forms.Button
    Public WithEvents Cmdzrus As System.Windows.Forms.Button
    Public WithEvents Cmdvybergrafu As System.Windows.Forms.Button
    Public WithEvents _Opthod_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Opthod_0 As System.Windows.Forms.RadioButton
    Public WithEvents dbgpersons As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents ScrollBoxX1 As AxScrollBoxXControl1.AxScrollBoxX
    Public WithEvents ScrollBoxX2 As AxScrollBoxXControl1.AxScrollBoxX
    Public WithEvents txtSearch As System.Windows.Forms.MaskedTextBox
    Public WithEvents MSFlexGrid2 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents TreeView4 As System.Windows.Forms.TreeView
    Public WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents imlIcons2 As System.Windows.Forms.ImageList
    Public WithEvents _Toolbar1_Button1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar1_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar1_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar1_Button6 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Toolbar1_Button8 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar1 As System.Windows.Forms.ToolStrip
    Public WithEvents _mebPrestavkaDo_2 As System.Windows.Forms.TextBox
    Public WithEvents _mebPrestavkaDo_1 As System.Windows.Forms.TextBox
    Public WithEvents _mebPrestavkaOd_2 As System.Windows.Forms.TextBox
    Public WithEvents _mebPrestavkaOd_1 As System.Windows.Forms.TextBox
    Public WithEvents _mebPrestavkaDo_0 As System.Windows.Forms.TextBox
    Public WithEvents _mebPrestavkaOd_0 As System.Windows.Forms.TextBox
    Public WithEvents _chkMenit_3 As System.Windows.Forms.CheckBox
    Public WithEvents _optPrestavka_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optPrestavka_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optPrestavka_0 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' LineShape comes from the Visual Basic PowerPacks library, which must be referenced for this
    ''' form to build.
    ''' </summary>
    Public WithEvents Line23 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents fraNastCasuPrestavok As System.Windows.Forms.GroupBox
    Public WithEvents _chkMenit_6 As System.Windows.Forms.CheckBox
    Public WithEvents _optPriNedodPracDoby_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optPriNedodPracDoby_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optPriNedodPracDoby_1 As System.Windows.Forms.RadioButton
End Class
