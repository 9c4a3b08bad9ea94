Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb
Imports Num2Aplha
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads finishedstock only. The size columns come from ListBox7 or from all stock, and
    ''' RadioButton13 limits the piece counts to the osno typed in ComboBox2.
    ''' </summary>
    Public Function chartprnt()
        ' The message appears only when ListBox7 is empty and neither RadioButton13 nor
        ' RadioButton14 is checked. With either one checked the method goes on, and an empty list
        ' then yields no columns unless RadioButton12 is off.
        If RadioButton13.Checked = False And ListBox7.Items.Count = 0 And RadioButton14.Checked = False Then
            MsgBox("Please Add Size First.", MsgBoxStyle.Critical, "No Data")
        Else
            Dim sizcnt As Integer = 0
            Dim siztot, osizetot As Integer
            siztot = 0
            osizetot = 0
            Dim sizelistc As New List(Of String)
            sizelistc.Clear()
            Dim sizeListp As New List(Of Integer)

            ' Each ListBox7 entry gives at most one size, because the query asks for distinct siz
            ' equal to that entry. Sizes not in stock drop out, and an entry listed twice gives
            ' two identical columns.
            If RadioButton12.Checked Then
                For k = 0 To ListBox7.Items.Count - 1
                    Dim sizeCmd As MySql.Data.MySqlClient.MySqlCommand
                    Dim SizeStr As String
                    If RadioButton13.Checked = True And RadioButton12.Checked = True Then
                        SizeStr = "select distinct(siz) from finishedstock where instock=1 and siz= @siz and osno=@osno "
                    ElseIf RadioButton12.Checked = True Then
                        SizeStr = "select distinct(siz) from finishedstock where instock=1 and siz= @siz "
                    End If

                    ' con is used without being opened here, so it must already be open. The
                    ' reader is closed before the next command because a MySQL connection serves
                    ' only one open reader at a time.
                    sizeCmd = New MySql.Data.MySqlClient.MySqlCommand(SizeStr, TORVAVIK.components.con)
                    sizeCmd.Parameters.AddWithValue("@siz", CStr(ListBox7.Items.Item(k)))
                    sizeCmd.Parameters.AddWithValue("@osno", ComboBox2.Text)

                    Dim sizeReader As MySql.Data.MySqlClient.MySqlDataReader = sizeCmd.ExecuteReader()
                    While sizeReader.Read()
                        sizelistc.Add(sizeReader.GetString(0))
                        sizcnt = sizcnt + 1
                    End While
                    sizeReader.Close()
                Next
            Else
                ' Without RadioButton12, every in-stock size becomes a column, whatever ListBox7
                ' holds and whether or not RadioButton13 is checked.
                Dim SizeStr As String
                SizeStr = "select distinct(siz) from finishedstock where instock=1 "
                Dim sizeCmd As New MySql.Data.MySqlClient.MySqlCommand(SizeStr, TORVAVIK.components.con)
                Dim sizeReader As MySql.Data.MySqlClient.MySqlDataReader = sizeCmd.ExecuteReader()
                While sizeReader.Read()
                    sizelistc.Add(sizeReader.GetString(0))
                    sizcnt = sizcnt + 1
                End While
                sizeReader.Close()
            End If


            ' The check comes before Excel is started, so an empty result leaves no workbook open.
            If sizelistc.Count = 0 Then
                MsgBox("No stock found for the selected sizes.", MsgBoxStyle.Critical, "No Data")
                Exit Function
            End If

            Dim i, j As Integer

            sizcnt = 0


            Dim cell As String = "A5"
            Dim XL As New Excel.Application

            ' The template path is relative to the program folder. XL is made visible before any
            ' cells are filled.
            Dim Book As Excel.Workbook = XL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
            Dim SHEET As Excel.Worksheet = Book.Worksheets("sheet1")

            XL.Visible = True
            SHEET.Cells(2, 6) = TORVAVIK.components.CompanyNam
            SHEET.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
            Dim c As Integer = 4

            SHEET.Cells(5, 3) = "Size"


            sizcnt = 0
            ' Size columns start at column 4 in sizelistc order. Row 4 gets Len and row 5 gets Bre
            ' after SeperateSize runs on each size, and the same order places size j in column j+4
            ' below.
            For sizcnt = 0 To sizelistc.Count - 1

                SeperateSize(sizelistc.Item(sizcnt))
                SHEET.Cells(4, c) = Len
                SHEET.Cells(5, c) = Bre
                c += 1
            Next
            Dim r As Short = 6
            Dim cntCol As Integer = 0

            Dim DesignStr, colStr, Colorstr As String

            ' Four readers are nested (design, quality, colour, pieces), each on its own
            ' connection: con, con1, con2 and con3. Each inner connection is opened and closed
            ' once per pass of the loop around it.
            DesignStr = "select distinct(design) from finishedstock where instock=1"
            Dim cmdDesign As New MySql.Data.MySqlClient.MySqlCommand(DesignStr, TORVAVIK.components.con)
            Dim designr As MySql.Data.MySqlClient.MySqlDataReader = cmdDesign.ExecuteReader()

            While designr.Read()
                Dim cmdCol As MySql.Data.MySqlClient.MySqlCommand
                Dim colr As MySql.Data.MySqlClient.MySqlDataReader
                TORVAVIK.components.con1.Open()

                Dim desig As String
                desig = designr.GetString(0)

                colStr = "Select distinct(quality) from finishedstock where design=@design and instock=1"

                cmdCol = New MySql.Data.MySqlClient.MySqlCommand(colStr, TORVAVIK.components.con1)
                cmdCol.Parameters.AddWithValue("@design", designr.GetString(0))

                colr = cmdCol.ExecuteReader
                While colr.Read()
                    Dim cmdcolor As MySql.Data.MySqlClient.MySqlCommand
                    Dim colorr As MySql.Data.MySqlClient.MySqlDataReader
                    Dim qult As String
                    qult = colr.GetString(0)
                    TORVAVIK.components.con2.Open()

                    Colorstr = "select distinct(color) from finishedstock where design=@design and quality=@quality and instock=1"
                    cmdcolor = New MySql.Data.MySqlClient.MySqlCommand(Colorstr, TORVAVIK.components.con2)
                    cmdcolor.Parameters.AddWithValue("@design", designr.GetString(0))
                    cmdcolor.Parameters.AddWithValue("@quality", colr.GetString(0))

                    colorr = cmdcolor.ExecuteReader
                    While colorr.Read()
                        Dim col As String
                        col = colorr.GetString(0)

                        ' A row is written for every in-stock design, quality and colour, even
                        ' when none of the chosen sizes has pieces of it. Such a row holds only
                        ' its three labels.
                        SHEET.Cells(r, 1) = " " & qult
                        SHEET.Cells(r, 2) = desig
                        SHEET.Cells(r, 3) = col
                        For j = 0 To sizelistc.Count - 1
                            cntcol = 0
                            TORVAVIK.components.con3.Open()
                            Dim pcs As String
                            ' Every matching finishedstock row counts as one piece. With
                            ' RadioButton13 checked, only rows of the chosen osno are counted.
                            If RadioButton13.Checked = True Then

                                pcs = "select instock from finishedstock where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1 and osno=@osno"
                            Else

                                pcs = "select instock from finishedstock where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1"

                            End If

                            Dim cmdpcs As New MySql.Data.MySqlClient.MySqlCommand(pcs, TORVAVIK.components.con3)
                            cmdpcs.Parameters.AddWithValue("@design", designr.GetString(0))
                            cmdpcs.Parameters.AddWithValue("@quality", colr.GetString(0))
                            cmdpcs.Parameters.AddWithValue("@color", colorr.GetString(0))
                            cmdpcs.Parameters.AddWithValue("@siz", sizelistc.Item(j))
                            cmdpcs.Parameters.AddWithValue("@osno", ComboBox2.Text)
                            Dim rpcs As MySql.Data.MySqlClient.MySqlDataReader = cmdpcs.ExecuteReader()
                            While rpcs.Read()
                                cntcol += 1
                            End While
                            ' A zero count leaves the cell blank and adds nothing to sizeListp.
                            If cntcol = 0 Then
                                GoTo xyz
                            End If
                            SHEET.Cells(r, j + 4) = cntcol
                            sizeListp.Add(cntcol)


                            Dim m As Integer = 4
                            Dim k As Integer = 0
                            Dim area As Decimal = 0
                            For k = 0 To siztot - 1

                                SeperateSize(sizelistc.Item(k))
                                area = (Len * Bre / 9) * cntcol

                                SHEET.Cells(r + 1, j + 5) = Format(area, "0.00")

                                m += 1
                            Next


