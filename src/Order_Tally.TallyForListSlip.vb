' Builds an order tally report for the slip selected in the list view by filling a copy of an
' Excel template. It runs five sections in a fixed order: issued order rows with area and required
' weight, received rows with rate, amount and penalty, issued materials beside a
' required-versus-issued table per material, returned materials, and payments with a closing
' balance. Outer queries run on the form-level connection con, which must already be open. The
' code opens and closes con1, con2 and con3 itself for the nested lookups, because each connection
' can hold only one open data reader at a time. Totals from earlier sections (idn, amntrec, area
' and amount sums, penalty) feed the later sections, so the sections cannot be reordered.
Imports Microsoft.Office.Interop

Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    Public Function ShowReport() As Boolean
        ' Starts a new Excel instance through COM interop; it is handed to releaseObject at the
        ' end together with the workbook and sheet.
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet

        ' The template is opened from a folder under the application's startup path; the filled
        ' report is later saved under a different name, so a successful save leaves ot.xls itself
        ' unchanged.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "ot.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1
        ' Every selected item is visited, but slip is overwritten each time, so only the last
        ' selected item's second column is kept; with nothing selected, slip keeps whatever value
        ' it held before.
        indexes = Me.lv.SelectedIndices
        For Each index In indexes
            slip = Me.lv.Items(index).SubItems(1).Text
        Next
        Dim tot_pcs_isu As Integer = 0
        Dim recdno As Int32 = 0
        Dim UniqueRecievedBales As Integer = 0
        Dim Colmn As String = "A10"
        Dim unit As String
        Dim ln As String
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand
        Dim cmd2 As MySql.Data.MySqlClient.MySqlCommand
        Dim rd As MySql.Data.MySqlClient.MySqlDataReader
        Dim rd1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim rd2 As MySql.Data.MySqlClient.MySqlDataReader

        xlWorkSheet.Cells(7, 2) = slip
        xlWorkSheet.Cells(7, 7) = "Print Date " & Format(Now, "dd/MM/yyyy")
        ' Writes the first column of that same last-selected row beside the slip number.
        xlWorkSheet.Cells(8, 2) = lv.Items(index).Text
        'Labels
        xlWorkSheet.Cells(11, 3) = "Quality"
        xlWorkSheet.Cells(11, 4) = "Design"
        xlWorkSheet.Cells(11, 5) = "Color"
        xlWorkSheet.Cells(11, 6) = "Size"
        xlWorkSheet.Cells(11, 7) = "Pcs."
        xlWorkSheet.Cells(11, 8) = "Area"
        xlWorkSheet.Cells(11, 9) = "Req.Weight"

        Dim tot_qty_sheet As Decimal = 0
        Dim tot_wt_rec As Decimal = 0
        ' Data rows start at 12, directly below the column labels written on row 11.
        Dim row_count As Int32 = 12

        Dim strstr As String = "select * from issueorder where slipno=@slip"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strstr, con)
        cmd.Parameters.AddWithValue("@slip", slip)
        ' Reads every issueorder row for the slip on con; each row becomes one line of the report.
        rd = cmd.ExecuteReader
        Dim ln2 As String = ""

        Dim tot_area As Decimal = 0

        Dim tno As String = Nothing
        While rd.Read
            ' ordno, tno and idn are overwritten on each row, so after the loop idn holds the id
            ' of the last issueorder row, and the received, issued-material and payment queries
            ' below filter on that value.
            ordno = rd.GetString(1)
            tno = rd.GetString(4)

            tot_qty_sheet = 1
            idn = rd.GetString(0)
            ' If either read fails, unit and ln keep the previous row's values; a failure on
            ' column 6 also skips reading ln.
            Try
                unit = rd.GetString(6)
                ln = rd.GetString(2)
            Catch ex As Exception
            End Try

            ' A second connection is needed because con is still busy with rd; it is closed again
            ' at the end of each row.
            con1.Open()

            strstr = "select * from sheetdetails where osno=@osno and tno=@tno"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strstr, con1)
            cmd.Parameters.AddWithValue("@osno", ordno)
            cmd.Parameters.AddWithValue("@tno", tno)
            rd1 = cmd.ExecuteReader
            ' ln2 is read only when a matching sheetdetails row exists; a missing row makes
            ' the row block below fail and be skipped.
            If rd1.Read() Then
                ln2 = rd1.GetString(14)
            End If
            ' Any failure in this block skips the remaining cells and totals for the row, but
            ' row_count still advances below, so the row stays partly filled or blank.
            Try

                ' The leading apostrophe makes Excel store the value as text, so quality codes
                ' that look like numbers are not converted.
                xlWorkSheet.Cells(row_count, 3) = "'" & rd1.GetString(14)
                xlWorkSheet.Cells(row_count, 4) = rd1.GetString(2)
                xlWorkSheet.Cells(row_count, 5) = rd1.GetString(4)
                ' Size comes from issueorder column 10 and the piece count from column 3.
                xlWorkSheet.Cells(row_count, 6) = rd.GetString(10)
                xlWorkSheet.Cells(row_count, 7) = rd.GetString(3)

                ' The unit code picks the word passed to calculateArea. A code matching none of
                ' the five makes no call, so cAREA keeps the value from the previous calculation.
                If unit = "M" Then
                    calculateArea(rd.GetString(10), "Meter")
                ElseIf unit = "F" Then
                    calculateArea(rd.GetString(10), "Feet")
                ElseIf unit = "Y" Then
                    calculateArea(rd.GetString(10), "Yard")
                ElseIf unit = "I" Then
                    calculateArea(rd.GetString(10), "Inch")
                ElseIf unit = "P" Then
                    calculateArea(rd.GetString(10), "Piece")
                End If

                ' Area is cAREA times the piece count; for example, cAREA 6 with 4 pieces writes
                ' 24.
                xlWorkSheet.Cells(row_count, 8) = Convert.ToDouble(cAREA) * CDbl(rd.GetString(3))

                tot_area = tot_area + (Convert.ToDouble(cAREA) * CDbl(rd.GetString(3)))

                ' tot_pcs_isu is an Integer, so a fractional piece count is rounded when the sum
                ' is stored back.
                tot_pcs_isu = tot_pcs_isu + CDbl(rd.GetString(3))

                ' con2 is used only for the weight lookup and is closed on both the success path
                ' and the failure path.
                con2.Open()
                Dim wght As Decimal = 0
                Try
                    Dim wgtcmnd As MySql.Data.MySqlClient.MySqlCommand
                    Dim strg As String
                    Dim wgtrd As MySql.Data.MySqlClient.MySqlDataReader

                    ' RadioButton4 chooses whether the weight per unit area is looked up by
                    ' quality alone or by design and color together.
                    If RadioButton4.Checked = True Then
                        strg = "select quantity from materialsetting2 where quality=@quality"
                    Else
                        strg = "select quantity from materialsetting2 where design=@design" & " and color=@color"
                    End If

                    wgtcmnd = New MySql.Data.MySqlClient.MySqlCommand(strg, con2)
                    If RadioButton4.Checked = True Then
                        wgtcmnd.Parameters.AddWithValue("@quality", rd1.GetString(14))
                    Else
                        wgtcmnd.Parameters.AddWithValue("@design", rd1.GetString(2))
                        wgtcmnd.Parameters.AddWithValue("@color", rd1.GetString(4))
                    End If
                    wgtrd = wgtcmnd.ExecuteReader
                    ' Every matching setting row is summed; rows of 0.5 and 0.3 give 0.8 per unit
                    ' of area.
                    While wgtrd.Read
                        wght = wght + CDbl(wgtrd.GetString(0))
                    End While
                    wgtrd.Close()
                    con2.Close()
                Catch ex As Exception
                    con2.Close()
                End Try

                ' Required weight is weight per unit area times area per piece times pieces, for
                ' example 0.8 × 6 × 4 = 19.2; if the lookup failed, wght stays 0 and the cell
                ' shows 0.
                xlWorkSheet.Cells(row_count, 9) = (wght * cAREA) * CDbl(rd.GetString(3))

                tot_wt_rec = tot_wt_rec + (wght * cAREA) * CDbl(rd.GetString(3))
            Catch ex As Exception
            End Try

            rd1.Close()

            row_count = row_count + 1
            con1.Close()
        End While

        ' ln holds the value from the last issueorder row that was read successfully.
        xlWorkSheet.Cells(6, 8) = ln

        ' rd must be closed before con can execute the received query below.
        rd.Close()

        'code for total
        xlWorkSheet.Cells(row_count, 7) = "--------------"
        xlWorkSheet.Cells(row_count, 8) = "--------------"
        xlWorkSheet.Cells(row_count, 9) = "--------------"
        row_count = row_count + 1

        xlWorkSheet.Cells(row_count, 6) = "Total"
        xlWorkSheet.Cells(row_count, 7) = tot_pcs_isu
        xlWorkSheet.Cells(row_count, 8) = tot_area
        xlWorkSheet.Cells(row_count, 9) = tot_wt_rec

        row_count = row_count + 1

        ' recqual, recdes and recclr are parallel lists of distinct quality, design and color
        ' combinations from the received rows. amntrec holds the received area for each
        ' combination at the same index.
        Dim recdes As New System.Collections.Generic.List(Of String)
        Dim recqual As New System.Collections.Generic.List(Of String)
        Dim amntrec As New System.Collections.Generic.List(Of Decimal)
        Dim po As Integer

        xlWorkSheet.Cells(row_count, 1) = "Recieved Details________________________________________________________________________________________________________"
        row_count = row_count + 2

        xlWorkSheet.Cells(row_count, 1) = "Date"
        xlWorkSheet.Cells(row_count, 2) = "Challan"
        xlWorkSheet.Cells(row_count, 3) = "Quality"
        xlWorkSheet.Cells(row_count, 4) = "Design"
        xlWorkSheet.Cells(row_count, 5) = "Color"
        xlWorkSheet.Cells(row_count, 6) = "Size"
        xlWorkSheet.Cells(row_count, 7) = "Pcs."
        xlWorkSheet.Cells(row_count, 8) = "Weight"
        xlWorkSheet.Cells(row_count, 9) = "Area"
        xlWorkSheet.Cells(row_count, 10) = "Rate"
        xlWorkSheet.Cells(row_count, 11) = "Amount"
        xlWorkSheet.Cells(row_count, 12) = "Penalty"

        Dim pay_i As Decimal = 0
        Dim tot_wt_rec1 As Decimal = 0
        Dim area_amount_rec As Decimal = 0
        Dim pen As Decimal = 0
        Dim isst As Boolean = False
        Dim recok As Boolean = True
        Dim qualpos As Integer = 0

        Dim recclr As New System.Collections.Generic.List(Of String)

        ' Received rows are filtered by the last issueorder id and the slip number.
        strstr = "select * from recieved where  id=@id and slipno=@slip"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strstr, con)
        cmd.Parameters.AddWithValue("@id", idn)
        cmd.Parameters.AddWithValue("@slip", slip)
        rd = cmd.ExecuteReader
        ' Moves past the label row so received data starts on the next line.
        row_count = row_count + 1

        Dim area_tot_wt_rec As Decimal = 0

        While rd.Read

            ' The unit for the received section comes from the received row's column 13, not from
            ' the issue section.
            unit = rd.GetString(13)
            xlWorkSheet.Cells(row_count, 1) = rd.GetString(12)
            xlWorkSheet.Cells(row_count, 2) = rd.GetString(6)
            con1.Open()

            strstr = "select * from sheetdetails where osno=@osno and tno=@tno"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strstr, con1)
            cmd.Parameters.AddWithValue("@osno", rd.GetString(1))
            cmd.Parameters.AddWithValue("@tno", rd.GetString(4))
            ' Finds the sheet details for the received row's order number and column 4 value, on
            ' con1 because con is busy with rd.
            rd1 = cmd.ExecuteReader

            Try
                ' The result of Read is not checked. If no row matches, the GetString calls throw
                ' and the quality, design and color cells stay empty.
                rd1.Read()

                ' Both flags are reset on each row so one row's match state cannot leak into the
                ' next.
                isst = False
                recok = True
                Try

                    ' The first combination is added without a search. Later ones are searched
                    ' linearly, and qualpos records the index of a match. For example, rows
                    ' (Q1,D1,C1), (Q1,D1,C1), (Q2,D1,C1) produce two entries, and the second row's
                    ' area is added to index 0.
                    If UniqueRecievedBales = 0 Then
                        recqual.Add(rd1.GetString(14))
                        recdes.Add(rd1.GetString(2))
                        recclr.Add(rd1.GetString(4))
                        UniqueRecievedBales = UniqueRecievedBales + 1
                    Else
                        For Uniq_Index As Integer = 0 To recqual.Count - 1
                            If recqual(Uniq_Index) = rd1.GetString(14) And recdes(Uniq_Index) = rd1.GetString(2) And recclr(Uniq_Index) = rd1.GetString(4) Then
                                qualpos = Uniq_Index
                                isst = True
                                Exit For
                            End If
                        Next
                        If isst = False Then
                            recqual.Add(rd1.GetString(14))
                            recdes.Add(rd1.GetString(2))
                            recclr.Add(rd1.GetString(4))
                            UniqueRecievedBales = UniqueRecievedBales + 1
                        End If
                    End If
                Catch ex As Exception
                    ' recok False marks that the combination could not be read, so no area is
                    ' recorded for this row below.
                    recok = False
                End Try

                xlWorkSheet.Cells(row_count, 3) = "'" & rd1.GetString(14)
                xlWorkSheet.Cells(row_count, 4) = "'" & rd1.GetString(2)
                xlWorkSheet.Cells(row_count, 5) = "'" & rd1.GetString(4)

                ' rd1 is closed on both paths because con1 is reused for the knots query below,
                ' and a connection allows only one open reader.
                rd1.Close()
            Catch ex As Exception
                rd1.Close()
            End Try

            xlWorkSheet.Cells(row_count, 6) = rd.GetString(11)
            xlWorkSheet.Cells(row_count, 7) = rd.GetString(7)
            xlWorkSheet.Cells(row_count, 8) = rd.GetString(10)
            ' Received weight in column 10 is summed for the totals line.
            tot_wt_rec1 = tot_wt_rec1 + CDbl(rd.GetString(10))
            ' As in the issue section, an unknown unit code leaves cAREA at its last value, which
            ' may come from an earlier row.
            If unit = "M" Then
                calculateArea(rd.GetString(11), "Meter")
            ElseIf unit = "F" Then
                calculateArea(rd.GetString(11), "Feet")
            ElseIf unit = "Y" Then
                calculateArea(rd.GetString(11), "Yard")
            ElseIf unit = "I" Then
                calculateArea(rd.GetString(11), "Inch")
            ElseIf unit = "P" Then
                calculateArea(rd.GetString(11), "Piece")
            End If
            xlWorkSheet.Cells(row_count, 9) = Convert.ToDouble(cAREA) * CDbl(rd.GetString(7))
            Dim rt As Decimal = 0

            ' The knots value for the order, column-4 key and slip is used as the rate.
            strstr = "select knots from isudetails where osno=@osno and wf=@wf and slipno=@slip"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strstr, con1)
            cmd.Parameters.AddWithValue("@osno", rd.GetString(1))
            cmd.Parameters.AddWithValue("@wf", rd.GetString(4))
            cmd.Parameters.AddWithValue("@slip", slip)
            rd1 = cmd.ExecuteReader
            ' If no row matches or the value is not numeric, rt stays 0.
            Try
                rd1.Read()
                xlWorkSheet.Cells(row_count, 10) = rd1.GetString(0)
                rt = rd1.GetString(0)
                rd1.Close()
            Catch ex As Exception
                rd1.Close()
            End Try

            ' With rate 0 the amount equals the area; for example, area 24 gives 24, while rate
            ' 150 gives 3600.
            If rt = 0 Then
                xlWorkSheet.Cells(row_count, 11) = (Convert.ToDouble(cAREA) * CDbl(rd.GetString(7)))
                area_amount_rec = area_amount_rec + Convert.ToDouble(cAREA) * CDbl(rd.GetString(7))
            Else
                xlWorkSheet.Cells(row_count, 11) = Convert.ToDouble(cAREA) * CDbl(rd.GetString(7)) * Convert.ToDouble(rt)
                area_amount_rec = area_amount_rec + Convert.ToDouble(cAREA) * CDbl(rd.GetString(7)) * Convert.ToDouble(rt)
            End If

            ' This keeps amntrec parallel to recqual. Unreadable combinations add nothing, a new
            ' combination appends its area, and a known one adds to its existing index.
            If recok = False Then
            ElseIf isst = False Then
                amntrec.Add(Convert.ToDouble(cAREA) * CDbl(rd.GetString(7)))
            Else
                amntrec(qualpos) = amntrec(qualpos) + Convert.ToDouble(cAREA) * CDbl(rd.GetString(7))
            End If

            xlWorkSheet.Cells(row_count, 12) = rd.GetString(8)

            ' area_tot_wt_rec is the received area total, used both on the totals line and as the
            ' divisor for the average rate in the payment section.
            area_tot_wt_rec = area_tot_wt_rec + Convert.ToDouble(cAREA) * CDbl(rd.GetString(7))

            Try

                pay_i = pay_i + CDbl(rd.GetString(8))

            Catch ex As Exception

                pay_i = pay_i + 0
            End Try

            ' recdno sums received pieces; a zero sum is treated as "nothing received".
            recdno = recdno + CDbl(rd.GetString(7))

            row_count = row_count + 1

            ' Column 8 values that cannot be converted are left out of the penalty total.
            Try
                ' Penalty is also written to the totals line and subtracted in the closing
                ' balance.
                pen = pen + CDbl(rd.GetString(8))
            Catch ex As Exception
            End Try
            con1.Close()
        End While
        ' The message is written when the piece sum is zero, whether there were no rows or every
        ' row had zero pieces.
        If recdno = 0 Then
            xlWorkSheet.Cells(row_count, 2) = "No carpets had been received till now."
            row_count = row_count + 1
        End If
        rd.Close()

        xlWorkSheet.Cells(row_count, 7) = "--------------"
        xlWorkSheet.Cells(row_count, 8) = "--------------"
        xlWorkSheet.Cells(row_count, 9) = "--------------"
        xlWorkSheet.Cells(row_count, 10) = "--------------"
        xlWorkSheet.Cells(row_count, 11) = "--------------"
        xlWorkSheet.Cells(row_count, 12) = "--------------"
        row_count = row_count + 1

        xlWorkSheet.Cells(row_count, 6) = "Total"
        xlWorkSheet.Cells(row_count, 7) = recdno
        xlWorkSheet.Cells(row_count, 8) = tot_wt_rec1
        xlWorkSheet.Cells(row_count, 9) = area_tot_wt_rec
        xlWorkSheet.Cells(row_count, 10) = "-"
        xlWorkSheet.Cells(row_count, 11) = area_amount_rec
        xlWorkSheet.Cells(row_count, 12) = pen
        row_count = row_count + 1

        xlWorkSheet.Cells(row_count, 1) = "Materials Issued________________________________________________________________________________________________________"
        row_count = row_count + 2
        ' isrow remembers this label row so the required-versus-issued table in columns 7 to 12
        ' can start on the same row beside the issued list in columns 1 to 5.
        Dim isrow As Integer = row_count

        xlWorkSheet.Cells(row_count, 1) = "Date"
        xlWorkSheet.Cells(row_count, 2) = "slipno"
        xlWorkSheet.Cells(row_count, 3) = "Material"
        xlWorkSheet.Cells(row_count, 4) = "Sub Material"
        xlWorkSheet.Cells(row_count, 5) = "Qnty (Kg)"
        row_count = row_count + 1
        Dim tot_qty_isr As Decimal = 0
        Dim rd3 As MySql.Data.MySqlClient.MySqlDataReader
        ' Issued materials are listed for the slip without filtering on id.
        strstr = "select * from issuedmaterial where slipno=@slip"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strstr, con)
        cmd.Parameters.AddWithValue("@slip", slip)
        rd3 = cmd.ExecuteReader

        While rd3.Read
            xlWorkSheet.Cells(row_count, 1) = rd3.GetString(4)
            xlWorkSheet.Cells(row_count, 2) = rd3.GetString(3)
            xlWorkSheet.Cells(row_count, 3) = "'" + rd3.GetString(5)
            xlWorkSheet.Cells(row_count, 4) = "'" + rd3.GetString(6)
            xlWorkSheet.Cells(row_count, 5) = rd3.GetString(7)
            tot_qty_isr = tot_qty_isr + CDbl(rd3.GetString(7))
            row_count = row_count + 1
        End While
        rd3.Close()

        Dim impt As Decimal = 0

        ' The message depends on the quantity sum, so it also appears when rows exist but all
        ' quantities are zero.
        If tot_qty_isr = 0 Then
            xlWorkSheet.Cells(row_count, 2) = "No materials issued."
            row_count = row_count + 1
        End If
        xlWorkSheet.Cells(row_count, 5) = "-----------------"
        row_count = row_count + 1

        xlWorkSheet.Cells(row_count, 4) = "Total Kg."
        xlWorkSheet.Cells(row_count, 5) = Format(tot_qty_isr, "0.00")
        row_count += 1

        xlWorkSheet.Cells(isrow, 7) = "Material"
        xlWorkSheet.Cells(isrow, 8) = "Sub Material"
        xlWorkSheet.Cells(isrow, 9) = "Req. Kg."
        xlWorkSheet.Cells(isrow, 10) = "Isu. Kg."
        xlWorkSheet.Cells(isrow, 11) = "Balance"
        xlWorkSheet.Cells(isrow, 12) = "Mt.Amnt."

        isrow = isrow + 1

        tno = 0

        Dim isu_ph As New System.Collections.Generic.List(Of String)
        Dim isu_qual As New System.Collections.Generic.List(Of String)
        Dim isu_wp As New System.Collections.Generic.List(Of String)
        Dim area_unit As New System.Collections.Generic.List(Of Decimal)
        Dim mat As New System.Collections.Generic.List(Of String)
        Dim sub_mat As New System.Collections.Generic.List(Of String)
        Dim qty_isu As New System.Collections.Generic.List(Of Decimal)
        Dim uniq_mat As New System.Collections.Generic.List(Of String)
        Dim uniq_submat As New System.Collections.Generic.List(Of String)
        Dim matnew As New System.Collections.Generic.List(Of Decimal)

        'code for ISSUED QTY Part
        If RadioButton1.Checked = True Then

            Dim qurry As String
            ' By column position, index 2 is quantity, index 3 is compared to the unit codes, and
            ' index 6 is passed as the size text.
            qurry = "select osno,tno,quantity,len,startbale,endbale,paymode from issueorder where id=@id and slipno=@slip"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(qurry, con)
            cmd.Parameters.AddWithValue("@id", idn)
            cmd.Parameters.AddWithValue("@slip", slip)
            rd1 = cmd.ExecuteReader()

            Dim sheet_col As Integer = 13
            Dim posss As Integer = 0
            Dim pos_uniq_isu As Integer = 0
            Dim fareaisd As Double = 0
            Dim osno As String

            ' Each issueorder row is matched to its isudetails rows on con1, since con still holds
            ' rd1.
            While rd1.Read

                tno = rd1.GetString(1)                                              'taga no

                osno = rd1.GetString(0)
                con1.Open()

                strstr = "select quality, ph, wp from isudetails where osno=@osno and  wf=@wf and  slipno=@slip"
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(strstr, con1)
                cmd1.Parameters.AddWithValue("@osno", osno)
                cmd1.Parameters.AddWithValue("@wf", tno)
                cmd1.Parameters.AddWithValue("@slip", slip)
                rd2 = cmd1.ExecuteReader()

                While rd2.Read

                    If rd1.GetValue(3) = "M" Then
                        calculateArea(rd1.GetString(6), "Meter")
                    ElseIf rd1.GetValue(3) = "F" Then
                        calculateArea(rd1.GetString(6), "Feet")
                    ElseIf rd1.GetValue(3) = "Y" Then
                        calculateArea(rd1.GetString(6), "Yard")
                    ElseIf rd1.GetValue(3) = "I" Then
                        calculateArea(rd1.GetString(6), "Inch")
                    ElseIf rd1.GetValue(3) = "P" Then
                        calculateArea(rd1.GetString(6), "Piece")
                    End If

                    ' fareaisd accumulates the issued area across all rows.
                    fareaisd = fareaisd + (Convert.ToDouble(cAREA) * rd1.GetDouble(2))

                    con2.Open()
                    Dim cmd3 As MySql.Data.MySqlClient.MySqlCommand
                    Dim rd4 As MySql.Data.MySqlClient.MySqlDataReader
                    Dim qr As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality"

                    cmd3 = New MySql.Data.MySqlClient.MySqlCommand(qr, con2)
                    cmd3.Parameters.AddWithValue("@quality", rd2.GetString(0))
                    rd4 = cmd3.ExecuteReader

                    While rd4.Read
                        mat.Add(rd4.GetString(1))
                        sub_mat.Add(rd4.GetString(2))
                    End While

                    rd4.Close()
                    con2.Close()

                    ' isu_qual, isu_ph, isu_wp and area_unit are parallel lists with one entry per
                    ' isudetails row.
                    isu_qual.Add(rd2.GetString(0))
                    isu_ph.Add(rd2.GetString(1))
                    isu_wp.Add(rd2.GetString(2))

                    ' Issued area per entry is quantity times cAREA; for example, 4 pieces with
                    ' cAREA 6 gives 24.
                    area_unit.Add(rd1.GetString(2) * Convert.ToDouble(cAREA))
                End While
                rd2.Close()
                con1.Close()

            End While

            Dim unity As New System.Collections.Generic.List(Of String)
            rd1.Close()

            Dim uniq_ph As New System.Collections.Generic.List(Of String)
            Dim uniq_qual As New System.Collections.Generic.List(Of String)
            Dim uniq_wp As New System.Collections.Generic.List(Of String)
            Dim area_pv As Decimal = 0
            Dim kl As Boolean = False

            ' Groups entries by quality, ph and wp in first-seen order, putting each group's
            ' summed area into matnew at the same index as the uniq lists. For example, keys A, B,
            ' A with areas 24, 10, 6 give groups A and B with 30 and 10.
            For m As Integer = 0 To isu_ph.Count - 1
                If m = 0 Then
                    uniq_ph.Add(isu_ph(m))
                    uniq_qual.Add(isu_qual(m))
                    uniq_wp.Add(isu_wp(m))
                    For nq As Integer = 0 To area_unit.Count - 1
                        If isu_ph(m) = isu_ph(nq) And isu_wp(m) = isu_wp(nq) And isu_qual(m) = isu_qual(nq) Then
                            area_pv = area_pv + area_unit(nq)
                        End If
                    Next
                    matnew.Add(area_pv)
                Else
                    For slct As Integer = 0 To uniq_ph.Count - 1
                        If uniq_ph(slct) = isu_ph(m) And uniq_wp(slct) = isu_wp(m) And uniq_qual(slct) = isu_qual(m) Then
                            kl = True
                        End If
                    Next

                    If kl = False Then
                        For nq As Integer = 0 To area_unit.Count - 1
                            If isu_ph(m) = isu_ph(nq) And isu_wp(m) = isu_wp(nq) And isu_qual(m) = isu_qual(nq) Then
                                area_pv = area_pv + area_unit(nq)
                            End If
                        Next
                        uniq_ph.Add(isu_ph(m))
                        uniq_qual.Add(isu_qual(m))
                        uniq_wp.Add(isu_wp(m))
                        matnew.Add(area_pv)
                    End If
                End If
                ' kl and area_pv are reset before the next entry so each group starts from zero.
                kl = False
                area_pv = 0
            Next

            Dim qualityy As Boolean = False
            Dim unique_qty_isu As New System.Collections.Generic.List(Of Decimal)
            ' The lists are cleared so that mat, sub_mat and qty_isu hold only the rows added by
            ' the loop below.
            mat.Clear()
            sub_mat.Clear()
            qty_isu.Clear()
            uniq_mat.Clear()
            uniq_submat.Clear()
            unique_qty_isu.Clear()
            mat.Clear()
            sub_mat.Clear()
            qty_isu.Clear()

            ' For each group, every material setting for its quality is scaled by the group's
            ' area; for example, quantity 0.8 on area 30 gives 24. Groups sharing a quality each
            ' add their own rows, which are merged below.
            For m As Integer = 0 To uniq_ph.Count - 1
                con3.Open()

                Dim totalWeight As Decimal = 0

                Dim qr2 As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality"

                cmd2 = New MySql.Data.MySqlClient.MySqlCommand(qr2, con3)
                cmd2.Parameters.AddWithValue("@quality", uniq_qual(m))
                rd3 = cmd2.ExecuteReader

                While rd3.Read
                    mat.Add(rd3.GetString(1))
                    sub_mat.Add(rd3.GetString(2))
                    qty_isu.Add(rd3.GetString(0) * Convert.ToDouble(matnew(m)))
                End While
                rd3.Close()
                con3.Close()
            Next m
            ' matnew is emptied and reused to hold one total per distinct material and submaterial
            ' pair.
            matnew.Clear()
            Dim tot_area_mat As Decimal = 0

            Dim dhk As String
            Dim jdfj1 As String
            Dim mat_m As String
            Dim sub_m As String
            ' Merges qty_isu by material and submaterial in first-seen order into uniq_mat,
            ' uniq_submat and matnew. For example, (M1,S1) 24, (M1,S1) 8 and (M2,S2) 3 give 32 and
            ' 3.
            For m As Integer = 0 To mat.Count - 1

                ' Assigning Nothing to a Decimal sets it to 0, so each sum starts from zero.
                Dim pv As Decimal = Nothing
                pv = Nothing
                kl = False
                If m = 0 Then

                    uniq_mat.Add(mat(m))
                    uniq_submat.Add(sub_mat(m))

                    For mht As Integer = 0 To mat.Count - 1
                        dhk = mat(mht)
                        jdfj1 = sub_mat(mht)
                        mat_m = mat(m)
                        sub_m = sub_mat(m)
                        tot_area_mat = qty_isu(mht)
                        If mat(m) = mat(mht) And sub_mat(m) = sub_mat(mht) Then
                            pv = pv + qty_isu(mht)
                        End If
                    Next
                    matnew.Add(pv)
                    pv = Nothing

                Else
                    pv = Nothing
                    For slct As Integer = 0 To uniq_mat.Count - 1
                        If uniq_mat(slct) = mat(m) And uniq_submat(slct) = sub_mat(m) Then
                            kl = True
                        End If
                    Next

                    If kl = False Then
                        For nq As Integer = 0 To mat.Count - 1
                            dhk = mat(nq)
                            jdfj1 = sub_mat(nq)
                            mat_m = mat(m)
                            sub_m = sub_mat(m)
                            tot_area_mat = qty_isu(nq)
                            If mat(m) = mat(nq) And sub_mat(m) = sub_mat(nq) Then
                                pv = pv + qty_isu(nq)
                            End If
                        Next
                        uniq_mat.Add(mat(m))
                        uniq_submat.Add(sub_mat(m))
                        matnew.Add(pv)
                    End If

                End If
                qualityy = False
                pv = Nothing
                kl = False
            Next
        Else
            ' The received branch relies on recqual and amntrec sharing indexes: each received
            ' combination's area times the setting quantity gives the required kilograms, for
            ' example 0.8 × 24 = 19.2.
            For m As Integer = 0 To recdes.Count - 1
                con3.Open()

                Dim totalWeight As Decimal = 0
                Dim qr2 As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality"
                cmd2 = New MySql.Data.MySqlClient.MySqlCommand(qr2, con3)
                cmd2.Parameters.AddWithValue("@quality", recqual(m))
                rd3 = cmd2.ExecuteReader

                While rd3.Read
                    mat.Add(rd3.GetString(1))
                    sub_mat.Add(rd3.GetString(2))
                    qty_isu.Add(rd3.GetString(0) * Convert.ToDouble(amntrec(m)))
                End While
                rd3.Close()
                con3.Close()
            Next m

            ' After this point amntrec no longer holds areas but one required total per material
            ' pair, parallel to uniq_mat.
            amntrec.Clear()
            Dim tot_area_mat As Decimal = 0
            Dim kl As Boolean = False

            Dim dhk As String
            Dim jdfj1 As String
            Dim mat_m As String
            Dim sub_m As String
            ' Uses the same first-seen grouping as the issue branch, writing totals into amntrec
            ' instead of matnew.
            For m As Integer = 0 To mat.Count - 1

                Dim pv As Decimal = Nothing
                pv = Nothing
                kl = False
                If m = 0 Then

                    uniq_mat.Add(mat(m))
                    uniq_submat.Add(sub_mat(m))

                    For mht As Integer = 0 To mat.Count - 1
                        dhk = mat(mht)
                        jdfj1 = sub_mat(mht)
                        mat_m = mat(m)
                        sub_m = sub_mat(m)
                        tot_area_mat = qty_isu(mht)
                        If mat(m) = mat(mht) And sub_mat(m) = sub_mat(mht) Then
                            pv = pv + qty_isu(mht)
                        End If
                    Next
                    amntrec.Add(pv)
                    pv = Nothing

                Else
                    pv = Nothing
                    For slct As Integer = 0 To uniq_mat.Count - 1
                        If uniq_mat(slct) = mat(m) And uniq_submat(slct) = sub_mat(m) Then
                            kl = True
                        End If
                    Next

                    If kl = False Then
                        For nq As Integer = 0 To mat.Count - 1
                            dhk = mat(nq)
                            jdfj1 = sub_mat(nq)
                            mat_m = mat(m)
                            sub_m = sub_mat(m)
                            tot_area_mat = qty_isu(nq)
                            If mat(m) = mat(nq) And sub_mat(m) = sub_mat(nq) Then
                                pv = pv + qty_isu(nq)
                            End If
                        Next
                        uniq_mat.Add(mat(m))
                        uniq_submat.Add(sub_mat(m))
                        amntrec.Add(pv)
                    End If

                End If
                pv = Nothing
                kl = False

            Next
        End If

        ' The same radio button is checked again so that required quantities are read from
        ' whichever list the branch above filled.
        For uni_flag As Integer = 0 To uniq_mat.Count - 1

            Dim unique_qty As Decimal
            xlWorkSheet.Cells(isrow, 7) = " " & uniq_mat(uni_flag)
            xlWorkSheet.Cells(isrow, 8) = " " & uniq_submat(uni_flag)

            If RadioButton1.Checked = True Then
                xlWorkSheet.Cells(isrow, 9) = Format(matnew(uni_flag), "0.00")
            Else
                xlWorkSheet.Cells(isrow, 9) = Format(amntrec(uni_flag), "0.00")
            End If

            'MATERIAL SUBMATERIAL Part
            unique_qty = 0
            Try

                Dim matcnd As MySql.Data.MySqlClient.MySqlCommand
                Dim strmat As String
                Dim matrd As MySql.Data.MySqlClient.MySqlDataReader

                ' Issued kilograms for this material pair are summed across all issuedmaterial
                ' rows for the id and slip.
                strmat = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and id=@id and slipno=@slip"

                matcnd = New MySql.Data.MySqlClient.MySqlCommand(strmat, con)
                matcnd.Parameters.AddWithValue("@material", uniq_mat(uni_flag))
                matcnd.Parameters.AddWithValue("@submaterial", uniq_submat(uni_flag))
                matcnd.Parameters.AddWithValue("@id", idn)
                matcnd.Parameters.AddWithValue("@slip", slip)
                matrd = matcnd.ExecuteReader
                While matrd.Read

                    ' Quantities that cannot be converted are skipped rather than ending the loop.
                    Try
                        unique_qty = unique_qty + CDbl(matrd.GetString(0))
                    Catch ex As Exception

                    End Try
                End While
                matrd.Close()

                xlWorkSheet.Cells(isrow, 10) = Format(unique_qty, "0.000")

                If RadioButton1.Checked = True Then
                    ' Balance is required minus issued; for example, 32 required and 30.5 issued
                    ' give 1.500.
                    xlWorkSheet.Cells(isrow, 11) = Format(matnew(uni_flag) - unique_qty, "0.000")
                Else
                    xlWorkSheet.Cells(isrow, 11) = Format(amntrec(uni_flag) - unique_qty, "0.000")
                End If

                xlWorkSheet.Cells(isrow, 12) = 0

            Catch ex As Exception

            End Try
            isrow = isrow + 1

        Next uni_flag

        ' Continues below whichever of the two side-by-side tables ended lower.
        If isrow > row_count Then
            row_count = isrow
        End If

        'code for returned material

        xlWorkSheet.Cells(row_count, 1) = "Materials Returned______________________________________________________________________________________________________"
        row_count = row_count + 2

        xlWorkSheet.Cells(row_count, 1) = "Date"
        xlWorkSheet.Cells(row_count, 2) = "slipno"
        xlWorkSheet.Cells(row_count, 3) = "Material"
        xlWorkSheet.Cells(row_count, 4) = "Sub Material"
        xlWorkSheet.Cells(row_count, 5) = "Qnty (Kg)"
        row_count = row_count + 1

        ' Returned materials are matched on the challan column equal to the slip number.
        strstr = "select * from creditmaterial where challan=@slip"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strstr, con)
        cmd.Parameters.AddWithValue("@slip", slip)
        rd3 = cmd.ExecuteReader()
        Dim cn As Boolean = False
        Dim q_returned As Decimal = 0

        While rd3.Read
            cn = True
            xlWorkSheet.Cells(row_count, 1) = rd3.GetValue(2)
            xlWorkSheet.Cells(row_count, 2) = rd3.GetValue(8)
            xlWorkSheet.Cells(row_count, 3) = rd3.GetValue(3)
            xlWorkSheet.Cells(row_count, 4) = rd3.GetValue(4)
            xlWorkSheet.Cells(row_count, 5) = rd3.GetValue(5)
            ' The returned quantity is read as a raw value and added through an implicit
            ' conversion to Decimal.
            q_returned = q_returned + rd3.GetValue(5)
            row_count = row_count + 1
        End While
        ' With no rows, the message is written on the current row; otherwise that row holds the
        ' total.
        If cn = False Then
            xlWorkSheet.Cells(row_count, 2) = "No Materials Returned!"
        Else
            xlWorkSheet.Cells(row_count, 4) = "Total Kg"
            xlWorkSheet.Cells(row_count, 5) = q_returned
        End If

        rd3.Close()
        row_count = row_count + 1

        'code for Payment

        xlWorkSheet.Cells(row_count, 1) = "Payment Details________________________________________________________________________________________________________"

        row_count = row_count + 2
        ' po remembers the payment label row so penalty, paid and balance can be filled beside it
        ' once payments are summed.
        po = row_count

        xlWorkSheet.Cells(row_count, 2) = "Area"
        xlWorkSheet.Cells(row_count, 3) = "Rate"
        xlWorkSheet.Cells(row_count, 4) = "Amount"

        row_count = row_count + 1

        xlWorkSheet.Cells(row_count, 2) = area_tot_wt_rec

        ' The average rate is amount divided by area, for example 3600 / 24 = 150.00; either value
        ' being zero writes 0 instead of dividing.
        If area_amount_rec = 0 Or area_tot_wt_rec = 0 Then
            xlWorkSheet.Cells(row_count, 3) = 0
        Else
            xlWorkSheet.Cells(row_count, 3) = Format(area_amount_rec / area_tot_wt_rec, "0.00")
        End If
        xlWorkSheet.Cells(row_count, 4) = area_amount_rec
        row_count = row_count + 2
        strstr = "select * from payments where id=@id and slipno=@slip"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strstr, con)
        cmd.Parameters.AddWithValue("@id", idn)
        cmd.Parameters.AddWithValue("@slip", slip)
        ' Payments are filtered by the last issueorder id and the slip number.
        rd = cmd.ExecuteReader

        xlWorkSheet.Cells(row_count, 3) = "Date"
        xlWorkSheet.Cells(row_count, 4) = "Chq/Vch No."
        xlWorkSheet.Cells(row_count, 6) = "Amount (Rs.)"
        row_count = row_count + 1
        xlWorkSheet.Cells(row_count, 3) = "_________________"
        xlWorkSheet.Cells(row_count, 4) = "______________________________"
        xlWorkSheet.Cells(row_count, 6) = "_________________"
        row_count = row_count + 1

        Dim tot_payment As Decimal = 0

        While rd.Read
            xlWorkSheet.Cells(row_count, 3) = rd.GetString(0)
            ' Columns 1 and 2 are joined with a hyphen into a single voucher cell.
            xlWorkSheet.Cells(row_count, 4) = (rd.GetString(1) & "-" & rd.GetString(2))
            xlWorkSheet.Cells(row_count, 6) = rd.GetString(3)
            tot_payment = tot_payment + rd.GetString(3)
            row_count = row_count + 1
        End While

        rd.Close()

        ' A zero sum prints the no-payments message even when rows exist.
        If tot_payment = 0 Then
            xlWorkSheet.Cells(row_count, 3) = "No Payments."
        Else
            xlWorkSheet.Cells(row_count, 4) = "Total "
            xlWorkSheet.Cells(row_count, 6) = tot_payment
        End If

        xlWorkSheet.Cells(po, 5) = "Penalty"
        xlWorkSheet.Cells(po, 6) = "Paid"
        xlWorkSheet.Cells(po, 7) = "Balance"

        po = po + 1

        xlWorkSheet.Cells(po, 5) = pen
        xlWorkSheet.Cells(po, 6) = tot_payment

        ' Balance is amount minus penalty and payments; for example, 3600 − (100 + 2000) = 1500.
        xlWorkSheet.Cells(po, 7) = area_amount_rec - (pen + tot_payment)

        ' Excel is made visible before saving, and no Close or Quit is called, so the workbook
        ' stays open for the user.
        xlApp.Application.Visible = True

        Try
            ' The file name includes the slip with slashes replaced, since a slash cannot appear
            ' in a file name, plus a timestamp; a failed save is ignored and the workbook stays
            ' open unsaved.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & " ordertally-" & Replace(slip, "/", "-") & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception
        End Try

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)

    End Function
End Class
