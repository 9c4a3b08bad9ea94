''' <summary>
''' Finishing types (finishingtype: name, table number). Each type keeps its carpets in the fixed
''' table finishing1 ... finishing10 named by its number, so a number serves one type only.
''' frmFinishingOrder opens it on finishingtype2 (its processes: tables Finishi1 ... Finishi10).
''' </summary>
Public Class Finishingtype0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The field is public, so a caller can point the form at another type table before it loads.
    ''' Every query here uses it.
    ''' </summary>
    Public TypeTable As String = "finishingtype"
    Friend WithEvents txtname As New TextBox With {.CharacterCasing = CharacterCasing.Upper}
    ''' <summary>
    ''' The box is drop-down only, so the table number can only be one of 1 to 10 added in New.
    ''' </summary>
    Friend WithEvents cmbtable As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents ListView1 As New ListView
    Friend WithEvents btnsave As New Button With {.Text = "&Save"}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete"}
    Friend WithEvents btnclose As New Button With {.Text = "&Close"}

    Public Sub New()
        For n As Integer = 1 To 10
            cmbtable.Items.Add(CStr(n))
        Next
        Lay(Me, "Finishing Type", New String() {"Finishing Type", "Table No"}, New Control() {txtname, cmbtable},
            New Button() {btnsave, btndelete, btnclose}, ListView1, New String() {"Finishing Type", "Table No"})
    End Sub

    Private Sub Finishingtype0_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Adding 0 sorts the text table numbers numerically, so 10 follows 9.
        FillView(ListView1, "select finishingname,tablename from " & TypeTable & " order by tablename+0")
        txtname.Text = ""
        cmbtable.SelectedIndex = -1
        For n As Integer = 1 To 10
            ' The first table number not yet used is preselected. When all ten are taken the box
            ' stays blank, and Save asks for it.
            If Not Found("select tablename from " & TypeTable & " where tablename=@p0", CStr(n)) Then
                cmbtable.Text = CStr(n)
                Exit For
            End If
        Next
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        txtname.Text = ListView1.SelectedItems(0).Text
        cmbtable.Text = ListView1.SelectedItems(0).SubItems(1).Text
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        If txtname.Text = "" Or cmbtable.Text = "" Then
            MsgBox("Please fill Finishing Type and Table No.", MsgBoxStyle.Exclamation, "Blank fields")
        ElseIf Found("select finishingname from " & TypeTable & " where finishingname=@p0 or tablename=@p1", txtname.Text, cmbtable.Text) Then
            MsgBox("This finishing type or table no. is already used.", MsgBoxStyle.Information, "Duplicate")
        Else
            Exec("insert into " & TypeTable & " (finishingname,tablename) values(@p0,@p1)", txtname.Text, cmbtable.Text)
            ' Reloading refreshes the list, clears the name and picks the next free number.
            Finishingtype0_Load(Nothing, Nothing)
        End If
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndelete.Click
        If MsgBox("Are you sure to Delete this finishing type?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
        ' The row is matched by name alone, whatever table number is shown.
        Exec("delete from " & TypeTable & " where finishingname=@p0", txtname.Text)
        Finishingtype0_Load(Nothing, Nothing)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
