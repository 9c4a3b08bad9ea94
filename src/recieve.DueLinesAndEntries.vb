' Fills the receive form's grid with the due lines of one issue slip and keeps the grid's selected
' rows in step with the entry boxes below it. Either lod_data or loadData loads the rows; loadData
' also fills the khap column. Both read the slip's issueorder rows, add quality, design, color,
' size and shape from sheetdetails, look up a collection number, and then hand off to updateQnty.
' updateQnty subtracts quantities already received and drops lines with nothing left due. The code
' shares form-level state (the connection con, the counter i, the selection indexes and the size
' list strsz), so these methods depend on it being reset at each entry, as they do. The key
' handlers move focus through the inputs, and the TextChanged handlers copy typed values into
' fixed columns of every selected row.
Imports MySql.Data.MySqlClient

Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads all issueorder rows of the slip in one query and builds each grid row at the shared
    ''' index i, which must start at 0 because the list was just cleared.
    ''' </summary>
    Public Function lod_data()
        i = 0
        ListView1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim cmd2 As MySqlCommand
        Dim reader As MySqlDataReader
        Dim reader2 As MySqlDataReader
        Dim cmd7 As MySqlCommand
        Dim startbale As New List(Of Integer)
        Dim tnoList As New List(Of Integer)
        startbale.Clear()
        tnoList.Clear()
        Dim ta As Boolean = False
        Dim tw As Integer = 0
        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False
        strsz.Clear()
        chk_found = False
        Dim m As Object
        ' The len code of the first matching row selects one radio button, with "M", "F", "Y", "I"
        ' and "P" each mapped to a different one; any other value, or no row, leaves the current
        ' choice as it is.
        m = "select len from issueorder where osno=@osno and id=@id and slipno=@slipno"
        cmd = New MySqlCommand(m, con)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        reader = cmd.ExecuteReader
        If reader.Read() Then
        chk_found = True
        If reader.GetValue(0) = "M" Then
            RadioButton4.Checked = True
        ElseIf reader.GetValue(0) = "F" Then
            RadioButton3.Checked = True
        ElseIf reader.GetValue(0) = "Y" Then
            RadioButton5.Checked = True
        ElseIf reader.GetValue(0) = "I" Then
            RadioButton6.Checked = True
        ElseIf reader.GetValue(0) = "P" Then
            rbPcs.Checked = True
        End If
        End If
        reader.Close()
        chk_found = False
        tw = 0
        ta = False
        i = 0
        ' Every row takes 18 subitems in a fixed column order that later code reads by position: 1
        ' holds the bale range "a-b" that updateQnty splits, 11 the tno used as a key, 15 the
        ' order sheet and 17 the date used to match received records.
        Dim str As String = "select * from issueorder where id=@id and osno=@osno and slipno=@slipno"
        Dim issueOrderTno As String
        cmd2 = New MySqlCommand(str, con)
        cmd2.Parameters.AddWithValue("@id", txtId.Text)
        cmd2.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd2.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        reader2 = cmd2.ExecuteReader
        Dim z As String
        While reader2.Read()
            If ta = False Then
                ' z is taken from column 7 of the first row only, so column 12 of every row pairs
                ' that first value with the row's own column 8.
                z = CStr(reader2.GetValue(7))
                ta = True
            End If
            issueOrderTno = CStr(reader2.GetValue(8))
            ListView1.Items.Add(reader2.GetString(3))
            ListView1.Items(i).SubItems.Add(reader2.GetString(7) & "-" & reader2.GetString(8))
            ListView1.Items(i).SubItems.Add(" ")
            ListView1.Items(i).SubItems.Add(" ")
            ListView1.Items(i).SubItems.Add(" ")
            ListView1.Items(i).SubItems.Add(reader2.GetString(10))
            ListView1.Items(i).SubItems.Add(" ")
            ListView1.Items(i).SubItems.Add(reader2.GetValue(6))
            ListView1.Items(i).SubItems.Add("0.00")
            ListView1.Items(i).SubItems.Add("0.00")
            ListView1.Items(i).SubItems.Add("---")
            ListView1.Items(i).SubItems.Add(reader2.GetString(4))
            ListView1.Items(i).SubItems.Add(z & "-" & issueOrderTno)
            ListView1.Items(i).SubItems.Add(" ")
            ListView1.Items(i).SubItems.Add(" ")
            ListView1.Items(i).SubItems.Add(txtOrderSheet.Text)
            ListView1.Items(i).SubItems.Add(reader2.GetValue(2))
            ListView1.Items(i).SubItems.Add(reader2.GetValue(9))
            ' The date picker and issue label end up showing the values of the last row read.
            dtpDD.Text = reader2.GetValue(9)
            lblIssueDate.Text = reader2.GetValue(2)
            i = i + 1
        End While
        reader2.Close()
        Dim z1 As New Integer
        z1 = 0
        ' Each row is completed from sheetdetails by its tno in column 11; if several detail rows
        ' match, the last one wins for the grid, while every size read is appended to strsz.
        For z1 = 0 To ListView1.Items.Count - 1
            str = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            cmd7 = New MySqlCommand(str, con)
            cmd7.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd7.Parameters.AddWithValue("@tno", ListView1.Items(z1).SubItems(11).Text)
            Dim reader7 As MySqlDataReader
            reader7 = cmd7.ExecuteReader
            While reader7.Read
                strsz.Add(reader7.GetString(3))
                ListView1.Items(z1).SubItems(2).Text = CStr(reader7.GetValue(0))
                ListView1.Items(z1).SubItems(3).Text = CStr(reader7.GetValue(1))
                ListView1.Items(z1).SubItems(4).Text = reader7.GetString(2)
                ListView1.Items(z1).SubItems(6).Text = reader7.GetString(4)
            End While
            reader7.Close()
        Next

        For i = 0 To ListView1.Items.Count - 1


            ' When quality, design and color match no collection row, Read returns False and
            ' GetValue throws, so the catch leaves column 13 empty instead of stopping the load.
            str = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            Dim cmdcno As MySqlCommand
            Dim readercno As MySqlDataReader
            cmdcno = New MySqlCommand(str, con)
            cmdcno.Parameters.AddWithValue("@quality", ListView1.Items(i).SubItems(2).Text)
            cmdcno.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
            cmdcno.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(4).Text)
            readercno = cmdcno.ExecuteReader
            readercno.Read()
            Try
                ListView1.Items(i).SubItems(13).Text = readercno.GetValue(0)
            Catch ex As Exception
                ListView1.Items(i).SubItems(13).Text = ""
            End Try
            readercno.Close()
        Next
        ' Runs last, after every row has its bale range, date and order sheet filled in, because
        ' updateQnty reads those columns to match received records.
        updateQnty()
    End Function


    ''' <summary>
    ''' Builds the same grid as lod_data, but it queries each (tno, startbale) pair separately, and
    ''' it also fills the khap column from sizesetting.
    ''' </summary>
    Public Function loadData() As Boolean
        i = 0
        ListView1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim cmd1 As MySqlCommand
        Dim reader As MySqlDataReader
        Dim reader1 As MySqlDataReader
        Dim ta As Boolean = False
        Dim tw As Integer = 0
        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False
        strsz.Clear()

        Dim m As Object
        m = "select len from issueorder where osno=@osno and id=@id and slipno=@slipno"
        cmd = New MySqlCommand(m, con)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        reader = cmd.ExecuteReader
        ' When the slip has no row, GetValue throws and the empty catch skips the radio choice;
        ' the reader is closed in Finally on both paths.
        Try
            reader.Read()
            If reader.GetValue(0) = "M" Then
                RadioButton4.Checked = True
            ElseIf reader.GetValue(0) = "F" Then
                RadioButton3.Checked = True
            ElseIf reader.GetValue(0) = "Y" Then
                RadioButton5.Checked = True
            ElseIf reader.GetValue(0) = "I" Then
                RadioButton6.Checked = True
            ElseIf reader.GetValue(0) = "P" Then
                rbPcs.Checked = True
            End If
            reader.Close()
        Catch ex As Exception
        Finally
            reader.Close()
        End Try
        Dim str As Object
        ' All tno and startbale pairs are gathered and reader1 is closed before the detail queries
        ' start, because MySqlClient allows only one open reader on a connection.
        str = "select tno,startbale from issueorder where id=@id and osno=@osno and slipno=@slipno "
        Dim tnoList As New List(Of Integer)
        Dim startbale As New List(Of Integer)
        cmd1 = New MySqlCommand(str, con)
        cmd1.Parameters.AddWithValue("@id", txtId.Text)
        cmd1.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        reader1 = cmd1.ExecuteReader
        While reader1.Read
            tnoList.Add(reader1.GetValue(0))
            startbale.Add(reader1.GetValue(1))
        End While
        reader1.Close()
        For i = 0 To tnoList.Count - 1
            tw = 0
            ta = False
            str = "select * from issueorder where id=@id and osno=@osno and slipno=@slipno and tno=@tno and startbale=@startbale"
            Dim cmd67 As MySqlCommand
            Dim reader67 As MySqlDataReader
            Dim issueOrderTno As String
            cmd67 = New MySqlCommand(str, con)
            cmd67.Parameters.AddWithValue("@id", txtId.Text)
            cmd67.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd67.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            ' Both keys are sent as text, so each detail query returns only the issueorder rows of
            ' one pair.
            cmd67.Parameters.AddWithValue("@tno", CStr(tnoList(i)))
            cmd67.Parameters.AddWithValue("@startbale", CStr(startbale(i)))
            reader67 = cmd67.ExecuteReader
            Dim z As String
            While reader67.Read()
                tw = tw + 1
                If ta = False Then
                    z = CStr(reader67.GetValue(7))
                    ta = True
                End If
                issueOrderTno = CStr(reader67.GetValue(8))
                ListView1.Items.Add(reader67.GetString(3))
                ' The bale range here begins with the startbale from the first query rather than
                ' column 7 of the row; column 11 takes the tno from the same list.
                ListView1.Items(i).SubItems.Add(startbale(i) & "-" & reader67.GetString(8))
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(reader67.GetValue(6))
                ListView1.Items(i).SubItems.Add("0.00")
                ListView1.Items(i).SubItems.Add("0.00")
                ListView1.Items(i).SubItems.Add("---")
                ListView1.Items(i).SubItems.Add(tnoList(i))
                ListView1.Items(i).SubItems.Add(z & "-" & issueOrderTno)
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(txtOrderSheet.Text)
                ListView1.Items(i).SubItems.Add(reader67.GetValue(2))
                ListView1.Items(i).SubItems.Add(reader67.GetValue(9))
            End While
            dtpDD.Text = reader67.GetValue(9)
            lblIssueDate.Text = reader67.GetValue(2)
            reader67.Close()
        Next
        Dim z1 As New Integer
        z1 = 0
        ' z1 moves forward once for each sheetdetails row read, across all tno values, so detail
        ' rows fill grid rows strictly in read order.
        For i = 0 To tnoList.Count - 1
            str = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            Dim cmd2 As MySqlCommand
            Dim reader2 As MySqlDataReader
            cmd2 = New MySqlCommand(str, con)
            cmd2.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd2.Parameters.AddWithValue("@tno", CStr(tnoList(i)))
            reader2 = cmd2.ExecuteReader
            While reader2.Read
                strsz.Add(reader2.GetString(3))
                ListView1.Items(z1).SubItems(2).Text = CStr(reader2.GetValue(0))
                ListView1.Items(z1).SubItems(3).Text = CStr(reader2.GetValue(1))
                ListView1.Items(z1).SubItems(4).Text = reader2.GetString(2)
                ListView1.Items(z1).SubItems(6).Text = reader2.GetString(4)
                z1 = z1 + 1
            End While
            reader2.Close()
        Next
        Dim khapQuery As String
        Dim khapSize As String
        ' strsz holds one size for each detail row read; when it has fewer entries than there are
        ' tno values, Item throws and that row keeps a blank khap.
        For i = 0 To tnoList.Count - 1
            Try
                khapSize = strsz.Item(i)
                khapQuery = "select  distinct(khap) from sizesetting where ms=@ms"
            Catch ex As Exception
                Continue For
            End Try
            Dim cmd3 As MySqlCommand
            Dim reader3 As MySqlDataReader
            cmd3 = New MySqlCommand(khapQuery, con)
            cmd3.Parameters.AddWithValue("@ms", khapSize)
            reader3 = cmd3.ExecuteReader
            While reader3.Read
                ' With several distinct khap values for one size, the last one read is what stays
                ' in column 5.
                ListView1.Items(i).SubItems(5).Text = reader3.GetString(0)
            End While
            reader3.Close()
        Next

        For i = 0 To tnoList.Count - 1

            str = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            Dim cmdcno As MySqlCommand
            Dim readercno As MySqlDataReader
            cmdcno = New MySqlCommand(str, con)
            cmdcno.Parameters.AddWithValue("@quality", ListView1.Items(i).SubItems(2).Text)
            cmdcno.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
            cmdcno.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(4).Text)
            readercno = cmdcno.ExecuteReader
            readercno.Read()
            Try
                ListView1.Items(i).SubItems(13).Text = readercno.GetValue(0)
            Catch ex As Exception
                ListView1.Items(i).SubItems(13).Text = ""
            End Try
            readercno.Close()
        Next
        updateQnty()
    End Function
    ''' <summary>
    ''' Sets each row to the quantity still due by subtracting the received quantities from the
    ''' issued quantity in the row's text, and moves the start of the bale range forward by the
    ''' amount received.
    ''' </summary>
    Public Function updateQnty() As Boolean
        Dim itmlen As Integer = ListView1.Items.Count - 1
        ' The For bound is fixed once at entry, so when rows are removed the check on itmlen is
        ' what keeps the loop from indexing past the shrunken list.
        For i = 0 To itmlen
            If i > itmlen Then
                Exit For
            End If
            Dim tno As String = ListView1.Items(i).SubItems(11).Text
            Dim quantity = ListView1.Items(i).Text
            Dim startBale As String = ListView1.Items(i).SubItems(1).Text
            ' Column 1 must hold exactly "start-end" made of two integers; any other form makes
            ' CInt or arr(1) throw, and there is no handler here.
            Dim arr() As String = startBale.Split("-")
            Dim asta As Integer
            Dim aend As Integer
            asta = CInt(arr(0))
            aend = CInt(arr(1))

            Dim recvQnty As String = ""
            ' With no slip number, received records for the id, order sheet, tno and date are
            ' summed across all slips.
            If txtSlipNo.Text = "" Then
                recvQnty = "select quantity from recieved where id=@id and osno=@osno and tno=@tno and ddat=@ddat"
            Else
                recvQnty = "select quantity from recieved where id=@id and osno=@osno and slipno=@slipno and tno=@tno and ddat=@ddat"
            End If

            Dim totRecievedQnty As Integer
            Dim cmd7 As MySqlCommand
            Dim reader7 As MySqlDataReader
            ' Any failure of the query or the read counts as nothing received, so the line stays
            ' due at its full issued quantity.
            Try
                totRecievedQnty = 0
                cmd7 = New MySqlCommand(recvQnty, con)
                cmd7.Parameters.AddWithValue("@id", txtId.Text)
                cmd7.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                cmd7.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd7.Parameters.AddWithValue("@tno", tno)
                cmd7.Parameters.AddWithValue("@ddat", ListView1.Items(i).SubItems(17).Text)
                reader7 = cmd7.ExecuteReader
                While reader7.Read
                    totRecievedQnty = totRecievedQnty + reader7.GetInt32(0)
                End While
                reader7.Close()
            Catch ex As Exception
                totRecievedQnty = 0
            End Try
            Dim finalQnty As Integer
            ' Example: issued 10, received rows of 3 and 4 give a total of 7, so finalQnty is 3; a
            ' range of "5-14" becomes "12-14", since asta gains 10 - 3 = 7.
            finalQnty = quantity - totRecievedQnty
            asta = asta + (quantity - finalQnty)
            ListView1.Items(i).Text = finalQnty
            ListView1.Items(i).SubItems(1).Text = asta & "-" & aend
            ' Unless CheckBox2 is ticked, lines with nothing left due are removed; i is stepped
            ' back so the row that shifts into this index gets checked on the next pass.
            If CheckBox2.Checked = False Then
                If finalQnty = 0 Or finalQnty < 0 Then
                    ListView1.Items.RemoveAt(i)
                    itmlen -= 1
                    i -= 1
                End If
            End If

        Next

    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FadeClose(Me)
    End Sub

    Private Sub txtPenalty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPenalty.KeyDown
        If e.KeyCode = Keys.Return Then
            txtcno2.Focus()
        End If
    End Sub


    Private Sub txtPenalty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPenalty.KeyPress
        ' Only letters are blocked, so digits, signs and punctuation can still be typed.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the penalty into column 9 of each selected row, and negates it when rbincntv is
    ''' checked.
    ''' </summary>
    Private Sub txtPenalty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged

        Try
            indexes = ListView1.SelectedIndices
            i = 0
            ' i is the form-wide counter, so this loop overwrites whatever value other methods
            ' left in it.
            For Each i In indexes
                If rbincntv.Checked = True Then
                    ' Unary minus turns the text into a number, so "5" is stored as "-5"; text
                    ' that is empty or not numeric throws and ends up in the catch below.
                    ListView1.Items(i).SubItems(9).Text = -txtPenalty.Text
                Else
                    ListView1.Items(i).SubItems(9).Text = txtPenalty.Text
                End If
            Next

        Catch ex As Exception
            'This exception is generated because we select few items of the listview and and then 
            'remove after the selection of items hence they do no longer exist to be selected
        End Try
    End Sub

    Private Sub txtRemarks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        If e.KeyCode = Keys.Return Then
            txtSize.Focus()
        End If
    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ' Every selected row receives the same remarks text, replacing what column 10 held
                ' before.
                ListView1.Items(i).SubItems(10).Text = txtRemarks.Text
            Next

        Catch ex As Exception
            'This exception is generated because we select few items of the listview and and then 
            'remove after the selection of items hence they do no longer exist to be selected
        End Try
    End Sub

    Private Sub txtRecievedWt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRecievedWt.KeyDown
        If e.KeyCode = Keys.Return Then
            txtPenalty.Focus()
        End If
    End Sub
    Private Sub txtRecievedWt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRecievedWt.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the received weight in column 8 of the selected rows, either as typed or split evenly.
    ''' </summary>
    Private Sub txtRecievedWt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecievedWt.TextChanged
        indexes = ListView1.SelectedIndices
        i = 0
        Try
            If RadioButton1.Checked Then
                For Each i In indexes
                    ListView1.Items(i).SubItems(8).Text = txtRecievedWt.Text
                Next
            ElseIf RadioButton2.Checked Then
                ' The split divides by the number of all grid rows, not just the selected ones;
                ' for example, 30 over 3 rows gives 10 on each selected row.
                Dim recievedWt As Decimal = txtRecievedWt.Text / ListView1.Items.Count
                For Each i In indexes
                    ListView1.Items(i).SubItems(8).Text = recievedWt
                Next
            End If
        Catch ex As Exception
            'This exception is generated because we select few items of the listview and and then 
            'remove after the selection of items hence they do no longer exist to be selected
        End Try
    End Sub

    ''' <summary>
    ''' Enter closes the id panel, disables it, and moves on to choosing an order sheet; Escape only
    ''' hides the panel.
    ''' </summary>
    Private Sub listID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listID.KeyDown
        If e.KeyCode = Keys.Return Then
            panelID.Visible = False
            panelID.Enabled = False

            loadOrdersheet()
            panelOrdersheet.Visible = True
        ElseIf e.KeyCode = Keys.Escape Then
            panelID.Visible = False
        End If
    End Sub

    Private Sub listID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listID.SelectedIndexChanged
        Try
            indexes = listID.SelectedIndices
            i = 0
            ' With several rows selected, txtId ends up holding the text of the last index in the
            ' selection.
            For Each i In indexes
                txtId.Text = listID.Items(i).Text
            Next

        Catch ex As Exception
            'This exception is generated because we select few items of the listview and and then 
            'remove after the selection of items hence they do no longer exist to be selected
        End Try
    End Sub

    ''' <summary>
    ''' No Handles clause binds this handler, so it runs only if it is attached with AddHandler;
    ''' Enter and Escape both close the panel and switch the form to receiving mode.
    ''' </summary>
    Private Sub listOrdersheet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Escape Then
            panelOrdersheet.Visible = False
            btnRecieve.Enabled = True
            btnUpdate.Enabled = False
        End If
    End Sub

End Class
