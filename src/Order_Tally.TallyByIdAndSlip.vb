' Builds an order tally spreadsheet for one id and one slip by opening an Excel template, filling
' it from MySQL tables, showing it and saving it under a timestamped name. ShowReport_byslp moves
' down the sheet in sections: orders issued, carpets received, materials issued beside materials
' required, a wastage summary, materials returned and payments. jj is the row cursor for the
' left-hand columns, and jjc is the cursor for the requirement table written beside them. Totals
' gathered in earlier sections, such as received area, amount, weight and penalty, feed the
' summaries that come later. Outer readers stay open on con while nested queries run on con1, con2
' and con3, so con must already be open and the others closed when the method is entered.
Imports MySql.Data.MySqlClient

Partial Public Class Order_Tally
    Inherits Form

    ''' <summary>
    ''' Every query filters on the id text in ComboBox1 and the slip text in cmbslip. The list
    ''' selection only names the saved file. Most row-level failures end in empty Catch blocks, so a
    ''' bad row leaves blank or partly filled cells and the report carries on.
    ''' </summary>
    Public Function ShowReport_byslp() As Boolean
        Dim item As String = "A10"
        Dim issq, unit, isut, tno, chn, qlty, isosno As String
        Dim issusm As String
        Dim arsrac, tb, totsub As Decimal
        Dim dtd, dtd2, dtrcv, dtmat, dtord, dtmtl, dtsub, dtcr, dtpay As MySqlDataReader
        Dim myrd, myrd1, myrd2, myrd3, myrd4, myrd5, myrd6, myrd7, myrd22, myrd23 As MySqlDataReader
        Dim cmd2, cmd3, cmd4, cmd5, cmd6, cmd7, cmd8, cmd9, cmd10, cmd11 As MySqlCommand
        Dim sql2, sql4, sql5, sql6 As String
        Dim jj, jjc, fidx, x1, k, k2, i1, f1 As Integer
        Dim isfound, aq, exst As Boolean
        Dim j, acs, suc, isem, ise, ist, suem, suac, umat, usub As List(Of String)
        Dim recarea, forces, reqwt, totm As List(Of Decimal)
        Dim tpc, secrate, tdsper, pcst, tds, rte, pnl, rcvwt, pnltot, knot As Decimal
        Dim isuqty, gtotsub, decimal3, totwwastage As Decimal
        Dim reqtana, reqpoly, reqcotton, reqwool, reqsilk As Decimal
        Dim totArea, totictgarea, totwww, ritsqc As Decimal
        Dim isuwool, isusilk, isucotton, isupoly, isutana As Decimal
        Dim retwool, retsilk, retcotton, retpoly, rettana As Decimal
        Dim isukg, frcs, rsqy, retkg As Decimal
        Dim Decimal1, decimal2 As Decimal
        Dim mt1, sm1, mt2, sm2 As String
        Dim lamt As Decimal
        Dim xmat, xsub As String
        Dim xisu, xret As Decimal
        Dim gtot2 As Decimal

        ' Uses Excel interop, so Excel must be installed. If the template cannot be opened, the
        ' exception leaves the method before any database work, and Excel stays hidden until near
        ' the end.
        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim wrkbk As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "ot.xls")
        ' All output goes to the template's sheet named sheet1, and the fixed header cells at rows
        ' 1, 2 and 6 to 8 are filled first.
        Dim xlWrkSht As Microsoft.Office.Interop.Excel.Worksheet = wrkbk.Worksheets("sheet1") ' sheet1 
        xlWrkSht.Cells(1, 1) = CompanyNam
        xlWrkSht.Cells(2, 1) = CompanyAddress1
        ' Each selected item overwrites slip, so only the last selected entry's second column is
        ' kept. It is used only in the saved file name, never in the queries.
        indexes = Me.lv.SelectedIndices
        For Each index In indexes
            slip = Me.lv.Items(index).SubItems(1).Text
        Next
        Dim cmd As New MySqlCommand
        Dim ttcin As Integer = 0
        Dim rcvpcs As Integer = 0
        Dim u As Integer = 0
        'print date
        xlWrkSht.Cells(6, 1) = "From " & Datfrom.Text & " To " & Datto.Text
        ' The print date is today's date, while the From and To range is copied as typed from the
        ' two date boxes.
        xlWrkSht.Cells(7, 7) = "Print Date " & Format(Now(), "dd/MM/yyyy")
        xlWrkSht.Cells(7, 2) = cmbslip.Text
        xlWrkSht.Cells(8, 2) = ComboBox1.Text
        arsrac = 0
        totsub = 0
        tb = 0
        tno = Nothing
        ' Clears CheckBox6 on the form as a side effect of every run.
        CheckBox6.Checked = False
        ' Row 9 is the first free row below the header cells. Every section writes at jj and moves
        ' it past what it wrote.
        jj = 9
        issq = 0

        'print Issued details
        If CheckBox1.Checked = False Then
            ' This section and the payment section are printed only when CheckBox1 is unchecked.
            ' When they are skipped, ttcin, tb and totsub stay 0.
            xlWrkSht.Cells(jj, 1) = "Order Issued__________________________________________________________________________________________________________"
            jj = jj + 1
            xlWrkSht.Cells(jj, 1) = "Date"
            xlWrkSht.Cells(jj, 2) = "B.PO.No"
            xlWrkSht.Cells(jj, 3) = "C.Slip No"
            xlWrkSht.Cells(jj, 4) = "Quality."
            xlWrkSht.Cells(jj, 5) = "Design"
            xlWrkSht.Cells(jj, 6) = "Color"
            xlWrkSht.Cells(jj, 7) = "Size"
            xlWrkSht.Cells(jj, 8) = "Qnty."
            xlWrkSht.Cells(jj, 9) = "Area"
            xlWrkSht.Cells(jj, 10) = "Req.Wt."
            jj = jj + 1
            ' dtd stays open on con for the whole loop, and a MySqlConnection serves only one open
            ' reader at a time. That is why each row's lookups run on con1 and con2.
            cmd = New MySqlCommand("select * from issueorder where id=@id and slipno=@slip", con)
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            cmd.Parameters.AddWithValue("@slip", cmbslip.Text)
            dtd = cmd.ExecuteReader
            While dtd.Read
                ' Columns of issueorder as used here: 0 id, 1 order number (read into both ordno
                ' and chn), 2 date, 3 piece count, 4 tno, 5 slip, 6 unit letter, 10 size text.
                isut = dtd.GetString(2)
                issusm = dtd.GetString(5)
                ordno = dtd.GetString(1)
                tno = dtd.GetString(4)
                arsrac = 1
                idn = dtd.GetString(0)
                chn = dtd.GetString(1)
                Try
                    ' If column 6 cannot be read, unit is cleared and the row's area is 0.
                    unit = dtd.GetString(6)
                Catch ex As Exception
                    unit = Nothing
                    cAREA = 0
                End Try

                ' con1 is opened for each order row and closed at the bottom of the loop, even
                ' after the inner Catch, so the next row can open it again.
                con1.Open()
                cmd = New MySqlCommand("select * from sheetdetails where osno=@osno and tno=@tno", con1)
                cmd.Parameters.AddWithValue("@osno", ordno)
                cmd.Parameters.AddWithValue("@tno", tno)
                myrd = cmd.ExecuteReader
                ' Only the first sheetdetails row is read. If there is none, the first GetString
                ' on myrd throws. Date, order number and slip are already written by then, the
                ' rest of the row stays blank, and nothing is added to the totals.
                myrd.Read()
                Try
                    xlWrkSht.Cells(jj, 1) = isut
                    xlWrkSht.Cells(jj, 2) = chn
                    xlWrkSht.Cells(jj, 3) = dtd.GetString(5)
                    ' The leading apostrophe makes Excel store the quality as text, so a
                    ' numeric-looking code keeps its exact characters.
                    xlWrkSht.Cells(jj, 4) = ("'" & myrd.GetString(14))
                    xlWrkSht.Cells(jj, 5) = myrd.GetString(2)
                    xlWrkSht.Cells(jj, 6) = myrd.GetString(4)
                    xlWrkSht.Cells(jj, 7) = dtd.GetString(10)
                    xlWrkSht.Cells(jj, 8) = dtd.GetString(3)
                    If unit = "M" Then
                        Call calculateArea(dtd.GetString(10), "Meter")
                        issq = "Sq.Mtr"
                    ElseIf unit = "F" Then
                        Call calculateArea(dtd.GetString(10), "Feet")
                        issq = "Sq.Ft"
                    ElseIf unit = "Y" Then
                        Call calculateArea(dtd.GetString(10), "Yard")
                        issq = "Sq.Yrd"
                    ElseIf unit = "I" Then
                        Call calculateArea(dtd.GetString(10), "Inch")
                        issq = "Sq.Inch"
                    ElseIf unit = "P" Then
                        Call calculateArea(dtd.GetString(10), "Piece")
                        issq = "Pcs"
                    End If

                    'Area Calculation
                    cAREA = Format(cAREA, "0.00")
                    ' Square feet and square inches are first brought to square yards (÷9, ÷1296),
                    ' and square yards are multiplied by 0.836. For example, 36 Sq.Ft gives 36 / 9
                    ' = 4, and 4 × 0.836 = 3.344, shown as 3.34 Sq.Mtr.
                    If ChkalMtr.Checked = True Then
                        If issq = "Sq.Mtr" Then
                            cAREA = Format(cAREA, "0.00")
                            issq = "Sq.Mtr"
                        ElseIf issq = "Sq.Ft" Then
                            cAREA = Format(Convert.ToDouble(cAREA / 9) * 0.836, "0.00")
                            issq = "Sq.Mtr"
                        ElseIf issq = "Sq.Inch" Then
                            cAREA = Format(Convert.ToDouble(cAREA / 1296) * 0.836, "0.00")
                            issq = "Sq.Mtr"
                        ElseIf issq = "Sq.Yrd" Then
                            cAREA = Format(Convert.ToDouble(cAREA) * 0.836, "0.00")
                            issq = "Sq.Mtr"
                        ElseIf issq = "Piece" Then
                            cAREA = Format(cAREA, "0.00")
                            issq = "Piece"
                        End If
                    End If

                    ' This runs after the metre block, so with both boxes ticked the metre result
                    ' is converted again. For example, 36 Sq.Ft becomes 3.34 Sq.Mtr, then 3.34 ×
                    ' 1.196 = 3.99 Sq.Yrd. Square metres use ×1.196, and feet and inches divide
                    ' straight to yards.
                    If chkalYd.Checked = True Then
                        If issq = "Sq.Mtr" Then
                            cAREA = Format(Convert.ToDouble(cAREA) * 1.196, "0.00")
                            issq = "Sq.Yrd"
                        ElseIf issq = "Sq.Ft" Then
                            cAREA = Format(cAREA / 9, "0.00")
                            issq = "Sq.Yrd"
                        ElseIf issq = "Sq.Inch" Then
                            cAREA = Format(cAREA / 1296, "0.00")
                            issq = "Sq.Yrd"
                        ElseIf issq = "Sq.Yrd" Then
                            cAREA = Format(cAREA, "0.00")
                            issq = "Sq.Yrd"
                        ElseIf issq = "Pcs" Then
                            cAREA = Format(cAREA, "0.00")
                            issq = "Pcs"
                        End If
                    End If

                    ' The area column is the area of one piece times the piece count. For example,
                    ' 3.34 × 2 = 6.68. The count string converts implicitly, so a non-numeric
                    ' count throws into the row Catch.
                    xlWrkSht.Cells(jj, 9) = Convert.ToDouble(cAREA) * dtd.GetString(3)
                    tb = Convert.ToDouble(tb) + (Convert.ToDouble(cAREA) * dtd.GetString(3))
                    ttcin = ttcin + dtd.GetString(3)
                    ' con2 holds the materialsetting2 reader while myrd is still open on con1.
                    con2.Open()
                    Dim fc As Decimal = 0
                    Try
                        ' Whichever state CheckBox8 is in, the SQL chosen depends only on chkcolr.
                        ' Ticking chkcolr adds the sheet's color as a filter.
                        If CheckBox8.Checked = True Then
                            If chkcolr.Checked Then
                                sql2 = "select quantity from materialsetting2 where quality=@qlty and design=@dsgn and color=@colr"
                            Else
                                sql2 = "select quantity from materialsetting2 where quality=@qlty and design=@dsgn"
                            End If
                        Else
                            If chkcolr.Checked Then
                                sql2 = "select quantity from materialsetting2 where quality=@qlty and design=@dsgn and color=@colr"
                            Else
                                sql2 = "select quantity from materialsetting2 where quality=@qlty and design=@dsgn"
                            End If
                        End If
                        cmd2 = New MySqlCommand(sql2, con2)
                        cmd2.Parameters.AddWithValue("@qlty", myrd.GetString(14))
                        cmd2.Parameters.AddWithValue("@dsgn", myrd.GetString(2))
                        ' @colr is added only when the chosen SQL names it.
                        If chkcolr.Checked Then cmd2.Parameters.AddWithValue("@colr", myrd.GetString(4))
                        dtd2 = cmd2.ExecuteReader
                        While dtd2.Read
                            ' fc adds up every matching material quantity. For example, rows of
                            ' 1.2 and 0.5 give fc = 1.7.
                            fc = Convert.ToDouble(fc) + dtd2.GetString(0)
                        End While
                        dtd2.Close()
                        con2.Close()
                    Catch ex As Exception
                        con2.Close()
                    End Try
                    ' Req.Wt. is fc × area × pieces. For example, 1.7 × 4.00 × 3 = 20.4. totsub
                    ' keeps the running total for the totals row.
                    xlWrkSht.Cells(jj, 10) = Convert.ToDouble(fc * cAREA) * dtd.GetString(3)
                    totsub = Convert.ToDouble(totsub) + (Convert.ToDouble(fc * cAREA)) * dtd.GetString(3)

                Catch ex As Exception

                End Try
                myrd.Close()
                jj = jj + 1
                con1.Close()
            End While
            dtd.Close()
            ' The dashed line and the totals row sit under the Qnty., Area and Req.Wt. columns,
            ' with the label in column 7.
            xlWrkSht.Cells(jj, 8) = "--------------"
            xlWrkSht.Cells(jj, 9) = "--------------"
            xlWrkSht.Cells(jj, 10) = "--------------"
            jj = jj + 1
            xlWrkSht.Cells(jj, 7) = "Total"
            xlWrkSht.Cells(jj, 8) = ttcin
            xlWrkSht.Cells(jj, 9) = tb
            xlWrkSht.Cells(jj, 10) = totsub
            jj = jj + 1
        End If

        'Received details
        j = New List(Of String)
        ' acs, j and suc are parallel lists of the distinct quality, design and color combinations
        ' seen in received rows. recarea keeps the received area for each combination at the same
        ' index, and the received-area requirement mode later reads them by that index.
        acs = New List(Of String)
        recarea = New List(Of Decimal)
        ' The received section is always printed, whatever CheckBox1 is set to.
        xlWrkSht.Cells(jj, 1) = "Recieved Details________________________________________________________________________________________________________"
        jj = jj + 2

        xlWrkSht.Cells(jj, 1) = "Date"
        xlWrkSht.Cells(jj, 2) = "Ch.No/C.No"
        xlWrkSht.Cells(jj, 3) = "Quality."
        xlWrkSht.Cells(jj, 4) = "Design."
        xlWrkSht.Cells(jj, 5) = "Color"
        xlWrkSht.Cells(jj, 6) = "Size"
        xlWrkSht.Cells(jj, 7) = "Pcs."
        xlWrkSht.Cells(jj, 8) = "Weight"
        xlWrkSht.Cells(jj, 9) = "Area"
        xlWrkSht.Cells(jj, 10) = "Rate"
        xlWrkSht.Cells(jj, 11) = "Amount"
        xlWrkSht.Cells(jj, 12) = "Penalty"
        pnl = 0
        rcvwt = 0
        rte = 0
        pnltot = 0
        qlty = ""
        isfound = False
        fidx = 0
        suc = New List(Of String)
        secrate = 0
        pcst = 0
        tdsper = 0
        tds = 0
        ' Received rows are ordered by recdate. Column 13 is the unit letter, 12 the date, 6 and 3
        ' the two numbers shown as "x/y", 11 the size, 7 the pieces, 10 the weight and 8 the
        ' penalty.
        cmd = New MySqlCommand("select * from recieved where id=@id and slipno=@slip order by recdate", con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        cmd.Parameters.AddWithValue("@slip", cmbslip.Text)
        dtrcv = cmd.ExecuteReader
        jj = jj + 1
        tpc = 0
        While dtrcv.Read
            unit = dtrcv.GetString(13)
            Try
                ' Columns 14 and 15 feed only the payment summary. Every received row
                ' overwrites them, so the last row's values are the ones used. When they
                ' cannot be read, tdsper becomes 1 and secrate 0.
                tdsper = dtrcv.GetValue(14)
                secrate = dtrcv.GetValue(15)
            Catch ex As Exception
                tdsper = 1
                secrate = 0
            End Try
            ' A zero secrate falls back to the value typed in txtsec.
            If secrate = 0 Then Decimal.TryParse(txtsec.Text, secrate)
            ' The leading space written before the challan pair keeps Excel from reading a value
            ' such as "12/3" as a date or number.
            xlWrkSht.Cells(jj, 1) = dtrcv.GetString(12)
            xlWrkSht.Cells(jj, 2) = " " & dtrcv.GetString(6) & "/" & dtrcv.GetString(3)
            con1.Open()
            cmd = New MySqlCommand("select * from sheetdetails where osno=@osno and tno=@tno", con1)
            cmd.Parameters.AddWithValue("@osno", dtrcv.GetString(1))
            cmd.Parameters.AddWithValue("@tno", dtrcv.GetString(4))
            myrd1 = cmd.ExecuteReader
            Try
                ' isfound is reset before the read, so a row without a sheetdetails record
                ' matches no combination and credits its area to none.
                isfound = False
                myrd1.Read()
                qlty = myrd1.GetString(14)
                Try
                    ' u counts the combinations stored so far. The first row that reaches here is
                    ' stored without a search.
                    If u = 0 Then
                        acs.Add(qlty)
                        j.Add(myrd1.GetString(2))
                        suc.Add(myrd1.GetString(4))
                        u = u + 1
                    Else
                        ' A linear search over the stored combinations compares quality, design
                        ' and color together. A match records its index in fidx for the area
                        ' update further down.
                        For x1 = 0 To acs.Count - 1
                            If acs(x1) = qlty And j(x1) = myrd1.GetString(2) And suc(x1) = myrd1.GetString(4) Then
                                fidx = x1
                                isfound = True
                                Exit For
                            End If
                        Next
                        ' A combination not found is appended at the end. recarea then has one
                        ' entry fewer than acs, which is how the area update below knows to append
                        ' instead of add.
                        If isfound = False Then
                            acs.Add(myrd1.GetString(14))
                            j.Add(myrd1.GetString(2))
                            suc.Add(myrd1.GetString(4))
                            u = u + 1
                        End If
                    End If
                Catch ex As Exception

                End Try
                xlWrkSht.Cells(jj, 3) = "'" & myrd1.GetString(14)
                xlWrkSht.Cells(jj, 4) = "'" & myrd1.GetString(2)
                xlWrkSht.Cells(jj, 5) = "'" & myrd1.GetString(4)
                myrd1.Close()
            Catch ex As Exception
                myrd1.Close()
            End Try
            ' Size, pieces and weight are copied from the received row whether or not the
            ' sheetdetails lookup succeeded.
            xlWrkSht.Cells(jj, 6) = dtrcv.GetString(11)
            xlWrkSht.Cells(jj, 7) = dtrcv.GetString(7)
            xlWrkSht.Cells(jj, 8) = dtrcv.GetString(10)
            ' rcvwt sums received weight. It is printed in the totals row and later used as the
            ' total weight in the wastage summary.
            rcvwt = Convert.ToDouble(rcvwt) + dtrcv.GetString(10)
            If unit = "M" Then
                Call calculateArea(dtrcv.GetString(11), "Meter")
                issq = "Sq.Mtr"
            ElseIf unit = "F" Then
                Call calculateArea(dtrcv.GetString(11), "Feet")
                issq = "Sq.Ft"
            ElseIf unit = "Y" Then
                Call calculateArea(dtrcv.GetString(11), "Yard")
                issq = "Sq.Yrd"
            ElseIf unit = "I" Then
                Call calculateArea(dtrcv.GetString(11), "Inch")
                issq = "Sq.Inch"
            ElseIf unit = "P" Then
                Call calculateArea(dtrcv.GetString(11), "Piece")
                issq = "Pcs."
            End If

            'Area Calculation
            If ChkalMtr.Checked = True Then
                ' The same unit conversions as in the issued section are applied here to the
                ' received size, including the second step into yards when both boxes are ticked.
                If issq = "Sq.Mtr" Then
                    cAREA = Format(cAREA, "0.00")
                    issq = "Sq.Mtr"
                ElseIf issq = "Sq.Ft" Then
                    cAREA = Format(Convert.ToDouble(cAREA / 9) * 0.836, "0.00")
                    issq = "Sq.Mtr"
                ElseIf issq = "Sq.Inch" Then
                    cAREA = Format(Convert.ToDouble(cAREA / 1296) * 0.836, "0.00")
                    issq = "Sq.Mtr"
                ElseIf issq = "Sq.Yrd" Then
                    cAREA = Format(Convert.ToDouble(cAREA) * 0.836, "0.00")
                    issq = "Sq.Mtr"
                ElseIf issq = "Piece" Then
                    cAREA = Format(cAREA, "0.00")
                    issq = "Piece"
                End If
            End If

            If chkalYd.Checked = True Then
                If issq = "Sq.Mtr" Then
                    cAREA = Format(Convert.ToDouble(cAREA) * 1.196, "0.00")
                    issq = "Sq.Yrd"
                ElseIf issq = "Sq.Ft" Then
                    cAREA = Format(cAREA / 9, "0.00")
                    issq = "Sq.Yrd"
                ElseIf issq = "Sq.Inch" Then
                    cAREA = Format(cAREA / 1296, "0.00")
                    issq = "Sq.Yrd"
                ElseIf issq = "Sq.Yrd" Then
                    cAREA = Format(cAREA, "0.00")
                    issq = "Sq.Yrd"
                ElseIf issq = "Pcs" Then
                    cAREA = Format(cAREA, "0.00")
                    issq = "Pcs"
                End If
            End If

            ' The received area column is cAREA × pieces. tpc adds up the same product a few lines
            ' below.
            xlWrkSht.Cells(jj, 9) = Convert.ToDouble(cAREA) * dtrcv.GetString(7)
            ' knot is reset for each row so that a missing isudetails record (caught below) gives
            ' 0 and falls back to the plain area amount.
            knot = 0
            ' The knots lookup reuses con1 after the sheetdetails reader is closed and matches on
            ' the received row's order, tno and its own slip column 2.
            cmd = New MySqlCommand("select knots from isudetails where osno=@osno and wf=@wf and slipno=@slip", con1)
            cmd.Parameters.AddWithValue("@osno", dtrcv.GetString(1))
            cmd.Parameters.AddWithValue("@wf", dtrcv.GetString(4))
            cmd.Parameters.AddWithValue("@slip", dtrcv.GetString(2))
            myrd1 = cmd.ExecuteReader
            Try
                myrd1.Read()
                xlWrkSht.Cells(jj, 10) = myrd1.GetString(0)
                knot = myrd1.GetString(0)
                myrd1.Close()
            Catch ex As Exception
                myrd1.Close()
            End Try
            ' The amount is area × pieces when knots is 0, and area × pieces × knots otherwise.
            ' For example, 3.34 × 2 × 150 = 1002. rte adds up the amounts for the totals row and
            ' the payment section.
            If knot = 0 Then
                xlWrkSht.Cells(jj, 11) = Convert.ToDouble(cAREA) * dtrcv.GetString(7)
                rte = Convert.ToDouble(rte) + Convert.ToDouble(cAREA) * dtrcv.GetString(7)
            Else
                xlWrkSht.Cells(jj, 11) = Convert.ToDouble(cAREA) * dtrcv.GetString(7) * Convert.ToDouble(knot)
                rte = Convert.ToDouble(rte) + Convert.ToDouble(cAREA) * dtrcv.GetString(7) * Convert.ToDouble(knot)
            End If
            ' Trace for rows A, B, A: first A appends recarea(0); B is new, so acs has 2 entries
            ' and recarea 1, and B's area is appended; the second A is found at fidx 0 and added
            ' to recarea(0).
            If recarea.Count < acs.Count Then
                recarea.Add(Convert.ToDouble(cAREA) * dtrcv.GetString(7))
            ElseIf isfound = True Then
                recarea(fidx) = Convert.ToDouble(recarea(fidx)) + Convert.ToDouble(cAREA) * dtrcv.GetString(7)
            End If
            xlWrkSht.Cells(jj, 12) = dtrcv.GetString(8)
            tpc = Convert.ToDouble(tpc) + Convert.ToDouble(cAREA) * dtrcv.GetString(7)
            ' pnl gathers the same penalty column inside a Try. pnltot below is the total actually
            ' printed and used in the payment balance.
            Try
                pnl = Convert.ToDouble(pnl) + dtrcv.GetString(8)
            Catch ex As Exception
                pnl = pnl + 0
            End Try
            ' rcvpcs is an Integer, so each piece count string is converted when added. A total of
            ' 0 triggers the no-carpets message below.
            rcvpcs = rcvpcs + dtrcv.GetString(7)
            jj = jj + 1
            pnltot = Convert.ToDouble(pnltot) + dtrcv.GetString(8)
            con1.Close()
        End While
        If rcvpcs = 0 Then
            xlWrkSht.Cells(jj, 2) = "No carpets had been received till now."
            jj = jj + 1
        End If
        dtrcv.Close()
        xlWrkSht.Cells(jj, 7) = "--------------"
        xlWrkSht.Cells(jj, 8) = "--------------"
        xlWrkSht.Cells(jj, 9) = "--------------"
        xlWrkSht.Cells(jj, 10) = "--------------"
        xlWrkSht.Cells(jj, 11) = "--------------"
        xlWrkSht.Cells(jj, 12) = "--------------"
        jj = jj + 1
        ' The received totals row holds pieces, weight, area, a "-" in the rate column, the amount
        ' and the penalty.
        xlWrkSht.Cells(jj, 6) = "Total"
        xlWrkSht.Cells(jj, 7) = rcvpcs
        xlWrkSht.Cells(jj, 8) = rcvwt
        xlWrkSht.Cells(jj, 9) = tpc
        xlWrkSht.Cells(jj, 10) = "-"
        xlWrkSht.Cells(jj, 11) = rte
        xlWrkSht.Cells(jj, 12) = pnltot
        jj = jj + 1

        'Issued materials
        xlWrkSht.Cells(jj, 1) = "Materials Issued________________________________________________________________________________________________________"
        jj = jj + 2
        ' jjc records the header row so the requirement table fills columns 6 to 12 beside the
        ' issued list. From here jj and jjc move on separately.
        jjc = jj
        xlWrkSht.Cells(jj, 1) = "Date"
        xlWrkSht.Cells(jj, 2) = "Challan No"
        xlWrkSht.Cells(jj, 3) = "Material"
        xlWrkSht.Cells(jj, 4) = "Sub Material"
        xlWrkSht.Cells(jj, 5) = "Qnty (Kg)"
        jj = jj + 1
        isuqty = 0
        ' Issued material rows are ordered by dat. Column 4 is the date, 3 the challan, 5 the
        ' material, 6 the submaterial and 7 the kg.
        cmd = New MySqlCommand("select * from issuedmaterial where id=@id and slipno=@slip order by dat", con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        cmd.Parameters.AddWithValue("@slip", cmbslip.Text)
        dtmat = cmd.ExecuteReader
        While dtmat.Read
            xlWrkSht.Cells(jj, 1) = dtmat.GetString(4)
            xlWrkSht.Cells(jj, 2) = dtmat.GetString(3)
            xlWrkSht.Cells(jj, 3) = "'" & dtmat.GetString(5)
            xlWrkSht.Cells(jj, 4) = "'" & dtmat.GetString(6)
            xlWrkSht.Cells(jj, 5) = dtmat.GetString(7)
            isuqty = Convert.ToDouble(isuqty) + dtmat.GetString(7)
            jj = jj + 1
        End While
        dtmat.Close()
        gtotsub = 0
        ' The message is chosen from the summed kg, so rows that all total 0 also print "No
        ' materials issued.".
        If isuqty = 0 Then
            xlWrkSht.Cells(jj, 2) = "No materials issued."
            jj = jj + 1
        End If
        xlWrkSht.Cells(jj, 5) = "-----------------"
        jj = jj + 1
        xlWrkSht.Cells(jj, 4) = "Total Kg."
        xlWrkSht.Cells(jj, 5) = Format(isuqty, "0.00")
        jj = jj + 1
        ' The requirement table's header goes on the same row as the issued list's header, and jjc
        ' then steps below it.
        xlWrkSht.Cells(jjc, 6) = "Material"
        xlWrkSht.Cells(jjc, 7) = "Sub Material"
        xlWrkSht.Cells(jjc, 8) = "Req. Kg."
        xlWrkSht.Cells(jjc, 9) = "Isu. Kg."
        xlWrkSht.Cells(jjc, 10) = "Ret. Kg."
        xlWrkSht.Cells(jjc, 11) = "Balance"
        xlWrkSht.Cells(jjc, 12) = "Mt.Amnt."
        jjc = jjc + 1
        tno = 0
        isem = New List(Of String)
        ise = New List(Of String)
        ist = New List(Of String)
        forces = New List(Of Decimal)
        suem = New List(Of String)
        suac = New List(Of String)
        reqwt = New List(Of Decimal)
        umat = New List(Of String)
        usub = New List(Of String)
        totm = New List(Of Decimal)
        decimal3 = 0
        totwwastage = 0
        reqtana = 0
        reqpoly = 0
        reqcotton = 0
        reqwool = 0
        reqsilk = 0

        ' RadioButton1 bases the requirement on the orders issued on the slip. Otherwise it is
        ' based on the received combinations gathered above. Both modes end with umat and usub as
        ' parallel lists of distinct material and submaterial pairs.
        If RadioButton1.Checked = True Then
            Dim fcnt As Integer
            Dim ckj1, ckj2 As Integer
            ' In this query, column 3 (len) supplies the unit letter, column 6 (paymode) the size
            ' text passed to calculateArea, column 2 the quantity and column 7 the slip for the
            ' isudetails match.
            Dim sqlo As String = "select osno,tno,quantity,len,startbale,endbale,paymode,slipno,dat from issueorder where id=@id and slipno=@slip order by slipno"
            cmd = New MySqlCommand(sqlo, con)
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            cmd.Parameters.AddWithValue("@slip", cmbslip.Text)
            dtord = cmd.ExecuteReader
            ckj1 = 13
            fcnt = 0
            ckj2 = 0
            Dim ttlcsi As Double = 0
            While dtord.Read
                tno = dtord.GetString(1)
                isosno = dtord.GetString(0)

                con1.Open()
                ' isudetails gives quality, ph and wp for each order row. ph is then used as the
                ' design and wp as the color in the materialsetting2 queries.
                cmd3 = New MySqlCommand("select quality, ph, wp from isudetails where osno=@osno and wf=@wf and slipno=@slip", con1)
                cmd3.Parameters.AddWithValue("@osno", dtord.GetString(0))
                cmd3.Parameters.AddWithValue("@wf", tno)
                cmd3.Parameters.AddWithValue("@slip", dtord.GetString(7))
                myrd2 = cmd3.ExecuteReader
                While myrd2.Read

                    ' The area is worked out again for each isudetails row, using the order row's
                    ' unit letter and size.
                    If dtord.GetValue(3) = "M" Then
                        Call calculateArea(dtord.GetString(6), "Meter")
                        issq = "Sq.Mtr"
                    ElseIf dtord.GetValue(3) = "F" Then
                        Call calculateArea(dtord.GetString(6), "Feet")
                        issq = "Sq.Ft"
                    ElseIf dtord.GetValue(3) = "Y" Then
                        Call calculateArea(dtord.GetString(6), "Yard")
                        issq = "Sq.Yrd"
                    ElseIf dtord.GetValue(3) = "I" Then
                        Call calculateArea(dtord.GetString(6), "Inch")
                        issq = "Sq.Inch"
                    ElseIf dtord.GetValue(3) = "P" Then
                        Call calculateArea(dtord.GetString(6), "Piece")
                        issq = "Pcs"
                    End If

                    'Area Calculation
                    If ChkalMtr.Checked = True Then
                        If issq = "Sq.Mtr" Then
                            cAREA = Format(cAREA, "0.00")
                            issq = "Sq.Mtr"
                        ElseIf issq = "Sq.Ft" Then
                            cAREA = Format(Convert.ToDouble(cAREA / 9) * 0.836, "0.00")
                            issq = "Sq.Mtr"
                        ElseIf issq = "Sq.Inch" Then
                            cAREA = Format(Convert.ToDouble(cAREA / 1296) * 0.836, "0.00")
                            issq = "Sq.Mtr"
                        ElseIf issq = "Sq.Yrd" Then
                            cAREA = Format(Convert.ToDouble(cAREA) * 0.836, "0.00")
                            issq = "Sq.Mtr"
                        ElseIf issq = "Piece" Then
                            cAREA = Format(cAREA, "0.00")
                            issq = "Piece"
                        End If
                    End If

                    If chkalYd.Checked = True Then
                        If issq = "Sq.Mtr" Then
                            cAREA = Format(Convert.ToDouble(cAREA) * 1.196, "0.00")
                            issq = "Sq.Yrd"
                        ElseIf issq = "Sq.Ft" Then
                            cAREA = Format(cAREA / 9, "0.00")
                            issq = "Sq.Yrd"
                        ElseIf issq = "Sq.Inch" Then
                            cAREA = Format(cAREA / 1296, "0.00")
                            issq = "Sq.Yrd"
                        ElseIf issq = "Sq.Yrd" Then
                            cAREA = Format(cAREA, "0.00")
                            issq = "Sq.Yrd"
                        ElseIf issq = "Pcs" Then
                            cAREA = Format(cAREA, "0.00")
                            issq = "Pcs"
                        End If
                    End If

                    ttlcsi = ttlcsi + (Convert.ToDouble(cAREA) * dtord.GetDouble(2))
                    con2.Open()

                    If CheckBox8.Checked = True Then
                        If chkcolr.Checked = True Then
                            sql4 = "select quantity,material,submaterial from materialsetting2 where quality=@qlty and design=@dsgn and color=@colr"
                        Else
                            sql4 = "select quantity,material,submaterial from materialsetting2 where quality=@qlty and design=@dsgn"
                        End If
                    Else
                        If chkcolr.Checked = True Then
                            sql4 = "select quantity,material,submaterial from materialsetting2 where quality=@qlty and design=@dsgn and color=@colr"
                        Else
                            sql4 = "select quantity,material,submaterial from materialsetting2 where quality=@qlty and design=@dsgn"
                        End If
                    End If
                    cmd4 = New MySqlCommand(sql4, con2)
                    cmd4.Parameters.AddWithValue("@qlty", myrd2.GetString(0))
                    cmd4.Parameters.AddWithValue("@dsgn", myrd2.GetString(1))
                    If chkcolr.Checked = True Then cmd4.Parameters.AddWithValue("@colr", myrd2.GetString(2))
                    myrd22 = cmd4.ExecuteReader
                    While myrd22.Read
                        suem.Add(myrd22.GetString(1))
                        suac.Add(myrd22.GetString(2))
                    End While
                    myrd22.Close()
                    con2.Close()

                    ' ise keeps the quality, isem the design and ist the color, and forces keeps
                    ' quantity × area for the same index. For example, 2 pieces × 4.78 gives 9.56.
                    ise.Add(myrd2.GetString(0))
                    isem.Add(myrd2.GetString(1))
                    ist.Add(myrd2.GetString(2))
                    forces.Add(dtord.GetString(2) * Convert.ToDouble(cAREA))
                End While

                myrd2.Close()
                con1.Close()
            End While
            Dim newise As List(Of String) = New List(Of String)
            dtord.Close()

            Dim newisem As List(Of String) = New List(Of String)
            Dim newist As List(Of String) = New List(Of String)
            Dim newtm As List(Of String) = New List(Of String)

            Dim checktotamt As Decimal = 0
            Dim sq1 As Boolean = False

            ' Groups the triples into distinct design, quality and color entries (newisem, newist,
            ' newtm). Each new entry gets in totm the sum of forces over all matching indices, so
            ' two rows of 9.56 and 4.00 with the same triple give 13.56.
            For k = 0 To isem.Count - 1
                ' The first index is always new, so it is stored without checking the list.
                If k = 0 Then
                    newisem.Add(isem(k))
                    newist.Add(ise(k))
                    newtm.Add(ist(k))
                    For u = 0 To forces.Count - 1
                        If newisem(k) = isem(u) And newtm(k) = ist(u) And newist(k) = ise(u) Then
                            checktotamt = checktotamt + forces(u)
                        End If
                    Next
                    totm.Add(checktotamt)
                Else
                    ' Any later index whose triple is already in the new lists is skipped, because
                    ' its forces were already summed when that triple first appeared.
                    For u = 0 To newisem.Count - 1
                        If newisem(u) = isem(k) And newtm(u) = ist(k) And newist(u) = ise(k) Then
                            sq1 = True
                        End If
                    Next
                    If sq1 = False Then
                        For u = 0 To forces.Count - 1
                            If isem(k) = isem(u) And ist(k) = ist(u) And ise(k) = ise(u) Then
                                checktotamt = checktotamt + forces(u)
                            End If
                        Next
                        newisem.Add(isem(k))
                        newist.Add(ise(k))
                        newtm.Add(ist(k))
                        totm.Add(checktotamt)
                    End If
                End If
                ' sq1 and checktotamt are reset for each index so that the next triple starts from
                ' a clean state.
                sq1 = False
                checktotamt = 0
            Next

            Dim sq2 As Boolean = False
            Dim newamt As List(Of Decimal) = New List(Of Decimal)
            ' These lists are emptied before being refilled with one entry per material row of
            ' each distinct triple.
            suem.Clear()
            suac.Clear()
            reqwt.Clear()
            umat.Clear()
            usub.Clear()
            newamt.Clear()
            suem.Clear()
            suac.Clear()
            reqwt.Clear()

            ' Each distinct triple looks up its material rows on con3. The quality, design and
            ' color values come from newist, newisem and newtm respectively.
            For u = 0 To newisem.Count - 1
                con3.Open()
                Dim issu1 As Decimal = 0
                If CheckBox8.Checked = True Then
                    If chkcolr.Checked Then
                        sql5 = "select quantity,material,submaterial from materialsetting2 where quality=@qlty and design=@dsgn and color=@colr "
                    Else
                        sql5 = "select quantity,material,submaterial from materialsetting2 where quality=@qlty and design=@dsgn"
                    End If
                Else
                    If chkcolr.Checked Then
                        sql5 = "select quantity,material,submaterial from materialsetting2 where quality=@qlty and design=@dsgn and color=@colr "
                    Else
                        sql5 = "select quantity,material,submaterial from materialsetting2 where quality=@qlty and design=@dsgn"
                    End If
                End If
                cmd5 = New MySqlCommand(sql5, con3)
                cmd5.Parameters.AddWithValue("@qlty", newist(u))
                cmd5.Parameters.AddWithValue("@dsgn", newisem(u))
                If chkcolr.Checked Then cmd5.Parameters.AddWithValue("@colr", newtm(u))
                myrd3 = cmd5.ExecuteReader
                While myrd3.Read
                    suem.Add(myrd3.GetString(1))
                    suac.Add(myrd3.GetString(2))
                    ' Required kg is the material quantity times the triple's summed area. For
                    ' example, 0.8 × 13.56 = 10.848.
                    reqwt.Add(myrd3.GetString(0) * Convert.ToDouble(totm(u)))
                End While
                myrd3.Close()
                con3.Close()
            Next
            ' totm is emptied and refilled as the required kg of each distinct material and
            ' submaterial pair, parallel to umat and usub.
            totm.Clear()
            lamt = 0
            ' Applies the same first-seen grouping to material and submaterial. Each new pair gets
            ' the sum of reqwt over every index with that pair, so 10.848 and 2.5 for the same
            ' pair give 13.348.
            For k = 0 To suem.Count - 1
                Dim foramount As Decimal = 0
                foramount = 0
                sq1 = False
                If k = 0 Then
                    umat.Add(suem(k))
                    usub.Add(suac(k))
                    For u = 0 To suem.Count - 1
                        mt1 = suem(u)
                        sm1 = suac(u)
                        mt2 = suem(k)
                        sm2 = suac(k)
                        lamt = reqwt(u)
                        If suem(k) = suem(u) And suac(k) = suac(u) Then
                            foramount = foramount + reqwt(u)
                        End If
                    Next
                    totm.Add(foramount)
                    foramount = 0
                Else
                    foramount = 0
                    For u = 0 To umat.Count - 1
                        If umat(u) = suem(k) And usub(u) = suac(k) Then
                            sq1 = True
                        End If
                    Next
                    If sq1 = False Then
                        For u = 0 To suem.Count - 1
                            mt1 = suem(u)
                            sm1 = suac(u)
                            mt2 = suem(k)
                            sm2 = suac(k)
                            lamt = reqwt(u)
                            If suem(k) = suem(u) And suac(k) = suac(u) Then
                                foramount = foramount + reqwt(u)
                            End If
                        Next
                        umat.Add(suem(k))
                        usub.Add(suac(k))
                        totm.Add(foramount)
                    End If
                End If
                sq2 = False
                foramount = 0
                sq1 = False
            Next
        Else
            ' In received-area mode, each received combination u looks up its material rows
            ' together with their wastage, using acs, j and suc at the same index.
            For u = 0 To j.Count - 1

                ' These start fresh for each combination so that one combination's values do not
                ' carry into the next.
                Decimal1 = Nothing
                decimal2 = Nothing
                decimal3 = 0

                con3.Open()
                Dim issu As Decimal = 0

                If CheckBox8.Checked = True Then
                    If chkcolr.Checked Then
                        sql6 = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@qlty and design=@dsgn and color=@colr"
                    Else
                        sql6 = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@qlty and design=@dsgn"
                    End If
                Else
                    If chkcolr.Checked Then
                        sql6 = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@qlty and design=@dsgn and color=@colr"
                    Else
                        sql6 = "select quantity,material,submaterial,wastage from materialsetting2 where quality=@qlty and design=@dsgn"
                    End If
                End If
                cmd6 = New MySqlCommand(sql6, con3)
                cmd6.Parameters.AddWithValue("@qlty", acs(u))
                cmd6.Parameters.AddWithValue("@dsgn", j(u))
                If chkcolr.Checked Then cmd6.Parameters.AddWithValue("@colr", suc(u))
                myrd23 = cmd6.ExecuteReader
                While myrd23.Read
                    suem.Add(myrd23.GetString(1))
                    suac.Add(myrd23.GetString(2))
                    Try
                        ' Column 0 is the material quantity and column 3 the wastage. decimal3
                        ' sums the wastage of all material rows of the combination. A row that
                        ' fails to parse counts as 0 and adds nothing to reqwt.
                        Decimal1 = myrd23.GetString(0)
                        decimal2 = myrd23.GetString(3)
                        decimal3 = decimal3 + myrd23.GetString(3)
                    Catch ex As Exception
                        Decimal1 = 0
                        decimal2 = 0
                    End Try
                    ' Required kg per material row is (quantity + wastage) × received area. For
                    ' example, (1.5 + 0.1) × 10 = 16.
                    Decimal1 = Decimal1 + decimal2
                    reqwt.Add(Decimal1 * recarea(u))
                End While

                ' totwwastage adds summed wastage × received area. For example, wastages of 0.1
                ' and 0.05 over 10 units add 1.5, and this becomes the Wastage figure in the
                ' summary.
                totwwastage = totwwastage + (decimal3 * recarea(u))
                myrd23.Close()
                con3.Close()
            Next
            ' recarea is emptied and reused as the required kg of each distinct material and
            ' submaterial pair, so from here on its index follows umat rather than acs.
            recarea.Clear()
            lamt = 0
            Dim sq3 As Boolean = False
            ' Groups by material and submaterial in the same first-seen way as the order-based
            ' mode, adding up reqwt for each new pair.
            For k2 = 0 To suem.Count - 1
                Dim sumreq As Decimal = 0
                sumreq = 0
                sq3 = False
                If k2 = 0 Then
                    umat.Add(suem(k2).Trim())
                    usub.Add(suac(k2).Trim())
                    For u = 0 To suem.Count - 1
                        mt1 = suem(u)
                        sm1 = suac(u)
                        mt2 = suem(k2)
                        sm2 = suac(k2)
                        lamt = reqwt(u)
                        If suem(k2) = suem(u) And suac(k2) = suac(u) Then
                            sumreq = sumreq + reqwt(u)
                        End If
                    Next
                    recarea.Add(sumreq)
                    sumreq = 0
                Else
                    sumreq = 0
                    For u = 0 To umat.Count - 1
                        If umat(u) = suem(k2) And usub(u) = suac(k2) Then
                            sq3 = True
                        End If
                    Next
                    If sq3 = False Then
                        For u = 0 To suem.Count - 1
                            mt1 = suem(u)
                            sm1 = suac(u)
                            mt2 = suem(k2)
                            sm2 = suac(k2)
                            lamt = reqwt(u)
                            If suem(k2) = suem(u) And suac(k2) = suac(u) Then
                                sumreq = sumreq + reqwt(u)
                            End If
                        Next
                        umat.Add(suem(k2))
                        usub.Add(suac(k2))
                        recarea.Add(sumreq)
                    End If
                End If
                sumreq = 0
                sq3 = False
            Next
        End If

        ' These totals and the per-group issued and returned sums are reset before the requirement
        ' table is written.
        totArea = 0
        totictgarea = 0
        totwww = 0
        ritsqc = 0
        isupoly = 0
        isuwool = 0
        retwool = 0
        isucotton = 0
        isutana = 0
        isusilk = 0
        retcotton = 0
        rettana = 0
        retsilk = 0
        retpoly = 0
        ' One table row is written per distinct material and submaterial pair. Required, issued,
        ' returned and balance all share the jjc row.
        For i1 = 0 To umat.Count - 1

            xlWrkSht.Cells(jjc, 6) = (" " & umat(i1))
            xlWrkSht.Cells(jjc, 7) = (" " & usub(i1))
            If RadioButton1.Checked = True Then
                ' The required kg is totm in order mode and recarea in received mode. Each value
                ' is rounded to three decimals before being added to totArea.
                xlWrkSht.Cells(jjc, 8) = Format(totm(i1), "0.000")
                totArea = totArea + (Format(totm(i1), "0.000"))
            Else
                xlWrkSht.Cells(jjc, 8) = Format(recarea(i1), "0.000")
                totArea = totArea + Format(recarea(i1), "0.000")
                ' These name lists sort the required weight into the tana, bana/cotton,
                ' polyester, wool and silk columns of the wastage summary. A name in no list
                ' counts in the totals only. "60 C INDIAN WOOL" is in the wool list only.
                If umat(i1) = "Kati" Or umat(i1) = "N.Z. WOOL" Or umat(i1) = "KATI 60C" Or umat(i1) = "SEMI" Or umat(i1) = "8 C WOOL" Or umat(i1) = "WOOL" Or umat(i1) = "Indian Wool" Or umat(i1) = "WOOL PET" Or umat(i1) = "60 C INDIAN WOOL" Or umat(i1) = "Woollen Yarn" Or umat(i1) = "NATURAL WOOL" Or umat(i1) = "NYLON" Or umat(i1) = "HAND SPAIN" Then
                    reqwool = reqwool + Format(recarea(i1), "0.000")
                End If
                If umat(i1) = "POLYESTER" Or umat(i1) = "POLYSTER" Or umat(i1) = "2/10" Or umat(i1) = "Polyster" Then
                    reqpoly = reqpoly + Format(recarea(i1), "0.000")
                End If
                If umat(i1) = "VISCOSE" Or umat(i1) = "STAPLE" Or umat(i1) = "8 PLY 2/32" Or umat(i1) = "5 PLY 2/16" Or umat(i1) = "SILK" Or umat(i1) = "BAMBOO SILK" Or umat(i1) = "RAYAN SILK" Or umat(i1) = "0 C SILK" Then
                    reqsilk = reqsilk + Format(recarea(i1), "0.000")
                End If
                If umat(i1) = "Soot" Or umat(i1) = "Bana" Or umat(i1) = "BANA" Or umat(i1) = "Tharri" Or umat(i1) = "60 C 2 PLY" Or umat(i1) = "CONE" Or umat(i1) = "THARRI" Or umat(i1) = "COTTON BANA" Or umat(i1) = "60 C INDIAN W" Or umat(i1) = "COTTON" Then
                    reqcotton = reqcotton + Format(recarea(i1), "0.000")
                End If
                If umat(i1) = "TANA" Or umat(i1) = "COTTON TANA" Or umat(i1) = "6/6" Or umat(i1) = "TAANA" Or umat(i1) = "8/6" Or umat(i1) = "COAN" Or umat(i1) = "DT 9/6" Or umat(i1) = "10/10" Or umat(i1) = "12/20" Or umat(i1) = "7/6" Or umat(i1) = "4/3" Then
                    reqtana = reqtana + Format(recarea(i1), "0.000")
                End If
            End If

            ' isukg and frcs start at 0 for each pair. When no issuedmaterial row matches, the
            ' pair shows 0.000 issued.
            isukg = 0
            frcs = 0
            Try
                ' isukg sums the issued kg of this pair for the slip. frcs carries each row's
                ' kg into the issued group totals.
                cmd7 = New MySqlCommand("select quantity,dat from issuedmaterial where material=@mat and submaterial=@sub and id=@id and slipno=@slip", con)
                cmd7.Parameters.AddWithValue("@mat", umat(i1))
                cmd7.Parameters.AddWithValue("@sub", usub(i1))
                cmd7.Parameters.AddWithValue("@id", ComboBox1.Text)
                cmd7.Parameters.AddWithValue("@slip", cmbslip.Text)
                myrd4 = cmd7.ExecuteReader
                While myrd4.Read
                    Try
                        umat(i1) = Trim(umat(i1))
                        isukg = isukg + myrd4.GetString(0)
                        frcs = myrd4.GetString(0)

                        If umat(i1) = "Kati" Or umat(i1) = "N.Z. WOOL" Or umat(i1) = "SEMI" Or umat(i1) = "KATI 60C" Or umat(i1) = "8 C WOOL" Or umat(i1) = "WOOL" Or umat(i1) = "Indian Wool" Or umat(i1) = "WOOL PET" Or umat(i1) = "60 C INDIAN WOOL" Or umat(i1) = "Woollen Yarn" Or umat(i1) = "NATURAL WOOL" Or umat(i1) = "NYLON" Or umat(i1) = "HAND SPAIN" Then
                            isuwool = isuwool + Format(frcs, "0.000")
                        End If
                        If umat(i1) = "VISCOSE" Or umat(i1) = "STAPLE" Or umat(i1) = "8 PLY 2/32" Or umat(i1) = "5 PLY 2/16" Or umat(i1) = "SILK" Or umat(i1) = "BAMBOO SILK" Or umat(i1) = "RAYAN SILK" Or umat(i1) = "0 C SILK" Then
                            isusilk = isusilk + Format(frcs, "0.000")
                        End If
                        If umat(i1) = "Soot" Or umat(i1) = "Bana" Or umat(i1) = "BANA" Or umat(i1) = "Tharri" Or umat(i1) = "CONE" Or umat(i1) = "60 C 2 PLY" Or umat(i1) = "THARRI" Or umat(i1) = "COTTON BANA" Or umat(i1) = "60 C INDIAN W" Or umat(i1) = "COTTON" Then
                            isucotton = isucotton + Format(frcs, "0.000")
                        End If
                        If umat(i1) = "POLYESTER" Or umat(i1) = "POLYSTER" Or umat(i1) = "2/10" Or umat(i1) = "Polyster" Then
                            isupoly = isupoly + Format(frcs, "0.000")
                        End If
                        If umat(i1) = "TANA" Or umat(i1) = "COTTON TANA" Or umat(i1) = "6/6" Or umat(i1) = "TAANA" Or umat(i1) = "8/6" Or umat(i1) = "COAN" Or umat(i1) = "DT 9/6" Or umat(i1) = "10/10" Or umat(i1) = "12/20" Or umat(i1) = "7/6" Or umat(i1) = "4/3" Then
                            isutana = isutana + Format(frcs, "0.000")
                        End If

                    Catch ex As Exception

                    End Try
                End While
                myrd4.Close()
                ' rsqy and retkg start at 0 for each pair, so a pair with no credit rows shows
                ' 0.000 returned.
                rsqy = 0
                retkg = 0
                Try
                    ' Returned material is matched on the creditmaterial challan column against
                    ' the selected slip. Column 5 holds the kg.
                    cmd8 = New MySqlCommand("select * from creditmaterial where material=@mat and submaterial=@sub and id=@id and challan=@slip", con)
                    cmd8.Parameters.AddWithValue("@mat", umat(i1))
                    cmd8.Parameters.AddWithValue("@sub", usub(i1))
                    cmd8.Parameters.AddWithValue("@id", ComboBox1.Text)
                    cmd8.Parameters.AddWithValue("@slip", cmbslip.Text)
                    myrd5 = cmd8.ExecuteReader
                    While myrd5.Read
                        Try
                            umat(i1) = Trim(umat(i1))
                            rsqy = rsqy + myrd5.GetString(5)
                            retkg = myrd5.GetString(5)
                            If umat(i1) = "Kati" Or umat(i1) = "N.Z. WOOL" Or umat(i1) = "SEMI" Or umat(i1) = "KATI 60C" Or umat(i1) = "8 C WOOL" Or umat(i1) = "WOOL" Or umat(i1) = "Indian Wool" Or umat(i1) = "WOOL PET" Or umat(i1) = "60 C INDIAN WOOL" Or umat(i1) = "Woollen Yarn" Or umat(i1) = "NATURAL WOOL" Or umat(i1) = "NYLON" Or umat(i1) = "HAND SPAIN" Then
                                retwool = retwool + Format(retkg, "0.000")
                            End If
                            If umat(i1) = "VISCOSE" Or umat(i1) = "STAPLE" Or umat(i1) = "8 PLY 2/32" Or umat(i1) = "5 PLY 2/16" Or umat(i1) = "SILK" Or umat(i1) = "BAMBOO SILK" Or umat(i1) = "RAYAN SILK" Or umat(i1) = "0 C SILK" Then
                                retsilk = retsilk + Format(retkg, "0.000")
                            End If
                            If umat(i1) = "Soot" Or umat(i1) = "Bana" Or umat(i1) = "BANA" Or umat(i1) = "CONE" Or umat(i1) = "Tharri" Or umat(i1) = "60 C 2 PLY" Or umat(i1) = "THARRI" Or umat(i1) = "COTTON BANA" Or umat(i1) = "60 C INDIAN W" Or umat(i1) = "COTTON" Then
                                retcotton = retcotton + Format(retkg, "0.000")
                            End If
                            If umat(i1) = "POLYESTER" Or umat(i1) = "POLYSTER" Or umat(i1) = "2/10" Or umat(i1) = "Polyster" Then
                                retpoly = retpoly + Format(retkg, "0.000")
                            End If
                            If umat(i1) = "TANA" Or umat(i1) = "COTTON TANA" Or umat(i1) = "6/6" Or umat(i1) = "TAANA" Or umat(i1) = "8/6" Or umat(i1) = "COAN" Or umat(i1) = "DT 9/6" Or umat(i1) = "10/10" Or umat(i1) = "12/20" Or umat(i1) = "7/6" Or umat(i1) = "4/3" Then
                                rettana = rettana + Format(retkg, "0.000")
                            End If

                        Catch ex As Exception

                        End Try
                    End While
                    myrd5.Close()

                Catch ex As Exception

                End Try

                ' Issued and returned kg are written in columns 9 and 10 next to the required kg.
                xlWrkSht.Cells(jjc, 9) = Format(isukg, "0.000")
                xlWrkSht.Cells(jjc, 10) = Format(rsqy, "0.000")
                If RadioButton1.Checked = True Then
                    ' The balance is required − issued + returned. For example, 16 − 15 + 0.5 =
                    ' 1.5.
                    xlWrkSht.Cells(jjc, 11) = Format((totm(i1) - isukg) + rsqy, "0.000")
                    totwww = totwww + Format((totm(i1) - isukg), "0.000")
                Else
                    xlWrkSht.Cells(jjc, 11) = Format((recarea(i1) - isukg) + rsqy, "0.000")
                    totwww = totwww + Format((recarea(i1) - isukg), "0.000")
                End If
                ' totictgarea and ritsqc add up issued and returned kg for the Total row under the
                ' table.
                totictgarea = totictgarea + isukg
                ritsqc = ritsqc + rsqy
                ' Mt.Amnt. is written as 0 on every pair row.
                xlWrkSht.Cells(jjc, 12) = 0
            Catch ex As Exception
            End Try
            jjc = jjc + 1
        Next

        'Issued materials not in the requirement list
        If CheckBox4.Checked = True Then
            ' When CheckBox4 is ticked, material and submaterial pairs issued on the slip that are
            ' not already in the requirement list are appended with 0.000 required. Their issued
            ' and returned kg still count toward the totals and the group sums.
            cmd = New MySqlCommand("select distinct(material) from issuedmaterial where id=@id and slipno=@slip", con)
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            cmd.Parameters.AddWithValue("@slip", cmbslip.Text)
            dtmtl = cmd.ExecuteReader
            While dtmtl.Read
                con1.Open()
                ' dtmtl keeps con busy, so the distinct submaterial query runs on con1, and the
                ' per-pair sums below use con2.
                cmd9 = New MySqlCommand("select distinct(submaterial) from issuedmaterial where material=@mat and id=@id and slipno=@slip", con1)
                cmd9.Parameters.AddWithValue("@mat", dtmtl.GetString(0))
                cmd9.Parameters.AddWithValue("@id", ComboBox1.Text)
                cmd9.Parameters.AddWithValue("@slip", cmbslip.Text)
                dtsub = cmd9.ExecuteReader
                Try
                    While dtsub.Read
                        xisu = 0
                        exst = False
                        xmat = dtmtl.GetString(0)
                        xsub = dtsub.GetString(0)
                        xmat = xmat.Trim()
                        xsub = xsub.Trim()
                        ' Both sides are trimmed before comparing, so a pair that differs from the
                        ' requirement list only by surrounding spaces is treated as already
                        ' listed.
                        For f1 = 0 To umat.Count - 1
                            If umat(f1).Trim() = xmat And usub(f1).Trim() = xsub Then
                                exst = True
                                Exit For
                            End If
                        Next
                        If exst = False Then
                            ' con2 is opened and closed around each of the two sums, and Finally
                            ' closes it even if reading fails, so it can be reopened.
                            con2.Open()
                            cmd10 = New MySqlCommand("select quantity,dat from issuedmaterial where material=@mat and submaterial=@sub and id=@id and slipno=@slip", con2)
                            cmd10.Parameters.AddWithValue("@mat", dtmtl.GetString(0))
                            cmd10.Parameters.AddWithValue("@sub", dtsub.GetString(0))
                            cmd10.Parameters.AddWithValue("@id", ComboBox1.Text)
                            cmd10.Parameters.AddWithValue("@slip", cmbslip.Text)
                            myrd6 = cmd10.ExecuteReader
                            Try
                                While myrd6.Read
                                    Try
                                        xisu = xisu + myrd6.GetValue(0)
                                    Catch ex As Exception

                                    End Try
                                End While
                            Catch ex As Exception

                            Finally
                                myrd6.Close()
                                con2.Close()
                            End Try
                            xlWrkSht.Cells(jjc, 6) = " " & dtmtl.GetString(0)
                            xlWrkSht.Cells(jjc, 7) = " " & dtsub.GetString(0)
                            xlWrkSht.Cells(jjc, 8) = "0.000"
                            xlWrkSht.Cells(jjc, 9) = Format(xisu, "0.000")
                            con2.Open()
                            xret = 0
                            cmd11 = New MySqlCommand("select * from creditmaterial where material=@mat and submaterial=@sub and id=@id and challan=@slip", con2)
                            cmd11.Parameters.AddWithValue("@mat", dtmtl.GetString(0))
                            cmd11.Parameters.AddWithValue("@sub", dtsub.GetString(0))
                            cmd11.Parameters.AddWithValue("@id", ComboBox1.Text)
                            cmd11.Parameters.AddWithValue("@slip", cmbslip.Text)
                            myrd7 = cmd11.ExecuteReader
                            Try
                                While myrd7.Read
                                    Try
                                        xret = xret + myrd7.GetString(5)
                                    Catch ex As Exception

                                    End Try
                                End While
                            Catch ex As Exception

                            Finally
                                myrd7.Close()
                                con2.Close()
                            End Try
                            ' These lists differ slightly from the ones above. The wool list has
                            ' no "SEMI", and the polyester list also accepts "Polyester".
                            If xmat = "Kati" Or xmat = "N.Z. WOOL" Or xmat = "KATI 60C" Or xmat = "8 C WOOL" Or xmat = "WOOL" Or xmat = "Indian Wool" Or xmat = "WOOL PET" Or xmat = "60 C INDIAN WOOL" Or xmat = "Woollen Yarn" Or xmat = "NATURAL WOOL" Or xmat = "NYLON" Or xmat = "HAND SPAIN" Then
                                retwool = retwool + Format(xret, "0.000")
                                isuwool = isuwool + Format(xisu, "0.000")
                            End If
                            If xmat = "VISCOSE" Or xmat = "STAPLE" Or xmat = "8 PLY 2/32" Or xmat = "5 PLY 2/16" Or xmat = "SILK" Or xmat = "BAMBOO SILK" Or xmat = "RAYAN SILK" Or xmat = "0 C SILK" Then
                                retsilk = retsilk + Format(xret, "0.000")
                                isusilk = isusilk + Format(xisu, "0.000")
                            End If
                            If xmat = "POLYESTER" Or xmat = "POLYSTER" Or xmat = "2/10" Or xmat = "Polyester" Or xmat = "Polyster" Then
                                retpoly = retpoly + Format(xret, "0.000")
                                isupoly = isupoly + Format(xisu, "0.000")
                            End If
                            If xmat = "Soot" Or xmat = "Bana" Or xmat = "BANA" Or xmat = "CONE" Or xmat = "Tharri" Or xmat = "60 C 2 PLY" Or xmat = "THARRI" Or xmat = "COTTON BANA" Or xmat = "60 C INDIAN W" Or xmat = "COTTON" Then
                                retcotton = retcotton + Format(xret, "0.000")
                                isucotton = isucotton + Format(xisu, "0.000")
                            End If
                            If xmat = "TANA" Or xmat = "COTTON TANA" Or xmat = "6/6" Or xmat = "TAANA" Or xmat = "8/6" Or xmat = "COAN" Or xmat = "DT 9/6" Or xmat = "10/10" Or xmat = "12/20" Or xmat = "7/6" Or xmat = "4/3" Then
                                rettana = rettana + Format(xret, "0.000")
                                isutana = isutana + Format(xisu, "0.000")
                            End If
                            xlWrkSht.Cells(jjc, 10) = Format(xret, "0.000")
                            If RadioButton1.Checked = True Then
                                ' With nothing required, the balance is −issued + returned. For
                                ' example, 0 − 3 + 1 = −2. Both radio modes write the same figure.
                                xlWrkSht.Cells(jjc, 11) = Format((0 - xisu) + xret, "0.000")
                                totwww = totwww + Format((0 - xisu), "0.000")
                            Else
                                xlWrkSht.Cells(jjc, 11) = Format((0 - xisu) + xret, "0.000")
                                totwww = totwww + Format((0 - xisu), "0.000")
                            End If
                            totictgarea = totictgarea + xisu
                            ritsqc = ritsqc + xret
                            xlWrkSht.Cells(jjc, 12) = 0
                            jjc = jjc + 1
                        End If
                    End While
                Catch ex As Exception

                Finally
                    dtsub.Close()
                    con1.Close()
                End Try
            End While
            dtmtl.Close()
        End If

        ' The Total row under the requirement table shows the summed required, issued and returned
        ' kg.
        xlWrkSht.Cells(jjc, 7) = "----------------"
        xlWrkSht.Cells(jjc, 8) = "----------------"
        xlWrkSht.Cells(jjc, 9) = "----------------"
        xlWrkSht.Cells(jjc, 10) = "----------------"
        xlWrkSht.Cells(jjc, 11) = "----------------"
        jjc = jjc + 1
        xlWrkSht.Cells(jjc, 7) = "Total"
        xlWrkSht.Cells(jjc, 8) = Format(totArea, "0.000")
        xlWrkSht.Cells(jjc, 9) = Format(totictgarea, "0.000")
        xlWrkSht.Cells(jjc, 10) = Format(ritsqc, "0.000")
        jjc = jjc + 1

        ' The wastage summary appears only in received-area mode, because reqtana, reqcotton, reqpoly,
        ' reqwool and reqsilk are filled only there.
        If RadioButton1.Checked = True Then
        Else
            ' The summary compares the required weight per fibre group with the net kg issued to
            ' the same group.
            xlWrkSht.Cells(jjc, 8) = "_________________________________________________________"
            jjc = jjc + 1
            xlWrkSht.Cells(jjc, 6) = "Wastage"
            xlWrkSht.Cells(jjc, 7) = "TOTAL Wt. "
            xlWrkSht.Cells(jjc, 8) = "TANA"
            xlWrkSht.Cells(jjc, 9) = "BANA"
            xlWrkSht.Cells(jjc, 10) = "POLYST."
            xlWrkSht.Cells(jjc, 11) = "WOOL"
            xlWrkSht.Cells(jjc, 12) = "SILK"
            jjc = jjc + 1
            ' The first row shows the wastage weight, the received weight and the required tana,
            ' bana (cotton) and polyester.
            xlWrkSht.Cells(jjc, 6) = Format(totwwastage, "0.000")
            xlWrkSht.Cells(jjc, 7) = Format(rcvwt, "0.000")
            xlWrkSht.Cells(jjc, 8) = Format(reqtana, "0.000")
            xlWrkSht.Cells(jjc, 9) = Format(reqcotton, "0.000")
            xlWrkSht.Cells(jjc, 10) = Format(reqpoly, "0.000")
            ' The last fibre column is worked out as a remainder of received weight plus wastage.
            ' Without silk, wool = (rcvwt + totwwastage) − (tana + poly + cotton); for example,
            ' (50 + 2) − (10 + 5 + 8) = 29. With silk, wool shows reqwool and silk takes the
            ' remainder.
            If reqsilk > 0 Then
                xlWrkSht.Cells(jjc, 11) = Format(reqwool, "0.000")
                xlWrkSht.Cells(jjc, 12) = Format((rcvwt + totwwastage) - (reqtana + (reqpoly + reqcotton) + reqwool), "0.000")
            Else
                xlWrkSht.Cells(jjc, 11) = Format((rcvwt + totwwastage) - (reqtana + reqpoly + reqcotton), "0.000")
                xlWrkSht.Cells(jjc, 12) = " "
            End If
            jjc = jjc + 1
            ' The second row shows, for each group, the kg issued minus the kg returned, taken
            ' from the group sums built in the requirement table and the CheckBox4 rows.
            xlWrkSht.Cells(jjc, 6) = "Tot.WT-Iss."
            xlWrkSht.Cells(jjc, 7) = Format((rcvwt + totwwastage), "0.000")
            xlWrkSht.Cells(jjc, 8) = Format((isutana - rettana), "0.000")
            xlWrkSht.Cells(jjc, 9) = Format((isucotton - retcotton), "0.000")
            xlWrkSht.Cells(jjc, 10) = Format((isupoly - retpoly), "0.000")
            xlWrkSht.Cells(jjc, 11) = Format((isuwool - retwool), "0.000")
            xlWrkSht.Cells(jjc, 12) = Format((isusilk - retsilk), "0.000")
            jjc = jjc + 1
            ' Balance is required minus net issued for each group. For example, tana 10 − (12 − 1)
            ' = −1. The remainder column repeats the remainder formula less its net issued.
            xlWrkSht.Cells(jjc, 6) = "Balance"
            xlWrkSht.Cells(jjc, 7) = ""
            xlWrkSht.Cells(jjc, 8) = Format(reqtana - (isutana - rettana), "0.000")
            xlWrkSht.Cells(jjc, 9) = Format(reqcotton - (isucotton - retcotton), "0.000")
            xlWrkSht.Cells(jjc, 10) = Format(reqpoly - (isupoly - retpoly), "0.000")
            If reqsilk > 0 Then
                xlWrkSht.Cells(jjc, 11) = Format(reqwool - (isuwool - retwool), "0.000")
                xlWrkSht.Cells(jjc, 12) = Format(((rcvwt + totwwastage) - (reqtana + (reqpoly + reqcotton) + reqwool)) - (isusilk - retsilk), "0.000")
            Else
                xlWrkSht.Cells(jjc, 11) = Format(((rcvwt + totwwastage) - (reqtana + reqpoly + reqcotton)) - (isuwool - retwool), "0.000")
                xlWrkSht.Cells(jjc, 12) = " "
            End If
        End If

        ' The next section starts below whichever of the two columns reached further down.
        If jjc > jj Then
            jj = jjc
        End If

        'CREDIT NOTE REPORT
        xlWrkSht.Cells(jj, 1) = "Materials Returned______________________________________________________________________________________________________"
        jj = jj + 2
        xlWrkSht.Cells(jj, 1) = "Date"
        xlWrkSht.Cells(jj, 2) = "Challan No"
        xlWrkSht.Cells(jj, 3) = "Material"
        xlWrkSht.Cells(jj, 4) = "Sub Material"
        xlWrkSht.Cells(jj, 5) = "Qnty (Kg)"

        jj = jj + 1
        ' Returned rows are matched on the challan column against the slip. Column 2 is the date,
        ' 8 the challan, 3 and 4 the material and submaterial, and 5 the kg.
        cmd = New MySqlCommand("select * from creditmaterial where id=@id and challan=@slip order by challan", con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        cmd.Parameters.AddWithValue("@slip", cmbslip.Text)
        dtcr = cmd.ExecuteReader
        aq = False
        gtot2 = 0
        Dim ytr As Decimal = 0
        While dtcr.Read
            aq = True
            xlWrkSht.Cells(jj, 1) = (dtcr.GetValue(2))
            xlWrkSht.Cells(jj, 2) = (dtcr.GetValue(8))
            xlWrkSht.Cells(jj, 3) = (dtcr.GetValue(3))
            xlWrkSht.Cells(jj, 4) = (dtcr.GetValue(4))
            ytr = (dtcr.GetValue(5))
            xlWrkSht.Cells(jj, 5) = (Format(ytr, "0.000"))
            gtot2 = gtot2 + ytr
            jj = jj + 1
        End While

        ' aq is set by any returned row, so the message appears only when none matched. Otherwise
        ' a dashed line and the kg total follow.
        If aq = False Then
            xlWrkSht.Cells(jj, 2) = "No Materials Returned!"
        Else
            xlWrkSht.Cells(jj, 5) = "-----------"
            jj = jj + 1
            xlWrkSht.Cells(jj, 4) = "Total Kg"
            xlWrkSht.Cells(jj, 5) = Format(gtot2, "0.000")
        End If
        dtcr.Close()
        jj = jj + 1
        ' The payment section depends on the same CheckBox1 condition as the issued-order section.
        If CheckBox1.Checked = False Then
            xlWrkSht.Cells(jj, 1) = "Payment Details_______________________________________________________________________________________________________"
            jj = jj + 2
            Dim ad As Integer
            ' ad marks the Area/Rate header row so the Penalty, Paid and Balance block can be
            ' written on the same rows later, once the payments total is known.
            ad = jj
            Try
                ' TDS is the received amount times the tdsper percentage, rounded to a whole
                ' number: 10000 / 100 × 1 = 100. tdsper and secrate come from the last received
                ' row. They stay 0 when no carpet was received, so both figures are then 0.
                tds = Format(((rte / 100) * tdsper), "0")
                ' Seq.Amt. is the total received area times secrate, rounded to a whole number.
                ' For example, 33.44 × 2 = 66.88 becomes 67.
                pcst = Format((tpc * secrate), "0")
            Catch ex As Exception

            End Try

            xlWrkSht.Cells(jj, 2) = "Area"
            xlWrkSht.Cells(jj, 3) = "Rate"
            xlWrkSht.Cells(jj, 4) = "Amount"
            xlWrkSht.Cells(jj, 5) = "Seq.Amt."
            xlWrkSht.Cells(jj, 9) = "TDS.Amt."

            jj = jj + 1
            xlWrkSht.Cells(jj, 2) = tpc
            ' The rate shown is the average amount per area unit. For example, 10000 / 40 =
            ' 250.00. It is written as 0 when either figure is 0, which avoids dividing by zero.
            If ((rte = 0) Or (tpc = 0)) Then
                xlWrkSht.Cells(jj, 3) = 0
            Else
                xlWrkSht.Cells(jj, 3) = Format(rte / tpc, "0.00")
            End If
            xlWrkSht.Cells(jj, 4) = rte
            xlWrkSht.Cells(jj, 5) = pcst
            xlWrkSht.Cells(jj, 9) = tds

            jj = jj + 1
            cmd = New MySqlCommand("select * from payments where id=@id and slipno=@slip", con)
            ' Payments are matched on the contractor in ComboBox1, as in the other sections.
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            cmd.Parameters.AddWithValue("@slip", cmbslip.Text)
            dtpay = cmd.ExecuteReader

            xlWrkSht.Cells(jj, 3) = "______________"
            xlWrkSht.Cells(jj, 4) = "_________________"
            xlWrkSht.Cells(jj, 5) = "_________________"
            xlWrkSht.Cells(jj, 6) = "_________________"
            xlWrkSht.Cells(jj, 7) = "_____________"

            jj = jj + 1
            xlWrkSht.Cells(jj, 3) = "Date"
            xlWrkSht.Cells(jj, 4) = "Slip No"
            xlWrkSht.Cells(jj, 5) = "Chq/Vch No."
            xlWrkSht.Cells(jj, 7) = "Amount (Rs.)"
            jj = jj + 1
            Dim ttnt As Decimal = 0
            While dtpay.Read
                ' Payment columns used: 0 date, 5 slip, 1 and 2 joined as the cheque or voucher
                ' number, and 3 the amount, which ttnt adds up.
                xlWrkSht.Cells(jj, 3) = dtpay.GetString(0)
                xlWrkSht.Cells(jj, 4) = dtpay.GetString(5)
                xlWrkSht.Cells(jj, 5) = (dtpay.GetString(1) & "-" & dtpay.GetString(2))
                xlWrkSht.Cells(jj, 7) = dtpay.GetString(3)
                ttnt = ttnt + dtpay.GetString(3)
                jj = jj + 1
            End While
            dtpay.Close()
            ' The choice depends on the summed amount, so payment rows that total 0 also show "No
            ' Payments.".
            If ttnt = 0 Then
                xlWrkSht.Cells(jj, 3) = "No Payments."
            Else
                xlWrkSht.Cells(jj, 5) = "Total "
                xlWrkSht.Cells(jj, 7) = ttnt
            End If

            xlWrkSht.Cells(ad, 6) = "Penalty"
            xlWrkSht.Cells(ad, 7) = "Paid"
            xlWrkSht.Cells(ad, 8) = "Balance"
            ad = ad + 1
            xlWrkSht.Cells(ad, 6) = pnltot
            xlWrkSht.Cells(ad, 7) = ttnt
            ' Balance = amount − (penalty + paid + Seq.Amt. + TDS). For example, 10000 − (200 +
            ' 5000 + 67 + 100) = 4633.
            xlWrkSht.Cells(ad, 8) = rte - (pnltot + ttnt + pcst + tds)
        End If

        ' Excel is shown before saving, so the finished sheet stays open for the user even if
        ' SaveAs fails.
        app.Application.Visible = True
        Try
            ' The file name is a leading space, "ordertally-", the selected slip ("/" as "-") and a
            ' timestamp in d_M_yyyy H_m_s form, which contains no slashes or colons. Any
            ' SaveAs error is ignored, and the sheet stays open unsaved.
            wrkbk.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & " ordertally-" & Replace(slip, "/", "-") & "_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception

        End Try
        ' Releases the interop references for the application, workbook and sheet. The Excel
        ' window itself stays open.
        releaseObject(app)
        releaseObject(wrkbk)
        releaseObject(xlWrkSht)

    End Function

End Class
