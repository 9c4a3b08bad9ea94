' Lists stock bales in ListView1 from a MySQL database and exports that listing into an Excel
' workbook template. Load_AllData3 calls the split_carpertno routine picked by its argument and
' then reads bale numbers from sort_carpetno over con. For each bale it fetches the matching
' finishedstock rows over con1 and a purchase rate over con2, then works out an area and an amount
' per row. It ends the listing with a blank row and a totals row. With CheckBox1 checked, a second
' pass appends finishingstock rows the same way. Button4 chooses the listing from the check boxes,
' and Report_To_Excel copies whatever ListView1 holds into the template.
Imports MySql.Data.MySqlClient
Partial Public Class StockDetails
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function Load_AllData3(Optional ByVal bales As Integer = 3) As Boolean
        ' If reading a row throws, the Catch leaves balno and qty at the previous row's values, so
        ' that row's bale number is queried again.
        Dim balno As String
        Dim qty As Integer
        ' i is the index of the item most recently added since Clear, so ListView1.Items(i) after
        ' Items.Add is the new row. It must rise once per added row in both passes for the blank
        ' and totals rows to be addressed correctly.
        Dim i As Integer

        ' ListView.Clear removes the columns as well as the items, so createHeader has to run
        ' after it.
        ListView1.Clear()
        createHeader()
        Dim issueno As String

        Dim amount As Decimal
        Dim cmd As New MySqlCommand
        Dim Flag As Integer = 0
        Dim lot As String
        Dim tempamt As Boolean = False
        Dim rate As Decimal
        Dim rd As MySqlDataReader
        Dim sql As String
        ' finishingrate sums the amount column and areasum sums the area column over both passes,
        ' and total counts pieces; all three feed the totals row.
        Dim finishingrate, areasum As Decimal
        Dim total As Integer = 0
        finishingrate = 0
        areasum = 0
        amount = 0
        rate = 0

        ' The query below reads sort_carpetno in num order, and the rows are listed in that order.
        ' The bales are the in-stock ones (3), every finished one (1) or the packed ones (2). A
        ' failed rebuild is shown and nothing is listed.
        Try
        If bales = 1 Then
            split_carpertno()
        ElseIf bales = 2 Then
            split_carpertno2()
        Else
            split_carpertno3()
        End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Error")
            Return False
        End Try
        sql = "select * from sort_carpetno order by num asc"
        cmd = New MySqlCommand(sql, con)
        ' rd keeps con busy for the whole outer loop, because a MySqlDataReader blocks its
        ' connection for other commands. That is why the per-bale queries run on con1 and con2.
        rd = cmd.ExecuteReader
        While rd.Read
            Try
                balno = rd.GetString(0)
                issueno = rd.GetString(1)
                qty = rd.GetValue(2)
            Catch ex As Exception
                balno = balno
                issueno = " "
                qty = qty
            End Try
            Try
                ' Closing and then reopening gives a freshly opened con1 for each bale whatever
                ' state it was in. Errors are swallowed here, so a failed Open only surfaces at
                ' ExecuteReader below.
                con1.Close()
                con1.Open()
            Catch ex As Exception

            End Try

            sql = "select * from finishedstock where baleno=@baleno"
            Dim cmd1 As New MySqlCommand(sql, con1)
            cmd1.Parameters.AddWithValue("@baleno", balno)
            Dim reader As MySqlDataReader
            reader = cmd1.ExecuteReader
            lot = ""

            While reader.Read
                ' Cells are reader columns 0, 1, 2, 3, 5, 4 and 6, so columns 4 and 5 swap places.
                ' Column 4, the size text parsed below, lands in ListView column index 5. Area,
                ' rate and amount then take indexes 7, 8 and 9, which Report_To_Excel reads back.
                ListView1.Items.Add(reader.GetString(0))
                ListView1.Items(i).SubItems.Add(reader.GetString(1))
                ListView1.Items(i).SubItems.Add(reader.GetString(2))
                ListView1.Items(i).SubItems.Add(reader.GetString(3))
                ListView1.Items(i).SubItems.Add(reader.GetString(5))
                ListView1.Items(i).SubItems.Add(reader.GetString(4))
                ListView1.Items(i).SubItems.Add(reader.GetString(6))
                ' Each row is one piece in the quantity total shown on the totals row (packed
                ' bales too, whose column 7 is 0).
                total += 1


                ' con2 must be closed on entry. Its Open is not inside a Try, so an exception here
                ' ends the whole method.
                con2.Open()
                rate = 0
                ' A size that calculateArea cannot read gives area and amount 0, not those of the bale before.
                amount = 0
                cAREA = 0


                'cal amount
                sql = "select rate from purchase where baleno =@baleno"
                Dim cmd2 As New MySqlCommand(sql, con2)
                cmd2.Parameters.AddWithValue("@baleno", balno)
                Dim reader2 As MySqlDataReader
                reader2 = cmd2.ExecuteReader
                ' If purchase has several rows for the bale, the last one read sets rate; with
                ' none, rate stays 0 and the amount is 0.
                While reader2.Read
                    rate = reader2.GetValue(0)

                End While
                reader2.Close()
                con2.Close()
                Dim n1, b As Integer
                n1 = 0

                Dim aa As String
                aa = reader.GetValue(4)
                ' Finds the first '.', 'X' or 'x' in the size and converts the trimmed text before
                ' it to an Integer b. For example, "9.0X12.0" gives b = 9 and "30x40" gives b =
                ' 30.
                For n1 = 1 To aa.Length

                    If Mid(aa, n1, 1) = "." Or Mid(aa, n1, 1) = "X" Or Mid(aa, n1, 1) = "x" Then
                        b = Trim(Mid(aa, 1, n1 - 1))

                        Exit For
                    End If

                Next
                ' A leading dimension up to 28 is measured in yards, and anything larger is
                ' measured in metres. calculateArea leaves its result in cAREA, and Format
                ' followed by assignment rounds it to four decimals.
                If b <= 28 Then
                    Try
                        calculateArea(aa, "Yard")
                        cAREA = Format(cAREA, "0.0000")


                        amount = cAREA * rate
                        ListView1.Items(i).SubItems.Add(cAREA)
                    Catch ex As Exception
                        ListView1.Items(i).SubItems.Add("0.00")
                    End Try


                Else
                    Try
                        calculateArea(aa, "Meter")
                        cAREA = Format(cAREA, "0.0000")
                        ' 1.196 converts square metres to square yards, so every area and amount
                        ' is in yards. For example, a metre area of 2.5 becomes 2.99, and with a
                        ' rate of 100 the amount is 299.
                        cAREA = cAREA * 1.196
                        cAREA = Format(cAREA, "0.0000")


                        amount = cAREA * rate

                        ListView1.Items(i).SubItems.Add(cAREA)
                    Catch ex As Exception
                        ListView1.Items(i).SubItems.Add("0.00")
                    End Try

                End If
                ListView1.Items(i).SubItems.Add(rate)
                ListView1.Items(i).SubItems.Add(amount)
                finishingrate += amount
                areasum += cAREA
                ' Moves i on only after all ten cells of this row are added.
                i += 1

            End While
            reader.Close()
            con1.Close()

        End While

        rd.Close()
        ' The raw pass appends after the finished rows, continuing i, total, areasum and
        ' finishingrate rather than resetting them.
        If CheckBox1.Checked = True Then
            Try
                split_carpertnoraw()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "Error")
                Return False
            End Try
            sql = "select * from sort_carpetno order by num asc"
            cmd = New MySqlCommand(sql, con)
            rd = cmd.ExecuteReader
            While rd.Read
                Try
                    balno = rd.GetString(0)
                    issueno = rd.GetString(1)
                    qty = rd.GetString(2)
                Catch ex As Exception
                    balno = balno
                    issueno = " "
                    qty = qty
                End Try
                ' con1 was closed at the end of every bale above, so it is opened directly here
                ' without the close-and-reopen step.
                con1.Open()

                sql = "select * from finishingstock where baleno=@baleno"
                Dim cmd1 As New MySqlCommand(sql, con1)
                cmd1.Parameters.AddWithValue("@baleno", balno)
                Dim reader As MySqlDataReader
                reader = cmd1.ExecuteReader
                lot = ""

                While reader.Read
                    ListView1.Items.Add(reader.GetString(0))
                    ListView1.Items(i).SubItems.Add(reader.GetString(1))
                    ' Pink marks rows that came from finishingstock, so they stand apart from the
                    ' finished rows in the same list.
                    ListView1.Items(i).BackColor = Color.LightPink
                    ListView1.Items(i).SubItems.Add(reader.GetString(2))
                    ListView1.Items(i).SubItems.Add(reader.GetString(3))
                    ListView1.Items(i).SubItems.Add(reader.GetString(5))
                    ListView1.Items(i).SubItems.Add(reader.GetString(4))
                    ListView1.Items(i).SubItems.Add(reader.GetString(6))
                    ' Unlike the first pass, total adds the quantity in column 7. A row holding 5
                    ' raises the count by 5 instead of 1.
                    total += reader.GetValue(7)

                    con2.Open()
                    rate = 0
                    amount = 0
                    cAREA = 0

                    'cal amount
                    sql = "select rate from purchase where baleno =@baleno"
                    Dim cmd2 As New MySqlCommand(sql, con2)
                    cmd2.Parameters.AddWithValue("@baleno", balno)
                    Dim reader2 As MySqlDataReader
                    reader2 = cmd2.ExecuteReader
                    While reader2.Read
                        rate = reader2.GetValue(0)

                    End While
                    reader2.Close()
                    con2.Close()
                    Dim n1, b As Integer
                    n1 = 0

                    Dim aa As String
                    aa = reader.GetValue(4)
                    For n1 = 1 To aa.Length

                        If Mid(aa, n1, 1) = "." Or Mid(aa, n1, 1) = "X" Or Mid(aa, n1, 1) = "x" Then
                            b = Trim(Mid(aa, 1, n1 - 1))
                            Exit For
                        End If

                    Next
                    If b <= 28 Then
                        Try
                            calculateArea(aa, "Yard")
                            cAREA = Format(cAREA, "0.0000")


                            amount = cAREA * rate
                            ListView1.Items(i).SubItems.Add(cAREA)
                        Catch ex As Exception
                            ListView1.Items(i).SubItems.Add("0.00")
                        End Try


                    Else
                        Try
                            calculateArea(aa, "Meter")
                            cAREA = Format(cAREA, "0.0000")
                            cAREA = cAREA * 1.196
                            cAREA = Format(cAREA, "0.0000")


                            amount = cAREA * rate

                            ListView1.Items(i).SubItems.Add(cAREA)
                        Catch ex As Exception
                            ListView1.Items(i).SubItems.Add("0.00")
                        End Try

                    End If


                    ListView1.Items(i).SubItems.Add(rate)
                    ListView1.Items(i).SubItems.Add(amount)
                    finishingrate += amount
                    areasum += cAREA
                    i += 1

                End While
                reader.Close()
                con1.Close()
            End While

            rd.Close()
        End If


        ' The blank separator row gets ten cells so that Report_To_Excel can read SubItems 1 to 9
        ' on every item.
        ListView1.Items.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        i += 1

        ' The totals row puts total under column 2, areasum under column 7 (area) and
        ' finishingrate under column 9 (amount), matching the data columns.
        ListView1.Items.Add("")
        ListView1.Items(i).BackColor = Color.LightSkyBlue
        ListView1.Items(i).SubItems.Add("Total ")
        ListView1.Items(i).SubItems.Add(total)
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add(areasum)
        ListView1.Items(i).SubItems.Add("")


        ListView1.Items(i).SubItems.Add(finishingrate)


    End Function

    ''' <summary>
    ''' The Load_AllData3 listing over every finished bale, packed or not.
    ''' </summary>
    Public Function Load_AllData() As Boolean
        Return Load_AllData3(1)
    End Function

    ''' <summary>
    ''' The Load_AllData3 listing over the packed finished bales.
    ''' </summary>
    Public Function Load_AllData2() As Boolean
        Return Load_AllData3(2)
    End Function

    ''' <summary>
    ''' Clears every option and shows Panel8, where the user picks a listing; Button4 then loads it
    ''' and hides the panel.
    ''' </summary>
    Private Sub btnShowAllStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAllStock.Click
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        Panel8.Visible = True
    End Sub

    Public Function Report_To_Excel() As Boolean
        Try
            Dim m As Integer = 0
            Dim app As New Microsoft.Office.Interop.Excel.Application
            Dim workbook As Microsoft.Office.Interop.Excel.Workbook
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet
            ' Opens the template under the startup folder and makes Excel visible. Excel is never
            ' quit, so the filled workbook stays open for the user.
            workbook = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\AllFinishedStock.xls")
            worksheet = app.Worksheets("sheet1")
            app.Application.Visible = True
            ' The first checked box among CheckBox1, CheckBox2 and CheckBox3 decides the title
            ' written to cell A6.
            If CheckBox1.Checked = True Then
                worksheet.Cells(6, 1) = "All Finished with Raw Stock"
            ElseIf CheckBox2.Checked = True Then
                worksheet.Cells(6, 1) = "All Packed Stock"
            ElseIf CheckBox3.Checked = True Then
                worksheet.Cells(6, 1) = "All Finished with Packed Stock"
            Else
                worksheet.Cells(6, 1) = "All Finished Stock"
            End If
            worksheet.Cells(8, 10) = "Rate"
            worksheet.Cells(8, 11) = "Amount"

            Dim j As Integer = 9
            ' Each listed row goes to sheet row 9 onward, with a running number in column A and
            ' ListView columns 0 to 9 in columns B to K. An item with fewer than ten cells throws,
            ' and the outer Catch reports it.
            For i = 0 To ListView1.Items.Count - 1
                worksheet.Cells(j, 1) = i + 1
                ' The leading apostrophe makes Excel keep the value as text, so it is not turned
                ' into a number.
                worksheet.Cells(j, 2) = "'" + ListView1.Items(i).Text ' for baleno
                worksheet.Cells(j, 3) = ListView1.Items(i).SubItems(1).Text
                worksheet.Cells(j, 4) = "'" + ListView1.Items(i).SubItems(2).Text
                worksheet.Cells(j, 5) = ListView1.Items(i).SubItems(3).Text
                worksheet.Cells(j, 6) = ListView1.Items(i).SubItems(4).Text
                worksheet.Cells(j, 7) = ListView1.Items(i).SubItems(5).Text
                worksheet.Cells(j, 8) = ListView1.Items(i).SubItems(6).Text
                worksheet.Cells(j, 9) = ListView1.Items(i).SubItems(7).Text
                worksheet.Cells(j, 10) = ListView1.Items(i).SubItems(8).Text
                worksheet.Cells(j, 11) = ListView1.Items(i).SubItems(9).Text
                j = j + 1

            Next
            ' Blanks the running numbers of the last two sheet rows, which hold the blank and
            ' totals rows. With nothing listed, j is 9, so these clear A8 and A7 instead.
            worksheet.Cells(j - 1, 1) = ""
            worksheet.Cells(j - 2, 1) = ""
            Try
                ' Saves a copy under XL_report whose name carries the day, month, year, hour,
                ' minute and second, then releases the COM objects. Errors in this step are
                ' ignored.
                workbook.SaveAs((Application.StartupPath() & "\Common Files\XL_report\AllFinishedStock_" & Format(DateTime.Now, "d_M_yyyy_H_m_s")), AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
                releaseObject(app)
                releaseObject(workbook)
                releaseObject(worksheet)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' ReleaseComObject drops the runtime wrapper's reference to the COM object. Setting obj to
    ''' Nothing only clears this ByVal parameter, and GC.Collect runs in Finally whether or not the
    ''' release threw.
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
    ''' Exports the current listing first and only then clears the options, so the title reflects
    ''' the boxes that were checked when the list was loaded.
    ''' </summary>
    Private Sub btnprinttoexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprinttoexcel.Click
        Report_To_Excel()
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button5.Click
        Dim stockdtl As New StockDetail

        ' ShowDialog is modal, so Focus runs only after the dialog has closed.
        stockdtl.ShowDialog()
        stockdtl.Focus()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button2.Click
        Dim editst As New Edit_Stock

        editst.ShowDialog()
        editst.Focus()
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim finishedstockdetails As New finished_QltyWise_report
        finishedstockdetails.ShowDialog()
        finishedstockdetails.Focus()
    End Sub
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        Panel8.Visible = False
    End Sub
    ''' <summary>
    ''' CheckBox3 wins over CheckBox2, which wins over CheckBox4, and with none of them
    ''' Load_AllData3 runs with its default 3. CheckBox1 is not tested here, but it adds the raw
    ''' pass to whichever listing loads.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If CheckBox3.Checked = True Then

            Load_AllData()

        ElseIf CheckBox2.Checked = True Then
            Load_AllData2()

        ElseIf CheckBox4.Checked = True Then
            ' These fields are set from the combo boxes before DesignWisePrint is created and shown.
            prntdgn = 11
            cmbosn = cmbosno.Text
            cmbqlt = cmbqlty.Text
            cmbdsgn = cmbdgn.Text
            cmbcolr = cmbcolor.Text
            cmbssiz = cmbsize.Text

            If cmbosn <> "" Then
                cmbosn = cmbosno.Text
            ElseIf cmbqlt <> "" Then
                cmbqlt = cmbqlty.Text
            ElseIf cmbdsgn <> "" Then
                cmbdsgn = cmbdgn.Text
            ElseIf cmbcolr <> "" Then
                cmbcolr = cmbcolor.Text
            ElseIf cmbssiz <> "" Then
                cmbssiz = cmbsize.Text
            End If

            Dim sf As New DesignWisePrint

            ' DesignWisePrint is shown modelessly, so Panel8 is hidden straight away while that
            ' window stays open.
            sf.Show()

        Else
            Load_AllData3()
        End If
        Panel8.Visible = False
    End Sub

    Private Sub StockDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' loadAll runs once when the form first loads.
        loadAll()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged


    End Sub
End Class
