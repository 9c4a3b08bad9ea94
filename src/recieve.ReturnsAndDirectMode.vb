' Lets staff return received carpets against a contractor's slip and switch the form into a direct
' order-sheet mode. lod_slp_Osno fills the order-sheet, quality, design and slip lists from the
' database through the shared connection con, then loads details for the slip or contractor.
' Button4_Click reads current quantities for each selected ListView1 row in a first pass and
' writes them in a second. It lowers quantities in both recieved and sheetdetails, logs the return
' in recieved_ret, and moves the row into ListView2. CheckBox9 toggles direct mode and proposes
' the next bale and serial numbers. The handlers share indexes and i, which none of them declares
' locally.
Imports MySql.Data.MySqlClient
Imports System.Math
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shown only while CheckBox9 is ticked, that is, in direct order-sheet mode.
    ''' </summary>
    Friend WithEvents Pnlissuorder As System.Windows.Forms.Panel
    ''' <summary>
    ''' Filled by cretBaleNo with the same proposed bale number as strtbal.
    ''' </summary>
    Friend WithEvents endbal As System.Windows.Forms.TextBox
    Friend WithEvents strtbal As System.Windows.Forms.TextBox

    Function lod_slp_Osno()
        Dim cmd As New MySqlCommand
        Dim rdr As MySqlDataReader
        Dim str As String
        Try
            If CheckBox9.Checked = False Then
                str = "select distinct(osno) from issueorder where id=@id order by osno"
            Else
                str = "select distinct(osno) from ordersheet order by osno"

                txtOrderSheet.Focus()
            End If
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            rdr = cmd.ExecuteReader
            txtOrderSheet.Items.Clear()
            While rdr.Read()
                txtOrderSheet.Items.Add(rdr.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(rdr.GetString(0))
            End While
            rdr.Close()
        Catch ex As Exception
            ' The reader is closed on failure so that the next ExecuteReader on the same
            ' connection can open, since MySql.Data permits one open reader per connection.
            If rdr IsNot Nothing Then rdr.Close()
        End Try
        ' Quality, design and slip lists, and the detail load, happen only in issue-order mode.
        If CheckBox9.Checked = False Then
            Dim prt
            prt = "select distinct(quality) from isudetails where id=@id order by quality"
            Dim cmd2 As New MySqlCommand(prt, con)
            cmd2.Parameters.AddWithValue("@id", txtId.Text)
            ' ExecuteReader runs outside the Try, so a failing query here propagates to the caller
            ' rather than being swallowed.
            Dim rdr2 As MySqlDataReader = cmd2.ExecuteReader
            txtqlity.Items.Clear()
            Try
                While rdr2.Read()
                    txtqlity.Items.Add(rdr2.GetString(0))
                End While
                rdr2.Close()
            Catch ex As Exception
            Finally
                rdr2.Close()
            End Try

            str = "select distinct(ph) from isudetails where id=@id order by ph"

            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            rdr = cmd.ExecuteReader
            txtdesgn.Items.Clear()
            Try
                While rdr.Read()
                    txtdesgn.Items.Add(rdr.GetString(0))
                    txtdesgn.AutoCompleteCustomSource.Add(rdr.GetString(0))
                End While
                rdr.Close()
            Catch ex As Exception
            Finally
                rdr.Close()
            End Try

            Try
                str = "select distinct(slipno) from issueorder where id=@id order by slipno"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                rdr = cmd.ExecuteReader
                txtSlipNo.Items.Clear()
                While rdr.Read()
                    txtSlipNo.Items.Add(rdr.GetString(0))
                    txtSlipNo.AutoCompleteCustomSource.Add(rdr.GetString(0))
                End While
                rdr.Close()
            Catch ex As Exception
                rdr.Close()
            End Try
            ' An empty slip selects load_infoid; a chosen slip selects load_info.
            If txtSlipNo.Text = "" Then
                load_infoid()
            Else
                load_info()
            End If
        End If
    End Function

    ''' <summary>
    ''' Only letters are blocked; digits, punctuation and symbols still pass, and pasted text is not
    ''' checked.
    ''' </summary>
    Private Sub txtrat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrat.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the typed text into column 18 of every selected ListView1 row, which Button4_Click
    ''' later carries into ListView2. Any error is ignored.
    ''' </summary>
    Private Sub txtrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrat.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).SubItems(18).Text = txtrat.Text

            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same letter filter as txtrat.
    ''' </summary>
    Private Sub txtcomm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcomm.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the typed text into column 19 of every selected row; errors are ignored.
    ''' </summary>
    Private Sub txtcomm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomm.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).SubItems(19).Text = txtcomm.Text

            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' txtrat and txtcomm can be edited only while CheckBox5 is ticked.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            txtrat.Enabled = True
            txtcomm.Enabled = True
        Else
            txtrat.Enabled = False
            txtcomm.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: list not empty, slip, contractor id, challan number. The first failure
    ''' shows its message and stops.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("Please add record in the list.", MsgBoxStyle.Exclamation, "No Record Found")
        ElseIf txtSlipNo.Text = "" Then
            MsgBox("Please select slip no.", MsgBoxStyle.Exclamation, "Select Slip No.")
        ElseIf txtId.Text = "" Then
            MsgBox("Please select id of the contractor.", MsgBoxStyle.Exclamation, "Select Id .")
        ElseIf txtChallanNo.Text = "" Then
            MsgBox("Please enter challan no.", MsgBoxStyle.Exclamation, "Challan No.")
        Else
            ' At least one row must be ticked, yet the rows actually processed below are the
            ' selected ones, not the ticked ones.
            Dim selected As Boolean
            selected = False
            Dim j As Integer = 0
            For j = 0 To ListView1.Items.Count - 1
                If ListView1.Items(j).Checked = True Then
                    selected = True
                    Exit For
                End If
            Next
            If selected = False Then
                MsgBox("Please Tick The Items Which You Want To Update", MsgBoxStyle.Information, "Tick Items")
                Exit Sub
            End If

            selected = False

            If MsgBox("Are you sure to return this Carpet?", MsgBoxStyle.YesNo, "Return Recieved Stock") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' First pass: for each selected row, keyed by its tno in column 13, read the received
            ' quantity for this slip, contractor and order sheet, and the sheetdetails recqnty. No
            ' match leaves 0, and with several matches the last one read wins.
            indexes = ListView1.SelectedIndices
            i = 0
            Dim recqty As Integer = 0
            Dim issueqty As Integer = 0
            ' Values are keyed by ListViewItem rather than index because the second pass removes
            ' rows and shifts indices.
            Dim recqtys As New System.Collections.Generic.Dictionary(Of ListViewItem, Integer)
            Dim issueqtys As New System.Collections.Generic.Dictionary(Of ListViewItem, Integer)
            For Each i In indexes
                recqty = 0
                issueqty = 0
                Dim cmd As New MySqlCommand
                Dim str As String

                str = "select quantity from recieved where slipno=@slipno and id=@id and osno=@osno and  tno=@tno"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmd.Parameters.AddWithValue("@tno", ListView1.Items(i).SubItems(13).Text)
                Dim rdr As MySqlDataReader = cmd.ExecuteReader
                Try
                    While rdr.Read()
                        ' The string is converted implicitly to Integer; text that does not
                        ' convert throws into the empty Catch and keeps the earlier value.
                        recqty = rdr.GetString(0)
                    End While
                Catch ex As Exception
                Finally
                    rdr.Close()
                End Try
                str = "select recqnty from sheetdetails where osno=@osno and  tno=@tno"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmd.Parameters.AddWithValue("@tno", ListView1.Items(i).SubItems(13).Text)
                rdr = cmd.ExecuteReader
                Try
                    While rdr.Read()
                        issueqty = rdr.GetString(0)
                    End While
                Catch ex As Exception
                Finally
                    rdr.Close()
                End Try
                recqtys(ListView1.Items(i)) = recqty
                issueqtys(ListView1.Items(i)) = issueqty

            Next
            ' txtQnty is converted to a number once here and used in the subtractions below. Text
            ' that does not convert stops the return with a message.
            Dim retqty As Integer
            If Not Integer.TryParse(txtQnty.Text, retqty) Then
                MsgBox("Please enter a valid quantity.", MsgBoxStyle.Exclamation, "Check Quantity  ")
                Exit Sub
            End If
            ' The same quantity is checked against every selected row, so one row holding less
            ' aborts the whole return before any update. Example: rows holding 5 and 2 with 3
            ' entered stops here.
            For Each rq As Integer In recqtys.Values
                If retqty > rq Then
                    MsgBox("Quantity is greater than Received Quantity", MsgBoxStyle.Information, "Check Quantity  ")
                    Exit Sub
                End If
            Next

            Dim d As Integer
            i = 0
            ' A copy of the selection is iterated because removing rows from ListView1 changes
            ' SelectedItems during the loop.
            Dim selItems(ListView1.SelectedItems.Count - 1) As ListViewItem
            ListView1.SelectedItems.CopyTo(selItems, 0)
            For Each selItem As ListViewItem In selItems
                ' Index is read fresh for each item, so it reflects any rows removed earlier in
                ' this loop.
                i = selItem.Index
                recqty = recqtys(selItem)
                issueqty = issueqtys(selItem)
                Dim a As String
                If ListView1.Items(i).SubItems(1).Text = "" Then
                    MsgBox("List BaleNo is Empty.")
                    Exit Sub
                End If

                ' Example: 5 received and 3 returned leaves 2.
                Dim netrecqty As Integer = recqty - retqty
                Try
                    ' The computed number is put into the SQL text; the key values are bound as
                    ' parameters.
                    a = "update recieved set quantity=" & netrecqty & " where slipno=@slipno and id=@id and osno=@osno and  tno=@tno"
                    Dim cmd As New MySqlCommand(a, con)
                    cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cmd.Parameters.AddWithValue("@id", txtId.Text)
                    cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                    cmd.Parameters.AddWithValue("@tno", ListView1.Items(i).SubItems(13).Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Error")
                    Exit Sub
                End Try
                Try
                    ' Subtraction binds tighter than &, so the arithmetic happens before joining.
                    ' Example: recqnty 10 with 3 returned writes 7.
                    a = "update sheetdetails set recqnty=" & issueqty - retqty & " where  osno=@osno and  tno=@tno"
                    Dim cmd As New MySqlCommand(a, con)
                    cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                    cmd.Parameters.AddWithValue("@tno", ListView1.Items(i).SubItems(13).Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Error")
                    a = "update recieved set quantity=" & recqty & " where slipno=@slipno and id=@id and osno=@osno and  tno=@tno"
                    Dim cmd As New MySqlCommand(a, con)
                    cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cmd.Parameters.AddWithValue("@id", txtId.Text)
                    cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                    cmd.Parameters.AddWithValue("@tno", ListView1.Items(i).SubItems(13).Text)
                    cmd.ExecuteNonQuery()
                    Exit Sub
                End Try

                Dim nowdate As String
                nowdate = Format(Date.Today, "dd/MM/yyyy")
                ' The insert has no column list, so the 14 values must follow the table's column
                ' order. Today's date is inlined as dd/MM/yyyy text.
                a = "insert into recieved_ret values(@id, @osno, @slipno, @baleno,@tno,@item17,@challan, @qty, @item9, @item10, @item8, @item5, '" & nowdate & "', @item11)"

                Dim cmd1 As New MySqlCommand(a, con)
                cmd1.Parameters.AddWithValue("@id", txtId.Text)
                cmd1.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd1.Parameters.AddWithValue("@baleno", ListView1.Items(i).SubItems(1).Text)
                cmd1.Parameters.AddWithValue("@tno", ListView1.Items(i).SubItems(13).Text)
                cmd1.Parameters.AddWithValue("@item17", ListView1.Items(i).SubItems(17).Text)
                cmd1.Parameters.AddWithValue("@challan", txtChallanNo.Text)
                ' The logged quantity is the quantity returned from txtQnty.
                cmd1.Parameters.AddWithValue("@qty", retqty)
                cmd1.Parameters.AddWithValue("@item9", ListView1.Items(i).SubItems(9).Text)
                cmd1.Parameters.AddWithValue("@item10", ListView1.Items(i).SubItems(10).Text)
                cmd1.Parameters.AddWithValue("@item8", ListView1.Items(i).SubItems(8).Text)
                cmd1.Parameters.AddWithValue("@item5", ListView1.Items(i).SubItems(5).Text)
                cmd1.Parameters.AddWithValue("@item11", ListView1.Items(i).SubItems(11).Text)
                ' A failure here is not caught, even though both quantity updates for this row are
                ' already written.
                cmd1.ExecuteNonQuery()
                MsgBox("carpet Returned Successfully")

                ' d is the count before adding, so it is the index of the new ListView2 row.
                d = ListView2.Items.Count
                ' ListView2 columns: returned quantity, ListView1 columns 1 to 12, 17, 14, 15, 7
                ' again, slip number, 18 and 19.
                ListView2.Items.Add(txtQnty.Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(1).Text)

                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(2).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(3).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(4).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(5).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(6).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(7).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(8).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(9).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(10).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(11).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(12).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(17).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(14).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(15).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(7).Text)
                ListView2.Items(d).SubItems.Add(txtSlipNo.Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(18).Text)
                ListView2.Items(d).SubItems.Add(ListView1.Items(i).SubItems(19).Text)


                ' Scans for the row at index i and removes it, which has the same effect as
                ' RemoveAt(i).
                For j = 0 To ListView1.Items.Count - 1
                    If j = i Then
                        ListView1.Items.RemoveAt(j)
                        Exit For

                    End If
                Next
            Next
        End If
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Ticking switches to direct mode: the order panel shows, Button1, btnRecieve and CheckBox1
    ''' are disabled, and CheckBox2, 4 and 6 are hidden. It then proposes a bale number, a serial
    ''' from the current order sheet text, and reloads the order sheet list. Unticking restores
    ''' these controls but leaves the proposed numbers in place.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If CheckBox9.Checked = True Then
            Pnlissuorder.Visible = True
            Button1.Enabled = False
            btnRecieve.Enabled = False
            CheckBox1.Enabled = False
            CheckBox2.Visible = False
            CheckBox4.Visible = False
            CheckBox6.Visible = False
            RadioButton5.Checked = True
            txtSlipNo.Focus()

            ' cmplt_tno reads txtOrderSheet.Text as it stands before lodosno runs.
            cretBaleNo()
            cmplt_tno()
            lodosno()

        Else
            CheckBox1.Enabled = True
            CheckBox2.Visible = True
            CheckBox4.Visible = True
            CheckBox6.Visible = True
            Pnlissuorder.Visible = False
            Button1.Enabled = True
            btnRecieve.Enabled = True
            RadioButton5.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Proposes the next serial as the highest tno returned for the order sheet plus one. Example:
    ''' rows 1, 3, 2 give 4. No rows give 1, and a value that does not convert gives 1.
    ''' </summary>
    Function cmplt_tno() As Boolean

        Dim cmd As MySqlCommand
        Dim str As String
        Dim tno As Integer = 0
        str = "select distinct(tno) from sheetdetails where osno= @osno"

        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        Dim rdr As MySqlDataReader
        ' ExecuteReader is outside the Try, so a failing query is not caught here.
        rdr = cmd.ExecuteReader
        Try
            While rdr.Read
                tno = Math.Max(tno, CInt(rdr.GetString(0)))
            End While
            rdr.Close()
        Catch ex As Exception
            rdr.Close()
            ' Any unconvertible or null tno discards maxima already found, so the proposal falls
            ' back to 1.
            tno = 0

        End Try
        ' Assigned through implicit conversion to text. The function sets no return value, so it
        ' returns False.
        txttno.Text = tno + 1

    End Function

    ''' <summary>
    ''' Proposes the next bale as the highest numeric endbale of all sheet details plus one, across
    ''' every order sheet. Start and end both get this value. Example: 120 gives 121. With no rows
    ''' the result is 1.
    ''' </summary>
    Function cretBaleNo() As Boolean

        Dim sb As Integer = 0

        Dim cmd As MySqlCommand
        Dim str
        ' Reads endbale from every order sheet, not only the selected one.
        str = "select endbale from sheetdetails"
        cmd = New MySqlCommand(str, con)
        Dim rdr As MySqlDataReader = cmd.ExecuteReader
        Try
            While rdr.Read()
                ' Non-numeric values are skipped rather than resetting the maximum. Numeric text
                ' with decimals is rounded on conversion, so 12.7 counts as 13.
                If IsNumeric(rdr.GetString(0)) AndAlso CInt(rdr.GetString(0)) > sb Then sb = rdr.GetString(0)
            End While
            rdr.Close()
        Catch ex As Exception

        Finally
            ' Closes the reader even after a mid-loop error, such as a null endbale, keeping the
            ' maximum read so far.
            rdr.Close()
        End Try
        Dim newstartbale As Integer = sb + 1

        strtbal.Text = newstartbale
        endbal.Text = newstartbale

    End Function

    ''' <summary>
    ''' Enter moves focus on to txtcno.
    ''' </summary>
    Private Sub txtpenolty2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpenolty2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcno.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Blocks letters only, the same filter as txtrat and txtcomm.
    ''' </summary>
    Private Sub txtpenolty2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpenolty2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
