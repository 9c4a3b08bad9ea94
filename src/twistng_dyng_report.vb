Imports MySql.Data.MySqlClient
Imports System.Globalization

''' <summary>
''' Yarn dyeing issue / receive report: every dyngissu line (of one dyer, or all; by issue date when
''' chkdate is ticked) with what came back for it in dyngrec (matched as DyeingIssueReceive matches receipts:
''' chno = gate pass, item, color, loss = shade): received weight, actual weight, balance; totals.
''' </summary>
Public Class twistng_dyng_report
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbdyer As New ComboBox With {.Location = New Point(60, 12), .Size = New Size(170, 22)}
    Friend WithEvents chkdate As New CheckBox With {.Text = "By Date", .Location = New Point(245, 14), .AutoSize = True}
    Friend WithEvents Datfrom As New DateTimePicker With {.Location = New Point(330, 12), .Size = New Size(110, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
    Friend WithEvents Datto As New DateTimePicker With {.Location = New Point(450, 12), .Size = New Size(110, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy"}
    Friend WithEvents Button1 As New Button With {.Text = "&Show", .Location = New Point(575, 10), .Size = New Size(75, 26)}
    Friend WithEvents Button2 As New Button With {.Text = "&Close", .Location = New Point(655, 10), .Size = New Size(75, 26)}
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(12, 45), .Size = New Size(850, 400), .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.Text = "Twisting / Dyeing Report"
        Me.ClientSize = New Size(875, 460)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Seven text columns from dyngissu come first, then four numbers: issued, received, actual
        ' and balance.
        For Each h As String In {"Date", "Gate Pass", "Dyer", "Order No", "Item", "Sub Item", "Shade", "Issued", "Received", "Actual", "Balance"}
            ListView1.Columns.Add(h, 75)
        Next
        Me.Controls.AddRange(New Control() {New Label With {.Text = "Dyer", .Location = New Point(12, 15), .AutoSize = True}, cmbdyer, chkdate, Datfrom, Datto, Button1, Button2, ListView1})
    End Sub

    Private Sub twistng_dyng_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list is cleared first so that loading the form again does not list a dyer twice.
        cmbdyer.Items.Clear()
        Dim cmd As New MySqlCommand("select distinct(dyrname) from dyngissu", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            cmbdyer.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ListView1.Items.Clear()
        ' An empty dyer box drops the where clause and lists every dyer; the parameter is still
        ' added but not used. color fills Sub Item and address fills Shade.
        Dim cmd As New MySqlCommand("select dat,gpno,dyrname,osno,item,color,address,quantity from dyngissu" & If(cmbdyer.Text = "", "", " where dyrname=@dyrname"), con)
        cmd.Parameters.AddWithValue("@dyrname", cmbdyer.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        ' Rows are buffered because a connection can have only one open reader, and each row needs
        ' its own receive query below.
        Dim rows As New List(Of String())
        While dr.Read
            Dim d As Date
            ' dat is text in dd/MM/yyyy form, so the date filter runs here. Both ends are
            ' inclusive whole days, and a row whose date does not parse is dropped only when By
            ' Date is ticked.
            If chkdate.Checked AndAlso Not (Date.TryParseExact(dr.GetString(0), "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, d) AndAlso d >= Datfrom.Value.Date AndAlso d <= Datto.Value.Date) Then Continue While
            rows.Add(New String() {dr.GetString(0), dr.GetString(1), dr.GetString(2), dr.GetString(3), dr.GetString(4), dr.GetString(5), dr.GetString(6), dr.GetString(7)})
        End While
        dr.Close()
        ' Four running totals, indexes 0 to 3, in the same order as q.
        Dim tot(3) As Decimal
        For Each r As String() In rows
            ' ifnull around sum always yields one row, with 0 for an issue that nothing has come
            ' back for yet, so the Read below always finds a row.
            cmd = New MySqlCommand("select ifnull(sum(recweight),0),ifnull(sum(balweight),0) from dyngrec where chno=@chno and item=@item and color=@color and loss=@loss", con)
            cmd.Parameters.AddWithValue("@chno", r(1))
            cmd.Parameters.AddWithValue("@item", r(4))
            cmd.Parameters.AddWithValue("@color", r(5))
            cmd.Parameters.AddWithValue("@loss", r(6))
            dr = cmd.ExecuteReader
            dr.Read()
            ' The issued text converts to Decimal, and balance is issued less received: 10.5
            ' issued and 8.25 received give 2.25. Actual is the summed balweight.
            Dim q() As Decimal = {r(7), dr.GetValue(0), dr.GetValue(1), r(7) - dr.GetValue(0)}
            dr.Close()
            Dim row As ListViewItem = ListView1.Items.Add(New ListViewItem(New String() {r(0), r(1), r(2), r(3), r(4), r(5), r(6)}))
            For n As Integer = 0 To 3
                ' Each value is shown with three decimals, so 2.25 shows as 2.250.
                row.SubItems.Add(Format(q(n), "0.000"))
                tot(n) += q(n)
            Next
        Next
        ' "Total" sits in the Shade column so the four sums fall under the numeric headers.
        Dim total As ListViewItem = ListView1.Items.Add(New ListViewItem(New String() {"", "", "", "", "", "", "Total"}))
        For n As Integer = 0 To 3
            total.SubItems.Add(Format(tot(n), "0.000"))
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
