Partial Class finishingProcess
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(finishingProcess))
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(23, 167)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 17)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Recieve Date"
        ' 
        'listUpdate
        ' 
        Me.listUpdate.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28})
        Me.listUpdate.Dock = System.Windows.Forms.DockStyle.Top
        Me.listUpdate.FullRowSelect = True
        Me.listUpdate.GridLines = True
        Me.listUpdate.Location = New System.Drawing.Point(0, 0)
        Me.listUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.listUpdate.Name = "listUpdate"
        Me.listUpdate.Size = New System.Drawing.Size(517, 147)
        Me.listUpdate.TabIndex = 2
        Me.listUpdate.UseCompatibleStateImageBehavior = False
        Me.listUpdate.View = System.Windows.Forms.View.Details
        ' 
        'ColumnHeader24
        ' 
        Me.ColumnHeader24.Text = "Bale No."
        Me.ColumnHeader24.Width = 122
        ' 
        'ColumnHeader25
        ' 
        Me.ColumnHeader25.Text = "Recieve Date"
        Me.ColumnHeader25.Width = 114
        ' 
        'ColumnHeader26
        ' 
        Me.ColumnHeader26.Text = "Penalty"
        Me.ColumnHeader26.Width = 144
        ' 
        'ColumnHeader27
        ' 
        Me.ColumnHeader27.Text = "OSNO"
        Me.ColumnHeader27.Width = 0
        ' 
        'ColumnHeader28
        ' 
        Me.ColumnHeader28.Text = "Id"
        Me.ColumnHeader28.Width = 0
        ' 
        'PanelMoveTo
        ' 
        Me.PanelMoveTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMoveTo.Controls.Add(Me.btnClose2)
        Me.PanelMoveTo.Controls.Add(Me.Label16)
        Me.PanelMoveTo.Controls.Add(Me.cmbMoveTo)
        Me.PanelMoveTo.Controls.Add(Me.btnMove)
        Me.PanelMoveTo.Location = New System.Drawing.Point(345, 383)
        Me.PanelMoveTo.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelMoveTo.Name = "PanelMoveTo"
        Me.PanelMoveTo.Size = New System.Drawing.Size(258, 151)
        Me.PanelMoveTo.TabIndex = 39
        Me.PanelMoveTo.Visible = False
        ' 
        'btnClose2
        ' 
        Me.btnClose2.Location = New System.Drawing.Point(144, 95)
        Me.btnClose2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose2.Name = "btnClose2"
        Me.btnClose2.Size = New System.Drawing.Size(100, 28)
        Me.btnClose2.TabIndex = 4
        Me.btnClose2.Text = "Close"
        Me.btnClose2.UseVisualStyleBackColor = True
        ' 
        'Label16
        ' 
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(31, 18)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 17)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Move To"
        ' 
        'cmbMoveTo
        ' 
        Me.cmbMoveTo.FormattingEnabled = True
        Me.cmbMoveTo.Location = New System.Drawing.Point(35, 42)
        Me.cmbMoveTo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMoveTo.Name = "cmbMoveTo"
        Me.cmbMoveTo.Size = New System.Drawing.Size(185, 24)
        Me.cmbMoveTo.TabIndex = 2
        ' 
        'btnMove
        ' 
        Me.btnMove.Location = New System.Drawing.Point(35, 95)
        Me.btnMove.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(100, 28)
        Me.btnMove.TabIndex = 1
        Me.btnMove.Text = "Mo&ve"
        Me.btnMove.UseVisualStyleBackColor = True
        ' 
        'Panel4
        ' 
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(4, 835)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1551, 59)
        Me.Panel4.TabIndex = 2
        ' 
        'Panel5
        ' 
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Button21)
        Me.Panel5.Controls.Add(Me.Button11)
        Me.Panel5.Controls.Add(Me.btnMoveTo)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.ForeColor = System.Drawing.Color.Black
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(606, 57)
        Me.Panel5.TabIndex = 32
        ' 
        'Button21
        ' 
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.Purple
        Me.Button21.Location = New System.Drawing.Point(507, 4)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(100, 47)
        Me.Button21.TabIndex = 5
        Me.Button21.Text = "&Refresh"
        Me.Button21.UseVisualStyleBackColor = True
        ' 
        'Button11
        ' 
        Me.Button11.Location = New System.Drawing.Point(389, 4)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 47)
        Me.Button11.TabIndex = 4
        Me.Button11.Text = "&Edit"
        Me.Button11.UseVisualStyleBackColor = True
        ' 
        'btnMoveTo
        ' 
        Me.btnMoveTo.Location = New System.Drawing.Point(271, 4)
        Me.btnMoveTo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMoveTo.Name = "btnMoveTo"
        Me.btnMoveTo.Size = New System.Drawing.Size(100, 47)
        Me.btnMoveTo.TabIndex = 3
        Me.btnMoveTo.Text = "&Move To"
        Me.btnMoveTo.UseVisualStyleBackColor = True
        ' 
        'Button1
        ' 
        Me.Button1.Location = New System.Drawing.Point(20, 5)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 44)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Create &New Finisher Id"
        Me.Button1.UseVisualStyleBackColor = True
        ' 
        'Button2
        ' 
        Me.Button2.Location = New System.Drawing.Point(152, 5)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 44)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Finisher Id List"
        Me.Button2.UseVisualStyleBackColor = True
        ' 
        'Panel6
        ' 
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Button3)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.cmbSortRec)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(841, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(367, 57)
        Me.Panel6.TabIndex = 31
        ' 
        'Button3
        ' 
        Me.Button3.Location = New System.Drawing.Point(219, 16)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(127, 28)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Sort"
        Me.Button3.UseVisualStyleBackColor = True
        ' 
        'Label3
        ' 
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(4, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Sort By"
        ' 
        'cmbSortRec
        ' 
        Me.cmbSortRec.FormattingEnabled = True
        Me.cmbSortRec.Items.AddRange(New Object() {"Bale No", "OSNO", "Id"})
        Me.cmbSortRec.Location = New System.Drawing.Point(8, 20)
        Me.cmbSortRec.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSortRec.Name = "cmbSortRec"
        Me.cmbSortRec.Size = New System.Drawing.Size(156, 24)
        Me.cmbSortRec.TabIndex = 0
        ' 
        'Panel7
        ' 
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Button4)
        Me.Panel7.Controls.Add(Me.Button5)
        Me.Panel7.Controls.Add(Me.Button6)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1208, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(341, 57)
        Me.Panel7.TabIndex = 4
        ' 
        'Button4
        ' 
        Me.Button4.Location = New System.Drawing.Point(127, 5)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 47)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "&Send To"
        Me.Button4.UseVisualStyleBackColor = True
        ' 
        'Button5
        ' 
        Me.Button5.Location = New System.Drawing.Point(235, 5)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 47)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "&Close"
        Me.Button5.UseVisualStyleBackColor = True
        ' 
        'Button6
        ' 
        Me.Button6.Location = New System.Drawing.Point(19, 5)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 47)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "&Print"
        Me.Button6.UseVisualStyleBackColor = True
        ' 
        'GroupBox5
        ' 
        Me.GroupBox5.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox5.Controls.Add(Me.Button43)
        Me.GroupBox5.Controls.Add(Me.TextBox8)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.ComboBox14)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.RadioButton3)
        Me.GroupBox5.Controls.Add(Me.ComboBox13)
        Me.GroupBox5.Controls.Add(Me.ComboBox15)
        Me.GroupBox5.Controls.Add(Me.ComboBox16)
        Me.GroupBox5.Controls.Add(Me.ComboBox17)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.Label68)
        Me.GroupBox5.Controls.Add(Me.grbIssueRec)
        Me.GroupBox5.Controls.Add(Me.Button17)
        Me.GroupBox5.Controls.Add(Me.grbSub)
        Me.GroupBox5.Controls.Add(Me.grbLengthRec)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.Panel19)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(4, 77)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(1551, 234)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        ' 
        'Button43
        ' 
        Me.Button43.Location = New System.Drawing.Point(1465, 201)
        Me.Button43.Margin = New System.Windows.Forms.Padding(4)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(84, 30)
        Me.Button43.TabIndex = 168
        Me.Button43.Text = "Add"
        Me.Button43.UseVisualStyleBackColor = True
        ' 
        'TextBox8
        ' 
        Me.TextBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox8.Location = New System.Drawing.Point(1407, 204)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(53, 22)
        Me.TextBox8.TabIndex = 166
        ' 
        'Label63
        ' 
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.LightGray
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(1369, 208)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(38, 17)
        Me.Label63.TabIndex = 167
        Me.Label63.Text = "Qnty"
        ' 
        'ComboBox14
        ' 
        Me.ComboBox14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox14.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(1130, 203)
        Me.ComboBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(155, 24)
        Me.ComboBox14.TabIndex = 165
        ' 
        'Label64
        ' 
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.LightGray
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(1071, 208)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(60, 17)
        Me.Label64.TabIndex = 164
        Me.Label64.Text = "OS No."
        ' 
        'RadioButton2
        ' 
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.LightGray
        Me.RadioButton2.Checked = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton2.Location = New System.Drawing.Point(187, 194)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(95, 21)
        Me.RadioButton2.TabIndex = 163
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "C.No Wise"
        Me.RadioButton2.UseVisualStyleBackColor = False
        ' 
        'RadioButton3
        ' 
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.BackColor = System.Drawing.Color.LightGray
        Me.RadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton3.Location = New System.Drawing.Point(187, 213)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(94, 21)
        Me.RadioButton3.TabIndex = 162
        Me.RadioButton3.Text = "Qnty Wise"
        Me.RadioButton3.UseVisualStyleBackColor = False
        ' 
        'ComboBox13
        ' 
        Me.ComboBox13.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox13.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(352, 203)
        Me.ComboBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(160, 24)
        Me.ComboBox13.TabIndex = 161
        ' 
        'ComboBox15
        ' 
        Me.ComboBox15.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox15.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(975, 203)
        Me.ComboBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(94, 24)
        Me.ComboBox15.TabIndex = 160
        ' 
        'ComboBox16
        ' 
        Me.ComboBox16.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox16.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(768, 203)
        Me.ComboBox16.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(161, 24)
        Me.ComboBox16.TabIndex = 159
        ' 
        'ComboBox17
        ' 
        Me.ComboBox17.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox17.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(577, 203)
        Me.ComboBox17.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox17.TabIndex = 158
        ' 
        'Label65
        ' 
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.LightGray
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(932, 207)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(39, 17)
        Me.Label65.TabIndex = 157
        Me.Label65.Text = "Size"
        ' 
        'Label66
        ' 
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.LightGray
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(719, 207)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(46, 17)
        Me.Label66.TabIndex = 156
        Me.Label66.Text = "Color"
        ' 
        'Label67
        ' 
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.LightGray
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(516, 207)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(58, 17)
        Me.Label67.TabIndex = 155
        Me.Label67.Text = "Design"
        ' 
        'Label68
        ' 
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.LightGray
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(288, 207)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(59, 17)
        Me.Label68.TabIndex = 154
        Me.Label68.Text = "Quality"
        ' 
        'grbIssueRec
        ' 
        Me.grbIssueRec.BackColor = System.Drawing.Color.LightGray
        Me.grbIssueRec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grbIssueRec.Controls.Add(Me.datRecDue)
        Me.grbIssueRec.Controls.Add(Me.Label19)
        Me.grbIssueRec.Controls.Add(Me.txtChallanRec)
        Me.grbIssueRec.Controls.Add(Me.Label20)
        Me.grbIssueRec.Controls.Add(Me.listIssuRec)
        Me.grbIssueRec.Controls.Add(Me.Label21)
        Me.grbIssueRec.Controls.Add(Me.txtRate1Rec)
        Me.grbIssueRec.Controls.Add(Me.lbRateRec)
        Me.grbIssueRec.Controls.Add(Me.btnRecIssue)
        Me.grbIssueRec.Location = New System.Drawing.Point(1091, 20)
        Me.grbIssueRec.Margin = New System.Windows.Forms.Padding(4)
        Me.grbIssueRec.Name = "grbIssueRec"
        Me.grbIssueRec.Padding = New System.Windows.Forms.Padding(4)
        Me.grbIssueRec.Size = New System.Drawing.Size(348, 175)
        Me.grbIssueRec.TabIndex = 19
        Me.grbIssueRec.TabStop = False
        Me.grbIssueRec.Visible = False
        ' 
        'datRecDue
        ' 
        Me.datRecDue.CustomFormat = "dd/MM/yyyy"
        Me.datRecDue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datRecDue.Location = New System.Drawing.Point(207, 80)
        Me.datRecDue.Margin = New System.Windows.Forms.Padding(4)
        Me.datRecDue.Name = "datRecDue"
        Me.datRecDue.Size = New System.Drawing.Size(143, 22)
        Me.datRecDue.TabIndex = 43
        Me.datRecDue.Visible = False
        ' 
        'Label19
        ' 
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(203, 62)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 17)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Due Date"
        Me.Label19.Visible = False
        ' 
        'txtChallanRec
        ' 
        Me.txtChallanRec.Location = New System.Drawing.Point(204, 130)
        Me.txtChallanRec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanRec.Name = "txtChallanRec"
        Me.txtChallanRec.Size = New System.Drawing.Size(145, 22)
        Me.txtChallanRec.TabIndex = 40
        Me.txtChallanRec.Visible = False
        ' 
        'Label20
        ' 
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(203, 110)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(92, 17)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Challan No."
        Me.Label20.Visible = False
        ' 
        'listIssuRec
        ' 
        Me.listIssuRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13})
        Me.listIssuRec.FullRowSelect = True
        Me.listIssuRec.GridLines = True
        Me.listIssuRec.Location = New System.Drawing.Point(16, 48)
        Me.listIssuRec.Margin = New System.Windows.Forms.Padding(4)
        Me.listIssuRec.MultiSelect = False
        Me.listIssuRec.Name = "listIssuRec"
        Me.listIssuRec.Size = New System.Drawing.Size(160, 141)
        Me.listIssuRec.TabIndex = 27
        Me.listIssuRec.UseCompatibleStateImageBehavior = False
        Me.listIssuRec.View = System.Windows.Forms.View.Details
        Me.listIssuRec.Visible = False
        ' 
        'ColumnHeader13
        ' 
        Me.ColumnHeader13.Text = "Finishing Type"
        Me.ColumnHeader13.Width = 117
        ' 
        'Label21
        ' 
        Me.Label21.BackColor = System.Drawing.Color.Silver
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(17, 15)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 27)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "Issue To"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label21.Visible = False
        ' 
        'txtRate1Rec
        ' 
        Me.txtRate1Rec.Location = New System.Drawing.Point(227, 36)
        Me.txtRate1Rec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRate1Rec.Name = "txtRate1Rec"
        Me.txtRate1Rec.Size = New System.Drawing.Size(91, 22)
        Me.txtRate1Rec.TabIndex = 27
        Me.txtRate1Rec.Visible = False
        ' 
        'lbRateRec
        ' 
        Me.lbRateRec.AutoSize = True
        Me.lbRateRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRateRec.ForeColor = System.Drawing.Color.Black
        Me.lbRateRec.Location = New System.Drawing.Point(227, 15)
        Me.lbRateRec.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbRateRec.Name = "lbRateRec"
        Me.lbRateRec.Size = New System.Drawing.Size(42, 17)
        Me.lbRateRec.TabIndex = 25
        Me.lbRateRec.Text = "Rate"
        Me.lbRateRec.Visible = False
        ' 
        'btnRecIssue
        ' 
        Me.btnRecIssue.Location = New System.Drawing.Point(207, 140)
        Me.btnRecIssue.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRecIssue.Name = "btnRecIssue"
        Me.btnRecIssue.Size = New System.Drawing.Size(131, 28)
        Me.btnRecIssue.TabIndex = 41
        Me.btnRecIssue.Text = "Receive/&Issue"
        Me.btnRecIssue.UseVisualStyleBackColor = True
        Me.btnRecIssue.Visible = False
        ' 
        'Button17
        ' 
        Me.Button17.BackColor = System.Drawing.Color.Snow
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button17.Location = New System.Drawing.Point(946, 24)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(103, 37)
        Me.Button17.TabIndex = 44
        Me.Button17.Text = "&Recieve"
        Me.Button17.UseVisualStyleBackColor = False
        ' 
        'grbSub
        ' 
        Me.grbSub.BackColor = System.Drawing.Color.LightGray
        Me.grbSub.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grbSub.Controls.Add(Me.Label53)
        Me.grbSub.Controls.Add(Me.TextBox6)
        Me.grbSub.Controls.Add(Me.Label52)
        Me.grbSub.Controls.Add(Me.TextBox5)
        Me.grbSub.Controls.Add(Me.Label32)
        Me.grbSub.Controls.Add(Me.Label33)
        Me.grbSub.Controls.Add(Me.chkHeightRec)
        Me.grbSub.Controls.Add(Me.txtRate2Rec)
        Me.grbSub.Controls.Add(Me.txtlen2Rec)
        Me.grbSub.Controls.Add(Me.chkLengthRec)
        Me.grbSub.Controls.Add(Me.txtlen1Rec)
        Me.grbSub.Controls.Add(Me.lblenRec)
        Me.grbSub.Location = New System.Drawing.Point(617, 20)
        Me.grbSub.Margin = New System.Windows.Forms.Padding(4)
        Me.grbSub.Name = "grbSub"
        Me.grbSub.Padding = New System.Windows.Forms.Padding(4)
        Me.grbSub.Size = New System.Drawing.Size(317, 175)
        Me.grbSub.TabIndex = 18
        Me.grbSub.TabStop = False
        Me.grbSub.Visible = False
        ' 
        'Label53
        ' 
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(5, 23)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(35, 17)
        Me.Label53.TabIndex = 50
        Me.Label53.Text = "Size"
        ' 
        'TextBox6
        ' 
        Me.TextBox6.Location = New System.Drawing.Point(51, 18)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(79, 22)
        Me.TextBox6.TabIndex = 49
        ' 
        'Label52
        ' 
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(140, 22)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(38, 17)
        Me.Label52.TabIndex = 48
        Me.Label52.Text = "Rate"
        ' 
        'TextBox5
        ' 
        Me.TextBox5.Location = New System.Drawing.Point(185, 17)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(79, 22)
        Me.TextBox5.TabIndex = 47
        ' 
        'Label32
        ' 
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(161, 150)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 17)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "0"
        ' 
        'Label33
        ' 
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(63, 150)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(85, 17)
        Me.Label33.TabIndex = 44
        Me.Label33.Text = "Total Item:"
        ' 
        'chkHeightRec
        ' 
        Me.chkHeightRec.AutoSize = True
        Me.chkHeightRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHeightRec.ForeColor = System.Drawing.Color.Black
        Me.chkHeightRec.Location = New System.Drawing.Point(7, 121)
        Me.chkHeightRec.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHeightRec.Name = "chkHeightRec"
        Me.chkHeightRec.Size = New System.Drawing.Size(77, 21)
        Me.chkHeightRec.TabIndex = 31
        Me.chkHeightRec.Text = "Height"
        Me.chkHeightRec.UseVisualStyleBackColor = True
        Me.chkHeightRec.Visible = False
        ' 
        'txtRate2Rec
        ' 
        Me.txtRate2Rec.Location = New System.Drawing.Point(207, 118)
        Me.txtRate2Rec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRate2Rec.Name = "txtRate2Rec"
        Me.txtRate2Rec.Size = New System.Drawing.Size(91, 22)
        Me.txtRate2Rec.TabIndex = 30
        Me.txtRate2Rec.Visible = False
        ' 
        'txtlen2Rec
        ' 
        Me.txtlen2Rec.Location = New System.Drawing.Point(96, 118)
        Me.txtlen2Rec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtlen2Rec.Name = "txtlen2Rec"
        Me.txtlen2Rec.Size = New System.Drawing.Size(99, 22)
        Me.txtlen2Rec.TabIndex = 29
        Me.txtlen2Rec.Visible = False
        ' 
        'chkLengthRec
        ' 
        Me.chkLengthRec.AutoSize = True
        Me.chkLengthRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLengthRec.ForeColor = System.Drawing.Color.Black
        Me.chkLengthRec.Location = New System.Drawing.Point(7, 85)
        Me.chkLengthRec.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLengthRec.Name = "chkLengthRec"
        Me.chkLengthRec.Size = New System.Drawing.Size(80, 21)
        Me.chkLengthRec.TabIndex = 28
        Me.chkLengthRec.Text = "Length"
        Me.chkLengthRec.UseVisualStyleBackColor = True
        ' 
        'txtlen1Rec
        ' 
        Me.txtlen1Rec.Location = New System.Drawing.Point(96, 82)
        Me.txtlen1Rec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtlen1Rec.Name = "txtlen1Rec"
        Me.txtlen1Rec.Size = New System.Drawing.Size(99, 22)
        Me.txtlen1Rec.TabIndex = 26
        ' 
        'lblenRec
        ' 
        Me.lblenRec.AutoSize = True
        Me.lblenRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblenRec.ForeColor = System.Drawing.Color.Black
        Me.lblenRec.Location = New System.Drawing.Point(92, 60)
        Me.lblenRec.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblenRec.Name = "lblenRec"
        Me.lblenRec.Size = New System.Drawing.Size(58, 17)
        Me.lblenRec.TabIndex = 24
        Me.lblenRec.Text = "Length"
        Me.lblenRec.Visible = False
        ' 
        'grbLengthRec
        ' 
        Me.grbLengthRec.BackColor = System.Drawing.Color.LightGray
        Me.grbLengthRec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grbLengthRec.Controls.Add(Me.PictureBox1)
        Me.grbLengthRec.Controls.Add(Me.rbrecRunning)
        Me.grbLengthRec.Controls.Add(Me.rbrecSquire)
        Me.grbLengthRec.Controls.Add(Me.rbrecWhole)
        Me.grbLengthRec.Controls.Add(Me.Label18)
        Me.grbLengthRec.Location = New System.Drawing.Point(443, 20)
        Me.grbLengthRec.Margin = New System.Windows.Forms.Padding(4)
        Me.grbLengthRec.Name = "grbLengthRec"
        Me.grbLengthRec.Padding = New System.Windows.Forms.Padding(4)
        Me.grbLengthRec.Size = New System.Drawing.Size(173, 175)
        Me.grbLengthRec.TabIndex = 17
        Me.grbLengthRec.TabStop = False
        Me.grbLengthRec.Visible = False
        ' 
        'PictureBox1
        ' 
        Me.PictureBox1.BackColor = System.Drawing.Color.Silver
        Me.PictureBox1.Location = New System.Drawing.Point(-53, 14)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(193, 150)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 52
        Me.PictureBox1.TabStop = False
        ' 
        'rbrecRunning
        ' 
        Me.rbrecRunning.AutoSize = True
        Me.rbrecRunning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecRunning.ForeColor = System.Drawing.Color.Black
        Me.rbrecRunning.Location = New System.Drawing.Point(17, 89)
        Me.rbrecRunning.Margin = New System.Windows.Forms.Padding(4)
        Me.rbrecRunning.Name = "rbrecRunning"
        Me.rbrecRunning.Size = New System.Drawing.Size(144, 21)
        Me.rbrecRunning.TabIndex = 15
        Me.rbrecRunning.TabStop = True
        Me.rbrecRunning.Text = "Running Length"
        Me.rbrecRunning.UseVisualStyleBackColor = True
        Me.rbrecRunning.Visible = False
        ' 
        'rbrecSquire
        ' 
        Me.rbrecSquire.AutoSize = True
        Me.rbrecSquire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecSquire.ForeColor = System.Drawing.Color.Black
        Me.rbrecSquire.Location = New System.Drawing.Point(19, 116)
        Me.rbrecSquire.Margin = New System.Windows.Forms.Padding(4)
        Me.rbrecSquire.Name = "rbrecSquire"
        Me.rbrecSquire.Size = New System.Drawing.Size(76, 21)
        Me.rbrecSquire.TabIndex = 10
        Me.rbrecSquire.TabStop = True
        Me.rbrecSquire.Text = "Squire"
        Me.rbrecSquire.UseVisualStyleBackColor = True
        Me.rbrecSquire.Visible = False
        ' 
        'rbrecWhole
        ' 
        Me.rbrecWhole.AutoSize = True
        Me.rbrecWhole.Checked = True
        Me.rbrecWhole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecWhole.ForeColor = System.Drawing.Color.Black
        Me.rbrecWhole.Location = New System.Drawing.Point(19, 58)
        Me.rbrecWhole.Margin = New System.Windows.Forms.Padding(4)
        Me.rbrecWhole.Name = "rbrecWhole"
        Me.rbrecWhole.Size = New System.Drawing.Size(113, 21)
        Me.rbrecWhole.TabIndex = 8
        Me.rbrecWhole.TabStop = True
        Me.rbrecWhole.Text = "Whole Area"
        Me.rbrecWhole.UseVisualStyleBackColor = True
        Me.rbrecWhole.Visible = False
        ' 
        'Label18
        ' 
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(15, 31)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 17)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Length"
        Me.Label18.Visible = False
        ' 
        'GroupBox7
        ' 
        Me.GroupBox7.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox7.Controls.Add(Me.lbBranchRec)
        Me.GroupBox7.Controls.Add(Me.lbAddRec)
        Me.GroupBox7.Controls.Add(Me.lbNameRec)
        Me.GroupBox7.Location = New System.Drawing.Point(189, 20)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(193, 175)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        ' 
        'lbBranchRec
        ' 
        Me.lbBranchRec.AutoSize = True
        Me.lbBranchRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBranchRec.ForeColor = System.Drawing.Color.Navy
        Me.lbBranchRec.Location = New System.Drawing.Point(11, 68)
        Me.lbBranchRec.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbBranchRec.Name = "lbBranchRec"
        Me.lbBranchRec.Size = New System.Drawing.Size(14, 17)
        Me.lbBranchRec.TabIndex = 11
        Me.lbBranchRec.Text = "-"
        ' 
        'lbAddRec
        ' 
        Me.lbAddRec.AutoSize = True
        Me.lbAddRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddRec.ForeColor = System.Drawing.Color.Navy
        Me.lbAddRec.Location = New System.Drawing.Point(11, 43)
        Me.lbAddRec.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbAddRec.Name = "lbAddRec"
        Me.lbAddRec.Size = New System.Drawing.Size(14, 17)
        Me.lbAddRec.TabIndex = 10
        Me.lbAddRec.Text = "-"
        ' 
        'lbNameRec
        ' 
        Me.lbNameRec.AutoSize = True
        Me.lbNameRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNameRec.ForeColor = System.Drawing.Color.Navy
        Me.lbNameRec.Location = New System.Drawing.Point(11, 20)
        Me.lbNameRec.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbNameRec.Name = "lbNameRec"
        Me.lbNameRec.Size = New System.Drawing.Size(14, 17)
        Me.lbNameRec.TabIndex = 9
        Me.lbNameRec.Text = "-"
        ' 
        'GroupBox6
        ' 
        Me.GroupBox6.Controls.Add(Me.listFinRec)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox6.Location = New System.Drawing.Point(4, 19)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(185, 211)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        ' 
        'listFinRec
        ' 
        Me.listFinRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12})
        Me.listFinRec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listFinRec.FullRowSelect = True
        Me.listFinRec.GridLines = True
        Me.listFinRec.Location = New System.Drawing.Point(4, 19)
        Me.listFinRec.Margin = New System.Windows.Forms.Padding(4)
        Me.listFinRec.MultiSelect = False
        Me.listFinRec.Name = "listFinRec"
        Me.listFinRec.Size = New System.Drawing.Size(177, 188)
        Me.listFinRec.TabIndex = 1
        Me.listFinRec.UseCompatibleStateImageBehavior = False
        Me.listFinRec.View = System.Windows.Forms.View.Details
        ' 
        'ColumnHeader12
        ' 
        Me.ColumnHeader12.Text = "Finishing Type"
        Me.ColumnHeader12.Width = 122
        ' 
        'Panel19
        ' 
        Me.Panel19.BackColor = System.Drawing.Color.LightGray
        Me.Panel19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel19.Controls.Add(Me.CheckBox5)
        Me.Panel19.Controls.Add(Me.Button48)
        Me.Panel19.Controls.Add(Me.CheckBox4)
        Me.Panel19.Controls.Add(Me.CheckBox3)
        Me.Panel19.Location = New System.Drawing.Point(391, 20)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(1271, 210)
        Me.Panel19.TabIndex = 42
        ' 
        'CheckBox5
        ' 
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBox5.Location = New System.Drawing.Point(571, 121)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(130, 21)
        Me.CheckBox5.TabIndex = 160
        Me.CheckBox5.Text = "Delete Carpet"
        Me.CheckBox5.UseVisualStyleBackColor = True
        ' 
        'Button48
        ' 
        Me.Button48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button48.Location = New System.Drawing.Point(895, 179)
        Me.Button48.Margin = New System.Windows.Forms.Padding(4)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(84, 30)
        Me.Button48.TabIndex = 159
        Me.Button48.Text = "Show"
        Me.Button48.UseVisualStyleBackColor = True
        ' 
        'CheckBox4
        ' 
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBox4.Location = New System.Drawing.Point(571, 90)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(132, 21)
        Me.CheckBox4.TabIndex = 52
        Me.CheckBox4.Text = "Return Carpet"
        Me.CheckBox4.UseVisualStyleBackColor = True
        ' 
        'CheckBox3
        ' 
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox3.Location = New System.Drawing.Point(571, 57)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(141, 21)
        Me.CheckBox3.TabIndex = 51
        Me.CheckBox3.Text = "Receive Carpet"
        Me.CheckBox3.UseVisualStyleBackColor = True
        ' 
        'GroupBox10
        ' 
        Me.GroupBox10.Controls.Add(Me.rbRunningEdit)
        Me.GroupBox10.Controls.Add(Me.rbSquireEdit)
        Me.GroupBox10.Controls.Add(Me.rbWholeEdit)
        Me.GroupBox10.Controls.Add(Me.Label27)
        Me.GroupBox10.Location = New System.Drawing.Point(180, 337)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Name = "GroupBox10"
    End Sub
End Class
