' Builds a shipment invoice as an Excel workbook from a packing list, and can also record the
' invoice totals in the invoice table. The header comes from the packinggeneral and packinginfo
' rows for Pac_No. Line items come from packingdetail, grouped by quality, design and size, and
' are priced by whichever rate-source radio button is checked. Three connections are used so that
' a reader on con can stay open while rate queries run on con3 and detail queries run on con1,
' because a MySQL connection serves one open reader at a time. calculateArea must be called before
' cAREA is read, since it leaves its result in that shared field.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the INVOICE_ARB2 template row by row and saves a copy. It sets the shared Inv_No and
    ''' odrno_dat fields, which the invoice insert near the end also reads. No value is assigned to
    ''' the function result.
    ''' </summary>
    Public Function Shipment_qualty_design_Siz3()
        Dim cmd, cmd1, cmd3 As New MySqlCommand
        Dim dr2 As MySqlDataReader
        Dim area_total As Decimal = 0
        cmd = New MySqlCommand("select * from packinggeneral where packingListNo=@pac", con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        dr2 = cmd.ExecuteReader
        Dim celgsm As String = ""
        Dim ci_no As String = ""
        Dim code_no As String = ""
        Dim os_no As String

        ' Only the first packinggeneral row for the packing list is used, and the code expects at
        ' least one row to exist. Column 5 holds the unit code that later drives the column
        ' headers and the area calculation.
        dr2.Read()
        code_no = dr2.GetString(8)
        ci_no = dr2.GetString(2)
        celgsm = dr2.GetString(3)
        Inv_No = dr2.GetString(1)
        odrno_dat = dr2.GetString(4)
        Dim unit As String = dr2.GetString(5)
        dr2.Close()


        Dim openexcel As New Microsoft.Office.Interop.Excel.Application
        Dim WB = openexcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "\INVOICE_ARB2.xlsx")
        Dim ws As Excel.Worksheet = WB.Worksheets("Sheet1")

        cmd = New MySqlCommand("select * from packinginfo where packingListNo=@pac", con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        Dim dr3 As MySqlDataReader
        dr3 = cmd.ExecuteReader
        dr3.Read()
        Dim code_coment As String
        ' Each optional packinginfo column is read in its own Try, so a NULL or missing value
        ' becomes an empty string instead of stopping the invoice.
        Try
            code_coment = dr3.GetString(4)
        Catch ex As Exception
            code_coment = ""
        End Try
        Dim pacgeneral As String
        Try
            pacgeneral = dr3.GetString(5)
        Catch ex As Exception
            pacgeneral = ""
        End Try
        Dim bank_coment As String
        Try
            bank_coment = dr3.GetString(15)
        Catch ex As Exception
            bank_coment = ""
        End Try
        Dim hsn_code As String
        Try
            hsn_code = dr3.GetString(7)
        Catch ex As Exception
            hsn_code = ""
        End Try
        Dim docphrase As String
        Try
            docphrase = dr3.GetString(5)
        Catch ex As Exception
            docphrase = ""
        End Try

        ' The TextBox is used only to split the comment on its line breaks. Each line goes to
        ' column 2 starting at row 12, so a three-line comment fills rows 12 to 14.
        Dim txt_lines As New TextBox
        txt_lines.Multiline = True

        txt_lines.Text = code_coment

        For i As Integer = 0 To txt_lines.Lines.Length - 1
            ws.Cells(12 + i, 2) = txt_lines.Lines(i)
        Next

        Dim v As Integer = 0

        ' Whatever this loop writes to cell (3,9) is replaced by Inv_No a few lines below.
        indexes = ListView2.SelectedIndices
        For Each v In indexes
            ws.Cells(3, 9) = ListView2.Items(v).SubItems(1).Text
        Next

        ws.Cells(3, 12) = " " & celgsm
        ws.Cells(3, 9) = Inv_No
        ws.Cells(5, 10) = ci_no
        ws.Cells(6, 10) = odrno_dat
        ws.Cells(9, 10) = bank_coment
        ws.Cells(8, 10) = hsn_code
        ws.Cells(10, 10) = docphrase

        Try
            txt_lines.Text = dr3.GetString(3)
        Catch ex As Exception
            txt_lines.Text = ""
        End Try
        For i As Integer = 0 To txt_lines.Lines.Length - 1
        Next
        Try
            txt_lines.Text = dr3.GetString(16)
        Catch ex As Exception
            txt_lines.Text = ""
        End Try
        dr3.Close()

        Dim arr_a(2000) As String
        Dim arr_b(2000) As String
        Dim arr_c(2000) As String
        Dim counter1 As Integer = 0
        Dim sum1 As Decimal = 0
        Dim sum2 As Decimal = 0
        Dim counter2 As Integer = 0
        Dim counter3 As Integer = 0
        Dim idx As Integer = 0

        ' Short and long unit codes are normalized to "Meter" or "Feet" before calculateArea
        ' receives them. Any other unit value is passed through unchanged and leaves the row 22
        ' headers as the template has them.
        If unit = "M" Or unit = "Meter" Then
            unit = "Meter"
            ws.Cells(22, 9) = "in mtr"
            ws.Cells(22, 11) = "sq.mtr"
            ws.Cells(22, 12) = "sq.mtr"
        ElseIf unit = "F" Or unit = "Feet" Then
            unit = "Feet"
            ws.Cells(22, 9) = "in ft"
            ws.Cells(22, 11) = "sq.ft"
            ws.Cells(22, 12) = "sq.ft"
        End If

        Dim sum3 As Decimal = 0
        cmd = New MySqlCommand("select distinct(quality) from packingdetail where packingListNo=@pac", con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        Dim dr_list As MySqlDataReader = cmd.ExecuteReader
        ' quality_list and design_list are parallel lists, so index i of each forms one
        ' quality/design pair. With qualities A and B, where A has designs d1 and d2 and B has d3,
        ' the lists become (A,d1), (A,d2), (B,d3), and the pricing loop below visits these three
        ' pairs in that order.
        Dim qualities As New List(Of String)
        Dim quality_list As New List(Of String)
        Dim design_list As New List(Of String)
        Dim list_extra As New List(Of String)
        Dim pcs_list As New List(Of String)
        While dr_list.Read
            qualities.Add(dr_list.GetString(0))
        End While
        dr_list.Close()

        For idx = 0 To qualities.Count - 1
            cmd = New MySqlCommand("select distinct(design) from packingdetail where packinglistno=@pac and quality=@quality", con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", qualities(idx))
            Dim dr_design As MySqlDataReader = cmd.ExecuteReader
            While dr_design.Read
                quality_list.Add(qualities(idx))
                design_list.Add(dr_design.GetString(0))
            End While
            dr_design.Close()
        Next

        Dim area_list As New List(Of String)
        Dim total_pcs As Integer = 0
        Dim row_off As Integer = 0
        os_no = list_osno

        Dim dr_rate As MySqlDataReader
        Dim dr_detail As MySqlDataReader
        Dim sql1, sql3 As String
        Dim detail_col3 As String
        Dim detail_col8 As String
        Dim detail_col13 As String
        Dim rate_size As String = ""
        Dim amount_total As Decimal

        ' row_off counts written lines across all pairs, so each line lands on the next sheet row
        ' from row 23 down.
        For idx = 0 To quality_list.Count - 1
            Dim area As Decimal = 0
            Dim pcs As Short = 0
            Dim size_str As String = ""
            area = 0
            pcs = 0
            Dim rate_found As Boolean = False

            ' In buyer-rate mode, a buyerrate row for the pair is looked up first. rate_found
            ' decides whether that rate is used or whether the code falls back to the other
            ' sources, and a failed lookup leaves rate_found False.
            If RadioButton10.Checked Then
                Try
                    con3.Open()
                    sql3 = "select rate from buyerrate where quality=@quality and design=@design"
                    cmd3 = New MySqlCommand(sql3, con3)
                    cmd3.Parameters.AddWithValue("@quality", quality_list(idx))
                    cmd3.Parameters.AddWithValue("@design", design_list(idx))
                    dr_rate = cmd3.ExecuteReader
                    While dr_rate.Read
                        rate_found = True
                        Exit While
                    End While
                Catch ex As Exception
                    MessageBox.Show("Buyer rate could not be checked: " & ex.Message)
                Finally
                    If dr_rate IsNot Nothing Then dr_rate.Close()
                    con3.Close()
                End Try
            End If

            cmd = New MySqlCommand("select distinct(size)from packingdetail where packinglistno=@pac and quality=@quality and design=@design", con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", quality_list(idx))
            cmd.Parameters.AddWithValue("@design", design_list(idx))
            dr_list = cmd.ExecuteReader
            Dim rate As Decimal = 0
            While dr_list.Read
                Try
                    con3.Open()
                    ' The rate source follows the checked option. A buyer rate applies to the
                    ' whole pair and ignores size. RadioButton13 takes the distinct rates stored
                    ' on the packing detail. RadioButton12 takes the sheetdetails rate for os_no.
                    ' Otherwise, packingdetail rates are listed.
                    If RadioButton10.Checked And rate_found Then
                        sql3 = "select rate from buyerrate where quality=@quality and design=@design"
                    ElseIf RadioButton13.Checked Then
                        rate_size = dr_list.GetString(0)
                        sql3 = "select distinct(rate) from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"
                    ElseIf RadioButton12.Checked Then
                        rate_size = dr_list.GetString(0)
                        sql3 = "select rate from sheetdetails where osno=@osno and  quality=@quality and design=@design and siz=@size"
                    Else
                        rate_size = dr_list.GetString(0)
                        sql3 = "select rate from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"
                    End If
                    cmd3 = New MySqlCommand(sql3, con3)
                    cmd3.Parameters.AddWithValue("@pac", Pac_No)
                    cmd3.Parameters.AddWithValue("@quality", quality_list(idx))
                    cmd3.Parameters.AddWithValue("@design", design_list(idx))
                    cmd3.Parameters.AddWithValue("@size", rate_size)
                    cmd3.Parameters.AddWithValue("@osno", If(os_no, ""))
                    dr_rate = cmd3.ExecuteReader
                    ' Each row returned by the rate query writes one invoice line, and that line
                    ' sums every detail row of the current size. So two returned rates for one
                    ' size give two lines with the same pieces and area.
                    While dr_rate.Read
                        rate = 0
                        pcs = 0
                        Try
                            con1.Open()
                            rate = 0
                            ' Only the buyer-rate and sheet-rate modes take the price from the
                            ' rate query; the other modes set it inside the detail loop below.
                            If RadioButton10.Checked Or RadioButton12.Checked Then rate = CDec(dr_rate.GetString(0))
                            If RadioButton10.Checked Or RadioButton12.Checked Or RadioButton11.Checked Then
                                sql1 = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size "
                            Else
                                sql1 = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"
                            End If
                            Dim row_area As Decimal = 0
                            cmd1 = New MySqlCommand(sql1, con1)
                            cmd1.Parameters.AddWithValue("@pac", Pac_No)
                            cmd1.Parameters.AddWithValue("@quality", quality_list(idx))
                            cmd1.Parameters.AddWithValue("@design", design_list(idx))
                            cmd1.Parameters.AddWithValue("@size", dr_list.GetString(0))
                            dr_detail = cmd1.ExecuteReader
                            ' For each detail row, column 7 is the piece count, and area adds
                            ' cAREA times pieces, rounded to two decimals per row. With cAREA 6
                            ' and rows of 3 and 2 pieces, pcs becomes 5 and area becomes 18.00 +
                            ' 12.00 = 30.00. In RadioButton13 mode the rate comes from column 12,
                            ' so the last row read decides it. RadioButton11, and buyer mode
                            ' without a buyer rate, price at zero.
                            While dr_detail.Read
                                size_str = dr_detail.GetString(4)
                                detail_col3 = dr_detail.GetString(3)
                                detail_col13 = dr_detail.GetString(13)
                                detail_col8 = dr_detail.GetString(8)
                                ' pcs is a Short, so a running total above 32767 throws
                                ' OverflowException. The Catch below passes it on, and no line is
                                ' written for that rate row.
                                pcs = CShort(pcs + CDbl(dr_detail.GetString(7)))
                                hsn = dr_detail.GetString(19)
                                calculateArea(size_str, unit)
                                row_area = CDec(Convert.ToDouble(cAREA) * CDbl(dr_detail.GetString(7)))
                                area = CDec(CDbl(area) + CDbl(Format(row_area, "0.00")))
                                If RadioButton13.Checked Then
                                    rate = CDec(dr_detail.GetString(12))
                                ElseIf RadioButton11.Checked Then
                                    rate = 0
                                ElseIf RadioButton10.Checked And Not rate_found Then
                                    rate = 0
                                End If
                            End While
                            dr_detail.Close()
                            con1.Close()
                        Catch ex As Exception
                            If dr_detail IsNot Nothing Then dr_detail.Close()
                            con1.Close()
                            area = 0
                            Throw
                        End Try
                        ' The line's columns are HSN, quality, design, detail column 3, size,
                        ' pieces, area, rate and amount. Continuing the example, a rate of 12.50
                        ' writes 375.00 as the amount, adds 30.00 to area_total and adds 375.00 to
                        ' amount_total.
                        pcs_list.Add(CStr(pcs))
                        ws.Cells(23 + row_off, 2) = hsn
                        ws.Cells(23 + row_off, 3) = quality_list(idx)
                        ws.Cells(23 + row_off, 5) = design_list(idx)
                        ws.Cells(23 + row_off, 7) = detail_col3
                        ws.Cells(23 + row_off, 9) = dr_list.GetString(0)
                        ws.Cells(23 + row_off, 10) = pcs
                        total_pcs = total_pcs + pcs
                        calculateArea(size_str, unit)
                        ws.Cells(23 + row_off, 11) = area
                        ws.Cells(23 + row_off, 12) = Format(rate, "0.00")
                        ws.Cells(23 + row_off, 13) = Format(rate * area, "0.00")
                        amount_total = amount_total + area * rate
                        area_total = area_total + area
                        area_list.Add(CStr(area))
                        row_off = row_off + 1
                        ' area is reset so the next rate row or size starts from zero; pcs is
                        ' reset at the top of the rate loop.
                        area = 0
                    End While
                    dr_rate.Close()
                Catch ex As Exception
                    MessageBox.Show("Invoice lines for a size could not be built: " & ex.Message)
                Finally
                    con3.Close()
                End Try
            End While
            dr_list.Close()
        Next

        Dim amount_str As String = CStr(amount_total)
        Try
            con1.Open()
            ' With CheckBox5 checked, a summary row is inserted only when no invoice row already
            ' has this invoice number. Running the export twice therefore does not add a second
            ' row.
            If CheckBox5.Checked Then
                Dim bale_count As Integer = 0
                Dim inv_exists As Boolean = False
                Try
                    cmd = New MySqlCommand("select distinct(area) from invoice where invoiceno=@inv ", con)
                    cmd.Parameters.AddWithValue("@inv", Inv_No)
                    dr_list = cmd.ExecuteReader
                    While dr_list.Read
                        inv_exists = True
                        Exit While
                    End While
                    dr_list.Close()
                Catch ex As Exception
                    dr_list.Close()
                End Try
                If Not inv_exists Then
                    Try
                        ' The bale count is the number of distinct bale numbers in the packing
                        ' list.
                        cmd = New MySqlCommand("select distinct(baleno) from packingdetail where packinglistno=@pac ", con)
                        cmd.Parameters.AddWithValue("@pac", Pac_No)
                        dr_list = cmd.ExecuteReader
                        While dr_list.Read
                            bale_count = bale_count + 1
                        End While
                        dr_list.Close()
                    Catch ex As Exception
                        dr_list.Close()
                    End Try
                    ' Values are positional, so their order must match the invoice table's
                    ' columns. All totals are sent as strings, and the literal '-' fills the
                    ' thirteenth column.
                    sql1 = "insert into invoice values(@inv,@pcs,@bales,@area,@amount,@buyer,@odr,@t7,@t8,@t2,@t3,@t1,'-',@comment) "
                    cmd1 = New MySqlCommand(sql1, con1)
                    cmd1.Parameters.AddWithValue("@inv", Inv_No)
                    cmd1.Parameters.AddWithValue("@pcs", CStr(total_pcs))
                    cmd1.Parameters.AddWithValue("@bales", CStr(bale_count))
                    cmd1.Parameters.AddWithValue("@area", CStr(area_total))
                    cmd1.Parameters.AddWithValue("@amount", CStr(amount_total))
                    cmd1.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
                    cmd1.Parameters.AddWithValue("@odr", odrno_dat)
                    cmd1.Parameters.AddWithValue("@t7", TextBox7.Text)
                    cmd1.Parameters.AddWithValue("@t8", TextBox8.Text)
                    cmd1.Parameters.AddWithValue("@t2", TextBox2.Text)
                    cmd1.Parameters.AddWithValue("@t3", TextBox3.Text)
                    cmd1.Parameters.AddWithValue("@t1", TextBox1.Text)
                    cmd1.Parameters.AddWithValue("@comment", code_coment)
                    cmd1.ExecuteNonQuery()
                End If
            End If
            con1.Close()
        Catch ex As Exception
            con1.Close()
            MessageBox.Show("Invoice record could not be saved: " & ex.Message)
        End Try

        amount_str = CStr(amount_total)
        ' TextNumber turns the total amount text into words for row 65, and the TextBox7 and
        ' TextBox8 values go to column 12 beside it.
        Dim amount_words As String = TextNumber(amount_str)
        ws.Cells(64, 12) = TextBox7.Text
        ws.Cells(65, 2) = amount_words
        ws.Cells(65, 12) = TextBox8.Text
        openexcel.Application.Visible = True
        Try
            ' The file name carries the time and date. If that save fails, a second name with the
            ' packing-list number and date is tried. A second failure is ignored, which leaves the
            ' workbook unsaved in the visible Excel window.
            WB.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_Shp_" & Format(Now, "HH_mm_ss_d_M_yyyy"))
        Catch ex As Exception
            Try
                WB.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_shp_" & Pac_No & "_" & Format(Now, "d_M_yyyy"))
            Catch ex1 As Exception
            End Try
        End Try
        openexcel.Application.Visible = True
        ' Excel was made visible above so the user can work with the workbook; the application,
        ' workbook and sheet COM objects are then each handed to releaseObject.
        releaseObject(openexcel)
        releaseObject(WB)
        releaseObject(ws)
    End Function

End Class
