' Declares the designer-managed side of a Windows Forms dialog. The constructor builds its
' controls through InitializeComponent, and Dispose releases the components container before the
' base form. The public WithEvents fields expose the buttons, text boxes, combo boxes, custom
' combo controls, an ActiveX FlexGrid and line shapes. The class also holds private form-level
' state fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewPec
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form must exist before InitializeComponent creates child controls and adds them
        ' to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Skipped when called from the finalizer (Disposing False) or when no container component
        ' was created, which avoids a null reference.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every path, so the form's handle and child controls are still released.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields, and assigning a new control moves
    ''' those handlers to it.
    ''' </summary>
    Public WithEvents combo4 As Dochádzkomer.UserControl1
    Public WithEvents combo2 As Dochádzkomer.UserControl1
    Public WithEvents combo1 As Dochádzkomer.UserControl1
    Public WithEvents Textt1 As System.Windows.Forms.TextBox
    Public WithEvents cmdNastav As System.Windows.Forms.Button
    Public WithEvents cmdPridat As System.Windows.Forms.Button
    Public WithEvents Combo5 As System.Windows.Forms.ComboBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Pocet1 As System.Windows.Forms.TextBox
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents TextFix1 As System.Windows.Forms.TextBox
    Public WithEvents dbgDoch As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Line24 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line23 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer

    ''' <summary>
    ''' Fields declared with Dim are private and start at their defaults: False, 0, or Nothing for
    ''' poslrow, which is late-bound under Option Strict Off.
    ''' </summary>
    Dim teraz As Boolean
    Dim poslrow As Object
    Dim poslcol As Short
    Dim zmenilcas As Boolean
    Dim cf As Short

    Dim d2 As Date

    ''' <summary>
    ''' Holds Nothing until sized with ReDim, and its length is not tied to the Short field below.
    ''' </summary>
    Dim riadky_showden() As Integer
    Dim kolko_riadky_showden As Short
End Class
