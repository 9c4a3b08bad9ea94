Partial Class Issueorder2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.List1 = New System.Windows.Forms.ListView()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Txttotissu = New System.Windows.Forms.TextBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.txtnam = New System.Windows.Forms.ComboBox()
        Me.txtslp = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.chgsiz = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lenth = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.datfrom = New System.Windows.Forms.TextBox()
        Me.datto = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtPremarks = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtpBale = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnPdelete = New System.Windows.Forms.Button()
        Me.btnPupdate = New System.Windows.Forms.Button()
        Me.btnPclose = New System.Windows.Forms.Button()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPrate = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPqnty = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Pnlissuorder = New System.Windows.Forms.Panel()
        Me.endbal = New System.Windows.Forms.TextBox()
        Me.txttno = New System.Windows.Forms.TextBox()
        Me.txtWeft = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtpht = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtWarp = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtply = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cmbdispno = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtgrswt = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtratt = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtweight = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.strtbal = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtqunt = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtremarks = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtshape = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtcolor = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtdesign = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtquality = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtsize = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmbprodmangr = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtbuyercode = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ocomp = New System.Windows.Forms.DateTimePicker()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ostart = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtdd = New System.Windows.Forms.DateTimePicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtdate = New System.Windows.Forms.DateTimePicker()
        Me.btnsav = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panelprint = New System.Windows.Forms.Panel()
        Me.lblmob = New System.Windows.Forms.Label()
        Me.lbladrs = New System.Windows.Forms.Label()
        Me.chkcolr = New System.Windows.Forms.CheckBox()
        Me.chkalYd = New System.Windows.Forms.CheckBox()
        Me.chkstnd = New System.Windows.Forms.CheckBox()
        Me.chkprntdgn = New System.Windows.Forms.CheckBox()
        Me.ChkalMtr = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbchallan = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbid = New System.Windows.Forms.ComboBox()
        Me.listGuchhiHidden = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.list = New System.Windows.Forms.ListView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtqnt2 = New System.Windows.Forms.TextBox()
        Me.txtcolorchg = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtqltchng = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtdsgnchng = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtComission = New System.Windows.Forms.TextBox()
        Me.txtqnt = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtrate = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtissuesize = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtmastersize = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txttqlt = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtrem = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtwarp2 = New System.Windows.Forms.TextBox()
        Me.txtsriy = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtpht2 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtweft2 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cmbtyp = New System.Windows.Forms.ComboBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.RadioButton()
        Me.CheckBox3 = New System.Windows.Forms.RadioButton()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtdays = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.txtLcno = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtBaleNo = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txtSubJobOrder = New System.Windows.Forms.TextBox()
        Me.cbSubJobOrder = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.stndsiz = New System.Windows.Forms.RadioButton()
        Me.rbkhap = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.shtby = New System.Windows.Forms.ComboBox()
        Me.txtddt = New System.Windows.Forms.TextBox()
        Me.txtdt = New System.Windows.Forms.TextBox()
        Me.txtId = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblBuyerCode = New System.Windows.Forms.Label()
        Me.lblPoNo = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.txtSlipNo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblOsNo = New System.Windows.Forms.Label()
        Me.txtordersheet = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.rdbtnNew = New System.Windows.Forms.RadioButton()
        Me.rdbtnAd = New System.Windows.Forms.RadioButton()
        Me.ddat = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dt = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnupdate = New System.Windows.Forms.Button()
        Me.btnCancellation = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.rbPcs = New System.Windows.Forms.RadioButton()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.btnShowId = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.tabMaterials = New System.Windows.Forms.TabPage()
        Me.listMaterials = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.cbShowDetails = New System.Windows.Forms.CheckBox()
        Me.tabGucchi = New System.Windows.Forms.TabPage()
        Me.listGucchi = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.btnValidate = New System.Windows.Forms.Button()
        Me.txtGucchiRate = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.txtTotalRate = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tabWeaversHistory = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.btnfulldetails = New System.Windows.Forms.Button()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.lblAddrss = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Pnlissuorder.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.panelprint.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.tabMaterials.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.tabGucchi.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 48)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1591, 658)
        Me.Panel2.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel22)
        Me.Panel8.Controls.Add(Me.Panel21)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 237)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1323, 335)
        Me.Panel8.TabIndex = 6
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.List1)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(0, 254)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(1321, 79)
        Me.Panel22.TabIndex = 6
        '
        'List1
        '
        Me.List1.Alignment = System.Windows.Forms.ListViewAlignment.Default
        Me.List1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List1.FullRowSelect = True
        Me.List1.GridLines = True
        Me.List1.Location = New System.Drawing.Point(0, 0)
        Me.List1.Margin = New System.Windows.Forms.Padding(4)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(1321, 79)
        Me.List1.TabIndex = 3
        Me.List1.UseCompatibleStateImageBehavior = False
        Me.List1.View = System.Windows.Forms.View.Details
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Panel19)
        Me.Panel21.Controls.Add(Me.Pnlissuorder)
        Me.Panel21.Controls.Add(Me.Panel11)
        Me.Panel21.Controls.Add(Me.panelprint)
        Me.Panel21.Controls.Add(Me.listGuchhiHidden)
        Me.Panel21.Controls.Add(Me.list)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel21.Location = New System.Drawing.Point(0, 0)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(1321, 254)
        Me.Panel21.TabIndex = 4
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Txttotissu)
        Me.Panel19.Controls.Add(Me.CheckBox10)
        Me.Panel19.Controls.Add(Me.txtnam)
        Me.Panel19.Controls.Add(Me.txtslp)
        Me.Panel19.Controls.Add(Me.Label34)
        Me.Panel19.Controls.Add(Me.Label35)
        Me.Panel19.Controls.Add(Me.chgsiz)
        Me.Panel19.Controls.Add(Me.Label31)
        Me.Panel19.Controls.Add(Me.lenth)
        Me.Panel19.Controls.Add(Me.Label30)
        Me.Panel19.Controls.Add(Me.datfrom)
        Me.Panel19.Controls.Add(Me.datto)
        Me.Panel19.Controls.Add(Me.Label22)
        Me.Panel19.Controls.Add(Me.Label21)
        Me.Panel19.Controls.Add(Me.txtPremarks)
        Me.Panel19.Controls.Add(Me.Label12)
        Me.Panel19.Controls.Add(Me.txtpBale)
        Me.Panel19.Controls.Add(Me.Label11)
        Me.Panel19.Controls.Add(Me.btnPdelete)
        Me.Panel19.Controls.Add(Me.btnPupdate)
        Me.Panel19.Controls.Add(Me.btnPclose)
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Controls.Add(Me.txtPrate)
        Me.Panel19.Controls.Add(Me.Label6)
        Me.Panel19.Controls.Add(Me.txtPqnty)
        Me.Panel19.Controls.Add(Me.Label26)
        Me.Panel19.Location = New System.Drawing.Point(184, 5)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(660, 219)
        Me.Panel19.TabIndex = 2
        Me.Panel19.Visible = False
        '
        'Txttotissu
        '
        Me.Txttotissu.Enabled = False
        Me.Txttotissu.Location = New System.Drawing.Point(157, 44)
        Me.Txttotissu.Margin = New System.Windows.Forms.Padding(4)
        Me.Txttotissu.Name = "Txttotissu"
        Me.Txttotissu.Size = New System.Drawing.Size(63, 22)
        Me.Txttotissu.TabIndex = 161
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.Color.Black
        Me.CheckBox10.Location = New System.Drawing.Point(11, 180)
        Me.CheckBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(248, 21)
        Me.CheckBox10.TabIndex = 160
        Me.CheckBox10.Text = "Change Name / Date/ Material"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'txtnam
        '
        Me.txtnam.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtnam.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtnam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnam.FormattingEnabled = True
        Me.txtnam.Location = New System.Drawing.Point(84, 138)
        Me.txtnam.Margin = New System.Windows.Forms.Padding(4)
        Me.txtnam.Name = "txtnam"
        Me.txtnam.Size = New System.Drawing.Size(368, 26)
        Me.txtnam.TabIndex = 159
        Me.txtnam.Visible = False
        '
        'txtslp
        '
        Me.txtslp.Location = New System.Drawing.Point(530, 139)
        Me.txtslp.Margin = New System.Windows.Forms.Padding(4)
        Me.txtslp.Name = "txtslp"
        Me.txtslp.Size = New System.Drawing.Size(108, 22)
        Me.txtslp.TabIndex = 158
        Me.txtslp.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(457, 142)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(60, 17)
        Me.Label34.TabIndex = 157
        Me.Label34.Text = "Slip No"
        Me.Label34.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(11, 144)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 17)
        Me.Label35.TabIndex = 156
        Me.Label35.Text = "Name"
        Me.Label35.Visible = False
        '
        'chgsiz
        '
        Me.chgsiz.Location = New System.Drawing.Point(309, 75)
        Me.chgsiz.Margin = New System.Windows.Forms.Padding(4)
        Me.chgsiz.Name = "chgsiz"
        Me.chgsiz.Size = New System.Drawing.Size(143, 22)
        Me.chgsiz.TabIndex = 142
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(233, 82)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(39, 17)
        Me.Label31.TabIndex = 141
        Me.Label31.Text = "Size"
        '
        'lenth
        '
        Me.lenth.Location = New System.Drawing.Point(526, 105)
        Me.lenth.Margin = New System.Windows.Forms.Padding(4)
        Me.lenth.Name = "lenth"
        Me.lenth.Size = New System.Drawing.Size(81, 22)
        Me.lenth.TabIndex = 139
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(467, 108)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(37, 17)
        Me.Label30.TabIndex = 140
        Me.Label30.Text = "Unit"
        '
        'datfrom
        '
        Me.datfrom.Location = New System.Drawing.Point(84, 107)
        Me.datfrom.Margin = New System.Windows.Forms.Padding(4)
        Me.datfrom.Name = "datfrom"
        Me.datfrom.Size = New System.Drawing.Size(139, 22)
        Me.datfrom.TabIndex = 138
        '
        'datto
        '
        Me.datto.Location = New System.Drawing.Point(309, 106)
        Me.datto.Margin = New System.Windows.Forms.Padding(4)
        Me.datto.Name = "datto"
        Me.datto.Size = New System.Drawing.Size(143, 22)
        Me.datto.TabIndex = 137
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(224, 114)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(76, 17)
        Me.Label22.TabIndex = 136
        Me.Label22.Text = "Del. Date"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(4, 114)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 17)
        Me.Label21.TabIndex = 135
        Me.Label21.Text = "Iss.Date"
        '
        'txtPremarks
        '
        Me.txtPremarks.Location = New System.Drawing.Point(84, 76)
        Me.txtPremarks.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPremarks.Name = "txtPremarks"
        Me.txtPremarks.Size = New System.Drawing.Size(139, 22)
        Me.txtPremarks.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 78)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 17)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "Incnt."
        '
        'txtpBale
        '
        Me.txtpBale.Location = New System.Drawing.Point(309, 44)
        Me.txtpBale.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpBale.Name = "txtpBale"
        Me.txtpBale.ReadOnly = True
        Me.txtpBale.Size = New System.Drawing.Size(143, 22)
        Me.txtpBale.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(229, 48)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 17)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Bale No"
        '
        'btnPdelete
        '
        Me.btnPdelete.Location = New System.Drawing.Point(311, 174)
        Me.btnPdelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPdelete.Name = "btnPdelete"
        Me.btnPdelete.Size = New System.Drawing.Size(104, 30)
        Me.btnPdelete.TabIndex = 4
        Me.btnPdelete.Text = "Delete"
        Me.btnPdelete.UseVisualStyleBackColor = True
        '
        'btnPupdate
        '
        Me.btnPupdate.Location = New System.Drawing.Point(423, 174)
        Me.btnPupdate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPupdate.Name = "btnPupdate"
        Me.btnPupdate.Size = New System.Drawing.Size(104, 30)
        Me.btnPupdate.TabIndex = 5
        Me.btnPupdate.Text = "Update"
        Me.btnPupdate.UseVisualStyleBackColor = True
        '
        'btnPclose
        '
        Me.btnPclose.Location = New System.Drawing.Point(535, 174)
        Me.btnPclose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPclose.Name = "btnPclose"
        Me.btnPclose.Size = New System.Drawing.Size(104, 30)
        Me.btnPclose.TabIndex = 6
        Me.btnPclose.Text = "Close"
        Me.btnPclose.UseVisualStyleBackColor = True
        '
        'Panel20
        '
        Me.Panel20.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Label13)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel20.Location = New System.Drawing.Point(0, 0)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(658, 30)
        Me.Panel20.TabIndex = 57
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkRed
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(656, 28)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Edit"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrate
        '
        Me.txtPrate.Location = New System.Drawing.Point(515, 44)
        Me.txtPrate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrate.Name = "txtPrate"
        Me.txtPrate.Size = New System.Drawing.Size(123, 22)
        Me.txtPrate.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(461, 46)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 17)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Rate"
        '
        'txtPqnty
        '
        Me.txtPqnty.Location = New System.Drawing.Point(84, 44)
        Me.txtPqnty.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPqnty.Name = "txtPqnty"
        Me.txtPqnty.Size = New System.Drawing.Size(70, 22)
        Me.txtPqnty.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(4, 48)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 17)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Quantity"
        '
        'Pnlissuorder
        '
        Me.Pnlissuorder.BackColor = System.Drawing.Color.Silver
        Me.Pnlissuorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnlissuorder.Controls.Add(Me.endbal)
        Me.Pnlissuorder.Controls.Add(Me.txttno)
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
        Me.Pnlissuorder.Controls.Add(Me.txtqunt)
        Me.Pnlissuorder.Controls.Add(Me.Label54)
        Me.Pnlissuorder.Controls.Add(Me.txtremarks)
        Me.Pnlissuorder.Controls.Add(Me.Label47)
        Me.Pnlissuorder.Controls.Add(Me.txtshape)
        Me.Pnlissuorder.Controls.Add(Me.Label41)
        Me.Pnlissuorder.Controls.Add(Me.txtcolor)
        Me.Pnlissuorder.Controls.Add(Me.Label42)
        Me.Pnlissuorder.Controls.Add(Me.txtdesign)
        Me.Pnlissuorder.Controls.Add(Me.Label44)
        Me.Pnlissuorder.Controls.Add(Me.txtquality)
        Me.Pnlissuorder.Controls.Add(Me.Label45)
        Me.Pnlissuorder.Controls.Add(Me.txtsize)
        Me.Pnlissuorder.Controls.Add(Me.Label46)
        Me.Pnlissuorder.Controls.Add(Me.cmbprodmangr)
        Me.Pnlissuorder.Controls.Add(Me.Label39)
        Me.Pnlissuorder.Controls.Add(Me.txtbuyercode)
        Me.Pnlissuorder.Controls.Add(Me.Label40)
        Me.Pnlissuorder.Controls.Add(Me.Label33)
        Me.Pnlissuorder.Controls.Add(Me.ocomp)
        Me.Pnlissuorder.Controls.Add(Me.Label36)
        Me.Pnlissuorder.Controls.Add(Me.ostart)
        Me.Pnlissuorder.Controls.Add(Me.Label37)
        Me.Pnlissuorder.Controls.Add(Me.txtdd)
        Me.Pnlissuorder.Controls.Add(Me.Label38)
        Me.Pnlissuorder.Controls.Add(Me.txtdate)
        Me.Pnlissuorder.Controls.Add(Me.btnsav)
        Me.Pnlissuorder.Controls.Add(Me.Button17)
        Me.Pnlissuorder.Controls.Add(Me.Panel24)
        Me.Pnlissuorder.Location = New System.Drawing.Point(129, -10)
        Me.Pnlissuorder.Margin = New System.Windows.Forms.Padding(4)
        Me.Pnlissuorder.Name = "Pnlissuorder"
        Me.Pnlissuorder.Size = New System.Drawing.Size(1374, 157)
        Me.Pnlissuorder.TabIndex = 162
        Me.Pnlissuorder.Visible = False
        '
        'endbal
        '
        Me.endbal.Enabled = False
        Me.endbal.Location = New System.Drawing.Point(1111, 94)
        Me.endbal.Margin = New System.Windows.Forms.Padding(4)
        Me.endbal.Name = "endbal"
        Me.endbal.Size = New System.Drawing.Size(48, 22)
        Me.endbal.TabIndex = 103
        '
        'txttno
        '
        Me.txttno.Enabled = False
        Me.txttno.Location = New System.Drawing.Point(988, 121)
        Me.txttno.Margin = New System.Windows.Forms.Padding(4)
        Me.txttno.Name = "txttno"
        Me.txttno.Size = New System.Drawing.Size(55, 22)
        Me.txttno.TabIndex = 102
        Me.txttno.Text = "0"
        '
        'txtWeft
        '
        Me.txtWeft.Location = New System.Drawing.Point(206, 117)
        Me.txtWeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWeft.Name = "txtWeft"
        Me.txtWeft.Size = New System.Drawing.Size(103, 22)
        Me.txtWeft.TabIndex = 7
        Me.txtWeft.Text = "N"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label55.Location = New System.Drawing.Point(172, 121)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(33, 17)
        Me.Label55.TabIndex = 101
        Me.Label55.Text = "Tar"
        '
        'txtpht
        '
        Me.txtpht.Location = New System.Drawing.Point(372, 121)
        Me.txtpht.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpht.Name = "txtpht"
        Me.txtpht.Size = New System.Drawing.Size(103, 22)
        Me.txtpht.TabIndex = 8
        Me.txtpht.Text = "N"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label56.Location = New System.Drawing.Point(311, 124)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(61, 17)
        Me.Label56.TabIndex = 100
        Me.Label56.Text = "Pile Ht."
        '
        'txtWarp
        '
        Me.txtWarp.Location = New System.Drawing.Point(71, 117)
        Me.txtWarp.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWarp.Name = "txtWarp"
        Me.txtWarp.Size = New System.Drawing.Size(103, 22)
        Me.txtWarp.TabIndex = 6
        Me.txtWarp.Text = "N"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label57.Location = New System.Drawing.Point(11, 121)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(54, 17)
        Me.Label57.TabIndex = 99
        Me.Label57.Text = "Sariya"
        '
        'txtply
        '
        Me.txtply.Location = New System.Drawing.Point(1239, 94)
        Me.txtply.Margin = New System.Windows.Forms.Padding(4)
        Me.txtply.Name = "txtply"
        Me.txtply.Size = New System.Drawing.Size(87, 22)
        Me.txtply.TabIndex = 21
        Me.txtply.Text = "N"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label48.Location = New System.Drawing.Point(1157, 98)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(74, 17)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "No of Ply"
        '
        'cmbdispno
        '
        Me.cmbdispno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbdispno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdispno.FormattingEnabled = True
        Me.cmbdispno.Location = New System.Drawing.Point(795, 92)
        Me.cmbdispno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdispno.Name = "cmbdispno"
        Me.cmbdispno.Size = New System.Drawing.Size(192, 24)
        Me.cmbdispno.TabIndex = 14
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label49.Location = New System.Drawing.Point(734, 98)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(59, 17)
        Me.Label49.TabIndex = 94
        Me.Label49.Text = "Art.No."
        '
        'txtgrswt
        '
        Me.txtgrswt.Location = New System.Drawing.Point(1239, 66)
        Me.txtgrswt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtgrswt.Name = "txtgrswt"
        Me.txtgrswt.Size = New System.Drawing.Size(87, 22)
        Me.txtgrswt.TabIndex = 19
        Me.txtgrswt.Text = "0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label50.Location = New System.Drawing.Point(1150, 69)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(80, 17)
        Me.Label50.TabIndex = 93
        Me.Label50.Text = "Gross Wt."
        '
        'txtratt
        '
        Me.txtratt.Location = New System.Drawing.Point(1239, 36)
        Me.txtratt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtratt.Name = "txtratt"
        Me.txtratt.Size = New System.Drawing.Size(86, 22)
        Me.txtratt.TabIndex = 17
        Me.txtratt.Text = "0.00"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label51.Location = New System.Drawing.Point(1175, 37)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(42, 17)
        Me.Label51.TabIndex = 92
        Me.Label51.Text = "Rate"
        '
        'txtweight
        '
        Me.txtweight.Location = New System.Drawing.Point(1064, 66)
        Me.txtweight.Margin = New System.Windows.Forms.Padding(4)
        Me.txtweight.Name = "txtweight"
        Me.txtweight.Size = New System.Drawing.Size(84, 22)
        Me.txtweight.TabIndex = 18
        Me.txtweight.Text = "0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label52.Location = New System.Drawing.Point(987, 69)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(67, 17)
        Me.Label52.TabIndex = 91
        Me.Label52.Text = "Nett.Wt."
        '
        'strtbal
        '
        Me.strtbal.Enabled = False
        Me.strtbal.Location = New System.Drawing.Point(1064, 94)
        Me.strtbal.Margin = New System.Windows.Forms.Padding(4)
        Me.strtbal.Name = "strtbal"
        Me.strtbal.Size = New System.Drawing.Size(44, 22)
        Me.strtbal.TabIndex = 20
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label53.Location = New System.Drawing.Point(984, 98)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(80, 17)
        Me.Label53.TabIndex = 90
        Me.Label53.Text = "Carp.Nos."
        '
        'txtqunt
        '
        Me.txtqunt.Location = New System.Drawing.Point(1065, 36)
        Me.txtqunt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqunt.Name = "txtqunt"
        Me.txtqunt.Size = New System.Drawing.Size(84, 22)
        Me.txtqunt.TabIndex = 16
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label54.Location = New System.Drawing.Point(997, 38)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(47, 17)
        Me.Label54.TabIndex = 88
        Me.Label54.Text = "Qnty."
        '
        'txtremarks
        '
        Me.txtremarks.Location = New System.Drawing.Point(548, 121)
        Me.txtremarks.Margin = New System.Windows.Forms.Padding(4)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(439, 22)
        Me.txtremarks.TabIndex = 15
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label47.Location = New System.Drawing.Point(487, 124)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 17)
        Me.Label47.TabIndex = 81
        Me.Label47.Text = "Rem."
        '
        'txtshape
        '
        Me.txtshape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtshape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtshape.FormattingEnabled = True
        Me.txtshape.Location = New System.Drawing.Point(548, 92)
        Me.txtshape.Margin = New System.Windows.Forms.Padding(4)
        Me.txtshape.Name = "txtshape"
        Me.txtshape.Size = New System.Drawing.Size(184, 24)
        Me.txtshape.TabIndex = 13
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label41.Location = New System.Drawing.Point(478, 96)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 17)
        Me.Label41.TabIndex = 79
        Me.Label41.Text = "Shape"
        '
        'txtcolor
        '
        Me.txtcolor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcolor.FormattingEnabled = True
        Me.txtcolor.Location = New System.Drawing.Point(548, 66)
        Me.txtcolor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(184, 24)
        Me.txtcolor.TabIndex = 11
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label42.Location = New System.Drawing.Point(483, 70)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(46, 17)
        Me.Label42.TabIndex = 78
        Me.Label42.Text = "Color"
        '
        'txtdesign
        '
        Me.txtdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(795, 39)
        Me.txtdesign.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(193, 24)
        Me.txtdesign.TabIndex = 10
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label44.Location = New System.Drawing.Point(733, 43)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(58, 17)
        Me.Label44.TabIndex = 77
        Me.Label44.Text = "Design"
        '
        'txtquality
        '
        Me.txtquality.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(548, 38)
        Me.txtquality.Margin = New System.Windows.Forms.Padding(4)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(184, 24)
        Me.txtquality.TabIndex = 9
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label45.Location = New System.Drawing.Point(480, 41)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(59, 17)
        Me.Label45.TabIndex = 76
        Me.Label45.Text = "Quality"
        '
        'txtsize
        '
        Me.txtsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtsize.FormattingEnabled = True
        Me.txtsize.Location = New System.Drawing.Point(795, 66)
        Me.txtsize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsize.Name = "txtsize"
        Me.txtsize.Size = New System.Drawing.Size(192, 24)
        Me.txtsize.TabIndex = 12
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label46.Location = New System.Drawing.Point(745, 70)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(39, 17)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "Size"
        '
        'cmbprodmangr
        '
        Me.cmbprodmangr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbprodmangr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbprodmangr.FormattingEnabled = True
        Me.cmbprodmangr.Items.AddRange(New Object() {"Carpet", "Tufted", "Shaggy", "Other"})
        Me.cmbprodmangr.Location = New System.Drawing.Point(339, 91)
        Me.cmbprodmangr.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbprodmangr.Name = "cmbprodmangr"
        Me.cmbprodmangr.Size = New System.Drawing.Size(136, 24)
        Me.cmbprodmangr.TabIndex = 5
        Me.cmbprodmangr.Text = "Carpet"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label39.Location = New System.Drawing.Point(247, 94)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 17)
        Me.Label39.TabIndex = 69
        Me.Label39.Text = "Prod.Type"
        '
        'txtbuyercode
        '
        Me.txtbuyercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtbuyercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtbuyercode.FormattingEnabled = True
        Me.txtbuyercode.Location = New System.Drawing.Point(91, 91)
        Me.txtbuyercode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbuyercode.Name = "txtbuyercode"
        Me.txtbuyercode.Size = New System.Drawing.Size(141, 24)
        Me.txtbuyercode.TabIndex = 4
        Me.txtbuyercode.Text = "Self"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label40.Location = New System.Drawing.Point(4, 94)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(79, 17)
        Me.Label40.TabIndex = 68
        Me.Label40.Text = "Byr. Code"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label33.Location = New System.Drawing.Point(243, 68)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(101, 17)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Cancel  Date"
        '
        'ocomp
        '
        Me.ocomp.CustomFormat = "dd/MM/yyyy"
        Me.ocomp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ocomp.Location = New System.Drawing.Point(363, 62)
        Me.ocomp.Margin = New System.Windows.Forms.Padding(4)
        Me.ocomp.Name = "ocomp"
        Me.ocomp.Size = New System.Drawing.Size(112, 22)
        Me.ocomp.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label36.Location = New System.Drawing.Point(8, 69)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(79, 17)
        Me.Label36.TabIndex = 64
        Me.Label36.Text = "Ship Date"
        '
        'ostart
        '
        Me.ostart.CustomFormat = "dd/MM/yyyy"
        Me.ostart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ostart.Location = New System.Drawing.Point(96, 64)
        Me.ostart.Margin = New System.Windows.Forms.Padding(4)
        Me.ostart.Name = "ostart"
        Me.ostart.Size = New System.Drawing.Size(112, 22)
        Me.ostart.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label37.Location = New System.Drawing.Point(243, 38)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(106, 17)
        Me.Label37.TabIndex = 61
        Me.Label37.Text = "Delivery Date"
        '
        'txtdd
        '
        Me.txtdd.CustomFormat = "dd/MM/yyyy"
        Me.txtdd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdd.Location = New System.Drawing.Point(363, 34)
        Me.txtdd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdd.Name = "txtdd"
        Me.txtdd.Size = New System.Drawing.Size(112, 22)
        Me.txtdd.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label38.Location = New System.Drawing.Point(36, 38)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(42, 17)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "Date"
        '
        'txtdate
        '
        Me.txtdate.CustomFormat = "dd/MM/yyyy"
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdate.Location = New System.Drawing.Point(96, 34)
        Me.txtdate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(112, 22)
        Me.txtdate.TabIndex = 0
        '
        'btnsav
        '
        Me.btnsav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsav.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnsav.Location = New System.Drawing.Point(1052, 121)
        Me.btnsav.Margin = New System.Windows.Forms.Padding(4)
        Me.btnsav.Name = "btnsav"
        Me.btnsav.Size = New System.Drawing.Size(104, 30)
        Me.btnsav.TabIndex = 22
        Me.btnsav.Text = "S&ave"
        Me.btnsav.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(1229, 121)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(104, 30)
        Me.Button17.TabIndex = 23
        Me.Button17.Text = "C&lose"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Panel24
        '
        Me.Panel24.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label43)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(1372, 30)
        Me.Panel24.TabIndex = 57
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1370, 28)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Issue Order Without Ordersheet"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Button13)
        Me.Panel11.Controls.Add(Me.ListView1)
        Me.Panel11.Location = New System.Drawing.Point(1031, 2)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(300, 250)
        Me.Panel11.TabIndex = 140
        Me.Panel11.Visible = False
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(229, -2)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(64, 23)
        Me.Button13.TabIndex = 10
        Me.Button13.Text = "Hide"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader14})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(5, 23)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(288, 223)
        Me.ListView1.TabIndex = 7
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 87
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Qnty"
        Me.ColumnHeader6.Width = 56
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Area"
        Me.ColumnHeader14.Width = 63
        '
        'panelprint
        '
        Me.panelprint.BackColor = System.Drawing.Color.LightCyan
        Me.panelprint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelprint.Controls.Add(Me.lblmob)
        Me.panelprint.Controls.Add(Me.lbladrs)
        Me.panelprint.Controls.Add(Me.chkcolr)
        Me.panelprint.Controls.Add(Me.chkalYd)
        Me.panelprint.Controls.Add(Me.chkstnd)
        Me.panelprint.Controls.Add(Me.chkprntdgn)
        Me.panelprint.Controls.Add(Me.ChkalMtr)
        Me.panelprint.Controls.Add(Me.CheckBox7)
        Me.panelprint.Controls.Add(Me.RadioButton6)
        Me.panelprint.Controls.Add(Me.RadioButton3)
        Me.panelprint.Controls.Add(Me.Button11)
        Me.panelprint.Controls.Add(Me.Button12)
        Me.panelprint.Controls.Add(Me.Label23)
        Me.panelprint.Controls.Add(Me.cmbchallan)
        Me.panelprint.Controls.Add(Me.Label24)
        Me.panelprint.Controls.Add(Me.cmbid)
        Me.panelprint.Location = New System.Drawing.Point(-6, 28)
        Me.panelprint.Margin = New System.Windows.Forms.Padding(4)
        Me.panelprint.Name = "panelprint"
        Me.panelprint.Size = New System.Drawing.Size(325, 214)
        Me.panelprint.TabIndex = 139
        '
        'lblmob
        '
        Me.lblmob.AutoSize = True
        Me.lblmob.ForeColor = System.Drawing.Color.Black
        Me.lblmob.Location = New System.Drawing.Point(229, 204)
        Me.lblmob.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblmob.Name = "lblmob"
        Me.lblmob.Size = New System.Drawing.Size(35, 17)
        Me.lblmob.TabIndex = 252
        Me.lblmob.Text = "mob"
        '
        'lbladrs
        '
        Me.lbladrs.AutoSize = True
        Me.lbladrs.ForeColor = System.Drawing.Color.Black
        Me.lbladrs.Location = New System.Drawing.Point(5, 204)
        Me.lbladrs.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbladrs.Name = "lbladrs"
        Me.lbladrs.Size = New System.Drawing.Size(36, 17)
        Me.lbladrs.TabIndex = 251
        Me.lbladrs.Text = "adrs"
        '
        'chkcolr
        '
        Me.chkcolr.AutoSize = True
        Me.chkcolr.Checked = True
        Me.chkcolr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcolr.Location = New System.Drawing.Point(184, 5)
        Me.chkcolr.Margin = New System.Windows.Forms.Padding(4)
        Me.chkcolr.Name = "chkcolr"
        Me.chkcolr.Size = New System.Drawing.Size(95, 21)
        Me.chkcolr.TabIndex = 250
        Me.chkcolr.Text = "Colour Ws"
        Me.chkcolr.UseVisualStyleBackColor = True
        '
        'chkalYd
        '
        Me.chkalYd.AutoSize = True
        Me.chkalYd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkalYd.ForeColor = System.Drawing.Color.Purple
        Me.chkalYd.Location = New System.Drawing.Point(115, 178)
        Me.chkalYd.Margin = New System.Windows.Forms.Padding(4)
        Me.chkalYd.Name = "chkalYd"
        Me.chkalYd.Size = New System.Drawing.Size(83, 19)
        Me.chkalYd.TabIndex = 197
        Me.chkalYd.Text = "All in Yard"
        Me.chkalYd.UseVisualStyleBackColor = True
        '
        'chkstnd
        '
        Me.chkstnd.AutoSize = True
        Me.chkstnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkstnd.ForeColor = System.Drawing.Color.Purple
        Me.chkstnd.Location = New System.Drawing.Point(36, 8)
        Me.chkstnd.Margin = New System.Windows.Forms.Padding(4)
        Me.chkstnd.Name = "chkstnd"
        Me.chkstnd.Size = New System.Drawing.Size(71, 19)
        Me.chkstnd.TabIndex = 196
        Me.chkstnd.Text = "STD SZ"
        Me.chkstnd.UseVisualStyleBackColor = True
        '
        'chkprntdgn
        '
        Me.chkprntdgn.AutoSize = True
        Me.chkprntdgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprntdgn.ForeColor = System.Drawing.Color.Purple
        Me.chkprntdgn.Location = New System.Drawing.Point(233, 178)
        Me.chkprntdgn.Margin = New System.Windows.Forms.Padding(4)
        Me.chkprntdgn.Name = "chkprntdgn"
        Me.chkprntdgn.Size = New System.Drawing.Size(79, 19)
        Me.chkprntdgn.TabIndex = 195
        Me.chkprntdgn.Text = "Degn Ws"
        Me.chkprntdgn.UseVisualStyleBackColor = True
        '
        'ChkalMtr
        '
        Me.ChkalMtr.AutoSize = True
        Me.ChkalMtr.Checked = True
        Me.ChkalMtr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkalMtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkalMtr.ForeColor = System.Drawing.Color.Purple
        Me.ChkalMtr.Location = New System.Drawing.Point(11, 178)
        Me.ChkalMtr.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkalMtr.Name = "ChkalMtr"
        Me.ChkalMtr.Size = New System.Drawing.Size(90, 19)
        Me.ChkalMtr.TabIndex = 194
        Me.ChkalMtr.Text = "All in Meter"
        Me.ChkalMtr.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox7.Location = New System.Drawing.Point(19, 6)
        Me.CheckBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(116, 21)
        Me.CheckBox7.TabIndex = 68
        Me.CheckBox7.Text = "Shade Wise"
        Me.CheckBox7.UseVisualStyleBackColor = True
        Me.CheckBox7.Visible = False
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(109, 4)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(107, 21)
        Me.RadioButton6.TabIndex = 15
        Me.RadioButton6.Text = "Order Sheet"
        Me.RadioButton6.UseVisualStyleBackColor = True
        Me.RadioButton6.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(8, 4)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(103, 21)
        Me.RadioButton3.TabIndex = 14
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Issue Order"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button11.Location = New System.Drawing.Point(164, 136)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 28)
        Me.Button11.TabIndex = 11
        Me.Button11.Text = "Cancel"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button12.Location = New System.Drawing.Point(35, 136)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(100, 28)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Print"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(60, 95)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 17)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Slip No"
        '
        'cmbchallan
        '
        Me.cmbchallan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbchallan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbchallan.FormattingEnabled = True
        Me.cmbchallan.Location = New System.Drawing.Point(120, 91)
        Me.cmbchallan.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbchallan.Name = "cmbchallan"
        Me.cmbchallan.Size = New System.Drawing.Size(145, 24)
        Me.cmbchallan.TabIndex = 8
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(19, 50)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 17)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Cont.Id :"
        '
        'cmbid
        '
        Me.cmbid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbid.FormattingEnabled = True
        Me.cmbid.Location = New System.Drawing.Point(85, 46)
        Me.cmbid.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(212, 24)
        Me.cmbid.TabIndex = 6
        '
        'listGuchhiHidden
        '
        Me.listGuchhiHidden.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.listGuchhiHidden.FullRowSelect = True
        Me.listGuchhiHidden.GridLines = True
        Me.listGuchhiHidden.Location = New System.Drawing.Point(200, 0)
        Me.listGuchhiHidden.Margin = New System.Windows.Forms.Padding(4)
        Me.listGuchhiHidden.MultiSelect = False
        Me.listGuchhiHidden.Name = "listGuchhiHidden"
        Me.listGuchhiHidden.Size = New System.Drawing.Size(841, 173)
        Me.listGuchhiHidden.TabIndex = 0
        Me.listGuchhiHidden.UseCompatibleStateImageBehavior = False
        Me.listGuchhiHidden.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Material"
        Me.ColumnHeader7.Width = 127
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Sub Material"
        Me.ColumnHeader8.Width = 56
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Rate"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Carpetno"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "cid"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Slip No"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "osno"
        '
        'list
        '
        Me.list.CheckBoxes = True
        Me.list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list.FullRowSelect = True
        Me.list.GridLines = True
        Me.list.Location = New System.Drawing.Point(0, 0)
        Me.list.Margin = New System.Windows.Forms.Padding(4)
        Me.list.Name = "list"
        Me.list.Size = New System.Drawing.Size(1321, 254)
        Me.list.TabIndex = 0
        Me.list.UseCompatibleStateImageBehavior = False
        Me.list.View = System.Windows.Forms.View.Details
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Azure
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.txtqnt2)
        Me.Panel7.Controls.Add(Me.txtcolorchg)
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Controls.Add(Me.txtqltchng)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.txtdsgnchng)
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Panel7.Controls.Add(Me.txtComission)
        Me.Panel7.Controls.Add(Me.txtqnt)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.txtrate)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.txtissuesize)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.txtmastersize)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 185)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1323, 52)
        Me.Panel7.TabIndex = 5
        '
        'txtqnt2
        '
        Me.txtqnt2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtqnt2.Location = New System.Drawing.Point(75, 13)
        Me.txtqnt2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqnt2.Name = "txtqnt2"
        Me.txtqnt2.ReadOnly = True
        Me.txtqnt2.Size = New System.Drawing.Size(39, 22)
        Me.txtqnt2.TabIndex = 63
        '
        'txtcolorchg
        '
        Me.txtcolorchg.Location = New System.Drawing.Point(1202, 26)
        Me.txtcolorchg.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcolorchg.Name = "txtcolorchg"
        Me.txtcolorchg.Size = New System.Drawing.Size(132, 22)
        Me.txtcolorchg.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(1218, 6)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 17)
        Me.Label29.TabIndex = 62
        Me.Label29.Text = "Colour"
        '
        'txtqltchng
        '
        Me.txtqltchng.Location = New System.Drawing.Point(1065, 0)
        Me.txtqltchng.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqltchng.Name = "txtqltchng"
        Me.txtqltchng.Size = New System.Drawing.Size(132, 22)
        Me.txtqltchng.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(997, 2)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 17)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "Quailty"
        '
        'txtdsgnchng
        '
        Me.txtdsgnchng.Location = New System.Drawing.Point(1065, 26)
        Me.txtdsgnchng.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdsgnchng.Name = "txtdsgnchng"
        Me.txtdsgnchng.Size = New System.Drawing.Size(132, 22)
        Me.txtdsgnchng.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(999, 28)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 17)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "Design"
        '
        'txtComission
        '
        Me.txtComission.Location = New System.Drawing.Point(923, 12)
        Me.txtComission.Margin = New System.Windows.Forms.Padding(4)
        Me.txtComission.Name = "txtComission"
        Me.txtComission.Size = New System.Drawing.Size(66, 22)
        Me.txtComission.TabIndex = 4
        Me.txtComission.Text = "0.00"
        '
        'txtqnt
        '
        Me.txtqnt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtqnt.Location = New System.Drawing.Point(123, 12)
        Me.txtqnt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqnt.Name = "txtqnt"
        Me.txtqnt.Size = New System.Drawing.Size(68, 22)
        Me.txtqnt.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(3, 16)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 17)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Quantity"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(835, 16)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 17)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Incentive"
        '
        'txtrate
        '
        Me.txtrate.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtrate.Location = New System.Drawing.Point(760, 12)
        Me.txtrate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(72, 22)
        Me.txtrate.TabIndex = 3
        Me.txtrate.Text = "0.00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(635, 16)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 17)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Weaving Rate"
        '
        'txtissuesize
        '
        Me.txtissuesize.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtissuesize.Location = New System.Drawing.Point(523, 12)
        Me.txtissuesize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtissuesize.Name = "txtissuesize"
        Me.txtissuesize.Size = New System.Drawing.Size(108, 22)
        Me.txtissuesize.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(430, 16)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 17)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Issue Size"
        '
        'txtmastersize
        '
        Me.txtmastersize.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtmastersize.Location = New System.Drawing.Point(318, 12)
        Me.txtmastersize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtmastersize.Name = "txtmastersize"
        Me.txtmastersize.ReadOnly = True
        Me.txtmastersize.Size = New System.Drawing.Size(108, 22)
        Me.txtmastersize.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(196, 16)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 17)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Standard Size"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightCyan
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.txttqlt)
        Me.Panel6.Controls.Add(Me.Label63)
        Me.Panel6.Controls.Add(Me.Label62)
        Me.Panel6.Controls.Add(Me.txtrem)
        Me.Panel6.Controls.Add(Me.Label61)
        Me.Panel6.Controls.Add(Me.txtwarp2)
        Me.Panel6.Controls.Add(Me.txtsriy)
        Me.Panel6.Controls.Add(Me.Label58)
        Me.Panel6.Controls.Add(Me.txtpht2)
        Me.Panel6.Controls.Add(Me.Label59)
        Me.Panel6.Controls.Add(Me.txtweft2)
        Me.Panel6.Controls.Add(Me.Label60)
        Me.Panel6.Controls.Add(Me.CheckBox1)
        Me.Panel6.Controls.Add(Me.RadioButton8)
        Me.Panel6.Controls.Add(Me.Label79)
        Me.Panel6.Controls.Add(Me.cmbtyp)
        Me.Panel6.Controls.Add(Me.CheckBox8)
        Me.Panel6.Controls.Add(Me.CheckBox5)
        Me.Panel6.Controls.Add(Me.CheckBox3)
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.txtdays)
        Me.Panel6.Controls.Add(Me.Label32)
        Me.Panel6.Controls.Add(Me.CheckBox4)
        Me.Panel6.Controls.Add(Me.txtLcno)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Controls.Add(Me.txtBaleNo)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.ComboBox1)
        Me.Panel6.Controls.Add(Me.txtSubJobOrder)
        Me.Panel6.Controls.Add(Me.cbSubJobOrder)
        Me.Panel6.Controls.Add(Me.GroupBox3)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.shtby)
        Me.Panel6.Controls.Add(Me.txtddt)
        Me.Panel6.Controls.Add(Me.txtdt)
        Me.Panel6.Controls.Add(Me.txtId)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.btnadd)
        Me.Panel6.Controls.Add(Me.GroupBox2)
        Me.Panel6.Controls.Add(Me.txtSlipNo)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.lblOsNo)
        Me.Panel6.Controls.Add(Me.txtordersheet)
        Me.Panel6.Controls.Add(Me.GroupBox1)
        Me.Panel6.Controls.Add(Me.ddat)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.dt)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 38)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1323, 147)
        Me.Panel6.TabIndex = 4
        '
        'txttqlt
        '
        Me.txttqlt.Location = New System.Drawing.Point(1061, 93)
        Me.txttqlt.Margin = New System.Windows.Forms.Padding(4)
        Me.txttqlt.Name = "txttqlt"
        Me.txttqlt.Size = New System.Drawing.Size(266, 22)
        Me.txttqlt.TabIndex = 202
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(991, 117)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(57, 17)
        Me.Label63.TabIndex = 200
        Me.Label63.Text = "Remark"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(997, 93)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(52, 17)
        Me.Label62.TabIndex = 199
        Me.Label62.Text = "Quality"
        '
        'txtrem
        '
        Me.txtrem.Location = New System.Drawing.Point(1062, 116)
        Me.txtrem.Margin = New System.Windows.Forms.Padding(4)
        Me.txtrem.Name = "txtrem"
        Me.txtrem.Size = New System.Drawing.Size(265, 22)
        Me.txtrem.TabIndex = 203
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(999, 70)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(48, 17)
        Me.Label61.TabIndex = 198
        Me.Label61.Text = "Sariya"
        '
        'txtwarp2
        '
        Me.txtwarp2.Location = New System.Drawing.Point(1061, 25)
        Me.txtwarp2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtwarp2.Name = "txtwarp2"
        Me.txtwarp2.Size = New System.Drawing.Size(266, 22)
        Me.txtwarp2.TabIndex = 193
        '
        'txtsriy
        '
        Me.txtsriy.Location = New System.Drawing.Point(1062, 70)
        Me.txtsriy.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsriy.Name = "txtsriy"
        Me.txtsriy.Size = New System.Drawing.Size(266, 22)
        Me.txtsriy.TabIndex = 201
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(956, 27)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(88, 17)
        Me.Label58.TabIndex = 197
        Me.Label58.Text = "Tufting Cloth"
        '
        'txtpht2
        '
        Me.txtpht2.Location = New System.Drawing.Point(1062, 47)
        Me.txtpht2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpht2.Name = "txtpht2"
        Me.txtpht2.Size = New System.Drawing.Size(265, 22)
        Me.txtpht2.TabIndex = 194
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(979, 49)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(68, 17)
        Me.Label59.TabIndex = 196
        Me.Label59.Text = "Pile Hight"
        '
        'txtweft2
        '
        Me.txtweft2.Location = New System.Drawing.Point(1062, 2)
        Me.txtweft2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtweft2.Name = "txtweft2"
        Me.txtweft2.Size = New System.Drawing.Size(266, 22)
        Me.txtweft2.TabIndex = 192
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(952, 6)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(94, 17)
        Me.Label60.TabIndex = 195
        Me.Label60.Text = "Backing Cloth"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox1.Location = New System.Drawing.Point(147, 14)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 21)
        Me.CheckBox1.TabIndex = 191
        Me.CheckBox1.Text = "Cm./Ft."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Checked = True
        Me.RadioButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton8.ForeColor = System.Drawing.Color.Black
        Me.RadioButton8.Location = New System.Drawing.Point(955, 107)
        Me.RadioButton8.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(119, 21)
        Me.RadioButton8.TabIndex = 190
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "By Order No"
        Me.RadioButton8.UseVisualStyleBackColor = True
        Me.RadioButton8.Visible = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Maroon
        Me.Label79.Location = New System.Drawing.Point(132, 104)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(66, 17)
        Me.Label79.TabIndex = 189
        Me.Label79.Text = "Process"
        '
        'cmbtyp
        '
        Me.cmbtyp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbtyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbtyp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtyp.FormattingEnabled = True
        Me.cmbtyp.Items.AddRange(New Object() {"Weaving", "Contract"})
        Me.cmbtyp.Location = New System.Drawing.Point(228, 100)
        Me.cmbtyp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbtyp.Name = "cmbtyp"
        Me.cmbtyp.Size = New System.Drawing.Size(127, 28)
        Me.cmbtyp.TabIndex = 188
        Me.cmbtyp.Text = "Weaving"
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.ForeColor = System.Drawing.Color.Black
        Me.CheckBox8.Location = New System.Drawing.Point(64, 80)
        Me.CheckBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(157, 21)
        Me.CheckBox8.TabIndex = 68
        Me.CheckBox8.Text = "Check Ord.Status"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.Black
        Me.CheckBox5.Location = New System.Drawing.Point(955, 82)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(102, 21)
        Me.CheckBox5.TabIndex = 66
        Me.CheckBox5.Text = "By Design"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.CheckBox3.Location = New System.Drawing.Point(948, 54)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(99, 21)
        Me.CheckBox3.TabIndex = 10
        Me.CheckBox3.Text = "By Colour"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(592, 22)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 27)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "&Refresh"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtdays
        '
        Me.txtdays.Location = New System.Drawing.Point(697, 60)
        Me.txtdays.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdays.Name = "txtdays"
        Me.txtdays.Size = New System.Drawing.Size(57, 22)
        Me.txtdays.TabIndex = 3
        Me.txtdays.Text = "5"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(644, 62)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 17)
        Me.Label32.TabIndex = 64
        Me.Label32.Text = "days"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Black
        Me.CheckBox4.Location = New System.Drawing.Point(8, 80)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(143, 21)
        Me.CheckBox4.TabIndex = 9
        Me.CheckBox4.Text = "Carpet No Wise"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'txtLcno
        '
        Me.txtLcno.Location = New System.Drawing.Point(302, 101)
        Me.txtLcno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLcno.Name = "txtLcno"
        Me.txtLcno.Size = New System.Drawing.Size(108, 22)
        Me.txtLcno.TabIndex = 55
        Me.txtLcno.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(240, 105)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(57, 17)
        Me.Label27.TabIndex = 56
        Me.Label27.Text = "L C No"
        Me.Label27.Visible = False
        '
        'txtBaleNo
        '
        Me.txtBaleNo.Location = New System.Drawing.Point(101, 101)
        Me.txtBaleNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBaleNo.Name = "txtBaleNo"
        Me.txtBaleNo.Size = New System.Drawing.Size(132, 22)
        Me.txtBaleNo.TabIndex = 53
        Me.txtBaleNo.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(3, 105)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(86, 17)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "Carpet No."
        Me.Label28.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(969, 2)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 17)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "Select Add."
        Me.Label25.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(955, 25)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(134, 26)
        Me.ComboBox1.TabIndex = 51
        Me.ComboBox1.Visible = False
        '
        'txtSubJobOrder
        '
        Me.txtSubJobOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubJobOrder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSubJobOrder.Location = New System.Drawing.Point(293, 23)
        Me.txtSubJobOrder.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSubJobOrder.Name = "txtSubJobOrder"
        Me.txtSubJobOrder.Size = New System.Drawing.Size(173, 26)
        Me.txtSubJobOrder.TabIndex = 49
        '
        'cbSubJobOrder
        '
        Me.cbSubJobOrder.AutoSize = True
        Me.cbSubJobOrder.BackColor = System.Drawing.Color.Transparent
        Me.cbSubJobOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSubJobOrder.ForeColor = System.Drawing.Color.Black
        Me.cbSubJobOrder.Location = New System.Drawing.Point(297, 0)
        Me.cbSubJobOrder.Margin = New System.Windows.Forms.Padding(4)
        Me.cbSubJobOrder.Name = "cbSubJobOrder"
        Me.cbSubJobOrder.Size = New System.Drawing.Size(173, 21)
        Me.cbSubJobOrder.TabIndex = 48
        Me.cbSubJobOrder.Text = "Trasfer Purja Order"
        Me.cbSubJobOrder.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.stndsiz)
        Me.GroupBox3.Controls.Add(Me.rbkhap)
        Me.GroupBox3.Location = New System.Drawing.Point(5, -5)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(261, 54)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        '
        'stndsiz
        '
        Me.stndsiz.AutoSize = True
        Me.stndsiz.BackColor = System.Drawing.Color.Transparent
        Me.stndsiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stndsiz.ForeColor = System.Drawing.Color.Purple
        Me.stndsiz.Location = New System.Drawing.Point(8, 32)
        Me.stndsiz.Margin = New System.Windows.Forms.Padding(4)
        Me.stndsiz.Name = "stndsiz"
        Me.stndsiz.Size = New System.Drawing.Size(107, 21)
        Me.stndsiz.TabIndex = 48
        Me.stndsiz.Text = "Stand.Size"
        Me.stndsiz.UseVisualStyleBackColor = False
        '
        'rbkhap
        '
        Me.rbkhap.AutoSize = True
        Me.rbkhap.BackColor = System.Drawing.Color.Transparent
        Me.rbkhap.Checked = True
        Me.rbkhap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbkhap.ForeColor = System.Drawing.Color.Purple
        Me.rbkhap.Location = New System.Drawing.Point(8, 7)
        Me.rbkhap.Margin = New System.Windows.Forms.Padding(4)
        Me.rbkhap.Name = "rbkhap"
        Me.rbkhap.Size = New System.Drawing.Size(102, 21)
        Me.rbkhap.TabIndex = 47
        Me.rbkhap.TabStop = True
        Me.rbkhap.Text = "Khap Size"
        Me.rbkhap.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(420, 98)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 17)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Short By"
        '
        'shtby
        '
        Me.shtby.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.shtby.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.shtby.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shtby.FormattingEnabled = True
        Me.shtby.Items.AddRange(New Object() {"Quality", "Design", "SKU"})
        Me.shtby.Location = New System.Drawing.Point(498, 90)
        Me.shtby.Margin = New System.Windows.Forms.Padding(4)
        Me.shtby.Name = "shtby"
        Me.shtby.Size = New System.Drawing.Size(111, 28)
        Me.shtby.TabIndex = 25
        Me.shtby.Text = "Design"
        '
        'txtddt
        '
        Me.txtddt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtddt.Location = New System.Drawing.Point(828, 59)
        Me.txtddt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtddt.Name = "txtddt"
        Me.txtddt.Size = New System.Drawing.Size(119, 24)
        Me.txtddt.TabIndex = 4
        Me.txtddt.Visible = False
        '
        'txtdt
        '
        Me.txtdt.Location = New System.Drawing.Point(497, 57)
        Me.txtdt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdt.Name = "txtdt"
        Me.txtdt.Size = New System.Drawing.Size(129, 22)
        Me.txtdt.TabIndex = 2
        Me.txtdt.Visible = False
        '
        'txtId
        '
        Me.txtId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtId.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId.FormattingEnabled = True
        Me.txtId.Location = New System.Drawing.Point(697, 25)
        Me.txtId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(244, 24)
        Me.txtId.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.LightCyan
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(716, 2)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = " Weaver Name"
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnadd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnadd.Location = New System.Drawing.Point(286, 60)
        Me.btnadd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(139, 30)
        Me.btnadd.TabIndex = 6
        Me.btnadd.Text = "Add For Issue"
        Me.btnadd.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblBuyerCode)
        Me.GroupBox2.Controls.Add(Me.lblPoNo)
        Me.GroupBox2.Controls.Add(Me.lblOrderDate)
        Me.GroupBox2.Location = New System.Drawing.Point(1166, 6)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(252, 98)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'lblBuyerCode
        '
        Me.lblBuyerCode.AutoSize = True
        Me.lblBuyerCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyerCode.ForeColor = System.Drawing.Color.Black
        Me.lblBuyerCode.Location = New System.Drawing.Point(8, 42)
        Me.lblBuyerCode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBuyerCode.Name = "lblBuyerCode"
        Me.lblBuyerCode.Size = New System.Drawing.Size(107, 17)
        Me.lblBuyerCode.TabIndex = 16
        Me.lblBuyerCode.Text = "Buyer Code : "
        '
        'lblPoNo
        '
        Me.lblPoNo.AutoSize = True
        Me.lblPoNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoNo.ForeColor = System.Drawing.Color.Black
        Me.lblPoNo.Location = New System.Drawing.Point(9, 14)
        Me.lblPoNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPoNo.Name = "lblPoNo"
        Me.lblPoNo.Size = New System.Drawing.Size(85, 17)
        Me.lblPoNo.TabIndex = 15
        Me.lblPoNo.Text = "P. O. No. :"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.ForeColor = System.Drawing.Color.Black
        Me.lblOrderDate.Location = New System.Drawing.Point(9, 71)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(99, 17)
        Me.lblOrderDate.TabIndex = 17
        Me.lblOrderDate.Text = "Order Date :"
        '
        'txtSlipNo
        '
        Me.txtSlipNo.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtSlipNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlipNo.Location = New System.Drawing.Point(498, 22)
        Me.txtSlipNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSlipNo.Name = "txtSlipNo"
        Me.txtSlipNo.Size = New System.Drawing.Size(88, 26)
        Me.txtSlipNo.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.LightCyan
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(507, 2)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Job No"
        '
        'lblOsNo
        '
        Me.lblOsNo.AutoSize = True
        Me.lblOsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOsNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblOsNo.Location = New System.Drawing.Point(615, 94)
        Me.lblOsNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOsNo.Name = "lblOsNo"
        Me.lblOsNo.Size = New System.Drawing.Size(75, 17)
        Me.lblOsNo.TabIndex = 11
        Me.lblOsNo.Text = "Order No"
        '
        'txtordersheet
        '
        Me.txtordersheet.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtordersheet.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtordersheet.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtordersheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtordersheet.FormattingEnabled = True
        Me.txtordersheet.Location = New System.Drawing.Point(697, 90)
        Me.txtordersheet.Margin = New System.Windows.Forms.Padding(4)
        Me.txtordersheet.Name = "txtordersheet"
        Me.txtordersheet.Size = New System.Drawing.Size(244, 24)
        Me.txtordersheet.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton7)
        Me.GroupBox1.Controls.Add(Me.rdbtnNew)
        Me.GroupBox1.Controls.Add(Me.rdbtnAd)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 42)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(261, 36)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton7.ForeColor = System.Drawing.Color.Black
        Me.RadioButton7.Location = New System.Drawing.Point(130, 10)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(98, 21)
        Me.RadioButton7.TabIndex = 2
        Me.RadioButton7.Text = "No Check"
        Me.RadioButton7.UseVisualStyleBackColor = False
        '
        'rdbtnNew
        '
        Me.rdbtnNew.AutoSize = True
        Me.rdbtnNew.Checked = True
        Me.rdbtnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbtnNew.ForeColor = System.Drawing.Color.Black
        Me.rdbtnNew.Location = New System.Drawing.Point(8, 10)
        Me.rdbtnNew.Margin = New System.Windows.Forms.Padding(4)
        Me.rdbtnNew.Name = "rdbtnNew"
        Me.rdbtnNew.Size = New System.Drawing.Size(113, 21)
        Me.rdbtnNew.TabIndex = 0
        Me.rdbtnNew.TabStop = True
        Me.rdbtnNew.Text = "Check C.No"
        Me.rdbtnNew.UseVisualStyleBackColor = False
        '
        'rdbtnAd
        '
        Me.rdbtnAd.AutoSize = True
        Me.rdbtnAd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbtnAd.ForeColor = System.Drawing.Color.Khaki
        Me.rdbtnAd.Location = New System.Drawing.Point(16, 46)
        Me.rdbtnAd.Margin = New System.Windows.Forms.Padding(4)
        Me.rdbtnAd.Name = "rdbtnAd"
        Me.rdbtnAd.Size = New System.Drawing.Size(217, 21)
        Me.rdbtnAd.TabIndex = 1
        Me.rdbtnAd.Text = "Add To Existing Issue Slip"
        Me.rdbtnAd.UseVisualStyleBackColor = False
        '
        'ddat
        '
        Me.ddat.CustomFormat = "dd/MM/yyyy"
        Me.ddat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ddat.Location = New System.Drawing.Point(827, 60)
        Me.ddat.Margin = New System.Windows.Forms.Padding(4)
        Me.ddat.Name = "ddat"
        Me.ddat.Size = New System.Drawing.Size(114, 22)
        Me.ddat.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.LightCyan
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(759, 66)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Del. Dt."
        '
        'dt
        '
        Me.dt.CustomFormat = "dd/MM/yyyy"
        Me.dt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt.Location = New System.Drawing.Point(498, 58)
        Me.dt.Margin = New System.Windows.Forms.Padding(4)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(129, 22)
        Me.dt.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.LightCyan
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(444, 62)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Date"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Button14)
        Me.Panel5.Controls.Add(Me.Button10)
        Me.Panel5.Controls.Add(Me.Button9)
        Me.Panel5.Controls.Add(Me.Button8)
        Me.Panel5.Controls.Add(Me.Button7)
        Me.Panel5.Controls.Add(Me.Button6)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.btnupdate)
        Me.Panel5.Controls.Add(Me.btnCancellation)
        Me.Panel5.Controls.Add(Me.Panel15)
        Me.Panel5.Controls.Add(Me.btnPrint)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 572)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1323, 84)
        Me.Panel5.TabIndex = 3
        '
        'Button14
        '
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button14.Location = New System.Drawing.Point(874, 23)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(130, 41)
        Me.Button14.TabIndex = 69
        Me.Button14.Text = "Map Issu Rep."
        Me.Button14.UseVisualStyleBackColor = True
        Me.Button14.Visible = False
        '
        'Button10
        '
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.Location = New System.Drawing.Point(758, 23)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(116, 41)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Order Status"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button9.Location = New System.Drawing.Point(654, 23)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(104, 41)
        Me.Button9.TabIndex = 68
        Me.Button9.Text = "Setup"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button8.Location = New System.Drawing.Point(550, 23)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(104, 41)
        Me.Button8.TabIndex = 67
        Me.Button8.Text = "Report"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button7.Location = New System.Drawing.Point(446, 23)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(104, 41)
        Me.Button7.TabIndex = 66
        Me.Button7.Text = "Issue Mat."
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button6.Location = New System.Drawing.Point(330, 23)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(116, 41)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "Order Sheet"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(222, 23)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(108, 41)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Issued Report"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnupdate
        '
        Me.btnupdate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnupdate.Enabled = False
        Me.btnupdate.Location = New System.Drawing.Point(1045, 23)
        Me.btnupdate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(85, 41)
        Me.btnupdate.TabIndex = 2
        Me.btnupdate.Text = "Update"
        Me.btnupdate.UseVisualStyleBackColor = True
        '
        'btnCancellation
        '
        Me.btnCancellation.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCancellation.Location = New System.Drawing.Point(114, 23)
        Me.btnCancellation.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancellation.Name = "btnCancellation"
        Me.btnCancellation.Size = New System.Drawing.Size(108, 41)
        Me.btnCancellation.TabIndex = 4
        Me.btnCancellation.Text = "&Cancellations"
        Me.btnCancellation.UseVisualStyleBackColor = True
        Me.btnCancellation.Visible = False
        '
        'Panel15
        '
        Me.Panel15.Location = New System.Drawing.Point(114, 23)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(89, 41)
        Me.Panel15.TabIndex = 7
        '
        'btnPrint
        '
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrint.Location = New System.Drawing.Point(0, 23)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(114, 41)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Enabled = False
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(1130, 23)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(77, 41)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "&Save"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Maroon
        Me.Button1.Location = New System.Drawing.Point(1207, 23)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 41)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 64)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1321, 18)
        Me.Panel10.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1321, 23)
        Me.Panel9.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.CheckBox9)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.RadioButton4)
        Me.Panel3.Controls.Add(Me.rbPcs)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.CheckBox6)
        Me.Panel3.Controls.Add(Me.RadioButton5)
        Me.Panel3.Controls.Add(Me.btnShowId)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1323, 38)
        Me.Panel3.TabIndex = 2
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CheckBox9.Location = New System.Drawing.Point(948, 6)
        Me.CheckBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(175, 21)
        Me.CheckBox9.TabIndex = 10
        Me.CheckBox9.Text = "Issue Without Order"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(706, 7)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(101, 21)
        Me.CheckBox2.TabIndex = 9
        Me.CheckBox2.Text = "Show ALL"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.LemonChiffon
        Me.RadioButton4.Location = New System.Drawing.Point(345, 7)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(59, 21)
        Me.RadioButton4.TabIndex = 6
        Me.RadioButton4.Text = "Inch"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'rbPcs
        '
        Me.rbPcs.AutoSize = True
        Me.rbPcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPcs.ForeColor = System.Drawing.Color.LemonChiffon
        Me.rbPcs.Location = New System.Drawing.Point(420, 5)
        Me.rbPcs.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPcs.Name = "rbPcs"
        Me.rbPcs.Size = New System.Drawing.Size(69, 21)
        Me.rbPcs.TabIndex = 1
        Me.rbPcs.Text = "Piece"
        Me.rbPcs.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(829, 2)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 27)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "&Size Seting"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.ForeColor = System.Drawing.Color.Black
        Me.CheckBox6.Location = New System.Drawing.Point(1130, 6)
        Me.CheckBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(183, 21)
        Me.CheckBox6.TabIndex = 67
        Me.CheckBox6.Text = "Show Max.Prod.Cont."
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.Navy
        Me.RadioButton5.Location = New System.Drawing.Point(269, 7)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(63, 21)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Yard"
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'btnShowId
        '
        Me.btnShowId.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnShowId.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShowId.Location = New System.Drawing.Point(532, 4)
        Me.btnShowId.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShowId.Name = "btnShowId"
        Me.btnShowId.Size = New System.Drawing.Size(149, 27)
        Me.btnShowId.TabIndex = 0
        Me.btnShowId.Text = "&Show ID/ Rate Set"
        Me.btnShowId.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.Navy
        Me.RadioButton2.Location = New System.Drawing.Point(200, 7)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(61, 21)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "Feet"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.Navy
        Me.RadioButton1.Location = New System.Drawing.Point(123, 7)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(70, 21)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.Text = "Meter"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(4, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Issue Order In"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel14)
        Me.Panel4.Controls.Add(Me.Panel13)
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1323, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(266, 656)
        Me.Panel4.TabIndex = 1
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.TabControl)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 418)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(264, 236)
        Me.Panel14.TabIndex = 2
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.tabMaterials)
        Me.TabControl.Controls.Add(Me.tabGucchi)
        Me.TabControl.Controls.Add(Me.tabWeaversHistory)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.HotTrack = True
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(262, 234)
        Me.TabControl.TabIndex = 0
        '
        'tabMaterials
        '
        Me.tabMaterials.BackColor = System.Drawing.Color.Gray
        Me.tabMaterials.Controls.Add(Me.listMaterials)
        Me.tabMaterials.Controls.Add(Me.Panel16)
        Me.tabMaterials.Location = New System.Drawing.Point(4, 25)
        Me.tabMaterials.Margin = New System.Windows.Forms.Padding(4)
        Me.tabMaterials.Name = "tabMaterials"
        Me.tabMaterials.Padding = New System.Windows.Forms.Padding(4)
        Me.tabMaterials.Size = New System.Drawing.Size(254, 205)
        Me.tabMaterials.TabIndex = 0
        Me.tabMaterials.Text = "Materials"
        '
        'listMaterials
        '
        Me.listMaterials.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.listMaterials.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listMaterials.FullRowSelect = True
        Me.listMaterials.GridLines = True
        Me.listMaterials.Location = New System.Drawing.Point(4, 4)
        Me.listMaterials.Margin = New System.Windows.Forms.Padding(4)
        Me.listMaterials.MultiSelect = False
        Me.listMaterials.Name = "listMaterials"
        Me.listMaterials.Size = New System.Drawing.Size(246, 165)
        Me.listMaterials.TabIndex = 0
        Me.listMaterials.UseCompatibleStateImageBehavior = False
        Me.listMaterials.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Material"
        Me.ColumnHeader1.Width = 125
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Quantity"
        Me.ColumnHeader2.Width = 65
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.cbShowDetails)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel16.Location = New System.Drawing.Point(4, 169)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(246, 32)
        Me.Panel16.TabIndex = 1
        '
        'cbShowDetails
        '
        Me.cbShowDetails.AutoSize = True
        Me.cbShowDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowDetails.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbShowDetails.Location = New System.Drawing.Point(4, 7)
        Me.cbShowDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.cbShowDetails.Name = "cbShowDetails"
        Me.cbShowDetails.Size = New System.Drawing.Size(123, 21)
        Me.cbShowDetails.TabIndex = 0
        Me.cbShowDetails.Text = "Show Det&ails"
        Me.cbShowDetails.UseVisualStyleBackColor = True
        '
        'tabGucchi
        '
        Me.tabGucchi.BackColor = System.Drawing.Color.Gray
        Me.tabGucchi.Controls.Add(Me.listGucchi)
        Me.tabGucchi.Controls.Add(Me.Panel18)
        Me.tabGucchi.Controls.Add(Me.Panel17)
        Me.tabGucchi.Location = New System.Drawing.Point(4, 25)
        Me.tabGucchi.Margin = New System.Windows.Forms.Padding(4)
        Me.tabGucchi.Name = "tabGucchi"
        Me.tabGucchi.Padding = New System.Windows.Forms.Padding(4)
        Me.tabGucchi.Size = New System.Drawing.Size(254, 205)
        Me.tabGucchi.TabIndex = 1
        Me.tabGucchi.Text = "Gucchi"
        '
        'listGucchi
        '
        Me.listGucchi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.listGucchi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listGucchi.FullRowSelect = True
        Me.listGucchi.GridLines = True
        Me.listGucchi.Location = New System.Drawing.Point(4, 38)
        Me.listGucchi.Margin = New System.Windows.Forms.Padding(4)
        Me.listGucchi.MultiSelect = False
        Me.listGucchi.Name = "listGucchi"
        Me.listGucchi.Size = New System.Drawing.Size(246, 129)
        Me.listGucchi.TabIndex = 2
        Me.listGucchi.UseCompatibleStateImageBehavior = False
        Me.listGucchi.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Material"
        Me.ColumnHeader3.Width = 127
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Rate"
        Me.ColumnHeader4.Width = 56
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.btnValidate)
        Me.Panel18.Controls.Add(Me.txtGucchiRate)
        Me.Panel18.Controls.Add(Me.Label16)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel18.Location = New System.Drawing.Point(4, 167)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(246, 34)
        Me.Panel18.TabIndex = 1
        '
        'btnValidate
        '
        Me.btnValidate.Location = New System.Drawing.Point(164, 2)
        Me.btnValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(93, 26)
        Me.btnValidate.TabIndex = 8
        Me.btnValidate.Text = "&Validate"
        Me.btnValidate.UseVisualStyleBackColor = True
        '
        'txtGucchiRate
        '
        Me.txtGucchiRate.Location = New System.Drawing.Point(59, 4)
        Me.txtGucchiRate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGucchiRate.Name = "txtGucchiRate"
        Me.txtGucchiRate.Size = New System.Drawing.Size(76, 22)
        Me.txtGucchiRate.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(5, 7)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 17)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Rate"
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.txtTotalRate)
        Me.Panel17.Controls.Add(Me.Label15)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(4, 4)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(246, 34)
        Me.Panel17.TabIndex = 0
        '
        'txtTotalRate
        '
        Me.txtTotalRate.Location = New System.Drawing.Point(103, 4)
        Me.txtTotalRate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalRate.Name = "txtTotalRate"
        Me.txtTotalRate.Size = New System.Drawing.Size(132, 22)
        Me.txtTotalRate.TabIndex = 1
        Me.txtTotalRate.Text = "0.00"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(5, 7)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 17)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Total Rate"
        '
        'tabWeaversHistory
        '
        Me.tabWeaversHistory.BackColor = System.Drawing.Color.Gray
        Me.tabWeaversHistory.Location = New System.Drawing.Point(4, 25)
        Me.tabWeaversHistory.Margin = New System.Windows.Forms.Padding(4)
        Me.tabWeaversHistory.Name = "tabWeaversHistory"
        Me.tabWeaversHistory.Size = New System.Drawing.Size(254, 205)
        Me.tabWeaversHistory.TabIndex = 2
        Me.tabWeaversHistory.Text = "Weaver History"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Button19)
        Me.Panel13.Controls.Add(Me.btnfulldetails)
        Me.Panel13.Controls.Add(Me.lblContact)
        Me.Panel13.Controls.Add(Me.lblAddrss)
        Me.Panel13.Controls.Add(Me.lblName)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 224)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(264, 194)
        Me.Panel13.TabIndex = 1
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(-3, 150)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(27, 27)
        Me.Button19.TabIndex = 53
        Me.Button19.Text = ">"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'btnfulldetails
        '
        Me.btnfulldetails.Location = New System.Drawing.Point(92, 169)
        Me.btnfulldetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnfulldetails.Name = "btnfulldetails"
        Me.btnfulldetails.Size = New System.Drawing.Size(141, 25)
        Me.btnfulldetails.TabIndex = 0
        Me.btnfulldetails.Text = "Show Full Details"
        Me.btnfulldetails.UseVisualStyleBackColor = True
        '
        'lblContact
        '
        Me.lblContact.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblContact.Location = New System.Drawing.Point(0, 112)
        Me.lblContact.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(262, 27)
        Me.lblContact.TabIndex = 21
        Me.lblContact.Text = "Contact :"
        Me.lblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddrss
        '
        Me.lblAddrss.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblAddrss.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAddrss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddrss.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblAddrss.Location = New System.Drawing.Point(0, 27)
        Me.lblAddrss.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAddrss.Name = "lblAddrss"
        Me.lblAddrss.Size = New System.Drawing.Size(262, 85)
        Me.lblAddrss.TabIndex = 20
        Me.lblAddrss.Text = "O.S. Detail"
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblName.Location = New System.Drawing.Point(0, 0)
        Me.lblName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(262, 27)
        Me.lblName.TabIndex = 19
        Me.lblName.Text = "Name :"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.TabControl1)
        Me.Panel12.Controls.Add(Me.PictureBox1)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(264, 224)
        Me.Panel12.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 2)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(249, 222)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gray
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(241, 193)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "C.Image"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(233, 185)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Gray
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(241, 193)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contractor Image"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(262, 222)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1591, 48)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Georgia", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Indigo
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1589, 46)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Issue Order"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Issueorder2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1591, 706)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Issueorder2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "sss"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Pnlissuorder.ResumeLayout(False)
        Me.Pnlissuorder.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.panelprint.ResumeLayout(False)
        Me.panelprint.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.tabMaterials.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.tabGucchi.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
