' Lists color_code rows in a ListView and lets the user edit or delete the selected row. Selecting
' a row copies its values into the text boxes and stores its index in ind. Update and delete both
' read the original colour and code from the list item at ind, so they must follow a selection.
' Both then run against the connection con, which is declared outside this class, once per company
' when IsOrderSaveToAllCompanies is set. After that they call SetCompanyDbData and reload the
' list.
Imports MySql.Data.MySqlClient
Public Class Edit_Color_Code
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Index of the last selected list row. It is also the loop variable in
    ''' ListView1_SelectedIndexChanged, so it keeps its value after the selection is cleared.
    ''' </summary>
    Dim ind As Integer
    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        Me.Close()
    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
    Private Sub Edit_Color_Code_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lod_data()
    End Sub
    Public Function lod_data()
        ' Clearing first keeps count equal to each new item's index. For example, the third row
        ' read is added as item 2 and receives its sub-items through Items(2).
        ListView1.Items.Clear()
        Try
            Dim query As String
            ' The select * result is read by position: columns 0 and 1 fill colour and code, and
            ' columns 2 and 3 fill the last two sub-items.
            query = "select * from color_code order by color"
            Dim dta As New MySqlCommand(query, con)
            Dim reader As MySqlDataReader
            reader = dta.ExecuteReader
            Dim count As Integer
            count = 0
            While reader.Read
                ListView1.Items.Add(reader.GetString(0))
                ListView1.Items(count).SubItems.Add(reader.GetString(1))
                ListView1.Items(count).SubItems.Add(reader.GetString(2))
                ListView1.Items(count).SubItems.Add(reader.GetString(3))
                count = count + 1
            End While
            reader.Close()
        Catch ex As Exception
            ' On any failure the connection is closed and reopened, and the list is reloaded from
            ' the first two columns only. For example, GetString throws on a NULL value in column
            ' 2 or 3.
            con.Close()
            con.Open()
            ListView1.Items.Clear()
            Dim reader As MySqlDataReader = Nothing

            Try
                Dim query As String
                query = "select * from color_code order by color"
                Dim dta As New MySqlCommand(query, con)
                reader = dta.ExecuteReader
                Dim count As Integer
                count = 0
                While reader.Read
                    ListView1.Items.Add(reader.GetString(0))
                    ListView1.Items(count).SubItems.Add(reader.GetString(1))
                    ' Fixed "0" and "-" stand in for columns 2 and 3, so every item still has four
                    ' cells for the selection handler.
                    ListView1.Items(count).SubItems.Add("0")
                    ListView1.Items(count).SubItems.Add("-")
                    count = count + 1
                End While
                reader.Close()
            Catch ex1 As Exception
                If reader IsNot Nothing Then reader.Close()
                MsgBox("Error while load data", MsgBoxStyle.Critical, "Error")
            End Try

        End Try
    End Function
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        update_Data()
    End Sub
    Function update_Data() As Boolean
        ' The checks run in order: empty list, blank colour or code, no selection, then
        ' confirmation. Comparing a string to Nothing in VB is true for an empty string, so an
        ' empty text box fails the second check.
        If ListView1.Items.Count = 0 Then
            MsgBox(" There are No data selected for update!", vbExclamation, "Blank Fields")
            Exit Function

        ElseIf txtcolor.Text = Nothing Or txtcode.Text = Nothing Then
            MsgBox("No data selected for update or some data are blank!", vbExclamation, "Blank Fields")
            Exit Function

        ElseIf ListView1.SelectedIndices.Count = 0 Then
            MsgBox("No data selected for update!", vbExclamation, "Blank Fields")
            Exit Function
        ElseIf MsgBox("Are you sure to update data!", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then
            Exit Function
        End If
        Dim ucolor As String = txtcolor.Text.ToUpper
        Dim cmd As New MySqlCommand

        Try
            Dim query As String = "update color_code set color=@color,code=@code,rt=@rt,dgn=@dgn where color=@oldcolor and code=@oldcode"
            ' The old key comes from the list item, not the text boxes, so the WHERE clause
            ' matches the stored row even after colour or code has been edited.
            Dim oldColor As String = ListView1.Items.Item(ind).Text
            Dim oldCode As String = ListView1.Items.Item(ind).SubItems(1).Text
            If IsOrderSaveToAllCompanies Then
                For i As Integer = 0 To CompanyIDList.Count - 1 Step 1
                    ' A new command is built for each company after SetConnection, because con is
                    ' used again for every company. If one company throws, the loop stops and
                    ' earlier companies keep the change.
                    SetConnection(IsDefaultList.Item(i), CompanyIDList.Item(i))
                    cmd = New MySqlCommand(query, con)
                    AddUpdateParameters(cmd, oldColor, oldCode)
                    cmd.ExecuteNonQuery()
                Next
            Else
                cmd = New MySqlCommand(query, con)
                AddUpdateParameters(cmd, oldColor, oldCode)
                cmd.ExecuteNonQuery()
            End If
            ' Called after success and also in the catch block, so the same step runs whichever
            ' way the writes end.
            SetCompanyDbData()
            lod_data()

            MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while update data", MsgBoxStyle.Critical, "Error")
            SetCompanyDbData()
        Finally

        End Try
    End Function
    Private Sub AddUpdateParameters(ByVal cmd As MySqlCommand, ByVal oldColor As String, ByVal oldCode As String)
        ' The new values are taken from all four text boxes as strings. The old colour and code
        ' come from the arguments.
        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
        cmd.Parameters.AddWithValue("@code", txtcode.Text)
        cmd.Parameters.AddWithValue("@rt", txtdrt.Text)
        cmd.Parameters.AddWithValue("@dgn", txtdgn.Text)
        cmd.Parameters.AddWithValue("@oldcolor", oldColor)
        cmd.Parameters.AddWithValue("@oldcode", oldCode)
    End Sub
    Function Delete_Data() As Boolean
        If ListView1.Items.Count = 0 Then
            MsgBox(" There are No data selected for Delete!", vbExclamation, "Blank Fields")
            Exit Function
        ElseIf txtcolor.Text = Nothing Or txtcode.Text = Nothing Then
            MsgBox("No data selected for delete or some data are blank!", vbExclamation, "Blank Fields")
            Exit Function
        ElseIf ListView1.SelectedIndices.Count = 0 Then
            MsgBox("No data selected for delete!", vbExclamation, "Blank Fields")
            Exit Function
        ElseIf MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Function
        End If
        Try
            Dim cmd As New MySqlCommand
            ' The delete matches on the selected row's list values, not the text boxes, so editing
            ' colour or code first does not change which row is deleted.
            Dim query As String = "delete from color_code where color = @color and code = @code"
            If IsOrderSaveToAllCompanies Then
                For i As Integer = 0 To CompanyIDList.Count - 1 Step 1
                    SetConnection(IsDefaultList.Item(i), CompanyIDList.Item(i))
                    cmd = New MySqlCommand(query, con)
                    AddDeleteParameters(cmd)
                    cmd.ExecuteNonQuery()
                Next
            Else
                cmd = New MySqlCommand(query, con)
                AddDeleteParameters(cmd)
                cmd.ExecuteNonQuery()
            End If
            SetCompanyDbData()
            lod_data()
            MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
        Catch ex As Exception
            MsgBox("Error while delete data", MsgBoxStyle.Critical, "Error")
            SetCompanyDbData()
        Finally
        End Try
    End Function
    Private Sub AddDeleteParameters(ByVal cmd As MySqlCommand)
        ' ind is read when the command is built, so the row deleted is the one last selected in
        ' the list.
        cmd.Parameters.AddWithValue("@color", ListView1.Items.Item(ind).Text)
        cmd.Parameters.AddWithValue("@code", ListView1.Items.Item(ind).SubItems(1).Text)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        index = Me.ListView1.SelectedIndices
        Try
            ' With several rows selected, the text boxes end up holding the values of the last
            ' one.
            For Each ind In index
                txtcolor.Text = ListView1.Items(ind).Text
                txtcode.Text = ListView1.Items(ind).SubItems(1).Text
                txtdrt.Text = ListView1.Items(ind).SubItems(2).Text
                txtdgn.Text = ListView1.Items(ind).SubItems(3).Text
            Next ind
        Catch ex As Exception
            ' If reading sub-items 2 or 3 fails, only colour and code are filled in. A second
            ' failure is ignored, and the text boxes keep whatever they already held.
            Try
                For Each ind In index
                    txtcolor.Text = ListView1.Items(ind).Text
                    txtcode.Text = ListView1.Items(ind).SubItems(1).Text
                Next ind
            Catch ex1 As Exception

            End Try
        End Try

    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Delete_Data()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub
End Class
