''' <summary>
''' Material stock statement: per item and sub item (of one category, or all) the quantity purchased
''' (purchasematerial), issued (issuedmaterial), returned (creditmaterial) and the stock held in
''' materials.
''' </summary>
Public Class StatementOfMat
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbmaterial As New ComboBox
    Friend WithEvents btnshow As New Button With {.Text = "&Show"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}
    Friend WithEvents ListView1 As New ListView

    Public Sub New()
        Lay(Me, "Material Stock", New String() {"Category (blank: all)"}, New Control() {cmbmaterial}, New Button() {btnshow, btnclose},
            ListView1, New String() {"Item", "Sub Item", "Unit", "Purchased", "Issued", "Returned", "Stock"})
    End Sub

    Private Sub StatementOfMat_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Only the category list is filled on load. The stock statement appears when Show is
        ' clicked.
        FillCombo(cmbmaterial, "select distinct(material) from materials order by material")
    End Sub

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnshow.Click
        ' Each subquery sums quantity for the same material and sub item pair, and ifnull turns
        ' "no rows" into 0. For example, two purchases of 10 and 5 with no issues show Purchased
        ' 15 and Issued 0. Stock is the quantity stored in materials, not a figure worked out from
        ' the other three columns. A blank category lists every material.
        FillView(ListView1, "select m.material, m.submaterial, m.type," &
            " (select ifnull(sum(quantity),0) from purchasematerial p where p.material=m.material and p.submaterial=m.submaterial)," &
            " (select ifnull(sum(quantity),0) from issuedmaterial i where i.material=m.material and i.submaterial=m.submaterial)," &
            " (select ifnull(sum(quantity),0) from creditmaterial c where c.material=m.material and c.submaterial=m.submaterial)," &
            " m.quantity from materials m where @p0='' or m.material=@p0 order by m.material, m.submaterial", cmbmaterial.Text)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
