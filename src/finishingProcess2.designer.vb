Partial Class finishingProcess2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Me.Button11.UseVisualStyleBackColor = True
        '
        'btnMoveTo
        '
        Me.btnMoveTo.Location = New System.Drawing.Point(203, 3)
        Me.btnMoveTo.Name = "btnMoveTo"
        Me.btnMoveTo.Size = New System.Drawing.Size(75, 38)
        Me.btnMoveTo.TabIndex = 3
        Me.btnMoveTo.Text = "&Move To"
        Me.btnMoveTo.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(15, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 36)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Create &New Finisher Id"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(114, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 36)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Finisher Id List"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Button3)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.cmbSortRec)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(602, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(276, 46)
        Me.Panel6.TabIndex = 31
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(164, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(95, 23)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Sort"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Sort By"
        '
        'cmbSortRec
        '
        Me.cmbSortRec.FormattingEnabled = True
        Me.cmbSortRec.Items.AddRange(New Object() {"Bale No", "OSNO", "Id"})
        Me.cmbSortRec.Location = New System.Drawing.Point(6, 16)
        Me.cmbSortRec.Name = "cmbSortRec"
        Me.cmbSortRec.Size = New System.Drawing.Size(118, 21)
        Me.cmbSortRec.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Button4)
        Me.Panel7.Controls.Add(Me.Button5)
        Me.Panel7.Controls.Add(Me.Button6)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(878, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(256, 46)
        Me.Panel7.TabIndex = 4
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(95, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 38)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "&Send To"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(176, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 38)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "&Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(14, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 38)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "&Print"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Silver
        Me.GroupBox5.Controls.Add(Me.Button43)
        Me.GroupBox5.Controls.Add(Me.TextBox8)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.ComboBox14)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.RadioButton3)
        Me.GroupBox5.Controls.Add(Me.ComboBox13)
        Me.GroupBox5.Controls.Add(Me.ComboBox15)
        Me.GroupBox5.Controls.Add(Me.ComboBox16)
        Me.GroupBox5.Controls.Add(Me.ComboBox17)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.Label68)
        Me.GroupBox5.Controls.Add(Me.grbIssueRec)
        Me.GroupBox5.Controls.Add(Me.Button17)
        Me.GroupBox5.Controls.Add(Me.grbSub)
        Me.GroupBox5.Controls.Add(Me.grbLengthRec)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.Panel19)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(3, 62)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1136, 190)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(1075, 163)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(63, 24)
        Me.Button43.TabIndex = 168
        Me.Button43.Text = "Add"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox8.Location = New System.Drawing.Point(1031, 166)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(41, 20)
        Me.TextBox8.TabIndex = 166
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(1000, 169)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(33, 13)
        Me.Label63.TabIndex = 167
        Me.Label63.Text = "Qnty"
        '
        'ComboBox14
        '
        Me.ComboBox14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox14.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(882, 165)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox14.TabIndex = 165
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(819, 169)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(66, 13)
        Me.Label64.TabIndex = 164
        Me.Label64.Text = "Order  No."
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton2.Location = New System.Drawing.Point(140, 158)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton2.TabIndex = 163
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "C.No Wise"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton3.Location = New System.Drawing.Point(140, 173)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton3.TabIndex = 162
        Me.RadioButton3.Text = "Qnty Wise"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'ComboBox13
        '
        Me.ComboBox13.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox13.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(264, 165)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox13.TabIndex = 161
        '
        'ComboBox15
        '
        Me.ComboBox15.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox15.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(731, 165)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(87, 21)
        Me.ComboBox15.TabIndex = 160
        '
        'ComboBox16
        '
        Me.ComboBox16.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox16.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(576, 165)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(122, 21)
        Me.ComboBox16.TabIndex = 159
        '
        'ComboBox17
        '
        Me.ComboBox17.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox17.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(433, 165)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(106, 21)
        Me.ComboBox17.TabIndex = 158
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(699, 168)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(31, 13)
        Me.Label65.TabIndex = 157
        Me.Label65.Text = "Size"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(539, 168)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(36, 13)
        Me.Label66.TabIndex = 156
        Me.Label66.Text = "Color"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(387, 168)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(46, 13)
        Me.Label67.TabIndex = 155
        Me.Label67.Text = "Design"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(216, 168)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(46, 13)
        Me.Label68.TabIndex = 154
        Me.Label68.Text = "Quality"
        '
        'grbIssueRec
        '
        Me.grbIssueRec.BackColor = System.Drawing.Color.LightGray
        Me.grbIssueRec.Controls.Add(Me.datRecDue)
        Me.grbIssueRec.Controls.Add(Me.Label19)
        Me.grbIssueRec.Controls.Add(Me.txtChallanRec)
        Me.grbIssueRec.Controls.Add(Me.Label20)
        Me.grbIssueRec.Controls.Add(Me.listIssuRec)
        Me.grbIssueRec.Controls.Add(Me.Label21)
        Me.grbIssueRec.Controls.Add(Me.txtRate1Rec)
        Me.grbIssueRec.Controls.Add(Me.lbRateRec)
        Me.grbIssueRec.Controls.Add(Me.btnRecIssue)
        Me.grbIssueRec.Location = New System.Drawing.Point(818, 16)
        Me.grbIssueRec.Name = "grbIssueRec"
        Me.grbIssueRec.Size = New System.Drawing.Size(261, 142)
        Me.grbIssueRec.TabIndex = 19
        Me.grbIssueRec.TabStop = False
        Me.grbIssueRec.Visible = False
        '
        'datRecDue
        '
        Me.datRecDue.CustomFormat = "dd/MM/yyyy"
        Me.datRecDue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datRecDue.Location = New System.Drawing.Point(155, 65)
        Me.datRecDue.Name = "datRecDue"
        Me.datRecDue.Size = New System.Drawing.Size(108, 20)
        Me.datRecDue.TabIndex = 43
        Me.datRecDue.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(152, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 13)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Due Date"
        Me.Label19.Visible = False
        '
        'txtChallanRec
        '
        Me.txtChallanRec.Location = New System.Drawing.Point(153, 106)
        Me.txtChallanRec.Name = "txtChallanRec"
        Me.txtChallanRec.Size = New System.Drawing.Size(110, 20)
        Me.txtChallanRec.TabIndex = 40
        Me.txtChallanRec.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(152, 89)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Challan No."
        Me.Label20.Visible = False
        '
        'listIssuRec
        '
        Me.listIssuRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13})
        Me.listIssuRec.FullRowSelect = True
        Me.listIssuRec.GridLines = True
        Me.listIssuRec.Location = New System.Drawing.Point(12, 39)
        Me.listIssuRec.MultiSelect = False
        Me.listIssuRec.Name = "listIssuRec"
        Me.listIssuRec.Size = New System.Drawing.Size(121, 115)
        Me.listIssuRec.TabIndex = 27
        Me.listIssuRec.UseCompatibleStateImageBehavior = False
        Me.listIssuRec.View = System.Windows.Forms.View.Details
        Me.listIssuRec.Visible = False
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Finishing Type"
        Me.ColumnHeader13.Width = 117
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Silver
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(13, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 22)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "Issue To"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label21.Visible = False
        '
        'txtRate1Rec
        '
        Me.txtRate1Rec.Location = New System.Drawing.Point(170, 29)
        Me.txtRate1Rec.Name = "txtRate1Rec"
        Me.txtRate1Rec.Size = New System.Drawing.Size(69, 20)
        Me.txtRate1Rec.TabIndex = 27
        Me.txtRate1Rec.Visible = False
        '
        'lbRateRec
        '
        Me.lbRateRec.AutoSize = True
        Me.lbRateRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRateRec.ForeColor = System.Drawing.Color.Black
        Me.lbRateRec.Location = New System.Drawing.Point(170, 12)
        Me.lbRateRec.Name = "lbRateRec"
        Me.lbRateRec.Size = New System.Drawing.Size(34, 13)
        Me.lbRateRec.TabIndex = 25
        Me.lbRateRec.Text = "Rate"
        Me.lbRateRec.Visible = False
        '
        'btnRecIssue
        '
        Me.btnRecIssue.Location = New System.Drawing.Point(155, 114)
        Me.btnRecIssue.Name = "btnRecIssue"
        Me.btnRecIssue.Size = New System.Drawing.Size(98, 23)
        Me.btnRecIssue.TabIndex = 41
        Me.btnRecIssue.Text = "Receive/&Issue"
        Me.btnRecIssue.UseVisualStyleBackColor = True
        Me.btnRecIssue.Visible = False
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(720, 27)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(67, 23)
        Me.Button17.TabIndex = 44
        Me.Button17.Text = "&Recieve"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'grbSub
        '
        Me.grbSub.BackColor = System.Drawing.Color.LightGray
        Me.grbSub.Controls.Add(Me.Label53)
        Me.grbSub.Controls.Add(Me.TextBox6)
        Me.grbSub.Controls.Add(Me.Label52)
        Me.grbSub.Controls.Add(Me.TextBox5)
        Me.grbSub.Controls.Add(Me.Label32)
        Me.grbSub.Controls.Add(Me.Label33)
        Me.grbSub.Controls.Add(Me.chkHeightRec)
        Me.grbSub.Controls.Add(Me.txtRate2Rec)
        Me.grbSub.Controls.Add(Me.txtlen2Rec)
        Me.grbSub.Controls.Add(Me.chkLengthRec)
        Me.grbSub.Controls.Add(Me.txtlen1Rec)
        Me.grbSub.Controls.Add(Me.lblenRec)
        Me.grbSub.Location = New System.Drawing.Point(463, 16)
        Me.grbSub.Name = "grbSub"
        Me.grbSub.Size = New System.Drawing.Size(238, 142)
        Me.grbSub.TabIndex = 18
        Me.grbSub.TabStop = False
        Me.grbSub.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(4, 19)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(27, 13)
        Me.Label53.TabIndex = 50
        Me.Label53.Text = "Size"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(38, 15)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 20)
        Me.TextBox6.TabIndex = 49
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(105, 18)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(30, 13)
        Me.Label52.TabIndex = 48
        Me.Label52.Text = "Rate"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(139, 14)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 20)
        Me.TextBox5.TabIndex = 47
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(121, 122)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 13)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(47, 122)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(68, 13)
        Me.Label33.TabIndex = 44
        Me.Label33.Text = "Total Item:"
        '
        'chkHeightRec
        '
        Me.chkHeightRec.AutoSize = True
        Me.chkHeightRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHeightRec.ForeColor = System.Drawing.Color.Black
        Me.chkHeightRec.Location = New System.Drawing.Point(5, 98)
        Me.chkHeightRec.Name = "chkHeightRec"
        Me.chkHeightRec.Size = New System.Drawing.Size(63, 17)
        Me.chkHeightRec.TabIndex = 31
        Me.chkHeightRec.Text = "Height"
        Me.chkHeightRec.UseVisualStyleBackColor = True
        Me.chkHeightRec.Visible = False
        '
        'txtRate2Rec
        '
        Me.txtRate2Rec.Location = New System.Drawing.Point(155, 96)
        Me.txtRate2Rec.Name = "txtRate2Rec"
        Me.txtRate2Rec.Size = New System.Drawing.Size(69, 20)
        Me.txtRate2Rec.TabIndex = 30
        Me.txtRate2Rec.Visible = False
        '
        'txtlen2Rec
        '
        Me.txtlen2Rec.Location = New System.Drawing.Point(72, 96)
        Me.txtlen2Rec.Name = "txtlen2Rec"
        Me.txtlen2Rec.Size = New System.Drawing.Size(75, 20)
        Me.txtlen2Rec.TabIndex = 29
        Me.txtlen2Rec.Visible = False
        '
        'chkLengthRec
        '
        Me.chkLengthRec.AutoSize = True
        Me.chkLengthRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLengthRec.ForeColor = System.Drawing.Color.Black
        Me.chkLengthRec.Location = New System.Drawing.Point(5, 69)
        Me.chkLengthRec.Name = "chkLengthRec"
        Me.chkLengthRec.Size = New System.Drawing.Size(65, 17)
        Me.chkLengthRec.TabIndex = 28
        Me.chkLengthRec.Text = "Length"
        Me.chkLengthRec.UseVisualStyleBackColor = True
        '
        'txtlen1Rec
        '
        Me.txtlen1Rec.Location = New System.Drawing.Point(72, 67)
        Me.txtlen1Rec.Name = "txtlen1Rec"
        Me.txtlen1Rec.Size = New System.Drawing.Size(75, 20)
        Me.txtlen1Rec.TabIndex = 26
        '
        'lblenRec
        '
        Me.lblenRec.AutoSize = True
        Me.lblenRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblenRec.ForeColor = System.Drawing.Color.Black
        Me.lblenRec.Location = New System.Drawing.Point(69, 49)
        Me.lblenRec.Name = "lblenRec"
        Me.lblenRec.Size = New System.Drawing.Size(46, 13)
        Me.lblenRec.TabIndex = 24
        Me.lblenRec.Text = "Length"
        Me.lblenRec.Visible = False
        '
        'grbLengthRec
        '
        Me.grbLengthRec.BackColor = System.Drawing.Color.LightGray
        Me.grbLengthRec.Controls.Add(Me.rbrecRunning)
        Me.grbLengthRec.Controls.Add(Me.rbrecSquire)
        Me.grbLengthRec.Controls.Add(Me.rbrecWhole)
        Me.grbLengthRec.Controls.Add(Me.Label18)
        Me.grbLengthRec.Location = New System.Drawing.Point(332, 16)
        Me.grbLengthRec.Name = "grbLengthRec"
        Me.grbLengthRec.Size = New System.Drawing.Size(130, 142)
        Me.grbLengthRec.TabIndex = 17
        Me.grbLengthRec.TabStop = False
        Me.grbLengthRec.Visible = False
        '
        'rbrecRunning
        '
        Me.rbrecRunning.AutoSize = True
        Me.rbrecRunning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecRunning.ForeColor = System.Drawing.Color.Black
        Me.rbrecRunning.Location = New System.Drawing.Point(13, 72)
        Me.rbrecRunning.Name = "rbrecRunning"
        Me.rbrecRunning.Size = New System.Drawing.Size(115, 17)
        Me.rbrecRunning.TabIndex = 15
        Me.rbrecRunning.TabStop = True
        Me.rbrecRunning.Text = "Running Length"
        Me.rbrecRunning.UseVisualStyleBackColor = True
        Me.rbrecRunning.Visible = False
        '
        'rbrecSquire
        '
        Me.rbrecSquire.AutoSize = True
        Me.rbrecSquire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecSquire.ForeColor = System.Drawing.Color.Black
        Me.rbrecSquire.Location = New System.Drawing.Point(14, 94)
        Me.rbrecSquire.Name = "rbrecSquire"
        Me.rbrecSquire.Size = New System.Drawing.Size(61, 17)
        Me.rbrecSquire.TabIndex = 10
        Me.rbrecSquire.TabStop = True
        Me.rbrecSquire.Text = "Squire"
        Me.rbrecSquire.UseVisualStyleBackColor = True
        Me.rbrecSquire.Visible = False
        '
        'rbrecWhole
        '
        Me.rbrecWhole.AutoSize = True
        Me.rbrecWhole.Checked = True
        Me.rbrecWhole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecWhole.ForeColor = System.Drawing.Color.Black
        Me.rbrecWhole.Location = New System.Drawing.Point(14, 47)
        Me.rbrecWhole.Name = "rbrecWhole"
        Me.rbrecWhole.Size = New System.Drawing.Size(91, 17)
        Me.rbrecWhole.TabIndex = 8
        Me.rbrecWhole.TabStop = True
        Me.rbrecWhole.Text = "Whole Area"
        Me.rbrecWhole.UseVisualStyleBackColor = True
        Me.rbrecWhole.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(11, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Length"
        Me.Label18.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox7.Controls.Add(Me.lbBranchRec)
        Me.GroupBox7.Controls.Add(Me.lbAddRec)
        Me.GroupBox7.Controls.Add(Me.lbNameRec)
        Me.GroupBox7.Location = New System.Drawing.Point(142, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(190, 142)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        '
        'lbBranchRec
        '
        Me.lbBranchRec.AutoSize = True
        Me.lbBranchRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBranchRec.ForeColor = System.Drawing.Color.White
        Me.lbBranchRec.Location = New System.Drawing.Point(8, 92)
        Me.lbBranchRec.Name = "lbBranchRec"
        Me.lbBranchRec.Size = New System.Drawing.Size(0, 13)
        Me.lbBranchRec.TabIndex = 11
        '
        'lbAddRec
        '
        Me.lbAddRec.AutoSize = True
        Me.lbAddRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddRec.ForeColor = System.Drawing.Color.White
        Me.lbAddRec.Location = New System.Drawing.Point(8, 72)
        Me.lbAddRec.Name = "lbAddRec"
        Me.lbAddRec.Size = New System.Drawing.Size(0, 13)
        Me.lbAddRec.TabIndex = 10
        '
        'lbNameRec
        '
        Me.lbNameRec.AutoSize = True
        Me.lbNameRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNameRec.ForeColor = System.Drawing.Color.White
        Me.lbNameRec.Location = New System.Drawing.Point(8, 53)
        Me.lbNameRec.Name = "lbNameRec"
        Me.lbNameRec.Size = New System.Drawing.Size(0, 13)
        Me.lbNameRec.TabIndex = 9
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.listFinRec)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox6.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(139, 171)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'listFinRec
        '
        Me.listFinRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12})
        Me.listFinRec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listFinRec.FullRowSelect = True
        Me.listFinRec.GridLines = True
        Me.listFinRec.Location = New System.Drawing.Point(3, 16)
        Me.listFinRec.MultiSelect = False
        Me.listFinRec.Name = "listFinRec"
        Me.listFinRec.Size = New System.Drawing.Size(133, 152)
        Me.listFinRec.TabIndex = 1
        Me.listFinRec.UseCompatibleStateImageBehavior = False
        Me.listFinRec.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Finishing Type"
        Me.ColumnHeader12.Width = 122
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.LightGray
        Me.Panel19.Controls.Add(Me.CheckBox4)
        Me.Panel19.Controls.Add(Me.CheckBox3)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel19.Location = New System.Drawing.Point(180, 16)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(953, 171)
        Me.Panel19.TabIndex = 42
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Black
        Me.CheckBox4.Location = New System.Drawing.Point(527, 73)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(104, 17)
        Me.CheckBox4.TabIndex = 52
        Me.CheckBox4.Text = "Delete Carpet"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.CheckBox3.Location = New System.Drawing.Point(527, 45)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox3.TabIndex = 51
        Me.CheckBox3.Text = "Return Carpet"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rbRunningEdit)
        Me.GroupBox10.Controls.Add(Me.rbSquireEdit)
        Me.GroupBox10.Controls.Add(Me.rbWholeEdit)
        Me.GroupBox10.Controls.Add(Me.Label27)
        Me.GroupBox10.Location = New System.Drawing.Point(135, 274)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(130, 225)
        Me.GroupBox10.TabIndex = 39
        Me.GroupBox10.TabStop = False
        '
        'rbRunningEdit
        '
        Me.rbRunningEdit.AutoSize = True
        Me.rbRunningEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRunningEdit.ForeColor = System.Drawing.Color.White
        Me.rbRunningEdit.Location = New System.Drawing.Point(13, 72)
        Me.rbRunningEdit.Name = "rbRunningEdit"
        Me.rbRunningEdit.Size = New System.Drawing.Size(115, 17)
        Me.rbRunningEdit.TabIndex = 15
        Me.rbRunningEdit.TabStop = True
        Me.rbRunningEdit.Text = "Running Length"
        Me.rbRunningEdit.UseVisualStyleBackColor = True
        '
        'rbSquireEdit
        '
        Me.rbSquireEdit.AutoSize = True
        Me.rbSquireEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSquireEdit.ForeColor = System.Drawing.Color.White
        Me.rbSquireEdit.Location = New System.Drawing.Point(14, 94)
        Me.rbSquireEdit.Name = "rbSquireEdit"
        Me.rbSquireEdit.Size = New System.Drawing.Size(61, 17)
        Me.rbSquireEdit.TabIndex = 10
        Me.rbSquireEdit.TabStop = True
        Me.rbSquireEdit.Text = "Squire"
        Me.rbSquireEdit.UseVisualStyleBackColor = True
        '
        'rbWholeEdit
        '
        Me.rbWholeEdit.AutoSize = True
        Me.rbWholeEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWholeEdit.ForeColor = System.Drawing.Color.White
        Me.rbWholeEdit.Location = New System.Drawing.Point(14, 47)
        Me.rbWholeEdit.Name = "rbWholeEdit"
        Me.rbWholeEdit.Size = New System.Drawing.Size(91, 17)
        Me.rbWholeEdit.TabIndex = 8
        Me.rbWholeEdit.TabStop = True
        Me.rbWholeEdit.Text = "Whole Area"
        Me.rbWholeEdit.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(11, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Length"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Silver
        Me.Panel8.Controls.Add(Me.ComboBox19)
        Me.Panel8.Controls.Add(Me.Label70)
        Me.Panel8.Controls.Add(Me.Button46)
        Me.Panel8.Controls.Add(Me.Label54)
        Me.Panel8.Controls.Add(Me.txtchal)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.Button14)
        Me.Panel8.Controls.Add(Me.TextBox2)
        Me.Panel8.Controls.Add(Me.TextBox4)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.datIssuRec)
        Me.Panel8.Controls.Add(Me.cmbFinRec)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Controls.Add(Me.Button15)
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Controls.Add(Me.ComboBox2)
        Me.Panel8.Controls.Add(Me.Label29)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.chkqntws)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1136, 59)
        Me.Panel8.TabIndex = 35
        '
        'ComboBox19
        '
        Me.ComboBox19.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox19.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox19.Enabled = False
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Location = New System.Drawing.Point(449, 32)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(105, 21)
        Me.ComboBox19.TabIndex = 159
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Enabled = False
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(420, 37)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(22, 13)
        Me.Label70.TabIndex = 160
        Me.Label70.Text = "To"
        '
        'Button46
        '
        Me.Button46.Enabled = False
        Me.Button46.Location = New System.Drawing.Point(575, 32)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(63, 24)
        Me.Button46.TabIndex = 158
        Me.Button46.Text = "Add"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(122, 10)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(31, 13)
        Me.Label54.TabIndex = 50
        Me.Label54.Text = "Chal."
        '
        'txtchal
        '
        Me.txtchal.Location = New System.Drawing.Point(153, 6)
        Me.txtchal.Name = "txtchal"
        Me.txtchal.Size = New System.Drawing.Size(60, 20)
        Me.txtchal.TabIndex = 49
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(559, 11)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(61, 13)
        Me.Label39.TabIndex = 46
        Me.Label39.Text = "Penalty Rs."
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(925, 5)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(63, 24)
        Me.Button14.TabIndex = 6
        Me.Button14.Text = "Remove"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(726, 8)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 20)
        Me.TextBox2.TabIndex = 33
        Me.TextBox2.Text = "----"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(621, 7)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(60, 20)
        Me.TextBox4.TabIndex = 4
        Me.TextBox4.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(684, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Rem."
        '
        'datIssuRec
        '
        Me.datIssuRec.CustomFormat = "dd/MM/yyyy"
        Me.datIssuRec.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datIssuRec.Location = New System.Drawing.Point(38, 8)
        Me.datIssuRec.Name = "datIssuRec"
        Me.datIssuRec.Size = New System.Drawing.Size(83, 20)
        Me.datIssuRec.TabIndex = 1
        '
        'cmbFinRec
        '
        Me.cmbFinRec.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFinRec.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbFinRec.FormattingEnabled = True
        Me.cmbFinRec.Location = New System.Drawing.Point(271, 6)
        Me.cmbFinRec.Name = "cmbFinRec"
        Me.cmbFinRec.Size = New System.Drawing.Size(135, 21)
        Me.cmbFinRec.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(210, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = " Name/Id"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(862, 5)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(59, 24)
        Me.Button15.TabIndex = 5
        Me.Button15.Text = "Add"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(3, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 13)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "Date"
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(449, 7)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(105, 21)
        Me.ComboBox2.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(408, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 13)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "C. No"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(463, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 16)
        Me.Label8.TabIndex = 33
        '
        'chkqntws
        '
        Me.chkqntws.AutoSize = True
        Me.chkqntws.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkqntws.ForeColor = System.Drawing.Color.Black
        Me.chkqntws.Location = New System.Drawing.Point(579, 34)
        Me.chkqntws.Name = "chkqntws"
        Me.chkqntws.Size = New System.Drawing.Size(59, 17)
        Me.chkqntws.TabIndex = 53
        Me.chkqntws.Text = "qntws"
        Me.chkqntws.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.DimGray
        Me.TabPage1.Controls.Add(Me.Panel18)
        Me.TabPage1.Controls.Add(Me.PanelSendTo)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Controls.Add(Me.lishMain)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1142, 688)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Issue"
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.Silver
        Me.Panel18.Controls.Add(Me.cbChallanNo)
        Me.Panel18.Controls.Add(Me.cbFinisherId)
        Me.Panel18.Controls.Add(Me.Button39)
        Me.Panel18.Controls.Add(Me.Button40)
        Me.Panel18.Controls.Add(Me.Label40)
        Me.Panel18.Controls.Add(Me.Label55)
        Me.Panel18.Controls.Add(Me.Label56)
        Me.Panel18.Controls.Add(Me.cbFinishgType)
        Me.Panel18.Location = New System.Drawing.Point(679, 262)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(300, 165)
        Me.Panel18.TabIndex = 37
        '
        'cbChallanNo
        '
        Me.cbChallanNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbChallanNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbChallanNo.FormattingEnabled = True
        Me.cbChallanNo.Location = New System.Drawing.Point(107, 78)
        Me.cbChallanNo.Name = "cbChallanNo"
        Me.cbChallanNo.Size = New System.Drawing.Size(151, 21)
        Me.cbChallanNo.TabIndex = 15
        '
        'cbFinisherId
        '
        Me.cbFinisherId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFinisherId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbFinisherId.FormattingEnabled = True
        Me.cbFinisherId.Location = New System.Drawing.Point(107, 47)
        Me.cbFinisherId.Name = "cbFinisherId"
        Me.cbFinisherId.Size = New System.Drawing.Size(151, 21)
        Me.cbFinisherId.TabIndex = 14
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(175, 120)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(87, 27)
        Me.Button39.TabIndex = 13
        Me.Button39.Text = "&Close"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(80, 120)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(87, 27)
        Me.Button40.TabIndex = 12
        Me.Button40.Text = "&Print"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(28, 81)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(62, 13)
        Me.Label40.TabIndex = 11
        Me.Label40.Text = "Challan No."
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(19, 20)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(75, 13)
        Me.Label55.TabIndex = 10
        Me.Label55.Text = "Finishing Type"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(35, 51)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(55, 13)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "Finisher Id"
        '
        'cbFinishgType
        '
        Me.cbFinishgType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFinishgType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbFinishgType.FormattingEnabled = True
        Me.cbFinishgType.Location = New System.Drawing.Point(107, 15)
        Me.cbFinishgType.Name = "cbFinishgType"
        Me.cbFinishgType.Size = New System.Drawing.Size(151, 21)
        Me.cbFinishgType.TabIndex = 8
        '
        'PanelSendTo
        '
        Me.PanelSendTo.BackColor = System.Drawing.Color.DarkGray
        Me.PanelSendTo.Controls.Add(Me.recdate)
        Me.PanelSendTo.Controls.Add(Me.Label35)
        Me.PanelSendTo.Controls.Add(Me.btnClose1)
        Me.PanelSendTo.Controls.Add(Me.btnSend)
        Me.PanelSendTo.Controls.Add(Me.GroupBox4)
        Me.PanelSendTo.Location = New System.Drawing.Point(408, 250)
        Me.PanelSendTo.Name = "PanelSendTo"
        Me.PanelSendTo.Size = New System.Drawing.Size(200, 187)
        Me.PanelSendTo.TabIndex = 36
        Me.PanelSendTo.Visible = False
        '
        'recdate
        '
        Me.recdate.CustomFormat = "dd/MM/yyyy"
        Me.recdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.recdate.Location = New System.Drawing.Point(98, 18)
        Me.recdate.Name = "recdate"
        Me.recdate.Size = New System.Drawing.Size(85, 20)
        Me.recdate.TabIndex = 30
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
