Imports MySql.Data.MySqlClient
''' <summary>
''' Lets a user browse and edit the received-goods rows of one challan in table dyngrec2 or dyngrec,
''' with RadioButton1 choosing the table for every query. Choosing a challan number fills in the
''' name, Button1 loads that challan's rows into listview1, and selecting a row copies its columns
''' into the text boxes for editing. Update and delete act on the first selected row and adjust the
''' matching materials quantity, then reload the list through loaddata_list and clear the boxes.
''' Button17 switches the update and delete buttons on after a login whose user type is ADMIN. All
''' commands run on the connection con.
''' </summary>
Public Class EDIT_DYG_REC

    ''' <summary>
    ''' Set by the list's selection handler. The For Each loop there reuses the field i, which
    ''' update_dyng and delete_data later overwrite with the first selected index before building
    ''' their commands.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    Dim i As Integer

    Private Sub EDIT_DYG_REC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        load_chno()
    End Sub
    ''' <summary>
    ''' Refills the challan combo with each distinct chno of the table chosen by RadioButton1. It
    ''' runs on load and whenever either radio button changes, so the list always follows the
    ''' current table. Any database error is swallowed and leaves the combo empty.
    ''' </summary>
    Function load_chno() As Boolean
        Try
            Dim query_chno As String
            cmbchno.Items.Clear()
            If RadioButton1.Checked Then
                query_chno = "select distinct(chno) from dyngrec2"

            Else
                query_chno = "select distinct(chno) from dyngrec"
            End If

            Dim cmd As New MySqlCommand(query_chno, con)
            Dim excuteredr As MySqlDataReader = cmd.ExecuteReader
            ' Each chno goes both into the drop-down items and into the auto-complete source, so
            ' typed input is suggested from the same values.
            While excuteredr.Read()
                cmbchno.Items.Add(excuteredr.GetString(0))
                cmbchno.AutoCompleteCustomSource.Add(excuteredr.GetString(0))
            End While
            excuteredr.Close()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Looks up the dyrname for the chosen challan in the current table. If several rows share that
    ''' chno, cmbname ends up holding the last name read.
    ''' </summary>
    Private Sub cmbchno_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbchno.SelectedIndexChanged
        Dim obj As MySqlDataReader = Nothing
        Try
            Dim query_name As String
            If RadioButton1.Checked Then
                query_name = "select dyrname from dyngrec2 where chno=@chno"
            Else
                query_name = "select dyrname from dyngrec where chno=@chno"

            End If

            Dim cmd As New MySqlCommand(query_name, con)
            cmd.Parameters.AddWithValue("@chno", cmbchno.Text)
            obj = cmd.ExecuteReader
            While obj.Read()
                cmbname.Text = obj.GetString(0)
                cmbname.AutoCompleteCustomSource.Add(obj.GetString(0))
            End While
            obj.Close()
        Catch ex As Exception
            ' The reader may still be open when the failure happens mid-read. It is closed here so
            ' the shared connection can run the next command.
            If obj IsNot Nothing AndAlso Not obj.IsClosed Then obj.Close()
            cmbname.Text = ""
            MsgBox("Error while loading name", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim query As String
        ' In Visual Basic, comparing a string to Nothing with = is also true for an empty string,
        ' so blank combo text fails this check too.
        If cmbchno.Text = Nothing Or cmbname.Text = Nothing Then
            MsgBox("Please enter challan no, name")

        Else
            ' Row counter that mirrors the index of the ListView item just added. The subitems are
            ' attached through Items(value), so it must rise exactly once per row.
            Dim value As Integer = 0
            listview1.Items.Clear()
            If RadioButton1.Checked = True Then
                query = "select item,color,dat,recweight,balweight,loss,rate from dyngrec2 where chno=@chno and dyrname=@dyrname"
            Else
                query = "select item,color,dat,recweight,balweight,loss,rate from dyngrec where chno=@chno and dyrname=@dyrname"

            End If

            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@chno", cmbchno.Text)
            cmd.Parameters.AddWithValue("@dyrname", cmbname.Text)
            Dim excuteredr As MySqlDataReader = cmd.ExecuteReader
            Try
                ' Columns map to the list as 0 item, 1 color, 2 dat, 3 recweight, 4 balweight, 5
                ' loss, 6 rate. The selection, update and delete code all depend on this order.
                While excuteredr.Read()
                    listview1.Items.Add(excuteredr.GetString(0))
                    listview1.Items(value).SubItems.Add(excuteredr.GetString(1))
                    listview1.Items(value).SubItems.Add(excuteredr.GetString(2))
                    listview1.Items(value).SubItems.Add(excuteredr.GetString(3))
                    listview1.Items(value).SubItems.Add(excuteredr.GetString(4))
                    listview1.Items(value).SubItems.Add(excuteredr.GetString(5))
                    ' GetString throws on a NULL rate, and the throw is caught here, so such a row
                    ' simply has no seventh subitem. The selection handler handles that missing
                    ' subitem separately.
                    Try
                        listview1.Items(value).SubItems.Add(excuteredr.GetString(6))
                    Catch ex As Exception

                    End Try
                    value = value + 1
                End While
                excuteredr.Close()
            Catch ex As Exception
                excuteredr.Close()
            End Try
        End If
    End Sub
    Private Sub listview1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listview1.SelectedIndexChanged
        index = Me.listview1.SelectedIndices
        ' If several rows are selected, each one overwrites the text boxes in turn, so the boxes
        ' end up showing the last selected row.
        For Each i In index
            txtmate.Text = listview1.Items(i).Text
            txtsubmate.Text = listview1.Items(i).SubItems(1).Text
            txtdate.Text = listview1.Items(i).SubItems(2).Text
            TextBox2.Text = listview1.Items(i).SubItems(3).Text
            TextBox3.Text = listview1.Items(i).SubItems(4).Text
            TextBox1.Text = listview1.Items(i).SubItems(5).Text
            ' A row loaded with a NULL rate has no SubItems(6), so the lookup throws and the rate
            ' box is shown as 0 instead.
            Try
                txtrt.Text = listview1.Items(i).SubItems(6).Text
            Catch ex As Exception
                txtrt.Text = 0
            End Try

        Next
    End Sub
    ''' <summary>
    ''' Writes the edited text boxes back over the first selected row, then corrects stock in
    ''' materials by the change in balance weight. The list row, which still holds the old values,
    ''' supplies both the WHERE keys and the old weight, so the list must not be reloaded between
    ''' selection and this call.
    ''' </summary>
    Function update_dyng() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation, "Blank fileds")
        Else
            If cmbchno.Text = Nothing Or cmbname.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else
                ' Exit Function here skips every write. The function never assigns a return value,
                ' so callers always get False.
                If listview1.SelectedIndices.Count = 0 Then
                    MsgBox("Please select a record to update!", MsgBoxStyle.Exclamation, "Blank fileds")
                    Exit Function
                End If
                i = listview1.SelectedIndices(0)
                If MsgBox("Are you sure to update record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Function

                ' when a record is updated, its item quantity is updated in the database too
                Dim actualweight As Decimal = 0
                Dim keepweight As Decimal = 0
                Dim chk As String = "select quantity from materials where material=@material and submaterial=@submaterial"
                Dim obj As MySqlCommand = New MySqlCommand(chk, con)
                obj.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                obj.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(5).Text)
                ' Reads the current stock before the row is changed. The text is converted
                ' implicitly to Decimal, and with no matching row the value stays 0.
                Dim edr As MySqlDataReader = obj.ExecuteReader
                Try
                    While edr.Read()
                        keepweight = edr.GetString(0)
                    End While
                    edr.Close()
                Catch ex As Exception
                    edr.Close()
                End Try

                Dim query As String
                Try
                    If RadioButton1.Checked Then
                        ' The row is found by chno, item, color, loss and dat, not by dyrname, so
                        ' every row sharing those five old values is rewritten.
                        query = "update dyngrec2 set item=@item,color=@color,dat=@dat,recweight=@recweight,balweight=@balweight,loss=@loss,rate=@rate where chno=@chno and item=@olditem and color=@oldcolor and loss=@oldloss and dat=@olddat"
                    Else
                        query = "update dyngrec set item=@item,color=@color,dat=@dat,recweight=@recweight,balweight=@balweight,loss=@loss,rate=@rate where chno=@chno and item=@olditem and color=@oldcolor and loss=@oldloss and dat=@olddat"
                    End If

                    Dim cmd As New MySqlCommand(query, con)
                    cmd.Parameters.AddWithValue("@item", txtmate.Text)
                    cmd.Parameters.AddWithValue("@color", txtsubmate.Text)
                    cmd.Parameters.AddWithValue("@dat", txtdate.Text)
                    cmd.Parameters.AddWithValue("@recweight", TextBox2.Text)
                    cmd.Parameters.AddWithValue("@balweight", TextBox3.Text)
                    cmd.Parameters.AddWithValue("@loss", TextBox1.Text)
                    cmd.Parameters.AddWithValue("@rate", txtrt.Text)
                    cmd.Parameters.AddWithValue("@chno", cmbchno.Text)
                    cmd.Parameters.AddWithValue("@olditem", listview1.Items(i).Text)
                    cmd.Parameters.AddWithValue("@oldcolor", listview1.Items(i).SubItems(1).Text)
                    cmd.Parameters.AddWithValue("@oldloss", listview1.Items(i).SubItems(5).Text)
                    cmd.Parameters.AddWithValue("@olddat", listview1.Items(i).SubItems(2).Text)
                    cmd.ExecuteNonQuery()

                    ' updating item value
                    actualweight = listview1.Items(i).SubItems(4).Text
                    ' The old balance weight is removed from stock and the new one is added. For
                    ' example, stock 100, old balweight 20 and a new entry of 25 give (100 - 20) +
                    ' 25 = 105. If TextBox3 is not numeric, the conversion throws after the row
                    ' update has already run, and the catch leaves the quantity unchanged.
                    keepweight = ((keepweight * 1) - actualweight) + TextBox3.Text
                    Dim chkup As String = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                    Dim objup As MySqlCommand = New MySqlCommand(chkup, con)
                    objup.Parameters.AddWithValue("@quantity", CStr(keepweight))
                    objup.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                    objup.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(5).Text)
                    objup.ExecuteNonQuery()

                    ' Reloading rebuilds listview1 from the database, so the selection is lost and
                    ' i no longer points at meaningful data.
                    loaddata_list()
                    MsgBox("Record updated successfully", MsgBoxStyle.Information, "Updated")
                    clear_Data()
                Catch ex As Exception
                    MsgBox("Error while update data", MsgBoxStyle.Information, "Updated")
                End Try
            End If
        End If
    End Function

    ''' <summary>
    ''' Rebuilds listview1 for the current challan and name, like Button1. A NULL rate is checked
    ''' with IsDBNull instead of relying on an exception, and such a row gets no rate subitem.
    ''' </summary>
    Function loaddata_list() As Boolean
        Dim excuteredr As MySqlDataReader = Nothing
        Try
            Dim values As Integer = 0
            listview1.Items.Clear()
            Dim query As String

            If RadioButton1.Checked Then
                query = "select item,color,dat,recweight,balweight,loss,rate from dyngrec2 where chno=@chno and dyrname=@dyrname"

            Else
                query = "select item,color,dat,recweight,balweight,loss,rate from dyngrec where chno=@chno and dyrname=@dyrname"
            End If
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@chno", cmbchno.Text)
            cmd.Parameters.AddWithValue("@dyrname", cmbname.Text)

            excuteredr = cmd.ExecuteReader
            While excuteredr.Read()

                listview1.Items.Add(excuteredr.GetString(0))
                listview1.Items(values).SubItems.Add(excuteredr.GetString(1))
                listview1.Items(values).SubItems.Add(excuteredr.GetString(2))
                listview1.Items(values).SubItems.Add(excuteredr.GetString(3))
                listview1.Items(values).SubItems.Add(excuteredr.GetString(4))
                listview1.Items(values).SubItems.Add(excuteredr.GetString(5))
                If Not excuteredr.IsDBNull(6) Then listview1.Items(values).SubItems.Add(excuteredr.GetString(6))
                values = values + 1

            End While
            excuteredr.Close()
        Catch ex As Exception
            If excuteredr IsNot Nothing AndAlso Not excuteredr.IsClosed Then excuteredr.Close()
            MsgBox("Error while loading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' The rate box txtrt is not cleared here, so the previous rate stays visible until another row
    ''' is selected.
    ''' </summary>
    Function clear_Data() As Boolean
        txtmate.Text = ""
        txtsubmate.Text = ""
        txtdate.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox1.Text = ""
    End Function
    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub
    ''' <summary>
    ''' Removes the first selected row from the current table, matched on chno, item, color, loss
    ''' and dat. It then subtracts that row's balance weight from materials stock and refreshes the
    ''' list.
    ''' </summary>
    Function delete_data() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
        Else
            If cmbchno.Text = Nothing Or cmbname.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else
                If listview1.SelectedIndices.Count = 0 Then
                    MsgBox("Please select a record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
                    Exit Function
                End If
                i = listview1.SelectedIndices(0)
                If MsgBox("Are you sure to delete record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Function

                Try

                    Dim actualweight As Decimal = 0
                    Dim keepweight As Decimal = 0
                    Try
                        Dim query As String
                        If RadioButton1.Checked = True Then
                            query = "delete from dyngrec2 where chno=@chno and item=@item and color=@color and loss=@loss and dat=@dat"
                        Else
                            query = "delete from dyngrec where chno=@chno and item=@item and color=@color and loss=@loss and dat=@dat"
                        End If

                        Dim obj As New MySqlCommand(query, con)
                        obj.Parameters.AddWithValue("@chno", cmbchno.Text)
                        obj.Parameters.AddWithValue("@item", listview1.Items(i).Text)
                        obj.Parameters.AddWithValue("@color", listview1.Items(i).SubItems(1).Text)
                        obj.Parameters.AddWithValue("@loss", listview1.Items(i).SubItems(5).Text)
                        obj.Parameters.AddWithValue("@dat", listview1.Items(i).SubItems(2).Text)
                        obj.ExecuteNonQuery()
                        ' Column 4 is the balance weight. It is taken from the list before the
                        ' reload below clears the items.
                        actualweight = listview1.Items(i).SubItems(4).Text
                        ' The receipt added its actual weight to stock; take it back.
                        Dim back As New MySqlCommand("update materials set quantity=quantity-@quantity where material=@material and submaterial=@submaterial", con)
                        ' The subtraction happens in SQL (quantity - @quantity), so the stored
                        ' quantity is not read first. For example, 105 with a balance of 25
                        ' becomes 80.
                        back.Parameters.AddWithValue("@quantity", actualweight)
                        back.Parameters.AddWithValue("@material", listview1.Items(i).Text)
                        back.Parameters.AddWithValue("@submaterial", listview1.Items(i).SubItems(5).Text)
                        back.ExecuteNonQuery()
                        loaddata_list()
                        MsgBox("Record Deleted successfully", MsgBoxStyle.Information, "Deleted")
                        clear_Data()
                    Catch ex As Exception
                        MsgBox("Error while Delete data", MsgBoxStyle.Information, "Deleted")
                    End Try

                Catch ex As Exception
                    MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
                End Try
            End If
        End If
    End Function

    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        Me.Close()
        btndelete.Enabled = False
        btnupdate.Enabled = False
    End Sub

    Private Sub btndelete_Click(sender As System.Object, e As System.EventArgs) Handles btndelete.Click
        delete_data()
    End Sub

    Private Sub btnupdate_Click(sender As System.Object, e As System.EventArgs) Handles btnupdate.Click
        update_dyng()
    End Sub

    ''' <summary>
    ''' Shows the login panel and disables its own button so that only one login attempt panel is
    ''' open at a time.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Panel14.Visible = True
        Button2.Enabled = False
    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        Panel14.Visible = False
        Button2.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks the typed user name and password against users. No matching row shows the
    ''' wrong-credentials message, a type other than ADMIN shows not-authorized, and only an ADMIN
    ''' row falls through to enable the edit buttons. A database error exits silently and leaves the
    ''' buttons as they were.
    ''' </summary>
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        Try
            Dim valid As Integer = 0
            Dim query As String = "select distinct(type) from users where username=@username and password=@password"
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@username", txtusername.Text)
            cmd.Parameters.AddWithValue("@password", txtpassword.Text)
            Dim excutedreader As MySqlDataReader = cmd.ExecuteReader
            While excutedreader.Read()
                valid = 1
                ' Only the first returned type is examined, and Exit While stops the loop after
                ' it.
                If Not excutedreader.GetString(0) = "ADMIN" Then
                    excutedreader.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                End If
                Exit While
            End While
            excutedreader.Close()
            If valid = 0 Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try


        Panel14.Visible = False
        btndelete.Enabled = True
        ' when modify button is pressed then delete and update button become disabled ; so on log in they are enabled by force
        btnupdate.Enabled = True

    End Sub

    ''' <summary>
    ''' Both radio buttons reload the challan list, so one switch of table fires this handler and
    ''' RadioButton1's handler, and load_chno runs twice.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        load_chno()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        load_chno()
    End Sub
End Class
