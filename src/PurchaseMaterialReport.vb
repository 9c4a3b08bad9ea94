Imports MySql.Data.MySqlClient
''' <summary>
''' Material purchase register, opened from purchasematerial: the purchasematerial lines of a date
''' range (and of one supplier when one is picked) with their totals.
''' </summary>
Public Class PurchaseMaterialReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both pickers show dd/MM/yyyy. Their Text, not their Value, is what btnshow_Click compares
    ''' with each stored date.
    ''' </summary>
    Friend WithEvents Datfrom As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(60, 12), .Size = New Size(110, 22)}
    Friend WithEvents Datto As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Location = New Point(210, 12), .Size = New Size(110, 22)}
    ''' <summary>
    ''' Leaving the supplier empty lists every supplier's lines.
    ''' </summary>
    Friend WithEvents cmbnm As New ComboBox With {.Location = New Point(400, 12), .Size = New Size(150, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(560, 10), .Size = New Size(80, 27)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(646, 10), .Size = New Size(80, 27)}
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(10, 45), .Size = New Size(900, 420), .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Text = "Material Purchase Register"
        ClientSize = New Size(920, 475)
        StartPosition = FormStartPosition.CenterScreen
        For Each h As String In {"Date", "Bill No", "Supplier", "Material", "Sub Material", "Quantity", "Rate", "GST %", "Total"}
            ListView1.Columns.Add(h, 95)
        Next
        Controls.Add(New Label With {.Text = "From", .AutoSize = True, .Location = New Point(10, 15)})
        Controls.Add(New Label With {.Text = "To", .AutoSize = True, .Location = New Point(180, 15)})
        Controls.Add(New Label With {.Text = "Supplier", .AutoSize = True, .Location = New Point(335, 15)})
        Controls.AddRange(New Control() {Datfrom, Datto, cmbnm, btnshow, btnclose, ListView1})
    End Sub

    Private Sub PurchaseMaterialReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any load error is swallowed and leaves the supplier list empty.
            Dim rd As MySqlDataReader = New MySqlCommand("select distinct(name) from purchasematerial order by name", con).ExecuteReader()
            While rd.Read()
                cmbnm.Items.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click
        ' The list is cleared on each click, so repeated shows do not stack rows or total lines.
        ListView1.Items.Clear()
        Dim qnty, amount As Decimal
        ' @name='' is true when no supplier is chosen, so every row is returned. The date range is
        ' applied row by row below, not in the query.
        Dim cmd As New MySqlCommand("select dat,chno,name,material,submaterial,quantity,rate,vat,total from purchasematerial where name=@name or @name='' order by sno", con)
        cmd.Parameters.AddWithValue("@name", cmbnm.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            ' A row is kept only when both CheckGreaterMonth calls return True. VB's And evaluates
            ' both calls even when the first one fails.
            If CheckGreaterMonth(Datfrom.Text, rd.GetString(0)) And CheckGreaterMonth(rd.GetString(0), Datto.Text) Then
                Dim itm As ListViewItem = ListView1.Items.Add(rd.GetString(0))
                ' Columns 1 to 8 become sub-items in header order.
                For c As Integer = 1 To 8
                    itm.SubItems.Add(rd.GetValue(c).ToString())
                Next
                ' Quantity (column 5) and total (column 8) are summed only for the rows shown.
                qnty = qnty + rd.GetDecimal(5)
                amount = amount + rd.GetDecimal(8)
            End If
        End While
        rd.Close()
        ' A total line is appended even when no row passed the filter, and it then shows zeros.
        Dim tot As ListViewItem = ListView1.Items.Add("TOTAL")
        tot.BackColor = Color.LightGreen
        ' Eight sub-items line up with the headers after Date: quantity sits under Quantity with
        ' three decimals, and amount sits under Total with two.
        tot.SubItems.AddRange({"", "", "", "", Format(qnty, "0.000"), "", "", Format(amount, "0.00")})
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub
End Class
