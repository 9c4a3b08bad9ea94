Partial Class purchasematerial
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtchallan = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtinvno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbdate = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbosno = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbOrdno = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtid = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtaddr = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbstt = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbdyrname = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtdyrchno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbmaterial = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbsubmat = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmblot = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbtype = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtqnty = New System.Windows.Forms.TextBox()
        Me.lbltype = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtrate = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtgst = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbltotalrate = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.btnremove = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.listview1 = New System.Windows.Forms.ListView()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnedit = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.chkordr = New System.Windows.Forms.CheckBox()
        Me.Chkopnstk = New System.Windows.Forms.CheckBox()
        Me.chkcolr = New System.Windows.Forms.CheckBox()
        Me.ChkalMtr = New System.Windows.Forms.CheckBox()
        Me.chkalYd = New System.Windows.Forms.CheckBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.lblosno = New System.Windows.Forms.Label()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 40)
        Me.Panel1.TabIndex = 0
        Me.Panel1.Controls.Add(Me.Label1)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1000, 40)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Material Purchase"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Lavender
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 600)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtchallan)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtinvno)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.cmbdate)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.cmbosno)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.cmbOrdno)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.txtid)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtaddr)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.cmbstt)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.cmbdyrname)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.txtdyrchno)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmbmaterial)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cmbsubmat)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.cmblot)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.cmbtype)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtqnty)
        Me.Panel2.Controls.Add(Me.lbltype)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtrate)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtgst)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.lbltotalrate)
        Me.Panel2.Controls.Add(Me.btnadd)
        Me.Panel2.Controls.Add(Me.btnremove)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.listview1)
        Me.Panel2.Controls.Add(Me.ListView2)
        Me.Panel2.Controls.Add(Me.btnsave)
        Me.Panel2.Controls.Add(Me.btnedit)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.Controls.Add(Me.chkordr)
        Me.Panel2.Controls.Add(Me.Chkopnstk)
        Me.Panel2.Controls.Add(Me.chkcolr)
        Me.Panel2.Controls.Add(Me.ChkalMtr)
        Me.Panel2.Controls.Add(Me.chkalYd)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.lblosno)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 17)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Challan No."
        '
        'txtchallan
        '
        Me.txtchallan.Location = New System.Drawing.Point(100, 10)
        Me.txtchallan.Name = "txtchallan"
        Me.txtchallan.Size = New System.Drawing.Size(90, 22)
        Me.txtchallan.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(200, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Invoice No"
        '
        'txtinvno
        '
        Me.txtinvno.Location = New System.Drawing.Point(280, 10)
        Me.txtinvno.Name = "txtinvno"
        Me.txtinvno.Size = New System.Drawing.Size(100, 22)
        Me.txtinvno.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(390, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 17)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Date"
        '
        'cmbdate
        '
        Me.cmbdate.CustomFormat = "dd/MM/yyyy"
        Me.cmbdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbdate.Location = New System.Drawing.Point(430, 10)
        Me.cmbdate.Name = "cmbdate"
        Me.cmbdate.Size = New System.Drawing.Size(110, 22)
        Me.cmbdate.TabIndex = 8
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(550, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 17)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "IPO No"
        '
        'cmbosno
        '
        Me.cmbosno.Location = New System.Drawing.Point(610, 10)
        Me.cmbosno.Name = "cmbosno"
        Me.cmbosno.Size = New System.Drawing.Size(120, 24)
        Me.cmbosno.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(740, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 17)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Order No"
        '
        'cmbOrdno
        '
        Me.cmbOrdno.Location = New System.Drawing.Point(810, 10)
        Me.cmbOrdno.Name = "cmbOrdno"
        Me.cmbOrdno.Size = New System.Drawing.Size(100, 24)
        Me.cmbOrdno.TabIndex = 12
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 17)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Supplier"
        '
        'txtid
        '
        Me.txtid.Location = New System.Drawing.Point(100, 45)
        Me.txtid.Name = "txtid"
        Me.txtid.Size = New System.Drawing.Size(150, 24)
        Me.txtid.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(260, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 17)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Address"
        '
        'txtaddr
        '
        Me.txtaddr.Location = New System.Drawing.Point(330, 45)
        Me.txtaddr.Name = "txtaddr"
        Me.txtaddr.Size = New System.Drawing.Size(300, 22)
        Me.txtaddr.TabIndex = 16
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(640, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 17)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "State"
        '
        'cmbstt
        '
        Me.cmbstt.Location = New System.Drawing.Point(690, 45)
        Me.cmbstt.Name = "cmbstt"
        Me.cmbstt.Size = New System.Drawing.Size(100, 24)
        Me.cmbstt.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(800, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 17)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Dyer"
        '
        'cmbdyrname
        '
        Me.cmbdyrname.Location = New System.Drawing.Point(850, 45)
        Me.cmbdyrname.Name = "cmbdyrname"
        Me.cmbdyrname.Size = New System.Drawing.Size(120, 24)
        Me.cmbdyrname.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(800, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 17)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Dyer Ch.No"
        Me.Label18.Visible = False
        '
        'txtdyrchno
        '
        Me.txtdyrchno.Location = New System.Drawing.Point(880, 80)
        Me.txtdyrchno.Name = "txtdyrchno"
        Me.txtdyrchno.Size = New System.Drawing.Size(90, 22)
        Me.txtdyrchno.TabIndex = 22
        Me.txtdyrchno.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Material"
        '
        'cmbmaterial
        '
        Me.cmbmaterial.Location = New System.Drawing.Point(100, 80)
        Me.cmbmaterial.Name = "cmbmaterial"
        Me.cmbmaterial.Size = New System.Drawing.Size(150, 24)
        Me.cmbmaterial.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(260, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 17)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Sub Material"
        '
        'cmbsubmat
        '
        Me.cmbsubmat.Location = New System.Drawing.Point(350, 80)
        Me.cmbsubmat.Name = "cmbsubmat"
        Me.cmbsubmat.Size = New System.Drawing.Size(150, 24)
        Me.cmbsubmat.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(510, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 17)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Lot No"
        '
        'cmblot
        '
        Me.cmblot.Location = New System.Drawing.Point(570, 80)
        Me.cmblot.Name = "cmblot"
        Me.cmblot.Size = New System.Drawing.Size(90, 24)
        Me.cmblot.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(670, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 17)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Type"
        '
        'cmbtype
        '
        Me.cmbtype.Items.AddRange(New Object() {"Kg.", "Pcs.", "Ltr.", "Mtr."})
        Me.cmbtype.Location = New System.Drawing.Point(710, 80)
        Me.cmbtype.Name = "cmbtype"
        Me.cmbtype.Size = New System.Drawing.Size(70, 24)
        Me.cmbtype.TabIndex = 30
        Me.cmbtype.Text = "Kg."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 118)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 17)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Quantity"
        '
        'txtqnty
        '
        Me.txtqnty.Location = New System.Drawing.Point(100, 115)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(90, 22)
        Me.txtqnty.TabIndex = 32
        '
        'lbltype
        '
        Me.lbltype.AutoSize = True
        Me.lbltype.Location = New System.Drawing.Point(195, 118)
        Me.lbltype.Name = "lbltype"
        Me.lbltype.Size = New System.Drawing.Size(40, 17)
        Me.lbltype.TabIndex = 33
        Me.lbltype.Text = "Kg."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(260, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 17)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Rate"
        '
        'txtrate
        '
        Me.txtrate.Location = New System.Drawing.Point(300, 115)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(80, 22)
        Me.txtrate.TabIndex = 35
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(390, 118)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 17)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "GST %"
        '
        'txtgst
        '
        Me.txtgst.Location = New System.Drawing.Point(440, 115)
        Me.txtgst.Name = "txtgst"
        Me.txtgst.Size = New System.Drawing.Size(60, 22)
        Me.txtgst.TabIndex = 37
        Me.txtgst.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(510, 118)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 17)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Total"
        '
        'lbltotalrate
        '
        Me.lbltotalrate.AutoSize = True
        Me.lbltotalrate.Location = New System.Drawing.Point(560, 118)
        Me.lbltotalrate.Name = "lbltotalrate"
        Me.lbltotalrate.Size = New System.Drawing.Size(100, 17)
        Me.lbltotalrate.TabIndex = 39
        Me.lbltotalrate.Text = "0"
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(680, 112)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(85, 28)
        Me.btnadd.TabIndex = 40
        Me.btnadd.Text = "&Add"
        '
        'btnremove
        '
        Me.btnremove.Location = New System.Drawing.Point(770, 112)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(85, 28)
        Me.btnremove.TabIndex = 41
        Me.btnremove.Text = "&Remove"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(300, 380)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(300, 90)
        Me.Panel4.TabIndex = 42
        Me.Panel4.Visible = False
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.TextBox1)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(280, 17)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Materials with stock up to"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Qnty"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(80, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 45
        '
        'listview1
        '
        Me.listview1.FullRowSelect = True
        Me.listview1.GridLines = True
        Me.listview1.HideSelection = False
        Me.listview1.UseCompatibleStateImageBehavior = False
        Me.listview1.View = System.Windows.Forms.View.Details
        Me.listview1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader8, Me.ColumnHeader15, Me.ColumnHeader17})
        Me.listview1.Location = New System.Drawing.Point(10, 150)
        Me.listview1.Name = "listview1"
        Me.listview1.Size = New System.Drawing.Size(960, 200)
        Me.listview1.TabIndex = 46
        '
        'ListView2
        '
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HideSelection = False
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader16, Me.ColumnHeader18, Me.ColumnHeader20, Me.ColumnHeader21})
        Me.ListView2.Location = New System.Drawing.Point(10, 360)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(960, 150)
        Me.ListView2.TabIndex = 47
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(10, 520)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(100, 30)
        Me.btnsave.TabIndex = 48
        Me.btnsave.Text = "&Save"
        '
        'btnedit
        '
        Me.btnedit.Location = New System.Drawing.Point(116, 520)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(100, 30)
        Me.btnedit.TabIndex = 49
        Me.btnedit.Text = "&Edit"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(222, 520)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 30)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "Pur. &Ledger"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(328, 520)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 30)
        Me.Button3.TabIndex = 51
        Me.Button3.Text = "Pur. Re&gister"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(434, 520)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 30)
        Me.Button2.TabIndex = 52
        Me.Button2.Text = "Material &Order"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(540, 520)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 30)
        Me.Button4.TabIndex = 53
        Me.Button4.Text = "&Print Bill"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(646, 520)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 30)
        Me.Button5.TabIndex = 54
        Me.Button5.Text = "Create &Item"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(752, 520)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 30)
        Me.Button6.TabIndex = 55
        Me.Button6.Text = "Add &Supplier"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(858, 520)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(100, 30)
        Me.btnclose.TabIndex = 56
        Me.btnclose.Text = "&Close"
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(10, 560)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 30)
        Me.Panel3.TabIndex = 57
        Me.Panel3.Visible = False
        Me.Panel3.Controls.Add(Me.ListView3)
        Me.Panel3.Controls.Add(Me.ListView4)
        '
        'ListView3
        '
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.HideSelection = False
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader19})
        Me.ListView3.Location = New System.Drawing.Point(0, 0)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(200, 30)
        Me.ListView3.TabIndex = 58
        '
        'ListView4
        '
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.HideSelection = False
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27})
        Me.ListView4.Location = New System.Drawing.Point(200, 0)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(200, 30)
        Me.ListView4.TabIndex = 59
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(420, 560)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(30, 25)
        Me.Button7.TabIndex = 60
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(452, 560)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(30, 25)
        Me.Button8.TabIndex = 61
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(484, 560)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(30, 25)
        Me.Button9.TabIndex = 62
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(516, 560)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(30, 25)
        Me.Button10.TabIndex = 63
        Me.Button10.Visible = False
        '
        'chkordr
        '
        Me.chkordr.AutoSize = True
        Me.chkordr.Location = New System.Drawing.Point(548, 560)
        Me.chkordr.Name = "chkordr"
        Me.chkordr.Size = New System.Drawing.Size(20, 20)
        Me.chkordr.TabIndex = 64
        Me.chkordr.Visible = False
        '
        'Chkopnstk
        '
        Me.Chkopnstk.AutoSize = True
        Me.Chkopnstk.Location = New System.Drawing.Point(570, 560)
        Me.Chkopnstk.Name = "Chkopnstk"
        Me.Chkopnstk.Size = New System.Drawing.Size(20, 20)
        Me.Chkopnstk.TabIndex = 65
        Me.Chkopnstk.Visible = False
        '
        'chkcolr
        '
        Me.chkcolr.AutoSize = True
        Me.chkcolr.Location = New System.Drawing.Point(592, 560)
        Me.chkcolr.Name = "chkcolr"
        Me.chkcolr.Size = New System.Drawing.Size(20, 20)
        Me.chkcolr.TabIndex = 66
        Me.chkcolr.Visible = False
        '
        'ChkalMtr
        '
        Me.ChkalMtr.AutoSize = True
        Me.ChkalMtr.Location = New System.Drawing.Point(614, 560)
        Me.ChkalMtr.Name = "ChkalMtr"
        Me.ChkalMtr.Size = New System.Drawing.Size(20, 20)
        Me.ChkalMtr.TabIndex = 67
        Me.ChkalMtr.Visible = False
        '
        'chkalYd
        '
        Me.chkalYd.AutoSize = True
        Me.chkalYd.Location = New System.Drawing.Point(636, 560)
        Me.chkalYd.Name = "chkalYd"
        Me.chkalYd.Size = New System.Drawing.Size(20, 20)
        Me.chkalYd.TabIndex = 68
        Me.chkalYd.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(658, 560)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(20, 20)
        Me.RadioButton2.TabIndex = 69
        Me.RadioButton2.Visible = False
        '
        'lblosno
        '
        Me.lblosno.AutoSize = True
        Me.lblosno.Location = New System.Drawing.Point(680, 560)
        Me.lblosno.Name = "lblosno"
        Me.lblosno.Size = New System.Drawing.Size(20, 17)
        Me.lblosno.TabIndex = 70
        Me.lblosno.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Material"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Sub Material"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Quantity"
        Me.ColumnHeader3.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Rate"
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Total"
        Me.ColumnHeader5.Width = 90
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "GST %"
        Me.ColumnHeader6.Width = 60
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Lot No"
        Me.ColumnHeader8.Width = 80
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "IPO No"
        Me.ColumnHeader15.Width = 90
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Order No"
        Me.ColumnHeader17.Width = 90
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Ord.Qnt"
        Me.ColumnHeader11.Width = 80
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Rec.Qnt"
        Me.ColumnHeader12.Width = 80
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Material"
        Me.ColumnHeader13.Width = 150
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Sub Material"
        Me.ColumnHeader14.Width = 150
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Order No"
        Me.ColumnHeader16.Width = 90
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Supplier"
        Me.ColumnHeader18.Width = 120
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "IPO No"
        Me.ColumnHeader20.Width = 90
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = ""
        Me.ColumnHeader21.Width = 60
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Material"
        Me.ColumnHeader7.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Sub Material"
        Me.ColumnHeader9.Width = 100
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Quantity"
        Me.ColumnHeader10.Width = 80
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Lot No"
        Me.ColumnHeader19.Width = 80
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = ""
        Me.ColumnHeader22.Width = 80
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = ""
        Me.ColumnHeader23.Width = 80
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = ""
        Me.ColumnHeader24.Width = 80
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = ""
        Me.ColumnHeader25.Width = 80
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = ""
        Me.ColumnHeader26.Width = 80
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = ""
        Me.ColumnHeader27.Width = 80
        '
        'purchasematerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "purchasematerial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material Purchase"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
