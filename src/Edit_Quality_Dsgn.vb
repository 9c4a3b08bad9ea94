Imports MySql.Data.MySqlClient
''' <summary>
''' Adds and deletes the quality, design and colour masters (one-column tables quality, design,
''' color), opened from MaterialSetting's Create Master.
''' </summary>
Public Class Edit_Quality_Dsgn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maintains three single-column lookup tables, switched by the type combo. Picking a type
    ''' reloads the list box from its table, and picking an entry copies it into the text box. Add
    ''' and Delete change the table and then reload the list. Each table shares its name with its
    ''' only column, so tables() supplies both in every query.
    ''' </summary>
    Friend WithEvents cmbtype As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(10, 10), .Size = New Size(120, 24)}
    Friend WithEvents ListBox1 As New ListBox With {.Location = New Point(10, 45), .Size = New Size(260, 300)}
    Friend WithEvents txtvalue As New TextBox With {.Location = New Point(10, 355), .Size = New Size(260, 22)}
    Friend WithEvents btnadd As New Button With {.Text = "&Add", .Location = New Point(10, 385), .Size = New Size(80, 28)}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete", .Location = New Point(95, 385), .Size = New Size(80, 28)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(180, 385), .Size = New Size(80, 28)}

    Public Sub New()
        Text = "Quality / Design / Colour"
        ClientSize = New Size(280, 425)
        StartPosition = FormStartPosition.CenterScreen
        cmbtype.Items.AddRange(New Object() {"Quality", "Design", "Colour"})
        Controls.AddRange(New Control() {cmbtype, ListBox1, txtvalue, btnadd, btndelete, btnclose})
    End Sub

    Private Sub Edit_Quality_Dsgn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the index raises cmbtype_SelectedIndexChanged, which loads the Quality entries.
        ' Before this, tables() has no valid index to use.
        cmbtype.SelectedIndex = 0
    End Sub

    ' Table and its one column for the chosen master.
    Function tables() As String
        ' The array is indexed by the combo position, so its order must match the items added in
        ' New: 0 quality, 1 design, 2 color.
        Return {"quality", "design", "color"}(cmbtype.SelectedIndex)
    End Function

    Function load_Data() As Boolean
        ListBox1.Items.Clear()
        ' The same name is joined into the SQL text three times: as the column, the table and the
        ' sort column. Only the values from tables() reach it.
        Dim rd As MySqlDataReader = New MySqlCommand("select " & tables() & " from " & tables() & " order by " & tables(), con).ExecuteReader()
        While rd.Read()
            ListBox1.Items.Add(rd.GetString(0))
        End While
        rd.Close()
    End Function

    Private Sub cmbtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtype.SelectedIndexChanged
        load_Data()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex >= 0 Then txtvalue.Text = ListBox1.SelectedItem
    End Sub

    Private Sub btnadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If txtvalue.Text = "" Then
            MsgBox("Please enter " & cmbtype.Text, MsgBoxStyle.Information, "Blank fields")
            Exit Sub
        End If
        Try
            ' The insert gives no column list, so it relies on the table having exactly one
            ' column.
            Dim cmd As New MySqlCommand("insert into " & tables() & " values(@value)", con)
            cmd.Parameters.AddWithValue("@value", txtvalue.Text)
            cmd.ExecuteNonQuery()
            load_Data()
            txtvalue.Text = ""
        Catch ex As Exception
            MsgBox(cmbtype.Text & " already exists", MsgBoxStyle.Information, "Exists")
        End Try
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Please select " & cmbtype.Text, MsgBoxStyle.Information, "Select")
            Exit Sub
        End If
        If MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Sub
        ' Removes every row whose value equals the selected entry, then reloads the list.
        Dim cmd As New MySqlCommand("delete from " & tables() & " where " & tables() & "=@value", con)
        cmd.Parameters.AddWithValue("@value", ListBox1.SelectedItem)
        cmd.ExecuteNonQuery()
        load_Data()
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub
End Class
