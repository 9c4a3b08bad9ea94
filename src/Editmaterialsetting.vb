Imports MySql.Data.MySqlClient
''' <summary>
''' Corrects or deletes saved material consumption settings of one quality, design and colour,
''' opened from MaterialSetting's Edit. "Material Setting II" (materialsetting2) is MaterialSetting's
''' default table. A row is found by its material, sub material and shade as loaded.
''' </summary>
Public Class Editmaterialsetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RadioButton1 and RadioButton2 share the form as container, so checking one unchecks the
    ''' other. tables() reads only RadioButton1 to pick the table.
    ''' </summary>
    Friend WithEvents RadioButton1 As New RadioButton With {.Text = "Material Setting", .Location = New Point(10, 10), .AutoSize = True}
    Friend WithEvents RadioButton2 As New RadioButton With {.Text = "Material Setting II", .Location = New Point(160, 10), .AutoSize = True, .Checked = True}
    Friend WithEvents txtqlty As New ComboBox With {.Location = New Point(10, 55), .Size = New Size(140, 24)}
    Friend WithEvents txtdsgn As New ComboBox With {.Location = New Point(160, 55), .Size = New Size(140, 24)}
    Friend WithEvents txtcolor As New ComboBox With {.Location = New Point(310, 55), .Size = New Size(140, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(460, 53), .Size = New Size(80, 27)}
    ''' <summary>
    ''' Sub item indexes follow the select order of show_Data: 0 material, 1 sub material, 2
    ''' quantity, 3 shade, 4 wastage, 5 col. %, 6 remark. The selection handler and row_Command both
    ''' depend on this order. MultiSelect is off, so SelectedItems(0) is the one selected row.
    ''' </summary>
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(10, 90), .Size = New Size(700, 250), .View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False}
    Friend WithEvents txtqnty As New TextBox With {.Location = New Point(10, 370), .Size = New Size(80, 22)}
    Friend WithEvents txtshade As New TextBox With {.Location = New Point(100, 370), .Size = New Size(80, 22)}
    Friend WithEvents txtwastage As New TextBox With {.Location = New Point(190, 370), .Size = New Size(80, 22)}
    Friend WithEvents txtpersnt As New TextBox With {.Location = New Point(280, 370), .Size = New Size(80, 22)}
    Friend WithEvents txtremrk As New TextBox With {.Location = New Point(370, 370), .Size = New Size(150, 22)}
    Friend WithEvents btnupdate As New Button With {.Text = "&Update", .Location = New Point(10, 405), .Size = New Size(85, 28)}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete", .Location = New Point(100, 405), .Size = New Size(85, 28)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(190, 405), .Size = New Size(85, 28)}

    Public Sub New()
        Text = "Edit Material Setting"
        ClientSize = New Size(720, 445)
        StartPosition = FormStartPosition.CenterScreen
        For Each h As String In {"Material", "Sub Material", "Quantity", "Shade No", "Wastage", "Col. %", "Remark"}
            ListView1.Columns.Add(h, 95)
        Next
        ' boxes and names are paired by index, so both arrays must keep the same length and order.
        ' Each label sits 18 pixels above its box; for example, the Quantity box at (10, 370) gets
        ' its label at (10, 352).
        Dim boxes() As Control = {txtqlty, txtdsgn, txtcolor, txtqnty, txtshade, txtwastage, txtpersnt, txtremrk}
        Dim names() As String = {"Quality", "Design", "Colour", "Quantity", "Shade No", "Wastage", "Col. %", "Remark"}
        For i As Integer = 0 To boxes.Length - 1
            Controls.Add(New Label With {.Text = names(i), .AutoSize = True, .Location = New Point(boxes(i).Left, boxes(i).Top - 18)})
        Next
        Controls.AddRange(New Control() {RadioButton1, RadioButton2, txtqlty, txtdsgn, txtcolor, btnshow, ListView1, txtqnty, txtshade, txtwastage, txtpersnt, txtremrk, btnupdate, btndelete, btnclose})
    End Sub

    ''' <summary>
    ''' Every query and command takes its table name from this at the moment it runs. Switching the
    ''' radio buttons therefore redirects all later lists, reads, updates and deletes. The name is
    ''' joined into the SQL text because a table name cannot be passed as a parameter.
    ''' </summary>
    Function tables() As String
        Return If(RadioButton1.Checked, "materialsetting", "materialsetting2")
    End Function

    ' Fills a combo with the distinct values of a column of the settings table.
    Function load_list(ByVal box As ComboBox, ByVal sql As String) As Boolean
        ' Clearing first keeps values from an earlier quality or design from piling up. Both
        ' @quality and @design are bound on every call from the combos' current text, so this one
        ' function serves the quality, design and colour queries alike. Only the first column of
        ' each result row is used.
        box.Items.Clear()
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
        cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            box.Items.Add(rd.GetString(0))
        End While
        ' Closing the reader frees the shared connection con for the next command.
        rd.Close()
    End Function

    ''' <summary>
    ''' This also runs on RadioButton2.CheckedChanged, which fires whichever radio button is
    ''' clicked, so the quality list is refilled from the newly chosen table.
    ''' </summary>
    Private Sub Editmaterialsetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, RadioButton2.CheckedChanged
        load_list(txtqlty, "select distinct(quality) from " & tables() & " order by quality")
    End Sub

    ''' <summary>
    ''' The selections cascade: a quality refills the designs, a design refills the colours, and a
    ''' colour shows the setting rows.
    ''' </summary>
    Private Sub txtqlty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqlty.SelectedIndexChanged
        load_list(txtdsgn, "select distinct(design) from " & tables() & " where quality=@quality order by design")
    End Sub

    Private Sub txtdsgn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdsgn.SelectedIndexChanged
        load_list(txtcolor, "select distinct(color) from " & tables() & " where quality=@quality and design=@design order by color")
    End Sub

    Function show_Data() As Boolean
        ListView1.Items.Clear()
        Dim cmd As New MySqlCommand("select material,submaterial,quantity,make_color,wastage,persnt,remark from " & tables() & " where quality=@quality and design=@design and color=@color order by material,submaterial", con)
        cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
        cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            Dim itm As ListViewItem = ListView1.Items.Add(rd.GetString(0))
            ' Column 0 is read as a string for the item text. Columns 1 to 6 go through GetValue
            ' and ToString, so numbers and database nulls (as empty text) fit the text-only sub
            ' items.
            For c As Integer = 1 To 6
                itm.SubItems.Add(rd.GetValue(c).ToString())
            Next
        End While
        rd.Close()
    End Function

    ''' <summary>
    ''' This also fires when a colour is picked in txtcolor, so the rows appear without pressing
    ''' Show.
    ''' </summary>
    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click, txtcolor.SelectedIndexChanged
        show_Data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Moving to another row first raises this event with nothing selected; the early exit
        ' leaves the boxes as they were for that moment.
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim itm As ListViewItem = ListView1.SelectedItems(0)
        ' Material and sub material get no editable box. They only identify the row in
        ' row_Command, so this form cannot change them.
        txtqnty.Text = itm.SubItems(2).Text
        txtshade.Text = itm.SubItems(3).Text
        txtwastage.Text = itm.SubItems(4).Text
        txtpersnt.Text = itm.SubItems(5).Text
        txtremrk.Text = itm.SubItems(6).Text
    End Sub

    ' The selected row's own values pick the setting row to change.
    Function row_Command(ByVal sql As String) As MySqlCommand
        Dim itm As ListViewItem = ListView1.SelectedItems(0)
        ' The shade is matched on the value loaded into the list (sub item 3), not on txtshade, so
        ' an update that changes the shade still finds its row. limit 1 makes the statement touch
        ' at most one row when several share all six values. Callers must check that a row is
        ' selected, because SelectedItems(0) throws when none is.
        Dim cmd As New MySqlCommand(sql & " where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and make_color=@oldshade limit 1", con)
        cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
        cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
        cmd.Parameters.AddWithValue("@material", itm.Text)
        cmd.Parameters.AddWithValue("@submaterial", itm.SubItems(1).Text)
        cmd.Parameters.AddWithValue("@oldshade", itm.SubItems(3).Text)
        Return cmd
    End Function

    Private Sub btnupdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        ' Only the quantity box is required; other empty boxes are saved as empty text.
        If ListView1.SelectedItems.Count = 0 Or txtqnty.Text = "" Then
            MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        ' row_Command appends the where clause to this set clause, and the new values are then
        ' added as further parameters, each as the box's text.
        Dim cmd As MySqlCommand = row_Command("update " & tables() & " set quantity=@qnty, make_color=@shade, wastage=@wastage, persnt=@persnt, remark=@remark")
        cmd.Parameters.AddWithValue("@qnty", txtqnty.Text)
        cmd.Parameters.AddWithValue("@shade", txtshade.Text)
        cmd.Parameters.AddWithValue("@wastage", txtwastage.Text)
        cmd.Parameters.AddWithValue("@persnt", txtpersnt.Text)
        cmd.Parameters.AddWithValue("@remark", txtremrk.Text)
        cmd.ExecuteNonQuery()
        ' Reloading shows the saved values and drops the selection, so another update needs the
        ' row picked again.
        show_Data()
        MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("No data selected for delete!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        If MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Sub
        ' The same row lookup serves delete: the statement becomes delete from the table followed
        ' by the where clause and limit 1.
        row_Command("delete from " & tables()).ExecuteNonQuery()
        show_Data()
        MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub
End Class
