Imports MySql.Data.MySqlClient
''' <summary>
''' Corrects or deletes the carpets of a carpet purchase bill (purchase by challan) and the stock row
''' of each carpet (rawstock / finishedstock / tempstock by baleno). Opened from Purchasecarpet (Edit)
''' and from Payment_summery, which passes the challan in purchno.
''' </summary>
Public Class Editpurchasecarpet
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label With {.Text = "Challan No", .Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents cmbchallan As New ComboBox With {.Location = New Point(85, 12), .Size = New Size(120, 24)}
    Friend WithEvents btnshow As New Button With {.Text = "&Show", .Location = New Point(215, 11), .Size = New Size(75, 26)}
    ''' <summary>
    ''' Sub items hold the sixteen columns of purchase in table order. Index 3 holds the value
    ''' matched as baleno in every update and delete below.
    ''' </summary>
    Friend WithEvents ListView1 As New ListView With {.Location = New Point(12, 45), .Size = New Size(960, 300), .View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False}
    Friend WithEvents txtdat As New TextBox
    Friend WithEvents txtnameid As New TextBox
    Friend WithEvents txtquality As New TextBox
    Friend WithEvents txtdesign As New TextBox
    Friend WithEvents txtsiz As New TextBox
    Friend WithEvents txtcolor As New TextBox
    Friend WithEvents txtrate As New TextBox
    Friend WithEvents txtunit As New TextBox
    Friend WithEvents txtpanelty As New TextBox
    Friend WithEvents txtshape As New TextBox
    Friend WithEvents txtweight As New TextBox
    Friend WithEvents btnupdate As New Button With {.Text = "&Update", .Location = New Point(12, 410), .Size = New Size(90, 28)}
    Friend WithEvents btndelete As New Button With {.Text = "&Delete", .Location = New Point(108, 410), .Size = New Size(90, 28)}
    Friend WithEvents btnclose As New Button With {.Text = "&Close", .Location = New Point(204, 410), .Size = New Size(90, 28)}
    ''' <summary>
    ''' indx is the list index of the selected carpet, or -1 when none is selected. show_Data resets
    ''' it because a reload replaces every item, and update and delete refuse to run while it is -1.
    ''' </summary>
    Dim indx As Integer = -1

    Public Sub New()
        Text = "Edit Purchase Carpet"
        ClientSize = New Size(984, 450)
        StartPosition = FormStartPosition.CenterScreen
        ' Columns in the order of the purchase table.
        For Each h As String In {"Order No", "Date", "Challan", CarpetName, "Name", "Quality", "Design", "Size", "Color", "Rate", "Unit", "Penalty", "Shape", "Address", "Weight", "Y.Code"}
            ListView1.Columns.Add(h, 60)
        Next
        ' The eleven boxes are laid out in one row, 86 pixels apart from x = 12, so the last one,
        ' Weight (i = 10), starts at 872. Each label sits at y = 355 above its box. Both arrays
        ' must stay paired by index.
        Dim boxes() As TextBox = {txtdat, txtnameid, txtquality, txtdesign, txtsiz, txtcolor, txtrate, txtunit, txtpanelty, txtshape, txtweight}
        Dim names() As String = {"Date", "Name", "Quality", "Design", "Size", "Color", "Rate", "Unit", "Penalty", "Shape", "Weight"}
        For i As Integer = 0 To boxes.Length - 1
            boxes(i).Location = New Point(12 + i * 86, 375)
            boxes(i).Size = New Size(80, 22)
            Controls.Add(New Label With {.Text = names(i), .AutoSize = True, .Location = New Point(boxes(i).Left, 355)})
        Next
        Controls.AddRange(boxes)
        Controls.AddRange(New Control() {Label1, cmbchallan, btnshow, ListView1, btnupdate, btndelete, btnclose})
    End Sub

    Private Sub Editpurchasecarpet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each challan in purchase is offered once, in challan order.
        Dim rd As MySqlDataReader = New MySqlCommand("select distinct(challan) from purchase order by challan", con).ExecuteReader()
        While rd.Read()
            cmbchallan.Items.Add(rd.GetString(0))
        End While
        rd.Close()
        ' purchno is set by Payment_summery before it opens this form. When it is set, that bill
        ' is shown straight away without pressing Show.
        If purchno <> "" Then
            cmbchallan.Text = purchno
            show_Data()
        End If
    End Sub

    Function show_Data() As Boolean
        ListView1.Items.Clear()
        indx = -1
        ' select * ties the list to the table's column order. Columns 0 to 15 are read, so the
        ' table needs at least sixteen columns and the header list must follow the same order.
        Dim cmd As New MySqlCommand("select * from purchase where challan=@challan", con)
        cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader()
        While rd.Read()
            Dim itm As ListViewItem = ListView1.Items.Add(rd.GetString(0))
            For c As Integer = 1 To 15
                ' GetValue and ToString turn numbers, dates and nulls into text, with nulls as
                ' empty text.
                itm.SubItems.Add(rd.GetValue(c).ToString())
            Next
        End While
        rd.Close()
    End Function

    Private Sub btnshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnshow.Click
        show_Data()
    End Sub

    ''' <summary>
    ''' Picking a challan from the list loads it at once; a typed challan needs Show.
    ''' </summary>
    Private Sub cmbchallan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbchallan.SelectedIndexChanged
        show_Data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        indx = ListView1.SelectedIndices(0)
        Dim itm As ListViewItem = ListView1.Items(indx)
        ' boxes and cols are paired by index: date from column 1, name from 4, and quality through
        ' shape from 5 to 12. Columns 2, 3, 13 and 15 get no box. Weight comes from column 14,
        ' outside the loop.
        Dim boxes() As TextBox = {txtdat, txtnameid, txtquality, txtdesign, txtsiz, txtcolor, txtrate, txtunit, txtpanelty, txtshape}
        Dim cols() As Integer = {1, 4, 5, 6, 7, 8, 9, 10, 11, 12}
        For i As Integer = 0 To boxes.Length - 1
            boxes(i).Text = itm.SubItems(cols(i)).Text
        Next
        txtweight.Text = itm.SubItems(14).Text
    End Sub

    Private Sub btnupdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        ' Quality and size are required, and indx < 0 means no carpet is selected.
        If indx < 0 Or txtquality.Text = "" Or txtsiz.Text = "" Then
            MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        Try
            ' The value in column 3 is read from the list as loaded, so it still identifies the
            ' row whatever the boxes now hold.
            Dim baleno As String = ListView1.Items(indx).SubItems(3).Text
            Dim cmd As New MySqlCommand("update purchase set dat=@dat, sid=@sid, quality=@quality, design=@design, siz=@siz, color=@color, rate=@rate, len=@len, remarks=@remarks, shape=@shape, weight=@weight where baleno=@baleno", con)
            cmd.Parameters.AddWithValue("@dat", txtdat.Text)
            cmd.Parameters.AddWithValue("@sid", txtnameid.Text)
            cmd.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd.Parameters.AddWithValue("@siz", txtsiz.Text)
            cmd.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd.Parameters.AddWithValue("@rate", txtrate.Text)
            ' The Unit box is written to the len column and the Penalty box to remarks.
            cmd.Parameters.AddWithValue("@len", txtunit.Text)
            cmd.Parameters.AddWithValue("@remarks", txtpanelty.Text)
            cmd.Parameters.AddWithValue("@shape", txtshape.Text)
            cmd.Parameters.AddWithValue("@weight", txtweight.Text)
            cmd.Parameters.AddWithValue("@baleno", baleno)
            cmd.ExecuteNonQuery()
            ' The same command is reused for each stock table with all its parameters still bound.
            ' Only quality, design, size, colour, shape and len are copied, and a stock table with
            ' no row for this baleno is left unchanged.
            For Each stock As String In {"rawstock", "finishedstock", "tempstock"}
                cmd.CommandText = "update " & stock & " set quality=@quality, design=@design, siz=@siz, color=@color, shape=@shape, len=@len where baleno=@baleno"
                cmd.ExecuteNonQuery()
            Next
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
        ' The purchase row is removed first, then the row with the same baleno in each stock
        ' table, so the carpet leaves stock together with its bill line.
        Dim cmd As New MySqlCommand("delete from purchase where baleno=@baleno", con)
        cmd.Parameters.AddWithValue("@baleno", ListView1.Items(indx).SubItems(3).Text)
        cmd.ExecuteNonQuery()
        For Each stock As String In {"rawstock", "finishedstock", "tempstock"}
            cmd.CommandText = "delete from " & stock & " where baleno=@baleno"
            cmd.ExecuteNonQuery()
        Next
        ' Reloading resets indx to -1, so the deleted row cannot be targeted again.
        show_Data()
        MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub

    ' The challan passed in must not stay behind for the next screen (Purchasecarpet's Edit sets none).
    Private Sub Editpurchasecarpet_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        purchno = ""
    End Sub
End Class