' The label sits before the closes, so a skipped cell still closes rpcs and con3. Otherwise the
' next con3.Open would fail because the connection is already open.
xyz:
                            c += 1

                            rpcs.Close()
                            TORVAVIK.components.con3.Close()
                        Next

                        ' One sheet row per colour, after all its size cells.
                        r += 1
                    End While


                    colorr.Close()
                    TORVAVIK.components.con2.Close()
                End While

                colr.Close()
                TORVAVIK.components.con1.Close()
            End While
            designr.Close()
            ' r already points past the last data row, so this leaves one blank row. For example,
            ' data in rows 6 to 9 puts Pcs. on row 11 and Area on row 12.
            r = r + 1

            SHEET.Cells(r, 3) = "Pcs."

            SHEET.Cells(r + 1, 3) = "Area"
            i = 1
            Dim totpcs As Integer
            totpcs = 0
            Dim totalarea As Decimal
            totalarea = 0

            Dim alpha As New List(Of String)
            Dim num As New Num2Aplha.Num2Alpha
            ' alpha has one entry per size, and each entry serves as that size's column letter in
            ' the formulas below.
            alpha = num.Num2Alpha(4, 4 + (sizelistc.Count - 1))
            Dim yard As String
            For i = 0 To sizelistc.Count - 1
                Dim sizec As Integer
                yard = sizelistc.Item(i)
                ' Each size's Pcs. cell sums its own column from row 6 down to the row above,
                ' including the blank row. In the example above, the range runs from 6 to 10.
                SHEET.Cells(r, i + 4) = "=sum(" & alpha.Item(i) & "6:" & alpha.Item(i) & (r - 1) & ")"
                Dim A As Integer = 1
                Dim B As Integer = yard.Length

                ' sizec is the number before the first ".", "X" or "x": "30x40" gives 30 and
                ' "9.6x12" gives 9. If the size has none of these characters, sizec keeps the
                ' previous size's value (0 on the first pass), because a Dim without an
                ' initializer inside a loop is not reset.
                For A = 1 To B
                    If (Mid(yard, A, 1) = "." Or Mid(yard, A, 1) = "X" Or Mid(yard, A, 1) = "x") Then

                        sizec = Trim(Mid(yard, 1, A - 1))
                        Exit For
                    End If

                Next
                ' A leading number of 28 or less is treated as yards and a larger one as meters,
                ' so "30x40" goes to calculateArea as Meter.
                If sizec <= 28 Then

                    TORVAVIK.components.calculateArea(yard, "Yard")

                Else
                    TORVAVIK.components.calculateArea(yard, "Meter")

                End If
                ' The Area cell multiplies the per-piece cAREA by the Pcs. cell above it. With
                ' cAREA 12 and Pcs. on row 11, it reads "=12*" followed by the column entry and
                ' 11.
                SHEET.Cells(r + 1, i + 4) = "=" & cAREA & "*" & alpha.Item(i) & r

                totalarea += cAREA
                Try
                    totpcs += sizeListp(i)
                Catch ex As Exception

                End Try


            Next

            ' Total Pcs. lands three rows below Pcs. and sums that row across all size columns;
            ' Total Area, one row lower, sums the Area row. In the example, rows 14 and 15 sum
            ' rows 11 and 12.
            r = r + 3

            SHEET.Cells(r, 1) = "Total Pcs."
            SHEET.Cells(r, 2) = "=sum(" & alpha.Item(0) & (r - 3) & ":" & alpha.Item(alpha.Count - 1) & (r - 3) & ")"
            r += 1
            SHEET.Cells(r, 1) = "Total Area"
            SHEET.Cells(r, 2) = "=sum(" & alpha.Item(0) & (r - 3) & ":" & alpha.Item(alpha.Count - 1) & (r - 3) & ")"

            Try

                ' The file name carries the day, month and two-digit year. If that save throws,
                ' the workbook is saved under a fixed name instead.
                Book.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(DateTime.Now, "d_M_yy"))
            Catch ex As Exception
                Book.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_ReportA")
            End Try
            Try
                ' Releases the COM references. Excel stays open and visible for the user.
                releaseObject(XL)
                releaseObject(Book)
                releaseObject(SHEET)
            Catch ex As Exception

            End Try
        End If
    End Function

    ''' <summary>
    ''' Chart of every in-stock size of the All Stocks panel's ticked stocks (finished, raw,
    ''' temporary): chartprnt's layout with no size list and no order filter.
    ''' </summary>
    Public Function chartprntall()
        Dim tables As New List(Of String)
        If CheckBox9.Checked Then tables.Add("finishedstock")
        If CheckBox10.Checked Then tables.Add("rawstock")
        If CheckBox12.Checked Then tables.Add("tempstock")
        ' If no box is ticked, or the ticked tables hold no in-stock rows, chart_of shows its own
        ' No Stock Found message and writes nothing.
        chart_of(tables)
    End Function

    ''' <summary>
    ''' Chart counterpart of printraw_finished: finished stock when CheckBox9 is ticked, then the
    ''' finishing stock.
    ''' </summary>
    Public Function printchart()
        Dim tables As New List(Of String)
        If CheckBox9.Checked Then tables.Add("finishedstock")
        ' finishedstock's pieces are read before finishingstock's, when both are used.
        tables.Add("finishingstock")
        chart_of(tables)
    End Function

    ''' <summary>
    ''' Writes the in-stock pieces of the given stock tables on Chart_Stock_Details.xls as chartprnt
    ''' does: one column per size (length on row 4, breadth on row 5), one row per design, quality
    ''' and colour from row 6 with its piece count under each size, then the Pcs. and Area rows and
    ''' the totals as Excel formulas.
    ''' </summary>
    Function chart_of(ByVal tables As List(Of String)) As Boolean
        ' Every in-stock row of every table becomes one array of design, quality, colour and size,
        ' and each array counts as one piece.
        Dim pieces As New List(Of String())
        For Each t As String In tables
            ' The table name is part of the query text. con must already be open, and each reader
            ' is closed before the next table's query runs on the same connection.
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select design, quality, color, siz from " & t & " where instock=1", TORVAVIK.components.con)
            Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader()
            While rd.Read()
                pieces.Add(New String() {rd.GetString(0), rd.GetString(1), rd.GetString(2), rd.GetString(3)})
            End While
            rd.Close()
        Next
        ' The size columns are all distinct sizes across the given tables. None means no stock,
        ' and False is returned before Excel starts.
        Dim sizes As List(Of String) = pieces.Select(Function(p) p(3)).Distinct().ToList()
        If sizes.Count = 0 Then
            MsgBox("No Stock Found.", MsgBoxStyle.Critical, "No Data")
            Return False
        End If
        ' Each row key joins design, quality and colour with tabs and is split back at the tab
        ' below, so none of these values may contain a tab. Each key comes from at least one
        ' piece, so every row gets at least one count.
        Dim lines As List(Of String) = pieces.Select(Function(p) p(0) & vbTab & p(1) & vbTab & p(2)).Distinct().ToList()
        ' One column entry per size, covering the same column range that chartprnt uses.
        Dim alpha As List(Of String) = New Num2Aplha.Num2Alpha().Num2Alpha(4, 3 + sizes.Count)

        Dim XL As New Excel.Application
        Dim Book As Excel.Workbook = XL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
        Dim SHEET As Excel.Worksheet = Book.Worksheets("sheet1")
        XL.Visible = True
        SHEET.Cells(2, 6) = TORVAVIK.components.CompanyNam
        SHEET.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
        SHEET.Cells(5, 3) = "Size"
        For c As Integer = 0 To sizes.Count - 1
            SeperateSize(sizes(c))
            SHEET.Cells(4, c + 4) = Len
            SHEET.Cells(5, c + 4) = Bre
        Next
        Dim r As Integer = 6
        For Each line As String In lines
            Dim k() As String = line.Split(vbTab)
            SHEET.Cells(r, 1) = " " & k(1)
            SHEET.Cells(r, 2) = k(0)
            SHEET.Cells(r, 3) = k(2)
            For c As Integer = 0 To sizes.Count - 1
                ' Each cell scans the whole pieces list for an exact match on all four fields.
                ' Zero leaves the cell blank, as in chartprnt.
                Dim n As Integer = pieces.Where(Function(p) p(0) = k(0) And p(1) = k(1) And p(2) = k(2) And p(3) = sizes(c)).Count()
                If n > 0 Then SHEET.Cells(r, c + 4) = n
            Next
            r += 1
        Next
        ' Leaves one blank row after the data, so the Pcs. sums run from row 6 through that blank
        ' row.
        r += 1
        SHEET.Cells(r, 3) = "Pcs."
        SHEET.Cells(r + 1, 3) = "Area"
        For c As Integer = 0 To sizes.Count - 1
            SHEET.Cells(r, c + 4) = "=sum(" & alpha(c) & "6:" & alpha(c) & (r - 1) & ")"
            ' As in chartprnt, a leading number of 28 or less is in yards, a larger one in meters.
            If Val(sizes(c)) <= 28 Then
                ' Val reads the leading number and stops at the first character that cannot
                ' continue it: "30x40" gives 30, so Meter, and "9x12" gives 9, so Yard.
                TORVAVIK.components.calculateArea(sizes(c), "Yard")
            Else
                TORVAVIK.components.calculateArea(sizes(c), "Meter")
            End If
            ' The per-piece area times the Pcs. cell of the same column.
            SHEET.Cells(r + 1, c + 4) = "=" & cAREA & "*" & alpha(c) & r
        Next
        ' Total Pcs. and Total Area sum the Pcs. and Area rows, three rows above each of them,
        ' across all size columns.
        r += 3
        SHEET.Cells(r, 1) = "Total Pcs."
        SHEET.Cells(r, 2) = "=sum(" & alpha(0) & (r - 3) & ":" & alpha(alpha.Count - 1) & (r - 3) & ")"
        r += 1
        SHEET.Cells(r, 1) = "Total Area"
        SHEET.Cells(r, 2) = "=sum(" & alpha(0) & (r - 3) & ":" & alpha(alpha.Count - 1) & (r - 3) & ")"
        Book.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(DateTime.Now, "d_M_yy"))
        releaseObject(XL)
        releaseObject(Book)
        releaseObject(SHEET)
        ' True only after the workbook has been saved.
        Return True
    End Function

    ''' <summary>
    ''' Lists each in-stock finishedstock piece of the sizes in ListBox7 on its own row from row 7,
    ''' with its area. It then writes the piece count and summed area as plain numbers.
    ''' </summary>
    Public Function prnt_crptnowise()

        ' With RadioButton14 checked and ListBox7 empty, the sheet gets only its headers and zero
        ' totals.
        If ListBox7.Items.Count = 0 And RadioButton14.Checked = False Then
            MsgBox("Please Add Size First.", MsgBoxStyle.Critical, "No Data")
        Else
            Dim sizcnt As Integer = 0
            Dim siztot, osizetot As Integer
            siztot = 0
            osizetot = 0
            Dim sizelistc As New List(Of String)
            sizelistc.Clear()
            Dim sizeListp As New List(Of Integer)

            ' Only sizes that are listed and in stock are kept. A size listed twice has its pieces
            ' written twice and counted twice.
            For k = 0 To ListBox7.Items.Count - 1
                Dim sizeCmd As MySql.Data.MySqlClient.MySqlCommand
                Dim SizeStr As String
                SizeStr = "select distinct(siz) from finishedstock where instock=1 and siz= @siz "

                sizeCmd = New MySql.Data.MySqlClient.MySqlCommand(SizeStr, TORVAVIK.components.con)
                sizeCmd.Parameters.AddWithValue("@siz", CStr(ListBox7.Items.Item(k)))

                Dim sizeReader As MySql.Data.MySqlClient.MySqlDataReader = sizeCmd.ExecuteReader()
                While sizeReader.Read()
                    sizelistc.Add(sizeReader.GetString(0))
                End While
                sizeReader.Close()

            Next

            Dim i, j As Integer


            sizcnt = 0

            Dim cell As String = "A5"
            Dim XL As New Excel.Application

            Dim Book As Excel.Workbook = XL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
            Dim SHEET As Excel.Worksheet = Book.Worksheets("sheet1")

            XL.Visible = True
            SHEET.Cells(2, 6) = TORVAVIK.components.CompanyNam
            SHEET.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
            Dim c As Short = 4

            sizcnt = 0
            Dim r As Short = 7

            i = 0
            Dim totpcs As Integer = 0
            Dim totarea As Decimal = 0
            Dim unit As String = ""
            For i = 0 To sizelistc.Count - 1

                Dim col As MySql.Data.MySqlClient.MySqlCommand
                Dim colr As MySql.Data.MySqlClient.MySqlDataReader

                Dim QueryOrd As String
                ' select * ties every GetString index below to finishedstock's column order, so
                ' reordering that table's columns shifts the output.
                QueryOrd = "select * from finishedstock where siz=@siz and instock=1"
                col = New MySql.Data.MySqlClient.MySqlCommand(QueryOrd, TORVAVIK.components.con)
                col.Parameters.AddWithValue("@siz", sizelistc.Item(i))
                colr = col.ExecuteReader
                While colr.Read()

                    unit = ""

                    ' Column 8 holds the unit code. M, F and Y choose Meter, Feet and Yard for
                    ' calculateArea on column 4. Any other code sets components.cAREA to 0
                    ' instead, so that piece adds to the count but not to the area.
                    unit = colr.GetString(8)
                    unit = Trim(unit)
                    If unit = "M" Then
                        TORVAVIK.components.calculateArea(colr.GetString(4), "Meter")
                    ElseIf unit = "F" Then
                        TORVAVIK.components.calculateArea(colr.GetString(4), "Feet")
                    ElseIf unit = "Y" Then
                        TORVAVIK.components.calculateArea(colr.GetString(4), "Yard")
                    Else
                        TORVAVIK.components.cAREA = 0
                    End If
                    ' Sheet columns 1 to 7 take table columns 1, 2, 3, 5, 4, the area and 0, in
                    ' that order.
                    SHEET.Cells(r, 1) = colr.GetString(1)
                    SHEET.Cells(r, 2) = " " & colr.GetString(2)
                    SHEET.Cells(r, 3) = colr.GetString(3)
                    SHEET.Cells(r, 4) = colr.GetString(5)
                    SHEET.Cells(r, 5) = colr.GetString(4)

                    SHEET.Cells(r, 6) = cAREA
                    SHEET.Cells(r, 7) = colr.GetString(0)
                    ' Totals are summed in code rather than by Excel formulas, so later edits to
                    ' the cells do not change them.
                    totpcs += 1
                    totarea += cAREA
                    r += 1
                End While
                colr.Close()
            Next
            ' Leaves one blank row between the last piece and the totals.
            r += 1
            SHEET.Cells(r, 3) = "Tot.Pcs."
            SHEET.Cells(r + 1, 3) = "Tot.Area"
            SHEET.Cells(r, 4) = totpcs
            SHEET.Cells(r + 1, 4) = totarea
            Try

                ' Same naming as chartprnt: the file is dated, with a fixed-name fallback if the
                ' first save throws.
                Book.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(DateTime.Now, "d_M_yy"))
            Catch ex As Exception
                Book.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_ReportA")
            End Try


            Try
                releaseObject(XL)
                releaseObject(Book)
                releaseObject(SHEET)
            Catch ex As Exception

            End Try
        End If
    End Function

End Class
