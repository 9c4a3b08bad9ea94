''' <summary>
''' One buyer's orders (ordersheet rows of buyer code Buyer_Cod), opened from the order sheet's
''' "No of Order / Total Pcs" list with Buyer_Boolean set.
''' </summary>
Public Class BuyerDetails
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListView1 As New ListView
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        Lay(Me, "Buyer Orders", New String() {}, New Control() {}, New Button() {btnclose}, ListView1,
            New String() {"Order No", "Order Date", "P.O. No", "Quantity", "Issued", "Balance", "Delivery Date"})
    End Sub

    Private Sub BuyerDetails_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Buyer_Boolean Then
            Me.Text = "Buyer Orders : " & Buyer_Cod
            FillView(ListView1, "select osno,dat,pono,totqnty,issueqnty,totqnty-issueqnty,dd from ordersheet where buyercode=@p0 order by osno", Buyer_Cod)
        End If
        Buyer_Boolean = False
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
