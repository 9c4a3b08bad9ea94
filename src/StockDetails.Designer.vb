Partial Public Class StockDetails
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' The title bar (Panel1), the stock list (ListView1, columns made by createHeader), the
    ''' button bar (Panel2) and the Show Stock filter panel (Panel8, shown by btnShowAllStock).
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bgShowAll = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnprinttoexcel = New System.Windows.Forms.Button()
        Me.btnShowAllStock = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbosno = New System.Windows.Forms.ComboBox()
        Me.cmbqlty = New System.Windows.Forms.ComboBox()
        Me.cmbdgn = New System.Windows.Forms.ComboBox()
        Me.cmbcolor = New System.Windows.Forms.ComboBox()
        Me.cmbsize = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        '
        'Panel1: title
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Text = "Finished Stock Details"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(900, 36)
        '
        'Panel2: buttons
        '
        Dim buttons() As System.Windows.Forms.Button = {Me.btnShowAllStock, Me.btnprinttoexcel, Me.Button6, Me.Button5, Me.Button2, Me.Button7, Me.Button3, Me.Button1}
        Dim captions() As String = {"&Show Stock", "Send To &Excel", "Stock &Report", "Stock &Detail", "&Edit Stock", "&Quality Wise", "Refresh", "&Close"}
        For n As Integer = 0 To buttons.Length - 1
            buttons(n).Location = New System.Drawing.Point(8 + n * 110, 6)
            buttons(n).Size = New System.Drawing.Size(104, 30)
            buttons(n).Text = captions(n)
            Me.Panel2.Controls.Add(buttons(n))
        Next
        Me.Button3.Visible = False
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(900, 42)
        '
        'Panel3: the list
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Panel8: Show Stock filters
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(10, 8)
        Me.Label14.Size = New System.Drawing.Size(300, 20)
        Me.Label14.Text = "Show Stock (blank box = all)"
        Dim labels() As System.Windows.Forms.Label = {Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6}
        Dim boxes() As System.Windows.Forms.ComboBox = {Me.cmbosno, Me.cmbqlty, Me.cmbdgn, Me.cmbcolor, Me.cmbsize}
        Dim names() As String = {"Order No.", "Quality", "Design", "Color", "Size"}
        For n As Integer = 0 To labels.Length - 1
            labels(n).Location = New System.Drawing.Point(10, 40 + n * 30)
            labels(n).Size = New System.Drawing.Size(70, 20)
            labels(n).Text = names(n)
            boxes(n).Location = New System.Drawing.Point(85, 37 + n * 30)
            boxes(n).Size = New System.Drawing.Size(180, 21)
            boxes(n).AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
            boxes(n).AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me.Panel8.Controls.Add(labels(n))
            Me.Panel8.Controls.Add(boxes(n))
        Next
        Me.Label7.Location = New System.Drawing.Point(285, 40)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Text = "Options"
        Dim checks() As System.Windows.Forms.CheckBox = {Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.CheckBox4}
        Dim options() As String = {"With Raw / Finishing", "Packed Stock", "With Packed + Rate", "Design Wise Print"}
        For n As Integer = 0 To checks.Length - 1
            checks(n).Location = New System.Drawing.Point(285, 67 + n * 30)
            checks(n).Size = New System.Drawing.Size(160, 20)
            checks(n).Text = options(n)
            Me.Panel8.Controls.Add(checks(n))
        Next
        Me.Button4.Location = New System.Drawing.Point(285, 190)
        Me.Button4.Size = New System.Drawing.Size(75, 28)
        Me.Button4.Text = "Sho&w"
        Me.Button8.Location = New System.Drawing.Point(370, 190)
        Me.Button8.Size = New System.Drawing.Size(75, 28)
        Me.Button8.Text = "Cl&ose"
        Me.Panel8.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label14, Me.Label7, Me.Button4, Me.Button8})
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(220, 80)
        Me.Panel8.Size = New System.Drawing.Size(460, 230)
        Me.Panel8.Visible = False
        '
        'StockDetails
        '
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "StockDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock Details"
    End Sub
End Class
