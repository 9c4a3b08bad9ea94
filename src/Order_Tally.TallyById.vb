' Builds an order-tally workbook in Excel for the contractor id typed or chosen in ComboBox1,
' keeping only rows that CheckGreaterMonth places between Datfrom and Datto. It writes a template
' sheet section by section: orders issued, received pieces with area, rate and amount, materials
' issued beside a required/issued/returned summary, a yarn-group summary, materials returned, and
' payments. The row cursor opos runs down the sheet, while matrow runs down the summary columns
' beside the issued list. The two rejoin before the returned section. Nested MySQL lookups use the
' connections con1, con2 and con3, each opened and closed around one inner query, while con
' carries the outer reader. Area figures come from calculateArea through the shared cAREA.
Imports MySql.Data.MySqlClient
Imports excel = Microsoft.Office.Interop.Excel
Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads its inputs from the form's controls and writes straight into an Excel workbook that is
    ''' left open and visible for the user. CheckBox1 hides the issued-order and payment sections.
    ''' RadioButton1 takes material requirements from issued orders instead of received pieces.
    ''' ChkalMtr and chkalYd convert areas, chkcolr adds color to material-setting lookups, and
    ''' CheckBox4 appends issued materials that have no requirement.
    ''' </summary>
    Function ShowReport_byId() As Boolean

        Dim gl As String
        Dim Stype As String
        Dim opos As Integer
        Dim ttlkg As String
        ' Wasta collects total wastage weight, but only in the received-area branch: the summed
        ' wastage per unit area times each received key's area.
        Dim Wasta As Decimal = 0
        Dim notype As String = "A10"
        Dim castr As String
        Dim castr1 As String
        Dim rech As Decimal
        Dim reccarpet As Integer
        ' recqlty, recdesign and issued are string lists. The first two are filled in the received
        ' section and later drive the material-requirement lookups.
        Dim issued, recdesign, recqlty As List(Of String)
        Dim isuph, isuqlty, isuwp As List(Of String)
        ' qnity2 serves twice. First it holds the received area per quality/design/color key. It
        ' is then cleared and refilled with required kilograms per material, aligned with consl1.
        Dim qnity2, itemqnty As List(Of Decimal)
        ' matl1 and submatl hold one entry per material-setting row. consl1 and submatrial hold
        ' the distinct material/sub-material pairs after grouping.
        Dim matl1, submatl, consl1, submatrial As List(Of String)
        ' itmnty3 parallels matl1 with required kilograms per setting row. In the RadioButton1
        ' branch itemq1 first holds group areas and is then reused for per-material required
        ' kilograms aligned with consl1.
        Dim itmnty3, itemq1 As List(Of Decimal)
        Dim totalqtyy, totalcr As Decimal
        Dim totalpcs1 As Integer
        Dim totalpcs As Decimal
        Dim nnn As Integer
        Dim slipno, ordslip, bpo As String
        Dim matrow As Integer
        Dim matirial As String
        Dim matrial1, submatrial1, matrial2, submatrial2 As String
        ' tdsamt and secamt are the two deductions computed in the payment section. Both start at
        ' 0, so they stay 0 when that computation fails.
        Dim tdsamt, secamt As Decimal
        ' tc sums the penalty column of received rows and is shown again as the Penalty figure in
        ' the payment section.
        Dim tc As Decimal

        ' Starts a new Excel instance through COM interop. Every cell write below goes through
        ' this instance, and Excel is left running at the end.
        Dim xlapp As New excel.Application
        ' Opens the ot.xls template under the application's Common Files\ReportToExcel folder.
        ' Workbooks.Open throws if the file is missing, and nothing here catches that.
        Dim xlworkbk1 = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\ot.xls")

        ' The template must contain a worksheet named sheet1. Every section writes into that one
        ' sheet.
        Dim xlsht1 As excel.Worksheet = xlworkbk1.Worksheets("sheet1")

        ' Rows 1 and 2 take the company name and address values held by CompanyNam and
        ' CompanyAddress1.
        xlsht1.Cells(1, 1) = CompanyNam
        xlsht1.Cells(2, 1) = CompanyAddress1

        ' Each pass overwrites slip, so with several rows selected in lv the last one's second
        ' column wins. With none selected, slip keeps whatever value it already had. Here slip
        ' only shapes the saved file name.
        indexes = lv.SelectedIndices
        For Each index In indexes

            slip = lv.Items(index).SubItems(1).Text

        Next index

        ' cmd and reader are reused for every top-level query on con. Each reader is closed before
        ' the next command on con runs.
        Dim cmd As New MySqlCommand
        Dim reader As MySqlDataReader
        totalpcs1 = 0
        reccarpet = 0
        nnn = 0
        ' Rows 6 to 8 hold the date range as typed, today's print date, the cmbslip text and the
        ' contractor id.
        xlsht1.Cells(6, 1) = "From " & Datfrom.Text & " To " & Datto.Text
        xlsht1.Cells(7, 7) = "Print Date " & Format(Now, "dd/MM/yyyy")
        xlsht1.Cells(7, 2) = cmbslip.Text
        xlsht1.Cells(8, 2) = ComboBox1.Text

        ' Assigning Nothing to a Decimal sets it to 0, so these totals start at zero. bpo becomes
        ' an empty reference until a row sets it.
        rech = Nothing
        totalcr = Nothing
        totalqtyy = Nothing
        bpo = Nothing
        CheckBox6.Checked = False
        ' opos is the sheet row cursor for the main column block. Each section writes at opos and
        ' advances it, starting from row 9 below the header.
        opos = 9
        ' cct holds the unit label of the last computed area. The conversion blocks test it to
        ' decide which factor to apply.
        Dim cct As String = 0
        ' The issued-order section is skipped when CheckBox1 is checked. The same box also
        ' suppresses the payment section near the end.
        If CheckBox1.Checked = False Then

            xlsht1.Cells(opos, 1) = "Order Issued__________________________________________________________________________________________________________"
            opos = opos + 1
            xlsht1.Cells(opos, 1) = "Date"
            xlsht1.Cells(opos, 2) = "B.PO.No"
            xlsht1.Cells(opos, 3) = "C.Slip No"
            xlsht1.Cells(opos, 4) = "Quality."
            xlsht1.Cells(opos, 5) = "Design"
            xlsht1.Cells(opos, 6) = "Color"
            xlsht1.Cells(opos, 7) = "Size"
            xlsht1.Cells(opos, 8) = "Qnty."
            xlsht1.Cells(opos, 9) = "Area"
            xlsht1.Cells(opos, 10) = "Req.Wt."

            opos = opos + 1
            ' Takes every issueorder row for the contractor, ordered by slip number. The date
            ' filter is applied in code on column 2 rather than in SQL.
            castr = "select * from issueorder where id=@id order by slipno"
            cmd = New MySqlCommand(castr, con)
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            reader = cmd.ExecuteReader()

            Do While (reader.Read())
                ' A row is kept only when both CheckGreaterMonth calls return True, once with the
                ' start date before the row date and once with the row date before the end date.
                If CheckGreaterMonth(Datfrom.Text, reader.GetString(2)) = True And CheckGreaterMonth(reader.GetString(2), Datto.Text) = True Then

                    gl = reader.GetString(2)

                    ttlkg = reader.GetString(5)
                    ordno = reader.GetString(1)
                    bpo = reader.GetString(4)
                    rech = 1
                    idn = reader.GetString(0)
                    slipno = reader.GetString(1)
                    ' If column 6 cannot be read as a string, Stype keeps the value from the
                    ' previous row, or Nothing on the first row. In that case no unit branch below
                    ' matches.
                    Try
                        Stype = reader.GetString(6)
                    Catch ex As Exception

                    End Try
                    ' con1 is opened per row because the outer reader still holds con. MySQL
                    ' Connector/NET allows only one open reader per connection. It is closed again
                    ' at the end of the row.
                    con1.Open()

                    ' Looks up the sheet record by order number (osno) and the value read into bpo
                    ' (tno). Columns 14, 2 and 4 supply quality, design and color.
                    castr = "select * from sheetdetails where osno=@osno and tno=@tno"
                    cmd = New MySqlCommand(castr, con1)
                    cmd.Parameters.AddWithValue("@osno", ordno)
                    cmd.Parameters.AddWithValue("@tno", bpo)
                    Dim reader1 As MySqlDataReader
                    reader1 = cmd.ExecuteReader()
                    ' Only the first matching sheet row is read. With no match, the next GetString
                    ' throws inside the Try below, and the row is left partly written.
                    reader1.Read()

                    ' This Try covers the whole row. Any failure abandons the rest of the row's
                    ' cells and totals, but reader1 is still closed and opos still advances.
                    Try
                        xlsht1.Cells(opos, 1) = gl
                        xlsht1.Cells(opos, 2) = slipno
                        xlsht1.Cells(opos, 3) = reader.GetString(5)
                        ' The leading apostrophe makes Excel store the quality as text, so codes
                        ' that look like numbers or dates are shown as typed.
                        xlsht1.Cells(opos, 4) = "'" & reader1.GetString(14)
                        xlsht1.Cells(opos, 5) = reader1.GetString(2)
                        xlsht1.Cells(opos, 6) = reader1.GetString(4)
                        xlsht1.Cells(opos, 7) = reader.GetString(10)
                        xlsht1.Cells(opos, 8) = reader.GetString(3)


                        If Stype = "M" Then

                            calculateArea(reader.GetString(10), "Meter")

                            cct = "Sq.Mtr"


                        ElseIf Stype = "F" Then

                            calculateArea(reader.GetString(10), "Feet")

                            cct = "Sq.Ft"

                        ElseIf Stype = "Y" Then

                            calculateArea(reader.GetString(10), "Yard")

                            cct = "Sq.Yrd"

                        ElseIf Stype = "I" Then

                            calculateArea(reader.GetString(10), "Inch")

                            cct = "Sq.Inch"

                        ElseIf Stype = "P" Then

                            calculateArea(reader.GetString(10), "Piece")

                            cct = "Pcs"

                        End If


                        ' Format rounds to two decimals as a string, and the assignment converts
                        ' it back to a number. For example, 5.678 becomes 5.68.
                        cAREA = Format(cAREA, "0.00")

                        ' With chkalYd checked, the area is restated in square yards: square
                        ' metres times 1.196, square feet divided by 9, square inches divided by
                        ' 1296. For example, 2.50 square metres becomes 2.99.
                        If chkalYd.Checked = True Then
                            If cct = "Sq.Mtr" Then

                                cAREA = Format(cAREA, "0.00") * 1.196

                                cct = "Sq.Yrd"

                            ElseIf cct = "Sq.Ft" Then

                                cAREA = Format(cAREA, "0.00") / 9

                                cct = "Sq.Yrd"

                            ElseIf cct = "Sq.Inch" Then

                                cAREA = Format(cAREA, "0.00") / 1296

                                cct = "Sq.Yrd"

                            ElseIf cct = "Sq.Yrd" Then

                                cAREA = Format(cAREA, "0.00")

                                cct = "Sq.Yrd"

                            ElseIf cct = "Pcs" Then

                                cAREA = Format(cAREA, "0.00")

                                cct = "Pcs"

                            End If

                        End If

                        ' ChkalMtr restates the area in square metres, using 0.836 per square
                        ' yard. For example, 18 square feet is 18 / 9 × 0.836 = 1.672. This block
                        ' runs after the yard block, so with both boxes checked the area ends in
                        ' square metres.
                        If ChkalMtr.Checked = True Then

                            If cct = "Sq.Mtr" Then

                                cAREA = Format(cAREA, "0.00")
                                cct = "Sq.Mtr"

                            ElseIf cct = "Sq.Ft" Then

                                cAREA = Format(cAREA, "0.00") / 9 * 0.836

                                cct = "Sq.Mtr"

                            ElseIf cct = "Sq.Inch" Then

                                cAREA = Format(cAREA, "0.00") / 1296 * 0.836

                                cct = "Sq.Mtr"

                            ElseIf cct = "Sq.Yrd" Then

                                cAREA = Format(cAREA, "0.00") * 0.836

                                cct = "Sq.Mtr"

                            ElseIf cct = "Pcs" Then

                                cAREA = Format(cAREA, "0.00")

                                cct = "Pcs"

                            End If

                        End If

                        ' The row's area is the unit area times the order quantity in column 3.
                        ' The quantity string is converted implicitly, so a non-numeric value
                        ' throws into the row's Catch.
                        xlsht1.Cells(opos, 9) = cAREA * reader.GetString(3)
                        totalqtyy = totalqtyy + (cAREA * reader.GetString(3))

                        ' totalpcs1 counts ordered pieces for the Total row. It is an Integer, so
                        ' fractional quantities are rounded when added.
                        totalpcs1 = totalpcs1 + reader.GetString(3)
                        ' con2 carries the material-setting lookup while con and con1 both have
                        ' open readers.
                        con2.Open()
                        Dim cd As Decimal = 0
                        Dim cmdda As MySqlCommand
                        Dim readerda As MySqlDataReader
                        Dim daw As String

                        Try
                            ' The query adds a color filter only when chkcolr is checked. The
                            ' CheckBox8 test leads to the same two query texts either way.
                            If CheckBox8.Checked = True Then
                                If chkcolr.Checked = True Then
                                    daw = "select quantity from materialsetting2 where quality=@quality and design=@design and color=@color"
                                Else
                                    daw = "select quantity from materialsetting2 where quality=@quality and design=@design"

                                End If
                            Else
                                If chkcolr.Checked = True Then
                                    daw = "select quantity from materialsetting2 where quality=@quality and design=@design and color=@color"
                                Else
                                    daw = "select quantity from materialsetting2 where quality=@quality and design=@design"

                                End If
                            End If
                            cmdda = New MySqlCommand(daw, con2)
                            ' Quality, design and color come from the sheet record read above, so
                            ' a missing sheet row never reaches this point.
                            cmdda.Parameters.AddWithValue("@quality", reader1.GetString(14))
                            cmdda.Parameters.AddWithValue("@design", reader1.GetString(2))
                            If chkcolr.Checked = True Then
                                cmdda.Parameters.AddWithValue("@color", reader1.GetString(4))
                            End If
                            readerda = cmdda.ExecuteReader()
                            ' cd becomes the sum of quantity over every matching setting row, in
                            ' kilograms per unit of area, across all materials of that quality and
                            ' design.
                            Do While readerda.Read()
                                cd = cd + readerda.GetString(0)
                            Loop
                            readerda.Close()
                            con2.Close()

                        Catch ex As Exception
                            con2.Close()

                        End Try
                        ' The required weight is cd × unit area × quantity. For example, 0.5 kg
                        ' per unit, an area of 6 and 4 pieces give 12 kg.
                        xlsht1.Cells(opos, 10) = cd * cAREA * reader.GetString(3)
                        totalcr = totalcr + cd * cAREA * reader.GetString(3)
                    Catch ex As Exception

                    End Try
                    ' The sheet reader is closed before con1 is closed, and opos moves on whether
                    ' or not the row's cells were written.
                    reader1.Close()
                    opos = opos + 1

                    con1.Close()
                End If
            Loop
            reader.Close()
            ' Dash rows under the quantity, area and weight columns, then one Total row with the
            ' three running sums.
            xlsht1.Cells(opos, 8) = "--------------"
            xlsht1.Cells(opos, 9) = "--------------"
            xlsht1.Cells(opos, 10) = "--------------"

            opos = opos + 1

            xlsht1.Cells(opos, 7) = "Total"
            xlsht1.Cells(opos, 8) = totalpcs1
            xlsht1.Cells(opos, 9) = totalqtyy
            xlsht1.Cells(opos, 10) = totalcr


            opos = opos + 1

        End If
        ' Fresh lists for the received section. recqlty, recdesign, reccolor and qnity2 stay
        ' index-aligned from here on.
        recdesign = New List(Of String)
        recqlty = New List(Of String)
        issued = New List(Of String)
        qnity2 = New List(Of Decimal)


        ' The heading is followed by one blank row before the column headers.
        xlsht1.Cells(opos, 1) = "Recieved Details________________________________________________________________________________________________________"
        opos = opos + 2
        xlsht1.Cells(opos, 1) = "Date"
        xlsht1.Cells(opos, 2) = "Ch.No/C.No"
        xlsht1.Cells(opos, 3) = "Quality."
        xlsht1.Cells(opos, 4) = "Design."
        xlsht1.Cells(opos, 5) = "Color"
        xlsht1.Cells(opos, 6) = "Size"
        xlsht1.Cells(opos, 7) = "Pcs."
        xlsht1.Cells(opos, 8) = "Weight"
        xlsht1.Cells(opos, 9) = "Area"
        xlsht1.Cells(opos, 10) = "Rate"
        xlsht1.Cells(opos, 11) = "Amount"
        xlsht1.Cells(opos, 12) = "Penalty"
        ' totalamtbana sums received weight, totalamtqnty sums received area, and totlamnt sums
        ' the money amount. All three start at the Decimal default of 0.
        Dim totalamtbana, totalamtqnty, totlamnt As Decimal
        Dim wapest As String = ""
        Dim recontio As Boolean = False
        Dim mm As Integer = 0
        Dim reccolor As New List(Of String)

        Dim tdsper, secrate As Decimal

        ' Received rows for the contractor in receipt-date order. Column 12 holds the date used by
        ' the filter.
        castr = "select * from recieved where  id=@id order by recdate"
        cmd = New MySqlCommand(castr, con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        reader = cmd.ExecuteReader()
        opos = opos + 1
        totalamtqnty = 0
        ' Deduction rates are reset once before the loop. Each passing row then overwrites them,
        ' so the last row's rates carry into the payment section.
        secrate = 0
        secamt = 0
        tdsper = 0
        tdsamt = 0
        Do While (reader.Read())
            If CheckGreaterMonth(Datfrom.Text, reader.GetString(12)) = True And CheckGreaterMonth(reader.GetString(12), Datto.Text) = True Then

                ' Column 13 gives the unit code for this received row's size.
                Stype = reader.GetString(13)

                ' If either column cannot be read, the row falls back to 1 for tdsper and 0 for
                ' secrate. A secrate of 0 is then replaced from txtsec.
                Try

                    tdsper = reader.GetValue(14)
                    secrate = reader.GetValue(15)
                Catch ex As Exception
                    tdsper = 1
                    secrate = 0
                End Try

                If secrate = 0 Then

                    ' A zero amount takes the value typed in txtsec. Text that does not convert to
                    ' Decimal leaves it 0.
                    Decimal.TryParse(txtsec.Text, secrate)

                End If



                xlsht1.Cells(opos, 1) = reader.GetString(12)
                ' Columns 6 and 3 are joined with a slash into the Ch.No/C.No cell. The leading
                ' space keeps Excel from reading the text as a number or date.
                xlsht1.Cells(opos, 2) = " " & reader.GetString(6) & "/" & reader.GetString(3)
                ' con1 is opened for this row's sheet lookup and rate lookup, and closed at the
                ' end of the row.
                con1.Open()

                castr = "select * from sheetdetails where osno=@osno and tno=@tno"

                cmd = New MySqlCommand(castr, con1)
                cmd.Parameters.AddWithValue("@osno", reader.GetString(1))
                cmd.Parameters.AddWithValue("@tno", reader.GetString(4))
                Dim reader1 As MySqlDataReader
                reader1 = cmd.ExecuteReader()
                ' recontio is reset before the read, so a row without a sheetdetails record
                ' matches no key and adds its area to none.
                recontio = False
                Try

                    ' Only the first sheet row is used. wapest holds its quality so the key search
                    ' below can compare it.
                    reader1.Read()
                    wapest = reader1.GetString(14)

                    Try

                        ' recqlty, recdesign and reccolor are parallel lists of the distinct quality,
                        ' design and color keys seen in received rows. The linear search sets mm
                        ' to the matching slot so the area added below lands in the same position.
                        If nnn = 0 Then
                            ' The first received key is added without a search. nnn counts the
                            ' keys added so far and only selects this path.
                            recqlty.Add(wapest)
                            recdesign.Add(reader1.GetString(2))
                            reccolor.Add(reader1.GetString(4))
                            nnn = nnn + 1
                        Else
                            For imk As Integer = 0 To recqlty.Count - 1
                                ' A key matches only when quality, design and color are all equal.
                                ' The match index lands in mm for the area update further down.
                                If recqlty(imk) = wapest And recdesign(imk) = reader1.GetString(2) And reccolor(imk) = reader1.GetString(4) Then
                                    mm = imk
                                    recontio = True
                                    Exit For

                                End If

                            Next
                            ' An unmatched key is appended. In this case recontio stays False and
                            ' mm is not changed.
                            If recontio = False Then
                                recqlty.Add(reader1.GetString(14))
                                recdesign.Add(reader1.GetString(2))
                                reccolor.Add(reader1.GetString(4))
                                nnn = nnn + 1
                            End If
                        End If
                    Catch ex As Exception

                    End Try



                    ' Quality, design and color are written as text, each with a leading
                    ' apostrophe.
                    xlsht1.Cells(opos, 3) = "'" & reader1.GetString(14)
                    xlsht1.Cells(opos, 4) = "'" & reader1.GetString(2)
                    xlsht1.Cells(opos, 5) = "'" & reader1.GetString(4)

                    reader1.Close()

                Catch ex As Exception

                    reader1.Close()

                End Try

                ' Size, piece count and weight come from columns 11, 7 and 10.
                xlsht1.Cells(opos, 6) = reader.GetString(11)
                xlsht1.Cells(opos, 7) = reader.GetString(7)
                xlsht1.Cells(opos, 8) = reader.GetString(10)

                ' Weight is summed from column 10 for the Total row and for the yarn summary's
                ' total weight.
                totalamtbana = totalamtbana + reader.GetString(10)
                If Stype = "M" Then

                    calculateArea(reader.GetString(11), "Meter")

                    cct = "Sq.Mtr"


                ElseIf Stype = "F" Then

                    calculateArea(reader.GetString(11), "Feet")

                    cct = "Sq.Ft"

                ElseIf Stype = "Y" Then

                    calculateArea(reader.GetString(11), "Yard")

                    cct = "Sq.Yrd"


                ElseIf Stype = "I" Then

                    calculateArea(reader.GetString(11), "Inch")

                    cct = "Sq.Inch"


                ElseIf Stype = "P" Then

                    calculateArea(reader.GetString(11), "Piece")

                    cct = "Pcs."


                End If

                ' In this section the metre step runs before the yard step, so with both boxes
                ' checked the area ends in square yards. Each result is rounded to two decimals as
                ' it is converted.
                If ChkalMtr.Checked = True Then

                    If cct = "Sq.Mtr" Then

                        cAREA = Format(cAREA, "0.00")

                        cct = "Sq.Mtr"

                    ElseIf cct = "Sq.Ft" Then

                        ' Example: 18 square feet gives 18 / 9 × 0.836 = 1.672, stored as 1.67.
                        cAREA = Format(cAREA / 9 * 0.836, "0.00")

                        cct = "Sq.Mtr"

                    ElseIf cct = "Sq.Inch" Then

                        cAREA = Format(cAREA / 1296 * 0.836, "0.00")

                        cct = "Sq.Mtr"

                    ElseIf cct = "Sq.Yrd" Then

                        cAREA = Format(cAREA * 0.836, "0.00")

                        cct = "Sq.Mtr"


                    ElseIf cct = "Piece" Then

                        cAREA = Format(cAREA, "0.00")
                        cct = "Piece"

                    End If

                End If

                If chkalYd.Checked = True Then

                    If cct = "Sq.Mtr" Then

                        ' Example: 2 square metres gives 2 × 1.196 = 2.392, stored as 2.39.
                        cAREA = Format(cAREA * 1.196, "0.00")

                        cct = "Sq.Yrd"

                    ElseIf cct = "Sq.Ft" Then

                        cAREA = Format(cAREA / 9, "0.00")

                        cct = "Sq.Yrd"

                    ElseIf cct = "Sq.Inch" Then

                        cAREA = Format(cAREA / 1296, "0.00")

                        cct = "Sq.Yrd"

                    ElseIf cct = "Sq.Yrd" Then

                        cAREA = Format(cAREA, "0.00")

                        cct = "Sq.Yrd"

                    ElseIf cct = "Pcs" Then
                        cAREA = Format(cAREA, "0.00")

                        cct = "Pcs"

                    End If

                End If

                ' The received area is unit area times the piece count from column 7.
                xlsht1.Cells(opos, 9) = cAREA * reader.GetString(7)

                ' The rate comes from the knots column of isudetails, matched on the row's osno,
                ' wf (column 4) and slip number (column 2). rtkot keeps 0 when nothing is found.
                Dim rtkot As Decimal = 0
                castr = "select knots from isudetails where osno=@osno and wf=@wf and slipno=@slipno"
                cmd = New MySqlCommand(castr, con1)
                cmd.Parameters.AddWithValue("@osno", reader.GetString(1))
                cmd.Parameters.AddWithValue("@wf", reader.GetString(4))
                cmd.Parameters.AddWithValue("@slipno", reader.GetString(2))
                reader1 = cmd.ExecuteReader()
                Try
                    ' With no matching row, GetString throws, reader1 is closed in the Catch, and
                    ' rtkot stays 0 while the rate cell stays blank.
                    reader1.Read()

                    xlsht1.Cells(opos, 10) = reader1.GetString(0)
                    rtkot = reader1.GetString(0)
                    reader1.Close()

                Catch ex As Exception
                    reader1.Close()
                End Try
                ' With rate 0 the amount equals the area itself. Otherwise it is area × pieces ×
                ' rate: an area of 6 with 4 pieces at rate 25 gives 600.
                If rtkot = 0 Then
                    xlsht1.Cells(opos, 11) = cAREA * reader.GetString(7)
                    totlamnt = totlamnt + cAREA * reader.GetString(7)
                Else
                    xlsht1.Cells(opos, 11) = cAREA * reader.GetString(7) * rtkot
                    totlamnt = totlamnt + (cAREA * reader.GetString(7) * rtkot)
                End If


                ' qnity2 stays index-aligned with recqlty, recdesign and reccolor. A new
                ' quality/design/color key appends its area here, and a repeated key adds to the
                ' slot mm found above. Two rows of one key with 12 and 8 units of area give one
                ' entry of 20.
                If qnity2.Count < recqlty.Count Then
                    qnity2.Add(cAREA * reader.GetString(7))
                ElseIf recontio = True Then
                    qnity2(mm) = qnity2(mm) + (cAREA * reader.GetString(7))
                End If

                ' Column 8 of the received row fills the Penalty cell.
                xlsht1.Cells(opos, 12) = reader.GetString(8)
                ' The area total feeds the Total row, the average rate and the second deduction in
                ' the payment section.
                totalamtqnty = totalamtqnty + cAREA * reader.GetString(7)

                ' totalpcs adds the same penalty column inside a Try, so a value that does not
                ' convert adds nothing.
                Try
                    totalpcs = totalpcs + reader.GetString(8)
                Catch ex As Exception
                    totalpcs = totalpcs + 0
                End Try

                ' reccarpet counts received pieces. It decides the no-carpets message and fills
                ' the Total row's piece cell.
                reccarpet = reccarpet + reader.GetString(7)
                opos = opos + 1
                ' tc sums the penalty column a second time without a Try. It feeds the Total row
                ' and the payment balance.
                tc = tc + reader.GetString(8)
                con1.Close()
            End If
        Loop
        ' When no received row passed the filter, or the pieces sum to 0, a message row replaces
        ' the table.
        If reccarpet = 0 Then
            xlsht1.Cells(opos, 2) = "No carpets had been received till now."
            opos = opos + 1
        End If

        reader.Close()

        ' In the Total row the rate column shows a dash because rates are not summed.
        xlsht1.Cells(opos, 7) = "--------------"
        xlsht1.Cells(opos, 8) = "--------------"
        xlsht1.Cells(opos, 9) = "--------------"
        xlsht1.Cells(opos, 10) = "--------------"
        xlsht1.Cells(opos, 11) = "--------------"
        xlsht1.Cells(opos, 12) = "--------------"
        opos = opos + 1
        xlsht1.Cells(opos, 6) = "Total"
        xlsht1.Cells(opos, 7) = reccarpet
        xlsht1.Cells(opos, 8) = totalamtbana
        xlsht1.Cells(opos, 9) = totalamtqnty
        xlsht1.Cells(opos, 10) = "-"
        xlsht1.Cells(opos, 11) = totlamnt
        xlsht1.Cells(opos, 12) = tc

        opos = opos + 1
        ' The issued-materials heading is followed by one blank row.
        xlsht1.Cells(opos, 1) = "Materials Issued________________________________________________________________________________________________________"
        opos = opos + 2

        ' matrow marks the header row of the issued list. The summary columns share that row
        ' and then advance separately.
        matrow = opos
        xlsht1.Cells(opos, 1) = "Date"
        xlsht1.Cells(opos, 2) = "Challan No"
        xlsht1.Cells(opos, 3) = "Material"
        xlsht1.Cells(opos, 4) = "Sub Material"
        xlsht1.Cells(opos, 5) = "Qnty (Kg)"
        opos = opos + 1
        Dim qntyssue As Decimal = 0
        ' Issued materials in date order. Column 4 is the date; columns 3, 5, 6 and 7 are challan,
        ' material, sub-material and kilograms.
        castr = "select * from issuedmaterial where id=@id order by dat"
        cmd = New MySqlCommand(castr, con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        reader = cmd.ExecuteReader()
        Do While (reader.Read())
            If CheckGreaterMonth(Datfrom.Text, reader.GetString(4)) = True And CheckGreaterMonth(reader.GetString(4), Datto.Text) = True Then

                xlsht1.Cells(opos, 1) = reader.GetString(4)
                xlsht1.Cells(opos, 2) = reader.GetString(3)
                xlsht1.Cells(opos, 3) = "'" & reader.GetString(5)
                xlsht1.Cells(opos, 4) = "'" & reader.GetString(6)
                xlsht1.Cells(opos, 5) = reader.GetString(7)
                ' qntyssue sums issued kilograms. It decides the empty message and fills the Total
                ' Kg. row.
                qntyssue = qntyssue + reader.GetString(7)
                opos = opos + 1
            End If

        Loop
        reader.Close()
        Dim totalqnty68 As Decimal = 0
        ' The message shows whenever the sum is 0, including when rows exist but their quantities
        ' add to zero.
        If qntyssue = 0 Then
            xlsht1.Cells(opos, 2) = "No materials issued."
            opos = opos + 1
        End If

        xlsht1.Cells(opos, 5) = "-----------------"
        opos = opos + 1
        xlsht1.Cells(opos, 4) = "Total Kg."
        xlsht1.Cells(opos, 5) = Format(qntyssue, "0.00")
        opos = opos + 1
        ' The summary headers go in columns 6 to 12 of the issued list's header row. matrow then
        ' moves down independently of opos.
        xlsht1.Cells(matrow, 6) = "Material"
        xlsht1.Cells(matrow, 7) = "Sub Material"
        xlsht1.Cells(matrow, 8) = "Req. Kg."
        xlsht1.Cells(matrow, 9) = "Isu. Kg."
        xlsht1.Cells(matrow, 10) = "Ret. Kg."
        xlsht1.Cells(matrow, 11) = "Balance"
        xlsht1.Cells(matrow, 12) = "Mt.Amnt."
        matrow = matrow + 1


        ' bpo is reused as a string and set to "0". The RadioButton1 branch overwrites it per
        ' order.
        bpo = 0
        isuph = New List(Of String)
        isuqlty = New List(Of String)
        isuwp = New List(Of String)
        itemqnty = New List(Of Decimal)
        matl1 = New List(Of String)
        submatl = New List(Of String)
        itmnty3 = New List(Of Decimal)
        consl1 = New List(Of String)
        submatrial = New List(Of String)
        itemq1 = New List(Of Decimal)
        ' RadioButton1 bases the requirement on ordered quantities from issueorder. Otherwise it
        ' is based on the received areas gathered above.
        If RadioButton1.Checked = True Then
            ' Columns are read by position: 0 order number, 1 the value bound as wf, 2 quantity, 3
            ' unit code, 6 size passed to calculateArea, 7 slip number, 8 date.
            castr1 = "select osno,tno,quantity,len,startbale,endbale,paymode,slipno,dat from issueorder where id=@id order by slipno"
            cmd = New MySqlCommand(castr1, con)
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            reader = cmd.ExecuteReader()
            Dim t4c As Integer = 13

            Dim r1 As Integer = 0
            Dim ry As Integer = 0
            Dim totql As Double = 0
            Do While (reader.Read())
                If CheckGreaterMonth(Datfrom.Text, reader.GetString(8)) = True And CheckGreaterMonth(reader.GetString(8), Datto.Text) = True Then
                    bpo = reader.GetString(1)
                    ordslip = reader.GetString(0)

                    con1.Open()

                    ' isudetails supplies quality, ph and wp for the order slip. Every detail row
                    ' found repeats the area calculation for the order.
                    Dim cmdisu As New MySqlCommand("select quality, ph, wp from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno", con1)
                    cmdisu.Parameters.AddWithValue("@osno", reader.GetString(0))
                    cmdisu.Parameters.AddWithValue("@wf", bpo)
                    cmdisu.Parameters.AddWithValue("@slipno", reader.GetString(7))
                    Dim readerisu As MySqlDataReader
                    readerisu = cmdisu.ExecuteReader()
                    Do While (readerisu.Read())

                        ' The order's unit code is compared with GetValue, so the column's value
                        ' is compared directly with "M", "F", "Y", "I" and "P".
                        If reader.GetValue(3) = "M" Then

                            calculateArea(reader.GetString(6), "Meter")

                            cct = "Sq.Mtr"

                        ElseIf reader.GetValue(3) = "F" Then

                            calculateArea(reader.GetString(6), "Feet")

                            cct = "Sq.Ft"

                        ElseIf reader.GetValue(3) = "Y" Then

                            calculateArea(reader.GetString(6), "Yard")

                            cct = "Sq.Yrd"
                        ElseIf reader.GetValue(3) = "I" Then

                            calculateArea(reader.GetString(6), "Inch")

                            cct = "Sq.Inch"
                        ElseIf reader.GetValue(3) = "P" Then

                            calculateArea(reader.GetString(6), "Piece")

                            cct = "Pcs"

                        End If

                        If ChkalMtr.Checked = True Then

                            If cct = "Sq.Mtr" Then

                                cAREA = Format(cAREA, "0.00")
                                cct = "Sq.Mtr"

                            ElseIf cct = "Sq.Ft" Then

                                cAREA = Format(cAREA / 9 * 0.836, "0.00")

                                cct = "Sq.Mtr"

                            ElseIf cct = "Sq.Inch" Then

                                cAREA = Format(cAREA / 1296 * 0.836, "0.00")

                                cct = "Sq.Mtr"

                            ElseIf cct = "Sq.Yrd" Then

                                cAREA = Format(cAREA * 0.836, "0.00")

                                cct = "Sq.Mtr"


                            ElseIf cct = "Piece" Then

                                cAREA = Format(cAREA, "0.00")
                                cct = "Piece"

                            End If

                        End If
                        If chkalYd.Checked = True Then

                            If cct = "Sq.Mtr" Then

                                cAREA = Format(cAREA * 1.196, "0.00")

                                cct = "Sq.Yrd"

                            ElseIf cct = "Sq.Ft" Then

                                cAREA = Format(cAREA / 9, "0.00")

                                cct = "Sq.Yrd"

                            ElseIf cct = "Sq.Inch" Then

                                cAREA = Format(cAREA / 1296, "0.00")

                                cct = "Sq.Yrd"

                            ElseIf cct = "Sq.Yrd" Then

                                cAREA = Format(cAREA, "0.00")

                                cct = "Sq.Yrd"

                            ElseIf cct = "Pcs" Then
                                cAREA = Format(cAREA, "0.00")

                                cct = "Pcs"

                            End If

                        End If

                        ' totql adds area times the order quantity read as a Double.
                        totql = totql + cAREA * reader.GetDouble(2)
                        con2.Open()

                        Dim cmmd As String
                        If CheckBox8.Checked = True Then
                            If chkcolr.Checked = True Then
                                cmmd = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                            Else
                                cmmd = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design"

                            End If
                        Else
                            If chkcolr.Checked = True Then
                                cmmd = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                            Else
                                cmmd = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design"

                            End If
                        End If
                        Dim cmmd1 As New MySqlCommand(cmmd, con2)
                        ' Quality, ph and wp from the detail row are bound as quality, design and
                        ' color.
                        cmmd1.Parameters.AddWithValue("@quality", readerisu.GetString(0))
                        cmmd1.Parameters.AddWithValue("@design", readerisu.GetString(1))
                        If chkcolr.Checked = True Then
                            cmmd1.Parameters.AddWithValue("@color", readerisu.GetString(2))
                        End If
                        Dim reader11 As MySqlDataReader = cmmd1.ExecuteReader()
                        Do While (reader11.Read())

                            matl1.Add(reader11.GetString(1))
                            submatl.Add(reader11.GetString(2))

                        Loop
                        reader11.Close()
                        con2.Close()

                        ' Column 0 of isudetails (quality) goes into isuqlty, column 1 (ph)
                        ' into isuph and column 2 (wp) into isuwp.
                        isuqlty.Add(readerisu.GetString(0))
                        isuph.Add(readerisu.GetString(1))
                        isuwp.Add(readerisu.GetString(2))

                        ' itemqnty stays index-aligned with isuqlty, isuph and isuwp. Each entry
                        ' is order quantity × area, for example 4 × 6 = 24.
                        itemqnty.Add(reader.GetString(2) * cAREA)

                    Loop
                    readerisu.Close()
                    con1.Close()
                End If
            Loop

            Dim qltylist As New List(Of String)
            reader.Close()
            Dim designgrp, descqlty1, wpgrp As New List(Of String)
            Dim qltydouble As Decimal
            Dim matureo As Boolean

            qltydouble = 0
            matureo = False
            ' Groups detail rows by identical ph, wp and quality, summing their itemqnty values.
            ' For example, three rows of one triple with 10, 5 and 3 give one group of 18 in
            ' itemq1.
            For y1 As Integer = 0 To isuph.Count - 1

                ' The first row always opens a group, and the group total is summed over every row
                ' that shares its triple.
                If y1 = 0 Then

                    designgrp.Add(isuph(y1))
                    descqlty1.Add(isuqlty(y1))
                    wpgrp.Add(isuwp(y1))
                    For y3 As Integer = 0 To itemqnty.Count - 1

                        If isuph(y1) = isuph(y3) And isuwp(y1) = isuwp(y3) And isuqlty(y1) = isuqlty(y3) Then

                            qltydouble = qltydouble + itemqnty(y3)
                        End If
                    Next
                    itemq1.Add(qltydouble)
                Else

                    ' For later rows, any existing group with the same triple sets matureo, so the
                    ' row is skipped as already counted.
                    For t4 As Integer = 0 To designgrp.Count - 1

                        If designgrp(t4) = isuph(y1) And wpgrp(t4) = isuwp(y1) And descqlty1(t4) = isuqlty(y1) Then
                            matureo = True
                        End If
                    Next
                    If matureo = False Then

                        For y3 As Integer = 0 To itemqnty.Count - 1

                            If isuph(y1) = isuph(y3) And isuwp(y1) = isuwp(y3) And isuqlty(y1) = isuqlty(y3) Then

                                qltydouble = qltydouble + itemqnty(y3)

                            End If

                        Next
                        designgrp.Add(isuph(y1))
                        descqlty1.Add(isuqlty(y1))
                        wpgrp.Add(isuwp(y1))
                        itemq1.Add(qltydouble)

                    End If

                End If
                ' matureo and qltydouble are reset after every row so each new group starts from
                ' zero.
                matureo = False
                qltydouble = 0

            Next

            Dim rianyo As Boolean = False
            Dim itmnty4 As New List(Of Decimal)
            ' The material lists are emptied so the per-group pass below fills them afresh.
            matl1.Clear()
            submatl.Clear()
            itmnty3.Clear()
            consl1.Clear()
            submatrial.Clear()
            itmnty4.Clear()
            matl1.Clear()
            submatl.Clear()
            itmnty3.Clear()

            ' For each group, con3 carries a material-setting lookup, giving one
            ' matl1/submatl/itmnty3 entry per setting row.
            For uy As Integer = 0 To designgrp.Count - 1


                con3.Open()
                Dim doubling As Decimal = 0
                Dim paki As String
                If CheckBox8.Checked = True Then
                    If chkcolr.Checked = True Then
                        paki = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "
                    Else
                        paki = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design"

                    End If
                Else
                    If chkcolr.Checked = True Then
                        paki = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "
                    Else
                        paki = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design"

                    End If
                End If

                Dim cmmd114 As New MySqlCommand(paki, con3)
                ' descqlty1 carries the quality values, designgrp the ph values and wpgrp
                ' the wp values, so these bindings match the quality, design and color of the
                ' setting.
                cmmd114.Parameters.AddWithValue("@quality", descqlty1(uy))
                cmmd114.Parameters.AddWithValue("@design", designgrp(uy))
                If chkcolr.Checked = True Then
                    cmmd114.Parameters.AddWithValue("@color", wpgrp(uy))
                End If
                Dim reader11p As MySqlDataReader = cmmd114.ExecuteReader()
                Do While (reader11p.Read())
                    matl1.Add(reader11p.GetString(1))
                    submatl.Add(reader11p.GetString(2))
                    ' Required kilograms for a setting row are its quantity × the group total. For
                    ' example, 0.4 × 18 gives 7.2.
                    itmnty3.Add(reader11p.GetString(0) * itemq1(uy))
                Loop
                reader11p.Close()
                con3.Close()

            Next
            ' itemq1 is cleared and reused for per-material totals aligned with consl1.
            itemq1.Clear()
            Dim ass2 As Decimal = 0
            ' Collapses the setting rows to distinct material/sub-material pairs. Each pair's
            ' total is the sum of itmnty3 over all rows with that pair: 7.2 and 3.0 for one pair
            ' give 10.2.
            For i23 As Integer = 0 To matl1.Count - 1

                Dim doubleq As Decimal = 0
                Dim doubleq1 As Decimal = 0
                Dim nimbo As Boolean = False
                If i23 = 0 Then

                    consl1.Add(matl1(i23))
                    submatrial.Add(submatl(i23))

                    For i4 As Integer = 0 To matl1.Count - 1

                        matrial2 = matl1(i4)
                        submatrial2 = submatl(i4)
                        matrial1 = matl1(i23)
                        submatrial1 = submatl(i23)
                        ass2 = itmnty3(i4)

                        If (matl1(i23) = matl1(i4) And submatl(i23) = submatl(i4)) Then

                            doubleq = doubleq + itmnty3(i4)

                        End If

                    Next

                    itemq1.Add(doubleq)

                    doubleq = 0
                Else

                    doubleq = 0
                    For i5 As Integer = 0 To consl1.Count - 1

                        ' A pair already in consl1 and submatrial sets nimbo and is not added
                        ' again.
                        If consl1(i5) = matl1(i23) And submatrial(i5) = submatl(i23) Then
                            nimbo = True
                        End If

                    Next
                    If nimbo = False Then

                        For i4 As Integer = 0 To matl1.Count - 1

                            matrial2 = matl1(i4)
                            submatrial2 = submatl(i4)
                            matrial1 = matl1(i23)
                            submatrial1 = submatl(i23)
                            ass2 = itmnty3(i4)

                            If (matl1(i23) = matl1(i4) And submatl(i23) = submatl(i4)) Then

                                doubleq = doubleq + itmnty3(i4)

                            End If

                        Next
                        consl1.Add(matl1(i23))
                        submatrial.Add(submatl(i23))

                        itemq1.Add(doubleq)

                    End If

                End If
                rianyo = False
                doubleq = 0
                nimbo = False
            Next

        Else


            ' For each received key, con3 carries a setting lookup that also returns wastage per
            ' unit area.
            For ii As Integer = 0 To recdesign.Count - 1

                Dim matqty As Decimal = 0
                Dim wastg As Decimal = 0
                Dim wastgtotal As Decimal = 0
                con3.Open()
                Dim transfersec As Decimal = 0
                If CheckBox8.Checked = True Then
                    If chkcolr.Checked = True Then
                        matirial = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design and color=@color"
                    Else
                        matirial = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design"
                    End If
                Else
                    If chkcolr.Checked = True Then
                        matirial = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design and color=@color"
                    Else
                        matirial = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@quality and design=@design"
                    End If
                End If
                cmd = New MySqlCommand(matirial, con3)
                cmd.Parameters.AddWithValue("@quality", recqlty(ii))
                cmd.Parameters.AddWithValue("@design", recdesign(ii))
                If chkcolr.Checked = True Then
                    cmd.Parameters.AddWithValue("@color", reccolor(ii))
                End If
                reader = cmd.ExecuteReader()
                Do While (reader.Read())
                    matl1.Add(reader.GetString(1))
                    submatl.Add(reader.GetString(2))
                    ' If quantity or wastage cannot be read, both become 0, so that setting row
                    ' adds nothing to the requirement.
                    Try
                        matqty = reader.GetString(0)
                        wastg = reader.GetString(3)
                        wastgtotal = wastgtotal + reader.GetString(3)
                    Catch ex As Exception
                        matqty = 0
                        wastg = 0
                    End Try
                    ' The requirement uses quantity plus wastage per unit area, times the key's
                    ' received area. For example, (0.5 + 0.05) × 20 gives 11.
                    matqty = matqty + wastg
                    itmnty3.Add(matqty * qnity2(ii))
                Loop
                ' Wasta adds the key's summed wastage times its area. Settings of 0.05 and 0.02
                ' over an area of 20 add 1.4.
                Wasta = Wasta + wastgtotal * qnity2(ii)
                reader.Close()
                con3.Close()

            Next
            ' qnity2 no longer holds areas. From here it holds required kilograms per distinct
            ' material, aligned with consl1.
            qnity2.Clear()
            Dim tq As Decimal = 0
            Dim matexist As Boolean = False
            ' Same grouping as the order branch: each distinct material/sub-material pair gets the
            ' sum of itmnty3 over all matching setting rows.
            For im As Integer = 0 To matl1.Count - 1

                Dim total2 As Decimal = 0
                Dim total22 As Decimal = 0
                matexist = False
                If im = 0 Then
                    consl1.Add(matl1(im).Trim())
                    submatrial.Add(submatl(im).Trim())
                    For im2 As Integer = 0 To matl1.Count - 1

                        matrial2 = matl1(im2)
                        submatrial2 = submatl(im2)
                        matrial1 = matl1(im)
                        submatrial1 = submatl(im)
                        tq = itmnty3.Item(im2)

                        If (matl1(im) = matl1(im2) And submatl(im) = submatl(im2)) Then

                            total2 = total2 + itmnty3.Item(im2)

                        End If

                    Next
                    qnity2.Add(total2)
                    total2 = 0
                Else
                    total2 = 0
                    For im1 As Integer = 0 To consl1.Count - 1
                        ' matexist marks a pair already present in consl1 and submatrial, which is
                        ' then skipped.
                        If consl1(im1) = matl1(im) And submatrial(im1) = submatl(im) Then
                            matexist = True
                        End If
                    Next
                    If matexist = False Then
                        For im2 As Integer = 0 To matl1.Count - 1
                            matrial2 = matl1(im2)
                            submatrial2 = submatl(im2)
                            matrial1 = matl1(im)
                            submatrial1 = submatl(im)
                            tq = itmnty3.Item(im2)

                            If (matl1(im) = matl1(im2) And submatl(im) = submatl(im2)) Then

                                total2 = total2 + itmnty3.Item(im2)

                            End If

                        Next
                        consl1.Add(matl1(im))
                        submatrial.Add(submatl(im))
                        qnity2.Add(total2)

                    End If

                End If
                total2 = 0
                matexist = False
            Next

        End If


        Dim totalbalance As Decimal = 0
        Dim openweighttotal As Decimal = 0
        Dim balancetotal As Decimal = 0
        Dim ttl2amtt As Decimal = 0
        Dim totaliss1 As Decimal = 0

        Dim reqtana, reqbana, reqpoly, reqwool, reqsilk As Decimal
        Dim isstana, issbana, isspoly, isswool, isssilk As Decimal
        Dim rettana, retbana, retpoly, retwool, retsilk As Decimal
        ' One summary row per required material, written at matrow in columns 6 to 12.
        For zz As Integer = 0 To consl1.Count - 1

            xlsht1.Cells(matrow, 6) = " " & consl1(zz)
            xlsht1.Cells(matrow, 7) = " " & submatrial(zz)

            ' Required kilograms come from itemq1 or qnity2, depending on RadioButton1.
            ' totalbalance sums this Req. Kg. column for the Total row.
            If RadioButton1.Checked = True Then
                xlsht1.Cells(matrow, 8) = Format(itemq1(zz), "0.000")
                totalbalance = totalbalance + Format(itemq1(zz), "0.000")
            Else

                xlsht1.Cells(matrow, 8) = Format(qnity2(zz), "0.000")
                totalbalance = totalbalance + Format(qnity2(zz), "0.000")
                ' Yarn groups are chosen by exact, case-sensitive material names. A name found in
                ' no list still counts in the row totals but in no group.
                If consl1(zz) = "Kati" Or consl1(zz) = "N.Z. WOOL" Or consl1(zz) = "KATI 60C" Or consl1(zz) = "SEMI" Or consl1(zz) = "8 C WOOL" Or consl1(zz) = "WOOL" Or consl1(zz) = "Indian Wool" Or consl1(zz) = "WOOL PET" Or consl1(zz) = "60 C INDIAN WOOL" Or consl1(zz) = "Woollen Yarn" Or consl1(zz) = "NATURAL WOOL" Or consl1(zz) = "NYLON" Or consl1(zz) = "HAND SPAIN" Then
                    reqwool = reqwool + Format(qnity2(zz), "0.000")
                End If
                If consl1(zz) = "POLYESTER" Or consl1(zz) = "POLYSTER" Or consl1(zz) = "2/10" Or consl1(zz) = "Polyster" Then
                    reqpoly = reqpoly + Format(qnity2(zz), "0.000")
                End If
                If consl1(zz) = "VISCOSE" Or consl1(zz) = "STAPLE" Or consl1(zz) = "8 PLY 2/32" Or consl1(zz) = "5 PLY 2/16" Or consl1(zz) = "SILK" Or consl1(zz) = "BAMBOO SILK" Or consl1(zz) = "RAYAN SILK" Or consl1(zz) = "0 C SILK" Then
                    reqsilk = reqsilk + Format(qnity2(zz), "0.000")
                End If
                If consl1(zz) = "Soot" Or consl1(zz) = "Bana" Or consl1(zz) = "BANA" Or consl1(zz) = "Tharri" Or consl1(zz) = "60 C 2 PLY" Or consl1(zz) = "CONE" Or consl1(zz) = "THARRI" Or consl1(zz) = "COTTON BANA" Or consl1(zz) = "60 C INDIAN W" Or consl1(zz) = "COTTON" Then
                    reqbana = reqbana + Format(qnity2(zz), "0.000")
                End If
                If consl1(zz) = "TANA" Or consl1(zz) = "COTTON TANA" Or consl1(zz) = "6/6" Or consl1(zz) = "TAANA" Or consl1(zz) = "8/6" Or consl1(zz) = "COAN" Or consl1(zz) = "DT 9/6" Or consl1(zz) = "10/10" Or consl1(zz) = "12/20" Or consl1(zz) = "7/6" Or consl1(zz) = "4/3" Then
                    reqtana = reqtana + Format(qnity2(zz), "0.000")
                End If

            End If


            Dim castr10025 As String
            Dim cmd10025 As MySqlCommand
            Dim issued2 As Decimal
            Dim reader10025 As MySqlDataReader
            ' Issued totals are reset per material, while the group sums keep running across all
            ' materials.
            totaliss1 = 0
            issued2 = 0


            ' This Try covers the issued and returned lookups and the row's remaining cells. On
            ' failure those cells stay blank, but matrow still advances.
            Try
                ' All issued rows for the pair and contractor are read, and the date filter is
                ' applied in code on column 1.
                castr10025 = "select quantity,dat from issuedmaterial where material=@material and submaterial=@submaterial and id=@id"
                cmd10025 = New MySqlCommand(castr10025, con)
                cmd10025.Parameters.AddWithValue("@material", consl1(zz))
                cmd10025.Parameters.AddWithValue("@submaterial", submatrial(zz))
                cmd10025.Parameters.AddWithValue("@id", ComboBox1.Text)
                reader10025 = cmd10025.ExecuteReader()

                Do While (reader10025.Read())
                    If CheckGreaterMonth(Datfrom.Text, reader10025.GetString(1)) = True And CheckGreaterMonth(reader10025.GetString(1), Datto.Text) = True Then


                        Try
                            ' The trimmed name is written back into consl1, so later lookups for
                            ' this pair use the trimmed text.
                            consl1(zz) = Trim(consl1(zz))
                            ' totaliss1 sums the pair's issued kilograms. issued2 holds the
                            ' current row's amount for the group sums below.
                            totaliss1 = totaliss1 + reader10025.GetString(0)
                            issued2 = reader10025.GetString(0)
                            If consl1(zz) = "Kati" Or consl1(zz) = "N.Z. WOOL" Or consl1(zz) = "SEMI" Or consl1(zz) = "KATI 60C" Or consl1(zz) = "8 C WOOL" Or consl1(zz) = "WOOL" Or consl1(zz) = "Indian Wool" Or consl1(zz) = "WOOL PET" Or consl1(zz) = "60 C INDIAN WOOL" Or consl1(zz) = "Woollen Yarn" Or consl1(zz) = "NATURAL WOOL" Or consl1(zz) = "NYLON" Or consl1(zz) = "HAND SPAIN" Then
                                isswool = isswool + Format(issued2, "0.000")
                            End If
                            If consl1(zz) = "VISCOSE" Or consl1(zz) = "STAPLE" Or consl1(zz) = "8 PLY 2/32" Or consl1(zz) = "5 PLY 2/16" Or consl1(zz) = "SILK" Or consl1(zz) = "BAMBOO SILK" Or consl1(zz) = "RAYAN SILK" Or consl1(zz) = "0 C SILK" Then
                                isssilk = isssilk + Format(issued2, "0.000")
                            End If
                            If consl1(zz) = "Soot" Or consl1(zz) = "Bana" Or consl1(zz) = "BANA" Or consl1(zz) = "Tharri" Or consl1(zz) = "CONE" Or consl1(zz) = "60 C 2 PLY" Or consl1(zz) = "THARRI" Or consl1(zz) = "COTTON BANA" Or consl1(zz) = "60 C INDIAN W" Or consl1(zz) = "COTTON" Then
                                issbana = issbana + Format(issued2, "0.000")
                            End If
                            If consl1(zz) = "POLYESTER" Or consl1(zz) = "POLYSTER" Or consl1(zz) = "2/10" Or consl1(zz) = "Polyster" Then
                                isspoly = isspoly + Format(issued2, "0.000")
                            End If
                            If consl1(zz) = "TANA" Or consl1(zz) = "COTTON TANA" Or consl1(zz) = "6/6" Or consl1(zz) = "TAANA" Or consl1(zz) = "8/6" Or consl1(zz) = "COAN" Or consl1(zz) = "DT 9/6" Or consl1(zz) = "10/10" Or consl1(zz) = "12/20" Or consl1(zz) = "7/6" Or consl1(zz) = "4/3" Then
                                isstana = isstana + Format(issued2, "0.000")
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                Loop

                reader10025.Close()

                Dim credit As String
                Dim credit1 As MySqlCommand
                Dim credit2 As Decimal = 0
                Dim credit3 As MySqlDataReader
                Dim credit4 As Decimal = 0

                Try
                    ' Returns come from creditmaterial: date in column 2, kilograms in column 5.
                    ' credit2 totals them for the row.
                    credit = "select * from creditmaterial where material=@material and submaterial=@submaterial and id=@id order by dat"
                    credit1 = New MySqlCommand(credit, con)
                    credit1.Parameters.AddWithValue("@material", consl1(zz))
                    credit1.Parameters.AddWithValue("@submaterial", submatrial(zz))
                    credit1.Parameters.AddWithValue("@id", ComboBox1.Text)
                    credit3 = credit1.ExecuteReader()
                    Do While (credit3.Read())
                        If CheckGreaterMonth(Datfrom.Text, credit3.GetString(2)) = True And CheckGreaterMonth(credit3.GetString(2), Datto.Text) = True Then

                            Try
                                consl1(zz) = Trim(consl1(zz))
                                credit2 = credit2 + credit3.GetString(5)
                                credit4 = credit3.GetString(5)

                                If consl1(zz) = "Kati" Or consl1(zz) = "N.Z. WOOL" Or consl1(zz) = "SEMI" Or consl1(zz) = "KATI 60C" Or consl1(zz) = "8 C WOOL" Or consl1(zz) = "WOOL" Or consl1(zz) = "Indian Wool" Or consl1(zz) = "WOOL PET" Or consl1(zz) = "60 C INDIAN WOOL" Or consl1(zz) = "Woollen Yarn" Or consl1(zz) = "NATURAL WOOL" Or consl1(zz) = "NYLON" Or consl1(zz) = "HAND SPAIN" Then
                                    retwool = retwool + Format(credit4, "0.000")
                                End If

                                If consl1(zz) = "VISCOSE" Or consl1(zz) = "STAPLE" Or consl1(zz) = "8 PLY 2/32" Or consl1(zz) = "5 PLY 2/16" Or consl1(zz) = "SILK" Or consl1(zz) = "BAMBOO SILK" Or consl1(zz) = "RAYAN SILK" Or consl1(zz) = "0 C SILK" Then
                                    retsilk = retsilk + Format(credit4, "0.000")
                                End If
                                If consl1(zz) = "Soot" Or consl1(zz) = "Bana" Or consl1(zz) = "BANA" Or consl1(zz) = "CONE" Or consl1(zz) = "Tharri" Or consl1(zz) = "60 C 2 PLY" Or consl1(zz) = "THARRI" Or consl1(zz) = "COTTON BANA" Or consl1(zz) = "60 C INDIAN W" Or consl1(zz) = "COTTON" Then
                                    retbana = retbana + Format(credit4, "0.000")
                                End If
                                If consl1(zz) = "POLYESTER" Or consl1(zz) = "POLYSTER" Or consl1(zz) = "2/10" Or consl1(zz) = "Polyster" Then
                                    retpoly = retpoly + Format(credit4, "0.000")
                                End If
                                If consl1(zz) = "TANA" Or consl1(zz) = "COTTON TANA" Or consl1(zz) = "6/6" Or consl1(zz) = "TAANA" Or consl1(zz) = "8/6" Or consl1(zz) = "COAN" Or consl1(zz) = "DT 9/6" Or consl1(zz) = "10/10" Or consl1(zz) = "12/20" Or consl1(zz) = "7/6" Or consl1(zz) = "4/3" Then
                                    rettana = rettana + Format(credit4, "0.000")
                                End If

                            Catch ex As Exception

                            End Try
                        End If
                    Loop

                    credit3.Close()
                Catch ex As Exception

                End Try


                ' Issued and returned kilograms fill columns 9 and 10, each rounded to three
                ' decimals.
                xlsht1.Cells(matrow, 9) = Format(totaliss1, "0.000")
                xlsht1.Cells(matrow, 10) = Format(credit2, "0.000")


                If RadioButton1.Checked = True Then
                    ' The row balance is required − issued + returned: 11 − 12 + 2 gives 1.
                    ' balancetotal adds only required − issued, so here it adds −1.
                    xlsht1.Cells(matrow, 11) = Format(itemq1(zz) - totaliss1 + credit2, "0.000")

                    balancetotal = balancetotal + Format(itemq1(zz) - totaliss1, "0.000")

                Else
                    xlsht1.Cells(matrow, 11) = Format(qnity2(zz) - totaliss1 + credit2, "0.000")
                    balancetotal = balancetotal + Format(qnity2(zz) - totaliss1, "0.000")


                End If

                ' Issued and returned totals across all rows feed the Total row's Isu. Kg. and
                ' Ret. Kg. cells.
                openweighttotal = openweighttotal + totaliss1
                ttl2amtt = ttl2amtt + credit2
                xlsht1.Cells(matrow, 12) = 0
            Catch ex As Exception

            End Try
            matrow = matrow + 1
        Next
        ' With CheckBox4 checked, materials issued to the contractor but missing from the
        ' requirement list get extra summary rows.
        If CheckBox4.Checked = True Then

            castr = "select distinct(material) from issuedmaterial where id=@id"
            cmd = New MySqlCommand(castr, con)
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            reader = cmd.ExecuteReader()

            Do While (reader.Read())
                ' con1 carries the sub-material query while con still holds the distinct-material
                ' reader.
                con1.Open()
                castr = "select distinct(submaterial) from issuedmaterial where material=@material and id=@id"
                Dim cmd1 As New MySqlCommand(castr, con1)
                cmd1.Parameters.AddWithValue("@material", reader.GetString(0))
                cmd1.Parameters.AddWithValue("@id", ComboBox1.Text)
                Dim reader1 As MySqlDataReader
                reader1 = cmd1.ExecuteReader()
                Dim submat, mat As String
                Dim listed As Boolean
                Dim iok As Decimal = 0

                Try
                    Do While (reader1.Read())
                        iok = 0
                        listed = False
                        mat = reader.GetString(0)
                        submat = reader1.GetString(0)
                        mat = mat.Trim()
                        submat = submat.Trim()


                        ' Names are compared trimmed on both sides, so stray spaces in stored
                        ' names do not create extra rows.
                        For alo As Integer = 0 To consl1.Count - 1
                            If consl1(alo).Trim() = mat And submatrial(alo).Trim() = submat Then
                                listed = True
                                Exit For
                            End If
                        Next

                        ' An unlisted pair gets a row with required weight 0 and its in-range
                        ' issued and returned totals.
                        If listed = False Then



                            con2.Open()
                            Dim castr2 As String
                            Dim cmd2 As MySqlCommand
                            Dim reader2 As MySqlDataReader

                            castr2 = "select quantity,dat from issuedmaterial where material=@material and submaterial=@submaterial and id=@id"
                            cmd2 = New MySqlCommand(castr2, con2)
                            cmd2.Parameters.AddWithValue("@material", reader.GetString(0))
                            cmd2.Parameters.AddWithValue("@submaterial", reader1.GetString(0))
                            cmd2.Parameters.AddWithValue("@id", ComboBox1.Text)
                            reader2 = cmd2.ExecuteReader()
                            Try
                                Do While (reader2.Read())
                                    If CheckGreaterMonth(Datfrom.Text, reader2.GetString(1)) = True And CheckGreaterMonth(reader2.GetString(1), Datto.Text) = True Then


                                        Try
                                            ' Values that cannot be added are skipped, so iok sums
                                            ' only the issued quantities that convert.
                                            iok = iok + reader2.GetValue(0)
                                        Catch ex As Exception

                                        End Try
                                    End If
                                Loop

                            Catch ex As Exception
                            Finally
                                reader2.Close()
                                con2.Close()

                            End Try


                            xlsht1.Cells(matrow, 6) = " " & reader.GetString(0)
                            xlsht1.Cells(matrow, 7) = " " & reader1.GetString(0)
                            xlsht1.Cells(matrow, 8) = "0.000"
                            xlsht1.Cells(matrow, 9) = Format(iok, "0.000")
                            If mat = "Kati" Or mat = "N.Z. WOOL" Or mat = "KATI 60C" Or mat = "8 C WOOL" Or mat = "WOOL" Or mat = "Indian Wool" Or mat = "WOOL PET" Or mat = "60 C INDIAN WOOL" Or mat = "Woollen Yarn" Or mat = "NATURAL WOOL" Or mat = "NYLON" Or mat = "HAND SPAIN" Then
                                isswool = isswool + Format(iok, "0.000")
                            End If
                            If mat = "VISCOSE" Or mat = "STAPLE" Or mat = "8 PLY 2/32" Or mat = "5 PLY 2/16" Or mat = "SILK" Or mat = "BAMBOO SILK" Or mat = "RAYAN SILK" Or mat = "0 C SILK" Then
                                isssilk = isssilk + Format(iok, "0.000")
                            End If
                            ' The polyester list here also accepts "Polyester", which the
                            ' requirement lists above do not include.
                            If mat = "POLYESTER" Or mat = "POLYSTER" Or mat = "2/10" Or mat = "Polyester" Or mat = "Polyster" Then
                                isspoly = isspoly + Format(iok, "0.000")
                            End If
                            If mat = "Soot" Or mat = "Bana" Or mat = "BANA" Or mat = "CONE" Or mat = "Tharri" Or mat = "60 C 2 PLY" Or mat = "THARRI" Or mat = "COTTON BANA" Or mat = "60 C INDIAN W" Or mat = "COTTON" Then
                                issbana = issbana + Format(iok, "0.000")
                            End If
                            If mat = "TANA" Or mat = "COTTON TANA" Or mat = "6/6" Or mat = "TAANA" Or mat = "8/6" Or mat = "COAN" Or mat = "DT 9/6" Or mat = "10/10" Or mat = "12/20" Or mat = "7/6" Or mat = "4/3" Then
                                isstana = isstana + Format(iok, "0.000")
                            End If

                            ' con2 is reopened for returns, because the Finally above already
                            ' closed it.
                            con2.Open()
                            Dim cred11 As String
                            Dim cred12 As MySqlCommand
                            Dim cred13 As MySqlDataReader
                            Dim cred4 As Decimal = 0
                            Dim cred5 As Decimal = 0

                            cred11 = "select * from creditmaterial where material=@material and submaterial=@submaterial and id=@id"
                            cred12 = New MySqlCommand(cred11, con2)
                            cred12.Parameters.AddWithValue("@material", reader.GetString(0))
                            cred12.Parameters.AddWithValue("@submaterial", reader1.GetString(0))
                            cred12.Parameters.AddWithValue("@id", ComboBox1.Text)
                            cred13 = cred12.ExecuteReader()

                            Try
                                Do While (cred13.Read())
                                    If CheckGreaterMonth(Datfrom.Text, cred13.GetString(2)) = True And CheckGreaterMonth(cred13.GetString(2), Datto.Text) = True Then

                                        Try
                                            cred4 = cred13.GetString(5)
                                            cred5 = cred5 + cred4
                                        Catch ex As Exception

                                        End Try
                                        If mat = "Kati" Or mat = "N.Z. WOOL" Or mat = "KATI 60C" Or mat = "8 C WOOL" Or mat = "WOOL" Or mat = "Indian Wool" Or mat = "WOOL PET" Or mat = "60 C INDIAN WOOL" Or mat = "Woollen Yarn" Or mat = "NATURAL WOOL" Or mat = "NYLON" Or mat = "HAND SPAIN" Then
                                            retwool = retwool + Format(cred4, "0.000")
                                        End If

                                        If mat = "VISCOSE" Or mat = "STAPLE" Or mat = "8 PLY 2/32" Or mat = "5 PLY 2/16" Or mat = "SILK" Or mat = "BAMBOO SILK" Or mat = "RAYAN SILK" Or mat = "0 C SILK" Then
                                            retsilk = retsilk + Format(cred4, "0.000")
                                        End If
                                        If mat = "POLYESTER" Or mat = "POLYSTER" Or mat = "2/10" Or mat = "Polyester" Or mat = "Polyster" Then
                                            retpoly = retpoly + Format(cred4, "0.000")
                                        End If
                                        If mat = "Soot" Or mat = "Bana" Or mat = "BANA" Or mat = "CONE" Or mat = "Tharri" Or mat = "60 C 2 PLY" Or mat = "THARRI" Or mat = "COTTON BANA" Or mat = "60 C INDIAN W" Or mat = "COTTON" Then
                                            retbana = retbana + Format(cred4, "0.000")
                                        End If
                                        If mat = "TANA" Or mat = "COTTON TANA" Or mat = "6/6" Or mat = "TAANA" Or mat = "8/6" Or mat = "COAN" Or mat = "DT 9/6" Or mat = "10/10" Or mat = "12/20" Or mat = "7/6" Or mat = "4/3" Then
                                            rettana = rettana + Format(cred4, "0.000")
                                        End If


                                    End If
                                Loop

                            Catch ex As Exception
                            Finally
                                cred13.Close()
                                con2.Close()

                            End Try

                            xlsht1.Cells(matrow, 10) = Format(cred5, "0.000")


                            ' The balance is 0 − issued + returned: 5 issued and 1 returned give
                            ' −4, while balancetotal adds −5.
                            If RadioButton1.Checked = True Then
                                xlsht1.Cells(matrow, 11) = Format(0 - iok + cred5, "0.000")
                                balancetotal = balancetotal + Format(0 - iok, "0.000")
                            Else
                                xlsht1.Cells(matrow, 11) = Format(0 - iok + cred5, "0.000")
                                balancetotal = balancetotal + (Format(0 - iok, "0.000"))
                            End If

                            openweighttotal = openweighttotal + iok
                            ttl2amtt = ttl2amtt + cred5
                            xlsht1.Cells(matrow, 12) = 0
                            ' matrow advances only when an extra row was written. Pairs already
                            ' listed add nothing.
                            matrow = matrow + 1

                        End If
                    Loop
                Catch ex As Exception
                Finally

                    ' The Finally always closes the sub-material reader and con1, even when a row
                    ' fails.
                    reader1.Close()
                    con1.Close()

                End Try

            Loop

            reader.Close()

        End If
        ' The Total row under the summary shows required, issued and returned sums.
        xlsht1.Cells(matrow, 7) = "----------------"
        xlsht1.Cells(matrow, 8) = "----------------"
        xlsht1.Cells(matrow, 9) = "----------------"
        xlsht1.Cells(matrow, 10) = "----------------"
        xlsht1.Cells(matrow, 11) = "----------------"

        matrow = matrow + 1
        xlsht1.Cells(matrow, 7) = "Total"
        xlsht1.Cells(matrow, 8) = Format(totalbalance, "0.000")
        xlsht1.Cells(matrow, 9) = Format(openweighttotal, "0.000")
        xlsht1.Cells(matrow, 10) = Format(ttl2amtt, "0.000")
        matrow = matrow + 1
        ' Under RadioButton1 no yarn summary is written. The group totals only fill when
        ' RadioButton1 is off, apart from the issued and returned sums.
        If RadioButton1.Checked = True Then

        Else


            xlsht1.Cells(matrow, 8) = "_________________________________________________________"

            matrow = matrow + 1

            ' Yarn summary: wastage and total received weight, then required, net issued and
            ' balance for tana, bana, polyester, wool and silk.
            xlsht1.Cells(matrow, 6) = "Wastage"
            xlsht1.Cells(matrow, 7) = "TOTAL Wt. "
            xlsht1.Cells(matrow, 8) = "TANA"
            xlsht1.Cells(matrow, 9) = "BANA"
            xlsht1.Cells(matrow, 10) = "POLYST."
            xlsht1.Cells(matrow, 11) = "WOOL"
            xlsht1.Cells(matrow, 12) = "SILK"
            matrow = matrow + 1
            xlsht1.Cells(matrow, 6) = Format(Wasta, "0.000")
            xlsht1.Cells(matrow, 7) = Format(totalamtbana, "0.000")
            xlsht1.Cells(matrow, 8) = Format(reqtana, "0.000")
            xlsht1.Cells(matrow, 9) = Format(reqbana, "0.000")
            xlsht1.Cells(matrow, 10) = Format(reqpoly, "0.000")
            ' When any silk is required, wool shows its own requirement and silk takes the
            ' remainder. Otherwise wool takes the remainder of total weight + wastage − tana −
            ' polyester − bana. For example, 100 + 5 − 20 − 30 − 0 gives 55.
            If reqsilk > 0 Then
                xlsht1.Cells(matrow, 11) = Format(reqwool, "0.000")
                xlsht1.Cells(matrow, 12) = Format(totalamtbana + Wasta - (reqtana + (reqpoly + reqbana) + reqwool), "0.000")
            Else
                xlsht1.Cells(matrow, 11) = Format(totalamtbana + Wasta - (reqtana + reqpoly + reqbana), "0.000")
                xlsht1.Cells(matrow, 12) = " "
            End If
            matrow = matrow + 1
            xlsht1.Cells(matrow, 6) = "Tot.WT-Iss."
            xlsht1.Cells(matrow, 7) = Format(totalamtbana + Wasta, "0.000")
            ' Net issue per group is issued minus returned. For example, 25 − 3 gives 22 for tana.
            xlsht1.Cells(matrow, 8) = Format(isstana - rettana, "0.000")
            xlsht1.Cells(matrow, 9) = Format(issbana - retbana, "0.000")
            xlsht1.Cells(matrow, 10) = Format(isspoly - retpoly, "0.000")
            xlsht1.Cells(matrow, 11) = Format(isswool - retwool, "0.000")
            xlsht1.Cells(matrow, 12) = Format(isssilk - retsilk, "0.000")
            matrow = matrow + 1
            xlsht1.Cells(matrow, 6) = "Balance"
            xlsht1.Cells(matrow, 7) = ""
            ' Balance is required minus net issue: 20 − 22 gives −2. The remainder group uses the
            ' same remainder formula as above.
            xlsht1.Cells(matrow, 8) = Format(reqtana - (isstana - rettana), "0.000")
            xlsht1.Cells(matrow, 9) = Format(reqbana - (issbana - retbana), "0.000")
            xlsht1.Cells(matrow, 10) = Format(reqpoly - (isspoly - retpoly), "0.000")
            If reqsilk > 0 Then
                xlsht1.Cells(matrow, 11) = Format(reqwool - (isswool - retwool), "0.000")
                xlsht1.Cells(matrow, 12) = Format(totalamtbana + Wasta - (reqtana + (reqpoly + reqbana) + reqwool) - (isssilk - retsilk), "0.000")
            Else
                xlsht1.Cells(matrow, 11) = Format(totalamtbana + Wasta - (reqtana + reqpoly + reqbana) - (isswool - retwool), "0.000")
                xlsht1.Cells(matrow, 12) = " "

            End If
        End If

        ' opos jumps below whichever block ran longer, the issued list or the summary beside it,
        ' so the next section does not overwrite either.
        If matrow > opos Then
            opos = matrow
        End If
        xlsht1.Cells(opos, 1) = "Materials Returned______________________________________________________________________________________________________"
        opos = opos + 2

        xlsht1.Cells(opos, 1) = "Date"
        xlsht1.Cells(opos, 2) = "Challan No"
        xlsht1.Cells(opos, 3) = "Material"
        xlsht1.Cells(opos, 4) = "Sub Material"
        xlsht1.Cells(opos, 5) = "Qnty (Kg)"
        opos = opos + 1


        ' All returns for the contractor by challan. Columns used are 2 date, 8 challan, 3
        ' material, 4 sub-material and 5 kilograms.
        castr = "select * from creditmaterial where id=@id order by challan"
        cmd = New MySqlCommand(castr, con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        reader = cmd.ExecuteReader()
        Dim wer As Boolean = False
        Dim qntyssue123 As Decimal = 0
        Dim qnty233 As Decimal = 0
        Do While (reader.Read())
            If CheckGreaterMonth(Datfrom.Text, reader.GetString(2)) = True And CheckGreaterMonth(reader.GetString(2), Datto.Text) = True Then


                wer = True
                xlsht1.Cells(opos, 1) = reader.GetValue(2)
                xlsht1.Cells(opos, 2) = reader.GetValue(8)
                xlsht1.Cells(opos, 3) = reader.GetValue(3)
                xlsht1.Cells(opos, 4) = reader.GetValue(4)
                qnty233 = reader.GetValue(5)
                xlsht1.Cells(opos, 5) = Format(qnty233, "0.000")
                qntyssue123 = qntyssue123 + qnty233
                opos = opos + 1
            End If


        Loop
        ' wer records whether any return passed the filter. With none, the message row is written
        ' without advancing opos.
        If wer = False Then
            xlsht1.Cells(opos, 2) = "No Materials Returned!"
        Else
            xlsht1.Cells(opos, 5) = "-----------"
            opos = opos + 1
            xlsht1.Cells(opos, 4) = "Total Kg"
            xlsht1.Cells(opos, 5) = Format(qntyssue123, "0.000")

        End If
        reader.Close()

        opos = opos + 1
        If CheckBox1.Checked = False Then

            xlsht1.Cells(opos, 1) = "Payment Details_______________________________________________________________________________________________________"

            opos = opos + 2
            ' matyui marks the payment header row. Penalty, paid and balance are written beside it
            ' after the payment list is filled.
            Dim matyui As Integer = opos
            Try

                ' tdsper is a percent of the total amount, and the result is rounded to whole
                ' rupees: 25000 / 100 × 1 gives 250. tdsper and secrate hold the values of the last
                ' received row that passed the date check. If this conversion throws, both results
                ' stay 0.
                tdsamt = Format(((totlamnt / 100) * tdsper), "0")

                ' The second deduction is total area times secrate, rounded to a whole number: 500
                ' × 0.5 gives 250.
                secamt = Format(totalamtqnty * secrate, "0")
            Catch ex As Exception

            End Try

            xlsht1.Cells(opos, 2) = "Area"
            xlsht1.Cells(opos, 3) = "Rate"
            xlsht1.Cells(opos, 4) = "Amount"
            xlsht1.Cells(opos, 5) = "Seq.Amt."
            xlsht1.Cells(opos, 9) = "TDS.Amt."
            opos = opos + 1
            xlsht1.Cells(opos, 2) = totalamtqnty
            ' The average rate is amount divided by area, for example 25000 / 1000 gives 25.00.
            ' The zero test keeps a zero area from being used as a divisor.
            If totlamnt = 0 Or totalamtqnty = 0 Then
                xlsht1.Cells(opos, 3) = 0
            Else
                xlsht1.Cells(opos, 3) = Format(totlamnt / totalamtqnty, "0.00")
            End If
            xlsht1.Cells(opos, 4) = totlamnt
            xlsht1.Cells(opos, 5) = secamt
            xlsht1.Cells(opos, 9) = tdsamt
            opos = opos + 1

            castr = "select * from payments where id=@id  order by slipno"
            cmd = New MySqlCommand(castr, con)
            ' Payments are matched on the contractor in ComboBox1, as in the other sections.
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            reader = cmd.ExecuteReader()
            ' Underscores are written first. The headers then overwrite columns 3, 4, 5 and 7, so
            ' only column 6 keeps its rule.
            xlsht1.Cells(opos, 3) = "______________"
            xlsht1.Cells(opos, 4) = "_________________"
            xlsht1.Cells(opos, 5) = "_________________"
            xlsht1.Cells(opos, 6) = "_________________"
            xlsht1.Cells(opos, 7) = "_____________"
            xlsht1.Cells(opos, 3) = "Date"
            xlsht1.Cells(opos, 4) = "Slip No"
            xlsht1.Cells(opos, 5) = "Chq/Vch No."
            xlsht1.Cells(opos, 7) = "Amount (Rs.)"
            opos = opos + 1

            Dim totalpayy As Decimal = 0
            Do While (reader.Read())
                ' Payments use column 0 as the date, 5 as slip number, 1 and 2 joined as the
                ' cheque or voucher, and 3 as amount.
                If CheckGreaterMonth(Datfrom.Text, reader.GetString(0)) = True And CheckGreaterMonth(reader.GetString(0), Datto.Text) = True Then

                    xlsht1.Cells(opos, 3) = reader.GetString(0)
                    xlsht1.Cells(opos, 4) = reader.GetString(5)
                    xlsht1.Cells(opos, 5) = reader.GetString(1) & "-" & reader.GetString(2)
                    xlsht1.Cells(opos, 7) = reader.GetString(3)
                    totalpayy = totalpayy + reader.GetString(3)
                    opos = opos + 1
                End If
            Loop
            reader.Close()

            ' A zero total prints "No Payments." instead of a total, including when payment rows
            ' exist but sum to zero.
            If totalpayy = 0 Then
                xlsht1.Cells(opos, 3) = "No Payments."
            Else
                xlsht1.Cells(opos, 5) = "Total "
                xlsht1.Cells(opos, 7) = totalpayy

            End If


            xlsht1.Cells(matyui, 6) = "Penalty"
            xlsht1.Cells(matyui, 7) = "Paid"
            xlsht1.Cells(matyui, 8) = "Balance"
            matyui = matyui + 1


            xlsht1.Cells(matyui, 6) = tc
            xlsht1.Cells(matyui, 7) = totalpayy

            ' Balance = amount − (penalty + paid + second deduction + TDS). For example, 25000 −
            ' (500 + 20000 + 250 + 250) gives 4000.
            xlsht1.Cells(matyui, 8) = totlamnt - (tc + totalpayy + secamt + tdsamt)

        End If

        ' Excel is made visible before saving, so the user sees the report even when the save
        ' fails.
        xlapp.Application.Visible = True
        Try

            ' Saves a copy under Common Files\XL_report with a name built from "ordertally-", the
            ' slip text with slashes turned into dashes, and a timestamp. A space follows the
            ' folder separator, no extension is given, and any save failure is ignored.
            xlworkbk1.SaveAs(Application.StartupPath & "\Common Files\XL_report\ " & "ordertally-" & Replace(slip, "/", "-") & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception

        End Try
        ' The application, workbook and sheet references are handed to releaseObject in that
        ' order. The workbook stays open in the visible Excel window.
        releaseObject(xlapp)
        releaseObject(xlworkbk1)
        releaseObject(xlsht1)
    End Function
End Class
