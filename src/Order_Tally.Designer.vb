Partial Class Order_Tally
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label77 = New System.Windows.Forms.Label
        Me.lv = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbslip = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.Label47 = New System.Windows.Forms.Label
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.chkcolr = New System.Windows.Forms.CheckBox
        Me.ChkalMtr = New System.Windows.Forms.CheckBox
        Me.chkalYd = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtsec = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label77.Location = New System.Drawing.Point(12, 9)
        Me.Label77.Text = "Order Tally"
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lv.FullRowSelect = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(12, 35)
        Me.lv.Size = New System.Drawing.Size(220, 330)
        Me.lv.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Id"
        Me.ColumnHeader1.Width = 100
        Me.ColumnHeader2.Text = "Slip"
        Me.ColumnHeader2.Width = 100
        '
        'CheckBox7, Label25, ComboBox1, Label1, cmbslip
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(250, 35)
        Me.CheckBox7.Text = "By Id"
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(250, 65)
        Me.Label25.Text = "Id"
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.Location = New System.Drawing.Point(320, 62)
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(250, 95)
        Me.Label1.Text = "Slip No."
        Me.cmbslip.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbslip.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbslip.Location = New System.Drawing.Point(320, 92)
        Me.cmbslip.Size = New System.Drawing.Size(150, 21)
        '
        'Label46, Datfrom, Label47, Datto
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(250, 125)
        Me.Label46.Text = "From"
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(320, 122)
        Me.Datfrom.Size = New System.Drawing.Size(100, 20)
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(430, 125)
        Me.Label47.Text = "To"
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(460, 122)
        Me.Datto.Size = New System.Drawing.Size(100, 20)
        '
        'GroupBox1: requirement from the orders or by material group
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Location = New System.Drawing.Point(250, 150)
        Me.GroupBox1.Size = New System.Drawing.Size(310, 45)
        Me.GroupBox1.Text = "Requirement"
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 18)
        Me.RadioButton1.Text = "By Orders"
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(150, 18)
        Me.RadioButton2.Text = "By Material"
        '
        'GroupBox2: material weight by design and colour or by quality
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Location = New System.Drawing.Point(250, 200)
        Me.GroupBox2.Size = New System.Drawing.Size(310, 45)
        Me.GroupBox2.Text = "Weight"
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(10, 18)
        Me.RadioButton3.Text = "By Design"
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(150, 18)
        Me.RadioButton4.Text = "By Quality"
        '
        'CheckBox1 .. CheckBox8, chkcolr, ChkalMtr, chkalYd
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(250, 255)
        Me.CheckBox1.Text = "Material Only"
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.Location = New System.Drawing.Point(360, 255)
        Me.CheckBox3.Text = "With Orders"
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(470, 255)
        Me.CheckBox4.Text = "All Issued Mat."
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(250, 280)
        Me.CheckBox2.Text = "Summary"
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(360, 280)
        Me.CheckBox5.Text = "Details"
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(470, 280)
        Me.CheckBox6.Text = "Payments"
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(250, 305)
        Me.CheckBox8.Text = "Design Wise"
        Me.chkcolr.AutoSize = True
        Me.chkcolr.Location = New System.Drawing.Point(360, 305)
        Me.chkcolr.Text = "Colour Wise"
        Me.ChkalMtr.AutoSize = True
        Me.ChkalMtr.Location = New System.Drawing.Point(250, 330)
        Me.ChkalMtr.Text = "All In Meter"
        Me.chkalYd.AutoSize = True
        Me.chkalYd.Location = New System.Drawing.Point(360, 330)
        Me.chkalYd.Text = "All In Yard"
        '
        'Label24, txtsec
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(470, 308)
        Me.Label24.Text = "Amount"
        Me.txtsec.Location = New System.Drawing.Point(470, 328)
        Me.txtsec.Size = New System.Drawing.Size(90, 20)
        Me.txtsec.Text = "0"
        '
        'ProgressBar1, Button2, Button1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 375)
        Me.ProgressBar1.Size = New System.Drawing.Size(548, 15)
        Me.Button2.Location = New System.Drawing.Point(360, 400)
        Me.Button2.Size = New System.Drawing.Size(95, 30)
        Me.Button2.Text = "&Show"
        Me.Button1.Location = New System.Drawing.Point(465, 400)
        Me.Button1.Size = New System.Drawing.Size(95, 30)
        Me.Button1.Text = "&Close"
        '
        'Order_Tally
        '
        Me.ClientSize = New System.Drawing.Size(575, 440)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label77, Me.lv, Me.CheckBox7, Me.Label25, Me.ComboBox1, Me.Label1, Me.cmbslip, Me.Label46, Me.Datfrom, Me.Label47, Me.Datto, Me.GroupBox1, Me.GroupBox2, Me.CheckBox1, Me.CheckBox3, Me.CheckBox4, Me.CheckBox2, Me.CheckBox5, Me.CheckBox6, Me.CheckBox8, Me.chkcolr, Me.ChkalMtr, Me.chkalYd, Me.Label24, Me.txtsec, Me.ProgressBar1, Me.Button2, Me.Button1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Order_Tally"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Tally"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
