<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Invice
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radqulityws = New System.Windows.Forms.RadioButton()
        Me.radtaxinv = New System.Windows.Forms.RadioButton()
        Me.radqltdgnsz = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView2
        '
        Me.ListView2.Columns.Add("Packing List No", 110)
        Me.ListView2.Columns.Add("Invoice No", 150)
        Me.ListView2.Columns.Add("Buyer Code", 110)
        Me.ListView2.Columns.Add("Order No & Date", 170)
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(12, 12)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(560, 450)
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(584, 12)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(160, 28)
        Me.Button17.Text = "Shipping Documents"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(750, 12)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(20, 28)
        Me.Button18.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.CheckBox4)
        Me.Panel1.Controls.Add(Me.CheckBox5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Location = New System.Drawing.Point(584, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(390, 414)
        Me.Panel1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radqulityws)
        Me.GroupBox1.Controls.Add(Me.radtaxinv)
        Me.GroupBox1.Controls.Add(Me.radqltdgnsz)
        Me.GroupBox1.Controls.Add(Me.CheckBox10)
        Me.GroupBox1.Controls.Add(Me.CheckBox7)
        Me.GroupBox1.Controls.Add(Me.CheckBox8)
        Me.GroupBox1.Controls.Add(Me.CheckBox9)
        Me.GroupBox1.Controls.Add(Me.CheckBox6)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 120)
        Me.GroupBox1.Text = "Invoice"
        Me.radqulityws.Checked = True
        Me.radqulityws.Location = New System.Drawing.Point(8, 18)
        Me.radqulityws.Name = "radqulityws"
        Me.radqulityws.Size = New System.Drawing.Size(120, 22)
        Me.radqulityws.Text = "Quality Wise"
        Me.radtaxinv.Location = New System.Drawing.Point(8, 42)
        Me.radtaxinv.Name = "radtaxinv"
        Me.radtaxinv.Size = New System.Drawing.Size(120, 22)
        Me.radtaxinv.Text = "Tax Invoice"
        Me.radqltdgnsz.Location = New System.Drawing.Point(8, 66)
        Me.radqltdgnsz.Name = "radqltdgnsz"
        Me.radqltdgnsz.Size = New System.Drawing.Size(140, 22)
        Me.radqltdgnsz.Text = "Quality/Design/Size"
        Me.CheckBox10.Location = New System.Drawing.Point(150, 18)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(100, 22)
        Me.CheckBox10.Text = "CP Format"
        Me.CheckBox7.Location = New System.Drawing.Point(150, 66)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(100, 22)
        Me.CheckBox7.Text = "Shipment"
        Me.CheckBox7.Visible = False
        Me.CheckBox8.Location = New System.Drawing.Point(260, 18)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(110, 22)
        Me.CheckBox8.Text = "Size Sheet"
        Me.CheckBox9.Location = New System.Drawing.Point(260, 42)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(110, 22)
        Me.CheckBox9.Text = "Std. Size Sheet"
        Me.CheckBox6.Location = New System.Drawing.Point(8, 92)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(160, 22)
        Me.CheckBox6.Text = "New Invoice Format"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton10)
        Me.GroupBox2.Controls.Add(Me.RadioButton11)
        Me.GroupBox2.Controls.Add(Me.RadioButton12)
        Me.GroupBox2.Controls.Add(Me.RadioButton13)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(376, 70)
        Me.GroupBox2.Text = "Rate"
        Me.RadioButton10.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(120, 22)
        Me.RadioButton10.Text = "Buyer Rate"
        Me.RadioButton11.Location = New System.Drawing.Point(150, 18)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(120, 22)
        Me.RadioButton11.Text = "Without Rate"
        Me.RadioButton12.Location = New System.Drawing.Point(8, 42)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(120, 22)
        Me.RadioButton12.Text = "Order Rate"
        Me.RadioButton13.Checked = True
        Me.RadioButton13.Location = New System.Drawing.Point(150, 42)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(140, 22)
        Me.RadioButton13.Text = "Packing List Rate"
        '
        'Discount, freight, insurance: caption box and amount box
        '
        Me.CheckBox1.Location = New System.Drawing.Point(10, 206)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 22)
        Me.CheckBox1.Text = "Discount"
        Me.TextBox6.Location = New System.Drawing.Point(116, 206)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(150, 22)
        Me.TextBox6.Text = "Less Discount"
        Me.TextBox6.Visible = False
        Me.TextBox1.Location = New System.Drawing.Point(272, 206)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.Visible = False
        Me.CheckBox2.Location = New System.Drawing.Point(10, 234)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(100, 22)
        Me.CheckBox2.Text = "Freight"
        Me.TextBox5.Location = New System.Drawing.Point(116, 234)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(150, 22)
        Me.TextBox5.Text = "Add Freight"
        Me.TextBox5.Visible = False
        Me.TextBox2.Location = New System.Drawing.Point(272, 234)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 22)
        Me.TextBox2.Visible = False
        Me.CheckBox3.Location = New System.Drawing.Point(10, 262)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(100, 22)
        Me.CheckBox3.Text = "Insurance"
        Me.TextBox4.Location = New System.Drawing.Point(116, 262)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(150, 22)
        Me.TextBox4.Text = "Add Insurance"
        Me.TextBox4.Visible = False
        Me.TextBox3.Location = New System.Drawing.Point(272, 262)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 22)
        Me.TextBox3.Visible = False
        '
        'Weights
        '
        Me.Label1.Location = New System.Drawing.Point(10, 294)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 22)
        Me.Label1.Text = "Gross Wt."
        Me.TextBox7.Location = New System.Drawing.Point(92, 292)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(90, 22)
        Me.Label2.Location = New System.Drawing.Point(192, 294)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 22)
        Me.Label2.Text = "Net Wt."
        Me.TextBox8.Location = New System.Drawing.Point(264, 292)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(90, 22)
        Me.CheckBox4.Location = New System.Drawing.Point(10, 324)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(150, 22)
        Me.CheckBox4.Text = "Against Form H"
        Me.CheckBox5.Location = New System.Drawing.Point(180, 324)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(150, 22)
        Me.CheckBox5.Text = "Save Invoice"
        Me.Button4.Location = New System.Drawing.Point(180, 370)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 28)
        Me.Button4.Text = "&Print"
        Me.Button3.Location = New System.Drawing.Point(280, 370)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 28)
        Me.Button3.Text = "&Cancel"
        '
        'Panel15 (shipping documents)
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.RadioButton5)
        Me.Panel15.Controls.Add(Me.RadioButton9)
        Me.Panel15.Controls.Add(Me.RadioButton6)
        Me.Panel15.Controls.Add(Me.RadioButton7)
        Me.Panel15.Controls.Add(Me.RadioButton8)
        Me.Panel15.Controls.Add(Me.RadioButton3)
        Me.Panel15.Controls.Add(Me.Button20)
        Me.Panel15.Controls.Add(Me.Button19)
        Me.Panel15.Location = New System.Drawing.Point(584, 48)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(390, 230)
        Me.Panel15.Visible = False
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(10, 10)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton5.Text = "Shipping Instruction"
        Me.RadioButton9.Location = New System.Drawing.Point(10, 36)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton9.Text = "Shipping Instruction Print"
        Me.RadioButton6.Location = New System.Drawing.Point(10, 62)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton6.Text = "Shipping Instruction 2"
        Me.RadioButton7.Location = New System.Drawing.Point(10, 88)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton7.Text = "Letter To Bank"
        Me.RadioButton8.Location = New System.Drawing.Point(10, 114)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton8.Text = "Bill Of Exchange"
        Me.RadioButton3.Location = New System.Drawing.Point(10, 140)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton3.Text = "Annexure"
        Me.Button20.Location = New System.Drawing.Point(180, 186)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(90, 28)
        Me.Button20.Text = "&Print"
        Me.Button19.Location = New System.Drawing.Point(280, 186)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(90, 28)
        Me.Button19.Text = "&Cancel"
        '
        'Invice
        '
        Me.ClientSize = New System.Drawing.Size(986, 474)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel15)
        Me.Name = "Invice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice"
        Me.Panel1.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
