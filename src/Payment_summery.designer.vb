Partial Class Payment_summery
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Datto = New System.Windows.Forms.DateTimePicker()
        Me.Datfrom = New System.Windows.Forms.DateTimePicker()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmbnam = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoweavr = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbtype = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.rdofinishing = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbldr_cr = New System.Windows.Forms.Label()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.cmbdrcr = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.listPayEntry = New System.Windows.Forms.ListView()
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rbPayCash = New System.Windows.Forms.RadioButton()
        Me.rbPayBank = New System.Windows.Forms.RadioButton()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnremove = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.txtAmt = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDdno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelUpdat = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtbilno = New System.Windows.Forms.TextBox()
        Me.txtnewdat = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.txtdat = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtremrk = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtamount = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.labCollectionNo = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtmemono = New System.Windows.Forms.TextBox()
        Me.cmbbilno = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtsec = New System.Windows.Forms.TextBox()
        Me.cmbIfintyp = New System.Windows.Forms.ComboBox()
        Me.lablfintyp = New System.Windows.Forms.Label()
        Me.chkalYd = New System.Windows.Forms.CheckBox()
        Me.ChkalMtr = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelUpdat.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.Info
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(7, 73)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1416, 783)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date"
        Me.ColumnHeader1.Width = 82
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Partiqulars"
        Me.ColumnHeader2.Width = 353
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Bill/Cheq No"
        Me.ColumnHeader3.Width = 96
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Tot.Amt."
        Me.ColumnHeader4.Width = 107
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Pay / Pen.Amt"
        Me.ColumnHeader5.Width = 108
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Sec.Amt"
        Me.ColumnHeader6.Width = 86
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Balance (Rs.)"
        Me.ColumnHeader7.Width = 117
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Tot.Balance(Rs)"
        Me.ColumnHeader8.Width = 115
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(886, 5)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(28, 18)
        Me.Label46.TabIndex = 135
        Me.Label46.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(718, 4)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(43, 18)
        Me.Label45.TabIndex = 134
        Me.Label45.Text = "Date"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(920, 2)
        Me.Datto.Margin = New System.Windows.Forms.Padding(4)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(111, 22)
        Me.Datto.TabIndex = 133
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(766, 2)
        Me.Datfrom.Margin = New System.Windows.Forms.Padding(4)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(111, 22)
        Me.Datfrom.TabIndex = 132
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(744, 30)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(93, 30)
        Me.Button2.TabIndex = 136
        Me.Button2.Text = "&Show"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmbnam
        '
        Me.cmbnam.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbnam.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbnam.FormattingEnabled = True
        Me.cmbnam.Location = New System.Drawing.Point(294, 36)
        Me.cmbnam.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbnam.Name = "cmbnam"
        Me.cmbnam.Size = New System.Drawing.Size(260, 24)
        Me.cmbnam.TabIndex = 137
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(237, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 18)
        Me.Label1.TabIndex = 138
        Me.Label1.Text = "Name"
        '
        'rdoweavr
        '
        Me.rdoweavr.AutoSize = True
        Me.rdoweavr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoweavr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rdoweavr.Location = New System.Drawing.Point(348, 5)
        Me.rdoweavr.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoweavr.Name = "rdoweavr"
        Me.rdoweavr.Size = New System.Drawing.Size(84, 21)
        Me.rdoweavr.TabIndex = 144
        Me.rdoweavr.Text = "Weaver"
        Me.rdoweavr.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton2.Location = New System.Drawing.Point(14, 2)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(160, 21)
        Me.RadioButton2.TabIndex = 143
        Me.RadioButton2.Text = "Purchase Material"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1080, 30)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 30)
        Me.Button1.TabIndex = 145
        Me.Button1.Text = "&Print"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(1225, 9)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(112, 21)
        Me.CheckBox1.TabIndex = 146
        Me.CheckBox1.Text = "Opn.Balance"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(713, 2)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(132, 22)
        Me.TextBox1.TabIndex = 147
        Me.TextBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(698, 2)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(92, 21)
        Me.CheckBox2.TabIndex = 148
        Me.CheckBox2.Text = "Transport"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1189, 30)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(93, 30)
        Me.Button3.TabIndex = 149
        Me.Button3.Text = "&Refresh"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(9, 39)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 18)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "Type"
        Me.Label2.Visible = False
        '
        'cmbtype
        '
        Me.cmbtype.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbtype.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbtype.FormattingEnabled = True
        Me.cmbtype.Items.AddRange(New Object() {"Contractor", "Suppliers", "Other"})
        Me.cmbtype.Location = New System.Drawing.Point(66, 37)
        Me.cmbtype.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbtype.Name = "cmbtype"
        Me.cmbtype.Size = New System.Drawing.Size(100, 24)
        Me.cmbtype.TabIndex = 150
        Me.cmbtype.Text = "Contractor"
        Me.cmbtype.Visible = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(855, 32)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(99, 30)
        Me.Button4.TabIndex = 152
        Me.Button4.Text = "Pay.List"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton3.Location = New System.Drawing.Point(185, 2)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(150, 21)
        Me.RadioButton3.TabIndex = 153
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Purchase Carpet"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(1304, 27)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(93, 30)
        Me.Button5.TabIndex = 154
        Me.Button5.Text = "&Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'rdofinishing
        '
        Me.rdofinishing.AutoSize = True
        Me.rdofinishing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdofinishing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rdofinishing.Location = New System.Drawing.Point(443, 4)
        Me.rdofinishing.Margin = New System.Windows.Forms.Padding(4)
        Me.rdofinishing.Name = "rdofinishing"
        Me.rdofinishing.Size = New System.Drawing.Size(87, 21)
        Me.rdofinishing.TabIndex = 155
        Me.rdofinishing.Text = "Finisher"
        Me.rdofinishing.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(971, 30)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(93, 30)
        Me.Button6.TabIndex = 156
        Me.Button6.Text = "&Pay"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Panel1.Controls.Add(Me.lbldr_cr)
        Me.Panel1.Controls.Add(Me.lblamt)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.cmbdrcr)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.listPayEntry)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.btnremove)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.txtAmt)
        Me.Panel1.Controls.Add(Me.txtRemarks)
        Me.Panel1.Controls.Add(Me.txtBankName)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtDdno)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(66, 109)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1266, 342)
        Me.Panel1.TabIndex = 157
        Me.Panel1.Visible = False
        '
        'lbldr_cr
        '
        Me.lbldr_cr.AutoSize = True
        Me.lbldr_cr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldr_cr.ForeColor = System.Drawing.Color.Maroon
        Me.lbldr_cr.Location = New System.Drawing.Point(146, 12)
        Me.lbldr_cr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbldr_cr.Name = "lbldr_cr"
        Me.lbldr_cr.Size = New System.Drawing.Size(24, 17)
        Me.lbldr_cr.TabIndex = 164
        Me.lbldr_cr.Text = "Cr"
        '
        'lblamt
        '
        Me.lblamt.AutoSize = True
        Me.lblamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.ForeColor = System.Drawing.Color.Maroon
        Me.lblamt.Location = New System.Drawing.Point(184, 12)
        Me.lblamt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(17, 17)
        Me.lblamt.TabIndex = 163
        Me.lblamt.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(25, 12)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 17)
        Me.Label3.TabIndex = 162
        Me.Label3.Text = "Total Balance"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox3.Location = New System.Drawing.Point(1063, 98)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(140, 21)
        Me.CheckBox3.TabIndex = 159
        Me.CheckBox3.Text = "Payment Credit"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'cmbdrcr
        '
        Me.cmbdrcr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdrcr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdrcr.Enabled = False
        Me.cmbdrcr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdrcr.FormattingEnabled = True
        Me.cmbdrcr.Items.AddRange(New Object() {"Dr", "Cr"})
        Me.cmbdrcr.Location = New System.Drawing.Point(972, 37)
        Me.cmbdrcr.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdrcr.Name = "cmbdrcr"
        Me.cmbdrcr.Size = New System.Drawing.Size(49, 25)
        Me.cmbdrcr.TabIndex = 158
        Me.cmbdrcr.Text = "Dr"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.Controls.Add(Me.Button10)
        Me.Panel4.Controls.Add(Me.btnSave)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Location = New System.Drawing.Point(0, 302)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1260, 34)
        Me.Panel4.TabIndex = 98
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(439, 0)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(115, 34)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = "Edit Voucher"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSave.Location = New System.Drawing.Point(1060, 0)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 34)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button8.Location = New System.Drawing.Point(1160, 0)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(100, 34)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "Close"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'listPayEntry
        '
        Me.listPayEntry.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.listPayEntry.FullRowSelect = True
        Me.listPayEntry.GridLines = True
        Me.listPayEntry.Location = New System.Drawing.Point(16, 138)
        Me.listPayEntry.Margin = New System.Windows.Forms.Padding(4)
        Me.listPayEntry.Name = "listPayEntry"
        Me.listPayEntry.Size = New System.Drawing.Size(1233, 159)
        Me.listPayEntry.TabIndex = 99
        Me.listPayEntry.UseCompatibleStateImageBehavior = False
        Me.listPayEntry.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Date "
        Me.ColumnHeader12.Width = 71
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Slip No."
        Me.ColumnHeader13.Width = 84
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Id"
        Me.ColumnHeader14.Width = 167
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Dd No."
        Me.ColumnHeader15.Width = 90
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Amount"
        Me.ColumnHeader16.Width = 120
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Bank Name"
        Me.ColumnHeader17.Width = 165
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Process Of"
        Me.ColumnHeader18.Width = 118
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Payment Date"
        Me.ColumnHeader19.Width = 102
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Remarks"
        Me.ColumnHeader20.Width = 116
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.rbPayCash)
        Me.GroupBox4.Controls.Add(Me.rbPayBank)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 34)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(434, 30)
        Me.GroupBox4.TabIndex = 97
        Me.GroupBox4.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Purple
        Me.Label13.Location = New System.Drawing.Point(12, 11)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(164, 17)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "Select Payment Mode"
        '
        'rbPayCash
        '
        Me.rbPayCash.AutoSize = True
        Me.rbPayCash.Checked = True
        Me.rbPayCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPayCash.ForeColor = System.Drawing.Color.Purple
        Me.rbPayCash.Location = New System.Drawing.Point(205, 9)
        Me.rbPayCash.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPayCash.Name = "rbPayCash"
        Me.rbPayCash.Size = New System.Drawing.Size(88, 21)
        Me.rbPayCash.TabIndex = 61
        Me.rbPayCash.TabStop = True
        Me.rbPayCash.Text = "By Cash"
        Me.rbPayCash.UseVisualStyleBackColor = True
        '
        'rbPayBank
        '
        Me.rbPayBank.AutoSize = True
        Me.rbPayBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPayBank.ForeColor = System.Drawing.Color.Purple
        Me.rbPayBank.Location = New System.Drawing.Point(324, 9)
        Me.rbPayBank.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPayBank.Name = "rbPayBank"
        Me.rbPayBank.Size = New System.Drawing.Size(88, 21)
        Me.rbPayBank.TabIndex = 62
        Me.rbPayBank.TabStop = True
        Me.rbPayBank.Text = "By Bank"
        Me.rbPayBank.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(749, 92)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 30)
        Me.Button7.TabIndex = 96
        Me.Button7.Text = "Add To List"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnremove
        '
        Me.btnremove.ForeColor = System.Drawing.Color.Black
        Me.btnremove.Location = New System.Drawing.Point(905, 90)
        Me.btnremove.Margin = New System.Windows.Forms.Padding(4)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(92, 30)
        Me.btnremove.TabIndex = 95
        Me.btnremove.Text = "Remove"
        Me.btnremove.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(28, 75)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 17)
        Me.Label11.TabIndex = 94
        Me.Label11.Text = "Payment Date"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Location = New System.Drawing.Point(1060, 26)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(179, 69)
        Me.GroupBox2.TabIndex = 93
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Process Of"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton5.Location = New System.Drawing.Point(7, 43)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(150, 21)
        Me.RadioButton5.TabIndex = 154
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Purchase Carpet"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.Maroon
        Me.RadioButton6.Location = New System.Drawing.Point(8, 14)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(121, 21)
        Me.RadioButton6.TabIndex = 44
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Set Opn.Bal."
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'txtAmt
        '
        Me.txtAmt.Location = New System.Drawing.Point(606, 71)
        Me.txtAmt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmt.Name = "txtAmt"
        Me.txtAmt.Size = New System.Drawing.Size(113, 22)
        Me.txtAmt.TabIndex = 92
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(115, 103)
        Me.txtRemarks.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(605, 22)
        Me.txtRemarks.TabIndex = 91
        '
        'txtBankName
        '
        Me.txtBankName.Location = New System.Drawing.Point(379, 70)
        Me.txtBankName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.ReadOnly = True
        Me.txtBankName.Size = New System.Drawing.Size(146, 22)
        Me.txtBankName.TabIndex = 90
        Me.txtBankName.Text = "By Cash"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(151, 70)
        Me.DateTimePicker2.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(104, 22)
        Me.DateTimePicker2.TabIndex = 89
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(27, 107)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 17)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "Remarks"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(536, 75)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 17)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Amount"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(265, 74)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 17)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Bank Name"
        '
        'txtDdno
        '
        Me.txtDdno.Location = New System.Drawing.Point(652, 38)
        Me.txtDdno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDdno.Name = "txtDdno"
        Me.txtDdno.Size = New System.Drawing.Size(127, 22)
        Me.txtDdno.TabIndex = 83
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(457, 42)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(197, 17)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "DD /Check/CashMamo No."
        '
        'PanelUpdat
        '
        Me.PanelUpdat.BackColor = System.Drawing.Color.Wheat
        Me.PanelUpdat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelUpdat.Controls.Add(Me.Label15)
        Me.PanelUpdat.Controls.Add(Me.txtbilno)
        Me.PanelUpdat.Controls.Add(Me.txtnewdat)
        Me.PanelUpdat.Controls.Add(Me.Button12)
        Me.PanelUpdat.Controls.Add(Me.Button11)
        Me.PanelUpdat.Controls.Add(Me.txtdat)
        Me.PanelUpdat.Controls.Add(Me.btnUpdate)
        Me.PanelUpdat.Controls.Add(Me.Button9)
        Me.PanelUpdat.Controls.Add(Me.Label7)
        Me.PanelUpdat.Controls.Add(Me.txtremrk)
        Me.PanelUpdat.Controls.Add(Me.Label9)
        Me.PanelUpdat.Controls.Add(Me.txtamount)
        Me.PanelUpdat.Controls.Add(Me.Label10)
        Me.PanelUpdat.Controls.Add(Me.labCollectionNo)
        Me.PanelUpdat.Controls.Add(Me.Label14)
        Me.PanelUpdat.Controls.Add(Me.txtmemono)
        Me.PanelUpdat.Location = New System.Drawing.Point(265, 418)
        Me.PanelUpdat.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelUpdat.Name = "PanelUpdat"
        Me.PanelUpdat.Size = New System.Drawing.Size(759, 100)
        Me.PanelUpdat.TabIndex = 165
        Me.PanelUpdat.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(456, 4)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 17)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Bill No"
        '
        'txtbilno
        '
        Me.txtbilno.Location = New System.Drawing.Point(443, 34)
        Me.txtbilno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbilno.Name = "txtbilno"
        Me.txtbilno.Size = New System.Drawing.Size(97, 22)
        Me.txtbilno.TabIndex = 18
        '
        'txtnewdat
        '
        Me.txtnewdat.Location = New System.Drawing.Point(30, 62)
        Me.txtnewdat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtnewdat.Name = "txtnewdat"
        Me.txtnewdat.Size = New System.Drawing.Size(132, 22)
        Me.txtnewdat.TabIndex = 17
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(413, 68)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(98, 27)
        Me.Button12.TabIndex = 16
        Me.Button12.Text = "Delete"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Purple
        Me.Button11.Location = New System.Drawing.Point(187, 66)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(104, 27)
        Me.Button11.TabIndex = 15
        Me.Button11.Text = "Find Voucher"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'txtdat
        '
        Me.txtdat.Location = New System.Drawing.Point(30, 34)
        Me.txtdat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdat.Name = "txtdat"
        Me.txtdat.Size = New System.Drawing.Size(132, 22)
        Me.txtdat.TabIndex = 14
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(519, 68)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(98, 27)
        Me.btnUpdate.TabIndex = 13
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(628, 68)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(98, 27)
        Me.Button9.TabIndex = 12
        Me.Button9.Text = "Cancel"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(613, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Remark"
        '
        'txtremrk
        '
        Me.txtremrk.Location = New System.Drawing.Point(557, 34)
        Me.txtremrk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtremrk.Name = "txtremrk"
        Me.txtremrk.Size = New System.Drawing.Size(176, 22)
        Me.txtremrk.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(333, 4)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 17)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Amount"
        '
        'txtamount
        '
        Me.txtamount.Location = New System.Drawing.Point(309, 34)
        Me.txtamount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtamount.Name = "txtamount"
        Me.txtamount.Size = New System.Drawing.Size(114, 22)
        Me.txtamount.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(194, 4)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 17)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "C.Memo No"
        '
        'labCollectionNo
        '
        Me.labCollectionNo.AutoSize = True
        Me.labCollectionNo.Location = New System.Drawing.Point(130, 4)
        Me.labCollectionNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labCollectionNo.Name = "labCollectionNo"
        Me.labCollectionNo.Size = New System.Drawing.Size(0, 17)
        Me.labCollectionNo.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(82, 4)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 17)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Date"
        '
        'txtmemono
        '
        Me.txtmemono.Location = New System.Drawing.Point(180, 34)
        Me.txtmemono.Margin = New System.Windows.Forms.Padding(4)
        Me.txtmemono.Name = "txtmemono"
        Me.txtmemono.Size = New System.Drawing.Size(111, 22)
        Me.txtmemono.TabIndex = 0
        '
        'cmbbilno
        '
        Me.cmbbilno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbbilno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbbilno.FormattingEnabled = True
        Me.cmbbilno.Location = New System.Drawing.Point(630, 34)
        Me.cmbbilno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbbilno.Name = "cmbbilno"
        Me.cmbbilno.Size = New System.Drawing.Size(90, 24)
        Me.cmbbilno.TabIndex = 166
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(558, 38)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 18)
        Me.Label12.TabIndex = 167
        Me.Label12.Text = "Bill No"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(1054, 5)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(124, 21)
        Me.CheckBox4.TabIndex = 168
        Me.CheckBox4.Text = "Summery Wise"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(663, 6)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 17)
        Me.Label24.TabIndex = 193
        Me.Label24.Text = "%"
        Me.Label24.Visible = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.ForeColor = System.Drawing.Color.Navy
        Me.Label77.Location = New System.Drawing.Point(539, 6)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(79, 17)
        Me.Label77.TabIndex = 192
        Me.Label77.Text = "Scurity Amt"
        Me.Label77.Visible = False
        '
        'txtsec
        '
        Me.txtsec.Location = New System.Drawing.Point(625, 4)
        Me.txtsec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsec.Name = "txtsec"
        Me.txtsec.Size = New System.Drawing.Size(35, 22)
        Me.txtsec.TabIndex = 191
        Me.txtsec.Text = "0"
        Me.txtsec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtsec.Visible = False
        '
        'cmbIfintyp
        '
        Me.cmbIfintyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbIfintyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIfintyp.FormattingEnabled = True
        Me.cmbIfintyp.Location = New System.Drawing.Point(11, 35)
        Me.cmbIfintyp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbIfintyp.Name = "cmbIfintyp"
        Me.cmbIfintyp.Size = New System.Drawing.Size(272, 24)
        Me.cmbIfintyp.TabIndex = 195
        '
        'lablfintyp
        '
        Me.lablfintyp.AutoSize = True
        Me.lablfintyp.BackColor = System.Drawing.Color.Transparent
        Me.lablfintyp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lablfintyp.ForeColor = System.Drawing.Color.Navy
        Me.lablfintyp.Location = New System.Drawing.Point(73, 18)
        Me.lablfintyp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lablfintyp.Name = "lablfintyp"
        Me.lablfintyp.Size = New System.Drawing.Size(67, 17)
        Me.lablfintyp.TabIndex = 194
        Me.lablfintyp.Text = "Fin. Type"
        '
        'chkalYd
        '
        Me.chkalYd.AutoSize = True
        Me.chkalYd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkalYd.ForeColor = System.Drawing.Color.Purple
        Me.chkalYd.Location = New System.Drawing.Point(1275, 0)
        Me.chkalYd.Margin = New System.Windows.Forms.Padding(4)
        Me.chkalYd.Name = "chkalYd"
        Me.chkalYd.Size = New System.Drawing.Size(83, 19)
        Me.chkalYd.TabIndex = 201
        Me.chkalYd.Text = "All in Yard"
        Me.chkalYd.UseVisualStyleBackColor = True
        '
        'ChkalMtr
        '
        Me.ChkalMtr.AutoSize = True
        Me.ChkalMtr.Checked = True
        Me.ChkalMtr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkalMtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkalMtr.ForeColor = System.Drawing.Color.Purple
        Me.ChkalMtr.Location = New System.Drawing.Point(1183, 0)
        Me.ChkalMtr.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkalMtr.Name = "ChkalMtr"
        Me.ChkalMtr.Size = New System.Drawing.Size(90, 19)
        Me.ChkalMtr.TabIndex = 200
        Me.ChkalMtr.Text = "All in Meter"
        Me.ChkalMtr.UseVisualStyleBackColor = True
        '
        'Payment_summery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1371, 816)
        Me.Controls.Add(Me.chkalYd)
        Me.Controls.Add(Me.ChkalMtr)
        Me.Controls.Add(Me.cmbIfintyp)
        Me.Controls.Add(Me.lablfintyp)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.txtsec)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.cmbbilno)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbnam)
        Me.Controls.Add(Me.PanelUpdat)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.rdofinishing)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.cmbtype)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Datto)
        Me.Controls.Add(Me.Datfrom)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.rdoweavr)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Payment_summery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment_summery"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PanelUpdat.ResumeLayout(False)
        Me.PanelUpdat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
