' Builds an invoice workbook in Excel from the packing list tables of a MySQL database. When the
' form loads it lists the saved packing lists; InvoiceToExcel2 then reads packinggeneral,
' packinginfo and packingdetail for Pac_No and fills a copy of the Invoice2.xls template with
' header text, one line per quality, charges and totals. Pac_No and Inv_No must be set before
' InvoiceToExcel2 runs, because every query and the invoice number cell read them. The form's
' check boxes and text boxes pick the charges, the rate source, an optional row in the invoice
' table and extra size sheets. Reads go through the connection con, and the insert goes through
' con1.
Imports System.Math
Imports System.Data
Imports MySql.Data.MySqlClient
Imports TORVAVIK.usersetting.clsUserSetting
Imports System.Drawing.Printing
Imports TORVAVIK.usersetting
Imports System.Text

Imports System.Threading.Thread
Imports Microsoft.ReportingServices
Imports Microsoft.Office.Interop


Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' TextBox1, TextBox2 and TextBox3 hold charge amounts, with their labels in TextBox6, TextBox5
    ''' and TextBox4, switched on by CheckBox1, CheckBox2 and CheckBox3. TextBox7 and TextBox8 hold
    ''' gross and net weight, CheckBox5 saves an invoice row, RadioButton10 picks the rate source,
    ''' and CheckBox8 or CheckBox9 add size sheets.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These are fields of the form, so the workbook opened by InvoiceToExcel2 is reachable from
    ''' other members of the class while it is being filled.
    ''' </summary>
    Dim xlApp As Excel.Application
    Dim xlWorkBook As Excel.Workbook
    Dim xlWorkSheet As Excel.Worksheet

    ''' <summary>
    ''' Written into the invoice table row, with an empty string when Nothing; odrno_dat also fills
    ''' cell D5.
    ''' </summary>
    Dim buyer_code As String
    Dim odrno_dat As String


    ''' <summary>
    ''' Keys for the export: Pac_No selects the packing list rows in every query, and Inv_No fills
    ''' D3 and keys the invoice table row.
    ''' </summary>
    Dim Pac_No As String
    Dim Inv_No As String

    ''' <summary>
    ''' Lists the saved packing lists to choose from: packing list no, invoice no, buyer code, order
    ''' no and date. The row's Tag keeps the order sheet no for list_osno.
    ''' </summary>
    Private Sub Invice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only buyercode is wrapped in ifnull, so the other four columns must be non-null for
        ' GetString to succeed. The left join still lists a packing list that has no packinginfo
        ' row, with a blank buyer.
        Dim cmd As New MySqlCommand("select g.packinglistno, g.invoiceno, ifnull(i.buyercode, ''), g.ordersheetno, g.orderdate from packinggeneral g left join packinginfo i on i.packinglistno = g.packinglistno order by g.packinglistno", con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read
            Dim item As ListViewItem = ListView2.Items.Add(dr.GetString(0))
            item.SubItems.Add(dr.GetString(1))
            item.SubItems.Add(dr.GetString(2))
            ' The fourth column shows the order sheet no and the order date joined by a space.
            item.SubItems.Add(dr.GetString(3) & " " & dr.GetString(4))
            item.Tag = dr.GetString(3)
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Fills the Invoice2.xls template for packing list Pac_No and invoice Inv_No, then saves a
    ''' copy. It returns no value. Excel is left open and visible for the user. cp heads the sheet
    ''' with the company's own name and address (the "_cp" layout, as PakingList.pack_cp).
    ''' </summary>
    Public Function InvoiceToExcel2(Optional ByVal cp As Boolean = False)


        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim query1 As String
        Dim dr As MySqlDataReader

        ' A new Excel instance is started on each call.
        xlApp = New Excel.ApplicationClass

        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\" + "Invoice2.xls")

        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlApp.Application.Visible = True
        If cp Then
            ' A1 and A2 take the company heading, and the multi-line text from packinginfo column
            ' 2 starts just below at A3.
            xlWorkSheet.Cells(1, 1) = CompanyNam
            xlWorkSheet.Cells(2, 1) = CompanyAddress1
        End If

        xlWorkSheet.Cells(3, 4) = Inv_No

        Dim frmt As String
        Dim x As Integer

        Dim komat() As String

        Dim m As Integer
        Dim li_kom_str As String = ""
        Dim TOTALQTY As Integer
        Dim TOTALAMOUNT As Decimal
        Dim TOTALMTR As Decimal
        Dim unit As String
        Dim TOTALFEET As Decimal


        Dim tot_roll As Integer = 0

        Dim order_no(2000) As String

        query1 = "select * from packinggeneral where packingListNo=@packingListNo"
        cmd = New MySqlCommand(query1, con)
        cmd.Parameters.AddWithValue("@packingListNo", Pac_No)
        dr = cmd.ExecuteReader
        ' The result of Read is not checked, so with no packinggeneral row each GetString below
        ' throws.
        dr.Read()

        ' If these fields cannot be read, F24 and F25 fall back to FOB and EURO, and E3 stays
        ' empty. The unit read below sits outside this guard.
        Try

            xlWorkSheet.Cells(24, 6) = dr.GetString(6)
            xlWorkSheet.Cells(25, 6) = dr.GetString(7)

            xlWorkSheet.Cells(3, 5) = dr.GetString(3)

        Catch ex As Exception
            xlWorkSheet.Cells(24, 6) = "FOB"
            xlWorkSheet.Cells(25, 6) = "EURO"

        End Try

        Try
            ' If the row is missing or column 5 is null, this throws after Finally closes the
            ' reader, and the export stops with Excel already open.
            unit = dr.GetString(5)
        Finally
            dr.Close()
        End Try

        ' The TextBox is never shown; its Lines property splits stored multi-line text at line
        ' breaks, and each line goes one row down.
        Dim tb As New TextBox

        query1 = "select * from packinginfo where packingListNo=@packingListNo"
        cmd = New MySqlCommand(query1, con)
        cmd.Parameters.AddWithValue("@packingListNo", Pac_No)
        dr = cmd.ExecuteReader
        Try
        dr.Read()


        ' Kept in li_kom_str because the same text is saved later as @komat.
        li_kom_str = dr.GetString(4)

        tb.Multiline = True
        tb.Text = li_kom_str

        For i = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(10 + i, 1) = tb.Lines(i)

        Next

        tb.Text = dr.GetString(2)

        For i = 0 To tb.Lines.Length - 1
            ' This block is written after the one at A10, so text of eight or more lines
            ' overwrites cells from A10 down.
            xlWorkSheet.Cells(3 + i, 1) = tb.Lines(i)

        Next

        xlWorkSheet.Cells(3, 6) = dr.GetString(5)
        xlWorkSheet.Cells(5, 4) = odrno_dat

        tb.Text = dr.GetString(3)
        For i = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(10 + i, 4) = tb.Lines(i)

        Next

        xlWorkSheet.Cells(15, 6) = dr.GetString(10)
        xlWorkSheet.Cells(15, 4) = dr.GetString(9)

        xlWorkSheet.Cells(18, 1) = dr.GetString(7)
        xlWorkSheet.Cells(18, 3) = dr.GetString(8)

        xlWorkSheet.Cells(20, 1) = dr.GetString(11)
        xlWorkSheet.Cells(20, 3) = dr.GetString(12)

        xlWorkSheet.Cells(22, 1) = dr.GetString(13)
        xlWorkSheet.Cells(22, 3) = dr.GetString(14)

        tb.Text = dr.GetString(16)
        For i = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(24 + i, 1) = tb.Lines(i)

        Next

        tb.Text = dr.GetString(17)
        For i = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(24 + i, 2) = tb.Lines(i)

        Next

        tb.Text = dr.GetString(18)
        For i = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(24 + i, 3) = tb.Lines(i)

        Next
        Finally
            dr.Close()
        End Try
        ReDim komat(2000)
        Dim komat_list As String

        Dim strTemp As String
        Dim strTemp_m As String
        Dim mtr As String

        Dim strFinal As String
        Dim strFinal_m As String
        Dim strFinal_f As String

        Dim hhh As Integer
        Dim komat_ind As String
        Dim Tmpcolor As String
        Dim totqty As Decimal

        Dim total_area As Decimal

        Dim total_area_m As Decimal
        Dim total_area_f As Decimal


        Dim gr_t As Integer

        TOTALQTY = 0
        TOTALAMOUNT = 0
        total_area = 0
        m = 0
        gr_t = 0
        hhh = 0


        ' Only the codes M and F are renamed. Any other code passes to calculateArea unchanged and
        ' takes the square feet branch of column E.
        If unit = "M" Then
            unit = "Meter"

        ElseIf unit = "F" Then
            unit = "Feet"
        End If

        Dim subqty As String

        Dim qty1 As String
        Dim barray As Decimal

        Dim quality As String
        Dim roll As Short


        ' Each distinct quality gets one sheet row from row 29 down. With no order clause, the row
        ' order is whatever the database returns.
        query1 = "select distinct(quality) from packingdetail where packingListNo=@packingListNo"
        cmd = New MySqlCommand(query1, con)
        cmd.Parameters.AddWithValue("@packingListNo", Pac_No)
        dr = cmd.ExecuteReader

        Dim quality_list As New List(Of String)
        Dim qty_list As New List(Of String)
        Dim rate_list As New List(Of String)
        Dim area_list As New List(Of String)

        Dim tot_rate As Decimal


        While dr.Read
            quality_list.Add(dr.GetString(0))

        End While
        dr.Close()

        Dim area_list1 As New List(Of String)

        tot_roll = 0
        barray = 0
        total_area_m = 0

        ' For each quality, the roll count is the number of packingdetail rows. The area is the
        ' sum of cAREA after each calculateArea call, in unit.
        For m = 0 To quality_list.Count - 1

            roll = 0

            Dim size_str As String = ""
            Dim area As Decimal = 0.0

            query1 = "select * from packingdetail where packinglistno=@packinglistno and quality=@quality"
            cmd = New MySqlCommand(query1, con)
            cmd.Parameters.AddWithValue("@packinglistno", Pac_No)
            cmd.Parameters.AddWithValue("@quality", quality_list(m))
            dr = cmd.ExecuteReader

            Dim gr_roll As Decimal

            While dr.Read


                size_str = dr.GetString(4)

                ' calculateArea leaves its result in cAREA, so cAREA must be read right after each
                ' call and before the next one.
                calculateArea(size_str, unit)
                area = area + cAREA
                roll = roll + 1

            End While

            dr.Close()


            area_list.Add(roll)

            ' The leading apostrophe makes Excel keep the quality as text even when it looks like
            ' a number.
            xlWorkSheet.Cells(29 + m, 2) = "'" + quality_list(m)

            xlWorkSheet.Cells(29 + m, 3) = roll

            tot_roll = tot_roll + roll
            xlWorkSheet.Cells(29 + m, 4) = area

            ' Column E converts square feet to square metres. For example, 107.64 / 10.764 =
            ' 10.00. An area already in square metres is kept as it is.
            If unit = "Meter" Then
                barray = Format(CDbl(area), "0.00")
            Else
                barray = Format(CDbl(area) / 10.764, "0.00")
            End If

            xlWorkSheet.Cells(29 + m, 5) = barray

            ' Sums the column D areas in the form's unit, not the column E values; the total is
            ' saved as @area.
            total_area_m = total_area_m + area

            ' Holds each quality's area at the same index as quality_list, and the rate loop uses
            ' it as the quantity.
            qty_list.Add(area)

        Next

        tot_rate = 0
        For m = 0 To quality_list.Count - 1
            ' RadioButton10 takes the rate from buyerrate by quality alone; otherwise the rate
            ' comes from the packing list's own rows.
            If RadioButton10.Checked Then
                query1 = "select rate from buyerrate where quality=@quality"
            Else
                query1 = "select rate from packingdetail where packinglistno=@packinglistno and quality=@quality"
            End If

            cmd = New MySqlCommand(query1, con)
            cmd.Parameters.AddWithValue("@packinglistno", Pac_No)
            cmd.Parameters.AddWithValue("@quality", quality_list(m))
            dr = cmd.ExecuteReader
            Dim rate As Decimal = 0
            Try
                ' With several rows, the last rate read wins. Any read failure, such as a null
                ' rate that cannot convert to Decimal, sets the rate to 0.
                While dr.Read
                    rate = dr.GetValue(0)

                End While
            Catch ex As Exception
                rate = 0
            End Try
            dr.Close()

            xlWorkSheet.Cells(29 + m, 6) = rate
            ' For the first quality this writes =(D29*F29), so Excel computes the line amount from
            ' the unrounded area and the rate.
            xlWorkSheet.Cells(29 + m, 7) = "=(D" + CStr(29 + m) + "*" + "F" + CStr(29 + m) + ")"

            ' Keeps the same total in code. For example, an area of 12.5 at rate 4 adds 50.
            tot_rate = CDbl(tot_rate) + (CDbl(rate) * CDbl(qty_list(m)))

        Next

        '//// for discount 1
        If CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = False Then

            ' The charge rows are packed upward so that the last one checked always sits in row
            ' 45: one charge uses row 45, two use rows 44 and 45, three use rows 43 to 45, in the
            ' order 1, 2, 3. Charge 1 is subtracted and charges 2 and 3 are added. For example,
            ' 1000 with CheckBox1 at 50 and CheckBox3 at 20 gives 970.
            xlWorkSheet.Cells(45, 6) = TextBox6.Text
            ' Column G shows the text as typed, while the total uses its parsed value.
            xlWorkSheet.Cells(45, 7) = TextBox1.Text
            tot_rate = CDbl(tot_rate) - AmountFromBox(TextBox1.Text)

        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = False Then

            xlWorkSheet.Cells(45, 6) = TextBox5.Text
            xlWorkSheet.Cells(45, 7) = TextBox2.Text
            tot_rate = CDbl(tot_rate) + AmountFromBox(TextBox2.Text)
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = True Then

            xlWorkSheet.Cells(45, 6) = TextBox4.Text
            xlWorkSheet.Cells(45, 7) = TextBox3.Text
            tot_rate = CDbl(tot_rate) + AmountFromBox(TextBox3.Text)

        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = False Then

            xlWorkSheet.Cells(44, 6) = TextBox6.Text
            xlWorkSheet.Cells(44, 7) = TextBox1.Text
            tot_rate = CDbl(tot_rate) - AmountFromBox(TextBox1.Text)

            xlWorkSheet.Cells(45, 6) = TextBox5.Text
            xlWorkSheet.Cells(45, 7) = TextBox2.Text
            tot_rate = CDbl(tot_rate) + AmountFromBox(TextBox2.Text)

        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = True Then

            xlWorkSheet.Cells(44, 6) = TextBox5.Text
            xlWorkSheet.Cells(44, 7) = TextBox2.Text
            tot_rate = CDbl(tot_rate) + AmountFromBox(TextBox2.Text)

            xlWorkSheet.Cells(45, 6) = TextBox4.Text
            xlWorkSheet.Cells(45, 7) = TextBox3.Text
            tot_rate = CDbl(tot_rate) + AmountFromBox(TextBox3.Text)

        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = True Then

            xlWorkSheet.Cells(44, 6) = TextBox6.Text
            xlWorkSheet.Cells(44, 7) = TextBox1.Text
            tot_rate = CDbl(tot_rate) - AmountFromBox(TextBox1.Text)
            xlWorkSheet.Cells(45, 6) = TextBox4.Text
            xlWorkSheet.Cells(45, 7) = TextBox3.Text
            tot_rate = CDbl(tot_rate) + AmountFromBox(TextBox3.Text)
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = True Then

            xlWorkSheet.Cells(43, 6) = TextBox6.Text
            xlWorkSheet.Cells(43, 7) = TextBox1.Text
            tot_rate = CDbl(tot_rate) - AmountFromBox(TextBox1.Text)
            xlWorkSheet.Cells(44, 6) = TextBox5.Text
            xlWorkSheet.Cells(44, 7) = TextBox2.Text
            tot_rate = CDbl(tot_rate) + AmountFromBox(TextBox2.Text)
            xlWorkSheet.Cells(45, 6) = TextBox4.Text
            xlWorkSheet.Cells(45, 7) = TextBox3.Text
            tot_rate = CDbl(tot_rate) + AmountFromBox(TextBox3.Text)
        End If

        ' With CheckBox4 checked, A49 shows "Against Form H".
        If CheckBox4.Checked = True Then
            xlWorkSheet.Cells(49, 1) = "Against Form H"
        End If

        Dim total As String
        ' The total after charges is turned into words by TextNumber for A48.
        total = CStr(tot_rate)
        ' G46 and G47 both show the final amount.
        xlWorkSheet.Cells(46, 7) = tot_rate
        xlWorkSheet.Cells(47, 7) = tot_rate

        Try

            ' con1 is opened and closed within this block. Any exception here, including one from
            ' the insert, is dropped after con1 closes, so the export goes on with no message.
            con1.Open()

            If CheckBox5.Checked Then
                Dim bale_count As Integer = 0
                Dim frmt_copy As Boolean = False

                Try
                    ' Any existing invoice row with this number sets frmt_copy, so running the
                    ' export again does not add a second row.
                    query1 = "select distinct(area) from invoice where invoiceno=@invoiceno "

                    cmd = New MySqlCommand(query1, con)
                    cmd.Parameters.AddWithValue("@invoiceno", Inv_No)
                    dr = cmd.ExecuteReader
                    While dr.Read

                        frmt_copy = True
                        Exit While
                    End While
                    dr.Close()

                Catch ex As Exception
                    dr.Close()
                End Try

                If (frmt_copy = False) Then

                    Try
                        ' The bale count is the number of distinct baleno values on the packing
                        ' list.
                        query1 = "select distinct(baleno) from packingdetail where packinglistno=@packinglistno "
                        cmd = New MySqlCommand(query1, con)
                        cmd.Parameters.AddWithValue("@packinglistno", Pac_No)
                        dr = cmd.ExecuteReader
                        While dr.Read

                            bale_count = bale_count + 1
                        End While
                        dr.Close()

                    Catch ex As Exception
                        dr.Close()
                    End Try

                    ' The values are positional, so their order must match the invoice table's
                    ' columns; the thirteenth is the fixed text '-'.
                    query1 = "insert into invoice values(@inv,@rolls,@bales,@area,@amount,@buyer,@order,@gross,@net,@value2,@value3,@value1,'-',@komat) "
                    cmd1 = New MySqlCommand(query1, con1)
                    ' If(x, "") gives an empty string when the field is Nothing.
                    cmd1.Parameters.AddWithValue("@inv", If(Inv_No, ""))
                    cmd1.Parameters.AddWithValue("@rolls", CStr(tot_roll))
                    cmd1.Parameters.AddWithValue("@bales", CStr(bale_count))
                    cmd1.Parameters.AddWithValue("@area", CStr(total_area_m))
                    cmd1.Parameters.AddWithValue("@amount", CStr(tot_rate))
                    cmd1.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
                    cmd1.Parameters.AddWithValue("@order", If(odrno_dat, ""))
                    cmd1.Parameters.AddWithValue("@gross", TextBox7.Text)
                    cmd1.Parameters.AddWithValue("@net", TextBox8.Text)
                    ' The charge boxes are saved as typed, in the order value2, value3, value1.
                    cmd1.Parameters.AddWithValue("@value2", TextBox2.Text)
                    cmd1.Parameters.AddWithValue("@value3", TextBox3.Text)
                    cmd1.Parameters.AddWithValue("@value1", TextBox1.Text)
                    cmd1.Parameters.AddWithValue("@komat", If(li_kom_str, ""))
                    cmd1.ExecuteNonQuery()

                End If

            End If
            con1.Close()

        Catch ex As Exception
            con1.Close()
        End Try


        Dim get_string As String
        get_string = TextNumber(total)

        xlWorkSheet.Cells(48, 1) = get_string + " Only"

        ' The weight lines use the text of TextBox7 and TextBox8 as typed.
        xlWorkSheet.Cells(53, 1) = "Gross Wt. " + TextBox7.Text + " Kgs."
        xlWorkSheet.Cells(54, 1) = "Net Wt. " + TextBox8.Text + " Kgs."


        Try
            ' The first save uses a timestamp in the file name. If that fails, the name uses
            ' Pac_No and the date, and if that also fails the workbook stays unsaved with no
            ' message.
            xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\" + "Invoice_" + Format(Now, "d_M_yyyy_HH_mm_ss"))
        Catch ex As Exception
            Try
                xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\" + "Invoice_" + Pac_No + "_" + Format(Now, "d_M_yyyy"))
            Catch l As Exception

            End Try

        End Try

        ' CheckBox8 takes priority if both boxes are checked. Errors from load_data_Size are shown
        ' in a message box, while errors from load_data_Size2 pass to the caller.
        If CheckBox8.Checked = True Then
            Try
                Call load_data_Size()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        ElseIf CheckBox9.Checked = True Then

            Call load_data_Size2()

        End If


        xlApp.Application.Visible = True

        Try

            ' Saving again keeps whatever the size routines added, under a name built in the same
            ' way as the first save.
            xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\" + "Invoice_" + Format(Now, "d_M_yyyy_HH_mm_ss"))
        Catch ex As Exception
            Try
                xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\" + "Invoice_" + Pac_No + "_" + Format(Now, "d_M_yyyy"))
            Catch l As Exception

            End Try

        End Try

        ' releaseObject is called only after the last cell write and save.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)

    End Function

    ''' <summary>
    ''' A blank or Nothing charge box counts as 0, so an unused charge does not stop the total.
    ''' Other text goes through CDbl, so "12.5" gives 12.5 and non-numeric text throws
    ''' InvalidCastException.
    ''' </summary>
    Private Function AmountFromBox(ByVal s As String) As Double
        If s Is Nothing OrElse s.Trim() = "" Then Return 0
        Return CDbl(s)
    End Function
End Class
