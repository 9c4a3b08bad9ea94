Partial Class finishingProcess2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Raw Stock")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Finished Stock")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Temp Stock")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Finishing Stock")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(finishingProcess2))
        Me.datDue.Location = New System.Drawing.Point(190, 57)
        Me.datDue.Name = "datDue"
        Me.datDue.Size = New System.Drawing.Size(84, 20)
        Me.datDue.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(143, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Due Dt"
        '
        'cmbFinId
        '
        Me.cmbFinId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFinId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbFinId.FormattingEnabled = True
        Me.cmbFinId.Location = New System.Drawing.Point(142, 106)
        Me.cmbFinId.Name = "cmbFinId"
        Me.cmbFinId.Size = New System.Drawing.Size(161, 21)
        Me.cmbFinId.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(174, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Name /  Id"
        '
        'dtp
        '
        Me.dtp.CustomFormat = "dd/MM/yyyy"
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp.Location = New System.Drawing.Point(189, 32)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(85, 20)
        Me.dtp.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(154, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Date"
        '
        'txtChallanNo
        '
        Me.txtChallanNo.Location = New System.Drawing.Point(189, 10)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(85, 20)
        Me.txtChallanNo.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(199, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 16)
        Me.Label5.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(143, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Ch. No."
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Silver
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(8, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 22)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Issue For"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox2.Controls.Add(Me.listFin)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox2.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(188, 153)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'listFin
        '
        Me.listFin.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.listFin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listFin.FullRowSelect = True
        Me.listFin.GridLines = True
        Me.listFin.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4})
        Me.listFin.Location = New System.Drawing.Point(3, 16)
        Me.listFin.MultiSelect = False
        Me.listFin.Name = "listFin"
        Me.listFin.Size = New System.Drawing.Size(182, 134)
        Me.listFin.TabIndex = 0
        Me.listFin.UseCompatibleStateImageBehavior = False
        Me.listFin.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Finishing Type"
        Me.ColumnHeader1.Width = 176
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.Panel17)
        Me.TabPage3.Controls.Add(Me.ListView3)
        Me.TabPage3.Controls.Add(Me.Panel13)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1142, 688)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Report"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.Button33)
        Me.Panel17.Controls.Add(Me.Button32)
        Me.Panel17.Controls.Add(Me.Label48)
        Me.Panel17.Controls.Add(Me.prnt_smry)
        Me.Panel17.Controls.Add(Me.prnt_detail)
        Me.Panel17.Location = New System.Drawing.Point(409, 243)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(212, 151)
        Me.Panel17.TabIndex = 126
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(124, 104)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(56, 28)
        Me.Button33.TabIndex = 128
        Me.Button33.Text = "&Back"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(46, 104)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(56, 28)
        Me.Button32.TabIndex = 127
        Me.Button32.Text = "&Print"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(39, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(75, 13)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Select Type"
        '
        'prnt_smry
        '
        Me.prnt_smry.AutoSize = True
        Me.prnt_smry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prnt_smry.Location = New System.Drawing.Point(43, 70)
        Me.prnt_smry.Name = "prnt_smry"
        Me.prnt_smry.Size = New System.Drawing.Size(137, 17)
        Me.prnt_smry.TabIndex = 1
        Me.prnt_smry.Text = "Print Summary Wise"
        Me.prnt_smry.UseVisualStyleBackColor = True
        '
        'prnt_detail
        '
        Me.prnt_detail.AutoSize = True
        Me.prnt_detail.Checked = True
        Me.prnt_detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prnt_detail.Location = New System.Drawing.Point(43, 47)
        Me.prnt_detail.Name = "prnt_detail"
        Me.prnt_detail.Size = New System.Drawing.Size(126, 17)
        Me.prnt_detail.TabIndex = 0
        Me.prnt_detail.TabStop = True
        Me.prnt_detail.Text = "Print Details Wise"
        Me.prnt_detail.UseVisualStyleBackColor = True
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader68, Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader71, Me.ColumnHeader72, Me.ColumnHeader73, Me.ColumnHeader74, Me.ColumnHeader75, Me.ColumnHeader77, Me.ColumnHeader78, Me.ColumnHeader76, Me.ColumnHeader79})
        Me.ListView3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(3, 69)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(1136, 616)
        Me.ListView3.TabIndex = 120
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "Iss.Date"
        Me.ColumnHeader68.Width = 68
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "Carpet No."
        Me.ColumnHeader69.Width = 109
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "Quality"
        Me.ColumnHeader70.Width = 113
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "Color"
        Me.ColumnHeader71.Width = 112
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "Size"
        Me.ColumnHeader72.Width = 99
        '
        'ColumnHeader73
        '
        Me.ColumnHeader73.Text = "Area"
        Me.ColumnHeader73.Width = 76
        '
        'ColumnHeader74
        '
        Me.ColumnHeader74.Text = "Rec.Date"
        Me.ColumnHeader74.Width = 80
        '
        'ColumnHeader75
        '
        Me.ColumnHeader75.Text = "Rate"
        Me.ColumnHeader75.Width = 75
        '
        'ColumnHeader77
        '
        Me.ColumnHeader77.Text = "Penalty"
        Me.ColumnHeader77.Width = 75
        '
        'ColumnHeader78
        '
        Me.ColumnHeader78.Text = "Amount"
        Me.ColumnHeader78.Width = 100
        '
        'ColumnHeader76
        '
        Me.ColumnHeader76.Text = "Name/Id"
        Me.ColumnHeader76.Width = 76
        '
        'ColumnHeader79
        '
        Me.ColumnHeader79.Text = "Chalan No"
        Me.ColumnHeader79.Width = 72
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = My.Resources.Resources.head_telmetia
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel13.Controls.Add(Me.Button44)
        Me.Panel13.Controls.Add(Me.Button18)
        Me.Panel13.Controls.Add(Me.Button37)
        Me.Panel13.Controls.Add(Me.Button34)
        Me.Panel13.Controls.Add(Me.Label47)
        Me.Panel13.Controls.Add(Me.Button31)
        Me.Panel13.Controls.Add(Me.Button20)
        Me.Panel13.Controls.Add(Me.Button19)
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Controls.Add(Me.Label45)
        Me.Panel13.Controls.Add(Me.Datto)
        Me.Panel13.Controls.Add(Me.Datfrom)
        Me.Panel13.Controls.Add(Me.Label44)
        Me.Panel13.Controls.Add(Me.ComboBox5)
        Me.Panel13.Controls.Add(Me.Label43)
        Me.Panel13.Controls.Add(Me.ComboBox4)
        Me.Panel13.Controls.Add(Me.Label42)
        Me.Panel13.Controls.Add(Me.Button30)
        Me.Panel13.Controls.Add(Me.cmbodrno)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(3, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1136, 73)
        Me.Panel13.TabIndex = 119
        '
        'Button44
        '
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.ForeColor = System.Drawing.Color.Purple
        Me.Button44.Location = New System.Drawing.Point(464, 35)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(76, 28)
        Me.Button44.TabIndex = 136
        Me.Button44.Text = "Refresh"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(799, 3)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(126, 24)
        Me.Button18.TabIndex = 135
        Me.Button18.Text = "Fin.Iss/Rec.Report"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(897, 33)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(87, 28)
        Me.Button37.TabIndex = 134
        Me.Button37.Text = "Fin.Status"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(953, 1)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(96, 28)
        Me.Button34.TabIndex = 133
        Me.Button34.Text = "Ord.Rep"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(207, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(36, 15)
        Me.Label47.TabIndex = 132
        Me.Label47.Text = "From"
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(1009, 33)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(59, 28)
        Me.Button31.TabIndex = 125
        Me.Button31.Text = "&Close"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(799, 33)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(75, 28)
        Me.Button20.TabIndex = 124
        Me.Button20.Text = "&Print"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.Location = New System.Drawing.Point(944, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(126, 24)
        Me.Button19.TabIndex = 0
        Me.Button19.Text = "Show Balance Report"
        Me.Button19.UseVisualStyleBackColor = False
        Me.Button19.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(340, 41)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(21, 15)
        Me.Label46.TabIndex = 131
        Me.Label46.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(169, 41)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(37, 15)
        Me.Label45.TabIndex = 130
        Me.Label45.Text = "Date"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(368, 39)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(84, 20)
        Me.Datto.TabIndex = 129
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(247, 39)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(84, 20)
        Me.Datfrom.TabIndex = 128
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(467, 13)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(69, 15)
        Me.Label44.TabIndex = 127
        Me.Label44.Text = "Name / Id"
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(544, 9)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(126, 21)
        Me.ComboBox5.TabIndex = 126
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(244, 11)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 15)
        Me.Label43.TabIndex = 125
        Me.Label43.Text = "Pross.Type"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(334, 9)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(118, 21)
        Me.ComboBox4.TabIndex = 124
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(10, 11)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(69, 15)
        Me.Label42.TabIndex = 116
        Me.Label42.Text = "Order No."
        '
        'Button30
        '
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button30.Location = New System.Drawing.Point(686, 13)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(75, 28)
        Me.Button30.TabIndex = 123
        Me.Button30.Text = "Show"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'cmbodrno
        '
        Me.cmbodrno.FormattingEnabled = True
        Me.cmbodrno.Location = New System.Drawing.Point(83, 9)
        Me.cmbodrno.Name = "cmbodrno"
        Me.cmbodrno.Size = New System.Drawing.Size(126, 21)
        Me.cmbodrno.TabIndex = 11
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(313, 5)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(75, 36)
        Me.Button22.TabIndex = 4
        Me.Button22.Text = "&Refresh"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Button23)
        Me.Panel14.Controls.Add(Me.Button24)
        Me.Panel14.Controls.Add(Me.Button25)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.ForeColor = System.Drawing.Color.Black
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(307, 46)
        Me.Panel14.TabIndex = 32
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(211, 4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(75, 36)
        Me.Button23.TabIndex = 3
        Me.Button23.Text = "&Size Setting"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(15, 4)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(75, 36)
        Me.Button24.TabIndex = 2
        Me.Button24.Text = "Finishing Rate"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(114, 4)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(75, 36)
        Me.Button25.TabIndex = 1
        Me.Button25.Text = "&Finisher Id List"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Button26)
        Me.Panel15.Controls.Add(Me.Label41)
        Me.Panel15.Controls.Add(Me.ComboBox3)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel15.Location = New System.Drawing.Point(628, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(276, 46)
        Me.Panel15.TabIndex = 31
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(164, 13)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(95, 23)
        Me.Button26.TabIndex = 25
        Me.Button26.Text = "Sort"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 13)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "Sort By"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Quality", "Design", "Size"})
        Me.ComboBox3.Location = New System.Drawing.Point(3, 16)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(118, 21)
        Me.ComboBox3.TabIndex = 0
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Button27)
        Me.Panel16.Controls.Add(Me.Button28)
        Me.Panel16.Controls.Add(Me.Button29)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel16.Location = New System.Drawing.Point(904, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(256, 46)
        Me.Panel16.TabIndex = 4
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(95, 4)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(75, 38)
        Me.Button27.TabIndex = 0
        Me.Button27.Text = "&Send To"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(176, 4)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(75, 38)
        Me.Button28.TabIndex = 1
        Me.Button28.Text = "&Close"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(14, 4)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(75, 38)
        Me.Button29.TabIndex = 2
        Me.Button29.Text = "&Print"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1150, 35)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1150, 35)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Issue and Receive"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'finishingProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(1150, 749)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "finishingProcess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "finishingProcess"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.panelSendToRec.ResumeLayout(False)
        Me.panelSendToRec.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.panelEdit.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.PanelMoveTo.ResumeLayout(False)
        Me.PanelMoveTo.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grbIssueRec.ResumeLayout(False)
        Me.grbIssueRec.PerformLayout()
        Me.grbSub.ResumeLayout(False)
        Me.grbSub.PerformLayout()
        Me.grbLengthRec.ResumeLayout(False)
        Me.grbLengthRec.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.PanelSendTo.ResumeLayout(False)
        Me.PanelSendTo.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbIssue.ResumeLayout(False)
        Me.gbIssue.PerformLayout()
        Me.gbLenSub.ResumeLayout(False)
        Me.gbLenSub.PerformLayout()
        Me.gbLength.ResumeLayout(False)
        Me.gbLength.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.gbFinId.ResumeLayout(False)
        Me.gbFinId.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
