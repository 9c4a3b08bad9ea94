''' <summary>
''' Buyer list: New opens Buyer to create a buyer; Edit (or a double-click) opens the picked buyer
''' in Buyer's update mode (Buyer_Id, Buyer_update).
''' </summary>
Public Class BuyerList
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListView1 As New ListView
    Friend WithEvents btnnew As New Button With {.Text = "&New Buyer"}
    Friend WithEvents btnedit As New Button With {.Text = "&Edit"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        Lay(Me, "Buyer List", New String() {}, New Control() {}, New Button() {btnnew, btnedit, btnclose}, ListView1,
            New String() {"Buyer Code", "Buyer Name", "Address", "Country", "GSTN", "Ph. No"})
    End Sub

    Private Sub BuyerList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillView(ListView1, "select bcode,bname,street,country,workphone,mobile from buyer order by bcode")
    End Sub

    Private Sub btnnew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnnew.Click
        ' Both flags are cleared here because Edit leaves Buyer_update set to True, and Buyer
        ' would otherwise still see that value and start in update mode instead of creating a new
        ' buyer.
        Buyer_update = False
        Buyer_bool = False
        Dim b As New Buyer
        b.ShowDialog()
        ' ShowDialog waits until Buyer is closed, so this reload lists any buyer that was added
        ' there.
        BuyerList_Load(Nothing, Nothing)
    End Sub

    Private Sub btnedit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnedit.Click, ListView1.DoubleClick
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("Please select a buyer.", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        ' The item's text is its first column, which is bcode because the load query selects it
        ' first, so Buyer_Id receives the buyer code.
        Buyer_Id = ListView1.SelectedItems(0).Text
        Buyer_update = True
        Buyer_bool = False
        Dim b As New Buyer
        b.ShowDialog()
        ' The list is reloaded after the dialog closes, so edits made in Buyer show at once.
        BuyerList_Load(Nothing, Nothing)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
