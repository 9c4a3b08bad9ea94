Imports MySql.Data.MySqlClient
''' <summary>
''' Material orders against purchases, opened from material_ordr_agnst_req's Pur.Report: per order
''' line (placematorder) the quantity ordered, the quantity purchased from that supplier against
''' the same IPO (purchasematerial, as purchasematerial's order lines count it) and the balance.
''' Empty filters take every order or supplier.
''' </summary>
Public Class MATERIAL_ODR_PUR_REPRT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the distinct slip numbers from placematorder. Typed text is accepted too, because
    ''' btnshow sends cmbslip.Text as the filter and an empty box matches every order.
    ''' </summary>
    Friend WithEvents cmbslip As New ComboBox With {.Location = New Point(80, 12), .Size = New Size(110, 24)}
    Friend WithEvents cmbid As New ComboBox With {.Location = New Point(270, 12), .Size = New Size(150, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(430, 10), .Size = New Size(80, 27)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(516, 10), .Size = New Size(80, 27)}
    ''' <summary>
    ''' The nine columns added in New must stay in the same order as the subitems added in
    ''' btnshow_Click.
    ''' </summary>
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(10, 45), .Size = New Size(900, 420), .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Text = "Material Order / Purchase Report"
        ClientSize = New Size(920, 475)
        StartPosition = FormStartPosition.CenterScreen
        For Each h As String In {"Order No", "Date", "Supplier", "IPO No", "Category", "Item", "Ordered", "Purchased", "Balance"}
            ListView1.Columns.Add(h, 95)
        Next
        Controls.Add(New Label With {.Text = "Order No", .AutoSize = True, .Location = New Point(10, 15)})
        Controls.Add(New Label With {.Text = "Supplier", .AutoSize = True, .Location = New Point(205, 15)})
        Controls.AddRange(New Control() {cmbslip, cmbid, btnshow, btnclose, ListView1})
    End Sub

    Private Sub MATERIAL_ODR_PUR_REPRT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The shared connection con is not opened here, so it must already be open; otherwise
            ' ExecuteReader throws and the catch leaves both lists empty.
            Dim rd As MySqlDataReader = New MySqlCommand("select distinct(slipno) from placematorder order by slipno", con).ExecuteReader()
            While rd.Read()
                cmbslip.Items.Add(rd.GetString(0))
            End While
            rd.Close()
            ' The first reader is closed before this query because MySQL allows only one open
            ' reader per connection.
            rd = New MySqlCommand("select distinct(id) from placematorder order by id", con).ExecuteReader()
            While rd.Read()
                cmbid.Items.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click
        ListView1.Items.Clear()
        ' Order lines are grouped by slip, date, supplier, IPO, category and item, and their
        ' quantities are summed. The subquery sums the purchases with the same IPO, supplier,
        ' category and item, and ifnull turns "none purchased" into 0. Each "or @x=''" makes an
        ' empty box match every row.
        Dim cmd As New MySqlCommand("select p.slipno, p.odate, p.id, p.osno, p.categery, p.material, sum(p.qunatity), (select ifnull(sum(m.quantity),0) from purchasematerial m where m.orderno=p.osno and m.name=p.id and m.material=p.categery and m.submaterial=p.material) from placematorder p where (p.slipno=@slipno or @slipno='') and (p.id=@id or @id='') group by p.slipno, p.odate, p.id, p.osno, p.categery, p.material order

 by p.slipno", con)
        cmd.Parameters.AddWithValue("@slipno", cmbslip.Text)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            ' Columns 0 to 5 are read as text; columns 6 and 7 are the two sums read as decimals.
            Dim itm As ListViewItem = ListView1.Items.Add(rd.GetString(0))
            For c As Integer = 1 To 5
                itm.SubItems.Add(rd.GetString(c))
            Next
            itm.SubItems.Add(Format(rd.GetDecimal(6), "0.000"))
            itm.SubItems.Add(Format(rd.GetDecimal(7), "0.000"))
            ' The balance is ordered minus purchased. For example, 10 ordered and 4.5 purchased
            ' shows 5.500, and a purchase larger than the order gives a negative balance.
            itm.SubItems.Add(Format(rd.GetDecimal(6) - rd.GetDecimal(7), "0.000"))
        End While
        rd.Close()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub
End Class
