' Builds an Excel open-order balance report for the buyer code on the form, optionally narrowed to
' one order sheet, with one block of rows per order, quality, design, size and colour. Nested
' queries first collect those combinations into parallel lists, using `con1` and `con2` for inner
' readers while a reader on `con` is still open. A second pass then sums each combination's
' ordered quantity, works out its age in days, and writes one row per `tno` with issued, received,
' stock and packed figures. `con` must already be open, and `con1` and `con2` closed, because only
' the inner two are opened here. On failure the workbook is closed unsaved and the error rethrown;
' on success the workbook is shown and saved under a timestamped name.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports Microsoft.Office.Interop
Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    Public Function load_pobalszbcod3()
        ' Added to the computed age, so a zero here leaves the day count unchanged.
        Const d As Integer = 0
        Dim b, i, qty As Integer
        Dim qr, qs, str As String
        Dim v As Integer
        ' `lis1` first holds order numbers and is later cleared and reused; after the collection
        ' pass `lis1`, `lis2b`, `lis4`, `lis5` and `lis11` are parallel by index, one entry per
        ' combination.
        Dim lis1, isue, lis3, lis4, lis5, lis6, lis7, lis8 As New List(Of String)
        Dim ds As MySqlDataReader
        Dim co As MySqlCommand
        Dim daystr As String


        Dim excelapp As New Excel.Application
        Dim xlWorkbook As Excel.Workbook = excelapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel" & "\Report Open PO Balance3.xls")
        Dim xlWorksheet As Excel.Worksheet = CType(xlWorkbook.Worksheets("sheet1"), Excel.Worksheet)
        Try
        ' Rows 1 to 4 hold headers, so data starts on row 5; `x` only advances inside the
        ' per-`tno` loop.
        Dim x As Integer = 5    'starting printing coloumn

        Dim v1 As Integer
        b = 0

        Dim days2 As Integer = 0
        i = 1
        co = New MySqlCommand
        Dim lis2b As New List(Of String)
        Dim lis11 As New List(Of String)
        Dim tno1, orno, buy As String
        xlWorksheet.Cells(1, 1) = CompanyNam
        xlWorksheet.Cells(4, 1) = " Days"
        xlWorksheet.Cells(4, 2) = " Quality"
        xlWorksheet.Cells(3, 1) = " Buyer Code    " & byercode.Text
        ' In Visual Basic an empty string compares equal to `Nothing`, so the order-number filter
        ' applies only when both boxes hold text; the second query simply ignores the extra
        ' `@osno` parameter.
        If byercode.Text <> Nothing And txtodrno.Text <> Nothing Then
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If
        co = New MySqlCommand(str, con)
        co.Parameters.AddWithValue("@buyercode", byercode.Text)
        co.Parameters.AddWithValue("@osno", txtodrno.Text)
        ds = co.ExecuteReader
        Do While ds.Read
            lis1.Add(ds.GetString(0))
        Loop
        ds.Close()
        ' `isue` and `lis3` grow together, so index `i` pairs each order number with one of its
        ' qualities.
        For i = 0 To lis1.Count - 1
            str = "select distinct(quality) from  sheetdetails where osno=@osno"
            co = New MySqlCommand(str, con)
            co.Parameters.AddWithValue("@osno", lis1.Item(i))
            ds = co.ExecuteReader
            Do While ds.Read
                isue.Add(lis1.Item(i))
                lis3.Add(ds.GetString(0))
            Loop
            ds.Close()
        Next
        lis1.Clear()
        For i = 0 To lis3.Count - 1
            str = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            co = New MySqlCommand(str, con)
            co.Parameters.AddWithValue("@osno", isue.Item(i))
            co.Parameters.AddWithValue("@quality", lis3.Item(i))
            ds = co.ExecuteReader
            ' A MySQL connection allows one open reader at a time, and `ds` still occupies `con`,
            ' so the size and colour lookups run on `con1` and `con2`.
            Do While ds.Read
                con1.Open()
                str = "select distinct(siz) from  sheetdetails where osno=@osno and quality=@quality and design=@design"
                co = New MySqlCommand(str, con1)
                co.Parameters.AddWithValue("@osno", isue.Item(i))
                co.Parameters.AddWithValue("@quality", lis3.Item(i))
                co.Parameters.AddWithValue("@design", ds.GetString(0))
                Dim ds1 As MySqlDataReader = co.ExecuteReader


                ' Errors in the inner loops are swallowed, and any combinations collected before
                ' the error stay in the lists.
                Try
                    Do While ds1.Read
                        con2.Open()
                        qr = "select distinct(color) from  sheetdetails where siz=@siz and osno=@osno and quality=@quality and design=@design"
                        co = New MySqlCommand(qr, con2)
                        co.Parameters.AddWithValue("@siz", ds1.GetString(0))
                        co.Parameters.AddWithValue("@osno", isue.Item(i))
                        co.Parameters.AddWithValue("@quality", lis3.Item(i))
                        co.Parameters.AddWithValue("@design", ds.GetString(0))
                        Dim ds2 As MySqlDataReader = co.ExecuteReader

                        Try
                            Do While ds2.Read

                                ' Each colour adds one entry to all five lists; for example, one
                                ' size offered in red and blue yields two combinations differing
                                ' only in colour.
                                lis5.Add(ds2.GetString(0))
                                lis1.Add(isue.Item(i))
                                lis11.Add(ds1.GetString(0))
                                lis2b.Add(lis3.Item(i))
                                lis4.Add(ds.GetString(0))


                            Loop

                        Catch ex As Exception
                        Finally
                            ds2.Close()
                            con2.Close()

                        End Try
                    Loop
                    ds1.Close()
                    con1.Close()

                Catch ex As Exception
                    ds1.Close()
                    con1.Close()
                End Try
            Loop
            ds.Close()
        Next
        lis6.Clear()
        For i = 0 To lis4.Count - 1
            Dim c As Integer

            ' Per-combination accumulators are reset here because `b`, `v` and `qty` are shared
            ' across iterations.
            lis8.Clear()
            b = 0
            v = 0
            qty = 0
            str = "select quantity from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz "
            co = New MySqlCommand(str, con)
            co.Parameters.AddWithValue("@color", lis5.Item(i))
            co.Parameters.AddWithValue("@osno", lis1.Item(i))
            co.Parameters.AddWithValue("@quality", lis2b.Item(i))
            co.Parameters.AddWithValue("@design", lis4.Item(i))
            co.Parameters.AddWithValue("@siz", lis11.Item(i))
            ds = co.ExecuteReader
            Do While ds.Read
                ' The quantity text is added through late-bound conversion; a non-numeric value
                ' throws, which reaches the outer `Catch`.
                b = b + ds.GetString(0)
            Loop
            ds.Close()

            str = "select dat,dd from  ordersheet where osno=@osno "
            co = New MySqlCommand(str, con)
            co.Parameters.AddWithValue("@osno", lis1.Item(i))
            ds = co.ExecuteReader
            ' Only the first order-sheet row is used, and `ds` is left positioned on it so that
            ' columns 7 and 16 can read it before it is closed.
            Do While ds.Read
                Exit Do
            Loop
            Try
                ' If no row exists this read fails silently and `daystr` keeps the value from the
                ' previous combination, or `Nothing` on the first, which makes the split throw.
                daystr = ds.GetString(0)
            Catch ex As Exception

            End Try
            Dim lis10, date6() As String
            Dim d3 As Date
            ' The date text is split on "/" and rebuilt as second/first/third part, which the
            ' invariant culture reads as month/day/year whatever the machine's culture.
            date6 = daystr.Split("/")
            tno1 = date6(0)
            orno = date6(1)
            buy = date6(2)
            d3 = Date.Parse(orno & "/" & tno1 & "/" & buy, System.Globalization.CultureInfo.InvariantCulture)
            Try
                Dim dat2 As Date = Date.Today
                ' `days2` is whole days from the order date to today; an order placed 10 days ago
                ' gives 10, and a future date gives a negative number.
                Dim ts1 As TimeSpan = dat2.Subtract(d3)
                days2 = ts1.Days + d
            Catch ex As Exception

            End Try

            xlWorksheet.Cells(x, 1) = days2
            ' A leading apostrophe makes Excel store the value as text, so codes keep leading
            ' zeros and are not reformatted.
            xlWorksheet.Cells(x, 2) = "'" & lis2b.Item(i)
            xlWorksheet.Cells(x, 3) = "'" & lis4.Item(i)
            xlWorksheet.Cells(x, 4) = "'" & lis5.Item(i)
            xlWorksheet.Cells(x, 5) = "'" & lis11.Item(i)
            xlWorksheet.Cells(x, 6) = "'" & lis1.Item(i)
            ' Column 7 repeats the order-sheet date text (the first selected column), and `ddat`
            ' carries the second column to column 16.
            xlWorksheet.Cells(x, 7) = " " & ds.GetString(0)
            Dim ddat As String = ds.GetString(1)
            ds.Close()
            xlWorksheet.Cells(x, 8) = b
            ' `qty` keeps the ordered total for the balance columns, while `b` is reused for each
            ' later sum.
            qty = b
            b = 0

            Try
                str = "select distinct(tno) from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz"
                co = New MySqlCommand(str, con)
                co.Parameters.AddWithValue("@color", lis5.Item(i))
                co.Parameters.AddWithValue("@osno", lis1.Item(i))
                co.Parameters.AddWithValue("@quality", lis2b.Item(i))
                co.Parameters.AddWithValue("@design", lis4.Item(i))
                co.Parameters.AddWithValue("@siz", lis11.Item(i))
                ds = co.ExecuteReader
                Do While ds.Read
                    lis8.Add(ds.GetString(0))
                Loop
                ds.Close()
            Catch ex As Exception
            End Try

            ' Columns 1 to 8 are written only on the first `tno` row of a combination; a
            ' combination with no `tno` rows never advances `x`, so the next combination
            ' overwrites its row.
            For k = 0 To lis8.Count - 1
                str = "select quantity from  issueorder where osno=@osno and tno=@tno"
                co = New MySqlCommand(str, con)
                co.Parameters.AddWithValue("@osno", lis1.Item(i))
                co.Parameters.AddWithValue("@tno", lis8.Item(k))
                ds = co.ExecuteReader
                Do While ds.Read
                    b = b + ds.GetString(0)
                Loop
                ds.Close()
                ' When `CheckBox2` is ticked the issued sum is written back per `tno`, and a zero
                ' issue also sets `recqnty` to zero.
                If CheckBox2.Checked = True Then
                    qs = "update sheetdetails set isueqnty=@qty where osno=@osno and tno=@tno"
                    Dim c1 As MySqlCommand
                    c1 = New MySqlCommand(qs, con)
                    c1.Parameters.AddWithValue("@qty", CStr(b))
                    c1.Parameters.AddWithValue("@osno", lis1.Item(i))
                    c1.Parameters.AddWithValue("@tno", lis8.Item(k))
                    c1.ExecuteNonQuery()
                    If b = 0 Then
                        qs = "update sheetdetails set recqnty=@qty where osno=@osno and tno=@tno"
                        Dim c2 As MySqlCommand
                        c2 = New MySqlCommand(qs, con)
                        c2.Parameters.AddWithValue("@qty", CStr(b))
                        c2.Parameters.AddWithValue("@osno", lis1.Item(i))
                        c2.Parameters.AddWithValue("@tno", lis8.Item(k))
                        c2.ExecuteNonQuery()
                    End If
                End If
                xlWorksheet.Cells(x, 9) = b
                v = v + b
                v1 = 0
                ' The balance uses the combination's ordered total against this `tno`'s issue; for
                ' example, ordered 100 and issued 40 gives 60.
                v1 = qty - b
                xlWorksheet.Cells(x, 10) = v1
                b = 0
                str = "select quantity from  recieved where osno=@osno and tno=@tno"
                co = New MySqlCommand(str, con)
                co.Parameters.AddWithValue("@osno", lis1.Item(i))
                co.Parameters.AddWithValue("@tno", lis8.Item(k))
                ds = co.ExecuteReader
                Do While ds.Read
                    ' `GetValue` results are added by late binding, so a null column value would
                    ' throw here.
                    b = b + ds.GetValue(0)
                Loop

                ds.Close()

                xlWorksheet.Cells(x, 11) = b
                b = 0
                str = "select instock from  finishingstock where osno=@osno and tno=@tno"
                co = New MySqlCommand(str, con)
                co.Parameters.AddWithValue("@osno", lis1.Item(i))
                co.Parameters.AddWithValue("@tno", lis8.Item(k))
                ds = co.ExecuteReader
                Do While ds.Read
                    b = b + ds.GetValue(0)
                Loop
                ds.Close()

                xlWorksheet.Cells(x, 12) = b
                b = 0
                str = "select instock from  finishedstock where osno=@osno and tno=@tno"
                co = New MySqlCommand(str, con)
                co.Parameters.AddWithValue("@osno", lis1.Item(i))
                co.Parameters.AddWithValue("@tno", lis8.Item(k))
                ds = co.ExecuteReader
                Do While ds.Read
                    b = b + ds.GetValue(0)
                Loop
                ds.Close()

                xlWorksheet.Cells(x, 13) = b
                c = 0
                b = 0
                str = "select quantity from  packingdetail where OrderNo=@osno and tno=@tno"
                co = New MySqlCommand(str, con)
                co.Parameters.AddWithValue("@osno", lis1.Item(i))
                co.Parameters.AddWithValue("@tno", lis8.Item(k))
                ds = co.ExecuteReader
                Try
                    Do While ds.Read
                        ' A failure while summing packed quantities is swallowed, leaving `c` with
                        ' whatever it had summed so far.
                        c = c + ds.GetString(0)
                    Loop
                Catch ex As Exception
                Finally
                    ds.Close()
                End Try

                xlWorksheet.Cells(x, 14) = c
                ' Column 15 is the ordered total minus the quantity packed for this `tno`.
                xlWorksheet.Cells(x, 15) = qty - c
                xlWorksheet.Cells(x, 16) = " " & ddat
                x = x + 1
            Next
        Next
        Catch
            ' On any failure the workbook is closed without saving and Excel is quit before the
            ' exception is rethrown to the caller.
            xlWorkbook.Close(False)
            excelapp.Quit()
            releaseObject(excelapp)
            releaseObject(xlWorkbook)
            releaseObject(xlWorksheet)
            Throw
        End Try
        ' Excel is left running and visible for the user; the file name carries a `d_M_yyyy_H_m_s`
        ' timestamp so each run saves a separate copy, and errors while saving are ignored.
        excelapp.Visible = True
        Try
            xlWorkbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(excelapp)
            releaseObject(xlWorkbook)
            releaseObject(xlWorksheet)
        Catch ex As Exception
        End Try

    End Function

End Class
