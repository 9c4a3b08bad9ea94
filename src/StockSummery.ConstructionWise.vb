' Builds a stock summary per grade for the report viewer. For each grade picked by the grade and
' quality filters, it collects that grade's qualities and tallies three counts: opening and
' received stock from finished stock, and sold quantity from packing lists. It also sums a stock
' value as purchase area times rate. Nested reads use separate connections (con for grades, con1
' and con3 for lookups inside con2 and con5 loops), because a MySQL connection carries only one
' open reader at a time. Each quality's counts roll up into one StockSummeryClass row per grade,
' and the list is bound to BindingSource before the report refreshes.
Imports MySql.Data.MySqlClient
Partial Public Class StockSummery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads ComboBox1 (quality), cmbgrade (grade), chk_date with datefrom/dateto, and chkAllStock
    ''' throughout. con is never opened here, so it must already be open when this is called.
    ''' </summary>
    Public Function load_Data_SummeryWise()

        ' Cleared first so a failed or empty run doesn't leave the previous report on screen.
        ReportViewer1.Clear()

        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader

        Dim pur_cmd As MySqlCommand
        Dim pur_reader As MySqlDataReader

        Dim salecmd As MySqlCommand
        Dim s_read As MySqlDataReader

        Dim printClass As New List(Of StockSummeryClass)
        Dim qlty_array As New List(Of String)
        Dim design_array As New List(Of String)

        ' Two spellings of the 1 April that starts the current April-to-March year, zero-padded and plain (for 2024:
        ' "01/04/2024" and "1/4/2024"). A received date that equals either one exactly counts as
        ' opening stock, and any other date counts as received.
        Dim yearStart As Integer = If(Date.Today.Month < 4, Date.Today.Year - 1, Date.Today.Year)
        Dim date1 As String = "01/04/" & yearStart.ToString("0000")
        Dim date2 As String = "1/4/" & yearStart.ToString("0000")

        Dim i As Integer = 0
        Dim c As Integer = 0
        Dim sql As String
        Dim pur_sql As String
        Dim sql_com As String
        Dim salesqty As String

        Dim k As Integer = 0

        ' With no filters every grade is listed. With both set, the grade must also carry the
        ' chosen quality. Otherwise only the grade text filters, so a quality chosen without a
        ' grade is matched against an empty grade.
        If ComboBox1.Text = "" And cmbgrade.Text = "" Then
            sql_com = "select distinct(grade) from grade order by grade "
        ElseIf ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
            sql_com = "select distinct(grade) from grade where grade=@grade and quality=@quality order by quality "
        Else
            sql_com = "select distinct(grade) from grade where grade=@grade order by quality"
        End If

        Dim com As New MySqlCommand(sql_com, con)
        com.Parameters.AddWithValue("@grade", cmbgrade.Text)
        com.Parameters.AddWithValue("@quality", ComboBox1.Text)
        ' Holds con's reader open for the whole loop, which is why every lookup below runs on
        ' another connection.
        Using read As MySqlDataReader = com.ExecuteReader

        While (read.Read = True)
            design_array.Clear()
            qlty_array.Clear()
            Dim grade_val As String
            ' When both filters are set, the quality query is pinned to the chosen grade and
            ' quality, so at most one quality comes back for this grade.
            If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                sql = "select distinct(quality) from grade where grade=@grade and quality=@quality order by quality "
                grade_val = cmbgrade.Text
            Else
                sql = "select distinct(quality) from grade where grade=@grade order by quality"
                grade_val = read.GetString(0)
            End If
            ' con1 is opened and closed within each grade pass. Opening it while still open would
            ' throw on the next pass.
            con1.Open()

            cmd = New MySqlCommand(sql, con1)
            cmd.Parameters.AddWithValue("@grade", grade_val)
            cmd.Parameters.AddWithValue("@quality", ComboBox1.Text)
            reader = cmd.ExecuteReader

            While (reader.Read = True)
                qlty_array.Add(reader.GetString(0))
                If ComboBox1.Text <> "" And cmbgrade.Text <> "" Then
                    design_array.Add(cmbgrade.Text)
                Else
                    design_array.Add(read.GetString(0))
                End If
            End While

            reader.Close()
            con1.Close()



            ' Totals for the current grade. Declared with initialisers inside the loop, so they
            ' restart at zero for each grade.
            Dim calinstk As Integer = 0
            Dim calpurchs As Integer = 0
            Dim calsold As Integer = 0
            Dim calstkval As Integer = 0
            Dim sale_qnty As Decimal = 0
            Dim Str_Value As Decimal = 0

            For i = 0 To qlty_array.Count - 1 Step 1
                Dim instk As Integer = 0
                Dim purchas As Integer = 0
                Dim sold As Integer = 0
                Dim pur_qnty As Decimal = 0
                Dim calsale As Integer

                con1.Open()
                ' Unchecked, only rows flagged instock = '1' count. Checked, every row of the
                ' quality counts, including ones already out of stock.
                If chkAllStock.Checked = False Then
                    sql = "select * from finishedstock where quality=@quality and instock ='1'"
                Else
                    sql = "select * from finishedstock where quality=@quality"
                End If

                cmd = New MySqlCommand(sql, con1)
                cmd.Parameters.AddWithValue("@quality", qlty_array(i))
                reader = cmd.ExecuteReader
                While (reader.Read = True)
                    ' Column 11 is the received date. In date mode it must pass CheckGreaterMonth
                    ' against both ends of the chosen range before it counts.
                    If chk_date.Checked = True Then
                        If CheckGreaterMonth(datefrom.Text, reader.GetValue(11)) = True And CheckGreaterMonth(reader.GetValue(11), dateto.Text) = True Then
                            If reader.GetString(11) = date1 Or reader.GetString(11) = date2 Then
                                instk = instk + 1
                            Else
                                purchas = purchas + 1
                            End If
                        End If
                    Else
                        ' Without a date range, rows are tested with CheckGreaterMonth against the
                        ' year start date1 instead.
                        If CheckGreaterMonth(date1, reader.GetString(11)) = True Then
                            If reader.GetString(11) = date1 Or reader.GetString(11) = date2 Then
                                instk = instk + 1
                            Else
                                purchas = purchas + 1
                            End If
                        End If
                    End If
                End While
                reader.Close()
                con1.Close()

                ' con2 carries the packing rows because con1 is reopened for each row's
                ' packing-list lookup inside this loop.
                con2.Open()
                sql = "select * from packingdetail where Quality=@quality"
                cmd = New MySqlCommand(sql, con2)
                cmd.Parameters.AddWithValue("@quality", qlty_array(i))
                reader = cmd.ExecuteReader

                While (reader.Read = True)
                    Dim salequa As String = ""
                    Try
                        con1.Open()
                        pur_sql = "select packingdate from packinggeneral where PackingListNo=@packno"
                        pur_cmd = New MySqlCommand(pur_sql, con1)
                        ' Column 14 is the packing list number used to find the packing date.
                        pur_cmd.Parameters.AddWithValue("@packno", reader.GetString(14))
                        pur_reader = pur_cmd.ExecuteReader

                        ' salequa keeps the last packing date that passes the filter. If none
                        ' passes, it stays empty and this packing row adds nothing to sold.
                        While (pur_reader.Read = True)
                            If chk_date.Checked = True Then
                                If CheckGreaterMonth(datefrom.Text, pur_reader.GetString(0)) = True And CheckGreaterMonth(pur_reader.GetString(0), dateto.Text) = True Then
                                    salequa = pur_reader.GetString(0)
                                End If
                            Else
                                salequa = pur_reader.GetString(0)
                            End If

                        End While
                        pur_reader.Close()
                        con1.Close()
                    Catch ex As Exception
                        If pur_reader IsNot Nothing Then pur_reader.Close()
                        con1.Close()
                    End Try

                    If salequa <> "" Then
                        If chk_date.Checked = True Then
                            If CheckGreaterMonth(datefrom.Text, salequa) = True And CheckGreaterMonth(salequa, dateto.Text) = True Then

                                ' Column 7 is the packed quantity, converted implicitly from text,
                                ' so it must hold a whole number.
                                sold = sold + reader.GetString(7)
                            End If
                        Else
                            ' Without a date range, a sale counts only when its packing date
                            ' passes CheckGreaterMonth against the year start.
                            If CheckGreaterMonth(date1, salequa) = True Then
                                sold = sold + reader.GetString(7)
                            End If
                        End If
                    End If

                End While
                reader.Close()
                con2.Close()

                calsale = 0
                con5.Open()
                Try
                    If chkAllStock.Checked = False Then
                        salesqty = "select * from finishedstock where quality=@quality and instock ='1' "
                    Else
                        salesqty = "select * from finishedstock where quality=@quality "
                    End If


                    salecmd = New MySqlCommand(salesqty, con5)
                    salecmd.Parameters.AddWithValue("@quality", qlty_array(i))
                    s_read = salecmd.ExecuteReader
                    While (s_read.Read = True)

                        ' cArea is reset so that a row calculateArea doesn't set leaves zero
                        ' rather than the previous row's area.
                        cArea = 0
                        Dim calUnit As String
                        If chk_date.Checked = True Then
                            If CheckGreaterMonth(datefrom.Text, s_read.GetString(11)) = True And CheckGreaterMonth(s_read.GetString(11), dateto.Text) = True Then

                            Else
                                ' Rows outside the chosen range are skipped before any area is
                                ' calculated.
                                Continue While
                            End If
                        End If
                        calUnit = s_read.GetString(8)
                        calUnit = calUnit.Trim()

                        ' Single-letter unit codes are expanded to the unit names passed to
                        ' calculateArea. Any other code is passed on unchanged after trimming.
                        If calUnit = "M" Then
                            calUnit = "Meter"
                        ElseIf calUnit = "F" Then
                            calUnit = "Feet"
                        ElseIf calUnit = "I" Then
                            calUnit = "Inch"
                        ElseIf calUnit = "Y" Then
                            calUnit = "Yard"
                        ElseIf calUnit = "P" Then
                            calUnit = "Piece"
                        End If
                        ' Column 4 holds the measurement that calculateArea turns into cArea with
                        ' the expanded unit.
                        calculateArea(s_read.GetString(4), calUnit)

                    End While
                    s_read.Close()
                    con5.Close()


                Catch ex As Exception
                    s_read.Close()
                    con5.Close()
                End Try
                con5.Open()
                Try
                    If chkAllStock.Checked = False Then
                        ' DISTINCT applies to the pair (baleno, recdat), so a bale is visited once
                        ' for each distinct received date it has.
                        salesqty = "select distinct(baleno),recdat from finishedstock where quality=@quality and instock =1"
                    Else
                        salesqty = "select distinct(baleno),recdat from finishedstock where quality=@quality"
                    End If
                    salecmd = New MySqlCommand(salesqty, con5)
                    salecmd.Parameters.AddWithValue("@quality", qlty_array(i))
                    s_read = salecmd.ExecuteReader
                    While (s_read.Read = True)
                        ' con3 is opened per bale because con5 is busy with the bale reader.
                        con3.Open()
                        pur_sql = "select * from purchase where baleno=@baleno"
                        pur_cmd = New MySqlCommand(pur_sql, con3)
                        pur_cmd.Parameters.AddWithValue("@baleno", s_read.GetString(0))
                        pur_reader = pur_cmd.ExecuteReader
                        ' Finally closes the reader and con3 for every bale, even when a row
                        ' throws, so the next bale can open con3 again. A row that throws is
                        ' skipped and the remaining rows of that bale are still read.
                        Try
                            While (pur_reader.Read = True)
                                Try
                                cArea = 0

                                If chk_date.Checked = True Then
                                    ' Column 1 of purchase is the date tested against the chosen
                                    ' range. Rows outside it are skipped and add no value.
                                    If CheckGreaterMonth(datefrom.Text, pur_reader.GetString(1)) = True And CheckGreaterMonth(pur_reader.GetString(1), dateto.Text) = True Then

                                    Else
                                        Continue While
                                    End If
                                End If
                                Dim calUnit = pur_reader.GetString(10)
                                calUnit = calUnit.Trim()

                                If calUnit = "M" Then
                                    calUnit = "Meter"
                                ElseIf calUnit = "F" Then
                                    calUnit = "Feet"
                                ElseIf calUnit = "I" Then
                                    calUnit = "Inch"
                                ElseIf calUnit = "Y" Then
                                    calUnit = "Yard"
                                ElseIf calUnit = "P" Then
                                    calUnit = "Piece"
                                End If
                                ' Column 7 is the measurement and column 10 the unit code, mapped
                                ' the same way as for finished stock.
                                calculateArea(pur_reader.GetString(7), calUnit)

                                ' Column 9 is converted implicitly to Decimal as the per-area
                                ' rate. For example, cArea 12.5 at rate 40 adds 500 to Str_Value,
                                ' which accumulates across every quality of the grade.
                                Dim str As Decimal = pur_reader.GetString(9)
                                Str_Value = Str_Value + (cArea * str)

                                Catch rowEx As Exception
                                End Try
                            End While
                        Catch ex As Exception
                        Finally
                            pur_reader.Close()
                            con3.Close()
                        End Try

                    End While
                    s_read.Close()
                    con5.Close()
                Catch ex As Exception
                    con3.Close()
                    s_read.Close()
                    con5.Close()
                End Try

                ' Per-quality counts are folded into the grade totals before the next quality
                ' resets them.
                calinstk = calinstk + instk
                calpurchs = calpurchs + purchas
                calsold = calsold + sold

            Next

            ' c numbers the report rows 1, 2, 3… in grade order, and that serial is stored in
            ' Qlty.
            c = c + 1

            Dim good As New StockSummeryClass

            good.Companynm = CompanyNam
            good.Companyad = CompanyAddress1
            good.Qlty = c
            ' Design holds the grade name from the outer reader, not a quality.
            good.Design = read.GetString(0)
            good.Opstock = calinstk
            good.Purqnty = calpurchs
            good.SaleQnty = calsold
            ' With all stock counted, produced is opening plus received. With current stock only,
            ' sold is added back. For example, opening 5, received 3, sold 2 gives 8 for all stock
            ' and 10 for current stock. The closing figures below give 6 and 8.
            If chkAllStock.Checked = True Then
                good.ProdQnty = calinstk + calpurchs
            Else
                good.ProdQnty = calinstk + calpurchs + calsold
            End If
            ' Closing stock is opening plus received. When all stock is counted, sold is subtracted.
            If chkAllStock.Checked = True Then
                good.CloseStock = calinstk + calpurchs - calsold
            Else
                good.CloseStock = calinstk + calpurchs
            End If
            ' Convert.ToInt32 on a Decimal rounds to the nearest whole number, with halves going
            ' to the even neighbour: 12.5 becomes 12 and 13.5 becomes 14.
            good.StockVal = Convert.ToInt32(Str_Value)
            ' Companyad carries the report header as semicolon-separated parts: address, title
            ' with filter and dates, and, outside date mode, the serial-number caption.
            If chk_date.Checked = True Then
                If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                    good.Companyad = CompanyAddress1 & ";Class Wise Stock Summery" & If(chkAllStock.Checked, "(of All Stock)", "(of Current Stock)") & "  Date From : " & datefrom.Text & " To : " & dateto.Text & ""
                Else
                    good.Companyad = CompanyAddress1 & ";Class Wise Stock Summery Of Grade " & cmbgrade.Text & If(chkAllStock.Checked, "( of All Stock)", "( of Current Stock)") & "    Date From : " & datefrom.Text & " To : " & dateto.Text & ""
                End If
            Else
                If ComboBox1.Text = "" And cmbgrade.Text = "" Then
                    If chkAllStock.Checked = True Then
                        good.Companyad = CompanyAddress1 & ";Class Wise Stock Summery(of All Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."
                    Else
                        good.Companyad = CompanyAddress1 & ";Class Wise Stock Summery(All of Current Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."
                    End If
                Else
                    If chkAllStock.Checked = True Then
                        good.Companyad = CompanyAddress1 & ";Class Wise Stock Summery Of Grade " & cmbgrade.Text & "  (All Stock)   Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."
                    Else
                        good.Companyad = CompanyAddress1 & ";Class Wise Stock Summery Of Grade " & cmbgrade.Text & "  (Current Stock)    Date : " & Format(Date.Today, "dd/MM/yyyy") & ";S. No."
                    End If
                End If

            End If
            ' One row is added per grade returned by the outer query, even when all its counts are
            ' zero.
            printClass.Add(good)

            k = k + 1

        End While

        End Using
        con1.Close()


        ' Binding the finished list and then refreshing makes the viewer render all grade rows at
        ' once.
        BindingSource.DataSource = printClass
        ReportViewer1.RefreshReport()

    End Function


End Class
