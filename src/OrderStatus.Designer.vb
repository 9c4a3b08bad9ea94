Partial Class OrderStatus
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.byercode = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtodrno = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.Label47 = New System.Windows.Forms.Label
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Buyer Code"
        '
        'byercode
        '
        Me.byercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.byercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.byercode.Location = New System.Drawing.Point(110, 12)
        Me.byercode.Size = New System.Drawing.Size(180, 21)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Text = "Order No."
        '
        'txtodrno
        '
        Me.txtodrno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtodrno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtodrno.Location = New System.Drawing.Point(110, 42)
        Me.txtodrno.Size = New System.Drawing.Size(180, 21)
        '
        'Label46, Datfrom, Label47, Datto
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(12, 75)
        Me.Label46.Text = "From"
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(110, 72)
        Me.Datfrom.Size = New System.Drawing.Size(100, 20)
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(220, 75)
        Me.Label47.Text = "To"
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(250, 72)
        Me.Datto.Size = New System.Drawing.Size(100, 20)
        '
        'CheckBox1, CheckBox2, CheckBox3
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 105)
        Me.CheckBox1.Text = "Size Wise"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(120, 105)
        Me.CheckBox2.Text = "Update Issued"
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(240, 105)
        Me.CheckBox3.Text = "Order Detail"
        '
        'Button2, Button3, Button4, Button5
        '
        Me.Button2.Location = New System.Drawing.Point(12, 135)
        Me.Button2.Size = New System.Drawing.Size(170, 30)
        Me.Button2.Text = "Bale Status With Dates"
        Me.Button3.Location = New System.Drawing.Point(190, 135)
        Me.Button3.Size = New System.Drawing.Size(170, 30)
        Me.Button3.Text = "Bale Status"
        Me.Button4.Location = New System.Drawing.Point(12, 170)
        Me.Button4.Size = New System.Drawing.Size(170, 30)
        Me.Button4.Text = "Order Balance"
        Me.Button5.Location = New System.Drawing.Point(190, 170)
        Me.Button5.Size = New System.Drawing.Size(170, 30)
        Me.Button5.Text = "Open P.O. Balance"
        '
        'OrderStatus
        '
        Me.ClientSize = New System.Drawing.Size(375, 215)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.byercode, Me.Label2, Me.txtodrno, Me.Label46, Me.Datfrom, Me.Label47, Me.Datto, Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.Button2, Me.Button3, Me.Button4, Me.Button5})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "OrderStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Status"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
