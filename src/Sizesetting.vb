''' <summary>
''' Size conversion rows (sizesetting: standard size, khap size, finishing size, unit) that the
''' vendor issue, receiving, finishing and packing screens look up by standard size. Save adds a
''' row or replaces the one with the same standard size and unit.
''' </summary>
Public Class Sizesetting
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtms As New TextBox
    Friend WithEvents txtkhap As New TextBox
    Friend WithEvents txtfinishing As New TextBox
    Friend WithEvents cmblen As New ComboBox With {.Text = "Meter"}
    Friend WithEvents ListView1 As New ListView
    Friend WithEvents btnsave As New Button With {.Text = "&Save"}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        cmblen.Items.AddRange(New Object() {"Meter", "Feet", "Yard"})
        Lay(Me, "Size Setting", New String() {"Standard Size", "Khap Size", "Finishing Size (Feet)", "Unit"}, Fields(),
            New Button() {btnsave, btndelete, btnclose}, ListView1, New String() {"Standard Size", "Khap Size", "Finishing Size", "Unit"})
    End Sub

    Function Fields() As Control()
        Return New Control() {txtms, txtkhap, txtfinishing, cmblen}
    End Function

    Private Sub Sizesetting_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FillView(ListView1, "select ms,khap,finishing,len from sizesetting order by len,ms")
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        For c As Integer = 0 To 3
            Fields()(c).Text = ListView1.SelectedItems(0).SubItems(c).Text
        Next
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        If txtms.Text = "" Or cmblen.Text = "" Then
            MsgBox("Please fill Standard Size and Unit.", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        Exec("delete from sizesetting where ms=@p0 and len=@p1", txtms.Text, cmblen.Text)
        Exec("insert into sizesetting (ms,khap,finishing,len) values(@p0,@p1,@p2,@p3)", txtms.Text, txtkhap.Text, txtfinishing.Text, cmblen.Text)
        Sizesetting_Load(Nothing, Nothing)
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndelete.Click
        If MsgBox("Are you sure to Delete this size?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
        Exec("delete from sizesetting where ms=@p0 and len=@p1", txtms.Text, cmblen.Text)
        Sizesetting_Load(Nothing, Nothing)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
