' Declares the fields behind a Windows Forms dialog: a tab control with four pages, group boxes
' holding radio buttons, check boxes and text boxes, and several Visual Basic PowerPacks shape
' containers. Controls marked WithEvents let event handlers elsewhere in the partial class attach
' through Handles clauses. The last few fields hold the form's own state rather than controls, and
' only zmena is public.
#Region "Imports"

Imports DAO
Imports VB = Microsoft.VisualBasic
Imports Dochádzkomer.GlobalVariables

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNastav
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Public, unlike the Friend controls, so code outside the assembly can reach this
    ''' tooltip.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Indexes 0 to 2 recur across _optPrestavka, _mebPrestavkaOd and _mebPrestavkaDo, giving three
    ''' parallel sets of controls.
    ''' </summary>
    Friend WithEvents _optPrestavka_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _optPrestavka_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _optPrestavka_2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Only indexes 1, 3, 5 and 6 of _chkMenit are declared, so code that loops over them cannot
    ''' assume a continuous range.
    ''' </summary>
    Friend WithEvents _chkMenit_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _mebPrestavkaOd_0 As System.Windows.Forms.TextBox
    Friend WithEvents _mebPrestavkaDo_0 As System.Windows.Forms.TextBox
    Friend WithEvents _mebPrestavkaOd_1 As System.Windows.Forms.TextBox
    Friend WithEvents _mebPrestavkaOd_2 As System.Windows.Forms.TextBox
    Friend WithEvents _mebPrestavkaDo_1 As System.Windows.Forms.TextBox
    Friend WithEvents _mebPrestavkaDo_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents fraNastCasuPrestavok As System.Windows.Forms.GroupBox
    Friend WithEvents _chkMenit_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents fraPocitaniePriplatkov As System.Windows.Forms.GroupBox
    Friend WithEvents _chkMenit_5 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents _chkMenit_6 As System.Windows.Forms.CheckBox
    Friend WithEvents _optPriNedodPracDoby_3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' PowerPacks shape containers host line and shape drawings on a control surface; their numbers
    ''' run from 4 to 11.
    ''' </summary>
    Friend WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer5 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer6 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer7 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer8 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer10 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer11 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ShapeContainer9 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Until assigned, the Boolean fields start as False and the numeric fields start as 0.
    ''' </summary>
    Private teraz As Boolean
    ''' <summary>
    ''' Public, so other forms can read or reset this flag directly.
    ''' </summary>
    Public zmena As Boolean
    Private pomi As Boolean
    Private zobrazeny_pindex As Short
    Private m_Xwid As Integer
    'Select a margin, in pixels, for tab control content
    Private Const TAB_MARGIN As Integer = 3

End Class
