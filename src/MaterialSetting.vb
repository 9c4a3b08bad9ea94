' Builds the list of material rows for one quality, design and color, then inserts them into
' materialsetting or materialsetting2. Each row holds material, submaterial, quantity, shade,
' wastage, percent and remark, and RadioButton1 or RadioButton2 picks the table. Picking a
' quality, design or color in the cascading combo boxes reloads the next picklist and refills
' listcollist from saved rows. gcount marks how many of those rows came from the database, so
' save_Data inserts only rows appended later by addData_list, whether typed in or read from a
' workbook. load_data walks quality, design, color and rows through nested readers on con, con1,
' con2 and con3, and writes a report into a workbook template. Every query here runs on the shared
' connection con, which must already be open, because nothing in this form opens it.
Imports MySql.Data.MySqlClient

Public Class MaterialSetting
    ''' <summary>
    ''' i_coun is the row index while filling the list. z is addData_list's loop variable. gcount
    ''' holds the number of saved rows read_set, add_listdata1 or add_listdata2 loaded, which
    ''' save_Data skips.
    ''' </summary>
    Dim gcount, i_coun, z As Integer
    ''' <summary>
    ''' Row counters for add_listdata1 (col1), add_listdata2 (col2) and add_listdata3 (col3).
    ''' add_listdata3 indexes rows with col3 but never resets it. Only add_listdata2 sets col3 back
    ''' to 0, and only inside its read loop, so add_listdata3 counts from whatever value col3 was
    ''' left holding.
    ''' </summary>
    Dim col1, col2, col3 As Integer
    ''' <summary>
    ''' Fills the picklists in a fixed order: order numbers, qualities, shades, materials, then
    ''' submaterials. Setting CheckBox1 last raises its CheckedChanged handler only if the box was
    ''' unchecked in the designer. In that case the shade box is shown and wastage is reset to "0".
    ''' </summary>
    Private Sub MaterialSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_osno()
        loadtime_qlty()
        txtqlty.Focus()
        load_colorshade()
        load_Cmbitem()
        load_Cmbsubmat()
        CheckBox1.Checked = True
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        ' Closing is handed to the shared FadeClose helper rather than calling Me.Close directly.
        TORVAVIK.components.FadeClose(Me)
    End Sub

    Private Sub ListBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Enter or Escape in the list box moves focus to the item combo.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            cmbitem.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Reads the saved rows that match the exact quality, design and color from the table chosen by
    ''' the radio buttons, and appends them to listcollist. The list column order is material,
    ''' submaterial, quantity, shade, wastage, percent, remark. That differs from the SELECT order,
    ''' which puts quantity before submaterial. Each cell read sits in its own Try, so a NULL
    ''' becomes "" and every row still gets all seven columns, which save_Data reads up to
    ''' SubItems(6).
    ''' </summary>
    Function read_set() As Boolean
        If CheckBox3.Checked = True Then
            listcollist.Items.Clear()
        End If
        ' i_coun starts at 0, so Items(i_coun) names the row just added only when the list started
        ' empty. Checking CheckBox3 makes sure of that by clearing the list above.
        i_coun = 0
        Try
            If RadioButton1.Checked = True Then
                ' Sorting by material and then submaterial groups each material's submaterials
                ' together in the list.
                Dim com As New MySqlCommand("select material,quantity,submaterial,make_color,wastage,persnt,remark from materialsetting where quality=@quality and design=@design and color=@color Order by material,submaterial", con)
                com.Parameters.AddWithValue("@quality", txtqlty.Text)
                com.Parameters.AddWithValue("@design", txtdsgn.Text)
                com.Parameters.AddWithValue("@color", txtcolor.Text)
                Dim dr As MySqlDataReader
                dr = com.ExecuteReader()
                While dr.Read()
                    Try
                        ' Reader column 0 (material) becomes the item text, which is SubItems(0)
                        ' of the ListViewItem.
                        listcollist.Items.Add(dr.GetString(0))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        ' Reader column 2 (submaterial) goes in as SubItems(1). addData_list and
                        ' save_Data both expect submaterial there and quantity at SubItems(2).
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(2))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(1))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(5))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(6))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try

                    i_coun = i_coun + 1
                End While
                dr.Close()

                ' The count includes any rows still in the list from earlier when CheckBox3 was
                ' unchecked, so save_Data skips those too.
                gcount = listcollist.Items.Count
            ElseIf RadioButton2.Checked = True Then
                ' Same read as the branch above but against materialsetting2; the column mapping
                ' must stay identical so save_Data's subitem indices still fit.
                Dim com As New MySqlCommand("select material,quantity,submaterial,make_color,wastage,persnt,remark from materialsetting2 where quality=@quality and design=@design and color=@color order by material,submaterial", con)
                com.Parameters.AddWithValue("@quality", txtqlty.Text)
                com.Parameters.AddWithValue("@design", txtdsgn.Text)
                com.Parameters.AddWithValue("@color", txtcolor.Text)
                Dim dr As MySqlDataReader
                dr = com.ExecuteReader()
                While dr.Read()
                    Try
                        listcollist.Items.Add(dr.GetString(0))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(2))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(1))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(5))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i_coun).SubItems.Add(dr.GetString(6))
                    Catch ex As Exception
                        listcollist.Items(i_coun).SubItems.Add("")
                    End Try

                    i_coun = i_coun + 1
                End While
                dr.Close()

                gcount = listcollist.Items.Count
            End If
        Catch ex As Exception
            ' A query failure lands here after some rows may already be in the list. gcount keeps
            ' its previous value in that case.
            MsgBox("Error while reading data!", MsgBoxStyle.Critical, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Loads distinct material names into cmbitem and its autocomplete list. NULL names are
    ''' skipped. Any error is swallowed, which leaves the combo partly filled or empty.
    ''' </summary>
    Function load_Cmbitem() As Boolean
        cmbitem.Items.Clear()
        Try
            ' The text is cleared inside the Try so that a failed query still leaves no stale item
            ' name behind.
            cmbitem.Text = ""
            Dim co As Integer = 0
            Dim com As New MySqlCommand("select distinct (material) from materials", con)
            Dim dr As MySqlDataReader
            dr = com.ExecuteReader()
            While dr.Read()
                If Not dr.IsDBNull(0) Then
                    cmbitem.Items.Add(dr.GetString(0))
                    cmbitem.AutoCompleteCustomSource.Add(dr.GetString(0))
                End If
            End While
            dr.Close()

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Unlike load_Cmbitem, there is no IsDBNull check here. A NULL submaterial makes GetString
    ''' throw, and the empty Catch ends the fill at that row.
    ''' </summary>
    Function load_Cmbsubmat() As Boolean
        cmbsubmat.Items.Clear()
        Try
            cmbsubmat.Text = ""
            Dim co As Integer = 0
            Dim com As New MySqlCommand("select distinct (submaterial) from materials", con)
            Dim dr As MySqlDataReader
            dr = com.ExecuteReader()
            While dr.Read()
                cmbsubmat.Items.Add(dr.GetString(0))
                cmbsubmat.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Fills the shade combo, named color, from color_code in sorted order. Each added row's shade
    ''' comes from this combo. It is separate from txtcolor, which holds the color of the whole
    ''' setting.
    ''' </summary>
    Function load_colorshade()
        color.Items.Clear()
        Try
            color.Text = ""
            Dim co As Integer = 0
            Dim com As New MySqlCommand("select distinct (color) from color_code order by color", con)
            Dim dr As MySqlDataReader
            dr = com.ExecuteReader()
            While dr.Read()
                color.Items.Add(dr.GetString(0))
                color.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Checks the input fields, rejects duplicates, then appends one row built from them. A
    ''' duplicate is the same material, compared without regard to case, plus exactly the same
    ''' submaterial. When CheckBox1 is checked, the shade must also match. Example: the list holds
    ''' WOOL / A / 12. Adding "wool" / A / 13 is allowed with CheckBox1 checked and rejected with it
    ''' unchecked.
    ''' </summary>
    Function addData_list() As Boolean
        If cmbitem.Text = "" Or txtwoolqnty.Text = "" Then
            MsgBox("Material Name Or Quantity Empty!", MsgBoxStyle.Exclamation, "Input Required")
        Else
            If RadioButton1.Checked = False And RadioButton2.Checked = False Then
                MsgBox("Please Select Type Of Setting Dyeing Or Weaver.", MsgBoxStyle.Information, "Select")
            Else
                ' The scan covers every row, including the ones loaded from the database, so a new
                ' row can't repeat a saved one either. z is the class-level field, not a local.
                For z = 0 To listcollist.Items.Count - 1
                    Dim mt As String = listcollist.Items(z).Text.ToUpper()
                    Dim mt1 As String = cmbitem.Text.ToUpper()
                    Dim sm As String = cmbsubmat.Text
                    ' SubItems(1) is the submaterial and SubItems(3) is the shade, following the
                    ' column order set by read_set.
                    Dim sm1 As String = listcollist.Items(z).SubItems(1).Text
                    Dim cod As String = listcollist.Items(z).SubItems(3).Text
                    Dim cod1 As String = color.Text
                    If mt = mt1 Then
                        If sm = sm1 Then
                            If CheckBox1.Checked = True Then
                                If cod = cod1 Then
                                    MsgBox("Material already exist in list.")
                                    Exit Function
                                End If
                            Else
                                MsgBox("Material already exist in list.")
                                Exit Function
                            End If
                        End If
                    End If
                Next
                ' Items.Count before the Add is the index the new row will get, so Items(i_coun)
                ' below refers to the row just appended.
                i_coun = listcollist.Items.Count
                If i_coun <= 0 Then i_coun = 0
                ' With shades in use, the row takes its shade from the shade combo. Otherwise "0"
                ' fills that column, so the row still has seven columns and save_Data's
                ' SubItems(3) through SubItems(6) stay in place.
                If CheckBox1.Checked = True Then
                    listcollist.Items.Add(cmbitem.Text.ToUpper())
                    listcollist.Items(i_coun).SubItems.Add(cmbsubmat.Text)
                    listcollist.Items(i_coun).SubItems.Add(txtwoolqnty.Text)
                    listcollist.Items(i_coun).SubItems.Add(color.Text)
                    listcollist.Items(i_coun).SubItems.Add(txtwastage.Text)
                    listcollist.Items(i_coun).SubItems.Add(txtpersnt.Text)
                    listcollist.Items(i_coun).SubItems.Add(txtremrk.Text)
                Else
                    listcollist.Items.Add(cmbitem.Text.ToUpper())
                    listcollist.Items(i_coun).SubItems.Add(cmbsubmat.Text)
                    listcollist.Items(i_coun).SubItems.Add(txtwoolqnty.Text)
                    listcollist.Items(i_coun).SubItems.Add("0")
                    listcollist.Items(i_coun).SubItems.Add(txtwastage.Text)
                    listcollist.Items(i_coun).SubItems.Add(txtpersnt.Text)
                    listcollist.Items(i_coun).SubItems.Add(txtremrk.Text)
                End If
                ' Material and submaterial are left as they are, so the next row for the same
                ' material needs only a new quantity and shade. Saving is enabled because the list
                ' now has at least one unsaved row.
                txtwoolqnty.Text = ""
                txtwastage.Text = "0"
                color.Text = ""
                btnsave.Enabled = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Requires quality, design and color first, because save_Data stores them on every row. It
    ''' then adds a single row from the fields, or many rows from a workbook when ChkorderExel is
    ''' checked.
    ''' </summary>
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If txtqlty.Text = "" Then
            MsgBox("Please Select Quality")
            txtqlty.Focus()
            Exit Sub
        End If
        If txtdsgn.Text = "" Then
            MsgBox("Please Select Design.")
            txtdsgn.Focus()
            Exit Sub
        End If
        If txtcolor.Text = "" Then
            MsgBox("Please Select Colour.")
            txtcolor.Focus()
            Exit Sub
        End If
        ' Import path: the template under the application's startup folder is tried first. If it
        ' won't open, a fixed fallback path is tried. If both fail, the handler leaves.
        If ChkorderExel.Checked = True Then

            Dim xlapp As Microsoft.Office.Interop.Excel.Application
            Dim xlwork As Microsoft.Office.Interop.Excel.Workbook
            Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim xlrng As Microsoft.Office.Interop.Excel.Range
            Dim xls_sr_no, lastRow As Integer
            Dim r1 As Object
            xls_sr_no = 6
            Try

                xlapp = New Microsoft.Office.Interop.Excel.ApplicationClass
                xlwork = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\MS\MS.xls")

            Catch ex As Exception

                MsgBox(" Excel Sheet not Found, Please Put it D:\MS.xls !", MsgBoxStyle.Information, "Excel Sheet not Found")
                xlapp.Workbooks.Close()
                Try

                    xlwork = xlapp.Workbooks.Open("D:\MS.xls")
                Catch ex1 As Exception
                    MsgBox(" Excel Sheet not Found, Please Put it D:\MS.xls !", MsgBoxStyle.Information, "Excel Sheet not Found")
                    xlapp.Workbooks.Close()
                    Exit Sub
                End Try
            End Try
            xlsheet = xlwork.Worksheets("sheet1")
            Try
                ' InputBox returns a string that is converted to Integer. Cancel or non-numeric
                ' text throws, and the row falls back to 4; the earlier value of 6 is always
                ' replaced. Typing 10 starts the import at row 10 of the used range.
                xls_sr_no = InputBox("Please enter starting Excel S no.", "64")

            Catch ex As Exception

                xls_sr_no = 4
            End Try
            xlrng = xlsheet.UsedRange
            ' The row and column indices are relative to UsedRange, and the loop runs through its
            ' last row. Those indices match sheet row numbers only when the used range begins at
            ' A1.
            For i1 = xls_sr_no To xlrng.Rows.Count

                ' Column mapping per row: 1 is item, 2 is submaterial, 3 is shade, 4 is quantity,
                ' 5 is wastage. Columns 6 to 8 are read but ignored.
                For j1 = 1 To xlrng.Columns.Count
                    r1 = xlrng.Cells(i1, j1)
                    If j1 = 1 Then
                        cmbitem.Text = r1.value
                    End If
                    If j1 = 2 Then
                        cmbsubmat.Text = r1.value
                    End If
                    If j1 = 3 Then
                        color.Text = r1.value
                    End If
                    If j1 = 4 Then
                        Try
                            ' An empty quantity cell, or one whose value can't become text, makes
                            ' the user type the quantity for that row by hand.
                            txtwoolqnty.Text = r1.value
                            If txtwoolqnty.Text = "" Then
                                txtwoolqnty.Text = InputBox("Please enter Item Qnt.", "64")
                            End If

                        Catch ex As Exception
                            txtwoolqnty.Text = InputBox("Please enter Item Qnt.", "64")
                        End Try

                    End If
                    If j1 = 5 Then
                        Try
                            txtwastage.Text = r1.value
                            If txtwastage.Text = "" Then
                                ' A blank or unreadable wastage cell is stored as 0 instead of
                                ' prompting, unlike quantity.
                                txtwastage.Text = 0
                            End If
                        Catch ex As Exception
                            txtwastage.Text = 0
                        End Try

                    End If
                    If j1 = 6 Then
                    End If
                    If j1 = 7 Then
                    End If
                    If j1 = 8 Then
                    End If
                Next
                ' Every row is confirmed on its own. Answering No stops the import, but rows
                ' already appended stay in the list and can still be saved.
                Dim confirmResult As DialogResult = MsgBox("Please Check Quality,Design,Colour,Item,Sub Item,Shade No,Item Qnt.,Wastage? It,s right and Do You Want To Continue ?", MsgBoxStyle.YesNo, "Conformation")
                If confirmResult = Windows.Forms.DialogResult.Yes Then

                Else
                    Exit Sub
                End If
                ' Imported rows go through the same required-field and duplicate checks as typed
                ' rows. A rejected row shows its message and the loop moves on to the next sheet
                ' row.
                addData_list()
                cmbitem.Focus()
            Next i1
        Else
            addData_list()
            cmbitem.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Inserts the list rows from gcount onward into the table chosen by the radio buttons, one
    ''' INSERT per row. Quality, design and the unit in cmblen are required. In VB, comparing a
    ''' string with Nothing is true for "", so empty text fails the check. The rows are not wrapped
    ''' in a transaction, so an error part way leaves the earlier rows in the table.
    ''' </summary>
    Function save_Data() As Boolean
        Dim qnty As Decimal = 0.0
        qnty = 0.0
        If txtqlty.Text = Nothing Or txtdsgn.Text = Nothing Or cmblen.Text = Nothing Then
            MsgBox("There are blank some fields!", MsgBoxStyle.Exclamation, "Blank fields")
            btnsave.Enabled = False
            Exit Function
        End If
        Dim L As Integer = 0
        ' Rows before gcount are the saved settings the list was loaded with; only the rows
        ' added after them are inserted.
        If listcollist.Items.Count = 0 Then
            MsgBox("There are No data for save!", MsgBoxStyle.Exclamation, "Blank fields")
            btnsave.Enabled = False
            Exit Function
        Else
            If MsgBox("Are you sure to save perticular data!", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
                Exit Function
            End If
            Try
                For L = gcount To listcollist.Items.Count - 1
                    ' CDec throws on non-numeric quantity text, which the outer Catch reports.
                    ' Format then rounds to three places and the result is converted back to
                    ' Decimal: for example, 2.34567 becomes "2.346" and then 2.346.
                    qnty = CDec(listcollist.Items(L).SubItems(2).Text)
                    qnty = Format(qnty, "0.000")

                    If RadioButton1.Checked = True Then
                        ' The VALUES list is positional: quality, design, material, submaterial,
                        ' qnty, unit, color, shade, wastage, persnt, remark. The table's columns
                        ' must be in that order. add_listdata1, 2 and 3 rely on the same order
                        ' when they read columns 2, 3, 4, 7, 8, 9 and 10 by index.
                        Dim sql As String = "insert into materialsetting values(@quality,@design,@material,@submaterial,@qnty,@unit,@color,@shade,@wastage,@persnt,@remark)"
                        Dim cmd As New MySqlCommand(sql, con)
                        cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
                        cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
                        cmd.Parameters.AddWithValue("@material", listcollist.Items(L).Text)
                        cmd.Parameters.AddWithValue("@submaterial", listcollist.Items(L).SubItems(1).Text)
                        cmd.Parameters.AddWithValue("@qnty", qnty)
                        cmd.Parameters.AddWithValue("@unit", cmblen.Text)
                        ' @color is the setting-wide color from txtcolor, while @shade is the
                        ' row's own shade held in SubItems(3).
                        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
                        cmd.Parameters.AddWithValue("@shade", listcollist.Items(L).SubItems(3).Text)
                        cmd.Parameters.AddWithValue("@wastage", listcollist.Items(L).SubItems(4).Text)
                        cmd.Parameters.AddWithValue("@persnt", listcollist.Items(L).SubItems(5).Text)
                        cmd.Parameters.AddWithValue("@remark", listcollist.Items(L).SubItems(6).Text)
                        cmd.ExecuteNonQuery()

                    Else
                        ' The insert into materialsetting2 mirrors the one above column for
                        ' column; the two branches differ only in table name.
                        Dim sql As String = "insert into materialsetting2 values(@quality,@design,@material,@submaterial,@qnty,@unit,@color,@shade,@wastage,@persnt,@remark)"
                        Dim cmd As New MySqlCommand(sql, con)
                        cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
                        cmd.Parameters.AddWithValue("@design", txtdsgn.Text)
                        cmd.Parameters.AddWithValue("@material", listcollist.Items(L).Text)
                        cmd.Parameters.AddWithValue("@submaterial", listcollist.Items(L).SubItems(1).Text)
                        cmd.Parameters.AddWithValue("@qnty", qnty)
                        cmd.Parameters.AddWithValue("@unit", cmblen.Text)
                        cmd.Parameters.AddWithValue("@color", txtcolor.Text)
                        cmd.Parameters.AddWithValue("@shade", listcollist.Items(L).SubItems(3).Text)
                        cmd.Parameters.AddWithValue("@wastage", listcollist.Items(L).SubItems(4).Text)
                        cmd.Parameters.AddWithValue("@persnt", listcollist.Items(L).SubItems(5).Text)
                        cmd.Parameters.AddWithValue("@remark", listcollist.Items(L).SubItems(6).Text)
                        cmd.ExecuteNonQuery()

                    End If
                Next

                MsgBox("Data saved sucessfuly", MsgBoxStyle.Information, "Data Saved")
                ' With CheckBox3 checked, a successful save clears the list, resets gcount to 0 so
                ' the next batch starts fresh, and reloads the material lists. With it unchecked,
                ' the list and gcount stay as they were.
                If CheckBox3.Checked = False Then
                Else
                    listcollist.Items.Clear()
                    gcount = 0
                    load_Cmbitem()
                    load_Cmbsubmat()
                    btnsave.Enabled = False
                End If

            Catch ex As Exception
                MsgBox("Error while inseting data!", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Function


    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        save_Data()
    End Sub

    ''' <summary>
    ''' Enter moves focus along a chain: quality, design, color, item, submaterial, shade (when
    ''' used), quantity, wastage, remark, add button.
    ''' </summary>
    Private Sub cmbitem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbitem.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbsubmat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Narrows the submaterial choices to those recorded for the chosen material and clears the
    ''' quantity, so a quantity meant for one material isn't carried over to another.
    ''' </summary>
    Private Sub cmbitem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbitem.SelectedIndexChanged
        txtwoolqnty.Text = ""
        Try
            Dim sql As String = "select distinct(submaterial) from materials where material=@material"
            Dim com As New MySqlCommand(sql, con)
            com.Parameters.AddWithValue("@material", cmbitem.Text)
            Dim dr As MySqlDataReader
            cmbsubmat.Items.Clear()
            cmbsubmat.Text = ""
            dr = com.ExecuteReader()
            While dr.Read()
                cmbsubmat.Items.Add(dr.GetString(0))
                cmbsubmat.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Opens Creatematerial modally. After it closes, the shade, item and submaterial lists are
    ''' reloaded so anything created there can be picked at once.
    ''' </summary>
    Private Sub btncreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncreate.Click
        Dim re As New Creatematerial
        re.ShowDialog()
        re.Focus()
        Try
            load_colorshade()
            load_Cmbitem()
            load_Cmbsubmat()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtwoolqnty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwoolqnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtwastage.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only letters are blocked. Digits, the decimal point, other symbols and control keys such as
    ''' Backspace still get through, so text that CDec later rejects can still be typed.
    ''' </summary>
    Private Sub txtwoolqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtwoolqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens Editmaterialsetting modally. The list on this form is not reloaded afterwards.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim re As New Editmaterialsetting
        re.ShowDialog()
        re.Focus()


    End Sub
    ''' <summary>
    ''' Lists the qualities recorded in sheetdetails for the order number chosen in cmbodno. It runs
    ''' when the order selection changes.
    ''' </summary>
    Function load_qlty() As Boolean
        txtqlty.Items.Clear()
        txtqlty.Text = ""
        Try
            Dim sql As String = "select distinct(quality) from sheetdetails where osno=@osno"
            Dim com As New MySqlCommand(sql, con)
            com.Parameters.AddWithValue("@osno", cmbodno.Text)
            Dim dr As MySqlDataReader
            dr = com.ExecuteReader()
            While dr.Read()
                txtqlty.Items.Add(dr.GetString(0))
                txtqlty.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error while reading data!", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Design source depends on the inputs. With an order number, it is the designs of that order
    ''' and quality. Otherwise, with chkqltydgn checked, it is the full design table, and without
    ''' it, the designs used with the quality in sheetdetails. Both parameters are always added, and
    ''' each statement uses only the ones it names.
    ''' </summary>
    Function load_Dsgn() As Boolean
        txtdsgn.Items.Clear()
        Try
            Dim sql As String
            If cmbodno.Text <> "" Then
                sql = "select distinct(design) from sheetdetails where osno=@osno and quality=@quality"
            Else
                If chkqltydgn.Checked = True Then
                    sql = "select distinct(design) from design order by design"
                Else
                    sql = "select distinct(design) from sheetdetails where  quality=@quality order by design "
                End If

            End If
            Dim com As New MySqlCommand(sql, con)
            com.Parameters.AddWithValue("@osno", cmbodno.Text)
            com.Parameters.AddWithValue("@quality", txtqlty.Text)
            Dim dr As MySqlDataReader
            dr = com.ExecuteReader()
            While dr.Read()
                txtdsgn.Items.Add(dr.GetString(0))
                txtdsgn.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Color source follows the same three-way choice as load_Dsgn, but keyed on quality and
    ''' design, with the color table as the master list.
    ''' </summary>
    Function load_Color() As Boolean
        txtcolor.Items.Clear()
        Try
            Dim sql As String
            If cmbodno.Text <> "" Then
                sql = "select distinct(color) from sheetdetails where quality=@quality and  design=@design and osno=@osno"
            Else
                If chkqltydgn.Checked = True Then
                    sql = "select distinct(color) from color order by color"
                Else
                    sql = "select distinct(color) from sheetdetails where quality=@quality and  design=@design order by color "
                End If

            End If
            Dim com As New MySqlCommand(sql, con)
            com.Parameters.AddWithValue("@quality", txtqlty.Text)
            com.Parameters.AddWithValue("@design", txtdsgn.Text)
            com.Parameters.AddWithValue("@osno", cmbodno.Text)
            Dim dr As MySqlDataReader
            dr = com.ExecuteReader()
            While dr.Read()
                txtcolor.Items.Add(dr.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Runs when the quality changes. It always clears the list, then loads every saved row for
    ''' that quality across all designs and colors. Columns are read by position: 2 material, 3
    ''' submaterial, 4 quantity, 7 shade, 8 wastage, 9 percent, 10 remark, which matches save_Data's
    ''' insert order.
    ''' </summary>
    Function add_listdata1() As Boolean
        Dim dr As MySqlDataReader
        listcollist.Items.Clear()
        col1 = 0

        Try
            If RadioButton1.Checked = True Then
                Dim sql1 As String = "select * from materialsetting where quality=@quality"
                Dim com1 As New MySqlCommand(sql1, con)
                com1.Parameters.AddWithValue("@quality", txtqlty.Text)
                dr = com1.ExecuteReader()
                While dr.Read()
                    Try
                        listcollist.Items.Add(dr.GetString(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetValue(4))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try

                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetValue(8))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetValue(9))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col1).SubItems.Add(dr.GetValue(10))
                    Catch ex As Exception
                        listcollist.Items(col1).SubItems.Add("")
                    End Try

                    col1 = col1 + 1
                    ' Resetting col2 here gives add_listdata2 a zero start even when CheckBox3
                    ' keeps the list.
                    col2 = 0

                End While
                dr.Close()
            Else
                If RadioButton2.Checked = True Then
                    Dim sql1 As String = "select * from materialsetting2 where quality=@quality"
                    Dim com1 As New MySqlCommand(sql1, con)
                    com1.Parameters.AddWithValue("@quality", txtqlty.Text)
                    dr = com1.ExecuteReader()
                    While dr.Read()
                        Try
                            listcollist.Items.Add(dr.GetString(2))
                        Catch ex As Exception
                            listcollist.Items.Add("")
                        End Try
                        Try
                            listcollist.Items(col1).SubItems.Add(dr.GetString(3))
                        Catch ex As Exception
                            listcollist.Items(col1).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col1).SubItems.Add(dr.GetValue(4))
                        Catch ex As Exception
                            listcollist.Items(col1).SubItems.Add("")
                        End Try

                        Try
                            listcollist.Items(col1).SubItems.Add(dr.GetString(7))
                        Catch ex As Exception
                            listcollist.Items(col1).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col1).SubItems.Add(dr.GetValue(8))
                        Catch ex As Exception
                            listcollist.Items(col1).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col1).SubItems.Add(dr.GetValue(9))
                        Catch ex As Exception
                            listcollist.Items(col1).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col1).SubItems.Add(dr.GetValue(10))
                        Catch ex As Exception
                            listcollist.Items(col1).SubItems.Add("")
                        End Try

                        col1 = col1 + 1
                        col2 = 0

                    End While
                    dr.Close()

                End If
            End If


        Catch ex As Exception
            dr.Close()
        End Try
        ' gcount is set even after an error, so whatever rows did load are treated as saved and
        ' are not inserted again.
        gcount = listcollist.Items.Count

    End Function
    Private Sub txtqlty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqlty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdsgn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A new quality first refreshes the design choices, then shows every saved row for that
    ''' quality.
    ''' </summary>
    Private Sub txtqlty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqlty.SelectedIndexChanged
        load_Dsgn()
        add_listdata1()
    End Sub
    ''' <summary>
    ''' Quality source is the quality master table when chkqltydgn is checked, otherwise the
    ''' qualities used in sheetdetails. It runs at load and whenever that checkbox changes.
    ''' </summary>
    Function loadtime_qlty()
        txtqlty.Items.Clear()
        txtqlty.Text = ""
        Try
            Dim sql As String
            If chkqltydgn.Checked = True Then
                sql = "select distinct(quality) from quality order by quality"
            Else
                sql = "select distinct(quality) from sheetdetails order by quality "
            End If

            Dim com As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader
            dr = com.ExecuteReader()
            While dr.Read()
                txtqlty.Items.Add(dr.GetString(0))
                txtqlty.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Runs when the design changes and loads rows for the quality and design. The list is cleared
    ''' only when CheckBox3 is checked; otherwise new rows are appended after the existing ones.
    ''' gcount is then set to the full count, which marks every row in the list as saved.
    ''' </summary>
    Function add_listdata2() As Boolean
        Dim dr As MySqlDataReader
        If CheckBox3.Checked = True Then
            listcollist.Items.Clear()
        End If
        col2 = 0
        Try
            If RadioButton1.Checked = True Then
                Dim sql1 As String = "select * from materialsetting where quality=@quality and design=@design"
                Dim com1 As New MySqlCommand(sql1, con)
                com1.Parameters.AddWithValue("@quality", txtqlty.Text)
                com1.Parameters.AddWithValue("@design", txtdsgn.Text)
                dr = com1.ExecuteReader()
                While dr.Read()
                    Try
                        listcollist.Items.Add(dr.GetValue(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try

                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(8))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(9))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col2).SubItems.Add(dr.GetString(10))
                    Catch ex As Exception
                        listcollist.Items(col2).SubItems.Add("")
                    End Try

                    col2 = col2 + 1
                    ' This is the only place col3 is set back to 0. add_listdata3 depends on that
                    ' reset, and it happens only when at least one row was read.
                    col3 = 0

                End While
                dr.Close()
            Else
                If RadioButton2.Checked = True Then
                    Dim sql1 As String = "select * from materialsetting2 where quality=@quality and design=@design"
                    Dim com1 As New MySqlCommand(sql1, con)
                    com1.Parameters.AddWithValue("@quality", txtqlty.Text)
                    com1.Parameters.AddWithValue("@design", txtdsgn.Text)
                    dr = com1.ExecuteReader()
                    While dr.Read()
                        Try
                            listcollist.Items.Add(dr.GetValue(2))
                        Catch ex As Exception
                            listcollist.Items.Add("")
                        End Try
                        Try
                            listcollist.Items(col2).SubItems.Add(dr.GetString(3))
                        Catch ex As Exception
                            listcollist.Items(col2).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col2).SubItems.Add(dr.GetString(4))
                        Catch ex As Exception
                            listcollist.Items(col2).SubItems.Add("")
                        End Try

                        Try
                            listcollist.Items(col2).SubItems.Add(dr.GetString(7))
                        Catch ex As Exception
                            listcollist.Items(col2).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col2).SubItems.Add(dr.GetString(8))
                        Catch ex As Exception
                            listcollist.Items(col2).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col2).SubItems.Add(dr.GetString(9))
                        Catch ex As Exception
                            listcollist.Items(col2).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col2).SubItems.Add(dr.GetString(10))
                        Catch ex As Exception
                            listcollist.Items(col2).SubItems.Add("")
                        End Try

                        col2 = col2 + 1
                        col3 = 0

                    End While
                    dr.Close()
                End If
            End If


        Catch ex As Exception
            dr.Close()
        End Try
        gcount = listcollist.Items.Count

    End Function

    Private Sub txtdsgn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdsgn.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A new design first refreshes the color choices, then lists the saved rows for that quality
    ''' and design.
    ''' </summary>
    Private Sub txtdsgn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdsgn.SelectedIndexChanged
        load_Color()
        add_listdata2()
    End Sub
    ''' <summary>
    ''' Loads rows matching quality, design and color, but only five columns: material, submaterial,
    ''' quantity, shade, wastage. gcount is left unchanged. With CheckBox3 checked, read_set clears
    ''' the list right after this runs, so the list ends up holding read_set's seven-column rows.
    ''' </summary>
    Function add_listdata3() As Boolean
        Dim dr As MySqlDataReader
        If CheckBox3.Checked = True Then
            listcollist.Items.Clear()
        End If
        Try
            If RadioButton1.Checked = True Then
                Dim sql1 As String = "select * from materialsetting where quality=@quality and design=@design and color=@color"
                Dim com1 As New MySqlCommand(sql1, con)
                com1.Parameters.AddWithValue("@quality", txtqlty.Text)
                com1.Parameters.AddWithValue("@design", txtdsgn.Text)
                com1.Parameters.AddWithValue("@color", txtcolor.Text)
                dr = com1.ExecuteReader()
                Dim co As Integer
                co = 0
                While dr.Read()
                    Try
                        listcollist.Items.Add(dr.GetValue(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(4))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(col3).SubItems.Add(dr.GetString(8))
                    Catch ex As Exception
                        listcollist.Items(col3).SubItems.Add("")
                    End Try
                    col3 = col3 + 1
                End While
                dr.Close()
            Else
                If RadioButton2.Checked = True Then
                    Dim sql1 As String = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
                    Dim com1 As New MySqlCommand(sql1, con)
                    com1.Parameters.AddWithValue("@quality", txtqlty.Text)
                    com1.Parameters.AddWithValue("@design", txtdsgn.Text)
                    com1.Parameters.AddWithValue("@color", txtcolor.Text)
                    dr = com1.ExecuteReader()
                    Dim co As Integer
                    co = 0
                    While dr.Read()
                        Try
                            listcollist.Items.Add(dr.GetValue(2))
                        Catch ex As Exception
                            listcollist.Items.Add("")
                        End Try
                        Try
                            listcollist.Items(col3).SubItems.Add(dr.GetString(3))
                        Catch ex As Exception
                            listcollist.Items(col3).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col3).SubItems.Add(dr.GetString(4))
                        Catch ex As Exception
                            listcollist.Items(col3).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col3).SubItems.Add(dr.GetString(7))
                        Catch ex As Exception
                            listcollist.Items(col3).SubItems.Add("")
                        End Try
                        Try
                            listcollist.Items(col3).SubItems.Add(dr.GetString(8))
                        Catch ex As Exception
                            listcollist.Items(col3).SubItems.Add("")
                        End Try
                        col3 = col3 + 1
                    End While
                    dr.Close()
                End If
            End If

        Catch ex As Exception
            dr.Close()
        End Try

    End Function
    Private Sub txtcolor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbitem.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Runs add_listdata3, then read_set. gcount ends at the list count that read_set sets.
    ''' </summary>
    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.SelectedIndexChanged
        add_listdata3()
        read_set()
    End Sub

    Private Sub listcollist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listcollist.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Enter goes to the shade combo only when shades are in use (CheckBox1); otherwise it jumps
    ''' straight to quantity.
    ''' </summary>
    Private Sub cmbsubmat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmat.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckBox1.Checked = True Then
                color.Focus()
            Else
                txtwoolqnty.Focus()
            End If
        End If
    End Sub


    Private Sub cmbsubmat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmat.SelectedIndexChanged

    End Sub

    Private Sub txtwoolqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwoolqnty.TextChanged

    End Sub

    ''' <summary>
    ''' Changing the target table empties the list. Both radio handlers fire on a single switch, one
    ''' for the button being unchecked and one for the button being checked, so the list is cleared
    ''' twice, which does no harm.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        listcollist.Items.Clear()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        listcollist.Items.Clear()
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Fills the order-number combo with distinct order numbers from sheetdetails. Unlike the other
    ''' loaders, it adds no autocomplete entries.
    ''' </summary>
    Function load_osno()
        Dim com As New MySqlCommand
        Dim dr As MySqlDataReader

        Try
            Dim sql As String
            sql = "Select distinct(osno) from sheetdetails"
            com = New MySqlCommand(sql, con)
            dr = com.ExecuteReader()
            cmbodno.Items.Clear()
            While dr.Read()
                cmbodno.Items.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()

        End Try

    End Function

    ''' <summary>
    ''' Picking an order number limits the quality choices to that order; designs and colors then
    ''' follow through their own handlers.
    ''' </summary>
    Private Sub cmbodno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbodno.SelectedIndexChanged
        load_qlty()
    End Sub

    ''' <summary>
    ''' Switches shade tracking on or off. When off, the shade box and its label are hidden, and the
    ''' shade text and wastage become "0". addData_list then writes "0" as the shade of each new row
    ''' and skips shade in its duplicate check.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            color.Text = ""
            txtwastage.Text = "0"
            color.Visible = True
            Label13.Visible = True
        Else
            ' The numeric 0 is converted to the text "0" when it is assigned to Text.
            color.Text = 0
            txtwastage.Text = 0
            color.Visible = False
            Label13.Visible = False
        End If
    End Sub

    Private Sub color_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles color.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtwoolqnty.Focus()
        End If
    End Sub

    Private Sub color_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles color.SelectedIndexChanged

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint


    End Sub

    ''' <summary>
    ''' Enter in wastage moves on to the remark field, skipping the percent fields.
    ''' </summary>
    Private Sub txtwastage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwastage.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtremrk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' As with quantity, only letters are blocked, so the wastage text can still hold symbols.
    ''' </summary>
    Private Sub txtwastage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtwastage.KeyPress

        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If
    End Sub

    Private Sub txtwastage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwastage.TextChanged

    End Sub

    ''' <summary>
    ''' Enter computes the quantity. The computation moves focus to the add button, which raises
    ''' txtpersnt's LostFocus and computes a second time with the same inputs and the same result.
    ''' </summary>
    Private Sub txtpersnt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpersnt.KeyDown
        If e.KeyCode = Keys.Enter Then
            calclt_percntj()
        End If

    End Sub
    ''' <summary>
    ''' Sets the quantity to a percentage of the base amount in TextBox1, rounded to three places.
    ''' Example: base 250 and percent 12.5 give 12.5 × 250 / 100 = 31.25, which is written to the
    ''' quantity field. Either field empty shows a message and changes nothing. Non-numeric text is
    ''' treated as 0, which gives a quantity of 0.
    ''' </summary>
    Function calclt_percntj()
        If TextBox1.Text = "" Or txtpersnt.Text = "" Then
            MsgBox("Please enter percent Quantity.", MsgBoxStyle.Information, "Qnty. Required.")
            Exit Function
        End If
        Dim originalQnty, percentage, finalQnty As Decimal
        Try
            originalQnty = CDec(TextBox1.Text)
        Catch ex As Exception
            originalQnty = 0.0
        End Try
        Try
            percentage = CDec(txtpersnt.Text)
        Catch ex As Exception
            percentage = 0.0
        End Try
        Try
            finalQnty = 0.000
        Catch ex As Exception
            finalQnty = 0.0
        End Try

        ' Multiplying before dividing by 100 keeps Decimal precision before the three-place
        ' rounding below.
        finalQnty = percentage * originalQnty / 100
        finalQnty = Format(finalQnty, "0.000")
        txtwoolqnty.Text = finalQnty
        btnadd.Focus()

    End Function

    Private Sub txtpersnt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpersnt.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If
    End Sub


    Private Sub txtpersnt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpersnt.LostFocus
        calclt_percntj()
    End Sub

    Private Sub txtpersnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpersnt.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in the base amount moves focus to the percent field, which leads on to the
    ''' calculation.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtpersnt.Focus()
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If txtcolor.Text = "" And txtdsgn.Text = "" And txtqlty.Text = "" Then

        End If
        ' load_data runs whatever the filters hold. With all three empty, it reports every quality
        ' in the table.
        load_data()
    End Sub
    ''' <summary>
    ''' Writes a material report into the template workbook. The loops nest from quality to design
    ''' to color to rows, each level running on its own connection, because a MySQL connection
    ''' allows only one open reader at a time. con is used for qualities, while con1, con2 and con3
    ''' are opened for each inner pass and closed in its Finally. The finished workbook is saved
    ''' with a timestamped name and left open in Excel.
    ''' </summary>
    Function load_data()
        Dim xlapp As Microsoft.Office.Interop.Excel.Application
        Dim xlwork As Microsoft.Office.Interop.Excel.Workbook
        Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim xlrng As Microsoft.Office.Interop.Excel.Range
        Dim comm As New MySqlCommand
        Dim colorCmd As New MySqlCommand
        Dim qualityRdr As MySqlDataReader
        Dim designRdr, colorRdr, rowRdr As MySqlDataReader
        Dim qualityCmd, designCmd As New MySqlCommand
        ' i is the next sheet row to write; rows 1 to 3 hold the header and row 4 is left blank.
        Dim i As Integer = 5
        Dim xlReader1, xlrng1, r1, r2, c1, c2, c3, c4, c5, c6 As Object
        Dim SampConn, designSql As String
        Dim qualitySql, rowSql As String
        Dim colorSql, y6, y7, y8, sql2, tables As String
        Dim qnty, totqnty As Decimal
        totqnty = 0.0
        ' Only the table name is concatenated into the SQL, and it is one of two fixed strings.
        ' The filter values are passed as parameters.
        If RadioButton1.Checked = True Then
            tables = "materialsetting"
        Else
            tables = "materialsetting2"
        End If
        '###################select all data base table###########################
        xlapp = New Microsoft.Office.Interop.Excel.ApplicationClass
        xlwork = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\\Mat_Setting_Print.xls")

        xlsheet = xlwork.Worksheets("sheet1")
        ' The company name and address come from the shared components module and fill the first
        ' two header rows.
        xlsheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        xlsheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1
        xlsheet.Cells(3, 1) = "Design Material Lagat"

        ' The qualities query depends on which of the quality, design and color filters are
        ' filled. Combinations not listed fall to the last branch, which filters on all three
        ' fields.
        If txtqlty.Text <> "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
            qualitySql = "select distinct(quality) from " & tables & " where quality=@quality"

        ElseIf txtqlty.Text = "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
            qualitySql = "select distinct(quality) from " & tables & " where design=@design"
        ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
            qualitySql = "select distinct(quality) from " & tables & ""
        ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text <> "" Then
            qualitySql = "select distinct(quality) from " & tables & " where color=@color"
        ElseIf txtqlty.Text <> "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
            qualitySql = "select distinct(quality) from " & tables & " where quality=@quality and design=@design"
        ElseIf txtqlty.Text = "" And txtdsgn.Text <> "" And txtcolor.Text <> "" Then
            qualitySql = "select distinct(quality) from " & tables & " where design=@design and color=@color"
        Else
            qualitySql = "select distinct(quality) from " & tables & " where quality=@quality  and design=@design and color=@color"
        End If

        qualityCmd = New MySqlCommand(qualitySql, con)
        qualityCmd.Parameters.AddWithValue("@quality", Me.txtqlty.Text)
        qualityCmd.Parameters.AddWithValue("@design", Me.txtdsgn.Text)
        qualityCmd.Parameters.AddWithValue("@color", Me.txtcolor.Text)
        qualityRdr = qualityCmd.ExecuteReader()
        Try
            While qualityRdr.Read()
                Try

                    ' con1 is opened per quality and closed in the Finally below, so the next
                    ' quality can open it again.
                    con1.Open()
                    ' Each design query is limited to the current quality through @rowquality,
                    ' plus whichever filters the branch names.
                    If txtqlty.Text <> "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
                        designSql = "select distinct(design) from " & tables & " where quality=@rowquality"
                    ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
                        designSql = "select distinct(design) from " & tables & " where quality=@rowquality"
                    ElseIf txtqlty.Text = "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
                        designSql = "select distinct(design) from " & tables & " where design=@design and quality=@rowquality"
                    ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text <> "" Then
                        designSql = "select distinct(design) from " & tables & " where color=@color and quality=@rowquality"
                    ElseIf txtqlty.Text <> "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
                        designSql = "select distinct(design) from " & tables & " where quality=@rowquality and design=@design"
                    Else
                        designSql = "select distinct(design) from " & tables & " where quality=@rowquality  and design=@design and color=@color"
                    End If
                    designCmd = New MySqlCommand(designSql, con1)
                    designCmd.Parameters.AddWithValue("@rowquality", qualityRdr.GetString(0))
                    designCmd.Parameters.AddWithValue("@design", Me.txtdsgn.Text)
                    designCmd.Parameters.AddWithValue("@color", Me.txtcolor.Text)
                    designRdr = designCmd.ExecuteReader()
                    'DESIGN

                    While designRdr.Read()
                        Try
                            con2.Open()
                            ' The color query is limited to the current quality and design. The
                            ' color filter is added only in the color-only branch and the final
                            ' branch.
                            If txtqlty.Text <> "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
                                colorSql = "select distinct(color) from " & tables & " where quality=@rowquality and design=@rowdesign"
                            ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text = "" Then
                                colorSql = "select distinct(color) from " & tables & " where  quality=@rowquality and design=@rowdesign"
                            ElseIf txtqlty.Text = "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
                                colorSql = "select distinct(color) from " & tables & " where  quality=@rowquality and design=@rowdesign"
                            ElseIf txtqlty.Text = "" And txtdsgn.Text = "" And txtcolor.Text <> "" Then
                                colorSql = "select distinct(color) from " & tables & " where color=@color and quality=@rowquality and design=@rowdesign"
                            ElseIf txtqlty.Text <> "" And txtdsgn.Text <> "" And txtcolor.Text = "" Then
                                colorSql = "select distinct(color) from " & tables & " where quality=@rowquality and design=@rowdesign"
                            Else
                                colorSql = "select distinct(color) from " & tables & " where quality=@rowquality  and design=@rowdesign and color=@color"
                            End If
                            colorCmd = New MySqlCommand(colorSql, con2)
                            colorCmd.Parameters.AddWithValue("@rowquality", qualityRdr.GetString(0))
                            colorCmd.Parameters.AddWithValue("@rowdesign", designRdr.GetString(0))
                            colorCmd.Parameters.AddWithValue("@color", Me.txtcolor.Text)
                            colorRdr = colorCmd.ExecuteReader()
                            While colorRdr.Read()
                                ' The total restarts for each color block, so each Total line
                                ' covers just that quality, design and color.
                                totqnty = 0.0
                                Try
                                    con3.Open()
                                    ' Each color block is a header row with design in column 1 and
                                    ' color in column 3. A heading row is written before the first
                                    ' record (j = 1), then one row per record, then a Total row.
                                    ' Example: starting at i = 5 gives the header on 5, headings
                                    ' on 6, two records on 7 and 8, the total on 9, and the next
                                    ' block at 10.
                                    xlsheet.Cells(i, 1) = "Design :" & designRdr.GetString(0)
                                    xlsheet.Cells(i, 3) = "Color :" & colorRdr.GetString(0)
                                    i = i + 1
                                    Dim j = 1
                                    rowSql = "select * from " & tables & " where quality=@rowquality  and design=@rowdesign and color=@rowcolor"
                                    Dim rowCmd As New MySqlCommand(rowSql, con3)
                                    rowCmd.Parameters.AddWithValue("@rowquality", qualityRdr.GetString(0))
                                    rowCmd.Parameters.AddWithValue("@rowdesign", designRdr.GetString(0))
                                    rowCmd.Parameters.AddWithValue("@rowcolor", colorRdr.GetString(0))
                                    rowRdr = rowCmd.ExecuteReader()
                                    While rowRdr.Read()
                                        If j = 1 Then
                                            xlsheet.Cells(i, 2) = "Shade No"
                                            xlsheet.Cells(i, 3) = "item"
                                            xlsheet.Cells(i, 4) = "Sub Item"
                                            xlsheet.Cells(i, 5) = "Qnty."
                                            xlsheet.Cells(i, 6) = "Col.% "
                                            xlsheet.Cells(i, 7) = "Remark"
                                            i = i + 1
                                        End If
                                        ' The leading apostrophe makes Excel keep the shade as
                                        ' text, so values such as 012 keep their leading zero.
                                        xlsheet.Cells(i, 2) = "'" & rowRdr.GetString(7)
                                        xlsheet.Cells(i, 3) = rowRdr.GetString(2)
                                        xlsheet.Cells(i, 4) = rowRdr.GetString(3)
                                        xlsheet.Cells(i, 5) = rowRdr.GetString(4)
                                        Try
                                            ' Percent and remark are read in their own Try blocks,
                                            ' so a NULL leaves that cell blank instead of ending
                                            ' the block.
                                            xlsheet.Cells(i, 6) = rowRdr.GetString(9)
                                        Catch ex As Exception
                                            xlsheet.Cells(i, 6) = ""
                                        End Try
                                        Try
                                            xlsheet.Cells(i, 7) = rowRdr.GetString(10)
                                        Catch ex As Exception
                                            xlsheet.Cells(i, 7) = ""
                                        End Try

                                        ' Adding a string to the Decimal converts it under late
                                        ' binding. A non-numeric quantity throws, the empty Catch
                                        ' ends that block's rows, and the Total below still prints
                                        ' the partial sum.
                                        totqnty = totqnty + rowRdr.GetString(4)
                                        i = i + 1
                                        j = j + 1
                                    End While
                                Catch ex As Exception
                                Finally
                                    rowRdr.Close()
                                    con3.Close()
                                End Try
                                ' The Total row is written after the Finally, so it appears even
                                ' when the row query failed.
                                xlsheet.Cells(i, 4) = "Total"
                                xlsheet.Cells(i, 5) = totqnty
                                i = i + 1
                            End While

                        Catch ex As Exception
                        Finally
                            colorRdr.Close()
                            con2.Close()
                        End Try
                    End While

                Catch ex As Exception


                Finally
                    designRdr.Close()
                    con1.Close()
                End Try
            End While
        Catch ex As Exception
        Finally
            qualityRdr.Close()
        End Try

        ' The workbook is shown before saving. The first name ends with the time and date, for
        ' example a save at 14:05:09 gives a name starting 14_05_09_. If that save fails, a
        ' date-only name is tried, and if that also fails the error is ignored.
        xlapp.Visible = True
        Try
            'Save the spreadsheet
            xlwork.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_mat_Seting_" & Format(DateTime.Now(), "HH_mm_ss_d_M_yyyy"))

        Catch ex As Exception
            Try
                xlwork.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_mat_Seting_" & Format(DateTime.Now(), "d_M_yyyy"))
            Catch ex1 As Exception
            End Try
        End Try


        xlapp.Visible = True

        ' Releases the COM references. The workbook is not closed, so Excel stays open with the
        ' report for the user.
        releaseObject(xlapp)
        releaseObject(xlwork)
        releaseObject(xlsheet)


    End Function
    ''' <summary>
    ''' Releases one COM reference and forces a garbage collection each time, so Excel's process can
    ''' drop the references the form held.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception

            obj = Nothing
        Finally
            GC.Collect()

        End Try
    End Sub

    ''' <summary>
    ''' Switching the master-list checkbox reloads the qualities from the other source at once.
    ''' </summary>
    Private Sub chkqltydgn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkqltydgn.CheckedChanged
        loadtime_qlty()
    End Sub
    ''' <summary>
    ''' Reloads qualities from the quality master table after the quality and design editor closes.
    ''' ExecuteReader runs before the Try, so a query failure reaches the caller's Try in
    ''' Button3_Click instead of the Catch here.
    ''' </summary>
    Function lodqul()
        Dim sql As String = "select distinct(Quality) from Quality Order by Quality"
        Dim com As New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader
        dr = com.ExecuteReader()
        txtqlty.Items.Clear()
        txtqlty.Text = ""
        Try
            While dr.Read()
                txtqlty.Items.Add(dr.GetString(0))
                txtqlty.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()


        Catch ex As Exception
        Finally
            dr.Close()
        End Try


    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the quality and design editor modally, then refreshes the quality list to show any
        ' edits.
        Dim re As New Edit_Quality_Dsgn
        re.ShowDialog()
        re.Focus()
        Try
            lodqul()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checking the box marks the setting as having no color. "-" is stored in txtcolor so btnadd's
    ''' required-color check passes and save_Data writes "-" as the color.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            txtcolor.Enabled = False
            txtcolor.Text = "-"
        Else
            txtcolor.Enabled = True
            txtcolor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' DropDown lets the workbook import put any text into cmbitem. DropDownList limits it to
    ''' materials already in the list.
    ''' </summary>
    Private Sub ChkorderExel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkorderExel.CheckedChanged

        If ChkorderExel.Checked = True Then
            cmbitem.DropDownStyle = ComboBoxStyle.DropDown

        Else
            cmbitem.DropDownStyle = ComboBoxStyle.DropDownList
        End If
    End Sub

    ''' <summary>
    ''' Checked means the list is cleared on each reload and after each save; save then stays off
    ''' until addData_list adds a row. Unchecked turns save on at once.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged

        If CheckBox3.Checked = False Then
            btnsave.Enabled = True
        Else
            btnsave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enter in the remark field ends the entry chain on the add button, so the next Enter adds the
    ''' row.
    ''' </summary>
    Private Sub txtremrk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremrk.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnadd.Focus()
        End If
    End Sub

    Private Sub txtremrk_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremrk.TextChanged

    End Sub

End Class
