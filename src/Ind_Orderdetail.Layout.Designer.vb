Partial Class Ind_Orderdetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtqulty = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtcolor = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtpono = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.grupbox = New System.Windows.Forms.GroupBox
        Me.lblamt = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtdesgnno = New System.Windows.Forms.ComboBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtmap = New System.Windows.Forms.TextBox
        Me.txtmapqnty = New System.Windows.Forms.TextBox
        Me.txtmaprat = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtwoolenyarn = New System.Windows.Forms.TextBox
        Me.txtwoolqnty = New System.Windows.Forms.TextBox
        Me.txtwoolrat = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txttar = New System.Windows.Forms.TextBox
        Me.txttarqnty = New System.Windows.Forms.TextBox
        Me.txttarrat = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtsut = New System.Windows.Forms.TextBox
        Me.txtsutqnty = New System.Windows.Forms.TextBox
        Me.txtsutrat = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txttharry = New System.Windows.Forms.TextBox
        Me.txttharryqnt = New System.Windows.Forms.TextBox
        Me.txttharryrat = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtsilk = New System.Windows.Forms.TextBox
        Me.txtsilkqnty = New System.Windows.Forms.TextBox
        Me.txtsilkrat = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtothermat = New System.Windows.Forms.TextBox
        Me.txtothermatqnty = New System.Windows.Forms.TextBox
        Me.txtothermatrat = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtdygchg = New System.Windows.Forms.TextBox
        Me.txtdyngqnty = New System.Windows.Forms.TextBox
        Me.txtdyngrat = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtweavng = New System.Windows.Forms.TextBox
        Me.txtweavqnty = New System.Windows.Forms.TextBox
        Me.txtweavrat = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtcliping = New System.Windows.Forms.TextBox
        Me.txtclipngqnty = New System.Windows.Forms.TextBox
        Me.txtclipngrat = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtstreching = New System.Windows.Forms.TextBox
        Me.txtstrechngqnty = New System.Windows.Forms.TextBox
        Me.txtstrechngrat = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtwashing = New System.Windows.Forms.TextBox
        Me.txtwashngqnt = New System.Windows.Forms.TextBox
        Me.txtwashngrat = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtbinding = New System.Windows.Forms.TextBox
        Me.txtbindngqnt = New System.Windows.Forms.TextBox
        Me.txtbindngrat = New System.Windows.Forms.TextBox
        Me.txtreparing = New System.Windows.Forms.TextBox
        Me.txtreprngqnt = New System.Windows.Forms.TextBox
        Me.txtreprngrat = New System.Windows.Forms.TextBox
        Me.txtfinising = New System.Windows.Forms.TextBox
        Me.txtfinisngqnt = New System.Windows.Forms.TextBox
        Me.txtfinisngrat = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox74 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextBox78 = New System.Windows.Forms.TextBox
        Me.TextBox79 = New System.Windows.Forms.TextBox
        Me.TextBox80 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtotherchg = New System.Windows.Forms.TextBox
        Me.txtotherqnt = New System.Windows.Forms.TextBox
        Me.txtothrrat = New System.Windows.Forms.TextBox
        Me.TextBox82 = New System.Windows.Forms.TextBox
        Me.TextBox83 = New System.Windows.Forms.TextBox
        Me.TextBox84 = New System.Windows.Forms.TextBox
        Me.TextBox85 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox86 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox87 = New System.Windows.Forms.TextBox
        Me.TextBox89 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.cmbdesgn = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button8 = New System.Windows.Forms.Button
        Me.grupbox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label15.Location = New System.Drawing.Point(17, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 15)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "Design No"
        '
        'txtqulty
        '
        Me.txtqulty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqulty.Location = New System.Drawing.Point(318, 36)
        Me.txtqulty.Name = "txtqulty"
        Me.txtqulty.Size = New System.Drawing.Size(170, 22)
        Me.txtqulty.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(262, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 15)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Quality"
        '
        'txtcolor
        '
        Me.txtcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcolor.Location = New System.Drawing.Point(555, 36)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(155, 22)
        Me.txtcolor.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(494, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Colour"
        '
        'txtpono
        '
        Me.txtpono.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpono.Location = New System.Drawing.Point(385, 7)
        Me.txtpono.Name = "txtpono"
        Me.txtpono.Size = New System.Drawing.Size(185, 22)
        Me.txtpono.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(303, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Order No"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label23.Location = New System.Drawing.Point(211, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 13)
        Me.Label23.TabIndex = 314
        Me.Label23.Text = "PARTICULARS"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label24.Location = New System.Drawing.Point(406, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(92, 13)
        Me.Label24.TabIndex = 315
        Me.Label24.Text = "QNTY. / AREA"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label25.Location = New System.Drawing.Point(510, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 13)
        Me.Label25.TabIndex = 316
        Me.Label25.Text = "RATE"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label26.Location = New System.Drawing.Point(604, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(83, 13)
        Me.Label26.TabIndex = 317
        Me.Label26.Text = "AMOUNT Rs."
        '
        'grupbox
        '
        Me.grupbox.BackColor = System.Drawing.Color.Transparent
        Me.grupbox.BackgroundImage = My.Resources.Resources.head_black
        Me.grupbox.Controls.Add(Me.lblamt)
        Me.grupbox.Controls.Add(Me.Label4)
        Me.grupbox.Controls.Add(Me.Label26)
        Me.grupbox.Controls.Add(Me.Label23)
        Me.grupbox.Controls.Add(Me.Label24)
        Me.grupbox.Controls.Add(Me.Label25)
        Me.grupbox.Location = New System.Drawing.Point(0, 89)
        Me.grupbox.Name = "grupbox"
        Me.grupbox.Size = New System.Drawing.Size(788, 31)
        Me.grupbox.TabIndex = 325
        Me.grupbox.TabStop = False
        '
        'lblamt
        '
        Me.lblamt.AutoSize = True
        Me.lblamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.ForeColor = System.Drawing.Color.Maroon
        Me.lblamt.Location = New System.Drawing.Point(118, 8)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(14, 13)
        Me.lblamt.TabIndex = 319
        Me.lblamt.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(44, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 318
        Me.Label4.Text = "Total Amt."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label32.Location = New System.Drawing.Point(107, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 15)
        Me.Label32.TabIndex = 71
        Me.Label32.Text = "Date"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/M/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(147, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(83, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtdesgnno)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtqulty)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtcolor)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtpono)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Location = New System.Drawing.Point(7, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(728, 71)
        Me.Panel1.TabIndex = 373
        '
        'txtdesgnno
        '
        Me.txtdesgnno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtdesgnno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesgnno.FormattingEnabled = True
        Me.txtdesgnno.Location = New System.Drawing.Point(94, 36)
        Me.txtdesgnno.Name = "txtdesgnno"
        Me.txtdesgnno.Size = New System.Drawing.Size(162, 21)
        Me.txtdesgnno.TabIndex = 375
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(603, 4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(101, 28)
        Me.Button7.TabIndex = 374
        Me.Button7.Text = "&Load Image"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label5.Location = New System.Drawing.Point(36, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 15)
        Me.Label5.TabIndex = 426
        Me.Label5.Text = "Map Charges"
        '
        'txtmap
        '
        Me.txtmap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmap.Location = New System.Drawing.Point(186, 44)
        Me.txtmap.Name = "txtmap"
        Me.txtmap.Size = New System.Drawing.Size(195, 22)
        Me.txtmap.TabIndex = 373
        Me.txtmap.Text = "Map Charges"
        '
        'txtmapqnty
        '
        Me.txtmapqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmapqnty.Location = New System.Drawing.Point(410, 44)
        Me.txtmapqnty.Name = "txtmapqnty"
        Me.txtmapqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtmapqnty.TabIndex = 374
        Me.txtmapqnty.Text = "1"
        '
        'txtmaprat
        '
        Me.txtmaprat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmaprat.Location = New System.Drawing.Point(503, 44)
        Me.txtmaprat.Name = "txtmaprat"
        Me.txtmaprat.Size = New System.Drawing.Size(62, 22)
        Me.txtmaprat.TabIndex = 375
        Me.txtmaprat.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label6.Location = New System.Drawing.Point(36, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 15)
        Me.Label6.TabIndex = 427
        Me.Label6.Text = "Woollen Yarn"
        '
        'txtwoolenyarn
        '
        Me.txtwoolenyarn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwoolenyarn.Location = New System.Drawing.Point(186, 71)
        Me.txtwoolenyarn.Name = "txtwoolenyarn"
        Me.txtwoolenyarn.Size = New System.Drawing.Size(195, 22)
        Me.txtwoolenyarn.TabIndex = 376
        '
        'txtwoolqnty
        '
        Me.txtwoolqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwoolqnty.Location = New System.Drawing.Point(410, 71)
        Me.txtwoolqnty.Name = "txtwoolqnty"
        Me.txtwoolqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtwoolqnty.TabIndex = 377
        Me.txtwoolqnty.Text = "0"
        '
        'txtwoolrat
        '
        Me.txtwoolrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwoolrat.Location = New System.Drawing.Point(503, 71)
        Me.txtwoolrat.Name = "txtwoolrat"
        Me.txtwoolrat.Size = New System.Drawing.Size(62, 22)
        Me.txtwoolrat.TabIndex = 378
        Me.txtwoolrat.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label7.Location = New System.Drawing.Point(37, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 15)
        Me.Label7.TabIndex = 428
        Me.Label7.Text = "Cotton Yarn (Tar)"
        '
        'txttar
        '
        Me.txttar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttar.Location = New System.Drawing.Point(186, 98)
        Me.txttar.Name = "txttar"
        Me.txttar.Size = New System.Drawing.Size(195, 22)
        Me.txttar.TabIndex = 379
        '
        'txttarqnty
        '
        Me.txttarqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttarqnty.Location = New System.Drawing.Point(410, 98)
        Me.txttarqnty.Name = "txttarqnty"
        Me.txttarqnty.Size = New System.Drawing.Size(69, 22)
        Me.txttarqnty.TabIndex = 380
        Me.txttarqnty.Text = "0"
        '
        'txttarrat
        '
        Me.txttarrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttarrat.Location = New System.Drawing.Point(503, 98)
        Me.txttarrat.Name = "txttarrat"
        Me.txttarrat.Size = New System.Drawing.Size(62, 22)
        Me.txttarrat.TabIndex = 381
        Me.txttarrat.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label8.Location = New System.Drawing.Point(36, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(124, 15)
        Me.Label8.TabIndex = 429
        Me.Label8.Text = "Cotton Yarn (Soot)"
        '
        'txtsut
        '
        Me.txtsut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsut.Location = New System.Drawing.Point(186, 125)
        Me.txtsut.Name = "txtsut"
        Me.txtsut.Size = New System.Drawing.Size(195, 22)
        Me.txtsut.TabIndex = 382
        '
        'txtsutqnty
        '
        Me.txtsutqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsutqnty.Location = New System.Drawing.Point(410, 125)
        Me.txtsutqnty.Name = "txtsutqnty"
        Me.txtsutqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtsutqnty.TabIndex = 383
        Me.txtsutqnty.Text = "0"
        '
        'txtsutrat
        '
        Me.txtsutrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsutrat.Location = New System.Drawing.Point(503, 125)
        Me.txtsutrat.Name = "txtsutrat"
        Me.txtsutrat.Size = New System.Drawing.Size(62, 22)
        Me.txtsutrat.TabIndex = 384
        Me.txtsutrat.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label9.Location = New System.Drawing.Point(36, 153)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 15)
        Me.Label9.TabIndex = 430
        Me.Label9.Text = "Cotton Yarn (Tharri)"
        '
        'txttharry
        '
        Me.txttharry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttharry.Location = New System.Drawing.Point(186, 152)
        Me.txttharry.Name = "txttharry"
        Me.txttharry.Size = New System.Drawing.Size(195, 22)
        Me.txttharry.TabIndex = 385
        '
        'txttharryqnt
        '
        Me.txttharryqnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttharryqnt.Location = New System.Drawing.Point(410, 152)
        Me.txttharryqnt.Name = "txttharryqnt"
        Me.txttharryqnt.Size = New System.Drawing.Size(69, 22)
        Me.txttharryqnt.TabIndex = 386
        Me.txttharryqnt.Text = "0"
        '
        'txttharryrat
        '
        Me.txttharryrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttharryrat.Location = New System.Drawing.Point(503, 152)
        Me.txttharryrat.Name = "txttharryrat"
        Me.txttharryrat.Size = New System.Drawing.Size(62, 22)
        Me.txttharryrat.TabIndex = 387
        Me.txttharryrat.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label10.Location = New System.Drawing.Point(36, 179)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 15)
        Me.Label10.TabIndex = 431
        Me.Label10.Text = "Silk Yarn"
        '
        'txtsilk
        '
        Me.txtsilk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsilk.Location = New System.Drawing.Point(186, 179)
        Me.txtsilk.Name = "txtsilk"
        Me.txtsilk.Size = New System.Drawing.Size(195, 22)
        Me.txtsilk.TabIndex = 388
        '
        'txtsilkqnty
        '
        Me.txtsilkqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsilkqnty.Location = New System.Drawing.Point(410, 179)
        Me.txtsilkqnty.Name = "txtsilkqnty"
        Me.txtsilkqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtsilkqnty.TabIndex = 389
        Me.txtsilkqnty.Text = "0"
        '
        'txtsilkrat
        '
        Me.txtsilkrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsilkrat.Location = New System.Drawing.Point(503, 179)
        Me.txtsilkrat.Name = "txtsilkrat"
        Me.txtsilkrat.Size = New System.Drawing.Size(62, 22)
        Me.txtsilkrat.TabIndex = 390
        Me.txtsilkrat.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label11.Location = New System.Drawing.Point(36, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 15)
        Me.Label11.TabIndex = 432
        Me.Label11.Text = "Others Material"
        '
        'txtothermat
        '
        Me.txtothermat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtothermat.Location = New System.Drawing.Point(186, 206)
        Me.txtothermat.Name = "txtothermat"
        Me.txtothermat.Size = New System.Drawing.Size(195, 22)
        Me.txtothermat.TabIndex = 391
        '
        'txtothermatqnty
        '
        Me.txtothermatqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtothermatqnty.Location = New System.Drawing.Point(410, 206)
        Me.txtothermatqnty.Name = "txtothermatqnty"
        Me.txtothermatqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtothermatqnty.TabIndex = 392
        Me.txtothermatqnty.Text = "0"
        '
        'txtothermatrat
        '
        Me.txtothermatrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtothermatrat.Location = New System.Drawing.Point(503, 206)
        Me.txtothermatrat.Name = "txtothermatrat"
        Me.txtothermatrat.Size = New System.Drawing.Size(62, 22)
        Me.txtothermatrat.TabIndex = 393
        Me.txtothermatrat.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label12.Location = New System.Drawing.Point(36, 235)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 15)
        Me.Label12.TabIndex = 433
        Me.Label12.Text = "Dyeing Charges"
        '
        'txtdygchg
        '
        Me.txtdygchg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdygchg.Location = New System.Drawing.Point(186, 233)
        Me.txtdygchg.Name = "txtdygchg"
        Me.txtdygchg.Size = New System.Drawing.Size(195, 22)
        Me.txtdygchg.TabIndex = 394
        Me.txtdygchg.Text = "Dyeing Chg."
        '
        'txtdyngqnty
        '
        Me.txtdyngqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdyngqnty.Location = New System.Drawing.Point(410, 233)
        Me.txtdyngqnty.Name = "txtdyngqnty"
        Me.txtdyngqnty.ReadOnly = True
        Me.txtdyngqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtdyngqnty.TabIndex = 395
        Me.txtdyngqnty.Text = "1"
        '
        'txtdyngrat
        '
        Me.txtdyngrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdyngrat.Location = New System.Drawing.Point(503, 233)
        Me.txtdyngrat.Name = "txtdyngrat"
        Me.txtdyngrat.Size = New System.Drawing.Size(62, 22)
        Me.txtdyngrat.TabIndex = 396
        Me.txtdyngrat.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label13.Location = New System.Drawing.Point(36, 262)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 15)
        Me.Label13.TabIndex = 434
        Me.Label13.Text = "Weaving Charges"
        '
        'txtweavng
        '
        Me.txtweavng.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtweavng.Location = New System.Drawing.Point(186, 260)
        Me.txtweavng.Name = "txtweavng"
        Me.txtweavng.Size = New System.Drawing.Size(195, 22)
        Me.txtweavng.TabIndex = 397
        Me.txtweavng.Text = "Weaving Chg"
        '
        'txtweavqnty
        '
        Me.txtweavqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtweavqnty.Location = New System.Drawing.Point(410, 260)
        Me.txtweavqnty.Name = "txtweavqnty"
        Me.txtweavqnty.ReadOnly = True
        Me.txtweavqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtweavqnty.TabIndex = 398
        Me.txtweavqnty.Text = "1"
        '
        'txtweavrat
        '
        Me.txtweavrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtweavrat.Location = New System.Drawing.Point(503, 260)
        Me.txtweavrat.Name = "txtweavrat"
        Me.txtweavrat.Size = New System.Drawing.Size(62, 22)
        Me.txtweavrat.TabIndex = 399
        Me.txtweavrat.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label14.Location = New System.Drawing.Point(38, 345)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 15)
        Me.Label14.TabIndex = 435
        Me.Label14.Text = "Washing Charges"
        '
        'txtcliping
        '
        Me.txtcliping.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcliping.Location = New System.Drawing.Point(186, 287)
        Me.txtcliping.Name = "txtcliping"
        Me.txtcliping.Size = New System.Drawing.Size(195, 22)
        Me.txtcliping.TabIndex = 400
        Me.txtcliping.Text = "Cliping Chg."
        '
        'txtclipngqnty
        '
        Me.txtclipngqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtclipngqnty.Location = New System.Drawing.Point(410, 287)
        Me.txtclipngqnty.Name = "txtclipngqnty"
        Me.txtclipngqnty.ReadOnly = True
        Me.txtclipngqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtclipngqnty.TabIndex = 401
        Me.txtclipngqnty.Text = "1"
        '
        'txtclipngrat
        '
        Me.txtclipngrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtclipngrat.Location = New System.Drawing.Point(503, 287)
        Me.txtclipngrat.Name = "txtclipngrat"
        Me.txtclipngrat.Size = New System.Drawing.Size(62, 22)
        Me.txtclipngrat.TabIndex = 402
        Me.txtclipngrat.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label16.Location = New System.Drawing.Point(38, 371)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 15)
        Me.Label16.TabIndex = 436
        Me.Label16.Text = "Binding Charges"
        '
        'txtstreching
        '
        Me.txtstreching.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstreching.Location = New System.Drawing.Point(186, 314)
        Me.txtstreching.Name = "txtstreching"
        Me.txtstreching.Size = New System.Drawing.Size(195, 22)
        Me.txtstreching.TabIndex = 403
        Me.txtstreching.Text = "Streching Chg."
        '
        'txtstrechngqnty
        '
        Me.txtstrechngqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstrechngqnty.Location = New System.Drawing.Point(410, 314)
        Me.txtstrechngqnty.Name = "txtstrechngqnty"
        Me.txtstrechngqnty.ReadOnly = True
        Me.txtstrechngqnty.Size = New System.Drawing.Size(69, 22)
        Me.txtstrechngqnty.TabIndex = 404
        Me.txtstrechngqnty.Text = "1"
        '
        'txtstrechngrat
        '
        Me.txtstrechngrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstrechngrat.Location = New System.Drawing.Point(503, 314)
        Me.txtstrechngrat.Name = "txtstrechngrat"
        Me.txtstrechngrat.Size = New System.Drawing.Size(62, 22)
        Me.txtstrechngrat.TabIndex = 405
        Me.txtstrechngrat.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label17.Location = New System.Drawing.Point(35, 397)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 15)
        Me.Label17.TabIndex = 437
        Me.Label17.Text = "Latexing Chg. "
        '
        'txtwashing
        '
        Me.txtwashing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwashing.Location = New System.Drawing.Point(186, 341)
        Me.txtwashing.Name = "txtwashing"
        Me.txtwashing.Size = New System.Drawing.Size(195, 22)
        Me.txtwashing.TabIndex = 406
        Me.txtwashing.Text = "Washing Chg."
        '
        'txtwashngqnt
        '
        Me.txtwashngqnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwashngqnt.Location = New System.Drawing.Point(410, 341)
        Me.txtwashngqnt.Name = "txtwashngqnt"
        Me.txtwashngqnt.ReadOnly = True
        Me.txtwashngqnt.Size = New System.Drawing.Size(69, 22)
        Me.txtwashngqnt.TabIndex = 407
        Me.txtwashngqnt.Text = "1"
        '
        'txtwashngrat
        '
        Me.txtwashngrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwashngrat.Location = New System.Drawing.Point(503, 341)
        Me.txtwashngrat.Name = "txtwashngrat"
        Me.txtwashngrat.Size = New System.Drawing.Size(62, 22)
        Me.txtwashngrat.TabIndex = 408
        Me.txtwashngrat.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label18.Location = New System.Drawing.Point(38, 424)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(123, 15)
        Me.Label18.TabIndex = 438
        Me.Label18.Text = "Finishing Charges"
        '
        'txtbinding
        '
        Me.txtbinding.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbinding.Location = New System.Drawing.Point(186, 368)
        Me.txtbinding.Name = "txtbinding"
        Me.txtbinding.Size = New System.Drawing.Size(195, 22)
        Me.txtbinding.TabIndex = 409
        Me.txtbinding.Text = "Binding Chg."
        '
        'txtbindngqnt
        '
        Me.txtbindngqnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbindngqnt.Location = New System.Drawing.Point(410, 368)
        Me.txtbindngqnt.Name = "txtbindngqnt"
        Me.txtbindngqnt.ReadOnly = True
        Me.txtbindngqnt.Size = New System.Drawing.Size(69, 22)
        Me.txtbindngqnt.TabIndex = 410
        Me.txtbindngqnt.Text = "1"
        '
        'txtbindngrat
        '
        Me.txtbindngrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbindngrat.Location = New System.Drawing.Point(503, 368)
        Me.txtbindngrat.Name = "txtbindngrat"
        Me.txtbindngrat.Size = New System.Drawing.Size(62, 22)
        Me.txtbindngrat.TabIndex = 411
        Me.txtbindngrat.Text = "0"
        '
        'txtreparing
        '
        Me.txtreparing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtreparing.Location = New System.Drawing.Point(186, 395)
        Me.txtreparing.Name = "txtreparing"
        Me.txtreparing.Size = New System.Drawing.Size(195, 22)
        Me.txtreparing.TabIndex = 412
        Me.txtreparing.Text = "Latexing Chg."
        '
        'txtreprngqnt
        '
        Me.txtreprngqnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtreprngqnt.Location = New System.Drawing.Point(410, 395)
        Me.txtreprngqnt.Name = "txtreprngqnt"
        Me.txtreprngqnt.ReadOnly = True
        Me.txtreprngqnt.Size = New System.Drawing.Size(69, 22)
        Me.txtreprngqnt.TabIndex = 413
        Me.txtreprngqnt.Text = "1"
        '
        'txtreprngrat
        '
        Me.txtreprngrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtreprngrat.Location = New System.Drawing.Point(503, 395)
        Me.txtreprngrat.Name = "txtreprngrat"
        Me.txtreprngrat.Size = New System.Drawing.Size(62, 22)
        Me.txtreprngrat.TabIndex = 414
        Me.txtreprngrat.Text = "0"
        '
        'txtfinising
        '
        Me.txtfinising.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfinising.Location = New System.Drawing.Point(186, 422)
        Me.txtfinising.Name = "txtfinising"
        Me.txtfinising.Size = New System.Drawing.Size(195, 22)
        Me.txtfinising.TabIndex = 415
        Me.txtfinising.Text = "Finishing Chg."
        '
        'txtfinisngqnt
        '
        Me.txtfinisngqnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfinisngqnt.Location = New System.Drawing.Point(410, 422)
        Me.txtfinisngqnt.Name = "txtfinisngqnt"
        Me.txtfinisngqnt.ReadOnly = True
        Me.txtfinisngqnt.Size = New System.Drawing.Size(69, 22)
        Me.txtfinisngqnt.TabIndex = 416
        Me.txtfinisngqnt.Text = "1"
        '
        'txtfinisngrat
        '
        Me.txtfinisngrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfinisngrat.Location = New System.Drawing.Point(503, 422)
        Me.txtfinisngrat.Name = "txtfinisngrat"
        Me.txtfinisngrat.Size = New System.Drawing.Size(62, 22)
        Me.txtfinisngrat.TabIndex = 417
        Me.txtfinisngrat.Text = "0"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(601, 44)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(97, 22)
        Me.TextBox1.TabIndex = 444
        Me.TextBox1.Text = "0"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(601, 71)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(97, 22)
        Me.TextBox2.TabIndex = 445
        Me.TextBox2.Text = "0"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(601, 98)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(97, 22)
        Me.TextBox3.TabIndex = 446
        Me.TextBox3.Text = "0"
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(601, 125)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(97, 22)
        Me.TextBox4.TabIndex = 447
        Me.TextBox4.Text = "0"
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(601, 152)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(97, 22)
        Me.TextBox5.TabIndex = 448
        Me.TextBox5.Text = "0"
        '
        'TextBox74
        '
        Me.TextBox74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox74.Location = New System.Drawing.Point(601, 421)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.ReadOnly = True
        Me.TextBox74.Size = New System.Drawing.Size(97, 22)
        Me.TextBox74.TabIndex = 450
        Me.TextBox74.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label33.Location = New System.Drawing.Point(39, 452)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(99, 15)
        Me.Label33.TabIndex = 456
        Me.Label33.Text = "Other Charges"
        '
        'TextBox78
        '
        Me.TextBox78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox78.Location = New System.Drawing.Point(601, 314)
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.ReadOnly = True
        Me.TextBox78.Size = New System.Drawing.Size(97, 22)
        Me.TextBox78.TabIndex = 458
        Me.TextBox78.Text = "0"
        '
        'TextBox79
        '
        Me.TextBox79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox79.Location = New System.Drawing.Point(601, 341)
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.ReadOnly = True
        Me.TextBox79.Size = New System.Drawing.Size(97, 22)
        Me.TextBox79.TabIndex = 459
        Me.TextBox79.Text = "0"
        '
        'TextBox80
        '
        Me.TextBox80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox80.Location = New System.Drawing.Point(601, 368)
        Me.TextBox80.Name = "TextBox80"
        Me.TextBox80.ReadOnly = True
        Me.TextBox80.Size = New System.Drawing.Size(97, 22)
        Me.TextBox80.TabIndex = 460
        Me.TextBox80.Text = "0"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label34.Location = New System.Drawing.Point(36, 289)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(109, 15)
        Me.Label34.TabIndex = 462
        Me.Label34.Text = "Cliping Charges"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label35.Location = New System.Drawing.Point(34, 317)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(125, 15)
        Me.Label35.TabIndex = 463
        Me.Label35.Text = "Streching Charges"
        '
        'txtotherchg
        '
        Me.txtotherchg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotherchg.Location = New System.Drawing.Point(186, 449)
        Me.txtotherchg.Name = "txtotherchg"
        Me.txtotherchg.Size = New System.Drawing.Size(195, 22)
        Me.txtotherchg.TabIndex = 467
        Me.txtotherchg.Text = "Other Chg."
        '
        'txtotherqnt
        '
        Me.txtotherqnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotherqnt.Location = New System.Drawing.Point(410, 449)
        Me.txtotherqnt.Name = "txtotherqnt"
        Me.txtotherqnt.ReadOnly = True
        Me.txtotherqnt.Size = New System.Drawing.Size(69, 22)
        Me.txtotherqnt.TabIndex = 468
        Me.txtotherqnt.Text = "1"
        '
        'txtothrrat
        '
        Me.txtothrrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtothrrat.Location = New System.Drawing.Point(503, 449)
        Me.txtothrrat.Name = "txtothrrat"
        Me.txtothrrat.Size = New System.Drawing.Size(62, 22)
        Me.txtothrrat.TabIndex = 469
        Me.txtothrrat.Text = "0"
        '
        'TextBox82
        '
        Me.TextBox82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox82.Location = New System.Drawing.Point(601, 179)
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.ReadOnly = True
        Me.TextBox82.Size = New System.Drawing.Size(97, 22)
        Me.TextBox82.TabIndex = 470
        Me.TextBox82.Text = "0"
        '
        'TextBox83
        '
        Me.TextBox83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox83.Location = New System.Drawing.Point(601, 207)
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.ReadOnly = True
        Me.TextBox83.Size = New System.Drawing.Size(97, 22)
        Me.TextBox83.TabIndex = 471
        Me.TextBox83.Text = "0"
        '
        'TextBox84
        '
        Me.TextBox84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox84.Location = New System.Drawing.Point(601, 234)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.ReadOnly = True
        Me.TextBox84.Size = New System.Drawing.Size(97, 22)
        Me.TextBox84.TabIndex = 472
        Me.TextBox84.Text = "0"
        '
        'TextBox85
        '
        Me.TextBox85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox85.Location = New System.Drawing.Point(601, 261)
        Me.TextBox85.Name = "TextBox85"
        Me.TextBox85.ReadOnly = True
        Me.TextBox85.Size = New System.Drawing.Size(97, 22)
        Me.TextBox85.TabIndex = 473
        Me.TextBox85.Text = "0"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(534, 483)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 24)
        Me.Button1.TabIndex = 64
        Me.Button1.Text = "&Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox86
        '
        Me.TextBox86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox86.Location = New System.Drawing.Point(601, 287)
        Me.TextBox86.Name = "TextBox86"
        Me.TextBox86.ReadOnly = True
        Me.TextBox86.Size = New System.Drawing.Size(97, 22)
        Me.TextBox86.TabIndex = 474
        Me.TextBox86.Text = "0"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(625, 483)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 24)
        Me.Button2.TabIndex = 65
        Me.Button2.Text = "&Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox87
        '
        Me.TextBox87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox87.Location = New System.Drawing.Point(601, 394)
        Me.TextBox87.Name = "TextBox87"
        Me.TextBox87.ReadOnly = True
        Me.TextBox87.Size = New System.Drawing.Size(97, 22)
        Me.TextBox87.TabIndex = 475
        Me.TextBox87.Text = "0"
        '
        'TextBox89
        '
        Me.TextBox89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox89.Location = New System.Drawing.Point(601, 449)
        Me.TextBox89.Name = "TextBox89"
        Me.TextBox89.ReadOnly = True
        Me.TextBox89.Size = New System.Drawing.Size(97, 22)
        Me.TextBox89.TabIndex = 477
        Me.TextBox89.Text = "0"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(147, 483)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 24)
        Me.Button3.TabIndex = 478
        Me.Button3.Text = "&Print"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Ivory
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.cmbdesgn)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Location = New System.Drawing.Point(320, 127)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(294, 153)
        Me.Panel3.TabIndex = 479
        Me.Panel3.Visible = False
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(181, 82)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(62, 27)
        Me.Button5.TabIndex = 480
        Me.Button5.Text = "Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(94, 82)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(62, 27)
        Me.Button4.TabIndex = 479
        Me.Button4.Text = "Print"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'cmbdesgn
        '
        Me.cmbdesgn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdesgn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdesgn.FormattingEnabled = True
        Me.cmbdesgn.Location = New System.Drawing.Point(103, 41)
        Me.cmbdesgn.Name = "cmbdesgn"
        Me.cmbdesgn.Size = New System.Drawing.Size(162, 21)
        Me.cmbdesgn.TabIndex = 68
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label36.Location = New System.Drawing.Point(26, 43)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(76, 15)
        Me.Label36.TabIndex = 67
        Me.Label36.Text = "Design NO"
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(249, 483)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(62, 24)
        Me.Button6.TabIndex = 480
        Me.Button6.Text = "&Update"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.TextBox89)
        Me.Panel2.Controls.Add(Me.TextBox87)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.TextBox86)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.TextBox85)
        Me.Panel2.Controls.Add(Me.TextBox84)
        Me.Panel2.Controls.Add(Me.TextBox83)
        Me.Panel2.Controls.Add(Me.TextBox82)
        Me.Panel2.Controls.Add(Me.txtothrrat)
        Me.Panel2.Controls.Add(Me.txtotherqnt)
        Me.Panel2.Controls.Add(Me.txtotherchg)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.TextBox80)
        Me.Panel2.Controls.Add(Me.TextBox79)
        Me.Panel2.Controls.Add(Me.TextBox78)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.TextBox74)
        Me.Panel2.Controls.Add(Me.TextBox5)
        Me.Panel2.Controls.Add(Me.TextBox4)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.txtfinisngrat)
        Me.Panel2.Controls.Add(Me.txtfinisngqnt)
        Me.Panel2.Controls.Add(Me.txtfinising)
        Me.Panel2.Controls.Add(Me.txtreprngrat)
        Me.Panel2.Controls.Add(Me.txtreprngqnt)
        Me.Panel2.Controls.Add(Me.txtreparing)
        Me.Panel2.Controls.Add(Me.txtbindngrat)
        Me.Panel2.Controls.Add(Me.txtbindngqnt)
        Me.Panel2.Controls.Add(Me.txtbinding)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.txtwashngrat)
        Me.Panel2.Controls.Add(Me.txtwashngqnt)
        Me.Panel2.Controls.Add(Me.txtwashing)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.txtstrechngrat)
        Me.Panel2.Controls.Add(Me.txtstrechngqnty)
        Me.Panel2.Controls.Add(Me.txtstreching)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.txtclipngrat)
        Me.Panel2.Controls.Add(Me.txtclipngqnty)
        Me.Panel2.Controls.Add(Me.txtcliping)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtweavrat)
        Me.Panel2.Controls.Add(Me.txtweavqnty)
        Me.Panel2.Controls.Add(Me.txtweavng)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtdyngrat)
        Me.Panel2.Controls.Add(Me.txtdyngqnty)
        Me.Panel2.Controls.Add(Me.txtdygchg)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtothermatrat)
        Me.Panel2.Controls.Add(Me.txtothermatqnty)
        Me.Panel2.Controls.Add(Me.txtothermat)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtsilkrat)
        Me.Panel2.Controls.Add(Me.txtsilkqnty)
        Me.Panel2.Controls.Add(Me.txtsilk)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txttharryrat)
        Me.Panel2.Controls.Add(Me.txttharryqnt)
        Me.Panel2.Controls.Add(Me.txttharry)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtsutrat)
        Me.Panel2.Controls.Add(Me.txtsutqnty)
        Me.Panel2.Controls.Add(Me.txtsut)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txttarrat)
        Me.Panel2.Controls.Add(Me.txttarqnty)
        Me.Panel2.Controls.Add(Me.txttar)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtwoolrat)
        Me.Panel2.Controls.Add(Me.txtwoolqnty)
        Me.Panel2.Controls.Add(Me.txtwoolenyarn)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtmaprat)
        Me.Panel2.Controls.Add(Me.txtmapqnty)
        Me.Panel2.Controls.Add(Me.txtmap)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(2, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(738, 516)
        Me.Panel2.TabIndex = 76
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(397, 483)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(62, 24)
        Me.Button8.TabIndex = 481
        Me.Button8.Text = "Refresh"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Ind_Orderdetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Beige
        Me.ClientSize = New System.Drawing.Size(744, 607)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grupbox)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Ind_Orderdetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Costing of Carpets"
        Me.grupbox.ResumeLayout(False)
        Me.grupbox.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
