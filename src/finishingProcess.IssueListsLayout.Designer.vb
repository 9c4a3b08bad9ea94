Partial Class finishingProcess
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'GroupBox10
        '
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Size = New System.Drawing.Size(173, 277)
        Me.GroupBox10.TabIndex = 39
        Me.GroupBox10.TabStop = False
        '
        'rbRunningEdit
        '
        Me.rbRunningEdit.AutoSize = True
        Me.rbRunningEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRunningEdit.ForeColor = System.Drawing.Color.White
        Me.rbRunningEdit.Location = New System.Drawing.Point(17, 89)
        Me.rbRunningEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRunningEdit.Name = "rbRunningEdit"
        Me.rbRunningEdit.Size = New System.Drawing.Size(144, 21)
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
        Me.rbSquireEdit.Location = New System.Drawing.Point(19, 116)
        Me.rbSquireEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.rbSquireEdit.Name = "rbSquireEdit"
        Me.rbSquireEdit.Size = New System.Drawing.Size(76, 21)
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
        Me.rbWholeEdit.Location = New System.Drawing.Point(19, 58)
        Me.rbWholeEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.rbWholeEdit.Name = "rbWholeEdit"
        Me.rbWholeEdit.Size = New System.Drawing.Size(113, 21)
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
        Me.Label27.Location = New System.Drawing.Point(15, 31)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 17)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Length"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Silver
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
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
        Me.Panel8.Location = New System.Drawing.Point(4, 4)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1551, 73)
        Me.Panel8.TabIndex = 35
        '
        'ComboBox19
        '
        Me.ComboBox19.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox19.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox19.Enabled = False
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.Location = New System.Drawing.Point(599, 39)
        Me.ComboBox19.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(139, 24)
        Me.ComboBox19.TabIndex = 159
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Enabled = False
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(560, 46)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(27, 17)
        Me.Label70.TabIndex = 160
        Me.Label70.Text = "To"
        '
        'Button46
        '
        Me.Button46.Enabled = False
        Me.Button46.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button46.Location = New System.Drawing.Point(767, 39)
        Me.Button46.Margin = New System.Windows.Forms.Padding(4)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(84, 30)
        Me.Button46.TabIndex = 158
        Me.Button46.Text = "Add"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(163, 12)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(40, 17)
        Me.Label54.TabIndex = 50
        Me.Label54.Text = "Chal."
        '
        'txtchal
        '
        Me.txtchal.Location = New System.Drawing.Point(204, 7)
        Me.txtchal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtchal.Name = "txtchal"
        Me.txtchal.Size = New System.Drawing.Size(79, 22)
        Me.txtchal.TabIndex = 49
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(745, 14)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(80, 17)
        Me.Label39.TabIndex = 46
        Me.Label39.Text = "Penalty Rs."
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(1233, 6)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(84, 30)
        Me.Button14.TabIndex = 6
        Me.Button14.Text = "Remove"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(968, 10)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(159, 22)
        Me.TextBox2.TabIndex = 33
        Me.TextBox2.Text = "----"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(828, 9)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(79, 22)
        Me.TextBox4.TabIndex = 4
        Me.TextBox4.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(912, 12)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 17)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Rem."
        '
        'datIssuRec
        '
        Me.datIssuRec.CustomFormat = "dd/MM/yyyy"
        Me.datIssuRec.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datIssuRec.Location = New System.Drawing.Point(51, 10)
        Me.datIssuRec.Margin = New System.Windows.Forms.Padding(4)
        Me.datIssuRec.Name = "datIssuRec"
        Me.datIssuRec.Size = New System.Drawing.Size(109, 22)
        Me.datIssuRec.TabIndex = 1
        '
        'cmbFinRec
        '
        Me.cmbFinRec.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFinRec.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbFinRec.FormattingEnabled = True
        Me.cmbFinRec.Location = New System.Drawing.Point(335, 7)
        Me.cmbFinRec.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbFinRec.Name = "cmbFinRec"
        Me.cmbFinRec.Size = New System.Drawing.Size(205, 24)
        Me.cmbFinRec.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(280, 14)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 17)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = " Name"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(1149, 6)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(79, 30)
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
        Me.Label22.Location = New System.Drawing.Point(4, 14)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 17)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "Date"
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(599, 9)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(139, 24)
        Me.ComboBox2.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(547, 12)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 17)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "C. No"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(617, 10)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 20)
        Me.Label8.TabIndex = 33
        '
        'chkqntws
        '
        Me.chkqntws.AutoSize = True
        Me.chkqntws.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkqntws.ForeColor = System.Drawing.Color.Black
        Me.chkqntws.Location = New System.Drawing.Point(772, 42)
        Me.chkqntws.Margin = New System.Windows.Forms.Padding(4)
        Me.chkqntws.Name = "chkqntws"
        Me.chkqntws.Size = New System.Drawing.Size(71, 21)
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
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1559, 898)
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
        Me.Panel18.Location = New System.Drawing.Point(905, 322)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(400, 203)
        Me.Panel18.TabIndex = 37
        '
        'cbChallanNo
        '
        Me.cbChallanNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbChallanNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbChallanNo.FormattingEnabled = True
        Me.cbChallanNo.Location = New System.Drawing.Point(143, 96)
        Me.cbChallanNo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbChallanNo.Name = "cbChallanNo"
        Me.cbChallanNo.Size = New System.Drawing.Size(200, 24)
        Me.cbChallanNo.TabIndex = 15
        '
        'cbFinisherId
        '
        Me.cbFinisherId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFinisherId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbFinisherId.FormattingEnabled = True
        Me.cbFinisherId.Location = New System.Drawing.Point(143, 58)
        Me.cbFinisherId.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFinisherId.Name = "cbFinisherId"
        Me.cbFinisherId.Size = New System.Drawing.Size(200, 24)
        Me.cbFinisherId.TabIndex = 14
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(233, 148)
        Me.Button39.Margin = New System.Windows.Forms.Padding(4)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(116, 33)
        Me.Button39.TabIndex = 13
        Me.Button39.Text = "&Close"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(107, 148)
        Me.Button40.Margin = New System.Windows.Forms.Padding(4)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(116, 33)
        Me.Button40.TabIndex = 12
        Me.Button40.Text = "&Print"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(37, 100)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(81, 17)
        Me.Label40.TabIndex = 11
        Me.Label40.Text = "Challan No."
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(25, 25)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(100, 17)
        Me.Label55.TabIndex = 10
        Me.Label55.Text = "Finishing Type"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(47, 63)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(73, 17)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "Finisher Id"
        '
        'cbFinishgType
        '
        Me.cbFinishgType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFinishgType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbFinishgType.FormattingEnabled = True
        Me.cbFinishgType.Location = New System.Drawing.Point(143, 18)
        Me.cbFinishgType.Margin = New System.Windows.Forms.Padding(4)
        Me.cbFinishgType.Name = "cbFinishgType"
        Me.cbFinishgType.Size = New System.Drawing.Size(200, 24)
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
        Me.PanelSendTo.Location = New System.Drawing.Point(544, 308)
        Me.PanelSendTo.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelSendTo.Name = "PanelSendTo"
        Me.PanelSendTo.Size = New System.Drawing.Size(267, 230)
        Me.PanelSendTo.TabIndex = 36
        Me.PanelSendTo.Visible = False
        '
        'recdate
        '
        Me.recdate.CustomFormat = "dd/MM/yyyy"
        Me.recdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.recdate.Location = New System.Drawing.Point(131, 22)
        Me.recdate.Margin = New System.Windows.Forms.Padding(4)
        Me.recdate.Name = "recdate"
        Me.recdate.Size = New System.Drawing.Size(112, 22)
        Me.recdate.TabIndex = 30
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(20, 27)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(75, 17)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "Rec Date"
        '
        'btnClose1
        '
        Me.btnClose1.Location = New System.Drawing.Point(163, 185)
        Me.btnClose1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose1.Name = "btnClose1"
        Me.btnClose1.Size = New System.Drawing.Size(81, 28)
        Me.btnClose1.TabIndex = 2
        Me.btnClose1.Text = "C&lose"
        Me.btnClose1.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(77, 185)
        Me.btnSend.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(81, 28)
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
        Me.GroupBox4.Location = New System.Drawing.Point(23, 64)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(221, 113)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Select Send To"
        '
        'rbTempStock
        '
        Me.rbTempStock.AutoSize = True
        Me.rbTempStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTempStock.ForeColor = System.Drawing.Color.White
        Me.rbTempStock.Location = New System.Drawing.Point(9, 80)
        Me.rbTempStock.Margin = New System.Windows.Forms.Padding(4)
        Me.rbTempStock.Name = "rbTempStock"
        Me.rbTempStock.Size = New System.Drawing.Size(114, 21)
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
        Me.rbFinishedStock.Location = New System.Drawing.Point(9, 52)
        Me.rbFinishedStock.Margin = New System.Windows.Forms.Padding(4)
        Me.rbFinishedStock.Name = "rbFinishedStock"
        Me.rbFinishedStock.Size = New System.Drawing.Size(135, 21)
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
        Me.rbRawStock.Location = New System.Drawing.Point(9, 23)
        Me.rbRawStock.Margin = New System.Windows.Forms.Padding(4)
        Me.rbRawStock.Name = "rbRawStock"
        Me.rbRawStock.Size = New System.Drawing.Size(104, 21)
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
        Me.ListView1.Location = New System.Drawing.Point(4, 316)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1551, 254)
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
        Me.ColumnHeader81.Text = "tno"
        Me.ColumnHeader81.Width = 30
        '
        'lishMain
        '
        Me.lishMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader80})
        Me.lishMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lishMain.FullRowSelect = True
        Me.lishMain.GridLines = True
        Me.lishMain.Location = New System.Drawing.Point(4, 570)
        Me.lishMain.Margin = New System.Windows.Forms.Padding(4)
        Me.lishMain.Name = "lishMain"
        Me.lishMain.Size = New System.Drawing.Size(1551, 265)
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
        Me.Panel3.Controls.Add(Me.btnSendToStock)
        Me.Panel3.Controls.Add(Me.Button47)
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
        Me.Panel3.Location = New System.Drawing.Point(4, 216)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1551, 100)
        Me.Panel3.TabIndex = 34
        '
        'btnSendToStock
        '
        Me.btnSendToStock.BackColor = System.Drawing.Color.Azure
        Me.btnSendToStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendToStock.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSendToStock.Location = New System.Drawing.Point(961, 4)
        Me.btnSendToStock.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSendToStock.Name = "btnSendToStock"
        Me.btnSendToStock.Size = New System.Drawing.Size(113, 33)
        Me.btnSendToStock.TabIndex = 0
        Me.btnSendToStock.Text = "&Send to Stk"
        Me.btnSendToStock.UseVisualStyleBackColor = False
        Me.btnSendToStock.Visible = False
        '
        'Button47
        '
        Me.Button47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button47.Location = New System.Drawing.Point(1266, 39)
        Me.Button47.Margin = New System.Windows.Forms.Padding(4)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(84, 30)
        Me.Button47.TabIndex = 158
        Me.Button47.Text = "Show"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'ComboBox18
        '
        Me.ComboBox18.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox18.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox18.Enabled = False
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.Location = New System.Drawing.Point(60, 69)
        Me.ComboBox18.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(133, 24)
        Me.ComboBox18.TabIndex = 156
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Enabled = False
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(16, 75)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(27, 17)
        Me.Label69.TabIndex = 157
        Me.Label69.Text = "To"
        '
        'Button45
        '
        Me.Button45.Enabled = False
        Me.Button45.Location = New System.Drawing.Point(220, 69)
        Me.Button45.Margin = New System.Windows.Forms.Padding(4)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(84, 30)
        Me.Button45.TabIndex = 155
        Me.Button45.Text = "Add"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.ForeColor = System.Drawing.Color.Maroon
        Me.Button42.Location = New System.Drawing.Point(1452, 39)
        Me.Button42.Margin = New System.Windows.Forms.Padding(4)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(84, 30)
        Me.Button42.TabIndex = 154
        Me.Button42.Text = "Add"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(1392, 43)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(53, 22)
        Me.TextBox7.TabIndex = 152
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Enabled = False
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(1353, 47)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(42, 17)
        Me.Label62.TabIndex = 153
        Me.Label62.Text = "Qnty"
        '
        'cmbOrderSheetNo
        '
        Me.cmbOrderSheetNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbOrderSheetNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbOrderSheetNo.Enabled = False
        Me.cmbOrderSheetNo.FormattingEnabled = True
        Me.cmbOrderSheetNo.Location = New System.Drawing.Point(1108, 42)
        Me.cmbOrderSheetNo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOrderSheetNo.Name = "cmbOrderSheetNo"
        Me.cmbOrderSheetNo.Size = New System.Drawing.Size(155, 24)
        Me.cmbOrderSheetNo.TabIndex = 151
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Enabled = False
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(1024, 47)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(85, 17)
        Me.Label61.TabIndex = 150
        Me.Label61.Text = "Order  No."
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.Navy
        Me.RadioButton1.Location = New System.Drawing.Point(8, 43)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(95, 21)
        Me.RadioButton1.TabIndex = 149
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "C.No Wise"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton7.ForeColor = System.Drawing.Color.Navy
        Me.RadioButton7.Location = New System.Drawing.Point(113, 44)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(94, 21)
        Me.RadioButton7.TabIndex = 148
        Me.RadioButton7.Text = "Qnty Wise"
        Me.RadioButton7.UseVisualStyleBackColor = False
        '
        'ComboBox9
        '
        Me.ComboBox9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox9.Enabled = False
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(284, 42)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(160, 24)
        Me.ComboBox9.TabIndex = 147
        '
        'ComboBox10
        '
        Me.ComboBox10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox10.Enabled = False
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(907, 42)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(115, 24)
        Me.ComboBox10.TabIndex = 146
        '
        'ComboBox11
        '
        Me.ComboBox11.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox11.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox11.Enabled = False
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(700, 42)
        Me.ComboBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(161, 24)
        Me.ComboBox11.TabIndex = 145
        '
        'ComboBox12
        '
        Me.ComboBox12.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox12.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox12.Enabled = False
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(509, 42)
        Me.ComboBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox12.TabIndex = 144
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Enabled = False
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(864, 46)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(39, 17)
        Me.Label57.TabIndex = 143
        Me.Label57.Text = "Size"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Enabled = False
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(651, 46)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(46, 17)
        Me.Label58.TabIndex = 142
        Me.Label58.Text = "Color"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Enabled = False
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(448, 46)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(58, 17)
        Me.Label59.TabIndex = 141
        Me.Label59.Text = "Design"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Enabled = False
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(220, 46)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(59, 17)
        Me.Label60.TabIndex = 140
        Me.Label60.Text = "Quality"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(249, 11)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(113, 22)
        Me.TextBox3.TabIndex = 6
        '
        'Txtarea
        '
        Me.Txtarea.Location = New System.Drawing.Point(251, 10)
        Me.Txtarea.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtarea.Name = "Txtarea"
        Me.Txtarea.Size = New System.Drawing.Size(113, 22)
        Me.Txtarea.TabIndex = 42
        '
        'cmblenopt
        '
        Me.cmblenopt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmblenopt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmblenopt.FormattingEnabled = True
        Me.cmblenopt.Items.AddRange(New Object() {"Width 1", "Width 2", "Length 1", "Length 2", "Length &  Breadth"})
        Me.cmblenopt.Location = New System.Drawing.Point(587, 6)
        Me.cmblenopt.Margin = New System.Windows.Forms.Padding(4)
        Me.cmblenopt.Name = "cmblenopt"
        Me.cmblenopt.Size = New System.Drawing.Size(172, 24)
        Me.cmblenopt.TabIndex = 9
        Me.cmblenopt.Text = "Length 2"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(587, 10)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(172, 22)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "----"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(535, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 17)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Rem."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(204, 14)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 17)
        Me.Label38.TabIndex = 37
        Me.Label38.Text = "Size"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Azure
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.Purple
        Me.Button12.Location = New System.Drawing.Point(768, 7)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(84, 30)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Add"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'btnIssue
        '
        Me.btnIssue.BackColor = System.Drawing.Color.Azure
        Me.btnIssue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssue.ForeColor = System.Drawing.Color.Purple
        Me.btnIssue.Location = New System.Drawing.Point(961, 7)
        Me.btnIssue.Margin = New System.Windows.Forms.Padding(4)
        Me.btnIssue.Name = "btnIssue"
        Me.btnIssue.Size = New System.Drawing.Size(88, 28)
        Me.btnIssue.TabIndex = 13
        Me.btnIssue.Text = "&Issue"
        Me.btnIssue.UseVisualStyleBackColor = False
        '
        'txtRate1
        '
        Me.txtRate1.Location = New System.Drawing.Point(435, 10)
        Me.txtRate1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRate1.Name = "txtRate1"
        Me.txtRate1.Size = New System.Drawing.Size(91, 22)
        Me.txtRate1.TabIndex = 7
        Me.txtRate1.Visible = False
        '
        'lbRate
        '
        Me.lbRate.AutoSize = True
        Me.lbRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRate.ForeColor = System.Drawing.Color.Black
        Me.lbRate.Location = New System.Drawing.Point(384, 15)
        Me.lbRate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbRate.Name = "lbRate"
        Me.lbRate.Size = New System.Drawing.Size(42, 17)
        Me.lbRate.TabIndex = 25
        Me.lbRate.Text = "Rate"
        Me.lbRate.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label36.Location = New System.Drawing.Point(1164, 14)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(0, 17)
        Me.Label36.TabIndex = 41
        '
        'Label37
        '
        Me.Label37.AutoSize = True
    End Sub

End Class
