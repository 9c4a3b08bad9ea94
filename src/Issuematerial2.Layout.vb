''' <summary>
''' Layout of the issue screen: what is issued against (id, slip, order, G.P. No, date, options) at the
''' top; requirement summary (ListView4) and issued / returned history (ListView3) in the middle, with
''' the slip items and requirement detail (Panel3) over them when shown; the entry row, the list to
''' save (ListView1save) and the buttons below; the pick lists and the admin approval float hidden.
''' </summary>
Partial Public Class Issuematerial2

    Private Sub InitializeComponent()
        ' Checks and texts are set before the fields take the controls, so no handler runs before Load.
        Panel1 = New Panel With {.Dock = DockStyle.Top, .Height = 34, .BackColor = Color.SteelBlue}
        Label9 = New Label With {.Text = "Issue Material", .ForeColor = Color.White, .Font = New Font("Tahoma", 12, FontStyle.Bold), .Location = New Point(8, 6), .AutoSize = True}
        lblOsNo = New Label With {.ForeColor = Color.White, .Location = New Point(300, 10), .AutoSize = True}
        RadioButton1 = New RadioButton With {.Text = "Setting I", .ForeColor = Color.White, .Location = New Point(1000, 6), .Size = New Size(100, 24)}
        RadioButton2 = New RadioButton With {.Text = "Setting II", .Checked = True, .ForeColor = Color.White, .Location = New Point(1100, 6), .Size = New Size(100, 24)}
        Panel1.Controls.AddRange(New Control() {Label9, lblOsNo, RadioButton1, RadioButton2})

        Panel2 = New Panel With {.Location = New Point(0, 34), .Size = New Size(1260, 100)}
        rbContractor = New RadioButton With {.Text = "Contractor", .Location = New Point(8, 6), .Size = New Size(90, 24)}
        rbFinisher = New RadioButton With {.Text = "Finisher", .Location = New Point(98, 6), .Size = New Size(80, 24)}
        txtissueto = Combo(250, 6, 110)
        txtslipno = Combo(430, 6, 90)
        Button9 = Btn("&Find", 525, 4, 50)
        txtordno = Combo(650, 6, 100)
        txtinvoice = New TextBox With {.Location = New Point(815, 6), .Width = 80}
        cmbdate = New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(945, 6), .Width = 100}
        Lablbalno = New Label With {.Location = New Point(1115, 9), .AutoSize = True}
        Label2 = Cap("Issue To", 190, 9) : Label6 = Cap("Slip No", 370, 9) : Label7 = Cap("Order No", 585, 9)
        lblInvoice = Cap("G.P. No", 760, 9) : Label8 = Cap("Date", 905, 9) : Label13 = Cap("Bale No", 1055, 9)
        CheckBox5 = Chk("Order Sheet Items", 8, 36, 130) : CheckBox2 = Chk("Piece / Lot Wise", 140, 36, 120)
        CheckBox3 = Chk("Hide Mapped", 262, 36, 100) : CheckBox6 = Chk("Shade Wise", 364, 36, 95)
        chkcolr = Chk("Colour Wise", 461, 36, 95) : ChkalMtr = Chk("All Sq.Mtr", 558, 36, 90) : chkalYd = Chk("All Sq.Yd", 650, 36, 90)
        CheckBox1 = Chk("Map No", 742, 36, 75) : CheckBox1.Enabled = False
        CheckBox4 = Chk("Fill From Map", 819, 36, 110)
        Button2 = Btn("&Details", 8, 66, 80) : Button1 = Btn("Create &Item", 92, 66, 100) : Button5 = Btn("&Return Material", 196, 66, 120)
        Button6 = Btn("Material Re&port", 320, 66, 120) : Button7 = Btn("&Gate Pass", 444, 66, 90) : Button8 = Btn("P.O. &Balance", 538, 66, 100)
        Button4 = Btn("Re&fresh", 642, 66, 80)
        Panel2.Controls.AddRange(New Control() {rbContractor, rbFinisher, Label2, txtissueto, Label6, txtslipno, Button9, Label7, txtordno, lblInvoice, txtinvoice, Label8, cmbdate, Label13, Lablbalno,
            CheckBox5, CheckBox2, CheckBox3, CheckBox6, chkcolr, ChkalMtr, chkalYd, CheckBox1, CheckBox4, Button2, Button1, Button5, Button6, Button7, Button8, Button4})

        Label4 = Cap("Requirement", 8, 138) : Label12 = Cap("Issued / Returned", 636, 138)
        ListView4 = Lst(8, 156, 620, 190, "Material", "Sub Material", "Required", "Stock | Rate", "Issued", "Credited", "Shade")
        ListView3 = Lst(636, 156, 616, 190, "G.P. No", "Date", "Material", "Sub Material", "Iss.Qty", "Rec.Qty", "Order No", "I.D", "Slip No")
        Panel3 = New Panel With {.Location = New Point(8, 138), .Size = New Size(1244, 212), .BorderStyle = BorderStyle.FixedSingle}
        ListView1 = Lst(4, 4, 610, 174, "Quality", "Design", "Colour", "Size", "Area", "Qty", "S.No")
        ListView2 = Lst(620, 4, 616, 174, "Material", "Sub Material", "Quantity", "Area", "Shade")
        Button3 = Btn("&Hide", 1156, 180, 80)
        Panel3.Controls.AddRange(New Control() {ListView1, ListView2, Button3})

        Label5 = Cap("Material", 8, 356) : Label3 = Cap("Sub Material", 165, 356) : Label10 = Cap("Shade No", 322, 356)
        Label1 = Cap("Quantity", 430, 356) : Label17 = Cap("Rate", 518, 356) : lblisuto = Cap("Remarks", 596, 356)
        lblisudate = Cap("S.No", 704, 356) : Label15 = Cap("Map No", 752, 356)
        cmbmaterial = Combo(8, 374, 150) : cmbsubmaterial = Combo(165, 374, 150)
        txtqlty = Box(8, 374, 150) : txtdesgn = Box(165, 374, 150) : txtcolor = Box(322, 374, 100)
        txtqnty = Box(430, 374, 80) : txtsiz = Box(430, 374, 80) : txtrate = Box(518, 374, 70)
        txtremarks = Box(596, 374, 100) : txtsno = Box(704, 374, 40) : TextBox1 = Box(752, 374, 100)
        txtcolor.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        txtcolor.AutoCompleteSource = AutoCompleteSource.CustomSource
        TextBox1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TextBox1.AutoCompleteSource = AutoCompleteSource.CustomSource
        btnAdd = Btn("&Add", 860, 372, 80) : butmap = Btn("&Save Map", 860, 372, 80) : btnremove = Btn("&Remove", 944, 372, 80)
        For Each c As Control In New Control() {txtqlty, txtdesgn, txtsiz, TextBox1, Label15, butmap}
            c.Visible = False
        Next

        ListView1save = Lst(8, 404, 620, 250, "Material", "Sub Material", "Quantity", "Remark", "Rate")
        Label16 = Cap("Total Qty", 8, 662)
        Label14 = New Label With {.Text = "0", .Location = New Point(80, 662), .AutoSize = True}
        btnissue = Btn("&Issue", 636, 404, 150) : btnshowissuedmate = Btn("Show Issued &Materials", 636, 436, 150)
        btnShowDetails = Btn("Show &Details", 636, 468, 150) : btnprint = Btn("&Print", 636, 500, 150)
        btnedit = Btn("&Edit", 636, 532, 150) : btnclose = Btn("&Close", 636, 564, 150)

        panelid = Float(11, 38, 360, 220) : Label11 = Cap("Select Id", 4, 4)
        list2ID = Lst(4, 22, 350, 192, "ID", "Name", "Street")
        panelid.Controls.AddRange(New Control() {Label11, list2ID})
        panelslip = Float(430, 60, 160, 200) : ListViewslipno = Lst(4, 4, 150, 190, "Slip No")
        panelslip.Controls.Add(ListViewslipno)
        panelorderno = Float(650, 60, 160, 200) : listvieworderno = Lst(4, 4, 150, 190, "Order No")
        panelorderno.Controls.Add(listvieworderno)
        Panel14 = Float(400, 250, 320, 150)
        Label61 = Cap("Enter The User Name And Password", 8, 8) : Label59 = Cap("User Name", 8, 40) : Label60 = Cap("Password", 8, 72)
        txtusername = Box(100, 38, 200) : txtpassword = Box(100, 70, 200) : txtpassword.PasswordChar = "*"c
        Button17 = Btn("LogIn", 100, 104, 90) : Button18 = Btn("Cancel", 200, 104, 90)
        Panel14.Controls.AddRange(New Control() {Label61, Label59, txtusername, Label60, txtpassword, Button17, Button18})

        Controls.AddRange(New Control() {panelid, panelslip, panelorderno, Panel14, Panel3, Panel2, Panel1, Label4, Label12, ListView4, ListView3,
            Label5, Label3, Label10, Label1, Label17, lblisuto, lblisudate, Label15, txtqlty, txtdesgn, txtsiz, cmbmaterial, cmbsubmaterial, txtcolor, txtqnty, txtrate, txtremarks, txtsno, TextBox1,
            btnAdd, butmap, btnremove, ListView1save, Label16, Label14, btnissue, btnshowissuedmate, btnShowDetails, btnprint, btnedit, btnclose})
        ClientSize = New Size(1260, 690)
        StartPosition = FormStartPosition.CenterScreen
        Text = "Issue Material"
    End Sub

    Private Function Cap(ByVal text As String, ByVal x As Integer, ByVal y As Integer) As Label
        Return New Label With {.Text = text, .Location = New Point(x, y), .AutoSize = True}
    End Function

    ''' <summary>
    ''' Every button is 28 pixels high, so only the width varies between calls.
    ''' </summary>
    Private Function Btn(ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As Button
        Return New Button With {.Text = text, .Location = New Point(x, y), .Size = New Size(w, 28)}
    End Function

    Private Function Chk(ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As CheckBox
        Return New CheckBox With {.Text = text, .Location = New Point(x, y), .Size = New Size(w, 24)}
    End Function

    ''' <summary>
    ''' Only the width is set, so the text box keeps its default height.
    ''' </summary>
    Private Function Box(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As TextBox
        Return New TextBox With {.Location = New Point(x, y), .Width = w}
    End Function

    ''' <summary>The code fills Items and AutoCompleteCustomSource of every combo.</summary>
    Private Function Combo(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As ComboBox
        Return New ComboBox With {.Location = New Point(x, y), .Width = w, .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
    End Function

    Private Function Lst(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal ParamArray headers() As String) As ListView
        ' MultiSelect is off, so the selection holds at most one row. HideSelection is off, so
        ' that row stays highlighted after focus moves to another control.
        Dim l As New ListView With {.View = View.Details, .FullRowSelect = True, .GridLines = True, .HideSelection = False, .MultiSelect = False, .Location = New Point(x, y), .Size = New Size(w, h)}
        For Each s As String In headers
            ' Each column gets a fixed 90 pixels, whatever the list's width. For example, the nine
            ' headers of ListView3 take 810 pixels in a 616-pixel list, so that list scrolls
            ' sideways.
            l.Columns.Add(s, 90)
        Next
        ' The headers are added in the order given, so sub-item indexes follow that order.
        Return l
    End Function

    ''' <summary>A pick list or approval panel, hidden until the code shows it.</summary>
    Private Function Float(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Panel
        Return New Panel With {.Location = New Point(x, y), .Size = New Size(w, h), .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.LightSteelBlue, .Visible = False}
    End Function
End Class
