Imports MySql.Data.MySqlClient

''' <summary>
''' All buyer orders ("Order Details"): ordersheet rows, for one buyer code or for all when the
''' code is empty, with ordered, issued and balance quantities and a total row.
''' </summary>
Public Class Allorder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label With {.Text = "Buyer Code", .Location = New Point(20, 24), .AutoSize = True}
    Friend WithEvents ComboBox1 As New ComboBox With {.Location = New Point(110, 20), .Size = New Size(180, 24)}
    Friend WithEvents Button1 As New Button With {.Text = "&Show", .Location = New Point(300, 18), .Size = New Size(85, 28)}
    Friend WithEvents Button2 As New Button With {.Text = "&Close", .Location = New Point(395, 18), .Size = New Size(85, 28)}
    ''' <summary>
    ''' Columns are added in the constructor, and each row's cells in lod_order must follow the same
    ''' eight-column order.
    ''' </summary>
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(20, 60), .Size = New Size(760, 360), .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.Text = "All Order"
        Me.ClientSize = New Size(800, 440)
        Me.StartPosition = FormStartPosition.CenterScreen
        For Each h As String In New String() {"Buyer Code", "Order No", "Order Date", "Order Qty", "Issued", "Balance", "Unit", "Delivery Date"}
            ListView1.Columns.Add(h, 92)
        Next
        Me.Controls.AddRange(New Control() {Label1, ComboBox1, Button1, Button2, ListView1})
    End Sub

    Private Sub Allorder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This reader is closed before lod_order runs, because the connection can hold only one
        ' open reader at a time.
        Dim cmd As New MySqlCommand("select distinct(buyercode) from ordersheet order by buyercode", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            ComboBox1.Items.Add(dr.GetString(0))
        End While
        dr.Close()
        ' On first load the combo text is empty, so every order is listed.
        lod_order()
    End Sub

    Function lod_order() As Boolean
        ListView1.Items.Clear()
        Dim q As String = "select * from ordersheet order by osno"
        ' An empty combo text lists all orders. Typed text filters the same way as a chosen item.
        If ComboBox1.Text <> "" Then q = "select * from ordersheet where buyercode=@buyercode order by osno"
        Dim cmd As New MySqlCommand(q, con)
        ' The parameter is added for both queries. The unfiltered query has no placeholder, so it
        ' does not use it.
        cmd.Parameters.AddWithValue("@buyercode", ComboBox1.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Dim tot, isu As Double
        While dr.Read
            ' Field 2 fills the Buyer Code column, then fields 0 and 1 fill Order No and Order
            ' Date. Field 5 becomes Unit and field 9 becomes Delivery Date.
            Dim itm As ListViewItem = ListView1.Items.Add(dr.GetString(2))
            itm.SubItems.Add(dr.GetString(0))
            itm.SubItems.Add(dr.GetString(1))
            itm.SubItems.Add(dr.GetString(3))
            itm.SubItems.Add(dr.GetString(4))
            ' Balance is ordered minus issued, so 100 ordered and 40 issued gives 60.
            itm.SubItems.Add(dr.GetValue(3) - dr.GetValue(4))
            itm.SubItems.Add(dr.GetString(5))
            itm.SubItems.Add(dr.GetString(9))
            ' tot and isu start at 0 and keep running sums over every row read.
            tot = tot + dr.GetValue(3)
            isu = isu + dr.GetValue(4)
        End While
        dr.Close()
        ' The three figures land under Order Qty, Issued and Balance. For example, orders of
        ' 100/40 and 50/50 give 150, 90 and 60. With no rows, the total row shows zeros.
        ListView1.Items.Add("Total").SubItems.AddRange(New String() {"", "", tot, isu, tot - isu, "", ""})
    End Function

    ''' <summary>
    ''' This handler also runs on a selection change, so choosing a code reloads at once. Show is
    ''' needed after typing a code.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, ComboBox1.SelectedIndexChanged
        lod_order()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
