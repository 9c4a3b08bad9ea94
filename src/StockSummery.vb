Imports System.Data.Odbc
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StockSummery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the literal text "OPN STK" as an instance field rather than a constant, so each form
    ''' instance carries its own copy.
    ''' </summary>
    Dim OPNSTK As String = "OPN STK"
    ''' <summary>
    ''' Has no initializer, so like the zero-initialized fields below it starts at 0; the Decimal
    ''' fields keep exact decimal values, and the Integer fields hold whole numbers only.
    ''' </summary>
    Dim penlty As Decimal
    Dim retqnt As Integer = 0
    Dim retamt As Decimal = 0
    Dim btqnt As Integer = 0
    Dim btamt As Decimal = 0
    Dim retat As Integer = 0
    Dim retamtbtrtn As Decimal = 0
    Dim retqntbtrtn As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first: every Friend WithEvents control field stays Nothing
    ''' until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer10 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dateto = New System.Windows.Forms.DateTimePicker()
        Me.datefrom = New System.Windows.Forms.DateTimePicker()
        Me.chk_date = New System.Windows.Forms.CheckBox()
        Me.chkAllStock = New System.Windows.Forms.CheckBox()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.RadioButton()
        Me.CheckBox2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbgrade = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReportViewer10
        '
        Me.ReportViewer10.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.ReportViewer10.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "StockSummeryClass"
        ReportDataSource1.Value = Nothing
        Me.ReportViewer10.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer10.LocalReport.ReportEmbeddedResource = "TORVAVIK.StckSummery.rdlc"
        Me.ReportViewer10.Location = New System.Drawing.Point(0, 100)
        Me.ReportViewer10.Name = "ReportViewer10"
        Me.ReportViewer10.Size = New System.Drawing.Size(898, 487)
        Me.ReportViewer10.TabIndex = 162
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.dateto)
        Me.Panel1.Controls.Add(Me.datefrom)
        Me.Panel1.Controls.Add(Me.chk_date)
        Me.Panel1.Controls.Add(Me.chkAllStock)
        Me.Panel1.Controls.Add(Me.Button39)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmbgrade)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(971, 54)
        Me.Panel1.TabIndex = 161
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(272, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton2.TabIndex = 177
        Me.RadioButton2.Text = "Size Wise"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(720, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(71, 33)
        Me.Button3.TabIndex = 176
        Me.Button3.Text = "Details"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(9, 5)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 175
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(495, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 174
        Me.Label3.Text = "To"
        '
        'dateto
        '
        Me.dateto.CustomFormat = "dd/MM/yyyy"
        Me.dateto.Enabled = False
        Me.dateto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateto.Location = New System.Drawing.Point(521, 1)
        Me.dateto.Name = "dateto"
        Me.dateto.Size = New System.Drawing.Size(82, 20)
        Me.dateto.TabIndex = 173
        '
        'datefrom
        '
        Me.datefrom.CustomFormat = "dd/MM/yyyy"
        Me.datefrom.Enabled = False
        Me.datefrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datefrom.Location = New System.Drawing.Point(411, 2)
        Me.datefrom.Name = "datefrom"
        Me.datefrom.Size = New System.Drawing.Size(81, 20)
        Me.datefrom.TabIndex = 171
        '
        'chk_date
        '
        Me.chk_date.AutoSize = True
        Me.chk_date.BackColor = System.Drawing.Color.Transparent
        Me.chk_date.Location = New System.Drawing.Point(343, 3)
        Me.chk_date.Name = "chk_date"
        Me.chk_date.Size = New System.Drawing.Size(64, 17)
        Me.chk_date.TabIndex = 170
        Me.chk_date.Text = "By Date"
        Me.chk_date.UseVisualStyleBackColor = False
        '
        'chkAllStock
        '
        Me.chkAllStock.AutoSize = True
        Me.chkAllStock.BackColor = System.Drawing.Color.Transparent
        Me.chkAllStock.Location = New System.Drawing.Point(521, 26)
        Me.chkAllStock.Name = "chkAllStock"
        Me.chkAllStock.Size = New System.Drawing.Size(68, 17)
        Me.chkAllStock.TabIndex = 169
        Me.chkAllStock.Text = "All Stock"
        Me.chkAllStock.UseVisualStyleBackColor = False
        Me.chkAllStock.Visible = False
        '
        'Button39
        '
        Me.Button39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.ForeColor = System.Drawing.Color.Navy
        Me.Button39.Location = New System.Drawing.Point(755, 2)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(72, 45)
        Me.Button39.TabIndex = 168
        Me.Button39.Text = "Carpet No Wise"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(190, 2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(85, 17)
        Me.CheckBox1.TabIndex = 167
        Me.CheckBox1.Text = "Design Wise"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(26, 3)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox2.TabIndex = 166
        Me.CheckBox2.Text = "Const.Wise"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(107, 2)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(84, 17)
        Me.RadioButton1.TabIndex = 165
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Quality Wise"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 162
        Me.Label2.Text = "Quality"
        '
        'cmbgrade
        '
        Me.cmbgrade.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbgrade.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbgrade.FormattingEnabled = True
        Me.cmbgrade.Location = New System.Drawing.Point(54, 24)
        Me.cmbgrade.Name = "cmbgrade"
        Me.cmbgrade.Size = New System.Drawing.Size(169, 21)
        Me.cmbgrade.TabIndex = 161
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(239, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "Select Design"
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(341, 24)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(151, 21)
        Me.ComboBox1.TabIndex = 159
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(623, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(71, 33)
        Me.Button2.TabIndex = 152
        Me.Button2.Text = "Show"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(825, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 48)
        Me.Button1.TabIndex = 151
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource2.Name = "StockSummeryClass"
        ReportDataSource2.Value = Me.BindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "TORVAVIK.StckSummery.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 54)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(971, 577)
        Me.ReportViewer1.TabIndex = 163
        '
        'StockSummery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(971, 631)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "StockSummery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock Summery"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer10 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both combo boxes suggest only from their AutoCompleteCustomSource, which InitializeComponent
    ''' leaves empty, so code must fill it before any suggestion appears.
    ''' </summary>
    Friend WithEvents cmbgrade As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' CheckBox1 and CheckBox2 are RadioButtons. They share Panel1 with RadioButton1 and
    ''' RadioButton2, so only one grouping can be checked at a time.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Starts checked, so Quality Wise is the default grouping when the form opens.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents chkAllStock As System.Windows.Forms.CheckBox
    Friend WithEvents chk_date As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both pickers use the custom format dd/MM/yyyy, day before month, and start disabled together
    ''' with the "To" label.
    ''' </summary>
    Friend WithEvents dateto As System.Windows.Forms.DateTimePicker
    Friend WithEvents datefrom As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Starts checked and disabled with no text, so the user cannot clear it.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' The report's data source is named "StockSummeryClass", and that name must match the dataset
    ''' name inside StckSummery.rdlc, or the report gets no rows.
    ''' </summary>
    Friend WithEvents BindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' ReportViewer1 is added to the form before Panel1, so Panel1 docks first and takes the top 54
    ''' pixels, and the viewer fills the rest.
    ''' </summary>
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
End Class
