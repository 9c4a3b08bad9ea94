''' <summary>
''' A Windows Forms window that inserts, shows, edits and deletes one buyer row in the buyer table
''' and its rate rows in buyerrate, all through the shared MySQL connection TORVAVIK.components.con.
''' Rates are staged in ListView1 as rows of quality, design, rate and length, and they reach
''' buyerrate when add_data or update_Data runs. Buyer_Load reads the shared flags Buyer_update and
''' Buyer_bool to pick edit mode (keyed on Buyer_Id), read-only view (keyed on Buyer_Code) or an
''' empty insert form. The field i tracks the list's row count so that new rows can be addressed by
''' index. The field inx holds the selected row, which the rate TextChanged handlers edit while
''' Buyer_update is True.
''' </summary>
Public Class Buyer

    ''' <summary>
    ''' Count of rows in ListView1 as add_list sees it; add_list uses it as the index of the row it
    ''' has just added. It is reset to 0 wherever the list is cleared, and Data_listRate sets it to
    ''' s.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Loop counter of the duplicate scan in btnAddToList_Click, kept as a field.
    ''' </summary>
    Dim icheck As Integer
    Dim indx As ListView.SelectedIndexCollection
    Dim index As ListView.SelectedIndexCollection
    Dim ind As Integer
    ''' <summary>
    ''' Row counter of Data_listRate, which indexes each loaded row as Items(s). It must be 0 before
    ''' a reload into an empty list, so add_data, btnremoveall_Click, Delete_data and update_Data
    ''' reset it.
    ''' </summary>
    Dim s As Integer = 0
    ''' <summary>
    ''' Index of the rate row last selected. The TextChanged handlers of txtquality, txtdesign,
    ''' txtrate and txtlen write into Items(inx) while Buyer_update is True.
    ''' </summary>
    Dim inx As Integer = 0

    ''' <summary>
    ''' Saves a new buyer. It checks code, name and street, asks for confirmation, inserts the buyer
    ''' row and then inserts one buyerrate row per list row, each keyed on txtbcode. Every exit
    ''' returns the Boolean default False, and the caller ignores the result.
    ''' </summary>
    Function add_data() As Boolean

        ' VB's = treats Nothing as an empty string, so an empty box counts as blank, while a box
        ' holding only spaces passes.
        If txtbcode.Text = Nothing Or txtname.Text = Nothing Or txtstreet.Text = Nothing Then
            MsgBox("There are blank some fields,Please fill tehse fields!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If

        If MsgBox("Are you sure to save this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
            Exit Function
        End If

        Try
            ' The insert names no columns, so the ten values must follow the buyer table's column
            ' order; show_buyerdata and load_Buyerlist read that same order back by ordinals 0 to
            ' 9.
            Dim qry As String = "insert into buyer values(@bcode,@bname,@street,@city,@state,@country,@workphone,@homephone,@mobile,@imgloc)"
            Dim adp As New MySql.Data.MySqlClient.MySqlCommand(qry, TORVAVIK.components.con)
            adp.Parameters.AddWithValue("@bcode", txtbcode.Text)
            adp.Parameters.AddWithValue("@bname", txtname.Text)
            adp.Parameters.AddWithValue("@street", txtstreet.Text)
            adp.Parameters.AddWithValue("@city", txtcity.Text)
            adp.Parameters.AddWithValue("@state", txtstate.Text)
            adp.Parameters.AddWithValue("@country", txtcountry.Text)
            adp.Parameters.AddWithValue("@workphone", txtwork.Text)
            adp.Parameters.AddWithValue("@homephone", txthomeph.Text)
            adp.Parameters.AddWithValue("@mobile", txtmobile.Text)
            adp.Parameters.AddWithValue("@imgloc", txtimgloc.Text)
            adp.ExecuteNonQuery()

            ' Each list row holds quality as its Text, with design, rate and length in SubItems 1
            ' to 3. add_list, show_buyerdata and Data_listRate all build this layout.
            For ib As Integer = 0 To ListView1.Items.Count - 1
                Dim qry2 = "insert into buyerrate values(@bcode,@quality,@design,@rate,@length)"
                Dim adp2 As New MySql.Data.MySqlClient.MySqlCommand(qry2, TORVAVIK.components.con)
                adp2.Parameters.AddWithValue("@bcode", txtbcode.Text)
                adp2.Parameters.AddWithValue("@quality", ListView1.Items(ib).Text)
                adp2.Parameters.AddWithValue("@design", ListView1.Items(ib).SubItems(1).Text)
                ' The rate goes in as the row's text, e.g. "12.50" after add_list's formatting.
                adp2.Parameters.AddWithValue("@rate", ListView1.Items(ib).SubItems(2).Text)
                adp2.Parameters.AddWithValue("@length", ListView1.Items(ib).SubItems(3).Text)
                adp2.ExecuteNonQuery()
            Next


            MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
            ' Emptying the list and zeroing i and s lets the next add_list address Items(0) again.
            ListView1.Items.Clear()
            i = 0
            s = 0
            ' A row picked before the save must not take the next buyer's typed rates.
            TORVAVIK.components.Buyer_update = False
            clear()
            btnattechimages.Focus()


        Catch ex As Exception
            ' A failure in the buyer insert or in any rate insert lands here, and the exception
            ' text is not shown.
            MsgBox("Error while insert record", MsgBoxStyle.Information, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Empties the buyer fields, the design box and the image path; txtquality, txtrate, txtlen and
    ''' txtbcod2 keep their text. Clearing txtimgloc also blanks PictureBox1 through
    ''' txtimgloc_TextChanged. Clearing txtdesign writes into Items(inx) if Buyer_update is still
    ''' True, which is why add_data resets that flag first.
    ''' </summary>
    Function clear() As Boolean

        txtbcode.Text = ""
        txtname.Text = ""
        txtstreet.Text = ""
        txtcity.Text = ""
        txtstate.Text = ""
        txtcountry.Text = ""
        txthomeph.Text = ""
        txtwork.Text = ""
        txtmobile.Text = ""
        txtdesign.Text = ""
        txtimgloc.Text = ""
    End Function


    ''' <summary>
    ''' Appends one rate row built from the four rate fields, with the rate formatted to two
    ''' decimals. It relies on btnAddToList_Click to have refused duplicates.
    ''' </summary>
    Function add_list() As Boolean

        If txtrate.Text = Nothing Or txtlen.Text = Nothing Or txtquality.Text = Nothing Or txtdesign.Text = Nothing Then
            MsgBox("Blank some fileds!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If


        Try
            ListView1.Items.Add(txtquality.Text)
            ' Items(i) must be the row just added, so i has to equal Items.Count before the Add.
            ' btnremove, btnremoveall, Data_listRate, add_data and Delete_data keep i in step
            ' with the list.
            ListView1.Items(i).SubItems.Add(txtdesign.Text)
            ' Convert.ToDecimal parses with the current culture and throws on text that is not a
            ' number. For example, "12.5" is stored as "12.50" and "7" as "7.00". Any exception is
            ' swallowed by the empty Catch below, with no message.
            ListView1.Items(i).SubItems.Add(Format(Convert.ToDecimal(txtrate.Text), "0.00"))
            ListView1.Items(i).SubItems.Add(txtlen.Text)
            i = i + 1
        Catch ex As Exception

        End Try


    End Function
    ''' <summary>
    ''' A row counts as a duplicate when quality, design and length all match an existing row. Rate
    ''' is not compared, so the same quality, design and length at another rate is refused: Q, D, 40
    ''' at 12.00 blocks Q, D, 40 at 15.00.
    ''' </summary>
    Private Sub btnAddToList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToList.Click
        Dim ichk As Boolean = False


        ' The scan runs through every row even after a match; an empty list never yields a
        ' duplicate.
        For icheck = 0 To ListView1.Items.Count - 1

            If txtquality.Text = ListView1.Items(icheck).SubItems(0).Text And txtdesign.Text = ListView1.Items(icheck).SubItems(1).Text And txtlen.Text = ListView1.Items(icheck).SubItems(3).Text Then
                ichk = True

            End If

        Next

        If ichk = True Then

            MsgBox("This rate already added", MsgBoxStyle.Information, "Error")
        Else
            add_list()

        End If
    End Sub


    ''' <summary>
    ''' Resets the shared flag, the save button text and the delete button before
    ''' TORVAVIK.components.FadeClose receives the form.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        TORVAVIK.components.Buyer_update = False
        btnsave.Text = "Update"
        btndelete.Visible = False
        TORVAVIK.components.FadeClose(Me)

    End Sub

    Private Sub btnsave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click

        ' The button text is the mode flag. "&Save" inserts, "Update" updates, and any other text
        ' does nothing. Both strings must match what Buyer_Load, btnclose_Click and Delete_data
        ' set.
        If btnsave.Text = "&Save" Then

            add_data()

        ElseIf btnsave.Text = "Update" Then

            update_Data()

        End If

    End Sub


    ''' <summary>
    ''' Picks the form's mode from shared flags set before it opens. Buyer_update loads an existing
    ''' buyer for editing by Buyer_Id, Buyer_bool shows one read-only by Buyer_Code, and neither
    ''' flag leaves an empty insert form.
    ''' </summary>
    Private Sub Buyer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtbcode.Focus()
        ' Fills the quality and design combo boxes before any mode-specific loading. A query error
        ' here escapes Buyer_Load, because loadQualityDesign runs ExecuteReader outside its Try.
        loadQualityDesign()


        If TORVAVIK.components.Buyer_update = True Then
            ' load_Buyerlist fills txtbcod2 with the stored code, which update_Data and
            ' Delete_data use as the key. Data_listRate then sets i to the number of loaded rows,
            ' so rows added later follow them.
            load_Buyerlist()
            Data_listRate()
            btnsave.Text = "Update"
            btndelete.Visible = True
        ElseIf TORVAVIK.components.Buyer_bool = True Then
            ' In view mode the code comes straight from Buyer_Code and the buttons that change
            ' data are disabled; txtbcod2 stays empty.
            txtbcode.Text = TORVAVIK.components.Buyer_Code
            btnsave.Enabled = False
            btnAddToList.Enabled = False
            btndelete.Enabled = False
            btnremove.Enabled = False
            btnremoveall.Enabled = False
            btnattechimages.Enabled = False
            show_buyerdata()
        End If
        ' Clear the shared flags so the next opening starts in insert mode. Typing in the rate
        ' fields then edits no row until one is selected.
        TORVAVIK.components.Buyer_update = False
        TORVAVIK.components.Buyer_bool = False
    End Sub

    Private Sub Buyer_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Selecting a rate row sets Buyer_update; closing by any way must not leave it set.
        TORVAVIK.components.Buyer_update = False
    End Sub

    ''' <summary>
    ''' The chosen path goes into txtimgloc, which drives the preview and is saved as the imgloc
    ''' column. A cancelled dialog leaves the path unchanged.
    ''' </summary>
    Private Sub btnattechimages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnattechimages.Click
        Dim ofd As New OpenFileDialog With {.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All files|*.*"}
        If ofd.ShowDialog() = DialogResult.OK Then txtimgloc.Text = ofd.FileName
    End Sub

    Private Sub txtimgloc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtimgloc.TextChanged
        ' ImageLocation reloads from the path on every text change, so a typed path shows once it
        ' is complete; an empty path clears the picture.
        PictureBox1.ImageLocation = txtimgloc.Text
    End Sub

    ''' <summary>
    ''' Fills the quality and design combo boxes and their autocomplete lists from the quality and
    ''' design tables. Items are appended, not replaced, so each call adds every name again;
    ''' Buyer_Load calls it once per form.
    ''' </summary>
    Function loadQualityDesign() As Boolean
        'quality load combobox

        Dim qry As Object

        qry = "select quality from quality"
        Dim adp As New MySql.Data.MySqlClient.MySqlCommand(qry, TORVAVIK.components.con)

        ' ExecuteReader sits outside the Try, so a failing query throws to the caller. The reader
        ' has to be closed before the design query runs, since a MySQL connection holds only one
        ' open reader at a time.
        Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = adp.ExecuteReader
        Try
            While rdr.Read

                txtquality.Items.Add(rdr.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(rdr.GetString(0))

            End While
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()

        End Try

        'design load combobox

        Dim qry2 As String
        qry2 = "select design from design"
        Dim adpdesign As New MySql.Data.MySqlClient.MySqlCommand(qry2, TORVAVIK.components.con)

        ' Same pattern for designs, started only after the Finally above has closed the quality
        ' reader.
        Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader = adpdesign.ExecuteReader
        Try
            While rdr2.Read

                txtdesign.Items.Add(rdr2.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(rdr2.GetString(0))
            End While
            rdr2.Close()
        Catch ex As Exception
        Finally
            rdr2.Close()

        End Try

    End Function
    ''' <summary>
    ''' Read-only view: loads the buyer whose code is Buyer_Code into the fields and its rates into
    ''' ListView1. Any failure, such as no matching row or a NULL column read with GetString, stops
    ''' filling at that point with no message.
    ''' </summary>
    Function show_buyerdata() As Boolean


        Try

            Dim qry As String = "select * from buyer where bcode=@bcode"
            Dim adp As New MySql.Data.MySqlClient.MySqlCommand(qry, TORVAVIK.components.con)
            adp.Parameters.AddWithValue("@bcode", TORVAVIK.components.Buyer_Code)
            Dim show_sdetail As MySql.Data.MySqlClient.MySqlDataReader = adp.ExecuteReader

            ' Read's result is not checked; with no matching row the GetString below throws and
            ' the Catch ends the method.
            show_sdetail.Read()

            ' Ordinal 0 is the code, already shown from Buyer_Code; ordinals 1 to 9 follow
            ' add_data's insert order.
            txtname.Text = show_sdetail.GetString(1)
            txtstreet.Text = show_sdetail.GetString(2)
            txtcity.Text = show_sdetail.GetString(3)
            txtstate.Text = show_sdetail.GetString(4)
            txtcountry.Text = show_sdetail.GetString(5)
            txtwork.Text = show_sdetail.GetString(6)
            txthomeph.Text = show_sdetail.GetString(7)
            txtmobile.Text = show_sdetail.GetString(8)
            txtimgloc.Text = show_sdetail.GetString(9)
            show_sdetail.Close()

            'rate detail load
            Dim qry2 As String = "select * from buyerrate where bcode=@bcode"
            Dim adp2 As New MySql.Data.MySqlClient.MySqlCommand(qry2, TORVAVIK.components.con)
            adp2.Parameters.AddWithValue("@bcode", TORVAVIK.components.Buyer_Code)
            Dim show_rate As MySql.Data.MySqlClient.MySqlDataReader = adp2.ExecuteReader

            ' count_rate indexes the row just added, so it only lines up when ListView1 starts
            ' empty, as it does on a new form. In buyerrate the code is column 0, and quality,
            ' design, rate and length are columns 1 to 4.
            Dim count_rate As Integer = 0
            While show_rate.Read()
                ListView1.Items.Add(show_rate.GetString(1))
                ListView1.Items(count_rate).SubItems.Add(show_rate.GetString(2))
                ' The rate is read with GetValue and shown as the value's own text, not through
                ' add_list's 0.00 format.
                ListView1.Items(count_rate).SubItems.Add(show_rate.GetValue(3))
                ListView1.Items(count_rate).SubItems.Add(show_rate.GetString(4))
                count_rate = count_rate + 1
            End While
            show_rate.Close()

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Edit mode: loads the buyer whose code equals Buyer_Id. The code goes to txtbcode for editing
    ''' and to txtbcod2, which keeps the key as loaded for the WHERE clauses of update_Data and
    ''' Delete_data.
    ''' </summary>
    Function load_Buyerlist() As Boolean


        Dim qry As String = "select * from buyer where bcode=@bcode"
        Dim adp As New MySql.Data.MySqlClient.MySqlCommand(qry, TORVAVIK.components.con)
        adp.Parameters.AddWithValue("@bcode", TORVAVIK.components.Buyer_Id)

        ' As in loadQualityDesign, ExecuteReader is outside the Try, so a failed query reaches the
        ' caller. A missing row or a NULL column is swallowed after Read.
        Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = adp.ExecuteReader
        Try
            rdr.Read()

            txtbcod2.Text = rdr.GetString(0)
            txtbcode.Text = rdr.GetString(0)
            txtname.Text = rdr.GetString(1)
            txtstreet.Text = rdr.GetString(2)
            txtcity.Text = rdr.GetString(3)
            txtstate.Text = rdr.GetString(4)
            txtcountry.Text = rdr.GetString(5)
            ' Work phone is ordinal 6 and home phone ordinal 7, matching add_data's value order
            ' even though they are assigned here in the other order.
            txthomeph.Text = rdr.GetString(7)
            txtwork.Text = rdr.GetString(6)
            txtmobile.Text = rdr.GetString(8)
            txtimgloc.Text = rdr.GetString(9)

            rdr.Close()


        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Function


    ''' <summary>
    ''' Enter walks the focus through a fixed chain: code, name, street, country, work, mobile, home
    ''' phone, city and state. It then moves on to rate, length, quality, design and the add button,
    ''' which leads back to rate.
    ''' </summary>
    Private Sub txtbcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbcode.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtname.Focus()
        End If
    End Sub

    Private Sub txtname_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtstreet.Focus()
        End If
    End Sub

    Private Sub txtstreet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtstreet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcountry.Focus()
        End If
    End Sub

    Private Sub txtcity_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcity.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtstate.Focus()
        End If
    End Sub

    Private Sub txtstate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtstate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    Private Sub txtcountry_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcountry.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtwork.Focus()
        End If

    End Sub


    Private Sub txthomeph_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthomeph.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcity.Focus()
        End If
    End Sub

    Private Sub txtwork_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwork.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtmobile.Focus()
        End If
    End Sub

    Private Sub txtmobile_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmobile.KeyDown
        If e.KeyCode = Keys.Enter Then
            txthomeph.Focus()
        End If
    End Sub

    Private Sub btnsave_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnsave.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnattechimages.Focus()
        End If
    End Sub

    Private Sub btnattechimages_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnattechimages.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    Private Sub txtrate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtlen.Focus()
        End If
    End Sub

    Private Sub txtlen_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This handler and txtdesign_KeyDown below have no Handles clause; txtquality_KeyDown1 and
    ''' txtdesign_KeyDown1 make the same moves through Handles.
    ''' </summary>
    Private Sub txtquality_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    Private Sub txtdesign_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btnAddToList.Focus()
        End If
    End Sub

    Private Sub btnAddToList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnAddToList.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An empty list only shows a message. Clearing resets i and s so the next add_list or
    ''' Data_listRate starts at Items(0).
    ''' </summary>
    Private Sub btnremoveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremoveall.Click

        If ListView1.Items.Count = 0 Then
            MsgBox("There are no Data in list for delete", MsgBoxStyle.Information, "Blank List")
            Exit Sub
        End If
        ListView1.Items.Clear()
        i = 0
        s = 0
        ' Typed rates then edit no row picked before the removal.
        TORVAVIK.components.Buyer_update = False


    End Sub

    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click

        indx = ListView1.SelectedIndices
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for delete", MsgBoxStyle.Information, "Blank data")
            Exit Sub
        End If

        Try
            ' Each removal lowers i by one so i keeps matching Items.Count. Any exception in this
            ' loop is reported as no row selected. The loop runs backwards because Remove shifts
            ' the later indices.
            For ind = ListView1.Items.Count - 1 To 0 Step -1
                ' With rows present but none selected, nothing is removed and no message is shown.
                ' Example: rows 0 to 4 with rows 1 and 3 selected remove row 3 first, so row 1 is
                ' still at index 1, and i drops from 5 to 3.
                If ListView1.Items(ind).Selected Then
                    ListView1.Items(ind).Remove()
                    i = i - 1
                End If
            Next
            ' Typed rates then edit no row picked before the removal.
            TORVAVIK.components.Buyer_update = False

        Catch ex As Exception
            MsgBox("There are no row select for delete", MsgBoxStyle.Information, "Blank data")
        End Try


    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Delete_data()
    End Sub


    ''' <summary>
    ''' Removes the loaded buyer and its rates after a non-empty code check and a confirmation, then
    ''' resets the form for a new entry.
    ''' </summary>
    Function Delete_data() As Boolean

        ' Only txtbcode is checked here, while both deletes below key on txtbcod2.
        If txtbcode.Text = Nothing Then
            MsgBox("There are blank some fields,Please fill tehse fields!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If

        If MsgBox("Are you sure to Delete this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
            Exit Function
        End If

        Try
            ' The buyer row is deleted before its rates. Both use the code as loaded, held in
            ' txtbcod2, not the one typed in txtbcode.
            Dim qry As String = "delete from buyer where bcode=@bcode"
            Dim adp As New MySql.Data.MySqlClient.MySqlCommand(qry, TORVAVIK.components.con)
            adp.Parameters.AddWithValue("@bcode", txtbcod2.Text)
            adp.ExecuteNonQuery()

            Dim qry2 = "delete from buyerrate where bcode=@bcode"
            Dim adp2 As New MySql.Data.MySqlClient.MySqlCommand(qry2, TORVAVIK.components.con)
            adp2.Parameters.AddWithValue("@bcode", txtbcod2.Text)
            adp2.ExecuteNonQuery()

            MsgBox("Record Deleted sucessfully", MsgBoxStyle.Information, "Deleted")
            btnattechimages.Focus()
            clear()
            ListView1.Items.Clear()
            i = 0
            s = 0
            ' The emptied form takes a new buyer: typed rates edit no row picked before the
            ' delete, and Save inserts instead of updating the deleted code.
            TORVAVIK.components.Buyer_update = False
            btnsave.Text = "&Save"

        Catch ex As Exception
            MsgBox("Error while delete record", MsgBoxStyle.Information, "Error")
        End Try

    End Function

    ''' <summary>
    ''' Only letters are blocked. Digits, punctuation, spaces and control keys pass, and pasted text
    ''' bypasses KeyPress, so add_list's Convert.ToDecimal is what finally rejects non-numbers.
    ''' </summary>
    Private Sub txtrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Reloads ListView1 with the rates stored under Buyer_Id. Rows are indexed by s, which is not
    ''' reset here, so callers set s to 0 first; a new form starts with s at 0. Example: three
    ''' stored rates give s = 3 and then i = 3, so the next add_list writes to Items(3).
    ''' </summary>
    Function Data_listRate() As Boolean

        ListView1.Items.Clear()
        Try
            Dim qry2 As String = "select * from buyerrate where bcode=@bcode"
            Dim adp2 As New MySql.Data.MySqlClient.MySqlCommand(qry2, TORVAVIK.components.con)
            adp2.Parameters.AddWithValue("@bcode", TORVAVIK.components.Buyer_Id)
            Dim show_rate As MySql.Data.MySqlClient.MySqlDataReader = adp2.ExecuteReader

            While show_rate.Read()
                ListView1.Items.Add(show_rate.GetString(1))
                ListView1.Items(s).SubItems.Add(show_rate.GetString(2))
                ListView1.Items(s).SubItems.Add(show_rate.GetValue(3))
                ListView1.Items(s).SubItems.Add(show_rate.GetString(4))
                s = s + 1
            End While

            i = s
            show_rate.Close()
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Saves edits. It checks code and name and asks for confirmation, then rewrites the buyer row
    ''' keyed on the loaded code in txtbcod2. It then replaces that buyer's rates with the list,
    ''' reloads and closes the form.
    ''' </summary>
    Function update_Data() As Boolean

        If txtbcode.Text = Nothing Or txtname.Text = Nothing Then
            MsgBox("There are blank some fields!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If

        If MsgBox("Are you sure to update this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
            Exit Function
        End If

        Try
            ' bcode is in the SET list, so the code can change. Loaded A1 with A2 typed rewrites
            ' row A1 as A2; the rates under A1 are then deleted and the list is inserted under A2.
            Dim qry As String = "update buyer set bcode=@bcode, bname=@bname,street=@street,city=@city,state=@state,country=@country,workphone=@workphone,homephone=@homephone,mobile=@mobile,imgloc=@imgloc where bcode=@oldbcode"
            Dim adp As New MySql.Data.MySqlClient.MySqlCommand(qry, TORVAVIK.components.con)
            adp.Parameters.AddWithValue("@bcode", txtbcode.Text)
            adp.Parameters.AddWithValue("@bname", txtname.Text)
            adp.Parameters.AddWithValue("@street", txtstreet.Text)
            adp.Parameters.AddWithValue("@city", txtcity.Text)
            adp.Parameters.AddWithValue("@state", txtstate.Text)
            adp.Parameters.AddWithValue("@country", txtcountry.Text)
            adp.Parameters.AddWithValue("@workphone", txtwork.Text)
            adp.Parameters.AddWithValue("@homephone", txthomeph.Text)
            adp.Parameters.AddWithValue("@mobile", txtmobile.Text)
            adp.Parameters.AddWithValue("@imgloc", txtimgloc.Text)
            adp.Parameters.AddWithValue("@oldbcode", txtbcod2.Text)
            adp.ExecuteNonQuery()
            ' For Buyer Rate Update: the rates stored under the code as loaded are replaced.
            Dim qry2 = "delete from buyerrate where bcode=@bcode"
            Dim adpd As New MySql.Data.MySqlClient.MySqlCommand(qry2, TORVAVIK.components.con)
            adpd.Parameters.AddWithValue("@bcode", txtbcod2.Text)
            adpd.ExecuteNonQuery()

            ' Each list row is inserted in the same layout add_data uses; an empty list leaves the
            ' buyer with no rates.
            For ik As Integer = 0 To ListView1.Items.Count - 1
                Dim qry3 = "insert into buyerrate values(@bcode,@quality,@design,@rate,@length)"
                Dim adp3 As New MySql.Data.MySqlClient.MySqlCommand(qry3, TORVAVIK.components.con)
                adp3.Parameters.AddWithValue("@bcode", txtbcode.Text)
                adp3.Parameters.AddWithValue("@quality", ListView1.Items(ik).Text)
                adp3.Parameters.AddWithValue("@design", ListView1.Items(ik).SubItems(1).Text)
                adp3.Parameters.AddWithValue("@rate", ListView1.Items(ik).SubItems(2).Text)
                adp3.Parameters.AddWithValue("@length", ListView1.Items(ik).SubItems(3).Text)
                adp3.ExecuteNonQuery()
            Next

            s = 0
            Data_listRate()
            load_Buyerlist()
            MsgBox("Data Updated successfully", MsgBoxStyle.Information, "Updated")
            ' Closing raises FormClosed, which clears Buyer_update.
            Me.Close()

        Catch ex As Exception

            MsgBox("Error while update Data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Selecting a row turns on live editing: Buyer_update becomes True, inx takes the selected
    ''' index, and the four rate fields are filled from that row.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        TORVAVIK.components.Buyer_update = True
        index = ListView1.SelectedIndices

        Dim id As Integer
        ' When several rows are selected, the loop leaves the last index in inx. The event also
        ' fires when the selection is cleared; then nothing is iterated and inx keeps the previous
        ' row.
        For Each id In index
            inx = id

        Next
        Try

            ' Setting these boxes fires their TextChanged handlers. Because the flag is already
            ' True, those handlers write the same values back to Items(inx).
            txtquality.Text = ListView1.Items(inx).Text
            txtdesign.Text = ListView1.Items(inx).SubItems(1).Text
            txtrate.Text = ListView1.Items(inx).SubItems(2).Text
            txtlen.Text = ListView1.Items(inx).SubItems(3).Text
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' While a row is selected, each keystroke in txtrate overwrites that row's rate, unformatted.
    ''' The empty Catch covers an inx past the end of a shortened list.
    ''' </summary>
    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged
        If TORVAVIK.components.Buyer_update = True Then
            Try
                ListView1.Items(inx).SubItems(2).Text = txtrate.Text

            Catch ex As Exception

            End Try

        End If
    End Sub



    Private Sub txtquality_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtdesign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtlen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlen.SelectedIndexChanged

    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click

    End Sub

    Private Sub txtstreet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstreet.TextChanged

    End Sub

    Private Sub txtcountry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcountry.TextChanged

    End Sub

    Private Sub txtwork_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwork.TextChanged

    End Sub

    Private Sub txthomeph_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthomeph.TextChanged

    End Sub

    Private Sub txtmobile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmobile.TextChanged

    End Sub

    Private Sub txtcity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcity.TextChanged

    End Sub

    Private Sub txtstate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstate.TextChanged

    End Sub

    Private Sub txtquality_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged

    End Sub

    Private Sub txtdesign_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnAddToList.Focus()
        End If
    End Sub

    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens the shipping details dialog modally, with its buyer box preset to the typed code.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Dim ship As New ShipingDetail
        ship.cmbbuyer.Text = txtbcode.Text
        ship.ShowDialog()
        ship.Focus()



    End Sub

    ''' <summary>
    ''' Same live edit for the quality column, the row's own Text.
    ''' </summary>
    Private Sub txtquality_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.TextChanged
        If TORVAVIK.components.Buyer_update = True Then
            Try
                ListView1.Items(inx).Text = txtquality.Text

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same live edit for the design column, SubItems(1).
    ''' </summary>
    Private Sub txtdesign_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.TextChanged
        If TORVAVIK.components.Buyer_update = True Then
            Try
                ListView1.Items(inx).SubItems(1).Text = txtdesign.Text

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same live edit for the length column, SubItems(3).
    ''' </summary>
    Private Sub txtlen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlen.TextChanged
        If TORVAVIK.components.Buyer_update = True Then
            Try
                ListView1.Items(inx).SubItems(3).Text = txtlen.Text

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Opens BuyerList modally; Focus runs only after that dialog has closed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim buder As New BuyerList
        buder.ShowDialog()
        buder.Focus()
    End Sub
End Class
