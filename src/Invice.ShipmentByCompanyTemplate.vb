' Builds an Excel invoice for the packing list in Pac_No from a workbook template, and can also
' record a summary row in the invoice table. Header values come from packinggeneral and
' packinginfo. Invoice lines come from packingdetail, grouped by quality, design and size, and
' RadioButton10 to RadioButton13 pick where each line's rate comes from. The connection con must
' already be open, while con1 and con3 are opened and closed here and so must be closed on entry.
' The method also sets the shared fields Inv_No, odrno_dat and hsn, and relies on calculateArea
' setting cAREA.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function Shipment_qualty_design_Siz2()
        Dim cmd As New MySqlCommand
        Dim cmd2 As New MySqlCommand
        Dim scode As String
        Dim cmd5 As New MySqlCommand
        Dim str2 As String
        Dim area_total As Decimal
        ' The header row is read by column position: column 8 picks the template, 2 is the vehicle
        ' number, 3 goes to cell (3,12), 1 becomes Inv_No, 4 is the order date and 5 is the unit
        ' code.
        cmd = New MySqlCommand("select * from packinggeneral where packingListNo=@pac", con)
        cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
        Dim dr_pack As MySqlDataReader
        dr_pack = cmd.ExecuteReader
        Dim str1 As String = ""
        Dim vehi_nmber As String = ""
        Dim name2 As String = ""
        Dim unit As String
        ' The result of Read is not checked. A missing packinggeneral row, or a null in any column
        ' read below, throws before Excel starts and outside the Try, so the exception reaches the
        ' caller.
        dr_pack.Read()
        name2 = dr_pack.GetString(8)
        vehi_nmber = dr_pack.GetString(2)
        str1 = dr_pack.GetString(3)
        Inv_No = dr_pack.GetString(1)
        odrno_dat = dr_pack.GetString(4)
        unit = dr_pack.GetString(5)
        dr_pack.Close()
        ' From the Try below onward, any failure while building the sheet quits this Excel
        ' instance and releases it before the message is shown.
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        Try
        ' One specific company name selects INVOICE FORMATE.xlsx and any other name uses INVOICE
        ' FORMATE2.xlsx. Both templates need a sheet named Invoice.
        If name2 = "NORTHWIND TEXTILES" Then
            oBook = oExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\\INVOICE FORMATE.xlsx")
        Else
            oBook = oExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\\INVOICE FORMATE2.xlsx")
        End If
        oSheet1 = oBook.Worksheets("Invoice")
        cmd = New MySqlCommand("select * from packinginfo where packingListNo=@pac", con)
        cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        dr.Read()
        Dim str As String = ""
        Dim str4 As String
        ' Each packinginfo field is read in its own Try. A missing row or a null column then
        ' empties just that value instead of aborting the whole invoice.
        Try
            str = dr.GetString(4)
        Catch ex As Exception
            str = ""
        End Try
        Dim str8 As String
        Try
            str8 = dr.GetString(5)
        Catch ex As Exception
            str8 = ""
        End Try
        Dim add As String
        Try
            add = dr.GetString(15)
        Catch ex As Exception
            add = ""
        End Try
        Dim str5 As String
        Try
            str5 = dr.GetString(7)
        Catch ex As Exception
            str5 = ""
        End Try
        Dim dept As String
        Try
            dept = dr.GetString(5)
        Catch ex As Exception
            dept = ""
        End Try
        ' A throwaway multiline TextBox splits the remark from column 4 into lines. Line k goes to
        ' column B at row 12 + k, so a three-line remark fills B12 to B14.
        Dim TextBox10 As New TextBox()
        TextBox10.Multiline = True
        TextBox10.Text = str
        Dim k6 As Integer
        For k6 = 0 To TextBox10.Lines.Length - 1
            oSheet1.Cells(12 + k6, 2) = TextBox10.Lines(k6)
        Next
        Dim a As Integer = 0
        indexes = ListView2.SelectedIndices
        For Each index As Integer In indexes
            a = index
            '-------------------------osno no
            oSheet1.Cells(3, 9) = ListView2.Items(a).SubItems(1).Text
        Next
        ' Header cells take these values: (3,12) gets packinggeneral column 3 with a leading
        ' space, (3,9) the invoice number, and column J rows 5, 6, 8, 9 and 10 the vehicle number,
        ' order date and packinginfo columns 7, 15 and 5.
        oSheet1.Cells(3, 12) = " " & str1
        oSheet1.Cells(3, 9) = Inv_No
        oSheet1.Cells(5, 10) = vehi_nmber
        oSheet1.Cells(6, 10) = odrno_dat
        oSheet1.Cells(9, 10) = add
        oSheet1.Cells(8, 10) = str5
        oSheet1.Cells(10, 10) = dept
        ' HasRows and IsDBNull guard these reads, so an empty result or a null column gives an
        ' empty string rather than an exception.
        TextBox10.Text = If(dr.HasRows AndAlso Not dr.IsDBNull(3), dr.GetString(3), "")
        Dim k5 As Integer
        For k5 = 0 To TextBox10.Lines.Length - 1
        Next
        TextBox10.Text = If(dr.HasRows AndAlso Not dr.IsDBNull(16), dr.GetString(16), "")
        ' This reader must close before the next query, because con allows only one open reader at
        ' a time.
        dr.Close()
        Dim size_str As String
        Dim str_r(2000) As String
        Dim str_box(2000) As String
        Dim hsnArray(2000) As String
        Dim ttl_box As Integer = 0
        Dim RATE As Decimal = 0
        Dim ln As String
        Dim k8 As Integer = 0
        Dim total_pcs As Integer = 0
        Dim u_w As Integer = 0
        Dim gst As Decimal = 0
        Dim badhu_tl As Decimal
        Dim shape As String

        ' The unit code is turned into the word passed to calculateArea, and the row-22 column
        ' headers are set to match. Any value other than M, Meter, F or Feet passes through
        ' unchanged and leaves the template headers as they are.
        Select Case unit
            Case "M", "Meter"
                unit = "Meter"
                oSheet1.Cells(22, 9) = "in mtr"
                oSheet1.Cells(22, 11) = "sq.mtr"
                oSheet1.Cells(22, 12) = "sq.mtr"
            Case "F", "Feet"
                unit = "Feet"
                oSheet1.Cells(22, 9) = "in ft"
                oSheet1.Cells(22, 11) = "sq.ft"
                oSheet1.Cells(22, 12) = "sq.ft"

        End Select
        Dim sale_rate As Decimal = 0.0
        Dim dr8 As MySqlDataReader
        ' All distinct qualities are collected and the reader is closed before the design queries
        ' run, because those queries also use con.
        cmd = New MySqlCommand("select distinct(quality) from packingdetail where packingListNo=@pac", con)
        cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
        dr8 = cmd.ExecuteReader
        Dim qu_arry As New List(Of String)
        Dim quality_list As New List(Of String)
        Dim design_list As New List(Of String)
        Dim idx As Integer = 0
        Dim compareBox As New List(Of String)
        Dim pcs_list As New List(Of String)
        Dim samount As String

        Dim box As Integer = 0
        Dim drd As MySqlDataReader
        Dim os_no As String
        ' os_no feeds the @osno parameter, which only the sheetdetails rate query uses.
        os_no = list_osno
        While (dr8.Read)
            qu_arry.Add(dr8.GetString(0))
        End While
        dr8.Close()
        ' quality_list and design_list are parallel lists. Index i holds the quality and the design of the
        ' same pair, so they must always be added and read together.
        For idx = 0 To qu_arry.Count - 1

            ' A quality with no designs adds nothing to the parallel lists, so it produces no
            ' invoice lines.
            cmd = New MySqlCommand("select distinct(design) from packingdetail where packinglistno=@pac and quality=@quality", con)
            cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
            cmd.Parameters.AddWithValue("@quality", qu_arry(idx))
            dr8 = cmd.ExecuteReader
            While (dr8.Read)
                quality_list.Add(qu_arry(idx))
                design_list.Add(dr8.GetString(0))
            End While
            dr8.Close()
        Next

        Dim area_list As New List(Of String)
        Dim p2 As Integer = 0
        Dim k1 As Integer = 0
        Dim ttl_amt As Decimal
        Dim dr_size_rate As MySqlDataReader
        ' Each quality and design pair is handled in turn. k8 counts sheet lines across all pairs,
        ' so lines run down from row 23 without gaps.
        For idx = 0 To quality_list.Count - 1
            Dim diffamount As Decimal = 0
            Dim pcs As Int16 = 0
            Dim cmd_str9 As String
            Dim cmd_str10 As String
            Dim IsBuyerRateChange As String = ""
            Dim area As Decimal = 0
            Dim rate_found As Boolean = False
            ' In buyer-rate mode, a probe sets rate_found when buyerrate has any row for the pair.
            ' Errors in the probe are swallowed and leave rate_found False. The pair then uses the
            ' packingdetail rate query, and the row loop resets that rate to zero.
            If RadioButton10.Checked = True Then
                Try
                    ' con3 is opened separately because the size reader on con stays open while
                    ' rates are read. con1 does the same for packingdetail rows while dr_rate is
                    ' open on con3.
                    con3.Open()

                    cmd_str9 = "select rate from buyerrate where quality=@quality and design=@design"
                    cmd2 = New MySqlCommand(cmd_str9, con3)
                    cmd2.Parameters.AddWithValue("@quality", quality_list(idx))
                    cmd2.Parameters.AddWithValue("@design", design_list(idx))
                    dr_size_rate = cmd2.ExecuteReader
                    While dr_size_rate.Read
                        rate_found = True
                        Exit While
                    End While

                Catch ex As Exception

                Finally
                    dr_size_rate.Close()
                    con3.Close()
                End Try

            End If
            cmd = New MySqlCommand("select distinct(size)from packingdetail where packinglistno=@pac and quality=@quality and design=@design", con)
            cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
            cmd.Parameters.AddWithValue("@quality", quality_list(idx))
            cmd.Parameters.AddWithValue("@design", design_list(idx))
            dr8 = cmd.ExecuteReader
            Dim line_rate As Decimal = 0
            Dim dr_rate As MySqlDataReader
            While (dr8.Read)
                Try
                    con3.Open()

                    ' The rate source follows the radio buttons: buyerrate by quality and design,
                    ' the distinct packingdetail rates for the size, sheetdetails by os number and
                    ' size, or otherwise the first packingdetail rate for the size.
                    If RadioButton10.Checked = True And rate_found = True Then


                        cmd_str9 = "select rate from buyerrate where quality=@quality and design=@design"

                    ElseIf RadioButton13.Checked = True Then
                        cmd_str9 = "select distinct(rate) from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"

                    ElseIf RadioButton12.Checked = True Then
                        cmd_str9 = "select rate from sheetdetails where osno=@osno and  quality=@quality and design=@design and siz=@size"


                    Else
                        cmd_str9 = "select rate from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size limit 1"

                    End If

                    cmd2 = New MySqlCommand(cmd_str9, con3)
                    cmd2.Parameters.AddWithValue("@pac", If(Pac_No, ""))
                    cmd2.Parameters.AddWithValue("@osno", If(os_no, ""))
                    cmd2.Parameters.AddWithValue("@quality", quality_list(idx))
                    cmd2.Parameters.AddWithValue("@design", design_list(idx))
                    cmd2.Parameters.AddWithValue("@size", dr8.GetString(0))
                    ' One sheet line is written per row this rate query returns. A size whose rate
                    ' query returns nothing gets no line, and a size with several returned rates
                    ' gets several lines.
                    dr_rate = cmd2.ExecuteReader
                    While dr_rate.Read
                        ' line_rate and pcs are reset for each line, so nothing carries over from
                        ' the previous size or rate row.
                        line_rate = 0
                        pcs = 0
                        Dim drz As MySqlDataReader
                        Try
                            con1.Open()
                            line_rate = 0
                            ' line_rate is taken from the rate query only in buyer-rate and sheet
                            ' modes. Inside the row loop RadioButton13 replaces it with each row's
                            ' column 12, so the last row wins. RadioButton11, and RadioButton10
                            ' without a buyer rate, leave it at zero.
                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Then
                                line_rate = CDec(dr_rate.GetString(0))
                            End If

                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Or RadioButton11.Checked = True Then

                                cmd_str10 = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size "


                            Else
                                cmd_str10 = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size"

                            End If

                            size_str = ""
                            Dim row_area As Decimal = 0.0
                            cmd2 = New MySqlCommand(cmd_str10, con1)
                            cmd2.Parameters.AddWithValue("@pac", If(Pac_No, ""))
                            cmd2.Parameters.AddWithValue("@quality", quality_list(idx))
                            cmd2.Parameters.AddWithValue("@design", design_list(idx))
                            cmd2.Parameters.AddWithValue("@size", dr8.GetString(0))
                            drz = cmd2.ExecuteReader
                            ' Per packing row, column 7 is the piece count. calculateArea sets
                            ' cAREA for size_str in unit, and the row area is cAREA times
                            ' pieces rounded to two decimals. For example, cAREA 2.25 with 4
                            ' pieces adds 9.00 to area.
                            While drz.Read
                                size_str = drz.GetString(4)
                                scode = drz.GetString(3)
                                compareBox.Add(drz.GetString(13)) 'group value
                                shape = drz.GetString(8)
                                ' pcs is an Int16, so pieces that add up past 32767 overflow, and
                                ' a non-numeric piece count also throws. Either exception is
                                ' rethrown through both catches and ends in the outer handler that
                                ' quits Excel.
                                pcs += CDbl(drz.GetString(7))
                                ' hsn, scode and size_str keep the last row's values, so if rows
                                ' of one size differ, the line shows the values from the last row.
                                hsn = drz.GetString(19) 'hsn
                                TORVAVIK.components.calculateArea(size_str, unit)
                                row_area = cAREA * CDbl(drz.GetString(7))
                                ' Format returns text that is converted back to Decimal, so area
                                ' is a sum of rounded rows. For example, two rows of 1.234 give
                                ' 2.46, not the 2.47 that rounding the total would give.
                                area += Format(row_area, "0.00")
                                If RadioButton13.Checked = True Then
                                    line_rate = CDec(drz.GetString(12))
                                ElseIf RadioButton11.Checked = True Then
                                    line_rate = 0
                                ElseIf RadioButton10.Checked = True AndAlso rate_found = False Then
                                    line_rate = 0
                                End If
                            End While
                            drz.Close()
                            con1.Close()
                        Catch ex As Exception
                            ' Closing the reader and con1 before rethrowing leaves con1 closed, so
                            ' its next Open does not fail on an already open connection.
                            If drz IsNot Nothing Then drz.Close()
                            con1.Close()
                            Throw
                        End Try
                        diffamount = 0
                        pcs_list.Add(pcs)


                        oSheet1.Cells(23 + k8, 2) = hsn
                        oSheet1.Cells(23 + k8, 3) = quality_list(idx)
                        oSheet1.Cells(23 + k8, 5) = design_list(idx)
                        oSheet1.Cells(23 + k8, 7) = scode
                        oSheet1.Cells(23 + k8, 9) = dr8.GetString(0)

                        oSheet1.Cells(23 + k8, 10) = pcs
                        total_pcs = total_pcs + pcs
                        'total mtr/feet
                        TORVAVIK.components.calculateArea(size_str, unit)
                        oSheet1.Cells(23 + k8, 11) = area
                        oSheet1.Cells(23 + k8, 12) = Format(line_rate, "0.00")
                        ' Line amount is rate times area, e.g. 12.50 x 9.00 = 112.50.
                        oSheet1.Cells(23 + k8, 13) = Format(line_rate * area, "0.00")
                        ' The running total adds the unrounded product, while column M shows it
                        ' rounded. The sum of column M can therefore differ from ttl_amt by
                        ' rounding.
                        ttl_amt = ttl_amt + (area * line_rate)

                        area_total = area_total + area
                        area_list.Add(area)
                        k8 = k8 + 1
                        ' area is zeroed so the next line starts fresh, while area_total keeps the
                        ' running sum for the invoice record.
                        area = 0

                    End While
                    dr_rate.Close()

                Catch ex As Exception
                    ' Closing the size reader before rethrowing frees con. The Finally then closes
                    ' con3 whether or not a failure happened.
                    dr8.Close()
                    Throw
                Finally
                    con3.Close()
                End Try
            End While
            dr8.Close()

        Next
        samount = ttl_amt
        Try
            Dim dr2 As MySqlDataReader
            ' con1 is opened for the insert. The existence and bale checks run on con, which is
            ' free again now that every reader on it is closed.
            con1.Open()

            ' With CheckBox5 checked, a summary row is inserted only if invoice has no row for
            ' Inv_No yet, so running this twice for one invoice records it once. If the check
            ' query fails, chk_area stays False and the insert is still attempted.
            If CheckBox5.Checked = True Then
                Dim bale_count As Integer = 0
                Dim chk_area As Boolean = False
                Try
                    cmd = New MySqlCommand("select distinct(area) from invoice where invoiceno=@inv ", con)
                    cmd.Parameters.AddWithValue("@inv", If(Inv_No, ""))
                    dr2 = cmd.ExecuteReader
                    While dr2.Read
                        chk_area = True
                        Exit While
                    End While
                    dr2.Close()
                Catch ex As Exception
                    dr2.Close()
                End Try
                If chk_area = False Then

                    Try
                        ' bale_count is the number of distinct bale numbers in the packing list.
                        ' For example, bales 1, 1 and 2 count as 2.
                        cmd = New MySqlCommand("select distinct(baleno) from packingdetail where packinglistno=@pac ", con)
                        cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
                        dr2 = cmd.ExecuteReader
                        While dr2.Read
                            bale_count += 1
                        End While
                        dr2.Close()
                    Catch ex As Exception
                        dr2.Close()
                    End Try


                    ' The insert gives values by position, so their order must match the invoice
                    ' table's column order. The totals are stored as strings built from the sums
                    ' above, and the remark is packinginfo column 4.
                    cmd2 = New MySqlCommand("insert into invoice values(@inv,@box,@bales,@area,@amount,@buyer,@orderdate,@text7,@text8,@text2,@text3,@text1,'-',@remark) ", con1)
                    cmd2.Parameters.AddWithValue("@inv", If(Inv_No, ""))
                    cmd2.Parameters.AddWithValue("@box", CStr(total_pcs))
                    cmd2.Parameters.AddWithValue("@bales", CStr(bale_count))
                    cmd2.Parameters.AddWithValue("@area", CStr(area_total))
                    cmd2.Parameters.AddWithValue("@amount", CStr(ttl_amt))
                    cmd2.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
                    cmd2.Parameters.AddWithValue("@orderdate", If(odrno_dat, ""))
                    cmd2.Parameters.AddWithValue("@text7", TextBox7.Text)
                    cmd2.Parameters.AddWithValue("@text8", TextBox8.Text)
                    cmd2.Parameters.AddWithValue("@text2", TextBox2.Text)
                    cmd2.Parameters.AddWithValue("@text3", TextBox3.Text)
                    cmd2.Parameters.AddWithValue("@text1", TextBox1.Text)
                    cmd2.Parameters.AddWithValue("@remark", If(str, ""))
                    cmd2.ExecuteNonQuery()


                End If
            End If
            con1.Close()
        Catch ex As Exception
            ' A failure while recording only shows a message. The sheet is still finished and
            ' saved.
            con1.Close()
            MessageBox.Show("The invoice could not be recorded: " & ex.Message)
        End Try

        samount = ttl_amt
        Dim pp As String
        ' TextNumber receives the total amount as text and its result goes to (65,2). TextBox7 and
        ' TextBox8 fill (64,12) and (65,12), the same values stored in the invoice row.
        pp = TORVAVIK.components.TextNumber(samount)
        oSheet1.Cells(64, 12) = TextBox7.Text
        oSheet1.Cells(65, 2) = pp
        oSheet1.Cells(65, 12) = TextBox8.Text
        Catch exBuild As Exception
            ' With DisplayAlerts off, Quit closes the unsaved template without a prompt. Exit
            ' Function skips saving, so nothing is written to XL_report.
            oExcel.DisplayAlerts = False
            oExcel.Quit()
            releaseObject(oExcel)
            MessageBox.Show(exBuild.Message)
            Exit Function
        End Try

        oExcel.Visible = True
        Try
            ' The file name is built from the current hour, minute, second, day, month and year.
            ' If that save fails, a second name with the packing number and date is tried. If that
            ' also fails, the workbook stays open unsaved.
            oBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_Shp_" & Format(DateTime.Now, "HH_mm_ss_d_M_yyyy"))
        Catch ex As Exception
            Try
                oBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_shp_" & Pac_No & "_" & Format(DateTime.Now, "d_M_yyyy"))
            Catch ex2 As Exception

            End Try

        End Try


        oExcel.Visible = True

        ' Excel is not quit on this path: the visible workbook stays open for the user, and only
        ' the references are passed to releaseObject.
        releaseObject(oExcel)
        releaseObject(oBook)
        releaseObject(oSheet1)

    End Function

End Class
