' Edits and deletes rows of the materials table from a form. load_Data fills ListView1 with every
' row, and clicking a row copies its columns into the text boxes. update_Data and Delete_Data
' write the box values back with parameterized commands. After a successful write they reload the
' list and empty the boxes. The quantity column is shown and written only while RadioButton1 is
' checked.
Imports MySql.Data.MySqlClient
Public Class Editcreatematerial

    ''' <summary>
    ''' Holds the SelectedIndices collection from the last selection change; ind takes its value
    ''' from here.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Position of the row the update targets, set only by ListView1_SelectedIndexChanged, so an
    ''' update must follow a row click.
    ''' </summary>
    Dim ind As Integer
    Private Sub Editcreatematerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load errors are swallowed, so a failed query leaves the list empty with no message.
        Try
            load_Data()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch each call, so the current RadioButton1 state decides whether
    ''' the quantity column is filled.
    ''' </summary>
    Public Function load_Data() As Boolean
        ListView1.Items.Clear()
        Try
            ' Closing first lets Open succeed whether con was left open or closed; any error here
            ' is ignored and surfaces as a failed query below.
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try
        Try
            Dim query As String
            query = "select * from materials"
            Dim com As MySqlCommand = New MySqlCommand(query, con)
            Dim reader As MySqlDataReader
            reader = com.ExecuteReader
            Try
            ' x tracks the index of the item just added. The list was cleared above, so the first
            ' row is item 0 and x stays in step with Items.
            Dim x As Integer
            x = 0
            While reader.Read = True
                ' Item text is column 0, so SubItems(n) holds reader column n; the selection
                ' handler and update_Data read the cells by these positions.
                ListView1.Items.Add(reader.GetString(0))
                ListView1.Items(x).SubItems.Add(reader.GetString(1))
                If RadioButton1.Checked = True Then
                    ListView1.Items(x).SubItems.Add(reader.GetValue(2))
                Else
                    ' A blank cell is still added so columns 3 to 8 keep their SubItems positions.
                    ListView1.Items(x).SubItems.Add("")
                End If
                ListView1.Items(x).SubItems.Add(reader.GetValue(3))
                ListView1.Items(x).SubItems.Add(reader.GetValue(4))
                ListView1.Items(x).SubItems.Add(reader.GetValue(5))
                ListView1.Items(x).SubItems.Add(reader.GetValue(6))
                ListView1.Items(x).SubItems.Add(reader.GetValue(7))
                ListView1.Items(x).SubItems.Add(reader.GetValue(8))
                x = x + 1
            End While
            Finally
                ' The reader must be closed before con can run another command, which update_Data
                ' and Delete_Data do on the same connection.
                reader.Close()
            End Try
        Catch ex As Exception

        End Try
    End Function

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        FadeClose(Me)
    End Sub
    Public Function update_Data() As Boolean

        ' The first check gives a message and no write when nothing is selected.
        If ListView1.Items.Count = 0 Or ListView1.SelectedIndices.Count = 0 Then
            MsgBox(" There are No data selected for update!", MsgBoxStyle.Exclamation, "Blank Fields")
        Else
            ' Quantity is required only when it will be written.
            If RadioButton1.Checked = True Then
                If txtmat.Text = Nothing Or txtqnty.Text = Nothing Then
                    MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
                    Exit Function
                End If
            Else
                If txtmat.Text = Nothing Then
                    MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
                    Exit Function
                End If
            End If
            If MsgBox("Are you sure to update data!", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then
                Exit Function
            End If
            Dim v_mat As String
            ' Material is stored in upper case. For example, "silk" typed into the box is saved as
            ' "SILK".
            v_mat = txtmat.Text.ToUpper
            Dim query As String
            Dim com As MySqlCommand
            Try
                ' Without RadioButton1 the quantity column is left out of the SET list, so a blank
                ' quantity box never overwrites the stored value.
                If RadioButton1.Checked = True Then
                    query = "update materials set material=@mat,submaterial=@submat, quantity=@qnty, type=@type,code=@code, purrate=@prate, dyeingrate=@drate, hsn=@hsn, gst=@gst where material=@oldmat and submaterial=@oldsubmat and type=@oldtype and code=@oldcode"
                Else
                    query = "update materials set material=@mat,submaterial=@submat, type=@type,code=@code, purrate=@prate, dyeingrate=@drate, hsn=@hsn, gst=@gst where material=@oldmat and submaterial=@oldsubmat and type=@oldtype and code=@oldcode"
                End If
                com = New MySqlCommand(query, con)
                com.Parameters.AddWithValue("@mat", v_mat)
                com.Parameters.AddWithValue("@submat", txtsubmaterial.Text)
                If RadioButton1.Checked = True Then
                    com.Parameters.AddWithValue("@qnty", txtqnty.Text)
                End If
                com.Parameters.AddWithValue("@type", txttype.Text)
                com.Parameters.AddWithValue("@code", txtcode.Text)
                com.Parameters.AddWithValue("@prate", txtPrate.Text)
                com.Parameters.AddWithValue("@drate", txtqlyt.Text)
                com.Parameters.AddWithValue("@hsn", txthsn.Text)
                com.Parameters.AddWithValue("@gst", txtgst.Text)
                ' The WHERE values come from the selected row as loaded, not from the boxes.
                ' Editing material, submaterial, type or code therefore renames that row instead
                ' of missing it.
                com.Parameters.AddWithValue("@oldmat", ListView1.Items(ind).Text)
                com.Parameters.AddWithValue("@oldsubmat", ListView1.Items(ind).SubItems(1).Text)
                com.Parameters.AddWithValue("@oldtype", ListView1.Items(ind).SubItems(3).Text)
                com.Parameters.AddWithValue("@oldcode", ListView1.Items(ind).SubItems(4).Text)
                com.ExecuteNonQuery()
                ' The reload runs before clear, so the list shows the new values and the boxes
                ' start empty.
                load_Data()
                clear()
                MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
            Catch ex As Exception
                MsgBox("Error while update data", MsgBoxStyle.Critical, "Error")
            End Try
        End If

    End Function

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        index = ListView1.SelectedIndices
        Dim itm As Integer
        ' With several rows selected, each pass overwrites the boxes, so ind and the boxes end on
        ' the last index in the collection.
        For Each itm In index
            ind = itm
            txtmat.Text = ListView1.Items(ind).Text
            txtsubmaterial.Text = ListView1.Items(ind).SubItems(1).Text
            ' This cell is "" when the list was loaded without RadioButton1, so the box is blank
            ' too.
            txtqnty.Text = ListView1.Items(ind).SubItems(2).Text
            txttype.Text = ListView1.Items(ind).SubItems(3).Text
            txtcode.Text = ListView1.Items(ind).SubItems(4).Text
            txtPrate.Text = ListView1.Items(ind).SubItems(5).Text
            txtqlyt.Text = ListView1.Items(ind).SubItems(6).Text
            txthsn.Text = ListView1.Items(ind).SubItems(7).Text
            txtgst.Text = ListView1.Items(ind).SubItems(8).Text
        Next
    End Sub
    Public Function Delete_Data() As Boolean

        ' Only an empty list is rejected here. The key values come from the text boxes, so a row
        ' click must fill them first.
        If ListView1.Items.Count = 0 Then
            MsgBox(" There are No data selected for Delete!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf txtmat.Text = Nothing Or (RadioButton1.Checked = True And txtqnty.Text = Nothing) Then
            MsgBox("No data selected for delete or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")

        Else
            If MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
                Exit Function
            End If

            Dim query As String
            Dim com As MySqlCommand
            Try
                ' The four key columns are matched against the current box values. If those were
                ' edited after the row click, the edited values decide which rows are deleted.
                query = "delete from materials where material=@mat and submaterial=@submat and type=@type and code=@code"

                com = New MySqlCommand(query, con)
                com.Parameters.AddWithValue("@mat", txtmat.Text)
                com.Parameters.AddWithValue("@submat", txtsubmaterial.Text)
                com.Parameters.AddWithValue("@type", txttype.Text)
                com.Parameters.AddWithValue("@code", txtcode.Text)
                com.ExecuteNonQuery()
                load_Data()
                clear()
                MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
            Catch ex As Exception
                MsgBox("Error while delete data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Only these four boxes are emptied. Code, rates, HSN and GST keep their last values.
    ''' </summary>
    Public Function clear() As Boolean
        txtmat.Text = ""
        txtqnty.Text = ""
        txttype.Text = ""
        txtsubmaterial.Text = ""
    End Function

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Delete_Data()
    End Sub

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        update_Data()
    End Sub

    Private Sub txtqnty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
        ' Only letters are rejected. Digits, punctuation and control keys such as Backspace still
        ' reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A manual reload, needed after toggling RadioButton1 so the quantity column follows the
        ' new state.
        load_Data()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
