' Builds a material order slip from form input and stores it in MySQL. The user fills the fields
' and clicks add; btnadd_Click checks them and add_List appends one row to listview1.
' btnsave_Click then checks the header fields, writes every row to placematorder through
' save_Data, and loads the next slip number with set_next_challan. The counter q is shared by
' add_List, btnremove_Click and btnsave_Click and must always equal listview1's row count. Every
' query runs on the shared connection con, which must already be open.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class material_ordr_agnst_req
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtid As System.Windows.Forms.ComboBox
    Friend WithEvents txtrate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbcatgry As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbquality As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtstst As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtgst As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtaddrs As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtcolor As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' In VB a string compared to Nothing equals "", so each pair of tests rejects an empty field.
    ''' The checks run in order and stop at the first failure, which also gets the focus.
    ''' </summary>
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If txtrefno.Text = Nothing Or txtrefno.Text = "" Then
            MsgBox("Please enter Invoice No field values", MsgBoxStyle.Information, "Blank Invoice No fields")
            txtrefno.Focus()
        ElseIf cmbmaterial.Text = Nothing Or cmbmaterial.Text = "" Then
            MsgBox("Please enter Item field values", MsgBoxStyle.Information, "Blank Item fields")
            cmbmaterial.Focus()
        ElseIf cmbtype.Text = Nothing Or cmbtype.Text = "" Then
            MsgBox("Please enter Unit field values", MsgBoxStyle.Information, "Blank Unit fields")
            cmbtype.Focus()
        ElseIf cmbcatgry.Text = Nothing Or cmbcatgry.Text = "" Then
            MsgBox("Please enter Item category values", MsgBoxStyle.Information, "Blank category fields")
            cmbcatgry.Focus()
        ElseIf cmbsubmat.Text = Nothing Or cmbsubmat.Text = "" Then
            MsgBox("Please enter Sub Item field values", MsgBoxStyle.Information, "Blank Sub Item fields")
            cmbsubmat.Focus()
        ElseIf txtid.Text = Nothing Or txtid.Text = "" Then
            MsgBox("Please enter Party Name field values", MsgBoxStyle.Information, "Blank Party Name fields")
            txtid.Focus()
        ElseIf txtqnty.Text = Nothing Or txtqnty.Text = "0" Or txtqnty.Text = "0.00" Or txtqnty.Text = "0.000" Then
            MsgBox("Please enter Quantity field values", MsgBoxStyle.Information, "Blank Quantity fields")
            txtqnty.Focus()
        ElseIf cmbcatgry.Text = "RAW MATERIAL" Then
            If txtcolor.Text = Nothing Or txtcolor.Text = "" Then
                MsgBox("Please enter Colour field values", MsgBoxStyle.Information, "Blank Colour fields")
                txtcolor.Focus()
                Exit Sub
            Else
                add_List()
                cmbmaterial.Focus()
                ' After each successful add, the rate goes back to "0.0" for the next line.
                txtrate.Text = "0.0"
            End If
        Else
            add_List()
            cmbmaterial.Focus()
            txtrate.Text = "0.0"
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the party name or challan is empty, after showing a message. Otherwise it
    ''' returns the default False, which lets btnsave_Click go on to save.
    ''' </summary>
    Public Function check() As Boolean
        If txtid.Text = "" Then
            MsgBox("Name Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Return True
        ElseIf txtchallan.Text = "" Then
            MsgBox("Challan Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Return True
        Else
        End If
    End Function
    ''' <summary>
    ''' cmbodno is checked here but not in btnadd_Click, so an empty order number only gets this
    ''' general message.
    ''' </summary>
    Public Function add_List() As Boolean
        If cmbmaterial.Text = Nothing Or cmbsubmat.Text = Nothing Or txtqnty.Text = Nothing Or cmbodno.Text = Nothing Or cmbtype.Text = Nothing Then
            MsgBox("Please enter proper field values", MsgBoxStyle.Information, "Blank fields")

        Else
            listview1.Items.Add(cmbmaterial.Text)
            ' The new row sits at index q only while q equals the row count before the add; if
            ' they differ, the subitems go onto another row or an index error is raised. Column
            ' order: 0 item, 1 sub item, 2 quantity, 3 lot, 4 ref no, 5 unit, 6 colour, 7 quality,
            ' 8 category, 9 rate.
            listview1.Items(q).SubItems.Add(cmbsubmat.Text)
            listview1.Items(q).SubItems.Add(txtqnty.Text)
            listview1.Items(q).SubItems.Add(cmblot.Text)
            listview1.Items(q).SubItems.Add(txtrefno.Text)
            listview1.Items(q).SubItems.Add(cmbtype.Text)
            listview1.Items(q).SubItems.Add(txtcolor.Text)
            listview1.Items(q).SubItems.Add(cmbquality.Text)
            listview1.Items(q).SubItems.Add(cmbcatgry.Text)
            listview1.Items(q).SubItems.Add(txtrate.Text)
            q = q + 1
            txtqnty.Text = ""
            txtcolor.Text = ""
            ' Once the row is added, any rows selected in ListView2 are removed; exceptions are
            ' swallowed so the added row stays.
            Try
                Dim Selected = ListView2.SelectedIndices
                For Each remove In Selected
                    ListView2.Items.RemoveAt(remove)
                Next

            Catch ex As Exception
            End Try
        End If
    End Function
    ''' <summary>
    ''' Header values are read again for each row, so every inserted row shares the same date,
    ''' challan, party, order number, status and lognam. Only the ten listview columns differ from
    ''' row to row.
    ''' </summary>
    Public Function save_Data() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no record for save!", MsgBoxStyle.Exclamation, "No data")
        Else
            For i = 0 To listview1.Items.Count - 1
                ' Values are inserted by position into all 17 table columns, so the parameter
                ' order must match the table's column order.
                Dim str As String = "insert into placematorder values(@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8,@v9,@v10,@v11,@v12,@v13,@v14,@v15,@v16,@v17)"
                Dim cmd As New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@v1", cmbdate.Text)
                cmd.Parameters.AddWithValue("@v2", txtchallan.Text)
                cmd.Parameters.AddWithValue("@v3", txtid.Text)
                cmd.Parameters.AddWithValue("@v4", cmbodno.Text)
                cmd.Parameters.AddWithValue("@v5", listview1.Items(i).SubItems(0).Text)
                cmd.Parameters.AddWithValue("@v6", listview1.Items(i).SubItems(1).Text)
                ' The order of list columns differs from the table here: @v7 takes the lot (3),
                ' @v8 the quantity (2), @v9 the colour (6), @v10 the ref no (4) and @v11 the unit
                ' (5).
                cmd.Parameters.AddWithValue("@v7", listview1.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@v8", listview1.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@v9", listview1.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@v10", listview1.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@v11", listview1.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@v12", listview1.Items(i).SubItems(7).Text)
                cmd.Parameters.AddWithValue("@v13", listview1.Items(i).SubItems(8).Text)
                cmd.Parameters.AddWithValue("@v14", listview1.Items(i).SubItems(9).Text)
                cmd.Parameters.AddWithValue("@v15", DateTimePicker1.Text)
                cmd.Parameters.AddWithValue("@v16", txtstst.Text)
                cmd.Parameters.AddWithValue("@v17", lognam)
                ' Rows are not wrapped in a transaction; if one insert throws, the earlier rows
                ' stay saved.
                cmd.ExecuteNonQuery()

            Next
            MsgBox("Data saved sucessfully", MsgBoxStyle.Information, "Saved")
        End If
    End Function
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If check() = True Then

        Else
            ' With an empty list, save_Data only shows its message, but the next challan is still
            ' loaded and the list is still cleared.
            save_Data()
            set_next_challan()

            txtrefno.Text = ""

            listview1.Items.Clear()
            ' q goes back to 0 to match the cleared list, so the next add_List writes to row 0.
            q = 0
        End If
    End Sub
    ''' <summary>
    ''' For each listed row, adds a materials record for the item and sub item if none exists, with
    ''' quantity "0" and the row's unit. It then adds a materials2 record for the item, sub item and
    ''' lot if none exists, with three "0" values and the row's colour.
    ''' </summary>
    Public Function savematerial()
        Dim cnt As Integer = 0
        Dim str As String
        ' Nothing converts to False here; the flag is set back to False after each lookup so one
        ' row's result does not carry over.
        Dim flag As Boolean = Nothing
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        For cnt = 0 To listview1.Items.Count - 1
            str = "select * from materials where material=@material and submaterial=@submaterial"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@material", listview1.Items(cnt).Text)
            cmd.Parameters.AddWithValue("@submaterial", listview1.Items(cnt).SubItems(1).Text)
            dr = cmd.ExecuteReader
            ' Reading a single row is enough to know a match exists.
            While dr.Read
                flag = True
                Exit While
            End While
            dr.Close()
            If flag = False Then
                str = "insert into materials (material,submaterial,quantity,type) values(@material,@submaterial,@stock,@unit)"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@material", listview1.Items(cnt).Text)
                cmd.Parameters.AddWithValue("@submaterial", listview1.Items(cnt).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@stock", CType(0, String))
                cmd.Parameters.AddWithValue("@unit", listview1.Items(cnt).SubItems(5).Text)
                cmd.ExecuteNonQuery()
            End If
            flag = False
            str = "select * from materials2 where material=@material and submaterial=@submaterial and lotno=@lotno"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@material", listview1.Items(cnt).Text)
            cmd.Parameters.AddWithValue("@submaterial", listview1.Items(cnt).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@lotno", listview1.Items(cnt).SubItems(3).Text)
            dr = cmd.ExecuteReader
            While dr.Read
                flag = True
                Exit While
            End While
            dr.Close()
            If flag = False Then
                str = "insert into materials2  values(@material,@submaterial,@lotno,@v4,@v5,@v6,@color)"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@material", listview1.Items(cnt).Text)
                cmd.Parameters.AddWithValue("@submaterial", listview1.Items(cnt).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@lotno", listview1.Items(cnt).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@v4", CType(0, String))
                cmd.Parameters.AddWithValue("@v5", CType(0, String))
                cmd.Parameters.AddWithValue("@v6", CType(0, String))
                cmd.Parameters.AddWithValue("@color", listview1.Items(cnt).SubItems(6).Text)
                cmd.ExecuteNonQuery()
            End If
            flag = False
        Next
    End Function
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        If listview1.SelectedItems.Count = 0 Then
            MsgBox("Please select perticular record", MsgBoxStyle.Information, "NO any selected data")
        Else
            listview1.SelectedItems(0).Remove()
            ' q is lowered to keep it equal to the row count after removing the first selected
            ' row.
            q = q - 1
        End If
    End Sub
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim m As New MATERIAL_ODR_PUR_REPRT
        ' ShowDialog blocks until the report form closes, so Focus runs only afterwards.
        m.ShowDialog()
        m.Focus()
    End Sub
    Public Function set_next_challan()
        txtchallan.Text = ""
        Dim rdr As MySqlDataReader
        Dim sql As String
        Dim cmd As MySqlCommand
        ' Only the first row is read, which is the highest slip number; with highest 41 the next
        ' slip is 42. An empty table gives no row, so maxSlip stays 0 and the slip becomes 1.
        sql = "select slipno from placematorder order by slipno desc"
        cmd = New MySqlCommand(sql, con)
        Dim maxSlip As Integer = 0
        Try
            rdr = cmd.ExecuteReader
            While rdr.Read
                ' GetValue returns an Object, which is converted to Integer when assigned.
                maxSlip = rdr.GetValue(0)
                txtchallan.AutoCompleteCustomSource.Add(0)
                Exit While
            End While
            rdr.Close()
            txtchallan.Text = maxSlip + 1
        Catch ex As Exception
            ' If the query fails, the slip number falls back to 1.
            txtchallan.Text = 1
        Finally
            ' rdr is closed again here because the catch path may skip the earlier Close; errors
            ' from this second close are ignored.
            Try
                rdr.Close()
            Catch ex As Exception

            End Try
        End Try
    End Function

End Class
