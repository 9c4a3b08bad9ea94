Imports MySql.Data.MySqlClient

''' <summary>
''' One buyer order from the main window's issue-balance list: the header from the values its
''' double-click sets (bCode, allOsno, allDate, allTqnt, allIsuqnt, allLen, allDd), then one row per
''' sheetdetails line with the quantity ordered and issued, the finishedstock rows received and
''' packed (instock = 0), and the balance still to issue.
''' </summary>
Public Class Allorderdetailreport
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblHead As New Label
    Friend WithEvents ListView1 As New ListView

    Public Sub New()
        lblHead.Dock = DockStyle.Top
        lblHead.Height = 40
        ListView1.Dock = DockStyle.Fill
        ListView1.View = View.Details
        ListView1.FullRowSelect = True
        ListView1.GridLines = True
        For Each h As String In New String() {"Quality", "Design", "Color", "Size", "Ordered", "Issued", "Received", "Packed", "Balance"}
            ListView1.Columns.Add(h, 80)
        Next
        ' lblHead is added after ListView1, so it is docked first and takes the top strip. The
        ' list then fills the remaining area.
        Controls.Add(ListView1)
        Controls.Add(lblHead)
        Text = "All Order Detail Report"
        Size = New Size(780, 450)
    End Sub

    Private Sub Allorderdetailreport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These values must be set before the form loads. Nothing here reads them from the
        ' database.
        lblHead.Text = "Buyer Code: " & bCode & "    Order No: " & allOsno & "    Order Date: " & allDate & "    Delivery Date: " & allDd & vbCrLf &
            "Order Qty: " & allTqnt & "    Issued: " & allIsuqnt & "    Unit: " & allLen
        Dim cmd As New MySqlCommand("select quality, design, color, siz, quantity, isueqnty from sheetdetails where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", allOsno)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            Dim it As ListViewItem = ListView1.Items.Add(dr.GetString(0))
            ' Subitems 1 to 5 are design, color, size, ordered and issued, in the column order set
            ' in the constructor.
            For c As Integer = 1 To 5
                it.SubItems.Add(dr.GetValue(c))
            Next
        End While
        ' The reader must close before the per-line queries, because the connection allows only
        ' one open reader.
        dr.Close()
        For Each it As ListViewItem In ListView1.Items
            ' count(*) gives Received. count skips nulls, so the second count gives Packed, the
            ' rows with instock = 0. For example, 5 rows with 2 packed gives 5 and 2.
            cmd = New MySqlCommand("select count(*), count(if(instock = 0, 1, null)) from finishedstock where osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz", con)
            cmd.Parameters.AddWithValue("@osno", allOsno)
            cmd.Parameters.AddWithValue("@quality", it.SubItems(0).Text)
            cmd.Parameters.AddWithValue("@design", it.SubItems(1).Text)
            cmd.Parameters.AddWithValue("@color", it.SubItems(2).Text)
            cmd.Parameters.AddWithValue("@siz", it.SubItems(3).Text)
            dr = cmd.ExecuteReader
            ' An aggregate without GROUP BY always returns one row, so when nothing matches this
            ' gives 0 and 0.
            dr.Read()
            it.SubItems.Add(dr.GetValue(0))
            it.SubItems.Add(dr.GetValue(1))
            dr.Close()
            ' Balance is Ordered minus Issued, for example 20 and 12 give 8. Received and Packed
            ' do not enter the balance.
            it.SubItems.Add(CDbl(it.SubItems(4).Text) - CDbl(it.SubItems(5).Text))
        Next
    End Sub
End Class
