Partial Public Class Bazar_Regester
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button17 As New Button With {.Text = "&Show", .Location = New Point(680, 40), .Size = New Size(80, 28)}
    Friend WithEvents Button2 As New Button With {.Text = "E&xcel", .Location = New Point(766, 40), .Size = New Size(80, 28)}
    Friend WithEvents Button3 As New Button With {.Text = "&Day Book", .Location = New Point(680, 8), .Size = New Size(80, 28)}
    Friend WithEvents Button4 As New Button With {.Text = "&Material Rep.", .Location = New Point(766, 8), .Size = New Size(80, 28)}
    Friend WithEvents Button5 As New Button With {.Text = "&Purchase Rep.", .Location = New Point(852, 8), .Size = New Size(90, 28)}

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        ' The check is set before the field takes the control, so no handler runs before Load.
        RadioButton1 = New RadioButton With {.Text = "Weaving Bazar", .Checked = True, .Location = New Point(12, 8), .Size = New Size(110, 24)}
        RadioButton2 = New RadioButton With {.Text = "Carpet Purchase", .Location = New Point(125, 8), .Size = New Size(130, 24)}
        RadioButton3 = New RadioButton With {.Text = "Sale", .Location = New Point(260, 8), .Size = New Size(60, 24)}
        RadioButton4 = New RadioButton With {.Text = "Issue", .Location = New Point(325, 8), .Size = New Size(65, 24)}
        chkmatrl = New CheckBox With {.Text = "With Material", .Location = New Point(395, 8), .Size = New Size(110, 24)}
        CheckBox1 = New CheckBox With {.Text = "Kati Less Tana/Silk", .Location = New Point(510, 8), .Size = New Size(160, 24)}
        CheckBox2 = New CheckBox With {.Text = "Branch", .Location = New Point(510, 44), .Size = New Size(100, 24)}
        cmbid = New ComboBox With {.Location = New Point(40, 44), .Size = New Size(120, 24)}
        cmbOrderSheetNo = New ComboBox With {.Location = New Point(230, 44), .Size = New Size(100, 24)}
        Datfrom = New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(380, 44), .Size = New Size(100, 24)}
        Datto = New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(380, 72), .Size = New Size(100, 24)}
        Controls.Add(New Label With {.Text = "ID", .Location = New Point(12, 47), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Order No", .Location = New Point(168, 47), .AutoSize = True})
        Controls.Add(New Label With {.Text = "From", .Location = New Point(340, 47), .AutoSize = True})
        Controls.Add(New Label With {.Text = "To", .Location = New Point(340, 75), .AutoSize = True})
        ListView1 = NewList("Date", "Challan", "Order No", "Carpet No", "Quality", "Design", "Color", "Size", "Name", "Pcs", "Area", "Rate", "Amount", "Penalty", "Weight")
        ListView2 = NewList("Date", "ID", "City", "Slip No", "Carpet No", "Quality", "Design / Color", "Size", "Deduction", "Qty", "Area", "Rate", "Gross", "Penalty", "Ded. Amt", "Amount", "Cut Charge", "Net")
        ListView3 = NewList("Date", "Roll No", "Order No", "Carpet No", "Quality", "Design", "Color", "Size", "Pcs", "Area", "Rate", "Amount", "Roll No", "Pur. Area", "Pur. Cost")
        ListView4 = NewList("Date", "ID", "Street", "Slip No", "Carpet No", "Quality", "Design - Color", "Size", "Weight", "Qty", "Area", "Kati / Wool", "Tharri", "Tana", "Silk", "Cotton", "Rate", "Amount", "", "Length", "", "", "", "")
        ListView1.Visible = False
        ListView3.Visible = False
        ListView4.Visible = False
        Controls.AddRange(New Control() {RadioButton1, RadioButton2, RadioButton3, RadioButton4, chkmatrl, CheckBox1, CheckBox2, cmbid, cmbOrderSheetNo, Datfrom, Datto, Button17, Button2, Button3, Button4, Button5, ListView1, ListView2, ListView3, ListView4})
        ClientSize = New Size(1000, 560)
        StartPosition = FormStartPosition.CenterScreen
        Text = "Bazar Register"
    End Sub

    Private Function NewList(ByVal ParamArray headers() As String) As ListView
        Dim l As New ListView With {.View = View.Details, .FullRowSelect = True, .GridLines = True, .Location = New Point(12, 104), .Size = New Size(976, 444), .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom}
        For Each h As String In headers
            l.Columns.Add(h, 70)
        Next
        Return l
    End Function
End Class
