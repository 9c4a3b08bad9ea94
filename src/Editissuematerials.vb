Imports MySql.Data.MySqlClient
''' <summary>
''' Lets a user browse rows of the issuedmaterial table and then edit or delete them. Loading fills
''' the slip list and the id list. Choosing a slip runs show_Data, which finds the slip's id and
''' lists its rows. Choosing a challan runs show_Datachalan, which lists rows for the current id and
''' that challan. Clicking a list row copies its columns into the text boxes and stores its position
''' in the shared field indx. update_data and Delete_data later read that position to find the row's
''' old values for their WHERE clauses. The edit and delete buttons are switched on only after
''' Button17 finds an ADMIN user in the users table.
''' </summary>
Public Class Editissuematerials
    ''' <summary>
    ''' Selection collection read from ListView1save each time the selection changes.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Position of the selected list row, shared with update_data and Delete_data. Its default of 0
    ''' means that before any selection it points at the first row. If several rows are selected, it
    ''' ends on the last index in the loop.
    ''' </summary>
    Dim indx As Integer
    Private Sub Editissuematerials_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' load_chlan fills cmbslip with every slip number, and load_id fills cmbid with every id.
        ' Nothing is filtered until the user picks one of them.
        load_chlan()
        load_id()

    End Sub
    Function load_id() As Boolean
        ' Clearing first means repeated calls do not stack duplicate ids. Any exception is caught
        ' by the empty handler, so the combo keeps whatever was added before the failure.
        cmbid.Items.Clear()
        Try
            Dim cmd As MySqlCommand
            Dim rd As MySqlDataReader
            Dim slquery As String
            ' DISTINCT gives one entry per id, even when the id has many material rows.
            slquery = "select distinct (id) from issuedmaterial"
            cmd = New MySqlCommand(slquery, con)
            rd = cmd.ExecuteReader
            Dim cnt1 As Integer = 0
            Do While rd.Read
                cmbid.Items.Add(rd.GetString(0))
            Loop
            rd.Close()


        Catch ex As Exception

        End Try
    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
        btndelete.Enabled = False
        btnissue.Enabled = False
    End Sub

    Private Sub ListView1save_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1save.SelectedIndexChanged
        ' Each loop pass overwrites the boxes, so with several rows selected the boxes and indx
        ' reflect the last one.
        index = ListView1save.SelectedIndices
        For Each indx In index

            ' The SubItem positions follow the order show_Data writes them in. For example,
            ' SubItems(3) holds database column 4, the date, and SubItems(7) holds column 10, the
            ' sno. SubItems(5) and SubItems(8) are not copied to any box.
            txtmaterial.Text = ListView1save.Items(indx).Text
            txtsubmat.Text = ListView1save.Items(indx).SubItems(1).Text
            txtqnty.Text = ListView1save.Items(indx).SubItems(2).Text
            txtdate.Text = ListView1save.Items(indx).SubItems(3).Text
            txtremarks.Text = ListView1save.Items(indx).SubItems(4).Text
            ' txtrat and txtsno are later used by update_data (as @rat and @sno) and Delete_data
            ' (as @sno), so they must come from the same row as indx.
            txtrat.Text = ListView1save.Items(indx).SubItems(6).Text
            txtsno.Text = ListView1save.Items(indx).SubItems(7).Text
        Next
    End Sub
    ''' <summary>
    ''' Resets the osno, invoice and slip texts, then lists the distinct osno values for the id
    ''' currently typed or selected in cmbid.
    ''' </summary>
    Function load_osno() As Boolean
        cmbosno.Text = ""
        cmbinvoice.Text = ""
        cmbslip.Text = ""
        cmbosno.Items.Clear()
        Try
            Dim cmd As MySqlCommand
            Dim rd As MySqlDataReader
            Dim slquery As String
            slquery = "select distinct (osno) from issuedmaterial where id=@id"
            cmd = New MySqlCommand(slquery, con)
            ' cmbid.Text is used rather than SelectedItem, so a typed id that is not in the list
            ' also works as a filter.
            cmd.Parameters.AddWithValue("@id", cmbid.Text)
            rd = cmd.ExecuteReader
            Dim cnt1 As Integer = 0
            Do While rd.Read
                cmbosno.Items.Add(rd.GetString(0))
            Loop
            rd.Close()
        Catch ex As Exception
        End Try
    End Function
    Private Sub cmbid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbid.KeyDown
        ' Pressing Enter in cmbid loads the slip numbers and the challans that belong to the typed
        ' id.
        If (e.KeyCode = Keys.Enter) Then
            load_slipno()
            load_invoice()
        End If

    End Sub

    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Adds the id's slip numbers to cmbslip and to its autocomplete source. Only the autocomplete
    ''' source is cleared, so the existing Items from load_chlan stay and the new ones are appended
    ''' after them.
    ''' </summary>
    Function load_slipno() As Boolean


        cmbslip.AutoCompleteCustomSource.Clear()
        Dim slquery As String
        slquery = "select distinct (slipno) from issuedmaterial where id =@id order by slipno"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(slquery, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        ' The reader is opened outside the Try, so a failing query propagates to the caller
        ' instead of reaching the Catch below.
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Dim cnt As Integer = 0
        Try
            While rd.Read
                cmbslip.Items.Add(rd.GetValue(0))
                ' CStr is needed because the autocomplete source holds strings, while GetValue
                ' returns an Object.
                cmbslip.AutoCompleteCustomSource.Add(CStr(rd.GetValue(0)))
            End While
            rd.Close()
        Catch ex As Exception
            ' Closing the reader on error frees the connection con for the next command, because a
            ' MySQL connection allows only one open reader at a time.
            rd.Close()
        End Try

    End Function

    Private Sub cmbosno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbosno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Sets cmbslip.Text from the slips that have the challan in cmbinvoice. Each row overwrites
    ''' the text, so only the last slip read remains, and the text stays empty when there is no
    ''' match.
    ''' </summary>
    Function load_slipnodata() As Boolean
        cmbslip.Text = ""
        cmbslip.Items.Clear()
        Try
            Dim cmd As MySqlCommand
            Dim rd As MySqlDataReader
            Dim slquery As String
            slquery = "select distinct (slipno) from issuedmaterial where challan=@challan"
            cmd = New MySqlCommand(slquery, con)
            cmd.Parameters.AddWithValue("@challan", cmbinvoice.Text)
            rd = cmd.ExecuteReader
            Dim cnt1 As Integer = 0
            Do While rd.Read
                cmbslip.Text = rd.GetString(0)
            Loop
            rd.Close()


        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Clears cmbinvoice and fills it with the distinct challan values stored for the current cmbid
    ''' text.
    ''' </summary>
    Function load_invoice() As Boolean
        cmbinvoice.Text = ""
        cmbinvoice.Items.Clear()
        Try
            Dim cmd As MySqlCommand
            Dim rd As MySqlDataReader
            Dim slquery As String
            slquery = "select distinct (challan) from issuedmaterial where id=@id"
            cmd = New MySqlCommand(slquery, con)
            cmd.Parameters.AddWithValue("@id", cmbid.Text)
            rd = cmd.ExecuteReader
            Dim cnt1 As Integer = 0
            Do While rd.Read
                cmbinvoice.Items.Add(rd.GetString(0))
            Loop
            rd.Close()


        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Fills cmbslip with every distinct slip number, ordered by slipno, whatever the id.
    ''' </summary>
    Function load_chlan() As Boolean
        cmbslip.Text = ""
        cmbslip.Items.Clear()
        Try
            Dim cmd As MySqlCommand
            Dim rd As MySqlDataReader
            Dim slquery As String
            slquery = "select distinct (slipno) from issuedmaterial order by slipno "
            cmd = New MySqlCommand(slquery, con)
            rd = cmd.ExecuteReader
            Dim cnt1 As Integer = 0
            Do While rd.Read
                cmbslip.Items.Add(rd.GetString(0))
            Loop
            rd.Close()


        Catch ex As Exception

        End Try

    End Function

    Private Sub cmbslip_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbslip.KeyDown
        ' Enter lets a typed slip number be shown without first picking it from the list.
        If (e.KeyCode = Keys.Enter) Then
            show_Data()
        End If

    End Sub


    Private Sub cmbslip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbslip.SelectedIndexChanged
        show_Data()
        ' The invoice text is blanked so only the slip filter appears active.
        cmbinvoice.Text = ""
    End Sub
    ''' <summary>
    ''' Works in two steps. First it derives cmbid from the slip number, then it lists the rows
    ''' matching both the id and the slip. The second step is outside any Try, so its errors reach
    ''' the caller.
    ''' </summary>
    Public Function show_Data() As Boolean
        ListView1save.Items.Clear()
        ' Blanking the id first means a slip with no rows leaves the id empty. The second query
        ' then matches id against an empty string and lists nothing.
        cmbid.Text = ""
        Try
            Dim slquery1 As String
            slquery1 = "select distinct (id) from issuedmaterial where slipno=@slipno"
            Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(slquery1, con)
            cmd1.Parameters.AddWithValue("@slipno", cmbslip.Text)
            Dim rd1 As MySql.Data.MySqlClient.MySqlDataReader = cmd1.ExecuteReader
            While rd1.Read
                ' If several ids share the slip, each read overwrites the text and the last id
                ' returned wins.
                cmbid.Text = rd1.GetString(0)

            End While
            rd1.Close()
        Catch ex As Exception

        End Try

        Dim slquery As String
        slquery = "select * from issuedmaterial where id=@id and slipno =@slipno"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(slquery, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbslip.Text)
        Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        ' cnt is the index of the item just added. This holds because the list was cleared above,
        ' so the n-th Add lands at position n.
        Dim cnt As Integer = 0
        While rd.Read
            ' The item text is column 5, and the subitems take columns 6, 7, 4, 8, 1, 9, 10 and 3
            ' in that order. A NULL in any of these columns makes GetString throw.
            ListView1save.Items.Add(rd.GetString(5))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(6))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(7))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(4))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(8))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(1))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(9))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(10))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(3))
            cnt = cnt + 1
        End While
        rd.Close()

    End Function
    ''' <summary>
    ''' Uses the same column layout as show_Data but filters by id and challan. It does not set
    ''' cmbid, so the id must already be filled, for example by load_id or show_Data.
    ''' </summary>
    Public Function show_Datachalan() As Boolean
        ListView1save.Items.Clear()

        Dim slquery As String
        slquery = "select * from issuedmaterial where id=@id and challan=@challan"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(slquery, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@challan", cmbinvoice.Text)
        Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        Dim cnt As Integer = 0
        While rd.Read
            ListView1save.Items.Add(rd.GetString(5))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(6))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(7))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(4))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(8))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(1))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(9))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(10))
            ListView1save.Items(cnt).SubItems.Add(rd.GetString(3))

            cnt = cnt + 1
        End While
        rd.Close()

    End Function

    Private Sub cmbinvoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbinvoice.KeyDown
        ' Enter lists the rows for the typed challan.
        If (e.KeyCode = Keys.Enter) Then
            show_Datachalan()
        End If

    End Sub

    Private Sub cmbinvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbinvoice.SelectedIndexChanged
        show_Datachalan()
        ' The slip text is blanked so only the challan filter appears active. This also means a
        ' later Delete_data matches slipno against an empty string.
        cmbslip.Text = ""
    End Sub
    ''' <summary>
    ''' Saves the edited text boxes into one row. The row is found by its old material, submaterial
    ''' and date taken from list row indx, together with txtsno and cmbid. The list is then
    ''' refreshed through show_Data.
    ''' </summary>
    Function update_data() As Boolean
        If ListView1save.Items.Count = 0 Then
            MsgBox("There are no data for update", 64, "Blank Fields")
            Exit Function
        End If
        ' In VB, comparing a String to Nothing treats Nothing as an empty string, so this tests
        ' for blank boxes. Or evaluates all three tests, not short-circuiting.
        If txtmaterial.Text = Nothing Or txtsubmat.Text = Nothing Or txtqnty.Text = Nothing Then
            MsgBox("There are no any data selected for delete", 64, "Blank Fields")

        Else
            ' Style 4 shows Yes and No buttons, so only a No answer stops the update.
            If MsgBox("Are you sure to update perticular data!", 4, "Update data") = vbNo Then
                Exit Function
            End If


            Try
                Dim str As String
                Dim cmmd As MySqlCommand
                Try
                    ' A non-empty TextBox4 chooses the form that sets challan and leaves rat
                    ' alone. Otherwise rat is set and challan is left alone.
                    If TextBox4.Text <> "" Then
                        str = "update issuedmaterial set material=@material,submaterial=@submaterial,quantity=@quantity,dat=@dat,remarks=@remarks, challan=@challan where material=@oldmaterial and submaterial=@oldsubmaterial and dat=@olddat and sno =@sno and id=@id"

                    Else
                        str = "update issuedmaterial set material=@material,submaterial=@submaterial,quantity=@quantity,dat=@dat,rat=@rat,remarks=@remarks where material=@oldmaterial and submaterial=@oldsubmaterial and dat=@olddat and sno =@sno and id=@id"

                    End If
                    cmmd = New MySqlCommand(str, con)
                    cmmd.Parameters.AddWithValue("@material", txtmaterial.Text)
                    cmmd.Parameters.AddWithValue("@submaterial", txtsubmat.Text)
                    cmmd.Parameters.AddWithValue("@quantity", txtqnty.Text)
                    cmmd.Parameters.AddWithValue("@dat", txtdate.Text)
                    cmmd.Parameters.AddWithValue("@remarks", txtremarks.Text)
                    If TextBox4.Text <> "" Then
                        cmmd.Parameters.AddWithValue("@challan", TextBox4.Text)
                    Else
                        cmmd.Parameters.AddWithValue("@rat", txtrat.Text)
                    End If
                    ' The old values come from the list, not from the boxes, because the boxes
                    ' already hold the new values. If the list was refreshed after selecting, indx
                    ' may point to another row or be out of range.
                    cmmd.Parameters.AddWithValue("@oldmaterial", ListView1save.Items(indx).Text)
                    cmmd.Parameters.AddWithValue("@oldsubmaterial", ListView1save.Items(indx).SubItems(1).Text)
                    cmmd.Parameters.AddWithValue("@olddat", ListView1save.Items(indx).SubItems(3).Text)
                    cmmd.Parameters.AddWithValue("@sno", txtsno.Text)
                    cmmd.Parameters.AddWithValue("@id", cmbid.Text)
                    cmmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' Rethrowing sends any failure to the outer Catch, which skips the refresh and
                    ' shows the error box.
                    Throw
                End Try


                ' show_Data reruns with the current cmbslip text, which derives cmbid again and
                ' reloads the list.
                show_Data()
                MsgBox("Data updated successfully", 64, "Data Updated")
                cleardata()
            Catch ex As Exception
                MsgBox("Error while updating data", 16, "Error")

            End Try

        End If
    End Function
    ''' <summary>
    ''' Clears the five edit boxes. txtrat and txtsno keep their values, and indx is not reset.
    ''' </summary>
    Function cleardata() As Boolean
        txtmaterial.Text = ""
        txtqnty.Text = ""
        txtdate.Text = ""
        txtremarks.Text = ""
        txtsubmat.Text = ""

    End Function

    Private Sub btnissue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnissue.Click
        ' Every edit path depends on an id, so the action stops until one is entered.
        If cmbid.Text = "" Then
            MsgBox("Please Enter Name ")
            cmbid.Focus()
            Exit Sub
        End If
        ' The checkboxes are tested in order: CheckBox1, then 2, then 3. CheckBox3 does not
        ' uncheck the others, so with both 1 and 3 checked, only the bill number is changed.
        If CheckBox1.Checked = True Then
            If MsgBox("Are you sure to update Bill No ? ", 4, "Update") = vbNo Then Exit Sub
            edit_billno()
        ElseIf CheckBox2.Checked = True Then
            If MsgBox("Are you sure to update Date ? ", 4, "Update") = vbNo Then Exit Sub
            edit_Date()
        ElseIf CheckBox3.Checked = True Then
            If MsgBox("Are you sure to update Name ? ", 4, "Update") = vbNo Then Exit Sub
            edit_nam()

        Else
            update_data()
        End If

    End Sub
    ''' <summary>
    ''' Sets challan on every row that has the chosen slip and id, not just the selected list row.
    ''' </summary>
    Sub edit_billno()
        If TextBox1.Text = "" Then
            MsgBox("Enter new Bill No.")
            TextBox1.Focus()
            Exit Sub
        End If
        If cmbslip.Text = "" Then
            MsgBox("Please select Challan No from the list.")
            cmbslip.Focus()

            Exit Sub
        End If

        Try
            Dim str As String
            ' The parameter @challan carries the slip number from cmbslip and is compared with
            ' slipno.
            str = "update issuedmaterial set challan =@newchallan  where slipno=@challan and id=@id"
            Dim cm As MySqlCommand
            cm = New MySqlCommand(str, con)
            cm.Parameters.AddWithValue("@newchallan", TextBox1.Text)
            cm.Parameters.AddWithValue("@challan", cmbslip.Text)
            cm.Parameters.AddWithValue("@id", cmbid.Text)
            cm.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Bill No Updated.")

        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try
    End Sub
    ''' <summary>
    ''' Sets dat on every row of the chosen slip and id. The new date is passed as the raw text of
    ''' TextBox2.
    ''' </summary>
    Sub edit_Date()
        If TextBox2.Text = "" Then
            MsgBox("Please Enter new Date.")
            TextBox2.Focus()
            Exit Sub
        End If
        If cmbslip.Text = "" Then
            MsgBox("Please Select Bill No.")
            cmbslip.Focus()
            Exit Sub

        End If
        ' Checked here as well as in btnissue_Click, so the method refuses a blank id even when
        ' called another way.
        If cmbid.Text = "" Then
            MsgBox("Please select Name from the list.")
            cmbid.Focus()

            Exit Sub
        End If

        Try
            Dim str As String
            str = "update issuedmaterial set dat=@dat  where slipno =@challan and id =@id"
            Dim cm As MySqlCommand
            cm = New MySqlCommand(str, con)
            cm.Parameters.AddWithValue("@dat", TextBox2.Text)
            cm.Parameters.AddWithValue("@challan", cmbslip.Text)
            cm.Parameters.AddWithValue("@id", cmbid.Text)
            cm.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Date Updated.")
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try
    End Sub
    ''' <summary>
    ''' Moves every row of the chosen slip from the current id to the id typed in txtnewnam. Neither
    ''' cmbid nor the list is reloaded afterwards.
    ''' </summary>
    Sub edit_nam()
        If txtnewnam.Text = "" Then
            MsgBox("Please Enter new Name.")
            txtnewnam.Focus()
            Exit Sub
        End If
        If cmbslip.Text = "" Then
            MsgBox("Please Select Challan No.")
            cmbslip.Focus()
            Exit Sub

        End If
        If cmbid.Text = "" Then
            MsgBox("Please select Name ")
            cmbid.Focus()

            Exit Sub
        End If

        Try
            Dim str As String
            ' The id column is both changed and used as a filter. @id is the old value and @newid
            ' replaces it.
            str = "update issuedmaterial set id =@newid  where slipno =@challan and id =@id"
            Dim cm As MySqlCommand
            cm = New MySqlCommand(str, con)
            cm.Parameters.AddWithValue("@newid", txtnewnam.Text)
            cm.Parameters.AddWithValue("@challan", cmbslip.Text)
            cm.Parameters.AddWithValue("@id", cmbid.Text)
            cm.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Date Updated.")
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the rows that match the selected list row's material, submaterial and date, plus
    ''' txtsno, cmbid and cmbslip.
    ''' </summary>
    Function Delete_data() As Boolean
        If ListView1save.Items.Count = 0 Then
            MsgBox("There are no data for delete", 64, "Blank Fields")
            Exit Function
        End If
        ' Only material and quantity are checked here, unlike update_data, which also checks
        ' submaterial.
        If txtmaterial.Text = Nothing Or txtqnty.Text = Nothing Then
            MsgBox("There are no any data selected for delete", 64, "Blank Fields")

        Else
            If MsgBox("Are you sure to delete perticular data!", 4, "Delete data") = vbNo Then
                Exit Function
            End If
            Try
                Dim str As String
                str = "delete from issuedmaterial where material=@material and submaterial=@submaterial and dat=@dat and sno =@sno and id=@id and slipno =@slipno"
                Dim cmd As MySqlCommand
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@material", ListView1save.Items(indx).Text)
                cmd.Parameters.AddWithValue("@submaterial", ListView1save.Items(indx).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@dat", ListView1save.Items(indx).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@sno", txtsno.Text)
                cmd.Parameters.AddWithValue("@id", cmbid.Text)
                ' Including slipno limits the delete to the slip currently shown. After a challan
                ' lookup the slip text is blank, so this filter then compares with an empty
                ' string.
                cmd.Parameters.AddWithValue("@slipno", cmbslip.Text)
                cmd.ExecuteNonQuery()
                ' The refresh depends on cmbslip, the same as in update_data.
                show_Data()
                MsgBox("Data deleted successfully", 64, "Data deleted")
                cleardata()
            Catch ex As Exception
                MsgBox("Error while delete Data", 16, "Data Not deleted")
            End Try

        End If


    End Function

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Delete_data()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        show_Data()

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub



    ''' <summary>
    ''' Checks the typed user name and password against the users table. Only a matching row whose
    ''' type is ADMIN hides the login panel and switches on the edit and delete buttons.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Try
            ' c becomes 1 when at least one row matches, which tells a wrong login apart from a
            ' non-admin one.
            Dim c As Integer = 0
            Dim cmd As MySqlCommand
            Dim rd As MySqlDataReader
            Dim slquery As String
            slquery = "select distinct(type) from users where username=@username and password=@password"
            cmd = New MySqlCommand(slquery, con)
            cmd.Parameters.AddWithValue("@username", txtusername.Text)
            cmd.Parameters.AddWithValue("@password", txtpassword.Text)
            rd = cmd.ExecuteReader
            While rd.Read
                c = 1
                If rd.GetString(0) <> "ADMIN" Then
                    ' The reader is closed before the message box appears and the handler returns,
                    ' so the connection is free for later queries.
                    rd.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                End If
                ' Only the first matching row is examined.
                Exit While
            End While
            rd.Close()
            If c = 0 Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Error while checking User Name and Password", 16, "Error")
            Exit Sub
        End Try
        ' Reached only after a matching ADMIN row, because every failure path above leaves with
        ' Exit Sub.
        Panel14.Visible = False
        btndelete.Enabled = True
        btnissue.Enabled = True
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Hides the login panel without checking anything and restores Button1 so the login can be
        ' opened again.
        Panel14.Visible = False
        Button1.Enabled = True
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button1 stays disabled while the panel is open. A successful login does not enable it
        ' again; only Button18 does.
        Panel14.Visible = True
        Button1.Enabled = False
        txtusername.Focus()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' CheckBox1 and CheckBox2 uncheck each other, so at most one of the bill and date edits is
        ' selected. Each one shows its own input box.
        If CheckBox1.Checked = True Then
            Label5.Visible = True
            TextBox1.Visible = True
            CheckBox2.Checked = False
        Else
            Label5.Visible = False
            TextBox1.Visible = False

        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Label6.Visible = True
            TextBox2.Visible = True
            CheckBox1.Checked = False
        Else
            Label6.Visible = False
            TextBox2.Visible = False

        End If

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' Shows or hides the new-name box. Unlike CheckBoxes 1 and 2, this one does not uncheck
        ' the others.
        If CheckBox3.Checked = True Then
            Label8.Visible = True

            txtnewnam.Visible = True
        Else
            Label8.Visible = False

            txtnewnam.Visible = False
        End If
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Dim fc As New Edit_Credit_Mat
        ' ShowDialog blocks until Edit_Credit_Mat closes, so the next line runs only after the
        ' dialog is dismissed.
        fc.ShowDialog()
        fc.Focus()
    End Sub

    Private Sub txtusername_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtusername.KeyDown
        ' Enter moves from the user name to the password, and Enter there moves focus to Button17.
        If e.KeyCode = Keys.Enter Then
            txtpassword.Focus()
        End If
    End Sub

    Private Sub txtusername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtusername.TextChanged

    End Sub

    Private Sub txtpassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button17.Focus()
        End If
    End Sub

    Private Sub txtpassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpassword.TextChanged

    End Sub
End Class
