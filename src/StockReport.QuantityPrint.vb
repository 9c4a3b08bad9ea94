' Exports current stock counts to an Excel workbook built from a template, with up to three
' sections for finished, raw and temporary stock chosen by check boxes. Each section walks its
' stock table from distinct qualities down to designs, sizes and colours, keeping parallel lists
' aligned by index. It then counts the in-stock records for each combination and works out an area
' through calculateArea and cAREA. A running row counter i places each section below the previous
' one on the same sheet. The workbook is shown and saved under a timestamped name, and
' releaseObject frees the COM references; set_sortcolumn separately turns the sort choice in
' ComboBox1 into a column name.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data
Imports System.Math
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Len As String
    ''' <summary>
    ''' Builds the whole report in one pass over the selected sections. Any exception before the
    ''' save is caught at the bottom, which shuts Excel down and shows a message instead of leaving
    ''' a half-filled workbook open.
    ''' </summary>
    Public Function print_qnty() As Boolean
        ' Next sheet row to write; rows above 5 are left to the template. A finished section with
        ' 3 lines puts its title on row 5, headings on 6, lines on 7 to 9, totals on 11, and
        ' leaves i at 13 for the next section's title.
        Dim i As Integer = 5
        Dim row, cnt As Integer
        Dim mystr As String
        ' Piece total for the finished section only; the raw and temporary sections keep their
        ' totals in their own current1.
        Dim totqnty As Integer = 0
        cnt = 0
        Dim ind As Integer = 0
        Dim inst As Integer = 0
        Dim outst As Integer = 0
        Dim neww As Double = 0
        Dim OpenS As Double = 0
        Dim Rexcess As Double = 0
        Dim Rdefect As Double = 0
        Dim Rreturn As Double = 0
        Dim j As Integer = 0
        Dim cmd As New MySqlCommand
        Dim a As Decimal = 0
        ' Declared outside the Try so the error handler can close the reader and quit Excel when a
        ' failure happens part way through.
        Dim x1 As Excel.Application = Nothing
        Dim dtr As MySqlDataReader = Nothing
        Try
            x1 = New Excel.Application
            ' The template is opened from a fixed path under the application folder; if it is
            ' missing, Open throws and the handler quits the Excel instance that was just started.
            Dim wb As Excel.Workbook = x1.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\stockreport_qnty.xls")
            Dim ws As Excel.Worksheet = wb.Worksheets("sheet1")
            ' Each section runs only when its check box is ticked; with none ticked, the template
            ' is shown and saved without added rows.
            If CheckBox9.Checked Then
                a = 0
                ws.Cells(i, 1) = "Finished Stock"
                i = i + 1
                ' The lists work in aligned groups: each expansion step appends a child value to
                ' one list and copies its parents into sibling lists, so index k in all of them
                ' describes the same combination.
                Dim strquality, strdesign, struom, strsize, strcolor, quality8, design8, size8, sizequality, qty, linequality, sizedesign As List(Of String)
                quality8 = New List(Of String)()
                design8 = New List(Of String)()
                size8 = New List(Of String)()
                sizequality = New List(Of String)()
                strquality = New List(Of String)()
                strdesign = New List(Of String)()
                strsize = New List(Of String)()
                sizedesign = New List(Of String)()
                qty = New List(Of String)()
                strcolor = New List(Of String)()
                linequality = New List(Of String)()
                struom = New List(Of String)()
                ' Distinct values drive the grouping, so the report has one line per quality,
                ' design, size and colour combination with at least one record where instock=1.
                mystr = "select distinct(quality) from finishedstock where instock=1 "
                cmd = New MySqlCommand(mystr, con)
                ' Every reader runs on the shared connection con and is closed before the next
                ' command, since a MySQL connection serves one open reader at a time.
                dtr = cmd.ExecuteReader
                While dtr.Read
                    quality8.Add(dtr.GetString(0))
                End While
                dtr.Close()
                ' For example, quality Q1 with designs D1 and D2 gives design8 = [D1, D2] and
                ' strquality = [Q1, Q1]. Each level runs one query per entry of the level above.
                For row = 0 To quality8.Count - 1
                    mystr = "select distinct(design) from finishedstock where quality=@quality and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", quality8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        design8.Add(dtr.GetString(0))
                        strquality.Add(quality8(row))
                    End While
                    dtr.Close()
                Next
                ' Expands each (quality, design) pair into its sizes. sizequality and sizedesign carry the
                ' quality and design alongside size8.
                For row = 0 To strquality.Count - 1
                    mystr = "select distinct(siz) from finishedstock where quality=@quality and design=@design and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", strquality(row))
                    cmd.Parameters.AddWithValue("@design", design8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        size8.Add(dtr.GetString(0))
                        sizequality.Add(strquality(row))
                        sizedesign.Add(design8(row))
                    End While
                    dtr.Close()
                Next
                ' Expands each (quality, design, size) triple into its colours. After this, linequality,
                ' strdesign, strsize and strcolor give one report line per index.
                For row = 0 To sizequality.Count - 1
                    mystr = "select distinct(color) from finishedstock where quality=@quality and design=@design and siz=@siz and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", sizequality(row))
                    cmd.Parameters.AddWithValue("@design", sizedesign(row))
                    cmd.Parameters.AddWithValue("@siz", size8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        strcolor.Add(dtr.GetString(0))
                        linequality.Add(sizequality(row))
                        strdesign.Add(sizedesign(row))
                        strsize.Add(size8(row))
                    End While
                    dtr.Close()
                Next
                Dim current1 As Integer = 7
                Dim product As Integer = 0
                ws.Cells(i, 3) = "Quality"
                ws.Cells(i, 4) = "Design"
                ws.Cells(i, 5) = "Color"
                ws.Cells(i, 6) = "Size"
                ws.Cells(i, 7) = "Quantity"
                ws.Cells(i, 8) = "Area"
                i = i + 1

                ' Declared outside the line loop, so when a line's query returns no records the
                ' unit from the previous line stays in place; the count is then 0, which makes
                ' that line's area 0.
                Dim uom1 As String = ""
                a = 0
                For row = 0 To strcolor.Count - 1
                    ' The quantity is the number of matching records, not a sum of a stored
                    ' amount; instock is read only to give each record a row to count.
                    mystr = "select instock,len from finishedstock where quality=@quality and design=@design and siz=@siz and color=@color and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", linequality(row))
                    cmd.Parameters.AddWithValue("@design", strdesign(row))
                    cmd.Parameters.AddWithValue("@siz", strsize(row))
                    cmd.Parameters.AddWithValue("@color", strcolor(row))
                    product = 0
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        product = product + 1
                        uom1 = dtr.GetString(1)
                    End While
                    dtr.Close()
                    Dim dsgn As String = ""
                    Dim siz As String
                    Dim s1 As String = ""
                    ' Trimming before the comparison lets a padded code such as "M " still match.
                    uom1 = Trim(uom1)
                    siz = strsize(row)
                    ' The leading apostrophe makes Excel store the value as text, so codes that
                    ' look like numbers keep leading zeros and are not reformatted. The size in
                    ' column 6 is written without it, so Excel may convert it.
                    ws.Cells(i + row, 3) = "'" & linequality(row)
                    ws.Cells(i + row, 4) = "'" & strdesign(row)
                    ws.Cells(i + row, 5) = "'" & strcolor(row)
                    ws.Cells(i + row, 6) = strsize(row)
                    ws.Cells(i + row, 7) = (product)
                    ' Codes other than M, F and Y pass to calculateArea unchanged.
                    If uom1 = "M" Then
                        uom1 = "Meter"
                    ElseIf uom1 = "F" Then
                        uom1 = "Feet"
                    ElseIf uom1 = "Y" Then
                        uom1 = "Yard"
                    End If
                    ' The area is read from cAREA right after calculateArea, so the call must
                    ' leave its result there. For example, 4 pieces with cAREA 2.5 write 10 in
                    ' column 8 and add 10 to a. If the call throws, the line shows 0 and adds
                    ' nothing to a, but its count still goes into the piece total.
                    Try
                        calculateArea(siz, uom1)
                        ws.Cells(i + row, 8) = CDec(product) * cAREA
                        a += cAREA * product
                    Catch ex As Exception
                        ws.Cells(i + row, 8) = 0
                    End Try
                    totqnty += product
                    product = 0
                Next
                ' With 0 lines, i stays on the first data row and the totals land one row below
                ' it, showing 0 for both.
                i = i + strcolor.Count
                ws.Cells(i + 1, 1) = "Tot.Qnty"
                ws.Cells(i + 1, 2) = totqnty
                ws.Cells(i + 1, 3) = "Tot.Area"
                ws.Cells(i + 1, 4) = a
                i = i + 3
            End If
            ' Each section also resets a at its own start, so no section's area total includes
            ' another's.
            a = 0
            ' Same steps as the finished section, run against rawstock. The unit goes into the Len
            ' field instead of a local, and the piece total is kept in current1, which starts at
            ' 0.
            If CheckBox10.Checked Then
                a = 0
                ws.Cells(i, 1) = "Rawstock"
                i = i + 1
                Dim strquality, strdesign, struom, strsize, strcolor, quality8, design8, size8, sizequality, qty, linequality, sizedesign As List(Of String)
                quality8 = New List(Of String)()
                design8 = New List(Of String)()
                size8 = New List(Of String)()
                sizequality = New List(Of String)()
                strquality = New List(Of String)()
                strdesign = New List(Of String)()
                strsize = New List(Of String)()
                sizedesign = New List(Of String)()
                qty = New List(Of String)()
                strcolor = New List(Of String)()
                linequality = New List(Of String)()
                struom = New List(Of String)()
                mystr = "select distinct(quality) from rawstock where instock=1 "
                cmd = New MySqlCommand(mystr, con)
                dtr = cmd.ExecuteReader
                While dtr.Read
                    quality8.Add(dtr.GetString(0))
                End While
                dtr.Close()
                For row = 0 To quality8.Count - 1
                    mystr = "select distinct(design) from rawstock where quality=@quality and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", quality8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        design8.Add(dtr.GetString(0))
                        strquality.Add(quality8(row))
                    End While
                    dtr.Close()
                Next
                For row = 0 To strquality.Count - 1
                    mystr = "select distinct(siz) from rawstock where quality=@quality and design=@design and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", strquality(row))
                    cmd.Parameters.AddWithValue("@design", design8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        size8.Add(dtr.GetString(0))
                        sizequality.Add(strquality(row))
                        sizedesign.Add(design8(row))
                    End While
                    dtr.Close()
                Next
                For row = 0 To sizequality.Count - 1
                    mystr = "select distinct(color) from rawstock where quality=@quality and design=@design and siz=@siz and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", sizequality(row))
                    cmd.Parameters.AddWithValue("@design", sizedesign(row))
                    cmd.Parameters.AddWithValue("@siz", size8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        strcolor.Add(dtr.GetString(0))
                        linequality.Add(sizequality(row))
                        strdesign.Add(sizedesign(row))
                        strsize.Add(size8(row))
                    End While
                    dtr.Close()
                Next
                ' Running piece total for this section's Tot.Qnty row.
                Dim current1 As Integer = 0
                Dim product As Integer = 0
                ws.Cells(i, 3) = "Quality"
                ws.Cells(i, 4) = "Design"
                ws.Cells(i, 5) = "Color"
                ws.Cells(i, 6) = "Size"
                ws.Cells(i, 7) = "Quantity"
                ws.Cells(i, 8) = "Area"
                i = i + 1
                For row = 0 To strcolor.Count - 1
                    ' As in the finished section, the len of the last record read is the unit for
                    ' the whole line.
                    mystr = "select instock,len from rawstock where quality=@quality and design=@design and siz=@siz and color=@color and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", linequality(row))
                    cmd.Parameters.AddWithValue("@design", strdesign(row))
                    cmd.Parameters.AddWithValue("@siz", strsize(row))
                    cmd.Parameters.AddWithValue("@color", strcolor(row))
                    product = 0
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        product = product + 1
                        Len = Trim(dtr.GetString(1))
                    End While
                    dtr.Close()
                    ws.Cells(i + row, 3) = "'" & linequality(row)
                    ws.Cells(i + row, 4) = "'" & strdesign(row)
                    ws.Cells(i + row, 5) = "'" & strcolor(row)
                    ws.Cells(i + row, 6) = strsize(row)
                    ws.Cells(i + row, 7) = product
                    ' Maps the unit letter to the name used for the area calculation.
                    If Len = "M" Then
                        Len = "Meter"
                    ElseIf Len = "F" Then
                        Len = "Feet"
                    ElseIf Len = "Y" Then
                        Len = "Yard"
                    End If
                    Try
                        calculateArea(strsize(row), Len)
                        ws.Cells(i + row, 8) = CDec(product) * cAREA
                        a = a + cAREA * product
                    Catch ex As Exception
                        ws.Cells(i + row, 8) = 0
                    End Try
                    current1 += product
                    product = 0
                Next
                i = i + strcolor.Count
                ws.Cells(i + 1, 1) = "Tot.Qnty"
                ws.Cells(i + 1, 2) = current1
                ws.Cells(i + 1, 3) = "Tot.Area"
                ws.Cells(i + 1, 4) = a
                i = i + 3
            End If
            ' Temporary stock follows the same layout.
            If CheckBox12.Checked Then
                ' Needed because a is not reset after the raw section; without it the temporary
                ' total would include raw stock area.
                a = 0
                ws.Cells(i, 1) = "Temp.Stock"
                i = i + 1
                Dim strquality, strdesign, struom, strsize, strcolor, quality8, design8, size8, sizequality, qty, linequality, sizedesign As List(Of String)
                quality8 = New List(Of String)()
                design8 = New List(Of String)()
                size8 = New List(Of String)()
                sizequality = New List(Of String)()
                strquality = New List(Of String)()
                strdesign = New List(Of String)()
                strsize = New List(Of String)()
                sizedesign = New List(Of String)()
                qty = New List(Of String)()
                strcolor = New List(Of String)()
                linequality = New List(Of String)()
                struom = New List(Of String)()
                ' Queries tempstock but writes under the same headings and total labels as the
                ' other sections, so only the section title tells them apart.
                mystr = "select distinct(quality) from tempstock where instock=1 "
                cmd = New MySqlCommand(mystr, con)
                dtr = cmd.ExecuteReader
                While dtr.Read
                    quality8.Add(dtr.GetString(0))
                End While
                dtr.Close()
                For row = 0 To quality8.Count - 1
                    mystr = "select distinct(design) from tempstock where quality=@quality and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", quality8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        design8.Add(dtr.GetString(0))
                        strquality.Add(quality8(row))
                    End While
                    dtr.Close()
                Next
                For row = 0 To strquality.Count - 1
                    mystr = "select distinct(siz) from tempstock where quality=@quality and design=@design and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", strquality(row))
                    cmd.Parameters.AddWithValue("@design", design8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        size8.Add(dtr.GetString(0))
                        sizequality.Add(strquality(row))
                        sizedesign.Add(design8(row))
                    End While
                    dtr.Close()
                Next
                For row = 0 To sizequality.Count - 1
                    mystr = "select distinct(color) from tempstock where quality=@quality and design=@design and siz=@siz and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", sizequality(row))
                    cmd.Parameters.AddWithValue("@design", sizedesign(row))
                    cmd.Parameters.AddWithValue("@siz", size8(row))
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        strcolor.Add(dtr.GetString(0))
                        linequality.Add(sizequality(row))
                        strdesign.Add(sizedesign(row))
                        strsize.Add(size8(row))
                    End While
                    dtr.Close()
                Next
                Dim current1 As Integer = 0
                Dim product As Integer = 0
                ws.Cells(i, 3) = "Quality"
                ws.Cells(i, 4) = "Design"
                ws.Cells(i, 5) = "Color"
                ws.Cells(i, 6) = "Size"
                ws.Cells(i, 7) = "Quantity"
                ws.Cells(i, 8) = "Area"
                i = i + 1
                For row = 0 To strcolor.Count - 1
                    mystr = "select instock,len from tempstock where quality=@quality and design=@design and siz=@siz and color=@color and instock=1"
                    cmd = New MySqlCommand(mystr, con)
                    cmd.Parameters.AddWithValue("@quality", linequality(row))
                    cmd.Parameters.AddWithValue("@design", strdesign(row))
                    cmd.Parameters.AddWithValue("@siz", strsize(row))
                    cmd.Parameters.AddWithValue("@color", strcolor(row))
                    product = 0
                    dtr = cmd.ExecuteReader
                    While dtr.Read
                        product = product + 1
                        Len = Trim(dtr.GetString(1))
                    End While
                    dtr.Close()
                    ws.Cells(i + row, 3) = "'" & linequality(row)
                    ws.Cells(i + row, 4) = "'" & strdesign(row)
                    ws.Cells(i + row, 5) = "'" & strcolor(row)
                    ws.Cells(i + row, 6) = strsize(row)
                    ws.Cells(i + row, 7) = (product)
                    If Len = "M" Then
                        Len = "Meter"
                    ElseIf Len = "F" Then
                        Len = "Feet"
                    ElseIf Len = "Y" Then
                        Len = "Yard"
                    End If
                    Try
                        calculateArea(strsize(row), Len)
                        ws.Cells(i + row, 8) = CDec(product) * cAREA
                        a += cAREA * product
                    Catch ex As Exception
                        ws.Cells(i + row, 8) = 0
                    End Try
                    current1 += product
                    product = 0
                Next
                i = i + strcolor.Count
                ws.Cells(i + 1, 1) = "Tot.Qnty"
                ws.Cells(i + 1, 2) = current1
                ws.Cells(i + 1, 3) = "Tot.Area"
                ws.Cells(i + 1, 4) = a
                i = i + 3
            End If
            ' Shown before saving, so the user has the open workbook even if the save fails. A
            ' successful run leaves Excel running and visible; only the error path below quits it.
            x1.Visible = True
            Try
                ' The file name is the Label29 text plus a timestamp joined with underscores,
                ' because "/" and ":" are not allowed in Windows file names. For example, a run at
                ' 14:05:09 on 3 July 2024 gives "_3_7_2024 14_5_9". SaveAs uses Excel's default
                ' extension for the template format.
                wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label29.Text & "_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))
                ' The COM references are released only after a successful save. A save error is
                ' swallowed, no message is shown and these calls are skipped.
                releaseObject(x1)
                releaseObject(wb)
                releaseObject(ws)
            Catch ex As Exception

            End Try


        Catch ex As Exception
            ' Closes whichever reader was open when the failure happened, so later commands on con
            ' are not blocked by it.
            If dtr IsNot Nothing Then dtr.Close()
            If x1 IsNot Nothing Then
                ' With alerts off, Quit closes the unsaved workbook without a save prompt.
                x1.DisplayAlerts = False
                x1.Quit()
                releaseObject(x1)
            End If
            ' The same message is shown for every failure, including a missing template, a failed
            ' query or a read error.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Releases one COM reference held for Excel interop, then forces a garbage collection; errors
    ''' from the release are ignored.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            ' Clears only this ByVal parameter. The caller's variable still refers to the released
            ' object and must not be used for COM calls afterwards.
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Runs after every release, so the three calls after a save trigger three collections.
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the member str to the table column matching the sort choice in ComboBox1, with Carpet
    ''' No. mapping to baleno. Any other text leaves str as it was. No value is assigned to the
    ''' function result, so callers always receive False.
    ''' </summary>
    Public Function set_sortcolumn() As Boolean
        If ComboBox1.Text = "Carpet No." Then
            str = "baleno"
        ElseIf ComboBox1.Text = "Quality" Then
            str = "quality"
        ElseIf ComboBox1.Text = "Design" Then
            str = "design"
        ElseIf ComboBox1.Text = "Size" Then
            str = "siz"
        ElseIf ComboBox1.Text = "Color" Then
            str = "color"
        End If

    End Function
End Class
