<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DyeingIssueReceive
    Inherits System.Windows.Forms.Form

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
        Dim w As Integer = 78
        Me.Panel3 = New Panel With {.Dock = DockStyle.Top, .Height = 50, .BackColor = Color.SteelBlue}
        Me.Label1 = New Label With {.Text = "YARN ISSUE TO DYEING ", .Location = New Point(10, 12), .AutoSize = True, .ForeColor = Color.White, .Font = New Font("Verdana", 14.0!, FontStyle.Bold)}
        Me.Button11 = New Button With {.Text = "&New", .Location = New Point(705, 10), .Size = New Size(w, 30), .BackColor = SystemColors.Control}
        Me.Button2 = New Button With {.Text = "Dyeing Rec.", .Location = New Point(790, 10), .Size = New Size(100, 30), .BackColor = SystemColors.Control}
        Me.Button18 = New Button With {.Text = "Canvas Rec.", .Location = New Point(790, 10), .Size = New Size(100, 30), .BackColor = SystemColors.Control, .Visible = False}
        Me.Button3 = New Button With {.Text = "&Close", .Location = New Point(897, 10), .Size = New Size(w, 30), .BackColor = SystemColors.Control}
        Me.Panel3.Controls.AddRange(New Control() {Me.Label1, Me.Button11, Me.Button2, Me.Button18, Me.Button3})

        Me.Panel2 = New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.AliceBlue}
        Me.GroupBox1 = New GroupBox With {.Location = New Point(10, 0), .Size = New Size(560, 45)}
        Me.RadioButton1 = New RadioButton With {.Text = "Yarn Issue", .Location = New Point(10, 17), .AutoSize = True}
        Me.RadioButton2 = New RadioButton With {.Text = "Yarn Receive", .Location = New Point(120, 17), .AutoSize = True, .Checked = True}
        Me.RadioButton5 = New RadioButton With {.Text = "Canvas Issue", .Location = New Point(250, 17), .AutoSize = True}
        Me.RadioButton6 = New RadioButton With {.Text = "Canvas Receive", .Location = New Point(380, 17), .AutoSize = True}
        Me.RadioButton3 = New RadioButton With {.Location = New Point(520, 17), .Size = New Size(15, 15), .Visible = False}
        Me.RadioButton4 = New RadioButton With {.Location = New Point(540, 17), .Size = New Size(15, 15), .Visible = False}
        Me.GroupBox1.Controls.AddRange(New Control() {Me.RadioButton1, Me.RadioButton2, Me.RadioButton5, Me.RadioButton6, Me.RadioButton3, Me.RadioButton4})
        Me.CheckBox1 = New CheckBox With {.Text = "List (all rows)", .Location = New Point(590, 17), .AutoSize = True}
        Me.CheckBox2 = New CheckBox With {.Location = New Point(720, 17), .AutoSize = True, .Visible = False}
        Me.chkcolr = New CheckBox With {.Text = "Colour", .Location = New Point(740, 17), .AutoSize = True, .Visible = False}
        Me.ChkalMtr = New CheckBox With {.Text = "All Mtr.", .Location = New Point(810, 17), .AutoSize = True, .Visible = False}
        Me.chkalYd = New CheckBox With {.Text = "All Yd.", .Location = New Point(880, 17), .AutoSize = True, .Visible = False}

        Me.Label26 = New Label With {.Text = "Gate Pass No", .Location = New Point(10, 58), .AutoSize = True}
        Me.TextBox1 = New TextBox With {.Location = New Point(105, 55), .Size = New Size(170, 22)}
        Me.Label27 = New Label With {.Text = "Date", .Location = New Point(290, 58), .AutoSize = True}
        Me.DateTimePicker1 = New DateTimePicker With {.Location = New Point(385, 55), .Size = New Size(170, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
        Me.Label9 = New Label With {.Text = "Delivery Date", .Location = New Point(570, 58), .AutoSize = True}
        Me.DateTimePicker2 = New DateTimePicker With {.Location = New Point(670, 55), .Size = New Size(150, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
        Me.TextBox2 = New ComboBox With {.Location = New Point(105, 85), .Size = New Size(170, 22), .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.TextBox3 = New TextBox With {.Location = New Point(385, 85), .Size = New Size(170, 22)}
        Me.lblInvoice = New Label With {.Text = "Pass No", .Location = New Point(570, 88), .AutoSize = True}
        Me.ComboBox3 = New ComboBox With {.Location = New Point(670, 85), .Size = New Size(150, 22), .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.Label28 = New Label With {.Text = "Programme No", .Location = New Point(570, 118), .AutoSize = True}
        Me.cmbprogm = New ComboBox With {.Location = New Point(670, 115), .Size = New Size(150, 22), .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.Button22 = New Button With {.Text = "Show", .Location = New Point(825, 113), .Size = New Size(60, 26)}
        Me.Label5 = New Label With {.Text = "ORDER No", .Location = New Point(10, 118), .AutoSize = True}
        Me.cmbordno = New ComboBox With {.Location = New Point(105, 115), .Size = New Size(170, 22), .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.Button21 = New Button With {.Text = "Load", .Location = New Point(280, 113), .Size = New Size(60, 26)}
        Me.txtosno = New TextBox With {.Location = New Point(345, 115), .Size = New Size(60, 22)}
        Me.Label10 = New Label With {.Text = "Total Rec.", .Location = New Point(415, 118), .AutoSize = True}
        Me.TextBox5 = New TextBox With {.Location = New Point(485, 115), .Size = New Size(70, 22)}
        Me.cmbitm = New ComboBox With {.Location = New Point(105, 145), .Size = New Size(170, 22), .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.cmbsubitm = New ComboBox With {.Location = New Point(385, 145), .Size = New Size(170, 22), .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.Label22 = New Label With {.Text = "Shade", .Location = New Point(570, 148), .AutoSize = True}
        Me.cmbcolr = New ComboBox With {.Location = New Point(670, 145), .Size = New Size(150, 22), .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.Label7 = New Label With {.Text = "Iss.Qnty.", .Location = New Point(10, 178), .AutoSize = True}
        Me.txtrecqnt = New TextBox With {.Location = New Point(105, 175), .Size = New Size(170, 22)}
        Me.Label24 = New Label With {.Text = "Actual Qty", .Location = New Point(290, 178), .AutoSize = True}
        Me.txtactqnt = New TextBox With {.Location = New Point(385, 175), .Size = New Size(170, 22)}
        Me.Label25 = New Label With {.Text = "Rate", .Location = New Point(570, 178), .AutoSize = True}
        Me.txtrt = New TextBox With {.Location = New Point(670, 175), .Size = New Size(150, 22)}
        Me.txtremark = New ComboBox With {.Location = New Point(105, 205), .Size = New Size(170, 22)}
        Me.Label29 = New Label With {.Text = "Party Ch.No", .Location = New Point(290, 208), .AutoSize = True}
        Me.txtpchno = New TextBox With {.Location = New Point(385, 205), .Size = New Size(170, 22)}
        Me.Labquantity = New Label With {.Location = New Point(670, 208), .Size = New Size(70, 18), .BorderStyle = BorderStyle.FixedSingle}
        Me.Labbalance = New Label With {.Location = New Point(750, 208), .Size = New Size(70, 18), .BorderStyle = BorderStyle.FixedSingle}

        Me.Button1 = New Button With {.Text = "&Issue", .Location = New Point(10, 240), .Size = New Size(w, 30)}
        Me.Button4 = New Button With {.Text = "&Edit", .Location = New Point(91, 240), .Size = New Size(w, 30)}
        Me.Button15 = New Button With {.Text = "Req. &Print", .Location = New Point(172, 240), .Size = New Size(w, 30)}
        Me.Button14 = New Button With {.Text = "Show Issued", .Location = New Point(253, 240), .Size = New Size(w, 30)}
        Me.Button10 = New Button With {.Text = "More", .Location = New Point(334, 240), .Size = New Size(w, 30)}
        Me.Button5 = New Button With {.Text = "Raw Mat.", .Location = New Point(415, 240), .Size = New Size(w, 30)}
        Me.Button6 = New Button With {.Text = "Iss. Report", .Location = New Point(496, 240), .Size = New Size(w, 30)}
        Me.Button19 = New Button With {.Text = "D. Report", .Location = New Point(577, 240), .Size = New Size(w, 30)}
        Me.Button16 = New Button With {.Text = "D. Ledger", .Location = New Point(658, 240), .Size = New Size(w, 30)}
        Me.Button17 = New Button With {.Text = "Material", .Location = New Point(739, 240), .Size = New Size(w, 30)}
        Me.Button20 = New Button With {.Text = "Dyer", .Location = New Point(820, 240), .Size = New Size(w, 30)}

        Me.lblosno = New Label With {.Location = New Point(10, 280), .AutoSize = True}
        Me.Label23 = New Label With {.Text = "Entered", .Location = New Point(520, 280), .AutoSize = True}
        Me.ColumnHeader10 = New ColumnHeader With {.Text = "Material", .Width = 110}
        Me.ColumnHeader25 = New ColumnHeader With {.Text = "Sub Material", .Width = 100}
        Me.ColumnHeader26 = New ColumnHeader With {.Text = "Qty", .Width = 60}
        Me.ColumnHeader27 = New ColumnHeader With {.Text = "Req./Bal.", .Width = 70}
        Me.ListView2 = New ListView With {.Location = New Point(10, 300), .Size = New Size(500, 310), .View = View.Details, .FullRowSelect = True, .GridLines = True, .HideSelection = False}
        Me.ListView2.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27})
        Me.ListView2.Columns.Add("Shade", 80)
        Me.ListView2.Columns.Add("Issued", 70)
        Me.ListView1 = New ListView With {.Location = New Point(520, 300), .Size = New Size(465, 310), .View = View.Details, .FullRowSelect = True, .GridLines = True}
        Me.ListView1.Columns.Add("Material", 110)
        Me.ListView1.Columns.Add("Sub Material", 100)
        Me.ListView1.Columns.Add("Qty", 70)
        Me.ListView1.Columns.Add("Shade", 80)
        Me.ListView1.Columns.Add("Remarks", 100)
        Me.ColumnHeader11 = New ColumnHeader With {.Text = "Material", .Width = 110}
        Me.ColumnHeader21 = New ColumnHeader With {.Text = "Colour", .Width = 100}
        Me.ColumnHeader22 = New ColumnHeader With {.Text = "Qty", .Width = 70}
        Me.ColumnHeader23 = New ColumnHeader With {.Text = "Gate Pass", .Width = 80}
        Me.ColumnHeader24 = New ColumnHeader With {.Text = "Date", .Width = 90}
        Me.ListView5 = New ListView With {.Location = New Point(10, 300), .Size = New Size(500, 310), .View = View.Details, .FullRowSelect = True, .GridLines = True, .Visible = False}
        Me.ListView5.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24})

        Me.Panel6 = New Panel With {.Location = New Point(200, 140), .Size = New Size(600, 300), .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.WhiteSmoke}
        Me.ColumnHeader12 = New ColumnHeader With {.Text = "Material", .Width = 90}
        Me.ColumnHeader13 = New ColumnHeader With {.Text = "Sub Material", .Width = 90}
        Me.ColumnHeader14 = New ColumnHeader With {.Text = "Qty", .Width = 50}
        Me.ColumnHeader15 = New ColumnHeader With {.Text = "Shade", .Width = 50}
        Me.ListView3 = New ListView With {.Location = New Point(5, 5), .Size = New Size(290, 250), .View = View.Details, .GridLines = True}
        Me.ListView3.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.ColumnHeader16 = New ColumnHeader With {.Text = "Material", .Width = 70}
        Me.ColumnHeader17 = New ColumnHeader With {.Text = "Sub Material", .Width = 70}
        Me.ColumnHeader18 = New ColumnHeader With {.Text = "Qty", .Width = 40}
        Me.ColumnHeader19 = New ColumnHeader With {.Text = "Shade", .Width = 50}
        Me.ColumnHeader20 = New ColumnHeader With {.Text = "Date", .Width = 55}
        Me.ListView4 = New ListView With {.Location = New Point(300, 5), .Size = New Size(290, 250), .View = View.Details, .GridLines = True}
        Me.ListView4.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.Button13 = New Button With {.Text = "&Back", .Location = New Point(430, 262), .Size = New Size(w, 28)}
        Me.Button9 = New Button With {.Text = "Clos&e", .Location = New Point(512, 262), .Size = New Size(w, 28)}
        Me.Panel6.Controls.AddRange(New Control() {Me.ListView3, Me.ListView4, Me.Button13, Me.Button9})

        Me.Panel7 = New Panel With {.Location = New Point(300, 300), .Size = New Size(300, 150), .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.WhiteSmoke}
        Me.Label19 = New Label With {.Text = "Change Requirement", .Location = New Point(10, 8), .AutoSize = True, .Font = New Font("Verdana", 9.0!, FontStyle.Bold)}
        Me.Label20 = New Label With {.Text = "Material", .Location = New Point(10, 38), .AutoSize = True}
        Me.TextBox7 = New TextBox With {.Location = New Point(100, 35), .Size = New Size(185, 22), .ReadOnly = True}
        Me.Label18 = New Label With {.Text = "Required Qty", .Location = New Point(10, 68), .AutoSize = True}
        Me.TextBox6 = New TextBox With {.Location = New Point(100, 65), .Size = New Size(185, 22)}
        Me.Label21 = New Label With {.Text = "Shade", .Location = New Point(10, 98), .AutoSize = True}
        Me.TextBox8 = New TextBox With {.Location = New Point(100, 95), .Size = New Size(120, 22)}
        Me.Button12 = New Button With {.Text = "&OK", .Location = New Point(225, 93), .Size = New Size(60, 26)}
        Me.Panel7.Controls.AddRange(New Control() {Me.Label19, Me.Label20, Me.TextBox7, Me.Label18, Me.TextBox6, Me.Label21, Me.TextBox8, Me.Button12})

        Me.panelprint = New Panel With {.Location = New Point(330, 200), .Size = New Size(340, 130), .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.WhiteSmoke}
        Me.cmbid = New ComboBox With {.Location = New Point(100, 15), .Size = New Size(220, 22)}
        Me.cmbchallan = New ComboBox With {.Location = New Point(100, 45), .Size = New Size(220, 22), .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Me.Button7 = New Button With {.Text = "&Print", .Location = New Point(160, 85), .Size = New Size(w, 30)}
        Me.Button8 = New Button With {.Text = "Clos&e", .Location = New Point(242, 85), .Size = New Size(w, 30)}
        Me.panelprint.Controls.AddRange(New Control() {New Label With {.Text = "Dyer", .Location = New Point(10, 18), .AutoSize = True}, New Label With {.Text = "Gate Pass", .Location = New Point(10, 48), .AutoSize = True}, Me.cmbid, Me.cmbchallan, Me.Button7, Me.Button8})

        Me.Panel2.Controls.AddRange(New Control() {Me.Panel6, Me.Panel7, Me.panelprint, Me.GroupBox1, Me.CheckBox1, Me.CheckBox2, Me.chkcolr, Me.ChkalMtr, Me.chkalYd, Me.Label26, Me.TextBox1, Me.Label27, Me.DateTimePicker1, Me.Label9, Me.DateTimePicker2, Me.TextBox2, Me.TextBox3, Me.lblInvoice, Me.ComboBox3, Me.Label28, Me.cmbprogm, Me.Button22, Me.Label5, Me.cmbordno, Me.Button21, Me.txtosno, Me.Label10, Me.TextBox5, Me.cmbitm, Me.cmbsubitm, Me.Label22, Me.cmbcolr, Me.Label7, Me.txtrecqnt, Me.Label24, Me.txtactqnt, Me.Label25, Me.txtrt, Me.txtremark, Me.Label29, Me.txtpchno, Me.Labquantity, Me.Labbalance, Me.Button1, Me.Button4, Me.Button15, Me.Button14, Me.Button10, Me.Button5, Me.Button6, Me.Button19, Me.Button16, Me.Button17, Me.Button20, Me.lblosno, Me.Label23, Me.ListView5, Me.ListView2, Me.ListView1})
        ' Captions of the fields that have no label of their own.
        For Each c As String() In {New String() {"Dyer", "10", "88"}, New String() {"Address", "290", "88"}, New String() {"Material", "10", "148"}, New String() {"Sub Material", "290", "148"}, New String() {"Remarks", "10", "208"}, New String() {"Stock / Bal.", "570", "208"}}
            Me.Panel2.Controls.Add(New Label With {.Text = c(0), .Location = New Point(CInt(c(1)), CInt(c(2))), .AutoSize = True})
        Next

        Me.ClientSize = New Size(995, 670)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Dyeing Issue / Receive"
    End Sub

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblosno As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtactqnt As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtrt As System.Windows.Forms.TextBox
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtremark As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcolr As System.Windows.Forms.ComboBox
    Friend WithEvents txtosno As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
