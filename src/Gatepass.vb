''' <summary>
''' Prints a material purchase order (placematorder slip) as an order invoice, for
''' material_ordr_agnst_req's Print: the material bill print opened on its "Pur.Order" option.
''' </summary>
Public Class Gatepass
    Inherits purchase_mat_bill

    Private Sub Gatepass_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RadioButton3.Checked = True
    End Sub
End Class
