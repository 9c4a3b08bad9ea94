Partial Class finishingProcess2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(15, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(61, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "Rec Date"
        '
        'btnClose1
        '
        Me.btnClose1.Location = New System.Drawing.Point(122, 150)
        Me.btnClose1.Name = "btnClose1"
        Me.btnClose1.Size = New System.Drawing.Size(61, 23)
        Me.btnClose1.TabIndex = 2
        Me.btnClose1.Text = "C&lose"
        Me.btnClose1.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(58, 150)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(61, 23)
        Me.btnSend.TabIndex = 1
        Me.btnSend.Text = "Sen&d"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbTempStock)
        Me.GroupBox4.Controls.Add(Me.rbFinishedStock)
        Me.GroupBox4.Controls.Add(Me.rbRawStock)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(17, 52)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(166, 92)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Select Send To"
        '
        'rbTempStock
        '
        Me.rbTempStock.AutoSize = True
        Me.rbTempStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTempStock.ForeColor = System.Drawing.Color.White
        Me.rbTempStock.Location = New System.Drawing.Point(7, 65)
        Me.rbTempStock.Name = "rbTempStock"
        Me.rbTempStock.Size = New System.Drawing.Size(93, 17)
        Me.rbTempStock.TabIndex = 2
        Me.rbTempStock.Text = "&Temp Stock"
        Me.rbTempStock.UseVisualStyleBackColor = True
        '
        'rbFinishedStock
        '
        Me.rbFinishedStock.AutoSize = True
        Me.rbFinishedStock.Checked = True
        Me.rbFinishedStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFinishedStock.ForeColor = System.Drawing.Color.White
        Me.rbFinishedStock.Location = New System.Drawing.Point(7, 42)
        Me.rbFinishedStock.Name = "rbFinishedStock"
        Me.rbFinishedStock.Size = New System.Drawing.Size(109, 17)
        Me.rbFinishedStock.TabIndex = 1
        Me.rbFinishedStock.TabStop = True
        Me.rbFinishedStock.Text = "Finished Stoc&k"
        Me.rbFinishedStock.UseVisualStyleBackColor = True
        '
        'rbRawStock
        '
        Me.rbRawStock.AutoSize = True
        Me.rbRawStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRawStock.ForeColor = System.Drawing.Color.White
        Me.rbRawStock.Location = New System.Drawing.Point(7, 19)
        Me.rbRawStock.Name = "rbRawStock"
        Me.rbRawStock.Size = New System.Drawing.Size(87, 17)
        Me.rbRawStock.TabIndex = 0
        Me.rbRawStock.Text = "&Raw Stock"
        Me.rbRawStock.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader63, Me.ColumnHeader48, Me.ColumnHeader62, Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader61, Me.ColumnHeader67, Me.ColumnHeader81})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(3, 256)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1136, 165)
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Bale No"
        Me.ColumnHeader42.Width = 100
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "OSNO."
        Me.ColumnHeader43.Width = 80
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "Quality"
        Me.ColumnHeader44.Width = 80
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "Design"
        Me.ColumnHeader45.Width = 80
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "Color"
        Me.ColumnHeader46.Width = 80
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "Size"
        Me.ColumnHeader47.Width = 82
        '
        'ColumnHeader63
        '
        Me.ColumnHeader63.Text = "Iss.Size"
        Me.ColumnHeader63.Width = 68
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "Area"
        Me.ColumnHeader48.Width = 50
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "Rate"
        Me.ColumnHeader62.Width = 55
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "Remarks"
        Me.ColumnHeader49.Width = 150
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "Unit"
        Me.ColumnHeader50.Width = 80
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "Status"
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "Len Opt"
        '
        'ColumnHeader81
        '
        Me.ColumnHeader81.Width = 0
        '
        'lishMain
        '
        Me.lishMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader80})
        Me.lishMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lishMain.FullRowSelect = True
        Me.lishMain.GridLines = True
        Me.lishMain.Location = New System.Drawing.Point(3, 421)
        Me.lishMain.Name = "lishMain"
        Me.lishMain.Size = New System.Drawing.Size(1136, 216)
        Me.lishMain.TabIndex = 35
        Me.lishMain.UseCompatibleStateImageBehavior = False
        Me.lishMain.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Bale No"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "OSNO."
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Quality"
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Design"
        Me.ColumnHeader6.Width = 80
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Color"
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Size"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Area"
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Remarks"
        Me.ColumnHeader10.Width = 150
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Unit"
        Me.ColumnHeader11.Width = 80
        '
        'ColumnHeader80
        '
        Me.ColumnHeader80.Width = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Controls.Add(Me.ComboBox18)
        Me.Panel3.Controls.Add(Me.Label69)
        Me.Panel3.Controls.Add(Me.Button45)
        Me.Panel3.Controls.Add(Me.Button42)
        Me.Panel3.Controls.Add(Me.TextBox7)
        Me.Panel3.Controls.Add(Me.Label62)
        Me.Panel3.Controls.Add(Me.cmbOrderSheetNo)
        Me.Panel3.Controls.Add(Me.Label61)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.RadioButton7)
        Me.Panel3.Controls.Add(Me.ComboBox9)
        Me.Panel3.Controls.Add(Me.ComboBox10)
        Me.Panel3.Controls.Add(Me.ComboBox11)
        Me.Panel3.Controls.Add(Me.ComboBox12)
        Me.Panel3.Controls.Add(Me.Label57)
        Me.Panel3.Controls.Add(Me.Label58)
        Me.Panel3.Controls.Add(Me.Label59)
        Me.Panel3.Controls.Add(Me.Label60)
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Controls.Add(Me.Txtarea)
        Me.Panel3.Controls.Add(Me.cmblenopt)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.btnIssue)
        Me.Panel3.Controls.Add(Me.txtRate1)
        Me.Panel3.Controls.Add(Me.lbRate)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Button13)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 175)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1136, 81)
        Me.Panel3.TabIndex = 34
        '
        'ComboBox18
        '
        Me.ComboBox18.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox18.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox18.Enabled = False
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Location = New System.Drawing.Point(45, 56)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(101, 21)
        Me.ComboBox18.TabIndex = 156
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Enabled = False
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(12, 61)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(22, 13)
        Me.Label69.TabIndex = 157
        Me.Label69.Text = "To"
        '
        'Button45
        '
        Me.Button45.Enabled = False
        Me.Button45.Location = New System.Drawing.Point(165, 56)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(63, 24)
        Me.Button45.TabIndex = 155
        Me.Button45.Text = "Add"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(1029, 32)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(63, 24)
        Me.Button42.TabIndex = 154
        Me.Button42.Text = "Add"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(984, 35)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(41, 20)
        Me.TextBox7.TabIndex = 152
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Enabled = False
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(949, 38)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(33, 13)
        Me.Label62.TabIndex = 153
        Me.Label62.Text = "Qnty"
        '
        'cmbOrderSheetNo
        '
        Me.cmbOrderSheetNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbOrderSheetNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbOrderSheetNo.Enabled = False
        Me.cmbOrderSheetNo.FormattingEnabled = True
        Me.cmbOrderSheetNo.Location = New System.Drawing.Point(831, 34)
        Me.cmbOrderSheetNo.Name = "cmbOrderSheetNo"
        Me.cmbOrderSheetNo.Size = New System.Drawing.Size(117, 21)
        Me.cmbOrderSheetNo.TabIndex = 151
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Enabled = False
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(768, 38)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(66, 13)
        Me.Label61.TabIndex = 150
        Me.Label61.Text = "Order  No."
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton1.Location = New System.Drawing.Point(6, 35)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton1.TabIndex = 149
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "C.No Wise"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton7.Location = New System.Drawing.Point(85, 36)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton7.TabIndex = 148
        Me.RadioButton7.Text = "Qnty Wise"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'ComboBox9
        '
        Me.ComboBox9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox9.Enabled = False
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(213, 34)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox9.TabIndex = 147
        '
        'ComboBox10
        '
        Me.ComboBox10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox10.Enabled = False
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(680, 34)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(87, 21)
        Me.ComboBox10.TabIndex = 146
        '
        'ComboBox11
        '
        Me.ComboBox11.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox11.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox11.Enabled = False
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(525, 34)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(122, 21)
        Me.ComboBox11.TabIndex = 145
        '
        'ComboBox12
        '
        Me.ComboBox12.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox12.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox12.Enabled = False
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(382, 34)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(106, 21)
        Me.ComboBox12.TabIndex = 144
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Enabled = False
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(648, 37)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(31, 13)
        Me.Label57.TabIndex = 143
        Me.Label57.Text = "Size"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Enabled = False
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(488, 37)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 13)
        Me.Label58.TabIndex = 142
        Me.Label58.Text = "Color"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Enabled = False
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(336, 37)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(46, 13)
        Me.Label59.TabIndex = 141
        Me.Label59.Text = "Design"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Enabled = False
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(165, 37)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(46, 13)
        Me.Label60.TabIndex = 140
        Me.Label60.Text = "Quality"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(187, 9)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(86, 20)
        Me.TextBox3.TabIndex = 6
        '
        'Txtarea
        '
        Me.Txtarea.Location = New System.Drawing.Point(188, 8)
        Me.Txtarea.Name = "Txtarea"
        Me.Txtarea.Size = New System.Drawing.Size(86, 20)
        Me.Txtarea.TabIndex = 42
        '
        'cmblenopt
        '
        Me.cmblenopt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmblenopt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmblenopt.FormattingEnabled = True
        Me.cmblenopt.Items.AddRange(New Object() {"Width 1", "Width 2", "Width 3", "Length 1", "Length 2", "Length 3", "Length &  Breadth"})
        Me.cmblenopt.Location = New System.Drawing.Point(440, 5)
        Me.cmblenopt.Name = "cmblenopt"
        Me.cmblenopt.Size = New System.Drawing.Size(130, 21)
        Me.cmblenopt.TabIndex = 9
        Me.cmblenopt.Text = "Length 2"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(440, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(130, 20)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "----"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(401, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Rem."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(153, 11)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 13)
        Me.Label38.TabIndex = 37
        Me.Label38.Text = "Size"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(576, 6)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(63, 24)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Add"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'btnIssue
        '
        Me.btnIssue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssue.Location = New System.Drawing.Point(726, 6)
        Me.btnIssue.Name = "btnIssue"
        Me.btnIssue.Size = New System.Drawing.Size(66, 23)
        Me.btnIssue.TabIndex = 13
        Me.btnIssue.Text = "&Issue"
        Me.btnIssue.UseVisualStyleBackColor = True
        '
        'txtRate1
        '
        Me.txtRate1.Location = New System.Drawing.Point(326, 8)
        Me.txtRate1.Name = "txtRate1"
        Me.txtRate1.Size = New System.Drawing.Size(69, 20)
        Me.txtRate1.TabIndex = 7
        Me.txtRate1.Visible = False
        '
        'lbRate
        '
        Me.lbRate.AutoSize = True
        Me.lbRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRate.ForeColor = System.Drawing.Color.Black
        Me.lbRate.Location = New System.Drawing.Point(288, 12)
        Me.lbRate.Name = "lbRate"
        Me.lbRate.Size = New System.Drawing.Size(34, 13)
        Me.lbRate.TabIndex = 25
        Me.lbRate.Text = "Rate"
        Me.lbRate.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Yellow
        Me.Label36.Location = New System.Drawing.Point(869, 11)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(0, 13)
        Me.Label36.TabIndex = 41
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Yellow
        Me.Label37.Location = New System.Drawing.Point(799, 11)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 13)
        Me.Label37.TabIndex = 40
        Me.Label37.Text = "Total Area:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Yellow
        Me.Label31.Location = New System.Drawing.Point(995, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(14, 13)
        Me.Label31.TabIndex = 39
        Me.Label31.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Yellow
        Me.Label30.Location = New System.Drawing.Point(937, 11)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 13)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "T.Item:"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(644, 6)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(57, 24)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = "Remove"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(45, 6)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(101, 21)
        Me.ComboBox1.TabIndex = 5
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(0, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "C No."
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button41)
        Me.Panel2.Controls.Add(Me.Panel10)
        Me.Panel2.Controls.Add(Me.Panel11)
        Me.Panel2.Controls.Add(Me.Panel9)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 637)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1136, 48)
        Me.Panel2.TabIndex = 1
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(484, 6)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(73, 35)
        Me.Button41.TabIndex = 42
        Me.Button41.Text = "Print Chalan"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Button38)
        Me.Panel10.Controls.Add(Me.Button35)
        Me.Panel10.Controls.Add(Me.Button16)
        Me.Panel10.Controls.Add(Me.btnCreateNew)
        Me.Panel10.Controls.Add(Me.btnFinisherList)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.ForeColor = System.Drawing.Color.Black
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(480, 46)
        Me.Panel10.TabIndex = 32
        '
        'Button38
        '
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.ForeColor = System.Drawing.Color.Purple
        Me.Button38.Location = New System.Drawing.Point(394, 5)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(75, 36)
        Me.Button38.TabIndex = 34
        Me.Button38.Text = "&Refresh"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(303, 4)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(75, 36)
        Me.Button35.TabIndex = 33
        Me.Button35.Text = "&Fin.Type"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(211, 4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 36)
        Me.Button16.TabIndex = 3
        Me.Button16.Text = "&Size Setting"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'btnCreateNew
        '
        Me.btnCreateNew.Location = New System.Drawing.Point(15, 4)
        Me.btnCreateNew.Name = "btnCreateNew"
        Me.btnCreateNew.Size = New System.Drawing.Size(75, 36)
        Me.btnCreateNew.TabIndex = 2
        Me.btnCreateNew.Text = "Finishing Rate"
        Me.btnCreateNew.UseVisualStyleBackColor = True
        '
        'btnFinisherList
        '
        Me.btnFinisherList.Location = New System.Drawing.Point(114, 4)
        Me.btnFinisherList.Name = "btnFinisherList"
        Me.btnFinisherList.Size = New System.Drawing.Size(75, 36)
        Me.btnFinisherList.TabIndex = 1
        Me.btnFinisherList.Text = "&Finisher Id List"
        Me.btnFinisherList.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.btnSort)
        Me.Panel11.Controls.Add(Me.Label11)
        Me.Panel11.Controls.Add(Me.sb)
        Me.Panel11.Location = New System.Drawing.Point(558, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(240, 46)
        Me.Panel11.TabIndex = 31
        '
        'btnSort
        '
        Me.btnSort.Location = New System.Drawing.Point(138, 13)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(95, 23)
        Me.btnSort.TabIndex = 25
        Me.btnSort.Text = "Sort"
        Me.btnSort.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Sort By"
        '
        'sb
        '
        Me.sb.FormattingEnabled = True
        Me.sb.Items.AddRange(New Object() {"Quality", "Colour", "Size", "Design", "OS No", "C.No", "Date"})
        Me.sb.Location = New System.Drawing.Point(5, 16)
        Me.sb.Name = "sb"
        Me.sb.Size = New System.Drawing.Size(118, 21)
        Me.sb.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.btnSendToStock)
        Me.Panel9.Controls.Add(Me.btnClose)
        Me.Panel9.Controls.Add(Me.btnPrint)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(878, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(256, 46)
        Me.Panel9.TabIndex = 4
        '
        'btnSendToStock
        '
        Me.btnSendToStock.Location = New System.Drawing.Point(95, 4)
        Me.btnSendToStock.Name = "btnSendToStock"
        Me.btnSendToStock.Size = New System.Drawing.Size(75, 38)
        Me.btnSendToStock.TabIndex = 0
        Me.btnSendToStock.Text = "&Send To"
        Me.btnSendToStock.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(176, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 38)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(14, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 38)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1136, 172)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox3.Controls.Add(Me.PictureBox2)
        Me.GroupBox3.Controls.Add(Me.gbIssue)
        Me.GroupBox3.Controls.Add(Me.gbLenSub)
        Me.GroupBox3.Controls.Add(Me.gbLength)
        Me.GroupBox3.Controls.Add(Me.gbFinId)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(191, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(942, 153)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Silver
        Me.PictureBox2.Location = New System.Drawing.Point(765, 21)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(181, 125)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 51
        Me.PictureBox2.TabStop = False
        '
        'gbIssue
        '
        Me.gbIssue.Controls.Add(Me.lbName)
        Me.gbIssue.Controls.Add(Me.lbContact)
        Me.gbIssue.Controls.Add(Me.lbBranch)
        Me.gbIssue.Controls.Add(Me.rbRunning)
        Me.gbIssue.Dock = System.Windows.Forms.DockStyle.Right
        Me.gbIssue.Location = New System.Drawing.Point(828, 16)
        Me.gbIssue.Name = "gbIssue"
        Me.gbIssue.Size = New System.Drawing.Size(111, 134)
        Me.gbIssue.TabIndex = 17
        Me.gbIssue.TabStop = False
        '
        'lbName
        '
        Me.lbName.AutoSize = True
        Me.lbName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbName.ForeColor = System.Drawing.Color.White
        Me.lbName.Location = New System.Drawing.Point(20, 48)
        Me.lbName.Name = "lbName"
        Me.lbName.Size = New System.Drawing.Size(0, 13)
        Me.lbName.TabIndex = 9
        '
        'lbContact
        '
        Me.lbContact.AutoSize = True
        Me.lbContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbContact.ForeColor = System.Drawing.Color.White
        Me.lbContact.Location = New System.Drawing.Point(20, 102)
        Me.lbContact.Name = "lbContact"
        Me.lbContact.Size = New System.Drawing.Size(0, 13)
        Me.lbContact.TabIndex = 11
        '
        'lbBranch
        '
        Me.lbBranch.AutoSize = True
        Me.lbBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBranch.ForeColor = System.Drawing.Color.White
        Me.lbBranch.Location = New System.Drawing.Point(20, 72)
        Me.lbBranch.Name = "lbBranch"
        Me.lbBranch.Size = New System.Drawing.Size(0, 13)
        Me.lbBranch.TabIndex = 10
        '
        'rbRunning
        '
        Me.rbRunning.AutoSize = True
        Me.rbRunning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRunning.ForeColor = System.Drawing.Color.White
        Me.rbRunning.Location = New System.Drawing.Point(6, 70)
        Me.rbRunning.Name = "rbRunning"
        Me.rbRunning.Size = New System.Drawing.Size(115, 17)
        Me.rbRunning.TabIndex = 15
        Me.rbRunning.Text = "Running Length"
        Me.rbRunning.UseVisualStyleBackColor = True
        Me.rbRunning.Visible = False
        '
        'gbLenSub
        '
        Me.gbLenSub.BackColor = System.Drawing.Color.Silver
        Me.gbLenSub.Controls.Add(Me.Label51)
        Me.gbLenSub.Controls.Add(Me.ComboBox8)
        Me.gbLenSub.Controls.Add(Me.Label50)
        Me.gbLenSub.Controls.Add(Me.ChkHeight)
        Me.gbLenSub.Controls.Add(Me.ComboBox7)
        Me.gbLenSub.Controls.Add(Me.txtRate2)
        Me.gbLenSub.Controls.Add(Me.txtLen2)
        Me.gbLenSub.Controls.Add(Me.chkLen)
        Me.gbLenSub.Controls.Add(Me.txtLen1)
        Me.gbLenSub.Controls.Add(Me.Button36)
        Me.gbLenSub.Location = New System.Drawing.Point(556, 16)
        Me.gbLenSub.Name = "gbLenSub"
        Me.gbLenSub.Size = New System.Drawing.Size(203, 134)
        Me.gbLenSub.TabIndex = 16
        Me.gbLenSub.TabStop = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(12, 87)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(72, 13)
        Me.Label51.TabIndex = 48
        Me.Label51.Text = "Buyer Code"
        '
        'ComboBox8
        '
        Me.ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"M", "F", "Y"})
        Me.ComboBox8.Location = New System.Drawing.Point(84, 82)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox8.TabIndex = 47
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(8, 58)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 13)
        Me.Label50.TabIndex = 46
        Me.Label50.Text = "Packing No."
        '
        'ChkHeight
        '
        Me.ChkHeight.AutoSize = True
        Me.ChkHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHeight.ForeColor = System.Drawing.Color.White
        Me.ChkHeight.Location = New System.Drawing.Point(17, 86)
        Me.ChkHeight.Name = "ChkHeight"
        Me.ChkHeight.Size = New System.Drawing.Size(63, 17)
        Me.ChkHeight.TabIndex = 31
        Me.ChkHeight.Text = "Height"
        Me.ChkHeight.UseVisualStyleBackColor = True
        Me.ChkHeight.Visible = False
        '
        'ComboBox7
        '
        Me.ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"M", "F", "Y"})
        Me.ComboBox7.Location = New System.Drawing.Point(84, 55)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox7.TabIndex = 45
        '
        'txtRate2
        '
        Me.txtRate2.Location = New System.Drawing.Point(94, 112)
        Me.txtRate2.Name = "txtRate2"
        Me.txtRate2.Size = New System.Drawing.Size(69, 20)
        Me.txtRate2.TabIndex = 30
        Me.txtRate2.Visible = False
        '
        'txtLen2
        '
        Me.txtLen2.Location = New System.Drawing.Point(84, 84)
        Me.txtLen2.Name = "txtLen2"
        Me.txtLen2.Size = New System.Drawing.Size(75, 20)
        Me.txtLen2.TabIndex = 29
        Me.txtLen2.Visible = False
        '
        'chkLen
        '
        Me.chkLen.AutoSize = True
        Me.chkLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLen.ForeColor = System.Drawing.Color.White
        Me.chkLen.Location = New System.Drawing.Point(17, 57)
        Me.chkLen.Name = "chkLen"
        Me.chkLen.Size = New System.Drawing.Size(65, 17)
        Me.chkLen.TabIndex = 28
        Me.chkLen.Text = "Length"
        Me.chkLen.UseVisualStyleBackColor = True
        Me.chkLen.Visible = False
        '
        'txtLen1
        '
        Me.txtLen1.Location = New System.Drawing.Point(84, 55)
        Me.txtLen1.Name = "txtLen1"
        Me.txtLen1.Size = New System.Drawing.Size(75, 20)
        Me.txtLen1.TabIndex = 26
        Me.txtLen1.Visible = False
        '
        'Button36
        '
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Location = New System.Drawing.Point(71, 15)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(103, 23)
        Me.Button36.TabIndex = 49
        Me.Button36.Text = "Load Packing List"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'gbLength
        '
        Me.gbLength.BackColor = System.Drawing.Color.Silver
        Me.gbLength.Controls.Add(Me.CheckBox2)
        Me.gbLength.Controls.Add(Me.GroupBox13)
        Me.gbLength.Controls.Add(Me.Checkbox1)
        Me.gbLength.Controls.Add(Me.stndsiz)
        Me.gbLength.Controls.Add(Me.Label49)
        Me.gbLength.Controls.Add(Me.ComboBox6)
        Me.gbLength.Controls.Add(Me.rbSqr)
        Me.gbLength.Controls.Add(Me.rbWhole)
        Me.gbLength.Controls.Add(Me.Label6)
        Me.gbLength.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbLength.Location = New System.Drawing.Point(312, 16)
        Me.gbLength.Name = "gbLength"
        Me.gbLength.Size = New System.Drawing.Size(238, 134)
        Me.gbLength.TabIndex = 1
        Me.gbLength.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(108, 68)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox2.TabIndex = 38
        Me.CheckBox2.Text = "Send To Finished Stk"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.FinsgRat)
        Me.GroupBox13.Controls.Add(Me.FinsrRat)
        Me.GroupBox13.Location = New System.Drawing.Point(111, 14)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(121, 51)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        '
        'FinsgRat
        '
        Me.FinsgRat.AutoSize = True
        Me.FinsgRat.Checked = True
        Me.FinsgRat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FinsgRat.ForeColor = System.Drawing.Color.Yellow
        Me.FinsgRat.Location = New System.Drawing.Point(15, 10)
        Me.FinsgRat.Name = "FinsgRat"
        Me.FinsgRat.Size = New System.Drawing.Size(103, 17)
        Me.FinsgRat.TabIndex = 49
        Me.FinsgRat.TabStop = True
        Me.FinsgRat.Text = "Finshing Rate"
        Me.FinsgRat.UseVisualStyleBackColor = True
        '
        'FinsrRat
        '
        Me.FinsrRat.AutoSize = True
        Me.FinsrRat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FinsrRat.ForeColor = System.Drawing.Color.Yellow
        Me.FinsrRat.Location = New System.Drawing.Point(15, 29)
        Me.FinsrRat.Name = "FinsrRat"
        Me.FinsrRat.Size = New System.Drawing.Size(100, 17)
        Me.FinsrRat.TabIndex = 50
        Me.FinsrRat.Text = "Finisher Rate"
        Me.FinsrRat.UseVisualStyleBackColor = True
        '
        'Checkbox1
        '
        Me.Checkbox1.AutoSize = True
        Me.Checkbox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Checkbox1.ForeColor = System.Drawing.Color.Yellow
        Me.Checkbox1.Location = New System.Drawing.Point(14, 66)
        Me.Checkbox1.Name = "Checkbox1"
        Me.Checkbox1.Size = New System.Drawing.Size(86, 17)
        Me.Checkbox1.TabIndex = 46
        Me.Checkbox1.Text = "Cm.to Feet"
        Me.Checkbox1.UseVisualStyleBackColor = True
        '
        'stndsiz
        '
        Me.stndsiz.AutoSize = True
        Me.stndsiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stndsiz.ForeColor = System.Drawing.Color.Yellow
        Me.stndsiz.Location = New System.Drawing.Point(14, 45)
        Me.stndsiz.Name = "stndsiz"
        Me.stndsiz.Size = New System.Drawing.Size(86, 17)
        Me.stndsiz.TabIndex = 45
        Me.stndsiz.Text = "Stand.Size"
        Me.stndsiz.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(13, 111)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(46, 13)
        Me.Label49.TabIndex = 44
        Me.Label49.Text = "Length"
        '
        'ComboBox6
        '
        Me.ComboBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"M", "F", "Y", "P"})
        Me.ComboBox6.Location = New System.Drawing.Point(68, 107)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox6.TabIndex = 43
        '
        'rbSqr
        '
        Me.rbSqr.AutoSize = True
        Me.rbSqr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSqr.ForeColor = System.Drawing.Color.White
        Me.rbSqr.Location = New System.Drawing.Point(14, 89)
        Me.rbSqr.Name = "rbSqr"
        Me.rbSqr.Size = New System.Drawing.Size(65, 17)
        Me.rbSqr.TabIndex = 10
        Me.rbSqr.Text = "Square"
        Me.rbSqr.UseVisualStyleBackColor = True
        '
        'rbWhole
        '
        Me.rbWhole.AutoSize = True
        Me.rbWhole.Checked = True
        Me.rbWhole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWhole.ForeColor = System.Drawing.Color.Yellow
        Me.rbWhole.Location = New System.Drawing.Point(14, 25)
        Me.rbWhole.Name = "rbWhole"
        Me.rbWhole.Size = New System.Drawing.Size(82, 17)
        Me.rbWhole.TabIndex = 8
        Me.rbWhole.TabStop = True
        Me.rbWhole.Text = "Khap Size"
        Me.rbWhole.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Convert Length"
        '
        'gbFinId
        '
        Me.gbFinId.BackColor = System.Drawing.Color.DarkGray
        Me.gbFinId.Controls.Add(Me.listIssue)
        Me.gbFinId.Controls.Add(Me.datDue)
        Me.gbFinId.Controls.Add(Me.Label7)
        Me.gbFinId.Controls.Add(Me.cmbFinId)
        Me.gbFinId.Controls.Add(Me.Label2)
        Me.gbFinId.Controls.Add(Me.dtp)
        Me.gbFinId.Controls.Add(Me.Label9)
        Me.gbFinId.Controls.Add(Me.txtChallanNo)
        Me.gbFinId.Controls.Add(Me.Label5)
        Me.gbFinId.Controls.Add(Me.Label17)
        Me.gbFinId.Controls.Add(Me.Label10)
        Me.gbFinId.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbFinId.Location = New System.Drawing.Point(3, 16)
        Me.gbFinId.Name = "gbFinId"
        Me.gbFinId.Size = New System.Drawing.Size(309, 134)
        Me.gbFinId.TabIndex = 0
        Me.gbFinId.TabStop = False
        '
        'listIssue
        '
        Me.listIssue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.listIssue.FullRowSelect = True
        Me.listIssue.GridLines = True
        Me.listIssue.Location = New System.Drawing.Point(7, 27)
        Me.listIssue.MultiSelect = False
        Me.listIssue.Name = "listIssue"
        Me.listIssue.Size = New System.Drawing.Size(121, 104)
        Me.listIssue.TabIndex = 0
        Me.listIssue.UseCompatibleStateImageBehavior = False
        Me.listIssue.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Finishing Type"
        Me.ColumnHeader2.Width = 117
        '
        'datDue
        '
        Me.datDue.CustomFormat = "dd/MM/yyyy"
        Me.datDue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    End Sub
End Class
