' Fills the issue form's pick lists from MySQL, lists in list either the pending lines of an order
' sheet or the lines of an issued slip, and writes edited slip lines back to the issue tables.
' Load calls loadAll and LoadOrders and reads the contractor ids. Picking an order, slip, colour
' or design sets isSlipNo and calls LoadOrderData, which chooses between the slip query and the
' order query. Selecting rows in list copies their fields into form-level fields, and the text
' boxes above list edit the selected rows in place until btnupdate or btnPupdate hands rows to
' UpdateIssuedLine. Most queries share the connection con, so a reader is closed before the next
' command runs on it; load_best_cont keeps its outer reader on con4 because one connection holds
' only one open reader at a time.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the distinct buyer codes, qualities, designs, sizes, colours and shapes to their
    ''' combo boxes and autocomplete lists, one query at a time on con. Nothing is cleared first, so
    ''' a second call lists each value twice. Each reader is opened outside its Try, so a failing
    ''' query escapes to the caller. A failure while reading, such as GetString on a NULL value,
    ''' only ends that list early, and the next query still runs.
    ''' </summary>
    Function loadAll() As Boolean
        Dim cmdbc, cmdq, cmdde, cmdsi, cmdcol, cmdsh As MySqlCommand
        Dim sqly As String
        sqly = "select distinct(bcode) from buyer"
        cmdbc = New MySqlCommand(sqly, con)

        Dim dr As MySqlDataReader = cmdbc.ExecuteReader
        Try
            While dr.Read
                txtbuyercode.Items.Add(dr.GetString(0))
                txtbuyercode.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        Finally
            ' The Finally frees con for the next query even when a row fails to read.
            dr.Close()
        End Try
        sqly = "select distinct(quality) from quality order by quality "
        cmdq = New MySqlCommand(sqly, con)

        Dim dr1 As MySqlDataReader = cmdq.ExecuteReader
        Try
            While dr1.Read
                txtquality.Items.Add(dr1.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(dr1.GetString(0))
            End While
            dr1.Close()
        Catch ex As Exception
        Finally
            dr1.Close()
        End Try

        sqly = "select distinct(design) from design order by design "
        cmdde = New MySqlCommand(sqly, con)
        Dim dr2 As MySqlDataReader = cmdde.ExecuteReader
        Try
            While dr2.Read
                txtdesign.Items.Add(dr2.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(dr2.GetString(0))
            End While
            dr2.Close()
        Catch ex As Exception
        Finally
            dr2.Close()
        End Try

        sqly = "select distinct(siz) from siz order by siz "
        cmdsi = New MySqlCommand(sqly, con)
        Dim dr3 As MySqlDataReader = cmdsi.ExecuteReader
        Try
            While dr3.Read
                txtsize.Items.Add(dr3.GetString(0))
                txtsize.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()

        Catch ex As Exception
        Finally
            dr3.Close()
        End Try

        sqly = "select distinct(color) from color order by color "
        cmdcol = New MySqlCommand(sqly, con)
        Dim dr4 As MySqlDataReader = cmdcol.ExecuteReader
        Try
            While dr4.Read
                txtcolor.Items.Add(dr4.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(dr4.GetString(0))
            End While
        Catch ex As Exception
        Finally
            dr4.Close()
        End Try

        sqly = "select distinct(shape) from shape order by shape "
        cmdsh = New MySqlCommand(sqly, con)
        Dim dr5 As MySqlDataReader = cmdsh.ExecuteReader
        Try
            While dr5.Read
                txtshape.Items.Add(dr5.GetString(0))
                txtshape.AutoCompleteCustomSource.Add(dr5.GetString(0))
            End While
            dr5.Close()
        Catch ex As Exception
        Finally
            dr5.Close()
        End Try
    End Function


    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click

        If cbSubJobOrder.Checked = True Then Exit Sub
        If CheckBox3.Checked = True Then Exit Sub

    End Sub

    Private Sub rbPcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPcs.Click

        If cbSubJobOrder.Checked = True Then Exit Sub
        If CheckBox3.Checked = True Then Exit Sub

    End Sub

    ''' <summary>
    ''' Both DoubleClick and MouseDoubleClick fire on a double click; this one shows the picture of
    ''' the chosen row in PictureBox2.
    ''' </summary>
    Private Sub list_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles list.MouseDoubleClick


        Dim cnt As Integer = 0
        For i As Integer = 0 To list.Items.Count - 1
            If list.Items(i).Selected = True Then
                cnt = cnt + 1
            End If
        Next

        Dim lp As Integer
        ' The empty For Each leaves lp on the last selected index, because the loop assigns the
        ' outer variable. With no row selected, lp stays 0 and the first row is used.
        For Each lp In list.SelectedIndices

        Next

        Dim qual, desg, sz As String

        qual = list.Items(lp).SubItems(3).Text
        desg = list.Items(lp).SubItems(4).Text
        sz = list.Items(lp).SubItems(5).Text
        qual = Trim(qual)
        desg = Trim(desg)
        sz = Trim(sz)
        qual = qual.Replace("/", "@")


        Dim strPic As String = qual + "_" + desg + "_" + sz
        ' If no picture file exists, the previous image stays shown. The file is read through the
        ' file system (not handed to the image library by name), so its path works on any system.
        Try
            PictureBox2.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(GetImageDir() + strPic + ".img")))
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' This method has no Handles clause. CheckBox3.CheckedChanged is handled by
    ''' CheckBox3_CheckedChanged_1, which also checks CheckBox5.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox3.Checked = True Then
            lblOsNo.Text = "Color"
            loadColor()
            txtordersheet.Text = ""
        Else
            lblOsNo.Text = "Order No"
            LoadOrders()
            txtordersheet.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Replaces the items of txtordersheet with every distinct colour in sheetdetails, so
    ''' LoadOrderData then reads that box as a colour. The autocomplete list is not cleared, so
    ''' order numbers and designs loaded earlier are still offered while typing.
    ''' </summary>
    Function loadColor()
        Dim cmdda As New MySqlCommand
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim query As String
            query = "select distinct(color) from sheetdetails  order by color"
            cmdda = New MySqlCommand(query, con)
            dr = cmdda.ExecuteReader()
            txtordersheet.Items.Clear()
            While dr.Read
                txtordersheet.Items.Add(dr.GetString(0))
                txtordersheet.AutoCompleteCustomSource.Add(dr.GetString(0))

            End While
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()

        End Try

    End Function

    ''' <summary>
    ''' Refills both contractor id boxes with the ids whose street equals the chosen one, sorted.
    ''' Both boxes are cleared first, so ids from two streets never mix. The street goes in as a
    ''' parameter, so its text is never spliced into the SQL.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            txtId.Text = ""
            txtId.Items.Clear()
            cmbid.Text = ""
            cmbid.Items.Clear()


            Dim sqly As String

            sqly = "select distinct(cid) from contractor where street=@street order by cid "


            Dim cmdid As New MySqlCommand(sqly, con)
            cmdid.Parameters.AddWithValue("@street", ComboBox1.Text)

            Dim dr As MySqlDataReader
            Try
                dr = cmdid.ExecuteReader
                While dr.Read
                    ' txtId and cmbid take the raw column value as an item, while their
                    ' autocomplete lists take its string form.
                    txtId.Items.Add(dr.GetValue(0))
                    txtId.AutoCompleteCustomSource.Add(dr.GetString(0))
                    cmbid.Items.Add(dr.GetValue(0))
                    cmbid.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Spaces around the bale number are dropped when focus leaves the box.
    ''' </summary>
    Private Sub txtBaleNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaleNo.LostFocus
        txtBaleNo.Text = Trim(txtBaleNo.Text)
    End Sub

    ''' <summary>
    ''' Typing here rewrites column 5 (Colour) of every selected row at once, on screen only.
    ''' UpdateIssuedLine later writes that column as the colour of a slip line.
    ''' </summary>
    Private Sub txtcolorchg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolorchg.TextChanged
        For Each lp As Integer In list.SelectedIndices
            list.Items(lp).SubItems(5).Text = txtcolorchg.Text

        Next
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
    End Sub

    Private Sub txtSlipNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSlipNo.TextChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub txtdays_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdays.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' An empty box shows the message on Enter and leaves both the due date and the focus
            ' where they are.
            If txtdays.Text = "" Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If
            ' The KeyPress filter blocks only letters, so signs and punctuation can still reach
            ' here; Val reads them as 0 days, as the TextChanged handler does. CInt rounds a half
            ' to even: "2.5" becomes 2 and "3.5" becomes 4.
            Dim days As Integer = CInt(Val(txtdays.Text))
            ' With 30 days, ddat becomes the day 30 days after dt.Value, and focus then moves to
            ' btnadd.
            ddat.Value = DateAdd(DateInterval.Day, days, dt.Value)
            btnadd.Focus()
        End If
    End Sub

    ''' <summary>
    ''' CheckBox3 (colour) is tested before CheckBox5 (design), so with both checked the order box
    ''' lists colours, and with neither checked it lists order numbers. Each branch clears the box
    ''' text, so a value of the old kind is not read with the new meaning by LoadOrderData.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox3.Checked = True Then
            loadColor()
            lblOsNo.Text = "Colour"
            txtordersheet.Text = ""

        ElseIf CheckBox5.Checked = True Then
            loddesgn()
            lblOsNo.Text = "Design"

            txtordersheet.Text = ""

        Else
            LoadOrders()
            lblOsNo.Text = "Order NO"

            txtordersheet.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Replaces the items of txtordersheet with every distinct design in sheetdetails and clears
    ''' its text, so LoadOrderData then filters by design. Any error, including one while reading,
    ''' is swallowed and keeps whatever items were already added.
    ''' </summary>
    Function loddesgn()
        Try
            lblOsNo.Text = "Design"

            txtordersheet.Items.Clear()
            txtordersheet.Text = ""
            Dim cmdda As New MySqlCommand
            Dim query As String
            query = "select distinct(design) from sheetdetails order by design"
            cmdda = New MySqlCommand(query, con)
            Dim dr As MySqlDataReader = cmdda.ExecuteReader()
            While dr.Read
                txtordersheet.Items.Add(dr.GetString(0))
                txtordersheet.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' The branches are the same as in CheckBox5_CheckedChanged_1, so the listed kind depends only
    ''' on the two boxes together, not on which one changed.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            loadColor()
            lblOsNo.Text = "Colour"
            txtordersheet.Text = ""

        ElseIf CheckBox5.Checked = True Then
            loddesgn()
            lblOsNo.Text = "Design"

            txtordersheet.Text = ""


        Else
            LoadOrders()
            lblOsNo.Text = "Order NO"

            txtordersheet.Text = ""


        End If
    End Sub

    ''' <summary>
    ''' Each check rebuilds the ListView1 totals before Panel11 is shown. Unchecking only hides the
    ''' panel and keeps its rows.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.Checked = True Then
            load_best_cont()

            Panel11.Visible = True
        Else
            Panel11.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' For every distinct id in issueorder, sums the quantity (column 3) and an area over the rows
    ''' that pass both CheckGreaterMonth calls. Each id with at least one passing row gets one
    ''' ListView1 row of id, pieces and area. The outer id reader stays open on con4 while each id's
    ''' rows are read on con.
    ''' </summary>
    Function load_best_cont()
        Dim cmd, cmd1 As MySqlCommand
        ListView1.Items.Clear()
        cmd = New MySqlCommand

        cmd1 = New MySqlCommand
        Dim cmd2 As New MySqlCommand
        Dim no, i As Integer
        Dim test As Boolean
        Dim strUnit As String
        Dim strLocation As String
        Dim tmpLocation As String
        Dim var As Decimal
        Dim locList As List(Of Integer)
        Dim qtyList As List(Of Decimal)
        Dim unitList As List(Of String)
        Dim area As Decimal
        Dim MasterPrice As Decimal = 0
        Dim dr2 As MySqlDataReader
        Dim dr1 As MySqlDataReader = Nothing
        area = 0
        strUnit = ""
        var = 0
        i = 0
        no = 0
        strLocation = ""
        test = False
        unitList = New List(Of String)
        locList = New List(Of Integer)
        qtyList = New List(Of Decimal)
        i = 0
        Try
            ' con4 is opened here and closed on both the normal and the failing path.
            con4.Open()

            Dim sel2 As String
            sel2 = "select distinct(id) from issueorder order by id "

            cmd2 = New MySqlCommand(sel2, con4)
            dr2 = cmd2.ExecuteReader

            test = False
            While dr2.Read

                Dim sqly As String
                sqly = "select * from issueorder where id=@id "
                cmd = New MySqlCommand(sqly, con)
                cmd.Parameters.AddWithValue("@id", dr2.GetString(0))
                dr1 = cmd.ExecuteReader
                test = False
                While dr1.Read
                    ' Column 2 is the second argument of the first call and the first argument of
                    ' the second call. The second call also gets today's date as dd/MM/yyyy text.
                    ' A row counts only when both calls return True.
                    If CheckGreaterMonth("01/04/2010", dr1.GetValue(2)) = True And CheckGreaterMonth(dr1.GetValue(2), Format(Date.Today, "dd/MM/yyyy")) = True Then
                        strUnit = dr1.GetString(6)
                        strUnit = strUnit.Trim
                        test = True

                        ' The unit letters M, F, I, Y and P become unit names before calculateArea
                        ' receives them. Any other value is passed on trimmed, as read.
                        If strUnit = "M" Then
                            strUnit = "Meter"
                        ElseIf strUnit = "F" Then
                            strUnit = "Feet"
                        ElseIf strUnit = "I" Then
                            strUnit = "Inch"
                        ElseIf strUnit = "Y" Then
                            strUnit = "Yard"
                        ElseIf strUnit = "P" Then
                            strUnit = "peice"
                        End If

                        ' The string columns convert implicitly, so non-numeric text throws, and
                        ' the Catch then ends the whole list while keeping the rows already added.
                        ' For example, rows with quantities 2 and 3 give no = 5. area adds cAREA,
                        ' read right after each calculateArea call, times that row's quantity.
                        no = no + dr1.GetString(3)
                        calculateArea(dr1.GetString(10), strUnit)
                        area = area + cAREA * dr1.GetString(3)


                    End If
                End While
                ' i is the index of the row just added. This holds because ListView1 was cleared
                ' at the start and rows are only ever appended.
                If test = True Then
                    ListView1.Items.Add(dr2.GetString(0))
                    ListView1.Items(i).SubItems.Add(no)
                    ListView1.Items(i).SubItems.Add(area)
                    i = i + 1
                End If
                ' The counters reset here, so each id starts from zero.
                dr1.Close()
                test = False
                no = 0
                area = 0
                strUnit = ""


            End While
            dr2.Close()
            con4.Close()


        Catch ex As Exception
            If dr1 IsNot Nothing Then dr1.Close()
            If dr2 IsNot Nothing Then dr2.Close()
            con4.Close()

        End Try

    End Function

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Panel11.Visible = False
    End Sub

    ''' <summary>
    ''' Any width over 20 collapses the panel to 20 and shows "&lt;". A width of 20 or less expands
    ''' it to 200 and shows "&gt;".
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If Panel4.Width > 20 Then

            Panel4.Width = 20
            Button19.Text = "<"
        Else
            Panel4.Width = 200
            Button19.Text = ">"

        End If
    End Sub

    ''' <summary>
    ''' Only letters are dropped; digits, signs, punctuation and control keys such as Backspace all
    ''' pass.
    ''' </summary>
    Private Sub txtdays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdays.KeyPress

        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every focus loss, including right after Enter has set the date, so the same date is
    ''' set again. An empty box repeats the message each time focus leaves it.
    ''' </summary>
    Private Sub txtdays_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdays.LostFocus
        If txtdays.Text = "" Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Exit Sub
        End If
        Dim days As Integer = CInt(Val(txtdays.Text))
        ddat.Value = DateAdd(DateInterval.Day, days, dt.Value)

        btnadd.Focus()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks here until the report form is closed.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim frm As New Order_and_Material_Report
        frm.ShowDialog()
        frm.Focus()

    End Sub


    ''' <summary>
    ''' Shows the boxes for a new contractor and slip, which btnPupdate reads when it moves a line
    ''' to another slip.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If CheckBox10.Checked = True Then
            Label34.Visible = True
            Label35.Visible = True
            txtnam.Visible = True
            txtslp.Visible = True
        Else
            Label34.Visible = False
            Label35.Visible = False
            txtnam.Visible = False
            txtslp.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A size passes if it is empty of "x", or if it has exactly one "x" and each side has at most
    ''' one ".". "4.5x6" passes, "4x6x2" and "4..5x6" fail, and "46" passes. An empty size fails.
    ''' </summary>
    Function check_size(ByVal strSize As String) As Boolean
        If strSize = "" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        Dim bol1 As Boolean = False
        Dim str1, str2 As String
        ' Only the first x or X splits the text. For example, "4.5 x 6" gives "4.5" and "6" after
        ' trimming.
        For i As Integer = 1 To strSize.Length
            If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                str1 = Trim(Mid(strSize, 1, i - 1))
                str2 = Trim(Mid(strSize, i + 1))
                bol1 = True
                Exit For

            End If
        Next
        Dim cnt As Integer = 0
        If bol1 = True Then

            ' Every x and X is counted, so "4x6x2" fails here even though only the first x split
            ' the text.
            For j As Integer = 1 To strSize.Length
                If Mid(strSize, j, 1) = "x" Or Mid(strSize, j, 1) = "X" Then
                    cnt = cnt + 1
                Else

                End If
            Next
            If cnt > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            ' Each side may hold at most one ".".
            cnt = 0
            For j As Integer = 1 To str1.Length
                If Mid(str1, j, 1) = "." Then
                    cnt = cnt + 1
                End If
            Next
            If cnt > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            cnt = 0
            For j As Integer = 1 To str2.Length
                If Mid(str2, j, 1) = "." Then
                    cnt = cnt + 1
                End If
            Next

        End If
        ' Here cnt is the dot count of the right side, or 0 when no x was found. So a size without
        ' x passes whatever its dots: "4..5" passes while "4x6..5" fails.
        If cnt > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Checking opens Issueorder and clearing opens another Issueorder2, both modally, so this
    ''' handler waits until that form is closed.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If CheckBox9.Checked = True Then
            Dim frm As New Issueorder
            frm.ShowDialog()
            frm.Focus()
        Else
            Dim frm As New Issueorder2
            frm.ShowDialog()
            frm.Focus()

        End If
    End Sub

    ''' <summary>
    ''' The next piece number is the highest tno the reader returns plus one. Returned tnos 1, 3, 2
    ''' give 4. No rows, or an error while reading, gives 1.
    ''' </summary>
    Function cmplt_tno() As Boolean

        Dim intCount As Integer
        Dim cmd As MySqlCommand
        intCount = 0
        Dim i As Integer = 0
        Dim str3 As String
        str3 = "select distinct(tno) from sheetdetails where osno= @osno"

        cmd = New MySqlCommand(str3, con)
        ' The order number is read from txtordersheet as typed or picked.
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        ' The reader opens outside the Try, so a failing query reaches the caller instead of
        ' giving 1.
        Dim dr2 As MySqlDataReader = cmd.ExecuteReader
        Try
            While dr2.Read
                intCount = Math.Max(intCount, CInt(dr2.GetString(0)))
            End While
            dr2.Close()
        Catch ex As Exception
            dr2.Close()
            intCount = 0
        End Try
        txttno.Text = intCount + 1
    End Function

    ''' <summary>
    ''' Clearing CheckBox9 raises its CheckedChanged handler when it was checked.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Pnlissuorder.Visible = False
        CheckBox9.Checked = False
    End Sub

    Private Sub txtsize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsize.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtshape.Focus()
        End If

    End Sub

    ''' <summary>
    ''' This handler serves both txtsize and txtissuesize. IsNumeric on a single character passes
    ''' only digits. Pasted text raises no KeyPress, so check_size on leaving the box is the check
    ''' that still applies to it.
    ''' </summary>
    Private Sub txtsize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsize.KeyPress, txtissuesize.KeyPress
        ' Backspace is let through so the field can still be edited.
        If CStr(e.KeyChar) = "X" Or CStr(e.KeyChar) = "x" Or CStr(e.KeyChar) = "." Or IsNumeric(e.KeyChar) Or CStr(e.KeyChar) = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' check_size shows its own message; focus still leaves the box, and the text stays as typed.
    ''' </summary>
    Private Sub txtsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsize.LostFocus
        Try
            If check_size(txtsize.Text) = False Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsize.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Enter walks the entry fields in this order: quality, design, colour, size, shape, cmbdispno,
    ''' remarks, quantity, then txtratt.
    ''' </summary>
    Private Sub txtquality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown


        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The message asks for an order first, but the click itself is not undone.
    ''' </summary>
    Private Sub txtquality_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtquality.MouseClick
        If txtordersheet.Text = "" Then
            txtordersheet.Focus()
            MsgBox("Please Select Order No Field ", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A quality picked while the order box is empty keeps the pick; focus only moves to the order
    ''' box and the message shows.
    ''' </summary>
    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged
        If txtordersheet.Text = "" Then
            txtordersheet.Focus()
            MsgBox("Please Select Order No Field ", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    Private Sub txtdesign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.SelectedIndexChanged

    End Sub

    Private Sub txtcolor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown


        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If

    End Sub

    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.SelectedIndexChanged

    End Sub

    Private Sub txtshape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtshape.KeyDown


        If e.KeyCode = Keys.Enter Then
            cmbdispno.Focus()
        End If
    End Sub

    Private Sub txtshape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtshape.SelectedIndexChanged

    End Sub

    Private Sub cmbdispno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdispno.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtremarks.Focus()
        End If
    End Sub

    Private Sub cmbdispno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdispno.SelectedIndexChanged

    End Sub

    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremarks.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtqunt.Focus()

        End If
    End Sub

    Private Sub txtremarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremarks.TextChanged

    End Sub

    Private Sub txtqunt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqunt.KeyDown


        If e.KeyCode = Keys.Enter Then
            txtratt.Focus()

        End If
    End Sub

    ''' <summary>
    ''' As in txtdays, only letters are dropped.
    ''' </summary>
    Private Sub txtqunt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqunt.KeyPress

        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This runs on every focus loss. cretBaleNo proposes the start bale again each time, and endbal
    ''' becomes its last bale: start 11 and 2 pieces give 12. If either text is not numeric, endbal
    ''' keeps the proposed start bale.
    ''' </summary>
    Private Sub txtqunt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqunt.LostFocus
        cretBaleNo()
        ' cmplt_tno refreshes txttno for the order in txtordersheet, and a failure of its query is
        ' not caught here.
        cmplt_tno()

        Try
            ' endbal.Text * 1 turns the text into a number first. For example, endbal "11" and
            ' quantity "2" give 12, while an empty quantity throws and endbal stays as it was.
            endbal.Text = CDbl(endbal.Text * 1) + CDbl(txtqunt.Text) - 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtqunt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqunt.TextChanged

    End Sub


    Private Sub Issueorder2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' list: slip lines put the tno in column 12, the order in 13, the issue date in 14 and
        ' the due date in 15 (see LoadOrderData).
        For Each h As String In New String() {"Qnty", "Bale No", "Shape", "Quality", "Design", "Colour", "Issue Size", "Size", "Remarks", "Rate", "Rate By", "Incentive", "Avg.Wt.", "T.No", "Order No", "Del.Date"}
            list.Columns.Add(h, 80)
        Next
        ' List1 repeats the first ten headers of list, puts Std.Size where list has Rate By, and
        ' ends with Gucchi Rate and Unit instead of Del.Date. List1_SelectedIndexChanged reads its
        ' columns 3 to 5.
        For Each h As String In New String() {"Qnty", "Bale No", "Shape", "Quality", "Design", "Colour", "Issue Size", "Size", "Remarks", "Rate", "Std.Size", "Incentive", "Avg.Wt.", "T.No", "Order No", "Gucchi Rate", "Unit"}
            List1.Columns.Add(h, 80)
        Next
        panelprint.Visible = False
        listGuchhiHidden.Visible = False
        ' The pick lists and order numbers are filled before the contractor ids. Each of these
        ' readers closes before the next command runs on con.
        loadAll()
        LoadOrders()
        Dim cmdid As New MySqlCommand("select distinct(cid) from contractor order by cid", con)
        Dim dr As MySqlDataReader = cmdid.ExecuteReader
        ' txtId gets the ids without autocomplete entries, while cmbid gets both.
        While dr.Read
            txtId.Items.Add(dr.GetString(0))
            cmbid.Items.Add(dr.GetString(0))
            cmbid.AutoCompleteCustomSource.Add(dr.GetString(0))
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Replaces the items of txtordersheet with every distinct order number. The autocomplete list
    ''' is not cleared, so it grows on each call.
    ''' </summary>
    Function LoadOrders()
        Try
            txtordersheet.Items.Clear()
            Dim cmdda As New MySqlCommand("select distinct(osno) from ordersheet order by osno", con)
            Dim dr As MySqlDataReader = cmdda.ExecuteReader()
            While dr.Read
                txtordersheet.Items.Add(dr.GetString(0))
                txtordersheet.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Fills list with the issued lines of the slip in txtSlipNo (an existing slip, or the slip a
    ''' sub job order is split from), or else with the lines of the order in txtordersheet (of
    ''' every order in that colour or design with CheckBox3 / CheckBox5) that are not issued yet.
    ''' </summary>
    Function LoadOrderData()
        list.Items.Clear()
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        Dim r As Integer = 0
        ' A loaded slip and a checked cbSubJobOrder both take this branch, which reads only
        ' txtSlipNo. So with cbSubJobOrder checked, the slip's lines are shown even while an order
        ' is chosen.
        If isSlipNo Or cbSubJobOrder.Checked Then
            ' The join pairs each issueorder row with its isudetails row by id, order and slip,
            ' and matches d.wf with the row's tno.
            cmd = New MySqlCommand("select o.quantity, o.startbale, o.endbale, d.quality, d.ph, d.wp, o.paymode, o.mapsiz, d.rate, o.len, d.knots, o.tno, o.osno, o.dat, o.dd from issueorder o, isudetails d where o.slipno=@slipno and d.id=o.id and d.osno=o.osno and d.slipno=o.slipno and d.wf=o.tno", con)
            cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            dr = cmd.ExecuteReader
            While dr.Read
                list.Items.Add(dr.GetString(0))
                ' The bale column reads start-end, so startbale 11 and endbale 15 give "11-15".
                ' Columns 2 and 8 are left empty so that the later values keep the positions of
                ' their headers.
                list.Items(r).SubItems.Add(dr.GetString(1) & "-" & dr.GetString(2))
                list.Items(r).SubItems.Add("")
                For c As Integer = 3 To 7
                    list.Items(r).SubItems.Add(dr.GetString(c))
                Next
                list.Items(r).SubItems.Add("")
                For c As Integer = 8 To 14
                    list.Items(r).SubItems.Add(dr.GetString(c))
                Next
                r = r + 1
            End While
            dr.Close()
            ' Slip lines skip the order header labels, the unit radio buttons and the khap step.
            Exit Function
        End If
        ' Without an order, colour or design text, the list stays empty.
        If txtordersheet.Text = "" Then Exit Function
        Dim unit As String = ""
        ' Column 0 is the pending count: the quantity less what is already issued.
        Dim str As String = "select quantity - isueqnty, startbale, isueqnty, endbale, shape, quality, design, color, siz, remarks, avgwt, tno, osno from sheetdetails where osno=@osno order by tno"
        ' The parameter keeps the name @osno but is compared with the colour or design. These
        ' branches read no order header, so unit stays empty, no unit button changes, and column
        ' 10 says "Per Square".
        If CheckBox3.Checked Then
            str = str.Replace("where osno=", "where color=")
        ElseIf CheckBox5.Checked Then
            str = str.Replace("where osno=", "where design=")
        Else
            ' With several header rows, the last row read fills the labels and the unit.
            cmd = New MySqlCommand("select dat, buyercode, pono, len from ordersheet where osno=@osno", con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            dr = cmd.ExecuteReader
            While dr.Read
                lblOrderDate.Text = "Order Date : " & dr.GetString(0)
                lblBuyerCode.Text = "Buyer Code : " & dr.GetString(1)
                lblPoNo.Text = "P. O. No. : " & dr.GetString(2)
                unit = dr.GetString(3)
            End While
            dr.Close()
        End If
        If unit = "M" Then
            RadioButton1.Checked = True
        ElseIf unit = "F" Then
            RadioButton2.Checked = True
        ElseIf unit = "Y" Then
            RadioButton5.Checked = True
        ElseIf unit = "I" Then
            RadioButton4.Checked = True
        ElseIf unit = "P" Then
            rbPcs.Checked = True
        End If
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        dr = cmd.ExecuteReader
        While dr.Read
            ' Fully issued lines, with a pending count of 0 or less, are left out.
            If dr.GetValue(0) > 0 Then
                ' The pending pieces carry on from the last issued bale of the line.
                list.Items.Add(dr.GetString(0))
                ' For example, startbale "11", isueqnty 4 and endbale "20" give "15-20".
                list.Items(r).SubItems.Add(Val(dr.GetString(1)) + dr.GetValue(2) & "-" & dr.GetString(3))
                For c As Integer = 4 To 8
                    list.Items(r).SubItems.Add(dr.GetString(c))
                Next
                ' siz fills both the issue size (column 6) and the size (column 7); the khap step
                ' may then replace column 6.
                list.Items(r).SubItems.Add(dr.GetString(8))
                list.Items(r).SubItems.Add(dr.GetString(9))
                ' Rate and incentive start at 0.00, and the rate basis is Pieces only for an order
                ' whose unit is P.
                list.Items(r).SubItems.Add("0.00")
                list.Items(r).SubItems.Add(If(unit = "P", "Pieces", "Per Square"))
                list.Items(r).SubItems.Add("0.00")
                ' avgwt, tno and osno land in columns 12 to 14, so in an order listing tno is
                ' column 13, the column that list_SelectedIndexChanged reads.
                For c As Integer = 10 To 12
                    list.Items(r).SubItems.Add(dr.GetString(c))
                Next
                r = r + 1
            End If
        End While
        dr.Close()
        ' Khap size: the weaving size set for the standard size in sizesetting.
        If rbkhap.Checked Then
            ' The lookups run on con1. Each row is looked up by its size in column 7. A size with
            ' no setting keeps column 6 as it is, and with several settings the last one read
            ' wins.
            con1.Open()
            For Each item As ListViewItem In list.Items
                cmd = New MySqlCommand("select khap from sizesetting where ms=@ms", con1)
                cmd.Parameters.AddWithValue("@ms", item.SubItems(7).Text)
                dr = cmd.ExecuteReader
                While dr.Read
                    item.SubItems(6).Text = dr.GetString(0)
                End While
                dr.Close()
            Next
            con1.Close()
        End If
    End Function

    ''' <summary>
    ''' A picked order leaves slip mode, but a checked cbSubJobOrder still sends LoadOrderData to
    ''' the slip branch.
    ''' </summary>
    Private Sub txtordersheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordersheet.SelectedIndexChanged
        isSlipNo = False
        LoadOrderData()
    End Sub

    Private Sub txtordersheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtordersheet.KeyDown
        If e.KeyCode = Keys.Enter Then
            isSlipNo = False
            LoadOrderData()
        End If
    End Sub

    ''' <summary>
    ''' An existing slip number shows the slip's issued lines, for editing, deleting or a sub job
    ''' order.
    ''' </summary>
    Private Sub txtSlipNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSlipNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim sid As String = ""
            Dim cmd As New MySqlCommand("select id from issueorder where slipno=@slipno", con)
            cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            ' When the slip has several issueorder rows, the last id read wins.
            While dr.Read
                sid = dr.GetString(0)
            End While
            dr.Close()
            ' An unknown slip leaves slip mode and disables btnupdate, but whatever list shows
            ' stays there.
            isSlipNo = sid <> ""
            btnupdate.Enabled = isSlipNo
            If isSlipNo Then
                txtId.Text = sid
                LoadOrderData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected row into form-level fields; with several rows selected, the last one
    ''' wins. Val reads the bale column up to the "-", so "11-15" gives 11. tnoVar gets column 13,
    ''' the tno of an order listing.
    ''' </summary>
    Private Sub list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.SelectedIndexChanged
        For Each idx As Integer In list.SelectedIndices
            listFirstBale = Val(list.Items(idx).SubItems(1).Text)
            pre_CarpetNo = listFirstBale
            quality = list.Items(idx).SubItems(3).Text
            design = list.Items(idx).SubItems(4).Text
            color = list.Items(idx).SubItems(5).Text
            txtmastersize.Text = list.Items(idx).SubItems(7).Text
            tnoVar = list.Items(idx).SubItems(13).Text
        Next
    End Sub

    ''' <summary>
    ''' A cid with no contractor row leaves the labels showing the contractor shown before.
    ''' </summary>
    Private Sub txtId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtId.SelectedIndexChanged
        Dim cmd As New MySqlCommand("select nam, street, city, mobile from contractor where cid=@cid", con)
        cmd.Parameters.AddWithValue("@cid", txtId.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            lblName.Text = "Name : " & dr.GetString(0)
            lblAddrss.Text = dr.GetString(1) & " " & dr.GetString(2)
            lblContact.Text = "Contact : " & dr.GetString(3)
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the quantity (column 0) of every selected row as typed. UpdateIssuedLine later
    ''' derives the change in the issued totals from it.
    ''' </summary>
    Private Sub txtqnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnt.TextChanged
        For Each idx As Integer In list.SelectedIndices
            list.Items(idx).Text = txtqnt.Text
        Next
    End Sub

    ''' <summary>
    ''' Column 11 is the incentive, which UpdateIssuedLine writes as knots and as the isumasterrate
    ''' comission.
    ''' </summary>
    Private Sub txtComission_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComission.TextChanged
        For Each idx As Integer In list.SelectedIndices
            list.Items(idx).SubItems(11).Text = txtComission.Text
        Next
    End Sub

    ''' <summary>
    ''' Either state lists again: checked lists the slip in txtSlipNo, and cleared leaves the choice
    ''' to isSlipNo.
    ''' </summary>
    Private Sub cbSubJobOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubJobOrder.CheckedChanged
        LoadOrderData()
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        ' Button2 is enabled only while List1 holds lines after AddToIssueList.
        AddToIssueList()
        Button2.Enabled = List1.Items.Count > 0
    End Sub

    Private Sub list_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.DoubleClick
        ' The edit panel opens only for a loaded slip, whose rows UpdateIssuedLine can find by
        ' their slip keys.
        If isSlipNo Then
            Panel19.Visible = True
        End If
    End Sub

    Private Sub btnPclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPclose.Click
        Panel19.Visible = False
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        panelprint.Visible = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New issueorderReport
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub txtId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtId.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A typed id shows the contractor details as a picked one would, and focus then moves
            ' to the next field.
            txtId_SelectedIndexChanged(sender, e)
            dt.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The due date follows the issue date and the days (txtddt is the hidden text twin of ddat).
    ''' </summary>
    Private Sub txtdays_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdays.TextChanged, txtddt.TextChanged
        ' Val of empty text is 0, so clearing the box sets the due date to dt.Value.
        ' ddat_ValueChanged then finds the same day count and leaves the text alone, which ends
        ' the round trip between the two handlers.
        ddat.Value = DateAdd(DateInterval.Day, Val(txtdays.Text), dt.Value)
    End Sub

    ''' <summary>
    ''' A picked due date sets the days from the issue date, so both stay in step; a date that the
    ''' days already give leaves the days as typed.
    ''' </summary>
    Private Sub ddat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddat.ValueChanged
        ' Counts whole days between the two dates, ignoring times of day. For example, a pick 12
        ' days after dt.Value writes "12", and txtdays_TextChanged then sets ddat to that same
        ' day, so the next comparison matches and writes nothing.
        Dim days As Long = DateDiff(DateInterval.Day, dt.Value.Date, ddat.Value.Date)
        If days <> Val(txtdays.Text) Then txtdays.Text = days
    End Sub

    Private Sub ddat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ddat.KeyDown, txtddt.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtordersheet.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A typed order (not a loaded slip) lists its lines, as Enter does.
    ''' </summary>
    Private Sub txtordersheet_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtordersheet.LostFocus
        ' Runs on each focus loss, so leaving the box queries again even when the text is
        ' unchanged.
        If Not isSlipNo Then LoadOrderData()
    End Sub

    Private Sub list_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqnt.Focus()
        End If
    End Sub

    Private Sub txtissuesize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtissuesize.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    Private Sub txtComission_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtComission.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnadd.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A typed issue or standard size is checked as the order panel's size is; a blank box keeps
    ''' the line's own size.
    ''' </summary>
    Private Sub txtissuesize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtissuesize.LostFocus, txtmastersize.LostFocus
        ' sender is typed Object, so .Text is resolved at run time. The size message comes from
        ' check_size, and focus still leaves the box.
        If sender.Text <> "" Then check_size(sender.Text)
    End Sub

    Private Sub txtPqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPqnty.TextChanged
        For Each idx As Integer In list.SelectedIndices
            list.Items(idx).Text = txtPqnty.Text
        Next
    End Sub

    ''' <summary>
    ''' The Materials tab shows what the chosen issue line is expected to consume.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        For Each idx As Integer In List1.SelectedIndices
            ' listMaterials is cleared before each transferMaterials call, which receives the
            ' selected line's columns 3, 4 and 5.
            listMaterials.Items.Clear()
            transferMaterials(List1.Items(idx).SubItems(3).Text, List1.Items(idx).SubItems(4).Text, List1.Items(idx).SubItems(5).Text)
        Next
    End Sub

    ''' <summary>
    ''' Shows the address picker that lists the weaver ids of a street (ComboBox1) and the Gucchi
    ''' rate tab.
    ''' </summary>
    Private Sub btnShowId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowId.Click
        ' The box is cleared first, so repeated clicks do not list a street twice.
        ComboBox1.Items.Clear()
        Dim cmd As New MySqlCommand("select distinct(street) from contractor order by street", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            ComboBox1.Items.Add(dr.GetString(0))
        End While
        dr.Close()
        Label25.Visible = True
        ComboBox1.Visible = True
        TabControl.SelectedTab = tabGucchi
    End Sub

    ''' <summary>
    ''' The weaver's issued and received pieces, order by order (the P.O. balance of this id).
    ''' </summary>
    Private Sub btnfulldetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfulldetails.Click
        If txtId.Text = "" Then Exit Sub
        Dim frm As New issueorderReport
        frm.txtId.Text = txtId.Text
        frm.show() ' issueorderReport's own loader of the id's orders, not Form.Show
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes line r of the slip in txtSlipNo (found by its tno, order and due date, columns 12, 13
    ''' and 15) back with due date dd, contractor id and slip slip: isumasterrate (which has no tno,
    ''' so its row is the one of the line's quality, design and size), issueorder and isudetails,
    ''' and the change of its quantity on sheetdetails.isueqnty and ordersheet.issueqnty.
    ''' </summary>
    Function UpdateIssuedLine(ByVal r As ListViewItem, ByVal dd As String, ByVal id As String, ByVal slip As String) As Boolean
        ' Bale "11-15" splits into start "11" and end "15"; a bale with no "-" gives the same text
        ' for both.
        Dim bale As String() = r.SubItems(1).Text.Split("-")
        ' The old keys (this slip, tno in column 12, order in column 13 and old due date in column
        ' 15) find the stored quantity before anything changes. @diff is the new quantity less the
        ' old one, so 5 stored and 3 typed give -2, which lowers both issued totals by 2.
        Dim cmd As New MySqlCommand("select quantity from issueorder where slipno=@slipno and tno=@tno and osno=@osno and dd=@olddd", con)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        cmd.Parameters.AddWithValue("@tno", r.SubItems(12).Text)
        cmd.Parameters.AddWithValue("@osno", r.SubItems(13).Text)
        cmd.Parameters.AddWithValue("@olddd", r.SubItems(15).Text)
        cmd.Parameters.AddWithValue("@diff", Val(r.Text) - cmd.ExecuteScalar())
        cmd.Parameters.AddWithValue("@qty", r.Text)
        cmd.Parameters.AddWithValue("@startbale", bale(0))
        cmd.Parameters.AddWithValue("@endbale", bale(bale.Length - 1))
        cmd.Parameters.AddWithValue("@quality", r.SubItems(3).Text)
        cmd.Parameters.AddWithValue("@design", r.SubItems(4).Text)
        cmd.Parameters.AddWithValue("@color", r.SubItems(5).Text)
        cmd.Parameters.AddWithValue("@siz", r.SubItems(6).Text)
        cmd.Parameters.AddWithValue("@rate", r.SubItems(9).Text)
        cmd.Parameters.AddWithValue("@len", r.SubItems(10).Text)
        cmd.Parameters.AddWithValue("@knots", r.SubItems(11).Text)
        cmd.Parameters.AddWithValue("@dat", r.SubItems(14).Text)
        cmd.Parameters.AddWithValue("@dd", dd)
        cmd.Parameters.AddWithValue("@id", id)
        cmd.Parameters.AddWithValue("@slip", slip)
        ' All five statements run on one command and share its parameters. The isumasterrate
        ' update finds its row through issueorder and isudetails by their old slip, due date,
        ' quality, design and size, so it must run before those two tables are rewritten. The
        ' totals use only the order and tno, which no statement changes. There is no transaction
        ' here: an exception ends the loop and reaches the caller after the earlier statements
        ' have run.
        For Each q As String In New String() {
            "update sheetdetails set isueqnty=isueqnty+@diff where osno=@osno and tno=@tno",
            "update ordersheet set issueqnty=issueqnty+@diff where osno=@osno",
            "update isumasterrate m, isudetails d, issueorder o set m.id=@id, m.slipno=@slip, m.weavingrate=@rate, m.comission=@knots, m.qlty=concat(@quality, ' '), m.design=@design, m.siz=@siz where o.slipno=@slipno and o.tno=@tno and o.osno=@osno and o.dd=@olddd and d.slipno=o.slipno and d.osno=o.osno and d.wf=o.tno and m.slipno=o.slipno and m.osno=o.osno and m.qlty=d.quality and m.design=d.ph and m.siz=o.paymode",
            "update issueorder set id=@id, slipno=@slip, quantity=@qty, startbale=@startbale, endbale=@endbale, len=@len, dat=@dat, dd=@dd, paymode=@siz where slipno=@slipno and tno=@tno and osno=@osno and dd=@olddd",
            "update isudetails set id=@id, slipno=@slip, quality=@quality, ph=@design, wp=@color, rate=@rate, knots=@knots where slipno=@slipno and wf=@tno and osno=@osno"}
            cmd.CommandText = q
            cmd.ExecuteNonQuery()
        Next
        Return True
    End Function

    ''' <summary>
    ''' Update of the edit panel: the picked line (ind) takes the panel's quantity, bale, size,
    ''' rate, unit, incentive and dates, and with CheckBox10 the contractor in txtnam and the slip
    ''' in txtslp.
    ''' </summary>
    Private Sub btnPupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPupdate.Click
        If MsgBox("Are you sure to Update This Carpet?", MsgBoxStyle.YesNo, "Update Data") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The panel values are copied into row ind before UpdateIssuedLine reads that row.
        Dim r As ListViewItem = list.Items(ind)
        r.Text = txtPqnty.Text
        r.SubItems(1).Text = txtpBale.Text
        r.SubItems(6).Text = chgsiz.Text
        r.SubItems(9).Text = txtPrate.Text
        r.SubItems(10).Text = lenth.Text
        r.SubItems(11).Text = txtPremarks.Text
        r.SubItems(14).Text = datfrom.Text
        ' With CheckBox10 checked, the line moves to the contractor and slip typed in txtnam and
        ' txtslp, so it is removed from this slip's listing.
        If CheckBox10.Checked Then
            UpdateIssuedLine(r, datto.Text, txtnam.Text, txtslp.Text)
            list.Items.RemoveAt(ind)
        Else
            UpdateIssuedLine(r, datto.Text, txtId.Text, txtSlipNo.Text)
        End If
        ' The row takes the new due date only now, because UpdateIssuedLine matched the stored
        ' rows by the old date in column 15.
        r.SubItems(15).Text = datto.Text
        Panel19.Visible = False
        MsgBox("Data Updated Successfully ", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Update of the loaded slip: every line in list, as edited in the boxes above it, is written
    ''' back.
    ''' </summary>
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        If Not isSlipNo Then Exit Sub
        ' Each row passes its own column 15 as the new due date, so due dates stay the same; only
        ' the edited columns and the quantity change are written.
        For Each r As ListViewItem In list.Items
            UpdateIssuedLine(r, r.SubItems(15).Text, txtId.Text, txtSlipNo.Text)
        Next
        MsgBox("Data Updated Successfully ", MsgBoxStyle.Information)
    End Sub

End Class
