Imports MySql.Data.MySqlClient
''' <summary>
''' Carpet day book: the carpets received from weavers (recieved), purchased (purchase) and packed
''' for sale (packingdetail) on one day. Opened from Bazar_Regester.
''' </summary>
Public Class DayBookCarpets
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtpdate As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(12, 12), .Size = New Size(100, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(120, 10), .Size = New Size(75, 26)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(200, 10), .Size = New Size(75, 26)}
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(12, 45), .Size = New Size(760, 400), .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Text = "Day Book Carpets"
        ClientSize = New Size(784, 457)
        StartPosition = FormStartPosition.CenterScreen
        ' The second header is the value of CarpetName rather than fixed text; all eight columns
        ' are 90 wide.
        For Each h As String In {"Type", CarpetName, "Order No", "Party / List", "Quality", "Design", "Size", "Color"}
            ListView1.Columns.Add(h, 90)
        Next
        Controls.AddRange(New Control() {dtpdate, btnshow, btnclose, ListView1})
    End Sub

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click
        ListView1.Items.Clear()
        ' Each row pairs a label with a query returning exactly seven columns whose meanings
        ' follow headers two to eight, which the inner loop from 0 to 6 relies on; a new book
        ' needs a seven-column query too.
        Dim books(,) As String = {
            {"Received", "select rc.baleno, rc.osno, rc.id, sd.quality, sd.design, rc.recievedsiz, sd.color from recieved as rc left join sheetdetails as sd on rc.osno=sd.osno and rc.tno=sd.tno where rc.recdate=@dat"},
            {"Purchased", "select baleno, osno, sid, quality, design, siz, color from purchase where dat=@dat"},
            {"Sold", "select carpetno, orderno, packinglistno, quality, design, size, color from packingdetail where pdat=@dat"}}
        ' GetUpperBound(0) is 2, so the three books run in order and their rows are listed as
        ' Received, then Purchased, then Sold.
        For b As Integer = 0 To books.GetUpperBound(0)
            Dim cmd As New MySqlCommand(books(b, 1), con)
            ' The date is passed as the picker's dd/MM/yyyy text, not as a DateTime value.
            cmd.Parameters.AddWithValue("@dat", dtpdate.Text)
            Dim rd As MySqlDataReader = cmd.ExecuteReader()
            While rd.Read()
                ' The book label fills the first column, and the seven values follow as sub-items.
                Dim itm As ListViewItem = ListView1.Items.Add(books(b, 0))
                For c As Integer = 0 To 6
                    ' ToString turns a database null into an empty string; for example, a received
                    ' carpet with no matching sheetdetails row, left by the left join, shows blank
                    ' quality, design and colour.
                    itm.SubItems.Add(rd.GetValue(c).ToString())
                Next
            End While
            ' The reader is closed before the next book's command runs on the same connection.
            rd.Close()
        Next
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub
End Class
