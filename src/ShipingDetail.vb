''' <summary>
''' Shipping instructions a buyer's orders were saved with (ordrstruction), for the buyer code
''' picked in cmbbuyer; Buyer sets it to the buyer on screen.
''' </summary>
Public Class ShipingDetail
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbbuyer As New ComboBox
    Friend WithEvents ListView1 As New ListView
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        ' The nine header texts line up by position with the nine columns selected in lod_data, so
        ' adding or moving a column means changing both lists.
        Lay(Me, "Shiping Detail", New String() {"Buyer Code"}, New Control() {cmbbuyer}, New Button() {btnclose}, ListView1,
            New String() {"Order No", "Delivery Date", "Vessel By", "Packing", "Ship. Agency", "Carpet Label", "Marks", "Rolls No", "Total Label"})
    End Sub

    Private Sub ShipingDetail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The text set before Load is saved in b and written back after the combo is refilled.
        ' This way the first list is for that buyer code and not whatever the refill leaves.
        Dim b As String = cmbbuyer.Text
        FillCombo(cmbbuyer, "select bcode from buyer order by bcode")
        cmbbuyer.Text = b
        lod_data()
    End Sub

    Sub lod_data()
        ' The buyer code is bound as @p0 from the combo's current text, and rows are ordered by
        ' order number.
        FillView(ListView1, "select osno,dd,vessel,pakstctn,shipagency,carpetlabel,marks,rollno,totlabel from ordrstruction where buyercode=@p0 order by osno", cmbbuyer.Text)
    End Sub

    Private Sub cmbbuyer_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbbuyer.SelectedIndexChanged
        lod_data()
    End Sub

    Private Sub cmbbuyer_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cmbbuyer.KeyDown
        ' A code typed by hand does not raise SelectedIndexChanged, so Enter is what reloads the
        ' list for it.
        If e.KeyCode = Keys.Enter Then lod_data()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
