Partial Class PakingList
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btnNextGen = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbcomp = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbPackingInfo = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbBuyerCode = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtfinaldestination = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtportofdischarge = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtportofloading = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtvesselfilghtno = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtCountryOfFinal = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtCountryOfOrgin = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtPlaceOfReceipt = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPreCarriageBy = New System.Windows.Forms.TextBox()
        Me.txtNotifyAddress = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.btnNextPacking = New System.Windows.Forms.Button()
        Me.btnPrevPacking = New System.Windows.Forms.Button()
        Me.btnSaveBuyerInfo = New System.Windows.Forms.Button()
        Me.btnShowBuyerInfo = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtKindsOfPackage = New System.Windows.Forms.TextBox()
        Me.txtDescriptionOfGoods = New System.Windows.Forms.TextBox()
        Me.txtMarksNo = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTermOfPayment = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtExporterRef = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtBuyerIfOther = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtConsignee = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtExporter = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.LoadPacking = New System.Windows.Forms.ListView()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PackingList = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtpc = New System.Windows.Forms.TextBox()
        Me.txtstkqnt = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtlen = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtsno = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Labeltno = New System.Windows.Forms.Label()
        Me.Txtchgordr = New System.Windows.Forms.TextBox()
        Me.txtshape = New System.Windows.Forms.ComboBox()
        Me.txtsize = New System.Windows.Forms.ComboBox()
        Me.txtcolor = New System.Windows.Forms.ComboBox()
        Me.txtdesign = New System.Windows.Forms.ComboBox()
        Me.txtquality = New System.Windows.Forms.ComboBox()
        Me.txtcarpetno = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Onlysiz = New System.Windows.Forms.CheckBox()
        Me.Panellable = New System.Windows.Forms.Panel()
        Me.lblsize = New System.Windows.Forms.Label()
        Me.lblcolor = New System.Windows.Forms.Label()
        Me.lbldsg = New System.Windows.Forms.Label()
        Me.lblqlty = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.labLengthType = New System.Windows.Forms.Label()
        Me.txtOrderNo = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LabelQuantity = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.labelNoOfCarton = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtWt = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtGrWt = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBaleNo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txthsn = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.cmbln = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cmbstdsiz = New System.Windows.Forms.ComboBox()
        Me.txtsizz = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtratt = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.btncanceldata = New System.Windows.Forms.Button()
        Me.btnpanelSave = New System.Windows.Forms.Button()
        Me.txtchallan = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.cmbdat = New System.Windows.Forms.DateTimePicker()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtnameid = New System.Windows.Forms.ComboBox()
        Me.txtcno = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbacarpetno = New System.Windows.Forms.Label()
        Me.cmbyearcod = New System.Windows.Forms.ComboBox()
        Me.stocks = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.labTotalPcs = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.labTotalNoOfCartons = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbdgnn = New System.Windows.Forms.ComboBox()
        Me.cmbqltyy = New System.Windows.Forms.ComboBox()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.txtcd = New System.Windows.Forms.TextBox()
        Me.txtyer = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.currat = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.byrcod = New System.Windows.Forms.ComboBox()
        Me.cmbEURO = New System.Windows.Forms.ComboBox()
        Me.cmbFOB = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbOrderSheetNo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtpakno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Orddat = New System.Windows.Forms.TextBox()
        Me.Pkdat = New System.Windows.Forms.TextBox()
        Me.dtpPackingDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpOrderDate = New System.Windows.Forms.DateTimePicker()
        Me.cmbosno = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cmbbilno = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.cmbszz = New System.Windows.Forms.ComboBox()
        Me.cmbcolr = New System.Windows.Forms.ComboBox()
        Me.chbCreateProformaInvoiceOnly = New System.Windows.Forms.CheckBox()
        Me.rbnWithoutStock = New System.Windows.Forms.RadioButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmbccno = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.rbnSelectedOrderNo = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.rdFinishedStock = New System.Windows.Forms.RadioButton()
        Me.rbnRawStock = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panellable.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.head_lilian
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1392, 853)
        Me.Panel2.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1389, 816)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1381, 787)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1373, 749)
        Me.Panel4.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.Button19)
        Me.Panel3.Controls.Add(Me.Button18)
        Me.Panel3.Controls.Add(Me.Button17)
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.btnNextGen)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(4, 753)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1373, 30)
        Me.Panel3.TabIndex = 0
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(647, 2)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(155, 28)
        Me.Button20.TabIndex = 7
        Me.Button20.Text = "&Edit Packing Det."
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(955, 2)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(152, 28)
        Me.Button19.TabIndex = 6
        Me.Button19.Text = "&Edit Packing Gen"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(800, 2)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(156, 28)
        Me.Button18.TabIndex = 5
        Me.Button18.Text = "&Edit Packing Inf."
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(453, 0)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(146, 28)
        Me.Button17.TabIndex = 4
        Me.Button17.Text = "&Edit Invoice"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(258, 0)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(146, 28)
        Me.Button12.TabIndex = 3
        Me.Button12.Text = "&Invoice"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(100, 0)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 28)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "Next >>"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'btnNextGen
        '
        Me.btnNextGen.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNextGen.Enabled = False
        Me.btnNextGen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextGen.Location = New System.Drawing.Point(0, 0)
        Me.btnNextGen.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNextGen.Name = "btnNextGen"
        Me.btnNextGen.Size = New System.Drawing.Size(100, 28)
        Me.btnNextGen.TabIndex = 1
        Me.btnNextGen.Text = "<< Prev"
        Me.btnNextGen.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1271, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.cmbcomp)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.cmbPackingInfo)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.cmbBuyerCode)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtfinaldestination)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.txtportofdischarge)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.txtportofloading)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtvesselfilghtno)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.txtCountryOfFinal)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.txtCountryOfOrgin)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.txtPlaceOfReceipt)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.txtPreCarriageBy)
        Me.TabPage2.Controls.Add(Me.txtNotifyAddress)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.txtKindsOfPackage)
        Me.TabPage2.Controls.Add(Me.txtDescriptionOfGoods)
        Me.TabPage2.Controls.Add(Me.txtMarksNo)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.txtTermOfPayment)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.txtExporterRef)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.txtBuyerIfOther)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.txtConsignee)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.txtExporter)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1381, 787)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Packing Info"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(89, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Company"
        '
        'cmbcomp
        '
        Me.cmbcomp.FormattingEnabled = True
        Me.cmbcomp.Items.AddRange(New Object() {"MIDEREX COLLECTIONS", "TORTANOR RUGS"})
        Me.cmbcomp.Location = New System.Drawing.Point(174, 16)
        Me.cmbcomp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbcomp.Name = "cmbcomp"
        Me.cmbcomp.Size = New System.Drawing.Size(236, 24)
        Me.cmbcomp.TabIndex = 90
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(647, 23)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(106, 17)
        Me.Label37.TabIndex = 89
        Me.Label37.Text = "Packing List No"
        '
        'cmbPackingInfo
        '
        Me.cmbPackingInfo.Enabled = False
        Me.cmbPackingInfo.FormattingEnabled = True
        Me.cmbPackingInfo.Location = New System.Drawing.Point(763, 20)
        Me.cmbPackingInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPackingInfo.Name = "cmbPackingInfo"
        Me.cmbPackingInfo.Size = New System.Drawing.Size(242, 24)
        Me.cmbPackingInfo.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(84, 52)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 17)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "Buyer Code"
        '
        'cmbBuyerCode
        '
        Me.cmbBuyerCode.FormattingEnabled = True
        Me.cmbBuyerCode.Location = New System.Drawing.Point(174, 49)
        Me.cmbBuyerCode.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbBuyerCode.Name = "cmbBuyerCode"
        Me.cmbBuyerCode.Size = New System.Drawing.Size(281, 24)
        Me.cmbBuyerCode.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(642, 368)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 17)
        Me.Label15.TabIndex = 85
        Me.Label15.Text = "Final Destination"
        '
        'txtfinaldestination
        '
        Me.txtfinaldestination.Location = New System.Drawing.Point(764, 364)
        Me.txtfinaldestination.Margin = New System.Windows.Forms.Padding(4)
        Me.txtfinaldestination.Name = "txtfinaldestination"
        Me.txtfinaldestination.Size = New System.Drawing.Size(283, 22)
        Me.txtfinaldestination.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(60, 368)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(121, 17)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "Port Of Discharge"
        '
        'txtportofdischarge
        '
        Me.txtportofdischarge.Location = New System.Drawing.Point(196, 364)
        Me.txtportofdischarge.Margin = New System.Windows.Forms.Padding(4)
        Me.txtportofdischarge.Name = "txtportofdischarge"
        Me.txtportofdischarge.Size = New System.Drawing.Size(276, 22)
        Me.txtportofdischarge.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(648, 336)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 17)
        Me.Label18.TabIndex = 83
        Me.Label18.Text = "Port Of Loading"
        '
        'txtportofloading
        '
        Me.txtportofloading.Location = New System.Drawing.Point(764, 332)
        Me.txtportofloading.Margin = New System.Windows.Forms.Padding(4)
        Me.txtportofloading.Name = "txtportofloading"
        Me.txtportofloading.Size = New System.Drawing.Size(283, 22)
        Me.txtportofloading.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(64, 336)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(114, 17)
        Me.Label20.TabIndex = 82
        Me.Label20.Text = "Vessel/Flight No."
        '
        'txtvesselfilghtno
        '
        Me.txtvesselfilghtno.Location = New System.Drawing.Point(196, 332)
        Me.txtvesselfilghtno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtvesselfilghtno.Name = "txtvesselfilghtno"
        Me.txtvesselfilghtno.Size = New System.Drawing.Size(276, 22)
        Me.txtvesselfilghtno.TabIndex = 9
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(572, 304)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(185, 17)
        Me.Label46.TabIndex = 81
        Me.Label46.Text = "Country Of Final Destination"
        '
        'txtCountryOfFinal
        '
        Me.txtCountryOfFinal.Location = New System.Drawing.Point(764, 300)
        Me.txtCountryOfFinal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCountryOfFinal.Name = "txtCountryOfFinal"
        Me.txtCountryOfFinal.Size = New System.Drawing.Size(283, 22)
        Me.txtCountryOfFinal.TabIndex = 13
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(23, 304)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(161, 17)
        Me.Label47.TabIndex = 80
        Me.Label47.Text = "Cntry Of Orgn Of Goods"
        '
        'txtCountryOfOrgin
        '
        Me.txtCountryOfOrgin.Location = New System.Drawing.Point(196, 300)
        Me.txtCountryOfOrgin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCountryOfOrgin.Name = "txtCountryOfOrgin"
        Me.txtCountryOfOrgin.Size = New System.Drawing.Size(276, 22)
        Me.txtCountryOfOrgin.TabIndex = 8
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(549, 272)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(208, 17)
        Me.Label48.TabIndex = 79
        Me.Label48.Text = "Place Of Receipt By Pre-Carrier"
        '
        'txtPlaceOfReceipt
        '
        Me.txtPlaceOfReceipt.Location = New System.Drawing.Point(764, 268)
        Me.txtPlaceOfReceipt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlaceOfReceipt.Name = "txtPlaceOfReceipt"
        Me.txtPlaceOfReceipt.Size = New System.Drawing.Size(283, 22)
        Me.txtPlaceOfReceipt.TabIndex = 12
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(75, 272)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(90, 17)
        Me.Label49.TabIndex = 75
        Me.Label49.Text = "Transport By"
        '
        'txtPreCarriageBy
        '
        Me.txtPreCarriageBy.Location = New System.Drawing.Point(196, 268)
        Me.txtPreCarriageBy.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreCarriageBy.Name = "txtPreCarriageBy"
        Me.txtPreCarriageBy.Size = New System.Drawing.Size(276, 22)
        Me.txtPreCarriageBy.TabIndex = 7
        '
        'txtNotifyAddress
        '
        Me.txtNotifyAddress.Location = New System.Drawing.Point(764, 213)
        Me.txtNotifyAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNotifyAddress.Multiline = True
        Me.txtNotifyAddress.Name = "txtNotifyAddress"
        Me.txtNotifyAddress.Size = New System.Drawing.Size(352, 41)
        Me.txtNotifyAddress.TabIndex = 6
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(634, 217)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(100, 17)
        Me.Label45.TabIndex = 67
        Me.Label45.Text = "Notify Address"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Button21)
        Me.Panel5.Controls.Add(Me.Button16)
        Me.Panel5.Controls.Add(Me.btnNextPacking)
        Me.Panel5.Controls.Add(Me.btnPrevPacking)
        Me.Panel5.Controls.Add(Me.btnSaveBuyerInfo)
        Me.Panel5.Controls.Add(Me.btnShowBuyerInfo)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(4, 739)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1373, 44)
        Me.Panel5.TabIndex = 66
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.Purple
        Me.Button21.Location = New System.Drawing.Point(632, 5)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(153, 34)
        Me.Button21.TabIndex = 2
        Me.Button21.Text = "Rate Setting"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.Maroon
        Me.Button16.Location = New System.Drawing.Point(999, 5)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(195, 34)
        Me.Button16.TabIndex = 3
        Me.Button16.Text = "Save Packinglist"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'btnNextPacking
        '
        Me.btnNextPacking.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNextPacking.Location = New System.Drawing.Point(100, 0)
        Me.btnNextPacking.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNextPacking.Name = "btnNextPacking"
        Me.btnNextPacking.Size = New System.Drawing.Size(100, 42)
        Me.btnNextPacking.TabIndex = 5
        Me.btnNextPacking.Text = "Next >>"
        Me.btnNextPacking.UseVisualStyleBackColor = True
        '
        'btnPrevPacking
        '
        Me.btnPrevPacking.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrevPacking.Location = New System.Drawing.Point(0, 0)
        Me.btnPrevPacking.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrevPacking.Name = "btnPrevPacking"
        Me.btnPrevPacking.Size = New System.Drawing.Size(100, 42)
        Me.btnPrevPacking.TabIndex = 6
        Me.btnPrevPacking.Text = "<< Prev"
        Me.btnPrevPacking.UseVisualStyleBackColor = True
        '
        'btnSaveBuyerInfo
        '
        Me.btnSaveBuyerInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveBuyerInfo.ForeColor = System.Drawing.Color.Purple
        Me.btnSaveBuyerInfo.Location = New System.Drawing.Point(443, 5)
        Me.btnSaveBuyerInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveBuyerInfo.Name = "btnSaveBuyerInfo"
        Me.btnSaveBuyerInfo.Size = New System.Drawing.Size(153, 34)
        Me.btnSaveBuyerInfo.TabIndex = 0
        Me.btnSaveBuyerInfo.Text = "Save Buyer Info"
        Me.btnSaveBuyerInfo.UseVisualStyleBackColor = True
        '
        'btnShowBuyerInfo
        '
        Me.btnShowBuyerInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowBuyerInfo.ForeColor = System.Drawing.Color.Purple
        Me.btnShowBuyerInfo.Location = New System.Drawing.Point(258, 5)
        Me.btnShowBuyerInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnShowBuyerInfo.Name = "btnShowBuyerInfo"
        Me.btnShowBuyerInfo.Size = New System.Drawing.Size(153, 34)
        Me.btnShowBuyerInfo.TabIndex = 1
        Me.btnShowBuyerInfo.Text = "Show Buyer Info"
        Me.btnShowBuyerInfo.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Location = New System.Drawing.Point(1271, 0)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 42)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtKindsOfPackage
        '
        Me.txtKindsOfPackage.Location = New System.Drawing.Point(405, 462)
        Me.txtKindsOfPackage.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKindsOfPackage.Multiline = True
        Me.txtKindsOfPackage.Name = "txtKindsOfPackage"
        Me.txtKindsOfPackage.Size = New System.Drawing.Size(289, 54)
        Me.txtKindsOfPackage.TabIndex = 17
        '
        'txtDescriptionOfGoods
        '
        Me.txtDescriptionOfGoods.Location = New System.Drawing.Point(755, 462)
        Me.txtDescriptionOfGoods.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescriptionOfGoods.Multiline = True
        Me.txtDescriptionOfGoods.Name = "txtDescriptionOfGoods"
        Me.txtDescriptionOfGoods.Size = New System.Drawing.Size(289, 54)
        Me.txtDescriptionOfGoods.TabIndex = 18
        '
        'txtMarksNo
        '
        Me.txtMarksNo.Location = New System.Drawing.Point(51, 462)
        Me.txtMarksNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMarksNo.Multiline = True
        Me.txtMarksNo.Name = "txtMarksNo"
        Me.txtMarksNo.Size = New System.Drawing.Size(289, 54)
        Me.txtMarksNo.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(405, 442)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(129, 17)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = " Kinds of Packages"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(755, 442)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(144, 17)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "Description Of Goods"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(51, 442)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 17)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "Marks && Nos"
        '
        'txtTermOfPayment
        '
        Me.txtTermOfPayment.Location = New System.Drawing.Point(237, 396)
        Me.txtTermOfPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTermOfPayment.Name = "txtTermOfPayment"
        Me.txtTermOfPayment.Size = New System.Drawing.Size(809, 22)
        Me.txtTermOfPayment.TabIndex = 11
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(37, 400)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(194, 17)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Terms Of Delivery && Payment"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(658, -245)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 17)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Vessel/Flight No."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(658, -284)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(185, 17)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Country Of Final Destination"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(658, -206)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(208, 17)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Place Of Receipt By Pre-Carrier"
        '
        'txtExporterRef
        '
        Me.txtExporterRef.Location = New System.Drawing.Point(763, 167)
        Me.txtExporterRef.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExporterRef.Multiline = True
        Me.txtExporterRef.Name = "txtExporterRef"
        Me.txtExporterRef.Size = New System.Drawing.Size(352, 41)
        Me.txtExporterRef.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(664, 171)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 17)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Remark"
        '
        'txtBuyerIfOther
        '
        Me.txtBuyerIfOther.Location = New System.Drawing.Point(763, 85)
        Me.txtBuyerIfOther.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBuyerIfOther.Multiline = True
        Me.txtBuyerIfOther.Name = "txtBuyerIfOther"
        Me.txtBuyerIfOther.Size = New System.Drawing.Size(352, 74)
        Me.txtBuyerIfOther.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(584, 89)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(173, 34)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Buyer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(If Other Than Consignee)"
        '
        'txtConsignee
        '
        Me.txtConsignee.Location = New System.Drawing.Point(174, 167)
        Me.txtConsignee.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConsignee.Multiline = True
        Me.txtConsignee.Name = "txtConsignee"
        Me.txtConsignee.Size = New System.Drawing.Size(345, 74)
        Me.txtConsignee.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(91, 171)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 17)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Consignee"
        '
        'txtExporter
        '
        Me.txtExporter.Location = New System.Drawing.Point(174, 85)
        Me.txtExporter.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExporter.Multiline = True
        Me.txtExporter.Name = "txtExporter"
        Me.txtExporter.Size = New System.Drawing.Size(345, 74)
        Me.txtExporter.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(105, 89)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Exporter"
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage3.Controls.Add(Me.Panel11)
        Me.TabPage3.Controls.Add(Me.Panel10)
        Me.TabPage3.Controls.Add(Me.Panel9)
        Me.TabPage3.Controls.Add(Me.Panel8)
        Me.TabPage3.Controls.Add(Me.Panel7)
        Me.TabPage3.Controls.Add(Me.Panel6)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1381, 787)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Packing Details"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Panel14)
        Me.Panel11.Controls.Add(Me.Panel13)
        Me.Panel11.Controls.Add(Me.PackingList)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 462)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1381, 267)
        Me.Panel11.TabIndex = 15
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel14.Controls.Add(Me.GroupBox1)
        Me.Panel14.Location = New System.Drawing.Point(848, 5)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(302, 213)
        Me.Panel14.TabIndex = 119
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.Button14)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(19, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(265, 200)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Print By :"
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button13.Location = New System.Drawing.Point(193, 37)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(73, 26)
        Me.Button13.TabIndex = 108
        Me.Button13.Text = "Cancel"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button14.Location = New System.Drawing.Point(193, 2)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(72, 26)
        Me.Button14.TabIndex = 109
        Me.Button14.Text = "Print"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(160, 139)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(93, 21)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "With Inv."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Enabled = False
        Me.RadioButton6.Location = New System.Drawing.Point(35, 166)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(118, 21)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "Weight Print"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(35, 23)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(117, 21)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Packing List"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Enabled = False
        Me.RadioButton4.Location = New System.Drawing.Point(35, 138)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(117, 21)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "II Type Print"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(35, 80)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(135, 21)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "With Bell Total"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(35, 52)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(136, 21)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Serial No.Wise"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Enabled = False
        Me.RadioButton1.Location = New System.Drawing.Point(35, 108)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(184, 21)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "Carpet No.Wise (Pur)"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.LoadPacking)
        Me.Panel13.Location = New System.Drawing.Point(448, -5)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(368, 193)
        Me.Panel13.TabIndex = 118
        Me.Panel13.Visible = False
        '
        'LoadPacking
        '
        Me.LoadPacking.BackColor = System.Drawing.SystemColors.Window
        Me.LoadPacking.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader23})
        Me.LoadPacking.FullRowSelect = True
        Me.LoadPacking.Location = New System.Drawing.Point(12, 9)
        Me.LoadPacking.Margin = New System.Windows.Forms.Padding(4)
        Me.LoadPacking.Name = "LoadPacking"
        Me.LoadPacking.Size = New System.Drawing.Size(343, 180)
        Me.LoadPacking.TabIndex = 1
        Me.LoadPacking.UseCompatibleStateImageBehavior = False
        Me.LoadPacking.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Packing List No."
        Me.ColumnHeader21.Width = 153
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Order Sheet No."
        Me.ColumnHeader23.Width = 109
        '
        'PackingList
        '
        Me.PackingList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader25, Me.ColumnHeader27, Me.ColumnHeader29, Me.ColumnHeader30})
        Me.PackingList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PackingList.FullRowSelect = True
        Me.PackingList.Location = New System.Drawing.Point(0, 0)
        Me.PackingList.Margin = New System.Windows.Forms.Padding(4)
        Me.PackingList.MultiSelect = False
        Me.PackingList.Name = "PackingList"
        Me.PackingList.Size = New System.Drawing.Size(1381, 267)
        Me.PackingList.TabIndex = 35
        Me.PackingList.UseCompatibleStateImageBehavior = False
        Me.PackingList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Bale No."
        Me.ColumnHeader6.Width = 79
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Quality"
        Me.ColumnHeader7.Width = 86
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Design"
        Me.ColumnHeader8.Width = 66
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Color"
        Me.ColumnHeader9.Width = 73
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Size"
        Me.ColumnHeader10.Width = 72
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Carpet No."
        Me.ColumnHeader11.Width = 89
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Length"
        Me.ColumnHeader12.Width = 72
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Quantity"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Shape"
        Me.ColumnHeader14.Width = 73
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Chg.Order"
        Me.ColumnHeader15.Width = 71
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Gross Wt."
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Net Wt."
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Rate"
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Order No"
        Me.ColumnHeader19.Width = 100
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "LengthType"
        Me.ColumnHeader25.Width = 0
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "tno"
        Me.ColumnHeader27.Width = 0
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Description"
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "S.No"
        Me.ColumnHeader30.Width = 30
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label68)
        Me.Panel10.Controls.Add(Me.txtpc)
        Me.Panel10.Controls.Add(Me.txtstkqnt)
        Me.Panel10.Controls.Add(Me.txtRate)
        Me.Panel10.Controls.Add(Me.Label66)
        Me.Panel10.Controls.Add(Me.Label44)
        Me.Panel10.Controls.Add(Me.txtlen)
        Me.Panel10.Controls.Add(Me.Label65)
        Me.Panel10.Controls.Add(Me.txtsno)
        Me.Panel10.Controls.Add(Me.Label55)
        Me.Panel10.Controls.Add(Me.TextBox2)
        Me.Panel10.Controls.Add(Me.Label54)
        Me.Panel10.Controls.Add(Me.Label53)
        Me.Panel10.Controls.Add(Me.TextBox1)
        Me.Panel10.Controls.Add(Me.Label52)
        Me.Panel10.Controls.Add(Me.Labeltno)
        Me.Panel10.Controls.Add(Me.Txtchgordr)
        Me.Panel10.Controls.Add(Me.txtshape)
        Me.Panel10.Controls.Add(Me.txtsize)
        Me.Panel10.Controls.Add(Me.txtcolor)
        Me.Panel10.Controls.Add(Me.txtdesign)
        Me.Panel10.Controls.Add(Me.txtquality)
        Me.Panel10.Controls.Add(Me.txtcarpetno)
        Me.Panel10.Controls.Add(Me.Label38)
        Me.Panel10.Controls.Add(Me.Onlysiz)
        Me.Panel10.Controls.Add(Me.Panellable)
        Me.Panel10.Controls.Add(Me.labLengthType)
        Me.Panel10.Controls.Add(Me.txtOrderNo)
        Me.Panel10.Controls.Add(Me.Label25)
        Me.Panel10.Controls.Add(Me.LabelQuantity)
        Me.Panel10.Controls.Add(Me.Label42)
        Me.Panel10.Controls.Add(Me.labelNoOfCarton)
        Me.Panel10.Controls.Add(Me.Label40)
        Me.Panel10.Controls.Add(Me.Button8)
        Me.Panel10.Controls.Add(Me.Button7)
        Me.Panel10.Controls.Add(Me.Label35)
        Me.Panel10.Controls.Add(Me.Label34)
        Me.Panel10.Controls.Add(Me.txtWt)
        Me.Panel10.Controls.Add(Me.Label32)
        Me.Panel10.Controls.Add(Me.txtGrWt)
        Me.Panel10.Controls.Add(Me.Label31)
        Me.Panel10.Controls.Add(Me.txtBaleNo)
        Me.Panel10.Controls.Add(Me.Label30)
        Me.Panel10.Controls.Add(Me.Label29)
        Me.Panel10.Controls.Add(Me.Label28)
        Me.Panel10.Controls.Add(Me.Label26)
        Me.Panel10.Controls.Add(Me.Label27)
        Me.Panel10.Controls.Add(Me.txthsn)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 352)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1381, 110)
        Me.Panel10.TabIndex = 14
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(572, 46)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(31, 17)
        Me.Label68.TabIndex = 142
        Me.Label68.Text = "Pcs"
        '
        'txtpc
        '
        Me.txtpc.Location = New System.Drawing.Point(620, 42)
        Me.txtpc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpc.Name = "txtpc"
        Me.txtpc.Size = New System.Drawing.Size(63, 22)
        Me.txtpc.TabIndex = 10
        Me.txtpc.Text = "1"
        '
        'txtstkqnt
        '
        Me.txtstkqnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtstkqnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtstkqnt.Location = New System.Drawing.Point(1139, 76)
        Me.txtstkqnt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtstkqnt.Name = "txtstkqnt"
        Me.txtstkqnt.ReadOnly = True
        Me.txtstkqnt.Size = New System.Drawing.Size(41, 22)
        Me.txtstkqnt.TabIndex = 140
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(751, 44)
        Me.txtRate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(60, 22)
        Me.txtRate.TabIndex = 11
        Me.txtRate.Text = "1"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(1244, 14)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(35, 18)
        Me.Label66.TabIndex = 139
        Me.Label66.Text = "Len"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(703, 47)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(38, 17)
        Me.Label44.TabIndex = 113
        Me.Label44.Text = "Rate"
        '
        'txtlen
        '
        Me.txtlen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlen.FormattingEnabled = True
        Me.txtlen.Items.AddRange(New Object() {"Meter", "Feet", "Yard", "Piece", "Inch"})
        Me.txtlen.Location = New System.Drawing.Point(1288, 9)
        Me.txtlen.Margin = New System.Windows.Forms.Padding(4)
        Me.txtlen.Name = "txtlen"
        Me.txtlen.Size = New System.Drawing.Size(72, 26)
        Me.txtlen.TabIndex = 7
        Me.txtlen.Text = "Meter"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Purple
        Me.Label65.Location = New System.Drawing.Point(128, 18)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(34, 17)
        Me.Label65.TabIndex = 137
        Me.Label65.Text = "S.N"
        '
        'txtsno
        '
        Me.txtsno.Location = New System.Drawing.Point(167, 11)
        Me.txtsno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsno.Name = "txtsno"
        Me.txtsno.Size = New System.Drawing.Size(44, 22)
        Me.txtsno.TabIndex = 1
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(571, 46)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 17)
        Me.Label55.TabIndex = 135
        Me.Label55.Text = "Rem."
        '
        'TextBox2
        '
        Me.TextBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox2.Location = New System.Drawing.Point(1324, 75)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(45, 22)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.Text = "0"
        Me.TextBox2.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(1260, 78)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 17)
        Me.Label54.TabIndex = 133
        Me.Label54.Text = "Pcs/Roll"
        Me.Label54.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(1177, 46)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(67, 17)
        Me.Label53.TabIndex = 131
        Me.Label53.Text = "Order No"
        '
        'TextBox1
        '
        Me.TextBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox1.Location = New System.Drawing.Point(1218, 75)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(41, 22)
        Me.TextBox1.TabIndex = 17
        Me.TextBox1.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(1180, 80)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(38, 17)
        Me.Label52.TabIndex = 130
        Me.Label52.Text = "Qnty"
        Me.Label52.Visible = False
        '
        'Labeltno
        '
        Me.Labeltno.AutoSize = True
        Me.Labeltno.Location = New System.Drawing.Point(1225, 46)
        Me.Labeltno.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Labeltno.Name = "Labeltno"
        Me.Labeltno.Size = New System.Drawing.Size(0, 17)
        Me.Labeltno.TabIndex = 14
        Me.Labeltno.Visible = False
        '
        'Txtchgordr
        '
        Me.Txtchgordr.Enabled = False
        Me.Txtchgordr.Location = New System.Drawing.Point(1245, 43)
        Me.Txtchgordr.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtchgordr.Name = "Txtchgordr"
        Me.Txtchgordr.Size = New System.Drawing.Size(125, 22)
        Me.Txtchgordr.TabIndex = 10
        '
        'txtshape
        '
        Me.txtshape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtshape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtshape.FormattingEnabled = True
        Me.txtshape.Location = New System.Drawing.Point(222, 39)
        Me.txtshape.Margin = New System.Windows.Forms.Padding(4)
        Me.txtshape.Name = "txtshape"
        Me.txtshape.Size = New System.Drawing.Size(160, 24)
        Me.txtshape.TabIndex = 8
        '
        'txtsize
        '
        Me.txtsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtsize.FormattingEnabled = True
        Me.txtsize.Location = New System.Drawing.Point(1139, 10)
        Me.txtsize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsize.Name = "txtsize"
        Me.txtsize.Size = New System.Drawing.Size(94, 24)
        Me.txtsize.TabIndex = 6
        '
        'txtcolor
        '
        Me.txtcolor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcolor.FormattingEnabled = True
        Me.txtcolor.Location = New System.Drawing.Point(928, 10)
        Me.txtcolor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(161, 24)
        Me.txtcolor.TabIndex = 5
        '
        'txtdesign
        '
        Me.txtdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(737, 11)
        Me.txtdesign.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(140, 24)
        Me.txtdesign.TabIndex = 4
        '
        'txtquality
        '
        Me.txtquality.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(404, 11)
        Me.txtquality.Margin = New System.Windows.Forms.Padding(4)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(264, 24)
        Me.txtquality.TabIndex = 3
        '
        'txtcarpetno
        '
        Me.txtcarpetno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcarpetno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcarpetno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcarpetno.FormattingEnabled = True
        Me.txtcarpetno.Location = New System.Drawing.Point(269, 11)
        Me.txtcarpetno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcarpetno.Name = "txtcarpetno"
        Me.txtcarpetno.Size = New System.Drawing.Size(73, 25)
        Me.txtcarpetno.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(165, 42)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(49, 17)
        Me.Label38.TabIndex = 120
        Me.Label38.Text = "Shape"
        '
        'Onlysiz
        '
        Me.Onlysiz.AutoSize = True
        Me.Onlysiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Onlysiz.ForeColor = System.Drawing.Color.Maroon
        Me.Onlysiz.Location = New System.Drawing.Point(12, 42)
        Me.Onlysiz.Margin = New System.Windows.Forms.Padding(4)
        Me.Onlysiz.Name = "Onlysiz"
        Me.Onlysiz.Size = New System.Drawing.Size(137, 22)
        Me.Onlysiz.TabIndex = 4
        Me.Onlysiz.Text = "Without Stock"
        Me.Onlysiz.UseVisualStyleBackColor = True
        '
        'Panellable
        '
        Me.Panellable.BackColor = System.Drawing.Color.LightCyan
        Me.Panellable.Controls.Add(Me.lblsize)
        Me.Panellable.Controls.Add(Me.lblcolor)
        Me.Panellable.Controls.Add(Me.lbldsg)
        Me.Panellable.Controls.Add(Me.lblqlty)
        Me.Panellable.Controls.Add(Me.txtDescription)
        Me.Panellable.Location = New System.Drawing.Point(492, 38)
        Me.Panellable.Margin = New System.Windows.Forms.Padding(4)
        Me.Panellable.Name = "Panellable"
        Me.Panellable.Size = New System.Drawing.Size(661, 30)
        Me.Panellable.TabIndex = 9
        Me.Panellable.Visible = False
        '
        'lblsize
        '
        Me.lblsize.AutoSize = True
        Me.lblsize.Location = New System.Drawing.Point(509, 6)
        Me.lblsize.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblsize.Name = "lblsize"
        Me.lblsize.Size = New System.Drawing.Size(59, 17)
        Me.lblsize.TabIndex = 3
        Me.lblsize.Text = "Label35"
        '
        'lblcolor
        '
        Me.lblcolor.AutoSize = True
        Me.lblcolor.Location = New System.Drawing.Point(352, 7)
        Me.lblcolor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblcolor.Name = "lblcolor"
        Me.lblcolor.Size = New System.Drawing.Size(59, 17)
        Me.lblcolor.TabIndex = 2
        Me.lblcolor.Text = "Label36"
        '
        'lbldsg
        '
        Me.lbldsg.AutoSize = True
        Me.lbldsg.Location = New System.Drawing.Point(194, 7)
        Me.lbldsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbldsg.Name = "lbldsg"
        Me.lbldsg.Size = New System.Drawing.Size(59, 17)
        Me.lbldsg.TabIndex = 1
        Me.lbldsg.Text = "Label35"
        '
        'lblqlty
        '
        Me.lblqlty.AutoSize = True
        Me.lblqlty.Location = New System.Drawing.Point(11, 9)
        Me.lblqlty.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblqlty.Name = "lblqlty"
        Me.lblqlty.Size = New System.Drawing.Size(59, 17)
        Me.lblqlty.TabIndex = 0
        Me.lblqlty.Text = "Label34"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(124, 6)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(194, 22)
        Me.txtDescription.TabIndex = 108
        '
        'labLengthType
        '
        Me.labLengthType.AutoSize = True
        Me.labLengthType.Location = New System.Drawing.Point(1373, 46)
        Me.labLengthType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labLengthType.Name = "labLengthType"
        Me.labLengthType.Size = New System.Drawing.Size(27, 17)
        Me.labLengthType.TabIndex = 11
        Me.labLengthType.Text = "len"
        Me.labLengthType.Visible = False
        '
        'txtOrderNo
        '
        Me.txtOrderNo.Location = New System.Drawing.Point(505, 75)
        Me.txtOrderNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrderNo.Name = "txtOrderNo"
        Me.txtOrderNo.Size = New System.Drawing.Size(150, 22)
        Me.txtOrderNo.TabIndex = 13
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(384, 80)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 17)
        Me.Label25.TabIndex = 115
        Me.Label25.Text = "Change Order No"
        '
        'LabelQuantity
        '
        Me.LabelQuantity.AutoSize = True
        Me.LabelQuantity.Location = New System.Drawing.Point(265, 82)
        Me.LabelQuantity.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelQuantity.Name = "LabelQuantity"
        Me.LabelQuantity.Size = New System.Drawing.Size(0, 17)
        Me.LabelQuantity.TabIndex = 112
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(192, 82)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 17)
        Me.Label42.TabIndex = 111
        Me.Label42.Text = "Quantity:"
        '
        'labelNoOfCarton
        '
        Me.labelNoOfCarton.AutoSize = True
        Me.labelNoOfCarton.Location = New System.Drawing.Point(110, 82)
        Me.labelNoOfCarton.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labelNoOfCarton.Name = "labelNoOfCarton"
        Me.labelNoOfCarton.Size = New System.Drawing.Size(0, 17)
        Me.labelNoOfCarton.TabIndex = 110
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(11, 82)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(103, 17)
        Me.Label40.TabIndex = 109
        Me.Label40.Text = "No. of Cartons:"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(1036, 75)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(100, 28)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "Add"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(928, 75)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 28)
        Me.Button7.TabIndex = 15
        Me.Button7.Text = "Remove"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(1010, 46)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 17)
        Me.Label35.TabIndex = 105
        Me.Label35.Text = "Net Wt."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(820, 46)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 17)
        Me.Label34.TabIndex = 104
        Me.Label34.Text = "Gr. Wt."
        '
        'txtWt
        '
        Me.txtWt.Location = New System.Drawing.Point(1076, 43)
        Me.txtWt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWt.Name = "txtWt"
        Me.txtWt.Size = New System.Drawing.Size(92, 22)
        Me.txtWt.TabIndex = 13
        Me.txtWt.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(392, 48)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(74, 17)
        Me.Label32.TabIndex = 100
        Me.Label32.Text = "HSN Code"
        '
        'txtGrWt
        '
        Me.txtGrWt.Location = New System.Drawing.Point(883, 43)
        Me.txtGrWt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGrWt.Name = "txtGrWt"
        Me.txtGrWt.Size = New System.Drawing.Size(114, 22)
        Me.txtGrWt.TabIndex = 12
        Me.txtGrWt.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Purple
        Me.Label31.Location = New System.Drawing.Point(217, 16)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(48, 17)
        Me.Label31.TabIndex = 98
        Me.Label31.Text = "C.No."
        '
        'txtBaleNo
        '
        Me.txtBaleNo.Location = New System.Drawing.Point(60, 12)
        Me.txtBaleNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBaleNo.Name = "txtBaleNo"
        Me.txtBaleNo.Size = New System.Drawing.Size(65, 22)
        Me.txtBaleNo.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(1097, 14)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(35, 17)
        Me.Label30.TabIndex = 96
        Me.Label30.Text = "Size"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(878, 14)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 17)
        Me.Label29.TabIndex = 94
        Me.Label29.Text = "Color"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(675, 14)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 17)
        Me.Label28.TabIndex = 92
        Me.Label28.Text = "Design"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(347, 14)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(52, 17)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "Quality"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(4, 18)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 17)
        Me.Label27.TabIndex = 86
        Me.Label27.Text = "Rol No."
        '
        'txthsn
        '
        Me.txthsn.Location = New System.Drawing.Point(469, 42)
        Me.txthsn.Margin = New System.Windows.Forms.Padding(4)
        Me.txthsn.Name = "txthsn"
        Me.txthsn.Size = New System.Drawing.Size(92, 22)
        Me.txthsn.TabIndex = 9
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Panel15)
        Me.Panel9.Controls.Add(Me.stocks)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 114)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1381, 238)
        Me.Panel9.TabIndex = 13
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Panel15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label64)
        Me.Panel15.Controls.Add(Me.cmbln)
        Me.Panel15.Controls.Add(Me.Label63)
        Me.Panel15.Controls.Add(Me.cmbstdsiz)
        Me.Panel15.Controls.Add(Me.txtsizz)
        Me.Panel15.Controls.Add(Me.Label57)
        Me.Panel15.Controls.Add(Me.txtratt)
        Me.Panel15.Controls.Add(Me.Label61)
        Me.Panel15.Controls.Add(Me.btncanceldata)
        Me.Panel15.Controls.Add(Me.btnpanelSave)
        Me.Panel15.Controls.Add(Me.txtchallan)
        Me.Panel15.Controls.Add(Me.TextBox4)
        Me.Panel15.Controls.Add(Me.cmbdat)
        Me.Panel15.Controls.Add(Me.Label58)
        Me.Panel15.Controls.Add(Me.Label59)
        Me.Panel15.Controls.Add(Me.Label60)
        Me.Panel15.Controls.Add(Me.txtnameid)
        Me.Panel15.Controls.Add(Me.txtcno)
        Me.Panel15.Controls.Add(Me.Label24)
        Me.Panel15.Controls.Add(Me.lbacarpetno)
        Me.Panel15.Controls.Add(Me.cmbyearcod)
        Me.Panel15.Location = New System.Drawing.Point(180, 151)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(1126, 84)
        Me.Panel15.TabIndex = 35
        Me.Panel15.Visible = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(968, 12)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(35, 18)
        Me.Label64.TabIndex = 130
        Me.Label64.Text = "Len"
        '
        'cmbln
        '
        Me.cmbln.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbln.FormattingEnabled = True
        Me.cmbln.Items.AddRange(New Object() {"Meter", "Feet", "Yard", "Piece", "Inch"})
        Me.cmbln.Location = New System.Drawing.Point(1015, 7)
        Me.cmbln.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbln.Name = "cmbln"
        Me.cmbln.Size = New System.Drawing.Size(91, 25)
        Me.cmbln.TabIndex = 4
        Me.cmbln.Text = "Meter"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(739, 14)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(71, 18)
        Me.Label63.TabIndex = 129
        Me.Label63.Text = "Std.Size"
        '
        'cmbstdsiz
        '
        Me.cmbstdsiz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbstdsiz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbstdsiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbstdsiz.FormattingEnabled = True
        Me.cmbstdsiz.Location = New System.Drawing.Point(821, 7)
        Me.cmbstdsiz.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbstdsiz.Name = "cmbstdsiz"
        Me.cmbstdsiz.Size = New System.Drawing.Size(143, 25)
        Me.cmbstdsiz.TabIndex = 3
        '
        'txtsizz
        '
        Me.txtsizz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtsizz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtsizz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsizz.FormattingEnabled = True
        Me.txtsizz.Location = New System.Drawing.Point(595, 9)
        Me.txtsizz.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsizz.Name = "txtsizz"
        Me.txtsizz.Size = New System.Drawing.Size(143, 25)
        Me.txtsizz.TabIndex = 2
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(532, 14)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(57, 18)
        Me.Label57.TabIndex = 126
        Me.Label57.Text = "P.Size"
        '
        'txtratt
        '
        Me.txtratt.Location = New System.Drawing.Point(551, 52)
        Me.txtratt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtratt.Name = "txtratt"
        Me.txtratt.Size = New System.Drawing.Size(82, 22)
        Me.txtratt.TabIndex = 7
        Me.txtratt.Text = "1"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(503, 55)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(38, 17)
        Me.Label61.TabIndex = 122
        Me.Label61.Text = "Rate"
        '
        'btncanceldata
        '
        Me.btncanceldata.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncanceldata.ForeColor = System.Drawing.Color.Purple
        Me.btncanceldata.Location = New System.Drawing.Point(1019, 46)
        Me.btncanceldata.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btncanceldata.Name = "btncanceldata"
        Me.btncanceldata.Size = New System.Drawing.Size(87, 34)
        Me.btncanceldata.TabIndex = 10
        Me.btncanceldata.Text = "&Cancel"
        Me.btncanceldata.UseVisualStyleBackColor = True
        '
        'btnpanelSave
        '
        Me.btnpanelSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpanelSave.ForeColor = System.Drawing.Color.Purple
        Me.btnpanelSave.Location = New System.Drawing.Point(824, 46)
        Me.btnpanelSave.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnpanelSave.Name = "btnpanelSave"
        Me.btnpanelSave.Size = New System.Drawing.Size(164, 34)
        Me.btnpanelSave.TabIndex = 9
        Me.btnpanelSave.Text = "&Save Pur.+ Pack."
        Me.btnpanelSave.UseVisualStyleBackColor = True
        '
        'txtchallan
        '
        Me.txtchallan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtchallan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtchallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtchallan.Location = New System.Drawing.Point(440, 9)
        Me.txtchallan.Margin = New System.Windows.Forms.Padding(4)
        Me.txtchallan.Name = "txtchallan"
        Me.txtchallan.Size = New System.Drawing.Size(89, 23)
        Me.txtchallan.TabIndex = 1
        Me.txtchallan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox4
        '
        Me.TextBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(718, 50)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(79, 23)
        Me.TextBox4.TabIndex = 8
        Me.TextBox4.Text = "0"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbdat
        '
        Me.cmbdat.CustomFormat = "dd/MM/yyyy"
        Me.cmbdat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbdat.Location = New System.Drawing.Point(389, 53)
        Me.cmbdat.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdat.Name = "cmbdat"
        Me.cmbdat.Size = New System.Drawing.Size(103, 23)
        Me.cmbdat.TabIndex = 6
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label58.Location = New System.Drawing.Point(638, 55)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(80, 17)
        Me.Label58.TabIndex = 119
        Me.Label58.Text = "Order No."
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label59.Location = New System.Drawing.Point(380, 16)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(52, 17)
        Me.Label59.TabIndex = 118
        Me.Label59.Text = "Ch.No"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label60.Location = New System.Drawing.Point(336, 55)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(42, 17)
        Me.Label60.TabIndex = 117
        Me.Label60.Text = "Date"
        '
        'txtnameid
        '
        Me.txtnameid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtnameid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtnameid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnameid.FormattingEnabled = True
        Me.txtnameid.Items.AddRange(New Object() {"OPENING STOCK"})
        Me.txtnameid.Location = New System.Drawing.Point(69, 7)
        Me.txtnameid.Margin = New System.Windows.Forms.Padding(4)
        Me.txtnameid.Name = "txtnameid"
        Me.txtnameid.Size = New System.Drawing.Size(306, 25)
        Me.txtnameid.TabIndex = 0
        '
        'txtcno
        '
        Me.txtcno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcno.Location = New System.Drawing.Point(104, 50)
        Me.txtcno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcno.Name = "txtcno"
        Me.txtcno.Size = New System.Drawing.Size(161, 23)
        Me.txtcno.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label24.Location = New System.Drawing.Point(7, 16)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 17)
        Me.Label24.TabIndex = 113
        Me.Label24.Text = "Name"
        '
        'lbacarpetno
        '
        Me.lbacarpetno.AutoSize = True
        Me.lbacarpetno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbacarpetno.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbacarpetno.Location = New System.Drawing.Point(11, 53)
        Me.lbacarpetno.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbacarpetno.Name = "lbacarpetno"
        Me.lbacarpetno.Size = New System.Drawing.Size(86, 17)
        Me.lbacarpetno.TabIndex = 112
        Me.lbacarpetno.Text = "Carpet No."
        '
        'cmbyearcod
        '
        Me.cmbyearcod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbyearcod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbyearcod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbyearcod.FormattingEnabled = True
        Me.cmbyearcod.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25"})
        Me.cmbyearcod.Location = New System.Drawing.Point(265, 52)
        Me.cmbyearcod.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbyearcod.Name = "cmbyearcod"
        Me.cmbyearcod.Size = New System.Drawing.Size(55, 25)
        Me.cmbyearcod.TabIndex = 107
        Me.cmbyearcod.Text = "24"
        '
        'stocks
        '
        Me.stocks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader22, Me.ColumnHeader20, Me.ColumnHeader24, Me.ColumnHeader26, Me.ColumnHeader28})
        Me.stocks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.stocks.FullRowSelect = True
        Me.stocks.Location = New System.Drawing.Point(0, 4)
        Me.stocks.Margin = New System.Windows.Forms.Padding(4)
        Me.stocks.Name = "stocks"
        Me.stocks.Size = New System.Drawing.Size(1381, 234)
        Me.stocks.TabIndex = 34
        Me.stocks.UseCompatibleStateImageBehavior = False
        Me.stocks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "CarpetNo"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Quality"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Design"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Color"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Size"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Quantity"
        Me.ColumnHeader22.Width = 100
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Order No."
        Me.ColumnHeader20.Width = 100
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "LengthType"
        Me.ColumnHeader24.Width = 0
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Shape"
        Me.ColumnHeader26.Width = 81
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Width = 0
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.Panel8.Controls.Add(Me.labTotalPcs)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.labTotalNoOfCartons)
        Me.Panel8.Controls.Add(Me.Label36)
        Me.Panel8.Controls.Add(Me.Label33)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 729)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1381, 28)
        Me.Panel8.TabIndex = 12
        '
        'labTotalPcs
        '
        Me.labTotalPcs.AutoSize = True
        Me.labTotalPcs.Location = New System.Drawing.Point(251, 14)
        Me.labTotalPcs.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTotalPcs.Name = "labTotalPcs"
        Me.labTotalPcs.Size = New System.Drawing.Size(0, 17)
        Me.labTotalPcs.TabIndex = 103
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(135, 6)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 17)
        Me.Label39.TabIndex = 102
        Me.Label39.Text = "Total Pcs.:"
        '
        'labTotalNoOfCartons
        '
        Me.labTotalNoOfCartons.AutoSize = True
        Me.labTotalNoOfCartons.Location = New System.Drawing.Point(492, 14)
        Me.labTotalNoOfCartons.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTotalNoOfCartons.Name = "labTotalNoOfCartons"
        Me.labTotalNoOfCartons.Size = New System.Drawing.Size(19, 17)
        Me.labTotalNoOfCartons.TabIndex = 101
        Me.labTotalNoOfCartons.Text = "lb"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(327, 7)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(139, 17)
        Me.Label36.TabIndex = 100
        Me.Label36.Text = "Tota No. of lCartons:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(9, 10)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 17)
        Me.Label33.TabIndex = 99
        Me.Label33.Text = "Details:-"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cmbdgnn)
        Me.Panel7.Controls.Add(Me.cmbqltyy)
        Me.Panel7.Controls.Add(Me.Button24)
        Me.Panel7.Controls.Add(Me.Panel12)
        Me.Panel7.Controls.Add(Me.cmbosno)
        Me.Panel7.Controls.Add(Me.Label62)
        Me.Panel7.Controls.Add(Me.cmbbilno)
        Me.Panel7.Controls.Add(Me.Label56)
        Me.Panel7.Controls.Add(Me.CheckBox2)
        Me.Panel7.Controls.Add(Me.RadioButton7)
        Me.Panel7.Controls.Add(Me.cmbszz)
        Me.Panel7.Controls.Add(Me.cmbcolr)
        Me.Panel7.Controls.Add(Me.chbCreateProformaInvoiceOnly)
        Me.Panel7.Controls.Add(Me.rbnWithoutStock)
        Me.Panel7.Controls.Add(Me.Label41)
        Me.Panel7.Controls.Add(Me.Label43)
        Me.Panel7.Controls.Add(Me.cmbccno)
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Controls.Add(Me.rbnSelectedOrderNo)
        Me.Panel7.Controls.Add(Me.Label51)
        Me.Panel7.Controls.Add(Me.rdFinishedStock)
        Me.Panel7.Controls.Add(Me.rbnRawStock)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1381, 114)
        Me.Panel7.TabIndex = 11
        '
        'cmbdgnn
        '
        Me.cmbdgnn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdgnn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdgnn.FormattingEnabled = True
        Me.cmbdgnn.Location = New System.Drawing.Point(654, 86)
        Me.cmbdgnn.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdgnn.Name = "cmbdgnn"
        Me.cmbdgnn.Size = New System.Drawing.Size(140, 24)
        Me.cmbdgnn.TabIndex = 3
        Me.cmbdgnn.Visible = False
        '
        'cmbqltyy
        '
        Me.cmbqltyy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbqltyy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbqltyy.FormattingEnabled = True
        Me.cmbqltyy.Location = New System.Drawing.Point(435, 87)
        Me.cmbqltyy.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbqltyy.Name = "cmbqltyy"
        Me.cmbqltyy.Size = New System.Drawing.Size(140, 24)
        Me.cmbqltyy.TabIndex = 2
        Me.cmbqltyy.Visible = False
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.ForeColor = System.Drawing.Color.Purple
        Me.Button24.Location = New System.Drawing.Point(1191, 84)
        Me.Button24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(85, 34)
        Me.Button24.TabIndex = 174
        Me.Button24.Text = "Show"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.txtcd)
        Me.Panel12.Controls.Add(Me.txtyer)
        Me.Panel12.Controls.Add(Me.Label67)
        Me.Panel12.Controls.Add(Me.Button23)
        Me.Panel12.Controls.Add(Me.CheckBox4)
        Me.Panel12.Controls.Add(Me.currat)
        Me.Panel12.Controls.Add(Me.Label7)
        Me.Panel12.Controls.Add(Me.byrcod)
        Me.Panel12.Controls.Add(Me.cmbEURO)
        Me.Panel12.Controls.Add(Me.cmbFOB)
        Me.Panel12.Controls.Add(Me.Label6)
        Me.Panel12.Controls.Add(Me.Label4)
        Me.Panel12.Controls.Add(Me.cmbOrderSheetNo)
        Me.Panel12.Controls.Add(Me.Label5)
        Me.Panel12.Controls.Add(Me.txtInvoiceNo)
        Me.Panel12.Controls.Add(Me.Label3)
        Me.Panel12.Controls.Add(Me.txtpakno)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Controls.Add(Me.Orddat)
        Me.Panel12.Controls.Add(Me.Pkdat)
        Me.Panel12.Controls.Add(Me.dtpPackingDate)
        Me.Panel12.Controls.Add(Me.dtpOrderDate)
        Me.Panel12.Location = New System.Drawing.Point(254, 2)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(1097, 84)
        Me.Panel12.TabIndex = 34
        '
        'txtcd
        '
        Me.txtcd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcd.Location = New System.Drawing.Point(125, 14)
        Me.txtcd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcd.Name = "txtcd"
        Me.txtcd.Size = New System.Drawing.Size(43, 22)
        Me.txtcd.TabIndex = 176
        Me.txtcd.Text = "MINELIA-"
        '
        'txtyer
        '
        Me.txtyer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtyer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtyer.Location = New System.Drawing.Point(213, 14)
        Me.txtyer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtyer.Name = "txtyer"
        Me.txtyer.Size = New System.Drawing.Size(64, 22)
        Me.txtyer.TabIndex = 175
        Me.txtyer.Text = "/2025-26"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(697, 18)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(64, 17)
        Me.Label67.TabIndex = 174
        Me.Label67.Text = "Cur.Rate"
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.Color.Purple
        Me.Button23.Location = New System.Drawing.Point(946, 41)
        Me.Button23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(121, 34)
        Me.Button23.TabIndex = 4
        Me.Button23.Text = "Print Stock"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Black
        Me.CheckBox4.Location = New System.Drawing.Point(935, 5)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(76, 21)
        Me.CheckBox4.TabIndex = 172
        Me.CheckBox4.Text = "Export"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'currat
        '
        Me.currat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.currat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.currat.Location = New System.Drawing.Point(764, 12)
        Me.currat.Margin = New System.Windows.Forms.Padding(4)
        Me.currat.Name = "currat"
        Me.currat.Size = New System.Drawing.Size(50, 22)
        Me.currat.TabIndex = 6
        Me.currat.Text = "0.0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(557, 50)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 17)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Buyer Code"
        '
        'byrcod
        '
        Me.byrcod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.byrcod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.byrcod.FormattingEnabled = True
        Me.byrcod.Location = New System.Drawing.Point(640, 46)
        Me.byrcod.Margin = New System.Windows.Forms.Padding(4)
        Me.byrcod.Name = "byrcod"
        Me.byrcod.Size = New System.Drawing.Size(153, 24)
        Me.byrcod.TabIndex = 3
        Me.byrcod.Text = "0"
        '
        'cmbEURO
        '
        Me.cmbEURO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEURO.FormattingEnabled = True
        Me.cmbEURO.Items.AddRange(New Object() {"EURO", "US $", "CN $", "AUS $"})
        Me.cmbEURO.Location = New System.Drawing.Point(824, 44)
        Me.cmbEURO.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbEURO.Name = "cmbEURO"
        Me.cmbEURO.Size = New System.Drawing.Size(87, 26)
        Me.cmbEURO.TabIndex = 5
        Me.cmbEURO.Text = "US$"
        '
        'cmbFOB
        '
        Me.cmbFOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFOB.FormattingEnabled = True
        Me.cmbFOB.Items.AddRange(New Object() {"FOB", "CIF", "C&F"})
        Me.cmbFOB.Location = New System.Drawing.Point(824, 11)
        Me.cmbFOB.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbFOB.Name = "cmbFOB"
        Me.cmbFOB.Size = New System.Drawing.Size(87, 26)
        Me.cmbFOB.TabIndex = 7
        Me.cmbFOB.Text = "FOB"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(499, 18)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 17)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Order Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(281, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 17)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Packing Date"
        '
        'cmbOrderSheetNo
        '
        Me.cmbOrderSheetNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbOrderSheetNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbOrderSheetNo.FormattingEnabled = True
        Me.cmbOrderSheetNo.Location = New System.Drawing.Point(377, 48)
        Me.cmbOrderSheetNo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOrderSheetNo.Name = "cmbOrderSheetNo"
        Me.cmbOrderSheetNo.Size = New System.Drawing.Size(171, 24)
        Me.cmbOrderSheetNo.TabIndex = 2
        Me.cmbOrderSheetNo.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(301, 53)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 17)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Order  No."
        '
        'txtInvoiceNo
        '
        Me.txtInvoiceNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtInvoiceNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtInvoiceNo.Location = New System.Drawing.Point(116, 50)
        Me.txtInvoiceNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.txtInvoiceNo.Size = New System.Drawing.Size(161, 22)
        Me.txtInvoiceNo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 57)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 17)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Invoice No."
        '
        'txtpakno
        '
        Me.txtpakno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtpakno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtpakno.Location = New System.Drawing.Point(169, 14)
        Me.txtpakno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpakno.Name = "txtpakno"
        Me.txtpakno.Size = New System.Drawing.Size(43, 22)
        Me.txtpakno.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 18)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 17)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Packing List No."
        '
        'Orddat
        '
        Me.Orddat.Location = New System.Drawing.Point(579, 11)
        Me.Orddat.Margin = New System.Windows.Forms.Padding(4)
        Me.Orddat.Name = "Orddat"
        Me.Orddat.Size = New System.Drawing.Size(118, 22)
        Me.Orddat.TabIndex = 5
        Me.Orddat.Visible = False
        '
        'Pkdat
        '
        Me.Pkdat.Location = New System.Drawing.Point(377, 12)
        Me.Pkdat.Margin = New System.Windows.Forms.Padding(4)
        Me.Pkdat.Name = "Pkdat"
        Me.Pkdat.Size = New System.Drawing.Size(116, 22)
        Me.Pkdat.TabIndex = 92
        Me.Pkdat.Visible = False
        '
        'dtpPackingDate
        '
        Me.dtpPackingDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpPackingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPackingDate.Location = New System.Drawing.Point(379, 12)
        Me.dtpPackingDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpPackingDate.Name = "dtpPackingDate"
        Me.dtpPackingDate.Size = New System.Drawing.Size(116, 22)
        Me.dtpPackingDate.TabIndex = 38
        '
        'dtpOrderDate
        '
        Me.dtpOrderDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpOrderDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOrderDate.Location = New System.Drawing.Point(579, 12)
        Me.dtpOrderDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpOrderDate.Name = "dtpOrderDate"
        Me.dtpOrderDate.Size = New System.Drawing.Size(116, 22)
        Me.dtpOrderDate.TabIndex = 94
        '
        'cmbosno
        '
        Me.cmbosno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbosno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbosno.FormattingEnabled = True
        Me.cmbosno.Location = New System.Drawing.Point(205, 89)
        Me.cmbosno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbosno.Name = "cmbosno"
        Me.cmbosno.Size = New System.Drawing.Size(160, 24)
        Me.cmbosno.TabIndex = 1
        Me.cmbosno.Visible = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(149, 92)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(49, 17)
        Me.Label62.TabIndex = 171
        Me.Label62.Text = "OSNO"
        Me.Label62.Visible = False
        '
        'cmbbilno
        '
        Me.cmbbilno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbbilno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbbilno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbbilno.FormattingEnabled = True
        Me.cmbbilno.Location = New System.Drawing.Point(64, 62)
        Me.cmbbilno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbbilno.Name = "cmbbilno"
        Me.cmbbilno.Size = New System.Drawing.Size(135, 26)
        Me.cmbbilno.TabIndex = 2
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Maroon
        Me.Label56.Location = New System.Drawing.Point(4, 66)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(48, 17)
        Me.Label56.TabIndex = 169
        Me.Label56.Text = "Bill No"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(188, 7)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(175, 21)
        Me.CheckBox2.TabIndex = 0
        Me.CheckBox2.Text = "Cm To Ft./ Ft To Cm"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton7.ForeColor = System.Drawing.Color.Purple
        Me.RadioButton7.Location = New System.Drawing.Point(3, 87)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(103, 21)
        Me.RadioButton7.TabIndex = 139
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "By B. Order"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'cmbszz
        '
        Me.cmbszz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbszz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbszz.FormattingEnabled = True
        Me.cmbszz.Location = New System.Drawing.Point(1054, 87)
        Me.cmbszz.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbszz.Name = "cmbszz"
        Me.cmbszz.Size = New System.Drawing.Size(125, 24)
        Me.cmbszz.TabIndex = 5
        Me.cmbszz.Visible = False
        '
        'cmbcolr
        '
        Me.cmbcolr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbcolr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbcolr.FormattingEnabled = True
        Me.cmbcolr.Location = New System.Drawing.Point(848, 87)
        Me.cmbcolr.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbcolr.Name = "cmbcolr"
        Me.cmbcolr.Size = New System.Drawing.Size(161, 24)
        Me.cmbcolr.TabIndex = 4
        Me.cmbcolr.Visible = False
        '
        'chbCreateProformaInvoiceOnly
        '
        Me.chbCreateProformaInvoiceOnly.AutoSize = True
        Me.chbCreateProformaInvoiceOnly.Location = New System.Drawing.Point(1309, 14)
        Me.chbCreateProformaInvoiceOnly.Margin = New System.Windows.Forms.Padding(4)
        Me.chbCreateProformaInvoiceOnly.Name = "chbCreateProformaInvoiceOnly"
        Me.chbCreateProformaInvoiceOnly.Size = New System.Drawing.Size(134, 21)
        Me.chbCreateProformaInvoiceOnly.TabIndex = 0
        Me.chbCreateProformaInvoiceOnly.Text = "Create Proforma"
        Me.chbCreateProformaInvoiceOnly.UseVisualStyleBackColor = True
        Me.chbCreateProformaInvoiceOnly.Visible = False
        '
        'rbnWithoutStock
        '
        Me.rbnWithoutStock.AutoSize = True
        Me.rbnWithoutStock.Location = New System.Drawing.Point(44, 76)
        Me.rbnWithoutStock.Margin = New System.Windows.Forms.Padding(4)
        Me.rbnWithoutStock.Name = "rbnWithoutStock"
        Me.rbnWithoutStock.Size = New System.Drawing.Size(116, 21)
        Me.rbnWithoutStock.TabIndex = 17
        Me.rbnWithoutStock.Text = "Without Stock"
        Me.rbnWithoutStock.UseVisualStyleBackColor = True
        Me.rbnWithoutStock.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(1015, 91)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(35, 17)
        Me.Label41.TabIndex = 133
        Me.Label41.Text = "Size"
        Me.Label41.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(798, 91)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 17)
        Me.Label43.TabIndex = 132
        Me.Label43.Text = "Color"
        Me.Label43.Visible = False
        '
        'cmbccno
        '
        Me.cmbccno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbccno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbccno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbccno.FormattingEnabled = True
        Me.cmbccno.Location = New System.Drawing.Point(190, 27)
        Me.cmbccno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbccno.Name = "cmbccno"
        Me.cmbccno.Size = New System.Drawing.Size(114, 26)
        Me.cmbccno.TabIndex = 1
        Me.cmbccno.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(596, 91)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(52, 17)
        Me.Label50.TabIndex = 131
        Me.Label50.Text = "Design"
        Me.Label50.Visible = False
        '
        'rbnSelectedOrderNo
        '
        Me.rbnSelectedOrderNo.AutoSize = True
        Me.rbnSelectedOrderNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbnSelectedOrderNo.ForeColor = System.Drawing.Color.Purple
        Me.rbnSelectedOrderNo.Location = New System.Drawing.Point(3, 41)
        Me.rbnSelectedOrderNo.Margin = New System.Windows.Forms.Padding(4)
        Me.rbnSelectedOrderNo.Name = "rbnSelectedOrderNo"
        Me.rbnSelectedOrderNo.Size = New System.Drawing.Size(106, 21)
        Me.rbnSelectedOrderNo.TabIndex = 13
        Me.rbnSelectedOrderNo.Text = "By Pur & Opn"
        Me.rbnSelectedOrderNo.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(375, 92)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(52, 17)
        Me.Label51.TabIndex = 130
        Me.Label51.Text = "Quality"
        Me.Label51.Visible = False
        '
        'rdFinishedStock
        '
        Me.rdFinishedStock.AutoSize = True
        Me.rdFinishedStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdFinishedStock.ForeColor = System.Drawing.Color.Purple
        Me.rdFinishedStock.Location = New System.Drawing.Point(3, 0)
        Me.rdFinishedStock.Margin = New System.Windows.Forms.Padding(4)
        Me.rdFinishedStock.Name = "rdFinishedStock"
        Me.rdFinishedStock.Size = New System.Drawing.Size(121, 21)
        Me.rdFinishedStock.TabIndex = 12
        Me.rdFinishedStock.Text = "Finished Stock"
        Me.rdFinishedStock.UseVisualStyleBackColor = True
        '
        'rbnRawStock
        '
        Me.rbnRawStock.AutoSize = True
        Me.rbnRawStock.Location = New System.Drawing.Point(3, 20)
        Me.rbnRawStock.Margin = New System.Windows.Forms.Padding(4)
        Me.rbnRawStock.Name = "rbnRawStock"
        Me.rbnRawStock.Size = New System.Drawing.Size(95, 21)
        Me.rbnRawStock.TabIndex = 16
        Me.rbnRawStock.Text = "Raw Stock"
        Me.rbnRawStock.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.Controls.Add(Me.CheckBox3)
        Me.Panel6.Controls.Add(Me.Button22)
        Me.Panel6.Controls.Add(Me.Button15)
        Me.Panel6.Controls.Add(Me.Button11)
        Me.Panel6.Controls.Add(Me.Button10)
        Me.Panel6.Controls.Add(Me.btnPrev)
        Me.Panel6.Controls.Add(Me.Button6)
        Me.Panel6.Controls.Add(Me.Button5)
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.Button3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 757)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1381, 30)
        Me.Panel6.TabIndex = 0
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(731, 5)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(77, 21)
        Me.CheckBox3.TabIndex = 11
        Me.CheckBox3.Text = "By Size"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(403, 2)
        Me.Button22.Margin = New System.Windows.Forms.Padding(4)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(146, 28)
        Me.Button22.TabIndex = 10
        Me.Button22.Text = "&Refresh"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(574, 2)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(146, 28)
        Me.Button15.TabIndex = 9
        Me.Button15.Text = "&Invoice"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.Purple
        Me.Button11.Location = New System.Drawing.Point(817, 0)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(164, 30)
        Me.Button11.TabIndex = 8
        Me.Button11.Text = "Load Packing List"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(100, 0)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(100, 30)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Next >>"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnPrev.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrev.Location = New System.Drawing.Point(0, 0)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(100, 30)
        Me.btnPrev.TabIndex = 6
        Me.btnPrev.Text = "<< Prev"
        Me.btnPrev.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button6.Location = New System.Drawing.Point(981, 0)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 30)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Clear"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button5.Location = New System.Drawing.Point(1081, 0)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 30)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "&Print"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Purple
        Me.Button4.Location = New System.Drawing.Point(1181, 0)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 30)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "&Save"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Purple
        Me.Button3.Location = New System.Drawing.Point(1281, 0)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 30)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Close"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'PakingList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1392, 853)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PakingList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Packing List"
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panellable.ResumeLayout(False)
        Me.Panellable.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
