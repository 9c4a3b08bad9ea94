Partial Class frmFinishingOrder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.stsStrip = New System.Windows.Forms.StatusStrip
        Me.pgBar = New System.Windows.Forms.ToolStripProgressBar
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlProcess = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pnlRecieve = New System.Windows.Forms.Panel
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbRejectedRepair = New System.Windows.Forms.ComboBox
        Me.cmbReceivedBy = New System.Windows.Forms.ComboBox
        Me.cmbIPONo = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.txtSlipNo = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbRPerson = New System.Windows.Forms.ComboBox
        Me.lblrOrderSheet = New System.Windows.Forms.Label
        Me.lblrContact = New System.Windows.Forms.Label
        Me.lblrAddress = New System.Windows.Forms.Label
        Me.lblrName = New System.Windows.Forms.Label
        Me.lbRFinishingProcess = New System.Windows.Forms.ListBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbChallan = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.dtpReturnDate = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.pnlIssue = New System.Windows.Forms.Panel
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbJobOrderNo = New System.Windows.Forms.ComboBox
        Me.dtpStartDelDate = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.lblfContact = New System.Windows.Forms.Label
        Me.txtOrderFor = New System.Windows.Forms.TextBox
        Me.lblfAddress = New System.Windows.Forms.Label
        Me.lblfName = New System.Windows.Forms.Label
        Me.cmbFinId = New System.Windows.Forms.ComboBox
        Me.dtpDatDue = New System.Windows.Forms.DateTimePicker
        Me.lbFinishingProcess = New System.Windows.Forms.ListBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPaymentTerm = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbOrderSheet = New System.Windows.Forms.ComboBox
        Me.btnIssue = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.dtpIsuDate = New System.Windows.Forms.DateTimePicker
        Me.txtChallanNo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.pnlReceive1 = New System.Windows.Forms.Panel
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtchal = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Button14 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.datIssuRec = New System.Windows.Forms.DateTimePicker
        Me.cmbFinRec = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbratein = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtPenalty = New System.Windows.Forms.TextBox
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtQuantity = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.txtSize = New System.Windows.Forms.TextBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.lbRate = New System.Windows.Forms.Label
        Me.btnRemove = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lvOrderSheet = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lvIssue = New System.Windows.Forms.ListView
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.stsStrip.SuspendLayout()
        Me.pnlProcess.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlRecieve.SuspendLayout()
        Me.pnlIssue.SuspendLayout()
        Me.pnlReceive1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'stsStrip
        '
        Me.stsStrip.BackColor = System.Drawing.Color.Transparent
        Me.stsStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgBar, Me.lblStatus})
        Me.stsStrip.Location = New System.Drawing.Point(0, 574)
        Me.stsStrip.Name = "stsStrip"
        Me.stsStrip.Size = New System.Drawing.Size(1028, 22)
        Me.stsStrip.TabIndex = 2
        Me.stsStrip.Text = "StatusStrip1"
        '
        'pgBar
        '
        Me.pgBar.Name = "pgBar"
        Me.pgBar.Size = New System.Drawing.Size(100, 16)
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 17)
        Me.lblStatus.Text = "Ready"
        '
        'pnlProcess
        '
        Me.pnlProcess.Controls.Add(Me.Button7)
        Me.pnlProcess.Controls.Add(Me.Button6)
        Me.pnlProcess.Controls.Add(Me.Button5)
        Me.pnlProcess.Controls.Add(Me.Button4)
        Me.pnlProcess.Controls.Add(Me.RadioButton2)
        Me.pnlProcess.Controls.Add(Me.RadioButton1)
        Me.pnlProcess.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlProcess.Location = New System.Drawing.Point(0, 0)
        Me.pnlProcess.Name = "pnlProcess"
        Me.pnlProcess.Size = New System.Drawing.Size(1028, 29)
        Me.pnlProcess.TabIndex = 3
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(768, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(97, 23)
        Me.Button7.TabIndex = 97
        Me.Button7.Text = "&Refresh"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(570, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(97, 23)
        Me.Button6.TabIndex = 96
        Me.Button6.Text = "&Process Rate"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(467, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 23)
        Me.Button5.TabIndex = 95
        Me.Button5.Text = "Create &Id"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(360, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 23)
        Me.Button4.TabIndex = 94
        Me.Button4.Text = "&Create Process"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.ForeColor = System.Drawing.Color.AliceBlue
        Me.RadioButton2.Location = New System.Drawing.Point(92, 6)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(65, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Receive"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.AliceBlue
        Me.RadioButton1.Location = New System.Drawing.Point(12, 6)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Issue"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pnlRecieve)
        Me.Panel2.Controls.Add(Me.pnlIssue)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 83)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1028, 249)
        Me.Panel2.TabIndex = 5
        '
        'pnlRecieve
        '
        Me.pnlRecieve.BackColor = System.Drawing.Color.DarkGray
        Me.pnlRecieve.Controls.Add(Me.Label26)
        Me.pnlRecieve.Controls.Add(Me.Label25)
        Me.pnlRecieve.Controls.Add(Me.Label24)
        Me.pnlRecieve.Controls.Add(Me.cmbRejectedRepair)
        Me.pnlRecieve.Controls.Add(Me.cmbReceivedBy)
        Me.pnlRecieve.Controls.Add(Me.cmbIPONo)
        Me.pnlRecieve.Controls.Add(Me.CheckBox1)
        Me.pnlRecieve.Controls.Add(Me.txtSlipNo)
        Me.pnlRecieve.Controls.Add(Me.Button2)
        Me.pnlRecieve.Controls.Add(Me.Label6)
        Me.pnlRecieve.Controls.Add(Me.cmbRPerson)
        Me.pnlRecieve.Controls.Add(Me.lblrOrderSheet)
        Me.pnlRecieve.Controls.Add(Me.lblrContact)
        Me.pnlRecieve.Controls.Add(Me.lblrAddress)
        Me.pnlRecieve.Controls.Add(Me.lblrName)
        Me.pnlRecieve.Controls.Add(Me.lbRFinishingProcess)
        Me.pnlRecieve.Controls.Add(Me.Label15)
        Me.pnlRecieve.Controls.Add(Me.Label16)
        Me.pnlRecieve.Controls.Add(Me.cmbChallan)
        Me.pnlRecieve.Controls.Add(Me.Button1)
        Me.pnlRecieve.Controls.Add(Me.Label19)
        Me.pnlRecieve.Controls.Add(Me.dtpReturnDate)
        Me.pnlRecieve.Controls.Add(Me.Label20)
        Me.pnlRecieve.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRecieve.Location = New System.Drawing.Point(0, 124)
        Me.pnlRecieve.Name = "pnlRecieve"
        Me.pnlRecieve.Size = New System.Drawing.Size(1028, 124)
        Me.pnlRecieve.TabIndex = 71
        Me.pnlRecieve.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Snow
        Me.Label26.Location = New System.Drawing.Point(597, 94)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 13)
        Me.Label26.TabIndex = 83
        Me.Label26.Text = "For"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Snow
        Me.Label25.Location = New System.Drawing.Point(391, 94)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 13)
        Me.Label25.TabIndex = 82
        Me.Label25.Text = "Rec. by"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Snow
        Me.Label24.Location = New System.Drawing.Point(216, 82)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 81
        Me.Label24.Text = "IPO. No:"
        '
        'cmbRejectedRepair
        '
        Me.cmbRejectedRepair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRejectedRepair.FormattingEnabled = True
        Me.cmbRejectedRepair.Items.AddRange(New Object() {"Rejected", "Repair"})
        Me.cmbRejectedRepair.Location = New System.Drawing.Point(627, 89)
        Me.cmbRejectedRepair.Name = "cmbRejectedRepair"
        Me.cmbRejectedRepair.Size = New System.Drawing.Size(118, 21)
        Me.cmbRejectedRepair.TabIndex = 80
        '
        'cmbReceivedBy
        '
        Me.cmbReceivedBy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbReceivedBy.FormattingEnabled = True
        Me.cmbReceivedBy.Location = New System.Drawing.Point(455, 89)
        Me.cmbReceivedBy.Name = "cmbReceivedBy"
        Me.cmbReceivedBy.Size = New System.Drawing.Size(107, 21)
        Me.cmbReceivedBy.TabIndex = 79
        '
        'cmbIPONo
        '
        Me.cmbIPONo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbIPONo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbIPONo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbIPONo.FormattingEnabled = True
        Me.cmbIPONo.Location = New System.Drawing.Point(219, 98)
        Me.cmbIPONo.Name = "cmbIPONo"
        Me.cmbIPONo.Size = New System.Drawing.Size(139, 21)
        Me.cmbIPONo.TabIndex = 78
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(810, 98)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Send To Finished Stock"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txtSlipNo
        '
        Me.txtSlipNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSlipNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSlipNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtSlipNo.FormattingEnabled = True
        Me.txtSlipNo.Location = New System.Drawing.Point(474, 11)
        Me.txtSlipNo.Name = "txtSlipNo"
        Me.txtSlipNo.Size = New System.Drawing.Size(85, 21)
        Me.txtSlipNo.TabIndex = 77
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(964, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(66, 23)
        Me.Button2.TabIndex = 76
        Me.Button2.Text = "&Print"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Snow
        Me.Label6.Location = New System.Drawing.Point(216, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "Select Name / ID"
        '
        'cmbRPerson
        '
        Me.cmbRPerson.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRPerson.FormattingEnabled = True
        Me.cmbRPerson.Location = New System.Drawing.Point(219, 20)
        Me.cmbRPerson.Name = "cmbRPerson"
        Me.cmbRPerson.Size = New System.Drawing.Size(139, 21)
        Me.cmbRPerson.TabIndex = 75
        '
        'lblrOrderSheet
        '
        Me.lblrOrderSheet.AutoSize = True
        Me.lblrOrderSheet.BackColor = System.Drawing.Color.Transparent
        Me.lblrOrderSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrOrderSheet.ForeColor = System.Drawing.Color.Snow
        Me.lblrOrderSheet.Location = New System.Drawing.Point(391, 64)
        Me.lblrOrderSheet.Name = "lblrOrderSheet"
        Me.lblrOrderSheet.Size = New System.Drawing.Size(48, 13)
        Me.lblrOrderSheet.TabIndex = 73
        Me.lblrOrderSheet.Text = "IPO. No:"
        '
        'lblrContact
        '
        Me.lblrContact.AutoSize = True
        Me.lblrContact.BackColor = System.Drawing.Color.Transparent
        Me.lblrContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrContact.ForeColor = System.Drawing.Color.MistyRose
        Me.lblrContact.Location = New System.Drawing.Point(601, 43)
        Me.lblrContact.Name = "lblrContact"
        Me.lblrContact.Size = New System.Drawing.Size(51, 15)
        Me.lblrContact.TabIndex = 72
        Me.lblrContact.Text = "Contact:"
        '
        'lblrAddress
        '
        Me.lblrAddress.AutoSize = True
        Me.lblrAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblrAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAddress.ForeColor = System.Drawing.Color.MistyRose
        Me.lblrAddress.Location = New System.Drawing.Point(601, 28)
        Me.lblrAddress.Name = "lblrAddress"
        Me.lblrAddress.Size = New System.Drawing.Size(54, 15)
        Me.lblrAddress.TabIndex = 71
        Me.lblrAddress.Text = "Address:"
        '
        'lblrName
        '
        Me.lblrName.AutoSize = True
        Me.lblrName.BackColor = System.Drawing.Color.Transparent
        Me.lblrName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrName.ForeColor = System.Drawing.Color.MistyRose
        Me.lblrName.Location = New System.Drawing.Point(601, 13)
        Me.lblrName.Name = "lblrName"
        Me.lblrName.Size = New System.Drawing.Size(44, 15)
        Me.lblrName.TabIndex = 70
        Me.lblrName.Text = "Name:"
        '
        'lbRFinishingProcess
        '
        Me.lbRFinishingProcess.FormattingEnabled = True
        Me.lbRFinishingProcess.Location = New System.Drawing.Point(15, 22)
        Me.lbRFinishingProcess.Name = "lbRFinishingProcess"
        Me.lbRFinishingProcess.Size = New System.Drawing.Size(151, 95)
        Me.lbRFinishingProcess.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Snow
        Me.Label15.Location = New System.Drawing.Point(15, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 59
        Me.Label15.Text = "Select  Process"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Snow
        Me.Label16.Location = New System.Drawing.Point(216, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 60
        Me.Label16.Text = "Select Job  No."
        '
        'cmbChallan
        '
        Me.cmbChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbChallan.FormattingEnabled = True
        Me.cmbChallan.Location = New System.Drawing.Point(219, 60)
        Me.cmbChallan.Name = "cmbChallan"
        Me.cmbChallan.Size = New System.Drawing.Size(139, 21)
        Me.cmbChallan.TabIndex = 61
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(964, 94)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 23)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "&Receive"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Snow
        Me.Label19.Location = New System.Drawing.Point(391, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 13)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "Rec.Challan No"
        '
        'dtpReturnDate
        '
        Me.dtpReturnDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpReturnDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReturnDate.Location = New System.Drawing.Point(475, 40)
        Me.dtpReturnDate.Name = "dtpReturnDate"
        Me.dtpReturnDate.Size = New System.Drawing.Size(85, 20)
        Me.dtpReturnDate.TabIndex = 63
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Snow
        Me.Label20.Location = New System.Drawing.Point(391, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 67
        Me.Label20.Text = "Rec.Date"
        '
        'pnlIssue
        '
        Me.pnlIssue.BackColor = System.Drawing.Color.Gray
        Me.pnlIssue.Controls.Add(Me.Button8)
        Me.pnlIssue.Controls.Add(Me.Label23)
        Me.pnlIssue.Controls.Add(Me.cmbJobOrderNo)
        Me.pnlIssue.Controls.Add(Me.dtpStartDelDate)
        Me.pnlIssue.Controls.Add(Me.Label10)
        Me.pnlIssue.Controls.Add(Me.Label18)
        Me.pnlIssue.Controls.Add(Me.Button3)
        Me.pnlIssue.Controls.Add(Me.lblfContact)
        Me.pnlIssue.Controls.Add(Me.txtOrderFor)
        Me.pnlIssue.Controls.Add(Me.lblfAddress)
        Me.pnlIssue.Controls.Add(Me.lblfName)
        Me.pnlIssue.Controls.Add(Me.cmbFinId)
        Me.pnlIssue.Controls.Add(Me.dtpDatDue)
        Me.pnlIssue.Controls.Add(Me.lbFinishingProcess)
        Me.pnlIssue.Controls.Add(Me.Label11)
        Me.pnlIssue.Controls.Add(Me.Label7)
        Me.pnlIssue.Controls.Add(Me.Label1)
        Me.pnlIssue.Controls.Add(Me.txtPaymentTerm)
        Me.pnlIssue.Controls.Add(Me.Label2)
        Me.pnlIssue.Controls.Add(Me.Label3)
        Me.pnlIssue.Controls.Add(Me.cmbOrderSheet)
        Me.pnlIssue.Controls.Add(Me.btnIssue)
        Me.pnlIssue.Controls.Add(Me.Label17)
        Me.pnlIssue.Controls.Add(Me.dtpIsuDate)
        Me.pnlIssue.Controls.Add(Me.txtChallanNo)
        Me.pnlIssue.Controls.Add(Me.Label9)
        Me.pnlIssue.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIssue.Location = New System.Drawing.Point(0, 0)
        Me.pnlIssue.Name = "pnlIssue"
        Me.pnlIssue.Size = New System.Drawing.Size(1028, 124)
        Me.pnlIssue.TabIndex = 70
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(405, 59)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(51, 23)
        Me.Button8.TabIndex = 96
        Me.Button8.Text = "Search"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Snow
        Me.Label23.Location = New System.Drawing.Point(178, 63)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 13)
        Me.Label23.TabIndex = 94
        Me.Label23.Text = "Job Order No."
        Me.Label23.Visible = False
        '
        'cmbJobOrderNo
        '
        Me.cmbJobOrderNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbJobOrderNo.FormattingEnabled = True
        Me.cmbJobOrderNo.Location = New System.Drawing.Point(274, 60)
        Me.cmbJobOrderNo.Name = "cmbJobOrderNo"
        Me.cmbJobOrderNo.Size = New System.Drawing.Size(121, 21)
        Me.cmbJobOrderNo.TabIndex = 95
        Me.cmbJobOrderNo.Visible = False
        '
        'dtpStartDelDate
        '
        Me.dtpStartDelDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpStartDelDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDelDate.Location = New System.Drawing.Point(575, 89)
        Me.dtpStartDelDate.Name = "dtpStartDelDate"
        Me.dtpStartDelDate.Size = New System.Drawing.Size(84, 20)
        Me.dtpStartDelDate.TabIndex = 92
        Me.dtpStartDelDate.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Snow
        Me.Label10.Location = New System.Drawing.Point(495, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 93
        Me.Label10.Text = "Start Del. Date"
        Me.Label10.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Snow
        Me.Label18.Location = New System.Drawing.Point(670, 92)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Order for"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(964, 22)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(66, 23)
        Me.Button3.TabIndex = 77
        Me.Button3.Text = "&Print"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'lblfContact
        '
        Me.lblfContact.AutoSize = True
        Me.lblfContact.BackColor = System.Drawing.Color.Transparent
        Me.lblfContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfContact.ForeColor = System.Drawing.Color.MistyRose
        Me.lblfContact.Location = New System.Drawing.Point(759, 41)
        Me.lblfContact.Name = "lblfContact"
        Me.lblfContact.Size = New System.Drawing.Size(51, 15)
        Me.lblfContact.TabIndex = 72
        Me.lblfContact.Text = "Contact:"
        '
        'txtOrderFor
        '
        Me.txtOrderFor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderFor.Location = New System.Drawing.Point(749, 89)
        Me.txtOrderFor.Name = "txtOrderFor"
        Me.txtOrderFor.Size = New System.Drawing.Size(124, 20)
        Me.txtOrderFor.TabIndex = 90
        '
        'lblfAddress
        '
        Me.lblfAddress.AutoSize = True
        Me.lblfAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblfAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfAddress.ForeColor = System.Drawing.Color.MistyRose
        Me.lblfAddress.Location = New System.Drawing.Point(759, 27)
        Me.lblfAddress.Name = "lblfAddress"
        Me.lblfAddress.Size = New System.Drawing.Size(54, 15)
        Me.lblfAddress.TabIndex = 71
        Me.lblfAddress.Text = "Address:"
        '
        'lblfName
        '
        Me.lblfName.AutoSize = True
        Me.lblfName.BackColor = System.Drawing.Color.Transparent
        Me.lblfName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfName.ForeColor = System.Drawing.Color.MistyRose
        Me.lblfName.Location = New System.Drawing.Point(759, 11)
        Me.lblfName.Name = "lblfName"
        Me.lblfName.Size = New System.Drawing.Size(44, 15)
        Me.lblfName.TabIndex = 70
        Me.lblfName.Text = "Name:"
        '
        'cmbFinId
        '
        Me.cmbFinId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFinId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbFinId.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbFinId.FormattingEnabled = True
        Me.cmbFinId.Location = New System.Drawing.Point(274, 90)
        Me.cmbFinId.Name = "cmbFinId"
        Me.cmbFinId.Size = New System.Drawing.Size(183, 21)
        Me.cmbFinId.TabIndex = 66
        '
        'dtpDatDue
        '
        Me.dtpDatDue.CustomFormat = "dd/MM/yyyy"
        Me.dtpDatDue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatDue.Location = New System.Drawing.Point(575, 63)
        Me.dtpDatDue.Name = "dtpDatDue"
        Me.dtpDatDue.Size = New System.Drawing.Size(84, 20)
        Me.dtpDatDue.TabIndex = 64
        Me.dtpDatDue.Visible = False
        '
        'lbFinishingProcess
        '
        Me.lbFinishingProcess.FormattingEnabled = True
        Me.lbFinishingProcess.Location = New System.Drawing.Point(15, 22)
        Me.lbFinishingProcess.Name = "lbFinishingProcess"
        Me.lbFinishingProcess.Size = New System.Drawing.Size(151, 95)
        Me.lbFinishingProcess.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Snow
        Me.Label11.Location = New System.Drawing.Point(670, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "Party Challan"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Snow
        Me.Label7.Location = New System.Drawing.Point(494, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Del. Date"
        Me.Label7.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Snow
        Me.Label1.Location = New System.Drawing.Point(15, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Select Process"
        '
        'txtPaymentTerm
        '
        Me.txtPaymentTerm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaymentTerm.Location = New System.Drawing.Point(749, 63)
        Me.txtPaymentTerm.Name = "txtPaymentTerm"
        Me.txtPaymentTerm.Size = New System.Drawing.Size(124, 20)
        Me.txtPaymentTerm.TabIndex = 86
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Snow
        Me.Label2.Location = New System.Drawing.Point(178, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "Select IPO.No"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Snow
        Me.Label3.Location = New System.Drawing.Point(178, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Select Name / ID"
        '
        'cmbOrderSheet
        '
        Me.cmbOrderSheet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbOrderSheet.FormattingEnabled = True
        Me.cmbOrderSheet.Location = New System.Drawing.Point(274, 29)
        Me.cmbOrderSheet.Name = "cmbOrderSheet"
        Me.cmbOrderSheet.Size = New System.Drawing.Size(183, 21)
        Me.cmbOrderSheet.TabIndex = 61
        '
        'btnIssue
        '
        Me.btnIssue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssue.Location = New System.Drawing.Point(964, 94)
        Me.btnIssue.Name = "btnIssue"
        Me.btnIssue.Size = New System.Drawing.Size(66, 23)
        Me.btnIssue.TabIndex = 47
        Me.btnIssue.Text = "&Issue"
        Me.btnIssue.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Snow
        Me.Label17.Location = New System.Drawing.Point(494, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 68
        Me.Label17.Text = "Challan No."
        '
        'dtpIsuDate
        '
        Me.dtpIsuDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpIsuDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpIsuDate.Location = New System.Drawing.Point(574, 55)
        Me.dtpIsuDate.Name = "dtpIsuDate"
        Me.dtpIsuDate.Size = New System.Drawing.Size(85, 20)
        Me.dtpIsuDate.TabIndex = 63
        '
        'txtChallanNo
        '
        Me.txtChallanNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanNo.Location = New System.Drawing.Point(573, 29)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(85, 20)
        Me.txtChallanNo.TabIndex = 62
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Snow
        Me.Label9.Location = New System.Drawing.Point(494, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "Date"
        '
        'pnlReceive1
        '
        Me.pnlReceive1.AutoScroll = True
        Me.pnlReceive1.Controls.Add(Me.Label54)
        Me.pnlReceive1.Controls.Add(Me.txtchal)
        Me.pnlReceive1.Controls.Add(Me.Label39)
        Me.pnlReceive1.Controls.Add(Me.Button14)
        Me.pnlReceive1.Controls.Add(Me.TextBox2)
        Me.pnlReceive1.Controls.Add(Me.TextBox4)
        Me.pnlReceive1.Controls.Add(Me.Label14)
        Me.pnlReceive1.Controls.Add(Me.datIssuRec)
        Me.pnlReceive1.Controls.Add(Me.cmbFinRec)
        Me.pnlReceive1.Controls.Add(Me.Label13)
        Me.pnlReceive1.Controls.Add(Me.Button15)
        Me.pnlReceive1.Controls.Add(Me.Label22)
        Me.pnlReceive1.Controls.Add(Me.ComboBox2)
        Me.pnlReceive1.Controls.Add(Me.Label29)
        Me.pnlReceive1.Controls.Add(Me.Label8)
        Me.pnlReceive1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlReceive1.Location = New System.Drawing.Point(0, 29)
        Me.pnlReceive1.Name = "pnlReceive1"
        Me.pnlReceive1.Size = New System.Drawing.Size(1028, 54)
        Me.pnlReceive1.TabIndex = 4
        Me.pnlReceive1.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Cornsilk
        Me.Label54.Location = New System.Drawing.Point(128, 16)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(31, 13)
        Me.Label54.TabIndex = 65
        Me.Label54.Text = "Chal."
        '
        'txtchal
        '
        Me.txtchal.Location = New System.Drawing.Point(159, 12)
        Me.txtchal.Name = "txtchal"
        Me.txtchal.Size = New System.Drawing.Size(60, 20)
        Me.txtchal.TabIndex = 64
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Cornsilk
        Me.Label39.Location = New System.Drawing.Point(565, 17)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(61, 13)
        Me.Label39.TabIndex = 63
        Me.Label39.Text = "Penalty Rs."
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(931, 11)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(63, 24)
        Me.Button14.TabIndex = 57
        Me.Button14.Text = "Remove"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(732, 13)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 20)
        Me.TextBox2.TabIndex = 60
        Me.TextBox2.Text = "0"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(627, 13)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(60, 20)
        Me.TextBox4.TabIndex = 54
        Me.TextBox4.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Cornsilk
        Me.Label14.Location = New System.Drawing.Point(690, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 59
        Me.Label14.Text = "Qnty"
        '
        'datIssuRec
        '
        Me.datIssuRec.CustomFormat = "dd/MM/yyyy"
        Me.datIssuRec.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datIssuRec.Location = New System.Drawing.Point(44, 14)
        Me.datIssuRec.Name = "datIssuRec"
        Me.datIssuRec.Size = New System.Drawing.Size(83, 20)
        Me.datIssuRec.TabIndex = 51
        '
        'cmbFinRec
        '
        Me.cmbFinRec.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFinRec.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbFinRec.FormattingEnabled = True
        Me.cmbFinRec.Location = New System.Drawing.Point(277, 12)
        Me.cmbFinRec.Name = "cmbFinRec"
        Me.cmbFinRec.Size = New System.Drawing.Size(135, 21)
        Me.cmbFinRec.TabIndex = 52
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Cornsilk
        Me.Label13.Location = New System.Drawing.Point(216, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = " Name/Id"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(868, 11)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(59, 24)
        Me.Button15.TabIndex = 56
        Me.Button15.Text = "Add"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(9, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "Date"
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(452, 13)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(110, 21)
        Me.ComboBox2.TabIndex = 53
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Cornsilk
        Me.Label29.Location = New System.Drawing.Point(415, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 13)
        Me.Label29.TabIndex = 62
        Me.Label29.Text = "C. No"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(469, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 16)
        Me.Label8.TabIndex = 61
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.cmbratein)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtPenalty)
        Me.Panel1.Controls.Add(Me.txtRemarks)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtQuantity)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.txtSize)
        Me.Panel1.Controls.Add(Me.txtRate)
        Me.Panel1.Controls.Add(Me.lbRate)
        Me.Panel1.Controls.Add(Me.btnRemove)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 332)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 43)
        Me.Panel1.TabIndex = 6
        '
        'cmbratein
        '
        Me.cmbratein.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbratein.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbratein.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbratein.FormattingEnabled = True
        Me.cmbratein.Items.AddRange(New Object() {"Meter", "Feet", "Yard", "Piece"})
        Me.cmbratein.Location = New System.Drawing.Point(731, 10)
        Me.cmbratein.Name = "cmbratein"
        Me.cmbratein.Size = New System.Drawing.Size(70, 21)
        Me.cmbratein.TabIndex = 79
        Me.cmbratein.Text = "Meter"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Snow
        Me.Label21.Location = New System.Drawing.Point(684, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 78
        Me.Label21.Text = "RateIn"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Snow
        Me.Label12.Location = New System.Drawing.Point(548, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 91
        Me.Label12.Text = "Penalty"
        '
        'txtPenalty
        '
        Me.txtPenalty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenalty.Location = New System.Drawing.Point(591, 13)
        Me.txtPenalty.Name = "txtPenalty"
        Me.txtPenalty.Size = New System.Drawing.Size(68, 20)
        Me.txtPenalty.TabIndex = 90
        Me.txtPenalty.Text = "0"
        '
        'txtRemarks
        '
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.Location = New System.Drawing.Point(343, 11)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(186, 20)
        Me.txtRemarks.TabIndex = 57
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Beige
        Me.Label5.Location = New System.Drawing.Point(281, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Remarks"
        '
        'txtQuantity
        '
        Me.txtQuantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuantity.Location = New System.Drawing.Point(188, 12)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(69, 20)
        Me.txtQuantity.TabIndex = 55
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Beige
        Me.Label4.Location = New System.Drawing.Point(145, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Qnty."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Beige
        Me.Label38.Location = New System.Drawing.Point(12, 14)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(27, 13)
        Me.Label38.TabIndex = 51
        Me.Label38.Text = "Size"
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.Location = New System.Drawing.Point(825, 7)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(63, 24)
        Me.btnAdd.TabIndex = 45
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtSize
        '
        Me.txtSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSize.Location = New System.Drawing.Point(46, 11)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(86, 20)
        Me.txtSize.TabIndex = 42
        '
        'txtRate
        '
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate.Location = New System.Drawing.Point(590, 11)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(69, 20)
        Me.txtRate.TabIndex = 43
        '
        'lbRate
        '
        Me.lbRate.AutoSize = True
        Me.lbRate.BackColor = System.Drawing.Color.Transparent
        Me.lbRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRate.ForeColor = System.Drawing.Color.Beige
        Me.lbRate.Location = New System.Drawing.Point(552, 15)
        Me.lbRate.Name = "lbRate"
        Me.lbRate.Size = New System.Drawing.Size(30, 13)
        Me.lbRate.TabIndex = 48
        Me.lbRate.Text = "Rate"
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Location = New System.Drawing.Point(893, 7)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(57, 24)
        Me.btnRemove.TabIndex = 46
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 375)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvOrderSheet)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lvIssue)
        Me.SplitContainer1.Size = New System.Drawing.Size(1028, 199)
        Me.SplitContainer1.SplitterDistance = 78
        Me.SplitContainer1.TabIndex = 7
        '
        'lvOrderSheet
        '
        Me.lvOrderSheet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.lvOrderSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOrderSheet.FullRowSelect = True
        Me.lvOrderSheet.GridLines = True
        Me.lvOrderSheet.Location = New System.Drawing.Point(0, 0)
        Me.lvOrderSheet.Name = "lvOrderSheet"
        Me.lvOrderSheet.Size = New System.Drawing.Size(1028, 78)
        Me.lvOrderSheet.TabIndex = 0
        Me.lvOrderSheet.UseCompatibleStateImageBehavior = False
        Me.lvOrderSheet.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "SKU"
        Me.ColumnHeader1.Width = 142
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Description"
        Me.ColumnHeader2.Width = 130
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Color"
        Me.ColumnHeader3.Width = 126
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Size"
        Me.ColumnHeader4.Width = 107
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Bal.Qnty"
        Me.ColumnHeader6.Width = 86
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Remarks"
        Me.ColumnHeader7.Width = 163
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "TNO"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Tot.Ord.Qnty"
        Me.ColumnHeader9.Width = 75
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Tot.Iss.Qnty"
        Me.ColumnHeader19.Width = 77
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Delivery.Date"
        Me.ColumnHeader20.Width = 85
        '
        'lvIssue
        '
        Me.lvIssue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader18, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader5, Me.ColumnHeader21, Me.ColumnHeader22})
        Me.lvIssue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvIssue.FullRowSelect = True
        Me.lvIssue.GridLines = True
        Me.lvIssue.Location = New System.Drawing.Point(0, 0)
        Me.lvIssue.Name = "lvIssue"
        Me.lvIssue.Size = New System.Drawing.Size(1028, 117)
        Me.lvIssue.TabIndex = 1
        Me.lvIssue.UseCompatibleStateImageBehavior = False
        Me.lvIssue.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "SKU"
        Me.ColumnHeader10.Width = 144
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Description"
        Me.ColumnHeader11.Width = 130
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Color"
        Me.ColumnHeader12.Width = 125
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Size"
        Me.ColumnHeader13.Width = 109
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Quantity"
        Me.ColumnHeader14.Width = 85
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Area"
        Me.ColumnHeader18.Width = 88
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.DisplayIndex = 7
        Me.ColumnHeader15.Text = "Remarks"
        Me.ColumnHeader15.Width = 209
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.DisplayIndex = 8
        Me.ColumnHeader16.Text = "Unit"
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.DisplayIndex = 9
        Me.ColumnHeader17.Text = "TNO"
        Me.ColumnHeader17.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.DisplayIndex = 6
        Me.ColumnHeader5.Text = "Rate"
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Delivery.Date"
        Me.ColumnHeader21.Width = 85
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Penality"
        '
        'frmFinishingOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 596)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlReceive1)
        Me.Controls.Add(Me.pnlProcess)
        Me.Controls.Add(Me.stsStrip)
        Me.DoubleBuffered = True
        Me.Name = "frmFinishingOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Finishings"
        Me.stsStrip.ResumeLayout(False)
        Me.stsStrip.PerformLayout()
        Me.pnlProcess.ResumeLayout(False)
        Me.pnlProcess.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnlRecieve.ResumeLayout(False)
        Me.pnlRecieve.PerformLayout()
        Me.pnlIssue.ResumeLayout(False)
        Me.pnlIssue.PerformLayout()
        Me.pnlReceive1.ResumeLayout(False)
        Me.pnlReceive1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
