' Builds two Excel order-status reports from MySQL order data by filling workbook templates cell
' by cell. load_pobalsz2 walks order number, then quality, then design, and writes one row per
' design with dates, total area, piece count and an airno from orderoptions, followed by a total
' row. load_pobalsz3 walks quality, design, size and colour for the order in txtodrno, and writes
' issued, received, stock and packed quantities per tno, with balances against the ordered total.
' Both first build parallel lists of keys and then query once per list entry. Both save a
' timestamped copy under Common Files\XL_report.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the airno of the design being written by load_pobalsz2. It is overwritten for each
    ''' design and set to empty when the orderoptions lookup fails.
    ''' </summary>
    Private brnch As String

#Region "Load_pobalsz2"
    ''' <summary>
    ''' Produces one sheet row per (order, quality, design) triple, then a total row. All queries
    ''' run on con one after another, so each reader is closed before the next command executes.
    ''' </summary>
    Function load_pobalsz2()

        Dim com, cm As MySqlCommand
        Dim i, tp, oi, ai, pck, totpck, tq As Integer
        Dim D1, M1, Y1, Str, oad, od, dd, lm As String
        Dim tqt, ta, tisy As Decimal
        Dim od1, ql, br, de, ds, tr_dt, rcv_dt, buyr As String

        Dim xlApp = New Excel.Application
        ' The template is opened from the application folder. If it is missing, the call throws
        ' before any cell is written.
        Dim xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" + "Order Detail.xls")
        Dim xlSht = CType(xlWorkBook.Worksheets("sheet1"), Excel.Worksheet)

        Dim rn As Integer = 0
        i = 0
        Dim r As Integer = 1
        com = New MySqlCommand
        Dim oslist As New List(Of String)
        Dim srlist As New List(Of String)
        Dim coloflist As New List(Of String)
        Dim sizlist As New List(Of String)

        Dim qlylist As New List(Of String)
        Dim deslist As New List(Of String)
        Dim qltslist1 As New List(Of String)
        Dim qlylist1 As New List(Of String)
        Dim deslist1 As New List(Of String)
        Dim deslist2 As New List(Of String)

        ' Data rows start at row 4 of the template; row 1 receives the company name.
        rn = 4
        xlSht.Cells(1, 1) = CompanyNam
        Dim rslt As MySqlDataReader
        Dim sheetno, rng, cdt As String
        ' Buyer code narrows the search only when both boxes are filled. @buyercode is still added
        ' in the other case, but that query does not reference it.
        If byercode.Text <> "" And txtodrno.Text <> "" Then

            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else

            str = "select distinct(osno) from  ordersheet where osno =@osno"
        End If

        com = New MySqlCommand(str, con)
        com.Parameters.AddWithValue("@buyercode", byercode.Text)
        com.Parameters.AddWithValue("@osno", txtodrno.Text)
        rslt = com.ExecuteReader
        Do While rslt.Read = True
            oslist.Add(rslt.GetString(0))
        Loop
        rslt.Close()

        ' qltslist1 and qlylist1 grow together, so entry k of qltslist1 is the order number for
        ' quality k of qlylist1.
        For i = 0 To oslist.Count - 1
            str = "select distinct(quality) from  sheetdetails where osno=@osno"

            com = New MySqlCommand(str, con)
            com.Parameters.AddWithValue("@osno", oslist.Item(i))

            rslt = com.ExecuteReader


            Do While rslt.Read = True

                qltslist1.Add(oslist.Item(i))
                qlylist1.Add(rslt.GetString(0))

            Loop
            rslt.Close()

        Next

        ' oslist is reused and rebuilt in step with qlylist and deslist. After this loop, a single
        ' index i names one order, quality and design triple.
        oslist.Clear()

        For i = 0 To qlylist1.Count - 1

            str = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"


            com = New MySqlCommand(str, con)
            com.Parameters.AddWithValue("@osno", qltslist1.Item(i))
            com.Parameters.AddWithValue("@quality", qlylist1.Item(i))

            rslt = com.ExecuteReader
            Do While rslt.Read = True
                oslist.Add(qltslist1.Item(i))
                qlylist.Add(qlylist1.Item(i))
                deslist.Add(rslt.GetString(0))

            Loop
            rslt.Close()


        Next
        ' tqt is also reset per design, so the area written on each row is that design's own
        ' area.
        tqt = 0
        ta = 0
        tisy = 0

        For i = 0 To deslist.Count - 1

            tq = 0
            tqt = 0
            str = "select dat,dd,len,issuedat,recievedat,buyercode from  ordersheet where osno=@osno "
            com = New MySqlCommand(str, con)
            com.Parameters.AddWithValue("@osno", oslist.Item(i))
            rslt = com.ExecuteReader
            ' Only the first ordersheet row is wanted. The loop just advances the reader onto it,
            ' and the columns are read positionally below.
            Do While rslt.Read = True
                Exit Do
            Loop

            rng = rslt.GetString(0)
            sheetno = rslt.GetString(1)
            ' cdt is the unit code. It chooses the unit passed to calculateArea and which of
            ' columns 10 and 11 gets the multiplied value.
            cdt = rslt.GetString(2)
            tr_dt = rslt.GetValue(3)
            rcv_dt = rslt.GetValue(4)
            buyr = rslt.GetValue(5)
            rslt.Close()

            str = "select * from  sheetdetails where osno=@osno and quality=@quality and design=@design"


            com = New MySqlCommand(str, con)
            com.Parameters.AddWithValue("@osno", oslist.Item(i))
            com.Parameters.AddWithValue("@quality", qlylist.Item(i))
            com.Parameters.AddWithValue("@design", deslist.Item(i))

            rslt = com.ExecuteReader

            ' Each sheetdetails row is read by column position: 5 is quantity, 1 is the dimension
            ' text and 8 is tno.
            Do While rslt.Read = True
                tp = 0
                ta = 0


                tp = rslt.GetValue(5) ''qty
                Str = rslt.GetValue(1) ''dimension
                ' de ends up as the tno of the last row read. When a design has no rows, it keeps
                ' the value left by the previous design.
                de = rslt.GetValue(8) ''tno

                If cdt = "M" Then
                    calculateArea(Str, "Meter")
                ElseIf cdt = "F" Then
                    calculateArea(Str, "Feet")
                ElseIf cdt = "Y" Then
                    calculateArea(Str, "Yard")
                ElseIf cdt = "I" Then
                    calculateArea(Str, "Inch")
                ElseIf cdt = "P" Then
                    calculateArea(Str, "Piece")
                End If

                ' Example: cAREA 2.5 and quantity 4 give ta 10, which is added to the design's tqt
                ' while tq gains 4.
                ta = cAREA * tp ''totalareaper tno
                tqt = tqt + ta ''totalare in a cloth
                tq = tq + tp

            Loop
            rslt.Close()
            ' totpck is never reset, so it accumulates the pieces of every design for the final
            ' Total row.
            totpck = totpck + tq ''total qnty of a cloth

            str = "select airno from  orderoptions where osno=@osno and tno=@tno"

            com = New MySqlCommand(str, con)
            com.Parameters.AddWithValue("@osno", oslist.Item(i))
            ' If(de, "") turns a tno that was never set into an empty string, so the parameter is
            ' never Nothing.
            com.Parameters.AddWithValue("@tno", If(de, ""))

            rslt = com.ExecuteReader
            ' If no orderoptions row exists, GetString throws and the catch closes the reader
            ' and clears brnch for this design.
            Try
                Do While rslt.Read = True
                    Exit Do
                Loop

                brnch = (rslt.GetString(0))

                rslt.Close()
            Catch ex As Exception
                rslt.Close()
                brnch = ""
            End Try
            xlSht.Cells(rn, 1) = (i + 1)
            xlSht.Cells(rn, 2) = (buyr)
            ' The leading apostrophe makes Excel store the value as literal text, keeping leading
            ' zeros and stopping automatic date or number conversion.
            xlSht.Cells(rn, 3) = ("'" & oslist.Item(i))
            xlSht.Cells(rn, 4) = ("'" & rng)
            xlSht.Cells(rn, 5) = ("'" & tr_dt)
            xlSht.Cells(rn, 6) = ("'" & rcv_dt)
            xlSht.Cells(rn, 7) = ("'" & sheetno)
            xlSht.Cells(rn, 8) = ("'" & qlylist.Item(i))
            xlSht.Cells(rn, 9) = ("'" & deslist.Item(i))

            ' Example: for M with tqt 2, column 10 gets 21.48 and column 11 gets 2. For F with tqt
            ' 21.48, column 10 gets 21.48 and column 11 gets 2. Column 10 therefore always holds
            ' the larger figure.
            If cdt = "M" Then
                tisy = tqt * 10.74
            Else
                tisy = tqt / 10.74
            End If
            If cdt = "M" Then
                xlSht.Cells(rn, 10) = (tisy)
                xlSht.Cells(rn, 11) = (tqt)
            Else
                xlSht.Cells(rn, 10) = (tqt)
                xlSht.Cells(rn, 11) = (tisy)
            End If
            xlSht.Cells(rn, 12) = (tq)
            xlSht.Cells(rn, 14) = (CompanyNam)
            xlSht.Cells(rn, 15) = (brnch)

            rn = rn + 1

        Next
        ' Skipping one row leaves a blank line between the last design and the Total row.
        rn = rn + 1
        xlSht.Cells(rn, 6) = "Total"

        xlSht.Cells(rn, 12) = (totpck)

        ' The workbook is shown before saving. Any error from SaveAs or releaseObject is
        ' swallowed, so the user still sees the filled sheet.
        xlApp.Visible = True
        Try
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "order_status" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlSht)


        Catch ex As Exception

        End Try
    End Function
