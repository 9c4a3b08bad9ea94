Partial Class finishingProcess
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim ListViewItem23 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Raw Stock")
        Dim ListViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Finished Stock")
        Dim ListViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Temp Stock")
        Dim ListViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Finishing Stock")
        Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Label37.Location = New System.Drawing.Point(1070, 14)
        Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(89, 17)
        Label37.TabIndex = 40
        Label37.Text = "Total Area:"
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.ForeColor = System.Drawing.Color.Navy
        Label31.Location = New System.Drawing.Point(1327, 15)
        Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(17, 17)
        Label31.TabIndex = 39
        Label31.Text = "0"
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label30.ForeColor = System.Drawing.Color.Navy
        Label30.Location = New System.Drawing.Point(1249, 14)
        Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(58, 17)
        Label30.TabIndex = 38
        Label30.Text = "T.Item:"
        '
        'Button13
        '
        Button13.BackColor = System.Drawing.Color.Azure
        Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button13.ForeColor = System.Drawing.Color.Purple
        Button13.Location = New System.Drawing.Point(859, 7)
        Button13.Margin = New System.Windows.Forms.Padding(4)
        Button13.Name = "Button13"
        Button13.Size = New System.Drawing.Size(89, 30)
        Button13.TabIndex = 12
        Button13.Text = "Remove"
        Button13.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        ComboBox1.FormattingEnabled = True
        ComboBox1.Location = New System.Drawing.Point(60, 7)
        ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New System.Drawing.Size(133, 24)
        ComboBox1.TabIndex = 5
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.BackColor = System.Drawing.Color.Transparent
        Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.Black
        Label25.Location = New System.Drawing.Point(0, 14)
        Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(48, 17)
        Label25.TabIndex = 34
        Label25.Text = "C No."
        '
        'Panel2
        '
        Panel2.BackColor = System.Drawing.Color.Silver
        Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel2.Controls.Add(Button41)
        Panel2.Controls.Add(Panel10)
        Panel2.Controls.Add(Panel11)
        Panel2.Controls.Add(Panel9)
        Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel2.Location = New System.Drawing.Point(4, 835)
        Panel2.Margin = New System.Windows.Forms.Padding(4)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(1551, 59)
        Panel2.TabIndex = 1
        '
        'Button41
        '
        Button41.Location = New System.Drawing.Point(645, 7)
        Button41.Margin = New System.Windows.Forms.Padding(4)
        Button41.Name = "Button41"
        Button41.Size = New System.Drawing.Size(97, 43)
        Button41.TabIndex = 42
        Button41.Text = "Print Chalan"
        Button41.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel10.Controls.Add(Button38)
        Panel10.Controls.Add(Button35)
        Panel10.Controls.Add(Button16)
        Panel10.Controls.Add(btnCreateNew)
        Panel10.Controls.Add(btnFinisherList)
        Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Panel10.ForeColor = System.Drawing.Color.Black
        Panel10.Location = New System.Drawing.Point(0, 0)
        Panel10.Margin = New System.Windows.Forms.Padding(4)
        Panel10.Name = "Panel10"
        Panel10.Size = New System.Drawing.Size(639, 57)
        Panel10.TabIndex = 32
        '
        'Button38
        '
        Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button38.ForeColor = System.Drawing.Color.Purple
        Button38.Location = New System.Drawing.Point(525, 6)
        Button38.Margin = New System.Windows.Forms.Padding(4)
        Button38.Name = "Button38"
        Button38.Size = New System.Drawing.Size(100, 44)
        Button38.TabIndex = 34
        Button38.Text = "&Refresh"
        Button38.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Button35.Location = New System.Drawing.Point(404, 5)
        Button35.Margin = New System.Windows.Forms.Padding(4)
        Button35.Name = "Button35"
        Button35.Size = New System.Drawing.Size(100, 44)
        Button35.TabIndex = 33
        Button35.Text = "&Fin.Type"
        Button35.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Button16.Location = New System.Drawing.Point(281, 5)
        Button16.Margin = New System.Windows.Forms.Padding(4)
        Button16.Name = "Button16"
        Button16.Size = New System.Drawing.Size(100, 44)
        Button16.TabIndex = 3
        Button16.Text = "&Size Setting"
        Button16.UseVisualStyleBackColor = True
        '
        'btnCreateNew
        '
        btnCreateNew.Location = New System.Drawing.Point(20, 5)
        btnCreateNew.Margin = New System.Windows.Forms.Padding(4)
        btnCreateNew.Name = "btnCreateNew"
        btnCreateNew.Size = New System.Drawing.Size(100, 44)
        btnCreateNew.TabIndex = 2
        btnCreateNew.Text = "Finishing Rate"
        btnCreateNew.UseVisualStyleBackColor = True
        '
        'btnFinisherList
        '
        btnFinisherList.Location = New System.Drawing.Point(152, 5)
        btnFinisherList.Margin = New System.Windows.Forms.Padding(4)
        btnFinisherList.Name = "btnFinisherList"
        btnFinisherList.Size = New System.Drawing.Size(100, 44)
        btnFinisherList.TabIndex = 1
        btnFinisherList.Text = "&Finisher Id List"
        btnFinisherList.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel11.Controls.Add(btnSort)
        Panel11.Controls.Add(Label11)
        Panel11.Controls.Add(sb)
        Panel11.Location = New System.Drawing.Point(744, 0)
        Panel11.Margin = New System.Windows.Forms.Padding(4)
        Panel11.Name = "Panel11"
        Panel11.Size = New System.Drawing.Size(319, 56)
        Panel11.TabIndex = 31
        '
        'btnSort
        '
        btnSort.Location = New System.Drawing.Point(184, 16)
        btnSort.Margin = New System.Windows.Forms.Padding(4)
        btnSort.Name = "btnSort"
        btnSort.Size = New System.Drawing.Size(127, 28)
        btnSort.TabIndex = 25
        btnSort.Text = "Sort"
        btnSort.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.Color.White
        Label11.Location = New System.Drawing.Point(3, 0)
        Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(61, 17)
        Label11.TabIndex = 24
        Label11.Text = "Sort By"
        '
        'sb
        '
        sb.FormattingEnabled = True
        sb.Items.AddRange(New Object() {"Quality", "Colour", "Size", "Design", "OS No", "C.No", "Date"})
        sb.Location = New System.Drawing.Point(7, 20)
        sb.Margin = New System.Windows.Forms.Padding(4)
        sb.Name = "sb"
        sb.Size = New System.Drawing.Size(156, 24)
        sb.TabIndex = 0
        '
        'Panel9
        '
        Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel9.Controls.Add(btnClose)
        Panel9.Controls.Add(btnPrint)
        Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Panel9.Location = New System.Drawing.Point(1208, 0)
        Panel9.Margin = New System.Windows.Forms.Padding(4)
        Panel9.Name = "Panel9"
        Panel9.Size = New System.Drawing.Size(341, 57)
        Panel9.TabIndex = 4
        '
        'btnClose
        '
        btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        btnClose.Location = New System.Drawing.Point(235, 5)
        btnClose.Margin = New System.Windows.Forms.Padding(4)
        btnClose.Name = "btnClose"
        btnClose.Size = New System.Drawing.Size(100, 47)
        btnClose.TabIndex = 1
        btnClose.Text = "&Close"
        btnClose.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        btnPrint.Location = New System.Drawing.Point(19, 5)
        btnPrint.Margin = New System.Windows.Forms.Padding(4)
        btnPrint.Name = "btnPrint"
        btnPrint.Size = New System.Drawing.Size(100, 47)
        btnPrint.TabIndex = 2
        btnPrint.Text = "Print"
        btnPrint.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        GroupBox1.BackColor = System.Drawing.Color.DarkGray
        GroupBox1.Controls.Add(GroupBox3)
        GroupBox1.Controls.Add(GroupBox2)
        GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        GroupBox1.Location = New System.Drawing.Point(4, 4)
        GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        GroupBox1.Size = New System.Drawing.Size(1551, 212)
        GroupBox1.TabIndex = 0
        GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        GroupBox3.BackColor = System.Drawing.Color.LightGray
        GroupBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        GroupBox3.Controls.Add(PictureBox2)
        GroupBox3.Controls.Add(gbIssue)
        GroupBox3.Controls.Add(gbLenSub)
        GroupBox3.Controls.Add(gbLength)
        GroupBox3.Controls.Add(gbFinId)
        GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox3.Location = New System.Drawing.Point(255, 19)
        GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        GroupBox3.Size = New System.Drawing.Size(1292, 189)
        GroupBox3.TabIndex = 2
        GroupBox3.TabStop = False
        '
        'PictureBox2
        '
        PictureBox2.BackColor = System.Drawing.Color.Silver
        PictureBox2.Location = New System.Drawing.Point(1020, 26)
        PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New System.Drawing.Size(241, 154)
        PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox2.TabIndex = 51
        PictureBox2.TabStop = False
        '
        'gbIssue
        '
        gbIssue.Controls.Add(rbRunning)
        gbIssue.Dock = System.Windows.Forms.DockStyle.Right
        gbIssue.Location = New System.Drawing.Point(1140, 19)
        gbIssue.Margin = New System.Windows.Forms.Padding(4)
        gbIssue.Name = "gbIssue"
        gbIssue.Padding = New System.Windows.Forms.Padding(4)
        gbIssue.Size = New System.Drawing.Size(148, 166)
        gbIssue.TabIndex = 17
        gbIssue.TabStop = False
        '
        'rbRunning
        '
        rbRunning.AutoSize = True
        rbRunning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbRunning.ForeColor = System.Drawing.Color.White
        rbRunning.Location = New System.Drawing.Point(15, 84)
        rbRunning.Margin = New System.Windows.Forms.Padding(4)
        rbRunning.Name = "rbRunning"
        rbRunning.Size = New System.Drawing.Size(144, 21)
        rbRunning.TabIndex = 15
        rbRunning.Text = "Running Length"
        rbRunning.UseVisualStyleBackColor = True
        rbRunning.Visible = False
        '
        'gbLenSub
        '
        gbLenSub.BackColor = System.Drawing.Color.LightGray
        gbLenSub.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        gbLenSub.Controls.Add(lbName)
        gbLenSub.Controls.Add(Label51)
        gbLenSub.Controls.Add(lbContact)
        gbLenSub.Controls.Add(ComboBox8)
        gbLenSub.Controls.Add(lbBranch)
        gbLenSub.Controls.Add(Label50)
        gbLenSub.Controls.Add(ChkHeight)
        gbLenSub.Controls.Add(ComboBox7)
        gbLenSub.Controls.Add(txtRate2)
        gbLenSub.Controls.Add(txtLen2)
        gbLenSub.Controls.Add(chkLen)
        gbLenSub.Controls.Add(txtLen1)
        gbLenSub.Controls.Add(Button36)
        gbLenSub.Location = New System.Drawing.Point(741, 20)
        gbLenSub.Margin = New System.Windows.Forms.Padding(4)
        gbLenSub.Name = "gbLenSub"
        gbLenSub.Padding = New System.Windows.Forms.Padding(4)
        gbLenSub.Size = New System.Drawing.Size(271, 165)
        gbLenSub.TabIndex = 16
        gbLenSub.TabStop = False
        '
        'lbName
        '
        lbName.AutoSize = True
        lbName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbName.ForeColor = System.Drawing.Color.Purple
        lbName.Location = New System.Drawing.Point(9, 41)
        lbName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lbName.Name = "lbName"
        lbName.Size = New System.Drawing.Size(14, 17)
        lbName.TabIndex = 9
        lbName.Text = "-"
        '
        'Label51
        '
        Label51.AutoSize = True
        Label51.BackColor = System.Drawing.Color.Transparent
        Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label51.ForeColor = System.Drawing.Color.Navy
        Label51.Location = New System.Drawing.Point(40, 107)
        Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label51.Name = "Label51"
        Label51.Size = New System.Drawing.Size(92, 17)
        Label51.TabIndex = 48
        Label51.Text = "Buyer Code"
        '
        'lbContact
        '
        lbContact.AutoSize = True
        lbContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbContact.ForeColor = System.Drawing.Color.Purple
        lbContact.Location = New System.Drawing.Point(9, 107)
        lbContact.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lbContact.Name = "lbContact"
        lbContact.Size = New System.Drawing.Size(14, 17)
        lbContact.TabIndex = 11
        lbContact.Text = "-"
        '
        'ComboBox8
        '
        ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        ComboBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        ComboBox8.FormattingEnabled = True
        ComboBox8.Items.AddRange(New Object() {"M", "F", "Y"})
        ComboBox8.Location = New System.Drawing.Point(139, 101)
        ComboBox8.Margin = New System.Windows.Forms.Padding(4)
        ComboBox8.Name = "ComboBox8"
        ComboBox8.Size = New System.Drawing.Size(121, 24)
        ComboBox8.TabIndex = 47
        '
        'lbBranch
        '
        lbBranch.AutoSize = True
        lbBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbBranch.ForeColor = System.Drawing.Color.Purple
        lbBranch.Location = New System.Drawing.Point(9, 70)
        lbBranch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lbBranch.Name = "lbBranch"
        lbBranch.Size = New System.Drawing.Size(14, 17)
        lbBranch.TabIndex = 10
        lbBranch.Text = "-"
        '
        'Label50
        '
        Label50.AutoSize = True
        Label50.BackColor = System.Drawing.Color.Transparent
        Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label50.ForeColor = System.Drawing.Color.Navy
        Label50.Location = New System.Drawing.Point(40, 71)
        Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label50.Name = "Label50"
        Label50.Size = New System.Drawing.Size(95, 17)
        Label50.TabIndex = 46
        Label50.Text = "Packing No."
        '
        'ChkHeight
        '
        ChkHeight.AutoSize = True
        ChkHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChkHeight.ForeColor = System.Drawing.Color.White
        ChkHeight.Location = New System.Drawing.Point(35, 106)
        ChkHeight.Margin = New System.Windows.Forms.Padding(4)
        ChkHeight.Name = "ChkHeight"
        ChkHeight.Size = New System.Drawing.Size(77, 21)
        ChkHeight.TabIndex = 31
        ChkHeight.Text = "Height"
        ChkHeight.UseVisualStyleBackColor = True
        ChkHeight.Visible = False
        '
        'ComboBox7
        '
        ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        ComboBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        ComboBox7.FormattingEnabled = True
        ComboBox7.Items.AddRange(New Object() {"M", "F", "Y"})
        ComboBox7.Location = New System.Drawing.Point(139, 68)
        ComboBox7.Margin = New System.Windows.Forms.Padding(4)
        ComboBox7.Name = "ComboBox7"
        ComboBox7.Size = New System.Drawing.Size(121, 24)
        ComboBox7.TabIndex = 45
        '
        'txtRate2
        '
        txtRate2.Location = New System.Drawing.Point(137, 138)
        txtRate2.Margin = New System.Windows.Forms.Padding(4)
        txtRate2.Name = "txtRate2"
        txtRate2.Size = New System.Drawing.Size(91, 22)
        txtRate2.TabIndex = 30
        txtRate2.Visible = False
        '
        'txtLen2
        '
        txtLen2.Location = New System.Drawing.Point(139, 103)
        txtLen2.Margin = New System.Windows.Forms.Padding(4)
        txtLen2.Name = "txtLen2"
        txtLen2.Size = New System.Drawing.Size(84, 22)
        txtLen2.TabIndex = 29
        txtLen2.Visible = False
        '
        'chkLen
        '
        chkLen.AutoSize = True
        chkLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkLen.ForeColor = System.Drawing.Color.White
        chkLen.Location = New System.Drawing.Point(35, 70)
        chkLen.Margin = New System.Windows.Forms.Padding(4)
        chkLen.Name = "chkLen"
        chkLen.Size = New System.Drawing.Size(80, 21)
        chkLen.TabIndex = 28
        chkLen.Text = "Length"
        chkLen.UseVisualStyleBackColor = True
        chkLen.Visible = False
        '
        'txtLen1
        '
        txtLen1.Location = New System.Drawing.Point(139, 68)
        txtLen1.Margin = New System.Windows.Forms.Padding(4)
        txtLen1.Name = "txtLen1"
        txtLen1.Size = New System.Drawing.Size(84, 22)
        txtLen1.TabIndex = 26
        txtLen1.Visible = False
        '
        'Button36
        '
        Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button36.Location = New System.Drawing.Point(107, 18)
        Button36.Margin = New System.Windows.Forms.Padding(4)
        Button36.Name = "Button36"
        Button36.Size = New System.Drawing.Size(137, 28)
        Button36.TabIndex = 49
        Button36.Text = "Load Packing List"
        Button36.UseVisualStyleBackColor = True
        '
        'gbLength
        '
        gbLength.BackColor = System.Drawing.Color.LightGray
        gbLength.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        gbLength.Controls.Add(chkcutsz)
        gbLength.Controls.Add(CheckBox2)
        gbLength.Controls.Add(GroupBox13)
        gbLength.Controls.Add(Checkbox1)
        gbLength.Controls.Add(stndsiz)
        gbLength.Controls.Add(Label49)
        gbLength.Controls.Add(ComboBox6)
        gbLength.Controls.Add(rbSqr)
        gbLength.Controls.Add(rbkhap)
        gbLength.Controls.Add(Label6)
        gbLength.Dock = System.Windows.Forms.DockStyle.Left
        gbLength.Location = New System.Drawing.Point(416, 19)
        gbLength.Margin = New System.Windows.Forms.Padding(4)
        gbLength.Name = "gbLength"
        gbLength.Padding = New System.Windows.Forms.Padding(4)
        gbLength.Size = New System.Drawing.Size(333, 166)
        gbLength.TabIndex = 1
        gbLength.TabStop = False
        '
        'chkcutsz
        '
        chkcutsz.AutoSize = True
        chkcutsz.BackColor = System.Drawing.Color.Transparent
        chkcutsz.Checked = True
        chkcutsz.CheckState = System.Windows.Forms.CheckState.Checked
        chkcutsz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkcutsz.ForeColor = System.Drawing.Color.Navy
        chkcutsz.Location = New System.Drawing.Point(251, 12)
        chkcutsz.Margin = New System.Windows.Forms.Padding(4)
        chkcutsz.Name = "chkcutsz"
        chkcutsz.Size = New System.Drawing.Size(82, 21)
        chkcutsz.TabIndex = 47
        chkcutsz.Text = "Cut Size"
        chkcutsz.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        CheckBox2.AutoSize = True
        CheckBox2.BackColor = System.Drawing.Color.Transparent
        CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CheckBox2.ForeColor = System.Drawing.Color.Purple
        CheckBox2.Location = New System.Drawing.Point(141, 84)
        CheckBox2.Margin = New System.Windows.Forms.Padding(4)
        CheckBox2.Name = "CheckBox2"
        CheckBox2.Size = New System.Drawing.Size(171, 22)
        CheckBox2.TabIndex = 38
        CheckBox2.Text = "Send To Finished Stk"
        CheckBox2.UseVisualStyleBackColor = False
        '
        'GroupBox13
        '
        GroupBox13.Controls.Add(FinsgRat)
        GroupBox13.Controls.Add(chkqlt)
        GroupBox13.Controls.Add(FinsrRat)
        GroupBox13.Location = New System.Drawing.Point(148, 17)
        GroupBox13.Margin = New System.Windows.Forms.Padding(4)
        GroupBox13.Name = "GroupBox13"
        GroupBox13.Padding = New System.Windows.Forms.Padding(4)
        GroupBox13.Size = New System.Drawing.Size(161, 63)
        GroupBox13.TabIndex = 1
        GroupBox13.TabStop = False
        '
        'FinsgRat
        '
        FinsgRat.AutoSize = True
        FinsgRat.BackColor = System.Drawing.Color.Transparent
        FinsgRat.Checked = True
        FinsgRat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FinsgRat.ForeColor = System.Drawing.Color.Navy
        FinsgRat.Location = New System.Drawing.Point(20, 22)
        FinsgRat.Margin = New System.Windows.Forms.Padding(4)
        FinsgRat.Name = "FinsgRat"
        FinsgRat.Size = New System.Drawing.Size(129, 21)
        FinsgRat.TabIndex = 49
        FinsgRat.TabStop = True
        FinsgRat.Text = "Finshing Rate"
        FinsgRat.UseVisualStyleBackColor = False
        '
        'chkqlt
        '
        chkqlt.AutoSize = True
        chkqlt.BackColor = System.Drawing.Color.Transparent
        chkqlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkqlt.ForeColor = System.Drawing.Color.Navy
        chkqlt.Location = New System.Drawing.Point(1, -1)
        chkqlt.Margin = New System.Windows.Forms.Padding(4)
        chkqlt.Name = "chkqlt"
        chkqlt.Size = New System.Drawing.Size(98, 21)
        chkqlt.TabIndex = 51
        chkqlt.Text = "Quality Ws"
        chkqlt.UseVisualStyleBackColor = False
        '
        'FinsrRat
        '
        FinsrRat.AutoSize = True
        FinsrRat.BackColor = System.Drawing.Color.Transparent
        FinsrRat.Enabled = False
        FinsrRat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FinsrRat.ForeColor = System.Drawing.Color.Navy
        FinsrRat.Location = New System.Drawing.Point(20, 38)
        FinsrRat.Margin = New System.Windows.Forms.Padding(4)
        FinsrRat.Name = "FinsrRat"
        FinsrRat.Size = New System.Drawing.Size(126, 21)
        FinsrRat.TabIndex = 50
        FinsrRat.Text = "Finisher Rate"
        FinsrRat.UseVisualStyleBackColor = False
        '
        'Checkbox1
        '
        Checkbox1.AutoSize = True
        Checkbox1.BackColor = System.Drawing.Color.Transparent
        Checkbox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Checkbox1.ForeColor = System.Drawing.Color.Navy
        Checkbox1.Location = New System.Drawing.Point(19, 81)
        Checkbox1.Margin = New System.Windows.Forms.Padding(4)
        Checkbox1.Name = "Checkbox1"
        Checkbox1.Size = New System.Drawing.Size(107, 21)
        Checkbox1.TabIndex = 46
        Checkbox1.Text = "Cm.to Feet"
        Checkbox1.UseVisualStyleBackColor = False
        '
        'stndsiz
        '
        stndsiz.AutoSize = True
        stndsiz.BackColor = System.Drawing.Color.Transparent
        stndsiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        stndsiz.ForeColor = System.Drawing.Color.Navy
        stndsiz.Location = New System.Drawing.Point(19, 55)
        stndsiz.Margin = New System.Windows.Forms.Padding(4)
        stndsiz.Name = "stndsiz"
        stndsiz.Size = New System.Drawing.Size(107, 21)
        stndsiz.TabIndex = 45
        stndsiz.Text = "Stand.Size"
        stndsiz.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.BackColor = System.Drawing.Color.Transparent
        Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label49.ForeColor = System.Drawing.Color.Navy
        Label49.Location = New System.Drawing.Point(17, 137)
        Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(58, 17)
        Label49.TabIndex = 44
        Label49.Text = "Length"
        '
        'ComboBox6
        '
        ComboBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        ComboBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        ComboBox6.FormattingEnabled = True
        ComboBox6.Items.AddRange(New Object() {"M", "F", "Y", "P"})
        ComboBox6.Location = New System.Drawing.Point(91, 132)
        ComboBox6.Margin = New System.Windows.Forms.Padding(4)
        ComboBox6.Name = "ComboBox6"
        ComboBox6.Size = New System.Drawing.Size(88, 24)
        ComboBox6.TabIndex = 43
        '
        'rbSqr
        '
        rbSqr.AutoSize = True
        rbSqr.BackColor = System.Drawing.Color.Transparent
        rbSqr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbSqr.ForeColor = System.Drawing.Color.Navy
        rbSqr.Location = New System.Drawing.Point(19, 110)
        rbSqr.Margin = New System.Windows.Forms.Padding(4)
        rbSqr.Name = "rbSqr"
        rbSqr.Size = New System.Drawing.Size(81, 21)
        rbSqr.TabIndex = 10
        rbSqr.Text = "Square"
        rbSqr.UseVisualStyleBackColor = False
        '
        'rbkhap
        '
        rbkhap.AutoSize = True
        rbkhap.BackColor = System.Drawing.Color.Transparent
        rbkhap.Checked = True
        rbkhap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbkhap.ForeColor = System.Drawing.Color.Navy
        rbkhap.Location = New System.Drawing.Point(19, 31)
        rbkhap.Margin = New System.Windows.Forms.Padding(4)
        rbkhap.Name = "rbkhap"
        rbkhap.Size = New System.Drawing.Size(102, 21)
        rbkhap.TabIndex = 8
        rbkhap.TabStop = True
        rbkhap.Text = "Khap Size"
        rbkhap.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ForeColor = System.Drawing.Color.Navy
        Label6.Location = New System.Drawing.Point(15, 12)
        Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(119, 17)
        Label6.TabIndex = 7
        Label6.Text = "Convert Length"
        '
        'gbFinId
        '
        gbFinId.BackColor = System.Drawing.Color.LightGray
        gbFinId.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        gbFinId.Controls.Add(listIssue)
        gbFinId.Controls.Add(datDue)
        gbFinId.Controls.Add(Label7)
        gbFinId.Controls.Add(cmbFinId)
        gbFinId.Controls.Add(Label2)
        gbFinId.Controls.Add(dtp)
        gbFinId.Controls.Add(Label9)
        gbFinId.Controls.Add(txtChallanNo)
        gbFinId.Controls.Add(Label5)
        gbFinId.Controls.Add(Label17)
        gbFinId.Controls.Add(Label10)
        gbFinId.Dock = System.Windows.Forms.DockStyle.Left
        gbFinId.Location = New System.Drawing.Point(4, 19)
        gbFinId.Margin = New System.Windows.Forms.Padding(4)
        gbFinId.Name = "gbFinId"
        gbFinId.Padding = New System.Windows.Forms.Padding(4)
        gbFinId.Size = New System.Drawing.Size(412, 166)
        gbFinId.TabIndex = 0
        gbFinId.TabStop = False
        '
        'listIssue
        '
        listIssue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader2})
        listIssue.FullRowSelect = True
        listIssue.GridLines = True
        listIssue.Location = New System.Drawing.Point(9, 33)
        listIssue.Margin = New System.Windows.Forms.Padding(4)
        listIssue.MultiSelect = False
        listIssue.Name = "listIssue"
        listIssue.Size = New System.Drawing.Size(160, 127)
        listIssue.TabIndex = 0
        listIssue.UseCompatibleStateImageBehavior = False
        listIssue.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        ColumnHeader2.Text = "Finishing Type"
        ColumnHeader2.Width = 117
        '
        'datDue
        '
        datDue.CustomFormat = "dd/MM/yyyy"
        datDue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        datDue.Location = New System.Drawing.Point(253, 70)
        datDue.Margin = New System.Windows.Forms.Padding(4)
        datDue.Name = "datDue"
        datDue.Size = New System.Drawing.Size(111, 22)
        datDue.TabIndex = 3
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.ForeColor = System.Drawing.Color.Navy
        Label7.Location = New System.Drawing.Point(191, 74)
        Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(58, 17)
        Label7.TabIndex = 42
        Label7.Text = "Due Dt"
        '
        'cmbFinId
        '
        cmbFinId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        cmbFinId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        cmbFinId.FormattingEnabled = True
        cmbFinId.Location = New System.Drawing.Point(179, 130)
        cmbFinId.Margin = New System.Windows.Forms.Padding(4)
        cmbFinId.Name = "cmbFinId"
        cmbFinId.Size = New System.Drawing.Size(225, 24)
        cmbFinId.TabIndex = 4
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.ForeColor = System.Drawing.Color.Navy
        Label2.Location = New System.Drawing.Point(232, 110)
        Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(82, 17)
        Label2.TabIndex = 4
        Label2.Text = "Name /  Id"
        '
        'dtp
        '
        dtp.CustomFormat = "dd/MM/yyyy"
        dtp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dtp.Location = New System.Drawing.Point(252, 39)
        dtp.Margin = New System.Windows.Forms.Padding(4)
        dtp.Name = "dtp"
        dtp.Size = New System.Drawing.Size(112, 22)
        dtp.TabIndex = 2
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.ForeColor = System.Drawing.Color.Navy
        Label9.Location = New System.Drawing.Point(205, 44)
        Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(42, 17)
        Label9.TabIndex = 25
        Label9.Text = "Date"
        '
        'txtChallanNo
        '
        txtChallanNo.Location = New System.Drawing.Point(252, 12)
        txtChallanNo.Margin = New System.Windows.Forms.Padding(4)
        txtChallanNo.Name = "txtChallanNo"
        txtChallanNo.Size = New System.Drawing.Size(112, 22)
        txtChallanNo.TabIndex = 1
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.ForeColor = System.Drawing.Color.White
        Label5.Location = New System.Drawing.Point(265, 134)
        Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(0, 20)
        Label5.TabIndex = 2
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.BackColor = System.Drawing.Color.Transparent
        Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.ForeColor = System.Drawing.Color.Navy
        Label17.Location = New System.Drawing.Point(191, 20)
        Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(62, 17)
        Label17.TabIndex = 39
        Label17.Text = "Ch. No."
        '
        'Label10
        '
        Label10.BackColor = System.Drawing.Color.Silver
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.ForeColor = System.Drawing.Color.White
        Label10.Location = New System.Drawing.Point(11, 6)
        Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(160, 27)
        Label10.TabIndex = 26
        Label10.Text = "Issue For"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        GroupBox2.BackColor = System.Drawing.Color.DarkGray
        GroupBox2.BackgroundImage = My.Resources.Resources.head_asphalt
        GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        GroupBox2.Controls.Add(listFin)
        GroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        GroupBox2.Location = New System.Drawing.Point(4, 19)
        GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        GroupBox2.Size = New System.Drawing.Size(251, 189)
        GroupBox2.TabIndex = 0
        GroupBox2.TabStop = False
        '
        'listFin
        '
        listFin.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader1})
        listFin.Dock = System.Windows.Forms.DockStyle.Fill
        listFin.FullRowSelect = True
        listFin.GridLines = True
        listFin.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem23, ListViewItem24, ListViewItem25, ListViewItem26})
        listFin.Location = New System.Drawing.Point(4, 19)
        listFin.Margin = New System.Windows.Forms.Padding(4)
        listFin.MultiSelect = False
        listFin.Name = "listFin"
        listFin.Size = New System.Drawing.Size(243, 166)
        listFin.TabIndex = 0
        listFin.UseCompatibleStateImageBehavior = False
        listFin.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        ColumnHeader1.Text = "Finishing Type"
        ColumnHeader1.Width = 176
        '
        'TabPage3
        '
        TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        TabPage3.Controls.Add(Panel17)
        TabPage3.Controls.Add(ListView3)
        TabPage3.Controls.Add(Panel13)
        TabPage3.Location = New System.Drawing.Point(4, 25)
        TabPage3.Margin = New System.Windows.Forms.Padding(4)
        TabPage3.Name = "TabPage3"
        TabPage3.Padding = New System.Windows.Forms.Padding(4)
        TabPage3.Size = New System.Drawing.Size(1559, 898)
        TabPage3.TabIndex = 2
        TabPage3.Text = "Report"
        '
        'Panel17
        '
        Panel17.Controls.Add(Button33)
        Panel17.Controls.Add(Button32)
        Panel17.Controls.Add(Label48)
        Panel17.Controls.Add(prnt_smry)
        Panel17.Controls.Add(prnt_detail)
        Panel17.Location = New System.Drawing.Point(545, 299)
        Panel17.Margin = New System.Windows.Forms.Padding(4)
        Panel17.Name = "Panel17"
        Panel17.Size = New System.Drawing.Size(283, 186)
        Panel17.TabIndex = 126
        '
        'Button33
        '
        Button33.Location = New System.Drawing.Point(165, 128)
        Button33.Margin = New System.Windows.Forms.Padding(4)
        Button33.Name = "Button33"
        Button33.Size = New System.Drawing.Size(75, 34)
        Button33.TabIndex = 128
        Button33.Text = "&Back"
        Button33.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Button32.Location = New System.Drawing.Point(61, 128)
        Button32.Margin = New System.Windows.Forms.Padding(4)
        Button32.Name = "Button32"
        Button32.Size = New System.Drawing.Size(75, 34)
        Button32.TabIndex = 127
        Button32.Text = "&Print"
        Button32.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Label48.AutoSize = True
        Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label48.Location = New System.Drawing.Point(52, 25)
        Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(94, 17)
        Label48.TabIndex = 2
        Label48.Text = "Select Type"
        '
        'prnt_smry
        '
        prnt_smry.AutoSize = True
        prnt_smry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        prnt_smry.Location = New System.Drawing.Point(57, 86)
        prnt_smry.Margin = New System.Windows.Forms.Padding(4)
        prnt_smry.Name = "prnt_smry"
        prnt_smry.Size = New System.Drawing.Size(174, 21)
        prnt_smry.TabIndex = 1
        prnt_smry.Text = "Print Summary Wise"
        prnt_smry.UseVisualStyleBackColor = True
        '
        'prnt_detail
        '
        prnt_detail.AutoSize = True
        prnt_detail.Checked = True
        prnt_detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        prnt_detail.Location = New System.Drawing.Point(57, 58)
        prnt_detail.Margin = New System.Windows.Forms.Padding(4)
        prnt_detail.Name = "prnt_detail"
        prnt_detail.Size = New System.Drawing.Size(158, 21)
        prnt_detail.TabIndex = 0
        prnt_detail.TabStop = True
        prnt_detail.Text = "Print Details Wise"
        prnt_detail.UseVisualStyleBackColor = True
        '
        'ListView3
        '
        ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader68, ColumnHeader69, ColumnHeader70, ColumnHeader71, ColumnHeader72, ColumnHeader73, ColumnHeader74, ColumnHeader75, ColumnHeader77, ColumnHeader78, ColumnHeader76, ColumnHeader79, ColumnHeader83})
        ListView3.Dock = System.Windows.Forms.DockStyle.Bottom
        ListView3.FullRowSelect = True
        ListView3.GridLines = True
        ListView3.Location = New System.Drawing.Point(4, 105)
        ListView3.Margin = New System.Windows.Forms.Padding(4)
        ListView3.Name = "ListView3"
        ListView3.Size = New System.Drawing.Size(1551, 789)
        ListView3.TabIndex = 120
        ListView3.UseCompatibleStateImageBehavior = False
        ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader68
        '
        ColumnHeader68.Text = "Date"
        ColumnHeader68.Width = 68
        '
        'ColumnHeader69
        '
        ColumnHeader69.Text = "Carpet No."
        ColumnHeader69.Width = 87
        '
        'ColumnHeader70
        '
        ColumnHeader70.Text = "Quality"
        ColumnHeader70.Width = 288
        '
        'ColumnHeader71
        '
        ColumnHeader71.Text = "Design"
        ColumnHeader71.Width = 112
        '
        'ColumnHeader72
        '
        ColumnHeader72.Text = "Color"
        ColumnHeader72.Width = 99
        '
        'ColumnHeader73
        '
        ColumnHeader73.Text = "Size"
        ColumnHeader73.Width = 76
        '
        'ColumnHeader74
        '
        ColumnHeader74.Text = "Area"
        ColumnHeader74.Width = 80
    End Sub

End Class
