' Builds a shipment invoice in Excel from one packing list, opening a template workbook, filling
' header cells from the packinggeneral and packinginfo rows, then writing one line per quality,
' design, size and rate row from sheet row 25 down. Qualities are read first, then the designs of
' each quality into two parallel lists, then the sizes of each pair; which table gives the rate
' depends on the checked radio button. Piece, area and amount totals build up across all lines;
' when CheckBox5 is checked they are also inserted into the invoice table, but only if no row for
' Inv_No exists yet. The readers on con are used without opening it, so con must already be open,
' while con1 and con3 are opened and closed around each nested query. The amount is then turned
' into words and the workbook is saved under a time-stamped name.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the hsn value of the last packingdetail row read for the current size, and is written
    ''' to column 2 of that size's line.
    ''' </summary>
    Dim hsn As String
    ''' <summary>
    ''' Filled from ListView2's selection at the time of the call; only used to build the heading in
    ''' F3.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection

    Friend WithEvents ListView2 As ListView

    Function Shipment_qualty_design_Siz()

        Dim description_data As String
        Dim rd_rate As MySqlDataReader
        Dim tar_total_rate As Decimal
        Dim rd2 As MySqlDataReader
        Dim Tar_amt, amount_str As String
        Dim cmd, cmd1, cmd3 As New MySqlCommand
        Dim sno As Integer
        Dim customer_ord_no As String
        Dim j As Integer
        Dim arrsiz() As String
        Dim list_design As List(Of String)
        Dim inv_date, sales_ord_bk_no As String
        Dim import_piece, k, temp_jj As Integer
        Dim total_area As Decimal = 0
        Dim Meter_feet As String
        Dim t_rate As Decimal
        Dim export_piece As Integer
        Dim valid_t, os_no As String
        Dim rd1, rd3 As MySqlDataReader
        Dim list_quality, list_qua As List(Of String)
        Dim sales_ord_arr() As String
        Dim pcs_list As List(Of String)
        Dim objRange As Excel.Range
        Dim rd, rdr_artz As MySqlDataReader
        Dim shape As String
        Dim objRange1 As Excel.Range
        Dim temp_tot_rate As Decimal
        Dim arr_size() As String
        Dim data_query, query_dat, rate_query As String
        Dim sales_ord_list As List(Of String)
        Dim tt As Integer
        Dim country_rate As Decimal
        Dim remark As String
        Dim item As Integer
        Dim area_list As List(Of String)
        Dim txt_box As TextBox
        Dim Exobj As New Excel.Application
        Dim ExBook As Excel.Workbook
        Dim ExSheet As Excel.Worksheet
        ' The template is opened from the application folder and all writes go to its "sheet1"; a
        ' missing file throws out of the method before any query runs.
        ExBook = Exobj.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\\" & "invoice_II.xls")
        ExSheet = ExBook.Worksheets("sheet1")

        ' Excel is shown before filling, so the cells appear as they are written.
        Exobj.Application.Visible = True
        ' get person data
        data_query = "select * from packinggeneral where packingListNo=@pac"
        cmd = New MySqlCommand(data_query, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        ' Columns 6 and 7 give the rate basis and currency for row 24, and column 3 gives the date
        ' used in the F3 heading. If any of these reads fails, both header cells get the default
        ' labels, and inv_date stays empty when the failure came before it.
        rd1 = cmd.ExecuteReader
        inv_date = ""
        rd1.Read()
        Try
            ExSheet.Cells(24, 9) = rd1.GetString(6)
            ExSheet.Cells(24, 10) = rd1.GetString(7)
            inv_date = rd1.GetString(3)
        Catch ex As Exception
            ExSheet.Cells(24, 9) = "F.O.B.per sq."
            ExSheet.Cells(24, 10) = "EURO"
        End Try
        ' A one-letter unit code, mapped to a word further down before it is passed to
        ' calculateArea.
        Meter_feet = rd1.GetString(5)
        rd1.Close()

        data_query = "select * from packinginfo where packingListNo=@pac"
        cmd = New MySqlCommand(data_query, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        rd = cmd.ExecuteReader
        rd.Read()

        'customer_ord_no
        Try
            ' Each optional packinginfo field falls back to an empty string when GetString fails,
            ' for example on a database null.
            customer_ord_no = rd.GetString(4)
        Catch ex As Exception
            customer_ord_no = ""
        End Try

        Try
            sales_ord_bk_no = rd.GetString(5)
        Catch ex As Exception
            sales_ord_bk_no = ""
        End Try

        Try
            remark = rd.GetString(15)
        Catch ex As Exception
            remark = ""

        End Try

        ' The multiline TextBox is used only to split text into Lines, so each line of a field
        ' lands in the next row of one column; a three-line value for column 2 at row 3 fills rows
        ' 3, 4 and 5.
        txt_box = New TextBox
        txt_box.Multiline = True

        ' Get shipper name and address (keep this position)
        txt_box.Text = customer_ord_no
        ' The customer order text goes to rows 8 onward before the shipper text goes to rows 3
        ' onward, so a shipper text of six or more lines overwrites rows 8 and below.
        For temp_jj = 0 To txt_box.Lines.Length - 1
            ExSheet.Cells(8 + temp_jj, 2) = txt_box.Lines(temp_jj)
        Next

        txt_box.Text = rd.GetString(2)
        For temp_jj = 0 To txt_box.Lines.Length - 1
            ExSheet.Cells(3 + temp_jj, 2) = txt_box.Lines(temp_jj)
        Next
        ' shift order no

        tt = 0
        ' Every selected item overwrites F3, so with items 1 and 4 selected only item 4's second
        ' column remains, followed by " Dt. " and the invoice date.
        indexes = ListView2.SelectedIndices
        For Each tt In indexes
            ExSheet.Cells(3, 6) = ListView2.Items(tt).SubItems(1).Text & " Dt. " & inv_date
        Next

        ExSheet.Cells(5, 6) = odrno_dat

        '' Get Customer Location and address name

        txt_box.Text = rd.GetString(3)
        ' Consignee text goes to column 6 from row 11, one line per row.
        For temp_jj = 0 To txt_box.Lines.Length - 1
            ExSheet.Cells(11 + temp_jj, 6) = txt_box.Lines(temp_jj)
        Next

        ExSheet.Cells(14, 2) = rd.GetString(9)
        ExSheet.Cells(14, 4) = rd.GetString(10)
        ExSheet.Cells(18, 8) = remark
        ExSheet.Cells(16, 2) = rd.GetString(7)
        ExSheet.Cells(16, 4) = rd.GetString(8)
        ExSheet.Cells(18, 2) = rd.GetString(11)
        ExSheet.Cells(18, 4) = rd.GetString(12)
        ExSheet.Cells(20, 4) = rd.GetString(13)
        ExSheet.Cells(20, 2) = rd.GetString(14)
        ExSheet.Cells(21, 4) = rd.GetString(18)
        ' get shipment part 2

        txt_box.Text = rd.GetString(16)

        ' MySQL connections allow one open reader at a time, so each reader on con is closed
        ' before the next ExecuteReader; the nested rate and detail queries below run on con3 and
        ' con1 for the same reason.
        rd.Close()
        ReDim arrsiz(2000)

        ReDim sales_ord_arr(2000)
        ReDim arr_size(2000)
        j = 0

        country_rate = 0
        t_rate = 0
        import_piece = 0
        export_piece = 0
        k = 0

        ' Any code other than "M" or "F" is passed on unchanged.
        If Meter_feet = "M" Then
            Meter_feet = "Meter"
        ElseIf Meter_feet = "F" Then
            Meter_feet = "Feet"
        End If

        temp_tot_rate = 0

        ' Get quality
        data_query = "select distinct(quality) from packingdetail where packingListNo=@pac"
        cmd = New MySqlCommand(data_query, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        rdr_artz = cmd.ExecuteReader

        list_quality = New List(Of String)
        list_qua = New List(Of String)
        list_design = New List(Of String)
        sales_ord_list = New List(Of String)
        pcs_list = New List(Of String)
        While rdr_artz.Read = True
            list_quality.Add(rdr_artz.GetString(0))
        End While
        rdr_artz.Close()

        ' Produces two lists kept in step by index: if quality A has designs d1 and d2 and quality
        ' B has d3, list_qua is A, A, B and list_design is d1, d2, d3.
        For k = 0 To list_quality.Count - 1
            data_query = "select distinct(design) from packingdetail where packinglistno=@pac and quality=@quality"
            cmd = New MySqlCommand(data_query, con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", list_quality(k))
            Dim rd_design As MySqlDataReader = cmd.ExecuteReader
            While rd_design.Read = True
                list_qua.Add(list_quality(k))
                list_design.Add(rd_design.GetString(0))
            End While
            rd_design.Close()
        Next

        area_list = New List(Of String)
        item = 0
        sno = 0
        os_no = list_osno

        ' Each pass handles one quality/design pair, and its totals start at zero.
        For k = 0 To list_qua.Count - 1
            Dim total_design_area As Decimal = 0
            Dim total_pcs As Short = 0
            Dim size_code As String = ""
            total_design_area = 0
            total_pcs = 0
            Dim ct_rate_Check As Boolean = False

            ' With RadioButton10, this probe only records whether buyerrate has at least one row
            ' for the pair; ct_rate_Check then decides below between the buyer rate and a zero
            ' rate.
            If RadioButton10.Checked = True Then
                Try
                    con3.Open()
                    rate_query = "select rate from buyerrate where quality=@quality and design=@design"
                    cmd3 = New MySqlCommand(rate_query, con3)
                    cmd3.Parameters.AddWithValue("@quality", list_qua(k))
                    cmd3.Parameters.AddWithValue("@design", list_design(k))
                    rd_rate = cmd3.ExecuteReader
                    While rd_rate.Read = True
                        ct_rate_Check = True
                        Exit While
                    End While

                Catch ex As Exception

                Finally
                    If rd_rate IsNot Nothing Then rd_rate.Close()
                    con3.Close()
                End Try
            End If
            ' rdr_artz stays open on con for the whole size loop, while the rate and detail
            ' readers for each size use the other two connections.
            data_query = "select distinct(size)from packingdetail where packinglistno=@pac and quality=@quality and design=@design"
            cmd = New MySqlCommand(data_query, con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", list_qua(k))
            cmd.Parameters.AddWithValue("@design", list_design(k))
            rdr_artz = cmd.ExecuteReader
            Dim ct_rate As Decimal = 0
            While rdr_artz.Read = True
                ' Get design rate

                Try
                    con3.Open()

                    ' The first matching case wins. Buyer rates ignore size, RadioButton13 may
                    ' return several distinct rates, RadioButton12 reads sheetdetails by os_no,
                    ' and any other case takes the first packingdetail rate. Each of the four
                    ' texts uses only a subset of the parameters added below.
                    If RadioButton10.Checked = True And ct_rate_Check = True Then
                        rate_query = "select rate from buyerrate where quality=@quality and design=@design"
                    ElseIf RadioButton13.Checked = True Then
                        rate_query = "select distinct(rate) from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"
                    ElseIf RadioButton12.Checked = True Then
                        rate_query = "select rate from sheetdetails where osno=@osno and  quality=@quality and design=@design and siz=@size"
                    Else
                        rate_query = "select rate from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size limit 1"
                    End If
                    cmd3 = New MySqlCommand(rate_query, con3)
                    cmd3.Parameters.AddWithValue("@pac", Pac_No)
                    cmd3.Parameters.AddWithValue("@osno", os_no)
                    cmd3.Parameters.AddWithValue("@quality", list_qua(k))
                    cmd3.Parameters.AddWithValue("@design", list_design(k))
                    cmd3.Parameters.AddWithValue("@size", rdr_artz.GetString(0))
                    rd_rate = cmd3.ExecuteReader
                    ' Every row this reader returns writes its own sheet line, so two buyerrate
                    ' rows for a pair write each size twice.
                    While rd_rate.Read = True
                        ct_rate = 0
                        total_pcs = 0
                        Try
                            con1.Open()
                            ct_rate = 0
                            ' Only the buyerrate and sheetdetails rates are taken from this
                            ' reader; the string converts implicitly to Decimal.
                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Then
                                ct_rate = rd_rate.GetString(0)
                            End If
                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Or RadioButton11.Checked = True Then
                                query_dat = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size "

                            Else
                                query_dat = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"
                            End If
                            Dim row_area As Decimal = 0
                            cmd1 = New MySqlCommand(query_dat, con1)
                            cmd1.Parameters.AddWithValue("@pac", Pac_No)
                            cmd1.Parameters.AddWithValue("@quality", list_qua(k))
                            cmd1.Parameters.AddWithValue("@design", list_design(k))
                            cmd1.Parameters.AddWithValue("@size", rdr_artz.GetString(0))
                            rd2 = cmd1.ExecuteReader()
                            ' Piece counts come from column 7 and are summed per size, while size
                            ' code, description, shape and hsn keep the values of the last row
                            ' read.
                            While rd2.Read = True
                                '' Get Total Qty_pcs , Total area etc
                                size_code = rd2.GetString(4)
                                description_data = rd2.GetString(3)
                                valid_t = rd2.GetString(13)
                                shape = rd2.GetString(8)
                                total_pcs = total_pcs + CType(rd2.GetString(7), Double)
                                hsn = rd2.GetString(19)
                                calculateArea(size_code, Meter_feet)
                                ' Each row's area is rounded to two places before it is summed: a
                                ' cAREA of 2.3456 times 3 pieces gives 7.0368, which adds 7.04.
                                row_area = cAREA * CType(rd2.GetString(7), Double)

                                total_design_area = total_design_area + Format(row_area, "0.00")
                                ' With RadioButton13, each detail row replaces the rate, so the
                                ' last row's rate is used. RadioButton11, and RadioButton10 with
                                ' no buyer rate, always give 0.
                                If RadioButton13.Checked = True Then
                                    ct_rate = rd2.GetString(12)
                                ElseIf RadioButton11.Checked = True Then
                                    ct_rate = 0
                                ElseIf RadioButton10.Checked = True And ct_rate_Check = False Then
                                    ct_rate = 0
                                End If

                            End While
                            rd2.Close()
                            con1.Close()
                        Catch ex As Exception
                            If rd2 IsNot Nothing Then rd2.Close()
                            con1.Close()
                        End Try

                        pcs_list.Add(total_pcs)
                        'Add design in to excel file here

                        ExSheet.Cells(25 + sno, 2) = hsn
                        ExSheet.Cells(25 + sno, 3) = list_qua(k)
                        ExSheet.Cells(25 + sno, 4) = list_design(k) & " " & description_data
                        'Add size in to excel file here
                        ExSheet.Cells(25 + sno, 6) = rdr_artz.GetString(0)
                        'Add Total Qty pcs in to excel file here

                        ExSheet.Cells(25 + sno, 8) = total_pcs

                        ' item is the grand piece count later stored as @pcs.
                        item = item + total_pcs

                        calculateArea(size_code, Meter_feet)
                        ' add total quality_size_wise area
                        ExSheet.Cells(25 + sno, 9) = total_design_area

                        ExSheet.Cells(25 + sno, 10) = Format(ct_rate, "0.00")

                        ' Amount is rate times area, for example 12.50 × 7.04 = 88.00, and the
                        ' same product is added to tar_total_rate unrounded.
                        ExSheet.Cells(25 + sno, 11) = Format(ct_rate * total_design_area, "0.00")

                        tar_total_rate = tar_total_rate + total_design_area * ct_rate
                        total_area = total_area + total_design_area
                        area_list.Add(total_design_area)
                        sno = sno + 1

                        ' Reset so that a further rate row for the same size starts its area from
                        ' zero; total_pcs is reset at the top of the loop.
                        total_design_area = 0
                    End While
                    rd_rate.Close()

                Catch ex As Exception
                    ' A failure for one size shows its message and moves on to the next size, and
                    ' con3 is closed in every case.
                    MessageBox.Show(ex.Message)
                Finally
                    con3.Close()
                End Try

            End While
            rdr_artz.Close()

        Next

        amount_str = tar_total_rate

        Try
            con1.Open()

            ' Any existing invoice row for Inv_No blocks the insert, so running this again for the
            ' same invoice does not add a second row.
            If CheckBox5.Checked = True Then
                'Get Total baleno here
                Dim bale_no_int As Integer = 0
                Dim chk_bal_area As Boolean = False
                Try
                    data_query = "select distinct(area) from invoice where invoiceno=@inv "
                    cmd = New MySqlCommand(data_query, con)
                    cmd.Parameters.AddWithValue("@inv", Inv_No)
                    rdr_artz = cmd.ExecuteReader
                    While rdr_artz.Read = True
                        chk_bal_area = True
                        Exit While
                    End While
                    rdr_artz.Close()
                Catch ex As Exception
                    rdr_artz.Close()
                End Try
                If chk_bal_area = False Then
                    Try
                        ' The bale count is the number of distinct baleno values in the packing
                        ' list.
                        data_query = "select distinct(baleno) from packingdetail where packinglistno=@pac "
                        cmd = New MySqlCommand(data_query, con)
                        cmd.Parameters.AddWithValue("@pac", Pac_No)
                        rdr_artz = cmd.ExecuteReader
                        While rdr_artz.Read = True
                            bale_no_int = bale_no_int + 1
                        End While
                        rdr_artz.Close()
                    Catch ex As Exception
                        rdr_artz.Close()
                    End Try

                    ' Values are positional and match the table's column order, with a literal '-'
                    ' in the thirteenth column; numbers are passed as their string forms.
                    query_dat = "insert into invoice values(@inv,@pcs,@bales,@area,@amount,@buyer,@order,@text7,@text8,@text2,@text3,@text1,'-',@customer) "

                    cmd1 = New MySqlCommand(query_dat, con1)
                    cmd1.Parameters.AddWithValue("@inv", Inv_No)
                    cmd1.Parameters.AddWithValue("@pcs", CStr(item))
                    cmd1.Parameters.AddWithValue("@bales", CStr(bale_no_int))
                    cmd1.Parameters.AddWithValue("@area", CStr(total_area))
                    cmd1.Parameters.AddWithValue("@amount", CStr(tar_total_rate))
                    cmd1.Parameters.AddWithValue("@buyer", buyer_code)
                    cmd1.Parameters.AddWithValue("@order", odrno_dat)
                    cmd1.Parameters.AddWithValue("@text7", TextBox7.Text)
                    cmd1.Parameters.AddWithValue("@text8", TextBox8.Text)
                    cmd1.Parameters.AddWithValue("@text2", TextBox2.Text)
                    cmd1.Parameters.AddWithValue("@text3", TextBox3.Text)
                    cmd1.Parameters.AddWithValue("@text1", TextBox1.Text)
                    cmd1.Parameters.AddWithValue("@customer", customer_ord_no)
                    cmd1.ExecuteNonQuery()
                End If
            End If

            ' Any failure in this block closes con1, and the invoice row is then not recorded,
            ' with no message shown.
            con1.Close()
        Catch ex As Exception
            con1.Close()

        End Try

        ' Convert amount to text
        amount_str = tar_total_rate
        ' amount_str holds tar_total_rate in its default string form, which is what TextNumber
        ' receives.
        Tar_amt = TextNumber(amount_str)

        ExSheet.Cells(53, 3) = Tar_amt        'amount in word
        ExSheet.Cells(52, 3) = TextBox7.Text
        ExSheet.Cells(52, 5) = TextBox8.Text
        Try
            ' HH is the 24-hour clock, so a morning and an evening save get different names. If this save fails, a name
            ' from Pac_No and the date alone is tried. If that also fails, the workbook stays open
            ' unsaved.
            ExBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_Shp_" & Format(Date.Now, "HH_mm_ss_d_M_yyyy"))
        Catch ex As Exception
            Try
                ExBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_shp_" & Pac_No & "_" & Format(Date.Now, "d_M_yyyy"))
            Catch ex1 As Exception

            End Try
        End Try
        ' The workbook is not closed and Excel is not quit, so it stays open for the user after
        ' the three references go to releaseObject.
        Exobj.Application.Visible = True
        releaseObject(Exobj)
        releaseObject(ExBook)
        releaseObject(ExSheet)

    End Function
End Class
