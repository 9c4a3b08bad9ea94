''' <summary>
''' Layout of the material ledger ("D. Ledger"): ledger choice, item / sub item / party, date range and
''' options on top, the ledger list filling the rest.
''' </summary>
Partial Public Class Material_Purchase_and_Issue_Report

    Friend WithEvents Button7 As Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Timer1 = New Timer(components)
        RadioButton1 = New RadioButton With {.Text = "Purchase", .Location = New Point(12, 8), .Size = New Size(85, 24)}
        RadioButton2 = New RadioButton With {.Text = "Dyer", .Location = New Point(100, 8), .Size = New Size(60, 24)}
        RadioButton3 = New RadioButton With {.Text = "Dyer II", .Location = New Point(165, 8), .Size = New Size(70, 24)}
        Label6 = New Label With {.Text = "Item", .Location = New Point(245, 12), .AutoSize = True}
        cmbitem = New ComboBox With {.Location = New Point(290, 8), .Width = 140, .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Label2 = New Label With {.Text = "Sub Item", .Location = New Point(440, 12), .AutoSize = True}
        cmbsubitem = New ComboBox With {.Location = New Point(505, 8), .Width = 140, .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        ComboBox1 = New ComboBox With {.Location = New Point(700, 8), .Width = 120, .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.CustomSource}
        Datfrom = New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(50, 44), .Width = 100}
        Datto = New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(185, 44), .Width = 100}
        CheckBox1 = New CheckBox With {.Text = "Colour", .Location = New Point(300, 44), .Size = New Size(70, 24)}
        CheckBox2 = New CheckBox With {.Text = "Sub Item Wise", .Location = New Point(375, 44), .Size = New Size(110, 24)}
        CheckBox3 = New CheckBox With {.Text = "Update Stock", .Location = New Point(490, 44), .Size = New Size(110, 24)}
        Button7 = New Button With {.Text = "&Show", .Location = New Point(640, 42), .Size = New Size(80, 28)}
        Button1 = New Button With {.Text = "&Print", .Location = New Point(726, 42), .Size = New Size(80, 28)}
        Label3 = New Label With {.Location = New Point(0, 76), .Size = New Size(20, 8), .Visible = False}
        Label4 = New Label With {.Location = New Point(820, 48), .AutoSize = True}
        ListView1 = New ListView With {.View = View.Details, .FullRowSelect = True, .GridLines = True, .Location = New Point(12, 88), .Size = New Size(976, 460), .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom}
        Controls.AddRange(New Control() {RadioButton1, RadioButton2, RadioButton3, Label6, cmbitem, Label2, cmbsubitem, ComboBox1, Datfrom, Datto, CheckBox1, CheckBox2, CheckBox3, Button7, Button1, Label3, Label4, ListView1})
        Controls.Add(New Label With {.Text = "Party", .Location = New Point(655, 12), .AutoSize = True})
        Controls.Add(New Label With {.Text = "From", .Location = New Point(12, 48), .AutoSize = True})
        Controls.Add(New Label With {.Text = "To", .Location = New Point(160, 48), .AutoSize = True})
        ClientSize = New Size(1000, 560)
        StartPosition = FormStartPosition.CenterScreen
        Text = "Material Ledger"
        ' Checked last, so its handler builds the purchase columns and fills the lists with every control in place.
        RadioButton1.Checked = True
    End Sub
End Class
