' Records payments against miscellaneous purchase invoices and shows each invoice's purchase and
' payment history in a single list view. On load the party combo is filled from miscpur and eleven
' unlabeled columns are added to the list. Choosing a party fills the invoice combo, and choosing
' an invoice rebuilds the list: fixed heading rows, then purchase lines, payment lines and a
' totals row. Button2 validates the inputs, recomputes the balance from the same two tables,
' inserts a miscpayment row and rebuilds the list, while Button3 copies the list into an Excel
' template. Every query runs on con, which must already be open, and each reader is closed before
' the next command runs on that connection, since a MySqlConnection allows only one open reader.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports dbBR.CIS757365722073657474696e67.userdef
Imports System.Globalization.CultureInfo
Public Class MiscPayments

    ''' <summary>
    ''' Fills partname with each distinct party. The query runs before Items.Clear, so a failed
    ''' query leaves the combo as it was, and the Catch swallows the error. No return value is set,
    ''' so the function returns False.
    ''' </summary>
    Public Function loadPartyname() As Boolean
        Dim cmd As New MySqlCommand
        Dim str As String
        str = "select distinct(party) from miscpur"
        cmd = New MySqlCommand(str, con)
        Try
            Dim rd As MySqlDataReader
            rd = cmd.ExecuteReader
            partname.Items.Clear()
            While rd.Read
                partname.Items.Add(rd.GetValue(0))
            End While
            rd.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Lists the invoices of the party in partname.Text. There is no Try here, so a query error
    ''' reaches the SelectedIndexChanged handler that calls it.
    ''' </summary>
    Public Function LoadInvoice() As Boolean
        Dim cmd As New MySqlCommand
        Dim str As String
        str = "select distinct(invoice) from miscpur where party=@party"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@party", partname.Text)
        Dim rd As MySqlDataReader
        rd = cmd.ExecuteReader
        chno.Items.Clear()
        While rd.Read
            chno.Items.Add(rd.GetValue(0))
        End While
        rd.Close()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' CreateHeader adds columns on every call, so it must run only once per form or the list gains
    ''' a second set of eleven columns.
    ''' </summary>
    Private Sub MiscPayments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadPartyname()
        CreateHeader()
    End Sub

    Private Sub partname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles partname.SelectedIndexChanged
        LoadInvoice()
    End Sub
    ''' <summary>
    ''' The eleven widths are in pixels and the header captions stay empty; LoadInvoiceInfo and
    ''' showoutstanding draw their headings as coloured rows instead. Index 0 is each row's item
    ''' text and indexes 1 to 10 are subitems, so a full row is one Add plus ten SubItems.Add calls.
    ''' </summary>
    Public Function CreateHeader() As Boolean
        list.Columns.Add("", 100)
        list.Columns.Add("", 80)
        list.Columns.Add("", 80)
        list.Columns.Add("", 70)
        list.Columns.Add("", 60)
        list.Columns.Add("", 80)
        list.Columns.Add("", 60)
        list.Columns.Add("", 90)
        list.Columns.Add("", 80)
        list.Columns.Add("", 80)
        list.Columns.Add("", 110)
    End Function
    ''' <summary>
    ''' Writes three fixed rows: a blank spacer, a CadetBlue "Purchase Details" banner and a
    ''' Chartreuse row naming the fields. showoutstanding appends its rows under these, so this must
    ''' run first, after the list has been cleared.
    ''' </summary>
    Public Function LoadInvoiceInfo() As Boolean
        list.Items.Clear()
        list.Items.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items.Add("Purchase Details")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).BackColor = Color.CadetBlue

        list.Items.Add("Date")
        list.Items(list.Items.Count - 1).SubItems.Add("Material")
        list.Items(list.Items.Count - 1).SubItems.Add("Quantity")
        list.Items(list.Items.Count - 1).SubItems.Add("Unit")
        list.Items(list.Items.Count - 1).SubItems.Add("Rate")

        list.Items(list.Items.Count - 1).SubItems.Add("Amount")
        list.Items(list.Items.Count - 1).SubItems.Add("Discount")
        list.Items(list.Items.Count - 1).SubItems.Add("Total Amt.")

        list.Items(list.Items.Count - 1).SubItems.Add("Paid")
        list.Items(list.Items.Count - 1).SubItems.Add("Balance Amt")
        list.Items(list.Items.Count - 1).SubItems.Add("Remarks")
        list.Items(list.Items.Count - 1).BackColor = Color.Chartreuse
    End Function

    ''' <summary>
    ''' Clears the list, although LoadInvoiceInfo clears it again, then redraws the headings and the
    ''' invoice detail for the selected party and invoice.
    ''' </summary>
    Private Sub chno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chno.SelectedIndexChanged
        list.Items.Clear()
        LoadInvoiceInfo()
        showoutstanding()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub
    ''' <summary>
    ''' Makes two passes over miscpayment. The first sums the amounts for the totals, and the second
    ''' lists each payment after the purchase rows have been written. miscpur columns are read by
    ''' position: 1 date, 4 material, 5 unit, 6 quantity, 7 price, 8 discount, 9 remarks.
    ''' </summary>
    Public Function showoutstanding()
        Dim cmd As New MySqlCommand
        Dim purchaseamount, paymentamount, balanceamount As Decimal
        purchaseamount = 0
        Dim cmd1, cmd2 As MySqlCommand
        Dim str As String
        Dim str1 As String
        Dim str2 As String
        Dim rd, rd1, rd2 As MySqlDataReader

        Dim quantity As Decimal
        Dim price, discount, amt As Decimal
        paymentamount = 0
        balanceamount = 0
        str = "Select * from miscpur where party=@party and invoice=@invoice"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@party", partname.Text)
        cmd.Parameters.AddWithValue("@invoice", chno.Text)
        rd = cmd.ExecuteReader
        While rd.Read
            list.Items.Add(rd.GetString(1))
            list.Items(list.Items.Count - 1).SubItems.Add(rd.GetString(4)) 'materialname
            list.Items(list.Items.Count - 1).SubItems.Add(rd.GetString(6)) 'qty
            list.Items(list.Items.Count - 1).SubItems.Add(rd.GetString(5)) 'unit
            list.Items(list.Items.Count - 1).SubItems.Add(rd.GetString(7)) 'price
            ' GetString returns text that is converted to Decimal with the current culture.
            ' Non-numeric text throws here, because no Try surrounds these reads.
            quantity = rd.GetString(6)
            price = rd.GetString(7)
            ' If reading column 8 throws, the discount counts as 0 in the arithmetic.
            Try
                discount = rd.GetString(8)
            Catch ex As Exception
                discount = "0"
            End Try
            ' Example: quantity 10, price 25.5 and discount 5 give amt = 255 - 5 = 250, which is
            ' added to purchaseamount.
            amt = quantity * price - discount
            purchaseamount = purchaseamount + amt
            list.Items(list.Items.Count - 1).SubItems.Add(quantity * price)
            list.Items(list.Items.Count - 1).SubItems.Add(rd.GetString(8)) 'discount
            list.Items(list.Items.Count - 1).SubItems.Add(amt)
            list.Items(list.Items.Count - 1).SubItems.Add("")
            ' The Balance Amt cell of a purchase row holds the running purchase total, not a net
            ' of payments. Lines of 250 and then 100 show 250 and then 350.
            list.Items(list.Items.Count - 1).SubItems.Add(purchaseamount)
            list.Items(list.Items.Count - 1).SubItems.Add(rd.GetString(9))
        End While
        rd.Close()
        ' First payment pass: column 2 is the amount and only feeds paidamount.
        str1 = "Select * from miscpayment where name=@name and inno=@inno"
        cmd1 = New MySqlCommand(str1, con)
        cmd1.Parameters.AddWithValue("@name", partname.Text)
        cmd1.Parameters.AddWithValue("@inno", chno.Text)
        Dim rd1a As MySqlDataReader
        Dim paidamount As Decimal
        paidamount = 0
        rd1a = cmd1.ExecuteReader
        While rd1a.Read
            ' A row whose amount fails to convert resets paidamount to 0, which drops the amounts
            ' already summed, not just that row.
            Try
                paidamount = paidamount + rd1a.GetString(2)
            Catch ex As Exception
                paidamount = 0
            End Try
        End While
        rd1a.Close()
        ' A blank spacer, a "Payment Details" banner and a heading row, with the same colours and
        ' layout as LoadInvoiceInfo's purchase section.
        list.Items.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items.Add("Payment Details")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).BackColor = Color.CadetBlue

        list.Items.Add("Date")
        list.Items(list.Items.Count - 1).SubItems.Add("Bank/Cash")
        list.Items(list.Items.Count - 1).SubItems.Add("Cheq/Voucher")
        list.Items(list.Items.Count - 1).SubItems.Add("Invoice no.")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")

        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).BackColor = Color.Chartreuse
        ' lastpayment is an Integer, so each amount is rounded on conversion. Only the value from
        ' the last payment row is left for the check after the loop.
        Dim lastpayment As Integer
        lastpayment = 0
        ' Same query as the first pass, run again because the first reader is already closed.
        str2 = "Select * from miscpayment where name=@name and inno=@inno"
        cmd2 = New MySqlCommand(str2, con)
        cmd2.Parameters.AddWithValue("@name", partname.Text)
        cmd2.Parameters.AddWithValue("@inno", chno.Text)
        rd2 = cmd2.ExecuteReader
        While rd2.Read
            ' lastpayment stays 0 when the invoice has no payments, which adds the dashed row below.
            lastpayment = rd2.GetString(2)
            ' miscpayment columns read by position: 0 date, 2 amount, 3 bank, 4 cheque or voucher,
            ' 5 invoice. These match the insert order used in Button2_Click.
            list.Items.Add(rd2.GetString(0))
            ' An empty bank field is shown as "Cash".
            If rd2.GetString(3) <> "" Then
                list.Items(list.Items.Count - 1).SubItems.Add(rd2.GetString(3))
            Else
                list.Items(list.Items.Count - 1).SubItems.Add("Cash")
            End If
            list.Items(list.Items.Count - 1).SubItems.Add(rd2.GetString(4))
            list.Items(list.Items.Count - 1).SubItems.Add(rd2.GetString(5))
            list.Items(list.Items.Count - 1).SubItems.Add("")
            list.Items(list.Items.Count - 1).SubItems.Add("")
            list.Items(list.Items.Count - 1).SubItems.Add("")
            list.Items(list.Items.Count - 1).SubItems.Add("")
            ' The amount goes into index 8, under the "Paid" heading, and cells 5 to 7 stay blank.
            list.Items(list.Items.Count - 1).SubItems.Add(rd2.GetString(2))
        End While
        rd2.Close()

        ' Example: purchases of 350 and payments of 200 leave a balance of 150.
        balanceamount = purchaseamount - paidamount
        ' The dashed placeholder fills only the first five cells, marking an invoice with no
        ' payment shown.
        If lastpayment = 0 Then
            list.Items.Add("-----")
            list.Items(list.Items.Count - 1).SubItems.Add("-----")
            list.Items(list.Items.Count - 1).SubItems.Add("-----")
            list.Items(list.Items.Count - 1).SubItems.Add("-----")
            list.Items(list.Items.Count - 1).SubItems.Add("-----")
        End If
        ' Totals sit under the Total Amt., Paid and Balance Amt headings (indexes 7, 8 and 9), on
        ' an Aquamarine row.
        list.Items.Add("Total")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).SubItems.Add(purchaseamount)
        list.Items(list.Items.Count - 1).SubItems.Add(paidamount)
        list.Items(list.Items.Count - 1).SubItems.Add(balanceamount)
        list.Items(list.Items.Count - 1).SubItems.Add("")
        list.Items(list.Items.Count - 1).BackColor = Color.Aquamarine
    End Function

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

    End Sub

    ''' <summary>
    ''' Cheque mode (RadioButton3) needs the cheque, bank and amount fields, and RadioButton4 needs
    ''' only cheque and amount. With neither option checked, no field is checked before the amount
    ''' is used.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If RadioButton3.Checked = True Then
            If TextBox1.Text = "" Or TextBox2.Text = "" Or TextBox3.Text = "" Then
                MsgBox("One or more fields are Empty", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If RadioButton4.Checked = True Then
            If TextBox1.Text = "" Or TextBox3.Text = "" Then
                MsgBox("One or more fields are Empty", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' totalbalance is the invoice's purchase total, recomputed the same way as in
        ' showoutstanding, less the payments already made on it.
        Dim totalbalance As Decimal
        totalbalance = 0
        Dim cmd, cmd1a As MySqlCommand
        Dim str, str1a As String
        Dim rd, rd1a As MySqlDataReader
        Dim quantity As Decimal
        Dim price, discount, amt As Decimal
        str = "Select * from miscpur where party=@party and invoice=@invoice"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@party", partname.Text)
        cmd.Parameters.AddWithValue("@invoice", chno.Text)
        rd = cmd.ExecuteReader
        While rd.Read
            quantity = rd.GetString(6)
            price = rd.GetString(7)
            Try
                discount = rd.GetString(8)
            Catch ex As Exception
                discount = "0"
            End Try
            amt = quantity * price - discount
            totalbalance = totalbalance + amt
        End While
        rd.Close()
        str1a = "Select * from miscpayment where name=@name and inno=@inno"
        cmd1a = New MySqlCommand(str1a, con)
        cmd1a.Parameters.AddWithValue("@name", partname.Text)
        cmd1a.Parameters.AddWithValue("@inno", chno.Text)
        rd1a = cmd1a.ExecuteReader
        While rd1a.Read
            ' Unlike showoutstanding, there is no Try, so a non-numeric stored amount throws here
            ' before anything is saved.
            totalbalance = totalbalance - rd1a.GetString(2)
        End While
        rd1a.Close()
        ' TextBox3.Text is converted to a number for the comparison. With a balance of 150, an
        ' entry of 150 saves at once and 150.01 goes to the confirmation below. An empty or
        ' non-numeric entry throws.
        If TextBox3.Text <= totalbalance Then
            Dim cmd1, cmd1b As MySqlCommand
            Dim str1, str1b As String
            ' Values are given in the table's column order (date, name, amount, bank, cheque,
            ' invoice), which showoutstanding relies on when it reads by position. The date is
            ' stored as the picker's display text.
            str1 = "insert into miscpayment values(@date,@name,@amount,@bank,@cheque,@inno)"
            cmd1 = New MySqlCommand(str1, con)
            cmd1.Parameters.AddWithValue("@date", DateTimePicker1.Text)
            cmd1.Parameters.AddWithValue("@name", partname.Text)
            cmd1.Parameters.AddWithValue("@amount", TextBox3.Text)
            cmd1.Parameters.AddWithValue("@bank", TextBox2.Text)
            cmd1.Parameters.AddWithValue("@cheque", TextBox1.Text)
            cmd1.Parameters.AddWithValue("@inno", chno.Text)
            cmd1.ExecuteNonQuery()
            MsgBox("Data Saved")
            list.Items.Clear()
            LoadInvoiceInfo()
            showoutstanding()

        End If
        ' totalbalance is not recomputed after a save, and the two conditions exclude each other,
        ' so at most one insert runs per click.
        If TextBox3.Text > totalbalance Then
            Dim yesr = MsgBox("Paid amount is greater than balance amount.Do you want to Pay", MsgBoxStyle.YesNo)
            If yesr = MsgBoxResult.Yes Then
                Dim cmd1, cmd1b As MySqlCommand
                Dim str1, str1b As String
                str1 = "insert into miscpayment values(@date,@name,@amount,@bank,@cheque,@inno)"
                cmd1 = New MySqlCommand(str1, con)
                cmd1.Parameters.AddWithValue("@date", DateTimePicker1.Text)
                cmd1.Parameters.AddWithValue("@name", partname.Text)
                cmd1.Parameters.AddWithValue("@amount", TextBox3.Text)
                cmd1.Parameters.AddWithValue("@bank", TextBox2.Text)
                cmd1.Parameters.AddWithValue("@cheque", TextBox1.Text)
                cmd1.Parameters.AddWithValue("@inno", chno.Text)
                cmd1.ExecuteNonQuery()
                MsgBox("Data Saved")
                list.Items.Clear()
                LoadInvoiceInfo()
                showoutstanding()
            Else
                ' Answering No returns before the input fields are cleared, so the entry can be
                ' corrected.
                Exit Sub
            End If
        End If
        ' Runs after a save. TextBox4 is cleared as well, although nothing in this form reads it.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""

    End Sub

    ''' <summary>
    ''' Cash-style entry hides the bank label and field. Validation then skips TextBox2, but any
    ''' text left in it is still saved.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Label5.Visible = False
        TextBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the bank field again for cheque entries.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Label5.Visible = True
        TextBox2.Visible = True
    End Sub

    ''' <summary>
    ''' The party goes to cell C5, the invoice to C7 and today's date to I6. The list rows are then
    ''' copied one per sheet row, starting at row 9.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim excel As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        xlWorkBook = excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\miscpayment.xls")
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        xlWorkSheet1 = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet1.Cells(6, 9) = Format(Date.Today, "dd/M/yyyy")
        xlWorkSheet1.Cells(5, 3) = partname.Text
        xlWorkSheet1.Cells(7, 3) = chno.Text
        Dim j As Integer = 9
        ' Starting at 1 skips the blank spacer row, so the "Purchase Details" banner lands on
        ' sheet row 9 and every later list row follows in order.
        For i As Integer = 1 To list.Items.Count - 1
            xlWorkSheet1.Cells(j, 1) = list.Items(i).Text
            ' Each cell has its own Try because rows differ in length. For example, the dashed row
            ' has only five cells, so reading SubItems(5) and beyond throws and those sheet cells
            ' stay empty.
            Try
                xlWorkSheet1.Cells(j, 2) = list.Items(i).SubItems(1).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 3) = list.Items(i).SubItems(2).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 4) = list.Items(i).SubItems(3).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 5) = list.Items(i).SubItems(4).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 6) = list.Items(i).SubItems(5).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 7) = list.Items(i).SubItems(6).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 8) = list.Items(i).SubItems(7).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 9) = list.Items(i).SubItems(8).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 10) = list.Items(i).SubItems(9).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet1.Cells(j, 11) = list.Items(i).SubItems(10).Text
            Catch ex As Exception

            End Try
            j = j + 1
        Next
        ' Excel is shown before the save and is never quit, so the workbook stays open for the
        ' user.
        excel.Application.Visible = True
        ' The file name is a space followed by the invoice number, saved in the XL_Report folder
        ' under the startup path.
        xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ " & chno.Text)

        ' Drops this form's COM references; the Excel process itself keeps running.
        releaseObject(excel)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet1)

    End Sub
    ''' <summary>
    ''' ReleaseComObject decrements the runtime wrapper's COM reference count. Setting obj to
    ''' Nothing affects only this ByVal copy, and GC.Collect in Finally runs whether or not the
    ''' release throws.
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
End Class
