Partial Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChkorderExel = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Chkopnstk = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtsrno = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtqntt = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbyearcod = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtweight = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtnameid = New System.Windows.Forms.ComboBox()
        Me.cmbstdsiz = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.rdpcs = New System.Windows.Forms.RadioButton()
        Me.Rdyard = New System.Windows.Forms.RadioButton()
        Me.radmeter = New System.Windows.Forms.RadioButton()
        Me.radfeet = New System.Windows.Forms.RadioButton()
        Me.cmbShape = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbRejected = New System.Windows.Forms.CheckBox()
        Me.txtarea = New System.Windows.Forms.TextBox()
        Me.txtremark = New System.Windows.Forms.TextBox()
        Me.txtremarks = New System.Windows.Forms.TextBox()
        Me.txtbalance = New System.Windows.Forms.TextBox()
        Me.txttotal = New System.Windows.Forms.TextBox()
        Me.txtpanelty = New System.Windows.Forms.TextBox()
        Me.txtrate = New System.Windows.Forms.TextBox()
        Me.txtchallan = New System.Windows.Forms.TextBox()
        Me.txtorderno = New System.Windows.Forms.TextBox()
        Me.txtcarpetno = New System.Windows.Forms.TextBox()
        Me.cmbsiz = New System.Windows.Forms.ComboBox()
        Me.cmbcolor = New System.Windows.Forms.ComboBox()
        Me.cmbdesign = New System.Windows.Forms.ComboBox()
        Me.cmbquality = New System.Windows.Forms.ComboBox()
        Me.cmbdat = New System.Windows.Forms.DateTimePicker()
        Me.id_nam = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbacarpetno = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbCollectionNo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.strpono = New System.Windows.Forms.Label()
        Me.strosno = New System.Windows.Forms.Label()
        Me.btnPdelete = New System.Windows.Forms.Button()
        Me.btnPupdate = New System.Windows.Forms.Button()
        Me.btnPclose = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtPrate = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbPshape = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbPcolor = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbPdesign = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmbPquality = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbPsize = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panelprinttype = New System.Windows.Forms.Panel()
        Me.btncanceldata = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnpanelSave = New System.Windows.Forms.Button()
        Me.RadioTemporary = New System.Windows.Forms.RadioButton()
        Me.RadioFinished = New System.Windows.Forms.RadioButton()
        Me.RadioRaw = New System.Windows.Forms.RadioButton()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.BtnRemuv = New System.Windows.Forms.Button()
        Me.btnCreateCollection = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnprint = New System.Windows.Forms.Button()
        Me.btnsavedata = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnPrintToExcel = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnaddlist = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panelprinttype.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ChkorderExel)
        Me.Panel2.Controls.Add(Me.CheckBox3)
        Me.Panel2.Controls.Add(Me.Chkopnstk)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.txtsrno)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.txtqntt)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.cmbyearcod)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.txtweight)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.txtnameid)
        Me.Panel2.Controls.Add(Me.cmbstdsiz)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.cmbShape)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.cbRejected)
        Me.Panel2.Controls.Add(Me.txtarea)
        Me.Panel2.Controls.Add(Me.txtremark)
        Me.Panel2.Controls.Add(Me.txtremarks)
        Me.Panel2.Controls.Add(Me.txtbalance)
        Me.Panel2.Controls.Add(Me.txttotal)
        Me.Panel2.Controls.Add(Me.txtpanelty)
        Me.Panel2.Controls.Add(Me.txtrate)
        Me.Panel2.Controls.Add(Me.txtchallan)
        Me.Panel2.Controls.Add(Me.txtorderno)
        Me.Panel2.Controls.Add(Me.txtcarpetno)
        Me.Panel2.Controls.Add(Me.cmbsiz)
        Me.Panel2.Controls.Add(Me.cmbcolor)
        Me.Panel2.Controls.Add(Me.cmbdesign)
        Me.Panel2.Controls.Add(Me.cmbquality)
        Me.Panel2.Controls.Add(Me.cmbdat)
        Me.Panel2.Controls.Add(Me.id_nam)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.lbacarpetno)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cmbCollectionNo)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 30)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1017, 223)
        Me.Panel2.TabIndex = 1
        '
        'ChkorderExel
        '
        Me.ChkorderExel.AutoSize = True
        Me.ChkorderExel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkorderExel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkorderExel.Location = New System.Drawing.Point(225, -1)
        Me.ChkorderExel.Name = "ChkorderExel"
        Me.ChkorderExel.Size = New System.Drawing.Size(404, 17)
        Me.ChkorderExel.TabIndex = 120
        Me.ChkorderExel.Text = "Purchase by Excel Sheet Quality,Design,Colour,Size,Quantity,Rate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ChkorderExel.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox3.Location = New System.Drawing.Point(877, 189)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(107, 17)
        Me.CheckBox3.TabIndex = 119
        Me.CheckBox3.Text = "Multypl Carpet"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Chkopnstk
        '
        Me.Chkopnstk.AutoSize = True
        Me.Chkopnstk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkopnstk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Chkopnstk.Location = New System.Drawing.Point(16, 0)
        Me.Chkopnstk.Name = "Chkopnstk"
        Me.Chkopnstk.Size = New System.Drawing.Size(143, 17)
        Me.Chkopnstk.TabIndex = 118
        Me.Chkopnstk.Text = "Opening Stock Entry"
        Me.Chkopnstk.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label25.Location = New System.Drawing.Point(783, 163)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 13)
        Me.Label25.TabIndex = 117
        Me.Label25.Text = "C / Serial No"
        '
        'txtsrno
        '
        Me.txtsrno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtsrno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtsrno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsrno.Location = New System.Drawing.Point(867, 158)
        Me.txtsrno.Name = "txtsrno"
        Me.txtsrno.Size = New System.Drawing.Size(27, 22)
        Me.txtsrno.TabIndex = 116
        Me.txtsrno.Text = "1"
        Me.txtsrno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(786, 191)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox2.TabIndex = 115
        Me.CheckBox2.Text = "Auto Save"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(675, 191)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox1.TabIndex = 114
        Me.CheckBox1.Text = "Return Carpet"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txtqntt
        '
        Me.txtqntt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqntt.Location = New System.Drawing.Point(698, 159)
        Me.txtqntt.Name = "txtqntt"
        Me.txtqntt.Size = New System.Drawing.Size(82, 22)
        Me.txtqntt.TabIndex = 18
        Me.txtqntt.Text = "1"
        Me.txtqntt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label24.Location = New System.Drawing.Point(641, 161)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 113
        Me.Label24.Text = "Quantity"
        '
        'cmbyearcod
        '
        Me.cmbyearcod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbyearcod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbyearcod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbyearcod.FormattingEnabled = True
        Me.cmbyearcod.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25"})
        Me.cmbyearcod.Location = New System.Drawing.Point(217, 43)
        Me.cmbyearcod.Name = "cmbyearcod"
        Me.cmbyearcod.Size = New System.Drawing.Size(45, 24)
        Me.cmbyearcod.TabIndex = 5
        Me.cmbyearcod.Text = "23"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label23.Location = New System.Drawing.Point(265, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 13)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Year code"
        '
        'txtweight
        '
        Me.txtweight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtweight.Location = New System.Drawing.Point(425, 160)
        Me.txtweight.Name = "txtweight"
        Me.txtweight.Size = New System.Drawing.Size(198, 22)
        Me.txtweight.TabIndex = 17
        Me.txtweight.Text = "0"
        Me.txtweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label22.Location = New System.Drawing.Point(366, 161)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Weight"
        '
        'txtnameid
        '
        Me.txtnameid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtnameid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtnameid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnameid.FormattingEnabled = True
        Me.txtnameid.Items.AddRange(New Object() {"OPENING STOCK"})
        Me.txtnameid.Location = New System.Drawing.Point(393, 43)
        Me.txtnameid.Name = "txtnameid"
        Me.txtnameid.Size = New System.Drawing.Size(231, 24)
        Me.txtnameid.TabIndex = 1
        '
        'cmbstdsiz
        '
        Me.cmbstdsiz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbstdsiz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbstdsiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbstdsiz.FormattingEnabled = True
        Me.cmbstdsiz.Location = New System.Drawing.Point(97, 190)
        Me.cmbstdsiz.Name = "cmbstdsiz"
        Me.cmbstdsiz.Size = New System.Drawing.Size(246, 24)
        Me.cmbstdsiz.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label16.Location = New System.Drawing.Point(26, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Std.Size"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.rdpcs)
        Me.GroupBox1.Controls.Add(Me.Rdyard)
        Me.GroupBox1.Controls.Add(Me.radmeter)
        Me.GroupBox1.Controls.Add(Me.radfeet)
        Me.GroupBox1.Location = New System.Drawing.Point(658, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(278, 36)
        Me.GroupBox1.TabIndex = 106
        Me.GroupBox1.TabStop = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton1.Location = New System.Drawing.Point(223, 11)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.Text = "Inch"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'rdpcs
        '
        Me.rdpcs.AutoSize = True
        Me.rdpcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdpcs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdpcs.Location = New System.Drawing.Point(163, 11)
        Me.rdpcs.Name = "rdpcs"
        Me.rdpcs.Size = New System.Drawing.Size(57, 17)
        Me.rdpcs.TabIndex = 3
        Me.rdpcs.Text = "Piece"
        Me.rdpcs.UseVisualStyleBackColor = True
        '
        'Rdyard
        '
        Me.Rdyard.AutoSize = True
        Me.Rdyard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdyard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Rdyard.Location = New System.Drawing.Point(111, 10)
        Me.Rdyard.Name = "Rdyard"
        Me.Rdyard.Size = New System.Drawing.Size(51, 17)
        Me.Rdyard.TabIndex = 2
        Me.Rdyard.Text = "Yard"
        Me.Rdyard.UseVisualStyleBackColor = True
        '
        'radmeter
        '
        Me.radmeter.AutoSize = True
        Me.radmeter.Checked = True
        Me.radmeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radmeter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radmeter.Location = New System.Drawing.Point(3, 11)
        Me.radmeter.Name = "radmeter"
        Me.radmeter.Size = New System.Drawing.Size(57, 17)
        Me.radmeter.TabIndex = 0
        Me.radmeter.TabStop = True
        Me.radmeter.Text = "Meter"
        Me.radmeter.UseVisualStyleBackColor = True
        '
        'radfeet
        '
        Me.radfeet.AutoSize = True
        Me.radfeet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radfeet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radfeet.Location = New System.Drawing.Point(60, 11)
        Me.radfeet.Name = "radfeet"
        Me.radfeet.Size = New System.Drawing.Size(50, 17)
        Me.radfeet.TabIndex = 1
        Me.radfeet.Text = "Feet"
        Me.radfeet.UseVisualStyleBackColor = True
        '
        'cmbShape
        '
        Me.cmbShape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbShape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShape.FormattingEnabled = True
        Me.cmbShape.Location = New System.Drawing.Point(426, 73)
        Me.cmbShape.Name = "cmbShape"
        Me.cmbShape.Size = New System.Drawing.Size(197, 24)
        Me.cmbShape.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label8.Location = New System.Drawing.Point(368, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 110
        Me.Label8.Text = "Shape"
        '
        'cbRejected
        '
        Me.cbRejected.AutoSize = True
        Me.cbRejected.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRejected.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbRejected.Location = New System.Drawing.Point(883, 163)
        Me.cbRejected.Name = "cbRejected"
        Me.cbRejected.Size = New System.Drawing.Size(63, 17)
        Me.cbRejected.TabIndex = 28
        Me.cbRejected.Text = "Reject"
        Me.cbRejected.UseVisualStyleBackColor = True
        Me.cbRejected.Visible = False
        '
        'txtarea
        '
        Me.txtarea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtarea.Location = New System.Drawing.Point(697, 74)
        Me.txtarea.Name = "txtarea"
        Me.txtarea.ReadOnly = True
        Me.txtarea.Size = New System.Drawing.Size(241, 22)
        Me.txtarea.TabIndex = 12
        Me.txtarea.Text = "0.0"
        Me.txtarea.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtremark
        '
        Me.txtremark.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtremark.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtremark.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtremark.Location = New System.Drawing.Point(426, 191)
        Me.txtremark.Name = "txtremark"
        Me.txtremark.Size = New System.Drawing.Size(198, 22)
        Me.txtremark.TabIndex = 19
        Me.txtremark.Text = "--"
        Me.txtremark.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtremarks
        '
        Me.txtremarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtremarks.Location = New System.Drawing.Point(425, 131)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(198, 22)
        Me.txtremarks.TabIndex = 15
        Me.txtremarks.Text = "0"
        Me.txtremarks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtbalance
        '
        Me.txtbalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbalance.Location = New System.Drawing.Point(698, 132)
        Me.txtbalance.Name = "txtbalance"
        Me.txtbalance.ReadOnly = True
        Me.txtbalance.Size = New System.Drawing.Size(241, 22)
        Me.txtbalance.TabIndex = 16
        Me.txtbalance.Text = "0"
        Me.txtbalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txttotal
        '
        Me.txttotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotal.Location = New System.Drawing.Point(697, 103)
        Me.txttotal.Name = "txttotal"
        Me.txttotal.Size = New System.Drawing.Size(241, 22)
        Me.txttotal.TabIndex = 14
        Me.txttotal.Text = "0"
        Me.txttotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtpanelty
        '
        Me.txtpanelty.Location = New System.Drawing.Point(426, 130)
        Me.txtpanelty.Name = "txtpanelty"
        Me.txtpanelty.Size = New System.Drawing.Size(198, 20)
        Me.txtpanelty.TabIndex = 13
        Me.txtpanelty.Text = "0"
        Me.txtpanelty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtrate
        '
        Me.txtrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrate.Location = New System.Drawing.Point(426, 102)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(198, 22)
        Me.txtrate.TabIndex = 13
        Me.txtrate.Text = "0"
        Me.txtrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtchallan
        '
        Me.txtchallan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtchallan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtchallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtchallan.Location = New System.Drawing.Point(97, 17)
        Me.txtchallan.Name = "txtchallan"
        Me.txtchallan.Size = New System.Drawing.Size(165, 22)
        Me.txtchallan.TabIndex = 3
        Me.txtchallan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtorderno
        '
        Me.txtorderno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtorderno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtorderno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtorderno.Location = New System.Drawing.Point(334, 16)
        Me.txtorderno.Name = "txtorderno"
        Me.txtorderno.Size = New System.Drawing.Size(91, 22)
        Me.txtorderno.TabIndex = 2
        Me.txtorderno.Text = "0"
        Me.txtorderno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtcarpetno
        '
        Me.txtcarpetno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcarpetno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcarpetno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcarpetno.Location = New System.Drawing.Point(97, 45)
        Me.txtcarpetno.Name = "txtcarpetno"
        Me.txtcarpetno.Size = New System.Drawing.Size(122, 22)
        Me.txtcarpetno.TabIndex = 4
        '
        'cmbsiz
        '
        Me.cmbsiz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbsiz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbsiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsiz.FormattingEnabled = True
        Me.cmbsiz.Location = New System.Drawing.Point(97, 160)
        Me.cmbsiz.Name = "cmbsiz"
        Me.cmbsiz.Size = New System.Drawing.Size(246, 24)
        Me.cmbsiz.TabIndex = 9
        '
        'cmbcolor
        '
        Me.cmbcolor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcolor.FormattingEnabled = True
        Me.cmbcolor.Location = New System.Drawing.Point(97, 131)
        Me.cmbcolor.Name = "cmbcolor"
        Me.cmbcolor.Size = New System.Drawing.Size(245, 24)
        Me.cmbcolor.TabIndex = 8
        '
        'cmbdesign
        '
        Me.cmbdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdesign.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdesign.FormattingEnabled = True
        Me.cmbdesign.Location = New System.Drawing.Point(97, 101)
        Me.cmbdesign.Name = "cmbdesign"
        Me.cmbdesign.Size = New System.Drawing.Size(245, 24)
        Me.cmbdesign.TabIndex = 7
        '
        'cmbquality
        '
        Me.cmbquality.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbquality.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbquality.FormattingEnabled = True
        Me.cmbquality.Location = New System.Drawing.Point(97, 72)
        Me.cmbquality.Name = "cmbquality"
        Me.cmbquality.Size = New System.Drawing.Size(245, 24)
        Me.cmbquality.TabIndex = 6
        '
        'cmbdat
        '
        Me.cmbdat.CustomFormat = "dd/MM/yyyy"
        Me.cmbdat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbdat.Location = New System.Drawing.Point(488, 17)
        Me.cmbdat.Name = "cmbdat"
        Me.cmbdat.Size = New System.Drawing.Size(93, 20)
        Me.cmbdat.TabIndex = 0
        '
        'id_nam
        '
        Me.id_nam.AutoSize = True
        Me.id_nam.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.id_nam.ForeColor = System.Drawing.Color.Yellow
        Me.id_nam.Location = New System.Drawing.Point(305, 7)
        Me.id_nam.Name = "id_nam"
        Me.id_nam.Size = New System.Drawing.Size(0, 17)
        Me.id_nam.TabIndex = 86
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label18.Location = New System.Drawing.Point(361, 195)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 13)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Remarks"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label17.Location = New System.Drawing.Point(268, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 82
        Me.Label17.Text = "Order No."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label15.Location = New System.Drawing.Point(26, 105)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 81
        Me.Label15.Text = "Design"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.Location = New System.Drawing.Point(610, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "Cal. In"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(27, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "Challan No"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label12.Location = New System.Drawing.Point(448, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 78
        Me.Label12.Text = "Date"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label11.Location = New System.Drawing.Point(346, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 77
        Me.Label11.Text = "Name"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(639, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Balance"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(639, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "Total Rs."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(372, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "Rate"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(639, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "Area"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(26, 162)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Act. Size"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label14.Location = New System.Drawing.Point(27, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 60
        Me.Label14.Text = "Quality"
        '
        'lbacarpetno
        '
        Me.lbacarpetno.AutoSize = True
        Me.lbacarpetno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbacarpetno.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbacarpetno.Location = New System.Drawing.Point(27, 46)
        Me.lbacarpetno.Name = "lbacarpetno"
        Me.lbacarpetno.Size = New System.Drawing.Size(68, 13)
        Me.lbacarpetno.TabIndex = 56
        Me.lbacarpetno.Text = "Carpet No."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label20.Location = New System.Drawing.Point(353, 131)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Penalty(Rs)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(26, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Color"
        '
        'cmbCollectionNo
        '
        Me.cmbCollectionNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCollectionNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbCollectionNo.Enabled = False
        Me.cmbCollectionNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCollectionNo.FormattingEnabled = True
        Me.cmbCollectionNo.Location = New System.Drawing.Point(729, 44)
        Me.cmbCollectionNo.Name = "cmbCollectionNo"
        Me.cmbCollectionNo.Size = New System.Drawing.Size(165, 24)
        Me.cmbCollectionNo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label3.Location = New System.Drawing.Point(639, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "Collection No."
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel12)
        Me.Panel3.Controls.Add(Me.ListView2)
        Me.Panel3.Controls.Add(Me.Panelprinttype)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 253)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1017, 451)
        Me.Panel3.TabIndex = 2
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.strpono)
        Me.Panel12.Controls.Add(Me.strosno)
        Me.Panel12.Controls.Add(Me.btnPdelete)
        Me.Panel12.Controls.Add(Me.btnPupdate)
        Me.Panel12.Controls.Add(Me.btnPclose)
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Controls.Add(Me.txtPrate)
        Me.Panel12.Controls.Add(Me.Label19)
        Me.Panel12.Controls.Add(Me.cmbPshape)
        Me.Panel12.Controls.Add(Me.Label27)
        Me.Panel12.Controls.Add(Me.cmbPcolor)
        Me.Panel12.Controls.Add(Me.Label28)
        Me.Panel12.Controls.Add(Me.cmbPdesign)
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Controls.Add(Me.cmbPquality)
        Me.Panel12.Controls.Add(Me.Label30)
        Me.Panel12.Controls.Add(Me.cmbPsize)
        Me.Panel12.Controls.Add(Me.Label31)
        Me.Panel12.Location = New System.Drawing.Point(106, 98)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(547, 169)
        Me.Panel12.TabIndex = 4
        Me.Panel12.Visible = False
        '
        'strpono
        '
        Me.strpono.AutoSize = True
        Me.strpono.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.strpono.ForeColor = System.Drawing.Color.AliceBlue
        Me.strpono.Location = New System.Drawing.Point(194, 181)
        Me.strpono.Name = "strpono"
        Me.strpono.Size = New System.Drawing.Size(0, 13)
        Me.strpono.TabIndex = 68
        '
        'strosno
        '
        Me.strosno.AutoSize = True
        Me.strosno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.strosno.ForeColor = System.Drawing.Color.AliceBlue
        Me.strosno.Location = New System.Drawing.Point(80, 187)
        Me.strosno.Name = "strosno"
        Me.strosno.Size = New System.Drawing.Size(0, 13)
        Me.strosno.TabIndex = 67
        Me.strosno.Visible = False
        '
        'btnPdelete
        '
        Me.btnPdelete.Location = New System.Drawing.Point(286, 124)
        Me.btnPdelete.Name = "btnPdelete"
        Me.btnPdelete.Size = New System.Drawing.Size(78, 25)
        Me.btnPdelete.TabIndex = 6
        Me.btnPdelete.Text = "Delete"
        Me.btnPdelete.UseVisualStyleBackColor = True
        '
        'btnPupdate
        '
        Me.btnPupdate.Location = New System.Drawing.Point(370, 124)
        Me.btnPupdate.Name = "btnPupdate"
        Me.btnPupdate.Size = New System.Drawing.Size(78, 25)
        Me.btnPupdate.TabIndex = 7
        Me.btnPupdate.Text = "Update"
        Me.btnPupdate.UseVisualStyleBackColor = True
        '
        'btnPclose
        '
        Me.btnPclose.Location = New System.Drawing.Point(454, 124)
        Me.btnPclose.Name = "btnPclose"
        Me.btnPclose.Size = New System.Drawing.Size(78, 25)
        Me.btnPclose.TabIndex = 8
        Me.btnPclose.Text = "Close"
        Me.btnPclose.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = Global.TORVAVIK.My.Resources.Resources.head_blue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(545, 25)
        Me.Panel13.TabIndex = 9
        '
        'txtPrate
        '
        Me.txtPrate.Location = New System.Drawing.Point(427, 79)
        Me.txtPrate.Name = "txtPrate"
        Me.txtPrate.Size = New System.Drawing.Size(98, 20)
        Me.txtPrate.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label19.Location = New System.Drawing.Point(374, 79)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "Rate"
        '
        'cmbPshape
        '
        Me.cmbPshape.FormattingEnabled = True
        Me.cmbPshape.Location = New System.Drawing.Point(427, 48)
        Me.cmbPshape.Name = "cmbPshape"
        Me.cmbPshape.Size = New System.Drawing.Size(98, 21)
        Me.cmbPshape.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label27.Location = New System.Drawing.Point(378, 51)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 13)
        Me.Label27.TabIndex = 49
        Me.Label27.Text = "Shape"
        '
        'cmbPcolor
        '
        Me.cmbPcolor.FormattingEnabled = True
        Me.cmbPcolor.Location = New System.Drawing.Point(246, 80)
        Me.cmbPcolor.Name = "cmbPcolor"
        Me.cmbPcolor.Size = New System.Drawing.Size(97, 21)
        Me.cmbPcolor.TabIndex = 4
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label28.Location = New System.Drawing.Point(196, 82)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 13)
        Me.Label28.TabIndex = 48
        Me.Label28.Text = "Color"
        '
        'cmbPdesign
        '
        Me.cmbPdesign.FormattingEnabled = True
        Me.cmbPdesign.Location = New System.Drawing.Point(246, 51)
        Me.cmbPdesign.Name = "cmbPdesign"
        Me.cmbPdesign.Size = New System.Drawing.Size(97, 21)
        Me.cmbPdesign.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label29.Location = New System.Drawing.Point(181, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "Design"
        '
        'cmbPquality
        '
        Me.cmbPquality.FormattingEnabled = True
        Me.cmbPquality.Location = New System.Drawing.Point(65, 53)
        Me.cmbPquality.Name = "cmbPquality"
        Me.cmbPquality.Size = New System.Drawing.Size(97, 21)
        Me.cmbPquality.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label30.Location = New System.Drawing.Point(13, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 13)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Quality"
        '
        'cmbPsize
        '
        Me.cmbPsize.FormattingEnabled = True
        Me.cmbPsize.Location = New System.Drawing.Point(65, 83)
        Me.cmbPsize.Name = "cmbPsize"
        Me.cmbPsize.Size = New System.Drawing.Size(97, 21)
        Me.cmbPsize.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label31.Location = New System.Drawing.Point(23, 83)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "Size"
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.Color.Pink
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(179, 20)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(418, 335)
        Me.ListView2.TabIndex = 0
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.Visible = False
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Quality"
        Me.ColumnHeader16.Width = 80
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Design"
        Me.ColumnHeader17.Width = 80
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.DisplayIndex = 3
        Me.ColumnHeader18.Text = "Size"
        Me.ColumnHeader18.Width = 75
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.DisplayIndex = 2
        Me.ColumnHeader19.Text = "Color"
        Me.ColumnHeader19.Width = 85
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Shape"
        Me.ColumnHeader20.Width = 80
        '
        'Panelprinttype
        '
        Me.Panelprinttype.BackColor = System.Drawing.Color.SlateGray
        Me.Panelprinttype.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelprinttype.Controls.Add(Me.btncanceldata)
        Me.Panelprinttype.Controls.Add(Me.Panel5)
        Me.Panelprinttype.Controls.Add(Me.btnpanelSave)
        Me.Panelprinttype.Controls.Add(Me.RadioTemporary)
        Me.Panelprinttype.Controls.Add(Me.RadioFinished)
        Me.Panelprinttype.Controls.Add(Me.RadioRaw)
        Me.Panelprinttype.Location = New System.Drawing.Point(671, 79)
        Me.Panelprinttype.Name = "Panelprinttype"
        Me.Panelprinttype.Size = New System.Drawing.Size(229, 167)
        Me.Panelprinttype.TabIndex = 1
        '
        'btncanceldata
        '
        Me.btncanceldata.Location = New System.Drawing.Point(123, 122)
        Me.btncanceldata.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btncanceldata.Name = "btncanceldata"
        Me.btncanceldata.Size = New System.Drawing.Size(77, 27)
        Me.btncanceldata.TabIndex = 3
        Me.btncanceldata.Text = "&Cancel"
        Me.btncanceldata.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = Global.TORVAVIK.My.Resources.Resources.head1
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(227, 25)
        Me.Panel5.TabIndex = 52
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(227, 25)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Save Type"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnpanelSave
        '
        Me.btnpanelSave.Location = New System.Drawing.Point(31, 122)
        Me.btnpanelSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnpanelSave.Name = "btnpanelSave"
        Me.btnpanelSave.Size = New System.Drawing.Size(77, 27)
        Me.btnpanelSave.TabIndex = 2
        Me.btnpanelSave.Text = "&Save"
        Me.btnpanelSave.UseVisualStyleBackColor = True
        '
        'RadioTemporary
        '
        Me.RadioTemporary.AutoSize = True
        Me.RadioTemporary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioTemporary.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.RadioTemporary.Location = New System.Drawing.Point(25, 89)
        Me.RadioTemporary.Name = "RadioTemporary"
        Me.RadioTemporary.Size = New System.Drawing.Size(160, 19)
        Me.RadioTemporary.TabIndex = 4
        Me.RadioTemporary.Text = "Save In Temporary Stock"
        Me.RadioTemporary.UseVisualStyleBackColor = True
        Me.RadioTemporary.Visible = False
        '
        'RadioFinished
        '
        Me.RadioFinished.AutoSize = True
        Me.RadioFinished.Checked = True
        Me.RadioFinished.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFinished.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.RadioFinished.Location = New System.Drawing.Point(25, 66)
        Me.RadioFinished.Name = "RadioFinished"
        Me.RadioFinished.Size = New System.Drawing.Size(148, 19)
        Me.RadioFinished.TabIndex = 1
        Me.RadioFinished.TabStop = True
        Me.RadioFinished.Text = "Save In Finished Stock"
        Me.RadioFinished.UseVisualStyleBackColor = True
        '
        'RadioRaw
        '
        Me.RadioRaw.AutoSize = True
        Me.RadioRaw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioRaw.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.RadioRaw.Location = New System.Drawing.Point(25, 43)
        Me.RadioRaw.Name = "RadioRaw"
        Me.RadioRaw.Size = New System.Drawing.Size(126, 19)
        Me.RadioRaw.TabIndex = 0
        Me.RadioRaw.Text = "Save In Raw Stock"
        Me.RadioRaw.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1015, 371)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Carpet No."
        Me.ColumnHeader1.Width = 90
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Quality"
        Me.ColumnHeader2.Width = 94
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Design"
        Me.ColumnHeader3.Width = 93
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Size"
        Me.ColumnHeader4.Width = 94
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Color"
        Me.ColumnHeader5.Width = 87
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Area"
        Me.ColumnHeader6.Width = 45
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Rate"
        Me.ColumnHeader7.Width = 67
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Amount(RS.)"
        Me.ColumnHeader8.Width = 96
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Reject"
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Shape"
        Me.ColumnHeader10.Width = 80
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Penalty"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Net amt"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Y.Code"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Remark"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.Controls.Add(Me.BtnRemuv)
        Me.Panel4.Controls.Add(Me.btnCreateCollection)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Controls.Add(Me.btnprint)
        Me.Panel4.Controls.Add(Me.btnsavedata)
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.btnPrintToExcel)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.btnaddlist)
        Me.Panel4.Controls.Add(Me.btncancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 631)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1017, 73)
        Me.Panel4.TabIndex = 3
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(542, 21)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(79, 28)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "&Refresh"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(819, 21)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 28)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "&Goto P.Mat"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'BtnRemuv
        '
        Me.BtnRemuv.Location = New System.Drawing.Point(423, 21)
        Me.BtnRemuv.Name = "BtnRemuv"
        Me.BtnRemuv.Size = New System.Drawing.Size(101, 28)
        Me.BtnRemuv.TabIndex = 5
        Me.BtnRemuv.Text = "&Remoove"
        Me.BtnRemuv.UseVisualStyleBackColor = True
        Me.BtnRemuv.Visible = False
        '
        'btnCreateCollection
        '
        Me.btnCreateCollection.Location = New System.Drawing.Point(196, 40)
        Me.btnCreateCollection.Name = "btnCreateCollection"
        Me.btnCreateCollection.Size = New System.Drawing.Size(101, 26)
        Me.btnCreateCollection.TabIndex = 8
        Me.btnCreateCollection.Text = "Create Master"
        Me.btnCreateCollection.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(114, 39)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 27)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Create ID"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(25, 10)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 27)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "&Edit"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnprint
        '
        Me.btnprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprint.Location = New System.Drawing.Point(114, 10)
        Me.btnprint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(74, 27)
        Me.btnprint.TabIndex = 9
        Me.btnprint.Text = "&Pur. Bill"
        Me.btnprint.UseVisualStyleBackColor = True
        '
        'btnsavedata
        '
        Me.btnsavedata.Location = New System.Drawing.Point(729, 21)
        Me.btnsavedata.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnsavedata.Name = "btnsavedata"
        Me.btnsavedata.Size = New System.Drawing.Size(79, 28)
        Me.btnsavedata.TabIndex = 1
        Me.btnsavedata.Text = "&Save"
        Me.btnsavedata.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button6.Location = New System.Drawing.Point(25, 39)
        Me.Button6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(74, 27)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Show S&tock"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'btnPrintToExcel
        '
        Me.btnPrintToExcel.Enabled = False
        Me.btnPrintToExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintToExcel.Location = New System.Drawing.Point(196, 8)
        Me.btnPrintToExcel.Name = "btnPrintToExcel"
        Me.btnPrintToExcel.Size = New System.Drawing.Size(101, 28)
        Me.btnPrintToExcel.TabIndex = 7
        Me.btnPrintToExcel.Text = " E&xcel Print"
        Me.btnPrintToExcel.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(313, 22)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(101, 28)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "&Load Image"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnaddlist
        '
        Me.btnaddlist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaddlist.Location = New System.Drawing.Point(638, 21)
        Me.btnaddlist.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnaddlist.Name = "btnaddlist"
        Me.btnaddlist.Size = New System.Drawing.Size(79, 28)
        Me.btnaddlist.TabIndex = 0
        Me.btnaddlist.Text = "&Add"
        Me.btnaddlist.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncancel.Location = New System.Drawing.Point(923, 22)
        Me.btncancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(78, 28)
        Me.btncancel.TabIndex = 2
        Me.btncancel.Text = "&Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global.TORVAVIK.My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1017, 30)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1017, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Opening Entry / Purchase Carpet"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Purchasecarpet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(1017, 704)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Purchasecarpet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchasecarpet"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panelprinttype.ResumeLayout(False)
        Me.Panelprinttype.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
