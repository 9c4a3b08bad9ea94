' Handles the receiving form's side work: deleting received carpets and reversing their stock
' records, moving selected rows from ListView1 to ListView2, building a range string from strlc,
' and looking up slip numbers, ids and order sheets from issueorder. Every query runs on the
' shared connection con, and each reader is closed before the next command runs on it. ListView1
' rows are read by fixed column positions: the quantity is the item text, subitem 1 is the bale
' and subitem 15 is the order sheet. The slip box feeds the id and order sheet boxes. The
' form-level i and indexes are shared by the selection handlers and the delete loops.
Imports MySql.Data.MySqlClient

Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both are declared WithEvents so the Handles clauses below can attach to them.
    ''' </summary>
    Friend WithEvents rbincntv As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Holds the range string that auto_lc builds, in the form "letter number-letter number".
    ''' </summary>
    Dim STORE_LC As String
    ''' <summary>
    ''' Splits strlc at a dash. For each side it collects every digit into one number and keeps the
    ''' last non-space, non-digit character as the letter, then adds strqnty to each number. txtLcno
    ''' is cleared, but the result goes only into STORE_LC.
    ''' </summary>
    Function auto_lc()
        txtLcno.Text = ""


        Dim loop1, loop2 As Integer
        Dim ss1, ss2 As String

        Dim tempstring As String
        Dim unique As String = ""
        tempstring = 0


        Dim intLoopCounter As Integer       ' hold the loop counter
        Dim intStringLength As Integer      ' hold the search string's length


        ' Initialize our variables
        intStringLength = Len(strlc)

        For intLoopCounter = 1 To intStringLength Step 1

            ' Each dash in strlc starts a fresh parse of both sides, so the last dash decides ss1
            ' and ss2.
            If Mid(strlc, intLoopCounter, 1) = "-" Then

                For loop1 = 1 To intLoopCounter - 1 Step 1

                    If IsNumeric(Mid(strlc, loop1, 1)) = True Then

                        ' tempstring is a String, so this relies on implicit conversion to build
                        ' the number digit by digit: with "1" and then "2", it goes 0 to 1 to 12.
                        tempstring = tempstring * 10 + Mid(strlc, loop1, 1)

                    Else
                        ' Digits are gathered wherever they sit, so "A1B2" gives the number 12
                        ' with the letter "B".
                        If Not Mid(strlc, loop1, 1) = " " Then
                            unique = Mid(strlc, loop1, 1)
                        End If
                    End If


                Next
                ss1 = unique + " " + CStr(tempstring + strqnty)

                ss2 = ""

                ' Reset so the right-hand number does not carry the left-hand digits.
                tempstring = 0


                For loop2 = intLoopCounter + 1 To intStringLength Step 1

                    If IsNumeric(Mid(strlc, loop2, 1)) = True Then

                        tempstring = tempstring * 10 + Mid(strlc, loop2, 1)

                    Else
                        If Not Mid(strlc, loop2, 1) = " " Then
                            ss2 = Mid(strlc, loop2, 1)

                        End If
                    End If


                Next

                ss2 = ss2 + " " + CStr(tempstring + strqnty)

            End If

        Next

        ' If strlc has no dash, ss1 and ss2 are never assigned before this join.
        STORE_LC = ss1 + "-" + ss2

    End Function
    ''' <summary>
    ''' Copies every selected ListView1 row into ListView2 with a fixed column mapping, then removes
    ''' those rows from ListView1, so each row ends up in only one list.
    ''' </summary>
    Function AddListForreceive() As Boolean

        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1 Step 1
            Dim j As Integer
            ' The count is taken before the Add, so j is the index of the row being added.
            j = ListView2.Items.Count
            If ListView1.Items(i).Selected = True Then
                ListView2.Items.Add(ListView1.Items(i).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(1).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(2).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(3).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(4).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(5).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(6).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(7).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(8).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(9).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(10).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(11).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(12).Text)
                ' From here the columns are reordered to 17, 14, 15, 21, 20, 18, 19. Source
                ' subitems 13 and 16 are not copied.
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(17).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(14).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(15).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(21).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(20).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(18).Text)
                ListView2.Items(j).SubItems.Add(ListView1.Items(i).SubItems(19).Text)
            End If
        Next

        Dim i2 As Integer
        For i2 = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items(i2).Selected = True Then
                ' The loop runs from the end, so each RemoveAt shifts only rows it has already read.
                ListView1.Items.RemoveAt(i2)
            End If
        Next


    End Function
    ''' <summary>
    ''' Runs auto_lc, which only refreshes STORE_LC and the cleared txtLcno.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        auto_lc()
    End Sub

    Private Sub txtLcno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the print form closes, so Focus runs only after that.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim frm As New CarpetReceiptPrint()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    ''' <summary>
    ''' CheckBox1 shows only while RadioButton4 fires; RadioButton3 and RadioButton5 hide it again.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        CheckBox1.Visible = True
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        CheckBox1.Visible = False
    End Sub
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        CheckBox1.Visible = False
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub listOrdersheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Hides the lookup panel and refills txtOrderSheet with the distinct order sheets matching the
    ''' current id and slip number.
    ''' </summary>
    Private Sub listOrdersheet_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listOrdersheet.DoubleClick
        panelOrdersheet.Visible = False

        Dim cmd As MySqlCommand
        Dim sql As Object
        sql = "select Distinct(osno) from Issueorder where id=@id and slipno=@slipno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim reader As MySqlDataReader
        ' ExecuteReader runs outside the Try, so a query failure propagates to the caller instead
        ' of being caught.
        reader = cmd.ExecuteReader
        txtOrderSheet.Items.Clear()

        ' The reader must be closed before any other command uses con, which holds only one open
        ' reader at a time.
        Try
            While reader.Read
                txtOrderSheet.Items.Add(reader.GetValue(0))
            End While
            reader.Close()

        Catch ex As Exception
            reader.Close()
        Finally
            reader.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Enter or Escape closes the panel and leaves the form ready for a new receive rather than an
    ''' update.
    ''' </summary>
    Private Sub listOrdersheet_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listOrdersheet.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            panelOrdersheet.Visible = False
            btnRecieve.Enabled = True
            btnUpdate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected row's slip number (subitem 1) into txtSlipNo. It then lists subitem 2 of
    ''' every row that shares that slip. For rows (S1,O1), (S2,O2), (S1,O3), selecting the first
    ''' gives O1 and O3.
    ''' </summary>
    Private Sub listOrdersheet_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listOrdersheet.SelectedIndexChanged

        Try
            indexes = listOrdersheet.SelectedIndices
            i = 0

            ' i and indexes are form-level fields, not locals.
            For Each i In indexes
                txtSlipNo.Text = listOrdersheet.Items(i).SubItems(1).Text
                txtOrderSheet.Items.Clear()
                For j As Integer = 0 To listOrdersheet.Items.Count - 1 Step 1
                    If listOrdersheet.Items(j).SubItems(1).Text = listOrdersheet.Items(i).SubItems(1).Text Then
                        txtOrderSheet.Items.Add(listOrdersheet.Items(j).SubItems(2).Text)
                    End If
                Next
            Next
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rbincntv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbincntv.CheckedChanged
        If rbincntv.Checked = True Then
            Try
                indexes = ListView1.SelectedIndices
                i = 0

                ' The empty loop only leaves i at the last selected index. With nothing selected,
                ' i stays 0 and row 0 is changed. An empty list throws, and the Catch swallows it.
                For Each i In indexes
                Next
                ListView1.Items(i).SubItems(10).Text = "Incentive Pay"

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes every checked ListView1 row in two passes. The first pass lowers the received
    ''' quantity on the order sheet and deletes the recieved row. The second pass deletes each bale
    ''' number in the row's range from carpetno, rawstock, finishedstock and trackbale.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim flag As Boolean = False
        Dim n As Integer = 0

        For n = 0 To ListView1.Items.Count - 1 Step 1

            If ListView1.Items(n).Checked = True Then

                flag = True
                Exit For
            End If

        Next
        ' Stops with a prompt when no row is checked; the scan exits at the first checked row.
        If flag = False Then
            MsgBox("Please Tick The Items Which You Want To Delete", MsgBoxStyle.Information, "Tick Items")
        Else
            flag = False
            ' YesNo can only return Yes or No, so anything but No goes ahead.
            If MsgBox("Are you sure to Delete This Carpet?", MsgBoxStyle.YesNo, "Delete Data") = MsgBoxResult.No Then
                Exit Sub
            End If
            Try
                Dim COM2 As New MySqlCommand
                Dim str1 As String
                Dim qnty_rec, tno As Integer
                qnty_rec = 0
                tno = 0
                ' i here is the form-level field shared with the selection handlers.
                For i = 0 To ListView1.Items.Count - 1 Step 1
                    If ListView1.Items(i).Checked = True Then
                        qnty_rec = 0
                        tno = 0
                        str1 = "select distinct(tno) from recieved  where osno=@osno and challan=@challan"
                        COM2 = New MySqlCommand(str1, con)
                        COM2.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                        COM2.Parameters.AddWithValue("@challan", txtChallanNo.Text)
                        Dim reader As MySqlDataReader
                        reader = COM2.ExecuteReader
                        While reader.Read
                            ' If several rows match, the last tno read wins; if none match, tno
                            ' stays 0.
                            tno = reader.GetString(0)

                        End While
                        reader.Close()
                        str1 = "select distinct(recqnty) from sheetdetails where osno=@osno and tno=@tno  "
                        COM2 = New MySqlCommand(str1, con)
                        COM2.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                        COM2.Parameters.AddWithValue("@tno", CStr(tno))
                        reader = COM2.ExecuteReader
                        While reader.Read
                            qnty_rec = reader.GetString(0)

                        End While
                        reader.Close()
                        ' The stored received quantity drops by this row's quantity: recqnty 10
                        ' with a row quantity of 3 is written back as 7.
                        qnty_rec = qnty_rec - ListView1.Items(i).Text

                        Dim sql As Object
                        sql = "update sheetdetails set recqnty=@recqnty where osno=@osno and tno=@tno"
                        Dim COM3 As New MySqlCommand(sql, con)
                        COM3.Parameters.AddWithValue("@recqnty", CStr(qnty_rec))
                        COM3.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                        COM3.Parameters.AddWithValue("@tno", CStr(tno))
                        COM3.ExecuteNonQuery()

                        Dim sql3 As String
                        ' Removes every recieved row with this bale text, on any challan.
                        sql3 = "delete from recieved where  baleno=@baleno"
                        COM2 = New MySqlCommand(sql3, con)
                        COM2.Parameters.AddWithValue("@baleno", ListView1.Items(i).SubItems(1).Text)
                        COM2.ExecuteNonQuery()
                    End If

                Next
                ' Runs after all the recieved deletes and quantity updates are done.
                For i = 0 To ListView1.Items.Count - 1 Step 1
                    If ListView1.Items(i).Checked = True Then
                        Try
                            ' seprateBale fills int_firstBal, char_firstBal and int_secondBal from
                            ' the bale text, which sets the range to walk.
                            seprateBale(ListView1.Items(i).SubItems(1).Text)
                            Dim balE As Integer = int_firstBal
                            Dim balChar As String = char_firstBal
                            Dim balLast As Integer = int_secondBal
                            ' Trim drops the space when the prefix is empty, matching the joined
                            ' form built at the end of each pass.
                            Dim str As String = Trim(balChar & " " & balE)
                            ' With prefix "A", start 5 and end 7, this deletes "A 5", "A 6" and "A
                            ' 7".
                            While balE <= balLast
                                ' A failed delete skips the rest of the deletes for that number,
                                ' but the walk still moves on to the next number.
                                Try


                                    Dim sql3 As String
                                    sql3 = "delete from carpetno where  carpetno=@bale"

                                    COM2 = New MySqlCommand(sql3, con)
                                    COM2.Parameters.AddWithValue("@bale", str)
                                    COM2.ExecuteNonQuery()

                                    sql3 = "delete from rawstock where  baleno=@bale"

                                    COM2 = New MySqlCommand(sql3, con)
                                    COM2.Parameters.AddWithValue("@bale", str)
                                    COM2.ExecuteNonQuery()

                                    sql3 = "delete from finishedstock where  baleno=@bale"

                                    COM2 = New MySqlCommand(sql3, con)
                                    COM2.Parameters.AddWithValue("@bale", str)
                                    COM2.ExecuteNonQuery()

                                    sql3 = "delete from trackbale where  orignial=@bale"

                                    COM2 = New MySqlCommand(sql3, con)
                                    COM2.Parameters.AddWithValue("@bale", str)
                                    COM2.ExecuteNonQuery()
                                Catch ex As Exception

                                End Try
                                balE = balE + 1
                                If balChar = "" Then
                                    str = balChar & "" & balE
                                Else
                                    str = balChar & " " & balE
                                End If
                            End While
                        Catch ex As Exception

                        End Try

                    End If

                Next
                ' Runs only if nothing above threw, and then clears all of ListView1, not only the
                ' checked rows.
                MsgBox("Data Deleted Successfully.", MsgBoxStyle.Information, "Data Deleted")
                ListView1.Items.Clear()

            Catch ex As Exception

            End Try


        End If
    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub rbPcs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lblOsNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Enter with CheckBox9 unchecked loads ids and order sheets for the typed slip, then runs
    ''' load_infoid; otherwise it only moves focus to txtId.
    ''' </summary>
    Private Sub txtSlipNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSlipNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckBox9.Checked = False Then
                lod_id_Osno()
                load_infoid()
            Else
                txtId.Focus()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Fills txtSlipNo with every distinct slip number in order, then loads the order sheets for
    ''' the slip currently in txtSlipNo.
    ''' </summary>
    Function lodSlipno()
        Dim sql As String
        Dim Com As New MySqlCommand
        Dim READER As MySqlDataReader
        Try
            sql = "select distinct(slipno) from issueorder order by slipno"
            Com = New MySqlCommand(sql, con)
            READER = Com.ExecuteReader
            txtSlipNo.Items.Clear()

            While READER.Read

                txtSlipNo.Items.Add(READER.GetString(0))
                ' Slip numbers also go into txtOrderSheet's autocomplete list. The list is never
                ' cleared, so repeated calls add the values again.
                txtOrderSheet.AutoCompleteCustomSource.Add(READER.GetString(0))

            End While
            READER.Close()
        Catch ex As Exception
            READER.Close()
        End Try
        Try
            sql = "select distinct(osno),id from issueorder where slipno=@slipno order by osno"
            Com = New MySqlCommand(sql, con)
            Com.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            READER = Com.ExecuteReader
            txtId.Text = ""
            txtOrderSheet.Items.Clear()
            While READER.Read
                txtOrderSheet.Items.Add(READER.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(READER.GetString(0))
                ' Each row overwrites txtId, so it ends up holding the id of the last order sheet.
                txtId.Text = READER.GetString(1)
            End While

            READER.Close()

        Catch ex As Exception
            READER.Close()

        End Try
    End Function
    ''' <summary>
    ''' Loads the ids and order sheets for the current slip into txtId and txtOrderSheet. Only
    ''' txtOrderSheet's items are cleared first, so txtId keeps the ids from earlier calls.
    ''' </summary>
    Function lod_id_Osno()
        Dim sql As String
        Dim Com As New MySqlCommand
        Dim x As Integer = 0
        Dim READER As MySqlDataReader
        Try
            sql = "select distinct(osno),id from issueorder where slipno=@slipno order by osno"
            Com = New MySqlCommand(sql, con)
            Com.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            READER = Com.ExecuteReader
            txtOrderSheet.Items.Clear()
            While READER.Read
                ' x is reset to 0 on every row, so txtId.Text is set each time and ends with the
                ' last row's id.
                If x = 0 Then
                    txtId.Text = READER.GetString(1)
                End If
                x = 0

                ' An id is added once per order sheet, so two sheets with id 7 add 7 twice.
                txtId.Items.Add(READER.GetString(1))

                txtId.AutoCompleteCustomSource.Add(READER.GetString(1))

                txtOrderSheet.Items.Add(READER.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(READER.GetString(0))

            End While
            READER.Close()
        Catch ex As Exception
            READER.Close()
        End Try
    End Function
End Class
