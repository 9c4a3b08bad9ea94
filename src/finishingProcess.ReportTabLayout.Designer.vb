Partial Class finishingProcess
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(finishingProcess))
        '
        'ColumnHeader75
        '
        Me.ColumnHeader75.Text = "Rec.Date"
        Me.ColumnHeader75.Width = 75
        '
        'ColumnHeader77
        '
        Me.ColumnHeader77.Text = "Rate"
        Me.ColumnHeader77.Width = 75
        '
        'ColumnHeader78
        '
        Me.ColumnHeader78.Text = "Penaulty"
        Me.ColumnHeader78.Width = 72
        '
        'ColumnHeader76
        '
        Me.ColumnHeader76.Text = "Amount"
        Me.ColumnHeader76.Width = 76
        '
        'ColumnHeader79
        '
        Me.ColumnHeader79.Text = "Name"
        Me.ColumnHeader79.Width = 110
        '
        'Panel13
        '
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel13.Controls.Add(Me.Button44)
        Me.Panel13.Controls.Add(Me.Button18)
        Me.Panel13.Controls.Add(Me.Button37)
        Me.Panel13.Controls.Add(Me.Button34)
        Me.Panel13.Controls.Add(Me.Label47)
        Me.Panel13.Controls.Add(Me.Button31)
        Me.Panel13.Controls.Add(Me.Button20)
        Me.Panel13.Controls.Add(Me.Button19)
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Controls.Add(Me.Label45)
        Me.Panel13.Controls.Add(Me.Datto)
        Me.Panel13.Controls.Add(Me.Datfrom)
        Me.Panel13.Controls.Add(Me.Label44)
        Me.Panel13.Controls.Add(Me.cmbid)
        Me.Panel13.Controls.Add(Me.Label43)
        Me.Panel13.Controls.Add(Me.cmbfntyp)
        Me.Panel13.Controls.Add(Me.Label42)
        Me.Panel13.Controls.Add(Me.Button30)
        Me.Panel13.Controls.Add(Me.cmbodrno)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(4, 4)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1551, 90)
        Me.Panel13.TabIndex = 119
        '
        'Button44
        '
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.ForeColor = System.Drawing.Color.Purple
        Me.Button44.Location = New System.Drawing.Point(937, 40)
        Me.Button44.Margin = New System.Windows.Forms.Padding(4)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(101, 34)
        Me.Button44.TabIndex = 136
        Me.Button44.Text = "Refresh"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(1065, 4)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(168, 30)
        Me.Button18.TabIndex = 135
        Me.Button18.Text = "Fin.Iss/Rec.Report"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(1196, 41)
        Me.Button37.Margin = New System.Windows.Forms.Padding(4)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(116, 34)
        Me.Button37.TabIndex = 134
        Me.Button37.Text = "Fin.Status"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(1271, 1)
        Me.Button34.Margin = New System.Windows.Forms.Padding(4)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(128, 34)
        Me.Button34.TabIndex = 133
        Me.Button34.Text = "Ord.Rep"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(276, 50)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(44, 18)
        Me.Label47.TabIndex = 132
        Me.Label47.Text = "From"
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(1345, 41)
        Me.Button31.Margin = New System.Windows.Forms.Padding(4)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(79, 34)
        Me.Button31.TabIndex = 125
        Me.Button31.Text = "&Close"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(1065, 41)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(100, 34)
        Me.Button20.TabIndex = 124
        Me.Button20.Text = "&Print"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.Location = New System.Drawing.Point(1259, 4)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(168, 30)
        Me.Button19.TabIndex = 0
        Me.Button19.Text = "Show Balance Report"
        Me.Button19.UseVisualStyleBackColor = False
        Me.Button19.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(453, 50)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(26, 18)
        Me.Label46.TabIndex = 131
        Me.Label46.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(225, 50)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(43, 18)
        Me.Label45.TabIndex = 130
        Me.Label45.Text = "Date"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(491, 48)
        Me.Datto.Margin = New System.Windows.Forms.Padding(4)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(111, 22)
        Me.Datto.TabIndex = 129
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(329, 48)
        Me.Datfrom.Margin = New System.Windows.Forms.Padding(4)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(111, 22)
        Me.Datfrom.TabIndex = 128
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(546, 16)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(80, 18)
        Me.Label44.TabIndex = 127
        Me.Label44.Text = "Name / Id"
        '
        'cmbid
        '
        Me.cmbid.FormattingEnabled = True
        Me.cmbid.Location = New System.Drawing.Point(634, 11)
        Me.cmbid.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(258, 24)
        Me.cmbid.TabIndex = 126
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(263, 14)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(94, 18)
        Me.Label43.TabIndex = 125
        Me.Label43.Text = "Pross.Type"
        '
        'cmbfntyp
        '
        Me.cmbfntyp.FormattingEnabled = True
        Me.cmbfntyp.Location = New System.Drawing.Point(365, 11)
        Me.cmbfntyp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbfntyp.Name = "cmbfntyp"
        Me.cmbfntyp.Size = New System.Drawing.Size(175, 24)
        Me.cmbfntyp.TabIndex = 124
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(13, 14)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 18)
        Me.Label42.TabIndex = 116
        Me.Label42.Text = "Order No."
        '
        'Button30
        '
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button30.Location = New System.Drawing.Point(697, 42)
        Me.Button30.Margin = New System.Windows.Forms.Padding(4)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(100, 34)
        Me.Button30.TabIndex = 123
        Me.Button30.Text = "Show"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'cmbodrno
        '
        Me.cmbodrno.FormattingEnabled = True
        Me.cmbodrno.Location = New System.Drawing.Point(93, 11)
        Me.cmbodrno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbodrno.Name = "cmbodrno"
        Me.cmbodrno.Size = New System.Drawing.Size(167, 24)
        Me.cmbodrno.TabIndex = 11
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(313, 5)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(75, 36)
        Me.Button22.TabIndex = 4
        Me.Button22.Text = "&Refresh"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Button23)
        Me.Panel14.Controls.Add(Me.Button24)
        Me.Panel14.Controls.Add(Me.Button25)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.ForeColor = System.Drawing.Color.Black
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(307, 46)
        Me.Panel14.TabIndex = 32
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(211, 4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(75, 36)
        Me.Button23.TabIndex = 3
        Me.Button23.Text = "&Size Setting"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(15, 4)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(75, 36)
        Me.Button24.TabIndex = 2
        Me.Button24.Text = "Finishing Rate"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(114, 4)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(75, 36)
        Me.Button25.TabIndex = 1
        Me.Button25.Text = "&Finisher Id List"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Button26)
        Me.Panel15.Controls.Add(Me.Label41)
        Me.Panel15.Controls.Add(Me.ComboBox3)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel15.Location = New System.Drawing.Point(628, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(276, 46)
        Me.Panel15.TabIndex = 31
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(164, 13)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(95, 23)
        Me.Button26.TabIndex = 25
        Me.Button26.Text = "Sort"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(61, 17)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "Sort By"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Quality", "Design", "Size"})
        Me.ComboBox3.Location = New System.Drawing.Point(3, 16)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(118, 25)
        Me.ComboBox3.TabIndex = 0
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Button27)
        Me.Panel16.Controls.Add(Me.Button28)
        Me.Panel16.Controls.Add(Me.Button29)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel16.Location = New System.Drawing.Point(904, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(256, 46)
        Me.Panel16.TabIndex = 4
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(95, 4)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(75, 38)
        Me.Button27.TabIndex = 0
        Me.Button27.Text = "&Send To"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(176, 4)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(75, 38)
        Me.Button28.TabIndex = 1
        Me.Button28.Text = "&Close"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(14, 4)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(75, 38)
        Me.Button29.TabIndex = 2
        Me.Button29.Text = "&Print"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1567, 43)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1567, 43)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Issue and Receive"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColumnHeader83
        '
        Me.ColumnHeader83.Text = "Challan No"
        Me.ColumnHeader83.Width = 82
        '
        'finishingProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(1567, 970)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "finishingProcess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "finishingProcess"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.panelSendToRec.ResumeLayout(False)
        Me.panelSendToRec.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.panelEdit.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.PanelMoveTo.ResumeLayout(False)
        Me.PanelMoveTo.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grbIssueRec.ResumeLayout(False)
        Me.grbIssueRec.PerformLayout()
        Me.grbSub.ResumeLayout(False)
        Me.grbSub.PerformLayout()
        Me.grbLengthRec.ResumeLayout(False)
        Me.grbLengthRec.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.PanelSendTo.ResumeLayout(False)
        Me.PanelSendTo.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbIssue.ResumeLayout(False)
        Me.gbIssue.PerformLayout()
        Me.gbLenSub.ResumeLayout(False)
        Me.gbLenSub.PerformLayout()
        Me.gbLength.ResumeLayout(False)
        Me.gbLength.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.gbFinId.ResumeLayout(False)
        Me.gbFinId.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
