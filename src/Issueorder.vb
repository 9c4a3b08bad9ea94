''' <summary>
''' Issue order without an order sheet: the issue form with its "Issue Order Without Ordersheet"
''' panel (Pnlissuorder, saved by SaveDataorder) open.
''' </summary>
Public Class Issueorder
    Inherits Issueorder2

    Private Sub Issueorder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Pnlissuorder.Visible = True
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Me.Close()
    End Sub
End Class
