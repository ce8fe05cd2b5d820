Option Strict Off
Option Explicit On

Imports MSGs = Microsoft.VisualBasic.Compatibility

Partial Public Class frmNewPec
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewPec))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Line24 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Line23 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.combo4 = New Dochádzkomer.UserControl1
        Me.combo2 = New Dochádzkomer.UserControl1
        Me.combo1 = New Dochádzkomer.UserControl1
        Me.Textt1 = New System.Windows.Forms.TextBox
        Me.cmdNastav = New System.Windows.Forms.Button
        Me.cmdPridat = New System.Windows.Forms.Button
        Me.Combo5 = New System.Windows.Forms.ComboBox
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Pocet1 = New System.Windows.Forms.TextBox
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.TextFix1 = New System.Windows.Forms.TextBox
        Me.dbgDoch = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.dbgDoch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line24, Me.Line23})
        Me.ShapeContainer1.Size = New System.Drawing.Size(681, 228)
        Me.ShapeContainer1.TabIndex = 15
        Me.ShapeContainer1.TabStop = False
        '
        'Line24
        '
        Me.Line24.BorderColor = System.Drawing.SystemColors.Window
        Me.Line24.Name = "Line24"
        Me.Line24.X1 = 592
        Me.Line24.X2 = 672
        Me.Line24.Y1 = 192
        Me.Line24.Y2 = 192
        '
        'Line23
        '
        Me.Line23.BorderColor = System.Drawing.SystemColors.Desktop
        Me.Line23.Name = "Line23"
        Me.Line23.X1 = 592
        Me.Line23.X2 = 672
        Me.Line23.Y1 = 192
        Me.Line23.Y2 = 192
        '
        'combo4
        '
        Me.combo4.Location = New System.Drawing.Point(328, 88)
        Me.combo4.Name = "combo4"
        Me.combo4.Size = New System.Drawing.Size(161, 25)
        Me.combo4.TabIndex = 14
        Me.combo4.UserControl = ""
        Me.combo4.Visible = False
        '
        'combo2
        '
        Me.combo2.Location = New System.Drawing.Point(144, 144)
        Me.combo2.Name = "combo2"
        Me.combo2.Size = New System.Drawing.Size(177, 17)
        Me.combo2.TabIndex = 13
        Me.combo2.UserControl = ""
        Me.combo2.Visible = False
        '
        'combo1
        '
        Me.combo1.Location = New System.Drawing.Point(144, 96)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(137, 25)
        Me.combo1.TabIndex = 12
        Me.combo1.UserControl = ""
        Me.combo1.Visible = False
        '
        'Textt1
        '
        Me.Textt1.AcceptsReturn = True
        Me.Textt1.BackColor = System.Drawing.SystemColors.Window
        Me.Textt1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Textt1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Textt1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Textt1.Location = New System.Drawing.Point(224, 8)
        Me.Textt1.MaxLength = 0
        Me.Textt1.Name = "Textt1"
        Me.Textt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Textt1.Size = New System.Drawing.Size(65, 15)
        Me.Textt1.TabIndex = 11
        Me.Textt1.Text = "Text1"
        Me.Textt1.Visible = False
        '
        'cmdNastav
        '
        Me.cmdNastav.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdNastav.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNastav.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNastav.Location = New System.Drawing.Point(592, 144)
        Me.cmdNastav.Name = "cmdNastav"
        Me.cmdNastav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNastav.Size = New System.Drawing.Size(81, 41)
        Me.cmdNastav.TabIndex = 10
        Me.cmdNastav.Text = "Prepočítať a nastaviť"
        Me.cmdNastav.UseVisualStyleBackColor = False
        '
        'cmdPridat
        '
        Me.cmdPridat.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdPridat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPridat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPridat.Location = New System.Drawing.Point(592, 48)
        Me.cmdPridat.Name = "cmdPridat"
        Me.cmdPridat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPridat.Size = New System.Drawing.Size(81, 25)
        Me.cmdPridat.TabIndex = 8
        Me.cmdPridat.Text = "Pridať riadok"
        Me.cmdPridat.UseVisualStyleBackColor = False
        '
        'Combo5
        '
        Me.Combo5.BackColor = System.Drawing.SystemColors.Window
        Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo5.Location = New System.Drawing.Point(592, 24)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo5.Size = New System.Drawing.Size(81, 21)
        Me.Combo5.TabIndex = 7
        '
        'Combo3
        '
        Me.Combo3.BackColor = System.Drawing.SystemColors.Window
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Items.AddRange(New Object() {"1. Smena", "2. Smena", "3. Smena"})
        Me.Combo3.Location = New System.Drawing.Point(72, 32)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Size = New System.Drawing.Size(65, 21)
        Me.Combo3.TabIndex = 4
        Me.Combo3.Text = "Combo3"
        Me.Combo3.Visible = False
        '
        'Pocet1
        '
        Me.Pocet1.AcceptsReturn = True
        Me.Pocet1.BackColor = System.Drawing.SystemColors.Window
        Me.Pocet1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Pocet1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Pocet1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pocet1.Location = New System.Drawing.Point(8, 24)
        Me.Pocet1.MaxLength = 0
        Me.Pocet1.Name = "Pocet1"
        Me.Pocet1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pocet1.Size = New System.Drawing.Size(41, 15)
        Me.Pocet1.TabIndex = 3
        Me.Pocet1.Text = "Pocet1"
        Me.Pocet1.Visible = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(592, 200)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 2
        Me.cmdHelp.Text = "Pomoc"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(592, 112)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Zrušiť"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(592, 80)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(81, 25)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'TextFix1
        '
        Me.TextFix1.AcceptsReturn = True
        Me.TextFix1.BackColor = System.Drawing.SystemColors.Window
        Me.TextFix1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextFix1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextFix1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFix1.Location = New System.Drawing.Point(8, 8)
        Me.TextFix1.MaxLength = 0
        Me.TextFix1.Name = "TextFix1"
        Me.TextFix1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFix1.Size = New System.Drawing.Size(41, 15)
        Me.TextFix1.TabIndex = 5
        Me.TextFix1.Text = "  :    -  :  "
        Me.TextFix1.Visible = False
        '
        'dbgDoch
        '
        Me.dbgDoch.Location = New System.Drawing.Point(0, 0)
        Me.dbgDoch.Name = "dbgDoch"
        Me.dbgDoch.OcxState = CType(resources.GetObject("dbgDoch.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dbgDoch.Size = New System.Drawing.Size(585, 225)
        Me.dbgDoch.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(592, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Dátum:"
        '
        'frmNewPec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(681, 228)
        Me.Controls.Add(Me.combo4)
        Me.Controls.Add(Me.combo2)
        Me.Controls.Add(Me.combo1)
        Me.Controls.Add(Me.Textt1)
        Me.Controls.Add(Me.cmdNastav)
        Me.Controls.Add(Me.cmdPridat)
        Me.Controls.Add(Me.Combo5)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Pocet1)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.TextFix1)
        Me.Controls.Add(Me.dbgDoch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewPec"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vlož / oprav"
        CType(Me.dbgDoch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
	
	''' <summary>
	''' Sets the column count, alignment, widths and header captions of the given grid, or of this
	''' form's grid when none is passed. It then widens columns 3 and 7 to fit their longest text,
	''' and last sets this form's captions.
	''' </summary>
	Public Sub dbgDochView(Optional ByVal dbgDoch As AxMSFlexGridLib.AxMSFlexGrid = Nothing)
		
		Dim I As Object
		Dim b As Short
		' frmMain lays out its own grid with this too.
		If dbgDoch Is Nothing Then dbgDoch = Me.dbgDoch
		
        With dbgDoch
            ' Columns 11 to 13 exist only when zobrazene_zakazky is set, so Cols must be set
            ' before their widths and captions. frmMain's grid keeps 29 columns, because its views
            ' address cells as row * 29 + column.
            .Cols = IIf(dbgDoch Is Me.dbgDoch, 11 + IIf(zobrazene_zakazky, 3, 0), 29)
            ' Columns 0 to 10 get alignment 1. When columns 11 to 13 exist, their alignment is not
            ' set here.
            .set_ColAlignment(0, 1)
            .set_ColAlignment(1, 1)
            .set_ColAlignment(2, 1)
            .set_ColAlignment(3, 1)
            .set_ColAlignment(4, 1)
            .set_ColAlignment(5, 1)
            .set_ColAlignment(6, 1)
            .set_ColAlignment(7, 1)
            .set_ColAlignment(8, 1)
            .set_ColAlignment(9, 1)
            .set_ColAlignment(10, 1)

            ' A width of 0 hides columns 0 and 2.
            .set_ColWidth(0, 0)
            .set_ColWidth(1, 1340)
            .set_ColWidth(2, 0)
            .set_ColWidth(3, 1270)
            .set_ColWidth(4, 820)
            .set_ColWidth(5, 750)
            .set_ColWidth(6, 750)
            .set_ColWidth(7, 950)
            .set_ColWidth(8, 550)
            .set_ColWidth(9, 550)
            .set_ColWidth(10, 1700)

            ' In row 0 a TextArray index equals the column number, so indexes 11 to 13 are the
            ' header cells of the extra columns.
            If zobrazene_zakazky Then
                .set_ColWidth(11, 1200)
                .set_ColWidth(12, 850)
                .set_ColWidth(13, 850)
                .set_TextArray(11, nazstlpc(26))
                .set_TextArray(12, nazstlpc(27))
                .set_TextArray(13, nazstlpc(28))
            End If

            ' The loop writes TextArray indexes 0 to 10, which are the header cells of row 0.
            .Row = 0
            For I = 0 To 10
                ' Column 10 takes caption 25, not caption 10.
                .set_TextArray(I, nazstlpc(IIf(I = 10, 25, I)))
            Next

            ' Column 2 is hidden, so column 1's header shows both captions.
            .set_TextArray(1, nazstlpc(1) & "-" & nazstlpc(2))

            frmMain.Label4.AutoSize = True
            ' Starting from the default width means column 3 never ends narrower than 1270 twips.
            b = 1270
            ' Each data row's column 3 text is measured in turn, and b keeps the largest width
            ' seen so far.
            For I = 1 To .Rows - 1
                ' The grid's TextArray is indexed flat as row * Cols + column. With 11 columns,
                ' row 2, column 3 is cell 25. Label4 auto-sizes to the text, so its width measures
                ' the cell; the "AAA" suffix adds a margin.
                frmMain.Label4.Text = .get_TextArray(I * .Cols + 3) & "AAA"
                ' Label width is in pixels and ColWidth is in twips, so the width is converted
                ' before comparing.
                If MSGs.VB6.PixelsToTwipsX(frmMain.Label4.Width) >= b Then
                    b = MSGs.VB6.PixelsToTwipsX(frmMain.Label4.Width)
                End If
            Next
            ' If every measured text is narrower than 1270 twips, b is still 1270 here.
            .set_ColWidth(3, b)
            ' Column 7 is measured the same way, with 950 twips as its smallest width.
            b = 950
            For I = 1 To .Rows - 1
                frmMain.Label4.Text = .get_TextArray(I * .Cols + 7) & "AAA"
                If MSGs.VB6.PixelsToTwipsX(frmMain.Label4.Width) >= b Then
                    b = MSGs.VB6.PixelsToTwipsX(frmMain.Label4.Width)
                End If
            Next
            .set_ColWidth(7, b)
        End With

        ' These captions go to this form even when another form's grid was passed in.
        With Me
            .Text = vlozopravcapt
            Label1.Text = vlozopravdatum

            cmdOk.Text = vlozopravok
            cmdPridat.Text = vlozopravpridat
            cmdCancel.Text = vlozopravzrusit
            cmdNastav.Text = vlozopravprep
            cmdHelp.Text = vlozopravhelp
        End With
    End Sub


    ''' <summary>
    ''' Deletes the Peciatky rows of the person in SelectedIndex whose date field falls on Combo5's
    ''' date. cmdNastav_Click calls it before SaveData, so those rows are gone before the save runs.
    ''' </summary>
    Public Sub Del123456()
        Dim RS As DAO.Recordset
        RS = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & CStr(SelectedIndex) & " AND DateValue(date) = DateValue('" _
            & DateValue(Combo5.Text) & "') ORDER BY Time1")
        ' MoveFirst raises an error on an empty result. The jump still closes the recordset, and
        ' rows deleted before an error stay deleted.
        On Error GoTo 123
        RS.MoveFirst()
        ' After Delete the recordset still points at the deleted row, so MoveNext is needed to
        ' reach the next row. The loop ends when EOF is reached.
        Do While RS.EOF = False
            RS.Delete()
            RS.MoveNext()
        Loop

123:
        ' Both the normal path and the error jump end here, so the recordset is closed either way.
        RS.Close()
    End Sub

End Class
