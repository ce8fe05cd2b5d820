Partial Class frmNastav
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNastav))
		Me.lstPersons.Size = New System.Drawing.Size(153, 484)
		Me.lstPersons.TabIndex = 149
		Me.chkVsetci.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.chkVsetci.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkVsetci.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkVsetci.Location = New System.Drawing.Point(210, 531)
		Me.chkVsetci.Name = "chkVsetci"
		Me.chkVsetci.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkVsetci.Size = New System.Drawing.Size(151, 16)
		Me.chkVsetci.TabIndex = 138
		Me.chkVsetci.Text = "Všetci zamestnanci"
		Me.chkVsetci.UseVisualStyleBackColor = False
		Me.txtSearch.AllowPromptAsInput = False
		Me.txtSearch.Location = New System.Drawing.Point(208, 17)
		Me.txtSearch.Name = "txtSearch"
		Me.txtSearch.Size = New System.Drawing.Size(153, 20)
		Me.txtSearch.TabIndex = 139
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Label3.Location = New System.Drawing.Point(96, 20)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(113, 17)
		Me.Label3.TabIndex = 140
		Me.Label3.Text = "Vyhľadávanie mena:"
		Me.mebZmenyOd.AcceptsReturn = True
		Me.mebZmenyOd.BackColor = System.Drawing.SystemColors.Window
		Me.mebZmenyOd.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.mebZmenyOd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.mebZmenyOd.Location = New System.Drawing.Point(770, 231)
		Me.mebZmenyOd.MaxLength = 0
		Me.mebZmenyOd.Name = "mebZmenyOd"
		Me.mebZmenyOd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.mebZmenyOd.Size = New System.Drawing.Size(89, 20)
		Me.mebZmenyOd.TabIndex = 10
		Me.mebZmenyOd.Text = "  .  .   "
		Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label41.Location = New System.Drawing.Point(767, 115)
		Me.Label41.Name = "Label41"
		Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label41.Size = New System.Drawing.Size(22, 18)
		Me.Label41.TabIndex = 208
		Me.Label41.Text = "od:"
		Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(767, 137)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(24, 18)
		Me.Label42.TabIndex = 207
		Me.Label42.Text = "do:"
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(416, 176)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(106, 13)
		Me.Label18.TabIndex = 154
		Me.Label18.Text = "Neplatená prestávka"
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(464, 96)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(28, 13)
		Me.Label13.TabIndex = 153
		Me.Label13.Text = "hod."
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Controls.Add(Me.TabPage3)
		Me.TabControl1.Controls.Add(Me.TabPage4)
		Me.TabControl1.Location = New System.Drawing.Point(391, 16)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(353, 550)
		Me.TabControl1.TabIndex = 210
		Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.TabPage1.Controls.Add(Me.optDennyPracCas)
		Me.TabPage1.Controls.Add(Me.fraDennyPracCas)
		Me.TabPage1.Controls.Add(Me.optInyPracCas)
		Me.TabPage1.Controls.Add(Me.fraInyPracCas)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(345, 524)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Pracovný čas"
		Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.TabPage2.Controls.Add(Me.Frame4)
		Me.TabPage2.Controls.Add(Me.Frame5)
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(345, 524)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Pracovný čas 2"
		Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.TabPage3.Controls.Add(Me.Frame2)
		Me.TabPage3.Controls.Add(Me.fraNastCasuPrestavok)
		Me.TabPage3.Location = New System.Drawing.Point(4, 22)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage3.Size = New System.Drawing.Size(345, 524)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "Úväzky"
		Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer))
		Me.TabPage4.Controls.Add(Me.fraPocitaniePriplatkov)
		Me.TabPage4.Controls.Add(Me.Frame3)
		Me.TabPage4.Controls.Add(Me.fraOstatne)
		Me.TabPage4.Controls.Add(Me.Frame6)
		Me.TabPage4.ForeColor = System.Drawing.Color.Coral
		Me.TabPage4.Location = New System.Drawing.Point(4, 22)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage4.Size = New System.Drawing.Size(345, 524)
		Me.TabPage4.TabIndex = 3
		Me.TabPage4.Text = "Ostatné"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(881, 573)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me._Option1_2)
		Me.Controls.Add(Me.Text6)
		Me.Controls.Add(Me.Text7)
		Me.Controls.Add(Me.cmdDDPP)
		Me.Controls.Add(Me.Combo3)
		Me.Controls.Add(Me._Option1_1)
		Me.Controls.Add(Me._Option1_0)
		Me.Controls.Add(Me.Combo2)
		Me.Controls.Add(Me.cmdHelp)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdZrus)
		Me.Controls.Add(Me.cmdNastavit)
		Me.Controls.Add(Me.cmdPlateneSviatky)
		Me.Controls.Add(Me.fraPersons)
		Me.Controls.Add(Me.mebZmenyOd)
		Me.Controls.Add(Me.Label41)
		Me.Controls.Add(Me.Label42)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.HelpButton = True
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(66, 46)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmNastav"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Nastavenie pracovného úväzku"
		Me.fraDennyPracCas.ResumeLayout(False)
		Me.fraDennyPracCas.PerformLayout()
		Me.fraInyPracCas.ResumeLayout(False)
		Me.fraInyPracCas.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.fraNastCasuPrestavok.ResumeLayout(False)
		Me.fraNastCasuPrestavok.PerformLayout()
		Me.fraPocitaniePriplatkov.ResumeLayout(False)
		Me.fraPocitaniePriplatkov.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.fraOstatne.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.fraPersons.ResumeLayout(False)
		Me.fraPersons.PerformLayout()
		CType(Me.CasDo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CasOd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Check11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.IntervalPD, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PPT, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text6_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkDniDennyPracCas, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkDniInyPracCas, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkMenit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mebCasDo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mebCasOd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mebInyCasDo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mebInyCasOd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mebPrestavkaDo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.mebPrestavkaOd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optPrestavka, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optPriNedodPracDoby, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optPruzPracCas, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optSmena, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPruzPracCas, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage2.ResumeLayout(False)
		Me.TabPage3.ResumeLayout(False)
		Me.TabPage4.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
