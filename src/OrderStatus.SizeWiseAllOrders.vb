' Builds an Excel report of open order balances from MySQL: it opens a template workbook, collects
' every order, quality, design, size and color combination matching the buyer code and order
' number fields, and writes a block of lines for each combination. Collection runs as nested
' distinct queries whose results go into parallel lists, so oo, po, desingarr, siz and color at
' the same index describe one report row. For each row the ordered quantity and order date are
' read, then each distinct tno under that row is traced through issueorder, recieved,
' finishingstock, finishedstock and packingdetail to fill the balance columns. Connection con must
' already be open, while con1 and con2 must be closed, because they are opened and closed here
' around nested readers. The workbook is made visible and saved under a timestamped name; on an
' unhandled error Excel is shut down and the error is rethrown.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class OrderStatus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function load_pobalszbcod4()
        Dim dat1, dat2, dat3 As String
        Dim datespace() As String
        Dim dt As Date
        Dim cmd As MySqlCommand
        Dim k As Integer
        Dim oo As List(Of String) = New List(Of String)
        Dim siz As List(Of String) = New List(Of String)
        Dim color As List(Of String) = New List(Of String)
        Dim po As List(Of String) = New List(Of String)
        Dim desingarr As List(Of String) = New List(Of String)
        Dim stringarr As List(Of String) = New List(Of String)
        Dim incoarr As List(Of String) = New List(Of String)
        Dim poissuearr As List(Of String) = New List(Of String)
        Dim oarr As List(Of String) = New List(Of String)
        Dim stytye As String
        ' Excel is started before the Try, so the outer Catch can always quit it when a later step
        ' fails.
        Dim xls1 As New Excel.Application 'open the excel sheet
        Dim xlw1 As Excel.Workbook
        Dim xws1 As Excel.Worksheet
        Dim temparr As List(Of String) = New List(Of String)
        Dim xlPath As String = Application.StartupPath + "\Common Files\ReportToExcel\Report Open PO Balance3.xls"
        Try
        xlw1 = xls1.Workbooks.Open(xlPath)
        xws1 = xlw1.Worksheets("sheet1")
        ' Data rows start at worksheet row 5; rows 1 and 3 hold the company name and buyer code
        ' heading.
        Dim line As Integer = 5
        Dim tqunt As Integer = 0
        Dim days As Integer = 0
        Dim i As Integer = 1
        cmd = New MySql.Data.MySqlClient.MySqlCommand()
        xws1.Cells(1, 1) = CompanyNam
        xws1.Cells(3, 1) = (" Buyer Code" + "    " + byercode.Text)


        Dim qu As String
        ' Both fields filled filters on buyer and order number, both empty lists every order, and
        ' any other mix filters on buyer code alone. Both parameters are always added, and a query
        ' that does not use one ignores it.
        If (byercode.Text <> "" And txtodrno.Text <> "") Then
            qu = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            If (byercode.Text = "" And txtodrno.Text = "") Then
                qu = "select distinct(osno) from  ordersheet "
            Else
                qu = "select distinct(osno) from  ordersheet where buyercode=@buyercode"

            End If
        End If
        cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
        cmd.Parameters.AddWithValue("@buyercode", byercode.Text)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        Dim reader As MySqlDataReader = cmd.ExecuteReader()
        While reader.Read()
            oo.Add(reader.GetString(0))
        End While
        reader.Close()

        ' Each distinct quality appends one entry to both oarr and stringarr, so the lists stay
        ' aligned: oarr(i) is the order that stringarr(i) belongs to.
        For i = 0 To oo.Count - 1
            qu = "select distinct(quality) from  sheetdetails where osno=@osno"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
            cmd.Parameters.AddWithValue("@osno", oo(i))
            reader = cmd.ExecuteReader()
            While reader.Read()
                oarr.Add(oo(i))
                stringarr.Add(reader.GetString(0))
            End While
            reader.Close()
        Next
        ' oo is emptied so it can be reused below as the order column of the final row lists.
        oo.Clear()

        For i = 0 To stringarr.Count - 1
            qu = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
            cmd.Parameters.AddWithValue("@osno", oarr(i))
            cmd.Parameters.AddWithValue("@quality", stringarr(i))
            reader = cmd.ExecuteReader()

            ' The design reader on con stays open while sizes and colors are read, and a MySQL
            ' connection allows only one open reader at a time, so the inner queries use con1 and
            ' con2, opened and closed for each design and each size.
            While reader.Read()
                con1.Open()
                qu = "select distinct(siz) from  sheetdetails where osno=@osno and quality=@quality and design=@design"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con1)
                cmd.Parameters.AddWithValue("@osno", oarr(i))
                cmd.Parameters.AddWithValue("@quality", stringarr(i))
                cmd.Parameters.AddWithValue("@design", reader.GetString(0))
                Dim readr1 As MySqlDataReader = cmd.ExecuteReader()
                Try
                    While readr1.Read()
                        con2.Open()
                        Dim tq As String = "select distinct(color) from  sheetdetails where siz=@siz and osno=@osno and quality=@quality and design=@design"
                        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(tq, con2)
                        cmd2.Parameters.AddWithValue("@siz", readr1.GetString(0))
                        cmd2.Parameters.AddWithValue("@osno", oarr(i))
                        cmd2.Parameters.AddWithValue("@quality", stringarr(i))
                        cmd2.Parameters.AddWithValue("@design", reader.GetString(0))
                        Dim readr2 As MySqlDataReader = cmd2.ExecuteReader()

                        Try
                            While readr2.Read()
                                ' Each color adds one entry to all five row lists at once, keeping
                                ' them the same length; one order with one quality and two
                                ' designs, each having two sizes in three colors, yields 2 × 2 × 3
                                ' = 12 rows.
                                oo.Add(oarr(i))
                                siz.Add(readr1.GetString(0))
                                po.Add(stringarr(i))
                                desingarr.Add(reader.GetString(0))
                                color.Add(readr2.GetString(0))
                            End While
                        Catch ex As Exception
                        Finally
                            readr2.Close()
                            con2.Close()
                        End Try
                    End While
                    readr1.Close()
                    con1.Close()
                Catch ex As Exception
                    ' A failure while reading sizes or colors is absorbed after everything is
                    ' closed, so that design keeps only the rows gathered before the failure.
                    readr1.Close()
                    con1.Close()
                    con2.Close()
                End Try
            End While
            reader.Close()
        Next
        incoarr.Clear()
        ' Each index is one report row, and its ordered quantity is summed over all matching
        ' sheetdetails lines, with each text value converted to Integer as it is added.
        For i = 0 To desingarr.Count - 1
            temparr.Clear()
            tqunt = 0
            Dim dd As Integer = 0
            Dim emp As Integer = 0
            qu = "select quantity from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz "
            cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
            cmd.Parameters.AddWithValue("@color", color(i))
            cmd.Parameters.AddWithValue("@osno", oo(i))
            cmd.Parameters.AddWithValue("@quality", po(i))
            cmd.Parameters.AddWithValue("@design", desingarr(i))
            cmd.Parameters.AddWithValue("@siz", siz(i))
            reader = cmd.ExecuteReader()
            While reader.Read()
                tqunt = tqunt + reader.GetString(0)
            End While
            reader.Close()
            qu = "select dat,dd from  ordersheet where osno=@osno "
            cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
            cmd.Parameters.AddWithValue("@osno", oo(i))
            reader = cmd.ExecuteReader()
            ' The loop only advances to the first row, leaving the reader positioned there for the
            ' date read now and for the dat and dd cells written further down.
            While reader.Read()
                Exit While
            End While
            Try
                dat1 = reader.GetString(0)
            Catch ex As Exception
                dat1 = ""
            End Try
            ' dat is expected as day/month/year split by slashes. It is rebuilt as month/day/year
            ' and read with the invariant culture, whatever the machine's culture.
            Try
                ' A value with day 7, month 3 and year Y splits into three parts and is passed on
                ' as 3/7/Y; input that cannot be parsed skips the day count through the empty
                ' Catch.
                datespace = dat1.Split("/")
                dat2 = datespace(0)
                dat3 = datespace(1)
                Dim dat4 As String = datespace(2)
                dt = Date.Parse(dat3 + "/" + dat2 + "/" + dat4, System.Globalization.CultureInfo.InvariantCulture)
                ' days is the age of the order in whole days, counted from the parsed date to
                ' today.
                Dim difference As System.TimeSpan = DateTime.Today.Subtract(dt)
                days = difference.Days + 0
            Catch ex As Exception
            End Try
            xws1.Cells(line, 1) = days
            ' The leading apostrophe makes Excel store these codes as text, so numeric-looking
            ' codes are not reformatted or stripped of leading zeros.
            xws1.Cells(line, 2) = ("'" + po(i))
            xws1.Cells(line, 3) = ("'" + desingarr(i))
            xws1.Cells(line, 4) = ("'" + color(i))
            xws1.Cells(line, 5) = ("'" + siz(i))
            xws1.Cells(line, 6) = ("'" + oo(i))
            xws1.Cells(line, 7) = (" " + reader.GetString(0))
            ' dd is copied before the reader closes because the same reader variable is reused for
            ' the next query; it is written to column 16 on every tno line.
            Dim ddat As String = reader.GetString(1)
            reader.Close()
            xws1.Cells(line, 8) = (tqunt)
            ' emp keeps the ordered total for balance columns 10 and 15, since tqunt is reset and
            ' reused for each later sum.
            emp = tqunt
            tqunt = 0
            Try
                qu = "select distinct(tno) from  sheetdetails where color=@color and osno=@osno and quality=@quality and design=@design and siz=@siz"

                cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
                cmd.Parameters.AddWithValue("@color", color(i))
                cmd.Parameters.AddWithValue("@osno", oo(i))
                cmd.Parameters.AddWithValue("@quality", po(i))
                cmd.Parameters.AddWithValue("@design", desingarr(i))
                cmd.Parameters.AddWithValue("@siz", siz(i))
                reader = cmd.ExecuteReader()
                While reader.Read()
                    temparr.Add(reader.GetString(0))
                End While
                reader.Close()
            Catch ex As Exception
            End Try
            ' Each distinct tno gets its own worksheet line for columns 9 to 16, while columns 1
            ' to 8 are written once, on the line of the first tno.
            For k = 0 To temparr.Count - 1
                qu = "select quantity from  issueorder where osno=@osno and tno=@tno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
                cmd.Parameters.AddWithValue("@osno", oo(i))
                cmd.Parameters.AddWithValue("@tno", temparr(k))
                reader = cmd.ExecuteReader()
                While reader.Read()
                    tqunt = tqunt + reader.GetString(0)
                End While
                reader.Close()
                ' When CheckBox2 is ticked, the issued total just summed is written back to
                ' sheetdetails for this order and tno, and a zero issue also sets recqnty to zero.
                If CheckBox2.Checked = True Then
                    Dim qq As String = "update sheetdetails set isueqnty=@qnty where osno=@osno and tno=@tno"
                    Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(qq, con)
                    cmd2.Parameters.AddWithValue("@qnty", CStr(tqunt))
                    cmd2.Parameters.AddWithValue("@osno", oo(i))
                    cmd2.Parameters.AddWithValue("@tno", temparr(k))
                    cmd2.ExecuteNonQuery()
                    If tqunt = 0 Then
                        Dim qqq As String = "update sheetdetails set recqnty=@qnty where osno=@osno and tno=@tno"
                        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand(qqq, con)
                        cmd3.Parameters.AddWithValue("@qnty", CStr(tqunt))
                        cmd3.Parameters.AddWithValue("@osno", oo(i))
                        cmd3.Parameters.AddWithValue("@tno", temparr(k))
                        cmd3.ExecuteNonQuery()
                    End If
                End If
                xws1.Cells(line, 9) = tqunt
                dd = dd + tqunt
                Dim wwd As Integer = 0
                ' Column 10 is ordered minus issued; ordered 10 and issued 4 writes 6. The ordered
                ' figure is the total for the whole row, not an amount per tno.
                wwd = emp - tqunt
                xws1.Cells(line, 10) = (wwd)
                tqunt = 0
                ' Received, finishing stock and finished stock are each summed per order and tno
                ' into columns 11, 12 and 13, with tqunt reset before each sum.
                qu = "select quantity from  recieved where osno=@osno and tno=@tno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
                cmd.Parameters.AddWithValue("@osno", oo(i))
                cmd.Parameters.AddWithValue("@tno", temparr(k))
                reader = cmd.ExecuteReader()
                While reader.Read()
                    tqunt = tqunt + reader.GetValue(0)
                End While
                reader.Close()
                xws1.Cells(line, 11) = (tqunt)
                tqunt = 0
                qu = "select instock from  finishingstock where osno=@osno and tno=@tno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
                cmd.Parameters.AddWithValue("@osno", oo(i))
                cmd.Parameters.AddWithValue("@tno", temparr(k))
                reader = cmd.ExecuteReader()
                While reader.Read()
                    tqunt = tqunt + reader.GetValue(0)
                End While
                reader.Close()
                xws1.Cells(line, 12) = (tqunt)
                tqunt = 0
                qu = "select instock from  finishedstock where osno=@osno and tno=@tno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
                cmd.Parameters.AddWithValue("@osno", oo(i))
                cmd.Parameters.AddWithValue("@tno", temparr(k))
                reader = cmd.ExecuteReader()
                While reader.Read()
                    tqunt = tqunt + reader.GetValue(0)
                End While
                reader.Close()
                xws1.Cells(line, 13) = (tqunt)
                Dim dor As Integer = 0
                tqunt = 0
                qu = "select quantity from  packingdetail where OrderNo=@osno and tno=@tno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(qu, con)
                cmd.Parameters.AddWithValue("@osno", oo(i))
                cmd.Parameters.AddWithValue("@tno", temparr(k))
                reader = cmd.ExecuteReader()
                ' A failed conversion stops the packed sum early, leaving dor at what was added so
                ' far, and Finally still closes the reader.
                Try
                    While reader.Read()
                        dor = dor + (reader.GetString(0))
                    End While
                Catch ex As Exception
                Finally
                    reader.Close()
                End Try
                xws1.Cells(line, 14) = (dor)

                ' Column 15 is ordered minus packed; 10 ordered and 7 packed shows 3.
                xws1.Cells(line, 15) = (emp - dor)
                xws1.Cells(line, 16) = (" " + ddat)
                line = line + 1
            Next
        Next
        ' Excel is shown before saving, so the workbook stays open for the user after this method
        ' returns.
        xls1.Visible = True
        Try
            ' The file name carries the current time to the second, so runs in different seconds
            ' write separate files; any save error is ignored.
            xlw1.SaveAs(Application.StartupPath + "\Common Files\XL_report\" + ("Print_Print_Dyeing_" + Format(DateTime.Now, "d_M_yyyy_H_m_s")))
            releaseObject(xls1)
            releaseObject(xlw1)
            releaseObject(xws1)
        Catch ex As Exception
        End Try

        Catch ex As Exception
            ' On an unhandled failure the workbook is closed without saving and Excel is quit,
            ' then the original exception is rethrown to the caller.
            If xlw1 IsNot Nothing Then xlw1.Close(False)
            xls1.Quit()
            releaseObject(xls1)
            releaseObject(xlw1)
            releaseObject(xws1)
            Throw
        End Try
    End Function
End Class
