Imports MySql.Data.MySqlClient

''' <summary>
''' Edit or delete the lines of a dyeing issue (gate pass): dyngissu for yarn, dyngissu2 for
''' canvas yarn. The issue took its quantity out of materials (material = item, submaterial = shade),
''' so an update puts back the old quantity and takes the new one, and a delete puts it back.
''' Update and delete open after an ADMIN login, as in EDIT_DYG_REC.
''' </summary>
Public Class Editdyngissue
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits or deletes the lines of one dyeing gate pass and keeps the materials stock in step.
    ''' The radio buttons choose the table through Table(). A gate pass and dyer name pick the lines
    ''' that loaddata_list shows, and clicking a line sets the field i and copies the line into the
    ''' boxes. Update and Delete stay disabled until Modify opens the login panel and an ADMIN logs
    ''' in. Each change rewrites or removes the matching row, then calls restock to return the old
    ''' quantity and, on update, take the new one.
    ''' </summary>
    Friend WithEvents RadioButton1 As New RadioButton With {.Text = "Canvas Yarn", .Location = New Point(510, 11), .Size = New Size(110, 22)}
    Friend WithEvents RadioButton2 As New RadioButton With {.Text = "Yarn", .Location = New Point(440, 11), .Size = New Size(60, 22), .Checked = True}
    Friend WithEvents cmbgpno As New ComboBox With {.Location = New Point(86, 10), .Size = New Size(110, 22)}
    Friend WithEvents cmbname As New TextBox With {.Location = New Point(260, 10), .Size = New Size(160, 22)}
    Friend WithEvents Button1 As New Button With {.Text = "Show", .Location = New Point(660, 8), .Size = New Size(68, 24)}
    Friend WithEvents listview1 As New ListView With {.Location = New Point(12, 40), .Size = New Size(720, 260), .View = View.Details, .FullRowSelect = True, .GridLines = True, .HideSelection = False}
    Friend WithEvents txtmate As New TextBox With {.Location = New Point(12, 316), .Size = New Size(110, 22)}
    Friend WithEvents txtsubmate As New TextBox With {.Location = New Point(126, 316), .Size = New Size(110, 22)}
    Friend WithEvents txtqty As New TextBox With {.Location = New Point(240, 316), .Size = New Size(80, 22)}
    Friend WithEvents txtshade As New TextBox With {.Location = New Point(324, 316), .Size = New Size(100, 22)}
    Friend WithEvents txtdate As New TextBox With {.Location = New Point(428, 316), .Size = New Size(86, 22)}
    Friend WithEvents txtremarks As New TextBox With {.Location = New Point(518, 316), .Size = New Size(150, 22)}
    Friend WithEvents txtrt As New TextBox With {.Location = New Point(672, 316), .Size = New Size(60, 22)}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete", .Location = New Point(12, 350), .Size = New Size(68, 26), .Enabled = False}
    Friend WithEvents btnupdate As New Button With {.Text = "&Update", .Location = New Point(86, 350), .Size = New Size(68, 26), .Enabled = False}
    Friend WithEvents Button2 As New Button With {.Text = "&Modify", .Location = New Point(330, 350), .Size = New Size(68, 26)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(664, 350), .Size = New Size(68, 26)}
    Friend WithEvents Panel14 As New Panel With {.Location = New Point(250, 110), .Size = New Size(251, 130), .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.Silver, .Visible = False}
    Friend WithEvents txtusername As New TextBox With {.Location = New Point(83, 39), .Size = New Size(150, 22)}
    Friend WithEvents txtpassword As New TextBox With {.Location = New Point(83, 66), .Size = New Size(150, 22), .PasswordChar = "*"c}
    Friend WithEvents Button17 As New Button With {.Text = "LogIn", .Location = New Point(82, 97), .Size = New Size(72, 24)}
    Friend WithEvents Button18 As New Button With {.Text = "Cancel", .Location = New Point(160, 97), .Size = New Size(72, 24)}

    ''' <summary>
    ''' Index of the chosen list line, or -1 when none. It is set by the For Each in
    ''' listview1_SelectedIndexChanged and reset whenever the list reloads.
    ''' </summary>
    Dim i As Integer = -1

    Public Sub New()
        Me.Text = "Edit Dyeing Issue"
        Me.ClientSize = New Size(745, 390)
        Me.StartPosition = FormStartPosition.CenterScreen
        For Each h As String In {"Item", "Sub Item", "Quantity", "Shade", "Date", "Delv. Date", "Order No", "Remarks", "Rate"}
            listview1.Columns.Add(h, 78)
        Next
        Panel14.Controls.AddRange(New Control() {New Label With {.Text = "Enter The User Name And Password", .Location = New Point(20, 8), .AutoSize = True}, New Label With {.Text = "User Name", .Location = New Point(11, 41), .AutoSize = True}, New Label With {.Text = "Password", .Location = New Point(11, 68), .AutoSize = True}, txtusername, txtpassword, Button17, Button18})
        Me.Controls.AddRange(New Control() {Panel14, New Label With {.Text = "Gate Pass", .Location = New Point(12, 13), .AutoSize = True}, cmbgpno, New Label With {.Text = "Name", .Location = New Point(213, 13), .AutoSize = True}, cmbname, RadioButton2, RadioButton1, Button1, listview1, txtmate, txtsubmate, txtqty, txtshade, txtdate, txtremarks, txtrt, btndelete, btnupdate, Button2, btnclose})
    End Sub

    Private Function Table() As String
        ' Canvas yarn lines live in dyngissu2 and yarn lines in dyngissu. Every query in the form
        ' takes its table name from this choice.
        If RadioButton1.Checked Then Return "dyngissu2"
        Return "dyngissu"
    End Function

    Private Sub Editdyngissue_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_gpno()
    End Sub

    Function load_gpno() As Boolean
        ' Cleared first so that switching tables leaves no gate passes from the other table.
        cmbgpno.Items.Clear()
        Dim cmd As New MySqlCommand("select distinct(gpno) from " & Table(), con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read()
            cmbgpno.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Function

    Private Sub cmbgpno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbgpno.SelectedIndexChanged
        ' Every row of the gate pass is read, and the last row's name stays in the box. The box is
        ' a plain text box, so it can also be typed into.
        Dim cmd As New MySqlCommand("select dyrname from " & Table() & " where gpno=@gpno", con)
        cmd.Parameters.AddWithValue("@gpno", cmbgpno.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read()
            cmbname.Text = dr.GetString(0)
        End While
        dr.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both values must be non-empty, since loaddata_list matches on both.
        If cmbgpno.Text = "" Or cmbname.Text = "" Then
            MsgBox("Please enter gate pass no, name")
        Else
            loaddata_list()
        End If
    End Sub

    Function loaddata_list() As Boolean
        listview1.Items.Clear()
        ' Clearing the list invalidates the old index, so i returns to -1 and Update or Delete
        ' need a fresh click.
        i = -1
        Dim cmd As New MySqlCommand("select * from " & Table() & " where gpno=@gpno and dyrname=@dyrname", con)
        cmd.Parameters.AddWithValue("@gpno", cmbgpno.Text)
        cmd.Parameters.AddWithValue("@dyrname", cmbname.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read()
            ' item, color, quantity, address, dat, delvdat, osno, remarks[, rate]
            Dim row As ListViewItem = listview1.Items.Add(dr.GetString(3))
            ' The table's column order differs from the list order. List subitems 1 to 7 come from
            ' columns 4, 5, 6, 1, 7, 8, 9, so the date shown is column 1.
            For Each c As Integer In {4, 5, 6, 1, 7, 8, 9}
                row.SubItems.Add(dr.GetString(c))
            Next
            ' A table with ten or fewer columns gives a blank Rate. This keeps every row at nine
            ' columns, so SubItems(8) always exists.
            row.SubItems.Add(If(dr.FieldCount > 10, dr.GetString(10), ""))
        End While
        dr.Close()
    End Function

    Private Sub listview1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview1.SelectedIndexChanged
        ' The loop variable is the class field i, so after the loop it holds the last selected
        ' index. With nothing selected, the loop doesn't run, and i and the boxes keep their
        ' previous values.
        For Each i In listview1.SelectedIndices
            txtmate.Text = listview1.Items(i).Text
            ' The boxes take sub item, quantity, shade, date, remarks and rate. Delivery date and
            ' order no (subitems 5 and 6) are not editable here.
            txtsubmate.Text = listview1.Items(i).SubItems(1).Text
            txtqty.Text = listview1.Items(i).SubItems(2).Text
            txtshade.Text = listview1.Items(i).SubItems(3).Text
            txtdate.Text = listview1.Items(i).SubItems(4).Text
            txtremarks.Text = listview1.Items(i).SubItems(7).Text
            txtrt.Text = listview1.Items(i).SubItems(8).Text
        Next
    End Sub

    ' Adds qty to the stock of item / shade.
    Private Sub restock(item As String, shade As String, qty As Decimal)
        ' A negative qty takes stock out. A material and submaterial pair with no matching row
        ' changes nothing and raises no error.
        Dim cmd As New MySqlCommand("update materials set quantity=quantity+@qty where material=@material and submaterial=@submaterial", con)
        cmd.Parameters.AddWithValue("@qty", qty)
        cmd.Parameters.AddWithValue("@material", item)
        cmd.Parameters.AddWithValue("@submaterial", shade)
        cmd.ExecuteNonQuery()
    End Sub

    Private Function Chosen() As Boolean
        ' Catches both the -1 left by a reload and an index past the end of the list.
        If i < 0 Or i >= listview1.Items.Count Then
            MsgBox("Please select a record!", MsgBoxStyle.Exclamation, "Blank fileds")
            Return False
        End If
        Return True
    End Function

    Private Sub btnupdate_Click(sender As Object, e As EventArgs) Handles btnupdate.Click
        If Not Chosen() Then Exit Sub
        If MsgBox("Are you sure to update record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try
            Dim old As ListViewItem = listview1.Items(i)
            ' The row is found by gate pass plus the old item, color, address and date, not by
            ' quantity, so every row sharing those values changes. Rate is set only for yarn lines
            ' in dyngissu.
            Dim query As String = "update " & Table() & " set item=@item,color=@color,quantity=@quantity,address=@address,dat=@dat,remarks=@remarks" & If(RadioButton1.Checked, "", ",rate=@rate") & " where gpno=@gpno and item=@olditem and color=@oldcolor and address=@oldaddress and dat=@olddat"
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@item", txtmate.Text)
            cmd.Parameters.AddWithValue("@color", txtsubmate.Text)
            ' Multiplying by 1 converts the text to a number. Non-numeric text throws here, before
            ' the database is touched, and lands in the Catch.
            cmd.Parameters.AddWithValue("@quantity", txtqty.Text * 1)
            cmd.Parameters.AddWithValue("@address", txtshade.Text)
            cmd.Parameters.AddWithValue("@dat", txtdate.Text)
            cmd.Parameters.AddWithValue("@remarks", txtremarks.Text)
            ' This parameter is added in both cases, although the canvas yarn query has no @rate
            ' placeholder.
            cmd.Parameters.AddWithValue("@rate", txtrt.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbgpno.Text)
            cmd.Parameters.AddWithValue("@olditem", old.Text)
            cmd.Parameters.AddWithValue("@oldcolor", old.SubItems(1).Text)
            cmd.Parameters.AddWithValue("@oldaddress", old.SubItems(3).Text)
            cmd.Parameters.AddWithValue("@olddat", old.SubItems(4).Text)
            cmd.ExecuteNonQuery()
            ' Stock moves only after the row update: the old quantity goes back to the old item
            ' and shade, then the new quantity is taken from the new pair. For example, 10 of item
            ' A, shade S, edited to 12 of the same pair gives +10 then -12, a net 2 taken from
            ' stock.
            restock(old.Text, old.SubItems(3).Text, old.SubItems(2).Text * 1)
            restock(txtmate.Text, txtshade.Text, -(txtqty.Text * 1))
            loaddata_list()
            MsgBox("Record updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while update data", MsgBoxStyle.Information, "Updated")
        End Try
    End Sub

    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles btndelete.Click
        If Not Chosen() Then Exit Sub
        If MsgBox("Are you sure to delete record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try
            Dim old As ListViewItem = listview1.Items(i)
            Dim cmd As New MySqlCommand("delete from " & Table() & " where gpno=@gpno and item=@item and color=@color and address=@address and dat=@dat", con)
            cmd.Parameters.AddWithValue("@gpno", cmbgpno.Text)
            cmd.Parameters.AddWithValue("@item", old.Text)
            cmd.Parameters.AddWithValue("@color", old.SubItems(1).Text)
            cmd.Parameters.AddWithValue("@address", old.SubItems(3).Text)
            cmd.Parameters.AddWithValue("@dat", old.SubItems(4).Text)
            cmd.ExecuteNonQuery()
            ' The deleted line's quantity is returned to its old item and shade.
            restock(old.Text, old.SubItems(3).Text, old.SubItems(2).Text * 1)
            loaddata_list()
            MsgBox("Record Deleted successfully", MsgBoxStyle.Information, "Deleted")
        Catch ex As Exception
            MsgBox("Error while Delete data", MsgBoxStyle.Information, "Deleted")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Panel14.Visible = True
        ' Stays disabled while the login panel is open. A successful login leaves it disabled;
        ' only Cancel re-enables it.
        Button2.Enabled = False
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Panel14.Visible = False
        Button2.Enabled = True
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim cmd As New MySqlCommand("select distinct(type) from users where username=@username and password=@password", con)
        cmd.Parameters.AddWithValue("@username", txtusername.Text)
        cmd.Parameters.AddWithValue("@password", txtpassword.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Dim type As String = Nothing
        ' Only the first type read counts. No row means the user name and password did not match.
        If dr.Read() Then type = dr.GetString(0)
        dr.Close()
        If type Is Nothing Then
            MsgBox("Wrong Password or User Name")
        ElseIf type <> "ADMIN" Then
            MsgBox("You Are Not Authorized")
        Else
            Panel14.Visible = False
            ' Only the ADMIN type enables both buttons, and nothing in the form disables them
            ' again.
            btndelete.Enabled = True
            btnupdate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Switching either radio button also changes RadioButton2, so this reloads the gate passes
    ''' from the table Table() now picks. The list keeps its old lines until Show is pressed.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        load_gpno()
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
