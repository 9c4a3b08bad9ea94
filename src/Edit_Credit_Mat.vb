''' <summary>
''' Corrects or deletes returned-material lines (creditmaterial), as Editissuematerials does for
''' issued lines: pick the id and the slip, pick a line, change it and Update, or Delete it.
''' </summary>
Public Class Edit_Credit_Mat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Narrows creditmaterial rows to one returned line in three steps: an id, then a slip
    ''' (challan), then a line in the list. Choosing an id fills the slip list, and choosing a slip
    ''' fills the list view through show_Data. Clicking a line copies it into the boxes. Update and
    ''' Delete both rebuild their match from Old() and finish by calling show_Data again.
    ''' </summary>
    Friend WithEvents cmbid As New ComboBox
    Friend WithEvents cmbslip As New ComboBox
    Friend WithEvents txtmaterial As New TextBox
    Friend WithEvents txtsubmat As New TextBox
    Friend WithEvents txtqnty As New TextBox
    Friend WithEvents txtdate As New TextBox
    Friend WithEvents txtremarks As New TextBox
    Friend WithEvents btnupdate As New Button With {.Text = "&Update"}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}
    Friend WithEvents ListView1 As New ListView

    Public Sub New()
        Lay(Me, "Edit Return Material", New String() {"Id", "Slip No", "Material", "Sub Material", "Quantity", "Date", "Remarks"},
            Fields(), New Button() {btnupdate, btndelete, btnclose}, ListView1, New String() {"Material", "Sub Material", "Quantity", "Date", "Remarks", "Order No"})
    End Sub

    ''' <summary>
    ''' Returns a new array on each call, but it always holds the same seven controls in the same
    ''' order. ListView1_SelectedIndexChanged relies on slots 2 to 6 being material through remarks.
    ''' </summary>
    Function Fields() As Control()
        Return New Control() {cmbid, cmbslip, txtmaterial, txtsubmat, txtqnty, txtdate, txtremarks}
    End Function

    Private Sub Edit_Credit_Mat_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillCombo(cmbid, "select distinct(id) from creditmaterial order by id")
    End Sub

    Private Sub cmbid_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbid.SelectedIndexChanged
        FillCombo(cmbslip, "select distinct(challan) from creditmaterial where id=@p0 order by challan", cmbid.Text)
    End Sub

    Private Sub cmbslip_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbslip.SelectedIndexChanged
        show_Data()
    End Sub

    Sub show_Data()
        FillView(ListView1, "select material,submaterial,quantity,dat,remarks,idtype from creditmaterial where id=@p0 and challan=@p1", cmbid.Text, cmbslip.Text)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim it = ListView1.SelectedItems(0)
        ' List columns 0 to 4 (material, sub material, quantity, date, remarks) go into Fields()
        ' slots 2 to 6. The order-number column 5 is not copied, and the id and slip combos keep
        ' their choice.
        For k As Integer = 0 To 4
            Fields()(k + 2).Text = it.SubItems(k).Text
        Next
    End Sub

    ''' <summary>The selected line's old values pick the row (creditmaterial has no key).</summary>
    Function Old() As Object()
        ' Reads the list row, not the boxes, so edits typed into the boxes never change which row
        ' is matched. Callers must check that a line is selected first.
        Dim it = ListView1.SelectedItems(0)
        Return New Object() {cmbid.Text, cmbslip.Text, it.SubItems(0).Text, it.SubItems(1).Text, it.SubItems(2).Text, it.SubItems(3).Text, it.SubItems(4).Text}
    End Function

    Private Sub btnupdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnupdate.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("There are no any data selected for update", 64, "Blank Fields")
            Exit Sub
        End If
        If MsgBox("Are you sure to update perticular data!", 4, "Update data") = vbNo Then Exit Sub
        ' The seven old values fill @p0 to @p6 and the five box values follow as @p7 to @p11, in
        ' array order. Quantity goes through Val, so "12.5kg" is stored as 12.5 and a blank box as
        ' 0. Limit 1 stops two identical lines from both changing.
        Exec("update creditmaterial set material=@p7,submaterial=@p8,quantity=@p9,dat=@p10,remarks=@p11 where id=@p0 and challan=@p1 and material=@p2 and submaterial=@p3 and quantity=@p4 and dat=@p5 and remarks=@p6 limit 1",
             Old().Concat(New Object() {txtmaterial.Text, txtsubmat.Text, Val(txtqnty.Text), txtdate.Text, txtremarks.Text}).ToArray())
        show_Data()
        MsgBox("Data updated successfully", 64, "Data Updated")
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndelete.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("There are no any data selected for delete", 64, "Blank Fields")
            Exit Sub
        End If
        If MsgBox("Are you sure to delete perticular data!", 4, "Delete data") = vbNo Then Exit Sub
        ' Limit 1 removes only one of several identical lines, so the duplicate is still listed
        ' after the reload.
        Exec("delete from creditmaterial where id=@p0 and challan=@p1 and material=@p2 and submaterial=@p3 and quantity=@p4 and dat=@p5 and remarks=@p6 limit 1", Old())
        show_Data()
        MsgBox("Data deleted successfully", 64, "Data deleted")
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
