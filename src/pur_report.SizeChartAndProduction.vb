' Builds a size-by-color stock count grid in the form's ListView from MySQL tables, copies that
' grid into an Excel template, and separately totals in-stock raw stock per quality into
' pay-report rows for a report viewer. load_data_Sizechrt reads the size, quality and design combo
' boxes and RadioButton1 to choose its queries, then makes colors the columns and sizes the rows.
' print exports whatever the ListView holds at that moment, so the grid must be filled first,
' which Button1 checks. The CheckBox handlers keep CheckBox2 to CheckBox5 mutually exclusive and
' show or hide the filter controls. Queries run on the form's connection con, while
' load_Rec_data_Sample opens con1 and con2 for its nested readers because a MySQL connection
' allows only one open reader at a time.
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Partial Public Class pur_report
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Function load_data_Sizechrt()
        Dim Sq15 As MySql.Data.MySqlClient.MySqlCommand
        Dim r1, r2, r3, i As Integer
        Dim sr5 As MySql.Data.MySqlClient.MySqlDataReader
        Dim qry As String
        ' col holds color names in column order and sizes holds msize values in row order, and the
        ' later cell loops index both lists.
        Dim col, sizes As New List(Of String)
        Dim qty As Integer
        r1 = 0
        r2 = 0
        qty = 0
        ' Columns are rebuilt on every call, and the first column "Size" carries each row's label.
        ListView.Columns.Clear()
        ListView.Columns.Add("Size")
        If cmbsize.Text <> "" Then
            qry = "select distinct(msize) from sizescale where msize = @msize order by msize"
        Else
            qry = "select distinct(msize) from sizescale order by msize"
        End If
        Sq15 = New MySql.Data.MySqlClient.MySqlCommand(qry, con)
        ' @msize is bound in both cases, and the query without a size filter simply does not refer
        ' to it.
        Sq15.Parameters.AddWithValue("@msize", cmbsize.Text)
        sr5 = Sq15.ExecuteReader()

        While sr5.Read
            sizes.Add(sr5.GetString(0))
        End While
        sr5.Close()

        If RadioButton1.Checked = True Then
            ' The tests run in order, so when quality, size and design are all filled the first
            ' branch matches and design is not part of that color query.
            If cmbqlity.Text <> "" And cmbsize.Text <> "" Then
                qry = "select distinct(color) from finishedstock where quality =@quality and siz in (select distinct(fsize) from sizescale where msize = @msize)  order by color "
            ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                qry = "select distinct(color) from finishedstock where quality =@quality and design =@design and siz in (select distinct(fsize) from sizescale where msize = @msize)  order by color "
            ElseIf cmbqlity.Text = "" And cmbsize.Text <> "" Then
                qry = "select distinct(color) from finishedstock where siz in (select distinct(fsize) from sizescale where msize = @msize) order by color "
            Else
                qry = "select distinct(color) from finishedstock order by color "
            End If
        Else
            If cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                qry = "select distinct(color) from finishedstock where quality =@quality and design =@design and instock = 1 and siz in (select distinct(fsize) from sizescale where msize = @msize)  order by color "
            ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                qry = "select distinct(color) from finishedstock where quality =@quality and instock = 1 and siz in (select distinct(fsize) from sizescale where msize = @msize)  order by color "
            Else
                qry = "select distinct(color) from finishedstock where instock = 1 order by color "
            End If
            ' The branch matching here sets the color query that runs in the in-stock case,
            ' filtering on instock = 1 plus quality and/or size.
            If cmbqlity.Text <> "" And cmbsize.Text <> "" Then
                qry = "select distinct(color) from finishedstock where instock = 1 and quality =@quality and siz in (select distinct(fsize) from sizescale where msize = @msize)  order by color "
            ElseIf cmbqlity.Text <> "" And cmbsize.Text = "" Then
                qry = "select distinct(color) from finishedstock where instock = 1 and quality =@quality order by color "

            ElseIf cmbqlity.Text = "" And cmbsize.Text <> "" Then
                qry = "select distinct(color) from finishedstock where instock = 1 and siz in (select distinct(fsize) from sizescale where msize = @msize) order by color "
            Else
                qry = "select distinct(color) from finishedstock where instock = 1 order by color "
            End If
        End If

        r3 = 0
        Sq15 = New MySql.Data.MySqlClient.MySqlCommand(qry, con)
        ' All three parameters are bound whatever query was chosen, so each branch finds the names
        ' it uses.
        Sq15.Parameters.AddWithValue("@quality", cmbqlity.Text)
        Sq15.Parameters.AddWithValue("@design", cmbdegn.Text)
        Sq15.Parameters.AddWithValue("@msize", cmbsize.Text)
        sr5 = Sq15.ExecuteReader()
        While sr5.Read

            col.Add(sr5.GetString(0))
            ' Each color becomes a 50-pixel column in the same order as col, so subitem j + 1 of a
            ' row lines up with col(j).
            ListView.Columns.Add(sr5.GetString(0), 50)
        End While
        ' VB evaluates the subtraction before &, so the count excludes the Size column: with 3
        ' colors there are 4 columns and the header reads "Tot.Color: 3".
        ListView.Columns.Add("Tot.Color: " & ListView.Columns.Count - 1, 50)
        ListView.Items.Clear()
        sr5.Close()
        ListView.Visible = True
        ' r2 is the index of the row being filled, kept apart from i because rows whose total is
        ' zero are removed below.
        For i = 0 To sizes.Count - 1
            Dim q1 As Integer
            q1 = 0
            ListView.Items.Add(sizes(i))
            For j = 0 To col.Count - 1
                If RadioButton1.Checked = True Then
                    If cmbqlity.Text = "" And cmbdegn.Text = "" Then
                        qry = "select count(*) from finishedstock where color = @color and siz in (select distinct(fsize) from sizescale where msize = @msize)"
                    ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                        qry = "select count(*) from finishedstock where color = @color and siz in (select distinct(fsize) from sizescale where msize = @msize)"
                    ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                        qry = "select count(*) from finishedstock where color = @color and quality =@quality and  design =@design and siz in (select distinct(fsize) from sizescale where msize = @msize)"
                    End If
                ElseIf cmbqlity.Text = "" And cmbdegn.Text = "" Then
                    qry = "select count(*) from finishedstock where color = @color and instock = 1 and siz in (select distinct(fsize) from sizescale where msize = @msize)"
                ElseIf cmbqlity.Text <> "" And cmbdegn.Text <> "" Then
                    qry = "select count(*) from finishedstock where color = @color and instock = 1 and quality =@quality and design =@design and siz in (select distinct(fsize) from sizescale where msize = @msize)"
                ElseIf cmbqlity.Text <> "" And cmbdegn.Text = "" Then
                    qry = "select count(*) from finishedstock where color = @color and instock = 1 and quality =@quality and siz in (select distinct(fsize) from sizescale where msize = @msize)"

                End If
                qty = 0
                Sq15 = New MySql.Data.MySqlClient.MySqlCommand(qry, con)
                Sq15.Parameters.AddWithValue("@color", col(j))
                Sq15.Parameters.AddWithValue("@quality", cmbqlity.Text)
                Sq15.Parameters.AddWithValue("@design", cmbdegn.Text)
                ' The row's own size is bound here rather than the combo text, so each row counts
                ' only the sizes in its own scale.
                Sq15.Parameters.AddWithValue("@msize", sizes(i))
                sr5 = Sq15.ExecuteReader()
                ' count(*) returns one row, so qty is this cell's count and q1 accumulates the row
                ' total.
                While sr5.Read
                    qty = sr5.GetValue(0)
                    q1 = q1 + qty
                End While
                sr5.Close()

                ' Zero counts are written as blanks so that only non-zero cells show in the grid.
                If qty = 0 Then
                    ListView.Items(r2).SubItems.Add("")
                Else
                    ListView.Items(r2).SubItems.Add(qty)
                End If
            Next
            ' The row total is the last subitem and falls under the "Tot.Color" column.
            ListView.Items(r2).SubItems.Add(q1)
            ' An empty row is removed and r2 is not advanced, so the next size reuses that index:
            ' with sizes A, B, C and B all zero, C ends up at index 1.
            If q1 = 0 Then
                ListView.Items.RemoveAt(r2)
            Else
                r2 = r2 + 1
            End If
        Next
    End Function

    ''' <summary>
    ''' For each quality with in-stock raw stock, counts the pieces whose column 11 value passes
    ''' CheckGreaterMonth against both Datfrom and Datto. It sums their area and weaving rate, then
    ''' binds one classPayReport per quality to the report viewer.
    ''' </summary>
    Function load_Rec_data_Sample()
        Dim sq, sq1, sq2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim sr, sr1, sr2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim cnt As Integer = 0
        Dim amt As Decimal = 0
        Dim area, amount As Decimal
        Dim unit As String = ""
        Dim isWith As Boolean = False

        Dim avgrate, rate, pnlty As Decimal
        Dim slipnumb As Integer


        Dim qry As String
        Dim slipno As String
        Dim cond As Boolean
        Dim vartot As String

        pnlty = Nothing
        Dim pstock As New List(Of classPayReport)

        Try
            qry = "select distinct(quality) from rawstock where instock='1'"
            ' The reader on con stays open through the inner queries, which is why they run on
            ' con1 and con2.
            sq = New MySql.Data.MySqlClient.MySqlCommand(qry, con)
            sr = sq.ExecuteReader
            While sr.Read
                isWith = False
                Try
                    ' con1 is opened once per quality and closed in the Finally below, so it is
                    ' free again for the next quality.
                    con1.Open()
                    qry = "select * from rawstock where quality=@quality and instock='1' "
                    sq1 = New MySql.Data.MySqlClient.MySqlCommand(qry, con1)
                    sq1.Parameters.AddWithValue("@quality", sr.GetString(0))
                    sr1 = sq1.ExecuteReader
                    While sr1.Read
                        If CheckGreaterMonth(Datfrom.Text, sr1.GetValue(11)) And CheckGreaterMonth(sr1.GetValue(11), Datto.Text) Then
                            unit = sr1.GetString(8)
                            unit = unit.Trim()
                            ' The one-letter unit code from column 8 is expanded to the word
                            ' passed to calculateArea, and any other code is passed through
                            ' unchanged.
                            If unit = "M" Then
                                unit = "Meter"

                            ElseIf unit = "F" Then
                                unit = "Feet"

                            ElseIf unit = "I" Then
                                unit = "Inch"

                            ElseIf unit = "Y" Then
                                unit = "Yard"

                            ElseIf unit = "P" Then
                                unit = "peice"

                            End If
                            cond = False
                            pnlty = Nothing
                            ' vartot is the string "0" here, so every rate lookup binds slipno to
                            ' "0".
                            vartot = 0
                            isWith = True
                            cond = True
                            If cond Then
                                cnt = cnt + 1
                                calculateArea(sr1.GetString(4), unit)
                                ' area accumulates the cAREA value read right after calculateArea
                                ' runs on column 4 and the unit.
                                area = area + cAREA

                                con2.Open()
                                qry = "select weavingrate from isumasterrate where osno=@osno and slipno=@slipno and qlty=@qlty and design=@design"
                                sq2 = New MySql.Data.MySqlClient.MySqlCommand(qry, con2)
                                sq2.Parameters.AddWithValue("@osno", sr1.GetString(0))
                                sq2.Parameters.AddWithValue("@slipno", vartot)
                                sq2.Parameters.AddWithValue("@qlty", sr1.GetString(2))
                                sq2.Parameters.AddWithValue("@design", sr1.GetString(3))
                                sr2 = sq2.ExecuteReader
                                Try
                                    While sr2.Read()
                                        ' Every matching rate is added to a running sum that is
                                        ' divided by the piece count after the loop.
                                        rate = rate + (sr2.GetString(0))
                                    End While
                                Catch ex As Exception
                                Finally
                                    ' con2 is closed per piece in Finally, so the next piece can
                                    ' open it again even if reading failed.
                                    con2.Close()
                                    sr2.Close()
                                End Try

                            End If
                        End If
                    End While
                Catch ex As Exception
                Finally
                    sr1.Close()
                    con1.Close()
                End Try
                ' isWith and cnt are set together, so cnt is at least 1 here. For example, 4
                ' pieces with rates summing to 200 give a rate of 50, and an area of 12 then gives
                ' 600.00.
                If isWith Then
                    rate = rate / cnt
                    amount = area * rate
                    ' Format returns a string, which is converted back to Decimal, rounding the
                    ' amount to two places.
                    amount = Format(amount, "0.00")
                    Dim pay As New classPayReport
                    pay.Quality = sr.GetString(0)
                    pay.dtfrom = Datfrom.Text
                    pay.dtto = Datto.Text
                    pay.company = CompanyNam
                    pay.companyad = CompanyAddress1
                    pay.Pcs = cnt
                    pay.Area = area
                    pay.GrossAmount = amount
                    pay.Penalty = pnlty
                    ' pnlty holds Nothing, which is 0 for a Decimal, so the net amount equals the
                    ' gross amount.
                    amount = amount - pnlty
                    pay.NetAmount = amount
                    ' The average rate is net amount per unit area. A zero area throws on Decimal
                    ' division, the outer Catch ends the loop, and the qualities collected so far
                    ' are still bound.
                    amount = amount / area
                    pay.AvgRate = amount
                    pstock.Add(pay)
                End If

                ' The per-quality accumulators are reset, and assigning Nothing sets the Decimals
                ' to 0.
                isWith = False
                cnt = 0
                amount = Nothing
                area = Nothing
                unit = ""
                rate = Nothing
                pnlty = Nothing
            End While
            sr.Close()

        Catch ex As Exception
            sr.Close()
        End Try

        ' Binding happens after the Try, so the report shows whatever rows were collected even
        ' when an exception stopped the loop.
        Me.BindingSource.DataSource = pstock
        Me.ReportViewer1.RefreshReport()
    End Function


    Private Sub BindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Unchecking the other boxes fires their handlers. Those only act when checked, except
    ''' CheckBox5, whose Else branch hides the ListView and shows the color controls again.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            cmbsize.Visible = True
            cmbdegn.Visible = True
            lbldgn.Visible = True
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            loddesgn()
        End If
    End Sub
    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            cmbdegn.Visible = True
            CheckBox2.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            lbldgn.Visible = True

        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            cmbcolor.Visible = True
            CheckBox3.Checked = False
            CheckBox2.Checked = False
            CheckBox5.Checked = False
            lblcolor.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' CheckBox5 is the size-and-color chart mode: it shows the ListView and size/design filters
    ''' and hides the color filter, and unchecking it reverses the ListView and color visibility.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            ListView.Visible = True
            cmbsize.Visible = True
            lblsiz.Visible = True
            CheckBox3.Checked = False
            CheckBox2.Checked = False
            CheckBox4.Checked = False
            lblcolor.Visible = False
            cmbcolor.Visible = False
            cmbdegn.Visible = True

            lbldgn.Visible = True

            ' For size n color chart
        Else
            ListView.Visible = False
            lblcolor.Visible = True
            cmbcolor.Visible = True
        End If
    End Sub



    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Pressing Enter in the quality box reloads designs the same way a selection change does.
    ''' </summary>
    Private Sub cmbqlity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbqlity.KeyDown
        If e.KeyCode = Keys.Enter Then
            loddesgnbyqlty()
        End If
    End Sub

    Private Sub cmbqlity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbqlity.SelectedIndexChanged
        loddesgnbyqlty()

    End Sub


    ''' <summary>
    ''' Picking a design reloads the color list.
    ''' </summary>
    Private Sub cmbdegn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdegn.SelectedIndexChanged
        lodcolor()
    End Sub

    ''' <summary>
    ''' ReleaseComObject drops this wrapper's COM reference. Any failure is swallowed, and
    ''' GC.Collect runs in either case.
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
    ''' Opens the template workbook and fills it with the company name in row 1, a quality/design
    ''' title in row 2, ListView headers in row 3, and one ListView row per sheet row starting at
    ''' row 4.
    ''' </summary>
    Function print() As Boolean
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim i, j, r As Integer

        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
        xlWorkBook = xlApp.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\stock_chart_qnty.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        r = 4

        j = 1

        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = "Stock Report of Quality / Design :     " & cmbqlity.Text & "  /   " & cmbdegn.Text

        i = 0

        For col As Integer = 0 To ListView.Columns.Count - 1
            ' j is the 1-based Excel column and i the 0-based ListView column, and they advance
            ' together.
            xlWorkSheet.Cells(3, j) = ListView.Columns(i).Text
            j = j + 1
            i = i + 1
        Next

        j = 1
        i = 0
        For itm As Integer = 0 To ListView.Items.Count - 1

            For row As Integer = 0 To ListView.Columns.Count - 1


                ' SubItems(0) is the size label, so each sheet row holds the size, one count per
                ' color and the total. The subitem count matches the column count because
                ' load_data_Sizechrt adds one subitem per color plus one total.
                xlWorkSheet.Cells(r, j) = ListView.Items(itm).SubItems(i).Text

                j = j + 1
                i = i + 1
            Next
            i = 0
            j = 1
            r = r + 1
        Next

        ' Excel is shown before saving so the user sees the filled sheet.
        xlApp.Visible = True

        ' The copy is saved to XL_Report under a name with a leading space and a date-time stamp
        ' whose day, month, hour and minute are not zero-padded, leaving the template itself
        ' unchanged.
        xlWorkBook.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_Report\" & " stock_chart_qnty_" & Format(Date.Now, "d_M_yyyy H_m"), , , , , , XlSaveAsAccessMode.xlNoChange)

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Function
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Export is allowed only after the grid holds rows, since print copies the ListView as it
        ' stands.
        If ListView.Items.Count = 0 Then
            MsgBox("Please Select For Print , Show Button ", vbInformation)
        Else
            print()
        End If

    End Sub


End Class
