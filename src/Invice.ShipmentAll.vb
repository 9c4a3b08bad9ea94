' Builds a shipment invoice in an Excel workbook from one packing list and can also record the
' invoice totals in the invoice table. Shipment_all first fills the header cells from
' packinggeneral and packinginfo. It then narrows packingdetail, step by step, into distinct
' quality, design, color and shape combinations held in parallel lists. For each size of each
' combination it writes invoice lines from row 24 down, with a rate source chosen by RadioButton10
' to RadioButton13. It relies on state held by the partial class: Pac_No, Inv_No, odrno_dat,
' buyer_code, list_osno and the connections con, con1 and con3. The totals gathered in the line
' loop feed both the amount written in words and the optional insert, so both must come after that
' loop.
Imports MySql.Data.MySqlClient

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order number used as osno when rates come from sheetdetails; it is copied into order before
    ''' the line loop.
    ''' </summary>
    Private list_osno As String

    ''' <summary>
    ''' Together with RadioButton10, these choose the rate source: 10 uses buyerrate by quality and
    ''' design, 11 gives rate 0 and one line per size, 12 uses sheetdetails for the order, and 13
    ''' uses the rates stored on the packing rows.
    ''' </summary>
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' con must already be open, because it is used here without being opened. con1 and con3 must
    ''' be closed on entry, because each is opened here for every query. No value is returned, so
    ''' callers get Nothing.
    ''' </summary>
    Public Function Shipment_all()

        Dim cmd1 As New MySqlCommand
        Dim cmd2 As New MySqlCommand
        Dim cmd3 As New MySqlCommand
        Dim query As String
        Dim quantity As Integer
        Dim y As Integer
        Dim total_amount As Decimal
        Dim tot_sqr As Decimal = 0
        Dim ar As Decimal
        Dim m As String
        Dim coll1 As MySqlDataReader

        Dim uname As String
        Dim uadd As String
        Dim area As String
        Dim pac_remarks As String
        Dim code As String

        Dim w_m As String
        Dim line_area As Decimal
        Dim rate_new As Decimal
        Dim size_str As String
        Dim order As String

        Dim arrquality As New List(Of String)
        Dim arrqu As New List(Of String)
        Dim arrde As New List(Of String)
        Dim arrdes As New List(Of String)
        Dim arrd As New List(Of String)
        Dim arrdec As New List(Of String)
        Dim arrshape As New List(Of String)
        Dim row_i As Integer
        Dim coll As MySqlDataReader
        Dim colll As MySqlDataReader
        Dim l As Integer
        Dim k As Integer
        Dim unit As String

        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "\invoice_II.xls")
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets("sheet1")
        ' Excel is shown before any data is written, so the user watches the sheet fill and is
        ' left with it open.
        app.Application.Visible = True

        query = "select * from packinggeneral where packingListNo=@pac"
        cmd1 = New MySqlCommand(query, con)
        cmd1.Parameters.AddWithValue("@pac", Pac_No)
        coll = cmd1.ExecuteReader
        ' A packinggeneral row for Pac_No is expected, because the result of Read is not checked
        ' before the columns are read.
        coll.Read()


        ' If any of these columns cannot be read as a string, both price heading cells get the
        ' fixed fallback text, and I3 keeps whatever the template holds.
        Try
            ws.Cells(23, 9) = coll.GetString(6)
            ws.Cells(23, 10) = coll.GetString(7)
            ws.Cells(3, 9) = coll.GetString(4)
        Catch ex As Exception
            ws.Cells(23, 9) = "F.O.B.per sq."
            ws.Cells(23, 10) = "EURO"
        End Try
        ' Column 5 holds the measuring unit code, and it is read outside the Try, so it has no
        ' fallback.
        unit = coll.GetString(5)
        coll.Close()

        query = "select * from packinginfo where packingListNo=@pac"
        cmd1 = New MySqlCommand(query, con)
        cmd1.Parameters.AddWithValue("@pac", Pac_No)
        colll = cmd1.ExecuteReader
        colll.Read()
        uname = colll.GetString(4)
        uadd = colll.GetString(5)
        pac_remarks = colll.GetString(15)

        ' The multiline TextBox only splits text into Lines. Each line goes to the next row, so a
        ' two-line name fills B8 and B9.
        Dim tab_br As New TextBox
        tab_br.Multiline = True
        Dim coll_type As MySqlDataReader
        tab_br.Text = uname
        For je = 0 To tab_br.Lines.Length - 1
            ws.Cells(8 + je, 2) = tab_br.Lines(je)
        Next

        tab_br.Text = colll.GetString(2)
        For je = 0 To tab_br.Lines.Length - 1
            ws.Cells(3 + je, 2) = tab_br.Lines(je)
        Next
        ws.Cells(3, 8) = Inv_No
        ws.Cells(5, 8) = odrno_dat

        tab_br.Text = colll.GetString(3)
        For je = 0 To tab_br.Lines.Length - 1
            ws.Cells(10 + je, 8) = tab_br.Lines(je)
        Next

        ws.Cells(13, 2) = colll.GetString(9)
        ws.Cells(13, 4) = colll.GetString(10)
        ws.Cells(17, 8) = colll.GetString(15)
        ws.Cells(15, 2) = colll.GetString(7)
        ws.Cells(15, 4) = colll.GetString(8)
        ws.Cells(17, 2) = colll.GetString(11)
        ws.Cells(17, 4) = colll.GetString(12)
        ws.Cells(19, 4) = colll.GetString(13)
        ws.Cells(19, 2) = colll.GetString(14)

        tab_br.Text = colll.GetString(16)

        colll.Close()

        Dim arr_design(2000) As String
        Dim arr_size(2000) As String
        Dim rate(2000) As String
        Dim arrCom As New List(Of String)
        Dim arr_size_new As New List(Of String)


        row_i = 0
        tot_sqr = 0
        ar = 0
        y = 0
        l = 0
        k = 0
        ' Only "M" and "F" are mapped. Any other code passes unchanged to calculateArea.
        If unit = "M" Then
            unit = "Meter"
        ElseIf unit = "F" Then
            unit = "Feet"
        End If


        Dim co As MySqlDataReader
        Dim com_roll_area As Decimal = 0

        ' The next four queries widen parallel lists one level at a time, and index k stays
        ' aligned across them. For example, quality A with designs d1 and d2 plus quality B with
        ' d3 gives arrqu = A, A, B and arrd = d1, d2, d3.
        query = "select distinct(quality) from packingdetail where packingListNo=@pac"
        cmd1 = New MySqlCommand(query, con)
        cmd1.Parameters.AddWithValue("@pac", Pac_No)
        coll_type = cmd1.ExecuteReader

        While coll_type.Read
            arrquality.Add(coll_type.GetString(0))
        End While

        coll_type.Close()
        For k = 0 To arrquality.Count - 1

            query = "select distinct(design) from packingdetail where packinglistno=@pac and quality=@quality"
            cmd1 = New MySqlCommand(query, con)
            cmd1.Parameters.AddWithValue("@pac", Pac_No)
            cmd1.Parameters.AddWithValue("@quality", arrquality(k))
            coll_type = cmd1.ExecuteReader

            While coll_type.Read

                arrqu.Add(arrquality(k))
                arrd.Add(coll_type.GetString(0))

            End While
            coll_type.Close()

        Next
        ' The lists are reused: each step clears the lists it has consumed and refills the others.
        ' After the shape step, arrqu, arrd, arrde and arrshape hold one entry per distinct
        ' quality, design, color and shape combination.
        arrquality.Clear()
        For k = 0 To arrqu.Count - 1
            query = "select distinct(color) from packingdetail where packinglistno=@pac and quality=@quality and design=@design"
            cmd1 = New MySqlCommand(query, con)
            cmd1.Parameters.AddWithValue("@pac", Pac_No)
            cmd1.Parameters.AddWithValue("@quality", arrqu(k))
            cmd1.Parameters.AddWithValue("@design", arrd(k))
            coll_type = cmd1.ExecuteReader

            While coll_type.Read
                arrquality.Add(arrqu(k))
                arrdes.Add(arrd(k))
                arrdec.Add(coll_type.GetString(0))
            End While
            coll_type.Close()
        Next
        arrqu.Clear()
        arrd.Clear()
        arrde.Clear()

        For k = 0 To arrquality.Count - 1
            query = "select distinct(shape) from packingdetail where packinglistno=@pac and quality=@quality and design=@design and color=@color"
            cmd1 = New MySqlCommand(query, con)
            cmd1.Parameters.AddWithValue("@pac", Pac_No)
            cmd1.Parameters.AddWithValue("@quality", arrquality(k))
            cmd1.Parameters.AddWithValue("@design", arrdes(k))
            cmd1.Parameters.AddWithValue("@color", arrdec(k))
            coll_type = cmd1.ExecuteReader

            While coll_type.Read
                arrqu.Add(arrquality(k))
                arrd.Add(arrdes(k))
                arrde.Add(arrdec(k))
                arrshape.Add(coll_type.GetString(0))
            End While
            coll_type.Close()
        Next
        arrquality.Clear()
        arrdes.Clear()
        arrdec.Clear()
        Dim line_areas As New List(Of String)
        Dim tq As Short = 0
        Dim tq1 As Integer = 0

        order = list_osno
        ' One pass per combination. line_area, tq and size_str are reset here so that nothing
        ' carries over from the previous combination.
        For k = 0 To arrqu.Count - 1

            line_area = 0
            tq = 0
            size_str = ""
            line_area = 0
            tq = 0
            Dim rate_found As Boolean = False
            ' In buyer-rate mode, rate_found records whether buyerrate has any row for this quality and
            ' design. When it has none, the rate query is not run, and in that mode the line rate
            ' is 0.
            If RadioButton10.Checked = True Then

                Try
                    con3.Open()
                    query = "select rate from buyerrate where quality=@quality and design=@design"
                    cmd3 = New MySqlCommand(query, con3)
                    cmd3.Parameters.AddWithValue("@quality", arrqu(k))
                    cmd3.Parameters.AddWithValue("@design", arrd(k))
                    co = cmd3.ExecuteReader

                    While co.Read
                        rate_found = True
                        Exit While
                    End While
                Catch ex As Exception

                Finally
                    co.Close()
                    con3.Close()
                End Try
            End If

            ' Each distinct size of the combination is handled separately, so the invoice gets at
            ' least one line per size whenever the rate query returns a row.
            query = "select distinct(size) from packingdetail where packinglistno=@pac and quality=@quality and design=@design and color=@color and shape=@shape"
            cmd1 = New MySqlCommand(query, con)
            cmd1.Parameters.AddWithValue("@pac", Pac_No)
            cmd1.Parameters.AddWithValue("@quality", arrqu(k))
            cmd1.Parameters.AddWithValue("@design", arrd(k))
            cmd1.Parameters.AddWithValue("@color", arrde(k))
            cmd1.Parameters.AddWithValue("@shape", arrshape(k))
            coll = cmd1.ExecuteReader

            rate_new = 0

            While coll.Read

                ' The checks run in order, so buyer-rate mode with a known rate wins. When
                ' buyer-rate mode has no rate and neither 13 nor 12 is checked, the final branch
                ' runs, which returns one rate row per piece.
                Try
                    con3.Open()
                    If RadioButton10.Checked = True And rate_found = True Then
                        query = "select rate from buyerrate where quality=@quality and design=@design"
                        cmd3 = New MySqlCommand(query, con3)
                        cmd3.Parameters.AddWithValue("@quality", arrqu(k))
                        cmd3.Parameters.AddWithValue("@design", arrd(k))

                    ElseIf RadioButton13.Checked = True Then

                        query = "select distinct(rate) from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size and color=@color and shape=@shape"
                        cmd3 = New MySqlCommand(query, con3)
                        cmd3.Parameters.AddWithValue("@pac", Pac_No)
                        cmd3.Parameters.AddWithValue("@quality", arrqu(k))
                        cmd3.Parameters.AddWithValue("@design", arrd(k))
                        cmd3.Parameters.AddWithValue("@size", coll.GetString(0))
                        cmd3.Parameters.AddWithValue("@color", arrde(k))
                        cmd3.Parameters.AddWithValue("@shape", arrshape(k))
                    ElseIf RadioButton12.Checked = True Then
                        query = "select rate from sheetdetails where osno=@osno and  quality=@quality and design=@design and siz=@size"
                        cmd3 = New MySqlCommand(query, con3)
                        cmd3.Parameters.AddWithValue("@osno", order)
                        cmd3.Parameters.AddWithValue("@quality", arrqu(k))
                        cmd3.Parameters.AddWithValue("@design", arrd(k))
                        cmd3.Parameters.AddWithValue("@size", coll.GetString(0))
                    Else
                        query = "select rate from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size and color=@color and shape=@shape"
                        cmd3 = New MySqlCommand(query, con3)
                        cmd3.Parameters.AddWithValue("@pac", Pac_No)
                        cmd3.Parameters.AddWithValue("@quality", arrqu(k))
                        cmd3.Parameters.AddWithValue("@design", arrd(k))
                        cmd3.Parameters.AddWithValue("@size", coll.GetString(0))
                        cmd3.Parameters.AddWithValue("@color", arrde(k))
                        cmd3.Parameters.AddWithValue("@shape", arrshape(k))
                    End If

                    ' Each row read from co produces one invoice line, unless the exit check at
                    ' the end of the loop stops it after the first row.
                    co = cmd3.ExecuteReader

                    While co.Read

                        ' The piece count and rate start again for each line. line_area is reset at
                        ' the end of the line.
                        rate_new = 0
                        tq = 0

                        Try
                            con1.Open()


                            rate_new = 0
                            ' Only buyer-rate and sheet modes take the rate from the rate query.
                            ' Mode 13 takes it from the piece rows below, and the other modes
                            ' leave it at 0.
                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Then

                                rate_new = co.GetString(0)
                            End If
                            ' The piece query is filtered by the rate only when none of 10, 11 or
                            ' 12 is checked. In mode 13, a size with pieces at 10 and at 12
                            ' therefore splits into two lines, one per rate.
                            If RadioButton10.Checked = True Or RadioButton12.Checked = True Or RadioButton11.Checked = True Then
                                query = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size and color=@color and shape=@shape"
                                cmd2 = New MySqlCommand(query, con1)
                            Else
                                query = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and size=@size and rate=@rate and color=@color and shape=@shape"
                                cmd2 = New MySqlCommand(query, con1)
                                cmd2.Parameters.AddWithValue("@rate", co.GetString(0))
                            End If
                            cmd2.Parameters.AddWithValue("@pac", Pac_No)
                            cmd2.Parameters.AddWithValue("@quality", arrqu(k))
                            cmd2.Parameters.AddWithValue("@design", arrd(k))
                            cmd2.Parameters.AddWithValue("@size", coll.GetString(0))
                            cmd2.Parameters.AddWithValue("@color", arrde(k))
                            cmd2.Parameters.AddWithValue("@shape", arrshape(k))

                            coll1 = cmd2.ExecuteReader
                            While coll1.Read

                                ' Piece columns used: 4 is the size, 3 is w_m, 8 is the code. The
                                ' line shows the w_m and code of the last piece read.
                                size_str = coll1.GetString(4)
                                w_m = coll1.GetString(3)
                                area = coll1.GetString(13)
                                code = coll1.GetString(8)
                                tq = tq + 1
                                ' calculateArea sets cAREA from the size text and the unit, and
                                ' cAREA is added straight after.
                                calculateArea(size_str, unit)
                                ' line_area sums the area of the line's pieces.
                                ' Three pieces of 2.5 each give 7.5.
                                line_area = line_area + cAREA
                                If RadioButton13.Checked = True Then
                                    rate_new = coll1.GetString(12)
                                ElseIf RadioButton11.Checked = True Then
                                    rate_new = 0

                                ElseIf RadioButton10.Checked = True And rate_found = False Then
                                    rate_new = 0

                                End If
                            End While
                            coll1.Close()
                            con1.Close()

                        Catch ex As Exception
                            coll1.Close()
                            con1.Close()
                            line_area = 0
                            MsgBox(ex.Message)
                            Throw
                        End Try

                        arr_size_new.Add(tq)
                        ws.Cells(24 + row_i, 2) = arrqu(k)
                        ws.Cells(24 + row_i, 3) = w_m
                        ws.Cells(24 + row_i, 4) = code
                        ws.Cells(24 + row_i, 5) = coll.GetString(0)

                        Try
                            con1.Open()


                            ' The same packinginfo row is read again for every line, so columns 18
                            ' and 1 repeat unchanged down columns F and G.
                            query = "select * from packinginfo where packinglistno=@pac "

                            cmd2 = New MySqlCommand(query, con1)
                            cmd2.Parameters.AddWithValue("@pac", Pac_No)
                            coll1 = cmd2.ExecuteReader
                            While coll1.Read
                                ws.Cells(24 + row_i, 6) = coll1.GetString(18)
                                ws.Cells(24 + row_i, 7) = coll1.GetString(1)
                                Exit While
                            End While

                        Catch ex As Exception

                        Finally
                            coll1.Close()
                            con1.Close()
                        End Try
                        ws.Cells(24 + row_i, 8) = tq
                        ' quantity starts at the Integer default of 0 and sums tq over every line.
                        ' It becomes the quantity column of the invoice insert.
                        quantity = quantity + tq
                        calculateArea(size_str, unit)
                        ws.Cells(24 + row_i, 9) = line_area
                        ws.Cells(24 + row_i, 10) = Format(rate_new, "0.00")
                        ' The amount is rate times area: 7.5 at 12.00 gives 90.00.
                        ws.Cells(24 + row_i, 11) = Format((rate_new * line_area), "0.00")

                        total_amount = total_amount + (line_area * rate_new)

                        tot_sqr = tot_sqr + line_area
                        line_areas.Add(line_area)
                        row_i = row_i + 1
                        line_area = 0
                        ' In mode 11 and in buyer-rate mode without a rate, co has one row per
                        ' piece. Leaving after the first row keeps one line per size instead of
                        ' repeating it for every piece.
                        If RadioButton11.Checked = True Or (RadioButton10.Checked = True And rate_found = False) Then
                            Exit While
                        End If
                    End While
                    co.Close()

                Catch ex As Exception

                Finally
                    con3.Close()
                End Try

            End While

            coll.Close()


        Next
        ' m holds the grand total as text, which is the form given to TextNumber below.
        m = total_amount
        Try

            con1.Open()
            ' Only when CheckBox5 is checked is the invoice stored. Any existing invoice row for
            ' Inv_No blocks the insert, so running the method again adds no second row.
            If CheckBox5.Checked = True Then
                Dim bale_no As Integer = 0
                Dim isrunn As Boolean = False

                Try
                    query = "select distinct(area) from invoice where invoiceno=@inv "
                    cmd1 = New MySqlCommand(query, con)
                    cmd1.Parameters.AddWithValue("@inv", Inv_No)
                    coll = cmd1.ExecuteReader
                    While coll.Read

                        isrunn = True
                        Exit While
                    End While
                    coll.Close()

                Catch ex As Exception
                    coll.Close()
                End Try

                If isrunn = False Then

                    Try
                        ' The bale count is the number of distinct bale numbers. Pieces in bales
                        ' 1, 1, 2 and 3 give 3.
                        query = "select distinct(baleno) from packingdetail where packinglistno=@pac "
                        cmd1 = New MySqlCommand(query, con)
                        cmd1.Parameters.AddWithValue("@pac", Pac_No)
                        coll = cmd1.ExecuteReader
                        While coll.Read

                            bale_no = bale_no + 1
                        End While
                        coll.Close()

                    Catch ex As Exception
                        coll.Close()
                    End Try


                    ' The values are bound by position, so their order must match the columns of
                    ' the invoice table. The numeric totals are stored as text through CStr.
                    query = "insert into invoice values(@inv,@qty,@bales,@sqr,@total,@buyer,@odr,@text7,@text8,@text2,@text3,@text1,'-',@uname) "
                    cmd2 = New MySqlCommand(query, con1)
                    cmd2.Parameters.AddWithValue("@inv", Inv_No)
                    cmd2.Parameters.AddWithValue("@qty", CStr(quantity))
                    cmd2.Parameters.AddWithValue("@bales", CStr(bale_no))
                    cmd2.Parameters.AddWithValue("@sqr", CStr(tot_sqr))
                    cmd2.Parameters.AddWithValue("@total", CStr(total_amount))
                    cmd2.Parameters.AddWithValue("@buyer", buyer_code)
                    cmd2.Parameters.AddWithValue("@odr", odrno_dat)
                    cmd2.Parameters.AddWithValue("@text7", TextBox7.Text)
                    cmd2.Parameters.AddWithValue("@text8", TextBox8.Text)
                    cmd2.Parameters.AddWithValue("@text2", TextBox2.Text)
                    cmd2.Parameters.AddWithValue("@text3", TextBox3.Text)
                    cmd2.Parameters.AddWithValue("@text1", TextBox1.Text)
                    cmd2.Parameters.AddWithValue("@uname", uname)
                    cmd2.ExecuteNonQuery()
                End If


            End If
            con1.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            con1.Close()
        End Try

        m = total_amount

        Dim n As String

        ' The text returned by TextNumber for the grand total is written to C52, below the two
        ' TextBox values in row 51.
        n = TORVAVIK.components.TextNumber(m)
        ws.Cells(52, 3) = n
        ws.Cells(51, 3) = TextBox7.Text
        ws.Cells(51, 5) = TextBox8.Text
        Try
            ' The file name uses a 24-hour clock, so a morning and an evening save get different names. If saving
            ' fails, the packing list number and date are used instead, and if that also fails the
            ' workbook stays unsaved but open.
            wb.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_Shp_" & Format(Date.Now, "HH_mm_ss_d_M_yyyy"))
        Catch
            Try
                ' The fallback name includes the packing list number but only the date, so a
                ' second save of the same list on the same day produces the same name.
                wb.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_shp_" & Pac_No & "_" & Format(Date.Now, "d_M_yyyy"))
            Catch

            End Try
        End Try

        ' The Excel objects are passed to releaseObject while the workbook stays open and visible,
        ' so the user can keep working in it.
        app.Application.Visible = True
        releaseObject(app)
        releaseObject(wb)
        releaseObject(ws)

    End Function

End Class
