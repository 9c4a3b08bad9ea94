''' <summary>
''' Material balance of a weaver or finisher: per material issued (issuedmaterial), returned
''' (creditmaterial, whose challan is the slip) and the balance held, for one slip or all slips of the id.
''' </summary>
Public Class material_consumption
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbid As New ComboBox
    Friend WithEvents cmbslip As New ComboBox
    Friend WithEvents btnshow As New Button With {.Text = "&Show"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}
    Friend WithEvents ListView1 As New ListView

    Public Sub New()
        ' Five column headers are set up. The query in btnshow_Click fills the first four, and the
        ' Balance column is added afterwards in code.
        Lay(Me, "Material Consumption", New String() {"Id", "Slip No (blank: all)"}, New Control() {cmbid, cmbslip}, New Button() {btnshow, btnclose},
            ListView1, New String() {"Material", "Sub Material", "Issued", "Returned", "Balance"})
    End Sub

    Private Sub material_consumption_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillCombo(cmbid, "select distinct(id) from issuedmaterial order by id")
    End Sub

    Private Sub cmbid_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbid.SelectedIndexChanged
        ' The slip list is reloaded for each chosen id.
        FillCombo(cmbslip, "select distinct(slipno) from issuedmaterial where id=@p0 order by slipno", cmbid.Text)
    End Sub

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnshow.Click
        ' When the slip is blank, the (@p1='' or ...) tests match every row, so all slips and all
        ' challans of the id are counted. ifnull turns a material with nothing returned into 0.
        FillView(ListView1, "select i.material, i.submaterial, sum(i.quantity)," &
            " (select ifnull(sum(c.quantity),0) from creditmaterial c where c.id=@p0 and (@p1='' or c.challan=@p1) and c.material=i.material and c.submaterial=i.submaterial)" &
            " from issuedmaterial i where i.id=@p0 and (@p1='' or i.slipno=@p1) group by i.material, i.submaterial order by i.material, i.submaterial", cmbid.Text, cmbslip.Text)
        For Each it As ListViewItem In ListView1.Items
            ' Balance is issued minus returned. For example, 10.5 issued and 2.25 returned gives
            ' "8.250".
            it.SubItems.Add(Format(Val(it.SubItems(2).Text) - Val(it.SubItems(3).Text), "0.000"))
        Next
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
