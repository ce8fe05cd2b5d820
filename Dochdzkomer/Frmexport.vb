Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Frmexport
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' Field initializers run right after this call, so frmhiststat1 exists before
        ' InitializeComponent builds the controls.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only on an explicit Dispose call are the managed components released; the finalizer path
        ' skips them.
        If Disposing Then
            ' The Nothing check keeps Dispose from failing when the container was never created,
            ' since only InitializeComponent assigns it.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs on both the explicit and the finalizer paths, so the form and its
        ' child controls are released either way.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ToolTip1 is created with components as its owner, so components.Dispose releases it.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' InitializeComponent sets this box to Checked, so the form opens with it ticked.
    ''' </summary>
    Public WithEvents chkVsetci As System.Windows.Forms.CheckBox
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Command6 As System.Windows.Forms.Button
    ''' <summary>
    ''' Command5, Command2 and Command1 are created with Visible set to False, so they stay hidden
    ''' until code shows them.
    ''' </summary>
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    ''' <summary>
    ''' The CommonDialog1 pair uses a txt filter and default extension, while the CommonDialog2 pair
    ''' uses dbf.
    ''' </summary>
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    ''' <summary>
    ''' A MaxLength of 0 lifts the TextBox length limit rather than allowing zero characters, and
    ''' the same holds for Text1.
    ''' </summary>
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents List2 As System.Windows.Forms.CheckedListBox
    Public CommonDialog2Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog2Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmexport))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkVsetci = New System.Windows.Forms.CheckBox
        Me.Command8 = New System.Windows.Forms.Button
        Me.Command7 = New System.Windows.Forms.Button
        Me.Command6 = New System.Windows.Forms.Button
        Me.Command5 = New System.Windows.Forms.Button
        Me.Command4 = New System.Windows.Forms.Button
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.List2 = New System.Windows.Forms.CheckedListBox
        Me.CommonDialog2Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog2Save = New System.Windows.Forms.SaveFileDialog
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.SuspendLayout()
        '
        'chkVsetci
        '
        Me.chkVsetci.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.chkVsetci.Checked = True
        Me.chkVsetci.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVsetci.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVsetci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVsetci.Location = New System.Drawing.Point(236, 440)
        Me.chkVsetci.Name = "chkVsetci"
        Me.chkVsetci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVsetci.Size = New System.Drawing.Size(121, 18)
        Me.chkVsetci.TabIndex = 15
        Me.chkVsetci.Text = "Všetci zamestnanci"
        Me.chkVsetci.UseVisualStyleBackColor = False
        '
        'Command8
        '
        Me.Command8.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command8.Location = New System.Drawing.Point(416, 264)
        Me.Command8.Name = "Command8"
        Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command8.Size = New System.Drawing.Size(161, 25)
        Me.Command8.TabIndex = 14
        Me.Command8.Text = "Exportovať do PaM v txt"
        Me.Command8.UseVisualStyleBackColor = False
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(416, 411)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(161, 25)
        Me.Command7.TabIndex = 12
        Me.Command7.Text = "Pomoc"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Command6
        '
        Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Location = New System.Drawing.Point(416, 232)
        Me.Command6.Name = "Command6"
        Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command6.Size = New System.Drawing.Size(161, 25)
        Me.Command6.TabIndex = 2
        Me.Command6.Text = "Exportovať do PaM v dbf"
        Me.Command6.UseVisualStyleBackColor = False
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.SystemColors.Control
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Location = New System.Drawing.Point(320, 8)
        Me.Command5.Name = "Command5"
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.Size = New System.Drawing.Size(73, 41)
        Me.Command5.TabIndex = 11
        Me.Command5.Text = "Command5"
        Me.Command5.UseVisualStyleBackColor = False
        Me.Command5.Visible = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(416, 32)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(161, 25)
        Me.Command4.TabIndex = 1
        Me.Command4.Text = "Výber obdobia pre export"
        Me.Command4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Command4.UseVisualStyleBackColor = False
        '
        'CommonDialog1Open
        '
        Me.CommonDialog1Open.DefaultExt = "txt"
        Me.CommonDialog1Open.Filter = "Textové súbory |*.txt| Všetky súbory |*.*"
        Me.CommonDialog1Open.Title = "Exportovanie do textového formátu"
        '
        'CommonDialog1Save
        '
        Me.CommonDialog1Save.DefaultExt = "txt"
        Me.CommonDialog1Save.Filter = "Textové súbory |*.txt| Všetky súbory |*.*"
        Me.CommonDialog1Save.Title = "Exportovanie do textového formátu"
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(416, 360)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(161, 25)
        Me.Command3.TabIndex = 0
        Me.Command3.Text = "Zrušiť "
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(416, 328)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(161, 25)
        Me.Command2.TabIndex = 9
        Me.Command2.Text = "Exportovať do txt"
        Me.Command2.UseVisualStyleBackColor = False
        Me.Command2.Visible = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(416, 304)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(161, 25)
        Me.Command1.TabIndex = 8
        Me.Command1.Text = "Exportovať do dbf"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Visible = False
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(232, 48)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(161, 20)
        Me.Text2.TabIndex = 5
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(16, 48)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(209, 20)
        Me.Text1.TabIndex = 4
        '
        'List2
        '
        Me.List2.BackColor = System.Drawing.SystemColors.Window
        Me.List2.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List2.Location = New System.Drawing.Point(232, 72)
        Me.List2.Name = "List2"
        Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2.Size = New System.Drawing.Size(161, 364)
        Me.List2.TabIndex = 3
        '
        'CommonDialog2Open
        '
        Me.CommonDialog2Open.DefaultExt = "dbf"
        Me.CommonDialog2Open.Filter = "Dbase súbory|*.dbf| Všetky súbory |*.*"
        Me.CommonDialog2Open.Title = "Exportovanie dbf formátu"
        '
        'CommonDialog2Save
        '
        Me.CommonDialog2Save.DefaultExt = "dbf"
        Me.CommonDialog2Save.Filter = "Dbase súbory|*.dbf| Všetky súbory |*.*"
        Me.CommonDialog2Save.Title = "Exportovanie dbf formátu"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(184, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(329, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(232, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Zamestnanci:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(32, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Odelenia: "
        '
        'TreeView1
        '
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(21, 73)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(204, 363)
        Me.TreeView1.TabIndex = 16
        '
        'Frmexport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(589, 468)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.chkVsetci)
        Me.Controls.Add(Me.Command8)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Command6)
        Me.Controls.Add(Me.Command5)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "Frmexport"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Export do dbf a textového súboru"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' TreeView1 is declared apart from the other controls but is still created and added to
    ''' Controls in InitializeComponent; with HideSelection off, its selected node stays highlighted
    ''' when focus leaves it.
    ''' </summary>
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
#End Region

    ''' <summary>
    ''' With an upper bound of 7, polozky has 8 slots (0 to 7).
    ''' </summary>
    Private polozky(7) As String
    Private crlf As String
    ''' <summary>
    ''' All three share the As Object clause and are late bound, which Option Strict Off permits.
    ''' </summary>
    Private f, fso, ts As Object
    ''' <summary>
    ''' Class-level Dim means Private here, and every Boolean field starts as False until code sets
    ''' it.
    ''' </summary>
    Dim teraz As Boolean
    ''' <summary>
    ''' VB array bounds are upper indices, so co has 16 slots (0 to 15) and x1, typ1, dlzka1 and
    ''' dlzk2 have 11 each.
    ''' </summary>
    Dim co(15) As String
    Dim x1(10) As Byte
    Dim typ1(10) As Short
    Dim dlzka1(10) As Short
    Dim dlzk2(10) As Short
    ''' <summary>
    ''' The DAO fields rsw, db, tbl and rs start as Nothing and must be assigned before use.
    ''' </summary>
    Dim rsw As DAO.Recordset
    Dim dotext As Boolean
    Dim dopam As Boolean
    Dim db As DAO.Database
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so all four of these are TSx, not only
    ''' the last.
    ''' </summary>
    Dim tsxsum2, tsxpre2, tsxdni2, tsxdni1 As modulesPol.TSx
    Private prvykrat As Boolean

    Private tbl As DAO.Recordset

    Private poslednemeno As String
    Private posldatum1 As String
    ''' <summary>
    ''' The New clause creates one Frmhiststat for each Frmexport, as part of constructing the form.
    ''' </summary>
    Private frmhiststat1 As New Frmhiststat()
    ''' <summary>
    ''' dochpecrs and poslcislo are typed As Object, so calls on them are late bound.
    ''' </summary>
    Private dochpecrs As Object
    Private rs As DAO.Recordset
    Private poslcislo As Object
    Private poslcislo1 As String
    Private PocetStlpcov As Short
    Private Prenasthlavicku As Boolean
    Private chyba1 As Boolean
    Private vyslzapis3 As Boolean
    Private dbname1 As String

End Class
