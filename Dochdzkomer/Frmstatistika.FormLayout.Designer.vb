Partial Class Frmstatistika
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dochádzkomer.Frmstatistika))
        Me.Label24.Location = New System.Drawing.Point(16, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(90, 13)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "Pracovný úväzok"
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(16, 88)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Prestávka"
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(16, 176)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(120, 13)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Interval prac. doby (min)"
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(200, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(28, 13)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "hod."
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(200, 96)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "hod."
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(200, 144)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(28, 13)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "hod."
        Me.Lblpoodpracovani.AutoSize = True
        Me.Lblpoodpracovani.BackColor = System.Drawing.Color.Transparent
        Me.Lblpoodpracovani.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblpoodpracovani.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblpoodpracovani.Location = New System.Drawing.Point(16, 136)
        Me.Lblpoodpracovani.Name = "Lblpoodpracovani"
        Me.Lblpoodpracovani.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblpoodpracovani.Size = New System.Drawing.Size(84, 13)
        Me.Lblpoodpracovani.TabIndex = 40
        Me.Lblpoodpracovani.Text = "Po odpracovaní"
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(16, 112)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Neplatená prestavka"
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(200, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "hod."
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(200, 56)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(25, 17)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "hod."
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(16, 48)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(161, 17)
        Me.Label27.TabIndex = 36
        Me.Label27.Text = "Deň sa ráta po odpracovaní"
        Me.Chartfx2.Location = New System.Drawing.Point(352, 344)
        Me.Chartfx2.Name = "Chartfx2"
        Me.Chartfx2.OcxState = CType(resources.GetObject("Chartfx2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Chartfx2.Size = New System.Drawing.Size(180, 180)
        Me.Chartfx2.TabIndex = 97
        Me.Chartfx3.Location = New System.Drawing.Point(505, 355)
        Me.Chartfx3.Name = "Chartfx3"
        Me.Chartfx3.OcxState = CType(resources.GetObject("Chartfx3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Chartfx3.Size = New System.Drawing.Size(180, 180)
        Me.Chartfx3.TabIndex = 98
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(352, 120)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(57, 25)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Hodiny"
        Me.Label14.Visible = False
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(416, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(353, 36)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Dochádzka pre všetky oddelenia"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(956, 608)
        Me.Controls.Add(Me.Picture4)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Chartfx1)
        Me.Controls.Add(Me.Frame1obdobie)
        Me.Controls.Add(Me._Command3_1)
        Me.Controls.Add(Me._Command3_0)
        Me.Controls.Add(Me.Cmdzrus)
        Me.Controls.Add(Me.Cmdvybergrafu)
        Me.Controls.Add(Me._Opthod_1)
        Me.Controls.Add(Me._Opthod_0)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Toolbar1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Chartfx2)
        Me.Controls.Add(Me.Chartfx3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "Frmstatistika"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Štatistika dochádzky"
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chartfx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1obdobie.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.ScrollBoxX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollBoxX1.ResumeLayout(False)
        CType(Me.dbgpersons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScrollBoxX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.fraNastCasuPrestavok.ResumeLayout(False)
        Me.fraNastCasuPrestavok.PerformLayout()
        Me.fraOstatne.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.Chartfx2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chartfx3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntervalPD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Opthod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMenit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblhod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblopperc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbloppocet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbloppperc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblopppocet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblperc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblsmen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mebPrestavkaDo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mebPrestavkaOd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optPrestavka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optPriNedodPracDoby, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optdochachadzka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shpdochadzka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpopp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
