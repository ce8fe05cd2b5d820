Partial Class Nastavenie_kodov
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
		Me.Frame1.Controls.Add(_Text3_4)
		Me.Frame1.Controls.Add(_Text3_3)
		Me.Frame1.Controls.Add(_Text3_2)
		Me.Frame1.Controls.Add(_Text3_1)
		Me.Frame1.Controls.Add(_Text3_0)
		Me.Frame1.Controls.Add(_Combo2_0)
		Me.Frame1.Controls.Add(_Text2_9)
		Me.Frame1.Controls.Add(_Text2_8)
		Me.Frame1.Controls.Add(_Text2_7)
		Me.Frame1.Controls.Add(_Text2_6)
		Me.Frame1.Controls.Add(_Text2_5)
		Me.Frame1.Controls.Add(_Text2_4)
		Me.Frame1.Controls.Add(_Text2_3)
		Me.Frame1.Controls.Add(_Text2_2)
		Me.Frame1.Controls.Add(_Text2_1)
		Me.Frame1.Controls.Add(_Text2_0)
		Me.Frame1.Controls.Add(_Combo1_9)
		Me.Frame1.Controls.Add(_Combo1_8)
		Me.Frame1.Controls.Add(_Combo1_7)
		Me.Frame1.Controls.Add(_Combo1_6)
		Me.Frame1.Controls.Add(_Combo1_5)
		Me.Frame1.Controls.Add(_Combo1_3)
		Me.Frame1.Controls.Add(_Combo1_4)
		Me.Frame1.Controls.Add(_Combo1_2)
		Me.Frame1.Controls.Add(_Combo1_1)
		Me.Frame1.Controls.Add(_Combo1_0)
		Me.Frame1.Controls.Add(_Check1_9)
		Me.Frame1.Controls.Add(_Check1_8)
		Me.Frame1.Controls.Add(_Check1_7)
		Me.Frame1.Controls.Add(_Check1_6)
		Me.Frame1.Controls.Add(_Check1_5)
		Me.Frame1.Controls.Add(_Check1_4)
		Me.Frame1.Controls.Add(_Check1_3)
		Me.Frame1.Controls.Add(_Check1_2)
		Me.Frame1.Controls.Add(_Check1_1)
		Me.Frame1.Controls.Add(_Check1_0)
		Me.Frame1.Controls.Add(Label6)
		Me.Frame1.Controls.Add(Label5)
		Me.Frame1.Controls.Add(Label4)
		Me.Frame1.Controls.Add(Label3)
		Me.Frame1.Controls.Add(Label2)
		Me.Frame1.Controls.Add(Label1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(31, 50)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(738, 438)
		Me.Frame1.TabIndex = 202
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Nastavenie druhu prenášaných údajov podľa poradia "
		Me.Check4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.Location = New System.Drawing.Point(263, 46)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(249, 17)
		Me.Check4.TabIndex = 136
		Me.Check4.Text = "Zapísať hlavičku s názvom stĺpca prvku"
		Me.Check4.UseVisualStyleBackColor = False
		Me.Check3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check3.Location = New System.Drawing.Point(23, 46)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(185, 17)
		Me.Check3.TabIndex = 135
		Me.Check3.Text = "Prenášať po dňoch"
		Me.Check3.UseVisualStyleBackColor = False
		Me._Combo2_9.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_9, CType(9, Short))
		Me._Combo2_9.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_9.Location = New System.Drawing.Point(383, 390)
		Me._Combo2_9.Name = "_Combo2_9"
		Me._Combo2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_9.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_9.TabIndex = 193
		Me._Combo2_8.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_8, CType(8, Short))
		Me._Combo2_8.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_8.Location = New System.Drawing.Point(383, 358)
		Me._Combo2_8.Name = "_Combo2_8"
		Me._Combo2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_8.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_8.TabIndex = 187
		Me._Combo2_7.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_7, CType(7, Short))
		Me._Combo2_7.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_7.Location = New System.Drawing.Point(383, 326)
		Me._Combo2_7.Name = "_Combo2_7"
		Me._Combo2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_7.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_7.TabIndex = 181
		Me._Combo2_6.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_6, CType(6, Short))
		Me._Combo2_6.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_6.Location = New System.Drawing.Point(383, 294)
		Me._Combo2_6.Name = "_Combo2_6"
		Me._Combo2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_6.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_6.TabIndex = 175
		Me._Combo2_5.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_5, CType(5, Short))
		Me._Combo2_5.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_5.Location = New System.Drawing.Point(383, 262)
		Me._Combo2_5.Name = "_Combo2_5"
		Me._Combo2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_5.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_5.TabIndex = 169
		Me._Combo2_4.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_4, CType(4, Short))
		Me._Combo2_4.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_4.Location = New System.Drawing.Point(383, 230)
		Me._Combo2_4.Name = "_Combo2_4"
		Me._Combo2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_4.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_4.TabIndex = 163
		Me._Combo2_3.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_3, CType(3, Short))
		Me._Combo2_3.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_3.Location = New System.Drawing.Point(383, 198)
		Me._Combo2_3.Name = "_Combo2_3"
		Me._Combo2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_3.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_3.TabIndex = 157
		Me._Combo2_2.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_2, CType(2, Short))
		Me._Combo2_2.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_2.Location = New System.Drawing.Point(383, 166)
		Me._Combo2_2.Name = "_Combo2_2"
		Me._Combo2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_2.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_2.TabIndex = 151
		Me._Combo2_1.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_1, CType(1, Short))
		Me._Combo2_1.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_1.Location = New System.Drawing.Point(383, 134)
		Me._Combo2_1.Name = "_Combo2_1"
		Me._Combo2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_1.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_1.TabIndex = 145
		Me._Text3_5.AcceptsReturn = True
		Me._Text3_5.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_5, CType(5, Short))
		Me._Text3_5.Location = New System.Drawing.Point(485, 262)
		Me._Text3_5.MaxLength = 0
		Me._Text3_5.Name = "_Text3_5"
		Me._Text3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_5.Size = New System.Drawing.Size(33, 20)
		Me._Text3_5.TabIndex = 170
		Me._Text4_9.AcceptsReturn = True
		Me._Text4_9.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_9, CType(9, Short))
		Me._Text4_9.Location = New System.Drawing.Point(537, 390)
		Me._Text4_9.MaxLength = 0
		Me._Text4_9.Name = "_Text4_9"
		Me._Text4_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_9.Size = New System.Drawing.Size(33, 20)
		Me._Text4_9.TabIndex = 195
		Me._Text4_8.AcceptsReturn = True
		Me._Text4_8.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_8, CType(8, Short))
		Me._Text4_8.Location = New System.Drawing.Point(537, 358)
		Me._Text4_8.MaxLength = 0
		Me._Text4_8.Name = "_Text4_8"
		Me._Text4_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_8.Size = New System.Drawing.Size(33, 20)
		Me._Text4_8.TabIndex = 189
		Me._Text4_7.AcceptsReturn = True
		Me._Text4_7.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_7, CType(7, Short))
		Me._Text4_7.Location = New System.Drawing.Point(537, 326)
		Me._Text4_7.MaxLength = 0
		Me._Text4_7.Name = "_Text4_7"
		Me._Text4_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_7.Size = New System.Drawing.Size(33, 20)
		Me._Text4_7.TabIndex = 183
		Me._Text4_6.AcceptsReturn = True
		Me._Text4_6.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_6, CType(6, Short))
		Me._Text4_6.Location = New System.Drawing.Point(537, 294)
		Me._Text4_6.MaxLength = 0
		Me._Text4_6.Name = "_Text4_6"
		Me._Text4_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_6.Size = New System.Drawing.Size(33, 20)
		Me._Text4_6.TabIndex = 177
		Me._Text4_5.AcceptsReturn = True
		Me._Text4_5.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_5, CType(5, Short))
		Me._Text4_5.Location = New System.Drawing.Point(537, 262)
		Me._Text4_5.MaxLength = 0
		Me._Text4_5.Name = "_Text4_5"
		Me._Text4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_5.Size = New System.Drawing.Size(33, 20)
		Me._Text4_5.TabIndex = 171
		Me._Text4_4.AcceptsReturn = True
		Me._Text4_4.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_4, CType(4, Short))
		Me._Text4_4.Location = New System.Drawing.Point(537, 230)
		Me._Text4_4.MaxLength = 0
		Me._Text4_4.Name = "_Text4_4"
		Me._Text4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_4.Size = New System.Drawing.Size(33, 20)
		Me._Text4_4.TabIndex = 165
		Me._Text4_3.AcceptsReturn = True
		Me._Text4_3.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_3, CType(3, Short))
		Me._Text4_3.Location = New System.Drawing.Point(537, 198)
		Me._Text4_3.MaxLength = 0
		Me._Text4_3.Name = "_Text4_3"
		Me._Text4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_3.Size = New System.Drawing.Size(33, 20)
		Me._Text4_3.TabIndex = 159
		Me._Text4_2.AcceptsReturn = True
		Me._Text4_2.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_2, CType(2, Short))
		Me._Text4_2.Location = New System.Drawing.Point(537, 166)
		Me._Text4_2.MaxLength = 0
		Me._Text4_2.Name = "_Text4_2"
		Me._Text4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_2.Size = New System.Drawing.Size(33, 20)
		Me._Text4_2.TabIndex = 153
		Me._Text4_1.AcceptsReturn = True
		Me._Text4_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_1, CType(1, Short))
		Me._Text4_1.Location = New System.Drawing.Point(537, 134)
		Me._Text4_1.MaxLength = 0
		Me._Text4_1.Name = "_Text4_1"
		Me._Text4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_1.Size = New System.Drawing.Size(33, 20)
		Me._Text4_1.TabIndex = 147
		Me._Text4_0.AcceptsReturn = True
		Me._Text4_0.BackColor = System.Drawing.SystemColors.Window
		Me._Text4_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text4_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.SetIndex(Me._Text4_0, CType(0, Short))
		Me._Text4_0.Location = New System.Drawing.Point(537, 102)
		Me._Text4_0.MaxLength = 0
		Me._Text4_0.Name = "_Text4_0"
		Me._Text4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text4_0.Size = New System.Drawing.Size(33, 20)
		Me._Text4_0.TabIndex = 141
		Me._Text3_9.AcceptsReturn = True
		Me._Text3_9.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_9, CType(9, Short))
		Me._Text3_9.Location = New System.Drawing.Point(485, 390)
		Me._Text3_9.MaxLength = 0
		Me._Text3_9.Name = "_Text3_9"
		Me._Text3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_9.Size = New System.Drawing.Size(33, 20)
		Me._Text3_9.TabIndex = 194
		Me._Text3_8.AcceptsReturn = True
		Me._Text3_8.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_8, CType(8, Short))
		Me._Text3_8.Location = New System.Drawing.Point(485, 358)
		Me._Text3_8.MaxLength = 0
		Me._Text3_8.Name = "_Text3_8"
		Me._Text3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_8.Size = New System.Drawing.Size(33, 20)
		Me._Text3_8.TabIndex = 188
		Me._Text3_7.AcceptsReturn = True
		Me._Text3_7.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_7, CType(7, Short))
		Me._Text3_7.Location = New System.Drawing.Point(485, 326)
		Me._Text3_7.MaxLength = 0
		Me._Text3_7.Name = "_Text3_7"
		Me._Text3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_7.Size = New System.Drawing.Size(33, 20)
		Me._Text3_7.TabIndex = 182
		Me._Text3_6.AcceptsReturn = True
		Me._Text3_6.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_6, CType(6, Short))
		Me._Text3_6.Location = New System.Drawing.Point(485, 294)
		Me._Text3_6.MaxLength = 0
		Me._Text3_6.Name = "_Text3_6"
		Me._Text3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_6.Size = New System.Drawing.Size(33, 20)
		Me._Text3_6.TabIndex = 176
		Me._Text3_4.AcceptsReturn = True
		Me._Text3_4.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_4, CType(4, Short))
		Me._Text3_4.Location = New System.Drawing.Point(485, 230)
		Me._Text3_4.MaxLength = 0
		Me._Text3_4.Name = "_Text3_4"
		Me._Text3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_4.Size = New System.Drawing.Size(33, 20)
		Me._Text3_4.TabIndex = 164
		Me._Text3_3.AcceptsReturn = True
		Me._Text3_3.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_3, CType(3, Short))
		Me._Text3_3.Location = New System.Drawing.Point(485, 198)
		Me._Text3_3.MaxLength = 0
		Me._Text3_3.Name = "_Text3_3"
		Me._Text3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_3.Size = New System.Drawing.Size(33, 20)
		Me._Text3_3.TabIndex = 158
		Me._Text3_2.AcceptsReturn = True
		Me._Text3_2.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_2, CType(2, Short))
		Me._Text3_2.Location = New System.Drawing.Point(485, 166)
		Me._Text3_2.MaxLength = 0
		Me._Text3_2.Name = "_Text3_2"
		Me._Text3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_2.Size = New System.Drawing.Size(33, 20)
		Me._Text3_2.TabIndex = 152
		Me._Text3_1.AcceptsReturn = True
		Me._Text3_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_1, CType(1, Short))
		Me._Text3_1.Location = New System.Drawing.Point(485, 134)
		Me._Text3_1.MaxLength = 0
		Me._Text3_1.Name = "_Text3_1"
		Me._Text3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_1.Size = New System.Drawing.Size(33, 20)
		Me._Text3_1.TabIndex = 146
		Me._Text3_0.AcceptsReturn = True
		Me._Text3_0.BackColor = System.Drawing.SystemColors.Window
		Me._Text3_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text3_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.SetIndex(Me._Text3_0, CType(0, Short))
		Me._Text3_0.Location = New System.Drawing.Point(485, 102)
		Me._Text3_0.MaxLength = 0
		Me._Text3_0.Name = "_Text3_0"
		Me._Text3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text3_0.Size = New System.Drawing.Size(33, 20)
		Me._Text3_0.TabIndex = 140
		Me._Combo2_0.BackColor = System.Drawing.SystemColors.Window
		Me._Combo2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo2_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo2_0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.SetIndex(Me._Combo2_0, CType(0, Short))
		Me._Combo2_0.Items.AddRange(New Object(){"Numerické", "Znak", "Reťazec", " "})
		Me._Combo2_0.Location = New System.Drawing.Point(383, 102)
		Me._Combo2_0.Name = "_Combo2_0"
		Me._Combo2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo2_0.Size = New System.Drawing.Size(81, 21)
		Me._Combo2_0.TabIndex = 139
		Me._Text2_9.AcceptsReturn = True
		Me._Text2_9.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_9, CType(9, Short))
		Me._Text2_9.Location = New System.Drawing.Point(263, 390)
		Me._Text2_9.MaxLength = 0
		Me._Text2_9.Name = "_Text2_9"
		Me._Text2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_9.Size = New System.Drawing.Size(113, 20)
		Me._Text2_9.TabIndex = 192
		Me._Text2_8.AcceptsReturn = True
		Me._Text2_8.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_8, CType(8, Short))
		Me._Text2_8.Location = New System.Drawing.Point(263, 358)
		Me._Text2_8.MaxLength = 0
		Me._Text2_8.Name = "_Text2_8"
		Me._Text2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_8.Size = New System.Drawing.Size(113, 20)
		Me._Text2_8.TabIndex = 186
		Me._Text2_7.AcceptsReturn = True
		Me._Text2_7.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_7, CType(7, Short))
		Me._Text2_7.Location = New System.Drawing.Point(263, 326)
		Me._Text2_7.MaxLength = 0
		Me._Text2_7.Name = "_Text2_7"
		Me._Text2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_7.Size = New System.Drawing.Size(113, 20)
		Me._Text2_7.TabIndex = 180
		Me._Text2_6.AcceptsReturn = True
		Me._Text2_6.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_6, CType(6, Short))
		Me._Text2_6.Location = New System.Drawing.Point(263, 294)
		Me._Text2_6.MaxLength = 0
		Me._Text2_6.Name = "_Text2_6"
		Me._Text2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_6.Size = New System.Drawing.Size(113, 20)
		Me._Text2_6.TabIndex = 174
		Me._Text2_5.AcceptsReturn = True
		Me._Text2_5.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_5, CType(5, Short))
		Me._Text2_5.Location = New System.Drawing.Point(263, 262)
		Me._Text2_5.MaxLength = 0
		Me._Text2_5.Name = "_Text2_5"
		Me._Text2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_5.Size = New System.Drawing.Size(113, 20)
		Me._Text2_5.TabIndex = 168
		Me._Text2_4.AcceptsReturn = True
		Me._Text2_4.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_4, CType(4, Short))
		Me._Text2_4.Location = New System.Drawing.Point(263, 230)
		Me._Text2_4.MaxLength = 0
		Me._Text2_4.Name = "_Text2_4"
		Me._Text2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_4.Size = New System.Drawing.Size(113, 20)
		Me._Text2_4.TabIndex = 162
		Me._Text2_3.AcceptsReturn = True
		Me._Text2_3.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_3, CType(3, Short))
		Me._Text2_3.Location = New System.Drawing.Point(263, 198)
		Me._Text2_3.MaxLength = 0
		Me._Text2_3.Name = "_Text2_3"
		Me._Text2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_3.Size = New System.Drawing.Size(113, 20)
		Me._Text2_3.TabIndex = 156
		Me._Text2_2.AcceptsReturn = True
		Me._Text2_2.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_2, CType(2, Short))
		Me._Text2_2.Location = New System.Drawing.Point(263, 166)
		Me._Text2_2.MaxLength = 0
		Me._Text2_2.Name = "_Text2_2"
		Me._Text2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_2.Size = New System.Drawing.Size(113, 20)
		Me._Text2_2.TabIndex = 150
		Me._Text2_1.AcceptsReturn = True
		Me._Text2_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_1, CType(1, Short))
		Me._Text2_1.Location = New System.Drawing.Point(263, 134)
		Me._Text2_1.MaxLength = 0
		Me._Text2_1.Name = "_Text2_1"
		Me._Text2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_1.Size = New System.Drawing.Size(113, 20)
		Me._Text2_1.TabIndex = 144
		Me._Text2_0.AcceptsReturn = True
		Me._Text2_0.BackColor = System.Drawing.SystemColors.Window
		Me._Text2_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
		Me._Text2_0.Location = New System.Drawing.Point(263, 102)
		Me._Text2_0.MaxLength = 0
		Me._Text2_0.Name = "_Text2_0"
		Me._Text2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_0.Size = New System.Drawing.Size(113, 20)
		Me._Text2_0.TabIndex = 138
		Me._Combo1_9.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_9, CType(9, Short))
		Me._Combo1_9.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_9.Location = New System.Drawing.Point(23, 390)
		Me._Combo1_9.Name = "_Combo1_9"
		Me._Combo1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_9.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_9.TabIndex = 191
		Me._Combo1_8.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_8, CType(8, Short))
		Me._Combo1_8.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_8.Location = New System.Drawing.Point(23, 358)
		Me._Combo1_8.Name = "_Combo1_8"
		Me._Combo1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_8.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_8.TabIndex = 185
		Me._Combo1_7.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_7, CType(7, Short))
		Me._Combo1_7.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_7.Location = New System.Drawing.Point(23, 326)
		Me._Combo1_7.Name = "_Combo1_7"
		Me._Combo1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_7.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_7.TabIndex = 179
		Me._Combo1_6.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_6, CType(6, Short))
		Me._Combo1_6.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_6.Location = New System.Drawing.Point(23, 294)
		Me._Combo1_6.Name = "_Combo1_6"
		Me._Combo1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_6.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_6.TabIndex = 173
		Me._Combo1_5.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_5, CType(5, Short))
		Me._Combo1_5.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_5.Location = New System.Drawing.Point(23, 262)
		Me._Combo1_5.Name = "_Combo1_5"
		Me._Combo1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_5.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_5.TabIndex = 167
		Me._Combo1_3.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_3, CType(3, Short))
		Me._Combo1_3.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_3.Location = New System.Drawing.Point(23, 198)
		Me._Combo1_3.Name = "_Combo1_3"
		Me._Combo1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_3.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_3.TabIndex = 155
		Me._Combo1_4.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_4, CType(4, Short))
		Me._Combo1_4.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_4.Location = New System.Drawing.Point(23, 230)
		Me._Combo1_4.Name = "_Combo1_4"
		Me._Combo1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_4.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_4.TabIndex = 161
		Me._Combo1_2.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_2, CType(2, Short))
		Me._Combo1_2.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_2.Location = New System.Drawing.Point(23, 166)
		Me._Combo1_2.Name = "_Combo1_2"
		Me._Combo1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_2.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_2.TabIndex = 149
		Me._Combo1_1.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_1, CType(1, Short))
		Me._Combo1_1.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_1.Location = New System.Drawing.Point(23, 134)
		Me._Combo1_1.Name = "_Combo1_1"
		Me._Combo1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_1.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_1.TabIndex = 143
		Me._Combo1_0.BackColor = System.Drawing.SystemColors.Window
		Me._Combo1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Combo1_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._Combo1_0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me._Combo1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.SetIndex(Me._Combo1_0, CType(0, Short))
		Me._Combo1_0.Items.AddRange(New Object(){"Osobné číslo zamestnanca", "Kód druhu práce, neprítomnosti a príplatkov", "Hodiny k kódu druhu", "Oddelenie", " "})
		Me._Combo1_0.Location = New System.Drawing.Point(23, 102)
		Me._Combo1_0.Name = "_Combo1_0"
		Me._Combo1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Combo1_0.Size = New System.Drawing.Size(233, 21)
		Me._Combo1_0.TabIndex = 137
		Me._Check1_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_9, CType(9, Short))
		Me._Check1_9.Location = New System.Drawing.Point(589, 392)
		Me._Check1_9.Name = "_Check1_9"
		Me._Check1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_9.Size = New System.Drawing.Size(97, 17)
		Me._Check1_9.TabIndex = 196
		Me._Check1_9.Text = "Preniesť ako 10"
		Me._Check1_9.UseVisualStyleBackColor = False
		Me._Check1_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_8, CType(8, Short))
		Me._Check1_8.Location = New System.Drawing.Point(589, 360)
		Me._Check1_8.Name = "_Check1_8"
		Me._Check1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_8.Size = New System.Drawing.Size(89, 17)
		Me._Check1_8.TabIndex = 190
		Me._Check1_8.Text = "Preniesť ako 9"
		Me._Check1_8.UseVisualStyleBackColor = False
		Me._Check1_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_7, CType(7, Short))
		Me._Check1_7.Location = New System.Drawing.Point(589, 328)
		Me._Check1_7.Name = "_Check1_7"
		Me._Check1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_7.Size = New System.Drawing.Size(89, 17)
		Me._Check1_7.TabIndex = 184
		Me._Check1_7.Text = "Preniesť ako 8"
		Me._Check1_7.UseVisualStyleBackColor = False
		Me._Check1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_6, CType(6, Short))
		Me._Check1_6.Location = New System.Drawing.Point(589, 296)
		Me._Check1_6.Name = "_Check1_6"
		Me._Check1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_6.Size = New System.Drawing.Size(89, 17)
		Me._Check1_6.TabIndex = 178
		Me._Check1_6.Text = "Preniesť ako 7"
		Me._Check1_6.UseVisualStyleBackColor = False
		Me._Check1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_5, CType(5, Short))
		Me._Check1_5.Location = New System.Drawing.Point(589, 264)
		Me._Check1_5.Name = "_Check1_5"
		Me._Check1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_5.Size = New System.Drawing.Size(89, 17)
		Me._Check1_5.TabIndex = 172
		Me._Check1_5.Text = "Preniesť ako 6"
		Me._Check1_5.UseVisualStyleBackColor = False
		Me._Check1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_4, CType(4, Short))
		Me._Check1_4.Location = New System.Drawing.Point(589, 232)
		Me._Check1_4.Name = "_Check1_4"
		Me._Check1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_4.Size = New System.Drawing.Size(89, 17)
		Me._Check1_4.TabIndex = 166
		Me._Check1_4.Text = "Preniesť ako 5"
		Me._Check1_4.UseVisualStyleBackColor = False
		Me._Check1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_3, CType(3, Short))
		Me._Check1_3.Location = New System.Drawing.Point(589, 200)
		Me._Check1_3.Name = "_Check1_3"
		Me._Check1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_3.Size = New System.Drawing.Size(89, 17)
		Me._Check1_3.TabIndex = 160
		Me._Check1_3.Text = "Preniesť ako 4"
		Me._Check1_3.UseVisualStyleBackColor = False
		Me._Check1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_2, CType(2, Short))
		Me._Check1_2.Location = New System.Drawing.Point(589, 168)
		Me._Check1_2.Name = "_Check1_2"
		Me._Check1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_2.Size = New System.Drawing.Size(89, 17)
		Me._Check1_2.TabIndex = 154
		Me._Check1_2.Text = "Preniesť ako 3"
		Me._Check1_2.UseVisualStyleBackColor = False
		Me._Check1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
		Me._Check1_1.Location = New System.Drawing.Point(589, 136)
		Me._Check1_1.Name = "_Check1_1"
		Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_1.Size = New System.Drawing.Size(89, 17)
		Me._Check1_1.TabIndex = 148
		Me._Check1_1.Text = "Preniesť ako 2"
		Me._Check1_1.UseVisualStyleBackColor = False
		Me._Check1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._Check1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.SetIndex(Me._Check1_0, CType(0, Short))
		Me._Check1_0.Location = New System.Drawing.Point(589, 104)
		Me._Check1_0.Name = "_Check1_0"
		Me._Check1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check1_0.Size = New System.Drawing.Size(89, 17)
		Me._Check1_0.TabIndex = 142
		Me._Check1_0.Text = "Preniesť ako 1"
		Me._Check1_0.UseVisualStyleBackColor = False
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.Color.Blue
		Me.Label6.Location = New System.Drawing.Point(589, 78)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(73, 17)
		Me.Label6.TabIndex = 210
		Me.Label6.Text = "Preniesť ako"
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.Color.Blue
		Me.Label5.Location = New System.Drawing.Point(525, 78)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(62, 21)
		Me.Label5.TabIndex = 209
		Me.Label5.Text = "Desatinné      miesta                "
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.Color.Blue
		Me.Label4.Location = New System.Drawing.Point(483, 78)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(41, 17)
		Me.Label4.TabIndex = 208
		Me.Label4.Text = "Dĺžka "
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.Color.Blue
		Me.Label3.Location = New System.Drawing.Point(391, 78)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(65, 17)
		Me.Label3.TabIndex = 207
		Me.Label3.Text = "Typ prvku"
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.Color.Blue
		Me.Label2.Location = New System.Drawing.Point(263, 78)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(113, 17)
		Me.Label2.TabIndex = 206
		Me.Label2.Text = "Názov stĺpca prvku"
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.Color.Blue
		Me.Label1.Location = New System.Drawing.Point(23, 78)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(89, 17)
		Me.Label1.TabIndex = 205
		Me.Label1.Text = "Názov prvku"
		Me._SSTab1_TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(238, Byte), Integer))
		Me._SSTab1_TabPage2.Controls.Add(Me._Label9_1)
	End Sub
#End Region 
End Class
