Imports MySql.Data.MySqlClient
''' <summary>
''' Corrects or deletes the lines of a material purchase bill (purchasematerial by chno) and moves
''' the stock in materials / materials2 by the change. Opened from purchasematerial (Edit) and from
''' Payment_summery, which passes the bill number in purchno.
''' </summary>
Public Class Editpurchasematerials
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label With {.Text = "Bill No", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents cmbbill As New ComboBox With {.Location = New Point(70, 12), .Size = New Size(120, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(200, 11), .Size = New Size(75, 26)}
    ''' <summary>
    ''' Sub items follow the select of show_Data: 0 date, 1 bill, 2 name, 3 material, 4 sub
    ''' material, 5 quantity, 6 rate, 7 GST, 8 total, 9 lot, 10 sno. sno is the key that every
    ''' update and delete uses.
    ''' </summary>
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(12, 45), .Size = New Size(860, 300), .View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False}
    Friend WithEvents txtdat As New TextBox With {.Location = New Point(12, 375), .Size = New Size(90, 22)}
    Friend WithEvents txtmaterial As New TextBox With {.Location = New Point(108, 375), .Size = New Size(140, 22)}
    Friend WithEvents txtsubmat As New TextBox With {.Location = New Point(254, 375), .Size = New Size(160, 22)}
    Friend WithEvents txtqnty As New TextBox With {.Location = New Point(420, 375), .Size = New Size(80, 22)}
    Friend WithEvents txtrate As New TextBox With {.Location = New Point(506, 375), .Size = New Size(80, 22)}
    Friend WithEvents txtgst As New TextBox With {.Location = New Point(592, 375), .Size = New Size(60, 22)}
    Friend WithEvents txtlot As New TextBox With {.Location = New Point(658, 375), .Size = New Size(80, 22)}
    Friend WithEvents btnupdate As New Button With {.Text = "&Update", .Location = New Point(12, 410), .Size = New Size(90, 28)}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete", .Location = New Point(108, 410), .Size = New Size(90, 28)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(204, 410), .Size = New Size(90, 28)}
    ''' <summary>
    ''' indx is the selected list index, or -1 when none is selected. show_Data resets it, and
    ''' update and delete check it.
    ''' </summary>
    Dim indx As Integer = -1

    Public Sub New()
        Text = "Edit Purchase Materials"
        ClientSize = New Size(884, 450)
        StartPosition = FormStartPosition.CenterScreen
        For Each h As String In {"Date", "Bill No", "Name", "Material", "Sub Material", "Quantity", "Rate", "GST %", "Total", "Lot No", "S.No"}
            ListView1.Columns.Add(h, 78)
        Next
        ' boxes and names are paired by index. Each label is placed at y = 355 above its box's
        ' left edge.
        Dim boxes() As TextBox = {txtdat, txtmaterial, txtsubmat, txtqnty, txtrate, txtgst, txtlot}
        Dim names() As String = {"Date", "Material", "Sub Material", "Quantity", "Rate", "GST %", "Lot No"}
        For i As Integer = 0 To boxes.Length - 1
            Controls.Add(New Label With {.Text = names(i), .AutoSize = True, .Location = New Point(boxes(i).Left, 355)})
        Next
        Controls.AddRange(New Control() {Label1, cmbbill, btnshow, ListView1, txtdat, txtmaterial, txtsubmat, txtqnty, txtrate, txtgst, txtlot, btnupdate, btndelete, btnclose})
    End Sub

    Private Sub Editpurchasematerials_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure while listing bills is ignored, leaving the combo with whatever was read. The
        ' form still opens, and a bill number can be typed.
        Try
            Dim rd As MySqlDataReader = New MySqlCommand("select distinct(chno) from purchasematerial order by sno", con).ExecuteReader()
            While rd.Read()
                cmbbill.Items.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
        End Try
        ' purchno comes from Payment_summery; when it is set, that bill is shown at once.
        If purchno <> "" Then
            cmbbill.Text = purchno
            show_Data()
        End If
    End Sub

    Function show_Data() As Boolean
        ListView1.Items.Clear()
        indx = -1
        ' Lines are listed in sno order. The vat column holds the GST percent shown under GST %.
        Dim cmd As New MySqlCommand("select dat,chno,name,material,submaterial,quantity,rate,vat,total,lotno,sno from purchasematerial where chno=@chno order by sno", con)
        cmd.Parameters.AddWithValue("@chno", cmbbill.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            Dim itm As ListViewItem = ListView1.Items.Add(rd.GetString(0))
            For c As Integer = 1 To 10
                itm.SubItems.Add(rd.GetValue(c).ToString())
            Next
        End While
        rd.Close()
    End Function

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click
        show_Data()
    End Sub

    Private Sub cmbbill_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbbill.SelectedIndexChanged
        show_Data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        indx = ListView1.SelectedIndices(0)
        Dim itm As ListViewItem = ListView1.Items(indx)
        txtdat.Text = itm.Text
        txtmaterial.Text = itm.SubItems(3).Text
        txtsubmat.Text = itm.SubItems(4).Text
        txtqnty.Text = itm.SubItems(5).Text
        txtrate.Text = itm.SubItems(6).Text
        txtgst.Text = itm.SubItems(7).Text
        txtlot.Text = itm.SubItems(9).Text
    End Sub

    ''' <summary>Adds qnty (negative to take away) to the stock of an item and of its lot.</summary>
    Function add_stock(ByVal material As String, ByVal submaterial As String, ByVal lot As String, ByVal qnty As Decimal) As Boolean
        ' Both tables are changed by adding to the stored quantity, never by setting it, so paired
        ' calls move stock. For example, minus 50 then plus 60 on the same item leaves it 10
        ' higher. An item with no matching row is not created; the update simply changes nothing.
        Dim cmd As New MySqlCommand("update materials set quantity=quantity+@qnty where material=@material and submaterial=@submaterial", con)
        cmd.Parameters.AddWithValue("@qnty", qnty)
        cmd.Parameters.AddWithValue("@material", material)
        cmd.Parameters.AddWithValue("@submaterial", submaterial)
        cmd.ExecuteNonQuery()
        ' The command is reused: the three earlier parameters stay bound and @lotno is added, so
        ' the lot stock in materials2 moves by the same amount.
        cmd.CommandText = "update materials2 set quantity=quantity+@qnty where material=@material and submaterial=@submaterial and lotno=@lotno"
        cmd.Parameters.AddWithValue("@lotno", lot)
        cmd.ExecuteNonQuery()
    End Function

    Private Sub btnupdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        ' Material and quantity are required. Rate and GST are checked only by the conversions
        ' below.
        If indx < 0 Or txtmaterial.Text = "" Or txtqnty.Text = "" Then
            MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        Try
            Dim itm As ListViewItem = ListView1.Items(indx)
            ' Total is quantity times rate plus GST on that amount; quantity 10 at rate 25 with
            ' GST 12 gives 250 + 30 = 280. A non-numeric or empty quantity, rate or GST makes CDec
            ' throw here, before anything is written, and the Catch shows the error message.
            Dim total As Decimal = CDec(txtqnty.Text) * CDec(txtrate.Text)
            total = total + total * CDec(txtgst.Text) / 100
            Dim cmd As New MySqlCommand("update purchasematerial set dat=@dat, material=@material, submaterial=@submaterial, quantity=@quantity, rate=@rate, vat=@vat, total=@total, lotno=@lotno where sno=@sno", con)
            cmd.Parameters.AddWithValue("@dat", txtdat.Text)
            cmd.Parameters.AddWithValue("@material", txtmaterial.Text)
            cmd.Parameters.AddWithValue("@submaterial", txtsubmat.Text)
            cmd.Parameters.AddWithValue("@quantity", txtqnty.Text)
            cmd.Parameters.AddWithValue("@rate", txtrate.Text)
            cmd.Parameters.AddWithValue("@vat", txtgst.Text)
            cmd.Parameters.AddWithValue("@total", total)
            cmd.Parameters.AddWithValue("@lotno", txtlot.Text)
            ' The line is found by its sno, which has no editable box.
            cmd.Parameters.AddWithValue("@sno", itm.SubItems(10).Text)
            cmd.ExecuteNonQuery()
            ' The old line is first taken back out of stock using the values loaded into the list,
            ' then the edited line is added. A change of quantity, item or lot therefore moves
            ' stock from the old place to the new one. itm still holds the loaded values because
            ' the list is reloaded only afterwards.
            add_stock(itm.SubItems(3).Text, itm.SubItems(4).Text, itm.SubItems(9).Text, -CDec(itm.SubItems(5).Text))
            add_stock(txtmaterial.Text, txtsubmat.Text, txtlot.Text, CDec(txtqnty.Text))
            show_Data()
            MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while update data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If indx < 0 Then
            MsgBox("No data selected for delete!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        If MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Sub
        Dim itm As ListViewItem = ListView1.Items(indx)
        Dim cmd As New MySqlCommand("delete from purchasematerial where sno=@sno", con)
        cmd.Parameters.AddWithValue("@sno", itm.SubItems(10).Text)
        cmd.ExecuteNonQuery()
        ' Deleting a line takes its loaded quantity back out of both the item stock and the lot
        ' stock.
        add_stock(itm.SubItems(3).Text, itm.SubItems(4).Text, itm.SubItems(9).Text, -CDec(itm.SubItems(5).Text))
        ' Reloading resets indx, so the deleted line cannot be used again.
        show_Data()
        MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub

    ' The bill number (and party) passed in must not stay behind for the next screen.
    Private Sub Editpurchasematerials_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        purchno = ""
        purnam = ""
    End Sub
End Class
