Imports MySql.Data.MySqlClient

''' <summary>
''' Stock detail of one carpet: its row in each stock table (finished, raw, finishing, temporary)
''' with order, quality, design, size, colour, shape, whether it is in stock and its date.
''' </summary>
Public Class StockDetail
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcarpetno As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtcarpetno = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Carpet No."
        Me.txtcarpetno.Location = New System.Drawing.Point(85, 12)
        Me.txtcarpetno.Size = New System.Drawing.Size(160, 20)
        Me.Button1.Location = New System.Drawing.Point(255, 8)
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.Text = "&Show"
        Me.Button2.Location = New System.Drawing.Point(340, 8)
        Me.Button2.Size = New System.Drawing.Size(75, 28)
        Me.Button2.Text = "&Close"
        Me.ListView1.Location = New System.Drawing.Point(12, 45)
        Me.ListView1.Size = New System.Drawing.Size(760, 200)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        For Each h As String In {"Stock", "Order No", "Quality", "Design", "Size", "Color", "Shape", "In Stock", "Date"}
            Me.ListView1.Columns.Add(h, 82)
        Next
        Me.AcceptButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(784, 257)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtcarpetno, Me.Button1, Me.Button2, Me.ListView1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "StockDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock Detail"
    End Sub

    ''' <summary>
    ''' Enter in the carpet box also runs this, because AcceptButton is Button1. Results from all
    ''' four stock tables are gathered into one list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ListView1.Items.Clear()
        ' The two arrays are parallel: names(n) labels the rows read from stocks(n), so their
        ' order must match.
        Dim stocks() As String = {"finishedstock", "rawstock", "finishingstock", "tempstock"}
        Dim names() As String = {"Finished", "Raw", "Finishing", "Temporary"}
        For n As Integer = 0 To stocks.Length - 1
            ' A parameter cannot name a table, so the table name is concatenated into the query
            ' while the carpet number stays bound as @baleno.
            Dim cmd As New MySqlCommand("select * from " & stocks(n) & " where baleno = @baleno", con)
            cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            Dim rd As MySqlDataReader = cmd.ExecuteReader
            While rd.Read
                Dim item As ListViewItem = ListView1.Items.Add(names(n))
                ' Columns are read by position (0, 2 to 7 and 11), so all four tables need the
                ' same column layout. A value of 1 in column 7 shows Yes, and any other value
                ' shows No.
                item.SubItems.AddRange(New String() {rd.GetString(0), rd.GetString(2), rd.GetString(3), rd.GetString(4), rd.GetString(5), rd.GetString(6), If(rd.GetValue(7) = 1, "Yes", "No"), rd.GetString(11)})
            End While
            ' The reader must be closed before the next table's query, because the shared
            ' connection allows only one open reader.
            rd.Close()
        Next
        ' The message appears only when none of the four tables has a row for this carpet.
        If ListView1.Items.Count = 0 Then
            MsgBox("Carpet No. Not Found In Stock.", MsgBoxStyle.Information, "Stock Detail")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