#End Region

#Region "Load_pobalsz3"
    ''' <summary>
    ''' Reports the order typed in txtodrno as one block per quality, design, size and colour
    ''' combination, with one sheet row per tno inside it. When CheckBox2 is ticked, it also writes
    ''' issued totals back to sheetdetails.
    ''' </summary>
    Function load_pobalsz3()

        Dim com, cm As MySqlCommand
        Dim i, tp, oi, ai, an, pck, pck1, od As Integer
        Dim M1, Y1, Str, oad, dd, lm As String
        Dim tqt, tq, ta, tisy As Decimal
        Dim od1, ql1, ql, br, de, ds, tr_dt, rcv_dt, buyr, tn, tn1, rng As String
        Dim tiss As String
        Dim q, rit As MySqlDataReader
        Dim brp As Decimal
        Dim xlApp = New Excel.Application
        Dim xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" + "Report Open PO Balance3.xls")
        Dim xlSht = CType(xlWorkBook.Worksheets("sheet1"), Excel.Worksheet)

        ' Data rows start at row 5. Rows 1 and 3 carry the company name and the order number
        ' heading.
        Dim rn As Integer = 5

        i = 0
        Dim r As Integer = 1
        com = New MySqlCommand
        Dim oslist As New List(Of String)
        Dim srlist As New List(Of String)
        Dim coloflist As New List(Of String)

        Dim qlylist As New List(Of String)
        Dim deslist As New List(Of String)

        Dim qlylist1 As New List(Of String)
        Dim tnolist As New List(Of String)
        Dim tnolist1 As New List(Of String)
        Dim rs As MySqlDataReader

        xlSht.Cells(1, 1) = CompanyNam
        xlSht.Cells(3, 1) = " Order No   " & txtodrno.Text
        ' Only the order number is used here; there is no buyer code filter in this report.
        str = "select distinct(quality) from  sheetdetails where osno=@osno"
        com = New MySqlCommand(str, con)
        com.Parameters.AddWithValue("@osno", txtodrno.Text)
        rs = com.ExecuteReader
        Do While rs.Read = True
            qlylist1.Add(rs.GetString(0))

        Loop
        rs.Close()

        For i = 0 To qlylist1.Count - 1
            str = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            com = New MySqlCommand(str, con)
            com.Parameters.AddWithValue("@osno", txtodrno.Text)
            com.Parameters.AddWithValue("@quality", qlylist1.Item(i))
            rs = com.ExecuteReader
            ' While rs holds con busy, the size and colour queries run on con1 and con2. A
            ' MySqlDataReader keeps its connection occupied until it is closed.
            Do While rs.Read = True
                Try
                    ' Closing and reopening con1 starts each design from a freshly opened
                    ' connection. Errors, such as closing an already closed connection, are
                    ' ignored.
                    con1.Close()
                    con1.Open()
                Catch ex As Exception

                End Try

                str = "select distinct(siz) from  sheetdetails where osno=@osno and quality=@quality and design=@design"
                com = New MySqlCommand(str, con1)
                com.Parameters.AddWithValue("@osno", txtodrno.Text)
                com.Parameters.AddWithValue("@quality", qlylist1.Item(i))
                com.Parameters.AddWithValue("@design", rs.GetString(0))
                q = com.ExecuteReader
                Try
                    Do While q.Read = True
                        ' con2 is opened for each size and closed in the Finally block below, so
                        ' the next Open finds it closed.
                        con2.Open()
                        ' Distinct is over the colour only, so a colour with several tno
                        ' values is listed once.
                        str = "select distinct(color) from  sheetdetails where siz=@siz and osno=@osno and quality=@quality and design=@design"


                        cm = New MySqlCommand(str, con2)
                        cm.Parameters.AddWithValue("@siz", q.GetString(0))
                        cm.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cm.Parameters.AddWithValue("@quality", qlylist1.Item(i))
                        cm.Parameters.AddWithValue("@design", rs.GetString(0))

                        rit = cm.ExecuteReader
                        Try
                            ' Each colour adds one entry to four parallel lists, so index i later
                            ' names one quality, design, size and colour combination.
                            Do While rit.Read = True
                                coloflist.Add(rit.GetString(0))
                                srlist.Add(q.GetString(0))
                                qlylist.Add(qlylist1.Item(i))
                                deslist.Add(rs.GetString(0))
                            Loop
                        Catch ex As Exception

                        Finally
                            rit.Close()
                            con2.Close()
                        End Try

                    Loop
                    q.Close()
                    con1.Close()
                Catch ex As Exception
                    q.Close()
                    con1.Close()
                End Try

            Loop
            rs.Close()
        Next
        qlylist1.Clear()


        ' The second pass queries totals per combination, writing on con only, since all nested
        ' readers are closed by now.
        For i = 0 To qlylist.Count - 1
            tnolist1.Clear()

            pck = 0

            oi = 0
            an = 0
            str = "select quantity from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz "
            com = New MySqlCommand(str, con)
            com.Parameters.AddWithValue("@color", coloflist.Item(i))
            com.Parameters.AddWithValue("@osno", txtodrno.Text)
            com.Parameters.AddWithValue("@quality", qlylist.Item(i))
            com.Parameters.AddWithValue("@design", deslist.Item(i))
            com.Parameters.AddWithValue("@siz", srlist.Item(i))
            rs = com.ExecuteReader
            Do While rs.Read = True
                ' quantity is read as text and added to an Integer through Visual Basic's implicit
                ' conversion. Non-numeric text throws here.
                pck = pck + rs.GetString(0)
            Loop
            rs.Close()

            str = "select dat,dd from  ordersheet where osno=@osno "
            com = New MySqlCommand(str, con)
            com.Parameters.AddWithValue("@osno", txtodrno.Text)
            rs = com.ExecuteReader
            ' Every combination reads the same first ordersheet row, because osno is the same
            ' throughout.
            Do While rs.Read = True
                Exit Do
            Loop
            Try
                rng = rs.GetString(0)
            Catch ex As Exception
            End Try

            Dim tdate As String
            Dim sp() As String
            ' dat is stored as day/month/year and is reordered to month/day/year, then parsed with the invariant culture.
            sp = rng.Split("/")
            Dim ps1 As String = sp(0)
            Dim ms1 As String = sp(1)
            Dim ys1 As String = sp(2)
            tdate = ms1 & "/" & ps1 & "/" & ys1
            Dim d1 As Date
            Dim tkt As Date
            Dim tdif As TimeSpan
            d1 = Date.Parse(tdate, System.Globalization.CultureInfo.InvariantCulture)
            Try
                tkt = System.DateTime.Today
                tdif = tkt.Subtract(d1)
                ' od is the age of the order in whole days. For example, an order dated ten days
                ' before today gives 10 in column 1.
                od = tdif.Days + 0

            Catch ex As Exception

            End Try

            xlSht.Cells(rn, 1) = (od)
            xlSht.Cells(rn, 2) = (" " & qlylist.Item(i))
            xlSht.Cells(rn, 3) = (" " & deslist.Item(i))
            xlSht.Cells(rn, 4) = (" " & coloflist.Item(i))
            xlSht.Cells(rn, 5) = (" " & srlist.Item(i))
            xlSht.Cells(rn, 6) = (" " & txtodrno.Text)

            ' dd is read before the reader closes and is written to column 16 on every tno row.
            ds = rs.GetString(1)
            xlSht.Cells(rn, 7) = (" " & rs.GetString(0))
            rs.Close()

            xlSht.Cells(rn, 8) = (pck)
            ' an keeps the ordered total for the balance columns, because pck is reused below for
            ' packing.
            an = pck

            Try
                str = "select distinct(tno) from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz"
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@color", coloflist.Item(i))
                com.Parameters.AddWithValue("@osno", txtodrno.Text)
                com.Parameters.AddWithValue("@quality", qlylist.Item(i))
                com.Parameters.AddWithValue("@design", deslist.Item(i))
                com.Parameters.AddWithValue("@siz", srlist.Item(i))
                rs = com.ExecuteReader
                Do While rs.Read = True

                    tnolist1.Add(rs.GetString(0))
                Loop
                rs.Close()
            Catch ex As Exception

            End Try

            ' rn advances only inside this loop, so each tno gets its own row and columns 1 to 8
            ' appear only on the first. A combination with no tno values gets no row of its own,
            ' and the next combination writes over its columns 1 to 8.
            For ai = 0 To tnolist1.Count - 1

                str = "select quantity from  issueorder where osno=@osno and tno=@tno"
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@osno", txtodrno.Text)
                com.Parameters.AddWithValue("@tno", tnolist1.Item(ai))
                rs = com.ExecuteReader
                tp = 0
                Do While rs.Read = True
                    tp = tp + rs.GetString(0)
                Loop
                rs.Close()

                ' With CheckBox2 ticked, the report also stores the summed issued quantity into
                ' isueqnty for every sheetdetails row of that order and tno.
                If CheckBox2.Checked = True Then
                    tiss = "update sheetdetails set isueqnty=@qty where osno=@osno and tno=@tno"
                    cm = New MySqlCommand(tiss, con)
                    cm.Parameters.AddWithValue("@qty", CStr(tp))
                    cm.Parameters.AddWithValue("@osno", txtodrno.Text)
                    cm.Parameters.AddWithValue("@tno", tnolist1.Item(ai))
                    cm.ExecuteNonQuery()
                End If
                xlSht.Cells(rn, 9) = (tp)

                oi = oi + tp   ''issued qty

                Dim bl As Integer = 0
                ' Example: an ordered total of 100 with 60 issued for this tno writes a balance of
                ' 40. The balance is always measured against the whole combination total, not a
                ' per-tno share.
                bl = an - tp ''balacne of dyeing qty

                xlSht.Cells(rn, 10) = (bl)

                tp = 0
                str = "select quantity from  recieved where osno=@osno and tno=@tno"
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@osno", txtodrno.Text)
                com.Parameters.AddWithValue("@tno", tnolist1.Item(ai))
                rs = com.ExecuteReader
                Do While rs.Read = True
                    ' GetValue results are summed into the Integer tp through implicit conversion,
                    ' giving the received total for this tno.
                    tp = tp + rs.GetValue(0)
                Loop
                rs.Close()
                xlSht.Cells(rn, 11) = (tp)
                tp = 0
                str = "select instock from  finishingstock where osno=@osno and tno=@tno"
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@osno", txtodrno.Text)
                com.Parameters.AddWithValue("@tno", tnolist1.Item(ai))
                rs = com.ExecuteReader
                Do While rs.Read = True
                    tp = tp + rs.GetValue(0)
                Loop
                rs.Close()
                xlSht.Cells(rn, 12) = (tp)

                tp = 0

                str = "select instock from  finishedstock where osno=@osno and tno=@tno"
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@osno", txtodrno.Text)
                com.Parameters.AddWithValue("@tno", tnolist1.Item(ai))
                rs = com.ExecuteReader
                Do While rs.Read = True
                    tp = tp + rs.GetValue(0)
                Loop
                rs.Close()
                xlSht.Cells(rn, 13) = (tp)

                ''''''''''''''''''''shp''''''''''''''''''

                pck1 = 0
                pck = 0
                str = "select quantity from  packingdetail where OrderNo=@orderno and tno=@tno"
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@orderno", txtodrno.Text)
                com.Parameters.AddWithValue("@tno", tnolist1.Item(ai))
                rs = com.ExecuteReader
                Try
                    Do While rs.Read = True
                        ' Packed quantities are summed from text. A conversion error ends the loop
                        ' early, leaving the partial sum, and Finally still closes the reader.
                        pck1 = pck1 + rs.GetString(0)
                    Loop
                Catch ex As Exception

                Finally
                    rs.Close()
                End Try


                xlSht.Cells(rn, 14) = (pck1)

                ' Example: 100 ordered and 30 packed leaves 70 still to ship in column 15.
                xlSht.Cells(rn, 15) = (an - pck1)

                xlSht.Cells(rn, 16) = (" " & ds)

                rn = rn + 1
            Next
        Next

        xlApp.Visible = True
        Try
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Print_Print_Dyeing_" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlSht)


        Catch ex As Exception

        End Try
    End Function
#End Region
End Class
