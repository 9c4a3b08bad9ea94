Imports MySql.Data.MySqlClient
''' <summary>
''' Corrects or deletes the lines of a placed material order (placematorder by slip number), opened
''' from material_ordr_agnst_req's Edit. A line is found by its slip, item, sub item, lot and colour
''' as loaded.
''' </summary>
Public Class editMaterialOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load fills this list with the distinct slip numbers. Its Text is the slip that show_Data and
    ''' line_Command both filter on.
    ''' </summary>
    Friend WithEvents cmbslip As New ComboBox With {.Location = New Point(80, 12), .Size = New Size(110, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(200, 10), .Size = New Size(80, 27)}
    ''' <summary>
    ''' MultiSelect is off, so SelectedItems(0) is the only selected line. HideSelection off keeps
    ''' that line highlighted while the text boxes have focus.
    ''' </summary>
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(10, 45), .Size = New Size(860, 280), .View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False}
    Friend WithEvents txtlot As New TextBox With {.Location = New Point(10, 355), .Size = New Size(90, 22)}
    Friend WithEvents txtqnty As New TextBox With {.Location = New Point(110, 355), .Size = New Size(90, 22)}
    Friend WithEvents txtcolor As New TextBox With {.Location = New Point(210, 355), .Size = New Size(120, 22)}
    Friend WithEvents txtrate As New TextBox With {.Location = New Point(340, 355), .Size = New Size(90, 22)}
    Friend WithEvents btnupdate As New Button With {.Text = "&Update", .Location = New Point(450, 352), .Size = New Size(85, 28)}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete", .Location = New Point(540, 352), .Size = New Size(85, 28)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(630, 352), .Size = New Size(85, 28)}

    Public Sub New()
        Text = "Edit Material Order"
        ClientSize = New Size(880, 390)
        StartPosition = FormStartPosition.CenterScreen
        ' Header order matches the select list in show_Data, so sub-item k holds select column k:
        ' 3 item, 4 sub item, 5 lot, 6 quantity, 7 colour and 8 rate. The "Supplier" column shows
        ' the id field and "IPO No" shows osno.
        For Each h As String In {"Date", "Supplier", "IPO No", "Item", "Sub Item", "Lot No", "Quantity", "Colour", "Rate", "Category"}
            ListView1.Columns.Add(h, 85)
        Next
        Controls.Add(New Label With {.Text = "Order No", .AutoSize = True, .Location = New Point(10, 15)})
        ' Each caption label is placed at its box's Left, 20 pixels above the box.
        Dim boxes() As TextBox = {txtlot, txtqnty, txtcolor, txtrate}
        Dim names() As String = {"Lot No", "Quantity", "Colour", "Rate"}
        For i As Integer = 0 To boxes.Length - 1
            Controls.Add(New Label With {.Text = names(i), .AutoSize = True, .Location = New Point(boxes(i).Left, 335)})
        Next
        Controls.AddRange(New Control() {cmbslip, btnshow, ListView1, txtlot, txtqnty, txtcolor, txtrate, btnupdate, btndelete, btnclose})
    End Sub

    Private Sub editMaterialOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception is swallowed, so a failed query just leaves the slip list empty, or
        ' holding the slips read before the error.
        Try
            Dim rd As MySqlDataReader = New MySqlCommand("select distinct(slipno) from placematorder order by slipno", con).ExecuteReader()
            While rd.Read()
                cmbslip.Items.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears the list and refills it from the table, so after an update or delete the grid shows
    ''' the stored rows and the old selection is gone. A slip with no rows leaves the list empty.
    ''' </summary>
    Function show_Data() As Boolean
        ListView1.Items.Clear()
        Dim cmd As New MySqlCommand("select odate,id,osno,material,submaterial,lotno,qunatity,color,rate,categery from placematorder where slipno=@slipno", con)
        cmd.Parameters.AddWithValue("@slipno", cmbslip.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            Dim itm As ListViewItem = ListView1.Items.Add(rd.GetString(0))
            For c As Integer = 1 To 9
                ' GetValue(...).ToString is used for columns 1 to 9, so a database null shows as
                ' empty text.
                itm.SubItems.Add(rd.GetValue(c).ToString())
            Next
        End While
        rd.Close()
    End Function

    ''' <summary>
    ''' This handler serves both the Show button and a slip picked from the list. Picking loads the
    ''' slip at once, and Show reloads a slip typed by hand.
    ''' </summary>
    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click, cmbslip.SelectedIndexChanged
        show_Data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Clearing the list in show_Data raises this event with nothing selected, so the early
        ' exit is needed.
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim itm As ListViewItem = ListView1.SelectedItems(0)
        txtlot.Text = itm.SubItems(5).Text
        txtqnty.Text = itm.SubItems(6).Text
        txtcolor.Text = itm.SubItems(7).Text
        txtrate.Text = itm.SubItems(8).Text
    End Sub

    ' The selected line's own values pick the row to change.
    Function line_Command(ByVal sql As String) As MySqlCommand
        ' Callers must check that a line is selected first. The where clause uses the values as
        ' loaded, not the edited boxes, so an update may change the lot and colour and still find
        ' its row.
        Dim itm As ListViewItem = ListView1.SelectedItems(0)
        ' Example: "delete from placematorder" becomes "delete from placematorder where slipno=...
        ' and color=@oldcolor limit 1". The limit makes only one row change even when duplicates
        ' share slip, item, sub item, lot and colour.
        Dim cmd As New MySqlCommand(sql & " where slipno=@slipno and material=@material and submaterial=@submaterial and lotno=@oldlot and color=@oldcolor limit 1", con)
        cmd.Parameters.AddWithValue("@slipno", cmbslip.Text)
        cmd.Parameters.AddWithValue("@material", itm.SubItems(3).Text)
        cmd.Parameters.AddWithValue("@submaterial", itm.SubItems(4).Text)
        cmd.Parameters.AddWithValue("@oldlot", itm.SubItems(5).Text)
        cmd.Parameters.AddWithValue("@oldcolor", itm.SubItems(7).Text)
        Return cmd
    End Function

    Private Sub btnupdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        ' Only quantity is required; lot, colour and rate may be saved blank.
        If ListView1.SelectedItems.Count = 0 Or txtqnty.Text = "" Then
            MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        ' The set parameters are added here and the where parameters in line_Command. All are
        ' named, so the order they are added in does not matter.
        Dim cmd As MySqlCommand = line_Command("update placematorder set lotno=@lotno, qunatity=@qnty, color=@color, rate=@rate")
        cmd.Parameters.AddWithValue("@lotno", txtlot.Text)
        cmd.Parameters.AddWithValue("@qnty", txtqnty.Text)
        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
        cmd.Parameters.AddWithValue("@rate", txtrate.Text)
        cmd.ExecuteNonQuery()
        ' The reload drops the selection, but the boxes keep the text just saved.
        show_Data()
        MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("No data selected for delete!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        If MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Sub
        ' Removes just one row, matched on the selected line's loaded values.
        line_Command("delete from placematorder").ExecuteNonQuery()
        show_Data()
        MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub
End Class
