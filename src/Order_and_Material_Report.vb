''' <summary>
''' Builds Excel reports of issued orders from MySQL data. A button picks one of three routines.
''' Each opens a template workbook and writes a title block. It then walks issueorder or isucancel
''' rows, filtered by order number, contractor id and a date range, and writes sheet rows with
''' contractor, slip, date, quality/design/colour/size details, area, order number, buyer code and
''' map or material data. The outer reader stays open on con for the whole walk, so every nested
''' lookup opens and closes con1 (and con2 when two lookups nest). Each routine ends by showing
''' Excel, saving a time-stamped copy and releasing its COM references, while form load fills the
''' order-number and id combo boxes from issueorder.
''' </summary>
Public Class Order_and_Material_Report

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the order and map issued report, one sheet row per piece of each issueorder row in
    ''' the date range. Each row holds contractor, slip, date, the detail columns chosen by the
    ''' radio buttons, quantity 1, area, order number, buyer code and map number. con must already
    ''' be open on entry, because this method never opens it but runs its outer reader on it.
    ''' </summary>
    Function print()
        ' A new Excel instance is started on every call. It is never quit here, so it stays
        ' running and visible after the report.
        Dim oXl As New Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook

        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        ' The template is opened from a folder under the application's startup path. The filled
        ' workbook is later written under a new name with SaveAs, so the template file itself is
        ' not saved over.
        oWB = oXl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Order_Material_Report.xls")


        ' The sheet is looked up by the name "sheet1". If the template has no sheet of that name,
        ' this call throws and the report stops before any query runs.
        oSheet = oWB.Worksheets("sheet1")


        ' Rows 1 to 4 hold the title block. Row 5 gets heading text only in columns 10 to 12, and
        ' columns 13 to 17 of that row are blanked.
        oSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        oSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1


        oSheet.Cells(3, 1) = "Print  Date    " & Format(Today, "dd/MM/yyyy")
        ' The date range in the title is the text of the two date fields as typed, not a
        ' reformatted date.
        oSheet.Cells(4, 1) = "Order and Map Issued Report Date From  " & Me.datfrom.Text & " To " & Me.datto.Text
        oSheet.Cells(5, 10) = "Order No"
        oSheet.Cells(5, 11) = "Buyer Code"
        oSheet.Cells(5, 12) = "Map No "
        oSheet.Cells(5, 13) = ""
        oSheet.Cells(5, 14) = ""
        oSheet.Cells(5, 15) = ""
        oSheet.Cells(5, 16) = ""
        oSheet.Cells(5, 17) = ""

        ' Data rows start at row 6, below the five header rows.
        Dim row As Integer = 6
        Dim com, comct, comid As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim drg As MySql.Data.MySqlClient.MySqlDataReader
        Dim drmat As MySql.Data.MySqlClient.MySqlDataReader
        Dim drid As MySql.Data.MySqlClient.MySqlDataReader
        Dim drgct As MySql.Data.MySqlClient.MySqlDataReader
        Dim cont, oss, comsht As String
        Dim comm As String
        Dim flag As Boolean
        flag = False


        ' The query depends on which filters are filled. For example, an order number with no id
        ' selects only that order's rows, and both fields empty selects every issueorder row. All
        ' rows come back ordered by slip.
        If Me.osno.Text <> "" And Me.cmbid.Text = "" Then
            comm = "select * from issueorder where osno=@osno order by slipno"
        ElseIf Me.osno.Text = "" And Me.cmbid.Text <> "" Then
            comm = "select * from issueorder where id=@id order by slipno"
        ElseIf Me.osno.Text <> "" And Me.cmbid.Text <> "" Then
            comm = "select * from issueorder where id=@id and osno=@osno order by slipno"
        Else
            comm = "select * from issueorder order by slipno asc"
        End If

        ' setn is the piece serial within one issueorder row. It starts at 1 for each row and
        ' becomes the sno value that the mapno lookup matches.
        Dim setn As Integer

        setn = 1
        com = New MySql.Data.MySqlClient.MySqlCommand(comm, con)
        ' Both parameters are added in every case. The chosen query text decides which of them it
        ' actually uses.
        com.Parameters.AddWithValue("@osno", Me.osno.Text)
        com.Parameters.AddWithValue("@id", Me.cmbid.Text)
        ' This reader holds con until the loop ends. A MySQL connection allows only one open
        ' reader at a time, which is why every lookup inside the loop uses con1 or con2.
        dr = com.ExecuteReader

        While dr.Read = True
            ' A row is kept only when CheckGreaterMonth returns True both for (from, row date) and
            ' for (row date, to). The row date comes from issueorder column 2. Because And does
            ' not short-circuit, both calls always run.
            If CheckGreaterMonth(Me.datfrom.Text, dr.GetValue(2)) = True And CheckGreaterMonth(dr.GetValue(2), Me.datto.Text) = True Then
                ' oss holds the order number from column 1. The buyer-code lookup at the end of
                ' each piece uses it.
                oss = dr.GetString(1)
                Dim tn As Integer
                ' The piece count in column 3 is converted from text to Integer implicitly. A
                ' non-numeric value throws here, outside any Try, and ends the report.
                tn = dr.GetString(3)

                ' Each issueorder row becomes tn sheet rows, one per piece. A tn of zero or less
                ' writes nothing for that row. With tn = 3 the pieces land on rows row, row+1
                ' and row+2, with setn 1, 2 and 3.
                For i As Integer = 0 To tn - 1

                    Try
                        ' con1 is opened and closed around each lookup, and the Catch closes both
                        ' the reader and the connection. This leaves con1 closed for the next
                        ' lookup even when a query fails.
                        con1.Open()
                        comsht = "select * from contractor where cid=@cid"

                        comct = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                        ' The contractor is matched on issueorder column 0, the id. Only the first
                        ' match's column 1 is written. With no match, sheet column 1 stays empty
                        ' for this piece.
                        comct.Parameters.AddWithValue("@cid", dr.GetString(0))
                        drgct = comct.ExecuteReader

                        While drgct.Read
                            oSheet.Cells(row, 1) = drgct.GetString(1)
                            Exit While
                        End While

                        drgct.Close()
                        con1.Close()
                    Catch ex As Exception

                        drgct.Close()
                        con1.Close()
                    End Try

                    ' The slip number from column 5 is the same value passed as @slipno to the
                    ' isudetails, paymode, material and mapno lookups below.
                    oSheet.Cells(row, 2) = dr.GetString(5)

                    oSheet.Cells(row, 3) = dr.GetString(2)

                    ' Cleared for each piece (a Dim in a loop keeps the earlier pass's values), so a
                    ' detail lookup that finds no row leaves them empty.
                    Dim q, t, d, h As String
                    q = Nothing : t = Nothing : d = Nothing : h = Nothing
                    ' RadioButton6 takes details from sheetdetails. RadioButton3 takes them from
                    ' isudetails plus paymode. With neither checked, q, t, d and h stay Nothing,
                    ' columns 4 to 7 stay empty, and the mapno lookup matches on empty strings.
                    If RadioButton6.Checked = True Then

                        Try
                            con1.Open()
                            ' The sheetdetails match uses the order number and issueorder column 4
                            ' as tno. No slip or id is used, so every piece of every slip for that
                            ' tno gets the same first row.
                            comsht = "select * from sheetdetails where osno=@osno and tno=@tno"

                            comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                            comid.Parameters.AddWithValue("@osno", dr.GetString(1))
                            comid.Parameters.AddWithValue("@tno", dr.GetString(4))
                            drid = comid.ExecuteReader

                            While drid.Read
                                ' Going by the mapno query below, q, t, d and h are the quality,
                                ' design, colour and size. Here they are taken from sheetdetails
                                ' columns 14, 2, 4 and 1.
                                q = drid.GetString(14)
                                t = drid.GetString(2)
                                d = drid.GetString(4)
                                h = drid.GetString(1)
                                Exit While
                            End While

                            drid.Close()
                            con1.Close()
                        Catch ex As Exception

                            drid.Close()
                            con1.Close()
                        End Try

                        oSheet.Cells(row, 4) = " " & q
                        oSheet.Cells(row, 5) = " " & t
                        oSheet.Cells(row, 6) = d
                        oSheet.Cells(row, 7) = h
                    ElseIf RadioButton3.Checked = True Then

                        Try
                            con1.Open()
                            ' In this mode issueorder column 4 is matched as wf, together with
                            ' order, slip and id. The first matching row gives only q, t and d.
                            comsht = "select * from isudetails where osno=@osno and wf=@wf and slipno=@slipno and id =@id"

                            comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                            comid.Parameters.AddWithValue("@osno", dr.GetString(1))
                            comid.Parameters.AddWithValue("@wf", dr.GetString(4))
                            comid.Parameters.AddWithValue("@slipno", dr.GetString(5))
                            comid.Parameters.AddWithValue("@id", dr.GetString(0))
                            drid = comid.ExecuteReader

                            While drid.Read
                                q = drid.GetString(3)
                                t = drid.GetString(4)
                                d = drid.GetString(5)
                                Exit While
                            End While

                            drid.Close()
                            con1.Close()
                        Catch ex As Exception

                            drid.Close()
                            con1.Close()
                        End Try
                        Try
                            con1.Open()
                            ' h, used as the size in column 7 and in the mapno match, is in this
                            ' mode the paymode of the same issueorder row, found by order, tno,
                            ' slip and id.
                            comsht = "select paymode from issueorder where osno=@osno and tno=@tno and slipno=@slipno and id =@id"

                            comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                            comid.Parameters.AddWithValue("@osno", dr.GetString(1))
                            comid.Parameters.AddWithValue("@tno", dr.GetString(4))
                            comid.Parameters.AddWithValue("@slipno", dr.GetString(5))
                            comid.Parameters.AddWithValue("@id", dr.GetString(0))
                            drid = comid.ExecuteReader

                            While drid.Read
                                h = drid.GetString(0)
                                Exit While
                            End While

                            drid.Close()
                            con1.Close()
                        Catch ex As Exception

                            drid.Close()
                            con1.Close()
                        End Try

                        oSheet.Cells(row, 4) = " " & q
                        oSheet.Cells(row, 5) = " " & t
                        oSheet.Cells(row, 6) = d
                        oSheet.Cells(row, 7) = h
                    End If

                        ' Every piece counts as quantity 1, because a row with tn pieces is
                        ' already split into tn sheet rows.
                        oSheet.Cells(row, 8) = "1"
                        Dim uint As String
                        ' The unit code in column 6 is trimmed and one letter is mapped to a word.
                        ' For example, "M " becomes "Meter". Any other value, including an empty
                        ' one, passes through unchanged.
                        uint = dr.GetString(6)
                        uint = Trim(uint)
                        If uint = "M" Then
                            uint = "Meter"
                        ElseIf uint = "F" Then
                            uint = "Feet"
                        ElseIf uint = "Y" Then
                            uint = "Yard"
                        ElseIf uint = "P" Then
                            uint = "Piece"
                        ElseIf uint = "I" Then
                            uint = "Inch"
                        End If

                        ' The size text from issueorder column 10 and the unit word go to
                        ' calculateArea. The cell then gets cAREA as it stands after the call,
                        ' formatted with two decimals.
                        calculateArea(dr.GetString(10), uint)
                        oSheet.Cells(row, 9) = Format(cAREA, "0.00")
                        oSheet.Cells(row, 10) = dr.GetString(1)


                        '********************************* mat qty *************************
                        Dim ttqty As Decimal
                        Dim r As String
                        Dim rmatd As String
                        ' For each distinct material on this id and slip, the inner query sums
                        ' column 7 of that material's issuedmaterial rows into ttqty. The inner
                        ' query needs con2, because con1 still holds the distinct-material reader.
                        Try
                            con1.Open()
                            ttqty = 0
                            r = ""
                            rmatd = ""
                            comsht = "select distinct(material) from issuedmaterial where id=@id and slipno=@slipno"

                            comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                            comid.Parameters.AddWithValue("@id", dr.GetString(0))
                            comid.Parameters.AddWithValue("@slipno", dr.GetString(5))
                            drid = comid.ExecuteReader()

                            While drid.Read = True
                                ' ttqty and r are reset for each material, so totals do not carry
                                ' from one material to the next.
                                ttqty = 0
                                r = ""
                                rmatd = drid.GetString(0)

                                Try
                                    con2.Open()
                                    comsht = "select * from issuedmaterial where material=@material and id=@id and slipno=@slipno"

                                    comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con2)
                                    comid.Parameters.AddWithValue("@material", rmatd)
                                    comid.Parameters.AddWithValue("@id", dr.GetString(0))
                                    comid.Parameters.AddWithValue("@slipno", dr.GetString(5))
                                    drmat = comid.ExecuteReader()

                                    While drmat.Read = True

                                        r = rmatd
                                        ' Column 7 is read as text and added to the Decimal total
                                        ' implicitly. For example, rows of "2.5" and "1" give 3.5.
                                        ttqty = ttqty + drmat.GetString(7)

                                    End While
                                    drmat.Close()
                                    con2.Close()
                                Catch ex As Exception

                                End Try

                            End While

                            drid.Close()
                            con1.Close()
                        Catch ex As Exception

                            drid.Close()
                            con1.Close()
                        End Try
                        ' ********************************************************************************
                        Dim contno As String
                        Dim rowfound As Boolean
                        rowfound = False
                        Try
                            con1.Open()
                            ' The map is looked up for this exact piece: slip, id, serial setn and
                            ' its four detail values. For example, the third piece of a slip is
                            ' matched with sno "3".
                            com = New MySql.Data.MySqlClient.MySqlCommand("select * from mapno where slipno=@slipno and id =@id and sno = @sno And quality = @quality And design = @design And colour =@colour And siz = @siz", con1)
                            com.Parameters.AddWithValue("@slipno", dr.GetString(5))
                            com.Parameters.AddWithValue("@id", dr.GetString(0))
                            com.Parameters.AddWithValue("@sno", CStr(setn))
                            ' If(q, "") sends an empty string when q is Nothing. A missing detail
                            ' then matches an empty stored value, where a null parameter would
                            ' match no row in SQL.
                            com.Parameters.AddWithValue("@quality", If(q, ""))
                            com.Parameters.AddWithValue("@design", If(t, ""))
                            com.Parameters.AddWithValue("@colour", If(d, ""))
                            com.Parameters.AddWithValue("@siz", If(h, ""))
                            drgct = com.ExecuteReader

                            ' The loop does not exit early, so when several mapno rows match,
                            ' column 3 of the last one is written as the map number.
                            While drgct.Read
                                rowfound = True
                                contno = drgct.GetString(3)
                            End While
                            If rowfound = True Then
                                oSheet.Cells(row, 12) = contno
                            End If

                            rowfound = False
                            drgct.Close()
                            con1.Close()
                        Catch ex As Exception
                            drgct.Close()
                            con1.Close()
                        End Try

                        Try
                            con1.Open()
                            rowfound = False
                            com = New MySql.Data.MySqlClient.MySqlCommand("select buyercode from ordersheet where osno=@osno", con1)
                            ' The buyer code is found by the order number saved from column 1. As
                            ' with the map, the last matching row wins, and no match leaves column
                            ' 11 empty.
                            com.Parameters.AddWithValue("@osno", oss)
                            drgct = com.ExecuteReader

                            While drgct.Read
                                rowfound = True
                                contno = drgct.GetString(0)
                            End While
                            If rowfound = True Then
                                oSheet.Cells(row, 11) = contno
                            End If

                            rowfound = False
                            drgct.Close()
                            con1.Close()
                        Catch ex As Exception
                            drgct.Close()
                            con1.Close()
                        End Try


                        ' row and setn move on once per piece. For that reason a piece whose
                        ' lookups all fail still takes its own sheet row.
                        row = row + 1
                        setn = setn + 1
                Next
                ' setn is reset so the next issueorder row's pieces are numbered from 1 again.
                setn = 1
            End If
        End While


        ' Only the reader is closed. con is left open for the other routines and for load_id,
        ' which also use it.
        dr.Close()

        ' Excel is made visible before saving, so the user sees the filled sheet. Releasing the
        ' references afterwards does not close the workbook.
        oXl.Application.Visible = True


        Try
            ' The file name carries the run time as d_M_yyyy H_m, with a 24-hour hour and no
            ' leading zeros. So 14:07 and 02:07 on the same day get different names. If SaveAs
            ' fails, the COM objects are still released.
            oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\ Order_Material_Report-_" & Format(DateTime.Now, "d_M_yyyy H_m"))
            releaseObject(oXl)
            releaseObject(oWB)
            releaseObject(oSheet)
        Catch ex As Exception
            releaseObject(oXl)
            releaseObject(oWB)
            releaseObject(oSheet)
        End Try


    End Function
    ''' <summary>
    ''' Writes the map not issued report. It walks pieces exactly as print does, with the same
    ''' filters, serial numbering and detail lookups, but writes a sheet row only for a piece with
    ''' no matching mapno row.
    ''' </summary>
    Function printbal()
        Dim oXl As New Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook

        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        oWB = oXl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Order_Material_Report.xls")


        oSheet = oWB.Worksheets("sheet1")


        oSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        oSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1


        oSheet.Cells(3, 1) = "Print  Date    " & Format(Today, "dd/MM/yyyy")
        ' The header layout matches print's, so both reports fit the same template. Only the title
        ' text differs.
        oSheet.Cells(4, 1) = " Map Not Issued Report Date From  " & Me.datfrom.Text & " To " & Me.datto.Text
        oSheet.Cells(5, 10) = "Order No"
        oSheet.Cells(5, 11) = "Buyer Code"
        oSheet.Cells(5, 12) = " Map No "
        oSheet.Cells(5, 13) = ""
        oSheet.Cells(5, 14) = ""
        oSheet.Cells(5, 15) = ""
        oSheet.Cells(5, 16) = ""
        oSheet.Cells(5, 17) = ""

        Dim row As Integer = 6
        Dim com, comct, comid As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim drg As MySql.Data.MySqlClient.MySqlDataReader
        Dim drid As MySql.Data.MySqlClient.MySqlDataReader
        Dim drgct As MySql.Data.MySqlClient.MySqlDataReader
        Dim cont, oss, comsht As String
        Dim comm As String
        Dim flag As Boolean
        flag = False


        If Me.osno.Text <> "" And Me.cmbid.Text = "" Then
            comm = "select * from issueorder where osno=@osno order by slipno"
        ElseIf Me.osno.Text = "" And Me.cmbid.Text <> "" Then
            comm = "select * from issueorder where id=@id order by slipno"
        ElseIf Me.osno.Text <> "" And Me.cmbid.Text <> "" Then
            comm = "select * from issueorder where id=@id and osno=@osno order by slipno"
        Else
            comm = "select * from issueorder order by slipno asc"
        End If

        Dim setn As Integer

        setn = 1
        com = New MySql.Data.MySqlClient.MySqlCommand(comm, con)
        com.Parameters.AddWithValue("@osno", Me.osno.Text)
        com.Parameters.AddWithValue("@id", Me.cmbid.Text)
        dr = com.ExecuteReader

        While dr.Read = True
            ' The same date filter as print applies, on issueorder column 2.
            If CheckGreaterMonth(Me.datfrom.Text, dr.GetValue(2)) = True And CheckGreaterMonth(dr.GetValue(2), Me.datto.Text) = True Then
                oss = dr.GetString(1)
                Dim tn As Integer
                tn = dr.GetString(3)

                ' For each issueorder row this loop runs once per piece, for tn pieces. A tn of
                ' zero or less skips the row.
                For i As Integer = 0 To tn - 1

                    ' The contractor name, slip and issue date are kept in locals because the row is
                    ' written only after the mapno check shows the piece has no map.
                    Dim ctstr As String
                    Dim slipno, dat As String
                    Try
                        con1.Open()
                        comsht = "select * from contractor where cid=@cid"

                        comct = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                        comct.Parameters.AddWithValue("@cid", dr.GetString(0))
                        drgct = comct.ExecuteReader

                        While drgct.Read
                            ' Only the first contractor match is kept. With no match ctstr stays
                            ' as it was, and since a Dim inside the loop keeps its value between
                            ' passes, that can be the earlier piece's name.
                            ctstr = drgct.GetString(1)
                            Exit While
                        End While

                        drgct.Close()
                        con1.Close()
                    Catch ex As Exception

                        drgct.Close()
                        con1.Close()
                    End Try
                    slipno = dr.GetString(5)
                    dat = dr.GetString(2)

                    Dim q, t, d, h As String
                    q = Nothing : t = Nothing : d = Nothing : h = Nothing
                    ' The detail source is chosen by the same radio buttons as in print. In the
                    ' RadioButton3 mode h again comes from paymode.
                    If RadioButton6.Checked = True Then

                        Try
                            con1.Open()
                            comsht = "select * from sheetdetails where osno=@osno and tno=@tno"

                            comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                            comid.Parameters.AddWithValue("@osno", dr.GetString(1))
                            comid.Parameters.AddWithValue("@tno", dr.GetString(4))
                            drid = comid.ExecuteReader

                            While drid.Read
                                q = drid.GetString(14)
                                t = drid.GetString(2)
                                d = drid.GetString(4)

                                h = drid.GetString(1)
                                Exit While
                            End While

                            drid.Close()
                            con1.Close()
                        Catch ex As Exception

                            drid.Close()
                            con1.Close()
                        End Try


                    ElseIf RadioButton3.Checked = True Then


                        Try
                            con1.Open()
                            comsht = "select * from isudetails where osno=@osno and wf=@wf and slipno=@slipno and id =@id"

                            comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                            comid.Parameters.AddWithValue("@osno", dr.GetString(1))
                            comid.Parameters.AddWithValue("@wf", dr.GetString(4))
                            comid.Parameters.AddWithValue("@slipno", dr.GetString(5))
                            comid.Parameters.AddWithValue("@id", dr.GetString(0))
                            drid = comid.ExecuteReader

                            While drid.Read
                                q = drid.GetString(3)
                                t = drid.GetString(4)
                                d = drid.GetString(5)
                                Exit While
                            End While

                            drid.Close()
                            con1.Close()
                        Catch ex As Exception

                            drid.Close()
                            con1.Close()
                        End Try
                        Try
                            con1.Open()
                            comsht = "select paymode from issueorder where osno=@osno and tno=@tno and slipno=@slipno and id =@id"

                            comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                            comid.Parameters.AddWithValue("@osno", dr.GetString(1))
                            comid.Parameters.AddWithValue("@tno", dr.GetString(4))
                            comid.Parameters.AddWithValue("@slipno", dr.GetString(5))
                            comid.Parameters.AddWithValue("@id", dr.GetString(0))
                            drid = comid.ExecuteReader

                            While drid.Read
                                h = drid.GetString(0)
                                Exit While
                            End While

                            drid.Close()
                            con1.Close()
                        Catch ex As Exception

                            drid.Close()
                            con1.Close()
                        End Try


                    End If
                        ' Same unit-letter mapping as print. Unknown codes pass through unchanged
                        ' into calculateArea.
                        Dim uint As String
                        uint = dr.GetString(6)
                        uint = Trim(uint)
                        If uint = "M" Then
                            uint = "Meter"
                        ElseIf uint = "F" Then
                            uint = "Feet"
                        ElseIf uint = "Y" Then
                            uint = "Yard"
                        ElseIf uint = "P" Then
                            uint = "Piece"
                        ElseIf uint = "I" Then
                            uint = "Inch"
                        End If


                        ' The buyer code is looked up for every piece, written or not. It starts
                        ' empty, so an order with no ordersheet row gets an empty column 11.
                        Dim buyercode As String = ""
                        Try
                            con1.Open()
                            com = New MySql.Data.MySqlClient.MySqlCommand("select buyercode from ordersheet where osno=@osno", con1)
                            com.Parameters.AddWithValue("@osno", oss)
                            drgct = com.ExecuteReader

                            While drgct.Read
                                buyercode = drgct.GetString(0)
                            End While


                            drgct.Close()
                            con1.Close()
                        Catch ex As Exception
                            drgct.Close()
                            con1.Close()
                        End Try

                        Dim rowfound As Boolean
                        Try

                            con1.Open()
                            rowfound = False

                            ' The mapno key is the same as in print: slip, id, piece serial and
                            ' the four detail values, with Nothing sent as an empty string.
                            com = New MySql.Data.MySqlClient.MySqlCommand("select * from mapno where slipno=@slipno and id =@id and sno = @sno And quality = @quality And design = @design And colour =@colour And siz = @siz", con1)
                            com.Parameters.AddWithValue("@slipno", dr.GetString(5))
                            com.Parameters.AddWithValue("@id", dr.GetString(0))
                            com.Parameters.AddWithValue("@sno", CStr(setn))
                            com.Parameters.AddWithValue("@quality", If(q, ""))
                            com.Parameters.AddWithValue("@design", If(t, ""))
                            com.Parameters.AddWithValue("@colour", If(d, ""))
                            com.Parameters.AddWithValue("@siz", If(h, ""))
                            drid = com.ExecuteReader

                            ' The presence of any matching row is enough. The row's contents are
                            ' never read.
                            While drid.Read

                                rowfound = True

                            End While
                            ' Only pieces with no matching mapno row are written, and row moves
                            ' on only then, so the written rows stay contiguous.
                            If rowfound = True Then
                            Else
                                oSheet.Cells(row, 1) = ctstr
                                oSheet.Cells(row, 2) = slipno
                                oSheet.Cells(row, 3) = dat
                                oSheet.Cells(row, 4) = " " & q
                                oSheet.Cells(row, 5) = " " & t
                                oSheet.Cells(row, 6) = d
                                oSheet.Cells(row, 7) = h


                                oSheet.Cells(row, 8) = "1"
                                ' Here the area comes from h, the size found by the detail lookup,
                                ' not from issueorder column 10 as in print. A piece with no size
                                ' found gets area 0, not the area of the piece before.
                                cAREA = 0
                                calculateArea(h, uint)
                                oSheet.Cells(row, 9) = Format(cAREA, "0.00")
                                ' Column 12 is never written here, because only pieces without a
                                ' map reach this branch.
                                oSheet.Cells(row, 10) = oss
                                oSheet.Cells(row, 11) = buyercode
                                row = row + 1


                                rowfound = False
                            End If
                            rowfound = False
                            drid.Close()
                            con1.Close()
                        Catch ex As Exception
                            drid.Close()
                            con1.Close()
                        End Try
                        ' setn advances for every piece, written or skipped. The sno in each
                        ' lookup therefore always equals the piece's position within its slip.
                        setn = setn + 1
                Next
                setn = 1
            End If
        End While


        dr.Close()

        oXl.Application.Visible = True

        Try
            oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\ Order_Material_Report-_" & Format(DateTime.Now, "d_M_yyyy H_m"))
            releaseObject(oXl)
            releaseObject(oWB)
            releaseObject(oSheet)
        Catch ex As Exception
            releaseObject(oXl)
            releaseObject(oWB)
            releaseObject(oSheet)
        End Try


    End Function

    ''' <summary>
    ''' Writes the returned-material report. It walks isucancel rows in the date range and writes
    ''' one sheet row per record, not per piece. Each row holds contractor, slip, details, quantity,
    ''' area times quantity, order number, buyer code, per-material totals and a map marker.
    ''' </summary>
    Function printret()
        Dim oXl As New Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook

        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        oWB = oXl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Order_Material_Report.xls")


        oSheet = oWB.Worksheets("sheet1")


        oSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        oSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1


        oSheet.Cells(3, 1) = "Print  Date    " & Format(Today, "dd/MM/yyyy")

        ' Button12 calls this routine only when CheckBox1 is checked, so from that button the
        ' title is always the return variant.
        If Me.CheckBox1.Checked = False Then
            oSheet.Cells(4, 1) = "Order and Material Issued Report Date From  " & Me.datfrom.Text & " To " & Me.datto.Text
        Else
            oSheet.Cells(4, 1) = "Order and Material Returne Report Date From  " & Me.datfrom.Text & " To " & Me.datto.Text
        End If
        ' Unlike print and printbal, this routine writes no row-5 headings.
        Dim row As Integer = 6
        Dim com, comct, comid As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim drg As MySql.Data.MySqlClient.MySqlDataReader
        Dim drid As MySql.Data.MySqlClient.MySqlDataReader
        Dim drgct, drmat, drcon As MySql.Data.MySqlClient.MySqlDataReader
        Dim cont, oss, comsht As String
        Dim comm As String
        Dim flag As Boolean
        flag = False

        ' The same four filter cases as the other reports, but against isucancel.
        If Me.osno.Text <> "" And Me.cmbid.Text = "" Then
            comm = "select * from isucancel where osno=@osno order by slipno"
        ElseIf Me.osno.Text = "" And Me.cmbid.Text <> "" Then
            comm = "select * from isucancel where id=@id order by slipno"
        ElseIf Me.osno.Text <> "" And Me.cmbid.Text <> "" Then
            comm = "select * from isucancel where id=@id and osno=@osno order by slipno"
        Else
            comm = "select * from isucancel order by slipno"
        End If

        com = New MySql.Data.MySqlClient.MySqlCommand(comm, con)
        com.Parameters.AddWithValue("@osno", Me.osno.Text)
        com.Parameters.AddWithValue("@id", Me.cmbid.Text)
        dr = com.ExecuteReader

        While dr.Read = True
            ' The row date here is isucancel column 10. The same two-sided CheckGreaterMonth test
            ' as the other reports keeps or drops the record.
            If CheckGreaterMonth(Me.datfrom.Text, dr.GetValue(10)) = True And CheckGreaterMonth(dr.GetValue(10), Me.datto.Text) = True Then
                Dim oss_no As String
                oss_no = dr.GetString(9)
                Try
                    con1.Open()
                    comsht = "select * from contractor where cid=@cid"

                    comct = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                    ' In isucancel the contractor id is column 1 and the order number column 9,
                    ' not columns 0 and 1 as in issueorder.
                    comct.Parameters.AddWithValue("@cid", dr.GetString(1))
                    drcon = comct.ExecuteReader

                    While drcon.Read
                        oSheet.Cells(row, 1) = drcon.GetString(1)
                        Exit While
                    End While

                    drcon.Close()
                    con1.Close()
                Catch ex As Exception

                    drcon.Close()
                    con1.Close()
                End Try
                ' Column 2 joins column 2 and column 11 of the record with " / ". For example,
                ' slip 45 and 3 give "45 / 3".
                oSheet.Cells(row, 2) = dr.GetString(2) & " / " & dr.GetString(11)
                oSheet.Cells(row, 3) = dr.GetString(10)

                If RadioButton6.Checked = True Then
                    Try
                        con1.Open()
                        comsht = "select * from sheetdetails where osno=@osno and tno=@tno"

                        ' The sheetdetails match uses the order number from column 9 and tno from
                        ' column 4. Its first row fills columns 4 to 7 directly.
                        comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                        comid.Parameters.AddWithValue("@osno", dr.GetString(9))
                        comid.Parameters.AddWithValue("@tno", dr.GetString(4))
                        drid = comid.ExecuteReader

                        While drid.Read
                            oSheet.Cells(row, 4) = " " & drid.GetString(14)
                            oSheet.Cells(row, 5) = " " & drid.GetString(2)
                            oSheet.Cells(row, 6) = drid.GetString(4)
                            oSheet.Cells(row, 7) = drid.GetString(1)
                            Exit While
                        End While

                        drid.Close()
                        con1.Close()
                    Catch ex As Exception

                        drid.Close()
                        con1.Close()
                    End Try

                ElseIf RadioButton3.Checked = True Then

                            Try
                                con1.Open()
                                ' This isudetails lookup matches only the order and wf, with no
                                ' slip or id. The first matching row for that order fills columns
                                ' 4 to 6.
                                comsht = "select * from isudetails where osno=@osno and wf=@wf"

                                comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                                comid.Parameters.AddWithValue("@osno", dr.GetString(9))
                                comid.Parameters.AddWithValue("@wf", dr.GetString(4))
                                drid = comid.ExecuteReader

                                While drid.Read
                                    oSheet.Cells(row, 4) = " " & drid.GetString(3)
                                    oSheet.Cells(row, 5) = " " & drid.GetString(4)
                                    oSheet.Cells(row, 6) = drid.GetString(5)
                                    Exit While
                                End While

                                drid.Close()
                                con1.Close()
                            Catch ex As Exception

                                drid.Close()
                                con1.Close()
                            End Try

                        ' This line sits inside the RadioButton3 branch. Column 7 gets isucancel
                        ' column 8 only in that mode, while RadioButton6 fills it from
                        ' sheetdetails and neither button leaves it empty.
                        oSheet.Cells(row, 7) = dr.GetString(8)
                    End If

                    ' Column 8 holds the record's own quantity from column 3, not a fixed 1 as in
                    ' the other reports.
                    oSheet.Cells(row, 8) = dr.GetString(3)
                Dim uint1 As String
                uint1 = dr.GetString(7)
                uint1 = Trim(uint1)
                If uint1 = "M" Then
                    uint1 = "Meter"
                ElseIf uint1 = "F" Then
                    uint1 = "Feet"
                ElseIf uint1 = "Y" Then
                    uint1 = "Yard"
                ElseIf uint1 = "P" Then
                    uint1 = "Piece"
                ElseIf uint1 = "I" Then
                    uint1 = "Inch"
                End If
                ' The area comes from isucancel column 8 and unit column 7, then is multiplied by
                ' the quantity text, which converts implicitly. For example, cAREA 2.5 and
                ' quantity "4" write 10.00.
                calculateArea(dr.GetString(8), uint1)
                oSheet.Cells(row, 9) = Format(cAREA * dr.GetString(3), "0.00")

                oSheet.Cells(row, 10) = dr.GetString(5)
                oSheet.Cells(row, 11) = dr.GetString(5)
                Dim ttqty As Decimal
                Dim rmat As String
                Dim rmatd As String
                Try
                    con1.Open()
                    ttqty = 0
                    rmat = ""
                    rmatd = ""
                    ' Materials come from isumaterialreq for this contractor and slip. Each one's
                    ' column 5 is summed and written to columns 13 to 17 by exact material name.
                    comsht = "select distinct(material) from isumaterialreq where id=@id and slipno=@slipno"

                    comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con1)
                    comid.Parameters.AddWithValue("@id", dr.GetString(1))
                    comid.Parameters.AddWithValue("@slipno", dr.GetString(2))
                    drid = comid.ExecuteReader()

                    While drid.Read = True
                        ' The totals are reset per material. rmat is set only when a row is read,
                        ' so a material with no rows writes nothing.
                        ttqty = 0
                        rmat = ""
                        rmatd = drid.GetString(0)

                        Try
                            con2.Open()
                            comsht = "select * from isumaterialreq where material =@material and id=@id and slipno=@slipno"

                            comid = New MySql.Data.MySqlClient.MySqlCommand(comsht, con2)
                            comid.Parameters.AddWithValue("@material", rmatd)
                            comid.Parameters.AddWithValue("@id", dr.GetString(1))
                            comid.Parameters.AddWithValue("@slipno", dr.GetString(2))
                            drmat = comid.ExecuteReader()

                            While drmat.Read = True

                                rmat = rmatd
                                ttqty = ttqty + drmat.GetString(5)

                            End While
                            drmat.Close()
                            con2.Close()
                            ' Only these five exact names have a column. A total for any other
                            ' material, or a name that differs in case or spacing, is computed but
                            ' not written.
                            If rmat = "HS KATI 60C" Then
                                oSheet.Cells(row, 13) = ttqty
                            ElseIf rmat = "VISCOS" Then
                                oSheet.Cells(row, 14) = ttqty
                            ElseIf rmat = "THURRY" Then
                                oSheet.Cells(row, 15) = ttqty
                            ElseIf rmat = "LACHCHHI" Then
                                oSheet.Cells(row, 16) = ttqty
                            ElseIf rmat = "TANA" Then
                                oSheet.Cells(row, 17) = ttqty
                            End If
                        Catch ex As Exception

                        End Try


                    End While

                    drid.Close()
                    con1.Close()
                Catch ex As Exception

                    drid.Close()
                    con1.Close()
                End Try

                Dim buyercode As String
                Dim rowfound As Boolean
                Try
                    con1.Open()
                    rowfound = False
                    ' This check uses only the contractor id and slip taken from isucancel columns
                    ' 1 and 2.
                    com = New MySql.Data.MySqlClient.MySqlCommand("select * from mapno where id=@id and slipno=@slipno", con1)
                    com.Parameters.AddWithValue("@id", dr.GetString(1))
                    com.Parameters.AddWithValue("@slipno", dr.GetString(2))
                    drcon = com.ExecuteReader

                    While drcon.Read
                        rowfound = True


                    End While
                    If rowfound = True Then
                        oSheet.Cells(row, 18) = " - "
                    End If

                    rowfound = False
                    drcon.Close()
                    con1.Close()
                Catch ex As Exception
                    drcon.Close()
                    con1.Close()
                End Try

                Try
                    con1.Open()
                    rowfound = False
                    ' The buyer code is found by the order number from isucancel column 9 and goes
                    ' to column 12. The last matching row wins.
                    com = New MySql.Data.MySqlClient.MySqlCommand("select buyercode from ordersheet where osno=@osno", con1)
                    com.Parameters.AddWithValue("@osno", oss_no)
                    drcon = com.ExecuteReader

                    While drcon.Read
                        rowfound = True
                        buyercode = drcon.GetString(0)
                    End While
                    If rowfound = True Then
                        oSheet.Cells(row, 12) = buyercode
                    End If

                    rowfound = False
                    drcon.Close()
                    con1.Close()
                Catch ex As Exception
                    drcon.Close()
                    con1.Close()
                End Try


                ' row advances once per kept record. Records outside the date range take no sheet
                ' row.
                row = row + 1
            End If
        End While


        dr.Close()

        oXl.Application.Visible = True

        Try
            oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\ Order_Material_Report-_" & Format(DateTime.Now, "d_M_yyyy H_m"))
            releaseObject(oXl)
            releaseObject(oWB)
            releaseObject(oSheet)
        Catch ex As Exception
            releaseObject(oXl)
            releaseObject(oWB)
            releaseObject(oSheet)
        End Try


    End Function
    ''' <summary>
    ''' Releases one COM reference and then forces a garbage collection, whether or not the release
    ''' succeeded. Setting obj to Nothing clears only this ByVal parameter, not the caller's
    ''' variable.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' CheckBox1 takes precedence: with both boxes checked, the return report runs. With neither
    ''' checked, the order and map issued report runs.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If Me.CheckBox1.Checked = True Then
            printret()
        ElseIf Me.CheckBox3.Checked = True Then
            printbal()
        Else
            print()
        End If

    End Sub
    ''' <summary>
    ''' Clears both combo boxes and refills them with distinct order numbers and ids from
    ''' issueorder, also adding each value to the boxes' autocomplete sources. Each query has its
    ''' own empty Catch, so a failure leaves that list empty and the form still opens. It uses con,
    ''' so con must be open by the time the form loads.
    ''' </summary>
    Function load_id()
        Dim com As New MySql.Data.MySqlClient.MySqlCommand
        Me.cmbid.Items.Clear()
        Me.osno.Items.Clear()
        Try
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader
            Dim comm As String
            comm = "select distinct(osno) from issueorder order by osno"
            com = New MySql.Data.MySqlClient.MySqlCommand(comm, con)
            dr = com.ExecuteReader

            While dr.Read = True
                Me.osno.Items.Add(dr.GetString(0))
                Me.osno.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception

        End Try
        Try
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader
            Dim comm As String
            comm = "select distinct(id) from issueorder order by id"
            com = New MySql.Data.MySqlClient.MySqlCommand(comm, con)
            dr = com.ExecuteReader

            While dr.Read = True
                Me.cmbid.Items.Add(dr.GetString(0))
                Me.cmbid.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception

        End Try

    End Function
    Private Sub Order_and_Material_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_id()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ShowDialog blocks until the dialog closes. Focus is therefore called only after the user
        ' has closed it.
        Dim tig As New test_db_exl
        tig.ShowDialog()
        tig.Focus()
    End Sub
End Class
