Imports MySql.Data.MySqlClient
Partial Public Class Issuematerial2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the issuematerial.xls template from the rows in ListView1save and the header controls,
    ''' shows Excel, then saves a copy under XL_Report. Data rows start at row 10. Columns B to F
    ''' take the material, sub material, third column, quantity and fifth column. The summary lines
    ''' go two and three rows below the last item.
    ''' </summary>
    Function printToExcel() As Boolean
        Try
            Dim oExcel As New Microsoft.Office.Interop.Excel.Application
            Dim Excelbk As Microsoft.Office.Interop.Excel.Workbook
            Dim excelsheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim FieldPos As Double = 0
            Dim StrtLine, lin As Integer
            Dim tot As Decimal
            Excelbk = oExcel.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\issuematerial.xls")
            excelsheet = Excelbk.Worksheets("sheet1")
            StrtLine = 10

            ' Assigning Nothing to a Decimal gives 0, so the running total starts at zero.
            tot = Nothing
            FieldPos = 0
            excelsheet.Cells(1, 2) = CompanyNam
            excelsheet.Cells(2, 2) = CompanyAddress1

            For lin = 0 To ListView1save.Items.Count - 1

                excelsheet.Cells(StrtLine, 2) = ListView1save.Items(lin).Text
                excelsheet.Cells(StrtLine, 3) = ListView1save.Items(lin).SubItems(1).Text
                ' The leading apostrophe makes Excel store the value as text, so codes such as 007
                ' keep their leading zeros and are not turned into numbers.
                excelsheet.Cells(StrtLine, 4) = "'" & ListView1save.Items(lin).SubItems(2).Text
                excelsheet.Cells(StrtLine, 5) = ListView1save.Items(lin).SubItems(3).Text
                ' A quantity that does not convert to a number is left out of the total but is
                ' still written to column E. For quantities "2.5", "abc" and "1", the total is
                ' 3.5.
                Try
                    tot = CDbl(tot) + ListView1save.Items(lin).SubItems(3).Text
                Catch ex As Exception
                End Try
                ' Rows with fewer than five sub items throw here. The exception is swallowed, so
                ' column F stays blank for that row and the loop goes on.
                Try
                    excelsheet.Cells(StrtLine, 6) = ListView1save.Items(lin).SubItems(4).Text
                Catch ex As Exception

                End Try

                ' With three items, the data fills rows 10 to 12 and StrtLine ends at 13. The
                ' dashes then go to row 14 and the Total row to row 15.
                StrtLine += 1
            Next
            excelsheet.Cells(StrtLine + 1, 3) = "---------------"
            excelsheet.Cells(StrtLine + 1, 5) = "------------------"
            excelsheet.Cells(StrtLine + 2, 3) = "Total"
            excelsheet.Cells(StrtLine + 2, 5) = tot
            excelsheet.Cells(5, 3) = txtissueto.Text
            excelsheet.Cells(6, 3) = txtslipno.Text
            excelsheet.Cells(5, 6) = Lablbalno.Text
            ' Excel is made visible before the save, so the user sees the sheet even if the save
            ' below fails.
            oExcel.Application.Visible = True
            Try
                ' The file name is Label9's text plus the time to the minute, so two prints in the
                ' same minute target the same name. The release calls are inside this Try, so they
                ' run only when the save succeeds.
                Excelbk.SaveAs(Application.StartupPath + "\Common Files\XL_Report\" & Label9.Text & "_" & Format(Date.Now, "d_M_yyyy H_m"))
                releaseObject(oExcel)
                releaseObject(Excelbk)
                releaseObject(excelsheet)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Reached when the template cannot be opened or a cell write outside the inner Try
            ' blocks fails.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Decrements the runtime callable wrapper's reference count on a COM object so Excel can exit
    ''' once every wrapper is released. Setting obj to Nothing only clears this ByVal parameter, not
    ''' the caller's variable.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Runs on every call, whether or not the release succeeded, to collect wrappers that
            ' are no longer referenced.
            GC.Collect()
        End Try
    End Sub


    Private Sub cmbdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdate.KeyDown

        ' Pressing Enter in the date box moves the cursor on to the issue-to field.
        If e.KeyCode = Keys.Enter Then
            txtissueto.Focus()
        End If
    End Sub

    Private Sub txtissueto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Loads the contractor ids into txtissueto and the non-empty slip numbers into txtslipno. Both
    ''' queries use con, so the first reader is closed before the second query opens one.
    ''' </summary>
    Function load_id()
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim sql As String
        Try
            sql = "select distinct(cid) from contractor "
            cmd = New MySqlCommand(sql, con)
            dr = cmd.ExecuteReader
            ' Items and Text are reset, but AutoCompleteCustomSource is not cleared, so repeated
            ' calls add the ids again to the suggestions.
            txtissueto.Items.Clear()

            txtissueto.Text = ""
            While dr.Read

                txtissueto.Items.Add(dr.GetString(0))
                txtissueto.AutoCompleteCustomSource.Add(dr.GetString(0))

            End While
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
        End Try

        Try
            sql = "select distinct (slipno) from issueorder order by slipno "
            cmd = New MySqlCommand(sql, con)
            dr = cmd.ExecuteReader
            txtslipno.Items.Clear()

            txtslipno.Text = ""
            While dr.Read
                ' Empty slip numbers are skipped, so the list holds only usable slips.
                If Not dr.GetString(0) = "" Then
                    txtslipno.Items.Add(dr.GetString(0))
                    txtslipno.AutoCompleteCustomSource.Add(dr.GetString(0))
                End If

            End While
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            ' If the slip query fails, the slip box falls back to "1"; VB converts the integer to
            ' text.
            txtslipno.Text = 1

        End Try

    End Function

    Function lodmap()
    End Function

    ''' <summary>
    ''' Looks up design, size, quality and colour for the map number in TextBox1. ExecuteReader runs
    ''' outside the Try, so a failure there reaches the caller.
    ''' </summary>
    Function lodmapno()
        Dim cmd As MySqlCommand
        Dim sqlstr As Object = "select design,siz,quality,colour from map where mapno =@mapno"
        cmd = New MySqlCommand(sqlstr, con)
        cmd.Parameters.AddWithValue("@mapno", TextBox1.Text)

        Dim data As MySqlDataReader
        data = cmd.ExecuteReader
        Try
            ' With several matching rows, each row overwrites the four boxes, so the last row
            ' wins. With no row, the boxes keep their previous values and no message is shown.
            While data.Read
                txtqlty.Text = data.GetValue(2)
                txtdesgn.Text = data.GetValue(0)
                txtsiz.Text = data.GetValue(1)
                txtcolor.Text = data.GetValue(3)
            End While
            data.Close()
        Catch ex As Exception
            data.Close()
            TextBox1.Focus()
            MsgBox("Map No Does Not Found ?", MsgBoxStyle.Information)
        End Try
        ' Reached whenever no exception escapes, so focus ends on the map button even after the
        ' error message.
        butmap.Focus()
    End Function
    ''' <summary>
    ''' Reloads the sub material list for the chosen material in alphabetical order. Any database
    ''' error is swallowed and leaves the list as it was cleared.
    ''' </summary>
    Private Sub cmbmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmaterial.SelectedIndexChanged

        Try
            Dim sql = "select distinct submaterial from materials where material=@material order by submaterial"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@material", cmbmaterial.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            cmbsubmaterial.Items.Clear()

            cmbsubmaterial.Text = ""
            While dr.Read
                cmbsubmaterial.Items.Add(dr.GetString(0))
                cmbsubmaterial.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbsubmaterial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel3.Visible = True
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel3.Visible = False
        CheckBox1.Checked = False
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the material form closes, so the reload below picks up any materials
    ''' just created.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim create As New Creatematerial
        create.ShowDialog()
        create.Focus()
        show_material()
        show_Submaterial()
    End Sub

    ''' <summary>
    ''' Lists the distinct issue ids found in issueorder. The Items are cleared before the Try, so
    ''' after a query error the box stays empty.
    ''' </summary>
    Function lodid()


        Dim cmd As New MySqlCommand
        txtissueto.Items.Clear()
        Dim data As MySqlDataReader
        Try

            Dim sql = "select distinct(id) from issueorder "
            cmd = New MySqlCommand(sql, con)
            data = cmd.ExecuteReader

            While data.Read
                txtissueto.Items.Add(data.GetString(0))
                txtissueto.AutoCompleteCustomSource.Add(data.GetString(0))
            End While
            data.Close()
        Catch ex As Exception
            If data IsNot Nothing Then data.Close()
        End Try


    End Function

    ''' <summary>
    ''' On Enter, runs a chain keyed on the slip number. It finds the issue ids for the slip, then
    ''' the order numbers for that slip and the id now in txtissueto, then calls LoadSlipData. The
    ''' order matters, because the second query filters on the id text left by the first.
    ''' </summary>
    Private Sub txtslipno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtslipno.KeyDown
        If e.KeyCode = Keys.Enter Then

            Try
                Dim cmd As New MySqlCommand
                Dim sql As String
                Dim dr As MySqlDataReader

                Try
                    sql = "select distinct(id) from issueorder where slipno=@slipno"
                    cmd = New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                    dr = cmd.ExecuteReader
                    txtissueto.Items.Clear()
                    ' Unlike the other loaders, this one also clears the suggestion list, so only
                    ' the ids for this slip are suggested.
                    txtissueto.AutoCompleteCustomSource.Clear()

                    While dr.Read
                        txtissueto.Items.Add(dr.GetString(0))
                        txtissueto.AutoCompleteCustomSource.Add(dr.GetString(0))
                    End While
                    txtissueto.Text = dr.GetString(0)
                    dr.Close()
                Catch ex As Exception
                    If dr IsNot Nothing Then dr.Close()
                End Try

                Try
                    sql = "select distinct(osno),endbale from issueorder where slipno=@slipno and id = @id"
                    cmd = New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                    cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                    dr = cmd.ExecuteReader
                    txtordno.Text = ""
                    txtordno.Items.Clear()

                    While dr.Read
                        txtordno.Items.Add(dr.GetString(0))
                        txtordno.AutoCompleteCustomSource.Add(dr.GetString(0))
                        ' Each row overwrites the label, so it ends up with the endbale value of
                        ' the last row read.
                        Lablbalno.Text = dr.GetString(1)

                    End While
                    txtordno.Text = dr.GetString(0)
                    dr.Close()
                Catch ex As Exception
                    If dr IsNot Nothing Then dr.Close()
                End Try

                ' Runs even when both lookups failed, because their errors are caught inside.
                LoadSlipData()

                CheckBox1.Enabled = True


                txtinvoice.Focus()
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub txtslipno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtslipno.SelectedIndexChanged

    End Sub

    Private Sub txtissueto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub txtissueto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' On Enter, finds the slips for the order number and the current issue id, then all issue ids
    ''' for that order, then calls LoadSlipData_byosno. The slip query uses the issue id from before
    ''' the second block resets txtissueto.
    ''' </summary>
    Private Sub txtordno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtordno.KeyDown
        If e.KeyCode = Keys.Enter Then

            Dim cmd As New MySqlCommand
            Dim sql As String
            Dim dr As MySqlDataReader
            Try
                txtslipno.Items.Clear()

                txtslipno.Text = ""
                sql = "select distinct(slipno) from issueorder where osno=@osno and id=@id order by slipno"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", txtordno.Text)
                cmd.Parameters.AddWithValue("@id", txtissueto.Text)
                dr = cmd.ExecuteReader

                While dr.Read
                    txtslipno.Items.Add(dr.GetString(0))
                    txtslipno.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                dr.Close()
            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
            End Try
            Try
                sql = "select distinct(id) from issueorder where osno=@osno"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", txtordno.Text)
                dr = cmd.ExecuteReader
                txtissueto.Items.Clear()

                txtissueto.Text = ""
                While dr.Read
                    txtissueto.Items.Add(dr.GetString(0))
                    txtissueto.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                txtissueto.Text = dr.GetString(0)
                dr.Close()
            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
            End Try

            LoadSlipData_byosno()

        End If
    End Sub

    Private Sub txtordno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Copies the selected ListView4 row into the entry fields. The empty For Each leaves
    ''' selectedItemIndex at the last selected index.
    ''' </summary>
    Private Sub ListView4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView4.SelectedIndexChanged
        Dim selectedIndexCollection As ListView.SelectedIndexCollection = ListView4.SelectedIndices
        If selectedIndexCollection.Count = 0 Then Exit Sub
        Dim selectedItemIndex As Integer
        For Each selectedItemIndex In selectedIndexCollection
        Next selectedItemIndex

        cmbmaterial.Text = ListView4.Items(selectedItemIndex).SubItems(0).Text
        cmbsubmaterial.Text = ListView4.Items(selectedItemIndex).SubItems(1).Text
        Try
            ' VB converts the sub item strings to numbers for the arithmetic: column 2 minus
            ' column 4 plus column 5. For "10", "4" and "1.5", the result is 7.5, which the next
            ' line formats as "7.500" and req_qnty stores.
            txtqnty.Text = ListView4.Items(selectedItemIndex).SubItems(2).Text - ListView4.Items(selectedItemIndex).SubItems(4).Text + ListView4.Items(selectedItemIndex).SubItems(5).Text
            txtqnty.Text = Format(Convert.ToDecimal(txtqnty.Text), "0.000")
            req_qnty = txtqnty.Text

        Catch ex As Exception

        End Try
        ' The shade or colour is copied only when CheckBox6 is ticked. A row without a seventh sub
        ' item clears the box.
        If CheckBox6.Checked = True Then
            Try
                txtcolor.Text = ListView4.Items(selectedItemIndex).SubItems(6).Text

            Catch ex As Exception
                txtcolor.Text = ""
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Checks the user name and password against users and carries on only for an ADMIN type. chk
    ''' stays 0 when no row matches, which gives the wrong-password message.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim dr As MySqlDataReader
        Try
            Dim chk As Integer = 0
            Dim sql As String
            sql = "select distinct(type) from users where username=@username and password=@password"
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@username", txtusername.Text)
            cmd.Parameters.AddWithValue("@password", txtpassword.Text)
            dr = cmd.ExecuteReader
            While dr.Read
                chk = 1

                ' The reader is closed before the message box because the method exits here and
                ' nothing later closes it.
                If Not dr.GetString(0) = "ADMIN" Then
                    dr.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                End If
                Exit While
            End While
            dr.Close()
            If chk = 0 Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If
        Catch ex As Exception
            If dr IsNot Nothing Then
                dr.Close()
            End If
            ' Any database error ends the handler silently, with the panel still shown.
            Exit Sub
        End Try
        Panel14.Visible = False

        ' The button caption selects the action. "&Add" appends through add_List, and "&Update"
        ' overwrites row index_s in place and resets the caption.
        If btnAdd.Text = "&Add" Then
            add_List()
        ElseIf btnAdd.Text = "&Update" Then
            ListView1save.Items(index_s).Text = cmbmaterial.Text
            ListView1save.Items(index_s).SubItems(1).Text = cmbsubmaterial.Text
            ListView1save.Items(index_s).SubItems(2).Text = txtqnty.Text

            btnAdd.Text = "&Add"
            Exit Sub
        End If
        cmbmaterial.Focus()
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Panel14.Visible = False
    End Sub

    ''' <summary>
    ''' Closes this form and opens a new Issuematerial2 as a dialog, which gives the user a blank
    ''' form.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
        Dim issue As New Issuematerial2
        issue.ShowDialog()
        issue.Focus()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim res As DialogResult
        res = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")
        ' Only a Yes answer closes this form and opens the debit/credit materials screen.
        If res = DialogResult.Yes Then
            Me.Close()
            Dim debit As New DebitCreditMaterials
            debit.ShowDialog()
            debit.Focus()
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim mr As New Material_report
        mr.ShowDialog()
        mr.Focus()
    End Sub

    Private Sub txtinvoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtinvoice.KeyPress
        ' Only letters are blocked. Digits, punctuation and control keys such as Backspace still
        ' reach the box.
        If (Char.IsLetter(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtinvoice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtinvoice.TextChanged

    End Sub
    ''' <summary>
    ''' Refills ListView1save with the material, sub material, quantity and one more column from
    ''' every issuedmaterial row for the challan, ordered by slip number.
    ''' </summary>
    Function load_chno_data(ByVal chno As String)
        ListView1save.Items.Clear()
        Dim cmd As MySqlCommand
        Dim cnt As Integer = 0
        Dim sql = "select * from issuedmaterial where challan=@challan order by slipno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@challan", chno)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Try
            While dr.Read
                ListView1save.Items.Add(dr.GetString(5))
                ' cnt tracks the index of the item just added. This matches Items because the list
                ' was cleared at the start.
                ListView1save.Items(cnt).SubItems.Add(dr.GetString(6))
                ListView1save.Items(cnt).SubItems.Add(dr.GetString(7))
                ListView1save.Items(cnt).SubItems.Add(dr.GetString(8))
                cnt = cnt + 1
            End While
        Catch ex As Exception
        Finally
            dr.Close()
        End Try

    End Function
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub cmbsubmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmaterial.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Switches the entry panel between map mode and material mode. Ticking it shows the map
    ''' number, quality, design and size fields and renames the shared labels to match. Unticking it
    ''' restores the material, sub material and quantity fields.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            TextBox1.Enabled = True
            butmap.Visible = True
            btnAdd.Visible = False
            txtqlty.Visible = True
            txtdesgn.Visible = True
            txtsiz.Visible = True
            Label15.Visible = True
            TextBox1.Visible = True
            cmbmaterial.Visible = False
            cmbsubmaterial.Visible = False
            txtqnty.Visible = False
            Label5.Text = "Quality"
            Label3.Text = "Design"
            Label10.Text = "Colour"
            Label1.Text = "Size"

            Panel3.Visible = True
        Else
            Label15.Visible = False
            TextBox1.Visible = False
            TextBox1.Enabled = False
            butmap.Visible = False
            btnAdd.Visible = True
            txtqlty.Visible = False
            txtdesgn.Visible = False
            txtsiz.Visible = False
            cmbmaterial.Visible = True
            cmbsubmaterial.Visible = True
            txtqnty.Visible = True
            Label5.Text = "Material"
            Label3.Text = "Sub Material"
            Label10.Text = "Shade No"
            Label1.Text = "Quantity"

            Panel3.Visible = False
        End If
    End Sub

    Private Sub txtqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnty.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in the list moves focus to the map number box.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Copies quality, design, colour and size from the selected ListView1 row, plus the serial
    ''' number when a seventh sub item exists.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim selectedIndexCollection As ListView.SelectedIndexCollection = ListView1.SelectedIndices
        If selectedIndexCollection.Count = 0 Then Exit Sub
        Dim selectedItemIndex As Integer
        For Each selectedItemIndex In selectedIndexCollection
        Next selectedItemIndex

        Try
            txtqlty.Text = ListView1.Items(selectedItemIndex).SubItems(0).Text
            txtdesgn.Text = ListView1.Items(selectedItemIndex).SubItems(1).Text
            txtcolor.Text = ListView1.Items(selectedItemIndex).SubItems(2).Text
            txtsiz.Text = ListView1.Items(selectedItemIndex).SubItems(3).Text
            Try
                txtsno.Text = ListView1.Items(selectedItemIndex).SubItems(6).Text

            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
        ' The map box is cleared first, so it holds a value afterwards only if chkmapno finds the
        ' map already issued.
        TextBox1.Text = ""
        chkmapno()


    End Sub

    ''' <summary>
    ''' Looks for a map already recorded for this issue id, slip, quality, design, colour, size and
    ''' serial number. If one exists, it fills TextBox1, warns and returns True.
    ''' </summary>
    Function chkmapno()
        ' found is a String, so False and True are stored as their text. The If below converts the
        ' text back to a Boolean.
        Dim found As String = False
        Dim cmd As MySqlCommand
        Dim str = "select mapno from mapno where id=@id and slipno=@slipno and quality =@quality and design =@design and colour =@colour and siz =@siz and sno =@sno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", txtissueto.Text)
        cmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
        cmd.Parameters.AddWithValue("@quality", txtqlty.Text)
        cmd.Parameters.AddWithValue("@design", txtdesgn.Text)
        cmd.Parameters.AddWithValue("@colour", txtcolor.Text)
        cmd.Parameters.AddWithValue("@siz", txtsiz.Text)
        cmd.Parameters.AddWithValue("@sno", txtsno.Text)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Try
            ' With several matches, map keeps the last one read.
            While dr.Read
                map = dr.GetValue(0)
                found = True

            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try
        If found Then
            TextBox1.Text = map
            MsgBox("This Map is allready issued", MsgBoxStyle.Information, " Allready Issued ")
            Return True
        End If
    End Function
End Class
