' Builds an invoice in an Excel workbook from the MySQL packing-list data for Pac_No. The user
' first picks the fixed template or the second template. Header cells are filled from
' packinggeneral and packinginfo. packingdetail is then narrowed into distinct quality, design,
' color and shape combinations held in parallel lists, and each size of each combination is priced
' according to the checked radio button. Each priced size becomes a row of pieces, area, rate and
' amount, and the running totals feed an optional insert into the invoice table, the amount in
' words and the footer before the workbook is saved.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Invice
    Inherits Form

    ''' <summary>
    ''' Only one open reader is allowed per MySQL connection, so the size reader on con stays open
    ''' while the rate queries run on con3 and the piece queries run on con1. Every reader on con
    ''' must be closed before the next command runs on con.
    ''' </summary>
    Public Function all()
        Dim t_design As String
        Dim t_desc As String
        Dim t_mk As String
        Dim es As String
        Dim shape As String
        ' inv_area sums every written line area across the whole invoice and goes into the invoice
        ' insert as @area.
        Dim inv_area As Decimal = 0

        Dim XlObj As New Excel.Application
        Dim XlBook As Excel.Workbook
        Dim XlSheet As Excel.Worksheet
        Dim reader As MySqlDataReader
        Dim cmdchk As New MySqlCommand
        Dim cmd5 As New MySqlCommand
        Dim cmd13 As New MySqlCommand


        Dim unit As String
        Dim result As MsgBoxResult

        ' The answer is kept in result and used again later. Yes puts the words and weights in
        ' fixed cells, while No writes a totals footer below the rows and is the only case that
        ' adds to totPcs and totArea.
        result = MsgBox("Print Invoice in Fixed Type?", MsgBoxStyle.YesNo)

        If result = MsgBoxResult.Yes Then
            XlBook = XlObj.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\\invoicemc.xls")
        Else
            XlBook = XlObj.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\\invoicemc_2.xls")

        End If
        XlSheet = XlBook.Worksheets("sheet1")
        ' Excel is shown before any cell is written, so the user watches the sheet fill in.
        XlObj.Application.Visible = True

        cmdchk = New MySqlCommand("select * from packinggeneral where packingListNo=@pno", con)
        cmdchk.Parameters.AddWithValue("@pno", Pac_No)
        Dim readerGen As MySqlDataReader = cmdchk.ExecuteReader
        Dim invdate As String = ""
        ' The result of Read is not checked. If there is no packinggeneral row, or column 6 or 7
        ' cannot be read as text, the catch writes default price-basis and currency labels into
        ' H23 and I23, and invdate stays empty.
        readerGen.Read()
        Try
            XlSheet.Cells(23, 8) = readerGen.GetString(6)
            XlSheet.Cells(23, 9) = readerGen.GetString(7)
            invdate = readerGen.GetString(3)
        Catch ex As Exception
            XlSheet.Cells(23, 8) = "F.O.B.per sq."
            XlSheet.Cells(23, 9) = " EURO"
        End Try
        ' unit taken here is only a starting value; every packingdetail row read later overwrites
        ' it.
        If readerGen.HasRows AndAlso Not readerGen.IsDBNull(5) Then
            unit = readerGen.GetString(5)
        End If
        readerGen.Close()

        cmdchk = New MySqlCommand("select * from packinginfo where packingListNo=@pno", con)
        cmdchk.Parameters.AddWithValue("@pno", Pac_No)
        Dim readerInfo As MySqlDataReader = cmdchk.ExecuteReader
        readerInfo.Read()
        ' packinginfo columns are read by position, so these indexes depend on the table's column
        ' order. A null in any of these columns makes GetString raise, and nothing here catches
        ' it.
        Dim consignee As String = readerInfo.GetString(4)
        Dim notify As String = readerInfo.GetString(5)
        Dim portinfo As String = readerInfo.GetString(15)
        ' The multiline TextBox is used only to split stored text into its Lines. Each line goes
        ' one row lower, so a consignee of three lines fills B8, B9 and B10.
        Dim txt As New TextBox
        txt.Multiline = True
        txt.Text = consignee
        Dim ln As Integer
        For ln = 0 To txt.Lines.Length - 1
            XlSheet.Cells(8 + ln, 2) = txt.Lines(ln)
        Next
        txt.Text = readerInfo.GetString(2)
        For ln = 0 To txt.Lines.Length - 1
            XlSheet.Cells(3 + ln, 2) = txt.Lines(ln)
        Next
        ' F3 joins the invoice number with the date read from packinggeneral column 3, which is
        ' empty if that read failed.
        XlSheet.Cells(3, 6) = Inv_No & "  Dt: " & invdate
        XlSheet.Cells(5, 6) = odrno_dat
        txt.Text = readerInfo.GetString(3)
        For ln = 0 To txt.Lines.Length - 1
            XlSheet.Cells(7 + ln, 6) = txt.Lines(ln)
        Next
        XlSheet.Cells(9, 9) = readerInfo.GetString(9)
        XlSheet.Cells(10, 9) = readerInfo.GetString(10)
        XlSheet.Cells(12, 6) = readerInfo.GetString(15)
        XlSheet.Cells(13, 2) = readerInfo.GetString(7)
        XlSheet.Cells(13, 4) = readerInfo.GetString(8)
        XlSheet.Cells(15, 2) = readerInfo.GetString(11)
        XlSheet.Cells(15, 4) = readerInfo.GetString(12)
        XlSheet.Cells(17, 2) = readerInfo.GetString(13)
        XlSheet.Cells(17, 4) = readerInfo.GetString(14)
        txt.Text = readerInfo.GetString(16)
        For ln = 0 To txt.Lines.Length - 1
            XlSheet.Cells(19 + ln, 2) = txt.Lines(ln)
        Next
        txt.Text = readerInfo.GetString(17)
        For ln = 0 To txt.Lines.Length - 1
            XlSheet.Cells(19 + ln, 3) = txt.Lines(ln)
        Next
        txt.Text = readerInfo.GetString(18)
        For ln = 0 To txt.Lines.Length - 1
            XlSheet.Cells(19 + ln, 5) = txt.Lines(ln)
        Next
        readerInfo.Close()

        Dim fabric(2000) As String
        Dim unitcode(2000) As String
        Dim mrss(2000) As String


        Dim quant As Integer = 0
        Dim t_rate As Decimal = 0
        Dim rates As Decimal = 0
        Dim crow As Integer = 0
        Dim rw As Integer = 0
        Dim idx As Integer = 0
        Dim quality As Decimal = 0
        Dim reader1 As MySqlDataReader
        Dim reader13 As MySqlDataReader
        Dim reader53 As MySqlDataReader
        Dim reader2 As MySqlDataReader
        Dim reader3 As MySqlDataReader
        Dim quality3 As New List(Of String)
        Dim quality4 As New List(Of String)
        Dim design3 As New List(Of String)
        Dim design4 As New List(Of String)
        Dim shape4 As New List(Of String)
        Dim pcs As New List(Of String)
        Dim color3 As New List(Of String)
        Dim color54 As New List(Of String)
        Dim shape44 As New List(Of String)

        ' osno5 is used only by the sheetdetails rate query chosen with RadioButton12.
        Dim osno5 As String = list_osno
        ' Combinations are built in stages of parallel lists that share an index. With qualities A
        ' and B, where A has designs D1 and D2 and B has D3, the design stage gives quality4 = A,
        ' A, B and design3 = D1, D2, D3. The color and shape stages then repeat this expansion in
        ' the same way.
        cmdchk = New MySqlCommand("select distinct(quality) from packingdetail where packingListNo=@pno order by quality", con)
        cmdchk.Parameters.AddWithValue("@pno", Pac_No)
        reader3 = cmdchk.ExecuteReader
        While (reader3.Read)
            quality3.Add(reader3.GetString(0))
        End While
        reader3.Close()
        For idx = 0 To quality3.Count - 1
            cmdchk = New MySqlCommand("select distinct(design) from packingdetail where packinglistno=@pno and quality=@quality order by design", con)
            cmdchk.Parameters.AddWithValue("@pno", Pac_No)
            cmdchk.Parameters.AddWithValue("@quality", quality3(idx))
            reader2 = cmdchk.ExecuteReader
            While (reader2.Read)
                quality4.Add(quality3(idx))
                design3.Add(reader2.GetString(0))
            End While
            reader2.Close()
        Next
        ' quality3 has been consumed, so it is emptied and reused as the quality target of the
        ' color stage.
        quality3.Clear()
        For idx = 0 To quality4.Count - 1
            cmdchk = New MySqlCommand("select distinct(color) from packingdetail where packinglistno=@pno and quality=@quality and design=@design order by color", con)
            cmdchk.Parameters.AddWithValue("@pno", Pac_No)
            cmdchk.Parameters.AddWithValue("@quality", quality4(idx))
            cmdchk.Parameters.AddWithValue("@design", design3(idx))
            reader1 = cmdchk.ExecuteReader
            While (reader1.Read)
                quality3.Add(quality4(idx))
                design4.Add(design3(idx))
                color54.Add(reader1.GetString(0))
            End While
            reader1.Close()
        Next
        ' These lists are emptied so the shape stage can refill them. After that stage, quality4,
        ' design3, color3 and shape44 hold the final combinations in step.
        quality4.Clear()
        design3.Clear()
        color3.Clear()

        ' Each shape found for a quality, design and color adds one entry to all four result
        ' lists, so the lists keep equal length.
        For idx = 0 To quality3.Count - 1
            cmdchk = New MySqlCommand("select distinct(shape) from packingdetail where packinglistno=@pno and quality=@quality and design=@design and color=@color order by shape", con)
            cmdchk.Parameters.AddWithValue("@pno", Pac_No)
            cmdchk.Parameters.AddWithValue("@quality", quality3(idx))
            cmdchk.Parameters.AddWithValue("@design", design4(idx))
            cmdchk.Parameters.AddWithValue("@color", color54(idx))
            reader = cmdchk.ExecuteReader
            While (reader.Read)
                quality4.Add(quality3(idx))
                design3.Add(design4(idx))
                color3.Add(color54(idx))
                shape44.Add(reader.GetString(0))
            End While
            reader.Close()
        Next
        quality3.Clear()
        design4.Clear()
        color54.Clear()

        ' dim1 collects each written line area; nothing in this function reads it back.
        Dim dim1 As New List(Of String)
        Dim inv_pcs As Integer = 0
        Dim i4 As Integer = 0
        Dim totPcs As Integer = 0
        Dim totArea As Decimal = 0
        Dim totAmount As Decimal = 0
        ' heading_done, t_mk and t_design remember the last quality and design heading written, so
        ' a new heading row appears only when that pair changes.
        Dim heading_done As Integer = 0
        ' i4 is the row offset below row 24. Every heading row and every data row is written at 24
        ' + i4 and then moves i4 on by one.
        For idx = 0 To quality4.Count - 1
            Dim line_area As Decimal = 0
            Dim cnt_t As Int16 = 0
            Dim size_str As String = ""
            Dim rate_found As Boolean = False

            ' This runs once per combination. It checks whether buyerrate has any rate for this
            ' quality and design, and rate_found then picks the rate query for every size.
            If RadioButton10.Checked = True Then
                ' Any error here is swallowed and leaves rate_found False, which later makes
                ' RadioButton10 fall back to the plain packingdetail rate query and a zero rate.
                Try
                    con3.Open()
                    cmd13 = New MySqlCommand("select rate from buyerrate where quality=@quality and design=@design", con3)
                    cmd13.Parameters.AddWithValue("@quality", quality4(idx))
                    cmd13.Parameters.AddWithValue("@design", design3(idx))
                    reader13 = cmd13.ExecuteReader

                    If (reader13.Read) Then
                        rate_found = True

                    End If
                Catch ex As Exception
                Finally
                    reader13.Close()
                    con3.Close()
                End Try


            End If
            ' This size reader on con stays open across every rate and piece query for the
            ' combination.
            cmdchk = New MySqlCommand("select distinct(size) from packingdetail where packinglistno=@pno and quality=@quality and design=@design and color=@color and shape=@shape order by size", con)
            cmdchk.Parameters.AddWithValue("@pno", Pac_No)
            cmdchk.Parameters.AddWithValue("@quality", quality4(idx))
            cmdchk.Parameters.AddWithValue("@design", design3(idx))
            cmdchk.Parameters.AddWithValue("@color", color3(idx))
            cmdchk.Parameters.AddWithValue("@shape", shape44(idx))
            reader2 = cmdchk.ExecuteReader

            While (reader2.Read)

                Try
                    con3.Open()

                    Dim rtquery As String
                    ' RadioButton10 with a buyer rate uses buyerrate. RadioButton13 uses each
                    ' distinct packingdetail rate for the size, RadioButton12 uses sheetdetails
                    ' for osno5 and size, and anything else uses the per-piece packingdetail
                    ' rates. Unused parameters are still added, and @size is added only when the
                    ' text names it.
                    If RadioButton10.Checked = True And rate_found = True Then
                        rtquery = "select rate from buyerrate where quality=@quality and design=@design"
                    ElseIf RadioButton13.Checked = True Then
                        rtquery = "select distinct(rate) from packingdetail where packinglistno=@pno and quality=@quality and design=@design and size=@size"
                    ElseIf RadioButton12.Checked = True Then
                        rtquery = "select rate from sheetdetails where osno=@osno and  quality=@quality and design=@design and siz=@size"
                    Else
                        rtquery = "select rate from packingdetail where packinglistno=@pno and quality=@quality and design=@design and size=@size"
                    End If
                    cmd13 = New MySqlCommand(rtquery, con3)
                    cmd13.Parameters.AddWithValue("@pno", Pac_No)
                    cmd13.Parameters.AddWithValue("@osno", osno5)
                    cmd13.Parameters.AddWithValue("@quality", quality4(idx))
                    cmd13.Parameters.AddWithValue("@design", design3(idx))
                    If rtquery.Contains("@size") Then
                        cmd13.Parameters.AddWithValue("@size", reader2.GetString(0))
                    End If
                    reader13 = cmd13.ExecuteReader
                    ' Each rate row starts a fresh tally in cnt_t. Outside RadioButton13, the Exit
                    ' While further down ends this loop after the first rate that yields pieces,
                    ' so that rate prices the whole size.
                    While (reader13.Read)

                        Dim rate As Decimal = 0
                        cnt_t = 0

                        Try
                            con1.Open()
                            rate = 0
                            rate = reader13.GetString(0)
                            Dim allqury As String
                            ' For RadioButton10, 12 and 11, the piece query ignores the rate, so
                            ' all pieces of the size are counted. For RadioButton13 and the
                            ' default, only pieces carrying this rate are counted.
                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Or RadioButton11.Checked Then
                                allqury = "select * from packingdetail where packinglistno=@pno and quality=@quality and design=@design and size=@size and color=@color and shape=@shape"
                            Else
                                allqury = "select * from packingdetail where packinglistno=@pno and quality=@quality and design=@design and size=@size and rate=@rate and color=@color and shape=@shape"

                            End If
                            cmd5 = New MySqlCommand(allqury, con1)
                            cmd5.Parameters.AddWithValue("@pno", Pac_No)
                            cmd5.Parameters.AddWithValue("@quality", quality4(idx))
                            cmd5.Parameters.AddWithValue("@design", design3(idx))
                            cmd5.Parameters.AddWithValue("@size", reader2.GetString(0))
                            cmd5.Parameters.AddWithValue("@rate", rate)
                            cmd5.Parameters.AddWithValue("@color", color3(idx))
                            cmd5.Parameters.AddWithValue("@shape", shape44(idx))
                            reader53 = cmd5.ExecuteReader

                            While (reader53.Read)
                                ' packingdetail columns are read by position: 3 fills column B, 4
                                ' is the size, 6 the unit code, 8 the shape, 12 the piece rate and
                                ' 13 the description.
                                size_str = reader53.GetString(4)

                                es = reader53.GetString(3)
                                t_desc = reader53.GetString(13)

                                shape = reader53.GetString(8)
                                unit = reader53.GetString(6)
                                ' A column 6 code of "M" means meters; any other value is taken as
                                ' feet and passed with size_str to calculateArea.
                                If unit = "M" Then
                                    unit = "Meter"
                                Else
                                    unit = "Feet"
                                End If


                                ' cnt_t counts the pieces for this size and rate. line_area adds cAREA
                                ' after each calculateArea call.
                                cnt_t = cnt_t + 1
                                ' calculateArea gets the size text and unit, and cAREA is read
                                ' just after the call, so the two must stay together.
                                calculateArea(size_str, unit)


                                line_area = line_area + cAREA
                                ' The rate is overridden per piece. RadioButton13 takes the row's
                                ' own rate, while RadioButton11 and RadioButton10 with no buyer
                                ' rate use zero. RadioButton12 and a found buyer rate keep the
                                ' queried rate.
                                If RadioButton13.Checked = True Then
                                    rate = reader53.GetString(12)
                                ElseIf RadioButton11.Checked = True Then
                                    rate = 0
                                ElseIf RadioButton10.Checked = True And rate_found = False Then
                                    rate = 0
                                End If


                            End While
                            reader53.Close()

                            con1.Close()

                        Catch ex As Exception
                            ' On any error, this rate's pieces and area are reset to zero so no
                            ' data row is written for it, and the message is shown.
                            reader53.Close()
                            con1.Close()
                            cnt_t = 0
                            line_area = 0
                            MsgBox(ex.Message)
                        End Try



                        pcs.Add(cnt_t)
                        ' A heading row holding quality and design is written before the data row
                        ' only when the pair differs from the last heading. For A D1, A D1, A D2
                        ' there are two headings.
                        If heading_done = 0 Then
                            XlSheet.Cells(23 + 1 + i4, 2) = quality4(idx) & " " & design3(idx)
                            t_design = design3(idx)
                            t_mk = quality4(idx)
                            i4 = i4 + 1
                            heading_done = 1
                        Else
                            If t_mk = quality4(idx) And t_design = design3(idx) Then
                            Else
                                XlSheet.Cells(23 + 1 + i4, 2) = quality4(idx) & " " & design3(idx)
                                t_design = design3(idx)
                                t_mk = quality4(idx)
                                i4 = i4 + 1
                            End If
                        End If

                        ' A rate with no matching pieces writes no row, and the loop moves on to
                        ' the next rate row.
                        If cnt_t > 0 Then

                            XlSheet.Cells(23 + 1 + i4, 2) = es

                            XlSheet.Cells(23 + 1 + i4, 3) = t_desc

                            XlSheet.Cells(23 + 1 + i4, 4) = shape
                            XlSheet.Cells(23 + 1 + i4, 5) = reader2.GetString(0)
                            XlSheet.Cells(23 + 1 + i4, 6) = cnt_t

                            inv_pcs = inv_pcs + cnt_t
                            calculateArea(size_str, unit)
                            XlSheet.Cells(23 + 1 + i4, 7) = line_area
                            XlSheet.Cells(23 + 1 + i4, 8) = Format(rate, "0.00")
                            ' The amount is rate times line area rounded to two places, so rate
                            ' 12.50 with three pieces of 8 square units gives area 24 and amount
                            ' 300.00. t_rate keeps the unrounded sum, while totAmount adds the
                            ' rounded amounts and drives the words.
                            XlSheet.Cells(23 + 1 + i4, 9) = Format(rate * line_area, "0.00")
                            t_rate = t_rate + (line_area * rate)
                            ' Pieces and area totals are only needed for the footer of the second
                            ' template.
                            If result = MsgBoxResult.No Then
                                totPcs = totPcs + cnt_t
                                totArea = totArea + line_area
                            End If
                            totAmount = totAmount + Format(rate * line_area, "0.00")
                            inv_area = inv_area + line_area


                            dim1.Add(line_area)
                            i4 = i4 + 1
                            line_area = 0
                            ' Leaving here means, outside RadioButton13, only one priced row per
                            ' size.
                            If RadioButton13.Checked = False Then
                                Exit While
                            End If
                        End If
                    End While
                    ' Errors in the rate stage are swallowed for this size. con3 is closed in
                    ' Finally, so it is opened again for the next size.
                    reader13.Close()
                Catch ex As Exception
                Finally
                    con3.Close()

                End Try
            End While
            reader2.Close()
        Next

        ' Adding 24 turns the offset into the absolute number of the next free row after the last
        ' data row.
        i4 = i4 + 24

        Dim t_amnt As String
        ' t_amnt holds the unrounded t_rate here, and it is replaced by the rounded total before
        ' the words are built.
        t_amnt = t_rate

        Try
            con1.Open()
            ' CheckBox5 decides whether an invoice summary row is stored.
            If CheckBox5.Checked = True Then


                Dim bales As Integer = 0
                Dim flg As Boolean = False
                Try

                    ' flg becomes True as soon as any invoice row exists for Inv_No, so a second
                    ' print does not insert again.
                    cmdchk = New MySqlCommand("select distinct(area) from invoice where invoiceno=@invno ", con)
                    cmdchk.Parameters.AddWithValue("@invno", Inv_No)
                    reader2 = cmdchk.ExecuteReader
                    While (reader2.Read)
                        flg = True
                        Exit While
                    End While
                    reader2.Close()
                Catch ex As Exception
                    reader2.Close()
                End Try
                ' An invoice row is inserted only when none exists yet for Inv_No. Errors in the
                ' check are swallowed; an insert error is shown in a message.
                If flg = False Then
                    Try

                        ' bales counts the distinct bale numbers on the packing list.
                        cmdchk = New MySqlCommand("select distinct(baleno) from packingdetail where packinglistno=@pno ", con)
                        cmdchk.Parameters.AddWithValue("@pno", Pac_No)
                        reader2 = cmdchk.ExecuteReader
                        While (reader2.Read)
                            bales = bales + 1
                        End While
                        reader2.Close()
                    Catch ex As Exception
                        reader2.Close()
                    End Try


                    ' The insert is positional, so the order of the values must match the invoice
                    ' table's column order. The literal '-' fills the thirteenth column.
                    Dim aquery As String = "insert into invoice values(@invno,@pcs,@bales,@area,@amount,@buyer,@order,@gross,@net,@text2,@text3,@text1,'-',@consignee) "
                    cmd5 = New MySqlCommand(aquery, con1)
                    cmd5.Parameters.AddWithValue("@invno", Inv_No)
                    ' Counts and decimals are passed as text. CStr writes inv_area and t_rate with
                    ' the current culture's decimal separator.
                    cmd5.Parameters.AddWithValue("@pcs", CStr(inv_pcs))
                    cmd5.Parameters.AddWithValue("@bales", CStr(bales))
                    cmd5.Parameters.AddWithValue("@area", CStr(inv_area))
                    cmd5.Parameters.AddWithValue("@amount", CStr(t_rate))
                    cmd5.Parameters.AddWithValue("@buyer", buyer_code)
                    cmd5.Parameters.AddWithValue("@order", odrno_dat)
                    cmd5.Parameters.AddWithValue("@gross", TextBox7.Text)
                    cmd5.Parameters.AddWithValue("@net", TextBox8.Text)
                    cmd5.Parameters.AddWithValue("@text2", TextBox2.Text)
                    cmd5.Parameters.AddWithValue("@text3", TextBox3.Text)
                    cmd5.Parameters.AddWithValue("@text1", TextBox1.Text)
                    cmd5.Parameters.AddWithValue("@consignee", consignee)
                    cmd5.ExecuteNonQuery()
                End If
            End If

            con1.Close()
        Catch ex As Exception
            con1.Close()
            MsgBox(ex.Message)
        End Try
        ' The words come from the rounded total split at '.'. For 1234.50, TextNumber gets "1234",
        ' then " Point" is added, then TextNumber's text for 5, then " Zero " for the 0. If the
        ' formatted text has no '.', reading TT(1) raises and only the integer words remain.
        t_amnt = Format(totAmount, "0.00")
        Dim TT() As String = Split(t_amnt, ".")
        Dim str_ As String
        str_ = TextNumber(TT(0))
        ' The text total is compared as a number, and a total of zero writes just "Zero".
        If t_amnt > 0 Then


            Dim frmval As String
            Try
                frmval = TT(1)
                str_ = str_ + " Point"
                For j As Integer = 1 To frmval.Length

                    If Mid(frmval, j, 1) = 0 Then
                        str_ = str_ + " Zero "
                    Else
                        Dim s As String = Mid(frmval, j, 1)
                        Dim extended_amnt As String = TextNumber(s)
                        str_ = str_ + extended_amnt
                    End If

                Next
            Catch ex As Exception

            End Try

        Else
            str_ = "Zero"
        End If
        Dim txtre As String
        txtre = TextNumber(t_amnt)
        ' The fixed template has set cells: C56 holds the words, and C54 and C55 hold the gross
        ' and net weights.
        If result = MsgBoxResult.Yes Then
            XlSheet.Cells(49 + 7, 3) = str_ & " Only"
            XlSheet.Cells(49 + 5, 3) = TextBox7.Text
            XlSheet.Cells(49 + 6, 3) = TextBox8.Text

        Else
            ' The second template writes TOTAL three rows below the next free row, then the
            ' weights, the words, the signature block and the declaration, each moving i4 down.
            i4 = i4 + 3

            XlSheet.Cells(i4, 5) = "TOTAL"
            XlSheet.Cells(i4, 6) = totPcs

            XlSheet.Cells(i4, 7) = Format(totArea, "0.00")

            XlSheet.Cells(i4, 9) = Format(totAmount, "0.00")

            i4 = i4 + 1
            XlSheet.Cells(i4, 2) = "Gross Wt."
            XlSheet.Cells(i4, 3) = TextBox7.Text
            XlSheet.Cells(i4, 4) = "Kgs"

            i4 = i4 + 1
            XlSheet.Cells(i4, 2) = "Net Wt."
            XlSheet.Cells(i4, 3) = TextBox8.Text
            XlSheet.Cells(i4, 4) = "Kgs"

            i4 = i4 + 1
            XlSheet.Cells(i4, 2) = "Amount in (Words)"
            i4 = i4 + 1
            XlSheet.Cells(i4, 2) = str_ & " Only"
            i4 = i4 + 2
            XlSheet.Cells(i4, 9) = "For Example Trading Co."

            i4 = i4 + 1
            XlSheet.Cells(i4, 2) = "Declaration :"
            i4 = i4 + 1
            XlSheet.Cells(i4, 2) = "We declare that this invoice show the actual price of the"
            i4 = i4 + 1
            XlSheet.Cells(i4, 2) = "goods described and that all particulares are true and correct."
            XlSheet.Cells(i4, 9) = "Auth.Sig. / Director "
        End If
        Try
            ' The file name carries a time stamp. If saving fails, a second name made from Pac_No
            ' and the date is tried, and a failure there is ignored, leaving the workbook open in
            ' Excel.
            XlBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Format(Date.Now, "HH_mm_ss_d_M_yyyy"))
        Catch ex As Exception
            Try
                XlBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Pac_No & "_" & Format(Date.Now, "d_M_yyyy"))
            Catch ex1 As Exception

            End Try

        End Try

        XlObj.Application.Visible = True
        ' Excel stays visible for the user after the application, workbook and sheet references
        ' are handed to releaseObject.
        releaseObject(XlObj)
        releaseObject(XlBook)
        releaseObject(XlSheet)

    End Function

End Class
