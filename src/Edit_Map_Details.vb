' Edits, deletes and renames challan records in one of four tables (wasrec, finiss, finiss2 or
' finrec) through the connection con. The table is chosen by RadioButton1, RadioButton3 and
' RadioButton4, and finrec is used when none of them is checked. Choosing a challan in cmbchno
' fills listview1 through lodchno. Selecting a list row copies its cells into the edit boxes and
' leaves that row's index in the field i. update_data, delete_data and delete_dataal then read i
' together with the boxes, and each of them refreshes the list afterwards. Every query opens a
' reader on con, so each reader is closed before the next command runs.
Imports MySql.Data.MySqlClient
Public Class Edit_Map_Details
    ''' <summary>
    ''' The index collection from the last selection in listview1; it is only read inside
    ''' listview1_SelectedIndexChanged.
    ''' </summary>
    Private index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Loop variable of the selection handler. After that loop it keeps the last selected row
    ''' index, which update_data, delete_data and delete_dataal use to read the row's old values;
    ''' before any selection it is 0.
    ''' </summary>
    Dim i As Integer
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads the rate for the current txtcno from strerec, knotrec and bindrec into three boxes.
    ''' Each loop keeps the last row's rate, and each reader is closed before the next command
    ''' because con can hold only one open reader.
    ''' </summary>
    Public Function lodfinishing()
        Dim rdr As MySqlDataReader
        Dim sratsh As String
        Dim srat As String
        Dim cmd As MySqlCommand
        sratsh = "select rate from strerec where cno=@cno"
        cmd = New MySqlCommand(sratsh, con)
        cmd.Parameters.AddWithValue("@cno", txtcno.Text)
        rdr = cmd.ExecuteReader
        Try
            While rdr.Read
                srat = rdr.GetString(0)
            End While
            txtstreching.Text = srat
            rdr.Close()
        Catch ex As Exception
            rdr.Close()
        End Try
        sratsh = "select rate from knotrec where cno=@cno"
        cmd = New MySqlCommand(sratsh, con)
        cmd.Parameters.AddWithValue("@cno", txtcno.Text)
        rdr = cmd.ExecuteReader
        Try
            While rdr.Read
                srat = rdr.GetString(0)
            End While
            txtknoting.Text = srat
            rdr.Close()
        Catch ex As Exception
            rdr.Close()
        End Try
        sratsh = "select rate from bindrec where cno=@cno"
        cmd = New MySqlCommand(sratsh, con)
        cmd.Parameters.AddWithValue("@cno", txtcno.Text)
        rdr = cmd.ExecuteReader
        Try
            While rdr.Read
                srat = rdr.GetString(0)
            End While
            txtbinding.Text = srat
            rdr.Close()
        Catch ex As Exception
            rdr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills listview1 with the rows of the chosen table for the challan in cmbchno. The column
    ''' order built here is what listview1_SelectedIndexChanged reads back: item text from column 0,
    ''' then columns 5, 6, 15, 8, 9, 10 and 17, then two extra cells that depend on the table.
    ''' </summary>
    Public Function lodchno() As Boolean
        ' The message does not stop the method, so the query still runs with an empty challan.
        If cmbchno.Text = "" Then
            MsgBox("Please select Challan No")
        End If
        listview1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim rdr As MySqlDataReader
        Dim j As Integer = 0
        Dim s As String
        If RadioButton1.Checked = True Then
            s = "select * from wasrec where gpno=@gpno"
        ElseIf RadioButton3.Checked = True Then
            s = "select * from finiss where gpno=@gpno"
        ElseIf RadioButton4.Checked = True Then
            s = "select * from finiss2 where gpno=@gpno"
        Else
            s = "select * from finrec where gpno=@gpno"
        End If
        cmd = New MySqlCommand(s, con)
        cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
        rdr = cmd.ExecuteReader
        ' j tracks the index of the item being filled so that SubItems can be added to it by
        ' position.
        While rdr.Read
            Try
                listview1.Items.Add(rdr.GetString(0))
                listview1.Items(j).SubItems.Add(rdr.GetString(5))
                listview1.Items(j).SubItems.Add(rdr.GetString(6))
                listview1.Items(j).SubItems.Add(rdr.GetString(15))
                listview1.Items(j).SubItems.Add(rdr.GetString(8))
                listview1.Items(j).SubItems.Add(rdr.GetString(9))
                listview1.Items(j).SubItems.Add(rdr.GetString(10))
                listview1.Items(j).SubItems.Add(rdr.GetString(17))
                ' For finiss the two extra cells come from columns 11 and 13. Those cells later
                ' fill txtremark and txtamt.
                If RadioButton3.Checked = True Then
                    Try
                        listview1.Items(j).SubItems.Add(rdr.GetString(11))
                        listview1.Items(j).SubItems.Add(rdr.GetString(13))
                    Catch ex As Exception
                        listview1.Items(j).SubItems.Add("-")
                        listview1.Items(j).SubItems.Add("-")
                    End Try
                Else
                    ' For the other tables the extra cells are column 2 and "-". Column 2 then
                    ' lands in txtremark and, because the finiss check fails, in cmbname too.
                    Try
                        listview1.Items(j).SubItems.Add(rdr.GetString(2))
                        listview1.Items(j).SubItems.Add("-")
                    Catch ex As Exception
                        listview1.Items(j).SubItems.Add("-")
                        listview1.Items(j).SubItems.Add("-")
                    End Try
                End If
                j = j + 1
            Catch ex As Exception
                j = listview1.Items.Count
            End Try
        End While
        rdr.Close()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        lodchno()
    End Sub

    ''' <summary>
    ''' Rebuilds the challan dropdown and its autocomplete source from the distinct gpno values of
    ''' the chosen table, in gpno order.
    ''' </summary>
    Public Function load_chno() As Boolean
        ' Any failure leaves the list as far as it got and shows a message.
        Dim rdr As MySqlDataReader = Nothing
        Try
            ' Only Items is cleared; AutoCompleteCustomSource keeps adding entries on every
            ' reload, so repeated values can pile up there.
            cmbchno.Items.Clear()
            Dim s As String
            If RadioButton1.Checked = True Then
                s = "select distinct(gpno) from wasrec order by gpno"
            ElseIf RadioButton3.Checked = True Then
                s = "select distinct(gpno) from finiss order by gpno"
            ElseIf RadioButton4.Checked = True Then
                s = "select distinct(gpno) from finiss2 order by gpno"
            Else
                s = "select distinct(gpno) from finrec order by gpno"
            End If
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(s, con)
            rdr = cmd.ExecuteReader
            While rdr.Read
                cmbchno.Items.Add(rdr.GetString(0))
                cmbchno.AutoCompleteCustomSource.Add(rdr.GetString(0))
            End While
            rdr.Close()
        Catch ex As Exception
            If rdr IsNot Nothing Then rdr.Close()
            MsgBox("Error while loading Challan No", MsgBoxStyle.Information, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Copies the id of the chosen challan's rows into cmbname and txtnewnam, keeping the last
    ''' row's id when there are several, and then fills the list. The reader is closed before
    ''' lodchno runs because lodchno opens its own reader on the same connection.
    ''' </summary>
    Private Sub cmbchno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbchno.SelectedIndexChanged
        Dim cmd As MySqlCommand
        Dim rdr As MySqlDataReader
        Dim s As String
        If RadioButton1.Checked = True Then
            s = "select id from wasrec where gpno=@gpno"
        ElseIf RadioButton3.Checked = True Then
            s = "select id from finiss where gpno=@gpno"
        ElseIf RadioButton4.Checked = True Then
            s = "select id from finiss2 where gpno=@gpno"
        Else
            s = "select id from finrec where gpno=@gpno"
        End If
        cmd = New MySqlCommand(s, con)
        cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
        rdr = cmd.ExecuteReader
        Try
            While rdr.Read
                cmbname.Text = rdr.GetString(0)
                txtnewnam.Text = rdr.GetString(0)
            End While
            rdr.Close()
            lodchno()
        Catch ex As Exception
            rdr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' mkbil takes precedence over mkbilFin. Checking a radio button here runs its CheckedChanged
    ''' handler before load_chno fills the dropdown for that table.
    ''' </summary>
    Private Sub Edit_Map_Details_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mkbil Then
            RadioButton3.Checked = True
        ElseIf mkbilFin Then
            RadioButton4.Checked = True
        End If

        load_chno()
    End Sub

    ''' <summary>
    ''' Copies the selected row's cells into the edit boxes in the order lodchno built them. It
    ''' leaves the field i at the selected index, which the update and delete methods depend on.
    ''' </summary>
    Private Sub listview1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listview1.SelectedIndexChanged
        index = listview1.SelectedIndices
        For Each i In index
            txtdate.Text = listview1.Items(i).Text
            txtqulty.Text = listview1.Items(i).SubItems(1).Text
            txtdesign.Text = listview1.Items(i).SubItems(2).Text
            txtcolor.Text = listview1.Items(i).SubItems(3).Text
            txtsiz.Text = listview1.Items(i).SubItems(4).Text
            txtqntity.Text = listview1.Items(i).SubItems(5).Text
            txtrat.Text = listview1.Items(i).SubItems(6).Text
            txtcno.Text = listview1.Items(i).SubItems(7).Text
            ' TextBox1 receives the same value as txtcno. clear_Data does not reset either of
            ' them.
            TextBox1.Text = listview1.Items(i).SubItems(7).Text
            txtremark.Text = listview1.Items(i).SubItems(8).Text
            If RadioButton3.Checked = False Then
                ' For finiss, cell 8 holds a remark rather than a name, so cmbname keeps the value
                ' set from the challan.
                cmbname.Text = listview1.Items(i).SubItems(8).Text
            End If
            ' A row built with fewer cells has no cell 9, so the failure is ignored and txtamt
            ' keeps its previous text.
            Try
                txtamt.Text = listview1.Items(i).SubItems(9).Text
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Deletes one row of the chosen table. The row is matched by challan, txtcno, the size in list
    ''' row i and cmbname. A row with the same number is then removed from the cno table.
    ''' </summary>
    Public Function delete_data() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Blank fileds")
            Exit Function
        End If
        ' Or evaluates both sides, which is harmless here because both sides are plain text
        ' comparisons.
        If cmbchno.Text = Nothing Or cmbname.Text = Nothing Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Blank fileds")
            Exit Function
        End If
        If MsgBox("Are you sure to delete record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Function
        End If
        Try
            Dim sql, sql1 As String
            Dim cmd1 As MySqlCommand
            If RadioButton1.Checked = True Then
                sql = "delete from wasrec where gpno=@gpno and cno = @cno and siz = @siz and id = @id"
            ElseIf RadioButton3.Checked = True Then
                ' finiss and finiss2 store the number in sno, so the same @cno parameter is
                ' compared against that column instead.
                sql = "delete from finiss where gpno=@gpno and sno = @cno and siz = @siz and id = @id"
            ElseIf RadioButton4.Checked = True Then
                sql = "delete from finiss2 where gpno=@gpno and sno = @cno and siz = @siz and id = @id"
            Else
                sql = "delete from finrec where gpno=@gpno and cno = @cno and siz = @siz and id = @id"
            End If
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
            cmd.Parameters.AddWithValue("@cno", txtcno.Text)
            cmd.Parameters.AddWithValue("@siz", listview1.Items(i).SubItems(4).Text)
            cmd.Parameters.AddWithValue("@id", cmbname.Text)
            cmd.ExecuteNonQuery()
            ' A failure of the cno delete is ignored, so the main delete still reports success.
            Try
                sql1 = "delete from cno where cno = @cno"
                cmd1 = New MySqlCommand(sql1, con)
                cmd1.Parameters.AddWithValue("@cno", txtcno.Text)
                cmd1.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            MsgBox("Record Deleted successfully", MsgBoxStyle.Information, "Deleted")
            clear_Data()
            lodchno()
        Catch ex As Exception
            MsgBox("Error while Delete data", MsgBoxStyle.Information, "Deleted")
        End Try
    End Function
    ''' <summary>
    ''' For wasrec and finrec, this deletes every row of the challan. For finiss and finiss2 the SQL
    ''' also requires id, number and the date, quality, design, colour and size from list row i, so
    ''' only that row goes.
    ''' </summary>
    Public Function delete_dataal() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Blank fileds")
            Exit Function
        End If
        If cmbchno.Text = Nothing Or cmbname.Text = Nothing Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Blank fileds")
            Exit Function
        End If
        If MsgBox("Are you sure to delete All records", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Function
        End If
        Try
            Dim sql As String
            If RadioButton1.Checked = True Then
                sql = "delete from wasrec where gpno=@gpno"
            ElseIf RadioButton3.Checked = True Then
                sql = "delete from finiss where gpno=@gpno and id = @id and sno = @cno and dat = @dat and qulty = @qulty and design = @design and color = @color and siz = @siz"
            ElseIf RadioButton4.Checked = True Then
                sql = "delete from finiss2 where gpno=@gpno and id = @id and sno = @cno and dat = @dat and qulty = @qulty and design = @design and color = @color and siz = @siz"
            Else
                sql = "delete from finrec where gpno=@gpno"
            End If
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
            ' The extra parameters are added only for finiss and finiss2, the two statements whose
            ' SQL names them.
            If RadioButton1.Checked = False And (RadioButton3.Checked = True Or RadioButton4.Checked = True) Then
                cmd.Parameters.AddWithValue("@id", cmbname.Text)
                cmd.Parameters.AddWithValue("@cno", txtcno.Text)
                cmd.Parameters.AddWithValue("@dat", listview1.Items(i).Text)
                cmd.Parameters.AddWithValue("@qulty", listview1.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@design", listview1.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@color", listview1.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@siz", listview1.Items(i).SubItems(4).Text)
            End If
            cmd.ExecuteNonQuery()
            MsgBox("Record Deleted successfully", MsgBoxStyle.Information, "Deleted")
            clear_Data()
            lodchno()
        Catch ex As Exception
            MsgBox("Error while Delete data", MsgBoxStyle.Information, "Deleted")
        End Try
    End Function
    ''' <summary>
    ''' Writes the edit boxes back to the row that was selected. The WHERE clause uses the list
    ''' row's old date, quality or colour, so the row is still found after those boxes have been
    ''' edited.
    ''' </summary>
    Public Function update_data() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Blank fileds")
            Exit Function
        End If
        If cmbchno.Text = Nothing Then
            MsgBox("Please Add Challan No fields!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Blank fileds")
            Exit Function
        End If
        Dim sql As String
        Dim cmd As MySqlCommand
        ' Example: "12.50" becomes 12.5 and is passed as a Decimal, while "abc" or an empty box
        ' stops here.
        Dim rat As New Decimal
        ' Converted before the command is built; empty or non-numeric text stops here and no row
        ' is changed.
        If Not Decimal.TryParse(txtrat.Text, rat) Then
            MsgBox("Please enter a valid Rate", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Blank fileds")
            Exit Function
        End If
        If RadioButton1.Checked = True Then
            ' wasrec and finrec find the row by challan, id, S.No and the old colour; finiss and
            ' finiss2 by challan, id, sno, old date and old quality. For those two the colour box
            ' is written to deldt. Quantity, amount and remarks are written only for finiss (pcs,
            ' issqnt, remarks).
            sql = "update wasrec set dat=@dat,qulty=@qulty,design=@design,color=@color,siz=@siz,rate=@rate where gpno = @gpno and id = @id and cno = @cno and color = @oldcolor"
        ElseIf RadioButton3.Checked = True Then
            sql = "update finiss set dat=@dat,qulty=@qulty,design=@design,deldt=@color,siz=@siz,rate=@rate,remarks=@remarks,pcs=@pcs,issqnt=@issqnt where gpno = @gpno and id = @id and sno = @cno and dat = @olddat and qulty = @oldqulty"
        ElseIf RadioButton4.Checked = True Then
            sql = "update finiss2 set dat=@dat,qulty=@qulty,design=@design,deldt=@color,siz=@siz,rate=@rate where gpno = @gpno and id = @id and sno = @cno and dat = @olddat and qulty = @oldqulty"
        Else
            sql = "update finrec set dat=@dat,qulty=@qulty,design=@design,color=@color,siz=@siz,rate=@rate where gpno = @gpno and id = @id and cno = @cno and color = @oldcolor"
        End If


        ' All parameters are added for every table. A statement that does not name a parameter
        ' leaves it unused; for example @pcs and @issqnt matter only for finiss.
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@dat", txtdate.Text)
        cmd.Parameters.AddWithValue("@qulty", txtqulty.Text)
        cmd.Parameters.AddWithValue("@design", txtdesign.Text)
        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
        cmd.Parameters.AddWithValue("@siz", txtsiz.Text)
        cmd.Parameters.AddWithValue("@rate", rat)
        cmd.Parameters.AddWithValue("@remarks", txtremark.Text)
        cmd.Parameters.AddWithValue("@pcs", txtqntity.Text)
        ' txtamt holds cell 9 of the list row, which is a real value only for finiss and "-" for
        ' the other tables.
        cmd.Parameters.AddWithValue("@issqnt", txtamt.Text)
        cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
        cmd.Parameters.AddWithValue("@id", cmbname.Text)
        cmd.Parameters.AddWithValue("@cno", txtcno.Text)
        cmd.Parameters.AddWithValue("@olddat", listview1.Items(i).Text)
        cmd.Parameters.AddWithValue("@oldqulty", listview1.Items(i).SubItems(1).Text)
        cmd.Parameters.AddWithValue("@oldcolor", listview1.Items(i).SubItems(3).Text)
        ' There is no Try here, so a database error is not caught inside this method.
        cmd.ExecuteNonQuery()
        MsgBox("Record updated successfully", MsgBoxStyle.Information, "Updated")
        ' The list is reloaded after clearing, so the old values for the next edit come from a
        ' fresh row selection.
        clear_Data()
        lodchno()


    End Function
    ''' <summary>
    ''' Clears only the row fields. txtcno, cmbname, txtamt and TextBox1 keep their values, so the
    ''' challan name and number stay ready for the next action.
    ''' </summary>
    Public Function clear_Data() As Boolean
        txtqulty.Text = ""
        txtdesign.Text = ""
        txtdate.Text = ""
        txtcolor.Text = ""
        txtsiz.Text = ""
        txtrat.Text = ""
        txtqntity.Text = ""
        txtremark.Text = ""

    End Function

    ''' <summary>
    ''' Chooses the action from the checkboxes, in the order bill number, date, name, then a plain
    ''' row update. The checkbox handlers keep at most one box checked. The challan list is reloaded
    ''' after every path that passes the name check, even when the user answers No, because a bill
    ''' number change alters the gpno values in the dropdown.
    ''' </summary>
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        If cmbname.Text = "" Then
            MsgBox("Please Enter Name ")
            cmbname.Focus()
            Exit Sub
        End If
        If CheckBox1.Checked = True Then
            If MsgBox("Are you sure to update Bill No ? ", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then
                Exit Sub
            End If
            Call edit_billno()
        ElseIf CheckBox2.Checked = True Then
            If MsgBox("Are you sure to update Date ? ", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then
                Exit Sub
            End If
            Call edit_Date()
        ElseIf CheckBox3.Checked = True Then
            If MsgBox("Are you sure to update Name ? ", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then
                Exit Sub
            End If
            Call edit_nam()
        Else
            If MsgBox("Are you sure to update Weaving Data ? ", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then
                Exit Sub
            End If
            update_data()
        End If
        load_chno()
    End Sub
    ''' <summary>
    ''' Moves every row of the chosen challan and name to the bill number in TextBox3 with a single
    ''' UPDATE. Because the statement is not limited to one row, all that name's rows on the challan
    ''' change together.
    ''' </summary>
    Sub edit_billno()
        If cmbname.Text = "" Then
            MsgBox("Please select Name from the list.")
            cmbname.Focus()
            Exit Sub
        End If
        If TextBox3.Text = "" Then
            MsgBox("Enter new Bill No.")
            TextBox3.Focus()
            Exit Sub
        End If
        If cmbchno.Text = "" Then
            MsgBox("Please select Challan No from the list.")
            cmbchno.Focus()
            Exit Sub
        End If
        Try
            Dim sql As String
            If RadioButton1.Checked = True Then
                sql = "update wasrec set gpno =@newgpno where gpno=@gpno and id=@id"
            ElseIf RadioButton3.Checked = True Then
                sql = "update finiss set gpno =@newgpno where gpno=@gpno and id=@id"
            ElseIf RadioButton4.Checked = True Then
                sql = "update finiss2 set gpno =@newgpno where gpno=@gpno and id=@id"
            Else
                sql = "update finrec set gpno =@newgpno where gpno=@gpno and id=@id"
            End If
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@newgpno", TextBox3.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
            cmd.Parameters.AddWithValue("@id", cmbname.Text)
            cmd.ExecuteNonQuery()
            TextBox3.Text = ""
            MsgBox("Bill No Updated.")
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the date in TextBox2 on every row of the chosen challan and name, with the text stored
    ''' as typed.
    ''' </summary>
    Sub edit_Date()
        If TextBox2.Text = "" Then
            MsgBox("Please Enter new Date.")
            TextBox2.Focus()
            Exit Sub
        End If
        If cmbchno.Text = "" Then
            MsgBox("Please Select Bill No.")
            cmbchno.Focus()
            Exit Sub
        End If
        If cmbname.Text = "" Then
            MsgBox("Please select Name from the list.")
            cmbname.Focus()
            Exit Sub
        End If
        Try
            Dim sql As String
            If RadioButton1.Checked = True Then
                sql = "update wasrec set dat=@dat where gpno =@gpno and id =@id"
            ElseIf RadioButton3.Checked = True Then
                sql = "update finiss set dat=@dat where gpno =@gpno and id =@id"
            ElseIf RadioButton4.Checked = True Then
                sql = "update finiss2 set dat=@dat where gpno =@gpno and id =@id"
            Else
                sql = "update finrec set dat=@dat where gpno =@gpno and id =@id"
            End If
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@dat", TextBox2.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
            cmd.Parameters.AddWithValue("@id", cmbname.Text)
            cmd.ExecuteNonQuery()
            TextBox2.Text = ""
            MsgBox("Date Updated.")
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try
    End Sub

    ''' <summary>
    ''' Renames the id from cmbname to txtnewnam on every row of the chosen challan. txtnewnam is
    ''' prefilled with the current id when a challan is chosen, so it must be edited before this
    ''' does anything visible.
    ''' </summary>
    Sub edit_nam()
        If txtnewnam.Text = "" Then
            MsgBox("Please Enter new Name.")
            txtnewnam.Focus()
            Exit Sub
        End If
        If cmbchno.Text = "" Then
            MsgBox("Please Select Challan No.")
            cmbchno.Focus()
            Exit Sub
        End If
        If cmbname.Text = "" Then
            MsgBox("Please select Name ")
            cmbname.Focus()
            Exit Sub
        End If
        Try
            Dim sql As String
            If RadioButton1.Checked = True Then
                sql = "update wasrec set id =@newid where gpno =@gpno and id =@id"
            ElseIf RadioButton3.Checked = True Then
                sql = "update finiss set id =@newid where gpno =@gpno and id =@id"
            ElseIf RadioButton4.Checked = True Then
                sql = "update finiss2 set id =@newid where gpno =@gpno and id =@id"
            Else
                sql = "update finrec set id =@newid where gpno =@gpno and id =@id"
            End If
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@newid", txtnewnam.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbchno.Text)
            cmd.Parameters.AddWithValue("@id", cmbname.Text)
            cmd.ExecuteNonQuery()
            txtnewnam.Text = ""
            MsgBox("Date Updated.")
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try
    End Sub


    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        delete_data()
    End Sub

    ''' <summary>
    ''' Clears the list and reloads the challans whenever RadioButton1 changes state, in either
    ''' direction, so the dropdown follows the newly chosen table.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        listview1.Items.Clear()

        If RadioButton1.Checked = True Then
            RadioButton1.Visible = True
            RadioButton2.Visible = False
            RadioButton3.Visible = False
            RadioButton4.Visible = False
            Label1.Text = "Edit Weaving Receive"
        Else
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton3.Visible = False
            Label1.Text = "Edit "
        End If
        load_chno()
    End Sub

    ''' <summary>
    ''' Reloading on every state change of RadioButton2 also covers moving into or out of the finrec
    ''' case.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        load_chno()
    End Sub

    Private Sub cmbname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbname.TextChanged

    End Sub

    ''' <summary>
    ''' The three checkboxes act as one exclusive choice. Unchecking the others runs their handlers,
    ''' which hide their input boxes, so only the field for the chosen edit is visible.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Label5.Visible = True
            TextBox3.Visible = True
            CheckBox2.Checked = False
            CheckBox3.Checked = False
        Else
            Label5.Visible = False
            TextBox3.Visible = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Label6.Visible = True
            TextBox2.Visible = True
            CheckBox1.Checked = False
            CheckBox3.Checked = False
        Else
            Label6.Visible = False
            TextBox2.Visible = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Label8.Visible = True
            txtnewnam.Visible = True
            CheckBox1.Checked = False
            CheckBox2.Checked = False
        Else
            Label8.Visible = False
            txtnewnam.Visible = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        delete_dataal()
    End Sub

    ''' <summary>
    ''' Only clears the list and changes visibility and the title. The challan dropdown is reloaded
    ''' when RadioButton1 or RadioButton2 changes state, or at form load.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = True
            Label1.Text = "Edit Sale Bill"
        Else
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton3.Visible = False
            Label1.Text = "Edit Weaving Receive"
        End If
        listview1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Same pattern as RadioButton3 for finiss2. Unchecking it shows RadioButton1 and RadioButton2
    ''' again and sets the title back to weaving receive.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = False
            RadioButton4.Visible = True
            Label1.Text = "Edit Finishing Bill"
        Else
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton3.Visible = False
            RadioButton4.Visible = False
            Label1.Text = "Edit Weaving Receive"
        End If
        listview1.Items.Clear()

    End Sub
End Class
