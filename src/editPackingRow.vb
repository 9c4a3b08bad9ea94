Imports MySql.Data.MySqlClient

''' <summary>
''' Edits or deletes one saved row of a packing table (PakingList's Edit buttons): pick its key,
''' change the fields, then Update or Delete. There is one field per column of the table.
''' </summary>
Public Class editPackingRow
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbKey As New ComboBox
    Friend WithEvents btnUpdate As New Button
    Friend WithEvents btnDelete As New Button
    Friend WithEvents btnClose As New Button
    Friend ReadOnly Boxes As New List(Of TextBox)
    Private ReadOnly Columns As New List(Of String)
    ''' <summary>
    ''' table and key are joined into the SQL text rather than passed as parameters, so they must be
    ''' plain table and column names. The subclasses pass fixed ones.
    ''' </summary>
    Private ReadOnly table, key As String

    Public Sub New(ByVal table As String, ByVal key As String, ByVal title As String)
        Me.table = table
        Me.key = key
        Me.Text = title
        Me.StartPosition = FormStartPosition.CenterScreen
        Dim lbl As New Label With {.Text = key, .Location = New Point(12, 15), .Size = New Size(120, 22)}
        cmbKey.Location = New Point(135, 12)
        cmbKey.Size = New Size(190, 22)
        Me.Controls.Add(lbl)
        Me.Controls.Add(cmbKey)
        ' "limit 0" returns no rows, but the reader still exposes the column names in table order,
        ' and this loop reads them from it.
        Dim dr As MySqlDataReader = New MySqlCommand("select * from " & table & " limit 0", con).ExecuteReader
        For i As Integer = 0 To dr.FieldCount - 1
            Columns.Add(dr.GetName(i))
            ' Ten fields go in each column, with columns 330 pixels apart and rows 28 apart.
            ' Example: i=13 gives x=12+330=342 and y=55+3*28=139. The 680-wide client holds two
            ' columns, and the tenth row at y=307 sits above the buttons at 340.
            lbl = New Label With {.Text = dr.GetName(i), .Location = New Point(12 + (i \ 10) * 330, 55 + (i Mod 10) * 28), .Size = New Size(120, 22)}
            Dim box As New TextBox With {.Location = New Point(135 + (i \ 10) * 330, 52 + (i Mod 10) * 28), .Size = New Size(190, 22)}
            Me.Controls.Add(lbl)
            Me.Controls.Add(box)
            Boxes.Add(box)
        Next
        dr.Close()
        ' The key list holds each distinct key value once, sorted.
        dr = New MySqlCommand("select distinct(" & key & ") from " & table & " order by " & key, con).ExecuteReader
        While dr.Read
            cmbKey.Items.Add(dr.GetString(0))
        End While
        dr.Close()
        btnUpdate.Text = "&Update"
        btnDelete.Text = "&Delete"
        btnClose.Text = "&Close"
        btnUpdate.Location = New Point(135, 340)
        btnDelete.Location = New Point(235, 340)
        btnClose.Location = New Point(335, 340)
        Me.Controls.Add(btnUpdate)
        Me.Controls.Add(btnDelete)
        Me.Controls.Add(btnClose)
        Me.ClientSize = New Size(680, 380)
    End Sub

    Private Sub cmbKey_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbKey.SelectedIndexChanged
        Dim cmd As New MySqlCommand("select * from " & table & " where " & key & "=@key", con)
        cmd.Parameters.AddWithValue("@key", cmbKey.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        ' When several rows share the key, only the first one read fills the boxes.
        If dr.Read Then
            For i As Integer = 0 To Boxes.Count - 1
                Boxes(i).Text = dr.GetString(i)
            Next
        End If
        dr.Close()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdate.Click
        If cmbKey.Text = "" Then
            MsgBox("Please select " & key, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim sets As New List(Of String)
        ' Example: columns carpetno and quality give "update packingdetail set
        ' carpetno=@p0,quality=@p1 where carpetno=@key". Every row with that key gets the same
        ' values.
        For i As Integer = 0 To Columns.Count - 1
            sets.Add(Columns(i) & "=@p" & i)
        Next
        Dim cmd As New MySqlCommand("update " & table & " set " & String.Join(",", sets) & " where " & key & "=@key", con)
        For i As Integer = 0 To Boxes.Count - 1
            cmd.Parameters.AddWithValue("@p" & i, Boxes(i).Text)
        Next
        ' @key is the key as picked in the combo, so a changed key box renames the row. The combo
        ' list is not refreshed afterwards.
        cmd.Parameters.AddWithValue("@key", cmbKey.Text)
        cmd.ExecuteNonQuery()
        MsgBox("Successfully Updated", MsgBoxStyle.Information, "Updated")
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If cmbKey.Text = "" Then
            MsgBox("Please select " & key, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Are You Sure To Delete " & cmbKey.Text & " ?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then Exit Sub
        ' The Deleting hook runs before the row is removed, while the key is still known;
        ' editPackingDetail uses it to put the carpet back in stock.
        Deleting(cmbKey.Text)
        Dim cmd As New MySqlCommand("delete from " & table & " where " & key & "=@key", con)
        cmd.Parameters.AddWithValue("@key", cmbKey.Text)
        cmd.ExecuteNonQuery()
        ' The deleted key leaves the combo and every box is cleared, so Update cannot be aimed at
        ' the removed row.
        cmbKey.Items.Remove(cmbKey.Text)
        cmbKey.Text = ""
        For Each box As TextBox In Boxes
            box.Text = ""
        Next
        MsgBox("Successfully Deleted", MsgBoxStyle.Information, "Deleted")
    End Sub

    ''' <summary>Runs before a row is deleted; keyValue is its key.</summary>
    Protected Overridable Sub Deleting(ByVal keyValue As String)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
