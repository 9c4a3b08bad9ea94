' Backs the carpet purchase form: it looks for a bale number in the stock tables, moves a carpet's
' record from purchase into purchase_ret, loads one purchase row into the entry fields, lists
' every carpet on a challan, and exports that list to an Excel template. Every query runs on the
' shared open connection con and reads or writes the form's controls directly. searchdata fills
' ListView1, which printToexcel_Purchasecarpet then copies into the sheet. load_data fills the
' fields from a purchase row, and return_carpet copies those fields as they stand. Key handlers
' move focus along the entry fields and keep the size, area and standard-size boxes in step.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks for the bale number typed in txtcarpetno in rawstock, finishedstock, tempstock and
    ''' purchase, in that order, and stops at the first hit: it names the table, focuses the box and
    ''' returns True. For rawstock, finishedstock and purchase it also tries the text with one
    ''' leading space, so a stored " B12" blocks "B12" too; tempstock is checked only in the exact
    ''' form. Each table has its own Try, so a failing query passes control on to the next table.
    ''' </summary>
    Public Function check() As Boolean
        Dim st As String
        Dim s As String
        Dim cmd As MySqlCommand
        Try
            s = "select baleno from  rawstock where (baleno = @baleno) "
            cmd = New MySqlCommand(s, con)
            cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            st = cmd.ExecuteScalar()

            ' In VB, a String compared with Nothing is also equal when it is empty, so a returned
            ' empty bale number counts as no match.
            If st = Nothing Then
            Else
                MsgBox(txtcarpetno.Text & "is Allready Exist in rawstock.")
                txtcarpetno.Focus()
                Return True
            End If

            ' If this spaced lookup throws, st still holds the empty result of the exact lookup
            ' above, so the test below falls through to the next table.
            Try
                s = "select baleno from  rawstock where (baleno = @baleno) "
                cmd = New MySqlCommand(s, con)
                cmd.Parameters.AddWithValue("@baleno", " " & txtcarpetno.Text)
                st = cmd.ExecuteScalar()
            Catch ex As Exception
            End Try

            If st = Nothing Then
            Else
                MsgBox(txtcarpetno.Text & "is Allready Exist in rawstock.")
                txtcarpetno.Focus()
                Return True
            End If

        Catch ex As Exception
        End Try

        Try
            s = "select baleno from  finishedstock where (baleno = @baleno) "
            cmd = New MySqlCommand(s, con)
            cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            st = cmd.ExecuteScalar()

            If st = Nothing Then
            Else
                MsgBox(txtcarpetno.Text & "is Allready Exist in finishedstock.")
                txtcarpetno.Focus()
                Return True
            End If

            Try
                s = "select baleno from  finishedstock where (baleno = @baleno) "
                cmd = New MySqlCommand(s, con)
                cmd.Parameters.AddWithValue("@baleno", " " & txtcarpetno.Text)
                st = cmd.ExecuteScalar()
            Catch ex As Exception
            End Try


            If st = Nothing Then
            Else
                MsgBox(txtcarpetno.Text & "is Allready Exist in finishedstock.")
                txtcarpetno.Focus()
                Return True
            End If

        Catch ex As Exception
        End Try
        Try
            s = "select baleno from  tempstock where (baleno = @baleno) "
            cmd = New MySqlCommand(s, con)
            cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            st = cmd.ExecuteScalar()

            If st = Nothing Then
            Else
                MsgBox(txtcarpetno.Text & "is Allready Exist in temp. Stock.")
                txtcarpetno.Focus()
                Return True
            End If

        Catch ex As Exception
        End Try

        Try
            s = "select baleno from  purchase where (baleno = @baleno) "
            cmd = New MySqlCommand(s, con)
            cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            st = cmd.ExecuteScalar()

            If st = Nothing Then
            Else
                MsgBox(txtcarpetno.Text & "is Allready Exist in Purchase Carpet.")
                txtcarpetno.Focus()
                Return True
            End If

            Try
                s = "select baleno from  purchase where (baleno = @baleno) "
                cmd = New MySqlCommand(s, con)
                cmd.Parameters.AddWithValue("@baleno", " " & txtcarpetno.Text)
                st = cmd.ExecuteScalar()
            Catch ex As Exception
            End Try

            If st = Nothing Then
            Else
                MsgBox(txtcarpetno.Text & "is Allready Exist in Purchase Carpet.")
                txtcarpetno.Focus()
                Return True
            End If

        Catch ex As Exception
        End Try

        ' Every path that sets st to a non-empty value has already returned True, so reaching here
        ' yields False.
        If st = Nothing Then
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Writes the current field values as a new purchase_ret row, then deletes the purchase row
    ''' with the same bale number. The insert runs first, so if it throws, the delete is skipped and
    ''' the carpet stays in purchase. Any failure in either statement shows the same "already
    ''' exists" message.
    ''' </summary>
    Public Sub return_carpet()
        Dim unitName As String
        If radmeter.Checked = True Then
            unitName = "M"
        ElseIf radfeet.Checked = True Then
            unitName = "F"
        ElseIf Rdyard.Checked = True Then
            unitName = "Y"
        ElseIf rdpcs.Checked = True Then
            unitName = "P"
        Else
            unitName = "I"
        End If

        Dim s As String
        Dim cmd As MySqlCommand
        Try

            ' The parameter order gives purchase_ret's column order: order no, date, challan, bale
            ' no, name/id, quality, design, size, color, rate, unit, remarks, shape, remark,
            ' weight, year code. Every value is passed as the control's text.
            Dim s1 As String = "insert into purchase_ret values(@orderno,@dat,@challan,@baleno,@nameid,@quality,@design,@siz,@color, @rate,@unit,@remarks,@shape,@remark,@weight,@yearcod)"
            Dim cmd1 As MySqlCommand = New MySqlCommand(s1, con)
            cmd1.Parameters.AddWithValue("@orderno", txtorderno.Text)
            cmd1.Parameters.AddWithValue("@dat", cmbdat.Text)
            cmd1.Parameters.AddWithValue("@challan", txtchallan.Text)
            cmd1.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            cmd1.Parameters.AddWithValue("@nameid", txtnameid.Text)
            cmd1.Parameters.AddWithValue("@quality", cmbquality.Text)
            cmd1.Parameters.AddWithValue("@design", cmbdesign.Text)
            cmd1.Parameters.AddWithValue("@siz", cmbsiz.Text)
            cmd1.Parameters.AddWithValue("@color", cmbcolor.Text)
            cmd1.Parameters.AddWithValue("@rate", txtrate.Text)
            cmd1.Parameters.AddWithValue("@unit", unitName)
            cmd1.Parameters.AddWithValue("@remarks", txtremarks.Text)
            cmd1.Parameters.AddWithValue("@shape", cmbShape.Text)
            cmd1.Parameters.AddWithValue("@remark", txtremark.Text)
            cmd1.Parameters.AddWithValue("@weight", txtweight.Text)
            cmd1.Parameters.AddWithValue("@yearcod", cmbyearcod.Text)
            cmd1.ExecuteNonQuery()

            s = "delete from purchase where baleno=@baleno"
            cmd = New MySqlCommand(s, con)
            cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Carpet Return Successfully.")
        Catch ex As Exception
            MsgBox("Carpet No. Already Exists.")
        End Try


    End Sub

    ''' <summary>
    ''' Checks the required fields in order and stops at the first blank one with its own message.
    ''' Only when all are filled does it reveal the print-type panel; nothing is written to the
    ''' database here. txtremark's message calls it the address field.
    ''' </summary>
    Private Sub btnsavedata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsavedata.Click
        If txtorderno.Text = "" Then
            MsgBox("Order No. Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Exit Sub
        ElseIf txtnameid.Text = "" Or txtnameid.Text = "" Then
            MsgBox("Name Or Id Field Can Not Blank", MsgBoxStyle.Information, "Require Field Exception")
            Exit Sub
        ElseIf txtremark.Text = "" Then
            MsgBox("Address Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Exit Sub
        ElseIf cmbdat.Text = "" Then
            MsgBox("date Can Not be Empty", MsgBoxStyle.Information, "Require Field Exception")
            Exit Sub
        ElseIf txtchallan.Text = "" Then
            MsgBox("Challan No. Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            Exit Sub
        End If
        Panelprinttype.Visible = True
    End Sub

    Private Sub btncanceldata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncanceldata.Click
        Panelprinttype.Visible = False
    End Sub

    Private Sub btnPrintToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintToExcel.Click
        printToexcel_Purchasecarpet()
    End Sub
    ''' <summary>
    ''' Opens the template under Common Files\ReportToExcel beside the executable and fills header
    ''' cells: row 6 gets the date in column B and the challan in column D; row 7 gets the order no
    ''' in B and the name/id in D. It writes one row per ListView1 item from row 10 down, shows
    ''' Excel and saves a timestamped copy under XL_report. For example, the third list item lands
    ''' in row 12.
    ''' </summary>
    Public Function printToexcel_Purchasecarpet() As Boolean
        Dim XL As New Excel.Application
        Dim XlWb As Excel.Workbook = XL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Purchase Carpet.xls")
        Dim XlSheet As Excel.Worksheet = XlWb.Worksheets("sheet1")
        Dim i, j, TO_row As Integer
        i = 6
        XlSheet.Cells(i, 2) = cmbdat.Text
        XlSheet.Cells(i, 4) = txtchallan.Text

        XlSheet.Cells(i + 1, 2) = txtorderno.Text
        XlSheet.Cells(i + 1, 4) = txtnameid.Text
        Try

            TO_row = 10
            ' Columns 1 to 8 take the item text and then subitems 1 to 7, which as searchdata
            ' builds them are bale no, quality, design, size, color, blank, rate and blank.
            For j = 0 To ListView1.Items.Count - 1

                XlSheet.Cells(TO_row, 1) = ListView1.Items(j).Text
                XlSheet.Cells(TO_row, 2) = ListView1.Items(j).SubItems(1).Text
                XlSheet.Cells(TO_row, 3) = ListView1.Items(j).SubItems(2).Text
                XlSheet.Cells(TO_row, 4) = ListView1.Items(j).SubItems(3).Text
                XlSheet.Cells(TO_row, 5) = ListView1.Items(j).SubItems(4).Text
                XlSheet.Cells(TO_row, 6) = ListView1.Items(j).SubItems(5).Text
                XlSheet.Cells(TO_row, 7) = ListView1.Items(j).SubItems(6).Text
                ' A row with only seven subitems throws on index 7; this Try still writes the row
                ' and leaves column 8 empty. A shorter row throws outside it, which ends the
                ' export with the message below.
                Try
                    XlSheet.Cells(TO_row, 8) = ListView1.Items(j).SubItems(7).Text
                Catch ex As Exception

                End Try

                TO_row = TO_row + 1
            Next

            ' Excel is made visible before the save, so the workbook stays open for the user after
            ' the COM references are released.
            XL.Application.Visible = True
            Try
                ' The pattern d_M_yyyy_H_m_s joins the unpadded day and month, the four-digit
                ' year, and the 24-hour hour, minute and second with underscores; the name is
                ' given no extension.
                XlWb.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Purchasecarpet_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
                releaseObject(XL)
                releaseObject(XlWb)
                releaseObject(XlSheet)
            Catch ex As Exception

            End Try


        Catch ex As Exception
            MsgBox("Error in Transfarring data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try


    End Function
    ''' <summary>
    ''' Lowers the COM reference count of one Excel object; GC.Collect in Finally runs whether or
    ''' not the release throws. Setting obj to Nothing changes only this ByVal copy.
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
    ''' Show is modeless, so the bill form opens alongside this one.
    ''' </summary>
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        Dim bill As New PurchaseBillForm
        bill.Show()
        bill.Focus()
    End Sub
    ''' <summary>
    ''' Clears ListView1 and adds one row per purchase record whose challan matches txtchallan.
    ''' Reader positions follow the column order of the purchase_ret insert; after the bale no come
    ''' quality, design, size, color, a blank, rate, two blanks, shape, remarks, weight, year code
    ''' and remark. The order no and name/id boxes end up holding the last row read.
    ''' </summary>
    Public Function searchdata() As Boolean
        ListView1.Items.Clear()
        Try
            Dim s1 As String
            Dim cmd1 As MySqlCommand
            Dim r1 As MySqlDataReader
            ' k starts at 0, the VB default for Integer, and indexes the row just added; that
            ' index matches because the list was cleared first.
            Dim k As Integer
            s1 = "select * from purchase where challan=@challan"
            cmd1 = New MySqlCommand(s1, con)
            cmd1.Parameters.AddWithValue("@challan", txtchallan.Text)
            r1 = cmd1.ExecuteReader
            While r1.Read
                ListView1.Items.Add(r1.GetString(3))
                ListView1.Items(k).SubItems.Add(r1.GetString(5))
                ListView1.Items(k).SubItems.Add(r1.GetString(6))
                ListView1.Items(k).SubItems.Add(r1.GetString(7))
                ListView1.Items(k).SubItems.Add(r1.GetString(8))
                ListView1.Items(k).SubItems.Add("")

                ListView1.Items(k).SubItems.Add(r1.GetString(9))
                ListView1.Items(k).SubItems.Add("")
                ListView1.Items(k).SubItems.Add("")
                ListView1.Items(k).SubItems.Add(r1.GetString(12))

                ListView1.Items(k).SubItems.Add(r1.GetString(11))
                ListView1.Items(k).SubItems.Add(r1.GetString(14))
                ListView1.Items(k).SubItems.Add(r1.GetString(15))
                ListView1.Items(k).SubItems.Add(r1.GetString(13))

                txtorderno.Text = r1.GetString(0)
                txtnameid.Text = r1.GetString(4)


                k += 1
            End While
            r1.Close()

        Catch ex As Exception
            MsgBox("Error while reading data or no data exist", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Enter on the challan box lists its carpets when CheckBox1 is ticked; focus then moves to the
    ''' carpet number either way.
    ''' </summary>
    Private Sub txtchallan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtchallan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckBox1.Checked = True Then
                searchdata()
            End If
            txtcarpetno.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Copies each purchase row matching the bale number into the fields, so with several matches
    ''' the last one wins. ExecuteReader sits outside the Try, so a failing query goes up to
    ''' txtcarpetno_KeyDown, which ignores it. The Finally closes the reader after a read error as
    ''' well.
    ''' </summary>
    Public Sub load_data()
        Dim str, uname As String
        str = "select * from purchase where baleno=@baleno"
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@baleno", txtcarpetno.Text)
        Dim r As MySqlDataReader
        r = cmd.ExecuteReader
        Try
            While r.Read
                txtcarpetno.Text = r.GetString(3)
                cmbquality.Text = r.GetString(5)
                cmbdesign.Text = r.GetString(6)
                Try
                    ' Setting cmbsiz.Text fires cmbsiz_TextChanged, which computes the area with
                    ' the unit radio checked before this row's unit is applied below. The inner
                    ' Try lets a size that cannot become text, such as a null, leave cmbsiz
                    ' unchanged without aborting the rest of the row.
                    cmbsiz.Text = r.GetValue(7)
                Catch ex As Exception

                End Try
                cmbcolor.Text = r.GetString(8)
                txtrate.Text = r.GetString(9)
                cmbShape.Text = r.GetString(12)
                txtremarks.Text = r.GetString(11)
                txtweight.Text = r.GetString(14)
                cmbyearcod.Text = r.GetString(15)
                txtremark.Text = r.GetString(13)

                txtorderno.Text = r.GetString(0)
                txtnameid.Text = r.GetString(4)

                txtorderno.Text = r.GetString(0)
                txtchallan.Text = r.GetString(2)
                txtnameid.Text = r.GetString(4)
                uname = r.GetString(10)
                If uname = "M" Then
                    radmeter.Checked = True
                ElseIf uname = "F" Then
                    radfeet.Checked = True
                ElseIf uname = "Y" Then
                    Rdyard.Checked = True
                ElseIf uname = "I" Then
                    RadioButton1.Checked = True
                Else
                    rdpcs.Checked = True
                End If
                ' Area, balance and total are reset to 0 for each row, which overrides the area
                ' computed when cmbsiz was set above.
                txtarea.Text = 0
                txtbalance.Text = 0
                txttotal.Text = 0

            End While
        Catch ex As Exception
            MsgBox("Error while reading data or no data exist", MsgBoxStyle.Critical, "Error")
        Finally
            r.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter looks up the standard sizes and moves focus to cmbstdsiz; leaving cmbsiz this way also
    ''' fires its LostFocus, which runs show_msize a second time.
    ''' </summary>
    Private Sub cmbsiz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsiz.KeyDown
        If e.KeyCode = Keys.Enter Then
            show_msize()
            cmbstdsiz.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Shared by both size boxes: it lets through X, x, a dot, digits and backspace, so "8x10.5"
    ''' can be typed while letters, spaces and quotes are dropped.
    ''' </summary>
    Private Sub cmbsiz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsiz.KeyPress, cmbstdsiz.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A blank size only shows a warning and skips the lookup; focus is not returned to the box.
    ''' </summary>
    Private Sub cmbsiz_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsiz.LostFocus
        If cmbsiz.Text = "" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Exit Sub
        End If
        show_msize()

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the edit form closes, so Focus runs only after that.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim edit As New Editpurchasecarpet
        edit.ShowDialog()

        edit.Focus()
    End Sub


    ' A pick from a master list needs nothing more: the text is the value (the size's area follows its TextChanged).
    Private Sub cmbsiz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsiz.SelectedIndexChanged, _
            cmbquality.SelectedIndexChanged, cmbdesign.SelectedIndexChanged, cmbcolor.SelectedIndexChanged, cmbShape.SelectedIndexChanged, _
            cmbyearcod.SelectedIndexChanged, cmbstdsiz.SelectedIndexChanged, cmbPsize.SelectedIndexChanged, cmbPcolor.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Passes cmbsiz's text through ValidateSize and loads every distinct msize that sizescale
    ''' lists for that fsize into cmbstdsiz, then selects the first. When nothing matches,
    ''' Items.Item(0) throws, the Catch closes the reader, and cmbstdsiz is left blank without a
    ''' message.
    ''' </summary>
    Public Function show_msize()
        Dim reader As MySqlDataReader
        Dim s As String
        Try
            '+++++++Code Added For Fixed Format Size +++++++'
            Dim s1 As String
            s1 = cmbsiz.Text
            s1 = ValidateSize(s1)
            s = "select distinct(msize) from sizescale where fsize=@fsize"
            '++++++++++++++++++End++++++++++++++++++++++++++''

            Dim cmd As New MySqlCommand(s, con)
            cmd.Parameters.AddWithValue("@fsize", s1)
            reader = cmd.ExecuteReader
            ' The item list is cleared before reading, so it holds only matches for the current
            ' size; AutoCompleteCustomSource is only added to.
            cmbstdsiz.Items.Clear()
            cmbstdsiz.Text = ""
            While reader.Read = True

                cmbstdsiz.Items.Add(reader.GetString(0))
                cmbstdsiz.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            cmbstdsiz.Text = cmbstdsiz.Items.Item(0)
            reader.Close()
        Catch ex As Exception
            reader.Close()
        End Try
    End Function


    ''' <summary>
    ''' Recomputes the area on every change of the size text, using the checked unit. Any exception
    ''' is ignored and txtarea keeps its old value. When no unit radio is checked, txtarea still
    ''' receives cAREA from the previous calculation.
    ''' </summary>
    Private Sub cmbsiz_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsiz.TextChanged
        Try
            If radmeter.Checked = True Then
                calculateArea(cmbsiz.Text, "Meter")
            ElseIf radfeet.Checked = True Then
                calculateArea(cmbsiz.Text, "Feet")
            ElseIf Rdyard.Checked = True Then
                calculateArea(cmbsiz.Text, "Yard")
            ElseIf RadioButton1.Checked = True Then
                calculateArea(cmbsiz.Text, "Inch")
            ElseIf rdpcs.Checked = True Then
                calculateArea(cmbsiz.Text, "Piece")
            End If
            txtarea.Text = cAREA
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtremarks.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only letters are blocked; digits, dot, minus and spaces still pass.
    ''' </summary>
    Private Sub txtrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter moves to remarks and sets balance to total minus penalty; for example, a total of 1200
    ''' and a penalty of 150 give 1050. A blank or non-numeric box makes CDbl throw out of this
    ''' handler.
    ''' </summary>
    Private Sub txtpanelty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpanelty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtremarks.Focus()
            txtbalance.Text = CDbl(txttotal.Text) - CDbl(txtpanelty.Text)
        End If
    End Sub

    Private Sub txtpanelty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpanelty.LostFocus
    End Sub

    ' These boxes feed no other value, so a change of their text needs nothing.
    Private Sub txtpanelty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpanelty.TextChanged, _
            txtorderno.TextChanged, txtchallan.TextChanged, cmbdat.ValueChanged, txtcarpetno.TextChanged, txtweight.TextChanged, _
            txtqntt.TextChanged, txtbalance.TextChanged, txtremark.TextChanged

    End Sub
    ''' <summary>
    ''' Penalty and remarks share this filter, so the remarks box accepts no letters either.
    ''' </summary>
    Private Sub txtpanelty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpanelty.KeyPress, txtremarks.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter moves on from the order no to the challan.
    ''' </summary>
    Private Sub txtorderno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtorderno.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtchallan.Focus()
        End If
    End Sub

    Private Sub txtorderno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtorderno.KeyPress, cmbPcolor.KeyPress
    End Sub

    Private Sub txtchallan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtchallan.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter trims and upper-cases the number, turning " ab12 " into "AB12", before load_data runs
    ''' (when CheckBox1 is ticked), so the lookup uses that form. Errors from the load are ignored,
    ''' and focus moves to the year code.
    ''' </summary>
    Private Sub txtcarpetno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcarpetno.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                txtcarpetno.Text = Trim(txtcarpetno.Text).ToUpper
                If CheckBox1.Checked = True Then
                    load_data()
                End If

            Catch ex As Exception

            End Try
            cmbyearcod.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Clicking a unit radio recomputes the area of the current size in that unit; any exception
    ''' leaves txtarea unchanged.
    ''' </summary>
    Private Sub radfeet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radfeet.Click
        Try
            calculateArea(cmbsiz.Text, "Feet")
            txtarea.Text = cAREA
        Catch ex As Exception

        End Try
    End Sub

    Private Sub radmeter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radmeter.Click
        Try
            calculateArea(cmbsiz.Text, "Meter")
            txtarea.Text = cAREA
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The stock dialog is modal; Focus runs after it closes.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim stock As New StockDetails
        stock.ShowDialog()
        stock.Focus()
    End Sub

    Private Sub cbRejected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRejected.CheckedChanged

    End Sub

    ''' <summary>
    ''' One handler serves the Paint events of both Panel2 and Panel4 and draws nothing extra.
    ''' </summary>
    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint, Panel4.Paint

    End Sub
End Class
