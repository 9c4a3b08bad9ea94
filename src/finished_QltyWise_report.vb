Imports MySql.Data.MySqlClient

''' <summary>
''' Quality-wise finished stock: pieces and area of the in-stock finishedstock rows per quality,
''' with a total line.
''' </summary>
Public Class finished_QltyWise_report
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Button1 As System.Windows.Forms.Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Button1 = New System.Windows.Forms.Button
        Me.ListView1.Location = New System.Drawing.Point(12, 12)
        Me.ListView1.Size = New System.Drawing.Size(360, 300)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Columns.Add("Quality", 160)
        Me.ListView1.Columns.Add("Pcs", 80)
        Me.ListView1.Columns.Add("Area", 100)
        Me.Button1.Location = New System.Drawing.Point(297, 320)
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.Text = "&Close"
        Me.ClientSize = New System.Drawing.Size(384, 360)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView1, Me.Button1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "finished_QltyWise_report"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quality Wise Finished Stock"
    End Sub

    Private Sub finished_QltyWise_report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sorting by quality is required, because the loop starts a new row whenever the quality
        ' changes; unsorted data would list a quality more than once.
        Dim cmd As New MySqlCommand("select quality, siz, len from finishedstock where instock=1 order by quality", con)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Dim item As ListViewItem = Nothing
        Dim pcs, totpcs As Integer
        Dim area, totarea As Double
        While rd.Read
            ' item is Nothing only on the first row read.
            If item Is Nothing OrElse item.Text <> rd.GetString(0) Then
                item = ListView1.Items.Add(rd.GetString(0))
                item.SubItems.Add("0")
                item.SubItems.Add("0")
            End If
            ' The unit letter picks the area unit; an unknown unit counts no area.
            cAREA = 0
            ' Trim lets padded unit letters match. Only the single letters M, F and Y are
            ' recognised here.
            Select Case Trim(rd.GetString(2))
                Case "M" : calculateArea(rd.GetString(1), "Meter")
                Case "F" : calculateArea(rd.GetString(1), "Feet")
                Case "Y" : calculateArea(rd.GetString(1), "Yard")
            End Select
            ' Counts and areas are kept as text in the list and read back through implicit
            ' conversion. Example: "3" + 1 gives 4, and "12.5" + 2.25 gives 14.75.
            pcs = item.SubItems(1).Text + 1
            area = item.SubItems(2).Text + cAREA
            item.SubItems(1).Text = pcs
            item.SubItems(2).Text = area
            totpcs += 1
            totarea += cAREA
        End While
        rd.Close()
        ' The total row is always added. With no stock in hand it shows 0 pieces and 0 area.
        item = ListView1.Items.Add("Total")
        item.SubItems.Add(totpcs)
        item.SubItems.Add(totarea)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
