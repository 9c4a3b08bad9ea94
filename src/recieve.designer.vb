Partial Class recieve
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.panelID = New System.Windows.Forms.Panel
        Me.listID = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Pnlissuorder = New System.Windows.Forms.Panel
        Me.txtono = New System.Windows.Forms.ComboBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.ostart = New System.Windows.Forms.DateTimePicker
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.txttds2 = New System.Windows.Forms.TextBox
        Me.txtsec2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtcod = New System.Windows.Forms.ComboBox
        Me.txtcno = New System.Windows.Forms.TextBox
        Me.txtcomitn = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.txtremark2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtpenolty2 = New System.Windows.Forms.TextBox
        Me.txtrecwt = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.endbal = New System.Windows.Forms.TextBox
        Me.txtdesign = New System.Windows.Forms.ComboBox
        Me.txttno = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtWeft = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtpht = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtWarp = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtply = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.cmbdispno = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtgrswt = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtratt = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtweight = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.strtbal = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtqunt2 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtshape = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtcolor = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtquality = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.cmbsize = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbprodmangr = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtbuyercode = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.ocomp = New System.Windows.Forms.DateTimePicker
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtdd = New System.Windows.Forms.DateTimePicker
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtdate = New System.Windows.Forms.DateTimePicker
        Me.btnsav = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Label43 = New System.Windows.Forms.Label
        Me.panelOrdersheet = New System.Windows.Forms.Panel
        Me.listOrdersheet = New System.Windows.Forms.ListView
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader
        Me.Label18 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txttds = New System.Windows.Forms.TextBox
        Me.txtsec = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.chkwithtcno = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.chkfinsdstk = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtcod2 = New System.Windows.Forms.ComboBox
        Me.txtcno2 = New System.Windows.Forms.TextBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtrat = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtcomm = New System.Windows.Forms.TextBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.rdbtnpnlt = New System.Windows.Forms.RadioButton
        Me.rbincntv = New System.Windows.Forms.RadioButton
        Me.Txtsiz2 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtLcno = New System.Windows.Forms.TextBox
        Me.lblReject = New System.Windows.Forms.Label
        Me.txtRejectCarpet = New System.Windows.Forms.TextBox
        Me.cbReject = New System.Windows.Forms.CheckBox
        Me.lblArea = New System.Windows.Forms.Label
        Me.txtSize = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPenalty = New System.Windows.Forms.TextBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.txtRecievedWt = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBaleNo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtQnty = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnCancellation = New System.Windows.Forms.Button
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnShowId = New System.Windows.Forms.Button
        Me.btnRecieve = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Button6 = New System.Windows.Forms.Button
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.txtchng = New System.Windows.Forms.TextBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.btnShowData = New System.Windows.Forms.Button
        Me.rbPcs = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblIssueDate = New System.Windows.Forms.Label
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDD = New System.Windows.Forms.Label
        Me.txtChallanNo = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtdesgn = New System.Windows.Forms.ComboBox
        Me.chkwitout_cno = New System.Windows.Forms.CheckBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtId = New System.Windows.Forms.ComboBox
        Me.txtSlipNo = New System.Windows.Forms.ComboBox
        Me.txtqlity = New System.Windows.Forms.ComboBox
        Me.dtrtn = New System.Windows.Forms.TextBox
        Me.txtOrderSheet = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblOsNo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.panelID.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Pnlissuorder.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.panelOrdersheet.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.DarkGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.ForeColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(0, 48)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1392, 661)
        Me.Panel2.TabIndex = 1
        'Panel7
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.panelID)
        Me.Panel7.Controls.Add(Me.Panel11)
        Me.Panel7.Controls.Add(Me.Panel10)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 128)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1390, 360)
        Me.Panel7.TabIndex = 4
        'panelID
        Me.panelID.Controls.Add(Me.listID)
        Me.panelID.Controls.Add(Me.Label12)
        Me.panelID.Location = New System.Drawing.Point(89, 330)
        Me.panelID.Margin = New System.Windows.Forms.Padding(4)
        Me.panelID.Name = "panelID"
        Me.panelID.Size = New System.Drawing.Size(669, 330)
        Me.panelID.TabIndex = 19
        'listID
        Me.listID.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.listID.FullRowSelect = True
        Me.listID.GridLines = True
        Me.listID.Location = New System.Drawing.Point(4, 30)
        Me.listID.Margin = New System.Windows.Forms.Padding(4)
        Me.listID.MultiSelect = False
        Me.listID.Name = "listID"
        Me.listID.Size = New System.Drawing.Size(660, 294)
        Me.listID.TabIndex = 0
        Me.listID.UseCompatibleStateImageBehavior = False
        Me.listID.View = System.Windows.Forms.View.Details
        'ColumnHeader11
        Me.ColumnHeader11.Text = "Id"
        Me.ColumnHeader11.Width = 70
        'ColumnHeader12
        Me.ColumnHeader12.Text = "Name"
        Me.ColumnHeader12.Width = 101
        'ColumnHeader13
        Me.ColumnHeader13.Text = "Branch"
        Me.ColumnHeader13.Width = 117
        'ColumnHeader14
        Me.ColumnHeader14.Text = "Address"
        Me.ColumnHeader14.Width = 182
        'Label12
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 6)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(661, 21)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Select ID"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Panel11
        Me.Panel11.Controls.Add(Me.Pnlissuorder)
        Me.Panel11.Controls.Add(Me.panelOrdersheet)
        Me.Panel11.Controls.Add(Me.ListView1)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1388, 187)
        Me.Panel11.TabIndex = 22
        'Pnlissuorder
        Me.Pnlissuorder.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Pnlissuorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnlissuorder.Controls.Add(Me.txtono)
        Me.Pnlissuorder.Controls.Add(Me.Label59)
        Me.Pnlissuorder.Controls.Add(Me.Label36)
        Me.Pnlissuorder.Controls.Add(Me.ostart)
        Me.Pnlissuorder.Controls.Add(Me.Label32)
        Me.Pnlissuorder.Controls.Add(Me.Label34)
        Me.Pnlissuorder.Controls.Add(Me.Label35)
        Me.Pnlissuorder.Controls.Add(Me.Label58)
        Me.Pnlissuorder.Controls.Add(Me.txttds2)
        Me.Pnlissuorder.Controls.Add(Me.txtsec2)
        Me.Pnlissuorder.Controls.Add(Me.Label17)
        Me.Pnlissuorder.Controls.Add(Me.TextBox2)
        Me.Pnlissuorder.Controls.Add(Me.Label23)
        Me.Pnlissuorder.Controls.Add(Me.txtcod)
        Me.Pnlissuorder.Controls.Add(Me.txtcno)
        Me.Pnlissuorder.Controls.Add(Me.txtcomitn)
        Me.Pnlissuorder.Controls.Add(Me.Label22)
        Me.Pnlissuorder.Controls.Add(Me.RadioButton7)
        Me.Pnlissuorder.Controls.Add(Me.txtremark2)
        Me.Pnlissuorder.Controls.Add(Me.Label20)
        Me.Pnlissuorder.Controls.Add(Me.txtpenolty2)
        Me.Pnlissuorder.Controls.Add(Me.txtrecwt)
        Me.Pnlissuorder.Controls.Add(Me.Label21)
        Me.Pnlissuorder.Controls.Add(Me.endbal)
        Me.Pnlissuorder.Controls.Add(Me.txtdesign)
        Me.Pnlissuorder.Controls.Add(Me.txttno)
        Me.Pnlissuorder.Controls.Add(Me.Label44)
        Me.Pnlissuorder.Controls.Add(Me.txtWeft)
        Me.Pnlissuorder.Controls.Add(Me.Label55)
        Me.Pnlissuorder.Controls.Add(Me.txtpht)
        Me.Pnlissuorder.Controls.Add(Me.Label56)
        Me.Pnlissuorder.Controls.Add(Me.txtWarp)
        Me.Pnlissuorder.Controls.Add(Me.Label57)
        Me.Pnlissuorder.Controls.Add(Me.txtply)
        Me.Pnlissuorder.Controls.Add(Me.Label48)
        Me.Pnlissuorder.Controls.Add(Me.cmbdispno)
        Me.Pnlissuorder.Controls.Add(Me.Label49)
        Me.Pnlissuorder.Controls.Add(Me.txtgrswt)
        Me.Pnlissuorder.Controls.Add(Me.Label50)
        Me.Pnlissuorder.Controls.Add(Me.txtratt)
        Me.Pnlissuorder.Controls.Add(Me.Label51)
        Me.Pnlissuorder.Controls.Add(Me.txtweight)
        Me.Pnlissuorder.Controls.Add(Me.Label52)
        Me.Pnlissuorder.Controls.Add(Me.strtbal)
        Me.Pnlissuorder.Controls.Add(Me.Label53)
        Me.Pnlissuorder.Controls.Add(Me.txtqunt2)
        Me.Pnlissuorder.Controls.Add(Me.Label54)
        Me.Pnlissuorder.Controls.Add(Me.TextBox1)
        Me.Pnlissuorder.Controls.Add(Me.Label47)
        Me.Pnlissuorder.Controls.Add(Me.txtshape)
        Me.Pnlissuorder.Controls.Add(Me.Label41)
        Me.Pnlissuorder.Controls.Add(Me.txtcolor)
        Me.Pnlissuorder.Controls.Add(Me.Label42)
        Me.Pnlissuorder.Controls.Add(Me.txtquality)
        Me.Pnlissuorder.Controls.Add(Me.Label45)
        Me.Pnlissuorder.Controls.Add(Me.cmbsize)
        Me.Pnlissuorder.Controls.Add(Me.Label46)
        Me.Pnlissuorder.Controls.Add(Me.cmbprodmangr)
        Me.Pnlissuorder.Controls.Add(Me.Label39)
        Me.Pnlissuorder.Controls.Add(Me.txtbuyercode)
        Me.Pnlissuorder.Controls.Add(Me.Label40)
        Me.Pnlissuorder.Controls.Add(Me.Label33)
        Me.Pnlissuorder.Controls.Add(Me.ocomp)
        Me.Pnlissuorder.Controls.Add(Me.Label37)
        Me.Pnlissuorder.Controls.Add(Me.txtdd)
        Me.Pnlissuorder.Controls.Add(Me.Label38)
        Me.Pnlissuorder.Controls.Add(Me.txtdate)
        Me.Pnlissuorder.Controls.Add(Me.btnsav)
        Me.Pnlissuorder.Controls.Add(Me.Button17)
        Me.Pnlissuorder.Controls.Add(Me.Panel24)
        Me.Pnlissuorder.Location = New System.Drawing.Point(40, 2)
        Me.Pnlissuorder.Margin = New System.Windows.Forms.Padding(4)
        Me.Pnlissuorder.Name = "Pnlissuorder"
        Me.Pnlissuorder.Size = New System.Drawing.Size(1398, 184)
        Me.Pnlissuorder.TabIndex = 163
        Me.Pnlissuorder.Visible = False
        'txtono
        Me.txtono.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtono.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtono.FormattingEnabled = True
        Me.txtono.Location = New System.Drawing.Point(93, 89)
        Me.txtono.Margin = New System.Windows.Forms.Padding(4)
        Me.txtono.Name = "txtono"
        Me.txtono.Size = New System.Drawing.Size(141, 25)
        Me.txtono.TabIndex = 266
        Me.txtono.Text = "SELF"
        'Label59
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(5, 92)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(75, 17)
        Me.Label59.TabIndex = 267
        Me.Label59.Text = "Order No"
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(272, 68)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(79, 17)
        Me.Label36.TabIndex = 64
        Me.Label36.Text = "Ship Date"
        'ostart
        Me.ostart.CustomFormat = "dd/MM/yyyy"
        Me.ostart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ostart.Location = New System.Drawing.Point(360, 62)
        Me.ostart.Margin = New System.Windows.Forms.Padding(4)
        Me.ostart.Name = "ostart"
        Me.ostart.Size = New System.Drawing.Size(112, 23)
        Me.ostart.TabIndex = 2
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label32.Location = New System.Drawing.Point(128, 166)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 17)
        Me.Label32.TabIndex = 265
        Me.Label32.Text = "%"
        Me.Label32.Visible = False
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label34.Location = New System.Drawing.Point(66, 166)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(21, 17)
        Me.Label34.TabIndex = 264
        Me.Label34.Text = "%"
        Me.Label34.Visible = False
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label35.Location = New System.Drawing.Point(83, 146)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 17)
        Me.Label35.TabIndex = 263
        Me.Label35.Text = "SECU"
        'Label58
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label58.Location = New System.Drawing.Point(27, 144)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(39, 17)
        Me.Label58.TabIndex = 262
        Me.Label58.Text = "TDS"
        'txttds2
        Me.txttds2.Location = New System.Drawing.Point(30, 162)
        Me.txttds2.Margin = New System.Windows.Forms.Padding(4)
        Me.txttds2.Name = "txttds2"
        Me.txttds2.Size = New System.Drawing.Size(32, 23)
        Me.txttds2.TabIndex = 261
        Me.txttds2.Text = "1"
        'txtsec2
        Me.txtsec2.Location = New System.Drawing.Point(91, 162)
        Me.txtsec2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsec2.Name = "txtsec2"
        Me.txtsec2.Size = New System.Drawing.Size(36, 23)
        Me.txtsec2.TabIndex = 260
        Me.txtsec2.Text = "0"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(747, 69)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 17)
        Me.Label17.TabIndex = 246
        Me.Label17.Text = "Size"
        'TextBox2
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(803, 92)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(184, 24)
        Me.TextBox2.TabIndex = 16
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Maroon
        Me.Label23.Location = New System.Drawing.Point(793, 149)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 18)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "C.No"
        'txtcod
        Me.txtcod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcod.Enabled = False
        Me.txtcod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcod.FormattingEnabled = True
        Me.txtcod.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.txtcod.Location = New System.Drawing.Point(844, 146)
        Me.txtcod.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcod.Name = "txtcod"
        Me.txtcod.Size = New System.Drawing.Size(54, 26)
        Me.txtcod.TabIndex = 29
        'txtcno
        Me.txtcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcno.Location = New System.Drawing.Point(896, 146)
        Me.txtcno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcno.Name = "txtcno"
        Me.txtcno.Size = New System.Drawing.Size(92, 24)
        Me.txtcno.TabIndex = 22
        'txtcomitn
        Me.txtcomitn.Location = New System.Drawing.Point(1282, 62)
        Me.txtcomitn.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcomitn.Name = "txtcomitn"
        Me.txtcomitn.Size = New System.Drawing.Size(86, 23)
        Me.txtcomitn.TabIndex = 22
        Me.txtcomitn.Text = "0.00"
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(1213, 66)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 17)
        Me.Label22.TabIndex = 111
        Me.Label22.Text = "Comm."
        'RadioButton7
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RadioButton7.Location = New System.Drawing.Point(1179, 89)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(112, 21)
        Me.RadioButton7.TabIndex = 24
        Me.RadioButton7.Text = "Penalty Rs."
        Me.RadioButton7.UseVisualStyleBackColor = True
        'txtremark2
        Me.txtremark2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtremark2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtremark2.Location = New System.Drawing.Point(548, 146)
        Me.txtremark2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtremark2.Name = "txtremark2"
        Me.txtremark2.Size = New System.Drawing.Size(246, 23)
        Me.txtremark2.TabIndex = 18
        Me.txtremark2.Text = "-"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label20.Location = New System.Drawing.Point(478, 151)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 17)
        Me.Label20.TabIndex = 108
        Me.Label20.Text = "Remark"
        'txtpenolty2
        Me.txtpenolty2.Location = New System.Drawing.Point(1305, 89)
        Me.txtpenolty2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpenolty2.Name = "txtpenolty2"
        Me.txtpenolty2.Size = New System.Drawing.Size(61, 23)
        Me.txtpenolty2.TabIndex = 25
        Me.txtpenolty2.Text = "0"
        'txtrecwt
        Me.txtrecwt.Location = New System.Drawing.Point(1065, 148)
        Me.txtrecwt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtrecwt.Name = "txtrecwt"
        Me.txtrecwt.Size = New System.Drawing.Size(84, 23)
        Me.txtrecwt.TabIndex = 23
        Me.txtrecwt.Text = "0"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label21.Location = New System.Drawing.Point(995, 151)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 17)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "Weight"
        'endbal
        Me.endbal.Enabled = False
        Me.endbal.Location = New System.Drawing.Point(1136, 119)
        Me.endbal.Margin = New System.Windows.Forms.Padding(4)
        Me.endbal.Name = "endbal"
        Me.endbal.Size = New System.Drawing.Size(48, 23)
        Me.endbal.TabIndex = 26
        'txtdesign
        Me.txtdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(803, 38)
        Me.txtdesign.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(185, 25)
        Me.txtdesign.TabIndex = 12
        'txttno
        Me.txttno.Enabled = False
        Me.txttno.Location = New System.Drawing.Point(1015, 121)
        Me.txttno.Margin = New System.Windows.Forms.Padding(4)
        Me.txttno.Name = "txttno"
        Me.txttno.Size = New System.Drawing.Size(55, 23)
        Me.txttno.TabIndex = 30
        Me.txttno.Text = "0"
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(733, 43)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(58, 17)
        Me.Label44.TabIndex = 77
        Me.Label44.Text = "Design"
        'txtWeft
        Me.txtWeft.Location = New System.Drawing.Point(206, 119)
        Me.txtWeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWeft.Name = "txtWeft"
        Me.txtWeft.Size = New System.Drawing.Size(103, 23)
        Me.txtWeft.TabIndex = 8
        Me.txtWeft.Text = "N"
        'Label55
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(172, 121)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(33, 17)
        Me.Label55.TabIndex = 101
        Me.Label55.Text = "Tar"
        'txtpht
        Me.txtpht.Location = New System.Drawing.Point(372, 121)
        Me.txtpht.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpht.Name = "txtpht"
        Me.txtpht.Size = New System.Drawing.Size(103, 23)
        Me.txtpht.TabIndex = 9
        Me.txtpht.Text = "N"
        'Label56
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(311, 124)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(61, 17)
        Me.Label56.TabIndex = 100
        Me.Label56.Text = "Pile Ht."
        'txtWarp
        Me.txtWarp.Location = New System.Drawing.Point(71, 119)
        Me.txtWarp.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWarp.Name = "txtWarp"
        Me.txtWarp.Size = New System.Drawing.Size(103, 23)
        Me.txtWarp.TabIndex = 7
        Me.txtWarp.Text = "N"
        'Label57
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(11, 121)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(54, 17)
        Me.Label57.TabIndex = 99
        Me.Label57.Text = "Sariya"
        'txtply
        Me.txtply.Location = New System.Drawing.Point(1282, 116)
        Me.txtply.Margin = New System.Windows.Forms.Padding(4)
        Me.txtply.Name = "txtply"
        Me.txtply.Size = New System.Drawing.Size(87, 23)
        Me.txtply.TabIndex = 27
        Me.txtply.Text = "N"
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(1200, 119)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(74, 17)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "No of Ply"
        'cmbdispno
        Me.cmbdispno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbdispno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdispno.FormattingEnabled = True
        Me.cmbdispno.Location = New System.Drawing.Point(315, 148)
        Me.cmbdispno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdispno.Name = "cmbdispno"
        Me.cmbdispno.Size = New System.Drawing.Size(161, 25)
        Me.cmbdispno.TabIndex = 10
        'Label49
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(245, 153)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(59, 17)
        Me.Label49.TabIndex = 94
        Me.Label49.Text = "Art.No."
        'txtgrswt
        Me.txtgrswt.Location = New System.Drawing.Point(1088, 91)
        Me.txtgrswt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtgrswt.Name = "txtgrswt"
        Me.txtgrswt.Size = New System.Drawing.Size(87, 23)
        Me.txtgrswt.TabIndex = 23
        Me.txtgrswt.Text = "0"
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(1000, 94)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(80, 17)
        Me.Label50.TabIndex = 93
        Me.Label50.Text = "Gross Wt."
        'txtratt
        Me.txtratt.Location = New System.Drawing.Point(1282, 36)
        Me.txtratt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtratt.Name = "txtratt"
        Me.txtratt.Size = New System.Drawing.Size(86, 23)
        Me.txtratt.TabIndex = 20
        Me.txtratt.Text = "0.00"
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(1218, 37)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(42, 17)
        Me.Label51.TabIndex = 92
        Me.Label51.Text = "Rate"
        'txtweight
        Me.txtweight.Location = New System.Drawing.Point(1090, 66)
        Me.txtweight.Margin = New System.Windows.Forms.Padding(4)
        Me.txtweight.Name = "txtweight"
        Me.txtweight.Size = New System.Drawing.Size(84, 23)
        Me.txtweight.TabIndex = 21
        Me.txtweight.Text = "0"
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(1012, 69)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(67, 17)
        Me.Label52.TabIndex = 91
        Me.Label52.Text = "Nett.Wt."
        'strtbal
        Me.strtbal.Enabled = False
        Me.strtbal.Location = New System.Drawing.Point(1090, 119)
        Me.strtbal.Margin = New System.Windows.Forms.Padding(4)
        Me.strtbal.Name = "strtbal"
        Me.strtbal.Size = New System.Drawing.Size(44, 23)
        Me.strtbal.TabIndex = 20
        'Label53
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label53.Location = New System.Drawing.Point(1010, 123)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(85, 17)
        Me.Label53.TabIndex = 90
        Me.Label53.Text = "Carp. Nos."
        'txtqunt2
        Me.txtqunt2.Location = New System.Drawing.Point(1091, 39)
        Me.txtqunt2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqunt2.Name = "txtqunt2"
        Me.txtqunt2.Size = New System.Drawing.Size(84, 23)
        Me.txtqunt2.TabIndex = 19
        'Label54
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(1022, 38)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(47, 17)
        Me.Label54.TabIndex = 88
        Me.Label54.Text = "Qnty."
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(548, 119)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(439, 23)
        Me.TextBox1.TabIndex = 17
        Me.TextBox1.Text = "-"
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(487, 124)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 17)
        Me.Label47.TabIndex = 81
        Me.Label47.Text = "Rem."
        'txtshape
        Me.txtshape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtshape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtshape.FormattingEnabled = True
        Me.txtshape.Location = New System.Drawing.Point(548, 92)
        Me.txtshape.Margin = New System.Windows.Forms.Padding(4)
        Me.txtshape.Name = "txtshape"
        Me.txtshape.Size = New System.Drawing.Size(184, 25)
        Me.txtshape.TabIndex = 15
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(478, 96)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 17)
        Me.Label41.TabIndex = 79
        Me.Label41.Text = "Shape"
        'txtcolor
        Me.txtcolor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcolor.FormattingEnabled = True
        Me.txtcolor.Location = New System.Drawing.Point(548, 66)
        Me.txtcolor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(184, 25)
        Me.txtcolor.TabIndex = 13
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(483, 70)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(46, 17)
        Me.Label42.TabIndex = 78
        Me.Label42.Text = "Color"
        'txtquality
        Me.txtquality.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(548, 38)
        Me.txtquality.Margin = New System.Windows.Forms.Padding(4)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(184, 25)
        Me.txtquality.TabIndex = 11
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(480, 41)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(59, 17)
        Me.Label45.TabIndex = 76
        Me.Label45.Text = "Quality"
        'cmbsize
        Me.cmbsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbsize.FormattingEnabled = True
        Me.cmbsize.Location = New System.Drawing.Point(804, 66)
        Me.cmbsize.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbsize.Name = "cmbsize"
        Me.cmbsize.Size = New System.Drawing.Size(184, 25)
        Me.cmbsize.TabIndex = 14
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(731, 96)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(67, 17)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "Act.Size"
        'cmbprodmangr
        Me.cmbprodmangr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbprodmangr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbprodmangr.FormattingEnabled = True
        Me.cmbprodmangr.Items.AddRange(New Object() {"Carpet", "Tufted", "Shaggy", "Other"})
        Me.cmbprodmangr.Location = New System.Drawing.Point(339, 91)
        Me.cmbprodmangr.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbprodmangr.Name = "cmbprodmangr"
        Me.cmbprodmangr.Size = New System.Drawing.Size(136, 25)
        Me.cmbprodmangr.TabIndex = 6
        Me.cmbprodmangr.Text = "Carpet"
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(247, 94)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 17)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "Prod.Type"
        'txtbuyercode
        Me.txtbuyercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtbuyercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtbuyercode.FormattingEnabled = True
        Me.txtbuyercode.Location = New System.Drawing.Point(92, 59)
        Me.txtbuyercode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbuyercode.Name = "txtbuyercode"
        Me.txtbuyercode.Size = New System.Drawing.Size(141, 25)
        Me.txtbuyercode.TabIndex = 4
        Me.txtbuyercode.Text = "SELF"
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(5, 62)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(79, 17)
        Me.Label40.TabIndex = 68
        Me.Label40.Text = "Byr. Code"
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(243, 68)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(101, 17)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Cancel  Date"
        Me.Label33.Visible = False
        'ocomp
        Me.ocomp.CustomFormat = "dd/MM/yyyy"
        Me.ocomp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ocomp.Location = New System.Drawing.Point(363, 62)
        Me.ocomp.Margin = New System.Windows.Forms.Padding(4)
        Me.ocomp.Name = "ocomp"
        Me.ocomp.Size = New System.Drawing.Size(112, 23)
        Me.ocomp.TabIndex = 3
        Me.ocomp.Visible = False
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(243, 38)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(106, 17)
        Me.Label37.TabIndex = 61
        Me.Label37.Text = "Delivery Date"
        'txtdd
        Me.txtdd.CustomFormat = "dd/MM/yyyy"
        Me.txtdd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdd.Location = New System.Drawing.Point(363, 34)
        Me.txtdd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdd.Name = "txtdd"
        Me.txtdd.Size = New System.Drawing.Size(112, 23)
        Me.txtdd.TabIndex = 1
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(13, 38)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(74, 17)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "Ord.Date"
        'txtdate
        Me.txtdate.CustomFormat = "dd/MM/yyyy"
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdate.Location = New System.Drawing.Point(96, 34)
        Me.txtdate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(112, 23)
        Me.txtdate.TabIndex = 0
        'btnsav
        Me.btnsav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsav.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnsav.Location = New System.Drawing.Point(1152, 146)
        Me.btnsav.Margin = New System.Windows.Forms.Padding(4)
        Me.btnsav.Name = "btnsav"
        Me.btnsav.Size = New System.Drawing.Size(104, 30)
        Me.btnsav.TabIndex = 31
        Me.btnsav.Text = "S&ave"
        Me.btnsav.UseVisualStyleBackColor = True
        'Button17
        Me.Button17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button17.Location = New System.Drawing.Point(1266, 146)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(104, 30)
        Me.Button17.TabIndex = 25
        Me.Button17.Text = "C&lose"
        Me.Button17.UseVisualStyleBackColor = True
        'Panel24
        Me.Panel24.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label43)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(1396, 30)
        Me.Panel24.TabIndex = 57
        'Label43
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1394, 28)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Receive Without Issue Order or Order Sheet"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'panelOrdersheet
        Me.panelOrdersheet.Controls.Add(Me.listOrdersheet)
        Me.panelOrdersheet.Controls.Add(Me.Label18)
        Me.panelOrdersheet.Location = New System.Drawing.Point(197, 22)
        Me.panelOrdersheet.Margin = New System.Windows.Forms.Padding(4)
        Me.panelOrdersheet.Name = "panelOrdersheet"
        Me.panelOrdersheet.Size = New System.Drawing.Size(677, 330)
        Me.panelOrdersheet.TabIndex = 21
        'listOrdersheet
        Me.listOrdersheet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47})
        Me.listOrdersheet.FullRowSelect = True
        Me.listOrdersheet.GridLines = True
        Me.listOrdersheet.Location = New System.Drawing.Point(4, 30)
        Me.listOrdersheet.Margin = New System.Windows.Forms.Padding(4)
        Me.listOrdersheet.MultiSelect = False
        Me.listOrdersheet.Name = "listOrdersheet"
        Me.listOrdersheet.Size = New System.Drawing.Size(668, 294)
        Me.listOrdersheet.TabIndex = 1
        Me.listOrdersheet.UseCompatibleStateImageBehavior = False
        Me.listOrdersheet.View = System.Windows.Forms.View.Details
        'ColumnHeader43
        Me.ColumnHeader43.Text = "Issued Date"
        Me.ColumnHeader43.Width = 112
        'ColumnHeader44
        Me.ColumnHeader44.Text = "Slip No."
        Me.ColumnHeader44.Width = 69
        'ColumnHeader45
        Me.ColumnHeader45.Text = "P.O.No."
        Me.ColumnHeader45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader45.Width = 109
        'ColumnHeader46
        Me.ColumnHeader46.Text = "Issued Qnty."
        Me.ColumnHeader46.Width = 95
        'ColumnHeader47
        Me.ColumnHeader47.Text = "Delivery Date"
        Me.ColumnHeader47.Width = 94
        'Label18
        Me.Label18.BackColor = System.Drawing.Color.Gainsboro
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(4, 6)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(669, 21)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Select Ordersheet No. and Slip No."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'ListView1
        Me.ListView1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader20, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader16, Me.ColumnHeader15, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader50, Me.ColumnHeader51})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1388, 187)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Text = "Quantity"
        Me.ColumnHeader1.Width = 50
        'ColumnHeader2
        Me.ColumnHeader2.Text = "Carpet No."
        Me.ColumnHeader2.Width = 109
        'ColumnHeader3
        Me.ColumnHeader3.Text = "Quality"
        Me.ColumnHeader3.Width = 250
        'ColumnHeader4
        Me.ColumnHeader4.Text = "Design"
        Me.ColumnHeader4.Width = 112
        'ColumnHeader5
        Me.ColumnHeader5.Text = "Color"
        Me.ColumnHeader5.Width = 105
        'ColumnHeader6
        Me.ColumnHeader6.Text = "Size"
        Me.ColumnHeader6.Width = 99
        'ColumnHeader7
        Me.ColumnHeader7.Text = "Ref No"
        'ColumnHeader20
        Me.ColumnHeader20.Text = "Length"
        Me.ColumnHeader20.Width = 0
        'ColumnHeader8
        Me.ColumnHeader8.Text = "Weight"
        'ColumnHeader9
        Me.ColumnHeader9.Text = "Penalty"
        'ColumnHeader10
        Me.ColumnHeader10.Text = "Remarks"
        Me.ColumnHeader10.Width = 80
        'ColumnHeader21
        Me.ColumnHeader21.Width = 0
        'ColumnHeader22
        Me.ColumnHeader22.Width = 0
        'ColumnHeader23
        Me.ColumnHeader23.Text = "Collection"
        Me.ColumnHeader23.Width = 0
        'ColumnHeader24
        Me.ColumnHeader24.Text = "Rej.C."
        Me.ColumnHeader24.Width = 30
        'ColumnHeader25
        Me.ColumnHeader25.Text = "OSNO"
        Me.ColumnHeader25.Width = 120
        'ColumnHeader16
        Me.ColumnHeader16.Text = "Iss.Date"
        'ColumnHeader15
        Me.ColumnHeader15.Text = "Delv.Date"
        'ColumnHeader18
        Me.ColumnHeader18.Text = "Rate"
        'ColumnHeader19
        Me.ColumnHeader19.Text = "Incnt."
        Me.ColumnHeader19.Width = 40
        'ColumnHeader50
        Me.ColumnHeader50.Text = "Slipno"
        Me.ColumnHeader50.Width = 40
        'ColumnHeader51
        Me.ColumnHeader51.Text = "Len"
        Me.ColumnHeader51.Width = 15
        'Panel10
        Me.Panel10.Controls.Add(Me.ListView2)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 187)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1388, 171)
        Me.Panel10.TabIndex = 21
        'ListView2
        Me.ListView2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader17, Me.ColumnHeader48, Me.ColumnHeader49})
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(0, 0)
        Me.ListView2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(1388, 171)
        Me.ListView2.TabIndex = 2
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        'ColumnHeader26
        Me.ColumnHeader26.Text = "Quantity"
        Me.ColumnHeader26.Width = 68
        'ColumnHeader27
        Me.ColumnHeader27.Text = "Carpet No."
        Me.ColumnHeader27.Width = 109
        'ColumnHeader28
        Me.ColumnHeader28.Text = "Quality"
        Me.ColumnHeader28.Width = 113
        'ColumnHeader29
        Me.ColumnHeader29.Text = "Design"
        Me.ColumnHeader29.Width = 112
        'ColumnHeader30
        Me.ColumnHeader30.Text = "Color"
        Me.ColumnHeader30.Width = 105
        'ColumnHeader31
        Me.ColumnHeader31.Text = "Size"
        Me.ColumnHeader31.Width = 99
        'ColumnHeader32
        Me.ColumnHeader32.Text = "Ref No"
        Me.ColumnHeader32.Width = 100
        'ColumnHeader33
        Me.ColumnHeader33.Text = "Length"
        Me.ColumnHeader33.Width = 0
        'ColumnHeader34
        Me.ColumnHeader34.Text = "Weight"
        Me.ColumnHeader34.Width = 75
        'ColumnHeader35
        Me.ColumnHeader35.Text = "Penalty"
        Me.ColumnHeader35.Width = 75
        'ColumnHeader36
        Me.ColumnHeader36.Text = "Remarks"
        Me.ColumnHeader36.Width = 100
        'ColumnHeader37
        Me.ColumnHeader37.Text = "ColumnHeader"
        Me.ColumnHeader37.Width = 0
        'ColumnHeader38
        Me.ColumnHeader38.Width = 0
        'ColumnHeader39
        Me.ColumnHeader39.Text = "Del.Date"
        Me.ColumnHeader39.Width = 80
        'ColumnHeader40
        Me.ColumnHeader40.Text = "Rejected Carpet"
        Me.ColumnHeader40.Width = 140
        'ColumnHeader41
        Me.ColumnHeader41.Text = "OSNO"
        'ColumnHeader42
        Me.ColumnHeader42.Text = "Len"
        'ColumnHeader17
        Me.ColumnHeader17.Text = "Slipno"
        'ColumnHeader48
        Me.ColumnHeader48.Text = "Rate"
        'ColumnHeader49
        Me.ColumnHeader49.Text = "Incnt."
        'Panel6
        Me.Panel6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label31)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.txttds)
        Me.Panel6.Controls.Add(Me.txtsec)
        Me.Panel6.Controls.Add(Me.TextBox4)
        Me.Panel6.Controls.Add(Me.CheckBox7)
        Me.Panel6.Controls.Add(Me.chkwithtcno)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Controls.Add(Me.TextBox3)
        Me.Panel6.Controls.Add(Me.chkfinsdstk)
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.txtcod2)
        Me.Panel6.Controls.Add(Me.txtcno2)
        Me.Panel6.Controls.Add(Me.CheckBox5)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.txtrat)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.txtcomm)
        Me.Panel6.Controls.Add(Me.CheckBox3)
        Me.Panel6.Controls.Add(Me.rdbtnpnlt)
        Me.Panel6.Controls.Add(Me.rbincntv)
        Me.Panel6.Controls.Add(Me.Txtsiz2)
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Controls.Add(Me.txtLcno)
        Me.Panel6.Controls.Add(Me.lblReject)
        Me.Panel6.Controls.Add(Me.txtRejectCarpet)
        Me.Panel6.Controls.Add(Me.cbReject)
        Me.Panel6.Controls.Add(Me.lblArea)
        Me.Panel6.Controls.Add(Me.txtSize)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.txtRemarks)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.txtPenalty)
        Me.Panel6.Controls.Add(Me.RadioButton2)
        Me.Panel6.Controls.Add(Me.RadioButton1)
        Me.Panel6.Controls.Add(Me.txtRecievedWt)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.txtBaleNo)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.txtQnty)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 488)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1390, 116)
        Me.Panel6.TabIndex = 3
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label31.Location = New System.Drawing.Point(1048, 82)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 17)
        Me.Label31.TabIndex = 259
        Me.Label31.Text = "P/M"
        Me.Label31.Visible = False
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label30.Location = New System.Drawing.Point(985, 82)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 17)
        Me.Label30.TabIndex = 258
        Me.Label30.Text = "%"
        Me.Label30.Visible = False
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label29.Location = New System.Drawing.Point(1003, 53)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 17)
        Me.Label29.TabIndex = 257
        Me.Label29.Text = "SECU"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label28.Location = New System.Drawing.Point(947, 54)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 17)
        Me.Label28.TabIndex = 256
        Me.Label28.Text = "TDS"
        'txttds
        Me.txttds.Location = New System.Drawing.Point(951, 78)
        Me.txttds.Margin = New System.Windows.Forms.Padding(4)
        Me.txttds.Name = "txttds"
        Me.txttds.Size = New System.Drawing.Size(32, 23)
        Me.txttds.TabIndex = 255
        Me.txttds.Text = "1"
        'txtsec
        Me.txtsec.Location = New System.Drawing.Point(1011, 78)
        Me.txtsec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsec.Name = "txtsec"
        Me.txtsec.Size = New System.Drawing.Size(36, 23)
        Me.txtsec.TabIndex = 254
        Me.txtsec.Text = "0"
        'TextBox4
        Me.TextBox4.Location = New System.Drawing.Point(205, 11)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(40, 23)
        Me.TextBox4.TabIndex = 253
        'CheckBox7
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.Color.Teal
        Me.CheckBox7.Location = New System.Drawing.Point(11, 36)
        Me.CheckBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(114, 21)
        Me.CheckBox7.TabIndex = 252
        Me.CheckBox7.Text = "C.No Check"
        Me.CheckBox7.UseVisualStyleBackColor = True
        'chkwithtcno
        Me.chkwithtcno.AutoSize = True
        Me.chkwithtcno.ForeColor = System.Drawing.Color.Purple
        Me.chkwithtcno.Location = New System.Drawing.Point(1245, 62)
        Me.chkwithtcno.Margin = New System.Windows.Forms.Padding(4)
        Me.chkwithtcno.Name = "chkwithtcno"
        Me.chkwithtcno.Size = New System.Drawing.Size(163, 21)
        Me.chkwithtcno.TabIndex = 251
        Me.chkwithtcno.Text = "Without Carpet No"
        Me.chkwithtcno.UseVisualStyleBackColor = True
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Maroon
        Me.Label27.Location = New System.Drawing.Point(12, 87)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(118, 17)
        Me.Label27.TabIndex = 250
        Me.Label27.Text = "Tot.Pcs.Weight"
        'TextBox3
        Me.TextBox3.Location = New System.Drawing.Point(152, 50)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(88, 23)
        Me.TextBox3.TabIndex = 1
        'chkfinsdstk
        Me.chkfinsdstk.AutoSize = True
        Me.chkfinsdstk.ForeColor = System.Drawing.Color.MidnightBlue
        Me.chkfinsdstk.Location = New System.Drawing.Point(1245, 86)
        Me.chkfinsdstk.Margin = New System.Windows.Forms.Padding(4)
        Me.chkfinsdstk.Name = "chkfinsdstk"
        Me.chkfinsdstk.Size = New System.Drawing.Size(202, 21)
        Me.chkfinsdstk.TabIndex = 248
        Me.chkfinsdstk.Text = "Send To Finished Stock"
        Me.chkfinsdstk.UseVisualStyleBackColor = True
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Maroon
        Me.Label24.Location = New System.Drawing.Point(249, 87)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 18)
        Me.Label24.TabIndex = 245
        Me.Label24.Text = "C.No"
        'txtcod2
        Me.txtcod2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcod2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcod2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcod2.FormattingEnabled = True
        Me.txtcod2.Location = New System.Drawing.Point(300, 84)
        Me.txtcod2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcod2.Name = "txtcod2"
        Me.txtcod2.Size = New System.Drawing.Size(54, 26)
        Me.txtcod2.TabIndex = 7
        'txtcno2
        Me.txtcno2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcno2.Location = New System.Drawing.Point(352, 84)
        Me.txtcno2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcno2.Name = "txtcno2"
        Me.txtcno2.Size = New System.Drawing.Size(112, 24)
        Me.txtcno2.TabIndex = 8
        'CheckBox5
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox5.Location = New System.Drawing.Point(819, 82)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(124, 21)
        Me.CheckBox5.TabIndex = 52
        Me.CheckBox5.Text = "Change Rate"
        Me.CheckBox5.UseVisualStyleBackColor = True
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label19.Location = New System.Drawing.Point(487, 84)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 17)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "Rate"
        'txtrat
        Me.txtrat.Enabled = False
        Me.txtrat.Location = New System.Drawing.Point(556, 78)
        Me.txtrat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtrat.Name = "txtrat"
        Me.txtrat.Size = New System.Drawing.Size(93, 23)
        Me.txtrat.TabIndex = 5
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label13.Location = New System.Drawing.Point(656, 82)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 17)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Incnt."
        'txtcomm
        Me.txtcomm.Enabled = False
        Me.txtcomm.Location = New System.Drawing.Point(717, 78)
        Me.txtcomm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcomm.Name = "txtcomm"
        Me.txtcomm.Size = New System.Drawing.Size(88, 23)
        Me.txtcomm.TabIndex = 6
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Teal
        Me.CheckBox3.Location = New System.Drawing.Point(12, 36)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(114, 21)
        Me.CheckBox3.TabIndex = 47
        Me.CheckBox3.Text = "C.No Check"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        'rdbtnpnlt
        Me.rdbtnpnlt.AutoSize = True
        Me.rdbtnpnlt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdbtnpnlt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rdbtnpnlt.Location = New System.Drawing.Point(251, 39)
        Me.rdbtnpnlt.Margin = New System.Windows.Forms.Padding(4)
        Me.rdbtnpnlt.Name = "rdbtnpnlt"
        Me.rdbtnpnlt.Size = New System.Drawing.Size(112, 21)
        Me.rdbtnpnlt.TabIndex = 37
        Me.rdbtnpnlt.Text = "Penalty Rs."
        Me.rdbtnpnlt.UseVisualStyleBackColor = False
        'rbincntv
        Me.rbincntv.AutoSize = True
        Me.rbincntv.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbincntv.Location = New System.Drawing.Point(251, 62)
        Me.rbincntv.Margin = New System.Windows.Forms.Padding(4)
        Me.rbincntv.Name = "rbincntv"
        Me.rbincntv.Size = New System.Drawing.Size(94, 21)
        Me.rbincntv.TabIndex = 36
        Me.rbincntv.Text = "Incentive"
        Me.rbincntv.UseVisualStyleBackColor = True
        'Txtsiz2
        Me.Txtsiz2.Location = New System.Drawing.Point(916, 11)
        Me.Txtsiz2.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtsiz2.Name = "Txtsiz2"
        Me.Txtsiz2.ReadOnly = True
        Me.Txtsiz2.Size = New System.Drawing.Size(132, 23)
        Me.Txtsiz2.TabIndex = 35
        'Button1
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Purple
        Me.Button1.Location = New System.Drawing.Point(1086, 58)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(142, 48)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Add List for Rec"
        Me.Button1.UseVisualStyleBackColor = False
        'txtLcno
        Me.txtLcno.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLcno.Location = New System.Drawing.Point(556, 11)
        Me.txtLcno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLcno.Name = "txtLcno"
        Me.txtLcno.Size = New System.Drawing.Size(143, 23)
        Me.txtLcno.TabIndex = 32
        Me.txtLcno.Visible = False
        'lblReject
        Me.lblReject.AutoSize = True
        Me.lblReject.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblReject.Location = New System.Drawing.Point(1245, 30)
        Me.lblReject.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReject.Name = "lblReject"
        Me.lblReject.Size = New System.Drawing.Size(135, 17)
        Me.lblReject.TabIndex = 31
        Me.lblReject.Text = "Enter Carpet No.:"
        Me.lblReject.Visible = False
        'txtRejectCarpet
        Me.txtRejectCarpet.Location = New System.Drawing.Point(1245, 37)
        Me.txtRejectCarpet.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRejectCarpet.Name = "txtRejectCarpet"
        Me.txtRejectCarpet.Size = New System.Drawing.Size(232, 23)
        Me.txtRejectCarpet.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtRejectCarpet, "Enter Rejected carpet no. seperated by comma(,)")
        Me.txtRejectCarpet.Visible = False
        'cbReject
        Me.cbReject.AutoSize = True
        Me.cbReject.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cbReject.Location = New System.Drawing.Point(1277, 4)
        Me.cbReject.Margin = New System.Windows.Forms.Padding(4)
        Me.cbReject.Name = "cbReject"
        Me.cbReject.Size = New System.Drawing.Size(129, 21)
        Me.cbReject.TabIndex = 4
        Me.cbReject.Text = "Reject Carpet"
        Me.cbReject.UseVisualStyleBackColor = True
        'lblArea
        Me.lblArea.AutoSize = True
        Me.lblArea.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblArea.Location = New System.Drawing.Point(814, 52)
        Me.lblArea.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(57, 17)
        Me.lblArea.TabIndex = 28
        Me.lblArea.Text = "Area : "
        Me.lblArea.Visible = False
        'txtSize
        Me.txtSize.Location = New System.Drawing.Point(775, 11)
        Me.txtSize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(132, 23)
        Me.txtSize.TabIndex = 9
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label14.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label14.Location = New System.Drawing.Point(713, 14)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 17)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Size"
        'txtRemarks
        Me.txtRemarks.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtRemarks.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtRemarks.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRemarks.Location = New System.Drawing.Point(556, 46)
        Me.txtRemarks.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(249, 23)
        Me.txtRemarks.TabIndex = 4
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(473, 50)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 17)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Remarks"
        'txtPenalty
        Me.txtPenalty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPenalty.Location = New System.Drawing.Point(371, 48)
        Me.txtPenalty.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPenalty.Name = "txtPenalty"
        Me.txtPenalty.Size = New System.Drawing.Size(93, 23)
        Me.txtPenalty.TabIndex = 3
        'RadioButton2
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RadioButton2.Location = New System.Drawing.Point(1077, 23)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(115, 21)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Bulk Weight"
        Me.RadioButton2.UseVisualStyleBackColor = True
        'RadioButton1
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RadioButton1.Location = New System.Drawing.Point(1077, 4)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(165, 21)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.Text = "Single Pcs. Weight"
        Me.RadioButton1.UseVisualStyleBackColor = True
        'txtRecievedWt
        Me.txtRecievedWt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRecievedWt.Location = New System.Drawing.Point(152, 78)
        Me.txtRecievedWt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecievedWt.Name = "txtRecievedWt"
        Me.txtRecievedWt.Size = New System.Drawing.Size(88, 23)
        Me.txtRecievedWt.TabIndex = 2
        Me.txtRecievedWt.Text = "0"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label8.Location = New System.Drawing.Point(13, 59)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 17)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "1 Pcs. Weight"
        'txtBaleNo
        Me.txtBaleNo.Enabled = False
        Me.txtBaleNo.Location = New System.Drawing.Point(340, 11)
        Me.txtBaleNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBaleNo.Name = "txtBaleNo"
        Me.txtBaleNo.Size = New System.Drawing.Size(146, 23)
        Me.txtBaleNo.TabIndex = 1
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label7.Location = New System.Drawing.Point(249, 14)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Carpet No."
        'txtQnty
        Me.txtQnty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQnty.Location = New System.Drawing.Point(156, 11)
        Me.txtQnty.Margin = New System.Windows.Forms.Padding(4)
        Me.txtQnty.Name = "txtQnty"
        Me.txtQnty.Size = New System.Drawing.Size(48, 23)
        Me.txtQnty.TabIndex = 0
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(13, 14)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Quantity (Pcs.)"
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.btnUpdate)
        Me.Panel5.Controls.Add(Me.btnCancellation)
        Me.Panel5.Controls.Add(Me.Panel15)
        Me.Panel5.Controls.Add(Me.btnPrint)
        Me.Panel5.Controls.Add(Me.btnShowId)
        Me.Panel5.Controls.Add(Me.btnRecieve)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 604)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1390, 55)
        Me.Panel5.TabIndex = 2
        'Button4
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Maroon
        Me.Button4.Location = New System.Drawing.Point(843, 0)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(126, 41)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Return Carpet"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        'Button3
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Maroon
        Me.Button3.Location = New System.Drawing.Point(969, 0)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 41)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "&Delete"
        Me.Button3.UseVisualStyleBackColor = False
        'btnUpdate
        Me.btnUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpdate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.Black
        Me.btnUpdate.Location = New System.Drawing.Point(1073, 0)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(104, 41)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "&Update"
        Me.btnUpdate.UseVisualStyleBackColor = False
        'btnCancellation
        Me.btnCancellation.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancellation.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCancellation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancellation.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancellation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCancellation.Location = New System.Drawing.Point(317, 0)
        Me.btnCancellation.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancellation.Name = "btnCancellation"
        Me.btnCancellation.Size = New System.Drawing.Size(121, 41)
        Me.btnCancellation.TabIndex = 4
        Me.btnCancellation.Text = "&Payment List"
        Me.btnCancellation.UseVisualStyleBackColor = False
        'Panel15
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel15.ForeColor = System.Drawing.Color.Black
        Me.Panel15.Location = New System.Drawing.Point(228, 0)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(89, 41)
        Me.Panel15.TabIndex = 11
        'btnPrint
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.Navy
        Me.btnPrint.Location = New System.Drawing.Point(114, 0)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(114, 41)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        'btnShowId
        Me.btnShowId.BackColor = System.Drawing.SystemColors.Control
        Me.btnShowId.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnShowId.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShowId.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnShowId.Location = New System.Drawing.Point(0, 0)
        Me.btnShowId.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShowId.Name = "btnShowId"
        Me.btnShowId.Size = New System.Drawing.Size(114, 41)
        Me.btnShowId.TabIndex = 6
        Me.btnShowId.Text = "&Show ID"
        Me.btnShowId.UseVisualStyleBackColor = False
        'btnRecieve
        Me.btnRecieve.BackColor = System.Drawing.SystemColors.Control
        Me.btnRecieve.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRecieve.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRecieve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecieve.ForeColor = System.Drawing.Color.Purple
        Me.btnRecieve.Location = New System.Drawing.Point(1177, 0)
        Me.btnRecieve.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRecieve.Name = "btnRecieve"
        Me.btnRecieve.Size = New System.Drawing.Size(100, 41)
        Me.btnRecieve.TabIndex = 0
        Me.btnRecieve.Text = "&Save"
        Me.btnRecieve.UseVisualStyleBackColor = False
        'Panel9
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(1277, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(11, 41)
        Me.Panel9.TabIndex = 2
        'Button2
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Maroon
        Me.Button2.Location = New System.Drawing.Point(1288, 0)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 41)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "&Close"
        Me.Button2.UseVisualStyleBackColor = False
        'Panel8
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 41)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1388, 12)
        Me.Panel8.TabIndex = 0
        'Panel4
        Me.Panel4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.CheckBox10)
        Me.Panel4.Controls.Add(Me.txtchng)
        Me.Panel4.Controls.Add(Me.RadioButton6)
        Me.Panel4.Controls.Add(Me.btnShowData)
        Me.Panel4.Controls.Add(Me.rbPcs)
        Me.Panel4.Controls.Add(Me.CheckBox1)
        Me.Panel4.Controls.Add(Me.CheckBox8)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.CheckBox9)
        Me.Panel4.Controls.Add(Me.CheckBox6)
        Me.Panel4.Controls.Add(Me.RadioButton5)
        Me.Panel4.Controls.Add(Me.CheckBox4)
        Me.Panel4.Controls.Add(Me.CheckBox2)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.lblIssueDate)
        Me.Panel4.Controls.Add(Me.RadioButton3)
        Me.Panel4.Controls.Add(Me.RadioButton4)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.dtpDD)
        Me.Panel4.Controls.Add(Me.txtChallanNo)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 64)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1390, 64)
        Me.Panel4.TabIndex = 1
        'Button6
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Navy
        Me.Button6.Location = New System.Drawing.Point(310, 18)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(97, 30)
        Me.Button6.TabIndex = 252
        Me.Button6.Text = "Show Rec."
        Me.Button6.UseVisualStyleBackColor = False
        'CheckBox10
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox10.Location = New System.Drawing.Point(2, 2)
        Me.CheckBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(134, 21)
        Me.CheckBox10.TabIndex = 252
        Me.CheckBox10.Text = "Change Ch.No"
        Me.CheckBox10.UseVisualStyleBackColor = True
        'txtchng
        Me.txtchng.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtchng.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtchng.Location = New System.Drawing.Point(4, 22)
        Me.txtchng.Margin = New System.Windows.Forms.Padding(4)
        Me.txtchng.Name = "txtchng"
        Me.txtchng.Size = New System.Drawing.Size(88, 23)
        Me.txtchng.TabIndex = 252
        Me.txtchng.Visible = False
        'RadioButton6
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.Black
        Me.RadioButton6.Location = New System.Drawing.Point(1019, 21)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(59, 21)
        Me.RadioButton6.TabIndex = 47
        Me.RadioButton6.Text = "Inch"
        Me.RadioButton6.UseVisualStyleBackColor = True
        'btnShowData
        Me.btnShowData.BackColor = System.Drawing.Color.LightCyan
        Me.btnShowData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnShowData.Location = New System.Drawing.Point(656, 16)
        Me.btnShowData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShowData.Name = "btnShowData"
        Me.btnShowData.Size = New System.Drawing.Size(103, 30)
        Me.btnShowData.TabIndex = 4
        Me.btnShowData.Text = "Refresh"
        Me.btnShowData.UseVisualStyleBackColor = False
        'rbPcs
        Me.rbPcs.AutoSize = True
        Me.rbPcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPcs.ForeColor = System.Drawing.Color.Black
        Me.rbPcs.Location = New System.Drawing.Point(1096, 21)
        Me.rbPcs.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPcs.Name = "rbPcs"
        Me.rbPcs.Size = New System.Drawing.Size(77, 21)
        Me.rbPcs.TabIndex = 46
        Me.rbPcs.Text = "Pieces"
        Me.rbPcs.UseVisualStyleBackColor = True
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Yellow
        Me.CheckBox1.Location = New System.Drawing.Point(992, 42)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(113, 21)
        Me.CheckBox1.TabIndex = 45
        Me.CheckBox1.Text = "Cm To Feet"
        Me.CheckBox1.UseVisualStyleBackColor = True
        'CheckBox8
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Enabled = False
        Me.CheckBox8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CheckBox8.Location = New System.Drawing.Point(1225, 12)
        Me.CheckBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(202, 21)
        Me.CheckBox8.TabIndex = 249
        Me.CheckBox8.Text = "Send To Finished Stock"
        Me.CheckBox8.UseVisualStyleBackColor = True
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Yellow
        Me.Label9.Location = New System.Drawing.Point(859, 44)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 17)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Convert Length"
        'CheckBox9
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox9.Location = New System.Drawing.Point(1225, 36)
        Me.CheckBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(238, 21)
        Me.CheckBox9.TabIndex = 11
        Me.CheckBox9.Text = "Receive Without Issue Order"
        Me.CheckBox9.UseVisualStyleBackColor = True
        'CheckBox6
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox6.Location = New System.Drawing.Point(1076, 2)
        Me.CheckBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(132, 21)
        Me.CheckBox6.TabIndex = 48
        Me.CheckBox6.Text = "Return Carpet"
        Me.CheckBox6.UseVisualStyleBackColor = True
        'RadioButton5
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.Black
        Me.RadioButton5.Location = New System.Drawing.Point(946, 21)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(63, 21)
        Me.RadioButton5.TabIndex = 21
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Yard"
        Me.RadioButton5.UseVisualStyleBackColor = True
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox4.Location = New System.Drawing.Point(443, 7)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(178, 21)
        Me.CheckBox4.TabIndex = 47
        Me.CheckBox4.Text = "Show By Ordersheet"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox2.Location = New System.Drawing.Point(478, 30)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(91, 21)
        Me.CheckBox2.TabIndex = 46
        Me.CheckBox2.Text = "Show All"
        Me.CheckBox2.UseVisualStyleBackColor = True
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(392, 34)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(124, 17)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Recieved Date :"
        Me.Label16.Visible = False
        'lblIssueDate
        Me.lblIssueDate.AutoSize = True
        Me.lblIssueDate.Location = New System.Drawing.Point(663, 30)
        Me.lblIssueDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.lblIssueDate.Size = New System.Drawing.Size(0, 17)
        Me.lblIssueDate.TabIndex = 21
        'RadioButton3
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.Black
        Me.RadioButton3.Location = New System.Drawing.Point(875, 21)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(61, 21)
        Me.RadioButton3.TabIndex = 20
        Me.RadioButton3.Text = "Feet"
        Me.RadioButton3.UseVisualStyleBackColor = True
        'RadioButton4
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.Black
        Me.RadioButton4.Location = New System.Drawing.Point(793, 21)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(70, 21)
        Me.RadioButton4.TabIndex = 19
        Me.RadioButton4.Text = "Meter"
        Me.RadioButton4.UseVisualStyleBackColor = True
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(549, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Issue Date :"
        Me.Label3.Visible = False
        'dtpDD
        Me.dtpDD.AutoSize = True
        Me.dtpDD.Location = New System.Drawing.Point(402, 34)
        Me.dtpDD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.dtpDD.Name = "dtpDD"
        Me.dtpDD.Size = New System.Drawing.Size(0, 17)
        Me.dtpDD.TabIndex = 19
        Me.dtpDD.Visible = False
        'txtChallanNo
        Me.txtChallanNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtChallanNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtChallanNo.BackColor = System.Drawing.Color.Azure
        Me.txtChallanNo.Location = New System.Drawing.Point(204, 23)
        Me.txtChallanNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(80, 23)
        Me.txtChallanNo.TabIndex = 0
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(105, 26)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 17)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Rec.Ch No"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(269, 34)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 17)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Delivery Date :"
        Me.Label11.Visible = False
        'Panel3
        Me.Panel3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtdesgn)
        Me.Panel3.Controls.Add(Me.chkwitout_cno)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.txtId)
        Me.Panel3.Controls.Add(Me.txtSlipNo)
        Me.Panel3.Controls.Add(Me.txtqlity)
        Me.Panel3.Controls.Add(Me.dtrtn)
        Me.Panel3.Controls.Add(Me.txtOrderSheet)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.lblOsNo)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.dtpDate)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1390, 64)
        Me.Panel3.TabIndex = 0
        'txtdesgn
        Me.txtdesgn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesgn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdesgn.FormattingEnabled = True
        Me.txtdesgn.Location = New System.Drawing.Point(955, 26)
        Me.txtdesgn.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdesgn.Name = "txtdesgn"
        Me.txtdesgn.Size = New System.Drawing.Size(247, 24)
        Me.txtdesgn.TabIndex = 4
        'chkwitout_cno
        Me.chkwitout_cno.AutoSize = True
        Me.chkwitout_cno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkwitout_cno.ForeColor = System.Drawing.Color.Navy
        Me.chkwitout_cno.Location = New System.Drawing.Point(3, 2)
        Me.chkwitout_cno.Margin = New System.Windows.Forms.Padding(4)
        Me.chkwitout_cno.Name = "chkwitout_cno"
        Me.chkwitout_cno.Size = New System.Drawing.Size(119, 21)
        Me.chkwitout_cno.TabIndex = 251
        Me.chkwitout_cno.Text = "Finished Pc."
        Me.chkwitout_cno.UseVisualStyleBackColor = True
        Me.chkwitout_cno.Visible = False
        'Button5
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Navy
        Me.Button5.Location = New System.Drawing.Point(310, 21)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 30)
        Me.Button5.TabIndex = 250
        Me.Button5.Text = "Show Data"
        Me.Button5.UseVisualStyleBackColor = False
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Purple
        Me.Label26.Location = New System.Drawing.Point(1031, 2)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 18)
        Me.Label26.TabIndex = 248
        Me.Label26.Text = "Design"
        'txtId
        Me.txtId.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId.FormattingEnabled = True
        Me.txtId.Location = New System.Drawing.Point(423, 23)
        Me.txtId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(275, 24)
        Me.txtId.TabIndex = 2
        'txtSlipNo
        Me.txtSlipNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSlipNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSlipNo.BackColor = System.Drawing.Color.Azure
        Me.txtSlipNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlipNo.FormattingEnabled = True
        Me.txtSlipNo.Location = New System.Drawing.Point(175, 23)
        Me.txtSlipNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSlipNo.Name = "txtSlipNo"
        Me.txtSlipNo.Size = New System.Drawing.Size(128, 24)
        Me.txtSlipNo.TabIndex = 1
        'txtqlity
        Me.txtqlity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtqlity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtqlity.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqlity.FormattingEnabled = True
        Me.txtqlity.Location = New System.Drawing.Point(700, 25)
        Me.txtqlity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqlity.Name = "txtqlity"
        Me.txtqlity.Size = New System.Drawing.Size(252, 24)
        Me.txtqlity.TabIndex = 3
        'dtrtn
        Me.dtrtn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.dtrtn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.dtrtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtrtn.Location = New System.Drawing.Point(23, 23)
        Me.dtrtn.Margin = New System.Windows.Forms.Padding(4)
        Me.dtrtn.Name = "dtrtn"
        Me.dtrtn.Size = New System.Drawing.Size(146, 26)
        Me.dtrtn.TabIndex = 0
        Me.dtrtn.Visible = False
        'txtOrderSheet
        Me.txtOrderSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderSheet.FormattingEnabled = True
        Me.txtOrderSheet.Location = New System.Drawing.Point(1204, 26)
        Me.txtOrderSheet.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrderSheet.Name = "txtOrderSheet"
        Me.txtOrderSheet.Size = New System.Drawing.Size(191, 24)
        Me.txtOrderSheet.TabIndex = 5
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(512, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 18)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Name"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Purple
        Me.Label25.Location = New System.Drawing.Point(789, 2)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 18)
        Me.Label25.TabIndex = 251
        Me.Label25.Text = "Quality"
        'lblOsNo
        Me.lblOsNo.AutoSize = True
        Me.lblOsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOsNo.ForeColor = System.Drawing.Color.Purple
        Me.lblOsNo.Location = New System.Drawing.Point(1239, 2)
        Me.lblOsNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOsNo.Name = "lblOsNo"
        Me.lblOsNo.Size = New System.Drawing.Size(78, 18)
        Me.lblOsNo.TabIndex = 15
        Me.lblOsNo.Text = "Order No"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(196, 2)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 18)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Issu Slip No"
        'dtpDate
        Me.dtpDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(23, 26)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(145, 23)
        Me.dtpDate.TabIndex = 0
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(125, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Date"
        'ToolTip1
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 500
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ShowAlways = True
        'Panel1
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1392, 48)
        Me.Panel1.TabIndex = 0
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1390, 46)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Receive Carpet"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'recieve
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1392, 709)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "recieve"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recieve Carpet"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.panelID.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Pnlissuorder.ResumeLayout(False)
        Me.Pnlissuorder.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.panelOrdersheet.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2, Button5, Button6, Button17, btnCancellation, btnPrint, btnShowData, btnShowId, btnsav As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1, ColumnHeader2, ColumnHeader3, ColumnHeader4, ColumnHeader5, ColumnHeader6, ColumnHeader7, ColumnHeader8, ColumnHeader9, ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11, ColumnHeader12, ColumnHeader13, ColumnHeader14, ColumnHeader15, ColumnHeader16, ColumnHeader17, ColumnHeader18, ColumnHeader19, ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21, ColumnHeader22, ColumnHeader23, ColumnHeader24, ColumnHeader25, ColumnHeader26, ColumnHeader27, ColumnHeader28, ColumnHeader29, ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31, ColumnHeader32, ColumnHeader33, ColumnHeader34, ColumnHeader35, ColumnHeader36, ColumnHeader37, ColumnHeader38, ColumnHeader39, ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader41, ColumnHeader42, ColumnHeader43, ColumnHeader44, ColumnHeader45, ColumnHeader46, ColumnHeader47, ColumnHeader48, ColumnHeader49, ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbdispno, cmbprodmangr, txtono As System.Windows.Forms.ComboBox
    Friend WithEvents ocomp, ostart, txtdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1, Label2, Label4, Label5, Label6, Label7, Label8, Label9, Label10, Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13, Label14, Label15, Label17, Label18, Label19, Label20, Label21, Label22, Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24, Label25, Label26, Label27, Label28, Label29, Label30, Label31, Label32, Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34, Label35, Label36, Label37, Label38, Label39, Label40, Label41, Label42, Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44, Label45, Label46, Label47, Label48, Label49, Label50, Label51, Label52, Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54, Label55, Label56, Label57, Label58, Label59, lblOsNo As System.Windows.Forms.Label
    Friend WithEvents Panel1, Panel2, Panel3, Panel4, Panel5, Panel6, Panel7, Panel8, Panel9, Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11, Panel15, Panel24 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton3, RadioButton6, RadioButton7, rbPcs, rdbtnpnlt As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1, TextBox3, txtWarp, txtWeft, txtcomitn, txtgrswt, txtpht, txtply, txtweight As System.Windows.Forms.TextBox
End Class
